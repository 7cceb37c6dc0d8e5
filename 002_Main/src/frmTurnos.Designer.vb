<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTurnos
    Inherits Main.frmContainerGrid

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
        Me.components = New System.ComponentModel.Container
        Dim gvCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim gvCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim gvCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.dgvTurnos = New System.Windows.Forms.DataGridView
        Me.cmsGrid = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmiAñadirGrid = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiEditarGrid = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiBorrarGrid = New System.Windows.Forms.ToolStripMenuItem
        CType(Me.dgvTurnos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsGrid.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgvTurnos
        '
        Me.dgvTurnos.AllowUserToAddRows = False
        Me.dgvTurnos.AllowUserToDeleteRows = False
        Me.dgvTurnos.AllowUserToResizeRows = False
        Me.dgvTurnos.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvTurnos.BackgroundColor = System.Drawing.Color.White
        Me.dgvTurnos.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        gvCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        gvCellStyle1.BackColor = System.Drawing.Color.Blue
        gvCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        gvCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        gvCellStyle1.NullValue = Nothing
        gvCellStyle1.SelectionBackColor = System.Drawing.Color.Blue
        gvCellStyle1.SelectionForeColor = System.Drawing.SystemColors.WindowText
        gvCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvTurnos.ColumnHeadersDefaultCellStyle = gvCellStyle1
        Me.dgvTurnos.ColumnHeadersHeight = 24
        Me.dgvTurnos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvTurnos.ContextMenuStrip = Me.cmsGrid
        Me.dgvTurnos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvTurnos.Location = New System.Drawing.Point(0, 23)
        Me.dgvTurnos.MultiSelect = False
        Me.dgvTurnos.Name = "dgvTurnos"
        Me.dgvTurnos.ReadOnly = True
        gvCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        gvCellStyle2.BackColor = System.Drawing.SystemColors.Control
        gvCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        gvCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        gvCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        gvCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        gvCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvTurnos.RowHeadersDefaultCellStyle = gvCellStyle2
        Me.dgvTurnos.RowHeadersVisible = False
        gvCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        gvCellStyle3.SelectionBackColor = System.Drawing.Color.White
        Me.dgvTurnos.RowsDefaultCellStyle = gvCellStyle3
        Me.dgvTurnos.RowTemplate.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dgvTurnos.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.Black
        Me.dgvTurnos.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.dgvTurnos.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.White
        Me.dgvTurnos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvTurnos.Size = New System.Drawing.Size(284, 241)
        Me.dgvTurnos.TabIndex = 2
        '
        'cmsGrid
        '
        Me.cmsGrid.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiAñadirGrid, Me.tsmiEditarGrid, Me.tsmiBorrarGrid})
        Me.cmsGrid.Name = "cmsGrid"
        Me.cmsGrid.Size = New System.Drawing.Size(153, 92)
        '
        'tsmiAñadirGrid
        '
        Me.tsmiAñadirGrid.Image = My.Resources.Resources.add
        Me.tsmiAñadirGrid.Name = "tsmiAñadirGrid"
        Me.tsmiAñadirGrid.Size = New System.Drawing.Size(152, 22)
        Me.tsmiAñadirGrid.Text = "Añadir"
        '
        'tsmiEditarGrid
        '
        Me.tsmiEditarGrid.Image = My.Resources.Resources.edit
        Me.tsmiEditarGrid.Name = "tsmiEditarGrid"
        Me.tsmiEditarGrid.Size = New System.Drawing.Size(152, 22)
        Me.tsmiEditarGrid.Text = "Editar"
        '
        'tsmiBorrarGrid
        '
        Me.tsmiBorrarGrid.Image = My.Resources.Resources.delete
        Me.tsmiBorrarGrid.Name = "tsmiBorrarGrid"
        Me.tsmiBorrarGrid.Size = New System.Drawing.Size(152, 22)
        Me.tsmiBorrarGrid.Text = "Borrar"
        '
        'frmTurnos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 264)
        Me.Controls.Add(Me.dgvTurnos)
        Me.Name = "frmTurnos"
        Me.ShowInTaskbar = False
        Me.Text = "frmTurnos"
        Me.Controls.SetChildIndex(Me.dgvTurnos, 0)
        CType(Me.dgvTurnos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsGrid.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvTurnos As System.Windows.Forms.DataGridView
    Friend WithEvents cmsGrid As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmiAñadirGrid As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiEditarGrid As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiBorrarGrid As System.Windows.Forms.ToolStripMenuItem
End Class
