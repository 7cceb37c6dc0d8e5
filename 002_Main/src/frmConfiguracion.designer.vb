<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConfiguracion
    Inherits frmLinkTableBase

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConfiguracion))
        Me.tbcConfig = New System.Windows.Forms.TabControl()
        Me.tbpConexion = New System.Windows.Forms.TabPage()
        Me.btConfig = New System.Windows.Forms.Button()
        Me.pbEstadoConexion = New System.Windows.Forms.PictureBox()
        Me.lbEstadoConexion = New System.Windows.Forms.Label()
        Me.tbpCuentasAdmin = New System.Windows.Forms.TabPage()
        Me.btBorrar = New System.Windows.Forms.Button()
        Me.btModificar = New System.Windows.Forms.Button()
        Me.btAnyadir = New System.Windows.Forms.Button()
        Me.dgvAdmin = New System.Windows.Forms.DataGridView()
        Me.tbpCorreo = New System.Windows.Forms.TabPage()
        Me.btGuardar = New System.Windows.Forms.Button()
        Me.gbVerificar = New System.Windows.Forms.GroupBox()
        Me.btVerificar = New System.Windows.Forms.Button()
        Me.lbDestinatario = New System.Windows.Forms.Label()
        Me.tbDestinatario = New System.Windows.Forms.TextBox()
        Me.tbPK = New ctlIng.tbBD()
        Me.gbDatosMail = New System.Windows.Forms.GroupBox()
        Me.lbEjemploMail = New System.Windows.Forms.Label()
        Me.lbEjemploUsuario = New System.Windows.Forms.Label()
        Me.lbEjemploSmtp = New System.Windows.Forms.Label()
        Me.tbPassword2 = New ctlIng.tbBD()
        Me.tbPassword = New ctlIng.tbBD()
        Me.tbEmail = New ctlIng.tbBD()
        Me.tbUsuario = New ctlIng.tbBD()
        Me.tbServidor = New ctlIng.tbBD()
        Me.lbPassword2 = New System.Windows.Forms.Label()
        Me.lbPassword = New System.Windows.Forms.Label()
        Me.lbEmail = New System.Windows.Forms.Label()
        Me.lbUsuario = New System.Windows.Forms.Label()
        Me.lbServidor = New System.Windows.Forms.Label()
        Me.tbpGeneral = New System.Windows.Forms.TabPage()
        Me.gbConfiguracionSuprema = New System.Windows.Forms.GroupBox()
        Me.btBuscar = New System.Windows.Forms.Button()
        Me.tbRutaBiostar = New System.Windows.Forms.TextBox()
        Me.lbRutaBiostar = New System.Windows.Forms.Label()
        Me.btAplicarConfiguracion = New System.Windows.Forms.Button()
        Me.rbBiominiTeclado = New System.Windows.Forms.RadioButton()
        Me.rbSuprema = New System.Windows.Forms.RadioButton()
        Me.gbIdioma = New System.Windows.Forms.GroupBox()
        Me.btAplicar = New System.Windows.Forms.Button()
        Me.lbIdioma = New System.Windows.Forms.Label()
        Me.cmbIdioma = New System.Windows.Forms.ComboBox()
        Me.tbpControlPresencia = New System.Windows.Forms.TabPage()
        Me.gbImportar = New System.Windows.Forms.GroupBox()
        Me.lbNotaImport = New System.Windows.Forms.Label()
        Me.btnImportar = New System.Windows.Forms.Button()
        Me.lbHasta = New System.Windows.Forms.Label()
        Me.lbDesde = New System.Windows.Forms.Label()
        Me.dtpHasta = New System.Windows.Forms.DateTimePicker()
        Me.dtpDesde = New System.Windows.Forms.DateTimePicker()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.tbcConfig.SuspendLayout()
        Me.tbpConexion.SuspendLayout()
        CType(Me.pbEstadoConexion, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpCuentasAdmin.SuspendLayout()
        CType(Me.dgvAdmin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpCorreo.SuspendLayout()
        Me.gbVerificar.SuspendLayout()
        Me.gbDatosMail.SuspendLayout()
        Me.tbpGeneral.SuspendLayout()
        Me.gbConfiguracionSuprema.SuspendLayout()
        Me.gbIdioma.SuspendLayout()
        Me.tbpControlPresencia.SuspendLayout()
        Me.gbImportar.SuspendLayout()
        Me.SuspendLayout()
        '
        'tbcConfig
        '
        Me.tbcConfig.Controls.Add(Me.tbpConexion)
        Me.tbcConfig.Controls.Add(Me.tbpCuentasAdmin)
        Me.tbcConfig.Controls.Add(Me.tbpCorreo)
        Me.tbcConfig.Controls.Add(Me.tbpGeneral)
        Me.tbcConfig.Controls.Add(Me.tbpControlPresencia)
        Me.tbcConfig.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbcConfig.Location = New System.Drawing.Point(0, 0)
        Me.tbcConfig.Name = "tbcConfig"
        Me.tbcConfig.SelectedIndex = 0
        Me.tbcConfig.Size = New System.Drawing.Size(452, 379)
        Me.tbcConfig.TabIndex = 0
        '
        'tbpConexion
        '
        Me.tbpConexion.Controls.Add(Me.btConfig)
        Me.tbpConexion.Controls.Add(Me.pbEstadoConexion)
        Me.tbpConexion.Controls.Add(Me.lbEstadoConexion)
        Me.tbpConexion.Location = New System.Drawing.Point(4, 22)
        Me.tbpConexion.Name = "tbpConexion"
        Me.tbpConexion.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpConexion.Size = New System.Drawing.Size(444, 353)
        Me.tbpConexion.TabIndex = 0
        Me.tbpConexion.Text = "Conexión"
        Me.tbpConexion.UseVisualStyleBackColor = True
        '
        'btConfig
        '
        Me.btConfig.Enabled = False
        Me.btConfig.Location = New System.Drawing.Point(298, 49)
        Me.btConfig.Name = "btConfig"
        Me.btConfig.Size = New System.Drawing.Size(117, 23)
        Me.btConfig.TabIndex = 2
        Me.btConfig.Text = "Configurar conexión"
        Me.btConfig.UseVisualStyleBackColor = True
        '
        'pbEstadoConexion
        '
        Me.pbEstadoConexion.Location = New System.Drawing.Point(204, 44)
        Me.pbEstadoConexion.Name = "pbEstadoConexion"
        Me.pbEstadoConexion.Size = New System.Drawing.Size(32, 32)
        Me.pbEstadoConexion.TabIndex = 1
        Me.pbEstadoConexion.TabStop = False
        '
        'lbEstadoConexion
        '
        Me.lbEstadoConexion.AutoSize = True
        Me.lbEstadoConexion.Location = New System.Drawing.Point(30, 54)
        Me.lbEstadoConexion.Name = "lbEstadoConexion"
        Me.lbEstadoConexion.Size = New System.Drawing.Size(39, 13)
        Me.lbEstadoConexion.TabIndex = 0
        Me.lbEstadoConexion.Text = "Label1"
        '
        'tbpCuentasAdmin
        '
        Me.tbpCuentasAdmin.Controls.Add(Me.btBorrar)
        Me.tbpCuentasAdmin.Controls.Add(Me.btModificar)
        Me.tbpCuentasAdmin.Controls.Add(Me.btAnyadir)
        Me.tbpCuentasAdmin.Controls.Add(Me.dgvAdmin)
        Me.tbpCuentasAdmin.Location = New System.Drawing.Point(4, 22)
        Me.tbpCuentasAdmin.Name = "tbpCuentasAdmin"
        Me.tbpCuentasAdmin.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpCuentasAdmin.Size = New System.Drawing.Size(444, 353)
        Me.tbpCuentasAdmin.TabIndex = 1
        Me.tbpCuentasAdmin.Text = "Cuentas de administración"
        Me.tbpCuentasAdmin.UseVisualStyleBackColor = True
        '
        'btBorrar
        '
        Me.btBorrar.Location = New System.Drawing.Point(270, 93)
        Me.btBorrar.Name = "btBorrar"
        Me.btBorrar.Size = New System.Drawing.Size(158, 23)
        Me.btBorrar.TabIndex = 4
        Me.btBorrar.Text = "Borrar Administrador"
        Me.btBorrar.UseVisualStyleBackColor = True
        '
        'btModificar
        '
        Me.btModificar.Location = New System.Drawing.Point(270, 64)
        Me.btModificar.Name = "btModificar"
        Me.btModificar.Size = New System.Drawing.Size(158, 23)
        Me.btModificar.TabIndex = 3
        Me.btModificar.Text = "Modificar Nivel / Contraseña"
        Me.btModificar.UseVisualStyleBackColor = True
        '
        'btAnyadir
        '
        Me.btAnyadir.Location = New System.Drawing.Point(270, 35)
        Me.btAnyadir.Name = "btAnyadir"
        Me.btAnyadir.Size = New System.Drawing.Size(158, 23)
        Me.btAnyadir.TabIndex = 2
        Me.btAnyadir.Text = "Añadir Nuevo Administrador"
        Me.btAnyadir.UseVisualStyleBackColor = True
        '
        'dgvAdmin
        '
        Me.dgvAdmin.AllowUserToAddRows = False
        Me.dgvAdmin.AllowUserToDeleteRows = False
        Me.dgvAdmin.AllowUserToResizeColumns = False
        Me.dgvAdmin.AllowUserToResizeRows = False
        Me.dgvAdmin.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvAdmin.BackgroundColor = System.Drawing.Color.White
        Me.dgvAdmin.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.dgvAdmin.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvAdmin.Location = New System.Drawing.Point(8, 12)
        Me.dgvAdmin.MultiSelect = False
        Me.dgvAdmin.Name = "dgvAdmin"
        Me.dgvAdmin.ReadOnly = True
        Me.dgvAdmin.RowHeadersVisible = False
        Me.dgvAdmin.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvAdmin.Size = New System.Drawing.Size(241, 274)
        Me.dgvAdmin.TabIndex = 1
        '
        'tbpCorreo
        '
        Me.tbpCorreo.Controls.Add(Me.btGuardar)
        Me.tbpCorreo.Controls.Add(Me.gbVerificar)
        Me.tbpCorreo.Controls.Add(Me.tbPK)
        Me.tbpCorreo.Controls.Add(Me.gbDatosMail)
        Me.tbpCorreo.Location = New System.Drawing.Point(4, 22)
        Me.tbpCorreo.Name = "tbpCorreo"
        Me.tbpCorreo.Size = New System.Drawing.Size(444, 353)
        Me.tbpCorreo.TabIndex = 2
        Me.tbpCorreo.Text = "Correo"
        Me.tbpCorreo.UseVisualStyleBackColor = True
        '
        'btGuardar
        '
        Me.btGuardar.Location = New System.Drawing.Point(361, 317)
        Me.btGuardar.Name = "btGuardar"
        Me.btGuardar.Size = New System.Drawing.Size(75, 23)
        Me.btGuardar.TabIndex = 6
        Me.btGuardar.Text = "Guardar"
        Me.btGuardar.UseVisualStyleBackColor = True
        '
        'gbVerificar
        '
        Me.gbVerificar.Controls.Add(Me.btVerificar)
        Me.gbVerificar.Controls.Add(Me.lbDestinatario)
        Me.gbVerificar.Controls.Add(Me.tbDestinatario)
        Me.gbVerificar.Location = New System.Drawing.Point(35, 246)
        Me.gbVerificar.Name = "gbVerificar"
        Me.gbVerificar.Size = New System.Drawing.Size(366, 57)
        Me.gbVerificar.TabIndex = 5
        Me.gbVerificar.TabStop = False
        Me.gbVerificar.Text = "Verificación del correo"
        '
        'btVerificar
        '
        Me.btVerificar.Location = New System.Drawing.Point(285, 20)
        Me.btVerificar.Name = "btVerificar"
        Me.btVerificar.Size = New System.Drawing.Size(75, 23)
        Me.btVerificar.TabIndex = 2
        Me.btVerificar.Text = "Verificar"
        Me.btVerificar.UseVisualStyleBackColor = True
        '
        'lbDestinatario
        '
        Me.lbDestinatario.AutoSize = True
        Me.lbDestinatario.Location = New System.Drawing.Point(25, 25)
        Me.lbDestinatario.Name = "lbDestinatario"
        Me.lbDestinatario.Size = New System.Drawing.Size(63, 13)
        Me.lbDestinatario.TabIndex = 1
        Me.lbDestinatario.Text = "Destinatario"
        '
        'tbDestinatario
        '
        Me.tbDestinatario.Location = New System.Drawing.Point(92, 22)
        Me.tbDestinatario.Name = "tbDestinatario"
        Me.tbDestinatario.Size = New System.Drawing.Size(177, 20)
        Me.tbDestinatario.TabIndex = 0
        '
        'tbPK
        '
        Me.tbPK.BackColor = System.Drawing.SystemColors.Window
        Me.tbPK.BackColorEnter = System.Drawing.SystemColors.Window
        Me.tbPK.BackColorLeave = System.Drawing.SystemColors.Window
        Me.tbPK.BDAllowNull = False
        Me.tbPK.BDAutonumeric = False
        Me.tbPK.BDCampo = "id"
        Me.tbPK.BDDefaultValue = Nothing
        Me.tbPK.BDTipo = ctlIng.All.tBDTipo.Numérico
        Me.tbPK.BDValidated = False
        Me.tbPK.BDValorModificado = True
        Me.tbPK.BDValue = Nothing
        Me.tbPK.ForeColor = System.Drawing.Color.White
        Me.tbPK.Location = New System.Drawing.Point(398, 17)
        Me.tbPK.Name = "tbPK"
        Me.tbPK.Size = New System.Drawing.Size(38, 20)
        Me.tbPK.TabIndex = 4
        Me.tbPK.ValueFiltroBD = Nothing
        Me.tbPK.Visible = False
        '
        'gbDatosMail
        '
        Me.gbDatosMail.Controls.Add(Me.lbEjemploMail)
        Me.gbDatosMail.Controls.Add(Me.lbEjemploUsuario)
        Me.gbDatosMail.Controls.Add(Me.lbEjemploSmtp)
        Me.gbDatosMail.Controls.Add(Me.tbPassword2)
        Me.gbDatosMail.Controls.Add(Me.tbPassword)
        Me.gbDatosMail.Controls.Add(Me.tbEmail)
        Me.gbDatosMail.Controls.Add(Me.tbUsuario)
        Me.gbDatosMail.Controls.Add(Me.tbServidor)
        Me.gbDatosMail.Controls.Add(Me.lbPassword2)
        Me.gbDatosMail.Controls.Add(Me.lbPassword)
        Me.gbDatosMail.Controls.Add(Me.lbEmail)
        Me.gbDatosMail.Controls.Add(Me.lbUsuario)
        Me.gbDatosMail.Controls.Add(Me.lbServidor)
        Me.gbDatosMail.Location = New System.Drawing.Point(35, 17)
        Me.gbDatosMail.Name = "gbDatosMail"
        Me.gbDatosMail.Size = New System.Drawing.Size(366, 212)
        Me.gbDatosMail.TabIndex = 1
        Me.gbDatosMail.TabStop = False
        Me.gbDatosMail.Text = "Datos Cuenta de Correo"
        '
        'lbEjemploMail
        '
        Me.lbEjemploMail.AutoSize = True
        Me.lbEjemploMail.Location = New System.Drawing.Point(92, 132)
        Me.lbEjemploMail.Name = "lbEjemploMail"
        Me.lbEjemploMail.Size = New System.Drawing.Size(177, 13)
        Me.lbEjemploMail.TabIndex = 12
        Me.lbEjemploMail.Text = "Por ejemplo, usuario@miempresa.es"
        '
        'lbEjemploUsuario
        '
        Me.lbEjemploUsuario.AutoSize = True
        Me.lbEjemploUsuario.Location = New System.Drawing.Point(92, 87)
        Me.lbEjemploUsuario.Name = "lbEjemploUsuario"
        Me.lbEjemploUsuario.Size = New System.Drawing.Size(177, 13)
        Me.lbEjemploUsuario.TabIndex = 11
        Me.lbEjemploUsuario.Text = "Por ejemplo, usuario@miempresa.es"
        '
        'lbEjemploSmtp
        '
        Me.lbEjemploSmtp.AutoSize = True
        Me.lbEjemploSmtp.Location = New System.Drawing.Point(89, 40)
        Me.lbEjemploSmtp.Name = "lbEjemploSmtp"
        Me.lbEjemploSmtp.Size = New System.Drawing.Size(157, 13)
        Me.lbEjemploSmtp.TabIndex = 10
        Me.lbEjemploSmtp.Text = "Por ejemplo, smtp.miempresa.es"
        '
        'tbPassword2
        '
        Me.tbPassword2.BackColorEnter = System.Drawing.SystemColors.Window
        Me.tbPassword2.BackColorLeave = System.Drawing.SystemColors.Window
        Me.tbPassword2.BDAllowNull = False
        Me.tbPassword2.BDAutonumeric = False
        Me.tbPassword2.BDCampo = "password2"
        Me.tbPassword2.BDDefaultValue = Nothing
        Me.tbPassword2.BDTipo = ctlIng.All.tBDTipo.Texto
        Me.tbPassword2.BDValidated = True
        Me.tbPassword2.BDValorModificado = True
        Me.tbPassword2.BDValue = Nothing
        Me.tbPassword2.Location = New System.Drawing.Point(92, 175)
        Me.tbPassword2.Name = "tbPassword2"
        Me.tbPassword2.Size = New System.Drawing.Size(226, 20)
        Me.tbPassword2.TabIndex = 9
        Me.tbPassword2.UseSystemPasswordChar = True
        Me.tbPassword2.ValueFiltroBD = Nothing
        '
        'tbPassword
        '
        Me.tbPassword.BackColorEnter = System.Drawing.SystemColors.Window
        Me.tbPassword.BackColorLeave = System.Drawing.SystemColors.Window
        Me.tbPassword.BDAllowNull = False
        Me.tbPassword.BDAutonumeric = False
        Me.tbPassword.BDCampo = "password"
        Me.tbPassword.BDDefaultValue = Nothing
        Me.tbPassword.BDTipo = ctlIng.All.tBDTipo.Texto
        Me.tbPassword.BDValidated = True
        Me.tbPassword.BDValorModificado = True
        Me.tbPassword.BDValue = Nothing
        Me.tbPassword.Location = New System.Drawing.Point(92, 153)
        Me.tbPassword.Name = "tbPassword"
        Me.tbPassword.Size = New System.Drawing.Size(226, 20)
        Me.tbPassword.TabIndex = 8
        Me.tbPassword.UseSystemPasswordChar = True
        Me.tbPassword.ValueFiltroBD = Nothing
        '
        'tbEmail
        '
        Me.tbEmail.BackColorEnter = System.Drawing.SystemColors.Window
        Me.tbEmail.BackColorLeave = System.Drawing.SystemColors.Window
        Me.tbEmail.BDAllowNull = False
        Me.tbEmail.BDAutonumeric = False
        Me.tbEmail.BDCampo = "email"
        Me.tbEmail.BDDefaultValue = Nothing
        Me.tbEmail.BDTipo = ctlIng.All.tBDTipo.Texto
        Me.tbEmail.BDValidated = True
        Me.tbEmail.BDValorModificado = True
        Me.tbEmail.BDValue = Nothing
        Me.tbEmail.Location = New System.Drawing.Point(92, 109)
        Me.tbEmail.Name = "tbEmail"
        Me.tbEmail.Size = New System.Drawing.Size(226, 20)
        Me.tbEmail.TabIndex = 7
        Me.tbEmail.ValueFiltroBD = Nothing
        '
        'tbUsuario
        '
        Me.tbUsuario.BackColorEnter = System.Drawing.SystemColors.Window
        Me.tbUsuario.BackColorLeave = System.Drawing.SystemColors.Window
        Me.tbUsuario.BDAllowNull = False
        Me.tbUsuario.BDAutonumeric = False
        Me.tbUsuario.BDCampo = "usuario"
        Me.tbUsuario.BDDefaultValue = Nothing
        Me.tbUsuario.BDTipo = ctlIng.All.tBDTipo.Texto
        Me.tbUsuario.BDValidated = True
        Me.tbUsuario.BDValorModificado = True
        Me.tbUsuario.BDValue = Nothing
        Me.tbUsuario.Location = New System.Drawing.Point(92, 64)
        Me.tbUsuario.Name = "tbUsuario"
        Me.tbUsuario.Size = New System.Drawing.Size(226, 20)
        Me.tbUsuario.TabIndex = 6
        Me.tbUsuario.ValueFiltroBD = Nothing
        '
        'tbServidor
        '
        Me.tbServidor.BackColorEnter = System.Drawing.SystemColors.Window
        Me.tbServidor.BackColorLeave = System.Drawing.SystemColors.Window
        Me.tbServidor.BDAllowNull = False
        Me.tbServidor.BDAutonumeric = False
        Me.tbServidor.BDCampo = "servidor"
        Me.tbServidor.BDDefaultValue = Nothing
        Me.tbServidor.BDTipo = ctlIng.All.tBDTipo.Texto
        Me.tbServidor.BDValidated = True
        Me.tbServidor.BDValorModificado = True
        Me.tbServidor.BDValue = Nothing
        Me.tbServidor.Location = New System.Drawing.Point(92, 17)
        Me.tbServidor.Name = "tbServidor"
        Me.tbServidor.Size = New System.Drawing.Size(226, 20)
        Me.tbServidor.TabIndex = 5
        Me.tbServidor.ValueFiltroBD = Nothing
        '
        'lbPassword2
        '
        Me.lbPassword2.AutoSize = True
        Me.lbPassword2.Location = New System.Drawing.Point(27, 178)
        Me.lbPassword2.Name = "lbPassword2"
        Me.lbPassword2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lbPassword2.Size = New System.Drawing.Size(61, 13)
        Me.lbPassword2.TabIndex = 4
        Me.lbPassword2.Text = "Contraseña"
        '
        'lbPassword
        '
        Me.lbPassword.AutoSize = True
        Me.lbPassword.Location = New System.Drawing.Point(27, 156)
        Me.lbPassword.Name = "lbPassword"
        Me.lbPassword.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lbPassword.Size = New System.Drawing.Size(61, 13)
        Me.lbPassword.TabIndex = 3
        Me.lbPassword.Text = "Contraseña"
        '
        'lbEmail
        '
        Me.lbEmail.AutoSize = True
        Me.lbEmail.Location = New System.Drawing.Point(56, 112)
        Me.lbEmail.Name = "lbEmail"
        Me.lbEmail.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lbEmail.Size = New System.Drawing.Size(32, 13)
        Me.lbEmail.TabIndex = 2
        Me.lbEmail.Text = "Email"
        '
        'lbUsuario
        '
        Me.lbUsuario.AutoSize = True
        Me.lbUsuario.Location = New System.Drawing.Point(45, 67)
        Me.lbUsuario.Name = "lbUsuario"
        Me.lbUsuario.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lbUsuario.Size = New System.Drawing.Size(43, 13)
        Me.lbUsuario.TabIndex = 1
        Me.lbUsuario.Text = "Usuario"
        '
        'lbServidor
        '
        Me.lbServidor.AutoSize = True
        Me.lbServidor.Location = New System.Drawing.Point(9, 20)
        Me.lbServidor.Name = "lbServidor"
        Me.lbServidor.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lbServidor.Size = New System.Drawing.Size(79, 13)
        Me.lbServidor.TabIndex = 0
        Me.lbServidor.Text = "Servidor SMTP"
        '
        'tbpGeneral
        '
        Me.tbpGeneral.Controls.Add(Me.gbConfiguracionSuprema)
        Me.tbpGeneral.Controls.Add(Me.gbIdioma)
        Me.tbpGeneral.Location = New System.Drawing.Point(4, 22)
        Me.tbpGeneral.Name = "tbpGeneral"
        Me.tbpGeneral.Size = New System.Drawing.Size(444, 353)
        Me.tbpGeneral.TabIndex = 3
        Me.tbpGeneral.Text = "General"
        Me.tbpGeneral.UseVisualStyleBackColor = True
        '
        'gbConfiguracionSuprema
        '
        Me.gbConfiguracionSuprema.Controls.Add(Me.btBuscar)
        Me.gbConfiguracionSuprema.Controls.Add(Me.tbRutaBiostar)
        Me.gbConfiguracionSuprema.Controls.Add(Me.lbRutaBiostar)
        Me.gbConfiguracionSuprema.Controls.Add(Me.btAplicarConfiguracion)
        Me.gbConfiguracionSuprema.Controls.Add(Me.rbBiominiTeclado)
        Me.gbConfiguracionSuprema.Controls.Add(Me.rbSuprema)
        Me.gbConfiguracionSuprema.Location = New System.Drawing.Point(8, 99)
        Me.gbConfiguracionSuprema.Name = "gbConfiguracionSuprema"
        Me.gbConfiguracionSuprema.Size = New System.Drawing.Size(428, 97)
        Me.gbConfiguracionSuprema.TabIndex = 1
        Me.gbConfiguracionSuprema.TabStop = False
        '
        'btBuscar
        '
        Me.btBuscar.Location = New System.Drawing.Point(371, 61)
        Me.btBuscar.Name = "btBuscar"
        Me.btBuscar.Size = New System.Drawing.Size(35, 23)
        Me.btBuscar.TabIndex = 6
        Me.btBuscar.Text = "..."
        Me.btBuscar.UseVisualStyleBackColor = True
        '
        'tbRutaBiostar
        '
        Me.tbRutaBiostar.Location = New System.Drawing.Point(126, 63)
        Me.tbRutaBiostar.Name = "tbRutaBiostar"
        Me.tbRutaBiostar.Size = New System.Drawing.Size(239, 20)
        Me.tbRutaBiostar.TabIndex = 5
        '
        'lbRutaBiostar
        '
        Me.lbRutaBiostar.AutoSize = True
        Me.lbRutaBiostar.Location = New System.Drawing.Point(18, 66)
        Me.lbRutaBiostar.Name = "lbRutaBiostar"
        Me.lbRutaBiostar.Size = New System.Drawing.Size(92, 13)
        Me.lbRutaBiostar.TabIndex = 4
        Me.lbRutaBiostar.Text = "Ejecutable Biostar"
        '
        'btAplicarConfiguracion
        '
        Me.btAplicarConfiguracion.Location = New System.Drawing.Point(331, 16)
        Me.btAplicarConfiguracion.Name = "btAplicarConfiguracion"
        Me.btAplicarConfiguracion.Size = New System.Drawing.Size(75, 23)
        Me.btAplicarConfiguracion.TabIndex = 3
        Me.btAplicarConfiguracion.Text = "Aplicar"
        Me.btAplicarConfiguracion.UseVisualStyleBackColor = True
        '
        'rbBiominiTeclado
        '
        Me.rbBiominiTeclado.AutoSize = True
        Me.rbBiominiTeclado.Location = New System.Drawing.Point(18, 19)
        Me.rbBiominiTeclado.Name = "rbBiominiTeclado"
        Me.rbBiominiTeclado.Size = New System.Drawing.Size(115, 17)
        Me.rbBiominiTeclado.TabIndex = 1
        Me.rbBiominiTeclado.TabStop = True
        Me.rbBiominiTeclado.Text = "Biomini y/o teclado"
        Me.rbBiominiTeclado.UseVisualStyleBackColor = True
        '
        'rbSuprema
        '
        Me.rbSuprema.AutoSize = True
        Me.rbSuprema.Location = New System.Drawing.Point(163, 19)
        Me.rbSuprema.Name = "rbSuprema"
        Me.rbSuprema.Size = New System.Drawing.Size(121, 17)
        Me.rbSuprema.TabIndex = 0
        Me.rbSuprema.TabStop = True
        Me.rbSuprema.Text = "Dispositivo Suprema"
        Me.rbSuprema.UseVisualStyleBackColor = True
        '
        'gbIdioma
        '
        Me.gbIdioma.Controls.Add(Me.btAplicar)
        Me.gbIdioma.Controls.Add(Me.lbIdioma)
        Me.gbIdioma.Controls.Add(Me.cmbIdioma)
        Me.gbIdioma.Location = New System.Drawing.Point(8, 16)
        Me.gbIdioma.Name = "gbIdioma"
        Me.gbIdioma.Size = New System.Drawing.Size(428, 57)
        Me.gbIdioma.TabIndex = 0
        Me.gbIdioma.TabStop = False
        Me.gbIdioma.Text = "Idioma"
        '
        'btAplicar
        '
        Me.btAplicar.Location = New System.Drawing.Point(331, 18)
        Me.btAplicar.Name = "btAplicar"
        Me.btAplicar.Size = New System.Drawing.Size(75, 23)
        Me.btAplicar.TabIndex = 2
        Me.btAplicar.Text = "Aplicar"
        Me.btAplicar.UseVisualStyleBackColor = True
        '
        'lbIdioma
        '
        Me.lbIdioma.AutoSize = True
        Me.lbIdioma.Location = New System.Drawing.Point(29, 23)
        Me.lbIdioma.Name = "lbIdioma"
        Me.lbIdioma.Size = New System.Drawing.Size(38, 13)
        Me.lbIdioma.TabIndex = 1
        Me.lbIdioma.Text = "Idioma"
        '
        'cmbIdioma
        '
        Me.cmbIdioma.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbIdioma.FormattingEnabled = True
        Me.cmbIdioma.Items.AddRange(New Object() {"Català", "English", "Español"})
        Me.cmbIdioma.Location = New System.Drawing.Point(126, 20)
        Me.cmbIdioma.Name = "cmbIdioma"
        Me.cmbIdioma.Size = New System.Drawing.Size(141, 21)
        Me.cmbIdioma.TabIndex = 0
        '
        'tbpControlPresencia
        '
        Me.tbpControlPresencia.Controls.Add(Me.gbImportar)
        Me.tbpControlPresencia.Location = New System.Drawing.Point(4, 22)
        Me.tbpControlPresencia.Name = "tbpControlPresencia"
        Me.tbpControlPresencia.Size = New System.Drawing.Size(444, 353)
        Me.tbpControlPresencia.TabIndex = 4
        Me.tbpControlPresencia.Text = "Control Presencia"
        Me.tbpControlPresencia.UseVisualStyleBackColor = True
        '
        'gbImportar
        '
        Me.gbImportar.Controls.Add(Me.lbNotaImport)
        Me.gbImportar.Controls.Add(Me.btnImportar)
        Me.gbImportar.Controls.Add(Me.lbHasta)
        Me.gbImportar.Controls.Add(Me.lbDesde)
        Me.gbImportar.Controls.Add(Me.dtpHasta)
        Me.gbImportar.Controls.Add(Me.dtpDesde)
        Me.gbImportar.Location = New System.Drawing.Point(8, 16)
        Me.gbImportar.Name = "gbImportar"
        Me.gbImportar.Size = New System.Drawing.Size(428, 178)
        Me.gbImportar.TabIndex = 1
        Me.gbImportar.TabStop = False
        Me.gbImportar.Text = "Importar marcajes"
        '
        'lbNotaImport
        '
        Me.lbNotaImport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbNotaImport.Location = New System.Drawing.Point(14, 115)
        Me.lbNotaImport.Name = "lbNotaImport"
        Me.lbNotaImport.Size = New System.Drawing.Size(401, 60)
        Me.lbNotaImport.TabIndex = 5
        Me.lbNotaImport.Text = "Nota: Los marcajes que ya estén importados entre las fechas seleccionadas se borra" & _
            "rán previamente al proceso de importación. Los cambios que se hayan realizado so" & _
            "bre estos marcajes se perderán."
        '
        'btnImportar
        '
        Me.btnImportar.Location = New System.Drawing.Point(167, 79)
        Me.btnImportar.Name = "btnImportar"
        Me.btnImportar.Size = New System.Drawing.Size(75, 23)
        Me.btnImportar.TabIndex = 4
        Me.btnImportar.Text = "Importar"
        Me.btnImportar.UseVisualStyleBackColor = True
        '
        'lbHasta
        '
        Me.lbHasta.AutoSize = True
        Me.lbHasta.Location = New System.Drawing.Point(225, 46)
        Me.lbHasta.Name = "lbHasta"
        Me.lbHasta.Size = New System.Drawing.Size(38, 13)
        Me.lbHasta.TabIndex = 3
        Me.lbHasta.Text = "Hasta:"
        '
        'lbDesde
        '
        Me.lbDesde.AutoSize = True
        Me.lbDesde.Location = New System.Drawing.Point(50, 46)
        Me.lbDesde.Name = "lbDesde"
        Me.lbDesde.Size = New System.Drawing.Size(41, 13)
        Me.lbDesde.TabIndex = 2
        Me.lbDesde.Text = "Desde:"
        '
        'dtpHasta
        '
        Me.dtpHasta.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpHasta.Location = New System.Drawing.Point(274, 40)
        Me.dtpHasta.Name = "dtpHasta"
        Me.dtpHasta.Size = New System.Drawing.Size(104, 20)
        Me.dtpHasta.TabIndex = 1
        '
        'dtpDesde
        '
        Me.dtpDesde.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDesde.Location = New System.Drawing.Point(102, 40)
        Me.dtpDesde.Name = "dtpDesde"
        Me.dtpDesde.Size = New System.Drawing.Size(104, 20)
        Me.dtpDesde.TabIndex = 0
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(301, 18)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "Aplicar"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(29, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Idioma"
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"Català", "English", "Español"})
        Me.ComboBox1.Location = New System.Drawing.Point(126, 20)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(121, 21)
        Me.ComboBox1.TabIndex = 0
        '
        'frmConfiguracion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(452, 379)
        Me.Controls.Add(Me.tbcConfig)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmConfiguracion"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmConfiguracion"
        Me.tbcConfig.ResumeLayout(False)
        Me.tbpConexion.ResumeLayout(False)
        Me.tbpConexion.PerformLayout()
        CType(Me.pbEstadoConexion, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpCuentasAdmin.ResumeLayout(False)
        CType(Me.dgvAdmin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpCorreo.ResumeLayout(False)
        Me.tbpCorreo.PerformLayout()
        Me.gbVerificar.ResumeLayout(False)
        Me.gbVerificar.PerformLayout()
        Me.gbDatosMail.ResumeLayout(False)
        Me.gbDatosMail.PerformLayout()
        Me.tbpGeneral.ResumeLayout(False)
        Me.gbConfiguracionSuprema.ResumeLayout(False)
        Me.gbConfiguracionSuprema.PerformLayout()
        Me.gbIdioma.ResumeLayout(False)
        Me.gbIdioma.PerformLayout()
        Me.tbpControlPresencia.ResumeLayout(False)
        Me.gbImportar.ResumeLayout(False)
        Me.gbImportar.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tbcConfig As System.Windows.Forms.TabControl
    Friend WithEvents tbpConexion As System.Windows.Forms.TabPage
    Friend WithEvents tbpCuentasAdmin As System.Windows.Forms.TabPage
    Friend WithEvents tbpCorreo As System.Windows.Forms.TabPage
    Friend WithEvents tbpGeneral As System.Windows.Forms.TabPage
    Friend WithEvents pbEstadoConexion As System.Windows.Forms.PictureBox
    Friend WithEvents lbEstadoConexion As System.Windows.Forms.Label
    Friend WithEvents btConfig As System.Windows.Forms.Button
    Friend WithEvents dgvAdmin As System.Windows.Forms.DataGridView
    Friend WithEvents btAnyadir As System.Windows.Forms.Button
    Friend WithEvents btModificar As System.Windows.Forms.Button
    Friend WithEvents btBorrar As System.Windows.Forms.Button
    Friend WithEvents gbDatosMail As System.Windows.Forms.GroupBox
    Friend WithEvents tbPassword2 As ctlIng.tbBD
    Friend WithEvents tbPassword As ctlIng.tbBD
    Friend WithEvents tbEmail As ctlIng.tbBD
    Friend WithEvents tbUsuario As ctlIng.tbBD
    Friend WithEvents tbServidor As ctlIng.tbBD
    Friend WithEvents lbPassword2 As System.Windows.Forms.Label
    Friend WithEvents lbPassword As System.Windows.Forms.Label
    Friend WithEvents lbEmail As System.Windows.Forms.Label
    Friend WithEvents lbUsuario As System.Windows.Forms.Label
    Friend WithEvents lbServidor As System.Windows.Forms.Label
    Friend WithEvents tbPK As ctlIng.tbBD
    Friend WithEvents gbVerificar As System.Windows.Forms.GroupBox
    Friend WithEvents lbEjemploMail As System.Windows.Forms.Label
    Friend WithEvents lbEjemploUsuario As System.Windows.Forms.Label
    Friend WithEvents lbEjemploSmtp As System.Windows.Forms.Label
    Friend WithEvents btVerificar As System.Windows.Forms.Button
    Friend WithEvents lbDestinatario As System.Windows.Forms.Label
    Friend WithEvents tbDestinatario As System.Windows.Forms.TextBox
    Friend WithEvents btGuardar As System.Windows.Forms.Button
    Friend WithEvents gbIdioma As System.Windows.Forms.GroupBox
    Friend WithEvents lbIdioma As System.Windows.Forms.Label
    Friend WithEvents cmbIdioma As System.Windows.Forms.ComboBox
    Friend WithEvents btAplicar As System.Windows.Forms.Button
    Friend WithEvents gbConfiguracionSuprema As System.Windows.Forms.GroupBox
    Friend WithEvents rbBiominiTeclado As System.Windows.Forms.RadioButton
    Friend WithEvents rbSuprema As System.Windows.Forms.RadioButton
    Friend WithEvents btBuscar As System.Windows.Forms.Button
    Friend WithEvents tbRutaBiostar As System.Windows.Forms.TextBox
    Friend WithEvents lbRutaBiostar As System.Windows.Forms.Label
    Friend WithEvents btAplicarConfiguracion As System.Windows.Forms.Button
    Friend WithEvents tbpControlPresencia As System.Windows.Forms.TabPage
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents gbImportar As System.Windows.Forms.GroupBox
    Friend WithEvents btnImportar As System.Windows.Forms.Button
    Friend WithEvents lbHasta As System.Windows.Forms.Label
    Friend WithEvents lbDesde As System.Windows.Forms.Label
    Friend WithEvents dtpHasta As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpDesde As System.Windows.Forms.DateTimePicker
    Friend WithEvents lbNotaImport As System.Windows.Forms.Label
End Class
