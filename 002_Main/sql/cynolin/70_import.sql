-- Import mappings (frmImport), saved under a name for a table: the table column that each file
-- column (by its header text) goes into.
CREATE TABLE IF NOT EXISTS IMPORT_CONFIG (
    tabla varchar(50) NOT NULL,
    nombre varchar(100) NOT NULL,
    columnaExcel varchar(100) NOT NULL,
    columnaTabla varchar(100) NOT NULL,
    PRIMARY KEY (tabla, nombre, columnaExcel)
);

