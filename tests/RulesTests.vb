Imports PELRITO

''' <summary>
''' The rules that the conversions and the list rest on.
''' </summary>
Public Class RulesTests

    <Fact>
    Public Sub IconfigGettersHandleMissingLabelsAndEdges()
        ' getIP gives "None found" when the text holds no address.
        Assert.Equal("None found", ConfigParse.getIP("no address here"))
        ' The host name is the line before "Serial Number:", returned without its line break.
        Assert.Equal("Agilent 8960", ConfigParse.getHostname("Agilent 8960" & vbCrLf & "Serial Number: X" & vbCrLf))
        Dim sRoms As String = "x" & vbCrLf & "HOST BOOT ROM REV: 1" & vbCrLf & "DSP BOOT ROM REV: 2" & vbCrLf & _
            "OTHER: 3" & vbCrLf & "LATE BOOT ROM REV: 4" & vbCrLf
        ' Only the run of "BOOT ROM REV" lines is kept, each line whole; "OTHER: 3" ends the run,
        ' so "LATE BOOT ROM REV: 4" is left out.
        Assert.Equal(New Object() {"HOST BOOT ROM REV: 1", "DSP BOOT ROM REV: 2"}, ConfigParse.getROMs(sRoms).ToArray())
        Assert.Empty(ConfigParse.getModules("no boards" & vbCrLf))
    End Sub

    <Fact>
    Public Sub LicensesArePermanentOrTemporaryAndEndAtAShortLine()
        ' Fields are separated by spaces: the type is first, the model second and the revision
        ' fourth; "too few fields" has only 3, which ends the list, so the PERM E3 line is never
        ' read.
        Dim sText As String = "PERM E1 x A.01 permanent" & vbLf & "TEMP E2 x A.02 expires,20270102" & vbLf & _
            "too few fields" & vbLf & "END" & vbLf & "PERM E3 x A.03 permanent" & vbLf
        Dim licenses As ArrayList = ConfigParse.getLicenses(sText)
        Assert.Equal(2, licenses.Count)
        Dim perm As LicenseFile = licenses(0)
        Dim temp As LicenseFile = licenses(1)
        Assert.Equal({"PERM", "E1", "A.01", "Permanent"}, {perm.LicenseType, perm.ModelNumber, perm.Revision, perm.Status})
        ' "expires,20270102" is read as yyyyMMdd, giving 2 January 2027 and the status
        ' "Temporary", while "permanent" gives "Permanent".
        Assert.Equal(New Date(2027, 1, 2), temp.Expires)
        Assert.Equal("Temporary", temp.Status)
    End Sub

    <Fact>
    Public Sub ApplicationsCarryTheLicensedFlagAndEndAtABlankLine()
        ' The first application may follow the header on the same line; the blank line ends the
        ' list, so E3 is not read.
        Dim sTarev As String = "Test Applications On This Instrument: E1, One, A.01, Licensed" & vbCrLf & _
            "E2, Two, A.02, Not licensed" & vbCrLf & vbCrLf & "E3, Three, A.03, Licensed" & vbCrLf
        Dim apps As ArrayList = ConfigParse.getSoftwareApplications(sTarev)
        Assert.Equal(2, apps.Count)
        Dim one As PELRITO.Application = apps(0)
        Dim two As PELRITO.Application = apps(1)
        ' Fields are split on ", " into model, description and revision, and the last field sets
        ' Licensed: "Licensed" gives True and "Not licensed" gives False.
        Assert.Equal({"E1", "One", "A.01"}, {one.ModelNumber, one.Description, one.Revision})
        Assert.True(one.Licensed)
        Assert.Equal("E2", two.ModelNumber)
        Assert.False(two.Licensed)
        ' A header that stands alone on its line works too.
        apps = ConfigParse.getSoftwareApplications("Test Applications On This Instrument:" & vbCrLf & "E1, One, A.01, Licensed" & vbCrLf & vbCrLf)
        Assert.Equal("E1", CType(apps(0), PELRITO.Application).ModelNumber)
    End Sub

    <Fact>
    Public Sub StripHtmlDropsHiddenBlocksAndTagsAndBreaksLines()
        Dim sHtml As String = "<html><head><title>T</title></head><script type=""x"">s()</script><style>p{}</style>" & _
            "<body>A<br>B<td>C &lt;D&gt; &amp;E Serial Number: 1</body></html>"
        ' Title, script and style blocks go together with their contents, br becomes a line break,
        ' td becomes a tab, and "Serial Number:" is moved onto a new line.
        Assert.Equal("A" & vbCrLf & "B" & vbTab & "C <D> E " & vbCrLf & "Serial Number: 1", ConfigParse.StripHTML(sHtml))
        ' Each script block is removed on its own, so the text between two blocks stays.
        Assert.Equal("AB", ConfigParse.StripHTML("<script>x()</script>A<script>y()</script>B"))
    End Sub

    <Fact>
    Public Sub XMLizerWritesTheAttributeOnlyWhenNamed()
        ' The arguments are tag, inner text, attribute name and attribute value.
        Assert.Equal("<a c=""d"">b</a>", ConfigParse.XMLizer("a", "b", "c", "d"))
        Assert.Equal("<a></a>", ConfigParse.XMLizer("a", ""))
    End Sub

    <Fact>
    Public Sub ApplicationsSortByModelThenRevisionAndRefuseOtherTypes()
        Dim list As New ArrayList From {New PELRITO.Application("E2", "A.01"), New PELRITO.Application("E1", "B.01"), New PELRITO.Application("E1", "A.02")}
        list.Sort()
        ' Sorted by model first and then by revision, so E1 A.02 comes before E1 B.01, which comes
        ' before E2.
        Assert.Equal({"E1 A.02", "E1 B.01", "E2 A.01"}, list.Cast(Of PELRITO.Application)().Select(Function(a) a.ModelNumberWithRev).ToArray())
        ' Assert.Throws(Of Exception) passes only when the thrown type is exactly Exception and
        ' not a subclass of it.
        Assert.Throws(Of Exception)(Function() New PELRITO.Application("E1").CompareTo("E1"))
    End Sub

    <Fact>
    Public Sub LicensesSortByModelThenRevisionAndRefuseOtherTypes()
        Dim list As New ArrayList From {New LicenseFile("E2", "A.01"), New LicenseFile("E1", "B.01"), New LicenseFile("E1", "A.02")}
        list.Sort()
        Assert.Equal({"E1A.02", "E1B.01", "E2A.01"}, list.Cast(Of LicenseFile)().Select(Function(l) l.ModelNumber & l.Revision).ToArray())
        Assert.Throws(Of Exception)(Function() New LicenseFile("E1").CompareTo("E1"))
    End Sub

    <Fact>
    Public Sub FtpClientReadsAFileUnderItsPathAndThrowsOnARefusal()
        ' GetFileAsString trims the trailing "/" before adding the name, so the path asked for is
        ' /ide0/LICENSES/LICENSES.TXT.
        Dim ftp As New FtpClient("127.0.0.1", "/ide0/LICENSES/", "anonymous", "", 21)
        ftp.Connect()
        ftp.Login()
        Assert.StartsWith("PERM E1987A 8960 A.05 permanent" & vbLf, ftp.GetFileAsString("LICENSES.TXT"))
        ' Reading the first file consumed its 226 or 250 reply, so the control connection is ready
        ' for this RETR; when the server refuses it, CheckReply throws IOException.
        Assert.Throws(Of IOException)(Function() ftp.GetFileAsString("MISSING.TXT"))
    End Sub

    <Fact>
    Public Sub ListViewComparerOrdersNumbersDatesAndTextBothWays()
        ' Each pair orders differently as text: "10" would sort before "9" and "1/1/2027" before
        ' "12/31/2026", so these pass only if the comparer compares them as numbers and dates;
        ' "abc" and "abd" check plain text.
        Dim cases As String()() = {New String() {"9", "10"}, New String() {"12/31/2026", "1/1/2027"}, New String() {"abc", "abd"}}
        For Each pair As String() In cases
            Dim x As New ListViewItem(pair(0))
            Dim y As New ListViewItem(pair(1))
            Assert.True(New ListViewComparer(0, SortOrder.Ascending).Compare(x, y) < 0, pair(0))
            Assert.True(New ListViewComparer(0, SortOrder.Descending).Compare(x, y) > 0, pair(0))
        Next
        ' The first item has no subitem at column 1, and it must still sort before the item that
        ' has "x" there.
        Assert.True(New ListViewComparer(1, SortOrder.Ascending).Compare(New ListViewItem("a"), New ListViewItem({"b", "x"})) < 0)
    End Sub
End Class
