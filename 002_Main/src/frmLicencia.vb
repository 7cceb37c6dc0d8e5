''' <summary>
''' Shows the stored licence key in five hyphenated groups and takes a 25-digit counter-key typed
''' across five boxes. If validaContraclave accepts the check, the counter-key is saved to settings,
''' contraclaveValida is set and the dialog closes with OK. On closing, a form built with
''' finDiasPrueba True and no accepted counter-key asks the user to confirm the end-of-demo warning,
''' or the close is cancelled.
''' </summary>
Public Class frmLicencia
    Private Sub frmLicencia_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        CargarTextoControles(Me, LANG.diccLANG, Nothing)
        obtenerClave()
        contraclaveValida = False
    End Sub
    Private Sub obtenerClave()
        Dim sKey As String

        sKey = My.Settings.Key
        ' The stored key needs at least 25 characters or Substring throws; for example, 25
        ' characters become five groups of five joined by hyphens.
        tbClave.Text = sKey.Substring(0, 5) & "-" & sKey.Substring(5, 5) & "-"
        tbClave.Text &= sKey.Substring(10, 5) & "-" & sKey.Substring(15, 5) & "-" & sKey.Substring(20, 5)
    End Sub
    Private Sub btValidarContraclave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btValidarContraclave.Click
        Dim sContraclave As String
        Dim msg As String

        sContraclave = tbContraclave1.Text & tbContraclave2.Text & tbContraclave3.Text & tbContraclave4.Text & tbContraclave5.Text

        If sContraclave = "" Or sContraclave.Length <> 25 Or Not IsNumeric(sContraclave) Then
            msg = "sMsgContraclaveFormInv"
            MessageBox.Show(LANG.GetTextoLang(msg), APPName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' In the formatted key, characters 12 and 13 are the first two characters of the third
        ' group, because the hyphens sit at indexes 5 and 11.
        If validaContraclave(tbContraclave3.Text.Substring(0, 3), tbClave.Text.Substring(12, 2)) Then
            'Contraclave valida
            msg = "sMsgContraclaveValida"
            MessageBox.Show(LANG.GetTextoLang(msg), APPName, MessageBoxButtons.OK, MessageBoxIcon.Information)

            My.Settings.ContraKey = sContraclave
            contraclaveValida = True

            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Else
            'Contraclave invalida
            msg = "sMsgContraclaveInvalida"
            MessageBox.Show(LANG.GetTextoLang(msg), APPName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub
    Public Sub New(Optional ByVal finDiasPrueba As Boolean = False)

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        finDemo = finDiasPrueba

    End Sub
    Private finDemo As Boolean
    Private contraclaveValida As Boolean
    Private Sub frmLicencia_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim msg As String

        If finDemo And Not contraclaveValida Then
            msg = "sMsgFinDemo"
            If MessageBox.Show(LANG.GetTextoLang(msg), APPName, MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.OK Then
                ' Confirming the warning closes the form with OK even though no counter-key was
                ' accepted.
                Me.DialogResult = Windows.Forms.DialogResult.OK
            Else
                e.Cancel = True
            End If
        End If
    End Sub
End Class
