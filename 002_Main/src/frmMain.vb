' Designer-generated half of the main form, declaring its toolbar separators and calendar button,
' public references to child forms and state flags, with a constructor that builds the controls
' and a Dispose override that releases the component container.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tssLicencia As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbCalendario As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator

    Private seccionActiva As Integer
#Region "Atributos"
    Private m_ChildFormNumber As Integer
    Public fTurnos As frmTurnos
    Public fUsuarios As frmUsuarios
    Public fCalendario As frmCalendario
    Public fDispositivo As frmDispositivo
    Public fControlPresencia As frmControlPresencia
#End Region

#Region "Variables Publicas"
    Private cierreOblitagorio As Boolean
    Public bShowSplashControlHorario As Boolean
#End Region

    ''' <summary>
    ''' InitializeComponent must run here so the WithEvents controls exist before any handler or
    ''' caller touches them.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Contained components are released only on an explicit Dispose, not from the
            ' finalizer, and only if the container was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placed in Finally so the base form is disposed even if releasing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
