-- Demo catalog (CynoLin_Demo): a few departments, employees and shifts on top of the seed rows.
-- Re-runnable: each row goes in only when its name / code is not there yet.

INSERT INTO TB_USER_DEPT (sName, nParentIdn, nDepth)
SELECT d.sName, 0, 0
  FROM (VALUES ('Administración'), ('Producción')) AS d (sName)
 WHERE NOT EXISTS (SELECT 1 FROM TB_USER_DEPT WHERE TB_USER_DEPT.sName = d.sName);

INSERT INTO TB_USER_DEPT (sName, nParentIdn, nDepth)
SELECT 'Almacén', p.nDepartmentIdn, 1
  FROM TB_USER_DEPT p
 WHERE p.sName = 'Producción'
   AND NOT EXISTS (SELECT 1 FROM TB_USER_DEPT WHERE sName = 'Almacén');

INSERT INTO TB_USER (sUserID, sUserName, nDepartmentIdn, sTelNumber, sEmail, nStartDate)
SELECT u.sUserID, u.sUserName, d.nDepartmentIdn, u.sTelNumber, u.sEmail, u.nStartDate::timestamp
  FROM (VALUES ('2', 'Ana García', 'Administración', '600000002', 'ana@empresa.example', '2020-03-01'),
               ('3', 'Jordi Puig', 'Producción', '600000003', 'jordi@empresa.example', '2019-09-15'),
               ('4', 'Marta Soler', 'Almacén', '600000004', NULL, '2022-01-10'))
       AS u (sUserID, sUserName, sDept, sTelNumber, sEmail, nStartDate)
  JOIN TB_USER_DEPT d ON d.sName = u.sDept
 WHERE NOT EXISTS (SELECT 1 FROM TB_USER WHERE TB_USER.sUserID = u.sUserID);

UPDATE TB_USER SET sUserName = 'Usuario Demo', nDepartmentIdn = d.nDepartmentIdn
  FROM TB_USER_DEPT d
 WHERE TB_USER.sUserID = '1' AND TB_USER.sUserName = 'Empleado de prueba' AND d.sName = 'Administración';

INSERT INTO TURNOS (codigo, nombre, color, nTramos, horas,
                    tramo1HoraE, tramo1HorquillaE, tramo1HoraS, tramo1HorquillaS,
                    tramo2HoraE, tramo2HorquillaE, tramo2HoraS, tramo2HorquillaS)
SELECT t.*
  FROM (VALUES ('M', 'Mañana', '255|255|153', 1, '08:00', '06:00', '06:15', '14:00', '13:45', NULL, NULL, NULL, NULL),
               ('T', 'Tarde', '153|204|255', 1, '08:00', '14:00', '14:15', '22:00', '21:45', NULL, NULL, NULL, NULL),
               ('P', 'Partido', '255|204|153', 2, '08:00', '08:00', '08:15', '13:00', '12:45', '14:00', '14:15', '17:00', '16:45'))
       AS t (codigo, nombre, color, nTramos, horas, h1e, q1e, h1s, q1s, h2e, q2e, h2s, q2s)
 WHERE NOT EXISTS (SELECT 1 FROM TURNOS WHERE TURNOS.codigo = t.codigo);
