' STAND-IN for BioStar.exe, the Suprema reader's own program (it manages the reader's staff and
' devices in its own catalog): a host program, not rebuilt. The program's toolbar button (Suprema
' mode, frmMain.tsbBiostar_Click) starts the path set in Settings > General; this plain window is
' what it starts here, and says what it stands in for.
Module Programa

    Sub Main()
        Application.EnableVisualStyles()
        Dim ventana As New Form With {.Text = "BioStar", .Width = 480, .Height = 160, .StartPosition = FormStartPosition.CenterScreen}
        ventana.Controls.Add(New Label With {.Dock = DockStyle.Fill, .TextAlign = Drawing.ContentAlignment.MiddleCenter,
            .Text = "Sustituto de BioStar.exe, el programa del lector Suprema (un programa de otro fabricante, no incluido)." &
                    vbCrLf & vbCrLf & "Lo ha arrancado el botón BioStar de la barra de herramientas."})
        Application.Run(ventana)
    End Sub

End Module
