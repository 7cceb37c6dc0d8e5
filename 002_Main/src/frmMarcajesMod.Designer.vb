<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMarcajesMod
    Inherits frmLinkTableBase

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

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

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btCancelar = New System.Windows.Forms.Button
        Me.btGuardar = New System.Windows.Forms.Button
        Me.tbPK = New ctlIng.tbBD
        Me.dtpFecha = New System.Windows.Forms.DateTimePicker
        Me.lbDia = New System.Windows.Forms.Label
        Me.lbHora = New System.Windows.Forms.Label
        Me.nudHora = New System.Windows.Forms.NumericUpDown
        Me.nudMin = New System.Windows.Forms.NumericUpDown
        Me.Label5 = New System.Windows.Forms.Label
        Me.tbFecha = New ctlIng.tbBD
        Me.cmbUsuario = New ctlIng.cmbBD
        Me.cmbTipoMarcaje = New ctlIng.cmbBD
        CType(Me.nudHora, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btCancelar
        '
        Me.btCancelar.Location = New System.Drawing.Point(568, 40)
        Me.btCancelar.Name = "btCancelar"
        Me.btCancelar.Size = New System.Drawing.Size(75, 23)
        Me.btCancelar.TabIndex = 5
        Me.btCancelar.Text = "Cancelar"
        Me.btCancelar.UseVisualStyleBackColor = True
        '
        'btGuardar
        '
        Me.btGuardar.Location = New System.Drawing.Point(487, 40)
        Me.btGuardar.Name = "btGuardar"
        Me.btGuardar.Size = New System.Drawing.Size(75, 23)
        Me.btGuardar.TabIndex = 4
        Me.btGuardar.Text = "Guardar"
        Me.btGuardar.UseVisualStyleBackColor = True
        '
        'tbPK
        '
        Me.tbPK.BackColor = System.Drawing.Color.Black
        Me.tbPK.BackColorEnter = System.Drawing.SystemColors.Window
        Me.tbPK.BackColorLeave = System.Drawing.SystemColors.Window
        Me.tbPK.BDAllowNull = False
        Me.tbPK.BDAutonumeric = True
        Me.tbPK.BDCampo = "Id"
        Me.tbPK.BDDefaultValue = Nothing
        Me.tbPK.BDTipo = ctlIng.All.tBDTipo.Numérico
        Me.tbPK.BDValidated = True
        Me.tbPK.BDValorModificado = False
        Me.tbPK.BDValue = Nothing
        Me.tbPK.ForeColor = System.Drawing.Color.White
        Me.tbPK.Location = New System.Drawing.Point(297, 8)
        Me.tbPK.Name = "tbPK"
        Me.tbPK.ReadOnly = True
        Me.tbPK.Size = New System.Drawing.Size(16, 20)
        Me.tbPK.TabIndex = 22
        Me.tbPK.TabStop = False
        Me.tbPK.ValueFiltroBD = Nothing
        Me.tbPK.Visible = False
        '
        'dtpFecha
        '
        Me.dtpFecha.Location = New System.Drawing.Point(31, 44)
        Me.dtpFecha.Name = "dtpFecha"
        Me.dtpFecha.ShowUpDown = True
        Me.dtpFecha.Size = New System.Drawing.Size(220, 20)
        Me.dtpFecha.TabIndex = 0
        '
        'lbDia
        '
        Me.lbDia.AutoSize = True
        Me.lbDia.Location = New System.Drawing.Point(2, 50)
        Me.lbDia.Name = "lbDia"
        Me.lbDia.Size = New System.Drawing.Size(23, 13)
        Me.lbDia.TabIndex = 23
        Me.lbDia.Text = "Dia"
        '
        'lbHora
        '
        Me.lbHora.Location = New System.Drawing.Point(257, 47)
        Me.lbHora.Name = "lbHora"
        Me.lbHora.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lbHora.Size = New System.Drawing.Size(35, 13)
        Me.lbHora.TabIndex = 183
        Me.lbHora.Text = "Hora"
        '
        'nudHora
        '
        Me.nudHora.Location = New System.Drawing.Point(299, 43)
        Me.nudHora.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.nudHora.Name = "nudHora"
        Me.nudHora.Size = New System.Drawing.Size(35, 20)
        Me.nudHora.TabIndex = 1
        '
        'nudMin
        '
        Me.nudMin.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudMin.Location = New System.Drawing.Point(345, 43)
        Me.nudMin.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.nudMin.Name = "nudMin"
        Me.nudMin.Size = New System.Drawing.Size(35, 20)
        Me.nudMin.TabIndex = 2
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(335, 47)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(10, 13)
        Me.Label5.TabIndex = 184
        Me.Label5.Tag = "0"
        Me.Label5.Text = ":"
        '
        'tbFecha
        '
        Me.tbFecha.BackColor = System.Drawing.Color.Black
        Me.tbFecha.BackColorEnter = System.Drawing.SystemColors.Window
        Me.tbFecha.BackColorLeave = System.Drawing.SystemColors.Window
        Me.tbFecha.BDAllowNull = False
        Me.tbFecha.BDAutonumeric = False
        Me.tbFecha.BDCampo = "Fecha"
        Me.tbFecha.BDDefaultValue = Nothing
        Me.tbFecha.BDTipo = ctlIng.All.tBDTipo.Fecha
        Me.tbFecha.BDValidated = True
        Me.tbFecha.BDValorModificado = False
        Me.tbFecha.BDValue = Nothing
        Me.tbFecha.ForeColor = System.Drawing.Color.White
        Me.tbFecha.Location = New System.Drawing.Point(319, 9)
        Me.tbFecha.Name = "tbFecha"
        Me.tbFecha.ReadOnly = True
        Me.tbFecha.Size = New System.Drawing.Size(15, 20)
        Me.tbFecha.TabIndex = 185
        Me.tbFecha.TabStop = False
        Me.tbFecha.ValueFiltroBD = Nothing
        Me.tbFecha.Visible = False
        '
        'cmbUsuario
        '
        Me.cmbUsuario.BDCampo = "CodUsuario"
        Me.cmbUsuario.BDTipo = ctlIng.All.tBDTipo.Numérico
        Me.cmbUsuario.BDValue = Nothing
        Me.cmbUsuario.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbUsuario.FormattingEnabled = True
        Me.cmbUsuario.Location = New System.Drawing.Point(3, 8)
        Me.cmbUsuario.Name = "cmbUsuario"
        Me.cmbUsuario.Size = New System.Drawing.Size(243, 21)
        Me.cmbUsuario.TabIndex = 186
        Me.cmbUsuario.TabStop = False
        '
        'cmbTipoMarcaje
        '
        Me.cmbTipoMarcaje.BDCampo = "CodTipoMarcaje"
        Me.cmbTipoMarcaje.BDTipo = ctlIng.All.tBDTipo.Numérico
        Me.cmbTipoMarcaje.BDValue = Nothing
        Me.cmbTipoMarcaje.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipoMarcaje.FormattingEnabled = True
        Me.cmbTipoMarcaje.Location = New System.Drawing.Point(386, 42)
        Me.cmbTipoMarcaje.Name = "cmbTipoMarcaje"
        Me.cmbTipoMarcaje.Size = New System.Drawing.Size(82, 21)
        Me.cmbTipoMarcaje.TabIndex = 3
        '
        'frmMarcajesMod
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(652, 79)
        Me.Controls.Add(Me.cmbTipoMarcaje)
        Me.Controls.Add(Me.tbFecha)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lbHora)
        Me.Controls.Add(Me.nudHora)
        Me.Controls.Add(Me.nudMin)
        Me.Controls.Add(Me.dtpFecha)
        Me.Controls.Add(Me.lbDia)
        Me.Controls.Add(Me.tbPK)
        Me.Controls.Add(Me.btCancelar)
        Me.Controls.Add(Me.btGuardar)
        Me.Controls.Add(Me.cmbUsuario)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMarcajesMod"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmMarcajesMod"
        CType(Me.nudHora, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btCancelar As System.Windows.Forms.Button
    Friend WithEvents btGuardar As System.Windows.Forms.Button
    Friend WithEvents tbPK As ctlIng.tbBD
    Friend WithEvents dtpFecha As System.Windows.Forms.DateTimePicker
    Friend WithEvents lbDia As System.Windows.Forms.Label
    Friend WithEvents lbHora As System.Windows.Forms.Label
    Friend WithEvents nudHora As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudMin As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents tbFecha As ctlIng.tbBD
    Friend WithEvents cmbUsuario As ctlIng.cmbBD
    Friend WithEvents cmbTipoMarcaje As ctlIng.cmbBD
End Class
