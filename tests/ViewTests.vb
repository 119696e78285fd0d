Imports PELRITO

''' <summary>
''' Reports, the User Guide and Open File Explorer, with the desktop's opener and the help viewer
''' replaced by recorders of their arguments, one a line, and stubs/ on PATH as the start command has it.
''' </summary>
Public Class ViewTests
    Inherits ProgramTest

    ''' <summary>
    ''' Each instance gets its own randomly named temporary folder, so recorded arguments from one
    ''' test cannot be read by another.
    ''' </summary>
    Private ReadOnly Bin As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName

    Public Sub New()
        For Each sName As String In {"xdg-open", "helpviewer"}
            Dim sScript As String = Path.Combine(Bin, sName)
            ' The script prints each argument on its own line into sName.args, overwriting any
            ' earlier record; the trailing newline printf writes is what HandedTo waits for.
            File.WriteAllText(sScript, "#!/bin/sh" & vbLf & "printf '%s\n' ""$@"" > """ & sScript & ".args""" & vbLf)
            ' Waiting for chmod makes the recorder executable before any test clicks a button that
            ' starts it.
            Process.Start("chmod", "+x """ & sScript & """").WaitForExit()
        Next
        ' Goes four levels up from the test output folder to reach stubs.
        Dim sStubs As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "stubs"))
        ' Bin comes first so its recorders are found ahead of the stubs and any real opener on the
        ' existing PATH.
        Environment.SetEnvironmentVariable("PATH", Bin & ":" & sStubs & ":" & Environment.GetEnvironmentVariable("PATH"))
        ' The help viewer is set to the recorder by this variable, not by PATH.
        Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", Path.Combine(Bin, "helpviewer"))
    End Sub

    ''' <summary>
    ''' Waits for the recorder of sName to run and returns the arguments it was given.
    ''' </summary>
    Private Function HandedTo(ByVal sName As String) As String
        Dim sArgs As String = Path.Combine(Bin, sName & ".args")
        ' Polls up to 50 times at 100 ms, about five seconds; requiring the final newline keeps a
        ' half-written file from being taken.
        For i As Integer = 1 To 50
            ' Trim drops the last newline, so one argument comes back as plain text and several
            ' would stay separated by newlines.
            If File.Exists(sArgs) AndAlso File.ReadAllText(sArgs).EndsWith(vbLf) Then Return File.ReadAllText(sArgs).Trim()
            Threading.Thread.Sleep(100)
        Next
        ' Nothing after the timeout makes the caller's assertion fail.
        Return Nothing
    End Function

    Private Function ReportOf(ByVal button As Button) As String
        StartProgram()
        OpenFile("saved.htm", Sample("iconfig"))
        ' PerformClick raises Click only when the button can be selected, so it is forced visible
        ' and enabled first.
        button.Visible = True
        button.Enabled = True
        button.PerformClick()
        Dim sReport As String = Path.Combine(Path.GetTempPath(), "My 8960 Configs.html")
        Assert.Equal(sReport, HandedTo("xdg-open"))
        Return File.ReadAllText(sReport)
    End Function

    <Fact>
    Public Sub ViewWritesTheReportOfTheSelectedXconfig()
        Dim sHtml As String = ReportOf(Main.btnViewTreeConfig)
        For Each sValue As String In {"GB46311280", "Agilent Technologies 8960 Series 10 E5515C", "127.0.0.1", "E1987A Fast Switch Test App", "002, 003, 102", "US44100202", "BASEBAND GENERATOR 1"}
            Assert.Contains(sValue, sHtml)
        Next
    End Sub

    <Fact>
    Public Sub ViewAsIconfigWritesAPageThatReadsBackAsTheSameInstrument()
        Dim sHtml As String = ReportOf(Main.btnViewIconfig)
        Dim sText As String = ConfigParse.StripHTML(sHtml)
        Assert.Equal("GB46311280", ConfigParse.getSerialNumber(sText))
        Assert.Equal("E1987A Fast Switch Test App, A.05.20", ConfigParse.getCurrentapp(sText))
        Assert.Equal(New Object() {"HOST BOOT ROM REV: A.01.06", "PROTOCOL BOOT ROM REV: B.02.01", "DSP BOOT ROM REV: C.03.02"}, ConfigParse.getROMs(sText).ToArray())
        Assert.Equal(2, ConfigParse.getModules(sText).Count)
    End Sub

    <Fact>
    Public Sub UserGuideOpensInTheHelpViewerFromTheMenuAndTheTroubleshootingLink()
        Assert.True(File.Exists(Path.Combine(PELRITO.My.MyProject.Application.Info.DirectoryPath, "8960_Config_Reader_Help.chm")))
        StartProgram().UserGuideToolStripMenuItem.PerformClick()
        Assert.EndsWith("8960_Config_Reader_Help.chm", HandedTo("helpviewer"))
        ' Deleting the record ensures the second HandedTo sees only the link's run.
        File.Delete(Path.Combine(Bin, "helpviewer.args"))
        Dim dialog As frmError = PELRITO.My.MyProject.Forms.frmError
        dialog.Show()
        Raise(dialog.lnkHelp, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(dialog.lnkHelp.Links(0)))
        Assert.EndsWith("8960_Config_Reader_Help.chm", HandedTo("helpviewer"))
    End Sub

    <Fact>
    Public Sub OpenFileExplorerHandsTheWholeSelectedFolderToTheOpener()
        StartProgram().btnExplore.PerformClick()
        ' Because each argument lands on its own line, a folder path split at spaces would not
        ' equal Store.
        Assert.Equal(Store, HandedTo("xdg-open"))
    End Sub
End Class
