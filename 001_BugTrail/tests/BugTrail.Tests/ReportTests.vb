Imports System.Drawing
Imports System.IO
Imports BugTrail
Imports NPOI.HSSF.UserModel

' The report jobs: Reports > Defect List (grid, filters, search, HTML / Word / Excel export, open a
' defect) and Reports > Analysis (the three pie charts), run through the forms as a user runs them.
Public Class ReportTests

    ''' <summary>
    ''' Exports are written here. Export deletes and recreates the folder each time, so any file
    ''' listing shows only the latest report.
    ''' </summary>
    Private ReadOnly outDir As String = Path.Combine(Path.GetTempPath(), "ReportTests")

    ' Three defects: WEB-1 (Admin, two screenshots, an attachment, system parameters), WEB-2 (bob,
    ' no screenshot) and WEB-3 (Admin, one screenshot).
    Private Shared Sub SeedDefects()
        ' In the defect rows, user ids 2 and 3 are the reporters named above, and only WEB-1 has
        ' non-empty system information.
        FreshDatabase()
        For Each sql As String In {
            "insert into tblProjects (Id, ProjectId, Project) values (1, 'WEB', 'Web Shop')",
            "insert into tblModule values (1, 'Cart', 1, '', 'N'), (2, 'Login', 1, '', 'N')",
            "insert into tblProgram values (1, 'Checkout', 1, 1, '', 'N'), (2, 'Password', 1, 2, '', 'N')",
            "insert into tblDTypes values (1, 'Functional'), (2, 'Cosmetic')",
            "insert into tblDPriorities values (1, 'High')",
            "insert into tblDSeverities values (1, 'Critical'), (2, 'Minor')",
            "insert into tblDReproducibles values (1, 'Always')",
            "insert into tblDStatus values (1, 'Open', 'A', 1, 'N'), (2, 'Closed', 'A', 2, 'N')",
            "insert into tblUserMaster values (3, 'bob', 'Bob Tester', '', '', 1, 'N', 'A')",
            "insert into tblDefectLog values ('WEB-1', 'WEB', 1, 1, '2024-01-10', 'Functional', 'Critical', 'High', 2, 'Open the cart', 'N', 'Always', 'Open', 'N')",
            "insert into tblDefectLog values ('WEB-2', 'WEB', 1, 1, '2024-02-15', 'Cosmetic', 'Minor', 'High', 3, 'Icon misaligned', 'N', 'Always', 'Closed', 'N')",
            "insert into tblDefectLog values ('WEB-3', 'WEB', 2, 2, '2024-03-20', 'Functional', 'Minor', 'High', 2, 'No reset mail', 'N', 'Always', 'Open', 'N')",
            "insert into tblDLImageDt values ('WEB-1', 'Img1', 'red circle', 1, x'89504E47'), ('WEB-1', 'Img2', 'second', 2, x'89504E47'), ('WEB-3', 'Img1', 'empty inbox', 1, x'89504E47')",
            "insert into tblDAttachments values ('WEB-1', 'log.txt', '', 'N')",
            "insert into tblDefectSysInformation values ('WEB-1', 'Operating System<br><br>Caption : Linux<br>'), ('WEB-2', ''), ('WEB-3', '')"}
            Scalar(sql)
        Next
    End Sub

    ' Logs in as Admin (trial dialog closed with "Continue") and returns frmMain.
    Private Shared Function Login(ByVal dialogs As Dialogs) As frmMain
        ' The report form globals are cleared so each test reads only forms it opened.
        p_frmDocument = Nothing : p_frmNewCharts = Nothing : p_frmDefectLog = Nothing
        Return TestSupport.LogIn(dialogs)
    End Function

    ' Opens Reports > Defect List and shows every defect of the project.
    Private Shared Function DefectList(ByVal main As frmMain) As frmDocument
        main.mnuDocument.PerformClick()
        ' Display with the default filters lists every defect of the project.
        p_frmDocument.btnDisplay.PerformClick()
        Return p_frmDocument
    End Function

    Private Shared Function GridIds(ByVal f As frmDocument) As String()
        ' The ids are read from the DataTable bound to the grid, in its row order.
        Return CType(f.DataGrid1.DataSource, DataTable).Rows.Cast(Of DataRow)().Select(Function(r) r("Defect Id").ToString).ToArray()
    End Function

    ' Answers the save dialog with fileName: types it into the file name box and presses Save.
    Private Shared Function SaveAs(ByVal fileName As String) As Action(Of Form)
        Return Sub(f)
                   Dim all As IEnumerable(Of Control) = AllControls(f)
                   ' The file name box is the one combo box with the editable DropDown style. The
                   ' button's text is compared without its & mnemonic.
                   all.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = fileName
                   all.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = "Save").PerformClick()
               End Sub
    End Function

    Private Shared Function AllControls(ByVal c As Control) As IEnumerable(Of Control)
        ' Controls are listed depth-first, each one before its own children, so nested boxes and
        ' buttons are found.
        Return c.Controls.Cast(Of Control)().SelectMany(Function(x) {x}.Concat(AllControls(x)))
    End Function

    ' Puts the program's Document data files beside the program under test, then exports to fileName.
    Private Function Export(ByVal f As frmDocument, ByVal fileName As String, ByVal dialogs As Dialogs) As String
        ' The reports use Document.txt and Document\image003.gif, so these are copied from the
        ' test output folder into the program's folder, overwriting older copies.
        For Each name As String In {"Document.txt", Path.Combine("Document", "image003.gif")}
            Directory.CreateDirectory(Path.Combine(Application.StartupPath, "Document"))
            File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, name), Path.Combine(Application.StartupPath, name), True)
        Next
        If Directory.Exists(outDir) Then Directory.Delete(outDir, True)
        Directory.CreateDirectory(outDir)
        ' The save dialog that the export shows is answered with the full target path.
        dialogs.OnForm = SaveAs(Path.Combine(outDir, fileName))
        f.btnExpDoc.PerformClick()
        ' The written file is returned as text for the assertions.
        Return File.ReadAllText(Path.Combine(outDir, fileName))
    End Function

    <Fact>
    Public Sub DefectListShowsTheDefectsOfTheChosenFilters()
        SeedDefects()
        Using dialogs As New Dialogs()
            Dim main As frmMain = Login(dialogs)
            Dim f As frmDocument = DefectList(main)
            Assert.Equal({"WEB-1", "WEB-2", "WEB-3"}, GridIds(f))
            ' Only WEB-3 is both raised by Admin and Minor: WEB-1 is Critical, and WEB-2 was
            ' raised by the other user.
            f.cmbRaisedby.SelectedIndex = f.cmbRaisedby.FindStringExact("Admin")
            f.cmbDefectSeverity.SelectedIndex = f.cmbDefectSeverity.FindStringExact("Minor")
            f.btnDisplay.PerformClick()
            Assert.Equal({"WEB-3"}, GridIds(f))
            main.Dispose()
        End Using
    End Sub

    <Fact>
    Public Sub DefectListDateRangeIncludesBothEnds()
        SeedDefects()
        Using dialogs As New Dialogs()
            Dim main As frmMain = Login(dialogs)
            Dim f As frmDocument = DefectList(main)
            ' The From time is later in the day than WEB-2's date, and the To time falls inside
            ' WEB-3's day. Both defects are still listed, so the range is compared on whole days.
            f.dtpFromDt.Value = New Date(2024, 2, 15, 10, 30, 0) : f.dtpFromDt.Checked = True
            f.dtpToDt.Value = New Date(2024, 3, 20, 9, 0, 0) : f.dtpToDt.Checked = True
            f.btnDisplay.PerformClick()
            Assert.Equal({"WEB-2", "WEB-3"}, GridIds(f))
            main.Dispose()
        End Using
    End Sub

    <Fact>
    Public Sub SearchFindsImageCommentsAndExcelExportsTheSelectedRows()
        SeedDefects()
        Using dialogs As New Dialogs()
            Dim main As frmMain = Login(dialogs)
            Dim f As frmDocument = DefectList(main)
            ' The upper-case text matches WEB-3's lower-case screenshot comment, so the search
            ' ignores case and includes image comments.
            f.txtSearchString.Text = "INBOX"
            f.btnSearch.PerformClick()
            Assert.Equal({"WEB-3"}, GridIds(f))

            Dim xls As String = Path.Combine(Path.GetTempPath(), "ReportTests.xls")
            File.Delete(xls)
            ' Row 0, the only row left (WEB-3), is selected. The context menu's first item exports
            ' the selected rows.
            f.DataGrid1.Select(0)
            dialogs.OnForm = SaveAs(xls)
            f.cntmDefectList.MenuItems(0).PerformClick()
            Assert.Contains("Successfully exported to " & xls, dialogs.Texts)
            Using fs As New FileStream(xls, FileMode.Open)
                Dim sheet = New HSSFWorkbook(fs).GetSheetAt(0)
                ' A LastRowNum of 1 means one header row and one data row. Cell 4 holds the defect
                ' id and cell 6 its status.
                Assert.Equal(1, sheet.LastRowNum)
                Assert.Equal("DefectId", sheet.GetRow(0).GetCell(4).StringCellValue)
                Assert.Equal("WEB-3", sheet.GetRow(1).GetCell(4).StringCellValue)
                Assert.Equal("Open", sheet.GetRow(1).GetCell(6).StringCellValue)
            End Using
            main.Dispose()
        End Using
    End Sub

    <Fact>
    Public Sub HtmlReportHoldsEachDefectWithItsScreenshotsReporterAndSystemParameters()
        SeedDefects()
        Using dialogs As New Dialogs()
            Dim main As frmMain = Login(dialogs)
            Dim f As frmDocument = DefectList(main)
            f.rdbHTML.Checked = True
            f.chkSystemInformation.Checked = True
            Dim html As String = Export(f, "report.html", dialogs)
            ' The reporter appears under the full name from tblUserMaster, and the &nbsp entities
            ' are compared exactly as written.
            Assert.Contains("Identified By&nbsp&nbsp&nbsp&nbsp:&nbsp;Bob Tester", html)
            ' Splitting on "Identified By" gives one more piece than there are occurrences, so a
            ' result of 3 means one section per defect.
            Assert.Equal(3, html.Split({"Identified By"}, StringSplitOptions.None).Length - 1)
            Assert.Contains("Caption : Linux<br>", html)
            Assert.Contains("<b>1. </b>log.txt", html)
            ' report_files holds the screenshot files and the copied gif, and the page links to
            ' them by relative path.
            Assert.Contains("src= "".\report_files\4.png""", html)
            Assert.Equal({"1.png", "2.png", "4.png", "image003.gif"}, Directory.GetFiles(Path.Combine(outDir, "report_files")).Select(Function(p) Path.GetFileName(p)).OrderBy(Function(n) n))
            ' Filters changed to match no defect give a report without defects.
            f.dtpFromDt.Value = New Date(2030, 1, 1) : f.dtpFromDt.Checked = True
            Assert.DoesNotContain("Identified By", Export(f, "report.html", dialogs))
            main.Dispose()
        End Using
    End Sub

    <Fact>
    Public Sub WordReportHoldsEachDefect()
        SeedDefects()
        Using dialogs As New Dialogs()
            Dim main As frmMain = Login(dialogs)
            Dim f As frmDocument = DefectList(main)
            f.rdbWord.Checked = True
            Dim doc As String = Export(f, "report.doc", dialogs)
            ' The Word file begins with the whole content of Document.txt.
            Assert.StartsWith(File.ReadAllText(Path.Combine(Application.StartupPath, "Document.txt")), doc)
            Assert.Contains("No reset mail", doc)
            Assert.Contains("Bob Tester", doc)
            Assert.Contains("<v:imagedata src=Document\Img4.jpg", doc)
            f.dtpFromDt.Value = New Date(2030, 1, 1) : f.dtpFromDt.Checked = True
            Assert.DoesNotContain("Identified By", Export(f, "report.doc", dialogs))
            main.Dispose()
        End Using
    End Sub

    <Fact>
    Public Sub DoubleClickOpensTheDefectInTheDefectLog()
        SeedDefects()
        Using dialogs As New Dialogs()
            Dim main As frmMain = Login(dialogs)
            Dim f As frmDocument = DefectList(main)
            ' Row 1 is WEB-2. Both the current cell and the cursor are placed on it, because the
            ' double-click raised below carries no position.
            f.DataGrid1.CurrentCell = New DataGridCell(1, 1)
            Dim cell As Rectangle = f.DataGrid1.GetCellBounds(1, 1)
            Cursor.Position = f.DataGrid1.PointToScreen(New Point(cell.X + 5, cell.Y + 5))
            GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.DataGrid1, {EventArgs.Empty})
            Assert.Equal("WEB-2", p_frmDefectLog.cmbDefectId.Text)
            main.Dispose()
        End Using
    End Sub

    <Fact>
    Public Sub ChartLegendsCountTheDefectsInTheDateRange()
        SeedDefects()
        Using dialogs As New Dialogs()
            Dim main As frmMain = Login(dialogs)
            main.mnuAnalysis.PerformClick()
            Dim c As frmNewCharts = p_frmNewCharts
            c.dtpFromDt.Value = New Date(2024, 2, 15, 10, 30, 0) : c.dtpFromDt.Checked = True
            c.dtpToDt.Value = New Date(2024, 3, 20, 9, 0, 0) : c.dtpToDt.Checked = True
            c.btnShowGraphs.PerformClick()
            ' Only WEB-2 and WEB-3 fall in the range. One Functional and one Cosmetic defect give
            ' 50.00% each. Both defects are Minor, so Minor is 2 of 2 = 100.00% and Critical
            ' 0.00%. One Open and one Closed give 50.00% each.
            Assert.Equal({"Functional(1) - 50.00%", "Cosmetic(1) - 50.00%"}, {c.lblDTT1.Text, c.lblDTT2.Text})
            Assert.Equal({"Critical(0) - 0.00%", "Minor(2) - 100.00%"}, {c.lblSevT1.Text, c.lblSevT2.Text})
            Assert.Equal({"Open(1) - 50.00%", "Closed(1) - 50.00%"}, {c.lblDST1.Text, c.lblDST2.Text})
            Assert.NotNull(c.PictureBox1.Image)
            main.Dispose()
        End Using
    End Sub

    ' A row clicked before Search binds fewer rows: the next click selects its row (Mono's grid threw).
    <Fact>
    Public Sub RowIsClickedAfterSearchLeavesFewerRows()
        SeedDefects()
        Using dialogs As New Dialogs()
            Dim main As frmMain = Login(dialogs)
            Dim f As frmDocument = DefectList(main)
            ' Row 2 exists only before the search, which leaves the grid with a single row.
            ClickRow(f.DataGrid1, 2)
            f.txtSearchString.Text = "INBOX"
            f.btnSearch.PerformClick()
            ClickRow(f.DataGrid1, 0)
            Assert.True(f.DataGrid1.IsSelected(0))
            main.Dispose()
        End Using
    End Sub
End Class
