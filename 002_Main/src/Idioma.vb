''' <summary>
''' Keeps one language code per user in TB_USER_LANG. existeUsuario checks whether the user has a
''' row, cargarIdiomaUsuario reads its codLang, and the other three methods update, insert or delete
''' the row. actualizaRegistro only changes a row that already exists, so a user without one needs
''' insertarRegistro. Each string value has its single quotes doubled before it is placed inside a
''' quoted SQL literal.
''' </summary>
Public Class Idioma

    Public Shared Function existeUsuario(ByVal usuario As String) As Boolean
        Dim strSQL As String

        Dim DT As DataTable
        strSQL = "SELECT usuario"
        strSQL += " FROM TB_USER_LANG"
        ' Doubling quotes keeps a value such as O'Neil as one literal: 'O''Neil'.
        strSQL += " WHERE usuario = '" & Replace(usuario, "'", "''") & "'"

        DT = (myADO.getSQL(strSQL, myADO.tBDLista.CynoLin))
        ' Only existence matters: one or several matching rows both give True, and no row gives
        ' False.
        Return (DT.Rows.Count > 0)


    End Function

    Public Shared Function cargarIdiomaUsuario(ByVal usuario As String) As String
        Dim strSQL As String
        Dim DT As DataTable

        strSQL = "SELECT codLang"
        strSQL += " FROM TB_USER_LANG"
        strSQL += " WHERE usuario = '" & Replace(usuario, "'", "''") & "'"
        DT = (myADO.getSQL(strSQL, myADO.tBDLista.CynoLin))

        ' Takes the first column of the first row. If the user has no row, Rows(0) throws, so this
        ' relies on existeUsuario being True first.
        Return (DT.Rows(0)(0))
    End Function

    Public Shared Function actualizaRegistro(ByVal usuario As String, ByVal codLang As String) As Boolean
        Dim strSQL As String

        strSQL = "UPDATE TB_USER_LANG"
        strSQL += " SET"
        strSQL += " codLang = '" & Replace(codLang, "'", "''") & "'"
        strSQL += " WHERE usuario = '" & Replace(usuario, "'", "''") & "'"

        ' The Boolean result is whatever myADO.RunSQL returns for the UPDATE.
        Return (myADO.RunSQL(strSQL, myADO.tBDLista.CynoLin))

    End Function

    Public Shared Function insertarRegistro(ByVal usuario As String, ByVal codLang As String) As Boolean
        Dim strSQL As String

        strSQL = "INSERT INTO TB_USER_LANG"
        strSQL += " (usuario, codLang)"
        strSQL += " VALUES ('" & Replace(usuario, "'", "''")
        strSQL += "','" & Replace(codLang, "'", "''") & "')"

        Return (myADO.RunSQL(strSQL, myADO.tBDLista.CynoLin))

    End Function

    Public Shared Function eliminarRegistro(ByVal usuario As String) As Boolean
        Dim strSQL As String

        strSQL = "DELETE FROM TB_USER_LANG"
        strSQL += " WHERE usuario = '" & Replace(usuario, "'", "''") & "'"


        Return (myADO.RunSQL(strSQL, myADO.tBDLista.CynoLin))

    End Function

End Class
