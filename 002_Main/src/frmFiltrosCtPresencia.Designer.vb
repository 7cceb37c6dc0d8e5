<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFiltrosCtPresencia
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.gbFecha = New System.Windows.Forms.GroupBox()
        Me.dtpHasta = New System.Windows.Forms.DateTimePicker()
        Me.lbHasta = New System.Windows.Forms.Label()
        Me.dtpDesde = New System.Windows.Forms.DateTimePicker()
        Me.lbDesde = New System.Windows.Forms.Label()
        Me.lbDepartamento = New System.Windows.Forms.Label()
        Me.cmbDepartamento = New System.Windows.Forms.ComboBox()
        Me.cmbTrabajador = New System.Windows.Forms.ComboBox()
        Me.lbTrabajador = New System.Windows.Forms.Label()
        Me.gbFecha.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbFecha
        '
        Me.gbFecha.Controls.Add(Me.dtpHasta)
        Me.gbFecha.Controls.Add(Me.lbHasta)
        Me.gbFecha.Controls.Add(Me.dtpDesde)
        Me.gbFecha.Controls.Add(Me.lbDesde)
        Me.gbFecha.Location = New System.Drawing.Point(12, 12)
        Me.gbFecha.Name = "gbFecha"
        Me.gbFecha.Size = New System.Drawing.Size(322, 53)
        Me.gbFecha.TabIndex = 0
        Me.gbFecha.TabStop = False
        Me.gbFecha.Text = "Fecha"
        '
        'dtpHasta
        '
        Me.dtpHasta.CustomFormat = ""
        Me.dtpHasta.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpHasta.Location = New System.Drawing.Point(210, 18)
        Me.dtpHasta.Name = "dtpHasta"
        Me.dtpHasta.Size = New System.Drawing.Size(96, 20)
        Me.dtpHasta.TabIndex = 3
        '
        'lbHasta
        '
        Me.lbHasta.AutoSize = True
        Me.lbHasta.Location = New System.Drawing.Point(166, 24)
        Me.lbHasta.Name = "lbHasta"
        Me.lbHasta.Size = New System.Drawing.Size(35, 13)
        Me.lbHasta.TabIndex = 2
        Me.lbHasta.Text = "Hasta"
        '
        'dtpDesde
        '
        Me.dtpDesde.CustomFormat = ""
        Me.dtpDesde.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDesde.Location = New System.Drawing.Point(50, 19)
        Me.dtpDesde.Name = "dtpDesde"
        Me.dtpDesde.Size = New System.Drawing.Size(95, 20)
        Me.dtpDesde.TabIndex = 1
        '
        'lbDesde
        '
        Me.lbDesde.AutoSize = True
        Me.lbDesde.Location = New System.Drawing.Point(6, 24)
        Me.lbDesde.Name = "lbDesde"
        Me.lbDesde.Size = New System.Drawing.Size(38, 13)
        Me.lbDesde.TabIndex = 0
        Me.lbDesde.Text = "Desde"
        '
        'lbDepartamento
        '
        Me.lbDepartamento.AutoSize = True
        Me.lbDepartamento.Location = New System.Drawing.Point(11, 74)
        Me.lbDepartamento.Name = "lbDepartamento"
        Me.lbDepartamento.Size = New System.Drawing.Size(74, 13)
        Me.lbDepartamento.TabIndex = 1
        Me.lbDepartamento.Text = "Departamento"
        '
        'cmbDepartamento
        '
        Me.cmbDepartamento.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDepartamento.FormattingEnabled = True
        Me.cmbDepartamento.Location = New System.Drawing.Point(91, 71)
        Me.cmbDepartamento.Name = "cmbDepartamento"
        Me.cmbDepartamento.Size = New System.Drawing.Size(173, 21)
        Me.cmbDepartamento.TabIndex = 2
        '
        'cmbTrabajador
        '
        Me.cmbTrabajador.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTrabajador.FormattingEnabled = True
        Me.cmbTrabajador.Location = New System.Drawing.Point(341, 71)
        Me.cmbTrabajador.Name = "cmbTrabajador"
        Me.cmbTrabajador.Size = New System.Drawing.Size(173, 21)
        Me.cmbTrabajador.TabIndex = 4
        '
        'lbTrabajador
        '
        Me.lbTrabajador.AutoSize = True
        Me.lbTrabajador.Location = New System.Drawing.Point(277, 74)
        Me.lbTrabajador.Name = "lbTrabajador"
        Me.lbTrabajador.Size = New System.Drawing.Size(58, 13)
        Me.lbTrabajador.TabIndex = 3
        Me.lbTrabajador.Text = "Trabajador"
        '
        'frmFiltrosCtPresencia
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(570, 320)
        Me.Controls.Add(Me.cmbTrabajador)
        Me.Controls.Add(Me.lbTrabajador)
        Me.Controls.Add(Me.cmbDepartamento)
        Me.Controls.Add(Me.lbDepartamento)
        Me.Controls.Add(Me.gbFecha)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFiltrosCtPresencia"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmFiltrosCtPresencia"
        Me.gbFecha.ResumeLayout(False)
        Me.gbFecha.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents gbFecha As System.Windows.Forms.GroupBox
    Friend WithEvents dtpDesde As System.Windows.Forms.DateTimePicker
    Friend WithEvents lbDesde As System.Windows.Forms.Label
    Friend WithEvents dtpHasta As System.Windows.Forms.DateTimePicker
    Friend WithEvents lbHasta As System.Windows.Forms.Label
    Friend WithEvents lbDepartamento As System.Windows.Forms.Label
    Friend WithEvents cmbDepartamento As System.Windows.Forms.ComboBox
    Friend WithEvents cmbTrabajador As System.Windows.Forms.ComboBox
    Friend WithEvents lbTrabajador As System.Windows.Forms.Label
End Class
