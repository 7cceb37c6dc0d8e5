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

    ''' <summary>Runs the action answering every message box with the button given; returns their texts.</summary>
    Public Function Mensajes(accion As Action, Optional respuesta As DialogResult = DialogResult.OK) As List(Of String)
        Dim textos As New List(Of String)
        Dim tipo As Type = GetType(MessageBox).GetNestedType("MessageBoxForm", Reflection.BindingFlags.NonPublic)
        Dim campo = tipo.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Using reloj As New Timer With {.Interval = 50}
            AddHandler reloj.Tick, Sub()
                                       For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                           If f.GetType() Is tipo AndAlso f.DialogResult = DialogResult.None Then
                                               textos.Add(campo.GetValue(f))
                                               f.DialogResult = respuesta
                                           End If
                                       Next
                                   End Sub
            reloj.Start()
            accion()
        End Using
        Return textos
    End Function

End Module
