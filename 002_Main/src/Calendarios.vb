Public Class Calendarios

  ''' <summary>
  ''' Returns one year's rows as COL1, COL2 and COL3, where COL3 holds the level as text: '0'
  ''' general, '1' department, '2' user. Rows come out as users, then departments, then general,
  ''' each sorted by name.
  ''' </summary>
  Public Shared Function CargarGridCalendarios(tBD As myADO.tBDLista, nAnyo As Integer, nDeptId As Integer, nUserId As Integer) As DataTable


    Dim dtRet As New DataTable("CalendariosAnyo")

    Dim sSQL As String
    Dim sFiltroAnyo As String
    Dim sFiltroDept As String
    Dim sFiltroUser As String

    ' -1 means the latest year stored. If CalendarioAnual is empty, the maximum is NULL and the
    ' conversion to Integer throws.
    If nAnyo = -1 Then
      nAnyo = Calendarios.CargarCalendarioGeneral().Rows(0)(0)
    End If

    sFiltroAnyo = " (S.Year = " & nAnyo & ") "

    ' A negative id leaves the filter out. The filter text starts with AND because it is appended
    ' to a join condition or WHERE clause.
    If nDeptId < 0 Then
      sFiltroDept = " "
    Else
      sFiltroDept = " AND (Dept.Id = " & nDeptId & ") "
    End If

    If nUserId < 0 Then
      sFiltroUser = " "
    Else
      sFiltroUser = " AND (U.Id = " & nUserId & ") "
    End If

    sSQL = _
    "SELECT	COL1, COL2, col3 " & _
    "FROM	" & _
    "(" & _
      "SELECT	S.Year AS COL1, CONVERT(VARCHAR(20), S.Year) AS COL2, CONVERT(VARCHAR(4000), '0') AS COL3" & _
      " FROM	CalendarioAnual S " & _
      " WHERE	" & sFiltroAnyo & " AND " & _
      " NOT EXISTS (SELECT C.ShiftId, H.Year FROM CalendarioAnual H WHERE Year = " & CStr(nAnyo) & ")" & _
      " UNION " & _
      " SELECT s.year AS COL1," & _
      " dept.Name AS COL2," & _
      " CONVERT(VARCHAR(4000), '1') AS COL3" & _
      " FROM departement dept " & _
      " INNER JOIN CalendarioAnual S " & _
      " ON s.DepartmentId = dept.Id AND S.Year = " & CStr(nAnyo) & sFiltroDept & _
      " WHERE   NOT EXISTS (SELECT C.DepartmentId, H.Year " & _
        "   FROM CalendarioAnual H WHERE c.departmentid = dept.id and Year = " & CStr(nAnyo) & ")" & _
      " UNION" & _
      " SELECT u.id as col1, U.Name as col2, '2' as col3 FROM userinformation as u " & _
      " WHERE(NOT(EXISTS(SELECT* FROM USERSHIFTHISTORY H WHERE ByShift = 0 AND H.YEAR = " & CStr(nAnyo) & " AND H.USERID = U.ID))) " & _
      sFiltroUser & _
      " UNION SELECT S.UserId AS COL1," & _
      " U.Name   AS COL2," & _
      " CONVERT(VARCHAR(4000), '2') AS COL3" & _
      " FROM   CalendarioAnual S" & _
      " INNER JOIN UserInformation U" & _
      " ON S.UserId = U.Id AND S.Year = " & CStr(nAnyo) & sFiltroUser & _
      " WHERE    NOT EXISTS (SELECT C.DepartmentId, H.Year" & _
                       " FROM   CalendarioAnual H WHERE  c.userid = u.id and Year = " & CStr(nAnyo) & ")" & _
      ") DT" & _
" ORDER BY COL3 DESC, COL2 ASC"


    myADO.FillDtFromSQL(sSQL, dtRet, tBD, myADO.tSQLLan.SQLBiostar, True)

    Return dtRet

  End Function

  ''' <summary>
  ''' True when any row for the year exists, whatever its level. This always queries the Biostar
  ''' database, even when the grid was filled from another one.
  ''' </summary>
  Public Shared Function ExisteCalendarioAño(ByVal nAnyo As Integer) As Boolean
    Dim sSQL As String

    sSQL = "SELECT shiftid FROM dbo.CalendarioAnual WHERE year = " & CStr(nAnyo)
    Return myADO.Exists(sSQL, myADO.tBDLista.Biostar, myADO.tSQLLan.SQLBiostar)

  End Function

  Public Shared Function ExisteCalendarioDept(ByVal nAnyo As Integer, ByVal nDeptId As Integer) As Boolean
    Dim sSQL As String

    sSQL = "SELECT	ShiftId FROM	CalendarioAnual " & _
           "WHERE	year = " & CStr(nAnyo) & " AND DepartmentId = '" & nDeptId & "'"

    Return myADO.Exists(sSQL, myADO.tBDLista.Biostar, myADO.tSQLLan.SQLBiostar)

  End Function

  Public Shared Function ExisteCalendarioUser(nAnyo As Integer, nUserId As Integer) As Boolean
    Dim sSQL As String

    sSQL = "SELECT	shiftId FROM CalendarioAnual WHERE   year = " & CStr(nAnyo) & _
           " AND UserId = " & nUserId

    Return myADO.Exists(sSQL, myADO.tBDLista.Biostar, myADO.tSQLLan.SQLBiostar)

  End Function

  ''' <summary>
  ''' Returns one row and one column: the highest year in CalendarioAnual, or NULL when the table is
  ''' empty.
  ''' </summary>
  Public Shared Function CargarCalendarioGeneral() As DataTable

    Dim dtRet As New DataTable("CalendarioGeneral")
    Dim sSQL As String

    sSQL = _
    "SELECT MAX(COL1) as col1 from (" & _
      "SELECT	S.Year AS COL1" & _
      " FROM	CalendarioAnual S " & _
      ") dt"

    myADO.FillDtFromSQL(sSQL, dtRet, myADO.tBDLista.Biostar, myADO.tSQLLan.SQLBiostar, True)

    Return dtRet

  End Function

End Class
