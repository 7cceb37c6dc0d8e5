Imports Microsoft.VisualBasic
Imports System.Data

Public Class Demo

    ''' <summary>
    ''' Adds one workday of six marks for the demo user on the latest weekday before today. It does
    ''' nothing if that user already has marks on that day, so calling it again adds no duplicates.
    ''' </summary>
    Public Shared Sub CrearMarcajesDemo()
        Dim rdoDatos As DataTable
        Dim codUsuario As String
        Dim sFechaSQL As String
        Dim fecha As Date

        rdoDatos = Usuarios.CargarUsuarioDemo()
        ' Takes the first row, so an empty result from CargarUsuarioDemo throws here.
        codUsuario = rdoDatos.Rows(0).Item("nUserIdn")

        fecha = Today.AddDays(-1)
        ' Steps back over the weekend. For example, when run on a Monday, yesterday is Sunday, so
        ' it moves to Saturday and then to Friday.
        While (fecha.DayOfWeek = DayOfWeek.Saturday) Or (fecha.DayOfWeek = DayOfWeek.Sunday)
            fecha = fecha.AddDays(-1)
        End While

        sFechaSQL = Format(fecha, "yyyyMMdd")
        If ExistenMarcajesDemoHoy(codUsuario, sFechaSQL) = True Then
            Exit Sub
        End If

        ' Types "1" and "2" alternate. Paired in order they give 08:00–09:15, 09:30–14:10 and
        ' 15:15–17:40, which is 75 + 280 + 145 = 500 minutes, or 8h20.
        InsertarMarcaje(codUsuario, sFechaSQL & " 08:00:00", "1")
        InsertarMarcaje(codUsuario, sFechaSQL & " 09:15:00", "2")
        InsertarMarcaje(codUsuario, sFechaSQL & " 09:30:00", "1")
        InsertarMarcaje(codUsuario, sFechaSQL & " 14:10:00", "2")
        InsertarMarcaje(codUsuario, sFechaSQL & " 15:15:00", "1")
        InsertarMarcaje(codUsuario, sFechaSQL & " 17:40:00", "2")
    End Sub

    ''' <summary>
    ''' Always writes to TB_EVENT_LOG_D2, whatever configInput is, with idDispositivo 10000 and tipo
    ''' 3. codUsuario and codTipoMarcaje go into the SQL unquoted, so both must be numeric text.
    ''' </summary>
    Private Shared Function InsertarMarcaje(ByVal codUsuario As String, ByVal sFecha As String, ByVal codTipoMarcaje As String) As Boolean
        Dim SQL As String

        SQL = "INSERT INTO TB_EVENT_LOG_D2 (fecha, codUsuario, idDispositivo, tipo, CodTipoMarcaje)"
        SQL = SQL + " VALUES ('" & sFecha & "', " & codUsuario & ", 10000, 3, " & codTipoMarcaje & ")"

        Return (myADO.RunSQL(SQL, myADO.tBDLista.CynoLin))
    End Function

    Private Shared Function ExistenMarcajesDemoHoy(ByVal codUsuario As String, ByVal fecha As String) As Boolean
        Dim rdoDatos As DataTable
        Dim SQL As String

        SQL = "SELECT 1 FROM TB_EVENT_LOG_D2"
        SQL = SQL & " WHERE FECHA>='" & fecha & " 00:00:00' AND FECHA<='" & fecha & " 23:59:00'"
        SQL = SQL & " AND codUsuario = @codUsuario"

        ' CInt throws if codUsuario is not integer text.
        rdoDatos = myADO.getSQL(SQL, myADO.tBDLista.CynoLin, New Hashtable From {{"@codUsuario", CInt(codUsuario)}})

        Return (rdoDatos.Rows.Count >= 1)
    End Function

End Class
