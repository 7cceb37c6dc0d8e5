''' <summary>
''' Reads user rows from TB_USER, and their departments, on the Biostar connection for grids, combos
''' and lookups. It also checks code uniqueness and updates a user's department. SQL is built by
''' concatenation: numeric keys are appended as they are, and string keys are embedded in quotes
''' after doubling any single quote. The demo user is the row whose sUserId is 1. The grid query's
''' date columns depend on ConfigAPP.configInput: Suprema stores epoch seconds that are converted in
''' SQL, while BiominiTeclado returns the raw columns.
''' </summary>
Public Class Usuarios

    Public Shared Function CargarGridUsuarios() As DataTable


        Dim strSQL As String

        ' @fecha is the DATEADD base that turns the Suprema second counts into datetimes. If
        ' configInput is neither handled mode, no date columns are selected at all.
        strSQL = "DECLARE @fecha as datetime"
        strSQL += " SET @fecha = '19700101'"

        strSQL += " SELECT U.nUserIdn,U.sUserId,U.sUserName, D.sName, U.sEmail, U.sTelNumber"
        If (ConfigAPP.configInput = ConfigAPP.eConfigInput.Suprema) Then
            strSQL += ", DATEADD(second, U.nStartDate, @fecha) as nStartDate, DATEADD(second, U.nEndDate, @fecha) as nEndDate"

        ElseIf (ConfigAPP.configInput = ConfigAPP.eConfigInput.BiominiTeclado) Then
            strSQL += ", U.nStartDate, U.nEndDate"
        End If

        ' Only nAdminLevel 241 is labelled a normal user; every other value, NULL included, falls
        ' to ELSE. The result column is aliased 'Nivel Administrador'.
        strSQL += ", CASE U.nAdminLevel "
        strSQL += " WHEN '241' THEN 'Usuario Normal'"
        strSQL += " ELSE 'Usuario Admin'"
        strSQL += " END"
        strSQL += " 'Nivel Administrador'"


        ' LEFT JOIN keeps users whose department has no match, leaving sName NULL for them.
        strSQL += " FROM TB_USER U LEFT JOIN TB_USER_DEPT D"
        strSQL += " ON U.nDepartmentIdn = D.nDepartmentIdn"
        strSQL += " ORDER BY sUserName"

        Return (myADO.getSQL(strSQL, myADO.tBDLista.Biostar))
    End Function

    Public Shared Function CargarComboUsuarios(Optional ByVal nDepartmentIdn As Integer = -1) As DataTable
        Dim strSQL As String

        ' Adds a placeholder row with id 0. ORDER BY sorts the whole UNION, so ' Seleccione' is
        ' ordered among the names by its text, and UNION drops any duplicate rows.
        strSQL = "SELECT 0 as nUserIdn,' Seleccione' as sUserName"
        strSQL += " UNION"
        strSQL += " SELECT nUserIdn,sUserName"
        strSQL += " FROM TB_USER"

        ' -1, the default, means no department filter. Otherwise the list holds that department's
        ' users plus users whose nDepartmentIdn is -1.
        If nDepartmentIdn <> -1 Then
            strSQL += " WHERE nDepartmentIdn = " & nDepartmentIdn & " OR nDepartmentIdn = -1"
        End If

        strSQL += " ORDER BY sUserName"

        Return (myADO.getSQL(strSQL, myADO.tBDLista.Biostar))
    End Function

    Public Shared Function CargarNombreUsuarios() As DataTable
        Dim strSQL As String

        strSQL = "SELECT nUserIdn,sUserName"
        strSQL += " FROM TB_USER"
        strSQL += " ORDER BY sUserName"

        Return (myADO.getSQL(strSQL, myADO.tBDLista.Biostar))
    End Function

    Public Shared Function CargarUsuarioDemo() As DataTable

        Dim strSQL As String

        strSQL = "SELECT nUserIdn,sUserName"
        strSQL += " FROM TB_USER"
        strSQL += " WHERE sUserId=1"

        Return (myADO.getSQL(strSQL, myADO.tBDLista.Biostar))
    End Function

    ''' <summary>
    ''' Returns the demo user's nUserIdn as text; Rows(0) throws if no row has sUserId 1.
    ''' </summary>
    Public Shared Function ObtenerIdUsuarioDemo() As String
        'Función está preparada parael campo sUserId, es decir, el código

        Dim DT As DataTable
        Dim strSQL As String

        strSQL = "SELECT nUserIdn"
        strSQL += " FROM TB_USER"
        strSQL += " WHERE sUserId=1"
        DT = myADO.getSQL(strSQL, myADO.tBDLista.Biostar)

        Return DT.Rows(0)(0).ToString()
    End Function

    Public Shared Function EsUsuarioDemo(ByVal sUserId As String) As Boolean
        'Función está preparada parael campo sUserId, es decir, el código

        Return sUserId = "1"
    End Function

    ''' <summary>
    ''' Returns the sUserId code for an internal nUserIdn; Rows(0) throws if the id is not found.
    ''' </summary>
    Public Shared Function ObtenerSUserId(ByVal nUserIdn As String) As String


        Dim DT As DataTable
        Dim strSQL As String

        strSQL = "SELECT sUserId"
        strSQL += " FROM TB_USER"
        strSQL += " WHERE nUserIdn='" & Replace(nUserIdn, "'", "''") & "'"
        DT = myADO.getSQL(strSQL, myADO.tBDLista.Biostar)

        Return DT.Rows(0)(0).ToString()
    End Function

    Public Shared Function CargarNombreUsuarioPorPK(ByVal sPK As String) As DataTable
        'añadimos el campo nDepartment... 
        Dim strSQL As String

        strSQL = "SELECT sUserName, nDepartmentIdn"
        strSQL += " FROM TB_USER"
        strSQL += " WHERE nUserIdn ='" & Replace(sPK, "'", "''") & "'"

        Return myADO.getSQL(strSQL, myADO.tBDLista.Biostar)

    End Function

    Public Shared Function CargarNombreUsuariosPorDepart(ByVal nDeptId As Integer) As DataTable
        Dim strSQL As String

        strSQL = "SELECT nUserIdn, sUserName"
        strSQL += " FROM TB_USER"
        strSQL += " WHERE nDepartmentIdn = " & nDeptId
        strSQL += " ORDER BY sUserName"

        Return (myADO.getSQL(strSQL, myADO.tBDLista.Biostar))
    End Function

    ''' <summary>
    ''' Returns False only when the department column equals 0. With no row for the user, Rows(0)
    ''' throws.
    ''' </summary>
    Public Shared Function TieneDepartamentoAsociado(ByVal nUserIdn As Integer) As Boolean
        Dim strSQL As String
        Dim DT As DataTable

        strSQL = "SELECT nUserIdn, nDepartmentIdn"
        strSQL += " FROM TB_USER"
        strSQL += " WHERE nUserIdn = " & nUserIdn
        DT = myADO.getSQL(strSQL, myADO.tBDLista.Biostar)

        'Puede asignarsele un departamento si el departamento del usuario es el ROOT o es un usuario sin departamento
        Return Not (DT.Rows(0)(1) = "0")

    End Function

    Public Shared Function cargarMailUsuarioPorPK(ByVal nUserIdn As Integer) As DataTable
        Dim strSQL As String

        strSQL = "SELECT sEmail"
        strSQL += " FROM TB_USER"
        strSQL += " WHERE nUserIdn = " & nUserIdn
        Return (myADO.getSQL(strSQL, myADO.tBDLista.Biostar))

    End Function

    ''' <summary>
    ''' sPK "-1" means a new user, so any existing row with the code counts. Otherwise the user's
    ''' own row is excluded, so saving an unchanged code is not reported as a duplicate.
    ''' </summary>
    Public Shared Function ExisteCodigoUsuario(ByVal sCodigo As String, ByVal sPK As String) As Boolean
        Dim strSQL As String
        Dim DT As DataTable

        strSQL = "SELECT 1"
        strSQL += " FROM TB_USER"
        strSQL += " WHERE sUserID = '" & Replace(sCodigo, "'", "''") & "'"
        If sPK <> "-1" Then
            strSQL += " AND nUserIdn <> '" & Replace(sPK, "'", "''") & "'"
        End If
        DT = myADO.getSQL(strSQL, myADO.tBDLista.Biostar)

        Return (DT.Rows.Count > 0)

    End Function


    ''' <summary>
    ''' Returns the department id as text, or "" when the user does not exist. Callers that convert
    ''' the result to Integer need to expect that empty value.
    ''' </summary>
    Public Shared Function ObtenerDepartamentoUsuario(ByVal nUserIdn As Integer) As String
        Dim strSQL As String
        Dim DT As DataTable

        strSQL = "SELECT nUserIdn, nDepartmentIdn"
        strSQL += " FROM TB_USER"
        strSQL += " WHERE nUserIdn = " & nUserIdn
        DT = myADO.getSQL(strSQL, myADO.tBDLista.Biostar)

        If DT.Rows.Count = 0 Then Return ""

        Return DT.Rows(0)(1).ToString()

    End Function

    ''' <summary>
    ''' Sets the user's department and returns RunSQL's result.
    ''' </summary>
    Public Shared Function asignarDepartamentoUsuario(ByVal nUserIdn As Integer, ByVal nDepartmentIdn As Integer) As Boolean
        Dim strSQL As String
        strSQL = "UPDATE TB_USER SET nDepartmentIdn = " & nDepartmentIdn & " WHERE nUserIdn = " & nUserIdn
        Return myADO.RunSQL(strSQL, myADO.tBDLista.Biostar)

    End Function


End Class
