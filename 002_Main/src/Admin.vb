Imports System.Security.Cryptography

Public Class Admin

    Public Shared Function ComprobarLoginPass(ByVal usuario As String, ByVal password As String) As Boolean
        Dim strSQL As String

        ' User and password must match in the same row. Any returned row means success, so an
        ' unknown user and a wrong password both give False.
        strSQL = "SELECT sUserId"
        strSQL += " FROM TB_OPERATOR"
        strSQL += " WHERE sUserId = @usuario AND sPassword = @password"

        Return (myADO.getSQL(strSQL, myADO.tBDLista.CynoLin, New Hashtable From {{"@usuario", usuario}, {"@password", password}}).Rows.Count > 0)
    End Function

    ''' <summary>
    ''' The MD5 of the UTF-8 text as 32 lower-case hex digits, the form TB_OPERATOR.sPassword holds.
    ''' </summary>
    Public Shared Function getMD5(ByVal texto As String) As String
        Dim sHash As String = ""

        Using md5 As MD5 = MD5.Create()
            For Each b As Byte In md5.ComputeHash(System.Text.Encoding.UTF8.GetBytes(texto))
                ' "x2" writes each byte as two lower-case hex digits with a leading zero (byte 10
                ' gives "0a"), so the 16 hash bytes make 32 characters.
                sHash &= b.ToString("x2")
            Next
        End Using

        Return sHash
    End Function

    Public Shared Function cargarRol(ByVal usuario As String) As Integer
        Dim strSQL As String

        strSQL = "SELECT nPrivilegeIdn"
        strSQL += " FROM TB_OPERATOR"
        strSQL += " WHERE sUserId = @usuario"

        ' The user must exist, because Rows(0) of an empty result throws. The privilege cell comes
        ' back as Object and is converted to Integer on return.
        Return (myADO.getSQL(strSQL, myADO.tBDLista.CynoLin, New Hashtable From {{"@usuario", usuario}}).Rows(0)(0))
    End Function

    ''' <summary>
    ''' Columns in frmConfiguracion.gridAdmin order: userId, password, privilege, especial.
    ''' </summary>
    Public Shared Function cargarGridAdmin() As DataTable
        Dim strSQL As String

        strSQL = "SELECT sUserId, sPassword, nPrivilegeIdn, especial"
        strSQL += " FROM TB_OPERATOR"
        ' Sorted by sUserId, so the grid lists users in the database's order for that column.
        strSQL += " ORDER BY sUserId"

        Return (myADO.getSQL(strSQL, myADO.tBDLista.CynoLin))
    End Function

    ''' <summary>
    ''' Columns in frmAdministracionMod.comboAdmin order: privilege, LANG code of the level's name.
    ''' </summary>
    Public Shared Function cargarComboAdmin() As DataTable
        Dim strSQL As String

        strSQL = "SELECT nPrivilegeIdn, codLang"
        strSQL += " FROM TB_OPERATOR_PRIVILEGE"
        ' Sorted by privilege number, so combo positions follow the levels' numeric order.
        strSQL += " ORDER BY nPrivilegeIdn"

        Return (myADO.getSQL(strSQL, myADO.tBDLista.CynoLin))
    End Function

End Class
