<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUsuariosMod
    Inherits frmLinkTableBase

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUsuariosMod))
        Me.btCancelar = New System.Windows.Forms.Button()
        Me.gbOtraInformacion = New System.Windows.Forms.GroupBox()
        Me.tbObservaciones = New ctlIng.tbBD()
        Me.lbObservaciones = New System.Windows.Forms.Label()
        Me.gbFecha = New System.Windows.Forms.GroupBox()
        Me.dtpFechaBaja = New System.Windows.Forms.DateTimePicker()
        Me.dtpFechaAlta = New System.Windows.Forms.DateTimePicker()
        Me.lbFechaBaja = New System.Windows.Forms.Label()
        Me.lbFechaAlta = New System.Windows.Forms.Label()
        Me.tbStartDate = New ctlIng.tbBD()
        Me.tbEndDate = New ctlIng.tbBD()
        Me.tbUserId = New ctlIng.tbBD()
        Me.tbPassword = New ctlIng.tbBD()
        Me.gbContacto = New System.Windows.Forms.GroupBox()
        Me.tbTelefono = New ctlIng.tbBD()
        Me.lbTelefono = New System.Windows.Forms.Label()
        Me.tbEmail = New ctlIng.tbBD()
        Me.lbEmail = New System.Windows.Forms.Label()
        Me.tbAdminLevel = New ctlIng.tbBD()
        Me.gbInformacionPersonal = New System.Windows.Forms.GroupBox()
        Me.mtbCodigo = New System.Windows.Forms.MaskedTextBox()
        Me.cmbDepartamento = New ctlIng.cmbBD()
        Me.pbAddDept = New System.Windows.Forms.PictureBox()
        Me.lbDepartamento = New System.Windows.Forms.Label()
        Me.lbCodigo = New System.Windows.Forms.Label()
        Me.lbNombre = New System.Windows.Forms.Label()
        Me.tbNombre = New ctlIng.tbBD()
        Me.tbPK = New ctlIng.tbBD()
        Me.tbAuthMode = New ctlIng.tbBD()
        Me.tbAuthLimitCount = New ctlIng.tbBD()
        Me.tbTimedAPB = New ctlIng.tbBD()
        Me.btGuardar = New System.Windows.Forms.Button()
        Me.gbOtraInformacion.SuspendLayout()
        Me.gbFecha.SuspendLayout()
        Me.gbContacto.SuspendLayout()
        Me.gbInformacionPersonal.SuspendLayout()
        CType(Me.pbAddDept, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btCancelar
        '
        Me.btCancelar.Location = New System.Drawing.Point(262, 439)
        Me.btCancelar.Name = "btCancelar"
        Me.btCancelar.Size = New System.Drawing.Size(75, 23)
        Me.btCancelar.TabIndex = 12
        Me.btCancelar.Text = "Cancelar"
        Me.btCancelar.UseVisualStyleBackColor = True
        '
        'gbOtraInformacion
        '
        Me.gbOtraInformacion.Controls.Add(Me.tbObservaciones)
        Me.gbOtraInformacion.Controls.Add(Me.lbObservaciones)
        Me.gbOtraInformacion.Location = New System.Drawing.Point(7, 308)
        Me.gbOtraInformacion.Name = "gbOtraInformacion"
        Me.gbOtraInformacion.Size = New System.Drawing.Size(330, 125)
        Me.gbOtraInformacion.TabIndex = 32
        Me.gbOtraInformacion.TabStop = False
        Me.gbOtraInformacion.Text = "Otra información"
        '
        'tbObservaciones
        '
        Me.tbObservaciones.BackColorEnter = System.Drawing.SystemColors.Window
        Me.tbObservaciones.BackColorLeave = System.Drawing.SystemColors.Window
        Me.tbObservaciones.BDAllowNull = False
        Me.tbObservaciones.BDAutonumeric = False
        Me.tbObservaciones.BDCampo = "observaciones"
        Me.tbObservaciones.BDDefaultValue = Nothing
        Me.tbObservaciones.BDTipo = ctlIng.All.tBDTipo.Texto
        Me.tbObservaciones.BDValidated = True
        Me.tbObservaciones.BDValorModificado = False
        Me.tbObservaciones.BDValue = Nothing
        Me.tbObservaciones.Location = New System.Drawing.Point(9, 36)
        Me.tbObservaciones.Multiline = True
        Me.tbObservaciones.Name = "tbObservaciones"
        Me.tbObservaciones.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tbObservaciones.Size = New System.Drawing.Size(306, 83)
        Me.tbObservaciones.TabIndex = 1
        Me.tbObservaciones.ValueFiltroBD = Nothing
        '
        'lbObservaciones
        '
        Me.lbObservaciones.AutoSize = True
        Me.lbObservaciones.Location = New System.Drawing.Point(7, 20)
        Me.lbObservaciones.Name = "lbObservaciones"
        Me.lbObservaciones.Size = New System.Drawing.Size(78, 13)
        Me.lbObservaciones.TabIndex = 0
        Me.lbObservaciones.Text = "Observaciones"
        '
        'gbFecha
        '
        Me.gbFecha.Controls.Add(Me.dtpFechaBaja)
        Me.gbFecha.Controls.Add(Me.dtpFechaAlta)
        Me.gbFecha.Controls.Add(Me.lbFechaBaja)
        Me.gbFecha.Controls.Add(Me.lbFechaAlta)
        Me.gbFecha.Controls.Add(Me.tbStartDate)
        Me.gbFecha.Controls.Add(Me.tbEndDate)
        Me.gbFecha.Location = New System.Drawing.Point(7, 212)
        Me.gbFecha.Name = "gbFecha"
        Me.gbFecha.Size = New System.Drawing.Size(330, 90)
        Me.gbFecha.TabIndex = 31
        Me.gbFecha.TabStop = False
        Me.gbFecha.Text = "Fecha"
        '
        'dtpFechaBaja
        '
        Me.dtpFechaBaja.Checked = False
        Me.dtpFechaBaja.Location = New System.Drawing.Point(100, 51)
        Me.dtpFechaBaja.Name = "dtpFechaBaja"
        Me.dtpFechaBaja.ShowCheckBox = True
        Me.dtpFechaBaja.Size = New System.Drawing.Size(215, 20)
        Me.dtpFechaBaja.TabIndex = 10
        Me.dtpFechaBaja.TabStop = False
        '
        'dtpFechaAlta
        '
        Me.dtpFechaAlta.Location = New System.Drawing.Point(100, 22)
        Me.dtpFechaAlta.Name = "dtpFechaAlta"
        Me.dtpFechaAlta.Size = New System.Drawing.Size(215, 20)
        Me.dtpFechaAlta.TabIndex = 9
        '
        'lbFechaBaja
        '
        Me.lbFechaBaja.AutoSize = True
        Me.lbFechaBaja.Location = New System.Drawing.Point(6, 55)
        Me.lbFechaBaja.Name = "lbFechaBaja"
        Me.lbFechaBaja.Size = New System.Drawing.Size(61, 13)
        Me.lbFechaBaja.TabIndex = 8
        Me.lbFechaBaja.Text = "Fecha Baja"
        '
        'lbFechaAlta
        '
        Me.lbFechaAlta.AutoSize = True
        Me.lbFechaAlta.Location = New System.Drawing.Point(6, 26)
        Me.lbFechaAlta.Name = "lbFechaAlta"
        Me.lbFechaAlta.Size = New System.Drawing.Size(58, 13)
        Me.lbFechaAlta.TabIndex = 7
        Me.lbFechaAlta.Text = "Fecha Alta"
        '
        'tbStartDate
        '
        Me.tbStartDate.BackColor = System.Drawing.Color.Black
        Me.tbStartDate.BackColorEnter = System.Drawing.SystemColors.Window
        Me.tbStartDate.BackColorLeave = System.Drawing.SystemColors.Window
        Me.tbStartDate.BDAllowNull = False
        Me.tbStartDate.BDAutonumeric = False
        Me.tbStartDate.BDCampo = "nStartDate"
        Me.tbStartDate.BDDefaultValue = "NULL"
        Me.tbStartDate.BDTipo = ctlIng.All.tBDTipo.Numérico
        Me.tbStartDate.BDValidated = True
        Me.tbStartDate.BDValorModificado = False
        Me.tbStartDate.BDValue = "0"
        Me.tbStartDate.ForeColor = System.Drawing.Color.White
        Me.tbStartDate.Location = New System.Drawing.Point(61, 3)
        Me.tbStartDate.Name = "tbStartDate"
        Me.tbStartDate.Size = New System.Drawing.Size(46, 20)
        Me.tbStartDate.TabIndex = 11
        Me.tbStartDate.ValueFiltroBD = Nothing
        Me.tbStartDate.Visible = False
        '
        'tbEndDate
        '
        Me.tbEndDate.BackColor = System.Drawing.Color.Black
        Me.tbEndDate.BackColorEnter = System.Drawing.SystemColors.Window
        Me.tbEndDate.BackColorLeave = System.Drawing.SystemColors.Window
        Me.tbEndDate.BDAllowNull = True
        Me.tbEndDate.BDAutonumeric = False
        Me.tbEndDate.BDCampo = "nEndDate"
        Me.tbEndDate.BDDefaultValue = "NULL"
        Me.tbEndDate.BDTipo = ctlIng.All.tBDTipo.Numérico
        Me.tbEndDate.BDValidated = True
        Me.tbEndDate.BDValorModificado = False
        Me.tbEndDate.BDValue = "0"
        Me.tbEndDate.ForeColor = System.Drawing.Color.White
        Me.tbEndDate.Location = New System.Drawing.Point(61, 70)
        Me.tbEndDate.Name = "tbEndDate"
        Me.tbEndDate.Size = New System.Drawing.Size(46, 20)
        Me.tbEndDate.TabIndex = 12
        Me.tbEndDate.ValueFiltroBD = Nothing
        Me.tbEndDate.Visible = False
        '
        'tbUserId
        '
        Me.tbUserId.BackColor = System.Drawing.Color.Black
        Me.tbUserId.BackColorEnter = System.Drawing.SystemColors.Window
        Me.tbUserId.BackColorLeave = System.Drawing.SystemColors.Window
        Me.tbUserId.BDAllowNull = False
        Me.tbUserId.BDAutonumeric = False
        Me.tbUserId.BDCampo = "sUserID"
        Me.tbUserId.BDDefaultValue = Nothing
        Me.tbUserId.BDTipo = ctlIng.All.tBDTipo.Texto
        Me.tbUserId.BDValidated = True
        Me.tbUserId.BDValorModificado = False
        Me.tbUserId.BDValue = Nothing
        Me.tbUserId.ForeColor = System.Drawing.Color.White
        Me.tbUserId.Location = New System.Drawing.Point(299, 43)
        Me.tbUserId.Name = "tbUserId"
        Me.tbUserId.Size = New System.Drawing.Size(16, 20)
        Me.tbUserId.TabIndex = 23
        Me.tbUserId.ValueFiltroBD = Nothing
        Me.tbUserId.Visible = False
        '
        'tbPassword
        '
        Me.tbPassword.BackColor = System.Drawing.Color.Black
        Me.tbPassword.BackColorEnter = System.Drawing.SystemColors.Window
        Me.tbPassword.BackColorLeave = System.Drawing.SystemColors.Window
        Me.tbPassword.BDAllowNull = False
        Me.tbPassword.BDAutonumeric = False
        Me.tbPassword.BDCampo = "sPassword"
        Me.tbPassword.BDDefaultValue = Nothing
        Me.tbPassword.BDTipo = ctlIng.All.tBDTipo.Texto
        Me.tbPassword.BDValidated = True
        Me.tbPassword.BDValorModificado = False
        Me.tbPassword.BDValue = Nothing
        Me.tbPassword.ForeColor = System.Drawing.Color.White
        Me.tbPassword.Location = New System.Drawing.Point(51, 439)
        Me.tbPassword.Name = "tbPassword"
        Me.tbPassword.Size = New System.Drawing.Size(16, 20)
        Me.tbPassword.TabIndex = 25
        Me.tbPassword.ValueFiltroBD = Nothing
        Me.tbPassword.Visible = False
        '
        'gbContacto
        '
        Me.gbContacto.Controls.Add(Me.tbTelefono)
        Me.gbContacto.Controls.Add(Me.lbTelefono)
        Me.gbContacto.Controls.Add(Me.tbEmail)
        Me.gbContacto.Controls.Add(Me.lbEmail)
        Me.gbContacto.Location = New System.Drawing.Point(7, 118)
        Me.gbContacto.Name = "gbContacto"
        Me.gbContacto.Size = New System.Drawing.Size(330, 88)
        Me.gbContacto.TabIndex = 30
        Me.gbContacto.TabStop = False
        Me.gbContacto.Text = "Contacto"
        '
        'tbTelefono
        '
        Me.tbTelefono.BackColorEnter = System.Drawing.SystemColors.Window
        Me.tbTelefono.BackColorLeave = System.Drawing.SystemColors.Window
        Me.tbTelefono.BDAllowNull = False
        Me.tbTelefono.BDAutonumeric = False
        Me.tbTelefono.BDCampo = "sTelNumber"
        Me.tbTelefono.BDDefaultValue = Nothing
        Me.tbTelefono.BDTipo = ctlIng.All.tBDTipo.Texto
        Me.tbTelefono.BDValidated = True
        Me.tbTelefono.BDValorModificado = False
        Me.tbTelefono.BDValue = Nothing
        Me.tbTelefono.Location = New System.Drawing.Point(100, 52)
        Me.tbTelefono.Name = "tbTelefono"
        Me.tbTelefono.Size = New System.Drawing.Size(215, 20)
        Me.tbTelefono.TabIndex = 6
        Me.tbTelefono.ValueFiltroBD = Nothing
        '
        'lbTelefono
        '
        Me.lbTelefono.AutoSize = True
        Me.lbTelefono.Location = New System.Drawing.Point(6, 55)
        Me.lbTelefono.Name = "lbTelefono"
        Me.lbTelefono.Size = New System.Drawing.Size(49, 13)
        Me.lbTelefono.TabIndex = 5
        Me.lbTelefono.Text = "Teléfono"
        '
        'tbEmail
        '
        Me.tbEmail.BackColorEnter = System.Drawing.SystemColors.Window
        Me.tbEmail.BackColorLeave = System.Drawing.SystemColors.Window
        Me.tbEmail.BDAllowNull = False
        Me.tbEmail.BDAutonumeric = False
        Me.tbEmail.BDCampo = "sEmail"
        Me.tbEmail.BDDefaultValue = Nothing
        Me.tbEmail.BDTipo = ctlIng.All.tBDTipo.Texto
        Me.tbEmail.BDValidated = True
        Me.tbEmail.BDValorModificado = False
        Me.tbEmail.BDValue = Nothing
        Me.tbEmail.Location = New System.Drawing.Point(100, 23)
        Me.tbEmail.Name = "tbEmail"
        Me.tbEmail.Size = New System.Drawing.Size(215, 20)
        Me.tbEmail.TabIndex = 1
        Me.tbEmail.ValueFiltroBD = Nothing
        '
        'lbEmail
        '
        Me.lbEmail.AutoSize = True
        Me.lbEmail.Location = New System.Drawing.Point(6, 26)
        Me.lbEmail.Name = "lbEmail"
        Me.lbEmail.Size = New System.Drawing.Size(32, 13)
        Me.lbEmail.TabIndex = 4
        Me.lbEmail.Text = "Email"
        '
        'tbAdminLevel
        '
        Me.tbAdminLevel.BackColor = System.Drawing.Color.Black
        Me.tbAdminLevel.BackColorEnter = System.Drawing.SystemColors.Window
        Me.tbAdminLevel.BackColorLeave = System.Drawing.SystemColors.Window
        Me.tbAdminLevel.BDAllowNull = False
        Me.tbAdminLevel.BDAutonumeric = False
        Me.tbAdminLevel.BDCampo = "nAdminLevel"
        Me.tbAdminLevel.BDDefaultValue = "0"
        Me.tbAdminLevel.BDTipo = ctlIng.All.tBDTipo.Numérico
        Me.tbAdminLevel.BDValidated = True
        Me.tbAdminLevel.BDValorModificado = False
        Me.tbAdminLevel.BDValue = "0"
        Me.tbAdminLevel.ForeColor = System.Drawing.Color.White
        Me.tbAdminLevel.Location = New System.Drawing.Point(7, 460)
        Me.tbAdminLevel.Name = "tbAdminLevel"
        Me.tbAdminLevel.Size = New System.Drawing.Size(16, 20)
        Me.tbAdminLevel.TabIndex = 26
        Me.tbAdminLevel.ValueFiltroBD = Nothing
        Me.tbAdminLevel.Visible = False
        '
        'gbInformacionPersonal
        '
        Me.gbInformacionPersonal.Controls.Add(Me.mtbCodigo)
        Me.gbInformacionPersonal.Controls.Add(Me.cmbDepartamento)
        Me.gbInformacionPersonal.Controls.Add(Me.pbAddDept)
        Me.gbInformacionPersonal.Controls.Add(Me.tbUserId)
        Me.gbInformacionPersonal.Controls.Add(Me.lbDepartamento)
        Me.gbInformacionPersonal.Controls.Add(Me.lbCodigo)
        Me.gbInformacionPersonal.Controls.Add(Me.lbNombre)
        Me.gbInformacionPersonal.Controls.Add(Me.tbNombre)
        Me.gbInformacionPersonal.Location = New System.Drawing.Point(7, 11)
        Me.gbInformacionPersonal.Name = "gbInformacionPersonal"
        Me.gbInformacionPersonal.Size = New System.Drawing.Size(330, 101)
        Me.gbInformacionPersonal.TabIndex = 29
        Me.gbInformacionPersonal.TabStop = False
        Me.gbInformacionPersonal.Text = "Información Personal"
        '
        'mtbCodigo
        '
        Me.mtbCodigo.Location = New System.Drawing.Point(100, 42)
        Me.mtbCodigo.Mask = "99999999"
        Me.mtbCodigo.Name = "mtbCodigo"
        Me.mtbCodigo.Size = New System.Drawing.Size(100, 20)
        Me.mtbCodigo.TabIndex = 1
        '
        'cmbDepartamento
        '
        Me.cmbDepartamento.BDCampo = "nDepartmentIdn"
        Me.cmbDepartamento.BDTipo = ctlIng.All.tBDTipo.Numérico
        Me.cmbDepartamento.BDValue = Nothing
        Me.cmbDepartamento.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDepartamento.FormattingEnabled = True
        Me.cmbDepartamento.Location = New System.Drawing.Point(100, 69)
        Me.cmbDepartamento.Name = "cmbDepartamento"
        Me.cmbDepartamento.Size = New System.Drawing.Size(121, 21)
        Me.cmbDepartamento.TabIndex = 11
        '
        'pbAddDept
        '
        Me.pbAddDept.Image = My.Resources.Resources.add
        Me.pbAddDept.Location = New System.Drawing.Point(227, 72)
        Me.pbAddDept.Name = "pbAddDept"
        Me.pbAddDept.Size = New System.Drawing.Size(16, 16)
        Me.pbAddDept.TabIndex = 10
        Me.pbAddDept.TabStop = False
        '
        'lbDepartamento
        '
        Me.lbDepartamento.AutoSize = True
        Me.lbDepartamento.Location = New System.Drawing.Point(6, 72)
        Me.lbDepartamento.Name = "lbDepartamento"
        Me.lbDepartamento.Size = New System.Drawing.Size(74, 13)
        Me.lbDepartamento.TabIndex = 8
        Me.lbDepartamento.Text = "Departamento"
        '
        'lbCodigo
        '
        Me.lbCodigo.AutoSize = True
        Me.lbCodigo.Location = New System.Drawing.Point(6, 46)
        Me.lbCodigo.Name = "lbCodigo"
        Me.lbCodigo.Size = New System.Drawing.Size(40, 13)
        Me.lbCodigo.TabIndex = 4
        Me.lbCodigo.Text = "Código"
        '
        'lbNombre
        '
        Me.lbNombre.AutoSize = True
        Me.lbNombre.Location = New System.Drawing.Point(6, 19)
        Me.lbNombre.Name = "lbNombre"
        Me.lbNombre.Size = New System.Drawing.Size(44, 13)
        Me.lbNombre.TabIndex = 3
        Me.lbNombre.Text = "Nombre"
        '
        'tbNombre
        '
        Me.tbNombre.BackColorEnter = System.Drawing.SystemColors.Window
        Me.tbNombre.BackColorLeave = System.Drawing.SystemColors.Window
        Me.tbNombre.BDAllowNull = False
        Me.tbNombre.BDAutonumeric = False
        Me.tbNombre.BDCampo = "sUserName"
        Me.tbNombre.BDDefaultValue = Nothing
        Me.tbNombre.BDTipo = ctlIng.All.tBDTipo.Texto
        Me.tbNombre.BDValidated = True
        Me.tbNombre.BDValorModificado = False
        Me.tbNombre.BDValue = Nothing
        Me.tbNombre.Location = New System.Drawing.Point(100, 16)
        Me.tbNombre.Name = "tbNombre"
        Me.tbNombre.Size = New System.Drawing.Size(215, 20)
        Me.tbNombre.TabIndex = 0
        Me.tbNombre.ValueFiltroBD = Nothing
        '
        'tbPK
        '
        Me.tbPK.BackColor = System.Drawing.Color.Black
        Me.tbPK.BackColorEnter = System.Drawing.SystemColors.Window
        Me.tbPK.BackColorLeave = System.Drawing.SystemColors.Window
        Me.tbPK.BDAllowNull = False
        Me.tbPK.BDAutonumeric = True
        Me.tbPK.BDCampo = "nUserIdn"
        Me.tbPK.BDDefaultValue = Nothing
        Me.tbPK.BDTipo = ctlIng.All.tBDTipo.Numérico
        Me.tbPK.BDValidated = True
        Me.tbPK.BDValorModificado = False
        Me.tbPK.BDValue = Nothing
        Me.tbPK.ForeColor = System.Drawing.Color.White
        Me.tbPK.Location = New System.Drawing.Point(51, 460)
        Me.tbPK.Name = "tbPK"
        Me.tbPK.ReadOnly = True
        Me.tbPK.Size = New System.Drawing.Size(16, 20)
        Me.tbPK.TabIndex = 21
        Me.tbPK.TabStop = False
        Me.tbPK.ValueFiltroBD = Nothing
        Me.tbPK.Visible = False
        '
        'tbAuthMode
        '
        Me.tbAuthMode.BackColor = System.Drawing.Color.Black
        Me.tbAuthMode.BackColorEnter = System.Drawing.SystemColors.Window
        Me.tbAuthMode.BackColorLeave = System.Drawing.SystemColors.Window
        Me.tbAuthMode.BDAllowNull = False
        Me.tbAuthMode.BDAutonumeric = False
        Me.tbAuthMode.BDCampo = "nAuthMode"
        Me.tbAuthMode.BDDefaultValue = "0"
        Me.tbAuthMode.BDTipo = ctlIng.All.tBDTipo.Numérico
        Me.tbAuthMode.BDValidated = True
        Me.tbAuthMode.BDValorModificado = False
        Me.tbAuthMode.BDValue = "0"
        Me.tbAuthMode.ForeColor = System.Drawing.Color.White
        Me.tbAuthMode.Location = New System.Drawing.Point(29, 460)
        Me.tbAuthMode.Name = "tbAuthMode"
        Me.tbAuthMode.Size = New System.Drawing.Size(16, 20)
        Me.tbAuthMode.TabIndex = 27
        Me.tbAuthMode.ValueFiltroBD = Nothing
        Me.tbAuthMode.Visible = False
        '
        'tbAuthLimitCount
        '
        Me.tbAuthLimitCount.BackColor = System.Drawing.Color.Black
        Me.tbAuthLimitCount.BackColorEnter = System.Drawing.SystemColors.Window
        Me.tbAuthLimitCount.BackColorLeave = System.Drawing.SystemColors.Window
        Me.tbAuthLimitCount.BDAllowNull = False
        Me.tbAuthLimitCount.BDAutonumeric = False
        Me.tbAuthLimitCount.BDCampo = "nAuthLimitCount"
        Me.tbAuthLimitCount.BDDefaultValue = "0"
        Me.tbAuthLimitCount.BDTipo = ctlIng.All.tBDTipo.Numérico
        Me.tbAuthLimitCount.BDValidated = True
        Me.tbAuthLimitCount.BDValorModificado = False
        Me.tbAuthLimitCount.BDValue = "0"
        Me.tbAuthLimitCount.ForeColor = System.Drawing.Color.White
        Me.tbAuthLimitCount.Location = New System.Drawing.Point(29, 439)
        Me.tbAuthLimitCount.Name = "tbAuthLimitCount"
        Me.tbAuthLimitCount.Size = New System.Drawing.Size(16, 20)
        Me.tbAuthLimitCount.TabIndex = 28
        Me.tbAuthLimitCount.ValueFiltroBD = Nothing
        Me.tbAuthLimitCount.Visible = False
        '
        'tbTimedAPB
        '
        Me.tbTimedAPB.BackColor = System.Drawing.Color.Black
        Me.tbTimedAPB.BackColorEnter = System.Drawing.SystemColors.Window
        Me.tbTimedAPB.BackColorLeave = System.Drawing.SystemColors.Window
        Me.tbTimedAPB.BDAllowNull = False
        Me.tbTimedAPB.BDAutonumeric = False
        Me.tbTimedAPB.BDCampo = "nTimedAPB"
        Me.tbTimedAPB.BDDefaultValue = "0"
        Me.tbTimedAPB.BDTipo = ctlIng.All.tBDTipo.Numérico
        Me.tbTimedAPB.BDValidated = True
        Me.tbTimedAPB.BDValorModificado = False
        Me.tbTimedAPB.BDValue = "0"
        Me.tbTimedAPB.ForeColor = System.Drawing.Color.White
        Me.tbTimedAPB.Location = New System.Drawing.Point(7, 439)
        Me.tbTimedAPB.Name = "tbTimedAPB"
        Me.tbTimedAPB.Size = New System.Drawing.Size(16, 20)
        Me.tbTimedAPB.TabIndex = 24
        Me.tbTimedAPB.ValueFiltroBD = Nothing
        Me.tbTimedAPB.Visible = False
        '
        'btGuardar
        '
        Me.btGuardar.Location = New System.Drawing.Point(175, 439)
        Me.btGuardar.Name = "btGuardar"
        Me.btGuardar.Size = New System.Drawing.Size(75, 23)
        Me.btGuardar.TabIndex = 11
        Me.btGuardar.Text = "Guardar"
        Me.btGuardar.UseVisualStyleBackColor = True
        '
        'frmUsuariosMod
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(347, 473)
        Me.Controls.Add(Me.btCancelar)
        Me.Controls.Add(Me.gbOtraInformacion)
        Me.Controls.Add(Me.gbFecha)
        Me.Controls.Add(Me.tbPassword)
        Me.Controls.Add(Me.gbContacto)
        Me.Controls.Add(Me.tbAdminLevel)
        Me.Controls.Add(Me.gbInformacionPersonal)
        Me.Controls.Add(Me.tbPK)
        Me.Controls.Add(Me.tbAuthMode)
        Me.Controls.Add(Me.tbAuthLimitCount)
        Me.Controls.Add(Me.tbTimedAPB)
        Me.Controls.Add(Me.btGuardar)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmUsuariosMod"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmUsuariosMod"
        Me.gbOtraInformacion.ResumeLayout(False)
        Me.gbOtraInformacion.PerformLayout()
        Me.gbFecha.ResumeLayout(False)
        Me.gbFecha.PerformLayout()
        Me.gbContacto.ResumeLayout(False)
        Me.gbContacto.PerformLayout()
        Me.gbInformacionPersonal.ResumeLayout(False)
        Me.gbInformacionPersonal.PerformLayout()
        CType(Me.pbAddDept, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btCancelar As System.Windows.Forms.Button
    Friend WithEvents gbOtraInformacion As System.Windows.Forms.GroupBox
    Friend WithEvents lbObservaciones As System.Windows.Forms.Label
    Friend WithEvents gbFecha As System.Windows.Forms.GroupBox
    Friend WithEvents dtpFechaBaja As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpFechaAlta As System.Windows.Forms.DateTimePicker
    Friend WithEvents lbFechaBaja As System.Windows.Forms.Label
    Friend WithEvents lbFechaAlta As System.Windows.Forms.Label
    Friend WithEvents tbStartDate As ctlIng.tbBD
    Friend WithEvents tbEndDate As ctlIng.tbBD
    Friend WithEvents tbUserId As ctlIng.tbBD
    Friend WithEvents tbPassword As ctlIng.tbBD
    Friend WithEvents gbContacto As System.Windows.Forms.GroupBox
    Friend WithEvents tbTelefono As ctlIng.tbBD
    Friend WithEvents lbTelefono As System.Windows.Forms.Label
    Friend WithEvents tbEmail As ctlIng.tbBD
    Friend WithEvents lbEmail As System.Windows.Forms.Label
    Friend WithEvents tbAdminLevel As ctlIng.tbBD
    Friend WithEvents gbInformacionPersonal As System.Windows.Forms.GroupBox
    Friend WithEvents cmbDepartamento As ctlIng.cmbBD
    Friend WithEvents pbAddDept As System.Windows.Forms.PictureBox
    Friend WithEvents lbDepartamento As System.Windows.Forms.Label
    Friend WithEvents lbCodigo As System.Windows.Forms.Label
    Friend WithEvents lbNombre As System.Windows.Forms.Label
    Friend WithEvents tbNombre As ctlIng.tbBD
    Friend WithEvents tbPK As ctlIng.tbBD
    Friend WithEvents tbAuthMode As ctlIng.tbBD
    Friend WithEvents tbAuthLimitCount As ctlIng.tbBD
    Friend WithEvents tbTimedAPB As ctlIng.tbBD
    Friend WithEvents btGuardar As System.Windows.Forms.Button
    Friend WithEvents mtbCodigo As System.Windows.Forms.MaskedTextBox
    Friend WithEvents tbObservaciones As ctlIng.tbBD
End Class
