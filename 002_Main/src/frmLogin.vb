''' <summary>
''' Login window that checks the database connection on load, lets the user change connection
''' settings, and opens the main form when the credentials are valid. testConexion opens the
''' connections required by the configured input mode, and the login button is enabled only if they
''' open. AbrirApp checks the user name against an MD5 hash of the password, then stores the role,
''' session user and language before hiding this form.
''' </summary>
Public Class frmLogin
    Private bPrimeraEjecucion As Boolean
    Private Sub frmLogin_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        bPrimeraEjecucion = Config.PrimeraEjecucion

        Dim sVersion As String = Aplicacion.APPVersion.Split(".")(0) + "." + Aplicacion.APPVersion.Split(".")(1)
        Me.Text = Aplicacion.APPName + " - " + sVersion

        If Not testConexion() Then
            Dim oFrmConfig As New frmConfigBD(False)
            oFrmConfig.ShowDialog()
            ' If the retest still fails, the login button stays disabled.
            If oFrmConfig.DialogResult = DialogResult.OK Then testConexion()
        End If

        ' With the demo database the fields are prefilled and focus goes to the password box, so
        ' pressing Enter logs in.
        If ConfigBD.BDDemo Then
            tbIdUsuario.Text = "admin"
            tbPassword.Text = "admin"
            tbPassword.Select()
        End If

    End Sub


    Private Function testConexion()
        Dim bConnection As Boolean
        If ConfigAPP.configInput = ConfigAPP.eConfigInput.Suprema Then
            ' Suprema needs both databases; `And` does not short-circuit, so both connections are
            ' attempted. An input mode other than the two handled leaves the result False.
            bConnection = myADO.AbrirConexion(myADO.tBDLista.Biostar) And _
                myADO.AbrirConexion(myADO.tBDLista.CynoLin)
        ElseIf ConfigAPP.configInput = ConfigAPP.eConfigInput.BiominiTeclado Then
            bConnection = myADO.AbrirConexion(myADO.tBDLista.CynoLin)
        End If

        If bConnection Then
            tbEstado.Text = "Conectado al servidor"
        Else
            tbEstado.Text = "No conectado al servidor"
        End If
        btnLogin.Enabled = bConnection

        Return bConnection
    End Function
   
    Private Sub btAjuste_Click(sender As System.Object, e As System.EventArgs) Handles btnAjuste.Click
        Dim oFrmConfig As New frmConfigBD(False)
        oFrmConfig.ShowDialog()
        If oFrmConfig.DialogResult = DialogResult.OK Then testConexion()

    End Sub

    Private Sub btCancelar_Click(sender As System.Object, e As System.EventArgs) Handles btnCancelar.Click
        Application.Exit()
    End Sub

    Private Sub btLogin_Click(sender As System.Object, e As System.EventArgs) Handles btnLogin.Click
        AbrirApp()
    End Sub

    Private Sub tbPassword_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles tbPassword.KeyUp
        If e.KeyValue = Keys.Enter Then
            AbrirApp()
        End If
    End Sub

    Private Sub AbrirApp()
        Dim oFrm As New frmMain()

        ' The language loads before the check so the failure message can be translated.
        LANG.CargarIdioma()
        If Admin.ComprobarLoginPass(tbIdUsuario.Text, Admin.getMD5(tbPassword.Text)) Then
            Aplicacion.Rol = Admin.cargarRol(tbIdUsuario.Text)
            Aplicacion.usuarioSesion = tbIdUsuario.Text
            LANG.LangApp = Idioma.cargarIdiomaUsuario(tbIdUsuario.Text)
            oFrm.Show()
            Me.Visible = False
            'Crear los marcajes la primera vez
            If Config.PrimeraEjecucion Then
                Demo.CrearMarcajesDemo()
                ' Clearing the flag means the demo marks are created only on the first successful
                ' login.
                Config.PrimeraEjecucion = False
            End If
        Else
            MessageBox.Show(LANG.GetTextoLang("sMsgLogin"), Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    Private Sub frmLogin_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F9 Then
            Dim oFrm As New frmGenerarNuevaClave

            oFrm.ShowDialog()
            If oFrm.DialogResult = DialogResult.OK Then
                My.Settings.Key = ""

            End If
        End If
    End Sub

End Class
