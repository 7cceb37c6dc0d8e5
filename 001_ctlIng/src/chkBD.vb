''' <summary>
''' A check box that holds three extra properties: BDCampo and BDValue as text, and BDTipo as an
''' All.tBDTipo. Each is a plain get/set over its own private field, with no checks or other
''' behaviour.
''' </summary>
Public Class chkBD
    Inherits CheckBox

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

End Class
