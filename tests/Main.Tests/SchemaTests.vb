''' <summary>
''' The database the setup loads (002_Main/sql): every screen text there, and a setup that runs at
''' every start without failing or doubling its rows.
''' </summary>
Public Class SchemaTests

    Private Shared Function Raiz() As String
        Dim d As New IO.DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        While Not IO.Directory.Exists(IO.Path.Combine(d.FullName, "002_Main"))
            d = d.Parent
        End While
        Return d.FullName
    End Function

    <Fact>
    Public Sub CadaCodigoDeGetTextoLangTieneSusTresTextos()
        TestBD.Conectar()
        LANG.CargarIdioma()
        Dim faltan As New List(Of String)
        For Each f As String In IO.Directory.GetFiles(IO.Path.Combine(Raiz(), "002_Main", "src"), "*.vb")
            For Each m As Text.RegularExpressions.Match In Text.RegularExpressions.Regex.Matches(IO.File.ReadAllText(f), "GetTextoLang\(""([^""]+)""\)")
                Dim cod As String = m.Groups(1).Value
                If Not LANG.diccLANG.ContainsKey(cod) OrElse LANG.diccLANG(cod).ES = "" OrElse
                   LANG.diccLANG(cod).EN = "" OrElse LANG.diccLANG(cod).CAT = "" Then faltan.Add(cod)
            Next
        Next
        Assert.Empty(faltan.Distinct())
    End Sub

    <Fact>
    Public Sub ElSetupSeCargaDosVecesSinDuplicarFilas()
        For i As Integer = 1 To 2
            ' Main's stand-in (stubs/Process) takes the framework's Process name here: reach the real one by reflection.
            Dim p As Object = GetType(Diagnostics.ProcessStartInfo).Assembly.GetType("System.Diagnostics.Process").GetMethod("Start", {GetType(Diagnostics.ProcessStartInfo)}).Invoke(Nothing, {New Diagnostics.ProcessStartInfo("bash", IO.Path.Combine(Raiz(), "002_Main", "sql", "setup.sh")) With {.UseShellExecute = False}})
            p.WaitForExit()
            Assert.Equal(0, p.ExitCode)
        Next
        TestBD.Conectar()
        Assert.Equal("1", myADO.getSQL("SELECT COUNT(*) FROM TURNOS WHERE especial = 'V'", myADO.tBDLista.CynoLin).Rows(0)(0).ToString)
        Assert.Equal("1", myADO.getSQL("SELECT COUNT(*) FROM TB_USER WHERE sUserID = '1'", myADO.tBDLista.CynoLin).Rows(0)(0).ToString)
    End Sub

End Class
