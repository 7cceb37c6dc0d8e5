''' <summary>
''' Radio button that carries a field name, a field type and the value it stands for. BDValue falls
''' back to the button's caption until a value is set.
''' </summary>
Public Class rbBD
    Inherits RadioButton


    Public Sub New()
        MyBase.New()
        'has invocar a InitializeComponent
        InitializeComponent()

    End Sub

    Private _BDCampo As String
    Public Property BDCampo() As String
        Get
            Return _BDCampo
        End Get
        Set(ByVal Value As String)
            _BDCampo = Value
        End Set
    End Property

    Private _BDTipo As tBDTipo
    Public Property BDTipo() As tBDTipo
        Get
            Return _BDTipo
        End Get
        Set(ByVal Value As tBDTipo)
            _BDTipo = Value
        End Set
    End Property

    ''' <summary>
    ''' Has the same members and numbers as All.tBDTipo, but it is a separate type, so moving a
    ''' value between the two needs a conversion.
    ''' </summary>
    Public Enum tBDTipo
        Texto = 0
        Numérico = 1
        Fecha = 2
        Booleano = 3
    End Enum

    Private _BDValue As String
    Public Property BDValue() As String
        Get
            ' In VB, Nothing compares equal to "", so a value that was never set also returns
            ' Text.
            If _BDValue = "" Then
                Return Me.Text
            Else
                Return _BDValue
            End If
        End Get
        Set(ByVal Value As String)
            _BDValue = Value
        End Set
    End Property

End Class
