''' <summary>
''' Each of the two link labels passes a fixed web address to Process.Start, which opens it in the
''' system's default browser. The form itself stays open, and nothing else on it is handled here.
''' </summary>
Public Class frmSplashControlPresencia


    Private Sub lnkVerVideoDispTec_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkVerVideoDispTec.LinkClicked
        Process.Start("http://www.demo-presencia.example/swf/DispositivoTeclado.htm")
    End Sub

    Private Sub lnkSolicitarDispTeclado_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSolicitarDispTeclado.LinkClicked
        Process.Start("http://www.demo-presencia.example/DescargarDispositivoTeclado.aspx")
    End Sub
End Class
