Imports PELRITO

Public Class BrowseTests
    Inherits ProgramTest

    ''' <summary>
    ''' ProgramTest deletes Store before each test, so the folder is created here first; iBytes sets
    ''' the file's length in bytes, which the size-sort test relies on.
    ''' </summary>
    Private Sub Save(ByVal sName As String, Optional ByVal iBytes As Integer = 10)
        Directory.CreateDirectory(Store)
        File.WriteAllText(Path.Combine(Store, sName), New String("x"c, iBytes))
    End Sub

    <Fact>
    Public Sub StartRootsTheTreeAtTheStoreAndListsItsXmlFiles()
        ' Files are saved out of name order and a .txt is added, so the assertion below shows that
        ' the list is sorted by name and holds only .xml files.
        Save("b.xml")
        Save("a.xml")
        Save("notes.txt")
        Dim form As frmMain = StartProgram()
        ' The root is a folder rather than a disk, so CShItem.DisplayName gives just the folder's
        ' name and not its full path.
        Assert.Equal("My 8960 Configs", form.ExpTree1.RootItem.DisplayName)
        Assert.Equal(New String() {"a.xml", "b.xml"}, Listed())
        Assert.Equal("Ready", form.txtNotes.Text)
        Assert.EndsWith(" v" & GetType(frmMain).Assembly.GetName().Version.ToString, form.Text)
    End Sub

    <Fact>
    Public Sub SelectingAFolderInTheTreeListsItAndRefreshReadsItAgain()
        Save("a.xml")
        Directory.CreateDirectory(Path.Combine(Store, "sub"))
        File.WriteAllText(Path.Combine(Store, "sub", "b.xml"), "x")
        ' With this set, a control touched from a thread other than the one that created it
        ' throws, so the icon work below must reach the list through the UI thread.
        Control.CheckForIllegalCrossThreadCalls = True
        Dim form As frmMain = StartProgram()
        ' Expanding the root in RefreshTree replaced its placeholder with the real "sub" node, and
        ' setting SelectedNode directly goes through OnAfterSelect, which raises
        ' ExpTreeNodeSelected because _selecting is false.
        form.ExpTree1.SelectedNode = form.ExpTree1.Nodes(0).Nodes(0)
        Assert.Equal(New String() {"b.xml"}, Listed())
        Assert.EndsWith(" 0 Directories 1 Files", form.StatusStrip1.Items(0).Text)
        ' c.xml is written only after the folder was listed, so seeing it after Refresh shows that
        ' the list is read from disk again and not kept from before.
        File.WriteAllText(Path.Combine(Store, "sub", "c.xml"), "x")
        form.btnRefresh.PerformClick()
        Assert.Equal(New String() {"b.xml", "c.xml"}, Listed())
        ' The icon thread hands each file's icon to the UI thread's message loop.
        For i As Integer = 1 To 10
            ' Up to 10 × 50 ms, about half a second, with DoEvents running whatever calls are
            ' waiting on the UI thread.
            Threading.Thread.Sleep(50)
            System.Windows.Forms.Application.DoEvents()
        Next
        ' Index 3 is what SystemImageListManager.GetIconIndex gives an item that is neither a disk
        ' nor a folder.
        Assert.True(form.lv1.Items.Cast(Of ListViewItem)().All(Function(item) item.ImageIndex = 3))
    End Sub

    <Fact>
    Public Sub ColumnClickSortsUpThenDown()
        Save("a.xml", 3000)
        Save("b.xml", 10)
        Save("c.xml", 2000)
        Dim form As frmMain = StartProgram()
        ' Column 2 is the size column, with sizes a=3000, b=10 and c=2000, so the first click
        ' gives b, c, a and marks the header "> Size", and the second click reverses the order and
        ' marks it "< Size".
        Raise(form.lv1, "OnColumnClick", New ColumnClickEventArgs(2))
        Assert.Equal(New String() {"b.xml", "c.xml", "a.xml"}, Listed())
        Assert.Equal("> Size", form.lv1.Columns(2).Text)
        Raise(form.lv1, "OnColumnClick", New ColumnClickEventArgs(2))
        Assert.Equal(New String() {"a.xml", "c.xml", "b.xml"}, Listed())
        Assert.Equal("< Size", form.lv1.Columns(2).Text)
    End Sub

    <Fact>
    Public Sub DeleteAsksAndRemovesTheFileOnYes()
        Save("a.xml")
        Dim form As frmMain = StartProgram()
        ' The form reacts to the mouse-up over the selected item, so Delete then knows which file
        ' to remove.
        ClickItem(form.lv1.Items(0))
        ' This must be armed before PerformClick, because the confirmation box is modal and
        ' PerformClick returns only after it closes; the timer's ticks run inside the box's own
        ' message loop.
        Dim titles As List(Of String) = AnswerDialogs(DialogResult.No)
        form.btnDelete.PerformClick()
        Assert.Equal(New String() {"Delete Xconfig File Confirmation"}, titles)
        ' Answering No leaves the file on disk.
        Assert.True(File.Exists(Path.Combine(Store, "a.xml")))
        AnswerDialogs(DialogResult.Yes)
        form.btnDelete.PerformClick()
        Assert.False(File.Exists(Path.Combine(Store, "a.xml")))
        Assert.Empty(Listed())
    End Sub

    <Fact>
    Public Sub CustomFolderChosenWithBrowseBecomesTheRootAndIsKept()
        Dim sCustom As String = Path.Combine(Store, "custom")
        Directory.CreateDirectory(sCustom)
        Dim form As frmMain = StartProgram()
        form.TabControl1.SelectedIndex = 1
        ' Cancel leaves the CustomFileStore setting as Reset left it.
        AnswerDialogs(DialogResult.Cancel)
        form.btnCustomFolder.PerformClick()
        Assert.Equal("", PELRITO.My.MySettings.Default.CustomFileStore)
        ' SelectedPath is preset so that the dialog answered with OK hands sCustom to the form.
        form.FolderBrowserDialog1.SelectedPath = sCustom
        AnswerDialogs(DialogResult.OK)
        form.btnCustomFolder.PerformClick()
        Assert.Equal(sCustom, form.ExpTree1.RootItem.Path)
        form.Close()
        ' Reload rereads the stored settings and drops any values held only in memory, so the
        ' second start sees only what the program saved.
        PELRITO.My.MySettings.Default.Reload()
        form = StartProgram()
        form.TabControl1.SelectedIndex = 1
        Assert.Equal(sCustom, form.ExpTree1.RootItem.Path)
        Assert.Equal(sCustom, form.txtCustomPath.Text)
    End Sub

    <Fact>
    Public Sub CustomTabWithoutAFolderEmptiesTheListAndKeepsItsColumns()
        Save("a.xml")
        Dim form As frmMain = StartProgram()
        form.TabControl1.SelectedIndex = 1
        Assert.Empty(Listed())
        form.TabControl1.SelectedIndex = 0
        Assert.Equal(New String() {"a.xml"}, Listed())
        Assert.Equal(4, form.lv1.Columns.Count)
    End Sub

    <Fact>
    Public Sub QuitSavesTheIpHistoryForTheNextStart()
        Dim form As frmMain = StartProgram()
        form.txtIP.Text = "instrument.example"
        form.btnClose.PerformClick()
        Assert.True(form.IsDisposed)
        ' The reload makes the history come from the saved settings; the combo then holds exactly
        ' the one typed address.
        PELRITO.My.MySettings.Default.Reload()
        form = StartProgram()
        Assert.Equal(New Object() {"instrument.example"}, form.txtIP.Items.Cast(Of Object)().ToArray())
    End Sub

    <Fact>
    Public Sub HelpMenuOpensAboutAndUpdatesWithTheVersion()
        Dim sVersion As String = GetType(frmMain).Assembly.GetName().Version.ToString
        Dim form As frmMain = StartProgram()
        ' The About box is modal, so its title is captured here and the box is closed with OK.
        Dim titles As List(Of String) = AnswerDialogs(DialogResult.OK)
        form.AboutToolStripMenuItem1.PerformClick()
        Dim about As frmAbout = PELRITO.My.MyProject.Forms.frmAbout
        Assert.Equal(New String() {about.Text}, titles)
        Assert.Equal(form.Text, about.lblTitle.Text & " v" & sVersion)
        Assert.Equal("Version: " & sVersion, about.lblVersion.Text)
        form.UpdatesToolStripMenuItem.PerformClick()
        Dim updates As frmUpdates = PELRITO.My.MyProject.Forms.frmUpdates
        ' PerformClick has returned while the window is still visible, so the Updates window is
        ' shown modeless, and its label reads "Installed version: " followed by the version.
        Assert.True(updates.Visible)
        Assert.Contains(sVersion, updates.lblVersion.Text)
        ' btnOK_Click closes the window, so it is no longer visible.
        updates.btnOK.PerformClick()
        Assert.False(updates.Visible)
    End Sub
End Class
