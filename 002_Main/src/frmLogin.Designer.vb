<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLogin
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLogin))
        Me.lbIdUsuario = New System.Windows.Forms.Label()
        Me.lbPassword = New System.Windows.Forms.Label()
        Me.tbIdUsuario = New System.Windows.Forms.TextBox()
        Me.tbPassword = New System.Windows.Forms.TextBox()
        Me.tbEstado = New System.Windows.Forms.TextBox()
        Me.btnAjuste = New System.Windows.Forms.Button()
        Me.btnLogin = New System.Windows.Forms.Button()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lbIdUsuario
        '
        Me.lbIdUsuario.AutoSize = True
        Me.lbIdUsuario.Location = New System.Drawing.Point(17, 26)
        Me.lbIdUsuario.Name = "lbIdUsuario"
        Me.lbIdUsuario.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lbIdUsuario.Size = New System.Drawing.Size(57, 13)
        Me.lbIdUsuario.TabIndex = 0
        Me.lbIdUsuario.Text = "ID Usuario"
        '
        'lbPassword
        '
        Me.lbPassword.AutoSize = True
        Me.lbPassword.Location = New System.Drawing.Point(13, 62)
        Me.lbPassword.Name = "lbPassword"
        Me.lbPassword.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lbPassword.Size = New System.Drawing.Size(61, 13)
        Me.lbPassword.TabIndex = 1
        Me.lbPassword.Text = "Contraseña"
        '
        'tbIdUsuario
        '
        Me.tbIdUsuario.Location = New System.Drawing.Point(94, 23)
        Me.tbIdUsuario.Name = "tbIdUsuario"
        Me.tbIdUsuario.Size = New System.Drawing.Size(177, 20)
        Me.tbIdUsuario.TabIndex = 2
        '
        'tbPassword
        '
        Me.tbPassword.Location = New System.Drawing.Point(94, 59)
        Me.tbPassword.Name = "tbPassword"
        Me.tbPassword.Size = New System.Drawing.Size(177, 20)
        Me.tbPassword.TabIndex = 3
        Me.tbPassword.UseSystemPasswordChar = True
        '
        'tbEstado
        '
        Me.tbEstado.Location = New System.Drawing.Point(20, 97)
        Me.tbEstado.Name = "tbEstado"
        Me.tbEstado.ReadOnly = True
        Me.tbEstado.Size = New System.Drawing.Size(251, 20)
        Me.tbEstado.TabIndex = 4
        Me.tbEstado.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnAjuste
        '
        Me.btnAjuste.Location = New System.Drawing.Point(20, 135)
        Me.btnAjuste.Name = "btnAjuste"
        Me.btnAjuste.Size = New System.Drawing.Size(89, 23)
        Me.btnAjuste.TabIndex = 5
        Me.btnAjuste.Text = "Ajuste Servidor"
        Me.btnAjuste.UseVisualStyleBackColor = True
        '
        'btnLogin
        '
        Me.btnLogin.Location = New System.Drawing.Point(115, 135)
        Me.btnLogin.Name = "btnLogin"
        Me.btnLogin.Size = New System.Drawing.Size(75, 23)
        Me.btnLogin.TabIndex = 6
        Me.btnLogin.Text = "Login"
        Me.btnLogin.UseVisualStyleBackColor = True
        '
        'btnCancelar
        '
        Me.btnCancelar.Location = New System.Drawing.Point(196, 135)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(75, 23)
        Me.btnCancelar.TabIndex = 7
        Me.btnCancelar.Text = "Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'frmLogin
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(292, 167)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnLogin)
        Me.Controls.Add(Me.btnAjuste)
        Me.Controls.Add(Me.tbEstado)
        Me.Controls.Add(Me.tbPassword)
        Me.Controls.Add(Me.tbIdUsuario)
        Me.Controls.Add(Me.lbPassword)
        Me.Controls.Add(Me.lbIdUsuario)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLogin"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmLogin"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbIdUsuario As System.Windows.Forms.Label
    Friend WithEvents lbPassword As System.Windows.Forms.Label
    Friend WithEvents tbIdUsuario As System.Windows.Forms.TextBox
    Friend WithEvents tbPassword As System.Windows.Forms.TextBox
    Friend WithEvents tbEstado As System.Windows.Forms.TextBox
    Friend WithEvents btnAjuste As System.Windows.Forms.Button
    Friend WithEvents btnLogin As System.Windows.Forms.Button
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
End Class
