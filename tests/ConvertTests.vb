Imports PELRITO

Public Class ConvertTests
    Inherits ProgramTest

    ''' <summary>
    ''' A history file in the layout the converter reads: host name, serial number (which becomes
    ''' GB12345678.xml), comma-separated options, a fourth line, and then "NAME,number" board lines.
    ''' </summary>
    Private Const HistoryFile As String = "Agilent 8960 Series 10 E5515C" & vbLf & "GB12345678" & vbLf & "002,003" & vbLf & _
        "E1960A GSM Mobile Test" & vbLf & "HOST PROCESSOR,60252" & vbLf & "TDMA BASEBAND GENERATOR 1,60036" & vbLf

    Private Shared Function Texts(ByVal doc As Xml.XmlDocument, ByVal sXPath As String) As String()
        Return doc.SelectNodes(sXPath).Cast(Of Xml.XmlNode)().Select(Function(n) n.InnerText).ToArray()
    End Function

    <Fact>
    Public Sub LanConnectWritesListsAndHighlightsTheInstrumentsXconfig()
        Dim form As frmMain = StartProgram()
        ' The test expects an instrument answering at this address whose serial number is
        ' GB46311280, which names the file that is read back below.
        form.txtIP.Text = "127.0.0.1"
        form.btnRetrieveInstrument.PerformClick()
        Dim doc As Xml.XmlDocument = ReadXconfig("GB46311280")
        Assert.Equal("127.0.0.1", doc.SelectSingleNode("/XCONFIG/@ip").Value)
        Assert.Equal("Agilent Technologies 8960 Series 10 E5515C", Texts(doc, "//HOSTNAME")(0))
        Assert.Equal("E1987A Fast Switch Test App, A.05.20", Texts(doc, "//CURRENTAPP")(0))
        Assert.Equal(New String() {"002", "003", "102"}, Texts(doc, "//OPTION"))
        Assert.Equal(New String() {"HOST BOOT ROM REV", "PROTOCOL BOOT ROM REV", "DSP BOOT ROM REV"}, Texts(doc, "//ROM/@id"))
        Assert.Equal(New String() {"US44100101", "US44100202"}, Texts(doc, "//BOARD/@serialnumber"))
        Assert.Equal(New String() {"HOST PROCESSOR", "BASEBAND GENERATOR 1"}, Texts(doc, "//HWOBJ"))
        Assert.Equal(New String() {"E1960A", "E1987A"}, Texts(doc, "//LICENSE/MODELNUMBER"))
        ' EXPIRES holds CStr of the date, so its text follows the current culture;
        ' "expires,20271231" in the license dump becomes 31 December 2027.
        Assert.Equal(CStr(New Date(2027, 12, 31)), Texts(doc, "//LICENSE/EXPIRES")(0))
        Assert.Contains("TEMP E1960A 8960 A.07 expires,20271231", Texts(doc, "//LICENSEDUMP")(0))
        Assert.Equal(New String() {"E1960A", "E1968A", "E1987A"}, Texts(doc, "//APPLICATION/MODELNUMBER"))
        Dim item As ListViewItem = form.lv1.SelectedItems(0)
        Assert.Equal("GB46311280.xml", item.Text)
        Assert.Equal(Drawing.Color.Yellow, item.BackColor)
        Assert.Equal(Drawing.Color.GreenYellow, form.TextBox10.BackColor)
        ' A successful connect adds the address to the lastIPAddr history.
        Assert.Contains("127.0.0.1", PELRITO.My.MySettings.Default.lastIPAddr.Cast(Of String)())
    End Sub

    <Fact>
    Public Sub LanConnectToAnAddressWithNoInstrumentShowsCannotConnect()
        Dim form As frmMain = StartProgram()
        ' Nothing answers on port 1, so the connect fails; the test expects a "Cannot Connect"
        ' box, a red TextBox1 and no file in Store.
        form.txtIP.Text = "localhost:1"
        Dim titles As List(Of String) = AnswerDialogs(DialogResult.OK)
        form.ConnectToolStripMenuItem.PerformClick()
        Assert.Equal(New String() {"Cannot Connect"}, titles)
        Assert.Contains("Failed to connect to host: localhost:1", form.txtNotes.Text)
        Assert.Equal(Drawing.Color.Red, form.TextBox1.BackColor)
        Assert.Empty(Directory.GetFiles(Store))
    End Sub

    <Fact>
    Public Sub OpenIconfigWritesTheXconfigWithoutSoftwareOrLicenses()
        Dim form As frmMain = StartProgram()
        ' The menu item picks the iConfig conversion, and OpenFile then raises FileOk on the
        ' dialog as picking a file does; Sample reads the page from the test's output folder.
        form.mnuIConfigToXconfig.PerformClick()
        OpenFile("saved.htm", Sample("iconfig"))
        Dim doc As Xml.XmlDocument = ReadXconfig("GB46311280")
        Assert.Equal("127.0.0.1", doc.SelectSingleNode("/XCONFIG/@ip").Value)
        Assert.Equal(2, doc.SelectNodes("//BOARD").Count)
        ' An iConfig page yields neither LICENSE nor APPLICATION elements, and the notes say so.
        Assert.Equal(0, doc.SelectNodes("//LICENSE").Count + doc.SelectNodes("//APPLICATION").Count)
        Assert.Contains("does not have SW or licenses", form.txtNotes.Text)
        Assert.Equal("GB46311280.xml", form.lv1.SelectedItems(0).Text)
    End Sub

    <Fact>
    Public Sub OpenIconfigRefusesAPageThatIsNoIconfigOrWhoseSerialLeavesTheFolder()
        Dim form As frmMain = StartProgram()
        Dim titles As List(Of String) = AnswerDialogs(DialogResult.OK)
        OpenFile("other.htm", "<html><body>Nothing to see here at all</body></html>")
        Assert.Equal(New String() {"Invalid iConfig File"}, titles)
        titles = AnswerDialogs(DialogResult.OK)
        ' A serial of "../escaped" would name a file one folder above Store, so the page is
        ' refused and nothing is written there or in Store.
        OpenFile("escape.htm", Sample("iconfig").Replace("GB46311280", "../escaped"))
        Assert.Equal(New String() {"Invalid iConfig File"}, titles)
        Assert.False(File.Exists(Path.Combine(Store, "..", "escaped.xml")))
        Assert.Empty(Directory.GetFiles(Store))
    End Sub

    <Fact>
    Public Sub HistoryFileWritesTheXconfigWithItsBoards()
        StartProgram().mnuOpenHistoryFile.PerformClick()
        ' The line after "end of boards" is not read as a board, so only two PARTNUMBER elements
        ' appear.
        OpenFile("history.txt", HistoryFile & "end of boards" & vbLf & "IGNORED,1" & vbLf)
        Dim doc As Xml.XmlDocument = ReadXconfig("GB12345678")
        Assert.Equal("Agilent 8960 Series 10 E5515C", Texts(doc, "//HOSTNAME")(0))
        Assert.Equal(New String() {"002", "003"}, Texts(doc, "//OPTION"))
        ' Each part number is "E5515" followed by the number from the board's line, for example
        ' 60252 gives E551560252.
        Assert.Equal(New String() {"E551560252", "E551560036"}, Texts(doc, "//PARTNUMBER"))
        Assert.Equal(New String() {"HOST PROCESSOR", "BASEBAND GENERATOR 1"}, Texts(doc, "//HWOBJ"))
    End Sub

    <Fact>
    Public Sub HistoryFileWithoutTheMarkerIsRefused()
        StartProgram()
        Dim titles As List(Of String) = AnswerDialogs(DialogResult.OK)
        ' Substring from the first line feed keeps every line but the first, so only the first
        ' line differs from an accepted file.
        OpenFile("history.txt", "Some other instrument" & HistoryFile.Substring(HistoryFile.IndexOf(vbLf)))
        Assert.Equal(New String() {"Invalid iConfig File"}, titles)
        ' StartProgram's return value is not kept, so the notes are read through the default
        ' instance.
        Assert.Contains("Failed to read file", Main.txtNotes.Text)
        Assert.Empty(Directory.GetFiles(Store))
    End Sub

    <Fact>
    Public Sub CreateXSDfromXMLDescribesASavedXconfig()
        StartProgram()
        ' HistoryFile without "end of boards" is still accepted, and it writes the GB12345678.xml
        ' that the schema is inferred from.
        OpenFile("history.txt", HistoryFile)
        Dim sXsd As String = ConfigParse.CreateXSDfromXML(Path.Combine(Store, "GB12345678.xml"))
        Assert.Contains("name=""XCONFIG""", sXsd)
        Assert.Contains("name=""BOARD""", sXsd)
        Assert.Contains("name=""serialnumber""", sXsd)
    End Sub
End Class
