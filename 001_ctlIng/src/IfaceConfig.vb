Public Class IfaceConfig

    'Botones Menú Izquierdo
    Public Const fntBtnMenuIzq As String = "Microsoft Sans Serif"
    ''' <summary>
    ''' Point size for the left menu buttons, the same 8.25 used for the selected btnMnu font.
    ''' </summary>
    Public Const tamBtnMenuIzq As Single = 8.25F


End Class
