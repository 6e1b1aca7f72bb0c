' Builds an HTML defect report from the rows a query returns, and saves each row's screenshot
' bytes as a numbered PNG in a "<report>_files" folder beside the report. exportToHtml reads the
' rows in order and groups them by defect id. The first row of a defect writes its detail table,
' attachment list and remarks. Every row whose first column holds data adds an image and its
' comment. When the id changes, and again after the last row, the finished defect gets its system
' information and "Identified By" block. The private helpers each append one HTML fragment to the
' StreamWriter that exportToHtml opens, between the opening and closing headers.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports Microsoft.Win32
Imports System.IO
Imports System.Net
Imports System.Reflection
Imports System.Drawing
Imports System.Windows.Forms
Imports ControlVault.MenuSuite
Imports System.Data.SqlTypes
''' <summary>
''' All members are Shared. exportToHtml is the only public entry point, and the other routines
''' write into the writer it passes them.
''' </summary>
Public Class Exporting
    'this method is used to write the common headers for all the exports...
    Private Shared Sub insertOpenHeaders(ByVal sw As StreamWriter, ByVal projectName As String, ByVal StrImgDirName As String)
        sw.WriteLine("<html>")
        sw.WriteLine("<head>")
        sw.WriteLine("<title>Bug Trail</title>")
        sw.WriteLine("<HEAD>")
        sw.WriteLine("<META HTTP-EQUIV=Content-Type CONTENT=text/html; charset=ISO-8859-1>")
        sw.WriteLine("</head>")
        sw.WriteLine("<body>")

        sw.WriteLine("<table width=95% cellpadding=0 cellspacing=0 border=0>")
        sw.WriteLine("<tr>")
        ' The header image is referenced relative to the report, inside the _files folder into
        ' which exportToHtml copies image003.gif before this is called.
        sw.WriteLine("<td><image src= "".\" & StrImgDirName & "\image003.gif"" border=0 align=right></td>")
        sw.WriteLine("</tr>")
        ' The project name is HTML-encoded so that characters such as < or & in the data cannot
        ' break the heading markup.
        sw.WriteLine("<tr><td><h2><u><center>" & WebUtility.HtmlEncode(projectName) & "</center></u></h2></td></tr></table>")
    End Sub

    'this method is used to write common closing for all the exports...
    Private Shared Sub insertCloseHeaders(ByVal sw As StreamWriter)
        sw.WriteLine("</body>")
        sw.WriteLine("</html>")
    End Sub

    'this method is used to export the defects to html format...
    Public Shared Sub exportToHtml(ByVal fileName As String, ByVal query As String, ByVal chkSystemInformation As Boolean)
        ' An empty defectId means no row has been handled yet; after each row it holds that row's
        ' trimmed id, for comparison with the next row.
        Dim defectId As String = ""
        ' imgcount starts at 1 and rises once per row read, so it names the PNG files in row order
        ' and is greater than 1 only once a row has been written.
        Dim imgcount As Long = 1
        Dim linecount As Long = 1
        Dim objcon As IDbConnection
        objcon = sConnection.open_Connection()
        If objcon.State <> ConnectionState.Open Then
            objcon.Open()
        End If
        Dim strImgDirName As String
        Dim strImgDirPath As String
        Dim objcmd As IDbCommand
        Dim objdr As IDataReader
        objcmd = sConnection.Open_Command(query, objcon)
        'get the records
        objdr = objcmd.ExecuteReader()
        strImgDirName = Path.GetFileName(fileName)
        ' The file name must contain ".html" in any case. Example: "C:\out\Report.HTML" gives
        ' "Report", then "Report_files", and the image folder is "C:\out\Report_files".
        strImgDirName = strImgDirName.Substring(0, strImgDirName.ToString.ToLower.LastIndexOf(".html"))
        strImgDirName = strImgDirName + "_files"
        strImgDirPath = Directory.GetParent(fileName).ToString + "\" + strImgDirName
        ' The first row is read here so the page heading can use its project column. The Do loop
        ' handles that row before it calls Read again. With no rows the report holds its headers
        ' alone.
        Dim blnHasRows As Boolean = objdr.Read()
        If Not (objdr Is Nothing) Then
            ' An existing image folder is emptied only when it holds more than one file; a folder
            ' with a single file keeps it.
            If Directory.Exists(strImgDirPath) Then
                Dim strFiles() As String = Directory.GetFiles(strImgDirPath)
                If strFiles.Length > 1 Then
                    Dim i As Integer
                    For i = 0 To (strFiles.Length - 1)
                        File.Delete(strFiles(i))
                    Next i
                End If
            Else
                Directory.CreateDirectory(strImgDirPath)
            End If

            ' Clears the application's Document folder of leftover files before the new images are
            ' written.
            clearProcess(Application.StartupPath & "\")

            ' The header image is copied only when absent, because File.Copy without overwrite
            ' would throw if it already exists.
            If File.Exists(strImgDirPath & "\image003.gif") <> True Then
                File.Copy(Application.StartupPath & "\Document\image003.gif", strImgDirPath & "\image003.gif")
            End If
            Dim sw As StreamWriter
            ' This StreamWriter constructor creates the report or overwrites an existing file at
            ' that path.
            sw = New StreamWriter(fileName)
            'write the requisite header contents..
            Dim defRaisedBy As String = ""
            Dim defSystemInfo As String = ""
            'insert project heading....
            insertOpenHeaders(sw, If(blnHasRows, objdr("project").ToString, ""), strImgDirName)
            Do
                If Not blnHasRows Then Exit Do
                ' A change of id closes the previous defect. Rows for one defect must therefore
                ' arrive together, or that defect is written as separate blocks.
                If defectId <> "" AndAlso defectId <> objdr("defectid").ToString.Trim Then
                    'start the row for the defect id..
                    If chkSystemInformation = True Then
                        InsertSystemInformation(sw, defSystemInfo)
                    End If
                    linecount += imgcount

                    insertIdentifiedBy(sw, defRaisedBy)

                ElseIf defectId = "" Then
                    linecount = 1
                End If

                ' Convert.ToDateTime on a null string returns DateTime.MinValue. That is the value
                ' formatted when the column text is empty.
                Dim dtReportedDate As DateTime = Convert.ToDateTime(CStr(Nothing))
                Dim strReportedDate As String
                If objdr("ReportedDt") IsNot Nothing AndAlso objdr("ReportedDt").ToString() <> "" Then
                    Try
                        ' The column text is parsed with the current culture. If that throws, it
                        ' is handed to BTMainModule.GiveMyDateTime and the result converted
                        ' instead.
                        dtReportedDate = Convert.ToDateTime(String.Format(objdr("ReportedDt").ToString(), "dd-MMM-yyyy"))
                    Catch
                        dtReportedDate = Convert.ToDateTime(BTMainModule.GiveMyDateTime(objdr("ReportedDt").ToString()))
                    End Try


                End If
                ' A data reader returns DBNull rather than Nothing, so this branch formats the
                ' parsed or default date for every row.
                If objdr("ReportedDt") IsNot Nothing Then
                    strReportedDate = Format(dtReportedDate, "dd-MMM-yyyy")
                Else
                    strReportedDate = ""
                End If


                ' Runs once per defect, on the first of its rows, so the detail table, attachments
                ' and remarks are not repeated for the later screenshot rows.
                If defectId = "" OrElse defectId <> objdr("defectid").ToString.Trim Then
                    ' The placeholder text "(select an item from the list)" in module or program,
                    ' in any case, is written as an empty cell.
                    insertBugDetails(sw, objdr("DStatus").ToString(), objdr("project").ToString, objdr("defectid").ToString, strReportedDate.ToString, If(objdr("module").ToString.ToLower = "(select an item from the list)", "", objdr("module").ToString), objdr("DefectSeviarity").ToString, objdr("defectpriority").ToString, objdr("DefectType").ToString, objdr("Reproducible").ToString, If(objdr("program").ToString.ToLower = "(select an item from the list)", "", objdr("program").ToString))
                    'insert the attachment part if any...
                    'fine the attachment part else say no attachments other than the target screen shot...
                    Dim strQuery As String = "Select sFileName from tblDAttachments where DefectId = '" & objdr("defectid").ToString.Replace("'", "''") & "'"
                    Dim dtrattachmentView As DataView
                    dtrattachmentView = sConnection.getView(strQuery)

                    ' If the view is Nothing, the whole attachment section is skipped. A view with
                    ' no rows still prints a count of 0.
                    If Not dtrattachmentView Is Nothing Then
                        If dtrattachmentView.Count <> 0 Then
                            'write the other attachments...
                            OtherAttachments(sw, dtrattachmentView.Count.ToString)
                            MyLineBreaker(sw)
                            Dim i As Integer = 0
                            For i = 0 To dtrattachmentView.Count - 1
                                'write the other attachments count and names...
                                OtherAttachmentsList(sw, Convert.ToString(i + 1), dtrattachmentView(i)("sFileName").ToString)

                            Next i
                            MyLineBreaker(sw)
                        Else
                            'write the dtrAttachView.Count
                            OtherAttachments(sw, dtrattachmentView.Count.ToString)

                            'write The Line Break
                            MyLineBreaker(sw)
                        End If
                    End If

                    ' The heading is written for every defect, even when the remarks that follow
                    ' are empty.
                    insertScenario(sw)


                    'insert the remarks...

                    insertRemarks(sw, objdr("remarks").ToString, Convert.ToInt32(linecount))
                    'write a line break here...
                    MyLineBreaker(sw)
                End If

                ' The first column of the query is treated as the screenshot. Only rows where it
                ' is not DBNull write an image; every row updates defectId, the reporter and the
                ' system information.
                If objdr(0).GetType IsNot Type.GetType("System.DBNull") Then
                    'save the image to disk and insert the record into the table...
                    saveImgToDisk(CType(objdr("imgData"), Byte()), strImgDirPath & "\" & imgcount.ToString & ".png")
                    'insert the image into the file...
                    insertImage(".\" & strImgDirName & "\" & imgcount.ToString & ".png", sw)
                    ' Each screenshot is followed by that row's comment, split into list items by
                    ' insertRemarks.
                    insertRemarks(sw, objdr("comment").ToString, Convert.ToInt32(linecount))
                End If

                    defectId = objdr("defectid").ToString.Trim
                    imgcount += 1

                    ' The reporter shown is the one on the defect's last row.
                    defRaisedBy = GetDisplayName(objdr("username").ToString())

                    If chkSystemInformation = True Then
                        ' A DBNull value leaves defSystemInfo unchanged, so it still holds the
                        ' last non-null text read, which may belong to an earlier defect.
                        If objdr("sysinformation") IsNot Nothing AndAlso objdr("sysinformation").GetType().Name <> "DBNull" Then
                            defSystemInfo = objdr("sysinformation").ToString()
                        End If
                    End If

            Loop While objdr.Read

            ' An imgcount above 1 means at least one row was written, so the last
            ' defect still needs its closing section here.
            If imgcount > 1 Then
                'start the row for the defect id..
                If chkSystemInformation = True Then
                    InsertSystemInformation(sw, defSystemInfo)
                End If
                insertIdentifiedBy(sw, defRaisedBy)
                linecount = linecount + imgcount
            End If
            ' The closing tags come after the last defect block. Closing the writer flushes the
            ' buffered HTML to disk.
            insertCloseHeaders(sw)
            sw.Close()
        End If
    End Sub

    'this method is used to save the image to disk...
    Private Shared Sub saveImgToDisk(ByVal bData As Byte(), ByVal path As String)
        ' The Document folder under the application path is created if needed. The image itself is
        ' written to the given path, which lies in the report's _files folder.
        If Directory.Exists(Application.StartupPath.ToString & "\Document\") <> True Then _
                Directory.CreateDirectory(Application.StartupPath & "\Document\")
        ' FileMode.Create replaces any file already at this path, so a rerun overwrites images
        ' with the same number.
        Dim fStrem As New FileStream(path, FileMode.Create)
        fStrem.Write(bData, 0, bData.Length)
        fStrem.Close()
    End Sub

    'this method is used to insert images...
    Private Shared Sub insertImage(ByVal strPath As String, ByVal sw As StreamWriter)
        Dim intWidth As Integer
        Dim intHeight As Integer

        ' Multiplication binds tighter than \, so this is (width - 30) \ 3. For a 1920 by 1040
        ' working area, that gives 1890 \ 3 = 630 wide and 1010 \ 3 = 336 high.
        intWidth = CInt(Fix((Screen.PrimaryScreen.WorkingArea.Width - 30) \ 2 * 1.5))
        intHeight = CInt(Fix((Screen.PrimaryScreen.WorkingArea.Height - 30) \ 2 * 1.5))

        sw.WriteLine("<image src= """ & strPath & """ border=0 align=center width='" & intWidth & "'height='" & intHeight & "'><p></p><p></p>")

    End Sub

    'this method is used to insert the remarks...
    Private Shared Sub insertRemarks(ByVal sw As StreamWriter, ByVal remarks As String, ByVal start As Integer)
        ' Empty or whitespace-only text writes nothing, not even the list tags.
        If remarks.Trim = "" Then
            Exit Sub
        End If
        Dim strSplit() As String
        Dim strtemp As String = remarks
        ' Only angle brackets are escaped here, so markup in the text shows as text.
        strtemp = strtemp.Replace("<", "&lt;")
        strtemp = strtemp.Replace(">", "&gt;")
        ' CR and LF are separate split characters. "a" CR LF "b" gives "a", "", "b", and the empty
        ' piece is dropped below, leaving two items.
        strSplit = strtemp.Split((Chr(13) & Chr(10)).ToCharArray())

        If strSplit.Length > 0 Then
            sw.WriteLine("<ol valign=top start=1>")
            Dim i As Integer
            For i = 0 To (strSplit.Length - 1)
                If strSplit(i).Trim <> "" Then
                    sw.WriteLine("<li>" & strSplit(i) & "</li>")
                End If
            Next i
            sw.WriteLine("</ol><br><p>")
        End If
    End Sub

    Private Shared Sub insertScenario(ByVal sw As StreamWriter)
        sw.WriteLine("<b>Scenario & Issue </b>")
    End Sub

    Private Shared Sub MyLineBreaker(ByVal sw As StreamWriter)
        ' An empty bold element followed by a break is used as a vertical spacer.
        sw.WriteLine("<b> </b><br>")
    End Sub

    Private Shared Sub OtherAttachments(ByVal sw As StreamWriter, ByVal strAttCount As String)
        ' The count is written as passed, so a defect with no attachments shows 0.
        sw.WriteLine("<b>Other Attachments :</b>" & strAttCount & "<br>")
    End Sub

    Private Shared Sub OtherAttachmentsList(ByVal sw As StreamWriter, ByVal intId As String, ByVal strAttName As String)
        'This method is used To write the Master Attachment details To the html file
        sw.WriteLine("<b>" & intId & ". </b>" & WebUtility.HtmlEncode(strAttName) & "<br>")

    End Sub

    Private Shared Sub imageAttached(ByVal sw As StreamWriter, ByVal strAttached As String)
        sw.WriteLine("<b>Image Attached (Y/N):</b>" & strAttached & "<br>")
    End Sub

    'used to insert the bug details...
    Private Shared Sub insertBugDetails(ByVal sw As StreamWriter, ByVal DefStatus As String, ByVal project As String, ByVal DefectId As String, ByVal dt As String, ByVal moduleP As String, ByVal Severity As String, ByVal Priority As String, ByVal DefectType As String, ByVal Reproducible As String, ByVal Form As String)
        ' Every value is encoded once before any markup is written, so the table rows below can
        ' embed them directly.
        DefStatus = WebUtility.HtmlEncode(DefStatus)
        project = WebUtility.HtmlEncode(project)
        DefectId = WebUtility.HtmlEncode(DefectId)
        dt = WebUtility.HtmlEncode(dt)
        moduleP = WebUtility.HtmlEncode(moduleP)
        Severity = WebUtility.HtmlEncode(Severity)
        Priority = WebUtility.HtmlEncode(Priority)
        DefectType = WebUtility.HtmlEncode(DefectType)
        Reproducible = WebUtility.HtmlEncode(Reproducible)
        Form = WebUtility.HtmlEncode(Form)
        ' A bordered two-column table with five rows, pairing the fields as project and id, module
        ' and date, program and type, severity and reproducible, status and priority.
        sw.WriteLine("<table width=95% cellpadding=1 cellspacing=1 border=1>")
        sw.WriteLine("<tr>")
        sw.WriteLine("<td nowrap align=left valign=top class=smallestw  width=25%><b>&nbsp;Project Name&nbsp&nbsp&nbsp&nbsp:&nbsp</b>" & project & "</td>")
        sw.WriteLine("<td nowrap align=left valign=top class=smallestw  width=25%><b>&nbsp;Defect Id&nbsp&nbsp&nbsp&nbsp&nbsp&nbsp&nbsp&nbsp&nbsp&nbsp&nbsp&nbsp:&nbsp</b>" & DefectId & "</td>")
        sw.WriteLine("</tr>")
        sw.WriteLine("<tr>")
        sw.WriteLine("<td nowrap align=left valign=top class=smallestw width=25%><b>&nbsp;Module&nbsp&nbsp&nbsp&nbsp&nbsp&nbsp&nbsp&nbsp&nbsp&nbsp&nbsp&nbsp&nbsp:&nbsp</b>" & moduleP & "</td>")
        sw.WriteLine("<td nowrap align=left valign=top class=smallestw  width=25%><b>&nbsp;Date&nbsp&nbsp&nbsp&nbsp&nbsp&nbsp&nbsp&nbsp&nbsp&nbsp&nbsp&nbsp&nbsp&nbsp&nbsp&nbsp&nbsp&nbsp&nbsp:&nbsp</b>" & dt & "</td>")
        sw.WriteLine("</tr>")
        sw.WriteLine("<tr>")
        sw.WriteLine("<td nowrap align=left valign=top class=smallestw  width=25%><b>&nbsp;Program&nbsp&nbsp&nbsp&nbsp&nbsp&nbsp&nbsp&nbsp&nbsp&nbsp&nbsp&nbsp:&nbsp</b>" & Form & "</td>")
        sw.WriteLine("<td nowrap align=left valign=top class=smallestw  width=25%><b>&nbsp;Defect Type&nbsp&nbsp&nbsp&nbsp&nbsp&nbsp&nbsp:&nbsp</b>" & DefectType & "</td>")
        sw.WriteLine("</tr>")
        sw.WriteLine("<tr>")
        sw.WriteLine("<td nowrap align=left valign=top class=smallestw  width=25%><b>&nbsp;Severity&nbsp&nbsp&nbsp&nbsp&nbsp&nbsp&nbsp&nbsp&nbsp&nbsp&nbsp&nbsp:&nbsp</b>" & Severity & "</td>")
        sw.WriteLine("<td nowrap align=left valign=top class=smallestw  width=25%><b>&nbsp;Reproducible&nbsp&nbsp&nbsp&nbsp&nbsp:&nbsp</b>" & Reproducible & "</td>")
        sw.WriteLine("</tr>")
        sw.WriteLine("<tr>")
        sw.WriteLine("<td nowrap align=left valign=top class=smallestw  width=25%><b>&nbsp;Defect Status&nbsp&nbsp&nbsp:&nbsp</b>" & DefStatus & "</td>")
        sw.WriteLine("<td nowrap align=left valign=top class=smallestw  width=25%><b>&nbsp;Priority&nbsp&nbsp&nbsp&nbsp&nbsp&nbsp&nbsp&nbsp&nbsp&nbsp&nbsp&nbsp&nbsp&nbsp&nbsp:&nbsp</b>" & Priority & "</td>")
        sw.WriteLine("</tr>")
        sw.WriteLine("</table>")
        sw.WriteLine("<br>")
    End Sub

    'this method is used to write the identified by text...
    Private Shared Sub insertIdentifiedBy(ByVal sw As StreamWriter, ByVal strRaisedBy As String)
        sw.WriteLine("<p></p><p></p>")
        sw.WriteLine("<table width=95% cellpadding=1 cellspacing=1 border=1><tr>")
        ' Closes a defect's section. The horizontal rule after this table separates it from the
        ' next defect.
        sw.WriteLine("<td nowrap align=left valign=top class=smallestw width=25%>&nbsp<b>Identified By&nbsp&nbsp&nbsp&nbsp:&nbsp;" & WebUtility.HtmlEncode(strRaisedBy) & "</b></td></tr></table>")
        sw.WriteLine("<hr><br><p></p>")
    End Sub

    Private Shared Sub InsertSystemInformation(ByVal sw As StreamWriter, ByVal sysInformation As String)
        sw.WriteLine("<b>System Parameters</b><br>")
        ' The system text is written without encoding, followed by a break.
        sw.WriteLine(sysInformation & "<br>")
    End Sub

    'this method is used to clear the process... it clear the files and that particular folder...
    'also clears the files..
    Private Shared Sub clearProcess(ByVal dirPath As String)
        ' Lists the Document folder under the path given, which the caller passes with a trailing
        ' backslash.
        Dim strFiles() As String = Directory.GetFiles(dirPath & "Document\")
        Dim i As Integer
        For i = 0 To (strFiles.Length - 1)
            ' InStr returns 0 when the name is absent, which converts to False. So a file is kept
            ' when its full path contains any of the three names, and every other file is deleted.
            If Not Convert.ToBoolean(InStr(strFiles(i), "image003.gif")) _
            AndAlso Not Convert.ToBoolean(InStr(strFiles(i), "header.htm")) _
            AndAlso Not Convert.ToBoolean(InStr(strFiles(i), "document.txt")) Then _
                File.Delete(strFiles(i))
        Next i
        ' File.Delete does not throw when this file is absent.
        File.Delete(dirPath & "document1.txt")
    End Sub

    Private Shared Function GetDisplayName(ByVal strUName As String) As String
        Dim strQuery As String = ""
        Dim dtrDView As DataView
        Dim strDisplayName As String = ""

        ' An empty user name skips the lookup and returns an empty string.
        If strUName <> "" Then
            ' Single quotes are doubled so the name stays inside the SQL string literal.
            strQuery = "Select DisplayName from tblusermaster where username = '" & strUName.Replace("'", "''") & "'"
            dtrDView = sConnection.getView(strQuery)
            If Not (dtrDView Is Nothing) Then
                If dtrDView.Count <> 0 Then
                    ' Only the first matching row is used if several users share the name.
                    strDisplayName = dtrDView(0).Item("DisplayName").ToString
                Else
                    ' A lookup with no rows, like a view that is Nothing, gives an empty display
                    ' name.
                    Return ""
                End If
            End If
        End If
        Return strDisplayName
    End Function

End Class
