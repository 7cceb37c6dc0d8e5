<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImport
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
        Me.btnAbrirArchivo = New System.Windows.Forms.Button()
        Me.lbArchivo = New System.Windows.Forms.Label()
        Me.lbSeleccionarColumnas = New System.Windows.Forms.Label()
        Me.dgvDatos = New System.Windows.Forms.DataGridView()
        Me.btnCargarConfig = New System.Windows.Forms.Button()
        Me.btnGuardarConfig = New System.Windows.Forms.Button()
        Me.btnImportar = New System.Windows.Forms.Button()
        Me.btnCancelar = New System.Windows.Forms.Button()
        CType(Me.dgvDatos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnAbrirArchivo
        '
        Me.btnAbrirArchivo.Location = New System.Drawing.Point(12, 12)
        Me.btnAbrirArchivo.Name = "btnAbrirArchivo"
        Me.btnAbrirArchivo.Size = New System.Drawing.Size(120, 23)
        Me.btnAbrirArchivo.TabIndex = 0
        Me.btnAbrirArchivo.Text = "Abrir archivo"
        Me.btnAbrirArchivo.UseVisualStyleBackColor = True
        '
        'lbArchivo
        '
        Me.lbArchivo.AutoSize = True
        Me.lbArchivo.Location = New System.Drawing.Point(138, 17)
        Me.lbArchivo.Name = "lbArchivo"
        Me.lbArchivo.Size = New System.Drawing.Size(0, 13)
        Me.lbArchivo.TabIndex = 1
        '
        'lbSeleccionarColumnas
        '
        Me.lbSeleccionarColumnas.AutoSize = True
        Me.lbSeleccionarColumnas.Location = New System.Drawing.Point(12, 45)
        Me.lbSeleccionarColumnas.Name = "lbSeleccionarColumnas"
        Me.lbSeleccionarColumnas.Size = New System.Drawing.Size(330, 13)
        Me.lbSeleccionarColumnas.TabIndex = 2
        Me.lbSeleccionarColumnas.Text = "Pulse la cabecera de cada columna para elegir el campo de la tabla"
        '
        'dgvDatos
        '
        Me.dgvDatos.AllowUserToAddRows = False
        Me.dgvDatos.AllowUserToDeleteRows = False
        Me.dgvDatos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvDatos.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvDatos.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.dgvDatos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDatos.Location = New System.Drawing.Point(12, 64)
        Me.dgvDatos.Name = "dgvDatos"
        Me.dgvDatos.ReadOnly = True
        Me.dgvDatos.Size = New System.Drawing.Size(616, 286)
        Me.dgvDatos.TabIndex = 3
        '
        'btnCargarConfig
        '
        Me.btnCargarConfig.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCargarConfig.Location = New System.Drawing.Point(12, 365)
        Me.btnCargarConfig.Name = "btnCargarConfig"
        Me.btnCargarConfig.Size = New System.Drawing.Size(140, 23)
        Me.btnCargarConfig.TabIndex = 4
        Me.btnCargarConfig.Text = "Cargar configuración"
        Me.btnCargarConfig.UseVisualStyleBackColor = True
        '
        'btnGuardarConfig
        '
        Me.btnGuardarConfig.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnGuardarConfig.Enabled = False
        Me.btnGuardarConfig.Location = New System.Drawing.Point(158, 365)
        Me.btnGuardarConfig.Name = "btnGuardarConfig"
        Me.btnGuardarConfig.Size = New System.Drawing.Size(140, 23)
        Me.btnGuardarConfig.TabIndex = 5
        Me.btnGuardarConfig.Text = "Guardar configuración"
        Me.btnGuardarConfig.UseVisualStyleBackColor = True
        '
        'btnImportar
        '
        Me.btnImportar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnImportar.Enabled = False
        Me.btnImportar.Location = New System.Drawing.Point(472, 365)
        Me.btnImportar.Name = "btnImportar"
        Me.btnImportar.Size = New System.Drawing.Size(75, 23)
        Me.btnImportar.TabIndex = 6
        Me.btnImportar.Text = "Importar"
        Me.btnImportar.UseVisualStyleBackColor = True
        '
        'btnCancelar
        '
        Me.btnCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancelar.Location = New System.Drawing.Point(553, 365)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(75, 23)
        Me.btnCancelar.TabIndex = 7
        Me.btnCancelar.Text = "Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'frmImport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(640, 400)
        Me.Controls.Add(Me.btnCancelar)
        Me.Controls.Add(Me.btnImportar)
        Me.Controls.Add(Me.btnGuardarConfig)
        Me.Controls.Add(Me.btnCargarConfig)
        Me.Controls.Add(Me.dgvDatos)
        Me.Controls.Add(Me.lbSeleccionarColumnas)
        Me.Controls.Add(Me.lbArchivo)
        Me.Controls.Add(Me.btnAbrirArchivo)
        Me.MinimizeBox = False
        Me.Name = "frmImport"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmImport"
        CType(Me.dgvDatos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnAbrirArchivo As System.Windows.Forms.Button
    Friend WithEvents lbArchivo As System.Windows.Forms.Label
    Friend WithEvents lbSeleccionarColumnas As System.Windows.Forms.Label
    Friend WithEvents dgvDatos As System.Windows.Forms.DataGridView
    Friend WithEvents btnCargarConfig As System.Windows.Forms.Button
    Friend WithEvents btnGuardarConfig As System.Windows.Forms.Button
    Friend WithEvents btnImportar As System.Windows.Forms.Button
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
End Class
