<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class tbBD
    Inherits System.Windows.Forms.TextBox

    'Omite la cabecera Dispose para limpiar la lista de componentes.
   
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'txtPrecision
        '
        Me.Name = "txtPrecision"
        Me.ResumeLayout(False)

    End Sub

End Class
