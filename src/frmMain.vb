' Builds an XML configuration report for a test set and saves it as <serial>.xml in the folder
' chosen in the shell tree. The data comes from a network connection, a saved HTML config file or
' a text history file. Each path fills an Instrument, which BuildXconfig turns into the XML text.
' ExpTree1 drives lv1 through AfterNodeSelect, which lists only XML files and then starts a thread
' to fetch their icons. The shared IconsLoaded event makes UI-thread code wait for that thread
' before it clears or re-roots the list. Viewing a file runs an XSL transform into a temporary
' HTML file, and ten text boxes act as a progress bar through UpdateProgress.
Imports System.Text
Imports System.IO


Public Class frmMain
    ''' <summary>
    ''' Never assigned in this class, so it keeps DateTime's default value. AfterNodeSelect compares
    ''' each item's LastWriteTime to it and shows a blank cell on a match rather than that default
    ''' date.
    ''' </summary>
    Dim testTime As DateTime
    ''' <summary>
    ''' Set to the tree item on every node selection; nothing else in this class reads it.
    ''' </summary>
    Private LastSelectedCSI As ExpTreeLib.CShItem
    ''' <summary>
    ''' Starts signalled. LoadLV1Images resets it before the icon thread starts and DoLoadLv sets it
    ''' when done. Each WaitOne on the UI thread therefore holds off clearing or re-rooting the list
    ''' until the icon thread is done with its items. Being Shared, it is one gate for every form
    ''' instance.
    ''' </summary>
    Private Shared IconsLoaded As New System.Threading.ManualResetEvent(True)
    ''' <summary>
    ''' The header last clicked for sorting. Its text carries a two-character "&gt; " or "&lt; "
    ''' prefix, which lv1_ColumnClick strips before marking the next column, so this field and the
    ''' header text must stay in step.
    ''' </summary>
    Private m_SortingColumn As ColumnHeader
    Private BackList As ArrayList

    ''' <summary>
    ''' Runs once when the form opens. It fills the IP history, makes sure the default configs
    ''' folder exists, roots the tree there, restores the custom folder path and puts the version in
    ''' the title.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'setup the combo box list from previous runs
        If My.Settings.lastIPAddr Is Nothing = False Then
            ' lastIPAddr holds the list written by SaveSettings, so the combo lists every address
            ' saved on earlier runs.
            For Each sIP As Object In My.Settings.lastIPAddr
                txtIP.Items.Add(sIP.ToString)
            Next
        End If

        'create Folder to store configs
        Dim sDocs As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        ' With My Documents at C:\Users\x\Documents, this gives C:\Users\x\Documents\My 8960
        ' Configs.
        Dim sName As String = sDocs & "\My 8960 Configs"
        If My.Computer.FileSystem.DirectoryExists(sName) = False Then
            My.Computer.FileSystem.CreateDirectory(sName)
        End If
        ' FileStore is rewritten on every load. The save-folder fallback, the file dialog start
        ' folder and tab 0 all read it, so they always point at this folder.
        My.Settings.FileStore = sName
        My.Settings.Save()

        ClearLabels()

        ' Roots the shell tree at the default folder, so new files land here until the user picks
        ' another folder in the tree.
        Dim CSI As New ExpTreeLib.CShItem(sName)
        ExpTree1.RootItem = CSI

        'initialize custom file folder
        If My.Settings.CustomFileStore = "" Then
            'don't need to do anything
        Else
            ' The custom path is only shown when that folder still exists. The setting itself is
            ' kept either way, and tab 1 checks it again before use.
            If My.Computer.FileSystem.DirectoryExists(My.Settings.CustomFileStore) Then
                txtCustomPath.Text = My.Settings.CustomFileStore
            End If
        End If

        'initialize instruction note
        txtNotes.Text = "Ready"

        'add app version number to form title
        Dim sVer As String = My.Application.Info.Version.ToString
        Me.Text = Me.Text & " v" & sVer
    End Sub

    ''' <summary>
    ''' Disables the view-report button so no report can be opened until a new file has been written
    ''' or picked.
    ''' </summary>
    Private Sub ClearLabels()
        btnViewTreeConfig.Enabled = False
    End Sub

    ''' <summary>
    ''' Fetches the configuration from the test set at the address in txtIP and writes it as
    ''' &lt;serial&gt;.xml into the selected tree folder. It then highlights the new file in lv1.
    ''' </summary>
    Private Sub btnRetrieveInstrument_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRetrieveInstrument.Click
        Dim osXconfig As String = ""
        'clear the progress bar
        UpdateProgress(0)
        UpdateProgress(10)
        'clear any previous file status
        ClearLabels()

        'indicate status via text result box
        txtNotes.Text = "Connecting to test set " & txtIP.Text
        txtNotes.Refresh()

        ' A result of Nothing means the connection failed. The bar then turns red and nothing is
        ' saved.
        Dim oInstrument As Instrument = ConnManager.getInstrument(txtIP.Text)

        If oInstrument Is Nothing Then
            txtNotes.text = txtNotes.text & vbNewLine & "Failed to connect to host: " & txtIP.Text
            UpdateProgress(0, True)
        Else
            ' The address is saved before parsing starts, so it stays in the history even if a
            ' later step throws.
            SaveSettings()
            txtNotes.Text = txtNotes.Text & vbNewLine & "Interrogation of " & oInstrument.IP & " successful."
            txtNotes.Refresh()
            UpdateProgress(50)
            'initialize received config data
            oInstrument.Iconfig = ConfigParse.StripHTML(oInstrument.Iconfig)
            oInstrument.Tarev = ConfigParse.StripHTML(oInstrument.Tarev)
            'parse the config into the instrument class
            oInstrument = SetupInstrument(oInstrument)
            'set save directory for
            Dim CSI As ExpTreeLib.CShItem
            Dim sSaveFolder As String
            CSI = ExpTree1.SelectedItem
            ' Saves into the selected tree node when it is a folder. Otherwise it falls back to
            ' the default store.
            If CSI.IsFolder = True Then
                sSaveFolder = CSI.Path
            Else
                sSaveFolder = My.Settings.FileStore
            End If
            'save instrument to xml file in Documents
            osXconfig = BuildXconfig(oInstrument)

            Dim sw As StreamWriter
            'the instrument class contains all the elements for the report widgets.
            'next job is to save it to disk and refresh the ui
            'save to file
            sw = My.Computer.FileSystem.OpenTextFileWriter(XconfigPath(sSaveFolder, oInstrument.SerialNumber), False, System.Text.Encoding.Default)
            sw.Write(osXconfig)
            sw.Close()

            'then refresh the tree view 
            ExpTree1.RefreshTree(Nothing)
            'enable the view report button
            'check if file was actually saved before enabling the button
            Dim sFullFileName As String = XconfigPath(sSaveFolder, oInstrument.SerialNumber)
            ' The button is enabled, and success reported, only after the file is confirmed on
            ' disk.
            If My.Computer.FileSystem.FileExists(sFullFileName) Then
                btnViewTreeConfig.Enabled = True
                txtNotes.Text = txtNotes.Text & vbNewLine & "Xconfig " & oInstrument.SerialNumber & ".xml generated."
                txtNotes.Refresh()
            End If

            'enable the view report button
            UpdateProgress(90)
            'select the file created.
            For Each itm As ListViewItem In lv1.Items
                ' This is a substring match. Serial 123 highlights both 123.xml and A123.xml if
                ' both are listed.
                If itm.Text.IndexOf(oInstrument.SerialNumber & ".xml") > -1 Then
                    itm.Selected = True
                    itm.BackColor = Color.Yellow
                    lv1.FocusedItem = itm
                End If
            Next
            If lv1.SelectedItems.Count > 0 Then
                lv1.SelectedItems(0).EnsureVisible()
            End If
            ' Moves the caret to the end so the newest status line is in view.
            txtNotes.SelectionStart = txtNotes.TextLength
            txtNotes.ScrollToCaret()
            UpdateProgress(100)
        End If
    End Sub

    ''' <summary>
    ''' Converts the text of a saved config file into an XML file in the selected folder. It returns
    ''' that file's name (serial plus ".xml"), or "" when the text is empty or cannot be parsed.
    ''' fileDiag_FileOk uses a non-empty result to highlight the file.
    ''' </summary>
    Private Function BuildXconfig_from_Iconfig(ByVal iconfig As String) As String
        Dim osXconfig As String = ""

        ' reset all items in the listview
        txtNotes.Text = "Reading Iconfig file..."
        'reset all items in the listview
        For Each itm As ListViewItem In lv1.Items
            itm.BackColor = Color.Empty
        Next
        UpdateProgress(40)

        ' A temporary Instrument with an empty argument, filled only from the file text rather
        ' than from a connection.
        Dim tmpHost As New Instrument("")
        tmpHost.Iconfig = iconfig
        ' An empty file counts as a failed read. The bar turns red and "" is returned before any
        ' parsing.
        If tmpHost.Iconfig = "" Then
            txtNotes.Text = txtNotes.Text & vbNewLine & "Last operation failed read Iconfig file."
            UpdateProgress(0, True)
            Return osXconfig
        Else
            txtNotes.Text = txtNotes.Text & vbNewLine & "Done."
            txtNotes.Refresh()
        End If

        Try
            UpdateProgress(50)
            'initialize received config data
            tmpHost.Iconfig = ConfigParse.StripHTML(tmpHost.Iconfig)
            ' The file carries no connection, so the IP attribute in the output comes from the
            ' config text itself.
            tmpHost.IP = ConfigParse.getIP(tmpHost.Iconfig)
            ' Blank revision and licence text make SetupInstrument give empty Applications and
            ' Licenses lists, so those sections come out empty.
            tmpHost.Tarev = ""
            tmpHost.LicensesTXT = ""
            tmpHost = SetupInstrument(tmpHost)
            txtNotes.Text = txtNotes.Text & vbNewLine & "Converted config does not have SW or licenses.  Use LAN connect for complete config."
            txtNotes.Refresh()
        Catch ex As Exception
            UpdateProgress(0, True)
            txtNotes.Text = txtNotes.Text & vbNewLine & "Last operation failed parse Iconfig file."
            MsgBox("There was an error parsing your iconfig file. The file appears corrupt or invalid. Verify file is native iconfig and try again.", MsgBoxStyle.Critical, "Invalid iConfig File")
            ' "" tells fileDiag_FileOk that nothing was written.
            Return ""
        End Try

        'save instrument to xml file in Documents
        SaveSettings()
        osXconfig = BuildXconfig(tmpHost)

        'set save directory
        Dim CSI As ExpTreeLib.CShItem
        Dim sSaveFolder As String
        CSI = ExpTree1.SelectedItem
        If CSI.IsFolder = True Then
            sSaveFolder = CSI.Path
        Else
            sSaveFolder = My.Settings.FileStore
        End If
        'save to file
        Dim sw As StreamWriter
        sw = My.Computer.FileSystem.OpenTextFileWriter(XconfigPath(sSaveFolder, tmpHost.SerialNumber), False, System.Text.Encoding.Default)
        sw.Write(osXconfig)
        sw.Close()
        'then refresh the tree view 
        ExpTree1.RefreshTree(Nothing)
        'enable the view report button
        'check if file was actually saved before enabling the button
        Dim sFullFileName As String = XconfigPath(sSaveFolder, tmpHost.SerialNumber)
        If My.Computer.FileSystem.FileExists(sFullFileName) Then
            btnViewTreeConfig.Enabled = True
            txtNotes.Text = txtNotes.Text & vbNewLine & "Xconfig " & tmpHost.SerialNumber & ".xml generated."
            txtNotes.Refresh()
        End If
        UpdateProgress(90)
        ' The name returned matches the file written, because XconfigPath uses the same serial.
        Return (tmpHost.SerialNumber & ".xml")
    End Function

    ''' <summary>
    ''' Builds each section (options, ROMs, boards, licences, applications) as its own string. It
    ''' then nests them inside INSTRUMENT and the XCONFIG root. Every element goes through
    ''' ConfigParse.XMLizer, which takes a tag, content and an optional attribute name and value.
    ''' </summary>
    Private Function BuildXconfig(ByVal inst As Instrument) As String
        'takes an Instrument class and builds a complete Xconfig file as XML string.

        Dim oSB As New StringBuilder
        Dim sOptions As String
        Dim sRoms As String
        Dim sModules As String
        Dim sLicenses As String
        Dim sApplications As String
        Dim sBODY As String

        ' Each option string becomes one OPTION element, and all of them are wrapped in HWOPTIONS.
        For Each opt As String In inst.Options
            oSB.AppendLine(ConfigParse.XMLizer("OPTION", opt, Nothing, ""))
        Next

        sOptions = oSB.ToString
        sOptions = ConfigParse.XMLizer("HWOPTIONS", sOptions, Nothing, "")

        oSB = New StringBuilder
        For Each oROM As String In inst.Roms
            ' Each ROM entry is expected as id:value. The history placeholder "No ROMs in history
            ' file:00.00" becomes a ROM element with id "No ROMs in history file" and content
            ' 00.00.
            Dim arr As String() = oROM.Split(":")
            oSB.AppendLine(ConfigParse.XMLizer("ROM", arr(1), "id", arr(0)))
        Next
        sRoms = oSB.ToString
        sRoms = ConfigParse.XMLizer("ROMS", sRoms, Nothing, "")

        'serial number of modules is serial number of each board.  Need to rethink this.
        sModules = ""
        ' Each module becomes a BOARD element with serialnumber taken from BoardSerial, holding
        ' part number, EEPROM, name and status.
        For Each oMod As hwModule In inst.Modules
            oSB = New StringBuilder
            oSB.AppendLine(ConfigParse.XMLizer("PARTNUMBER", oMod.PartNumber, Nothing, ""))
            oSB.AppendLine(ConfigParse.XMLizer("EEPROM", oMod.Eeprom, Nothing, ""))
            oSB.AppendLine(ConfigParse.XMLizer("HWOBJ", oMod.Name, Nothing, ""))
            oSB.AppendLine(ConfigParse.XMLizer("STATUS", oMod.Status, Nothing, ""))
            sModules = sModules & ConfigParse.XMLizer("BOARD", oSB.ToString, "serialnumber", oMod.BoardSerial)
            sModules = sModules & vbNewLine
        Next
        sModules = ConfigParse.XMLizer("BOARDS", sModules, Nothing, "")

        sLicenses = ""
        ' Sorts the list held by inst in place, using the element type's own comparison, so the
        ' licences stay in that order after this call returns.
        inst.Licenses.Sort()
        For Each oLic As LicenseFile In inst.Licenses
            oSB = New StringBuilder
            oSB.AppendLine(ConfigParse.XMLizer("MODELNUMBER", oLic.ModelNumber, Nothing, ""))
            oSB.AppendLine(ConfigParse.XMLizer("REVISION", oLic.Revision, Nothing, ""))
            oSB.AppendLine(ConfigParse.XMLizer("TYPE", oLic.LicenseType, Nothing, ""))
            oSB.AppendLine(ConfigParse.XMLizer("EXPIRES", oLic.Expires, Nothing, ""))
            sLicenses = sLicenses & ConfigParse.XMLizer("LICENSE", oSB.ToString, Nothing, "")
            sLicenses = sLicenses & vbNewLine
        Next
        sLicenses = ConfigParse.XMLizer("LICENSES", sLicenses, Nothing, "")

        sApplications = ""
        inst.Applications.Sort()
        ' Unlike licences, applications are joined with no newline between APPLICATION elements.
        For Each oApp As Application In inst.Applications
            oSB = New StringBuilder
            oSB.AppendLine(ConfigParse.XMLizer("MODELNUMBER", oApp.ModelNumber, Nothing, ""))
            oSB.AppendLine(ConfigParse.XMLizer("DESCRIPTION", oApp.Description, Nothing, ""))
            oSB.AppendLine(ConfigParse.XMLizer("REVISION", oApp.Revision, Nothing, ""))
            sApplications = sApplications & ConfigParse.XMLizer("APPLICATION", oSB.ToString, Nothing, "")
        Next
        sApplications = ConfigParse.XMLizer("APPLICATIONS", sApplications, Nothing, "")

        oSB = New StringBuilder
        oSB.AppendLine(ConfigParse.XMLizer("HOSTNAME", inst.HostName, Nothing, ""))
        oSB.AppendLine(ConfigParse.XMLizer("CURRENTAPP", inst.CurrentApp, Nothing, ""))
        oSB.AppendLine(sOptions)
        oSB.Append(vbNewLine)
        oSB.AppendLine(sRoms)
        oSB.Append(vbNewLine)
        oSB.AppendLine(sModules)
        oSB.Append(vbNewLine)
        oSB.AppendLine(sLicenses)
        oSB.Append(vbNewLine)
        ' The raw licence text is embedded whole as LICENSEDUMP, beside the parsed LICENSES
        ' section.
        oSB.Append(ConfigParse.XMLizer("LICENSEDUMP", inst.LicensesTXT, Nothing, ""))
        oSB.Append(vbNewLine)
        oSB.AppendLine(sApplications)
        oSB.Append(vbNewLine)

        ' Everything above becomes the body of INSTRUMENT, with the serial number as its
        ' attribute.
        sBODY = ConfigParse.XMLizer("INSTRUMENT", oSB.ToString, "serialnumber", inst.SerialNumber)

        'tutversion attribute prevents the rescan of iconfig after SW upgrade.
        'recalc of iconfig will be enabled if there is a mismatch in XCONFIG -> xsl transform.
        Dim ossb As New StringBuilder
        ossb.AppendLine("<?xml version=""1.0"" encoding=""iso-8859-1"" ?>")
        ossb.Append("<XCONFIG ip=""")
        ossb.Append(inst.IP)
        ossb.Append(""" generated=""")
        ' The date is written in year-month-day form, for example 2024-03-07, independent of the
        ' machine's locale.
        ossb.Append(Today.ToString("yyyy-MM-dd"))
        ossb.Append(""" tutversion=""")
        ossb.Append(My.Application.Info.Version)
        ossb.Append(""">")
        ossb.Append(vbNewLine)
        ossb.Append(sBODY)
        ossb.AppendLine("</XCONFIG>")
        Return ossb.ToString
    End Function

    ''' <summary>
    ''' Writes an XML file for an Instrument already filled by fileDiag_FileOk from a history file.
    ''' It returns "&lt;serial&gt;.xml", or "" when no serial number was read. The iconfig argument
    ''' only replaces oInst.Iconfig, and the caller passes an empty string.
    ''' </summary>
    Private Function BuildXconfig_from_HistoryConfig(ByVal oInst As Instrument, ByVal iconfig As String) As String
        Dim osXconfig As String = ""

        ' reset all items in the listview
        txtNotes.Text = "Reading History file..."
        'reset all items in the listview
        For Each itm As ListViewItem In lv1.Items
            itm.BackColor = Color.Empty
        Next
        UpdateProgress(40)

        oInst.Iconfig = iconfig
        ' Success is judged by the serial number read from the history file, not by the config
        ' text.
        If oInst.SerialNumber = "" Then
            txtNotes.Text = txtNotes.Text & vbNewLine & "Last operation failed read Iconfig file."
            UpdateProgress(0, True)
            Return osXconfig
        Else
            txtNotes.Text = txtNotes.Text & vbNewLine & "Done."
            txtNotes.Refresh()
        End If

        Try
            UpdateProgress(50)
            ' Clearing these keeps the revision and licence text out of the output, matching the
            ' message shown next.
            oInst.Tarev = ""
            oInst.LicensesTXT = ""
            txtNotes.Text = txtNotes.Text & vbNewLine & "Converted config does not have SW or licenses.  Use LAN connect for complete config."
            txtNotes.Refresh()
        Catch ex As Exception
            UpdateProgress(0, True)
            txtNotes.Text = txtNotes.Text & vbNewLine & "Last operation failed parse Iconfig file."
            MsgBox("There was an error parsing your iconfig file. The file appears corrupt or invalid. Verify file is native iconfig and try again.", MsgBoxStyle.Critical, "Invalid iConfig File")
            Return ""
        End Try

        'save instrument to xml file in Documents
        SaveSettings()
        osXconfig = BuildXconfig(oInst)

        'set save directory
        Dim CSI As ExpTreeLib.CShItem
        Dim sSaveFolder As String
        CSI = ExpTree1.SelectedItem
        If CSI.IsFolder = True Then
            sSaveFolder = CSI.Path
        Else
            sSaveFolder = My.Settings.FileStore
        End If
        'save to file
        Dim sw As StreamWriter
        sw = My.Computer.FileSystem.OpenTextFileWriter(XconfigPath(sSaveFolder, oInst.SerialNumber), False, System.Text.Encoding.Default)
        sw.Write(osXconfig)
        sw.Close()
        'then refresh the tree view 
        ExpTree1.RefreshTree(Nothing)
        'enable the view report button
        'check if file was actually saved before enabling the button
        Dim sFullFileName As String = XconfigPath(sSaveFolder, oInst.SerialNumber)
        If My.Computer.FileSystem.FileExists(sFullFileName) Then
            btnViewTreeConfig.Enabled = True
            txtNotes.Text = txtNotes.Text & vbNewLine & "Xconfig " & oInst.SerialNumber & ".xml generated."
            txtNotes.Refresh()
        End If

        UpdateProgress(90)
        Return (oInst.SerialNumber & ".xml")
    End Function

    ''' <summary>
    ''' Builds the full path of &lt;serial&gt;.xml inside sFolder. It refuses any serial that
    ''' resolves outside that folder.
    ''' </summary>
    Private Shared Function XconfigPath(ByVal sFolder As String, ByVal sSerial As String) As String
        'builds the xml file name for a serial number and keeps it inside the save folder
        Dim sBase As String = Path.GetFullPath(sFolder).TrimEnd(Path.DirectorySeparatorChar) & Path.DirectorySeparatorChar
        Dim sFull As String = Path.GetFullPath(Path.Combine(sBase, sSerial & ".xml"))
        If Not sFull.StartsWith(sBase, StringComparison.OrdinalIgnoreCase) Then
            Throw New IOException("Invalid serial number for file name: " & sSerial)
        End If
        Return sFull
    End Function

    ''' <summary>
    ''' Parses serial, host name, current app, options, ROMs and modules from inst.Iconfig. It fills
    ''' Licenses and Applications from their own text fields, and moves the bar from 60 to 80 as it
    ''' goes.
    ''' </summary>
    Private Function SetupInstrument(ByVal inst As Instrument) As Instrument
        inst.SerialNumber = ConfigParse.getSerialNumber(inst.Iconfig)
        inst.HostName = ConfigParse.getHostname(inst.Iconfig)
        inst.CurrentApp = ConfigParse.getCurrentapp(inst.Iconfig)
        inst.Options = ConfigParse.getHWoptions(inst.Iconfig)
        inst.Roms = ConfigParse.getROMs(inst.Iconfig)
        inst.Modules = ConfigParse.getModules(inst.Iconfig)
        UpdateProgress(60)
        ' No licence text gives an empty list rather than a parse call, so BuildXconfig still
        ' finds a list to sort.
        If inst.LicensesTXT = "" Then
            inst.Licenses = New ArrayList
        Else
            inst.Licenses = ConfigParse.getLicenses(inst.LicensesTXT)
        End If
        UpdateProgress(70)

        If inst.Tarev = "" Then
            inst.Applications = New ArrayList
        Else
            inst.Applications = ConfigParse.getSoftwareApplications(inst.Tarev)
        End If
        UpdateProgress(80)

        Return inst
    End Function

    ''' <summary>
    ''' Saves the current address plus every non-blank, non-duplicate combo entry, sorted, as the
    ''' address history.
    ''' </summary>
    Private Sub SaveSettings()
        'save IP to registry
        If My.Settings.lastIPAddr Is Nothing = False Then
            My.Settings.lastIPAddr.Clear()
        End If
        Dim oArrList As New ArrayList
        oArrList.Add(txtIP.Text)
        For Each Obj As Object In txtIP.Items
            If (oArrList.Contains(Obj) = False) And (Obj.ToString = "" = False) Then
                oArrList.Add(Obj)
            End If
        Next
        oArrList.Sort()
        My.Settings.lastIPAddr = oArrList

        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' The history is saved again on close, so an address typed but never used for a connection is
    ''' kept.
    ''' </summary>
    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        SaveSettings()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Both open buttons share fileDiag, and only the filter differs. fileDiag_FileOk picks its
    ''' path from the chosen file's extension.
    ''' </summary>
    Private Sub btnGetFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetFile.Click
        If My.Settings.lastBrowse = "" Then
            ' The dialog starts in the last folder a file was read from, or in the default store
            ' when none is saved yet.
            fileDiag.InitialDirectory = My.Settings.FileStore
        Else
            fileDiag.InitialDirectory = My.Settings.lastBrowse
        End If
        fileDiag.Filter = "Config files (*.htm, *.html)|*.htm;*.html"
        fileDiag.ShowDialog()
    End Sub

    Private Sub btnOpenHistory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenHistory.Click
        If My.Settings.lastBrowse = "" Then
            fileDiag.InitialDirectory = My.Settings.FileStore
        Else
            fileDiag.InitialDirectory = My.Settings.lastBrowse
        End If
        fileDiag.Filter = "History files (*.txt)|*.txt"
        fileDiag.ShowDialog()
    End Sub

    ''' <summary>
    ''' Runs when a file is accepted in fileDiag. A .txt file is read as a history file into an
    ''' Instrument. Any other file is read whole as config text. Either path writes an XML file, and
    ''' the file name returned is then highlighted in lv1.
    ''' </summary>
    Private Sub fileDiag_FileOk(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles fileDiag.FileOk
        ClearLabels()
        txtConfigFile.Text = fileDiag.FileName
        'clear the progress bar
        UpdateProgress(10)

        Dim sXconfig As String
        Dim sIconfig As String
        Try
            ' The extension is compared in lower case, so .TXT also takes the history path.
            If LCase(fileDiag.FileName).EndsWith(".txt") Then
                Dim oInstrument As New Instrument("")
                Dim sr As System.IO.StreamReader
                sr = My.Computer.FileSystem.OpenTextFileReader(fileDiag.FileName, System.Text.Encoding.Default)
                Dim line As String = ""
                Dim lineno As Int16 = 0
                sIconfig = ""
                While sr.EndOfStream = False
                    line = sr.ReadLine
                    Select Case lineno
                        Case 0
                            If line.IndexOf("8960 Series 10 E5515") < 0 Then
                                sr.Close()
                                Throw New System.Exception("Invalid history file")
                            End If
                            oInstrument.HostName = line
                        Case 1
                            oInstrument.SerialNumber = line
                        Case 2
                            oInstrument.Options = New ArrayList
                            oInstrument.Options.AddRange(line.Split(","))
                        Case 3
                            oInstrument.CurrentApp = line
                            oInstrument.Modules = New ArrayList
                            oInstrument.Roms = New ArrayList
                            oInstrument.Roms.Add("No ROMs in history file:00.00")
                            oInstrument.Licenses = New ArrayList
                            oInstrument.Applications = New ArrayList
                        Case Else
                            Dim arr As String() = line.Split(",")
                            ' Each later line must be exactly name,suffix. For "BASEBAND,123", the
                            ' second constructor argument becomes E5515123, and the name is passed
                            ' twice.
                            If arr.Length = 2 Then
                                Dim xMod As New hwModule("", "E5515" & arr(1), arr(0), arr(0), "BOARD ID OK")
                                ' Both generator variants are mapped to one plain name.
                                xMod.Name = Replace(xMod.Name, "TDMA BASEBAND GENERATOR", "BASEBAND GENERATOR")
                                xMod.Name = Replace(xMod.Name, "ROM BASEBAND GENERATOR", "BASEBAND GENERATOR")
                                oInstrument.Modules.Add(xMod)
                            Else
                                'stop reading at the first line that is not a module entry
                                Exit While
                            End If
                    End Select
                    lineno += 1
                End While

                'finished reading history file
                sr.Close()
                ' sIconfig is still empty here; oInstrument already holds everything read from the
                ' history file.
                sXconfig = BuildXconfig_from_HistoryConfig(oInstrument, sIconfig)
            Else
                ' Any non-.txt file is read whole as config text and handed to
                ' BuildXconfig_from_Iconfig.
                sIconfig = My.Computer.FileSystem.ReadAllText(fileDiag.FileName, System.Text.Encoding.Default)
                sXconfig = BuildXconfig_from_Iconfig(sIconfig)
            End If

            UpdateProgress(30)

            ' A non-empty result is the written file's name, so only a success updates the saved
            ' browse folder and the list highlight.
            If sXconfig <> "" Then
                'save settings to registry
                My.Settings.lastBrowse = Mid(fileDiag.FileName, 1, InStrRev(fileDiag.FileName, "\"))
                My.Settings.Save()
                UpdateProgress(100)

                For Each itm As ListViewItem In lv1.Items
                    ' Display names can hide the extension. ".xml" is appended first, so the
                    ' substring match with the returned file name can succeed.
                    If itm.Text.IndexOf(".xml") < 0 Then
                        itm.Text = itm.Text & ".xml"
                    End If
                    If itm.Text.IndexOf(sXconfig) > -1 Then
                        itm.Selected = True
                        itm.BackColor = Color.Yellow
                        lv1.FocusedItem = itm
                    End If
                Next
                If lv1.SelectedItems.Count > 0 Then
                    lv1.SelectedItems(0).EnsureVisible()
                End If
                txtNotes.SelectionStart = txtNotes.TextLength
                txtNotes.ScrollToCaret()
            Else
                'Progress bar at zero
                UpdateProgress(0, True)
            End If
        Catch ex As Exception
            UpdateProgress(0, True)
            txtNotes.Text = txtNotes.Text & vbNewLine & "Failed to read file and populate list."
            MsgBox("There was an error reading your config file. Verify file is valid and try again.", MsgBoxStyle.Critical, "Invalid iConfig File")
        End Try
        'end: process iconfig file

    End Sub

    ''' <summary>
    ''' Transforms the selected list file with xconfigtemplate.xsl from the program folder and opens
    ''' the HTML result. Both the list selection and the tree selection are read here.
    ''' </summary>
    Private Sub btnViewTreeConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewTreeConfig.Click
        Dim SI As ExpTreeLib.CShItem = lv1.SelectedItems(0).Tag
        Dim xconfigFileName As String = SI.Path
        Dim iTempFile As String
        ' The temporary name comes from the folder selected in the tree, not from the file. Every
        ' file viewed from one folder therefore reuses the same HTML path.
        iTempFile = My.Computer.FileSystem.SpecialDirectories.Temp & "\" & ExpTree1.SelectedItem.GetFileName() & ".html"

        ConfigParse.XMLtransform(xconfigFileName, My.Application.Info.DirectoryPath & "\xconfigtemplate.xsl", iTempFile)
        'open the file in the browser
        If My.Computer.FileSystem.FileExists(iTempFile) Then
            DesktopOpener.Start(iTempFile)
        Else
            MsgBox("The Xconfig file was not found.", MsgBoxStyle.Critical, "TUT Xconfig Error")
            btnViewTreeConfig.Enabled = False
            btnDelete.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Works like btnViewTreeConfig_Click but uses iconfigtemplate.xsl, giving the other report
    ''' form.
    ''' </summary>
    Private Sub btnViewIconfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewIconfig.Click
        Dim SI As ExpTreeLib.CShItem = lv1.SelectedItems(0).Tag
        Dim xconfigFileName As String = SI.Path
        Dim iTempFile As String
        iTempFile = My.Computer.FileSystem.SpecialDirectories.Temp & "\" & ExpTree1.SelectedItem.GetFileName() & ".html"

        ConfigParse.XMLtransform(xconfigFileName, My.Application.Info.DirectoryPath & "\iconfigtemplate.xsl", iTempFile)
        'open the file in the browser
        If My.Computer.FileSystem.FileExists(iTempFile) Then
            DesktopOpener.Start(iTempFile)
        Else
            MsgBox("The iconfig file was not found.", MsgBoxStyle.Critical, "TUT iconfig conversion Error")
            btnViewIconfig.Enabled = False
            btnDelete.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Deletes the selected list file after a Yes/No prompt. It refreshes the tree only when the
    ''' file still existed.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        'user deletes selected file
        Dim SI As ExpTreeLib.CShItem = lv1.SelectedItems(0).Tag
        Dim xconfigFileName As String = SI.Path
        If MsgBox("Are you sure you want to delete " & SI.GetFileName & "?", MsgBoxStyle.YesNo, _
            "Delete Xconfig File Confirmation") = MsgBoxResult.Yes Then
            If My.Computer.FileSystem.FileExists(xconfigFileName) Then
                'delete file
                My.Computer.FileSystem.DeleteFile(xconfigFileName)
                'then refresh the tree view 
                ExpTree1.RefreshTree(Nothing)
            End If
        End If
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        ExpTree1.RefreshTree(Nothing)
    End Sub

    Private Sub btnExplore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExplore.Click
        Dim CSI As ExpTreeLib.CShItem
        CSI = ExpTree1.SelectedItem
        ' Opens Windows Explorer on the path of the selected tree node.
        System.Diagnostics.Process.Start("explorer.exe", CSI.Path)
    End Sub

    ''' <summary>
    ''' Fills lv1 when a tree node is selected. It reads the node's folders and files, keeps only
    ''' XML files in the list and starts the icon thread. The buttons stay disabled until
    ''' lv1_MouseUp sees a file that exists.
    ''' </summary>
    Private Sub AfterNodeSelect(ByVal pathName As String, ByVal CSI As ExpTreeLib.CShItem) Handles ExpTree1.ExpTreeNodeSelected

        Dim DirList As New ArrayList
        Dim FileList As New ArrayList

        btnViewTreeConfig.Enabled = False
        btnViewIconfig.Enabled = False
        btnDelete.Enabled = False

        LastSelectedCSI = CSI ' store the last selected item

        ' The computer node only lists its drives and folders.
        If CSI.DisplayName.Equals(ExpTreeLib.CShItem.strMyComputer) Then
            DirList = CSI.GetDirectories(True)
        Else
            DirList = CSI.GetDirectories(True)
            FileList = CSI.GetFiles()
        End If

        Dim itemCount As Integer = DirList.Count + FileList.Count

        ' Blocks until the last icon thread has finished. That thread holds a copy of the current
        ' items, so the list must not be cleared under it.
        IconsLoaded.WaitOne()
        If itemCount > 0 Then
            ' sort the arraylists
            DirList.Sort()
            FileList.Sort()

            ' display the item count
            statLabel.Text = (pathName & "                 " & DirList.Count & _
                " Directories " & FileList.Count & " Files")

            ' create a combined list for easy adding to the listview
            Dim combList As New ArrayList(itemCount)
            combList.AddRange(DirList)
            combList.AddRange(FileList)

            Dim objCSI As ExpTreeLib.CShItem

            Dim oItem As ListViewItem

            lv1.BeginUpdate()
            lv1.Items.Clear()

            For Each objCSI In combList
                oItem = New ListViewItem(objCSI.DisplayName)

                With oItem
                    If objCSI.IsDisk Then
                        .SubItems.Add("")
                    Else
                        ' Items reporting the default date get an empty cell.
                        If objCSI.LastWriteTime = testTime Then
                            .SubItems.Add("")
                        Else
                            .SubItems.Add(objCSI.LastWriteTime)
                        End If
                    End If

                    If Not objCSI.IsDisk And objCSI.IsFileSystem And Not objCSI.IsFolder Then
                        ' Exactly 1024 bytes shows "1024 Bytes". 2048 shows "2 KB", and 1500 shows
                        ' "1 KB" because the format rounds 1.46 to whole units.
                        If objCSI.Length > 1024 Then
                            .SubItems.Add(Format(objCSI.Length / 1024, "#,### KB"))
                        Else
                            .SubItems.Add(Format(objCSI.Length, "##0 Bytes"))
                        End If

                    Else
                        .SubItems.Add("")
                    End If
                    .SubItems.Add(objCSI.TypeName)

                    If objCSI.IsDisk Then
                        .SubItems.Add("")
                    Else
                        If objCSI.LastWriteTime = testTime Then
                            .SubItems.Add("")
                        Else
                            .SubItems.Add(objCSI.LastWriteTime)
                        End If
                    End If

                    ' add a reference to the actual item
                    .Tag = objCSI
                End With

                ' only list XML files
                If Not objCSI.IsDisk And objCSI.IsFileSystem And Not objCSI.IsFolder Then
                    If objCSI.TypeName.IndexOf("XML") > -1 Then
                        lv1.Items.Add(oItem)
                    End If
                End If


            Next

            lv1.EndUpdate()

            ' load the images asynchronously
            LoadLV1Images()
        Else
            ' directory is empty or deleted

            lv1.Items.Clear()
            statLabel.Text = (pathName & " Has No Items")
        End If
    End Sub

    Private Sub lv1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lv1.MouseDoubleClick
        btnViewTreeConfig_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Clears all highlights and then acts on the selected item. A folder re-roots the tree on a
    ''' right click and expands its node on a left click. An existing file enables the view and
    ''' delete buttons.
    ''' </summary>
    Private Sub lv1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lv1.MouseUp
        Dim oItem As ListViewItem
        Dim curCSI As ExpTreeLib.CShItem
        'initialize listview so no items are hightlighted
        For Each oItem In lv1.Items
            oItem.BackColor = Color.Empty
        Next

        ' what item is under the Mouse
        oItem = lv1.GetItemAt(e.X, e.Y)
        ' A click on empty space leaves only the cleared highlights.
        If IsNothing(oItem) Then Return

        If Not IsNothing(lv1.SelectedItems) Then
            ' you could have an event when the selection has changed
            ' or handle the mouse-click to explicitly get the selected items.
            ' do some work now on the selected items
            If lv1.SelectedItems.Count < 1 Then Return
            curCSI = lv1.SelectedItems(0).Tag

            If curCSI.IsFolder Then
                If e.Button = Windows.Forms.MouseButtons.Right Then
                    ' The tree changes below can refill lv1, so the icon thread must finish first.
                    IconsLoaded.WaitOne()
                    ExpTree1.RootItem = curCSI
                ElseIf e.Button = Windows.Forms.MouseButtons.Left Then
                    IconsLoaded.WaitOne()
                    ExpTree1.ExpandANode(curCSI)
                End If
            Else
                'check if file exists
                If My.Computer.FileSystem.FileExists(curCSI.Path) Then
                    'enable show configuration report button
                    btnViewTreeConfig.Enabled = True
                    btnViewIconfig.Enabled = True
                    btnDelete.Enabled = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sorts lv1 by the clicked column. Clicking the same column again reverses the order, and any
    ''' other column starts ascending. The direction is shown as a prefix on the header text.
    ''' </summary>
    Private Sub lv1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lv1.ColumnClick
        ' Determine whether the column is the same as the last column clicked.
        Dim clickedCol As ColumnHeader = lv1.Columns(e.Column)
        Dim order As SortOrder

        ' Set the sort order to ascending by default.
        If m_SortingColumn Is Nothing Then
            order = SortOrder.Ascending
        Else
            ' Set the sort order to descending if the column clicked was the same column
            ' that had been clicked on last.

            If clickedCol.Equals(m_SortingColumn) Then
                ' Reverse the current sort direction.
                If m_SortingColumn.Text.StartsWith("> ") Then
                    ' "> Name" means the last sort was ascending, so this click sorts descending
                    ' and shows "< Name". One more click returns to "> Name".
                    order = SortOrder.Descending
                Else
                    order = SortOrder.Ascending
                End If
            Else
                ' Sort in a new direction.
                order = SortOrder.Ascending
            End If
            ' Remove the old sort indicator.
            m_SortingColumn.Text = m_SortingColumn.Text.Substring(2)
        End If

        ' Display the new sort order.
        m_SortingColumn = clickedCol
        If order = SortOrder.Ascending Then
            m_SortingColumn.Text = "> " & m_SortingColumn.Text
        Else
            m_SortingColumn.Text = "< " & m_SortingColumn.Text
        End If

        ' Create a comparer.
        lv1.ListViewItemSorter = New ListViewComparer(e.Column, order)

        ' Sort.
        lv1.Sort()

    End Sub

    ''' <summary>
    ''' Starts one background thread that looks up shell icons for the items now in lv1.
    ''' </summary>
    Private Sub LoadLV1Images()

        Dim ImgThread As Threading.Thread

        Dim ptrThreadStart As New Threading.ParameterizedThreadStart(AddressOf DoLoadLv)

        ImgThread = New Threading.Thread(ptrThreadStart)
        ' The apartment state can only be set before the thread starts.
        ImgThread.SetApartmentState(Threading.ApartmentState.STA)
        ' Reset comes before Start, so any WaitOne after this point blocks until DoLoadLv sets the
        ' event again.
        IconsLoaded.Reset()
        ' The thread gets a copy of the list's items, taken here on the UI thread.
        ImgThread.Start(New ArrayList(lv1.Items))

    End Sub

    ''' <summary>
    ''' Looks up the icons on the icon thread and leaves setting them to the UI thread, which owns
    ''' the list. IconsLoaded is set even when a step throws.
    ''' </summary>
    Private Sub DoLoadLv(ByVal items As Object)
        Try
            For Each oItem As ListViewItem In items
                ' Looks up the icon index for the shell item stored in the list item's Tag.
                Dim iIcon As Integer = ExpTreeLib.SystemImageListManager.GetIconIndex(oItem.Tag, False, False)
                ' BeginInvoke queues the assignment on the UI thread and returns at once. Each
                ' queued call carries this iteration's item and index.
                lv1.BeginInvoke(New MethodInvoker(Sub() oItem.ImageIndex = iIcon))
            Next
        Catch ex As InvalidOperationException
            ' The list's window is gone, so its items need no icons.
        Finally
            IconsLoaded.Set()
        End Try
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub ConnectToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConnectToolStripMenuItem.Click
        btnRetrieveInstrument_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Switches to connect mode. It clears notes and the bar, unchecks the other modes and shows
    ''' only the connection panel and the view-report button.
    ''' </summary>
    Private Sub mnuDirectConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDirectConnect.Click
        UpdateProgress(0)        ' reset the progress bar
        txtNotes.Text = ""
        mnuXconfigToIconfig.Checked = False
        mnuIConfigToXconfig.Checked = False
        mnuOpenHistoryFile.Checked = False
        Panel1.Visible = True
        Panel2.Visible = False
        Panel4.Visible = False
        btnViewTreeConfig.Visible = True
        btnViewIconfig.Visible = False
    End Sub

    ''' <summary>
    ''' Switches to config-file mode and shows only the file panel and the view-report button.
    ''' </summary>
    Private Sub mnuIConfigToXconfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuIConfigToXconfig.Click
        UpdateProgress(0)        'reset the progress bar
        txtNotes.Text = ""
        mnuDirectConnect.Checked = False
        mnuXconfigToIconfig.Checked = False
        mnuOpenHistoryFile.Checked = False
        Panel2.Visible = True
        Panel1.Visible = False
        Panel4.Visible = False
        btnViewTreeConfig.Visible = True
        btnViewIconfig.Visible = False
    End Sub

    ''' <summary>
    ''' Swaps the view-report button for the iconfig view button and leaves the panels as they were.
    ''' </summary>
    Private Sub mnuXconfigToIconfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuXconfigToIconfig.Click
        UpdateProgress(0)        'reset the progress bar
        txtNotes.Text = ""
        mnuDirectConnect.Checked = False
        mnuIConfigToXconfig.Checked = False
        mnuOpenHistoryFile.Checked = False
        btnViewTreeConfig.Visible = False
        btnViewIconfig.Visible = True
    End Sub

    ''' <summary>
    ''' Switches to history mode. This is the only mode handler that checks its own menu item.
    ''' </summary>
    Private Sub OpenHistoryFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpenHistoryFile.Click
        UpdateProgress(0)        'reset the progress bar
        txtNotes.Text = ""
        mnuOpenHistoryFile.Checked = True
        mnuDirectConnect.Checked = False
        mnuXconfigToIconfig.Checked = False
        mnuIConfigToXconfig.Checked = False
        Panel4.Visible = True
        Panel2.Visible = False
        Panel1.Visible = False
        btnViewTreeConfig.Visible = True
        btnViewIconfig.Visible = False
    End Sub

    Private Sub AboutToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem1.Click
        ' Shows the about form modally.
        frmAbout.ShowDialog()
    End Sub



    Private Sub UpdatesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdatesToolStripMenuItem.Click
        ' Shows the updates form without blocking this window.
        frmUpdates.Show()
    End Sub

    Private Sub UserGuideToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UserGuideToolStripMenuItem.Click
        ' Opens the help file, looked up by name alone.
        Help.ShowHelp(Me, "8960_Config_Reader_Help.chm")
    End Sub

    ''' <summary>
    ''' Treats iValue as a percentage shown on ten boxes named TextBox1 to TextBox10. Zero resets
    ''' all of them, to red when bFlagRed is set. Any other value lights boxes 1 to n green and
    ''' leaves higher boxes as they were.
    ''' </summary>
    Public Sub UpdateProgress(ByVal iValue As Integer, Optional ByVal bFlagRed As Boolean = False)
        'populate the power-on progress indicator
        Dim txtBox As TextBox
        ' The quotient is rounded back to Integer, so 50 lights five boxes and 100 lights all ten.
        iValue = iValue / 10
        If iValue = 0 Then
            'reset the progress bar
            For i As Integer = 1 To 10
                ' The Find call searches child controls too, so the boxes can sit inside panels.
                txtBox = CType(Me.Controls.Find("TextBox" & i.ToString, True)(0), TextBox)
                If txtBox Is Nothing Then
                    'do nothing
                Else
                    If bFlagRed Then
                        txtBox.BackColor = Color.Red
                    Else
                        txtBox.BackColor = SystemColors.Control
                    End If
                    txtBox.Refresh()
                End If
            Next
        Else
            For i As Integer = 1 To iValue
                txtBox = CType(Me.Controls.Find("TextBox" & i.ToString, True)(0), TextBox)
                If txtBox Is Nothing Then
                    'do nothing
                Else
                    txtBox.BackColor = Color.GreenYellow
                    txtBox.Refresh()
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Lets the user pick a custom folder, saves it and roots the tree there. Cancelling changes
    ''' nothing.
    ''' </summary>
    Private Sub btnCustomFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCustomFolder.Click
        With FolderBrowserDialog1
            .RootFolder = Environment.SpecialFolder.Desktop
            If .ShowDialog() <> DialogResult.OK Then Exit Sub
            txtCustomPath.Text = .SelectedPath
            'populate the custom tree with the re-directed new path
            My.Settings.CustomFileStore = .SelectedPath
            My.Settings.Save()
            ClearLabels()
            Dim CSI As New ExpTreeLib.CShItem(.SelectedPath)
            ExpTree1.RootItem = CSI
        End With

    End Sub

    ''' <summary>
    ''' Tab 0 roots the tree at the default store. Tab 1 roots it at the custom folder if one is set
    ''' and still exists. Otherwise the list is just cleared.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        Dim xPath As String = ""
        Select Case TabControl1.SelectedIndex
            Case Is = 0
                'display the app FileStore data
                xPath = My.Settings.FileStore

            Case Is = 1
                'display the custom FileStore data
                If My.Settings.CustomFileStore = "" = False And My.Computer.FileSystem.DirectoryExists(My.Settings.CustomFileStore) Then
                    txtCustomPath.Text = My.Settings.CustomFileStore
                    xPath = txtCustomPath.Text
                End If
        End Select
        If xPath <> "" Then
            Dim CSI As New ExpTreeLib.CShItem(xPath)
            ExpTree1.RootItem = CSI
        Else
            lv1.Items.Clear()
        End If
    End Sub

End Class
