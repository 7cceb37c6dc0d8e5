Public Class cmbBD
    Inherits ComboBox

    Private _BDCampo As String
    Public Property BDCampo() As String
        Get
            Return _BDCampo
        End Get
        Set(ByVal Value As String)
            _BDCampo = Value
        End Set
    End Property

    Private _BDTipo As All.tBDTipo
    Public Property BDTipo() As All.tBDTipo
        Get
            Return _BDTipo
        End Get
        Set(ByVal Value As All.tBDTipo)
            _BDTipo = Value
        End Set
    End Property

    Private _BDValue As String
    Public Property BDValue() As String
        Get
            Return _BDValue
        End Get
        Set(ByVal Value As String)
            _BDValue = Value
        End Set
    End Property

    ''' <summary>
    ''' A value given as text (ShowRegistroBD passes the field's text) selects the item whose value
    ''' reads the same, whatever its type, as a bound list finds it on Windows; Mono matches only by
    ''' Equals.
    ''' </summary>
    Public Shadows Property SelectedValue As Object
        Get
            Return MyBase.SelectedValue
        End Get
        Set(value As Object)
            MyBase.SelectedValue = value
            If TypeOf value Is String AndAlso ValueMember <> "" Then
                For i As Integer = 0 To Items.Count - 1
                    If Convert.ToString(FilterItemOnProperty(Items(i), ValueMember)) = value Then SelectedIndex = i : Exit For
                Next
            End If
        End Set
    End Property

End Class
