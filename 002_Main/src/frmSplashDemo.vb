''' <summary>
''' One button closes just this form, while the other calls Application.Exit to shut down the whole
''' application.
''' </summary>
Public Class frmSplashDemo

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Me.Close()
    End Sub

    Private Sub btnCerrarApp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCerrarApp.Click
        Application.Exit()
    End Sub
End Class
