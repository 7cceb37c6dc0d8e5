<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAdministracionMod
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
        Me.lbIdAdmin = New System.Windows.Forms.Label
        Me.lbPassword = New System.Windows.Forms.Label
        Me.lbConfirmar = New System.Windows.Forms.Label
        Me.lbNivelAdmin = New System.Windows.Forms.Label
        Me.tbPK = New ctlIng.tbBD
        Me.tbPassword2 = New System.Windows.Forms.TextBox
        Me.btOK = New System.Windows.Forms.Button
        Me.btCancelar = New System.Windows.Forms.Button
        Me.tbPrivilege = New ctlIng.tbBD
        Me.cmbNivelAdmin = New System.Windows.Forms.ComboBox
        Me.tbPass = New ctlIng.tbBD
        Me.tbPassword = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'lbIdAdmin
        '
        Me.lbIdAdmin.AutoSize = True
        Me.lbIdAdmin.Location = New System.Drawing.Point(26, 9)
        Me.lbIdAdmin.Name = "lbIdAdmin"
        Me.lbIdAdmin.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lbIdAdmin.Size = New System.Drawing.Size(84, 13)
        Me.lbIdAdmin.TabIndex = 0
        Me.lbIdAdmin.Text = "ID Administrador"
        '
        'lbPassword
        '
        Me.lbPassword.AutoSize = True
        Me.lbPassword.Location = New System.Drawing.Point(49, 42)
        Me.lbPassword.Name = "lbPassword"
        Me.lbPassword.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lbPassword.Size = New System.Drawing.Size(61, 13)
        Me.lbPassword.TabIndex = 1
        Me.lbPassword.Text = "Contraseña"
        '
        'lbConfirmar
        '
        Me.lbConfirmar.AutoSize = True
        Me.lbConfirmar.Location = New System.Drawing.Point(59, 78)
        Me.lbConfirmar.Name = "lbConfirmar"
        Me.lbConfirmar.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lbConfirmar.Size = New System.Drawing.Size(51, 13)
        Me.lbConfirmar.TabIndex = 2
        Me.lbConfirmar.Text = "Confirmar"
        '
        'lbNivelAdmin
        '
        Me.lbNivelAdmin.AutoSize = True
        Me.lbNivelAdmin.Location = New System.Drawing.Point(13, 113)
        Me.lbNivelAdmin.Name = "lbNivelAdmin"
        Me.lbNivelAdmin.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lbNivelAdmin.Size = New System.Drawing.Size(97, 13)
        Me.lbNivelAdmin.TabIndex = 3
        Me.lbNivelAdmin.Text = "Nivel Administrador"
        '
        'tbPK
        '
        Me.tbPK.BackColorEnter = System.Drawing.SystemColors.Window
        Me.tbPK.BackColorLeave = System.Drawing.SystemColors.Window
        Me.tbPK.BDAllowNull = False
        Me.tbPK.BDAutonumeric = False
        Me.tbPK.BDCampo = "sUserID"
        Me.tbPK.BDDefaultValue = Nothing
        Me.tbPK.BDTipo = ctlIng.All.tBDTipo.Texto
        Me.tbPK.BDValidated = True
        Me.tbPK.BDValorModificado = True
        Me.tbPK.BDValue = Nothing
        Me.tbPK.Location = New System.Drawing.Point(120, 6)
        Me.tbPK.Name = "tbPK"
        Me.tbPK.Size = New System.Drawing.Size(144, 20)
        Me.tbPK.TabIndex = 0
        Me.tbPK.ValueFiltroBD = Nothing
        '
        'tbPassword2
        '
        Me.tbPassword2.Location = New System.Drawing.Point(120, 75)
        Me.tbPassword2.Name = "tbPassword2"
        Me.tbPassword2.Size = New System.Drawing.Size(144, 20)
        Me.tbPassword2.TabIndex = 2
        Me.tbPassword2.UseSystemPasswordChar = True
        '
        'btOK
        '
        Me.btOK.Location = New System.Drawing.Point(124, 151)
        Me.btOK.Name = "btOK"
        Me.btOK.Size = New System.Drawing.Size(75, 23)
        Me.btOK.TabIndex = 4
        Me.btOK.Text = "OK"
        Me.btOK.UseVisualStyleBackColor = True
        '
        'btCancelar
        '
        Me.btCancelar.Location = New System.Drawing.Point(212, 151)
        Me.btCancelar.Name = "btCancelar"
        Me.btCancelar.Size = New System.Drawing.Size(75, 23)
        Me.btCancelar.TabIndex = 5
        Me.btCancelar.Text = "Cancelar"
        Me.btCancelar.UseVisualStyleBackColor = True
        '
        'tbPrivilege
        '
        Me.tbPrivilege.BackColor = System.Drawing.Color.Black
        Me.tbPrivilege.BackColorEnter = System.Drawing.SystemColors.Window
        Me.tbPrivilege.BackColorLeave = System.Drawing.SystemColors.Window
        Me.tbPrivilege.BDAllowNull = False
        Me.tbPrivilege.BDAutonumeric = False
        Me.tbPrivilege.BDCampo = "nPrivilegeIdn"
        Me.tbPrivilege.BDDefaultValue = Nothing
        Me.tbPrivilege.BDTipo = ctlIng.All.tBDTipo.Texto
        Me.tbPrivilege.BDValidated = True
        Me.tbPrivilege.BDValorModificado = True
        Me.tbPrivilege.BDValue = Nothing
        Me.tbPrivilege.ForeColor = System.Drawing.Color.White
        Me.tbPrivilege.Location = New System.Drawing.Point(12, 153)
        Me.tbPrivilege.Name = "tbPrivilege"
        Me.tbPrivilege.Size = New System.Drawing.Size(29, 20)
        Me.tbPrivilege.TabIndex = 11
        Me.tbPrivilege.ValueFiltroBD = Nothing
        Me.tbPrivilege.Visible = False
        '
        'cmbNivelAdmin
        '
        Me.cmbNivelAdmin.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNivelAdmin.FormattingEnabled = True
        Me.cmbNivelAdmin.Location = New System.Drawing.Point(120, 110)
        Me.cmbNivelAdmin.Name = "cmbNivelAdmin"
        Me.cmbNivelAdmin.Size = New System.Drawing.Size(144, 21)
        Me.cmbNivelAdmin.TabIndex = 3
        '
        'tbPass
        '
        Me.tbPass.BackColor = System.Drawing.Color.Black
        Me.tbPass.BackColorEnter = System.Drawing.SystemColors.Window
        Me.tbPass.BackColorLeave = System.Drawing.SystemColors.Window
        Me.tbPass.BDAllowNull = False
        Me.tbPass.BDAutonumeric = False
        Me.tbPass.BDCampo = "sPassword"
        Me.tbPass.BDDefaultValue = Nothing
        Me.tbPass.BDTipo = ctlIng.All.tBDTipo.Texto
        Me.tbPass.BDValidated = True
        Me.tbPass.BDValorModificado = True
        Me.tbPass.BDValue = Nothing
        Me.tbPass.ForeColor = System.Drawing.Color.White
        Me.tbPass.Location = New System.Drawing.Point(49, 153)
        Me.tbPass.Name = "tbPass"
        Me.tbPass.Size = New System.Drawing.Size(29, 20)
        Me.tbPass.TabIndex = 13
        Me.tbPass.ValueFiltroBD = Nothing
        Me.tbPass.Visible = False
        '
        'tbPassword
        '
        Me.tbPassword.Location = New System.Drawing.Point(120, 39)
        Me.tbPassword.Name = "tbPassword"
        Me.tbPassword.Size = New System.Drawing.Size(144, 20)
        Me.tbPassword.TabIndex = 1
        Me.tbPassword.UseSystemPasswordChar = True
        '
        'frmAdministracionMod
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(301, 186)
        Me.Controls.Add(Me.tbPassword)
        Me.Controls.Add(Me.tbPass)
        Me.Controls.Add(Me.cmbNivelAdmin)
        Me.Controls.Add(Me.tbPrivilege)
        Me.Controls.Add(Me.btCancelar)
        Me.Controls.Add(Me.btOK)
        Me.Controls.Add(Me.tbPassword2)
        Me.Controls.Add(Me.tbPK)
        Me.Controls.Add(Me.lbNivelAdmin)
        Me.Controls.Add(Me.lbConfirmar)
        Me.Controls.Add(Me.lbPassword)
        Me.Controls.Add(Me.lbIdAdmin)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAdministracionMod"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmAdminMod"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbIdAdmin As System.Windows.Forms.Label
    Friend WithEvents lbPassword As System.Windows.Forms.Label
    Friend WithEvents lbConfirmar As System.Windows.Forms.Label
    Friend WithEvents lbNivelAdmin As System.Windows.Forms.Label
    Friend WithEvents tbPK As ctlIng.tbBD
    Friend WithEvents tbPassword2 As System.Windows.Forms.TextBox
    Friend WithEvents btOK As System.Windows.Forms.Button
    Friend WithEvents btCancelar As System.Windows.Forms.Button
    Friend WithEvents tbPrivilege As ctlIng.tbBD
    Friend WithEvents cmbNivelAdmin As System.Windows.Forms.ComboBox
    Friend WithEvents tbPass As ctlIng.tbBD
    Friend WithEvents tbPassword As System.Windows.Forms.TextBox
End Class
