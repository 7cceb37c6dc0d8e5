' Stand-in for System.Diagnostics.Process.Start(fileName), which on Windows hands a web address to
' the system's browser. Mono 6.8 throws Win32Exception for an address even with xdg-utils installed,
' so an http(s) address goes to xdg-open (the desktop's browser, or $BROWSER) and anything else is
' started as before, both through Visual Basic's Interaction.Shell (a missing file throws
' FileNotFoundException).
Namespace Global.System.Diagnostics

    Public Class Process

        Public Shared Sub Start(ByVal fileName As String)
            If fileName.StartsWith("http://") OrElse fileName.StartsWith("https://") Then
                Interaction.Shell("xdg-open """ & fileName & """", AppWinStyle.NormalFocus)
            Else
                Interaction.Shell(fileName, AppWinStyle.NormalFocus)
            End If
        End Sub
    End Class
End Namespace
