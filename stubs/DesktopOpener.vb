' Stand-in for the Windows shell's opening of a document, which Process.Start(file) does on
' Windows and which Mono 6.8 on Debian 12 never reaches (its fallback to xdg-open is dead code
' there, so the call throws). Hands the file to the desktop's opener, xdg-open, with the path's
' backslashes turned the way MONO_IOMAP turns them for the file system.
' ShowHelp stands in for Help.ShowHelp with a HelpNavigator, an empty stub in Mono 6.8: it opens
' the help file through the overload that runs MONO_HELP_VIEWER, which takes no topic, so the
' file opens at its first page.
Public Module DesktopOpener
    Public Sub Start(ByVal sFile As String)
        System.Diagnostics.Process.Start("xdg-open", """" & sFile.Replace("\", "/") & """")
    End Sub

    Public Sub ShowHelp(ByVal parent As Control, ByVal sFile As String, ByVal command As HelpNavigator, ByVal param As Object)
        Help.ShowHelp(parent, sFile)
    End Sub
End Module
