' Loads the translation table LANG from the CynoLin database into a shared dictionary keyed by
' COD, then returns text in the language held in LangApp. CargarIdioma must run before
' GetTextoLang can find anything, and EstablecerIdioma sets the language from the settings.
Imports System.Reflection

Module LANG
    Public LangApp As String
    Public diccLANG As New Dictionary(Of String, tLANG)
    Public Structure tLANG
        Dim ES As String
        Dim EN As String
        Dim CAT As String
    End Structure
    Public Sub CargarIdioma()
        Dim oDt As DataTable
        Dim oLang As tLANG
        ' Clearing first lets a reload replace the previous entries; Add throws on a repeated COD,
        ' so every code in the table must be unique.
        diccLANG.Clear()
        oDt = myADO.getTable("LANG", , myADO.tBDLista.CynoLin)
        For Each oRw As DataRow In oDt.Rows
            ' oLang is a structure reused for each row; because it is a value type, Add stores a
            ' copy, so the next row's assignments leave earlier entries unchanged.
            oLang.ES = oRw("ES")
            oLang.EN = oRw("EN")
            oLang.CAT = oRw("CAT")
            diccLANG.Add(oRw("COD"), oLang)
        Next
    End Sub
    Public Sub EstablecerIdioma()
        LangApp = My.Settings.LANG
    End Sub
    Public Function GetTextoLang(ByRef cod As String) As String
        Dim tL As tLANG
        Try
            Select Case LangApp
                Case "ES"
                    tL = diccLANG.Item(cod)
                    Return tL.ES
                Case "EN"
                    tL = diccLANG.Item(cod)
                    Return tL.EN
                Case "CAT"
                    tL = diccLANG.Item(cod)
                    Return tL.CAT
                ' Any other language, including an unset LangApp, falls back to the ES column.
                Case Else
                    tL = diccLANG.Item(cod)
                    Return tL.ES
            End Select

        Catch ex As Exception
            ' A code missing from the dictionary, or any other failure, returns the code itself,
            ' so the caller shows the key instead of failing.
            Return cod
        End Try
    End Function
End Module
