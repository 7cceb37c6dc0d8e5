' Stand-in for System.Data.Sql.SqlDataSourceEnumerator (the SQL Server list of the network), which
' Mono does not implement: it lists this machine when its PostgreSQL server answers, as the default
' instance (no instance name), with the server's version when the running account may log in.
Imports System.Net.Sockets

Namespace Global.System.Data.Sql

    Public NotInheritable Class SqlDataSourceEnumerator

        Public Shared ReadOnly Property Instance As New SqlDataSourceEnumerator

        Private Sub New()
        End Sub

        Public Function GetDataSources() As DataTable
            Dim tabla As New DataTable("SqlDataSources")
            For Each sColumna As String In {"ServerName", "InstanceName", "IsClustered", "Version"}
                tabla.Columns.Add(sColumna, GetType(String))
            Next
            Try
                Using tcp As New TcpClient
                    If Not tcp.ConnectAsync("127.0.0.1", 5432).Wait(2000) Then Return tabla
                End Using
            Catch ex As Exception
                Return tabla ' nothing answers on this machine
            End Try
            Dim oVersion As Object = DBNull.Value
            Try
                Using con As New SqlClient.SqlConnection("Data Source=localhost;integrated security=SSPI")
                    con.Open()
                    oVersion = con.ServerVersion
                End Using
            Catch ex As Exception
                ' It answers but this account may not log in: listed without version.
            End Try
            tabla.Rows.Add(Environment.MachineName, DBNull.Value, "No", oVersion)
            Return tabla
        End Function

    End Class

End Namespace
