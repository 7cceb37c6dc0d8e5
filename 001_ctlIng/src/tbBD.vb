' Text box tied to one database field. It tracks focus colours, edits and a simple required-number
' check. Entering and leaving swap BackColor between two configurable colours, except when the box
' is read-only. Any text change sets BDValorModificado unless All.bBloqueaControles is on, so code
' can fill boxes without marking them as edited. Validating only records its result in BDValidated
' and never cancels the focus change. ValueFiltroBD and BDValue double single quotes so the text
' can be placed inside a quoted literal.
Imports System.Drawing


Public Class tbBD
    Inherits TextBox
    ''' <summary>
    ''' Both start as the initial BackColor, so focus shows no colour change until they are set.
    ''' </summary>
    Private backColor_Enter, backColor_Leave As Color


    Public Property BackColorEnter() As System.Drawing.Color
        Get
            Return backColor_Enter
        End Get

        Set(ByVal value As System.Drawing.Color)
            backColor_Enter = value
        End Set
    End Property

    Public Property BackColorLeave() As System.Drawing.Color
        Get
            Return backColor_Leave
        End Get

        Set(ByVal value As System.Drawing.Color)
            backColor_Leave = value
        End Set
    End Property

    Public Property ValueFiltroBD() As String
        Get
            ' Doubles each apostrophe, so the text it's becomes it''s and can sit inside a
            ' single-quoted literal.
            Return Replace(Text, "'", "''")
        End Get
        Set(ByVal Value As String)
            Text = Value
        End Set
    End Property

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
            If _BDValue Is Nothing Then
                Return _BDValue
            Else
                ' Nothing is returned unchanged. Otherwise the stored value is escaped on each
                ' read, and the field itself keeps the raw text.
                Return _BDValue.Replace("'", "''")
            End If
        End Get
        Set(ByVal Value As String)
            _BDValue = Value
        End Set
    End Property

    ''' <summary>
    ''' TextChanged sets this to true, and nothing in this class clears it, so callers must reset it
    ''' themselves.
    ''' </summary>
    Private _BDValorModificado As Boolean = False
    Public Property BDValorModificado() As Boolean
        Get
            Return _BDValorModificado
        End Get
        Set(ByVal Value As Boolean)
            _BDValorModificado = Value
        End Set
    End Property

    Private _BDAllowNull As Boolean = False
    Public Property BDAllowNull() As Boolean
        Get
            Return _BDAllowNull
        End Get
        Set(ByVal Value As Boolean)
            _BDAllowNull = Value
        End Set
    End Property

    Private _BDDefaultValue As String
    Public Property BDDefaultValue() As String
        Get
            Return _BDDefaultValue
        End Get
        Set(ByVal Value As String)
            _BDDefaultValue = Value
        End Set
    End Property

    Private _BDAutonumeric As Boolean = False
    Public Property BDAutonumeric() As Boolean
        Get
            Return _BDAutonumeric
        End Get
        Set(ByVal Value As Boolean)
            _BDAutonumeric = Value
        End Set
    End Property

    ''' <summary>
    ''' Starts true, so a box that never goes through Validating counts as valid.
    ''' </summary>
    Private _BDValidated As Boolean = True
    Public Property BDValidated() As Boolean
        Get
            Return _BDValidated
        End Get
        Set(ByVal Value As Boolean)
            _BDValidated = Value
        End Set
    End Property

    Public Sub New()
        ' has invocar a InitializeComponent 
        InitializeComponent()
        backColor_Enter = Me.BackColor
        backColor_Leave = Me.BackColor

    End Sub

  

    Private Sub tbBD_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Enter
        ' A read-only box keeps its colour when it gains focus.
        If [ReadOnly] = True Then Exit Sub
        BackColor = backColor_Enter
    End Sub

    Private Sub tbBD_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Leave
        If [ReadOnly] = True Then Exit Sub
        BackColor = backColor_Leave
    End Sub

    Private Sub tbBD_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Validating
        ' Uses And, not AndAlso, so all three tests run. Only an empty numeric box that does not
        ' allow null fails. Text is not trimmed, so a single space passes.
        If Not _BDAllowNull And BDTipo = All.tBDTipo.Numérico And Me.Text = "" Then
            BDValidated = False
        Else
            BDValidated = True
        End If
    End Sub

    Private Sub tbBD_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.TextChanged
        ' Setting All.bBloqueaControles while values are loaded keeps code-driven Text
        ' assignments, including those made through ValueFiltroBD, from being counted as edits.
        If All.bBloqueaControles = True Then Exit Sub
        _BDValorModificado = True
    End Sub

End Class
