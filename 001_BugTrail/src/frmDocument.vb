' Lets the user filter defects by project, module, program and several lookup lists, shows the
' matches in DataGrid1, and exports them. btnDisplay_Click and btnSearch_Click both run the query
' from getQuery1, copy its rows into the shared table dtNew behind a leading serial number, and
' bind that table through setDGStyles. The Excel export then reads the selected grid rows back
' out. The Word export runs getQuery instead, reads one row per defect image, and appends
' Word-styled HTML to a copy of a template through the small writer helpers; closeFile then has
' Word convert the result. Combo Tag values of "N" during rebinding stop the
' project-module-program cascade from firing, and blnDeactivated and blnDoNotRefresh decide when
' activation reloads the lists.
Imports Microsoft.Office.Interop
Imports System.IO
Public Class frmDocument
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Context-menu item for the Excel export. InitializeMe sets its text, adds it to the grid's
    ''' context menu and wires its click handler. DataGrid1_MouseDown enables it only when rows are
    ''' visible.
    ''' </summary>
    Dim mnIExpToExcel As New MenuItem()
    ''' <summary>
    ''' Menu item for the XML export. InitializeMe sets its text and wires mnIExpToXML_Click, but
    ''' adds only the Excel item to the grid's context menu.
    ''' </summary>
    Dim mnIExpToXML As New MenuItem()
    ''' <summary>
    ''' Rows currently shown in DataGrid1, rebuilt by each display or search. Its TableName
    ''' "Document" is the mapping name setDGStyles gives the grid's table style. The Excel export
    ''' checks its row count before reading the grid.
    ''' </summary>
    Dim dtNew As New DataTable("Document")
    ''' <summary>
    ''' ProjectStatus read for the logged-in user in GetUserProjects; its value picks between the
    ''' general project list and the user's own list.
    ''' </summary>
    Dim StrUpStatus As String

    ''' <summary>
    ''' Set when the form loses focus, so the next activation reloads the filter lists and clears
    ''' the grid.
    ''' </summary>
    Dim blnDeactivated As Boolean
    ''' <summary>
    ''' Set after a grid double-click opens the defect log form, so the next activation of this form
    ''' skips its refresh once and keeps the displayed results.
    ''' </summary>
    Dim blnDoNotRefresh As Boolean

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Load runs InitializeMe, which fills every filter list before the user can press Display.
    ''' </summary>
    Private Sub Document_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InitializeMe()
    End Sub

    ''' <summary>
    ''' Clears the global reference held for this form when it closes.
    ''' </summary>
    Private Sub frmDocument_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        p_frmDocument = Nothing
    End Sub

    ''' <summary>
    ''' Runs on every activation. Unless the double-click flag is set, toolbar buttons 9 and 10 are
    ''' disabled, and after a real deactivation dtNew is replaced and GetComboData reloads the lists
    ''' and clears the grid. When the flag is set it is only reset, so returning from the defect log
    ''' form keeps the current results. blnDeactivated stays True in that case, so the activation
    ''' after that refreshes as usual.
    ''' </summary>
    Private Sub frmDocument_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        If Not blnDoNotRefresh Then
            p_frmMain.tlbMain.Buttons(9).Enabled = False
            p_frmMain.tlbMain.Buttons(10).Enabled = False

            If blnDeactivated Then
                blnDeactivated = False
                If Not dtNew Is Nothing Then
                    dtNew = Nothing
                    dtNew = New DataTable("Document")
                End If
                GetComboData()
            End If
            ' Shows this form's caption in the main window's first status-bar panel.
            p_frmMain.StatusBar1.Panels(0).Text = Me.Text
        Else
            blnDoNotRefresh = False
        End If
    End Sub

    Private Sub frmDocument_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate
        blnDeactivated = True
    End Sub

    ''' <summary>
    ''' Filters the same query results as Display by a free-text term. Input containing a single
    ''' quote is refused up front with p_SplChrMsg. A defect row is kept when its Steps text
    ''' contains the term, ignoring case; otherwise it is kept when any image comment stored for
    ''' that defect in tblDLImageDt contains it. An empty term matches every row, because IndexOf of
    ''' an empty string returns 0.
    ''' </summary>
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        If Convert.ToBoolean(txtSearchString.Text.IndexOf("'", 0) = -1) Then
            Dim strSql As String
            Dim strSql1 As String
            Dim dtDt As DataTable = New DataTable("Document")
            Dim dtImg As DataTable = New DataTable()
            ' dtNew is replaced outright, so rows from a previous display never mix with the
            ' search hits.
            dtNew = New DataTable("Document")

            strSql = getQuery1()

            ' All image comments are loaded once and filtered in memory for each defect, rather
            ' than queried once per defect.
            strSql1 = "select Defectid,Comment from tblDLImageDt"

            dtDt = sConnection.getTable(strSql)
            dtImg = sConnection.getTable(strSql1)

            ' The serial-number column comes first, so each source column j lands at index j + 1
            ' in the new row.
            dtNew.Columns.Add("Sl No")
            Dim intJ As Integer
            For intJ = 0 To dtDt.Columns.Count - 1
                dtNew.Columns.Add(dtDt.Columns(intJ).Caption)
            Next

            Dim intK As Integer
            Dim intL As Integer
            Dim intCount As Integer
            intCount = 0

            For intK = 0 To dtDt.Rows.Count - 1

                ' Case-insensitive substring test on the Steps column; "Steps" is the alias
                ' getQuery1 gives the Remarks field.
                If dtDt.Rows(intK)("steps").ToString.ToLower.IndexOf(txtSearchString.Text.ToLower) >= 0 Then
                    Dim nRow As DataRow
                    nRow = dtNew.NewRow()
                    ' intCount numbers only the kept rows, so serial numbers run 1, 2, 3 without
                    ' gaps even when many defects are skipped.
                    nRow("Sl No") = intCount + 1
                    intCount = intCount + 1
                    For intL = 0 To dtDt.Columns.Count - 1
                        ' Index 8 is the Reported Dt column in getQuery1's select list. It is
                        ' reformatted as a two-digit day, an abbreviated month name and a
                        ' four-digit year. If Convert.ToDateTime cannot parse the stored value,
                        ' GiveMyDateTime converts the string instead. An empty value leaves the
                        ' cell unset.
                        If intL = 8 Then
                            If Not Convert.ToBoolean(dtDt.Rows(intK)(intL) Is Nothing) AndAlso Not dtDt.Rows(intK)(intL).ToString = "" Then
                                Try
                                    nRow(intL + 1) = Format$(Convert.ToDateTime(dtDt.Rows(intK)(intL)), "dd-MMM-yyyy")
                                Catch
                                    nRow(intL + 1) = GiveMyDateTime(dtDt.Rows(intK)(intL).ToString)
                                End Try
                            End If
                        ElseIf dtDt.Rows(intK)(intL).ToString.ToLower = "(select an item from the list)" Then
                            nRow(intL + 1) = ""
                        Else
                            nRow(intL + 1) = dtDt.Rows(intK)(intL)
                        End If
                    Next
                    dtNew.Rows.Add(nRow)

                Else

                    ' Image comments for this defect are picked by its trimmed Defect Id, which is
                    ' quoted as a string literal in the Select filter.
                    Dim dr() As DataRow = dtImg.Select("Defectid='" & dtDt.Rows(intK)("Defect Id").ToString.Trim & "'")
                    Dim ddRow As Integer
                    For ddRow = 0 To dr.Length - 1
                        If dr(ddRow)("Comment").ToString.ToLower.IndexOf(txtSearchString.Text.ToLower) >= 0 Then
                            Dim nRow As DataRow
                            nRow = dtNew.NewRow()
                            nRow("Sl No") = intCount + 1
                            intCount = intCount + 1
                            For intL = 0 To dtDt.Columns.Count - 1
                                If intL = 8 Then
                                    If Not Convert.ToBoolean(dtDt.Rows(intK)(intL) Is Nothing) AndAlso Not dtDt.Rows(intK)(intL).ToString = "" Then
                                        Try
                                            nRow(intL + 1) = Format$(Convert.ToDateTime(dtDt.Rows(intK)(intL)), "dd-MMM-yyyy")
                                        Catch
                                            nRow(intL + 1) = GiveMyDateTime(dtDt.Rows(intK)(intL).ToString)
                                        End Try
                                    End If
                                ElseIf dtDt.Rows(intK)(intL).ToString.ToLower = "(select an item from the list)" Then
                                    nRow(intL + 1) = ""
                                Else
                                    nRow(intL + 1) = dtDt.Rows(intK)(intL)
                                End If
                            Next
                            dtNew.Rows.Add(nRow)
                            ' Leaves after the first matching comment, so a defect with several
                            ' matching images appears only once.
                            Exit For
                        End If
                    Next
                End If

            Next

            ' setDGStyles rebuilds the grid style from dtNew's columns before binding it.
            DataGrid1.TableStyles.Clear()
            setDGStyles(dtNew)
        Else
            ' Shown when the term contains a single quote; focus returns to the search box.
            MessageBox.Show(p_SplChrMsg, p_Message)
            txtSearchString.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Validates the selection, then runs getQuery1 and copies its rows into dtNew behind a serial
    ''' number. It applies the same date and placeholder cleanup as the search.
    ''' </summary>
    Private Sub btnDisplay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDisplay.Click
        Dim strSql As String
        Dim dtDt As New DataTable()
        Dim nRow As DataRow
        Dim intI As Integer
        Dim intJ As Integer

        ' Project, module and program must each have text. "(Select All)" counts as a selection,
        ' and getQuery1 then drops that filter.
        If cmbProject.Text.Trim = "" Then
            MessageBox.Show("Select Project name", p_Message)
            cmbProject.Focus()
            Exit Sub
        End If

        If cmbModule.Text.Trim = "" Then
            MessageBox.Show("Select Module name", p_Message)
            cmbModule.Focus()
            Exit Sub
        End If

        If cmbProgram.Text.Trim = "" Then
            MessageBox.Show("Select Program name", p_Message)
            cmbProgram.Focus()
            Exit Sub
        End If

        ' The date range is compared only when both pickers are checked; an unchecked picker adds
        ' no bound to the query.
        If dtpFromDt.Checked AndAlso dtpToDt.Checked AndAlso dtpFromDt.Value > dtpToDt.Value Then
            MessageBox.Show("From date cannot be greater than To date", p_Message)
            dtpFromDt.Focus()
            Exit Sub
        End If
        ' When CheckUserLog returns True, a message is shown and the handler stops before any
        ' query runs.
        If (sConnection.CheckUserLog) Then
            MessageBox.Show("Your connection is no longer valid" + vbNewLine + "Please contact your system administrator", p_Message)
            Exit Sub
        End If
        strSql = getQuery1()
        dtDt = sConnection.getTable(strSql)

        If Not dtNew Is Nothing Then
            dtNew = Nothing
            dtNew = New DataTable("Document")
        End If

        ' Typed as Int32 here, so the serial numbers hold integers rather than text.
        dtNew.Columns.Add("Sl No", Type.GetType("System.Int32"))
        For intJ = 0 To dtDt.Columns.Count - 1
            dtNew.Columns.Add(dtDt.Columns(intJ).Caption)
        Next

        For intI = 0 To dtDt.Rows.Count - 1
            nRow = dtNew.NewRow()
            ' Serial numbers follow query order, which getQuery1 sets to DefectId.
            nRow("Sl No") = intI + 1
            For intJ = 0 To dtDt.Columns.Count - 1
                ' Column 8 is Reported Dt and gets the same conversion as in the search handler.
                If intJ = 8 Then
                    If Not Convert.ToBoolean(dtDt.Rows(intI)(intJ) Is Nothing) AndAlso Not dtDt.Rows(intI)(intJ).ToString = "" Then
                        Try
                            nRow(intJ + 1) = Format$(Convert.ToDateTime(dtDt.Rows(intI)(intJ)), "dd-MMM-yyyy")
                        Catch

                            nRow(intJ + 1) = GiveMyDateTime(dtDt.Rows(intI)(intJ).ToString)
                        End Try
                    End If
                ElseIf dtDt.Rows(intI)(intJ).ToString.ToLower = "(select an item from the list)" Then
                    nRow(intJ + 1) = ""
                Else
                    nRow(intJ + 1) = dtDt.Rows(intI)(intJ)
                End If

            Next
            dtNew.Rows.Add(nRow)
        Next

        DataGrid1.TableStyles.Clear()

        ' The new table is bound inside setDGStyles, after the old styles are cleared.
        setDGStyles(dtNew)
    End Sub

    ''' <summary>
    ''' Clears the global reference before closing, the same step the Closing handler performs.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        p_frmDocument = Nothing
        Me.Close()
    End Sub

    ''' <summary>
    ''' Lets the user pick a .doc path. A cancelled dialog leaves FileName empty, so the path box is
    ''' cleared.
    ''' </summary>
    Private Sub btnBrowse_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Dim dlgDocType As New SaveFileDialog
        dlgDocType.Filter = "Document files (*.doc)|*.doc"
        dlgDocType.ShowDialog()
        txtFilePath.Text = dlgDocType.FileName.ToString
    End Sub

    ''' <summary>
    ''' Exports the current filter either as HTML through exportToHtml or as a Word document built
    ''' here. Both branches need visible grid rows and the three main selections. Both query with
    ''' getQuery, which, unlike getQuery1, returns image rows and orders them by defect and image
    ''' name.
    ''' </summary>
    Private Sub btnExpDoc_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExpDoc.Click
        If DataGrid1.VisibleRowCount < 1 Then
            MessageBox.Show("There is no data available to export", p_Message)
            cmbProject.Focus()
            Exit Sub
        End If

        If cmbProject.Text.Trim = "" Then
            MessageBox.Show("Select Project name", p_Message)
            cmbProject.Focus()
            Exit Sub
        End If

        If cmbModule.Text.Trim = "" Then
            MessageBox.Show("Select Module name", p_Message)
            cmbModule.Focus()
            Exit Sub
        End If

        If cmbProgram.Text.Trim = "" Then
            MessageBox.Show("Select Program name", p_Message)
            cmbProgram.Focus()
            Exit Sub
        End If

        ' HTML branch. The chosen path, getQuery's text and whether system information is wanted
        ' go to exportToHtml.
        If rdbHTML.Checked = True Then
            Dim dlgDocType As New SaveFileDialog
            dlgDocType.Filter = "Document files (*.html)|*.html"
            Dim dlgRes As DialogResult = dlgDocType.ShowDialog()
            ' Only an OK result goes on; a cancelled dialog writes nothing.
            If dlgRes.ToString = DialogResult.OK.ToString Then
                txtFilePath.Text = dlgDocType.FileName.ToString
                If txtFilePath.Text <> "" Then
                    Dim str As String = getQuery()
                    exportToHtml(txtFilePath.Text, str, chkSystemInformation.Checked)
                    MessageBox.Show(txtFilePath.Text + ", DefectLog document created", p_Message)
                    ' Records the export under "Defect List" together with the project name.
                    LogThisTransaction("Defect List", "Created HTMLReport for project " + cmbProject.Text)

                Else
                    MessageBox.Show("Invalid File name", p_Message)
                End If
            End If

        ElseIf rdbWord.Checked = True Then

            ' Word branch. Any exception inside, including one raised by the Word automation, ends
            ' with the message asking the user to check that Word is installed.
            Try

                Dim dlgDocType As New SaveFileDialog
                dlgDocType.Filter = "Document files (*.doc)|*.doc"
                Dim dlgRes As DialogResult = dlgDocType.ShowDialog()

                If dlgRes.ToString = DialogResult.OK.ToString Then
                    txtFilePath.Text = dlgDocType.FileName.ToString

                    ' lastDefectId marks the defect whose block is open. imgCount numbers each
                    ' row's image file and so counts the rows. lngTotImgCount becomes the list
                    ' number for the current defect's bullets.
                    Dim lastDefectId As String = ""
                    Dim imgCount As Long = 1
                    Dim lngTotImgCount As Long = 1

                    ' A blank path after an OK dialog ends the handler before any file is touched.
                    If txtFilePath.Text.Trim = "" Then
                        MessageBox.Show("Invalid File name", p_Message)
                        btnExpDoc.Focus()
                        Exit Sub
                    End If
                    ' The reader needs an open connection, so one that is not already open is
                    ' opened here.
                    Dim cn As IDbConnection = sConnection.open_Connection()

                    If cn.State <> ConnectionState.Open Then
                        cn.Open()
                    End If
                    Dim strSql As String
                    strSql = getQuery()

                    Dim Cmd As IDbCommand = sConnection.Open_Command(strSql, cn)

                    Dim sDisplayName As String = ""

                    Dim dataR As IDataReader

                    Dim sysInformation As String = ""


                    dataR = Cmd.ExecuteReader()
                    ' The Do ... Loop While body works on the row already fetched, so this first
                    ' Read has to come before the loop. With no rows the document holds no defect.
                    Dim blnHasRows As Boolean = dataR.Read()

                    If dataR Is Nothing Then
                    Else

                        ' clearProcess first empties the Document folder, apart from the files it
                        ' keeps, and deletes Document1.txt. Images and output from an earlier
                        ' export therefore cannot leak into this one.
                        clearProcess(Application.StartupPath + "\")
                        ' The template Document.txt is copied to Document1.txt, and openFile opens
                        ' the copy in append mode. Every generated line therefore follows the
                        ' template's own content.
                        FileCopy(Application.StartupPath + "\Document.txt", Application.StartupPath + "\Document1.txt")

                        Dim sw As StreamWriter = openFile(Application.StartupPath + "\Document1.txt")

                        ' Each reader row is one image of one defect. Rows of the same defect are
                        ' adjacent because getQuery orders them by DefectId and then ImageName. A
                        ' change of defect id closes the previous defect's block and opens a new
                        ' one.
                        Do
                            If Not blnHasRows Then Exit Do

                            ' When a different defect starts, the previous one is finished first.
                            ' This writes optional system information, an Identified By table with
                            ' the display name saved from the previous row, and a page break.
                            If lastDefectId <> "" Then
                                If lastDefectId <> dataR("defectid").ToString.Trim() Then

                                    If chkSystemInformation.Checked Then
                                        InsertSystemInformation(sw, sysInformation)

                                    End If

                                    ' lngTotImgCount grows by the running row count at each defect
                                    ' change. With two rows for the first defect, imgCount is 3
                                    ' when the third row arrives, so the second defect's bullets
                                    ' use list number 1 + 3 = 4.
                                    lngTotImgCount = lngTotImgCount + imgCount


                                    lineBreak(sw)
                                    createTableHd(sw)
                                    insertDtTableHd(sw, "Identified By", "", sDisplayName, "")

                                    closeDtTableHd(sw)

                                    insertPageBr(sw)
                                End If
                            Else
                                ' The first defect always uses list number 1.
                                lngTotImgCount = 1
                            End If

                            ' The header table, the attachments and the remarks are written once
                            ' per defect, on its first row.
                            If lastDefectId = "" OrElse lastDefectId <> dataR("defectid").ToString.Trim() Then

                                createTableHd(sw)
                                Dim sReportDt As String = ""
                                ' The reported date gets the same two-step conversion as in the
                                ' grid: Convert.ToDateTime, then GiveMyDateTime on failure. An
                                ' empty value stays empty.
                                If Not dataR("ReportedDt") Is Nothing AndAlso dataR("ReportedDt").ToString <> "" Then
                                    Try
                                        sReportDt = Format$(Convert.ToDateTime(dataR("ReportedDt")), "dd-MMM-yyyy")
                                    Catch
                                        sReportDt = GiveMyDateTime(dataR("ReportedDt").ToString)
                                    End Try
                                End If
                                insertDtTableHd(sw, "Project Name", dataR("project").ToString, "Defect Id", dataR("defectid").ToString)
                                ' Placeholder text from an unselected list is written as an empty
                                ' value in the Module and Program cells.
                                insertDtTableHd(sw, "Module", If(dataR("module").ToString.ToLower = "(select an item from the list)", "", dataR("module").ToString), "Date", If(sReportDt = "", "", sReportDt.ToString))
                                insertDtTableHd(sw, "Program", If(dataR("program").ToString.ToLower = "(select an item from the list)", "", dataR("program").ToString), "Defect Type", dataR("DefectType").ToString)
                                insertDtTableHd(sw, "Priority", (dataR("defectpriority")).ToString(), "Reproducible", dataR("Reproducible").ToString)
                                insertDtTableHd(sw, "Defect Status", (dataR("DStatus")).ToString(), "Severity", dataR("DefectSeviarity").ToString)
                                closeDtTableHd(sw)

                                lineBreak(sw)

                                Dim sAttQry As String
                                Dim sDvAtt As DataView

                                ' Attachment file names are read in a separate query. The id
                                ' passes through SqlText, so any quote in it stays inside the
                                ' literal.
                                sAttQry = "Select sFileName from tblDAttachments where DefectId = '" + SqlText(dataR("defectid").ToString) + "'"
                                sDvAtt = sConnection.getView(sAttQry)

                                ' A null view writes nothing. An empty view still writes "Other
                                ' Attachments : 0".
                                If Not sDvAtt Is Nothing Then
                                    If sDvAtt.Count <> 0 Then
                                        OtherAttachments(sw, sDvAtt.Count.ToString())
                                        lineBreak(sw)

                                        Dim AttCnt As Integer
                                        For AttCnt = 0 To sDvAtt.Count - 1
                                            ' Attachments are numbered from 1 in view order.
                                            OtherAttachmentsList(sw, Convert.ToString(AttCnt + 1), sDvAtt(AttCnt)("sFileName").ToString())
                                        Next
                                        lineBreak(sw)
                                    Else
                                        OtherAttachments(sw, sDvAtt.Count.ToString())
                                        lineBreak(sw)
                                    End If
                                End If

                                scenIssue(sw)

                                Dim allRemarks1 As String
                                ' Angle brackets are escaped because the text goes straight into
                                ' the HTML.
                                allRemarks1 = dataR("remarks").ToString
                                allRemarks1 = allRemarks1.Replace("<", "&lt;")
                                allRemarks1 = allRemarks1.Replace(">", "&gt;")
                                Dim arrRemarks1() As String
                                ' Splitting on the characters of vbCrLf breaks on CR and on LF
                                ' separately, so "a", CRLF, "b" yields "a", "" and "b". The blank
                                ' pieces are skipped by the Trim test below.
                                arrRemarks1 = allRemarks1.Split(vbCrLf.ToCharArray)
                                ' Split always returns at least one element, so the numbered list
                                ' is opened and closed even for empty remarks.
                                If arrRemarks1.Length > 0 Then
                                    openBullets(sw)
                                    For intI As Integer = 0 To arrRemarks1.Length - 1
                                        If arrRemarks1(intI).Trim <> "" Then
                                            If intI = 0 Then
                                                insertBullet(arrRemarks1(intI), sw, CInt(lngTotImgCount))
                                            Else
                                                insertBullet(arrRemarks1(intI), sw, CInt(lngTotImgCount))
                                            End If
                                        End If
                                    Next
                                    closeBullets(sw)
                                    lineBreak(sw)
                                End If

                            End If

                            ' A non-null first column marks a row that carries an image. Its
                            ' imgData bytes are saved as Document\Img<n>.jpg, where n is imgCount,
                            ' so every row gets its own file name.
                            If Not dataR(0).GetType Is Type.GetType("System.DBNull") Then
                                saveImgToDisk(CType(dataR("imgData"), Byte()), Application.StartupPath + "\Document\" + "Img" + imgCount.ToString + ".jpg")
                                ' The same relative path goes to DefectLog.insertImgFileList and
                                ' closeFileList for filelist.xml in the Document folder, and to
                                ' insertImage for the markup.
                                DefectLog.insertImgFileList(Application.StartupPath + "\Document\filelist.xml", "Document\" + "Img" + imgCount.ToString + ".jpg")
                                DefectLog.closeFileList(Application.StartupPath + "\Document\filelist.xml")
                                insertImage("Document\" + "Img" + imgCount.ToString + ".jpg", sw)

                                Dim allRemarks As String
                                ' The image's comment gets the same escaping and line splitting as
                                ' the remarks, under the same list number.
                                allRemarks = dataR("comment").ToString
                                allRemarks = allRemarks.Replace("<", "&lt;")
                                allRemarks = allRemarks.Replace(">", "&gt;")
                                Dim arrRemarks() As String
                                arrRemarks = allRemarks.Split(vbCrLf.ToCharArray)
                                If arrRemarks.Length > 0 Then
                                    lineBreak(sw)
                                    openBullets(sw)
                                    For intI As Integer = 0 To arrRemarks.Length - 1
                                        If arrRemarks(intI).Trim <> "" Then
                                            If intI = 0 Then
                                                insertBullet(arrRemarks(intI), sw, CInt(lngTotImgCount))
                                            Else
                                                insertBullet(arrRemarks(intI), sw, CInt(lngTotImgCount))
                                            End If
                                        End If
                                    Next
                                    closeBullets(sw)

                                End If
                            End If

                            lineBreak(sw)

                            ' The display name and system information are taken from the current
                            ' row after its output is written. The footer written at the next
                            ' defect change, or after the loop, therefore describes the defect
                            ' just finished.
                            lastDefectId = dataR("defectid").ToString.Trim()
                            imgCount += 1
                            sDisplayName = GetDisplayName(dataR("username").ToString())
                            If chkSystemInformation.Checked Then
                                ' System information is replaced only when it was requested and
                                ' the column is not DBNull; otherwise the previous value carries
                                ' over.
                                If Not dataR("sysinformation") Is Nothing AndAlso Not dataR("sysinformation").GetType.Name = "DBNull" Then
                                    sysInformation = dataR("sysinformation").ToString
                                End If
                            End If

                            ' The progress bar wraps from 100 back to 0, so it keeps moving for
                            ' any number of rows without going past 100.
                            If pgbDocument.Value = 100 Then pgbDocument.Value = 0
                            pgbDocument.Value += 1

                        Loop While dataR.Read()

                        ' imgCount above 1 means at least one row was written, so the last defect
                        ' still needs its footer. With no rows, only the closing tags follow the
                        ' template.
                        If imgCount > 1 Then
                            If chkSystemInformation.Checked Then
                                InsertSystemInformation(sw, sysInformation)
                            End If

                            lngTotImgCount = lngTotImgCount + imgCount


                            lineBreak(sw)
                            lineBreak(sw)
                            createTableHd(sw)
                            insertDtTableHd(sw, "Identified By", "", sDisplayName, "")
                            closeDtTableHd(sw)
                            If pgbDocument.Value = 100 Then pgbDocument.Value = 0
                            pgbDocument.Value += 1
                        End If
                        ' Ends the markup. closeFile then closes the writer and has Word save the
                        ' result at the chosen path.
                        closeHtmlTag(sw)
                        If pgbDocument.Value = 100 Then pgbDocument.Value = 0
                        pgbDocument.Value += 1
                        ' A False result from the conversion leaves the handler at once, which
                        ' skips the success message and the path reset.
                        If closeFile(sw, Application.StartupPath + "\Document1.txt") = False Then
                            Exit Sub
                        End If
                        If pgbDocument.Value <> 100 Then pgbDocument.Value = 100
                    End If

                    MessageBox.Show(txtFilePath.Text + ", DefectLog document created", p_Message)
                    ' Records the Word export under "Defect List" with the project name; the
                    ' progress bar is then reset.
                    LogThisTransaction("Defect List", "Created Word Report for project " + cmbProject.Text)
                    pgbDocument.Value = 0
                End If
            Catch
                MessageBox.Show("Sorry, cannot export at this time. Check to see if you have MS Word installed", p_Message)
            End Try

        End If
        ' The path box is cleared after every export attempt that does not leave early.
        txtFilePath.Text = ""
        btnExpDoc.Focus()

    End Sub
    ''' <summary>
    ''' Looks up the DisplayName for a user name in tblusermaster. An empty name returns "" without
    ''' running a query, and a null view or no matching row also returns "". Otherwise the first
    ''' row's value is returned.
    ''' </summary>
    Private Function GetDisplayName(ByVal strUName As String) As String

        Dim ReturnValue As String
        Dim resultDV As DataView


        ReturnValue = ""
        If Not strUName = "" Then
            resultDV = sConnection.getView("Select DisplayName from tblusermaster where username = '" & SqlText(strUName) & "'")
        Else
            Return ReturnValue
        End If

        If Not resultDV Is Nothing Then

            If Not resultDV.Count = 0 Then
                ReturnValue = resultDV(0)("DisplayName").ToString

                Return ReturnValue
            Else
                Return ReturnValue
            End If

        End If

        Return ReturnValue
    End Function

    ''' <summary>
    ''' Prepares a value for a single-quoted SQL literal by doubling each single quote, so "it's"
    ''' becomes "it''s". Nothing becomes "" through Convert.ToString.
    ''' </summary>
    Private Function SqlText(ByVal value As Object) As String
        Return Convert.ToString(value).Replace("'", "''")
    End Function

    ''' <summary>
    ''' Excel menu handler. It requires dtNew to exist and hold rows, and it turns any failure in
    ''' ExportToExcel into a message about Excel being installed.
    ''' </summary>
    Private Sub mnIExpToExcel_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        If Not dtNew Is Nothing Then
            If dtNew.Rows.Count = 0 Then
                MessageBox.Show("There is no data selected to export", p_Message)
                Exit Sub
            End If
        Else
            MessageBox.Show("There is no data selected to export", p_Message)
            Exit Sub
        End If

        Try
            ExportToExcel()
        Catch
            MessageBox.Show("Sorry, cannot export at this time. Check to see if you have MS Excel installed", p_Message)
        End Try
        btnExpDoc.Focus()
    End Sub
    ''' <summary>
    ''' Writes the grid's selected rows to an XML file through a DataSet named Defect_List. Grid
    ''' cells 0 to 10 of each selected row go into an 11-column table. Nothing is written when no
    ''' row is selected, and any exception is shown as its message.
    ''' </summary>
    Private Sub ExportToExcelOld()
        Try
            If Not dtNew Is Nothing Then
                If dtNew.Rows.Count = 0 Then
                    MessageBox.Show("There is no data selected to export", p_Message)
                    Exit Sub
                End If
            Else
                MessageBox.Show("There is no data selected to export", p_Message)
                Exit Sub
            End If

            Dim dg As New SaveFileDialog
            dg.Filter = "Excel files (*.xls)|*.xls"
            dg.ShowDialog()
            Dim strXmlFile As String
            Dim intI As Integer
            strXmlFile = dg.FileName.Trim
            ' A cancelled dialog returns an empty name, which ends the export.
            If strXmlFile = "" Then Exit Sub

            Dim dsReport As New DataSet("Defect_List")
            Dim dtReport As New DataTable("Defect_List")

            dtReport.Columns.Add("Project")
            dtReport.Columns.Add("Module")
            dtReport.Columns.Add("Program")
            dtReport.Columns.Add("DefectId")
            dtReport.Columns.Add("Username")
            dtReport.Columns.Add("Priority")
            dtReport.Columns.Add("Severity")
            dtReport.Columns.Add("Type")
            dtReport.Columns.Add("ReportedDt")
            dtReport.Columns.Add("Reproducible")
            dtReport.Columns.Add("Steps")

            Dim nRow As DataRow
            For intI = 0 To dtNew.Rows.Count - 1
                If DataGrid1.IsSelected(intI) Then
                    nRow = dtReport.NewRow()
                    nRow(0) = DataGrid1(intI, 0)
                    nRow(1) = DataGrid1(intI, 1)
                    nRow(2) = DataGrid1(intI, 2)
                    nRow(3) = DataGrid1(intI, 3)
                    nRow(4) = DataGrid1(intI, 4)
                    nRow(5) = DataGrid1(intI, 5)
                    nRow(6) = DataGrid1(intI, 6)
                    nRow(7) = DataGrid1(intI, 7)
                    nRow(8) = DataGrid1(intI, 8)
                    nRow(9) = DataGrid1(intI, 9)
                    nRow(10) = DataGrid1(intI, 10)
                    dtReport.Rows.Add(nRow)
                End If
            Next

            If dtReport.Rows.Count > 0 Then
                dsReport.Tables.Add(dtReport)

                dsReport.WriteXml(strXmlFile)
                MessageBox.Show("Successfully exported to " + strXmlFile, p_Message)
            Else
                MessageBox.Show("There is no data selected to export", p_Message)
            End If
        Catch e As Exception
            MessageBox.Show(e.Message.ToString, p_Message)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the grid's selected rows into a new Excel workbook and saves it at the path chosen in
    ''' a save dialog. Row 1 holds the headers, and the selected rows start at row 2. Grid cells 0
    ''' to 12 are copied into dtReport first. They are then written with the status, grid cell 12,
    ''' moved to sheet column 7 and the fields after it shifted one column right.
    ''' </summary>
    Private Sub ExportToExcel()
        Dim dg As New SaveFileDialog
        dg.Filter = "Excel files (*.xls)|*.xls"
        dg.ShowDialog()

        Dim strXmlFile As String
        Dim excelApp As Excel.Application
        Dim excelWorkBook As Excel.Workbook
        Dim excelWorkSheet As Excel.Worksheet

        strXmlFile = dg.FileName.Trim

        Dim missing As Object = System.Reflection.Missing.Value

        ' Excel is started late-bound through CreateObject and cast to the interop type; the first
        ' sheet of a new workbook receives the data.
        excelApp = CType(CreateObject("Excel.Application"), Excel.Application)
        excelWorkBook = excelApp.Workbooks.Add(missing)
        excelWorkSheet = CType(excelWorkBook.Worksheets.Item(1), Excel.Worksheet)

        Dim intI As Integer

        ' An empty path, as a cancelled dialog gives, skips writing and saving.
        If strXmlFile <> "" Then
            Dim dsReport As New DataSet("Defect_List")
            Dim dtReport As New DataTable("Defect_List")
            dtReport.Columns.Add("Sl.NO")
            dtReport.Columns.Add("Project")
            dtReport.Columns.Add("Module")
            dtReport.Columns.Add("Program")
            dtReport.Columns.Add("DefectId")
            dtReport.Columns.Add("Raised BY")
            dtReport.Columns.Add("Priority")
            dtReport.Columns.Add("Severity")
            dtReport.Columns.Add("Type")
            dtReport.Columns.Add("ReportedDt")
            dtReport.Columns.Add("Reproducible")
            dtReport.Columns.Add("Steps")
            dtReport.Columns.Add("DefectStatus")

            ' Writing Header
            excelWorkSheet.Cells(1, 1) = "Sl.No"
            excelWorkSheet.Cells(1, 2) = "Project"
            excelWorkSheet.Cells(1, 3) = "Module"
            excelWorkSheet.Cells(1, 4) = "Program"
            excelWorkSheet.Cells(1, 5) = "DefectId"
            excelWorkSheet.Cells(1, 6) = "Username"
            excelWorkSheet.Cells(1, 7) = "DefectStatus"
            excelWorkSheet.Cells(1, 8) = "Priority"
            excelWorkSheet.Cells(1, 9) = "Severity"
            excelWorkSheet.Cells(1, 10) = "Type"
            excelWorkSheet.Cells(1, 11) = "ReportedDt"
            excelWorkSheet.Cells(1, 12) = "Reproducible"
            excelWorkSheet.Cells(1, 13) = "Steps"

            Dim nRow As DataRow
            ' The index runs over dtNew's rows but reads the grid, so grid row i must show dtNew
            ' row i. Only rows selected in the grid are copied.
            For intI = 0 To dtNew.Rows.Count - 1
                If DataGrid1.IsSelected(intI) Then
                    nRow = dtReport.NewRow()
                    nRow(0) = DataGrid1(intI, 0)
                    nRow(1) = DataGrid1(intI, 1)
                    nRow(2) = DataGrid1(intI, 2)
                    nRow(3) = DataGrid1(intI, 3)
                    nRow(4) = DataGrid1(intI, 4)
                    nRow(5) = DataGrid1(intI, 5)
                    nRow(6) = DataGrid1(intI, 6)
                    nRow(7) = DataGrid1(intI, 7)
                    nRow(8) = DataGrid1(intI, 8)
                    nRow(9) = DataGrid1(intI, 9)
                    nRow(10) = DataGrid1(intI, 10)
                    nRow(11) = DataGrid1(intI, 11)
                    nRow(12) = DataGrid1(intI, 12)
                    dtReport.Rows.Add(nRow)
                End If
            Next

            ' Writing Data

            If dtReport.Rows.Count > 0 Then
                For intI = 0 To dtReport.Rows.Count - 1
                    ' Sheet rows are 1-based and row 1 holds the headers, so the first selected
                    ' row goes to row 2.
                    excelWorkSheet.Cells(intI + 2, 1) = dtReport.Rows(intI)(0)
                    excelWorkSheet.Cells(intI + 2, 2) = dtReport.Rows(intI)(1)
                    excelWorkSheet.Cells(intI + 2, 3) = dtReport.Rows(intI)(2)
                    excelWorkSheet.Cells(intI + 2, 4) = dtReport.Rows(intI)(3)
                    excelWorkSheet.Cells(intI + 2, 5) = dtReport.Rows(intI)(4)
                    excelWorkSheet.Cells(intI + 2, 6) = dtReport.Rows(intI)(5)
                    ' The status from dtReport column 12 goes to sheet column 7, under the
                    ' DefectStatus header written there.
                    excelWorkSheet.Cells(intI + 2, 7) = dtReport.Rows(intI)(12)
                    excelWorkSheet.Cells(intI + 2, 8) = dtReport.Rows(intI)(6)
                    excelWorkSheet.Cells(intI + 2, 9) = dtReport.Rows(intI)(7)
                    excelWorkSheet.Cells(intI + 2, 10) = dtReport.Rows(intI)(8)
                    excelWorkSheet.Cells(intI + 2, 11) = dtReport.Rows(intI)(9)
                    excelWorkSheet.Cells(intI + 2, 12) = dtReport.Rows(intI)(10)
                    excelWorkSheet.Cells(intI + 2, 13) = dtReport.Rows(intI)(11)
                Next

                MessageBox.Show("Successfully exported to " + strXmlFile, p_Message)
            Else
                MessageBox.Show("There is no data selected to export", p_Message)
            End If
            excelWorkSheet.Application.Visible = False
            ' Saves in the classic workbook format, with xlNoChange for the access mode. The
            ' references are then released and Excel quits.
            excelWorkBook.SaveAs(strXmlFile, Excel.XlFileFormat.xlWorkbookNormal, , , , , Excel.XlSaveAsAccessMode.xlNoChange, , , , , )
            excelWorkSheet = Nothing
            excelWorkBook = Nothing
            excelApp.Quit()
            excelApp = Nothing
            If Not dtReport Is Nothing Then dtReport = Nothing
        End If

    End Sub
#Region "Not Currently Used"
    ''' <summary>
    ''' Saves the grid's selected rows as XML. The chosen file name loses its last three characters
    ''' and gains "xml", so "report.xml" stays "report.xml" and "report.abc" becomes "report.xml".
    ''' Grid cells 0 to 10 of each selected row fill an 11-column table, which is written through a
    ''' DataSet named Defect_List.
    ''' </summary>
    Private Sub mnIExpToXML_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim dg As New SaveFileDialog
        dg.Filter = "XML (*.xml)|*.xml"
        dg.ShowDialog()
        Dim strXmlFile As String
        Dim intI As Integer
        strXmlFile = dg.FileName.Trim
        strXmlFile = dg.FileName.Substring(0, dg.FileName.Length - 3)
        strXmlFile += "xml"
        If strXmlFile = "" Then Exit Sub

        Dim dsReport As New DataSet("Defect_List")
        Dim dtReport As New DataTable("Defect_List")

        dtReport.Columns.Add("Project")
        dtReport.Columns.Add("Module")
        dtReport.Columns.Add("Program")
        dtReport.Columns.Add("DefectId")
        dtReport.Columns.Add("Username")
        dtReport.Columns.Add("Priority")
        dtReport.Columns.Add("Severity")
        dtReport.Columns.Add("Type")
        dtReport.Columns.Add("ReportedDt")
        dtReport.Columns.Add("Reproducible")
        dtReport.Columns.Add("Steps")

        Dim nRow As DataRow
        For intI = 0 To dtNew.Rows.Count - 1
            If DataGrid1.IsSelected(intI) Then
                nRow = dtReport.NewRow()
                nRow(0) = DataGrid1(intI, 0)
                nRow(1) = DataGrid1(intI, 1)
                nRow(2) = DataGrid1(intI, 2)
                nRow(3) = DataGrid1(intI, 3)
                nRow(4) = DataGrid1(intI, 4)
                nRow(5) = DataGrid1(intI, 5)
                nRow(6) = DataGrid1(intI, 6)
                nRow(7) = DataGrid1(intI, 7)
                nRow(8) = DataGrid1(intI, 8)
                nRow(9) = DataGrid1(intI, 9)
                nRow(10) = DataGrid1(intI, 10)
                dtReport.Rows.Add(nRow)
            End If
        Next

        If dtReport.Rows.Count > 0 Then
            dsReport.Tables.Add(dtReport)

            dsReport.WriteXml(strXmlFile)
            MessageBox.Show("Successfully exported to " + strXmlFile, p_Message)
        Else
            MessageBox.Show("There is no data selected to export", p_Message)
        End If
        btnExpDoc.Focus()
    End Sub
#End Region

    ''' <summary>
    ''' Opens the defect under the cursor in the defect log form, and only for a double-click that
    ''' the hit test places on a cell. The form is opened through openForm, or activated if it is
    ''' already open. Its id list is then set to the exact text of grid column 4, which holds Defect
    ''' Id after the serial-number column, and its selection handler is called directly.
    ''' </summary>
    Private Sub DataGrid1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGrid1.DoubleClick
        Dim ptPoint As Point
        Dim htInfo As DataGrid.HitTestInfo
        ptPoint = DataGrid1.PointToClient(Cursor.Position)
        htInfo = DataGrid1.HitTest(ptPoint)

        If htInfo.Type = DataGrid.HitTestType.Cell Then
            If p_frmDefectLog Is Nothing Then
                openForm("Defectlog", MdiParent, False)
                p_frmDefectLog.cmbDefectId.SelectedIndex = _
                p_frmDefectLog.cmbDefectId.FindStringExact( _
                    DataGrid1(DataGrid1.CurrentRowIndex, 4).ToString)
                p_frmDefectLog.cmbDefectId_SelectedIndexChanged(Me, System.EventArgs.Empty)
            Else
                p_frmDefectLog.Activate()
                p_frmDefectLog.cmbDefectId.SelectedIndex = _
                   p_frmDefectLog.cmbDefectId.FindStringExact( _
                   DataGrid1(DataGrid1.CurrentRowIndex, 4).ToString)
                p_frmDefectLog.cmbDefectId_SelectedIndexChanged(Me, System.EventArgs.Empty)
            End If
            ' Keeps the next activation of this form from reloading the lists and clearing the
            ' grid.
            blnDoNotRefresh = True
        End If
    End Sub

    ''' <summary>
    ''' A real selection cascades into the module list; index -1, meaning nothing selected, does
    ''' nothing.
    ''' </summary>
    Private Sub cmbProject_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbProject.SelectedIndexChanged
        If cmbProject.SelectedIndex <> -1 Then
            fillModules()
        End If
    End Sub

    ''' <summary>
    ''' Same cascade, from the module list into the program list.
    ''' </summary>
    Private Sub cmbModule_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbModule.SelectedIndexChanged
        If cmbModule.SelectedIndex <> -1 Then
            fillPrograms()
        End If
    End Sub

    ''' <summary>
    ''' Opens the file for appending, so text already in it, such as the copied template, stays
    ''' ahead of new output.
    ''' </summary>
    Private Function openFile(ByVal filePath As String) As IO.StreamWriter

        Dim sw As New StreamWriter(filePath, True)
        Return sw

    End Function

    ''' <summary>
    ''' Closes the writer without any conversion and returns False.
    ''' </summary>
    Private Function closeFile(ByVal sw As IO.StreamWriter) As Boolean

        sw.Close()

        Return False
    End Function

    ''' <summary>
    ''' Closes the writer, then has Word convert the finished markup. The file is copied over
    ''' Document.doc in the startup folder, the folder that holds the Document subfolder the image
    ''' paths point into. Word opens it there, saves it to txtFilePath.Text in Word document format,
    ''' closes it and quits. On success the result is True. On any exception the message and source
    ''' are shown, the first open document is closed, Word quits and the result is False.
    ''' </summary>
    Private Function closeFile(ByVal sw As IO.StreamWriter, ByVal filePath As String) As Boolean

        sw.Close()

        Dim appWord As New Word.Application
        Dim fileName, strValue, oFormat As Object
        Dim missing As Object = System.Type.Missing

        Try

            If File.Exists(Application.StartupPath + "\Document.doc") Then File.Delete(Application.StartupPath + "\Document.doc")
            File.Copy(filePath, Application.StartupPath + "\Document.doc")
            fileName = Application.StartupPath + "\Document.doc"
            appWord.Documents.Open(fileName, missing, missing, missing, missing, missing, missing, missing, missing, missing, missing, missing)
            ' Documents.Item is given 1, the only document this Word instance opened.
            strValue = 1
            fileName = txtFilePath.Text
            oFormat = Word.WdSaveFormat.wdFormatDocument
            appWord.Documents.Item(strValue).SaveAs(fileName, oFormat, missing, missing, missing, missing, missing, missing, missing, missing, missing)
            appWord.Documents.Item(strValue).Close(missing, missing, missing)
            strValue = Nothing
            appWord.Quit(strValue, missing, missing)
            appWord = Nothing
            Return True

        Catch ex As Exception
            MessageBox.Show(ex.Message + vbNewLine + ex.Source, p_Message)
            appWord.Documents.Item(1).Close(missing, missing, missing)
            appWord.Quit(Nothing, missing, missing)
            appWord = Nothing
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Opens a Section1 div and a bordered table. insertDtTableHd rows follow, and closeDtTableHd
    ''' writes the closing table tag.
    ''' </summary>
    Private Sub createTableHd(ByVal sw As IO.StreamWriter)

        sw.WriteLine("<div class=Section1>")
        sw.WriteLine("<table class=MsoNormalTable border=1 cellspacing=0 cellpadding=0")
        sw.Write("style='margin-left:5.4pt;border-collapse:collapse;border:none;mso-border-alt:")
        sw.Write("solid windowtext .5pt;mso-yfti-tbllook:480;mso-padding-alt:0in 5.4pt 0in 5.4pt;")
        sw.Write("mso-border-insideh:.5pt solid windowtext;mso-border-insidev:.5pt solid windowtext'>")

    End Sub

    ''' <summary>
    ''' Writes only the Section1 div opener.
    ''' </summary>
    Private Sub createSection(ByVal sw As IO.StreamWriter)
        sw.WriteLine("<div class=Section1>")
    End Sub

    ''' <summary>
    ''' Writes an empty paragraph holding a non-breaking space, which serves as vertical spacing
    ''' between blocks.
    ''' </summary>
    Private Sub lineBreak(ByVal sw As IO.StreamWriter)

        sw.WriteLine("<p class=MsoNormal><b><span style='font-size:10.0pt;mso-bidi-font-size:12.0pt;")
        sw.Write("font-family:Trebuchet MS'><o:p>&nbsp;</o:p></span></b></p>")

    End Sub

    ''' <summary>
    ''' Writes one two-cell table row; each cell holds a bold label, a colon and its value. The
    ''' second cell drops the colon when its value is blank. The footer call with "Identified By",
    ''' "", a display name and "" therefore renders "Identified By:" beside the bare name.
    ''' </summary>
    Private Sub insertDtTableHd(ByVal sw As IO.StreamWriter, ByVal colName1 As String, ByVal colData1 As String, ByVal colName2 As String, ByVal colData2 As String)

        sw.WriteLine("<tr style='mso-yfti-irow:0'>")
        sw.WriteLine("<td width=288 valign=top style='width:3.0in;border:solid windowtext 1.0pt;")
        sw.Write("mso-border-alt:solid windowtext .5pt;padding:0in 5.4pt 0in 5.4pt'>")
        sw.WriteLine("<p class=MsoNormal style='margin-top:3.0pt;margin-right:0in;margin-bottom:")
        sw.Write("3.0pt;margin-left:0in'><b>")
        sw.WriteLine("<span style='font-size:10.0pt;mso-bidi-font-size:")
        sw.Write("12.0pt;font-family:Trebuchet MS'>" + colName1 + "</span></b>")
        sw.WriteLine("<span style='font-size:10.0pt;mso-bidi-font-size:12.0pt;font-family:Trebuchet MS'>:")
        sw.Write(colData1 + "<o:p></o:p></span></p>")
        sw.WriteLine("</td>")

        sw.WriteLine("<td width=295 valign=top style='width:221.4pt;border:solid windowtext 1.0pt;")
        sw.Write("border-left:none;mso-border-left-alt:solid windowtext .5pt;mso-border-alt:")
        sw.Write("solid windowtext .5pt;padding:0in 5.4pt 0in 5.4pt'>")
        sw.WriteLine("<p class=MsoNormal style='margin-top:3.0pt;margin-right:0in;margin-bottom:")
        sw.Write("3.0pt;margin-left:0in'><b>")
        sw.WriteLine("<span style='font-size:10.0pt;mso-bidi-font-size:")
        sw.Write("12.0pt;font-family:Trebuchet MS'>" + colName2 + "</span></b>")
        If colData2.Trim = "" Then
            sw.WriteLine("<span style='font-size:10.0pt;mso-bidi-font-size:12.0pt;font-family:Trebuchet MS'>")
        Else
            sw.WriteLine("<span style='font-size:10.0pt;mso-bidi-font-size:12.0pt;font-family:Trebuchet MS'>:")
        End If
        sw.Write(colData2 + "<o:p></o:p></span></p>")

        sw.WriteLine("</td>")

        sw.WriteLine("</tr>")

    End Sub

    Private Sub closeDtTableHd(ByVal sw As IO.StreamWriter)

        sw.WriteLine("</table>")

    End Sub

    ''' <summary>
    ''' Writes a bold "Identified by" paragraph.
    ''' </summary>
    Private Sub identifiedBy(ByVal sw As IO.StreamWriter)

        sw.WriteLine("<p class=MsoNormal><b style='mso-bidi-font-weight:normal'><span")
        sw.WriteLine("style='font-size:10.0pt;mso-bidi-font-size:12.0pt;font-family:Trebuchet MS'>Identified by")
        sw.WriteLine("<span style='mso-spacerun:yes'></span><o:p></o:p></span></b></p>")

    End Sub

    ''' <summary>
    ''' Writes a Word VML image shape with a plain img fallback, both pointing at imgFilePath. The
    ''' shape is 6in by 324pt, that is 432pt by 324pt. This is a 4:3 box, the same ratio as the
    ''' fallback's 576 by 432 pixels.
    ''' </summary>
    Private Sub insertImage(ByVal imgFilePath As String, ByVal sw As IO.StreamWriter)

        sw.WriteLine("<p class=MsoNormal><span style='font-size:10.0pt;mso-bidi-font-size:12.0pt;")
        sw.Write("font-family:Trebuchet MS'><!--[if gte vml 1]><v:shapetype id=_x0000_t75")
        sw.Write("coordsize=21600,21600 o:spt=75 o:preferrelative=t path=m@4@5l@4@11@9@11@9@5xe")
        sw.Write("filled=f stroked=f>")

        sw.WriteLine("<v:stroke joinstyle=miter/>")
        sw.WriteLine("<v:formulas>")
        sw.WriteLine("  <v:f eqn=if lineDrawn pixelLineWidth 0/>")
        sw.WriteLine("  <v:f eqn=sum @0 1 0/>")
        sw.WriteLine("  <v:f eqn=sum 0 0 @1/>")
        sw.WriteLine("  <v:f eqn=prod @2 1 2/>")
        sw.WriteLine("  <v:f eqn=prod @3 21600 pixelWidth/>")
        sw.WriteLine("  <v:f eqn=prod @3 21600 pixelHeight/>")
        sw.WriteLine("  <v:f eqn=sum @0 0 1/>")
        sw.WriteLine("  <v:f eqn=prod @6 1 2/>")
        sw.WriteLine("  <v:f eqn=prod @7 21600 pixelWidth/>")
        sw.WriteLine("  <v:f eqn=sum @8 21600 0/>")
        sw.WriteLine("  <v:f eqn=prod @7 21600 pixelHeight/>")
        sw.WriteLine("  <v:f eqn=sum @10 21600 0/>")
        sw.WriteLine(" </v:formulas>")
        sw.WriteLine(" <v:path o:extrusionok=f gradientshapeok=t o:connecttype=rect/>")
        sw.WriteLine(" <o:lock v:ext=edit aspectratio=t/>")
        sw.WriteLine("</v:shapetype><v:shape id=_x0000_i1026 type=#_x0000_t75 style='width:6in; height:324pt'>")
        sw.WriteLine("<v:imagedata src=" + imgFilePath + " o:title=Slide1/>")
        sw.WriteLine("</v:shape><![endif]--><![if !vml]><img width=576 height=432")
        sw.Write("src=" + imgFilePath + " v:shapes=_x0000_i1026><![endif]><o:p></o:p></span></p>")

    End Sub

    ''' <summary>
    ''' The list number cnt goes after "l" in mso-list, so lngTotImgCount 4 produces "mso-list:l4
    ''' level1 lfo1". The text is written as given, so callers escape it first.
    ''' </summary>
    Private Sub insertBullet(ByVal strString As String, ByVal sw As IO.StreamWriter, ByVal cnt As Integer)
        'mso-list:l7 level1 lfo1 [list followed by integer indicating bullet]
        sw.WriteLine("<li class=MsoNormal style='mso-list:l" + cnt.ToString() + " level1 lfo1;tab-stops:list .5in'>")
        sw.WriteLine("<span style='font-size:10.0pt;mso-bidi-font-size:12.0pt;font-family:Trebuchet MS'>")
        sw.Write(strString)
        sw.Write("<o:p></o:p></span>")
        sw.WriteLine("</li>")

    End Sub
    ''' <summary>
    ''' Same bullet as insertBullet, but with the list number fixed at 12.
    ''' </summary>
    Private Sub insertBulletNext(ByVal strString As String, ByVal sw As IO.StreamWriter)

        sw.WriteLine("<li class=MsoNormal style='mso-list:l12 level1 lfo1;tab-stops:list .5in'>")
        sw.WriteLine("<span style='font-size:10.0pt;mso-bidi-font-size:12.0pt;font-family:Trebuchet MS'>")
        sw.Write(strString)
        sw.Write("<o:p></o:p></span>")
        sw.WriteLine("</li>")

    End Sub

    ''' <summary>
    ''' Opens a decimal ordered list starting at 1; each insertBullet call sits between this and
    ''' closeBullets.
    ''' </summary>
    Private Sub openBullets(ByVal sw As IO.StreamWriter)
        sw.WriteLine("<ol style='margin-top:0in' start=1 type=1>")
    End Sub

    Private Sub closeBullets(ByVal sw As IO.StreamWriter)
        sw.WriteLine("</ol>")
    End Sub

    ''' <summary>
    ''' Writes a paragraph whose line break is styled page-break-before, so the next defect starts
    ''' on a new page.
    ''' </summary>
    Private Sub insertPageBr(ByVal sw As IO.StreamWriter)

        sw.WriteLine("<p class=MsoNormal><b><span style='font-size:12.0pt;font-family:Times New Roman;mso-fareast-font-family:")
        sw.Write("Times New Roman;mso-ansi-language:EN-US;mso-fareast-language:EN-US;")
        sw.Write("mso-bidi-language:AR-SA'><br clear=all style='mso-special-character:line-break;")
        sw.Write("page-break-before:always'>")
        sw.WriteLine("</span>")

    End Sub

    ''' <summary>
    ''' Writes a bold "System Information" heading, then the stored text as one paragraph.
    ''' </summary>
    Private Sub InsertSystemInformation(ByVal sw As IO.StreamWriter, ByVal sysInformation As String)

        sw.WriteLine("<p class=MsoNormal><b style='mso-bidi-font-weight:normal'><span")
        sw.WriteLine("style='font-size:10.0pt;mso-bidi-font-size:12.0pt;font-family:Trebuchet MS'>System Information")
        sw.WriteLine("<o:p></o:p></span></b></p>")
        sw.WriteLine("<p class=MsoNormal><span style='font-size:10.0pt;mso-bidi-font-size:12.0pt;")
        sw.WriteLine("font-family:Trebuchet MS'>" + sysInformation)
        sw.WriteLine("<o:p></o:p></span></p>")

    End Sub

    ''' <summary>
    ''' Writes "Other Attachments :" with the count beside it in plain weight.
    ''' </summary>
    Private Sub OtherAttachments(ByVal sw As IO.StreamWriter, ByVal strAttCount As String)

        sw.WriteLine("<p class=MsoNormal><b><span style='font-size:10.0pt;mso-bidi-font-size:12.0pt;")
        sw.Write("font-family:Trebuchet MS'>Other Attachments : </span></b>")
        sw.WriteLine("<span style='font-size:10.0pt;mso-bidi-font-size:12.0pt;font-family:Trebuchet MS;")
        sw.Write("mso-bidi-font-weight:bold'>" + strAttCount + "</span>")
        sw.WriteLine("<span style='font-size:10.0pt;mso-bidi-font-size:")
        sw.Write("12.0pt;font-family:Trebuchet MS'><o:p></o:p></span></p>")

    End Sub

    ''' <summary>
    ''' Writes one numbered attachment line, a number such as "1. " followed by the file name.
    ''' </summary>
    Private Sub OtherAttachmentsList(ByVal sw As IO.StreamWriter, ByVal IntCnt As String, ByVal strAttName As String)

        sw.WriteLine("<p class=MsoNormal><b><span style='font-size:10.0pt;mso-bidi-font-size:12.0pt;")
        sw.Write("font-family:Trebuchet MS'>" + IntCnt + ". </span></b>")
        sw.WriteLine("<span style='font-size:10.0pt;mso-bidi-font-size:12.0pt;font-family:Trebuchet MS;")
        sw.Write("mso-bidi-font-weight:bold'>" + strAttName + "</span>")
        sw.WriteLine("<span style='font-size:10.0pt;mso-bidi-font-size:")
        sw.Write("12.0pt;font-family:Trebuchet MS'><o:p></o:p></span></p>")

    End Sub

    ''' <summary>
    ''' Writes an "Image attached (Y/N):" line with the given value.
    ''' </summary>
    Private Sub imgAttached(ByVal sw As IO.StreamWriter, ByVal strImgAtt As String)

        sw.WriteLine("<p class=MsoNormal><b><span style='font-size:10.0pt;mso-bidi-font-size:12.0pt;")
        sw.Write("font-family:Trebuchet MS'>Image attached (Y/N): </span></b>")
        sw.WriteLine("<span style='font-size:10.0pt;mso-bidi-font-size:12.0pt;font-family:Trebuchet MS;")
        sw.Write("mso-bidi-font-weight:bold'>" + strImgAtt + "</span>")
        sw.WriteLine("<span style='font-size:10.0pt;mso-bidi-font-size:")
        sw.Write("12.0pt;font-family:Trebuchet MS'><o:p></o:p></span></p>")

    End Sub

    ''' <summary>
    ''' Writes the "Scenario &amp; Issue" heading, with the ampersand escaped as &amp;amp;.
    ''' </summary>
    Private Sub scenIssue(ByVal sw As IO.StreamWriter)

        sw.WriteLine("<p class=MsoNormal><b>")
        sw.WriteLine("<span style='font-size:10.0pt;mso-bidi-font-size:12.0pt;")
        sw.Write("font-family:Trebuchet MS'>Scenario &amp; Issue</span></b>")
        sw.WriteLine("<o:p></o:p></b></p>")

    End Sub

    ''' <summary>
    ''' Writes the closing body and html tags that end the generated output.
    ''' </summary>
    Private Sub closeHtmlTag(ByVal sw As IO.StreamWriter)

        sw.WriteLine("</body>")
        sw.WriteLine("</html>")

    End Sub

    ''' <summary>
    ''' Binds cmbProject to the view from DefectLogNew.getProjects, sorted by Project, with Id as
    ''' the value. The previous binding is removed first. Tag is "N" during binding, so the
    ''' SelectedIndexChanged events raised by the new data source do not run fillModules; it returns
    ''' to "Y" afterwards.
    ''' </summary>
    Private Sub fillProjects(ByVal blnFresh As Boolean)
        Dim fillDV As DataView
        Dim filldv1 As DataView
        fillDV = DefectLog.getProjects(blnFresh)
        fillDV = Nothing
        filldv1 = DefectLogNew.getProjects
        filldv1.Sort = "Project"
        If Not cmbProject.DataSource Is Nothing Then
            cmbProject.DataSource = Nothing
            cmbProject.Items.Clear()
            cmbProject.Refresh()
        End If
        cmbProject.Tag = "N"
        If Not filldv1 Is Nothing Then
            cmbProject.BeginUpdate()
            cmbProject.DataSource = filldv1
            cmbProject.DisplayMember = "Project"
            cmbProject.ValueMember = "Id"
            cmbProject.EndUpdate()
        End If
        cmbProject.Tag = "Y"

    End Sub

    ''' <summary>
    ''' Binds cmbProject to the logged-in user's rows in UserProjects with MyStatus 'N', sorted by
    ''' Project, under the same Tag guard. A null view leaves the list unchanged.
    ''' </summary>
    Private Sub GetUserProjectsFromTable()
        Dim dv As DataView
        dv = sConnection.getView("Select * from UserProjects where MyStatus = 'N' And UserName = '" & SqlText(p_UserName) & "'")
        If Not dv Is Nothing Then

            If Not (cmbProject.DataSource) Is Nothing Then
                cmbProject.DataSource = Nothing
            End If

            cmbProject.Items.Clear()
            cmbProject.Tag = "N"
            dv.Sort = "Project"
            cmbProject.BeginUpdate()
            cmbProject.DataSource = dv
            cmbProject.DisplayMember = "Project"
            cmbProject.ValueMember = "Id"
            cmbProject.EndUpdate()
            cmbProject.Tag = "Y"
        End If
        dv = Nothing
    End Sub

    ''' <summary>
    ''' Reloads the module list for the selected project, then cascades into the program list. It
    ''' does nothing while cmbProject.Tag is "N", that is, while the project list is being rebound.
    ''' A "(Select All)" row with id "0" is added, which getQuery and getQuery1 treat as no module
    ''' filter.
    ''' </summary>
    Private Sub fillModules()
        If CStr(cmbProject.Tag) = "N" Then

            Exit Sub
        End If

        Dim dt As DataTable
        Dim dRow As DataRow

        Dim str As String = "Select ModuleId, Module from tblModule Where ProjectId = '" & SqlText(cmbProject.SelectedValue) & "'"

        dt = sConnection.getTable(str)

        cmbModule.BeginUpdate()
        If Not dt Is Nothing Then
            dRow = dt.NewRow()
            dRow.Item(0) = "0"
            dRow.Item(1) = "(Select All)"
            dt.Rows.Add(dRow)
            ' Sorting the default view orders what the combo shows, since a bound DataTable is
            ' displayed through its DefaultView.
            dt.DefaultView.Sort = "ModuleId"
        End If
        If Not cmbModule.DataSource Is Nothing Then
            cmbModule.DataSource = Nothing
            cmbModule.Items.Clear()
            cmbModule.Refresh()
        End If
        ' The module Tag guard stops fillPrograms from running on events raised while the new
        ' source is bound.
        cmbModule.Tag = "N"
        If Not dt Is Nothing Then

            cmbModule.DataSource = dt
            cmbModule.DisplayMember = "Module"
            cmbModule.ValueMember = "ModuleId"

        End If
        cmbModule.Tag = "Y"
        cmbModule.EndUpdate()

        ' Called directly because binding ran under the Tag guard; the program list is thus filled
        ' once, for the final module selection.
        cmbModule_SelectedIndexChanged(Me, System.EventArgs.Empty)
        dt = Nothing
        dRow = Nothing

    End Sub

    ''' <summary>
    ''' Reloads the program list for the selected module, and does nothing while the module list is
    ''' being rebound. A "(Select All)" row with id "0" is added and the view is sorted by
    ''' ProgramId. A null table leaves the previous items in place.
    ''' </summary>
    Private Sub fillPrograms()
        If CStr(cmbModule.Tag) = "N" Then
            Exit Sub
        End If
        Dim dt As DataTable
        Dim dRow As DataRow
        Dim str As String = "Select ProgramId, Program from tblProgram Where ModuleId = '" & _
        SqlText(cmbModule.SelectedValue) & "'"

        dt = sConnection.getTable(str)

        cmbProgram.BeginUpdate()
        If Not dt Is Nothing Then
            dRow = dt.NewRow()
            dRow.Item(0) = "0"
            dRow.Item(1) = "(Select All)"
            dt.Rows.Add(dRow)
            dt.DefaultView.Sort = "ProgramId"
            If dt.Rows.Count <> 0 Then
                If Not cmbProgram.DataSource Is Nothing Then
                    cmbProgram.DataSource = Nothing
                    cmbProgram.Items.Clear()
                    cmbProgram.Refresh()

                End If

                cmbProgram.DataSource = dt
                cmbProgram.DisplayMember = "Program"
                cmbProgram.ValueMember = "ProgramId"
            End If
        End If
        cmbProgram.EndUpdate()
        dt = Nothing

    End Sub

    ''' <summary>
    ''' Binds cmbRaisedby to user names whose MyStatus is 'N' or 'R', shown in name order. It then
    ''' selects the first name beginning with "All"; FindString matches a prefix, ignoring case.
    ''' getQuery skips the user filter when the text is "all".
    ''' </summary>
    Private Sub fillUsers()
        Dim dtUsers As DataTable
        Dim str As String = "select UserName from tblUserMaster where MyStatus='N' or MyStatus='R' order by UserId"
        dtUsers = sConnection.getTable(str)
        If Not dtUsers Is Nothing Then
            dtUsers.DefaultView.Sort = "UserName"
            If Not cmbRaisedby.DataSource Is Nothing Then
                cmbRaisedby.DataSource = Nothing
            End If
            cmbRaisedby.BeginUpdate()
            cmbRaisedby.DataSource = dtUsers
            cmbRaisedby.DisplayMember = "UserName"
            cmbRaisedby.EndUpdate()
            ' If no name starts with "All", FindString returns -1 and the list is left with no
            ' selection.
            cmbRaisedby.SelectedIndex = cmbRaisedby.FindString("All")
        End If

    End Sub

    ''' <summary>
    ''' Loads the defect types, adds an "All" row with id 0, sorts by name, then selects "All"
    ''' exactly. In the queries, the text "All" means no type filter.
    ''' </summary>
    Private Sub GetDefectTypes()
        Dim dt As DataTable
        Dim dRow As DataRow
        Dim str As String = "select DTypeId, DefectType from tblDTypes order by DTypeId"
        dt = sConnection.getTable(str)

        If Not dt Is Nothing Then
            dRow = dt.NewRow()
            dRow.Item(0) = 0
            dRow.Item(1) = "All"
            dt.Rows.Add(dRow)
            dt.DefaultView.Sort = "DefectType"
            If Not cmbDefecttype.DataSource Is Nothing Then
                cmbDefecttype.DataSource = Nothing
            End If
            cmbDefecttype.BeginUpdate()
            cmbDefecttype.DataSource = dt
            cmbDefecttype.DisplayMember = "DefectType"
            cmbDefecttype.Refresh()
            cmbDefecttype.EndUpdate()
            Application.DoEvents()
        End If
        dt = Nothing
        dRow = Nothing
        cmbDefecttype.SelectedIndex = cmbDefecttype.FindStringExact("All")
    End Sub

    ''' <summary>
    ''' Same pattern for severities: an "All" row with id 0 is added, the view is sorted by
    ''' Severity, and "All" is selected exactly.
    ''' </summary>
    Private Sub GetSeverities()
        Dim dt As DataTable
        Dim dRow As DataRow
        Dim str As String = "select DSeverityId, Severity from tblDSeverities order by DSeverityId"
        dt = sConnection.getTable(str)

        If Not dt Is Nothing Then
            dRow = dt.NewRow()
            dRow.Item(0) = 0
            dRow.Item(1) = "All"
            dt.Rows.Add(dRow)
            dt.DefaultView.Sort = "Severity"
            If Not cmbDefectSeverity.DataSource Is Nothing Then
                cmbDefectSeverity.DataSource = Nothing
            End If
            cmbDefectSeverity.BeginUpdate()
            cmbDefectSeverity.DataSource = dt
            cmbDefectSeverity.DisplayMember = "Severity"
            cmbDefectSeverity.Refresh()
            cmbDefectSeverity.EndUpdate()
            Application.DoEvents()
            dt = Nothing
            dRow = Nothing
        End If
        cmbDefectSeverity.SelectedIndex = cmbDefectSeverity.FindStringExact("All")
    End Sub

    ''' <summary>
    ''' Same pattern for defect statuses, sorted by DefectStatus; "All" drops the DStatus filter
    ''' from the queries.
    ''' </summary>
    Private Sub GetAllDefectStatus()
        Dim dt As DataTable
        Dim dRow As DataRow
        Dim str As String = "select DStatusId, DefectStatus from tblDStatus order by DStatusId"
        dt = sConnection.getTable(str)

        If Not dt Is Nothing Then
            dRow = dt.NewRow()
            dRow.Item(0) = 0
            dRow.Item(1) = "All"
            dt.Rows.Add(dRow)
            dt.DefaultView.Sort = "DefectStatus"
            If Not cmbDefectStatus.DataSource Is Nothing Then
                cmbDefectStatus.DataSource = Nothing
            End If
            cmbDefectStatus.BeginUpdate()
            cmbDefectStatus.DataSource = dt
            cmbDefectStatus.DisplayMember = "DefectStatus"
            cmbDefectStatus.Refresh()
            cmbDefectStatus.EndUpdate()
            Application.DoEvents()
        End If
        dt = Nothing
        dRow = Nothing
        cmbDefectStatus.SelectedIndex = cmbDefectStatus.FindStringExact("All")
    End Sub

    ''' <summary>
    ''' Same pattern for priorities, sorted by Priority; "All" drops the DefectPriority filter.
    ''' </summary>
    Private Sub GetPriorities()
        Dim dt As DataTable
        Dim dRow As DataRow
        Dim str As String = "select DPriorityId, Priority from tblDPriorities order by DPriorityId"
        dt = sConnection.getTable(str)

        If Not dt Is Nothing Then
            dRow = dt.NewRow()
            dRow.Item(0) = 0
            dRow.Item(1) = "All"
            dt.Rows.Add(dRow)
            dt.DefaultView.Sort = "Priority"
            If Not cmbDefectPriority.DataSource Is Nothing Then
                cmbDefectPriority.DataSource = Nothing
            End If
            cmbDefectPriority.BeginUpdate()
            cmbDefectPriority.DataSource = dt
            cmbDefectPriority.DisplayMember = "Priority"
            cmbDefectPriority.Refresh()
            cmbDefectPriority.EndUpdate()
            Application.DoEvents()
        End If
        dt = Nothing
        dRow = Nothing
        cmbDefectPriority.SelectedIndex = cmbDefectPriority.FindStringExact("All")
    End Sub

    ''' <summary>
    ''' Same pattern for reproducibility values, sorted by Reproducible; "All" drops the
    ''' reproducible filter.
    ''' </summary>
    Private Sub GetReproducibles()
        Dim dt As DataTable
        Dim dRow As DataRow
        Dim str As String = "select DReproducibleId, Reproducible from tblDReproducibles order by DReproducibleId"
        dt = sConnection.getTable(str)

        If Not dt Is Nothing Then
            dRow = dt.NewRow()
            dRow.Item(0) = 0
            dRow.Item(1) = "All"
            dt.Rows.Add(dRow)
            dt.DefaultView.Sort = "Reproducible"
            If Not cmbReproducible.DataSource Is Nothing Then
                cmbReproducible.DataSource = Nothing
            End If
            cmbReproducible.BeginUpdate()
            cmbReproducible.DataSource = dt
            cmbReproducible.DisplayMember = "Reproducible"
            cmbReproducible.Refresh()
            cmbReproducible.EndUpdate()
            Application.DoEvents()
        End If
        dt = Nothing
        dRow = Nothing
        cmbReproducible.SelectedIndex = cmbReproducible.FindStringExact("All")
    End Sub


    ''' <summary>
    ''' Writes the image bytes to path, replacing any existing file. The Document folder under the
    ''' startup path is created first when missing, since every image path points into it.
    ''' </summary>
    Private Sub saveImgToDisk(ByVal bData As Byte(), ByVal path As String)

        If Not Directory.Exists(Application.StartupPath.ToString + "\Document\") Then
            Directory.CreateDirectory(Application.StartupPath + "\Document\")
        End If

        Dim strm As FileStream
        strm = New FileStream(path, FileMode.Create)
        strm.Write(bData, 0, bData.Length)
        strm.Close()

    End Sub

    ''' <summary>
    ''' Turns stored system-information bytes into text by writing them to a temporary file in the
    ''' Document folder, reading it back with a StreamReader and deleting it. Two passes replace
    ''' doubled single quotes with single ones, so "''''" becomes "''" and then "'".
    ''' </summary>
    Private Function getSysInformation(ByVal bData As Byte()) As String
        Dim strStream As FileStream
        Dim strReader As StreamReader
        Dim strFilePath As String
        Dim strTemp As String

        strFilePath = Application.StartupPath + "\Document\sysInfo.txt)"
        If Not Directory.Exists(Application.StartupPath.ToString + "\Document\") Then
            Directory.CreateDirectory(Application.StartupPath + "\Document\")
        End If

        strStream = New FileStream(strFilePath, FileMode.Create)
        strStream.Write(bData, 0, bData.Length)
        strStream.Close()

        strReader = New StreamReader(strFilePath)
        getSysInformation = strReader.ReadToEnd
        strReader.Close()
        File.Delete(strFilePath)

        strTemp = getSysInformation.Replace("''", "'")
        getSysInformation = strTemp.Replace("''", "'")
    End Function

    ''' <summary>
    ''' Deletes every file in the Document subfolder of dirPath whose full path does not contain
    ''' "image003.gif", "header.htm" or "document.txt", then deletes document1.txt in dirPath
    ''' itself. InStr returns 0 when the text is absent, and Convert.ToBoolean turns 0 into False.
    ''' </summary>
    Private Sub clearProcess(ByVal dirPath As String)
        Dim dir() As String = Directory.GetFiles(dirPath + "Document\")

        For i As Integer = 0 To dir.Length - 1
            If Not System.Convert.ToBoolean(InStr(dir(i), "image003.gif")) Then
                If Not System.Convert.ToBoolean(InStr(dir(i), "header.htm")) Then
                    If Not System.Convert.ToBoolean(InStr(dir(i), "document.txt")) Then
                        File.Delete(dir(i))
                    End If
                End If
            End If
        Next

        ' File.Delete does not throw when the file is absent, so a first run without document1.txt
        ' still passes.
        File.Delete(dirPath & "document1.txt")

    End Sub


    ''' <summary>
    ''' Builds the Word export query on the Document view. Each active filter appends "condition
    ''' And", and the closing status='N' both filters rows and ends the chain, so SQL with no other
    ''' filter is still complete. Text "(select all)" for module or program, and "all" for the other
    ''' lists, compared without case, add no condition. Rows are ordered by DefectId and then
    ''' ImageName, which the export's grouping depends on.
    ''' </summary>
    Private Function getQuery() As String
        Dim strSql As String
        strSql = "select * from Document where project='" & SqlText(cmbProject.Text.Trim) & "' And "
        If cmbModule.Text.Trim.ToLower <> "(select all)" Then
            strSql = strSql & " module = '" & SqlText(cmbModule.Text.Trim) & "' And "
        End If
        If cmbProgram.Text.Trim.ToLower <> "(select all)" Then
            strSql = strSql & " program = '" & SqlText(cmbProgram.Text.Trim) & "' And "
        End If
        If cmbRaisedby.Text.Trim.ToLower <> "all" Then
            strSql = strSql & " username = '" & SqlText(cmbRaisedby.Text.Trim) & "' And "
        End If
        If cmbDefectPriority.Text.Trim.ToLower <> "all" Then
            strSql = strSql & " DefectPriority= '" & SqlText(cmbDefectPriority.Text.Trim) & "' And "
        End If
        If cmbDefectSeverity.Text.Trim.ToLower <> "all" Then
            strSql = strSql & " DefectSeviarity= '" & SqlText(cmbDefectSeverity.Text.Trim) & "' And "
        End If
        If cmbDefecttype.Text.Trim.ToLower <> "all" Then
            strSql = strSql & " Defecttype = '" & SqlText(cmbDefecttype.Text.Trim) & "' And "
        End If
        ' When dbType equals db.msSql, the stored date is cast to DateTime and compared with the
        ' culture's short date text. Otherwise the value is compared with a yyyy-MM-dd string.
        ' Only the date part of the picker is used.
        If dtpFromDt.Checked Then
            If dbType = db.msSql Then
                strSql = strSql & " CAST(expReportedDt As DateTime)  >= '" & dtpFromDt.Value.Date.ToShortDateString & "' And "
            Else
                strSql = strSql & " expReportedDt  >= '" & dtpFromDt.Value.Date.ToString("yyyy-MM-dd") & "' And "
            End If
        End If
        If dtpToDt.Checked Then
            If dbType = db.msSql Then
                strSql = strSql & " CAST(expReportedDt As DateTime) <= '" & dtpToDt.Value.Date.ToShortDateString & "' And "

            Else
                strSql = strSql & " expReportedDt <= '" & dtpToDt.Value.Date.ToString("yyyy-MM-dd") & "' And "

            End If
        End If
        If cmbReproducible.Text.Trim.ToLower <> "all" Then
            strSql = strSql & " reproducible = '" & SqlText(cmbReproducible.Text.Trim) & "' And "
        End If
        If cmbDefectStatus.Text.Trim.ToLower <> "all" Then
            strSql = strSql & " DStatus = '" & SqlText(cmbDefectStatus.Text.Trim) & "' And "
        End If
        strSql = strSql & " status='N' order by DefectId,ImageName"
        Return strSql
    End Function

    ''' <summary>
    ''' Builds the grid query on DocumentWOImages with the same filters as getQuery. It selects
    ''' twelve aliased columns in a fixed order and sorts only by DefectId. The grid code relies on
    ''' that order: index 8 is Reported Dt, and Defect Id sits at grid column 4 after the serial
    ''' number.
    ''' </summary>
    Private Function getQuery1() As String
        Dim strSql As String
        strSql = "select Project,Module,Program,DefectId as 'Defect Id',username as 'Raised By',DefectPriority as 'Priority',DefectSeviarity as 'Severity',Defecttype as 'Type',expReportedDt as 'Reported Dt',Reproducible,Remarks as 'Steps',DStatus as 'Status' from DocumentWOImages where project='" & SqlText(cmbProject.Text.Trim) & "' And "

        If cmbModule.Text.Trim.ToLower <> "(select all)" Then
            strSql = strSql & " module = '" & SqlText(cmbModule.Text.Trim) & "' And "
        End If
        If cmbProgram.Text.Trim.ToLower <> "(select all)" Then
            strSql = strSql & " program = '" & SqlText(cmbProgram.Text.Trim) & "' And "
        End If
        If cmbRaisedby.Text.Trim.ToLower <> "all" Then
            strSql = strSql & " username = '" & SqlText(cmbRaisedby.Text.Trim) & "' And "
        End If
        If cmbDefectPriority.Text.Trim.ToLower <> "all" Then
            strSql = strSql & " DefectPriority = '" & SqlText(cmbDefectPriority.Text.Trim) & "' And "
        End If
        If cmbDefectSeverity.Text.Trim.ToLower <> "all" Then
            strSql = strSql & " DefectSeviarity = '" & SqlText(cmbDefectSeverity.Text.Trim) & "' And "
        End If
        If cmbDefecttype.Text.Trim.ToLower <> "all" Then
            strSql = strSql & " Defecttype = '" & SqlText(cmbDefecttype.Text.Trim) & "' And "
        End If
        If dtpFromDt.Checked Then
            If dbType = db.msSql Then
                strSql = strSql & " CAST(expReportedDt As DateTime)  >= '" & dtpFromDt.Value.Date.ToShortDateString & "' And "
            Else
                strSql = strSql & " expReportedDt  >= '" & dtpFromDt.Value.Date.ToString("yyyy-MM-dd") & "' And "
            End If
        End If
        If dtpToDt.Checked Then
            If dbType = db.msSql Then
                strSql = strSql & " CAST(expReportedDt As DateTime) <= '" & dtpToDt.Value.Date.ToShortDateString & "' And "

            Else
                strSql = strSql & " expReportedDt <= '" & dtpToDt.Value.Date.ToString("yyyy-MM-dd") & "' And "

            End If
        End If
        If cmbReproducible.Text.Trim.ToLower <> "all" Then
            strSql = strSql & " reproducible = '" & SqlText(cmbReproducible.Text.Trim) & "' And "
        End If
        If cmbDefectStatus.Text.Trim.ToLower <> "all" Then
            strSql = strSql & " DStatus = '" & SqlText(cmbDefectStatus.Text.Trim) & "' And "
        End If
        strSql = strSql & " status='N' order by DefectId"
        Return strSql
    End Function

    ''' <summary>
    ''' Builds a table style with one DataGridNoActiveCellColumn per DataTable column, then binds dt
    ''' to DataGrid1. MappingName equals the table's TableName, which is how the grid matches this
    ''' style to the bound table. Widths are set by index after binding: 0 is the serial number, 1
    ''' to 3 project, module and program, 4 Defect Id, 9 Reported Dt and 11 Steps. The table
    ''' therefore needs at least twelve columns.
    ''' </summary>
    Private Sub setDGStyles(ByVal dt As DataTable)

        Dim dtStyle As New DataGridTableStyle
        dtStyle.MappingName = dt.TableName
        Dim intColCount As Integer
        Dim txtBxCol As DataGridNoActiveCellColumn
        Dim intI As Integer
        intColCount = dt.Columns.Count
        For intI = 0 To intColCount - 1
            txtBxCol = New DataGridNoActiveCellColumn
            txtBxCol.HeaderText = dt.Columns(intI).ColumnName
            txtBxCol.MappingName = dt.Columns(intI).ColumnName
            dtStyle.GridColumnStyles.Add(txtBxCol)
        Next

        DataGrid1.TableStyles.Clear()
        DataGrid1.TableStyles.Add(dtStyle)
        DataGrid1.DataSource = dt
        DataGrid1.TableStyles(0).GridColumnStyles(0).Width = 50
        DataGrid1.TableStyles(0).GridColumnStyles(1).Width = 100
        DataGrid1.TableStyles(0).GridColumnStyles(2).Width = 100
        DataGrid1.TableStyles(0).GridColumnStyles(3).Width = 100
        DataGrid1.TableStyles(0).GridColumnStyles(4).Width = 75
        DataGrid1.TableStyles(0).GridColumnStyles(9).Width = 100
        DataGrid1.TableStyles(0).GridColumnStyles(11).Width = 300

    End Sub

    ''' <summary>
    ''' Points the help provider at BugTrail.chm in the startup folder, fills every filter list,
    ''' names the menu items and starts with an empty dtNew. Only the Excel item is added to the
    ''' grid's context menu.
    ''' </summary>
    Private Sub InitializeMe()
        DefectListHelp.HelpNamespace = Application.StartupPath & "\BugTrail.chm"
        GetComboData()
        Application.DoEvents()

        mnIExpToExcel.Text = "Export to Excel"
        mnIExpToXML.Text = "Export to XML"


        DataGrid1.ContextMenu = cntmDefectList
        cntmDefectList.MenuItems.Add(mnIExpToExcel)
        If Not dtNew Is Nothing Then
            dtNew = Nothing
            dtNew = New DataTable("Document")
        End If

        ' AddHandler is used because these menu items are created in code rather than declared
        ' WithEvents.
        AddHandler mnIExpToExcel.Click, AddressOf mnIExpToExcel_Click
        AddHandler mnIExpToXML.Click, AddressOf mnIExpToXML_Click
    End Sub
    ''' <summary>
    ''' Chooses the project source from the user's ProjectStatus. An empty value or "A" loads the
    ''' general project list, "S" loads the user's own projects, and any other value leaves the list
    ''' unchanged. The project handler is then called directly to cascade into modules and programs.
    ''' </summary>
    Private Sub GetUserProjects()
        Dim dv As DataView
        Dim strSql As String
        ' Comparing with Nothing tests against the type's default value, so an unset id skips the
        ' lookup.
        If p_modUserId <> Nothing Then
            strSql = "Select ProjectStatus from tblUserMaster where UserId = " & p_modUserId
            dv = sConnection.getView(strSql)
            If Not dv Is Nothing Then
                StrUpStatus = dv(0)("ProjectStatus").ToString
                If StrUpStatus = "" Then
                    fillProjects(False)
                ElseIf StrUpStatus = "A" Then
                    fillProjects(False)
                ElseIf StrUpStatus = "S" Then
                    GetUserProjectsFromTable()
                End If
                cmbProject_SelectedIndexChanged(Me, System.EventArgs.Empty)

            End If
        End If
        dv = Nothing
    End Sub


    ''' <summary>
    ''' Clears the grid and reloads every list in dependency order: projects, which cascade into
    ''' modules and programs, then users, then the lookup lists, each reset to "All". When
    ''' p_ProjectName is set, the first project starting with it is selected, falling back to the
    ''' first item. p_ModuleName picks the module the same way. Finally the form is positioned
    ''' against the main window and toolbar buttons 9 and 10 are disabled.
    ''' </summary>
    Private Sub GetComboData()


        DataGrid1.TableStyles.Clear()
        DataGrid1.DataSource = Nothing

        GetUserProjects()
        Application.DoEvents()
        fillUsers()
        Application.DoEvents()
        GetPriorities()
        GetSeverities()
        GetAllDefectStatus()
        GetDefectTypes()
        GetReproducibles()
        If Not cmbDefecttype.Items.Count = 0 Then
            cmbDefecttype.SelectedIndex = cmbDefecttype.FindStringExact("All")
        End If
        If Not cmbDefectSeverity.Items.Count = 0 Then
            cmbDefectSeverity.SelectedIndex = cmbDefectSeverity.FindStringExact("All")
        End If
        If Not cmbDefectStatus.Items.Count = 0 Then
            cmbDefectStatus.SelectedIndex = cmbDefectStatus.FindStringExact("All")
        End If
        If Not cmbDefectPriority.Items.Count = 0 Then
            cmbDefectPriority.SelectedIndex = cmbDefectPriority.FindStringExact("All")
        End If
        If Not cmbReproducible.Items.Count = 0 Then
            cmbReproducible.SelectedIndex = cmbReproducible.FindStringExact("All")
        End If
        If p_ProjectName <> "" Then
            cmbProject.SelectedIndex = cmbProject.FindString(p_ProjectName)
            If cmbProject.SelectedIndex = -1 Then
                If cmbProject.Items.Count > 0 Then
                    cmbProject.SelectedIndex = 0
                End If
            End If
            ' The handlers are called directly so the dependent lists follow the programmatic
            ' selection even when the index did not change.
            cmbProject_SelectedIndexChanged(Me, System.EventArgs.Empty)
            If p_ModuleName <> "" Then
                cmbModule.SelectedIndex = cmbModule.FindString(p_ModuleName)
                If cmbModule.SelectedIndex = -1 Then
                    If cmbModule.Items.Count > 0 Then
                        cmbModule.SelectedIndex = 0
                    End If
                End If
                cmbModule_SelectedIndexChanged(Me, System.EventArgs.Empty)
            End If
        End If

        PositionForm(Me, p_frmMain)
        p_frmMain.tlbMain.Buttons(9).Enabled = False
        p_frmMain.tlbMain.Buttons(10).Enabled = False
    End Sub

    ''' <summary>
    ''' Returning False without calling the base method leaves mnemonics unprocessed;
    ''' ProcessDialogChar handles the form's shortcut letters instead.
    ''' </summary>
    Protected Overrides Function ProcessMnemonic(ByVal charCode As Char) As Boolean
        Return False
    End Function

    ''' <summary>
    ''' The letters i, c and x, in either case, trigger Display, Close and Export when the matching
    ''' button is enabled. Only Close reports the character as handled; the other letters fall
    ''' through and return False.
    ''' </summary>
    Protected Overrides Function ProcessDialogChar(ByVal charCode As Char) As Boolean
        If charCode.ToString.ToLower = "i" Then
            If btnDisplay.Enabled Then
                btnDisplay_Click(Me, System.EventArgs.Empty)
            End If
        ElseIf charCode.ToString.ToLower = "c" Then
            If btnClose.Enabled Then
                btnClose_Click(Me, System.EventArgs.Empty)
                Return True
            End If
        ElseIf charCode.ToString.ToLower = "x" Then
            If btnExpDoc.Enabled Then
                btnExpDoc_Click_1(Me, System.EventArgs.Empty)
            End If
        End If
        Return False
    End Function

    ''' <summary>
    ''' Sets the hover hint for the search box, which directs the user to the search button.
    ''' </summary>
    Private Sub txtSearchString_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearchString.MouseHover
        ToolTip1.SetToolTip(txtSearchString, "Please click on the button with mirror image to begin search.")
    End Sub

    ''' <summary>
    ''' On a right-click, the Excel menu item is enabled only when the grid shows at least one row.
    ''' </summary>
    Private Sub DataGrid1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGrid1.MouseDown
        If e.Button = MouseButtons.Right Then
            If DataGrid1.VisibleRowCount > 0 Then
                mnIExpToExcel.Enabled = True
            Else
                mnIExpToExcel.Enabled = False
            End If
        End If
    End Sub
End Class
