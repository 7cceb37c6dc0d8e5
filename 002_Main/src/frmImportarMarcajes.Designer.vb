<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImportarMarcajes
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
        Me.dtpDesde = New System.Windows.Forms.DateTimePicker
        Me.dtpHasta = New System.Windows.Forms.DateTimePicker
        Me.lbDesde = New System.Windows.Forms.Label
        Me.lbHasta = New System.Windows.Forms.Label
        Me.btnImportar = New System.Windows.Forms.Button
        Me.nudHoraDesde = New System.Windows.Forms.NumericUpDown
        Me.nudMinDesde = New System.Windows.Forms.NumericUpDown
        Me.Label1 = New System.Windows.Forms.Label
        CType(Me.nudHoraDesde, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMinDesde, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dtpDesde
        '
        Me.dtpDesde.Location = New System.Drawing.Point(56, 24)
        Me.dtpDesde.Name = "dtpDesde"
        Me.dtpDesde.ShowCheckBox = True
        Me.dtpDesde.Size = New System.Drawing.Size(219, 20)
        Me.dtpDesde.TabIndex = 0
        '
        'dtpHasta
        '
        Me.dtpHasta.Location = New System.Drawing.Point(56, 50)
        Me.dtpHasta.Name = "dtpHasta"
        Me.dtpHasta.Size = New System.Drawing.Size(219, 20)
        Me.dtpHasta.TabIndex = 1
        '
        'lbDesde
        '
        Me.lbDesde.AutoSize = True
        Me.lbDesde.Location = New System.Drawing.Point(6, 30)
        Me.lbDesde.Name = "lbDesde"
        Me.lbDesde.Size = New System.Drawing.Size(38, 13)
        Me.lbDesde.TabIndex = 2
        Me.lbDesde.Text = "Desde"
        '
        'lbHasta
        '
        Me.lbHasta.AutoSize = True
        Me.lbHasta.Location = New System.Drawing.Point(6, 56)
        Me.lbHasta.Name = "lbHasta"
        Me.lbHasta.Size = New System.Drawing.Size(35, 13)
        Me.lbHasta.TabIndex = 3
        Me.lbHasta.Text = "Hasta"
        '
        'btnImportar
        '
        Me.btnImportar.Location = New System.Drawing.Point(287, 95)
        Me.btnImportar.Name = "btnImportar"
        Me.btnImportar.Size = New System.Drawing.Size(75, 23)
        Me.btnImportar.TabIndex = 4
        Me.btnImportar.Text = "Importar"
        Me.btnImportar.UseVisualStyleBackColor = True
        '
        'nudHoraDesde
        '
        Me.nudHoraDesde.Location = New System.Drawing.Point(281, 24)
        Me.nudHoraDesde.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.nudHoraDesde.Name = "nudHoraDesde"
        Me.nudHoraDesde.Size = New System.Drawing.Size(35, 20)
        Me.nudHoraDesde.TabIndex = 5
        '
        'nudMinDesde
        '
        Me.nudMinDesde.Location = New System.Drawing.Point(327, 24)
        Me.nudMinDesde.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.nudMinDesde.Name = "nudMinDesde"
        Me.nudMinDesde.Size = New System.Drawing.Size(35, 20)
        Me.nudMinDesde.TabIndex = 6
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(317, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(10, 13)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = ":"
        '
        'frmImportarMarcajes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(374, 130)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.nudMinDesde)
        Me.Controls.Add(Me.nudHoraDesde)
        Me.Controls.Add(Me.btnImportar)
        Me.Controls.Add(Me.lbHasta)
        Me.Controls.Add(Me.lbDesde)
        Me.Controls.Add(Me.dtpHasta)
        Me.Controls.Add(Me.dtpDesde)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmImportarMarcajes"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmImportarMarcajes"
        CType(Me.nudHoraDesde, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMinDesde, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dtpDesde As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpHasta As System.Windows.Forms.DateTimePicker
    Friend WithEvents lbDesde As System.Windows.Forms.Label
    Friend WithEvents lbHasta As System.Windows.Forms.Label
    Friend WithEvents btnImportar As System.Windows.Forms.Button
    Friend WithEvents nudHoraDesde As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudMinDesde As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
