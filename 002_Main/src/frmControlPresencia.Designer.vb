<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmControlPresencia
    Inherits frmContainerGrid2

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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim ReportDataSource1 As Microsoft.Reporting.WinForms.ReportDataSource = New Microsoft.Reporting.WinForms.ReportDataSource
        Me.TBEVENTLOGINFORMEBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.CYNOLINDataSet = New Main.CYNOLINDataSet
        Me.dgvMarcajes = New System.Windows.Forms.DataGridView
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.tbTotalFuera = New System.Windows.Forms.TextBox
        Me.lbTotalFuera = New System.Windows.Forms.Label
        Me.tbTotalSaldo = New System.Windows.Forms.TextBox
        Me.lbTotalSaldo = New System.Windows.Forms.Label
        Me.tbTotalHoras = New System.Windows.Forms.TextBox
        Me.lbTotalHoras = New System.Windows.Forms.Label
        Me.ReportViewer1 = New Microsoft.Reporting.WinForms.ReportViewer
        Me.TB_EVENT_LOG_INFORMETableAdapter = New Main.CYNOLINDataSetTableAdapters.TB_EVENT_LOG_INFORMETableAdapter
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.btnObtenerTeclado = New System.Windows.Forms.Button
        Me.timerImport = New System.Windows.Forms.Timer(Me.components)
        CType(Me.TBEVENTLOGINFORMEBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CYNOLINDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvMarcajes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TBEVENTLOGINFORMEBindingSource
        '
        Me.TBEVENTLOGINFORMEBindingSource.DataMember = "TB_EVENT_LOG_INFORME"
        Me.TBEVENTLOGINFORMEBindingSource.DataSource = Me.CYNOLINDataSet
        '
        'CYNOLINDataSet
        '
        Me.CYNOLINDataSet.DataSetName = "CYNOLINDataSet"
        Me.CYNOLINDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'dgvMarcajes
        '
        Me.dgvMarcajes.AllowUserToAddRows = False
        Me.dgvMarcajes.AllowUserToDeleteRows = False
        Me.dgvMarcajes.AllowUserToResizeRows = False
        Me.dgvMarcajes.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvMarcajes.BackgroundColor = System.Drawing.Color.White
        Me.dgvMarcajes.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Blue
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.NullValue = Nothing
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.Blue
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvMarcajes.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvMarcajes.ColumnHeadersHeight = 24
        Me.dgvMarcajes.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvMarcajes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvMarcajes.Location = New System.Drawing.Point(0, 0)
        Me.dgvMarcajes.MultiSelect = False
        Me.dgvMarcajes.Name = "dgvMarcajes"
        Me.dgvMarcajes.ReadOnly = True
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvMarcajes.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvMarcajes.RowHeadersVisible = False
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.White
        Me.dgvMarcajes.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvMarcajes.RowTemplate.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dgvMarcajes.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.Black
        Me.dgvMarcajes.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.dgvMarcajes.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.White
        Me.dgvMarcajes.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvMarcajes.Size = New System.Drawing.Size(807, 403)
        Me.dgvMarcajes.TabIndex = 2
        '
        'Panel2
        '
        Me.Panel2.BackgroundImage = My.Resources.Resources.degradadoSuperior1
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel2.Controls.Add(Me.tbTotalFuera)
        Me.Panel2.Controls.Add(Me.lbTotalFuera)
        Me.Panel2.Controls.Add(Me.tbTotalSaldo)
        Me.Panel2.Controls.Add(Me.lbTotalSaldo)
        Me.Panel2.Controls.Add(Me.tbTotalHoras)
        Me.Panel2.Controls.Add(Me.lbTotalHoras)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(807, 38)
        Me.Panel2.TabIndex = 3
        '
        'tbTotalFuera
        '
        Me.tbTotalFuera.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbTotalFuera.BackColor = System.Drawing.Color.White
        Me.tbTotalFuera.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTotalFuera.Location = New System.Drawing.Point(570, 3)
        Me.tbTotalFuera.Name = "tbTotalFuera"
        Me.tbTotalFuera.ReadOnly = True
        Me.tbTotalFuera.Size = New System.Drawing.Size(70, 20)
        Me.tbTotalFuera.TabIndex = 5
        Me.tbTotalFuera.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lbTotalFuera
        '
        Me.lbTotalFuera.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbTotalFuera.AutoSize = True
        Me.lbTotalFuera.BackColor = System.Drawing.Color.Transparent
        Me.lbTotalFuera.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lbTotalFuera.ForeColor = System.Drawing.Color.White
        Me.lbTotalFuera.Location = New System.Drawing.Point(455, 7)
        Me.lbTotalFuera.Name = "lbTotalFuera"
        Me.lbTotalFuera.Size = New System.Drawing.Size(109, 13)
        Me.lbTotalFuera.TabIndex = 4
        Me.lbTotalFuera.Text = "Total Horas Fuera"
        '
        'tbTotalSaldo
        '
        Me.tbTotalSaldo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbTotalSaldo.BackColor = System.Drawing.Color.White
        Me.tbTotalSaldo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTotalSaldo.Location = New System.Drawing.Point(734, 2)
        Me.tbTotalSaldo.Name = "tbTotalSaldo"
        Me.tbTotalSaldo.ReadOnly = True
        Me.tbTotalSaldo.Size = New System.Drawing.Size(70, 20)
        Me.tbTotalSaldo.TabIndex = 3
        Me.tbTotalSaldo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lbTotalSaldo
        '
        Me.lbTotalSaldo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbTotalSaldo.AutoSize = True
        Me.lbTotalSaldo.BackColor = System.Drawing.Color.Transparent
        Me.lbTotalSaldo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lbTotalSaldo.ForeColor = System.Drawing.Color.White
        Me.lbTotalSaldo.Location = New System.Drawing.Point(646, 7)
        Me.lbTotalSaldo.Name = "lbTotalSaldo"
        Me.lbTotalSaldo.Size = New System.Drawing.Size(72, 13)
        Me.lbTotalSaldo.TabIndex = 2
        Me.lbTotalSaldo.Text = "Total Saldo"
        '
        'tbTotalHoras
        '
        Me.tbTotalHoras.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbTotalHoras.BackColor = System.Drawing.Color.White
        Me.tbTotalHoras.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbTotalHoras.Location = New System.Drawing.Point(379, 3)
        Me.tbTotalHoras.Name = "tbTotalHoras"
        Me.tbTotalHoras.ReadOnly = True
        Me.tbTotalHoras.Size = New System.Drawing.Size(70, 20)
        Me.tbTotalHoras.TabIndex = 1
        Me.tbTotalHoras.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lbTotalHoras
        '
        Me.lbTotalHoras.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbTotalHoras.AutoSize = True
        Me.lbTotalHoras.BackColor = System.Drawing.Color.Transparent
        Me.lbTotalHoras.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lbTotalHoras.ForeColor = System.Drawing.Color.White
        Me.lbTotalHoras.Location = New System.Drawing.Point(300, 7)
        Me.lbTotalHoras.Name = "lbTotalHoras"
        Me.lbTotalHoras.Size = New System.Drawing.Size(73, 13)
        Me.lbTotalHoras.TabIndex = 0
        Me.lbTotalHoras.Text = "Total Horas"
        '
        'ReportViewer1
        '
        Me.ReportViewer1.Dock = System.Windows.Forms.DockStyle.Fill
        ReportDataSource1.Name = "IE_BiostarDataSet_TB_EVENT_LOG_INFORME"
        ReportDataSource1.Value = Me.TBEVENTLOGINFORMEBindingSource
        Me.ReportViewer1.LocalReport.DataSources.Add(ReportDataSource1)
        Me.ReportViewer1.LocalReport.ReportEmbeddedResource = "Main.rptInforme.rdlc"
        Me.ReportViewer1.Location = New System.Drawing.Point(0, 0)
        Me.ReportViewer1.Name = "ReportViewer1"
        Me.ReportViewer1.Size = New System.Drawing.Size(807, 403)
        Me.ReportViewer1.TabIndex = 4
        Me.ReportViewer1.Visible = False
        '
        'TB_EVENT_LOG_INFORMETableAdapter
        '
        Me.TB_EVENT_LOG_INFORMETableAdapter.ClearBeforeFill = True
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer1.IsSplitterFixed = True
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 61)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.btnObtenerTeclado)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ReportViewer1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.dgvMarcajes)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.Panel2)
        Me.SplitContainer1.Size = New System.Drawing.Size(807, 429)
        Me.SplitContainer1.SplitterDistance = 403
        Me.SplitContainer1.SplitterWidth = 1
        Me.SplitContainer1.TabIndex = 5
        '
        'btnObtenerTeclado
        '
        Me.btnObtenerTeclado.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnObtenerTeclado.BackColor = System.Drawing.Color.Orange
        Me.btnObtenerTeclado.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnObtenerTeclado.Font = New System.Drawing.Font("Trebuchet MS", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnObtenerTeclado.ForeColor = System.Drawing.Color.White
        Me.btnObtenerTeclado.Location = New System.Drawing.Point(506, 271)
        Me.btnObtenerTeclado.Name = "btnObtenerTeclado"
        Me.btnObtenerTeclado.Size = New System.Drawing.Size(237, 80)
        Me.btnObtenerTeclado.TabIndex = 5
        Me.btnObtenerTeclado.Text = "Haga click aquí para obtener Dispositivo Teclado"
        Me.btnObtenerTeclado.UseVisualStyleBackColor = False
        '
        'frmControlPresencia
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(807, 490)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Name = "frmControlPresencia"
        Me.ShowInTaskbar = False
        Me.Text = "frmControlPresencia"
        Me.Controls.SetChildIndex(Me.SplitContainer1, 0)
        CType(Me.TBEVENTLOGINFORMEBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CYNOLINDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvMarcajes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvMarcajes As System.Windows.Forms.DataGridView
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents tbTotalHoras As System.Windows.Forms.TextBox
    Friend WithEvents lbTotalHoras As System.Windows.Forms.Label
    Friend WithEvents tbTotalSaldo As System.Windows.Forms.TextBox
    Friend WithEvents lbTotalSaldo As System.Windows.Forms.Label
    Friend WithEvents tbTotalFuera As System.Windows.Forms.TextBox
    Friend WithEvents lbTotalFuera As System.Windows.Forms.Label
    Friend WithEvents ReportViewer1 As Microsoft.Reporting.WinForms.ReportViewer
    Friend WithEvents CYNOLINDataSet As Main.CYNOLINDataSet
    Friend WithEvents TBEVENTLOGINFORMEBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents TB_EVENT_LOG_INFORMETableAdapter As Main.CYNOLINDataSetTableAdapters.TB_EVENT_LOG_INFORMETableAdapter
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents timerImport As System.Windows.Forms.Timer
    Friend WithEvents btnObtenerTeclado As System.Windows.Forms.Button
End Class
