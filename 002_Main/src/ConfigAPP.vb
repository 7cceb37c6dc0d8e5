''' <summary>
''' Exposes two application settings as module-level properties: the input device choice, stored as
''' text and mapped to and from an enum, and a string passed through unchanged. Each read and write
''' goes straight to My.Settings, so the values are shared by all callers.
''' </summary>
Module ConfigAPP

    Enum eConfigInput
        Suprema
        BiominiTeclado
    End Enum

    Property configInput() As eConfigInput
        Get
            Dim nConfig As eConfigInput
            ' An unrecognised setting leaves nConfig at 0, which is Suprema. The setter writes the
            ' same names the getter matches.
            Select Case My.Settings.ConfigSuprema
                Case "Suprema" : nConfig = eConfigInput.Suprema
                Case "BiominiTeclado" : nConfig = eConfigInput.BiominiTeclado
                Case Else
            End Select
            Return nConfig
        End Get

        Set(value As eConfigInput)
            ' An enum value outside the two named members matches no case, so the stored text
            ' stays as it was.
            Select Case value
                Case eConfigInput.Suprema : My.Settings.ConfigSuprema = "Suprema"
                Case eConfigInput.BiominiTeclado : My.Settings.ConfigSuprema = "BiominiTeclado"
            End Select
        End Set
    End Property

    ''' <summary>
    ''' The string is stored and returned as given, with no check of its content.
    ''' </summary>
    Property ejecutableBiostar As String
        Get
            Return My.Settings.EjecutableBiostar
        End Get
        Set(value As String)
            My.Settings.EjecutableBiostar = value
        End Set
    End Property

End Module
