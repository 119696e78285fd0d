' Extracts instrument details from plain-text pages and builds or processes XML. The single-value
' getters each find a label, slice the text up to the next line break and trim it. The list
' getters repeat that line by line to fill ArrayLists of strings or of hwModule, LicenseFile or
' Application records. Offsets come from zero-based IndexOf but are passed to one-based Mid, and
' the +1 steps in each method convert between the two. StripHTML turns HTML into text broken into
' lines at block tags, and XMLizer, XMLtransform and CreateXSDfromXML build, transform and
' describe XML; every member is Shared and no state is kept between calls.
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Xml
Imports System.IO

Public Class ConfigParse

    Public Shared Function getIP(ByVal iconfig As String) As String

        Dim StartLoc As Int16
        Dim EndLoc As Int16
        Dim temp As String
        temp = ""
        ' IP Address
        Dim strFind As String
        strFind = "http://"
        StartLoc = iconfig.IndexOf(strFind)
        If StartLoc > -1 Then
            StartLoc = StartLoc + Len(strFind) + 1
            EndLoc = iconfig.IndexOf("/", StartLoc)
            EndLoc = EndLoc + 1
            temp = Mid(iconfig, StartLoc, EndLoc - StartLoc)
        Else

            temp = "None found"
        End If
        Return Trim(temp)

    End Function

    ''' <summary>
    ''' Returns the rest of the line after "Serial Number: ", trimmed.
    ''' </summary>
    Public Shared Function getSerialNumber(ByVal iconfig As String) As String

        Dim StartLoc As Int16
        Dim EndLoc As Int16
        Dim temp As String
        temp = ""
        Dim strfind As String
        strfind = "Serial Number: "
        StartLoc = iconfig.IndexOf(strfind)
        ' Taken as one-based, index plus label length points at the label's trailing space, so the
        ' slice starts one character early and Trim removes that space. For "Serial Number: ABC"
        ' followed by CRLF at index 18, StartLoc is 15 and EndLoc is 19, and Mid(iconfig, 15, 4)
        ' gives " ABC".
        StartLoc = StartLoc + Len(strfind)
        EndLoc = iconfig.IndexOf(vbCrLf, StartLoc)
        ' Adding one makes EndLoc the one-based position of the CR, so the slice length stops just
        ' before the line break.
        EndLoc = EndLoc + 1

        temp = Mid(iconfig, StartLoc, EndLoc - StartLoc)
        Return Trim(temp)

    End Function

    ''' <summary>
    ''' Returns the whole line that holds the first occurrence of the marker text, starting at the
    ''' marker, with CR and LF removed and outer spaces trimmed.
    ''' </summary>
    Public Shared Function getHostname(ByVal iconfig As String) As String
        Dim StartLoc As Int16
        Dim EndLoc As Int16
        Dim temp As String
        temp = ""
        Dim strfind As String
        strfind = "Agilent"
        StartLoc = iconfig.IndexOf(strfind)
        ' Read as a one-based position, a zero-based index points at the character before the
        ' marker. At index 0 there is no such character, so the start is moved to 1.
        If StartLoc = 0 Then
            StartLoc = StartLoc + 1
        End If
        EndLoc = iconfig.IndexOf(vbCrLf, StartLoc)
        EndLoc = EndLoc + 1

        temp = Mid(iconfig, StartLoc, EndLoc - StartLoc)

        ' The slice can begin with the character before the marker, which may be the previous
        ' line's LF; these replacements drop any LF or CR caught in it.
        temp = temp.Replace(vbLf, "")
        temp = temp.Replace(vbCr, "")

        Return Trim(temp)
    End Function

    ''' <summary>
    ''' Uses the same arithmetic as getSerialNumber: the slice runs from the trailing space of
    ''' "Current Test Application: " to just before the next CRLF, then is trimmed.
    ''' </summary>
    Public Shared Function getCurrentapp(ByVal iconfig As String) As String
        Dim StartLoc As Int16
        Dim EndLoc As Int16
        Dim temp As String
        temp = ""
        Dim strFind As String

        strFind = "Current Test Application: "
        StartLoc = iconfig.IndexOf(strFind)
        StartLoc = StartLoc + Len(strFind)
        EndLoc = iconfig.IndexOf(vbCrLf, StartLoc)
        EndLoc = EndLoc + 1

        temp = Mid(iconfig, StartLoc, EndLoc - StartLoc)

        Return Trim(temp)
    End Function

    ''' <summary>
    ''' Returns the comma-separated entries that follow "Instrument Options Installed: ", each
    ''' trimmed and kept in order. For example, "...: A, B" gives A and B. An empty option line
    ''' still yields one empty string, because Split returns at least one element.
    ''' </summary>
    Public Shared Function getHWoptions(ByVal iconfig As String) As ArrayList
        Dim StartLoc As Int16
        Dim EndLoc As Int16
        Dim temp As String
        temp = ""
        Dim arrHWoptions As ArrayList
        arrHWoptions = New ArrayList
        Dim strFind As String

        strFind = "Instrument Options Installed: "
        StartLoc = iconfig.IndexOf(strFind)
        StartLoc = StartLoc + Len(strFind)
        EndLoc = iconfig.IndexOf(vbCrLf, StartLoc)
        EndLoc = EndLoc + 1

        temp = Mid(iconfig, StartLoc, EndLoc - StartLoc)
        Dim HWoptions() As String
        HWoptions = temp.Split(","c)
        ' temp is reused as the loop variable, since the sliced line is no longer needed once it
        ' has been split.
        For Each temp In HWoptions
            arrHWoptions.Add(Trim(temp))
        Next

        Return arrHWoptions
    End Function

    ''' <summary>
    ''' Collects at most three consecutive lines, beginning with the "HOST BOOT ROM REV: " line.
    ''' Each entry is the whole line, label included, with CR and LF removed.
    ''' </summary>
    Public Shared Function getROMs(ByVal iconfig As String) As ArrayList


        Dim StartLoc As Int16
        Dim EndLoc As Int16
        Dim temp As String
        temp = ""
        Dim arrROMs As ArrayList
        arrROMs = New ArrayList
        Dim strFind As String


        strFind = "HOST BOOT ROM REV: "
        StartLoc = iconfig.IndexOf(strFind)
        ' StartLoc is not moved past the label, so the first slice holds the full label line,
        ' starting one character before the label.
        EndLoc = iconfig.IndexOf(vbCrLf, StartLoc)
        EndLoc = EndLoc + 1
        For I As Integer = 1 To 3

            temp = Mid(iconfig, StartLoc, EndLoc - StartLoc)
            ' The first empty line, or the first line without "BOOT ROM", ends the list, so only
            ' an unbroken run of ROM lines is returned.
            If temp = "" Or temp.IndexOf("BOOT ROM") < 0 Then
                Exit For
            End If

            temp = temp.Replace(vbLf, "")
            temp = temp.Replace(vbCr, "")
            arrROMs.Add(Trim(temp))
            ' EndLoc is the one-based position of the CR, so the next slice starts at that CR and
            ' carries the CRLF before the following line's text; the Replace calls above strip it.
            StartLoc = EndLoc
            EndLoc = iconfig.IndexOf(vbCrLf, StartLoc)
            EndLoc = EndLoc + 1
        Next

        Return arrROMs

    End Function

    Public Shared Function getModules(ByVal iconfig As String) As ArrayList
        ' return structure of hwModules
        ' Returns a split array of strings.  Split after every modulesplit string found in iconfig
        ' Then parses each split module description into a structure and returns the structure.
        Dim StartLoc As Int16
        Dim EndLoc As Int16
        Dim temp As String
        temp = ""
        Dim ModulesFound As ArrayList
        ModulesFound = New ArrayList
        Dim moduleString As String
        moduleString = ""
        Dim module1 As hwModule
        module1 = New hwModule("", "", "", "", "")
        Dim arrOfrequestedinfo As ArrayList
        arrOfrequestedinfo = New ArrayList
        ' Each label is searched from where the previous value ended, so within a block the five
        ' values are read in this order.
        ModulesFound.AddRange(New String() {"EEPROM Name: ", "HwObj Name: ", "P/N: ", "S/N: ", "Status: "})
        moduleString = "Board ID"
        StartLoc = iconfig.IndexOf(moduleString)
        ' The loop runs only when "Board ID" occurs past index 0; otherwise temp stays empty and
        ' an empty list is returned.
        If StartLoc > 0 Then
            temp = "Board ID"
        End If

        ' Starting EndLoc at the first "Board ID" makes the first label search begin inside the
        ' first block.
        EndLoc = StartLoc
        While temp <> ""

            For Each moduleString In ModulesFound

                StartLoc = iconfig.IndexOf(moduleString, EndLoc)
                StartLoc = StartLoc + Len(moduleString)
                EndLoc = iconfig.IndexOf(vbCrLf, StartLoc)
                EndLoc = EndLoc + 1

                ' This slice runs from the label's trailing space to just before the CRLF, the
                ' same as in getSerialNumber.
                temp = Mid(iconfig, StartLoc, EndLoc - StartLoc)
                temp = Trim(temp)

                Select Case moduleString
                    Case "EEPROM Name: "
                        module1.Eeprom = temp
                    Case "HwObj Name: "
                        module1.Name = temp
                    Case "P/N: "
                        module1.PartNumber = temp
                    Case "S/N: "
                        module1.BoardSerial = temp
                    Case "Status: "
                        module1.Status = temp
                End Select
            Next



            ' module1 is replaced after each Add, so the next block's values start from empty
            ' fields.
            arrOfrequestedinfo.Add(module1)
            module1 = New hwModule("", "", "", "", "")
            moduleString = "Board ID"
            ' The next "Board ID" is searched from the end of the last Status value. When none is
            ' left, IndexOf returns -1, which is below EndLoc and ends the loop.
            StartLoc = iconfig.IndexOf(moduleString, EndLoc)
            If StartLoc < EndLoc Then
                temp = ""
            Else
                temp = moduleString
            End If
        End While
        Return arrOfrequestedinfo

    End Function

    ''' <summary>
    ''' Parses license lines into LicenseFile records. Each line is split on single spaces: field 0
    ''' is the type, field 1 the model number, field 3 the revision, and field 4 either contains
    ''' "permanent" or ends in a date. Lines with fewer than five fields are skipped.
    ''' </summary>
    Public Shared Function getLicenses(ByVal licenses As String) As ArrayList

        Dim StartLoc As Int16
        Dim EndLoc As Int16
        Dim temp As String
        temp = ""
        Dim arrLicenses As ArrayList
        arrLicenses = New ArrayList
        Dim tempLicense As LicenseFile
        tempLicense = New LicenseFile("", "", "")
        ' Searching from index 1 and slicing from Mid position 1 takes the first line up to, but
        ' not including, its LF.
        StartLoc = 1
        EndLoc = licenses.IndexOf(vbLf, StartLoc)
        EndLoc = EndLoc + 1
        temp = Mid(licenses, StartLoc, EndLoc - StartLoc)
        'sometimes licenses returns a carriagereturn chr(13) which is preceded by a +
        temp = Regex.Replace(temp, "^[+\n\r\t]", "")
        temp = Trim(temp)
        ' A line that is empty or seven characters or shorter ends parsing, so any lines after it
        ' are never read.
        While temp <> "" And temp.Length > 7
            Dim tempSplit() As String
            ' Splitting on a single space means a run of spaces produces empty fields, which
            ' shifts the field indexes used below.
            tempSplit = temp.Split(" "c)
            If tempSplit.Length >= 5 Then
                tempLicense.LicenseType = Replace(Trim(tempSplit(0)), vbLf, "")

                tempLicense.ModelNumber = Replace(Trim(tempSplit(1)), vbLf, "")
                tempLicense.Revision = Trim(tempSplit(3))
                ' LCase makes the "permanent" test case-insensitive; any other text is treated as
                ' a temporary license that carries an expiry date.
                If LCase(tempSplit(4)).IndexOf("permanent") > -1 Then
                    tempLicense.Status = "Permanent"
                    tempLicense.Expires = Nothing
                Else
                    tempLicense.Status = "Temporary"
                    Try
                        ' Keeps the text after the first comma of field 4, since IndexOf plus 2 is
                        ' the one-based position after the comma. With no comma, IndexOf is -1,
                        ' the start is 1, and the whole field is kept.
                        temp = Mid(tempSplit(4), tempSplit(4).IndexOf(",") + 2)
                        'month/date/year
                        temp = Mid(temp, 5, 2) + "/" + Right(temp, 2) + "/" + Left(temp, 4)
                        ' An eight-character yyyymmdd value is reordered into mm/dd/yyyy and
                        ' converted using the current culture. A failure leaves Expires as the
                        ' constructor set it, while Status stays Temporary.
                        tempLicense.Expires = Convert.ToDateTime(temp)
                    Catch ex As Exception
                        'Do nothing, expires will be blank
                    End Try
                End If
                arrLicenses.Add(tempLicense)
            End If
            ' A new LicenseFile replaces the current one on every pass, whether or not the old one
            ' was added.
            tempLicense = New LicenseFile("", "", "")
            ' EndLoc is the one-based position of the previous LF, which Mid reads as that LF
            ' itself, so every later slice begins with an LF and the regex strips that one leading
            ' character.
            StartLoc = EndLoc
            EndLoc = licenses.IndexOf(vbLf, StartLoc)
            ' When no further LF exists the loop ends, so a last line without a trailing LF is
            ' never parsed.
            If EndLoc = -1 Then
                temp = ""
            Else
                EndLoc = EndLoc + 1
                temp = Mid(licenses, StartLoc, EndLoc - StartLoc)
                'sometimes licenses returns a carriagereturn chr(13) which is preceded by a +
                temp = Regex.Replace(temp, "^[+\n\r\t]", "")
                temp = Trim(temp)
            End If
        End While
        Return arrLicenses
    End Function

    ''' <summary>
    ''' Turns each line after the "Test Applications On This Instrument:" header into an Application
    ''' record from its comma fields: model number, description and revision. Licensed is set when
    ''' the fourth field contains "Licensed"; this match is case-sensitive.
    ''' </summary>
    Public Shared Function getSoftwareApplications(ByVal tarev As String) As ArrayList
        Dim StartLoc As Int16
        Dim EndLoc As Int16
        Dim temp As String
        temp = ""
        Dim arrOfrequestedinfo As ArrayList
        arrOfrequestedinfo = New ArrayList
        Dim TestApp As Application
        TestApp = New Application("", "", "")
        Dim strFind As String
        strFind = "Test Applications On This Instrument:"
        StartLoc = tarev.IndexOf(strFind)
        ' As in getIP, index plus length plus one is the one-based position just after the header.
        ' The first slice is therefore the rest of the header line, up to but not including its
        ' LF.
        StartLoc = StartLoc + Len(strFind) + 1
        EndLoc = tarev.IndexOf(vbLf, StartLoc)
        EndLoc = EndLoc + 1
        temp = Mid(tarev, StartLoc, EndLoc - StartLoc)
        ' A header line that ends at its CR holds no entry; the entries start on the next line.
        If Trim(temp) = vbCr Then
            StartLoc = EndLoc
            EndLoc = tarev.IndexOf(vbLf, StartLoc) + 1
            temp = Mid(tarev, StartLoc, EndLoc - StartLoc)
        End If
        While temp <> ""
            Dim TempSplit() As String
            ' Each line needs at least four comma fields; with fewer, indexing TempSplit(3) throws
            ' IndexOutOfRangeException.
            TempSplit = temp.Split(","c)
            ' Every slice after the first begins at the previous line's LF, so that LF is removed
            ' from the first field.
            TestApp.ModelNumber = Replace(Trim(TempSplit(0)), vbLf, "")

            TestApp.Description = Trim(TempSplit(1))
            TestApp.Revision = Trim(TempSplit(2))
            If TempSplit(3).IndexOf("Licensed") > -1 Then
                TestApp.Licensed = True
            Else
                TestApp.Licensed = False
            End If
            arrOfrequestedinfo.Add(TestApp)
            TestApp = New Application("", "", "")
            StartLoc = EndLoc
            EndLoc = tarev.IndexOf(vbLf, StartLoc)
            If EndLoc = -1 Then
                temp = ""
            Else
                EndLoc = EndLoc + 1
                temp = Mid(tarev, StartLoc, EndLoc - StartLoc)
                ' A blank CRLF line slices as LF followed by CR, so the list ends at the first
                ' blank line. A final line with no LF after it is never read.
                If temp = vbLf & vbCr Then
                    temp = ""
                End If
            End If
        End While
        Return arrOfrequestedinfo
    End Function

    ''' <summary>
    ''' Builds one element as text. For example, XMLizer("a", "b", "k", "v") gives &lt;a
    ''' k="v"&gt;b&lt;/a&gt;, and XMLizer("a", "") gives &lt;a&gt;&lt;/a&gt;. The contents and
    ''' attribute value are appended without escaping, so an XMLizer result can be passed in as
    ''' nested contents.
    ''' </summary>
    Public Shared Function XMLizer(ByVal nodename As String, ByVal nodecontents As String, Optional ByVal attribute As String = Nothing, Optional ByVal attributevalue As String = "") As String
        'wraps node contents with node tags (and attributes)
        'if you want attributes but dont specify either one (or both), i guess we'll just get a blank attribute
        Dim tempString As StringBuilder
        tempString = New StringBuilder()

        tempString.Append("<")
        tempString.Append(nodename)
        If attribute Is Nothing = False Then 'if user wants to include an attribute
            tempString.Append(" ")
            tempString.Append(attribute)
            tempString.Append("=""")
            tempString.Append(attributevalue)
            tempString.Append("""")
        End If
        tempString.Append(">")

        If nodecontents <> "" Then tempString.Append(nodecontents)
        tempString.Append("</")
        tempString.Append(nodename)
        tempString.Append(">")
        Return tempString.ToString
    End Function

    Public Shared Function StripHTML(ByVal MySource As String) As String
        ' Removes HTML tags from a string.
        Dim tempString As String
        ' CR, LF and tab are removed first, for two reasons. The ".*" patterns below do not cross
        ' newlines, so removal lets them span a whole block. It also means the output's line
        ' breaks come only from the tag replacements.
        tempString = Replace(MySource, vbCr, "")
        tempString = Replace(tempString, vbLf, "")
        tempString = Replace(tempString, vbTab, "")

        Dim objRegExp As System.Text.RegularExpressions.Regex

        objRegExp = New System.Text.RegularExpressions.Regex("( )+", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        tempString = objRegExp.Replace(tempString, " ")

        ' The head, script and style tags, opening and closing, are first reduced to bare forms so
        ' the removal patterns need match only <head>, </head> and the like.
        objRegExp = New System.Text.RegularExpressions.Regex("<( )*head([^>])*>", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        tempString = objRegExp.Replace(tempString, "<head>")

        objRegExp = New System.Text.RegularExpressions.Regex("(<( )*(/)( )*head( )*>)", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        tempString = objRegExp.Replace(tempString, "</head>")

        ' The head match is greedy, so it removes everything from the first <head> to the last
        ' </head>. The script and style matches below are lazy, so each block is removed
        ' separately.
        objRegExp = New System.Text.RegularExpressions.Regex("(<head>).*(</head>)", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        tempString = objRegExp.Replace(tempString, "")

        objRegExp = New System.Text.RegularExpressions.Regex("<( )*script([^>])*>", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        tempString = objRegExp.Replace(tempString, "<script>")

        objRegExp = New System.Text.RegularExpressions.Regex("(<( )*(/)( )*script( )*>)", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        tempString = objRegExp.Replace(tempString, "</script>")

        objRegExp = New System.Text.RegularExpressions.Regex("(<script>).*?(</script>)", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        tempString = objRegExp.Replace(tempString, "")

        objRegExp = New System.Text.RegularExpressions.Regex("<( )*style([^>])*>", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        tempString = objRegExp.Replace(tempString, "<style>")

        objRegExp = New System.Text.RegularExpressions.Regex("(<( )*(/)( )*style( )*>)", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        tempString = objRegExp.Replace(tempString, "</style>")

        objRegExp = New System.Text.RegularExpressions.Regex("(<style>).*?(</style>)", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        tempString = objRegExp.Replace(tempString, "")

        ' Table cells become tabs, and br, li, div and tr tags each become one CRLF, which gives
        ' tab-separated rows.
        objRegExp = New System.Text.RegularExpressions.Regex("<( )*td([^>])*>", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        tempString = objRegExp.Replace(tempString, vbTab)

        objRegExp = New System.Text.RegularExpressions.Regex("<( )*br( )*>", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        tempString = objRegExp.Replace(tempString, vbCrLf)

        objRegExp = New System.Text.RegularExpressions.Regex("<( )*li( )*>", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        tempString = objRegExp.Replace(tempString, vbCrLf)

        objRegExp = New System.Text.RegularExpressions.Regex("<( )*div([^>])*>", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        tempString = objRegExp.Replace(tempString, vbCrLf)

        objRegExp = New System.Text.RegularExpressions.Regex("<( )*tr([^>])*>", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        tempString = objRegExp.Replace(tempString, vbCrLf)

        ' Because [^>]* follows the p directly, any opening or closing tag whose name starts with
        ' p, including <pre>, becomes two CRLFs.
        objRegExp = New System.Text.RegularExpressions.Regex("<( )*p([^>])*>", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        tempString = objRegExp.Replace(tempString, vbCrLf & vbCrLf)

        objRegExp = New System.Text.RegularExpressions.Regex("<( )*(/)( )*p([^>])*>", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        tempString = objRegExp.Replace(tempString, vbCrLf & vbCrLf)

        ' Entities are decoded only after this step, so a decoded &lt; or &gt; is not taken for a
        ' tag.
        objRegExp = New System.Text.RegularExpressions.Regex("<[^>]*>", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        tempString = objRegExp.Replace(tempString, "")

        objRegExp = New System.Text.RegularExpressions.Regex("&bull;", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        tempString = objRegExp.Replace(tempString, " * ")

        objRegExp = New System.Text.RegularExpressions.Regex("&lsaquo;", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        tempString = objRegExp.Replace(tempString, "<")

        objRegExp = New System.Text.RegularExpressions.Regex("&rsaquo;", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        tempString = objRegExp.Replace(tempString, ">")

        objRegExp = New System.Text.RegularExpressions.Regex("&trade;", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        tempString = objRegExp.Replace(tempString, "(tm)")

        objRegExp = New System.Text.RegularExpressions.Regex("&frasl;", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        tempString = objRegExp.Replace(tempString, "/")

        objRegExp = New System.Text.RegularExpressions.Regex("&lt;", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        tempString = objRegExp.Replace(tempString, "<")

        objRegExp = New System.Text.RegularExpressions.Regex("&gt;", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        tempString = objRegExp.Replace(tempString, ">")

        objRegExp = New System.Text.RegularExpressions.Regex("&copy;", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        tempString = objRegExp.Replace(tempString, "(c)")

        objRegExp = New System.Text.RegularExpressions.Regex("&reg;", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        tempString = objRegExp.Replace(tempString, "(r)")

        ' Drops any other entity of two to six characters, &amp; included. It must run after the
        ' named replacements.
        objRegExp = New System.Text.RegularExpressions.Regex("&(.{2,6});", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        tempString = objRegExp.Replace(tempString, "")
        ' A CRLF before these labels ends whatever line precedes them, so a getter that reads up
        ' to the next CRLF stops before the label.
        tempString = tempString.Replace("Serial Number:", vbCrLf + "Serial Number:")
        tempString = tempString.Replace("Current Test Application:", vbCrLf + "Current Test Application:")
        Return tempString
    End Function

    Public Shared Sub XMLtransform(ByVal xmlPath As String, ByVal xslPath As String, ByVal destPath As String)
        'transforms xml file at path xmlpath with xsl file at path xslpath and writes results into new file at path destpath

        ' Load the Xml file into the XmlTextReader
        Dim xmlr As XmlTextReader = New XmlTextReader(xmlPath)
        ' Setting XmlResolver to Nothing stops the reader from resolving external resources such
        ' as DTDs or external entities.
        xmlr.XmlResolver = Nothing
        ' Create an XmlTextWriter to specify the output
        Dim xmlw As XmlTextWriter = New XmlTextWriter(destPath, System.Text.Encoding.Default)

        ' Load the Xsl file into the XmlTextReader
        Dim xslr As XmlTextReader = New XmlTextReader(xslPath)
        xslr.XmlResolver = Nothing
        ' Create a new XslCompiledTransform object
        Dim xlst As System.Xml.Xsl.XslCompiledTransform
        ' Only Load and Transform run inside Try, and Finally closes all three files whether or
        ' not they throw. The writer has already created destPath before Try, so after a failure
        ' that file can be left partly written.
        xlst = New System.Xml.Xsl.XslCompiledTransform()
        Try
            ' Load the style sheet containing the transformation rules
            xlst.Load(xslr)
            ' Transform the Xml source file, writing the results to the XmlTextWriter
            xlst.Transform(xmlr, xmlw)
        Finally
            ' Close the open files
            xmlr.Close()
            xmlw.Close()
            xslr.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Reads the file's schema into an empty DataSet, writes that schema to an in-memory
    ''' StringWriter and returns it as XSD text; no file is written.
    ''' </summary>
    Public Shared Function CreateXSDfromXML(ByVal sFilePath As String) As String
        Dim sXmlFile As XmlTextReader
        sXmlFile = New XmlTextReader(sFilePath)
        sXmlFile.XmlResolver = Nothing
        'open xml file

        Dim dstReader As New DataSet
        dstReader.ReadXmlSchema(sXmlFile)
        ' The reader is closed straight after ReadXmlSchema, because the write step needs only the
        ' DataSet.
        sXmlFile.Close()
        'create dataset object to house all of the table data
        Dim oStringWriter As New StringWriter()
        dstReader.WriteXmlSchema(oStringWriter)

        Return oStringWriter.ToString()
    End Function

End Class
