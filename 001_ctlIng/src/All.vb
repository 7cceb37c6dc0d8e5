''' <summary>
''' Shared flag that pauses tbBD edit tracking, plus a field-type enum.
''' </summary>
Public Class All
    Public Shared bBloqueaControles As Boolean

    Public Enum tBDTipo
        Texto = 0
        Numérico = 1
        Fecha = 2
        Booleano = 3
    End Enum

End Class
