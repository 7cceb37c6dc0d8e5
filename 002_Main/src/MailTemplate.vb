''' <summary>
''' Returns every row of MailPlantillaCalendario with its id, asunto, cuerpo and pie columns,
''' unfiltered and unordered.
''' </summary>
Public Class MailTemplate

    Public Shared Function cargarMailTemplate() As DataTable
        Dim strSQL As String
        strSQL = "SELECT id, asunto, cuerpo, pie"
        strSQL += " FROM MailPlantillaCalendario"

        Return (myADO.getSQL(strSQL, myADO.tBDLista.CynoLin))

    End Function

End Class
