' Small helpers for copying a file, turning null database values into defaults, and stripping
' characters that are not allowed in file names from a string.
Imports ctlIng

Module tools

    Public Function CopiarArchivo(ByVal sPathOrigen As String, ByVal sPathDestino As String) As Boolean
        ' A missing source returns False without trying. Any copy error also returns False, and an
        ' existing destination is overwritten.
        If Not My.Computer.FileSystem.FileExists(sPathOrigen) Then Return False
        Try
            My.Computer.FileSystem.CopyFile(sPathOrigen, sPathDestino, True)
            Return True
        Catch
            Return False
        End Try
    End Function

    Public Function NZ(ByVal value As Object) As Object
        ' DBNull and Nothing both become an empty string, so field values can be concatenated or
        ' displayed; any other value is returned unchanged.
        If TypeOf value Is DBNull Then value = ""
        If value Is Nothing Then value = ""
        Return value
    End Function
    Public Function NZERO(ByVal value As Object, Optional ByVal valueIfNull As Integer = 0) As Object
        ' Both DBNull and Nothing become valueIfNull. Other values keep their type.
        If TypeOf value Is DBNull Then value = valueIfNull
        If value Is Nothing Then value = valueIfNull
        Return value
    End Function
    ''' <summary>
    ''' Removes each of these ten characters: : \ / ? * ] [ &gt; &lt; |. For example, "a/b:c"
    ''' becomes "abc". A Nothing argument throws on the first Replace.
    ''' </summary>
    Function reemplazaCaracteresNoValidos(ByVal sCad As String) As String
        sCad = sCad.Replace(":", "")
        sCad = sCad.Replace("\", "")
        sCad = sCad.Replace("/", "")
        sCad = sCad.Replace("?", "")
        sCad = sCad.Replace("*", "")
        sCad = sCad.Replace("]", "")
        sCad = sCad.Replace("[", "")
        sCad = sCad.Replace(">", "")
        sCad = sCad.Replace("<", "")
        sCad = sCad.Replace("|", "")
        Return sCad
    End Function
End Module
