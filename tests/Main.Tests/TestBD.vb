Imports Main

''' <summary>
''' Points the program's connection settings at the local PostgreSQL that the setup loaded
''' (002_Main/sql/setup.sh), as a user does in the connection dialog.
''' </summary>
Public Module TestBD

    Public Sub Conectar(Optional catalogo As String = "CynoLin")
        ConfigBD.RutaBD = "localhost"
        ConfigBD.Autenticacion = ConfigBD.tipoAutenticacion.SQL
        ConfigBD.Usuario = "cynolin"
        ConfigBD.Password = "cynolin"
        ConfigBD.BDCynoLin = catalogo
        ConfigBD.BDBiostar = "Biostar"
        ConfigBD.BDConfig = True
        ConfigAPP.configInput = ConfigAPP.eConfigInput.BiominiTeclado
        LANG.LangApp = "ES"
    End Sub

End Module
