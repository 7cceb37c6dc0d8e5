-- Rows a fresh install needs. Re-runnable: nothing already there is touched.

-- Administrator account admin / admin (MD5 hex of the password, as Admin.getMD5 stores it).
INSERT INTO TB_OPERATOR (sUserId, sPassword, nPrivilegeIdn, especial)
VALUES ('admin', md5('admin'), 1, 'ADMIN')
ON CONFLICT (sUserId) DO NOTHING;

INSERT INTO TB_USER_LANG (usuario, codLang) VALUES ('admin', 'ES')
ON CONFLICT (usuario) DO NOTHING;

-- Privilege levels (Aplicacion.roles: 1 administrator, 2 operator, 3 read-only manager).
INSERT INTO TB_OPERATOR_PRIVILEGE (nPrivilegeIdn, codLang) VALUES
    (1, 'sNivelAdministrador'),
    (2, 'sNivelOperador'),
    (3, 'sNivelGestor')
ON CONFLICT (nPrivilegeIdn) DO NOTHING;

-- Special shifts the calendar code looks up by especial.
-- The working day has two slots, 09:00-14:00 and 15:00-18:00 (8 hours).
INSERT INTO TURNOS (codigo, nombre, color, nTramos, horas, tramo1HoraE, tramo1HoraS, tramo2HoraE, tramo2HoraS, especial, ordre)
SELECT t.*
  FROM (VALUES ('V', 'Vacaciones', '0|176|80', 1, '00:00', NULL, NULL, NULL, NULL, 'V', 1),
               ('L', 'Laboral', '255|255|255', 2, '08:00', '09:00', '14:00', '15:00', '18:00', 'L', 2),
               ('FS', 'Fin de semana', '191|191|191', 1, '00:00', NULL, NULL, NULL, NULL, 'FS', 3))
       AS t (codigo, nombre, color, nTramos, horas, h1e, h1s, h2e, h2s, especial, ordre)
 WHERE NOT EXISTS (SELECT 1 FROM TURNOS WHERE TURNOS.especial = t.especial);

-- Clock-in types (Demo writes 1 entry, 2 exit) and the report's incidences.
INSERT INTO TIPOS_MARCAJES (CodTipoMarcaje, TipoMarcaje) VALUES
    (1, 'sMsgEntrada'),
    (2, 'sMsgSalida')
ON CONFLICT (CodTipoMarcaje) DO NOTHING;

INSERT INTO Incidencias (CodIncidencia, Incidencia) VALUES
    ('1', 'sIncMarcajesImpares'),
    ('2', 'sIncSinMarcajes')
ON CONFLICT (CodIncidencia) DO NOTHING;

-- Device types and the keyboard device Demo's clock-ins come from.
INSERT INTO DISPOSITIVOS_TIPO (id, tipo) VALUES
    (1, 'Suprema'),
    (2, 'Biomini'),
    (3, 'Teclado'),
    (4, 'CSV')
ON CONFLICT (id) DO NOTHING;

INSERT INTO DISPOSITIVOS (id, codigo, nombre, tipo, incluir, entrada, salida)
VALUES (10000, 10000, 'Teclado', 3, true, true, true)
ON CONFLICT (id) DO NOTHING;

-- Mail account row (filled in Settings > Mail) and the calendar mail's text.
INSERT INTO ConfigMAIL (id) VALUES (1)
ON CONFLICT (id) DO NOTHING;

INSERT INTO MailPlantillaCalendario (asunto, cuerpo, pie)
SELECT 'Calendario laboral', 'Le enviamos adjunto su calendario laboral.', 'Un saludo.'
 WHERE NOT EXISTS (SELECT 1 FROM MailPlantillaCalendario);

-- The employee with code 1 that Demo.CrearMarcajesDemo gives clock-ins on the first login.
INSERT INTO TB_USER (sUserID, sUserName, nStartDate)
SELECT '1', 'Empleado de prueba', date_trunc('year', now())::timestamp
 WHERE NOT EXISTS (SELECT 1 FROM TB_USER WHERE sUserID = '1');
