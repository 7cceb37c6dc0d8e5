' Flat menu button whose background image, text colour and font weight show whether it is
' selected. The selection is kept in _Seleccionado. Setting Seleccionado switches between the
' btnOn and btnSelected images. Hovering shows btnOver, and leaving restores the image that
' matches the current selection.
Imports System.Drawing

Public Class btnMnu
    Inherits Button
    Private _Seleccionado As Boolean

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        FlatStyle = Windows.Forms.FlatStyle.Flat
        ' Starts with the unselected image, which matches _Seleccionado's default of False. The
        ' setter does not run here, so ForeColor and Font keep the Button defaults until
        ' Seleccionado is first assigned.
        BackgroundImage = My.Resources.btnOn
        TextImageRelation = Windows.Forms.TextImageRelation.ImageBeforeText

    End Sub

    Public Property Seleccionado() As Boolean
        Get
            Return _Seleccionado
        End Get
        Set(ByVal Value As Boolean)
            'color 35,68,111
            _Seleccionado = Value

            If Value = False Then
                BackgroundImage = My.Resources.btnOn
                ForeColor = Color.FromArgb(35, 68, 111)
                ' An unselected button gets regular text in RGB(35,68,111), and the Else branch
                ' gives a selected one bold black text. Both read the font family and size from
                ' IfaceConfig.
                Font = New Font(IfaceConfig.fntBtnMenuIzq, IfaceConfig.tamBtnMenuIzq, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            Else
                BackgroundImage = My.Resources.btnSelected
                ForeColor = Color.Black
                Font = New Font(IfaceConfig.fntBtnMenuIzq, IfaceConfig.tamBtnMenuIzq, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            End If
        End Set
    End Property

    Private Sub btn_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseHover
        ' The hover image stays until MouseLeave or a later Seleccionado assignment replaces it.
        BackgroundImage = My.Resources.btnOver
    End Sub

    Private Sub btn_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseLeave
        If Seleccionado Then
            BackgroundImage = My.Resources.btnSelected
        Else
            BackgroundImage = My.Resources.btnOn
        End If
    End Sub


End Class
