-- The program's two calendar procedures (Calendarios.CargarGridCalendarios, Turnos.CargarGridTurnosCalendario).
-- A calendar's CadLab holds the idTurno of each day of the year, in date order, joined by ';'.

-- Rows of frmCalendario's grid for one year: the company, each department and each employee, with
-- the holidays of the calendar each one has (PK2, the year, is NULL where there is none yet).
-- ndeptid / nuserid <= 0 take all; bdconexion is the "[Catalog].[dbo]." holding TB_USER and TB_USER_DEPT.
CREATE OR REPLACE FUNCTION cargargridcalendarios(anyo integer, ndeptid integer, nuserid integer, bdconexion text)
RETURNS TABLE (calendario text, diasvac integer, vacdisfrutadas integer, vacpendientes integer,
               pk1 integer, pk2 integer, nivel text)
LANGUAGE plpgsql AS $$
DECLARE
    esquema text := lower(split_part(translate(bdconexion, '[]', ''), '.', 1));
BEGIN
    RETURN QUERY EXECUTE format($q$
        SELECT r.calendario, r.diasvac, r.vacdisfrutadas, r.vacpendientes, r.pk1, r.pk2, r.nivel FROM (
        SELECT $1::text AS calendario, c.ndiasvac::integer AS diasvac, c.ndiasvacdisfrutadas::integer AS vacdisfrutadas,
               (c.ndiasvac - c.ndiasvacdisfrutadas)::integer AS vacpendientes, -1 AS pk1, c.anyo::integer AS pk2,
               '0'::text AS nivel, ''::text AS orden
          FROM (SELECT $1 AS a) x LEFT JOIN calendario_general c ON c.anyo = x.a
        UNION ALL
        SELECT d.sname::text, c.ndiasvac::integer, c.ndiasvacdisfrutadas::integer,
               (c.ndiasvac - c.ndiasvacdisfrutadas)::integer, d.ndepartmentidn::integer, c.anyo::integer, '1', '1' || d.sname
          FROM %1$I.tb_user_dept d LEFT JOIN calendario_dept c ON c.coddept = d.ndepartmentidn AND c.anyo = $1
         WHERE $2 <= 0 OR d.ndepartmentidn = $2
        UNION ALL
        SELECT u.susername::text, c.ndiasvac::integer, c.ndiasvacdisfrutadas::integer,
               (c.ndiasvac - c.ndiasvacdisfrutadas)::integer, u.nuseridn::integer, c.anyo::integer, '2', '2' || u.susername
          FROM %1$I.tb_user u LEFT JOIN calendario_usuarios c ON c.codusu = u.nuseridn AND c.anyo = $1
         WHERE ($2 <= 0 OR u.ndepartmentidn = $2) AND ($3 <= 0 OR u.nuseridn = $3)
        ) r ORDER BY r.orden$q$, esquema)
    USING anyo, ndeptid, nuserid;
END $$;

-- Every shift with the days and hours that one calendar (nivel 0 company, 1 department, 2 employee)
-- gives it, in the columns of Turnos.CargarGridTurnosCalendarioModoNuevo.
CREATE OR REPLACE FUNCTION cargargridturnoscalendario(anyo integer, nivel integer, ndeptid integer, nuserid integer)
RETURNS TABLE (idturno integer, codigo text, nombre text, color text, coloraux text, dias integer,
               especial text, ordre integer, horas text, horasasignadas numeric)
LANGUAGE sql AS $$
    WITH cal AS (
        SELECT cadlab FROM calendario_general
         WHERE cargargridturnoscalendario.nivel = 0 AND anyo = cargargridturnoscalendario.anyo
        UNION ALL
        SELECT cadlab FROM calendario_dept
         WHERE cargargridturnoscalendario.nivel = 1 AND anyo = cargargridturnoscalendario.anyo
           AND coddept = cargargridturnoscalendario.ndeptid
        UNION ALL
        SELECT cadlab FROM calendario_usuarios
         WHERE cargargridturnoscalendario.nivel = 2 AND anyo = cargargridturnoscalendario.anyo
           AND codusu = cargargridturnoscalendario.nuserid
    ), dia AS (
        SELECT d AS idturno, count(*)::integer AS n
          FROM cal, unnest(string_to_array(cal.cadlab, ';')) AS d
         GROUP BY d
    )
    SELECT t.idturno::integer, t.codigo::text, t.nombre::text, t.color::text, ''::text,
           coalesce(dia.n, 0),
           t.especial::text, t.ordre::integer, t.horas::text,
           round(coalesce(dia.n, 0) * coalesce(extract(epoch FROM nullif(t.horas, '')::interval) / 3600, 0), 2)::numeric
      FROM turnos t LEFT JOIN dia ON dia.idturno = t.idturno::text
     ORDER BY t.ordre, t.nombre
$$;
