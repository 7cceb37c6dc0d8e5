Public Class frmContainerGrid2

    Public diccFiltroGrid As New Dictionary(Of String, stCampoFiltro)

    Public Structure stCampoFiltro
        Public NombreCampo As String
        Public TipoCampo As myADO.tBDTipo

    End Structure
    Public dvGrid As DataView
    Public sFiltroGrid As String
    ''' <summary>
    ''' Starts at -1, before any grid row has been picked.
    ''' </summary>
    Protected selectedRow As Integer = -1 'fila del grid de datos

    'Los siguientes métodos se invocan cuando se pulsa una tecla
    'o se selecciona un elemento del combo departamento
    Protected Overridable Sub TeclaPresionada(ByVal e As System.Windows.Forms.KeyEventArgs)

    End Sub
    Protected Overridable Sub CambioDepartamento()

    End Sub


    'Título del formulario, que se toma de la primera etiqueta(lbCaptionForm)
    Public Property TituloForm() As Object
        Get
            Return lbCaptionForm.Text
        End Get
        Set(ByVal Value As Object)
            ' CStr throws InvalidCastException for values with no string conversion.
            lbCaptionForm.Text = CStr(Value)
        End Set
    End Property

    Private Sub pbFiltroUsuario_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs)
        Dim frm As New frmAyuda
        frm.Show()
    End Sub
    ''' <summary>
    ''' KeyPreview is True on the form, so keys pressed inside the child controls also arrive here
    ''' before the derived form's TeclaPresionada.
    ''' </summary>
    Private Sub frmContainerGrid2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Me.TeclaPresionada(e)
    End Sub
    ''' <summary>
    ''' SelectedIndexChanged also fires when code fills, clears or sets the combo, not only on user
    ''' selection.
    ''' </summary>
    Private Sub cmbDepartamento_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDepartamento.SelectedIndexChanged
        Me.CambioDepartamento()
    End Sub
    'Este método se invoca cuando se pulsa el botón filtrar
    Protected Overridable Sub btnFiltrarClick()

    End Sub
    Private Sub btnFiltrar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFiltrar.Click
        Me.btnFiltrarClick()
    End Sub

    'Este método se invoca cuando se pulsa el botón informe
    Protected Overridable Sub btnInformeClick()

    End Sub
    Private Sub btnInforme_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnInforme.Click
        Me.btnInformeClick()
    End Sub

    Protected Overridable Sub btnImprimirClick()

    End Sub
    ''' <summary>
    ''' btnImprimir starts hidden, so a derived form must make it visible and override
    ''' btnImprimirClick.
    ''' </summary>
    Private Sub btnImprimir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnImprimir.Click
        Me.btnImprimirClick()
    End Sub


End Class
