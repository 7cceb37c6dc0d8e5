<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmContainerGrid2
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnImprimir = New System.Windows.Forms.Button
        Me.btnFiltrar = New System.Windows.Forms.Button
        Me.btnInforme = New System.Windows.Forms.Button
        Me.dtpHasta = New System.Windows.Forms.DateTimePicker
        Me.lbHasta = New System.Windows.Forms.Label
        Me.cmbTrabajador = New System.Windows.Forms.ComboBox
        Me.dtpDesde = New System.Windows.Forms.DateTimePicker
        Me.lbDesde = New System.Windows.Forms.Label
        Me.lbTrabajador = New System.Windows.Forms.Label
        Me.cmbDepartamento = New System.Windows.Forms.ComboBox
        Me.lbDepartamento = New System.Windows.Forms.Label
        Me.lbCaptionForm = New System.Windows.Forms.Label
        Me.cmsGrid = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmiAñadir = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiEditar = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiEliminar = New System.Windows.Forms.ToolStripMenuItem
        Me.Panel1.SuspendLayout()
        Me.cmsGrid.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.Panel1.BackgroundImage = Global.Main.My.Resources.Resources.degradadoSuperior1
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.Controls.Add(Me.btnImprimir)
        Me.Panel1.Controls.Add(Me.btnFiltrar)
        Me.Panel1.Controls.Add(Me.btnInforme)
        Me.Panel1.Controls.Add(Me.dtpHasta)
        Me.Panel1.Controls.Add(Me.lbHasta)
        Me.Panel1.Controls.Add(Me.cmbTrabajador)
        Me.Panel1.Controls.Add(Me.dtpDesde)
        Me.Panel1.Controls.Add(Me.lbDesde)
        Me.Panel1.Controls.Add(Me.lbTrabajador)
        Me.Panel1.Controls.Add(Me.cmbDepartamento)
        Me.Panel1.Controls.Add(Me.lbDepartamento)
        Me.Panel1.Controls.Add(Me.lbCaptionForm)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1052, 61)
        Me.Panel1.TabIndex = 0
        '
        'btnImprimir
        '
        Me.btnImprimir.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnImprimir.Location = New System.Drawing.Point(928, 4)
        Me.btnImprimir.Name = "btnImprimir"
        Me.btnImprimir.Size = New System.Drawing.Size(112, 23)
        Me.btnImprimir.TabIndex = 15
        Me.btnImprimir.TabStop = False
        Me.btnImprimir.Text = "Imprimir"
        Me.btnImprimir.UseVisualStyleBackColor = True
        Me.btnImprimir.Visible = False
        '
        'btnFiltrar
        '
        Me.btnFiltrar.Location = New System.Drawing.Point(836, 32)
        Me.btnFiltrar.Name = "btnFiltrar"
        Me.btnFiltrar.Size = New System.Drawing.Size(74, 23)
        Me.btnFiltrar.TabIndex = 4
        Me.btnFiltrar.Text = "Filtrar"
        Me.btnFiltrar.UseVisualStyleBackColor = True
        '
        'btnInforme
        '
        Me.btnInforme.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnInforme.Location = New System.Drawing.Point(928, 32)
        Me.btnInforme.Name = "btnInforme"
        Me.btnInforme.Size = New System.Drawing.Size(112, 23)
        Me.btnInforme.TabIndex = 14
        Me.btnInforme.TabStop = False
        Me.btnInforme.Text = "Ver Informe"
        Me.btnInforme.UseVisualStyleBackColor = True
        '
        'dtpHasta
        '
        Me.dtpHasta.CustomFormat = ""
        Me.dtpHasta.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpHasta.Location = New System.Drawing.Point(211, 32)
        Me.dtpHasta.Name = "dtpHasta"
        Me.dtpHasta.Size = New System.Drawing.Size(96, 20)
        Me.dtpHasta.TabIndex = 1
        '
        'lbHasta
        '
        Me.lbHasta.AutoSize = True
        Me.lbHasta.BackColor = System.Drawing.Color.Transparent
        Me.lbHasta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbHasta.ForeColor = System.Drawing.Color.White
        Me.lbHasta.Location = New System.Drawing.Point(167, 38)
        Me.lbHasta.Name = "lbHasta"
        Me.lbHasta.Size = New System.Drawing.Size(40, 13)
        Me.lbHasta.TabIndex = 12
        Me.lbHasta.Text = "Hasta"
        '
        'cmbTrabajador
        '
        Me.cmbTrabajador.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTrabajador.FormattingEnabled = True
        Me.cmbTrabajador.Location = New System.Drawing.Point(657, 33)
        Me.cmbTrabajador.Name = "cmbTrabajador"
        Me.cmbTrabajador.Size = New System.Drawing.Size(173, 21)
        Me.cmbTrabajador.TabIndex = 3
        '
        'dtpDesde
        '
        Me.dtpDesde.CustomFormat = ""
        Me.dtpDesde.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDesde.Location = New System.Drawing.Point(51, 33)
        Me.dtpDesde.Name = "dtpDesde"
        Me.dtpDesde.Size = New System.Drawing.Size(95, 20)
        Me.dtpDesde.TabIndex = 0
        '
        'lbDesde
        '
        Me.lbDesde.AutoSize = True
        Me.lbDesde.BackColor = System.Drawing.Color.Transparent
        Me.lbDesde.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbDesde.ForeColor = System.Drawing.Color.White
        Me.lbDesde.Location = New System.Drawing.Point(7, 38)
        Me.lbDesde.Name = "lbDesde"
        Me.lbDesde.Size = New System.Drawing.Size(43, 13)
        Me.lbDesde.TabIndex = 10
        Me.lbDesde.Text = "Desde"
        '
        'lbTrabajador
        '
        Me.lbTrabajador.AutoSize = True
        Me.lbTrabajador.BackColor = System.Drawing.Color.Transparent
        Me.lbTrabajador.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbTrabajador.ForeColor = System.Drawing.Color.White
        Me.lbTrabajador.Location = New System.Drawing.Point(583, 39)
        Me.lbTrabajador.Name = "lbTrabajador"
        Me.lbTrabajador.Size = New System.Drawing.Size(68, 13)
        Me.lbTrabajador.TabIndex = 8
        Me.lbTrabajador.Text = "Trabajador"
        '
        'cmbDepartamento
        '
        Me.cmbDepartamento.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDepartamento.FormattingEnabled = True
        Me.cmbDepartamento.Location = New System.Drawing.Point(404, 33)
        Me.cmbDepartamento.Name = "cmbDepartamento"
        Me.cmbDepartamento.Size = New System.Drawing.Size(173, 21)
        Me.cmbDepartamento.TabIndex = 2
        '
        'lbDepartamento
        '
        Me.lbDepartamento.AutoSize = True
        Me.lbDepartamento.BackColor = System.Drawing.Color.Transparent
        Me.lbDepartamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbDepartamento.ForeColor = System.Drawing.Color.White
        Me.lbDepartamento.Location = New System.Drawing.Point(313, 38)
        Me.lbDepartamento.Name = "lbDepartamento"
        Me.lbDepartamento.Size = New System.Drawing.Size(86, 13)
        Me.lbDepartamento.TabIndex = 6
        Me.lbDepartamento.Text = "Departamento"
        '
        'lbCaptionForm
        '
        Me.lbCaptionForm.AutoSize = True
        Me.lbCaptionForm.BackColor = System.Drawing.Color.Transparent
        Me.lbCaptionForm.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbCaptionForm.ForeColor = System.Drawing.Color.White
        Me.lbCaptionForm.Location = New System.Drawing.Point(7, 4)
        Me.lbCaptionForm.Name = "lbCaptionForm"
        Me.lbCaptionForm.Size = New System.Drawing.Size(40, 15)
        Me.lbCaptionForm.TabIndex = 0
        Me.lbCaptionForm.Text = "Form"
        '
        'cmsGrid
        '
        Me.cmsGrid.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiAñadir, Me.tsmiEditar, Me.tsmiEliminar})
        Me.cmsGrid.Name = "cmsGrid"
        Me.cmsGrid.Size = New System.Drawing.Size(118, 70)
        '
        'tsmiAñadir
        '
        Me.tsmiAñadir.Image = Global.Main.My.Resources.Resources.add
        Me.tsmiAñadir.Name = "tsmiAñadir"
        Me.tsmiAñadir.Size = New System.Drawing.Size(117, 22)
        Me.tsmiAñadir.Text = "Añadir"
        '
        'tsmiEditar
        '
        Me.tsmiEditar.Image = Global.Main.My.Resources.Resources.edit
        Me.tsmiEditar.Name = "tsmiEditar"
        Me.tsmiEditar.Size = New System.Drawing.Size(117, 22)
        Me.tsmiEditar.Text = "Editar"
        '
        'tsmiEliminar
        '
        Me.tsmiEliminar.Image = Global.Main.My.Resources.Resources.delete
        Me.tsmiEliminar.Name = "tsmiEliminar"
        Me.tsmiEliminar.Size = New System.Drawing.Size(117, 22)
        Me.tsmiEliminar.Text = "Eliminar"
        '
        'frmContainerGrid2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1052, 376)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "frmContainerGrid2"
        Me.Text = "º"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.cmsGrid.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lbCaptionForm As System.Windows.Forms.Label
    Friend WithEvents dtpHasta As System.Windows.Forms.DateTimePicker
    Friend WithEvents lbHasta As System.Windows.Forms.Label
    Friend WithEvents dtpDesde As System.Windows.Forms.DateTimePicker
    Friend WithEvents lbDesde As System.Windows.Forms.Label
    Friend WithEvents cmbTrabajador As System.Windows.Forms.ComboBox
    Friend WithEvents lbTrabajador As System.Windows.Forms.Label
    Friend WithEvents cmbDepartamento As System.Windows.Forms.ComboBox
    Friend WithEvents lbDepartamento As System.Windows.Forms.Label
    Friend WithEvents btnInforme As System.Windows.Forms.Button
    Friend WithEvents btnFiltrar As System.Windows.Forms.Button
    Friend WithEvents cmsGrid As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmiAñadir As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiEditar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiEliminar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnImprimir As System.Windows.Forms.Button
End Class
