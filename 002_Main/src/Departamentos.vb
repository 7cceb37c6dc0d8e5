Imports Microsoft.VisualBasic
Imports System.Data

Public Class Departamentos

    Public Enum Nivel
        EMPRESA
        DEPARTAMENTO
        USUARIO
    End Enum

    Public Shared Function CargarNombreDepartamentos() As DataTable
        Dim SQL As String

        SQL = "SELECT nDepartmentIdn, sName"
        SQL = SQL & " FROM TB_USER_DEPT"
        SQL = SQL & " ORDER BY nDepartmentIdn"

        Return (myADO.getSQL(SQL, myADO.tBDLista.Biostar))
    End Function

    ''' <summary>
    ''' Combo source: a localized "all" row with id -1, then every department. The Nivel column
    ''' keeps the synthetic row first whatever its text, and doubling the quotes keeps that text a
    ''' valid literal.
    ''' </summary>
    Public Shared Function CargarDeptCombo() As DataTable
        Dim SQL As String

        SQL = "SELECT sDept, nDeptId"
        SQL = SQL & " FROM"
        SQL = SQL & "("
        SQL = SQL + " SELECT '" & Replace(LANG.GetTextoLang("sMsgTodos"), "'", "''") & "' as sDept, -1 as nDeptId, 0 as Nivel"
        SQL = SQL + " UNION"
        SQL = SQL + " SELECT sName as sDept, nDepartmentIdn as nDeptId, 1 as Nivel"
        SQL = SQL + " FROM TB_USER_DEPT"
        SQL = SQL + ") AS RESULT"
        SQL = SQL + " ORDER BY Nivel, sDept"

        Return (myADO.getSQL(SQL, myADO.tBDLista.Biostar))
    End Function

    ''' <summary>
    ''' Walks the tree depth first. It appends the children of nParentIdn by name, each followed at
    ''' once by its own subtree, so every parent comes before its descendants. The starting
    ''' department itself is never added. The default "0" starts from the departments whose
    ''' nParentIdn is 0. dtArbol is created with two columns on the first call and passed down, so
    ''' all levels fill one table.
    ''' </summary>
    Public Shared Function cargarArbolDept(Optional ByVal nParentIdn As String = "0",
                                           Optional ByRef dtArbol As DataTable = Nothing) As DataTable
        Dim i As Integer
        Dim sDescription As String
        Dim nDepartmentIdn As String
        Dim rdoDatos As DataTable
        Dim SQL As String
        Dim nDepth As Integer
        Dim columna As DataColumn
        Dim Fila As DataRow
        Dim Item As Integer

        If dtArbol Is Nothing Then
            dtArbol = New DataTable
            columna = New DataColumn("nDepartmentIdn")
            dtArbol.Columns.Add(columna)
            columna = New DataColumn("sName")
            dtArbol.Columns.Add(columna)
        End If

        SQL = "SELECT * FROM TB_USER_DEPT"
        SQL = SQL & " WHERE nParentIdn = " & IdNumerico(nParentIdn)
        SQL = SQL + " ORDER BY sName"
        rdoDatos = myADO.getSQL(SQL, myADO.tBDLista.Biostar)

        For i = 0 To rdoDatos.Rows.Count - 1
            Fila = dtArbol.NewRow
            nDepartmentIdn = rdoDatos.Rows.Item(i).Item("nDepartmentIdn").ToString
            sDescription = rdoDatos.Rows.Item(i).Item("sName").ToString
            ' Val of an empty value gives 0. Each name gets two spaces per level plus two more,
            ' and levels below 0 also get " |-> ". For example, nDepth 2 gives six spaces, then "
            ' |-> ", then the name, while nDepth 0 gives two spaces and the name.
            nDepth = Val(rdoDatos.Rows.Item(i).Item("nDepth").ToString)
            If nDepth <> 0 Then
                sDescription = " |-> " + sDescription
            End If
            For Item = 0 To nDepth
                sDescription = "  " & sDescription
            Next
            Fila.Item("nDepartmentIdn") = nDepartmentIdn
            Fila.Item("sName") = sDescription
            dtArbol.Rows.Add(Fila)
            ' The recursion stops at departments that have no children.
            dtArbol = cargarArbolDept(rdoDatos.Rows.Item(i).Item("nDepartmentIdn").ToString, dtArbol)
        Next

        Return dtArbol
    End Function

    ''' <summary>
    ''' "0" returns every user. Any other id returns the users of that department and of all its
    ''' descendants, joined as a chain of OR conditions on the ids from cargarArbolDept.
    ''' </summary>
    Public Shared Function cargarUsuariosDepartamento(ByVal nDepartmentIdn As String) As DataTable
        Dim rdoDatos As DataTable
        Dim SQL As String

        If nDepartmentIdn = "0" Then
            SQL = "SELECT * FROM TB_USER"
            SQL = SQL + " ORDER BY sUserName"
        Else
            Dim rdoArbolDept As DataTable
            Dim i As Integer

            rdoArbolDept = cargarArbolDept(nDepartmentIdn)

            SQL = "SELECT * FROM TB_USER"
            SQL = SQL & " WHERE nDepartmentIdn = " & IdNumerico(nDepartmentIdn)

            For i = 0 To rdoArbolDept.Rows.Count - 1
                nDepartmentIdn = rdoArbolDept.Rows.Item(i).Item("nDepartmentIdn").ToString
                SQL = SQL + " OR nDepartmentIdn = " & IdNumerico(nDepartmentIdn)
            Next

            SQL = SQL + " ORDER BY sUserName"
        End If

        rdoDatos = myADO.getSQL(SQL, myADO.tBDLista.Biostar)

        Return (rdoDatos)
    End Function

    Public Shared Function cargarDeptComboUsuario() As DataTable
        Dim SQL As String

        SQL = "SELECT sDept, nDeptId"
        SQL = SQL & " FROM"
        SQL = SQL & "("
        ' Same as CargarDeptCombo, except that the first row is the localized "no department" text
        ' with id 0.
        SQL = SQL + " SELECT '" & Replace(LANG.GetTextoLang("sMsgSinDepartamento"), "'", "''") & "' as sDept, 0 as nDeptId, 0 as Nivel"
        SQL = SQL + " UNION"
        SQL = SQL + " SELECT sName as sDept, nDepartmentIdn as nDeptId, 1 as Nivel"
        SQL = SQL + " FROM TB_USER_DEPT"
        SQL = SQL + ") AS RESULT"
        SQL = SQL + " ORDER BY Nivel, sDept"

        Return (myADO.getSQL(SQL, myADO.tBDLista.Biostar))
    End Function

    Public Shared Function CargarNombrePorPK(ByVal sPK As String) As DataTable
        Dim SQL As String

        SQL = "SELECT sName"
        SQL = SQL & " FROM TB_USER_DEPT"
        ' When sPK is -1 the WHERE is left off, so every department name is returned.
        If sPK <> -1 Then
            SQL = SQL + " WHERE nDepartmentIdn = " & IdNumerico(sPK)
        End If

        Return (myADO.getSQL(SQL, myADO.tBDLista.Biostar))
    End Function

    Public Shared Function HayUsuariosEnDept(ByVal sPK As String) As Boolean
        Dim rdoDatos As DataTable
        Dim SQL As String

        SQL = "SELECT 1"
        SQL = SQL & " FROM TB_USER"
        SQL = SQL + " WHERE nDepartmentIdn=" & IdNumerico(sPK)
        rdoDatos = myADO.getSQL(SQL, myADO.tBDLista.Biostar)

        Return (rdoDatos.Rows.Count > 0)
    End Function

    ''' <summary>
    ''' Returns True only when exactly one row matches. Leaving out sPK lets a department being
    ''' edited keep its own name.
    ''' </summary>
    Public Shared Function ExisteDepartamentoPorNombre(ByVal sName As String, Optional ByVal sPK As String = "-1") As Boolean
        Dim SQL As String
        Dim rdoDatos As DataTable

        SQL = "select 1"
        SQL = SQL & " FROM TB_USER_DEPT"
        SQL = SQL & " WHERE sName = '" & Replace(sName, "'", "''") & "'"

        If sPK <> "-1" Then
            SQL = SQL & " AND nDepartmentIdn <> " & IdNumerico(sPK)
        End If

        rdoDatos = myADO.getSQL(SQL, myADO.tBDLista.Biostar)

        Return (rdoDatos.Rows.Count = 1)
    End Function

    Public Shared Function ObtenerResposableDepartamento(ByVal nDepartMentIdn As String) As String
        Dim SQL As String
        Dim rdoDatos As DataTable

        SQL = "SELECT idUserRespDept FROM tb_user_dept"
        SQL = SQL & " WHERE nDepartMentIdn=" & IdNumerico(nDepartMentIdn)

        rdoDatos = myADO.getSQL(SQL, myADO.tBDLista.Biostar)
        ' Returns "" when there is no such department; a null responsible also becomes "" through
        ' ToString.
        If rdoDatos.Rows.Count = 0 Then
            Return ("")
        End If

        Return (rdoDatos.Rows.Item(0).Item(0).ToString)
    End Function

    Public Shared Function ObtenerPKPorNombre(ByVal sName As String) As String
        Dim SQL As String
        Dim rdoDatos As DataTable

        SQL = "SELECT nDepartmentIdn FROM tb_user_dept"
        SQL = SQL & " WHERE sName = '" & Replace(sName, "'", "''") & "'"

        rdoDatos = myADO.getSQL(SQL, myADO.tBDLista.Biostar)
        ' If several departments share the name, the first row returned is used.
        If rdoDatos.Rows.Count = 0 Then
            Return ("")
        End If

        Return (rdoDatos.Rows.Item(0).Item(0).ToString)
    End Function

    ''' <summary>
    ''' Parses with NumberStyles.Integer and the invariant culture, then formats the number again.
    ''' Only an optionally signed whole number reaches the SQL, e.g. " 007" becomes "7". Other text
    ''' throws FormatException, and values outside Long throw OverflowException.
    ''' </summary>
    Private Shared Function IdNumerico(ByVal sId As String) As String
        Return Long.Parse(sId, System.Globalization.NumberStyles.Integer, System.Globalization.CultureInfo.InvariantCulture).ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function

End Class
