<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCalendariosRpt
    Inherits System.Windows.Forms.Form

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
        Me.lbAnyo = New System.Windows.Forms.Label()
        Me.cmbAnyo = New System.Windows.Forms.ComboBox()
        Me.lbDepartamento = New System.Windows.Forms.Label()
        Me.cmbDepartamento = New System.Windows.Forms.ComboBox()
        Me.lbUsuarios = New System.Windows.Forms.Label()
        Me.clbUsuarios = New System.Windows.Forms.CheckedListBox()
        Me.chkEnviarMail = New System.Windows.Forms.CheckBox()
        Me.btGenerar = New System.Windows.Forms.Button()
        Me.btCancelar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lbAnyo
        '
        Me.lbAnyo.AutoSize = True
        Me.lbAnyo.Location = New System.Drawing.Point(12, 15)
        Me.lbAnyo.Name = "lbAnyo"
        Me.lbAnyo.Size = New System.Drawing.Size(26, 13)
        Me.lbAnyo.TabIndex = 0
        Me.lbAnyo.Text = "Año"
        '
        'cmbAnyo
        '
        Me.cmbAnyo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAnyo.FormattingEnabled = True
        Me.cmbAnyo.Location = New System.Drawing.Point(110, 12)
        Me.cmbAnyo.Name = "cmbAnyo"
        Me.cmbAnyo.Size = New System.Drawing.Size(120, 21)
        Me.cmbAnyo.TabIndex = 1
        '
        'lbDepartamento
        '
        Me.lbDepartamento.AutoSize = True
        Me.lbDepartamento.Location = New System.Drawing.Point(12, 42)
        Me.lbDepartamento.Name = "lbDepartamento"
        Me.lbDepartamento.Size = New System.Drawing.Size(74, 13)
        Me.lbDepartamento.TabIndex = 2
        Me.lbDepartamento.Text = "Departamento"
        '
        'cmbDepartamento
        '
        Me.cmbDepartamento.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDepartamento.FormattingEnabled = True
        Me.cmbDepartamento.Location = New System.Drawing.Point(110, 39)
        Me.cmbDepartamento.Name = "cmbDepartamento"
        Me.cmbDepartamento.Size = New System.Drawing.Size(238, 21)
        Me.cmbDepartamento.TabIndex = 3
        '
        'lbUsuarios
        '
        Me.lbUsuarios.AutoSize = True
        Me.lbUsuarios.Location = New System.Drawing.Point(12, 69)
        Me.lbUsuarios.Name = "lbUsuarios"
        Me.lbUsuarios.Size = New System.Drawing.Size(59, 13)
        Me.lbUsuarios.TabIndex = 4
        Me.lbUsuarios.Text = "Empleados"
        '
        'clbUsuarios
        '
        Me.clbUsuarios.CheckOnClick = True
        Me.clbUsuarios.FormattingEnabled = True
        Me.clbUsuarios.Location = New System.Drawing.Point(12, 88)
        Me.clbUsuarios.Name = "clbUsuarios"
        Me.clbUsuarios.Size = New System.Drawing.Size(336, 184)
        Me.clbUsuarios.TabIndex = 5
        '
        'chkEnviarMail
        '
        Me.chkEnviarMail.AutoSize = True
        Me.chkEnviarMail.Location = New System.Drawing.Point(12, 280)
        Me.chkEnviarMail.Name = "chkEnviarMail"
        Me.chkEnviarMail.Size = New System.Drawing.Size(110, 17)
        Me.chkEnviarMail.TabIndex = 6
        Me.chkEnviarMail.Text = "Enviar por correo"
        Me.chkEnviarMail.UseVisualStyleBackColor = True
        '
        'btGenerar
        '
        Me.btGenerar.Location = New System.Drawing.Point(192, 303)
        Me.btGenerar.Name = "btGenerar"
        Me.btGenerar.Size = New System.Drawing.Size(75, 23)
        Me.btGenerar.TabIndex = 7
        Me.btGenerar.Text = "Crear"
        Me.btGenerar.UseVisualStyleBackColor = True
        '
        'btCancelar
        '
        Me.btCancelar.Location = New System.Drawing.Point(273, 303)
        Me.btCancelar.Name = "btCancelar"
        Me.btCancelar.Size = New System.Drawing.Size(75, 23)
        Me.btCancelar.TabIndex = 8
        Me.btCancelar.Text = "Cancelar"
        Me.btCancelar.UseVisualStyleBackColor = True
        '
        'frmCalendariosRpt
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(360, 338)
        Me.Controls.Add(Me.lbAnyo)
        Me.Controls.Add(Me.cmbAnyo)
        Me.Controls.Add(Me.lbDepartamento)
        Me.Controls.Add(Me.cmbDepartamento)
        Me.Controls.Add(Me.lbUsuarios)
        Me.Controls.Add(Me.clbUsuarios)
        Me.Controls.Add(Me.chkEnviarMail)
        Me.Controls.Add(Me.btGenerar)
        Me.Controls.Add(Me.btCancelar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCalendariosRpt"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmCalendariosRpt"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lbAnyo As System.Windows.Forms.Label
    Friend WithEvents cmbAnyo As System.Windows.Forms.ComboBox
    Friend WithEvents lbDepartamento As System.Windows.Forms.Label
    Friend WithEvents cmbDepartamento As System.Windows.Forms.ComboBox
    Friend WithEvents lbUsuarios As System.Windows.Forms.Label
    Friend WithEvents clbUsuarios As System.Windows.Forms.CheckedListBox
    Friend WithEvents chkEnviarMail As System.Windows.Forms.CheckBox
    Friend WithEvents btGenerar As System.Windows.Forms.Button
    Friend WithEvents btCancelar As System.Windows.Forms.Button
End Class
