Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.tssLicencia = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.StatusStrip = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.spltAbajo = New System.Windows.Forms.SplitContainer()
        Me.spltArriba = New System.Windows.Forms.SplitContainer()
        Me.tvMnuIzq = New System.Windows.Forms.TreeView()
        Me.cmsArbol = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.lklbAccion5 = New System.Windows.Forms.LinkLabel()
        Me.lklbAccion4 = New System.Windows.Forms.LinkLabel()
        Me.lklbAccion3 = New System.Windows.Forms.LinkLabel()
        Me.lklbAccion2 = New System.Windows.Forms.LinkLabel()
        Me.lklbAccion1 = New System.Windows.Forms.LinkLabel()
        Me.imglNodos = New System.Windows.Forms.ImageList(Me.components)
        Me.imglTareas = New System.Windows.Forms.ImageList(Me.components)
        Me.tsmiAnyadirArbol = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiEditarArbol = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiBorrarArbol = New System.Windows.Forms.ToolStripMenuItem()
        Me.pnTitMnuIzq = New System.Windows.Forms.Panel()
        Me.lbTitMnuIzq = New System.Windows.Forms.Label()
        Me.pbAccion5 = New System.Windows.Forms.PictureBox()
        Me.pbAccion4 = New System.Windows.Forms.PictureBox()
        Me.pbAccion3 = New System.Windows.Forms.PictureBox()
        Me.pbAccion2 = New System.Windows.Forms.PictureBox()
        Me.pbAccion1 = New System.Windows.Forms.PictureBox()
        Me.pnTarea = New System.Windows.Forms.Panel()
        Me.lbTarea = New System.Windows.Forms.Label()
        Me.btnMnuAccion2 = New ctlIng.btnMnu()
        Me.btnMnuAccion5 = New ctlIng.btnMnu()
        Me.btnMnuAccion4 = New ctlIng.btnMnu()
        Me.btnMnuAccion3 = New ctlIng.btnMnu()
        Me.btnMnuAccion1 = New ctlIng.btnMnu()
        Me.tsbActualizar = New System.Windows.Forms.ToolStripButton()
        Me.tsbBiostar = New System.Windows.Forms.ToolStripButton()
        Me.tsbCalendario = New System.Windows.Forms.ToolStripButton()
        Me.tsbAyuda = New System.Windows.Forms.ToolStripButton()
        Me.tsbConfiguracion = New System.Windows.Forms.ToolStripButton()
        Me.tsbObtenerLicencia = New System.Windows.Forms.ToolStripButton()
        Me.tsbAcercaDe = New System.Windows.Forms.ToolStripButton()
        Me.tsbSalir = New System.Windows.Forms.ToolStripButton()
        Me.NewToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.OpenToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.SaveToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.PrintToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.PrintPreviewToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.HelpToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.spltAbajo.Panel1.SuspendLayout()
        Me.spltAbajo.Panel2.SuspendLayout()
        Me.spltAbajo.SuspendLayout()
        Me.spltArriba.Panel1.SuspendLayout()
        Me.spltArriba.Panel2.SuspendLayout()
        Me.spltArriba.SuspendLayout()
        Me.cmsArbol.SuspendLayout()
        Me.pnTitMnuIzq.SuspendLayout()
        CType(Me.pbAccion5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbAccion4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbAccion3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbAccion2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbAccion1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnTarea.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        Me.ToolStrip.AutoSize = False
        Me.ToolStrip.ImageScalingSize = New System.Drawing.Size(30, 30)
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbActualizar, Me.ToolStripSeparator9, Me.ToolStripSeparator3, Me.tsbBiostar, Me.ToolStripSeparator4, Me.tsbCalendario, Me.ToolStripSeparator5, Me.tsbAyuda, Me.ToolStripSeparator7, Me.tsbConfiguracion, Me.ToolStripSeparator10, Me.tsbObtenerLicencia, Me.tssLicencia, Me.tsbAcercaDe, Me.ToolStripSeparator6, Me.tsbSalir})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(835, 35)
        Me.ToolStrip.Stretch = True
        Me.ToolStrip.TabIndex = 6
        Me.ToolStrip.Text = "ToolStrip"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 35)
        Me.ToolStripSeparator9.Visible = False
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 35)
        Me.ToolStripSeparator3.Visible = False
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 35)
        Me.ToolStripSeparator4.Visible = False
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 35)
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 35)
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 35)
        '
        'tssLicencia
        '
        Me.tssLicencia.Name = "tssLicencia"
        Me.tssLicencia.Size = New System.Drawing.Size(6, 35)
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 35)
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'StatusStrip
        '
        Me.StatusStrip.Location = New System.Drawing.Point(0, 570)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.Size = New System.Drawing.Size(835, 22)
        Me.StatusStrip.TabIndex = 7
        Me.StatusStrip.Text = "StatusStrip"
        '
        'ToolStripStatusLabel
        '
        Me.ToolStripStatusLabel.Name = "ToolStripStatusLabel"
        Me.ToolStripStatusLabel.Size = New System.Drawing.Size(40, 17)
        Me.ToolStripStatusLabel.Text = "Estado"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.spltAbajo)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(0, 35)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(219, 535)
        Me.Panel1.TabIndex = 9
        '
        'spltAbajo
        '
        Me.spltAbajo.BackColor = System.Drawing.Color.Transparent
        Me.spltAbajo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spltAbajo.IsSplitterFixed = True
        Me.spltAbajo.Location = New System.Drawing.Point(0, 0)
        Me.spltAbajo.Name = "spltAbajo"
        Me.spltAbajo.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'spltAbajo.Panel1
        '
        Me.spltAbajo.Panel1.Controls.Add(Me.spltArriba)
        '
        'spltAbajo.Panel2
        '
        Me.spltAbajo.Panel2.Controls.Add(Me.btnMnuAccion2)
        Me.spltAbajo.Panel2.Controls.Add(Me.btnMnuAccion5)
        Me.spltAbajo.Panel2.Controls.Add(Me.btnMnuAccion4)
        Me.spltAbajo.Panel2.Controls.Add(Me.btnMnuAccion3)
        Me.spltAbajo.Panel2.Controls.Add(Me.btnMnuAccion1)
        Me.spltAbajo.Size = New System.Drawing.Size(219, 535)
        Me.spltAbajo.SplitterDistance = 307
        Me.spltAbajo.TabIndex = 0
        '
        'spltArriba
        '
        Me.spltArriba.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spltArriba.Location = New System.Drawing.Point(0, 0)
        Me.spltArriba.Name = "spltArriba"
        Me.spltArriba.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'spltArriba.Panel1
        '
        Me.spltArriba.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.spltArriba.Panel1.Controls.Add(Me.tvMnuIzq)
        Me.spltArriba.Panel1.Controls.Add(Me.pnTitMnuIzq)
        '
        'spltArriba.Panel2
        '
        Me.spltArriba.Panel2.Controls.Add(Me.pbAccion5)
        Me.spltArriba.Panel2.Controls.Add(Me.pbAccion4)
        Me.spltArriba.Panel2.Controls.Add(Me.pbAccion3)
        Me.spltArriba.Panel2.Controls.Add(Me.pbAccion2)
        Me.spltArriba.Panel2.Controls.Add(Me.pbAccion1)
        Me.spltArriba.Panel2.Controls.Add(Me.lklbAccion5)
        Me.spltArriba.Panel2.Controls.Add(Me.lklbAccion4)
        Me.spltArriba.Panel2.Controls.Add(Me.lklbAccion3)
        Me.spltArriba.Panel2.Controls.Add(Me.lklbAccion2)
        Me.spltArriba.Panel2.Controls.Add(Me.lklbAccion1)
        Me.spltArriba.Panel2.Controls.Add(Me.pnTarea)
        Me.spltArriba.Size = New System.Drawing.Size(219, 307)
        Me.spltArriba.SplitterDistance = 150
        Me.spltArriba.SplitterWidth = 1
        Me.spltArriba.TabIndex = 0
        '
        'tvMnuIzq
        '
        Me.tvMnuIzq.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tvMnuIzq.ContextMenuStrip = Me.cmsArbol
        Me.tvMnuIzq.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvMnuIzq.Location = New System.Drawing.Point(0, 25)
        Me.tvMnuIzq.Name = "tvMnuIzq"
        Me.tvMnuIzq.Size = New System.Drawing.Size(219, 125)
        Me.tvMnuIzq.TabIndex = 1
        '
        'cmsArbol
        '
        Me.cmsArbol.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiAnyadirArbol, Me.tsmiEditarArbol, Me.tsmiBorrarArbol})
        Me.cmsArbol.Name = "cmsArbol"
        Me.cmsArbol.Size = New System.Drawing.Size(110, 70)
        '
        'lklbAccion5
        '
        Me.lklbAccion5.ActiveLinkColor = System.Drawing.Color.Blue
        Me.lklbAccion5.AutoSize = True
        Me.lklbAccion5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lklbAccion5.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lklbAccion5.Location = New System.Drawing.Point(26, 123)
        Me.lklbAccion5.Name = "lklbAccion5"
        Me.lklbAccion5.Size = New System.Drawing.Size(165, 13)
        Me.lklbAccion5.TabIndex = 5
        Me.lklbAccion5.TabStop = True
        Me.lklbAccion5.Text = "Gestionar Usuarios en Dispositivo"
        '
        'lklbAccion4
        '
        Me.lklbAccion4.ActiveLinkColor = System.Drawing.Color.Blue
        Me.lklbAccion4.AutoSize = True
        Me.lklbAccion4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lklbAccion4.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lklbAccion4.Location = New System.Drawing.Point(26, 100)
        Me.lklbAccion4.Name = "lklbAccion4"
        Me.lklbAccion4.Size = New System.Drawing.Size(209, 13)
        Me.lklbAccion4.TabIndex = 4
        Me.lklbAccion4.TabStop = True
        Me.lklbAccion4.Text = "Transferir Todos los Usuarios al Dispositivo"
        '
        'lklbAccion3
        '
        Me.lklbAccion3.ActiveLinkColor = System.Drawing.Color.Blue
        Me.lklbAccion3.AutoSize = True
        Me.lklbAccion3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lklbAccion3.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lklbAccion3.Location = New System.Drawing.Point(26, 78)
        Me.lklbAccion3.Name = "lklbAccion3"
        Me.lklbAccion3.Size = New System.Drawing.Size(84, 13)
        Me.lklbAccion3.TabIndex = 3
        Me.lklbAccion3.TabStop = True
        Me.lklbAccion3.Text = "Importar Usuario"
        '
        'lklbAccion2
        '
        Me.lklbAccion2.ActiveLinkColor = System.Drawing.Color.Blue
        Me.lklbAccion2.AutoSize = True
        Me.lklbAccion2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lklbAccion2.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lklbAccion2.Location = New System.Drawing.Point(26, 56)
        Me.lklbAccion2.Name = "lklbAccion2"
        Me.lklbAccion2.Size = New System.Drawing.Size(85, 13)
        Me.lklbAccion2.TabIndex = 2
        Me.lklbAccion2.TabStop = True
        Me.lklbAccion2.Text = "Exportar Usuario"
        '
        'lklbAccion1
        '
        Me.lklbAccion1.ActiveLinkColor = System.Drawing.SystemColors.WindowFrame
        Me.lklbAccion1.AutoSize = True
        Me.lklbAccion1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lklbAccion1.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lklbAccion1.Location = New System.Drawing.Point(26, 34)
        Me.lklbAccion1.Name = "lklbAccion1"
        Me.lklbAccion1.Size = New System.Drawing.Size(111, 13)
        Me.lklbAccion1.TabIndex = 1
        Me.lklbAccion1.TabStop = True
        Me.lklbAccion1.Text = "Añadir Nuevo Usuario"
        '
        'imglNodos
        '
        Me.imglNodos.ImageStream = CType(resources.GetObject("imglNodos.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imglNodos.TransparentColor = System.Drawing.Color.Transparent
        Me.imglNodos.Images.SetKeyName(0, "")
        Me.imglNodos.Images.SetKeyName(1, "")
        Me.imglNodos.Images.SetKeyName(2, "calendar.png")
        Me.imglNodos.Images.SetKeyName(3, "calendar_disabled.png")
        Me.imglNodos.Images.SetKeyName(4, "")
        Me.imglNodos.Images.SetKeyName(5, "device.png")
        Me.imglNodos.Images.SetKeyName(6, "turnos.png")
        Me.imglNodos.Images.SetKeyName(7, "excel 16x16.png")
        Me.imglNodos.Images.SetKeyName(8, "keyboard.png")
        Me.imglNodos.Images.SetKeyName(9, "biomini.png")
        Me.imglNodos.Images.SetKeyName(10, "csv.png")
        Me.imglNodos.Images.SetKeyName(11, "keyboard_off.png")
        Me.imglNodos.Images.SetKeyName(12, "biomini_off.png")
        Me.imglNodos.Images.SetKeyName(13, "csv_off.png")
        '
        'imglTareas
        '
        Me.imglTareas.ImageStream = CType(resources.GetObject("imglTareas.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imglTareas.TransparentColor = System.Drawing.Color.Transparent
        Me.imglTareas.Images.SetKeyName(0, "nuevoUsuario.png")
        Me.imglTareas.Images.SetKeyName(1, "transferirUsuarios.png")
        Me.imglTareas.Images.SetKeyName(2, "turnos.png")
        Me.imglTareas.Images.SetKeyName(3, "edit.png")
        Me.imglTareas.Images.SetKeyName(4, "delete.png")
        Me.imglTareas.Images.SetKeyName(5, "excel 16x16.png")
        Me.imglTareas.Images.SetKeyName(6, "calendar.png")
        Me.imglTareas.Images.SetKeyName(7, "properties.png")
        '
        'tsmiAnyadirArbol
        '
        Me.tsmiAnyadirArbol.Image = My.Resources.Resources.add
        Me.tsmiAnyadirArbol.Name = "tsmiAnyadirArbol"
        Me.tsmiAnyadirArbol.Size = New System.Drawing.Size(109, 22)
        Me.tsmiAnyadirArbol.Text = "Añadir"
        '
        'tsmiEditarArbol
        '
        Me.tsmiEditarArbol.Image = My.Resources.Resources.edit
        Me.tsmiEditarArbol.Name = "tsmiEditarArbol"
        Me.tsmiEditarArbol.Size = New System.Drawing.Size(109, 22)
        Me.tsmiEditarArbol.Text = "Editar"
        '
        'tsmiBorrarArbol
        '
        Me.tsmiBorrarArbol.Image = My.Resources.Resources.delete
        Me.tsmiBorrarArbol.Name = "tsmiBorrarArbol"
        Me.tsmiBorrarArbol.Size = New System.Drawing.Size(109, 22)
        Me.tsmiBorrarArbol.Text = "Borrar"
        '
        'pnTitMnuIzq
        '
        Me.pnTitMnuIzq.BackgroundImage = My.Resources.Resources.degradado
        Me.pnTitMnuIzq.Controls.Add(Me.lbTitMnuIzq)
        Me.pnTitMnuIzq.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnTitMnuIzq.Location = New System.Drawing.Point(0, 0)
        Me.pnTitMnuIzq.Name = "pnTitMnuIzq"
        Me.pnTitMnuIzq.Size = New System.Drawing.Size(219, 25)
        Me.pnTitMnuIzq.TabIndex = 0
        '
        'lbTitMnuIzq
        '
        Me.lbTitMnuIzq.AutoSize = True
        Me.lbTitMnuIzq.BackColor = System.Drawing.Color.Transparent
        Me.lbTitMnuIzq.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lbTitMnuIzq.Location = New System.Drawing.Point(3, 5)
        Me.lbTitMnuIzq.Name = "lbTitMnuIzq"
        Me.lbTitMnuIzq.Size = New System.Drawing.Size(67, 18)
        Me.lbTitMnuIzq.TabIndex = 0
        Me.lbTitMnuIzq.Text = "Usuario"
        '
        'pbAccion5
        '
        Me.pbAccion5.Image = My.Resources.Resources.gestionarUsuarios
        Me.pbAccion5.InitialImage = Nothing
        Me.pbAccion5.Location = New System.Drawing.Point(7, 121)
        Me.pbAccion5.Name = "pbAccion5"
        Me.pbAccion5.Size = New System.Drawing.Size(23, 21)
        Me.pbAccion5.TabIndex = 10
        Me.pbAccion5.TabStop = False
        '
        'pbAccion4
        '
        Me.pbAccion4.Image = My.Resources.Resources.transferirUsuarios
        Me.pbAccion4.InitialImage = Nothing
        Me.pbAccion4.Location = New System.Drawing.Point(6, 98)
        Me.pbAccion4.Name = "pbAccion4"
        Me.pbAccion4.Size = New System.Drawing.Size(23, 21)
        Me.pbAccion4.TabIndex = 9
        Me.pbAccion4.TabStop = False
        '
        'pbAccion3
        '
        Me.pbAccion3.Image = My.Resources.Resources.leftGreenArrow
        Me.pbAccion3.InitialImage = Nothing
        Me.pbAccion3.Location = New System.Drawing.Point(6, 76)
        Me.pbAccion3.Name = "pbAccion3"
        Me.pbAccion3.Size = New System.Drawing.Size(23, 21)
        Me.pbAccion3.TabIndex = 8
        Me.pbAccion3.TabStop = False
        '
        'pbAccion2
        '
        Me.pbAccion2.Image = My.Resources.Resources.rightGreenArrow
        Me.pbAccion2.InitialImage = Nothing
        Me.pbAccion2.Location = New System.Drawing.Point(6, 54)
        Me.pbAccion2.Name = "pbAccion2"
        Me.pbAccion2.Size = New System.Drawing.Size(23, 21)
        Me.pbAccion2.TabIndex = 7
        Me.pbAccion2.TabStop = False
        '
        'pbAccion1
        '
        Me.pbAccion1.Image = My.Resources.Resources.nuevoUsuario
        Me.pbAccion1.InitialImage = Nothing
        Me.pbAccion1.Location = New System.Drawing.Point(6, 32)
        Me.pbAccion1.Name = "pbAccion1"
        Me.pbAccion1.Size = New System.Drawing.Size(23, 21)
        Me.pbAccion1.TabIndex = 6
        Me.pbAccion1.TabStop = False
        '
        'pnTarea
        '
        Me.pnTarea.BackColor = System.Drawing.Color.Red
        Me.pnTarea.BackgroundImage = My.Resources.Resources.degradado
        Me.pnTarea.Controls.Add(Me.lbTarea)
        Me.pnTarea.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnTarea.Location = New System.Drawing.Point(0, 0)
        Me.pnTarea.Name = "pnTarea"
        Me.pnTarea.Size = New System.Drawing.Size(219, 28)
        Me.pnTarea.TabIndex = 0
        '
        'lbTarea
        '
        Me.lbTarea.AutoSize = True
        Me.lbTarea.BackColor = System.Drawing.Color.Transparent
        Me.lbTarea.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        Me.lbTarea.Location = New System.Drawing.Point(4, 6)
        Me.lbTarea.Name = "lbTarea"
        Me.lbTarea.Size = New System.Drawing.Size(51, 18)
        Me.lbTarea.TabIndex = 0
        Me.lbTarea.Text = "Tarea"
        '
        'btnMnuAccion2
        '
        Me.btnMnuAccion2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnMnuAccion2.BackgroundImage = CType(resources.GetObject("btnMnuAccion2.BackgroundImage"), System.Drawing.Image)
        Me.btnMnuAccion2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMnuAccion2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMnuAccion2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(35, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.btnMnuAccion2.Location = New System.Drawing.Point(0, 91)
        Me.btnMnuAccion2.Name = "btnMnuAccion2"
        Me.btnMnuAccion2.Seleccionado = False
        Me.btnMnuAccion2.Size = New System.Drawing.Size(219, 34)
        Me.btnMnuAccion2.TabIndex = 7
        Me.btnMnuAccion2.Text = "Dispositivos"
        Me.btnMnuAccion2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMnuAccion2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnMnuAccion2.UseVisualStyleBackColor = True
        '
        'btnMnuAccion5
        '
        Me.btnMnuAccion5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnMnuAccion5.BackgroundImage = CType(resources.GetObject("btnMnuAccion5.BackgroundImage"), System.Drawing.Image)
        Me.btnMnuAccion5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMnuAccion5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMnuAccion5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(35, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.btnMnuAccion5.Location = New System.Drawing.Point(0, 190)
        Me.btnMnuAccion5.Name = "btnMnuAccion5"
        Me.btnMnuAccion5.Seleccionado = False
        Me.btnMnuAccion5.Size = New System.Drawing.Size(219, 34)
        Me.btnMnuAccion5.TabIndex = 5
        Me.btnMnuAccion5.Text = "Control Presencia"
        Me.btnMnuAccion5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMnuAccion5.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnMnuAccion5.UseVisualStyleBackColor = True
        '
        'btnMnuAccion4
        '
        Me.btnMnuAccion4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnMnuAccion4.BackgroundImage = CType(resources.GetObject("btnMnuAccion4.BackgroundImage"), System.Drawing.Image)
        Me.btnMnuAccion4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMnuAccion4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMnuAccion4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(35, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.btnMnuAccion4.Location = New System.Drawing.Point(0, 157)
        Me.btnMnuAccion4.Name = "btnMnuAccion4"
        Me.btnMnuAccion4.Seleccionado = False
        Me.btnMnuAccion4.Size = New System.Drawing.Size(219, 34)
        Me.btnMnuAccion4.TabIndex = 4
        Me.btnMnuAccion4.Text = "Calendario"
        Me.btnMnuAccion4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMnuAccion4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnMnuAccion4.UseVisualStyleBackColor = True
        '
        'btnMnuAccion3
        '
        Me.btnMnuAccion3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnMnuAccion3.BackgroundImage = CType(resources.GetObject("btnMnuAccion3.BackgroundImage"), System.Drawing.Image)
        Me.btnMnuAccion3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMnuAccion3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMnuAccion3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(35, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.btnMnuAccion3.Location = New System.Drawing.Point(0, 124)
        Me.btnMnuAccion3.Name = "btnMnuAccion3"
        Me.btnMnuAccion3.Seleccionado = False
        Me.btnMnuAccion3.Size = New System.Drawing.Size(219, 34)
        Me.btnMnuAccion3.TabIndex = 3
        Me.btnMnuAccion3.Text = "Turnos"
        Me.btnMnuAccion3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMnuAccion3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnMnuAccion3.UseVisualStyleBackColor = True
        '
        'btnMnuAccion1
        '
        Me.btnMnuAccion1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnMnuAccion1.BackgroundImage = CType(resources.GetObject("btnMnuAccion1.BackgroundImage"), System.Drawing.Image)
        Me.btnMnuAccion1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMnuAccion1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMnuAccion1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(35, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.btnMnuAccion1.Location = New System.Drawing.Point(0, 58)
        Me.btnMnuAccion1.Name = "btnMnuAccion1"
        Me.btnMnuAccion1.Seleccionado = False
        Me.btnMnuAccion1.Size = New System.Drawing.Size(219, 34)
        Me.btnMnuAccion1.TabIndex = 2
        Me.btnMnuAccion1.Text = "Usuario"
        Me.btnMnuAccion1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMnuAccion1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnMnuAccion1.UseVisualStyleBackColor = True
        '
        'tsbActualizar
        '
        Me.tsbActualizar.Image = My.Resources.Resources.update
        Me.tsbActualizar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbActualizar.Name = "tsbActualizar"
        Me.tsbActualizar.Size = New System.Drawing.Size(93, 32)
        Me.tsbActualizar.Text = "Actualizar"
        Me.tsbActualizar.Visible = False
        '
        'tsbBiostar
        '
        Me.tsbBiostar.Image = My.Resources.Resources.biostar
        Me.tsbBiostar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbBiostar.Name = "tsbBiostar"
        Me.tsbBiostar.Size = New System.Drawing.Size(77, 32)
        Me.tsbBiostar.Text = "Biostar"
        Me.tsbBiostar.Visible = False
        '
        'tsbCalendario
        '
        Me.tsbCalendario.Image = My.Resources.Resources.Calendario
        Me.tsbCalendario.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbCalendario.Name = "tsbCalendario"
        Me.tsbCalendario.Size = New System.Drawing.Size(98, 32)
        Me.tsbCalendario.Text = "Calendario"
        '
        'tsbAyuda
        '
        Me.tsbAyuda.Image = My.Resources.Resources.help
        Me.tsbAyuda.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAyuda.Name = "tsbAyuda"
        Me.tsbAyuda.Size = New System.Drawing.Size(98, 32)
        Me.tsbAyuda.Tag = ""
        Me.tsbAyuda.Text = "Ayuda (F1)"
        '
        'tsbConfiguracion
        '
        Me.tsbConfiguracion.Image = My.Resources.Resources.config32x32
        Me.tsbConfiguracion.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbConfiguracion.Name = "tsbConfiguracion"
        Me.tsbConfiguracion.Size = New System.Drawing.Size(117, 32)
        Me.tsbConfiguracion.Text = "Configuración"
        '
        'tsbObtenerLicencia
        '
        Me.tsbObtenerLicencia.Image = My.Resources.Resources.unlock
        Me.tsbObtenerLicencia.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbObtenerLicencia.Name = "tsbObtenerLicencia"
        Me.tsbObtenerLicencia.Size = New System.Drawing.Size(130, 32)
        Me.tsbObtenerLicencia.Tag = ""
        Me.tsbObtenerLicencia.Text = "Obtener Licencia"
        '
        'tsbAcercaDe
        '
        Me.tsbAcercaDe.Image = My.Resources.Resources.application_info32x321
        Me.tsbAcercaDe.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAcercaDe.Name = "tsbAcercaDe"
        Me.tsbAcercaDe.Size = New System.Drawing.Size(94, 32)
        Me.tsbAcercaDe.Text = "Acerca De"
        '
        'tsbSalir
        '
        Me.tsbSalir.Image = My.Resources.Resources._exit
        Me.tsbSalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSalir.Name = "tsbSalir"
        Me.tsbSalir.Size = New System.Drawing.Size(63, 32)
        Me.tsbSalir.Text = "Salir"
        '
        'NewToolStripButton
        '
        Me.NewToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.NewToolStripButton.Image = CType(resources.GetObject("NewToolStripButton.Image"), System.Drawing.Image)
        Me.NewToolStripButton.ImageTransparentColor = System.Drawing.Color.Black
        Me.NewToolStripButton.Name = "NewToolStripButton"
        Me.NewToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.NewToolStripButton.Text = "Nuevo"
        '
        'OpenToolStripButton
        '
        Me.OpenToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.OpenToolStripButton.Image = CType(resources.GetObject("OpenToolStripButton.Image"), System.Drawing.Image)
        Me.OpenToolStripButton.ImageTransparentColor = System.Drawing.Color.Black
        Me.OpenToolStripButton.Name = "OpenToolStripButton"
        Me.OpenToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.OpenToolStripButton.Text = "Abrir"
        '
        'SaveToolStripButton
        '
        Me.SaveToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SaveToolStripButton.Image = CType(resources.GetObject("SaveToolStripButton.Image"), System.Drawing.Image)
        Me.SaveToolStripButton.ImageTransparentColor = System.Drawing.Color.Black
        Me.SaveToolStripButton.Name = "SaveToolStripButton"
        Me.SaveToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.SaveToolStripButton.Text = "Guardar"
        '
        'PrintToolStripButton
        '
        Me.PrintToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PrintToolStripButton.Image = CType(resources.GetObject("PrintToolStripButton.Image"), System.Drawing.Image)
        Me.PrintToolStripButton.ImageTransparentColor = System.Drawing.Color.Black
        Me.PrintToolStripButton.Name = "PrintToolStripButton"
        Me.PrintToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.PrintToolStripButton.Text = "Imprimir"
        '
        'PrintPreviewToolStripButton
        '
        Me.PrintPreviewToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PrintPreviewToolStripButton.Image = CType(resources.GetObject("PrintPreviewToolStripButton.Image"), System.Drawing.Image)
        Me.PrintPreviewToolStripButton.ImageTransparentColor = System.Drawing.Color.Black
        Me.PrintPreviewToolStripButton.Name = "PrintPreviewToolStripButton"
        Me.PrintPreviewToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.PrintPreviewToolStripButton.Text = "Vista preliminar"
        '
        'HelpToolStripButton
        '
        Me.HelpToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.HelpToolStripButton.Image = CType(resources.GetObject("HelpToolStripButton.Image"), System.Drawing.Image)
        Me.HelpToolStripButton.ImageTransparentColor = System.Drawing.Color.Black
        Me.HelpToolStripButton.Name = "HelpToolStripButton"
        Me.HelpToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.HelpToolStripButton.Text = "Ayuda"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton1.Text = "ToolStripButton1"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(835, 592)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.StatusStrip)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.Name = "frmMain"
        Me.Text = "CynoLin"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.spltAbajo.Panel1.ResumeLayout(False)
        Me.spltAbajo.Panel2.ResumeLayout(False)
        Me.spltAbajo.ResumeLayout(False)
        Me.spltArriba.Panel1.ResumeLayout(False)
        Me.spltArriba.Panel2.ResumeLayout(False)
        Me.spltArriba.Panel2.PerformLayout()
        Me.spltArriba.ResumeLayout(False)
        Me.cmsArbol.ResumeLayout(False)
        Me.pnTitMnuIzq.ResumeLayout(False)
        Me.pnTitMnuIzq.PerformLayout()
        CType(Me.pbAccion5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbAccion4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbAccion3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbAccion2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbAccion1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnTarea.ResumeLayout(False)
        Me.pnTarea.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
