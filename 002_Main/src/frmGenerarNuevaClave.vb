''' <summary>
''' Gates a caller behind a key prompt: the accept button compares the typed text with a fixed
''' literal, shows the outcome, and on a match sets bClaveCorrecta and closes. FormClosing turns
''' that flag into the dialog result: OK after a match, Cancel for any other close, such as the
''' window's close button.
''' </summary>
Public Class frmGenerarNuevaClave

    Private bClaveCorrecta As Boolean

    Private Sub frmGenerarNuevaClave_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "Generar nueva clave"
        bClaveCorrecta = False
    End Sub

    Private Sub btAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAceptar.Click
        If tbClave.Text = "CLAVE_MAESTRA_PLACEHOLDER" Then
            MessageBox.Show("Clave correcta", APPName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            bClaveCorrecta = True
            Me.Close()
        Else
            MessageBox.Show("Clave incorrecta", APPName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            bClaveCorrecta = False
        End If
    End Sub

    Private Sub frmGenerarNuevaClave_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If bClaveCorrecta Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End If
    End Sub
End Class
