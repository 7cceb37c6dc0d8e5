-- Screen texts of the export and import dialogs (frmExport, frmImport).
INSERT INTO LANG (COD, ES, EN, CAT)
SELECT * FROM (VALUES
    ('titExportar', 'Exportar a Excel', 'Export to Excel', 'Exportar a Excel'),
    ('lbExportar', 'Se guardarán los registros en un archivo Excel', 'The records will be saved to an Excel file', 'Es desaran els registres en un fitxer Excel'),
    ('btnExportar', 'Exportar', 'Export', 'Exportar'),
    ('sMsgExportado', 'Archivo guardado:', 'File saved:', 'Fitxer desat:'),
    ('titImportar', 'Importar desde Excel', 'Import from Excel', 'Importar des d''Excel'),
    ('btnAbrirArchivo', 'Abrir archivo', 'Open file', 'Obrir fitxer'),
    ('lbSeleccionarColumnas', 'Pulse la cabecera de cada columna para elegir el campo de la tabla', 'Click each column header to choose the table field', 'Premeu la capçalera de cada columna per triar el camp de la taula'),
    ('btnCargarConfig', 'Cargar configuración', 'Load mapping', 'Carregar configuració'),
    ('btnGuardarConfig', 'Guardar configuración', 'Save mapping', 'Desar configuració'),
    ('titImportCargarConfig', 'Configuraciones de importación', 'Import mappings', 'Configuracions d''importació'),
    ('sMsgImportados', 'Registros importados:', 'Records imported:', 'Registres importats:')
) AS t (cod, es, en, cat)
WHERE NOT EXISTS (SELECT 1 FROM LANG WHERE LANG.COD = t.cod);
