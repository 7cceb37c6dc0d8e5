<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAcercaDe
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAcercaDe))
        Me.tbDesarrolladores = New System.Windows.Forms.TextBox
        Me.lbDesarrolladores = New System.Windows.Forms.Label
        Me.tbNombreCompañia = New System.Windows.Forms.TextBox
        Me.tbCopyright = New System.Windows.Forms.TextBox
        Me.tbVersion = New System.Windows.Forms.TextBox
        Me.tbNombreProducto = New System.Windows.Forms.TextBox
        Me.lbNombreCompañia = New System.Windows.Forms.Label
        Me.lbCopyright = New System.Windows.Forms.Label
        Me.lbVersion = New System.Windows.Forms.Label
        Me.lbNombreProducto = New System.Windows.Forms.Label
        Me.btOK = New System.Windows.Forms.Button
        Me.lklbSoporteRemoto = New System.Windows.Forms.LinkLabel
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label6 = New System.Windows.Forms.Label
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tbDesarrolladores
        '
        Me.tbDesarrolladores.Location = New System.Drawing.Point(225, 260)
        Me.tbDesarrolladores.Multiline = True
        Me.tbDesarrolladores.Name = "tbDesarrolladores"
        Me.tbDesarrolladores.ReadOnly = True
        Me.tbDesarrolladores.Size = New System.Drawing.Size(190, 58)
        Me.tbDesarrolladores.TabIndex = 22
        '
        'lbDesarrolladores
        '
        Me.lbDesarrolladores.AutoSize = True
        Me.lbDesarrolladores.Location = New System.Drawing.Point(90, 263)
        Me.lbDesarrolladores.Name = "lbDesarrolladores"
        Me.lbDesarrolladores.Size = New System.Drawing.Size(80, 13)
        Me.lbDesarrolladores.TabIndex = 21
        Me.lbDesarrolladores.Text = "Desarrolladores"
        '
        'tbNombreCompañia
        '
        Me.tbNombreCompañia.Location = New System.Drawing.Point(225, 230)
        Me.tbNombreCompañia.Name = "tbNombreCompañia"
        Me.tbNombreCompañia.ReadOnly = True
        Me.tbNombreCompañia.Size = New System.Drawing.Size(190, 20)
        Me.tbNombreCompañia.TabIndex = 20
        '
        'tbCopyright
        '
        Me.tbCopyright.Location = New System.Drawing.Point(225, 200)
        Me.tbCopyright.Name = "tbCopyright"
        Me.tbCopyright.ReadOnly = True
        Me.tbCopyright.Size = New System.Drawing.Size(190, 20)
        Me.tbCopyright.TabIndex = 19
        '
        'tbVersion
        '
        Me.tbVersion.Location = New System.Drawing.Point(225, 170)
        Me.tbVersion.Name = "tbVersion"
        Me.tbVersion.ReadOnly = True
        Me.tbVersion.Size = New System.Drawing.Size(190, 20)
        Me.tbVersion.TabIndex = 18
        '
        'tbNombreProducto
        '
        Me.tbNombreProducto.Location = New System.Drawing.Point(225, 140)
        Me.tbNombreProducto.Name = "tbNombreProducto"
        Me.tbNombreProducto.ReadOnly = True
        Me.tbNombreProducto.Size = New System.Drawing.Size(190, 20)
        Me.tbNombreProducto.TabIndex = 17
        '
        'lbNombreCompañia
        '
        Me.lbNombreCompañia.AutoSize = True
        Me.lbNombreCompañia.Location = New System.Drawing.Point(90, 233)
        Me.lbNombreCompañia.Name = "lbNombreCompañia"
        Me.lbNombreCompañia.Size = New System.Drawing.Size(121, 13)
        Me.lbNombreCompañia.TabIndex = 16
        Me.lbNombreCompañia.Text = "Nombre de la compañía"
        '
        'lbCopyright
        '
        Me.lbCopyright.AutoSize = True
        Me.lbCopyright.Location = New System.Drawing.Point(90, 198)
        Me.lbCopyright.Name = "lbCopyright"
        Me.lbCopyright.Size = New System.Drawing.Size(51, 13)
        Me.lbCopyright.TabIndex = 15
        Me.lbCopyright.Text = "Copyright"
        '
        'lbVersion
        '
        Me.lbVersion.AutoSize = True
        Me.lbVersion.Location = New System.Drawing.Point(90, 168)
        Me.lbVersion.Name = "lbVersion"
        Me.lbVersion.Size = New System.Drawing.Size(42, 13)
        Me.lbVersion.TabIndex = 14
        Me.lbVersion.Text = "Versión"
        '
        'lbNombreProducto
        '
        Me.lbNombreProducto.AutoSize = True
        Me.lbNombreProducto.Location = New System.Drawing.Point(90, 143)
        Me.lbNombreProducto.Name = "lbNombreProducto"
        Me.lbNombreProducto.Size = New System.Drawing.Size(106, 13)
        Me.lbNombreProducto.TabIndex = 13
        Me.lbNombreProducto.Text = "Nombre del producto"
        '
        'btOK
        '
        Me.btOK.Location = New System.Drawing.Point(340, 334)
        Me.btOK.Name = "btOK"
        Me.btOK.Size = New System.Drawing.Size(75, 23)
        Me.btOK.TabIndex = 24
        Me.btOK.Text = "OK"
        Me.btOK.UseVisualStyleBackColor = True
        '
        'lklbSoporteRemoto
        '
        Me.lklbSoporteRemoto.AutoSize = True
        Me.lklbSoporteRemoto.Location = New System.Drawing.Point(292, 8)
        Me.lklbSoporteRemoto.Name = "lklbSoporteRemoto"
        Me.lklbSoporteRemoto.Size = New System.Drawing.Size(79, 13)
        Me.lklbSoporteRemoto.TabIndex = 25
        Me.lklbSoporteRemoto.TabStop = True
        Me.lklbSoporteRemoto.Text = "Soporte remoto"
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.helpdesk
        Me.PictureBox2.InitialImage = CType(resources.GetObject("PictureBox2.InitialImage"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(295, 24)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(120, 90)
        Me.PictureBox2.TabIndex = 26
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.logoaltevio
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(221, 83)
        Me.PictureBox1.TabIndex = 23
        Me.PictureBox1.TabStop = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(12, 101)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(124, 13)
        Me.Label6.TabIndex = 40
        Me.Label6.Text = "contacto@empresa.example"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'frmAcercaDe
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(438, 372)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.lklbSoporteRemoto)
        Me.Controls.Add(Me.btOK)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.tbDesarrolladores)
        Me.Controls.Add(Me.lbDesarrolladores)
        Me.Controls.Add(Me.tbNombreCompañia)
        Me.Controls.Add(Me.tbCopyright)
        Me.Controls.Add(Me.tbVersion)
        Me.Controls.Add(Me.tbNombreProducto)
        Me.Controls.Add(Me.lbNombreCompañia)
        Me.Controls.Add(Me.lbCopyright)
        Me.Controls.Add(Me.lbVersion)
        Me.Controls.Add(Me.lbNombreProducto)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAcercaDe"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmAcercaDe"
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tbDesarrolladores As System.Windows.Forms.TextBox
    Friend WithEvents lbDesarrolladores As System.Windows.Forms.Label
    Friend WithEvents tbNombreCompañia As System.Windows.Forms.TextBox
    Friend WithEvents tbCopyright As System.Windows.Forms.TextBox
    Friend WithEvents tbVersion As System.Windows.Forms.TextBox
    Friend WithEvents tbNombreProducto As System.Windows.Forms.TextBox
    Friend WithEvents lbNombreCompañia As System.Windows.Forms.Label
    Friend WithEvents lbCopyright As System.Windows.Forms.Label
    Friend WithEvents lbVersion As System.Windows.Forms.Label
    Friend WithEvents lbNombreProducto As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents btOK As System.Windows.Forms.Button
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents lklbSoporteRemoto As System.Windows.Forms.LinkLabel
    Friend WithEvents Label6 As System.Windows.Forms.Label
End Class
