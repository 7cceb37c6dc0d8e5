-- Help: sections (codigo = Aplicacion.seccionesAyuda, page HELP\HTML\<codigo>_ES.html) and their keywords.
CREATE TABLE IF NOT EXISTS AYUDA_SECCIONES (codigo integer PRIMARY KEY, lang varchar(50) NOT NULL);
CREATE TABLE IF NOT EXISTS AYUDA_KEYWORDS (id serial PRIMARY KEY, codigo integer NOT NULL, keywords_ES varchar(100), keywords_EN varchar(100), keywords_CAT varchar(100), marcador varchar(50));
INSERT INTO AYUDA_SECCIONES (codigo, lang) VALUES
(0, 'ayuAdministracion'),
(1, 'ayuBaseDatos'),
(2, 'ayuCalendario'),
(3, 'ayuControlPresencia'),
(4, 'ayuCorreo'),
(5, 'ayuDispositivos'),
(6, 'ayuInformes'),
(7, 'ayuTurnos'),
(8, 'ayuUsuarios')
ON CONFLICT (codigo) DO NOTHING;
INSERT INTO AYUDA_KEYWORDS (codigo, keywords_ES, keywords_EN, keywords_CAT, marcador)
SELECT * FROM (
SELECT 0, 'Roles de usuario', 'User roles', 'Rols d''usuari', 'Roles'
UNION ALL SELECT 1, 'Configurar la conexión', 'Configure the connection', 'Configurar la connexió', 'Configuracion'
UNION ALL SELECT 2, 'Nuevo calendario', 'New calendar', 'Nou calendari', 'Nuevo'
UNION ALL SELECT 2, 'Editar un calendario', 'Edit a calendar', 'Editar un calendari', 'Edicion'
UNION ALL SELECT 2, 'Borrar un calendario', 'Delete a calendar', 'Esborrar un calendari', 'Borrar'
UNION ALL SELECT 3, 'Marcajes', 'Clock-ins', 'Marcatges', ''
UNION ALL SELECT 4, 'Configurar el correo', 'Configure mail', 'Configurar el correu', 'Configuracion'
UNION ALL SELECT 5, 'Dispositivos', 'Devices', 'Dispositius', ''
UNION ALL SELECT 6, 'Nuevo informe', 'New report', 'Nou informe', 'Nuevo'
UNION ALL SELECT 7, 'Nuevo turno', 'New shift', 'Nou torn', 'Nuevo'
UNION ALL SELECT 7, 'Tramos', 'Time slots', 'Trams', 'Tramos'
UNION ALL SELECT 7, 'Horquilla', 'Margin', 'Marge', 'Horquilla'
UNION ALL SELECT 7, 'Horas', 'Hours', 'Hores', 'Horas'
UNION ALL SELECT 7, 'Horas extra', 'Overtime', 'Hores extra', 'HExtra'
UNION ALL SELECT 8, 'Nuevo usuario', 'New employee', 'Nou usuari', 'Nuevo'
) AS k (codigo, es, en, cat, marcador)
WHERE NOT EXISTS (SELECT 1 FROM AYUDA_KEYWORDS);
INSERT INTO LANG (COD, ES, EN, CAT)
SELECT * FROM (
SELECT 'ayuAdministracion', 'Administración', 'Administration', 'Administració'
UNION ALL SELECT 'ayuBaseDatos', 'Base de datos', 'Database', 'Base de dades'
UNION ALL SELECT 'ayuCalendario', 'Calendario', 'Calendar', 'Calendari'
UNION ALL SELECT 'ayuControlPresencia', 'Control de presencia', 'Attendance', 'Control de presència'
UNION ALL SELECT 'ayuCorreo', 'Correo', 'Mail', 'Correu'
UNION ALL SELECT 'ayuDispositivos', 'Dispositivos', 'Devices', 'Dispositius'
UNION ALL SELECT 'ayuInformes', 'Informes', 'Reports', 'Informes'
UNION ALL SELECT 'ayuTurnos', 'Turnos', 'Shifts', 'Torns'
UNION ALL SELECT 'ayuUsuarios', 'Usuarios', 'Employees', 'Usuaris'
) AS t (cod, es, en, cat)
WHERE NOT EXISTS (SELECT 1 FROM LANG WHERE LANG.COD = t.cod);
