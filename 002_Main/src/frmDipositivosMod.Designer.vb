<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDipositivosMod
    Inherits frmLinkTableBase

    'frmDipositivosMod sobrescribe al método Dispose para limpiar la lista de componentes.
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
        Me.gbActivo = New System.Windows.Forms.GroupBox
        Me.rbInactivo = New ctlIng.rbBD
        Me.rbActivo = New ctlIng.rbBD
        Me.gbEntradaSalida = New System.Windows.Forms.GroupBox
        Me.chkSalida = New ctlIng.chkBD
        Me.chkEntrada = New ctlIng.chkBD
        Me.btGuardar = New System.Windows.Forms.Button
        Me.tbPK = New ctlIng.tbBD
        Me.lbDispositivo = New System.Windows.Forms.Label
        Me.gbActivo.SuspendLayout()
        Me.gbEntradaSalida.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbActivo
        '
        Me.gbActivo.Controls.Add(Me.rbInactivo)
        Me.gbActivo.Controls.Add(Me.rbActivo)
        Me.gbActivo.Location = New System.Drawing.Point(13, 38)
        Me.gbActivo.Name = "gbActivo"
        Me.gbActivo.Size = New System.Drawing.Size(175, 52)
        Me.gbActivo.TabIndex = 0
        Me.gbActivo.TabStop = False
        Me.gbActivo.Text = "Estado"
        '
        'rbInactivo
        '
        Me.rbInactivo.AutoSize = True
        Me.rbInactivo.BDCampo = "incluir"
        Me.rbInactivo.BDTipo = ctlIng.rbBD.tBDTipo.Booleano
        Me.rbInactivo.BDValue = "0"
        Me.rbInactivo.Location = New System.Drawing.Point(100, 19)
        Me.rbInactivo.Name = "rbInactivo"
        Me.rbInactivo.Size = New System.Drawing.Size(63, 17)
        Me.rbInactivo.TabIndex = 1
        Me.rbInactivo.TabStop = True
        Me.rbInactivo.Text = "Inactivo"
        Me.rbInactivo.UseVisualStyleBackColor = True
        '
        'rbActivo
        '
        Me.rbActivo.AutoSize = True
        Me.rbActivo.BDCampo = "incluir"
        Me.rbActivo.BDTipo = ctlIng.rbBD.tBDTipo.Booleano
        Me.rbActivo.BDValue = "1"
        Me.rbActivo.Location = New System.Drawing.Point(15, 19)
        Me.rbActivo.Name = "rbActivo"
        Me.rbActivo.Size = New System.Drawing.Size(55, 17)
        Me.rbActivo.TabIndex = 0
        Me.rbActivo.TabStop = True
        Me.rbActivo.Text = "Activo"
        Me.rbActivo.UseVisualStyleBackColor = True
        '
        'gbEntradaSalida
        '
        Me.gbEntradaSalida.Controls.Add(Me.chkSalida)
        Me.gbEntradaSalida.Controls.Add(Me.chkEntrada)
        Me.gbEntradaSalida.Location = New System.Drawing.Point(13, 96)
        Me.gbEntradaSalida.Name = "gbEntradaSalida"
        Me.gbEntradaSalida.Size = New System.Drawing.Size(175, 50)
        Me.gbEntradaSalida.TabIndex = 2
        Me.gbEntradaSalida.TabStop = False
        Me.gbEntradaSalida.Text = "E/S"
        '
        'chkSalida
        '
        Me.chkSalida.AutoSize = True
        Me.chkSalida.BDCampo = "salida"
        Me.chkSalida.BDTipo = ctlIng.All.tBDTipo.Booleano
        Me.chkSalida.BDValue = Nothing
        Me.chkSalida.Location = New System.Drawing.Point(100, 19)
        Me.chkSalida.Name = "chkSalida"
        Me.chkSalida.Size = New System.Drawing.Size(55, 17)
        Me.chkSalida.TabIndex = 1
        Me.chkSalida.Text = "Salida"
        Me.chkSalida.UseVisualStyleBackColor = True
        '
        'chkEntrada
        '
        Me.chkEntrada.AutoSize = True
        Me.chkEntrada.BDCampo = "entrada"
        Me.chkEntrada.BDTipo = ctlIng.All.tBDTipo.Booleano
        Me.chkEntrada.BDValue = Nothing
        Me.chkEntrada.Location = New System.Drawing.Point(15, 19)
        Me.chkEntrada.Name = "chkEntrada"
        Me.chkEntrada.Size = New System.Drawing.Size(63, 17)
        Me.chkEntrada.TabIndex = 0
        Me.chkEntrada.Text = "Entrada"
        Me.chkEntrada.UseVisualStyleBackColor = True
        '
        'btGuardar
        '
        Me.btGuardar.Location = New System.Drawing.Point(113, 152)
        Me.btGuardar.Name = "btGuardar"
        Me.btGuardar.Size = New System.Drawing.Size(75, 23)
        Me.btGuardar.TabIndex = 6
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
        Me.tbPK.BDCampo = "id"
        Me.tbPK.BDDefaultValue = Nothing
        Me.tbPK.BDTipo = ctlIng.All.tBDTipo.Numérico
        Me.tbPK.BDValidated = True
        Me.tbPK.BDValorModificado = False
        Me.tbPK.BDValue = Nothing
        Me.tbPK.Location = New System.Drawing.Point(13, 155)
        Me.tbPK.Name = "tbPK"
        Me.tbPK.Size = New System.Drawing.Size(24, 20)
        Me.tbPK.TabIndex = 7
        Me.tbPK.ValueFiltroBD = Nothing
        Me.tbPK.Visible = False
        '
        'lbDispositivo
        '
        Me.lbDispositivo.AutoSize = True
        Me.lbDispositivo.Location = New System.Drawing.Point(13, 13)
        Me.lbDispositivo.Name = "lbDispositivo"
        Me.lbDispositivo.Size = New System.Drawing.Size(58, 13)
        Me.lbDispositivo.TabIndex = 8
        Me.lbDispositivo.Text = "Dispositivo"
        '
        'frmDipositivosMod
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(205, 187)
        Me.Controls.Add(Me.lbDispositivo)
        Me.Controls.Add(Me.tbPK)
        Me.Controls.Add(Me.btGuardar)
        Me.Controls.Add(Me.gbEntradaSalida)
        Me.Controls.Add(Me.gbActivo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDipositivosMod"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmDipositivosMod"
        Me.gbActivo.ResumeLayout(False)
        Me.gbActivo.PerformLayout()
        Me.gbEntradaSalida.ResumeLayout(False)
        Me.gbEntradaSalida.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents gbActivo As System.Windows.Forms.GroupBox
    Friend WithEvents gbEntradaSalida As System.Windows.Forms.GroupBox
    Friend WithEvents btGuardar As System.Windows.Forms.Button
    Friend WithEvents rbActivo As ctlIng.rbBD
    Friend WithEvents chkSalida As ctlIng.chkBD
    Friend WithEvents chkEntrada As ctlIng.chkBD
    Friend WithEvents tbPK As ctlIng.tbBD
    Friend WithEvents rbInactivo As ctlIng.rbBD
    Friend WithEvents lbDispositivo As System.Windows.Forms.Label
End Class
