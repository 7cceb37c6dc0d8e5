''' <summary>
''' Shared UI settings: one light blue for the menu bar and grid headers, key codes, and two
''' 8.5-point fonts created once and reused.
''' </summary>
Module Constantes

    Public colorBarraMenu As System.Drawing.Color = Color.FromArgb(191, 219, 255)
    Public colorCabeceraGrid As System.Drawing.Color = Color.FromArgb(191, 219, 255)

    ''' <summary>
    ''' Values match Windows virtual-key codes, so Supr is the Delete key (46).
    ''' </summary>
    Public Enum KeyCode As Integer
        Enter = 13
        Supr = 46
        F2 = 113
        F3 = 114
        F4 = 115
        F5 = 116
        F6 = 117
        F9 = 120
        Arriba = 38
        Abaix = 40
    End Enum

    Public boldTurnosMod As New Font("Microsoft Sans Serif", 8.5!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
    Public regularTurnosMod As New Font("Microsoft Sans Serif", 8.5!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))

End Module
