<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDispositivo
    Inherits frmContainerGrid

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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgvDispositivos = New System.Windows.Forms.DataGridView()
        Me.cmsGrid = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmiAñadirGrid = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiEditarGrid = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiBorrarGrid = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.dgvDispositivos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsGrid.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgvDispositivos
        '
        Me.dgvDispositivos.AllowUserToAddRows = False
        Me.dgvDispositivos.AllowUserToDeleteRows = False
        Me.dgvDispositivos.AllowUserToResizeRows = False
        Me.dgvDispositivos.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvDispositivos.BackgroundColor = System.Drawing.Color.White
        Me.dgvDispositivos.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.Blue
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.NullValue = Nothing
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.Blue
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDispositivos.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvDispositivos.ColumnHeadersHeight = 24
        Me.dgvDispositivos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvDispositivos.ContextMenuStrip = Me.cmsGrid
        Me.dgvDispositivos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvDispositivos.Location = New System.Drawing.Point(0, 23)
        Me.dgvDispositivos.MultiSelect = False
        Me.dgvDispositivos.Name = "dgvDispositivos"
        Me.dgvDispositivos.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDispositivos.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvDispositivos.RowHeadersVisible = False
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.White
        Me.dgvDispositivos.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvDispositivos.RowTemplate.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dgvDispositivos.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.Black
        Me.dgvDispositivos.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.dgvDispositivos.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.White
        Me.dgvDispositivos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvDispositivos.Size = New System.Drawing.Size(690, 403)
        Me.dgvDispositivos.TabIndex = 2
        '
        'cmsGrid
        '
        Me.cmsGrid.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiAñadirGrid, Me.tsmiEditarGrid, Me.tsmiBorrarGrid})
        Me.cmsGrid.Name = "cmsGrid"
        Me.cmsGrid.Size = New System.Drawing.Size(117, 70)
        '
        'tsmiAñadirGrid
        '
        Me.tsmiAñadirGrid.Image = My.Resources.Resources.add
        Me.tsmiAñadirGrid.Name = "tsmiAñadirGrid"
        Me.tsmiAñadirGrid.Size = New System.Drawing.Size(116, 22)
        Me.tsmiAñadirGrid.Text = "Añadir"
        '
        'tsmiEditarGrid
        '
        Me.tsmiEditarGrid.Image = My.Resources.Resources.edit
        Me.tsmiEditarGrid.Name = "tsmiEditarGrid"
        Me.tsmiEditarGrid.Size = New System.Drawing.Size(116, 22)
        Me.tsmiEditarGrid.Text = "Editar"
        '
        'tsmiBorrarGrid
        '
        Me.tsmiBorrarGrid.Image = My.Resources.Resources.delete
        Me.tsmiBorrarGrid.Name = "tsmiBorrarGrid"
        Me.tsmiBorrarGrid.Size = New System.Drawing.Size(116, 22)
        Me.tsmiBorrarGrid.Text = "Borrar"
        '
        'frmDispositivo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(690, 426)
        Me.Controls.Add(Me.dgvDispositivos)
        Me.Name = "frmDispositivo"
        Me.ShowInTaskbar = False
        Me.Text = "frmDispositivo"
        Me.Controls.SetChildIndex(Me.dgvDispositivos, 0)
        CType(Me.dgvDispositivos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsGrid.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvDispositivos As System.Windows.Forms.DataGridView
    Friend WithEvents cmsGrid As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmiAñadirGrid As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiEditarGrid As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiBorrarGrid As System.Windows.Forms.ToolStripMenuItem
End Class
