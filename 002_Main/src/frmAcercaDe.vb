''' <summary>
''' About dialog that, on load, fills its labels from the assembly's application info plus a fixed
''' developer list; OK closes it, and the remote-support link and the second picture box both open
''' the same download address.
''' </summary>
Public Class frmAcercaDe

    Private Sub frmAcercaDe_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim title As String

        ' This runs before the assignments below, so for the controls set afterwards, the values
        ' assigned here win over anything this call put in.
        CargarTextoControles(Me, diccLANG, Nothing)

        ' Initialize all of the text displayed on the About Box.
        If My.Application.Info.Title <> "" Then
            title = My.Application.Info.Title
        Else
            title = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If

        Me.Text = String.Format("Acerca de {0}", title)
        tbNombreProducto.Text = My.Application.Info.ProductName
        tbVersion.Text = String.Format("Versión {0}", My.Application.Info.Version.ToString)
        tbCopyright.Text = My.Application.Info.Copyright
        tbNombreCompañia.Text = My.Application.Info.CompanyName
        tbDesarrolladores.Text = "Pedro Martín Ruiz" + vbNewLine + _
        "Luis Gómez Vidal" + vbNewLine + _
        "Ana López Serra"
    End Sub

    Private Sub btOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btOK.Click
        Me.Close()
    End Sub

    Private Sub lklbSoporteRemoto_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lklbSoporteRemoto.LinkClicked
        ' Process.Start hands the address to the shell's default handler rather than opening it in
        ' this form.
        Process.Start("http://www.soporte.example/ISL_Light_Client.exe")
    End Sub

    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        Process.Start("http://www.soporte.example/ISL_Light_Client.exe")
    End Sub
End Class
