Public Class frmContainerGrid

#Region " Variables - Propiedades "

    Public Structure stCampoFiltro
        Dim NombreCampo As String
        Dim TipoCampo As myADO.tBDTipo
    End Structure
    Public diccFiltroGrid As New Dictionary(Of String, stCampoFiltro)
    'datasource del gird
    Public dvGrid As DataView
    Public sFiltroGrid As String

    'indice de la fila seleccionada
    Protected selectedRow As Integer
    
#End Region

#Region " Métodos ( Protected ) "

    ''' <summary>
    ''' Children override this to handle keys. KeyPreview lets the form see them first.
    ''' </summary>
    Protected Overridable Sub TeclaPresionada(ByVal e As KeyEventArgs)

        ' Solo usado por los hijos

    End Sub


#End Region

#Region " Propiedades "

    Public Property TituloForm()
        Get
            Return Me.lbCaptionForm.Text
        End Get
        Set(ByVal value)
            Me.lbCaptionForm.Text = value
        End Set
    End Property

#End Region

#Region " Eventos - Handlers "

    Private Sub tbFiltro_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbFiltro.TextChanged
        ' Quotes are doubled so the text can sit inside a quoted RowFilter literal, e.g. O'Neil
        ' becomes O''Neil, and LIKE's wildcards and brackets are bracketed so they match as typed.
        Dim sTexto As String = System.Text.RegularExpressions.Regex.Replace(tbFiltro.Text.Replace("'", "''"), "[\[\]*%]", "[$0]")
        Dim sFiltro As String = ""
        For Each mCampo As KeyValuePair(Of String, stCampoFiltro) In diccFiltroGrid
            ' Fields are joined with OR, so a row shows if any field matches.
            If sFiltro <> "" Then
                sFiltro += " OR "
            End If
            Select Case mCampo.Value.TipoCampo
                Case myADO.tBDTipo.Numérico
                    Dim dNumero As Double
                    ' A number field only joins in, as an equality, when the whole text parses as
                    ' an invariant-culture number. Otherwise "1 = 0" keeps the OR chain valid while
                    ' matching nothing.
                    If Double.TryParse(tbFiltro.Text, System.Globalization.NumberStyles.Float, System.Globalization.CultureInfo.InvariantCulture, dNumero) Then
                        sFiltro += mCampo.Value.NombreCampo & " = " & dNumero.ToString(System.Globalization.CultureInfo.InvariantCulture)
                    Else
                        sFiltro += "1 = 0"
                    End If
                Case myADO.tBDTipo.Fecha
                    sFiltro += mCampo.Value.NombreCampo & " LIKE '*" & sTexto & "*'"
                Case myADO.tBDTipo.Texto
                    sFiltro += mCampo.Value.NombreCampo & " LIKE '*" & sTexto & "*'"
            End Select
        Next
        ' dvGrid must be set before typing. With no fields, the filter is empty and every row
        ' shows.
        dvGrid.RowFilter = sFiltro
        sFiltroGrid = sFiltro
    End Sub
    Private Sub pbFiltroUsuario_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles pbFiltroUsuario.HelpRequested
        Dim frm As New frmAyuda
        frm.Show()
    End Sub
    Private Sub frmContainerGrid_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        TeclaPresionada(e)
    End Sub

#End Region

End Class
