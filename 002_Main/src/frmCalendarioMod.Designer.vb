<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCalendarioMod
    Inherits Main.frmLinkTableBase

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
        Me.lbNombreCalendario = New System.Windows.Forms.Label()
        Me.dgvCalendario = New System.Windows.Forms.DataGridView()
        Me.gbTurnos = New System.Windows.Forms.GroupBox()
        Me.gbVacaciones = New System.Windows.Forms.GroupBox()
        Me.gbHoras = New System.Windows.Forms.GroupBox()
        Me.gbComentario = New System.Windows.Forms.GroupBox()
        Me.dgvTurnos = New System.Windows.Forms.DataGridView()
        Me.btAsignar = New System.Windows.Forms.Button()
        Me.tbPK = New ctlIng.tbBD()
        Me.tbAnyo = New ctlIng.tbBD()
        Me.tbCodigo = New ctlIng.tbBD()
        Me.tbCadLab = New ctlIng.tbBD()
        Me.tbDiasVac = New ctlIng.tbBD()
        Me.tbDiasVacDisfrutadas = New ctlIng.tbBD()
        Me.tbDiasVacPendientes = New ctlIng.tbBD()
        Me.tbHorasConv = New ctlIng.tbBD()
        Me.tbHorasConvAsignadas = New ctlIng.tbBD()
        Me.tbComentario = New ctlIng.tbBD()
        Me.lbDiasVac = New System.Windows.Forms.Label()
        Me.lbDiasVacDisfrutadas = New System.Windows.Forms.Label()
        Me.lbDiasVacPendientes = New System.Windows.Forms.Label()
        Me.lbHorasConv = New System.Windows.Forms.Label()
        Me.lbHorasConvAsignadas = New System.Windows.Forms.Label()
        Me.btOK = New System.Windows.Forms.Button()
        Me.btCancelar = New System.Windows.Forms.Button()
        CType(Me.dgvCalendario, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvTurnos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbTurnos.SuspendLayout()
        Me.gbVacaciones.SuspendLayout()
        Me.gbHoras.SuspendLayout()
        Me.gbComentario.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbNombreCalendario
        '
        Me.lbNombreCalendario.AutoSize = True
        Me.lbNombreCalendario.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lbNombreCalendario.Location = New System.Drawing.Point(12, 9)
        Me.lbNombreCalendario.Name = "lbNombreCalendario"
        Me.lbNombreCalendario.Size = New System.Drawing.Size(80, 16)
        Me.lbNombreCalendario.TabIndex = 0
        '
        'dgvCalendario
        '
        Me.dgvCalendario.AllowUserToAddRows = False
        Me.dgvCalendario.AllowUserToDeleteRows = False
        Me.dgvCalendario.AllowUserToResizeColumns = False
        Me.dgvCalendario.AllowUserToResizeRows = False
        Me.dgvCalendario.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvCalendario.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCalendario.Location = New System.Drawing.Point(12, 30)
        Me.dgvCalendario.Name = "dgvCalendario"
        Me.dgvCalendario.ReadOnly = True
        Me.dgvCalendario.RowHeadersWidth = 90
        Me.dgvCalendario.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvCalendario.Size = New System.Drawing.Size(876, 290)
        Me.dgvCalendario.TabIndex = 1
        '
        'gbTurnos
        '
        Me.gbTurnos.Controls.Add(Me.dgvTurnos)
        Me.gbTurnos.Controls.Add(Me.btAsignar)
        Me.gbTurnos.Location = New System.Drawing.Point(12, 326)
        Me.gbTurnos.Name = "gbTurnos"
        Me.gbTurnos.Size = New System.Drawing.Size(470, 190)
        Me.gbTurnos.TabIndex = 2
        Me.gbTurnos.TabStop = False
        Me.gbTurnos.Text = "Turnos"
        '
        'gbVacaciones
        '
        Me.gbVacaciones.Controls.Add(Me.tbDiasVac)
        Me.gbVacaciones.Controls.Add(Me.tbDiasVacDisfrutadas)
        Me.gbVacaciones.Controls.Add(Me.tbDiasVacPendientes)
        Me.gbVacaciones.Controls.Add(Me.lbDiasVac)
        Me.gbVacaciones.Controls.Add(Me.lbDiasVacDisfrutadas)
        Me.gbVacaciones.Controls.Add(Me.lbDiasVacPendientes)
        Me.gbVacaciones.Location = New System.Drawing.Point(494, 326)
        Me.gbVacaciones.Name = "gbVacaciones"
        Me.gbVacaciones.Size = New System.Drawing.Size(190, 100)
        Me.gbVacaciones.TabIndex = 3
        Me.gbVacaciones.TabStop = False
        Me.gbVacaciones.Text = "Vacaciones"
        '
        'gbHoras
        '
        Me.gbHoras.Controls.Add(Me.tbHorasConv)
        Me.gbHoras.Controls.Add(Me.tbHorasConvAsignadas)
        Me.gbHoras.Controls.Add(Me.lbHorasConv)
        Me.gbHoras.Controls.Add(Me.lbHorasConvAsignadas)
        Me.gbHoras.Location = New System.Drawing.Point(698, 326)
        Me.gbHoras.Name = "gbHoras"
        Me.gbHoras.Size = New System.Drawing.Size(190, 100)
        Me.gbHoras.TabIndex = 4
        Me.gbHoras.TabStop = False
        Me.gbHoras.Text = "Horas"
        '
        'gbComentario
        '
        Me.gbComentario.Controls.Add(Me.tbComentario)
        Me.gbComentario.Location = New System.Drawing.Point(494, 432)
        Me.gbComentario.Name = "gbComentario"
        Me.gbComentario.Size = New System.Drawing.Size(394, 84)
        Me.gbComentario.TabIndex = 5
        Me.gbComentario.TabStop = False
        Me.gbComentario.Text = "Comentario"
        '
        'dgvTurnos
        '
        Me.dgvTurnos.AllowUserToAddRows = False
        Me.dgvTurnos.AllowUserToDeleteRows = False
        Me.dgvTurnos.AllowUserToResizeRows = False
        Me.dgvTurnos.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvTurnos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvTurnos.Location = New System.Drawing.Point(6, 19)
        Me.dgvTurnos.MultiSelect = False
        Me.dgvTurnos.Name = "dgvTurnos"
        Me.dgvTurnos.ReadOnly = True
        Me.dgvTurnos.RowHeadersVisible = False
        Me.dgvTurnos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvTurnos.Size = New System.Drawing.Size(458, 135)
        Me.dgvTurnos.TabIndex = 0
        '
        'btAsignar
        '
        Me.btAsignar.Location = New System.Drawing.Point(6, 160)
        Me.btAsignar.Name = "btAsignar"
        Me.btAsignar.Size = New System.Drawing.Size(100, 23)
        Me.btAsignar.TabIndex = 1
        Me.btAsignar.Text = "Asignar"
        Me.btAsignar.UseVisualStyleBackColor = True
        '
        'tbPK
        '
        Me.tbPK.BackColorEnter = System.Drawing.SystemColors.Window
        Me.tbPK.BackColorLeave = System.Drawing.SystemColors.Window
        Me.tbPK.BDAllowNull = False
        Me.tbPK.BDAutonumeric = True
        Me.tbPK.BDCampo = "id"
        Me.tbPK.BDDefaultValue = "0"
        Me.tbPK.BDTipo = ctlIng.All.tBDTipo.Numérico
        Me.tbPK.BDValidated = True
        Me.tbPK.BDValorModificado = False
        Me.tbPK.BDValue = Nothing
        Me.tbPK.Location = New System.Drawing.Point(12, 525)
        Me.tbPK.Name = "tbPK"
        Me.tbPK.Size = New System.Drawing.Size(26, 20)
        Me.tbPK.TabIndex = 20
        Me.tbPK.ValueFiltroBD = Nothing
        Me.tbPK.Visible = False
        '
        'tbAnyo
        '
        Me.tbAnyo.BackColorEnter = System.Drawing.SystemColors.Window
        Me.tbAnyo.BackColorLeave = System.Drawing.SystemColors.Window
        Me.tbAnyo.BDAllowNull = False
        Me.tbAnyo.BDAutonumeric = False
        Me.tbAnyo.BDCampo = "Anyo"
        Me.tbAnyo.BDDefaultValue = "0"
        Me.tbAnyo.BDTipo = ctlIng.All.tBDTipo.Numérico
        Me.tbAnyo.BDValidated = True
        Me.tbAnyo.BDValorModificado = False
        Me.tbAnyo.BDValue = Nothing
        Me.tbAnyo.Location = New System.Drawing.Point(44, 525)
        Me.tbAnyo.Name = "tbAnyo"
        Me.tbAnyo.Size = New System.Drawing.Size(26, 20)
        Me.tbAnyo.TabIndex = 21
        Me.tbAnyo.ValueFiltroBD = Nothing
        Me.tbAnyo.Visible = False
        '
        'tbCodigo
        '
        Me.tbCodigo.BackColorEnter = System.Drawing.SystemColors.Window
        Me.tbCodigo.BackColorLeave = System.Drawing.SystemColors.Window
        Me.tbCodigo.BDAllowNull = False
        Me.tbCodigo.BDAutonumeric = False
        Me.tbCodigo.BDCampo = ""
        Me.tbCodigo.BDDefaultValue = "0"
        Me.tbCodigo.BDTipo = ctlIng.All.tBDTipo.Numérico
        Me.tbCodigo.BDValidated = True
        Me.tbCodigo.BDValorModificado = False
        Me.tbCodigo.BDValue = Nothing
        Me.tbCodigo.Location = New System.Drawing.Point(76, 525)
        Me.tbCodigo.Name = "tbCodigo"
        Me.tbCodigo.Size = New System.Drawing.Size(26, 20)
        Me.tbCodigo.TabIndex = 22
        Me.tbCodigo.ValueFiltroBD = Nothing
        Me.tbCodigo.Visible = False
        '
        'tbCadLab
        '
        Me.tbCadLab.BackColorEnter = System.Drawing.SystemColors.Window
        Me.tbCadLab.BackColorLeave = System.Drawing.SystemColors.Window
        Me.tbCadLab.BDAllowNull = False
        Me.tbCadLab.BDAutonumeric = False
        Me.tbCadLab.BDCampo = "CadLab"
        Me.tbCadLab.BDDefaultValue = Nothing
        Me.tbCadLab.BDTipo = ctlIng.All.tBDTipo.Texto
        Me.tbCadLab.BDValidated = True
        Me.tbCadLab.BDValorModificado = False
        Me.tbCadLab.BDValue = Nothing
        Me.tbCadLab.Location = New System.Drawing.Point(108, 525)
        Me.tbCadLab.Name = "tbCadLab"
        Me.tbCadLab.Size = New System.Drawing.Size(26, 20)
        Me.tbCadLab.TabIndex = 23
        Me.tbCadLab.ValueFiltroBD = Nothing
        Me.tbCadLab.Visible = False
        '
        'tbDiasVac
        '
        Me.tbDiasVac.BackColorEnter = System.Drawing.SystemColors.Window
        Me.tbDiasVac.BackColorLeave = System.Drawing.SystemColors.Window
        Me.tbDiasVac.BDAllowNull = False
        Me.tbDiasVac.BDAutonumeric = False
        Me.tbDiasVac.BDCampo = "nDiasVac"
        Me.tbDiasVac.BDDefaultValue = "0"
        Me.tbDiasVac.BDTipo = ctlIng.All.tBDTipo.Numérico
        Me.tbDiasVac.BDValidated = True
        Me.tbDiasVac.BDValorModificado = False
        Me.tbDiasVac.BDValue = Nothing
        Me.tbDiasVac.Location = New System.Drawing.Point(120, 19)
        Me.tbDiasVac.Name = "tbDiasVac"
        Me.tbDiasVac.Size = New System.Drawing.Size(60, 20)
        Me.tbDiasVac.TabIndex = 24
        Me.tbDiasVac.ValueFiltroBD = Nothing
        '
        'tbDiasVacDisfrutadas
        '
        Me.tbDiasVacDisfrutadas.BackColorEnter = System.Drawing.SystemColors.Window
        Me.tbDiasVacDisfrutadas.BackColorLeave = System.Drawing.SystemColors.Window
        Me.tbDiasVacDisfrutadas.BDAllowNull = False
        Me.tbDiasVacDisfrutadas.BDAutonumeric = False
        Me.tbDiasVacDisfrutadas.BDCampo = "nDiasVacDisfrutadas"
        Me.tbDiasVacDisfrutadas.BDDefaultValue = "0"
        Me.tbDiasVacDisfrutadas.BDTipo = ctlIng.All.tBDTipo.Numérico
        Me.tbDiasVacDisfrutadas.BDValidated = True
        Me.tbDiasVacDisfrutadas.BDValorModificado = False
        Me.tbDiasVacDisfrutadas.BDValue = Nothing
        Me.tbDiasVacDisfrutadas.Location = New System.Drawing.Point(120, 45)
        Me.tbDiasVacDisfrutadas.Name = "tbDiasVacDisfrutadas"
        Me.tbDiasVacDisfrutadas.ReadOnly = True
        Me.tbDiasVacDisfrutadas.Size = New System.Drawing.Size(60, 20)
        Me.tbDiasVacDisfrutadas.TabIndex = 25
        Me.tbDiasVacDisfrutadas.ValueFiltroBD = Nothing
        '
        'tbDiasVacPendientes
        '
        Me.tbDiasVacPendientes.BackColorEnter = System.Drawing.SystemColors.Window
        Me.tbDiasVacPendientes.BackColorLeave = System.Drawing.SystemColors.Window
        Me.tbDiasVacPendientes.BDAllowNull = False
        Me.tbDiasVacPendientes.BDAutonumeric = False
        Me.tbDiasVacPendientes.BDCampo = "nDiasVacPendientes"
        Me.tbDiasVacPendientes.BDDefaultValue = "0"
        Me.tbDiasVacPendientes.BDTipo = ctlIng.All.tBDTipo.Numérico
        Me.tbDiasVacPendientes.BDValidated = True
        Me.tbDiasVacPendientes.BDValorModificado = False
        Me.tbDiasVacPendientes.BDValue = Nothing
        Me.tbDiasVacPendientes.Location = New System.Drawing.Point(120, 71)
        Me.tbDiasVacPendientes.Name = "tbDiasVacPendientes"
        Me.tbDiasVacPendientes.ReadOnly = True
        Me.tbDiasVacPendientes.Size = New System.Drawing.Size(60, 20)
        Me.tbDiasVacPendientes.TabIndex = 26
        Me.tbDiasVacPendientes.ValueFiltroBD = Nothing
        '
        'tbHorasConv
        '
        Me.tbHorasConv.BackColorEnter = System.Drawing.SystemColors.Window
        Me.tbHorasConv.BackColorLeave = System.Drawing.SystemColors.Window
        Me.tbHorasConv.BDAllowNull = False
        Me.tbHorasConv.BDAutonumeric = False
        Me.tbHorasConv.BDCampo = "nHorasConv"
        Me.tbHorasConv.BDDefaultValue = "0"
        Me.tbHorasConv.BDTipo = ctlIng.All.tBDTipo.Numérico
        Me.tbHorasConv.BDValidated = True
        Me.tbHorasConv.BDValorModificado = False
        Me.tbHorasConv.BDValue = Nothing
        Me.tbHorasConv.Location = New System.Drawing.Point(120, 19)
        Me.tbHorasConv.Name = "tbHorasConv"
        Me.tbHorasConv.Size = New System.Drawing.Size(60, 20)
        Me.tbHorasConv.TabIndex = 27
        Me.tbHorasConv.ValueFiltroBD = Nothing
        '
        'tbHorasConvAsignadas
        '
        Me.tbHorasConvAsignadas.BackColorEnter = System.Drawing.SystemColors.Window
        Me.tbHorasConvAsignadas.BackColorLeave = System.Drawing.SystemColors.Window
        Me.tbHorasConvAsignadas.BDAllowNull = False
        Me.tbHorasConvAsignadas.BDAutonumeric = False
        Me.tbHorasConvAsignadas.BDCampo = "nHorasConvAsignadas"
        Me.tbHorasConvAsignadas.BDDefaultValue = "0"
        Me.tbHorasConvAsignadas.BDTipo = ctlIng.All.tBDTipo.Numérico
        Me.tbHorasConvAsignadas.BDValidated = True
        Me.tbHorasConvAsignadas.BDValorModificado = False
        Me.tbHorasConvAsignadas.BDValue = Nothing
        Me.tbHorasConvAsignadas.Location = New System.Drawing.Point(120, 45)
        Me.tbHorasConvAsignadas.Name = "tbHorasConvAsignadas"
        Me.tbHorasConvAsignadas.ReadOnly = True
        Me.tbHorasConvAsignadas.Size = New System.Drawing.Size(60, 20)
        Me.tbHorasConvAsignadas.TabIndex = 28
        Me.tbHorasConvAsignadas.ValueFiltroBD = Nothing
        '
        'tbComentario
        '
        Me.tbComentario.BackColorEnter = System.Drawing.SystemColors.Window
        Me.tbComentario.BackColorLeave = System.Drawing.SystemColors.Window
        Me.tbComentario.BDAllowNull = False
        Me.tbComentario.BDAutonumeric = False
        Me.tbComentario.BDCampo = "Comentario"
        Me.tbComentario.BDDefaultValue = Nothing
        Me.tbComentario.BDTipo = ctlIng.All.tBDTipo.Texto
        Me.tbComentario.BDValidated = True
        Me.tbComentario.BDValorModificado = False
        Me.tbComentario.BDValue = Nothing
        Me.tbComentario.Location = New System.Drawing.Point(6, 19)
        Me.tbComentario.Multiline = True
        Me.tbComentario.Name = "tbComentario"
        Me.tbComentario.Size = New System.Drawing.Size(382, 58)
        Me.tbComentario.TabIndex = 29
        Me.tbComentario.ValueFiltroBD = Nothing
        '
        'lbDiasVac
        '
        Me.lbDiasVac.AutoSize = True
        Me.lbDiasVac.Location = New System.Drawing.Point(6, 22)
        Me.lbDiasVac.Name = "lbDiasVac"
        Me.lbDiasVac.Size = New System.Drawing.Size(100, 13)
        Me.lbDiasVac.TabIndex = 40
        Me.lbDiasVac.Text = "Vacaciones"
        '
        'lbDiasVacDisfrutadas
        '
        Me.lbDiasVacDisfrutadas.AutoSize = True
        Me.lbDiasVacDisfrutadas.Location = New System.Drawing.Point(6, 48)
        Me.lbDiasVacDisfrutadas.Name = "lbDiasVacDisfrutadas"
        Me.lbDiasVacDisfrutadas.Size = New System.Drawing.Size(100, 13)
        Me.lbDiasVacDisfrutadas.TabIndex = 41
        Me.lbDiasVacDisfrutadas.Text = "Disfrutadas"
        '
        'lbDiasVacPendientes
        '
        Me.lbDiasVacPendientes.AutoSize = True
        Me.lbDiasVacPendientes.Location = New System.Drawing.Point(6, 74)
        Me.lbDiasVacPendientes.Name = "lbDiasVacPendientes"
        Me.lbDiasVacPendientes.Size = New System.Drawing.Size(100, 13)
        Me.lbDiasVacPendientes.TabIndex = 42
        Me.lbDiasVacPendientes.Text = "Pendientes"
        '
        'lbHorasConv
        '
        Me.lbHorasConv.AutoSize = True
        Me.lbHorasConv.Location = New System.Drawing.Point(6, 22)
        Me.lbHorasConv.Name = "lbHorasConv"
        Me.lbHorasConv.Size = New System.Drawing.Size(100, 13)
        Me.lbHorasConv.TabIndex = 43
        Me.lbHorasConv.Text = "Horas convenio"
        '
        'lbHorasConvAsignadas
        '
        Me.lbHorasConvAsignadas.AutoSize = True
        Me.lbHorasConvAsignadas.Location = New System.Drawing.Point(6, 48)
        Me.lbHorasConvAsignadas.Name = "lbHorasConvAsignadas"
        Me.lbHorasConvAsignadas.Size = New System.Drawing.Size(100, 13)
        Me.lbHorasConvAsignadas.TabIndex = 44
        Me.lbHorasConvAsignadas.Text = "Horas asignadas"
        '
        'btOK
        '
        Me.btOK.Location = New System.Drawing.Point(726, 525)
        Me.btOK.Name = "btOK"
        Me.btOK.Size = New System.Drawing.Size(75, 23)
        Me.btOK.TabIndex = 10
        Me.btOK.Text = "OK"
        Me.btOK.UseVisualStyleBackColor = True
        '
        'btCancelar
        '
        Me.btCancelar.Location = New System.Drawing.Point(813, 525)
        Me.btCancelar.Name = "btCancelar"
        Me.btCancelar.Size = New System.Drawing.Size(75, 23)
        Me.btCancelar.TabIndex = 11
        Me.btCancelar.Text = "Cancelar"
        Me.btCancelar.UseVisualStyleBackColor = True
        '
        'frmCalendarioMod
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 560)
        Me.Controls.Add(Me.lbNombreCalendario)
        Me.Controls.Add(Me.dgvCalendario)
        Me.Controls.Add(Me.gbTurnos)
        Me.Controls.Add(Me.gbVacaciones)
        Me.Controls.Add(Me.gbHoras)
        Me.Controls.Add(Me.gbComentario)
        Me.Controls.Add(Me.tbPK)
        Me.Controls.Add(Me.tbAnyo)
        Me.Controls.Add(Me.tbCodigo)
        Me.Controls.Add(Me.tbCadLab)
        Me.Controls.Add(Me.btOK)
        Me.Controls.Add(Me.btCancelar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCalendarioMod"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmCalendarioMod"
        CType(Me.dgvCalendario, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvTurnos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbTurnos.ResumeLayout(False)
        Me.gbVacaciones.ResumeLayout(False)
        Me.gbVacaciones.PerformLayout()
        Me.gbHoras.ResumeLayout(False)
        Me.gbHoras.PerformLayout()
        Me.gbComentario.ResumeLayout(False)
        Me.gbComentario.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lbNombreCalendario As System.Windows.Forms.Label
    Friend WithEvents dgvCalendario As System.Windows.Forms.DataGridView
    Friend WithEvents gbTurnos As System.Windows.Forms.GroupBox
    Friend WithEvents gbVacaciones As System.Windows.Forms.GroupBox
    Friend WithEvents gbHoras As System.Windows.Forms.GroupBox
    Friend WithEvents gbComentario As System.Windows.Forms.GroupBox
    Friend WithEvents dgvTurnos As System.Windows.Forms.DataGridView
    Friend WithEvents btAsignar As System.Windows.Forms.Button
    Friend WithEvents tbPK As ctlIng.tbBD
    Friend WithEvents tbAnyo As ctlIng.tbBD
    Friend WithEvents tbCodigo As ctlIng.tbBD
    Friend WithEvents tbCadLab As ctlIng.tbBD
    Friend WithEvents tbDiasVac As ctlIng.tbBD
    Friend WithEvents tbDiasVacDisfrutadas As ctlIng.tbBD
    Friend WithEvents tbDiasVacPendientes As ctlIng.tbBD
    Friend WithEvents tbHorasConv As ctlIng.tbBD
    Friend WithEvents tbHorasConvAsignadas As ctlIng.tbBD
    Friend WithEvents tbComentario As ctlIng.tbBD
    Friend WithEvents lbDiasVac As System.Windows.Forms.Label
    Friend WithEvents lbDiasVacDisfrutadas As System.Windows.Forms.Label
    Friend WithEvents lbDiasVacPendientes As System.Windows.Forms.Label
    Friend WithEvents lbHorasConv As System.Windows.Forms.Label
    Friend WithEvents lbHorasConvAsignadas As System.Windows.Forms.Label
    Friend WithEvents btOK As System.Windows.Forms.Button
    Friend WithEvents btCancelar As System.Windows.Forms.Button
End Class
