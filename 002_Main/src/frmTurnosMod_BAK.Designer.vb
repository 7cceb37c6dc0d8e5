<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTurnosMod_BAK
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
        Me.tbPK = New ctlIng.tbBD()
        Me.tbCodigo = New ctlIng.tbBD()
        Me.tbNombre = New ctlIng.tbBD()
        Me.tbColor = New ctlIng.tbBD()
        Me.tbHoras = New ctlIng.tbBD()
        Me.tbTramo1HoraE = New ctlIng.tbBD()
        Me.tbTramo1HorquillaE = New ctlIng.tbBD()
        Me.tbTramo1HoraS = New ctlIng.tbBD()
        Me.tbTramo1HorquillaS = New ctlIng.tbBD()
        Me.tbTramo2HoraE = New ctlIng.tbBD()
        Me.tbTramo2HorquillaE = New ctlIng.tbBD()
        Me.tbTramo2HoraS = New ctlIng.tbBD()
        Me.tbTramo2HorquillaS = New ctlIng.tbBD()
        Me.tbTramo3HoraE = New ctlIng.tbBD()
        Me.tbTramo3HorquillaE = New ctlIng.tbBD()
        Me.tbTramo3HoraS = New ctlIng.tbBD()
        Me.tbTramo3HorquillaS = New ctlIng.tbBD()
        Me.tbTramo4HoraE = New ctlIng.tbBD()
        Me.tbTramo4HorquillaE = New ctlIng.tbBD()
        Me.tbTramo4HoraS = New ctlIng.tbBD()
        Me.tbTramo4HorquillaS = New ctlIng.tbBD()
        Me.lbCodigo = New System.Windows.Forms.Label()
        Me.lbNombre = New System.Windows.Forms.Label()
        Me.lbColor = New System.Windows.Forms.Label()
        Me.lbNTramos = New System.Windows.Forms.Label()
        Me.lbHoras = New System.Windows.Forms.Label()
        Me.lbEntrada = New System.Windows.Forms.Label()
        Me.lbHorquillaE = New System.Windows.Forms.Label()
        Me.lbSalida = New System.Windows.Forms.Label()
        Me.lbHorquillaS = New System.Windows.Forms.Label()
        Me.lbTramo1 = New System.Windows.Forms.Label()
        Me.lbTramo2 = New System.Windows.Forms.Label()
        Me.lbTramo3 = New System.Windows.Forms.Label()
        Me.lbTramo4 = New System.Windows.Forms.Label()
        Me.cmbNTramos = New ctlIng.cmbBD()
        Me.pnColor = New System.Windows.Forms.Panel()
        Me.gbTramos = New System.Windows.Forms.GroupBox()
        Me.btColor = New System.Windows.Forms.Button()
        Me.btGuardar = New System.Windows.Forms.Button()
        Me.btCancelar = New System.Windows.Forms.Button()
        Me.gbTramos.SuspendLayout()
        Me.SuspendLayout()
        '
        'tbPK
        '
        Me.tbPK.BDAllowNull = False
        Me.tbPK.BDAutonumeric = True
        Me.tbPK.BDCampo = "idTurno"
        Me.tbPK.BDTipo = ctlIng.All.tBDTipo.Numérico
        Me.tbPK.Location = New System.Drawing.Point(330, 12)
        Me.tbPK.ReadOnly = True
        Me.tbPK.TabStop = False
        Me.tbPK.Visible = False
        Me.tbPK.Name = "tbPK"
        Me.tbPK.Size = New System.Drawing.Size(16, 20)
        Me.tbPK.TabIndex = 30
        '
        'lbCodigo
        '
        Me.lbCodigo.AutoSize = True
        Me.lbCodigo.Location = New System.Drawing.Point(12, 15)
        Me.lbCodigo.Name = "lbCodigo"
        Me.lbCodigo.TabIndex = 31
        Me.lbCodigo.Text = "Código"
        '
        'tbCodigo
        '
        Me.tbCodigo.BDAllowNull = False
        Me.tbCodigo.BDCampo = "codigo"
        Me.tbCodigo.BDTipo = ctlIng.All.tBDTipo.Texto
        Me.tbCodigo.Location = New System.Drawing.Point(110, 12)
        Me.tbCodigo.MaxLength = 10
        Me.tbCodigo.Name = "tbCodigo"
        Me.tbCodigo.Size = New System.Drawing.Size(80, 20)
        Me.tbCodigo.TabIndex = 0
        '
        'lbNombre
        '
        Me.lbNombre.AutoSize = True
        Me.lbNombre.Location = New System.Drawing.Point(12, 41)
        Me.lbNombre.Name = "lbNombre"
        Me.lbNombre.TabIndex = 32
        Me.lbNombre.Text = "Nombre"
        '
        'tbNombre
        '
        Me.tbNombre.BDAllowNull = False
        Me.tbNombre.BDCampo = "nombre"
        Me.tbNombre.BDTipo = ctlIng.All.tBDTipo.Texto
        Me.tbNombre.Location = New System.Drawing.Point(110, 38)
        Me.tbNombre.MaxLength = 100
        Me.tbNombre.Name = "tbNombre"
        Me.tbNombre.Size = New System.Drawing.Size(300, 20)
        Me.tbNombre.TabIndex = 1
        '
        'lbColor
        '
        Me.lbColor.AutoSize = True
        Me.lbColor.Location = New System.Drawing.Point(12, 68)
        Me.lbColor.Name = "lbColor"
        Me.lbColor.TabIndex = 33
        Me.lbColor.Text = "Color"
        '
        'tbColor
        '
        Me.tbColor.BDAllowNull = False
        Me.tbColor.BDCampo = "color"
        Me.tbColor.BDTipo = ctlIng.All.tBDTipo.Texto
        Me.tbColor.Location = New System.Drawing.Point(350, 12)
        Me.tbColor.ReadOnly = True
        Me.tbColor.TabStop = False
        Me.tbColor.Visible = False
        Me.tbColor.Name = "tbColor"
        Me.tbColor.Size = New System.Drawing.Size(16, 20)
        Me.tbColor.TabIndex = 34
        '
        'pnColor
        '
        Me.pnColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnColor.Location = New System.Drawing.Point(110, 65)
        Me.pnColor.Name = "pnColor"
        Me.pnColor.Size = New System.Drawing.Size(40, 20)
        Me.pnColor.TabIndex = 35
        '
        'btColor
        '
        Me.btColor.Location = New System.Drawing.Point(156, 63)
        Me.btColor.Name = "btColor"
        Me.btColor.Size = New System.Drawing.Size(75, 23)
        Me.btColor.TabIndex = 2
        Me.btColor.Text = "Color..."
        Me.btColor.UseVisualStyleBackColor = True
        '
        'lbNTramos
        '
        Me.lbNTramos.AutoSize = True
        Me.lbNTramos.Location = New System.Drawing.Point(12, 96)
        Me.lbNTramos.Name = "lbNTramos"
        Me.lbNTramos.TabIndex = 36
        Me.lbNTramos.Text = "Nº Tramos"
        '
        'cmbNTramos
        '
        Me.cmbNTramos.BDCampo = "nTramos"
        Me.cmbNTramos.BDTipo = ctlIng.All.tBDTipo.Numérico
        Me.cmbNTramos.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNTramos.Location = New System.Drawing.Point(110, 92)
        Me.cmbNTramos.Name = "cmbNTramos"
        Me.cmbNTramos.Size = New System.Drawing.Size(50, 21)
        Me.cmbNTramos.TabIndex = 3
        '
        'lbHoras
        '
        Me.lbHoras.AutoSize = True
        Me.lbHoras.Location = New System.Drawing.Point(260, 96)
        Me.lbHoras.Name = "lbHoras"
        Me.lbHoras.TabIndex = 37
        Me.lbHoras.Text = "Horas"
        '
        'tbHoras
        '
        Me.tbHoras.BDAllowNull = False
        Me.tbHoras.BDCampo = "horas"
        Me.tbHoras.BDTipo = ctlIng.All.tBDTipo.Texto
        Me.tbHoras.Location = New System.Drawing.Point(350, 92)
        Me.tbHoras.ReadOnly = True
        Me.tbHoras.TabStop = False
        Me.tbHoras.Name = "tbHoras"
        Me.tbHoras.Size = New System.Drawing.Size(60, 20)
        Me.tbHoras.TabIndex = 38
        '
        'gbTramos
        '
        Me.gbTramos.Controls.Add(Me.lbEntrada)
        Me.gbTramos.Controls.Add(Me.lbHorquillaE)
        Me.gbTramos.Controls.Add(Me.lbSalida)
        Me.gbTramos.Controls.Add(Me.lbHorquillaS)
        Me.gbTramos.Controls.Add(Me.lbTramo1)
        Me.gbTramos.Controls.Add(Me.lbTramo2)
        Me.gbTramos.Controls.Add(Me.lbTramo3)
        Me.gbTramos.Controls.Add(Me.lbTramo4)
        Me.gbTramos.Controls.Add(Me.tbTramo1HoraE)
        Me.gbTramos.Controls.Add(Me.tbTramo1HorquillaE)
        Me.gbTramos.Controls.Add(Me.tbTramo1HoraS)
        Me.gbTramos.Controls.Add(Me.tbTramo1HorquillaS)
        Me.gbTramos.Controls.Add(Me.tbTramo2HoraE)
        Me.gbTramos.Controls.Add(Me.tbTramo2HorquillaE)
        Me.gbTramos.Controls.Add(Me.tbTramo2HoraS)
        Me.gbTramos.Controls.Add(Me.tbTramo2HorquillaS)
        Me.gbTramos.Controls.Add(Me.tbTramo3HoraE)
        Me.gbTramos.Controls.Add(Me.tbTramo3HorquillaE)
        Me.gbTramos.Controls.Add(Me.tbTramo3HoraS)
        Me.gbTramos.Controls.Add(Me.tbTramo3HorquillaS)
        Me.gbTramos.Controls.Add(Me.tbTramo4HoraE)
        Me.gbTramos.Controls.Add(Me.tbTramo4HorquillaE)
        Me.gbTramos.Controls.Add(Me.tbTramo4HoraS)
        Me.gbTramos.Controls.Add(Me.tbTramo4HorquillaS)
        Me.gbTramos.Location = New System.Drawing.Point(12, 122)
        Me.gbTramos.Name = "gbTramos"
        Me.gbTramos.Size = New System.Drawing.Size(398, 150)
        Me.gbTramos.TabIndex = 4
        Me.gbTramos.TabStop = False
        Me.gbTramos.Text = "Tramos"
        '
        'lbEntrada
        '
        Me.lbEntrada.AutoSize = True
        Me.lbEntrada.Location = New System.Drawing.Point(80, 20)
        Me.lbEntrada.Name = "lbEntrada"
        Me.lbEntrada.TabIndex = 40
        Me.lbEntrada.Text = "Entrada"
        '
        'lbHorquillaE
        '
        Me.lbHorquillaE.AutoSize = True
        Me.lbHorquillaE.Location = New System.Drawing.Point(158, 20)
        Me.lbHorquillaE.Name = "lbHorquillaE"
        Me.lbHorquillaE.TabIndex = 41
        Me.lbHorquillaE.Text = "Horquilla"
        '
        'lbSalida
        '
        Me.lbSalida.AutoSize = True
        Me.lbSalida.Location = New System.Drawing.Point(236, 20)
        Me.lbSalida.Name = "lbSalida"
        Me.lbSalida.TabIndex = 42
        Me.lbSalida.Text = "Salida"
        '
        'lbHorquillaS
        '
        Me.lbHorquillaS.AutoSize = True
        Me.lbHorquillaS.Location = New System.Drawing.Point(314, 20)
        Me.lbHorquillaS.Name = "lbHorquillaS"
        Me.lbHorquillaS.TabIndex = 43
        Me.lbHorquillaS.Text = "Horquilla"
        '
        'lbTramo1
        '
        Me.lbTramo1.AutoSize = True
        Me.lbTramo1.Location = New System.Drawing.Point(8, 43)
        Me.lbTramo1.Name = "lbTramo1"
        Me.lbTramo1.TabIndex = 45
        Me.lbTramo1.Text = "Tramo 1"
        '
        'tbTramo1HoraE
        '
        Me.tbTramo1HoraE.BDAllowNull = True
        Me.tbTramo1HoraE.BDCampo = "tramo1HoraE"
        Me.tbTramo1HoraE.BDTipo = ctlIng.All.tBDTipo.Texto
        Me.tbTramo1HoraE.Location = New System.Drawing.Point(80, 40)
        Me.tbTramo1HoraE.MaxLength = 5
        Me.tbTramo1HoraE.Name = "tbTramo1HoraE"
        Me.tbTramo1HoraE.Size = New System.Drawing.Size(60, 20)
        Me.tbTramo1HoraE.TabIndex = 5
        '
        'tbTramo1HorquillaE
        '
        Me.tbTramo1HorquillaE.BDAllowNull = True
        Me.tbTramo1HorquillaE.BDCampo = "tramo1HorquillaE"
        Me.tbTramo1HorquillaE.BDTipo = ctlIng.All.tBDTipo.Texto
        Me.tbTramo1HorquillaE.Location = New System.Drawing.Point(158, 40)
        Me.tbTramo1HorquillaE.MaxLength = 5
        Me.tbTramo1HorquillaE.Name = "tbTramo1HorquillaE"
        Me.tbTramo1HorquillaE.Size = New System.Drawing.Size(60, 20)
        Me.tbTramo1HorquillaE.TabIndex = 6
        '
        'tbTramo1HoraS
        '
        Me.tbTramo1HoraS.BDAllowNull = True
        Me.tbTramo1HoraS.BDCampo = "tramo1HoraS"
        Me.tbTramo1HoraS.BDTipo = ctlIng.All.tBDTipo.Texto
        Me.tbTramo1HoraS.Location = New System.Drawing.Point(236, 40)
        Me.tbTramo1HoraS.MaxLength = 5
        Me.tbTramo1HoraS.Name = "tbTramo1HoraS"
        Me.tbTramo1HoraS.Size = New System.Drawing.Size(60, 20)
        Me.tbTramo1HoraS.TabIndex = 7
        '
        'tbTramo1HorquillaS
        '
        Me.tbTramo1HorquillaS.BDAllowNull = True
        Me.tbTramo1HorquillaS.BDCampo = "tramo1HorquillaS"
        Me.tbTramo1HorquillaS.BDTipo = ctlIng.All.tBDTipo.Texto
        Me.tbTramo1HorquillaS.Location = New System.Drawing.Point(314, 40)
        Me.tbTramo1HorquillaS.MaxLength = 5
        Me.tbTramo1HorquillaS.Name = "tbTramo1HorquillaS"
        Me.tbTramo1HorquillaS.Size = New System.Drawing.Size(60, 20)
        Me.tbTramo1HorquillaS.TabIndex = 8
        '
        'lbTramo2
        '
        Me.lbTramo2.AutoSize = True
        Me.lbTramo2.Location = New System.Drawing.Point(8, 69)
        Me.lbTramo2.Name = "lbTramo2"
        Me.lbTramo2.TabIndex = 46
        Me.lbTramo2.Text = "Tramo 2"
        '
        'tbTramo2HoraE
        '
        Me.tbTramo2HoraE.BDAllowNull = True
        Me.tbTramo2HoraE.BDCampo = "tramo2HoraE"
        Me.tbTramo2HoraE.BDTipo = ctlIng.All.tBDTipo.Texto
        Me.tbTramo2HoraE.Location = New System.Drawing.Point(80, 66)
        Me.tbTramo2HoraE.MaxLength = 5
        Me.tbTramo2HoraE.Name = "tbTramo2HoraE"
        Me.tbTramo2HoraE.Size = New System.Drawing.Size(60, 20)
        Me.tbTramo2HoraE.TabIndex = 9
        '
        'tbTramo2HorquillaE
        '
        Me.tbTramo2HorquillaE.BDAllowNull = True
        Me.tbTramo2HorquillaE.BDCampo = "tramo2HorquillaE"
        Me.tbTramo2HorquillaE.BDTipo = ctlIng.All.tBDTipo.Texto
        Me.tbTramo2HorquillaE.Location = New System.Drawing.Point(158, 66)
        Me.tbTramo2HorquillaE.MaxLength = 5
        Me.tbTramo2HorquillaE.Name = "tbTramo2HorquillaE"
        Me.tbTramo2HorquillaE.Size = New System.Drawing.Size(60, 20)
        Me.tbTramo2HorquillaE.TabIndex = 10
        '
        'tbTramo2HoraS
        '
        Me.tbTramo2HoraS.BDAllowNull = True
        Me.tbTramo2HoraS.BDCampo = "tramo2HoraS"
        Me.tbTramo2HoraS.BDTipo = ctlIng.All.tBDTipo.Texto
        Me.tbTramo2HoraS.Location = New System.Drawing.Point(236, 66)
        Me.tbTramo2HoraS.MaxLength = 5
        Me.tbTramo2HoraS.Name = "tbTramo2HoraS"
        Me.tbTramo2HoraS.Size = New System.Drawing.Size(60, 20)
        Me.tbTramo2HoraS.TabIndex = 11
        '
        'tbTramo2HorquillaS
        '
        Me.tbTramo2HorquillaS.BDAllowNull = True
        Me.tbTramo2HorquillaS.BDCampo = "tramo2HorquillaS"
        Me.tbTramo2HorquillaS.BDTipo = ctlIng.All.tBDTipo.Texto
        Me.tbTramo2HorquillaS.Location = New System.Drawing.Point(314, 66)
        Me.tbTramo2HorquillaS.MaxLength = 5
        Me.tbTramo2HorquillaS.Name = "tbTramo2HorquillaS"
        Me.tbTramo2HorquillaS.Size = New System.Drawing.Size(60, 20)
        Me.tbTramo2HorquillaS.TabIndex = 12
        '
        'lbTramo3
        '
        Me.lbTramo3.AutoSize = True
        Me.lbTramo3.Location = New System.Drawing.Point(8, 95)
        Me.lbTramo3.Name = "lbTramo3"
        Me.lbTramo3.TabIndex = 47
        Me.lbTramo3.Text = "Tramo 3"
        '
        'tbTramo3HoraE
        '
        Me.tbTramo3HoraE.BDAllowNull = True
        Me.tbTramo3HoraE.BDCampo = "tramo3HoraE"
        Me.tbTramo3HoraE.BDTipo = ctlIng.All.tBDTipo.Texto
        Me.tbTramo3HoraE.Location = New System.Drawing.Point(80, 92)
        Me.tbTramo3HoraE.MaxLength = 5
        Me.tbTramo3HoraE.Name = "tbTramo3HoraE"
        Me.tbTramo3HoraE.Size = New System.Drawing.Size(60, 20)
        Me.tbTramo3HoraE.TabIndex = 13
        '
        'tbTramo3HorquillaE
        '
        Me.tbTramo3HorquillaE.BDAllowNull = True
        Me.tbTramo3HorquillaE.BDCampo = "tramo3HorquillaE"
        Me.tbTramo3HorquillaE.BDTipo = ctlIng.All.tBDTipo.Texto
        Me.tbTramo3HorquillaE.Location = New System.Drawing.Point(158, 92)
        Me.tbTramo3HorquillaE.MaxLength = 5
        Me.tbTramo3HorquillaE.Name = "tbTramo3HorquillaE"
        Me.tbTramo3HorquillaE.Size = New System.Drawing.Size(60, 20)
        Me.tbTramo3HorquillaE.TabIndex = 14
        '
        'tbTramo3HoraS
        '
        Me.tbTramo3HoraS.BDAllowNull = True
        Me.tbTramo3HoraS.BDCampo = "tramo3HoraS"
        Me.tbTramo3HoraS.BDTipo = ctlIng.All.tBDTipo.Texto
        Me.tbTramo3HoraS.Location = New System.Drawing.Point(236, 92)
        Me.tbTramo3HoraS.MaxLength = 5
        Me.tbTramo3HoraS.Name = "tbTramo3HoraS"
        Me.tbTramo3HoraS.Size = New System.Drawing.Size(60, 20)
        Me.tbTramo3HoraS.TabIndex = 15
        '
        'tbTramo3HorquillaS
        '
        Me.tbTramo3HorquillaS.BDAllowNull = True
        Me.tbTramo3HorquillaS.BDCampo = "tramo3HorquillaS"
        Me.tbTramo3HorquillaS.BDTipo = ctlIng.All.tBDTipo.Texto
        Me.tbTramo3HorquillaS.Location = New System.Drawing.Point(314, 92)
        Me.tbTramo3HorquillaS.MaxLength = 5
        Me.tbTramo3HorquillaS.Name = "tbTramo3HorquillaS"
        Me.tbTramo3HorquillaS.Size = New System.Drawing.Size(60, 20)
        Me.tbTramo3HorquillaS.TabIndex = 16
        '
        'lbTramo4
        '
        Me.lbTramo4.AutoSize = True
        Me.lbTramo4.Location = New System.Drawing.Point(8, 121)
        Me.lbTramo4.Name = "lbTramo4"
        Me.lbTramo4.TabIndex = 48
        Me.lbTramo4.Text = "Tramo 4"
        '
        'tbTramo4HoraE
        '
        Me.tbTramo4HoraE.BDAllowNull = True
        Me.tbTramo4HoraE.BDCampo = "tramo4HoraE"
        Me.tbTramo4HoraE.BDTipo = ctlIng.All.tBDTipo.Texto
        Me.tbTramo4HoraE.Location = New System.Drawing.Point(80, 118)
        Me.tbTramo4HoraE.MaxLength = 5
        Me.tbTramo4HoraE.Name = "tbTramo4HoraE"
        Me.tbTramo4HoraE.Size = New System.Drawing.Size(60, 20)
        Me.tbTramo4HoraE.TabIndex = 17
        '
        'tbTramo4HorquillaE
        '
        Me.tbTramo4HorquillaE.BDAllowNull = True
        Me.tbTramo4HorquillaE.BDCampo = "tramo4HorquillaE"
        Me.tbTramo4HorquillaE.BDTipo = ctlIng.All.tBDTipo.Texto
        Me.tbTramo4HorquillaE.Location = New System.Drawing.Point(158, 118)
        Me.tbTramo4HorquillaE.MaxLength = 5
        Me.tbTramo4HorquillaE.Name = "tbTramo4HorquillaE"
        Me.tbTramo4HorquillaE.Size = New System.Drawing.Size(60, 20)
        Me.tbTramo4HorquillaE.TabIndex = 18
        '
        'tbTramo4HoraS
        '
        Me.tbTramo4HoraS.BDAllowNull = True
        Me.tbTramo4HoraS.BDCampo = "tramo4HoraS"
        Me.tbTramo4HoraS.BDTipo = ctlIng.All.tBDTipo.Texto
        Me.tbTramo4HoraS.Location = New System.Drawing.Point(236, 118)
        Me.tbTramo4HoraS.MaxLength = 5
        Me.tbTramo4HoraS.Name = "tbTramo4HoraS"
        Me.tbTramo4HoraS.Size = New System.Drawing.Size(60, 20)
        Me.tbTramo4HoraS.TabIndex = 19
        '
        'tbTramo4HorquillaS
        '
        Me.tbTramo4HorquillaS.BDAllowNull = True
        Me.tbTramo4HorquillaS.BDCampo = "tramo4HorquillaS"
        Me.tbTramo4HorquillaS.BDTipo = ctlIng.All.tBDTipo.Texto
        Me.tbTramo4HorquillaS.Location = New System.Drawing.Point(314, 118)
        Me.tbTramo4HorquillaS.MaxLength = 5
        Me.tbTramo4HorquillaS.Name = "tbTramo4HorquillaS"
        Me.tbTramo4HorquillaS.Size = New System.Drawing.Size(60, 20)
        Me.tbTramo4HorquillaS.TabIndex = 20
        '
        'btGuardar
        '
        Me.btGuardar.Location = New System.Drawing.Point(254, 282)
        Me.btGuardar.Name = "btGuardar"
        Me.btGuardar.Size = New System.Drawing.Size(75, 23)
        Me.btGuardar.TabIndex = 21
        Me.btGuardar.Text = "Guardar"
        Me.btGuardar.UseVisualStyleBackColor = True
        '
        'btCancelar
        '
        Me.btCancelar.CausesValidation = False
        Me.btCancelar.Location = New System.Drawing.Point(335, 282)
        Me.btCancelar.Name = "btCancelar"
        Me.btCancelar.Size = New System.Drawing.Size(75, 23)
        Me.btCancelar.TabIndex = 22
        Me.btCancelar.Text = "Cancelar"
        Me.btCancelar.UseVisualStyleBackColor = True
        '
        'frmTurnosMod_BAK
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(424, 317)
        Me.Controls.Add(Me.tbPK)
        Me.Controls.Add(Me.lbCodigo)
        Me.Controls.Add(Me.tbCodigo)
        Me.Controls.Add(Me.lbNombre)
        Me.Controls.Add(Me.tbNombre)
        Me.Controls.Add(Me.lbColor)
        Me.Controls.Add(Me.tbColor)
        Me.Controls.Add(Me.pnColor)
        Me.Controls.Add(Me.btColor)
        Me.Controls.Add(Me.lbNTramos)
        Me.Controls.Add(Me.cmbNTramos)
        Me.Controls.Add(Me.lbHoras)
        Me.Controls.Add(Me.tbHoras)
        Me.Controls.Add(Me.gbTramos)
        Me.Controls.Add(Me.btGuardar)
        Me.Controls.Add(Me.btCancelar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTurnosMod_BAK"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmTurnosMod_BAK"
        Me.gbTramos.ResumeLayout(False)
        Me.gbTramos.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tbPK As ctlIng.tbBD
    Friend WithEvents tbCodigo As ctlIng.tbBD
    Friend WithEvents tbNombre As ctlIng.tbBD
    Friend WithEvents tbColor As ctlIng.tbBD
    Friend WithEvents tbHoras As ctlIng.tbBD
    Friend WithEvents tbTramo1HoraE As ctlIng.tbBD
    Friend WithEvents tbTramo1HorquillaE As ctlIng.tbBD
    Friend WithEvents tbTramo1HoraS As ctlIng.tbBD
    Friend WithEvents tbTramo1HorquillaS As ctlIng.tbBD
    Friend WithEvents tbTramo2HoraE As ctlIng.tbBD
    Friend WithEvents tbTramo2HorquillaE As ctlIng.tbBD
    Friend WithEvents tbTramo2HoraS As ctlIng.tbBD
    Friend WithEvents tbTramo2HorquillaS As ctlIng.tbBD
    Friend WithEvents tbTramo3HoraE As ctlIng.tbBD
    Friend WithEvents tbTramo3HorquillaE As ctlIng.tbBD
    Friend WithEvents tbTramo3HoraS As ctlIng.tbBD
    Friend WithEvents tbTramo3HorquillaS As ctlIng.tbBD
    Friend WithEvents tbTramo4HoraE As ctlIng.tbBD
    Friend WithEvents tbTramo4HorquillaE As ctlIng.tbBD
    Friend WithEvents tbTramo4HoraS As ctlIng.tbBD
    Friend WithEvents tbTramo4HorquillaS As ctlIng.tbBD
    Friend WithEvents lbCodigo As System.Windows.Forms.Label
    Friend WithEvents lbNombre As System.Windows.Forms.Label
    Friend WithEvents lbColor As System.Windows.Forms.Label
    Friend WithEvents lbNTramos As System.Windows.Forms.Label
    Friend WithEvents lbHoras As System.Windows.Forms.Label
    Friend WithEvents lbEntrada As System.Windows.Forms.Label
    Friend WithEvents lbHorquillaE As System.Windows.Forms.Label
    Friend WithEvents lbSalida As System.Windows.Forms.Label
    Friend WithEvents lbHorquillaS As System.Windows.Forms.Label
    Friend WithEvents lbTramo1 As System.Windows.Forms.Label
    Friend WithEvents lbTramo2 As System.Windows.Forms.Label
    Friend WithEvents lbTramo3 As System.Windows.Forms.Label
    Friend WithEvents lbTramo4 As System.Windows.Forms.Label
    Friend WithEvents cmbNTramos As ctlIng.cmbBD
    Friend WithEvents pnColor As System.Windows.Forms.Panel
    Friend WithEvents gbTramos As System.Windows.Forms.GroupBox
    Friend WithEvents btColor As System.Windows.Forms.Button
    Friend WithEvents btGuardar As System.Windows.Forms.Button
    Friend WithEvents btCancelar As System.Windows.Forms.Button
End Class
