Public Class Usuarios

  ''' <summary>
  ''' Quotes are doubled so the key stays a single literal. An unknown id gives zero rows.
  ''' </summary>
  Public Shared Function CargarNombreUsuarioPorPK(ByVal nPK As String) As DataTable
    Dim dtRet As New DataTable
    Dim sSQL As String

    sSQL = _
      "SELECT	name FROM userinformation WHERE id = '" & Replace(nPK, "'", "''") & "'"
    Call myADO.FillDtFromSQL(sSQL, dtRet, myADO.tBDLista.Biostar, myADO.tSQLLan.SQLBiostar, True)

    Return dtRet
  End Function


End Class
