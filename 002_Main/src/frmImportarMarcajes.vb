Public Class frmImportarMarcajes

    Private Sub frmImportarMarcajes_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If Config.FechaUltimaImportacion <> "" Then
            ' Reads the "yyyyMMdd HH:mm:ss" layout that btnImportar_Click saves.
            dtpDesde.Value = New Date(CInt(Strings.Left(Config.FechaUltimaImportacion, 4)), CInt(Mid(Config.FechaUltimaImportacion, 5, 2)), CInt(Mid(Config.FechaUltimaImportacion, 7, 2)))
            ' Set after the date, because assigning dtpDesde.Value raises dtpDesde_ValueChanged,
            ' which zeroes hour and minute.
            nudHoraDesde.Value = CDec(Mid(Config.FechaUltimaImportacion, 10, 2))
            nudMinDesde.Value = CDec(Mid(Config.FechaUltimaImportacion, 13, 2))
        End If

        dtpHasta.Value = Today

        CargarTextoControles(Me, LANG.diccLANG, Nothing)
        Me.Text = LANG.GetTextoLang("titImportarMarcajes")

    End Sub

    Private Sub btnImportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImportar.Click
        Dim desde As String
        Dim hasta As String

        desde = Format(dtpDesde.Value, "yyyyMMdd") & " " & nudHoraDesde.Value & ":" & nudMinDesde.Value & ":00"
        hasta = Format(dtpHasta.Value, "yyyyMMdd") & " 23:59:59"
        ' A range that ends today ends now, so the next import takes the rest of the day.
        If dtpHasta.Value.Date = Today Then hasta = Format(Now, "yyyyMMdd HH:mm:ss")

        ImportarMarcajes(desde, hasta)

        ' Saved only after ImportarMarcajes returns: the end of the range imported, so the next
        ' load offers that moment.
        Config.FechaUltimaImportacion = hasta

        Me.Close()
    End Sub

    Private Sub dtpDesde_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDesde.ValueChanged
        nudHoraDesde.Value = 0
        nudMinDesde.Value = 0
    End Sub
End Class
