Public Class IfaceConfig

    'Botones Menú Izquierdo
    Public Const fntBtnMenuIzq As String = "Microsoft Sans Serif"
    ''' <summary>
    ''' Point size of the left menu buttons' font (btnMnu), selected or not.
    ''' </summary>
    Public Const tamBtnMenuIzq As Single = 8.25F


End Class
