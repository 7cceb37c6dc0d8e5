' Stores two settings: a first-run flag in the user settings, and the last import time in the
' CONFIG table of the Biostar database. The getter reads the first row, and the setter first
' counts rows to choose between inserting and updating.
Imports System.Data.SqlClient

Module Config

    Property PrimeraEjecucion As Boolean
        Get
            Return My.Settings.PrimeraEjecucion
        End Get
        Set(value As Boolean)
            My.Settings.PrimeraEjecucion = value
        End Set
    End Property

    Property FechaUltimaImportacion As Date
        Get
            Dim sql As String
            Dim dt As DataTable

            sql = "SELECT LastImport FROM CONFIG"

            dt = myADO.getSQL(sql, myADO.tBDLista.Biostar)
            'Si no hay registro, retornamos una fecha baja (1900)
            If dt.Rows.Count = 0 Then
                Return New Date(1900, 1, 1)
            Else
                Return Convert.ToDateTime(dt.Rows(0)("LastImport").ToString)
            End If
        End Get

        Set(value As Date)
            Dim sql As String
            Dim dt As DataTable
            Dim strValue As String

            sql = "SELECT COUNT(*) FROM CONFIG"
            dt = myADO.getSQL(sql, myADO.tBDLista.Biostar)

            ' Year, month and day with no separators, then 24-hour time, the same layout
            ' InsertarRegistro writes for date fields.
            strValue = String.Format("{0:yyyyMMdd HH:mm:ss}", value)

            ' The count comes back as text, and "0" is the only case that inserts.
            If dt.Rows(0)(0).ToString = "0" Then 'No hay registro, insertamos
                sql = "INSERT INTO CONFIG (LastImport)"
                sql &= " VALUES ('" & strValue & "')"

            Else
                sql = "UPDATE CONFIG SET"
                sql &= " LastImport = '" & strValue & "'"
            End If

            myADO.RunSQL(sql, myADO.tBDLista.Biostar)
        End Set
    End Property
End Module
