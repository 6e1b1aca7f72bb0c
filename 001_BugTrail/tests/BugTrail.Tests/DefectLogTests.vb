Imports System.Collections.Generic
Imports System.IO
Imports System.Reflection
Imports BugTrail

' The defect log's jobs, done as a user does them in frmDefectlog (opened by the login as Admin),
' its attachments dialog and frmMain's tool bars; files are chosen in the open-file dialog.
Public Class DefectLogTests

    ''' <summary>
    ''' Shared by every test under the temp folder; files of the same name are overwritten by each
    ''' test that writes them.
    ''' </summary>
    Private Shared ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "DefectLogTests")

    ' A fresh database with one project (and a second one), its module and program, one entry in
    ' each list and the statuses Open and Closed (archived), unless withStatuses is False.
    Private Shared Sub Seed(Optional ByVal withStatuses As Boolean = True)
        FreshDatabase()
        ' Project One has ProjectId PRJ, which becomes the prefix of its defect ids, such as
        ' PRJ.00001.
        Scalar("insert into tblProjects (Id, ProjectId, Project) values (1, 'PRJ', 'Project One'), (2, 'WEB', 'Web Shop')")
        Scalar("insert into tblModule values (1, 'Mod A', 1, '', 'N')")
        Scalar("insert into tblProgram values (1, 'Prog A', 1, 1, '', 'N')")
        Scalar("insert into tblDTypes values (1, 'Bug')")
        Scalar("insert into tblDPriorities values (1, 'High')")
        Scalar("insert into tblDSeverities values (1, 'Major')")
        Scalar("insert into tblDReproducibles values (1, 'Always')")
        ' Open has order 1 and Closed order 2 with the archived flag 'Y'; without them tblDStatus
        ' stays empty.
        If withStatuses Then Scalar("insert into tblDStatus values (1, 'Open', 'A', 1, 'N'), (2, 'Closed', 'A', 2, 'Y')")
    End Sub

    Private Shared Sub AddDefect(ByVal id As String, ByVal status As String, ByVal steps As String)
        ' The status is stored by its name and the steps go into Remarks, which the defect log
        ' shows in txtRemarks.
        Scalar("insert into tblDefectLog (DefectId, ProjectId, ModuleId, ProgramId, ReportedDt, DefectType, DefectSeviarity, DefectPriority, userid, Remarks, Reproducible, DStatus) " &
               "values ('" & id & "', 'PRJ', 1, 1, '2024-05-01', 'Bug', 'Major', 'High', 2, '" & steps & "', 'Always', '" & status & "')")
    End Sub

    ' Logs Admin in (trial dialog closed with "Continue"), which opens the defect log.
    Private Shared Function Open(ByVal dialogs As Dialogs) As frmMain
        ' Clears the shared globals so a form or id left by an earlier test is not reused; the
        ' tests read p_frmDefectLog right after LogIn returns.
        p_frmDefectLog = Nothing : p_DefectID = Nothing : p_ActionItem = "" : p_InfoItem = ""
        Return TestSupport.LogIn(dialogs)
    End Function

    ' Answers the open-file dialogs with the given files in turn and the trial dialog with "Continue".
    Private Shared Function Chooser(ByVal ParamArray files() As String) As Action(Of Form)
        ' Each open-file dialog takes the next name in the given order; a dialog beyond the last
        ' name makes Dequeue throw.
        Dim queue As New Queue(Of String)(files)
        Return Sub(f)
                   ' The registration dialog is closed without using up a file name.
                   If TypeOf f Is frmRegister Then
                       Press(f, "cmdClose")
                       Return
                   End If
                   ' The file name box is the first control whose type is exactly ComboBox and
                   ' whose style is editable DropDown; the button captioned "Open" is then
                   ' clicked.
                   Dim name As Control = f.Controls.Cast(Of Control)().First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso CType(c, ComboBox).DropDownStyle = ComboBoxStyle.DropDown)
                   name.Text = queue.Dequeue()
                   CType(f.Controls.Cast(Of Control)().First(Function(c) c.Text = "Open"), Button).PerformClick()
               End Sub
    End Function

    ''' <summary>
    ''' Writes a 60×40 PNG filled with one colour and returns its path; the tests check pixels such
    ''' as (10, 20) and (25, 20) inside it.
    ''' </summary>
    Private Shared Function Picture(ByVal name As String, ByVal color As Drawing.Color) As String
        Directory.CreateDirectory(Folder)
        Dim file As String = Path.Combine(Folder, name)
        Using bmp As New Drawing.Bitmap(60, 40), g As Drawing.Graphics = Drawing.Graphics.FromImage(bmp)
            g.Clear(color)
            bmp.Save(file, Drawing.Imaging.ImageFormat.Png)
        End Using
        Return file
    End Function

    ' Drags the mouse over the picture with the left button down.
    Private Shared Sub Drag(ByVal c As Control, ByVal x1 As Integer, ByVal y1 As Integer, ByVal x2 As Integer, ByVal y2 As Integer)
        ' The protected mouse handlers are reached by reflection: the button goes down at (x1,
        ' y1), and the move and the release both happen at (x2, y2).
        For Each handler As String In {"OnMouseDown", "OnMouseMove", "OnMouseUp"}
            Dim p As Drawing.Point = If(handler = "OnMouseDown", New Drawing.Point(x1, y1), New Drawing.Point(x2, y2))
            GetType(Control).GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {New MouseEventArgs(MouseButtons.Left, 1, p.X, p.Y, 0)})
        Next
    End Sub

    ' The picture's context menu: 1 Insert Image, 2 Drawing; in drawing mode 1 is Normal.
    Private Shared Sub Menu(ByVal f As frmDefectlog, ByVal item As Integer)
        f.picSnapshot.ContextMenu.MenuItems(item).PerformClick()
    End Sub

    Private Shared Function Ids(ByVal f As frmDefectlog) As String()
        ' Uses the displayed text of each item in list order, so "(New Defect)" comes first in
        ' every comparison.
        Return f.cmbDefectId.Items.Cast(Of Object)().Select(Function(i) f.cmbDefectId.GetItemText(i)).ToArray()
    End Function

    <Fact>
    Public Sub DefectsAreBrowsedWithTheActiveFilter()
        Seed()
        AddDefect("PRJ.00001", "Open", "first")
        AddDefect("PRJ.00002", "Closed", "second")
        Using dialogs As New Dialogs()
            Dim main As frmMain = Open(dialogs)
            Dim f As frmDefectlog = p_frmDefectLog
            ' With chkAll checked only the Open defect is listed; unchecking it adds PRJ.00002,
            ' whose status Closed is archived.
            Assert.Equal({"(New Defect)", "PRJ.00001"}, Ids(f))
            f.chkAll.Checked = False
            Assert.Equal({"(New Defect)", "PRJ.00001", "PRJ.00002"}, Ids(f))
            Pick(f.cmbDefectId, "PRJ.00002")
            Assert.Equal({"second", "Mod A", "Prog A", "Closed"}, {f.txtRemarks.Text, f.cmbModule.Text, f.cmbProgram.Text, f.lblDStatus.Text})
            f.chkAll.Checked = True
            ' Checking chkAll again resets the form to a new defect with empty remarks and an
            ' editable project.
            Assert.Equal({"(New Defect)", "", True}, {f.cmbDefectId.Text, f.txtRemarks.Text, f.cmbProject.Enabled})
            main.Dispose()
        End Using
    End Sub

    <Fact>
    Public Sub NewDefectIsSavedWithItsHistoryAndReloads()
        Seed()
        Using dialogs As New Dialogs(DialogResult.Yes)
            Dim main As frmMain = Open(dialogs)
            Dim f As frmDefectlog = p_frmDefectLog
            Pick(f.cmbModule, "Mod A")
            Pick(f.cmbProgram, "Prog A")
            f.txtRemarks.Text = "Crash on save"
            Press(main.tlbMain, main.Save)
            Assert.Contains("Record Saved, Defect Id : PRJ.00001", dialogs.Texts)
            ' The history row records status 1 (Open, first in order) and AssignedTo -1.
            Assert.Equal(1L, Scalar("select count(*) from tblDefectHistory where DefectId = 'PRJ.00001' and DStatus = 1 and AssignedTo = -1"))
            ' After saving, the form is back on a new defect, with the project editable again.
            Assert.True(f.cmbProject.Enabled)
            Pick(f.cmbDefectId, "PRJ.00001")
            Assert.Equal({"Crash on save", "Mod A", "Prog A", "Open", "Admin"}, {f.txtRemarks.Text, f.cmbModule.Text, f.cmbProgram.Text, f.lblDStatus.Text, f.lblRaisedByName.Text})
            main.Dispose()
        End Using
    End Sub

    ' Two screenshots inserted from files with remarks (a third added and deleted again), the second
    ' annotated in drawing mode, and an attachment: all come back when the saved defect is selected.
    <Fact>
    Public Sub ScreenshotsAnnotationAndAttachmentAreStoredAndReadBack()
        Seed()
        Dim blue As String = Picture("blue.png", Drawing.Color.Blue), white As String = Picture("white.png", Drawing.Color.White)
        Dim notes As String = Path.Combine(Folder, "notes.txt")
        File.WriteAllText(notes, "log lines")
        ' The files are used in this order: blue for the first image, white for the second, blue
        ' for the third (which is deleted), then notes for the attachment.
        Using dialogs As New Dialogs(DialogResult.Yes, Chooser(blue, white, blue, notes))
            Dim main As frmMain = Open(dialogs)
            Dim f As frmDefectlog = p_frmDefectLog
            GetType(Control).GetMethod("OnMouseDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.picSnapshot, {New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0)})
            ' With no picture yet, only the second item (Insert Image) of the three is enabled.
            Assert.Equal({False, True, False}, f.picSnapshot.ContextMenu.MenuItems.Cast(Of MenuItem)().Select(Function(i) i.Enabled))
            Menu(f, 1)
            f.txtImageRemarks.Text = "first"
            f.btnAddImage.PerformClick()
            Menu(f, 1)
            f.txtImageRemarks.Text = "second"
            f.btnAddImage.PerformClick()
            Menu(f, 1)
            f.btnDeleteImg.PerformClick()
            ' After the third image is deleted, Last moves to the white one, which is then
            ' annotated.
            f.btnILast.PerformClick()
            ' The bounds are noted so the test can check that leaving drawing mode restores the
            ' layout.
            Dim layout As Drawing.Rectangle = f.gbSnapshot.Bounds
            Menu(f, 2)
            Assert.True(main.tlbDrawings.Visible)
            Press(main.tlbDrawings, main.tbRectangle)
            ' A rectangle from (10, 10) to (40, 30): the test expects the red outline at (10, 20)
            ' on its left edge and white at (25, 20) inside it.
            Drag(f.picSnapshot, 10, 10, 40, 30)
            Menu(f, 1)
            Assert.Equal({False, True}, {main.tlbDrawings.Visible, f.gbSnapshot.Bounds = layout})
            ' For a defect not yet saved, the combo text is "(New Defect)", so the attachment is
            ' filed under that id until the defect is saved.
            Dim att As New frmDefectAttachments With {.strDefId = f.cmbDefectId.Text}
            att.Show()
            att.btnAttach.PerformClick()
            att.btnClose.PerformClick()
            Assert.Equal("&Attachments(1)", f.btnAttachments.Text)
            f.btnSave.PerformClick()

            Pick(f.cmbDefectId, "PRJ.00001")
            Assert.Equal({"No. of Images: 2", "first"}, {f.lblNoOfImages.Text, f.txtImageRemarks.Text})
            ' The first image comes back unchanged, blue at (10, 20).
            Assert.Equal(Drawing.Color.Blue.ToArgb(), CType(f.picSnapshot.Image, Drawing.Bitmap).GetPixel(10, 20).ToArgb())
            f.btnINext.PerformClick()
            Dim second As Drawing.Bitmap = CType(f.picSnapshot.Image, Drawing.Bitmap)
            Assert.Equal({"second", Drawing.Color.Red.ToArgb(), Drawing.Color.White.ToArgb()}, {f.txtImageRemarks.Text, second.GetPixel(10, 20).ToArgb(), second.GetPixel(25, 20).ToArgb()})
            Assert.True(DefectLog.saveAttachmentsToFile("PRJ.00001", "notes.txt"))
            Assert.Equal("log lines", File.ReadAllText(Application.StartupPath & "\Attachments\PRJ.00001_notes.txt"))
            main.Dispose()
        End Using
    End Sub

    <Fact>
    Public Sub DefectIsEditedThenDeletedWithItsRows()
        Seed()
        ' A single picture is enough for the defect to be saved with an image.
        Using dialogs As New Dialogs(DialogResult.Yes, Chooser(Picture("blue.png", Drawing.Color.Blue)))
            Dim main As frmMain = Open(dialogs)
            Dim f As frmDefectlog = p_frmDefectLog
            Menu(f, 1)
            f.txtRemarks.Text = "v1"
            f.btnSave.PerformClick()
            ' These rows are inserted directly, so the delete must also remove rows that the form
            ' never created.
            Scalar("insert into tblBugNotify values (1, 'PRJ.00001', 'Admin', '2024-05-01')")
            Scalar("insert into tblDAttachments values ('PRJ.00001', 'a.txt', '', 'Old')")
            Pick(f.cmbDefectId, "PRJ.00001")
            f.txtRemarks.Text = "v2"
            f.btnSave.PerformClick()
            ' After the edit there is still one image row and one history row: an edit updates the
            ' defect instead of adding rows.
            Assert.Equal("v2|1|1", Scalar("select Remarks || '|' || (select count(*) from tblDLImageDt) || '|' || (select count(*) from tblDefectHistory) from tblDefectLog"))
            Pick(f.cmbDefectId, "PRJ.00001")
            Press(main.tlbMain, main.Delete)
            Assert.Contains("Record Deleted", dialogs.Texts)
            For Each table As String In {"tblDefectLog", "tblDefectHistory", "tblDLImageDt", "tblBugNotify", "tblDAttachments"}
                Assert.Equal(0L, Scalar("select count(*) from " & table))
            Next
            ' Only the placeholder remains in the list after the delete.
            Assert.Equal({"(New Defect)"}, Ids(f))
            main.Dispose()
        End Using
    End Sub

    ' An attachment whose content cannot be stored is neither listed nor recorded.
    <Fact>
    Public Sub AttachmentWhoseContentIsNotStoredIsNotAttached()
        Seed()
        Dim notes As String = Path.Combine(Folder, "notes.txt")
        Directory.CreateDirectory(Folder)
        File.WriteAllText(notes, "log lines")
        ' A trigger aborts every insert into tblDFiles, so storing the attachment's content fails.
        Scalar("create trigger refuse before insert on tblDFiles begin select raise(abort, 'refused'); end")
        Using dialogs As New Dialogs(DialogResult.OK, Chooser(notes))
            Dim main As frmMain = Open(dialogs)
            Dim att As New frmDefectAttachments With {.strDefId = p_frmDefectLog.cmbDefectId.Text}
            att.Show()
            att.btnAttach.PerformClick()
            Assert.Equal("Could not save attachment in database this time, try again later", dialogs.Texts.Last())
            ' Both counts are non-negative, so a sum of 0 means neither the list nor the table
            ' holds the file.
            Assert.Equal(0L, att.lstAttachments.Items.Count + Scalar("select count(*) from tblDAttachments"))
            att.btnClose.PerformClick()
            main.Dispose()
        End Using
    End Sub

    ' A user whose project status is blank gets every project's defects, as with "A", in the defect
    ' log and in Change Status.
    <Fact>
    Public Sub BlankProjectStatusListsTheDefectsOfEveryProject()
        Seed()
        AddDefect("PRJ.00001", "Open", "steps")
        Scalar("update tblUserMaster set ProjectStatus = '' where UserName = 'Admin'")
        Using dialogs As New Dialogs()
            Dim main As frmMain = Open(dialogs)
            Assert.Equal({"(New Defect)", "PRJ.00001"}, Ids(p_frmDefectLog))
            ' Cleared so the assertion sees the form that the menu opens, not an earlier one.
            p_frmStatusChange = Nothing
            main.mnuStatusChange.PerformClick()
            ' FindStringExact gives -1 when no item has exactly that text.
            Assert.NotEqual(-1, p_frmStatusChange.cmbDefectIds.FindStringExact("PRJ.00001"))
            main.Dispose()
        End Using
    End Sub

    ' Attachments of a new defect that is closed unsaved leave nothing behind, so a later new
    ' defect cannot pick their contents up.
    <Fact>
    Public Sub AbandonedNewDefectDropsItsAttachments()
        Seed()
        Dim notes As String = Path.Combine(Folder, "notes.txt")
        Directory.CreateDirectory(Folder)
        File.WriteAllText(notes, "log lines")
        Using dialogs As New Dialogs(DialogResult.OK, Chooser(notes))
            Dim main As frmMain = Open(dialogs)
            Dim att As New frmDefectAttachments With {.strDefId = p_frmDefectLog.cmbDefectId.Text}
            att.Show()
            att.btnAttach.PerformClick()
            att.btnClose.PerformClick()
            ' Until the defect is saved, its content is held under the placeholder id "(New
            ' Defect)".
            Assert.Equal(1L, Scalar("select count(*) from tblDFiles where DefectId = '(New Defect)'"))
            p_frmDefectLog.btnClose.PerformClick()
            Assert.Equal(0L, Scalar("select count(*) from tblDAttachments") + Scalar("select count(*) from tblDFiles"))
            main.Dispose()
        End Using
    End Sub

    <Fact>
    Public Sub SystemParametersAreCapturedOnSaveAndShown()
        Seed()
        ' Turning the OS class on makes saving capture the Win32_OperatingSystem properties,
        ' Caption first, into the text shown later.
        Scalar("update tblSInformation set Status = 'Y' where Name = 'Win32_OperatingSystem'")
        Using dialogs As New Dialogs(DialogResult.Yes)
            Dim main As frmMain = Open(dialogs)
            Dim f As frmDefectlog = p_frmDefectLog
            f.txtRemarks.Text = "steps"
            f.btnSave.PerformClick()
            Pick(f.cmbDefectId, "PRJ.00001")
            f.btnSysParameters.PerformClick()
            Assert.True(f.gbSysInformation.Visible)
            Assert.StartsWith("Operating System" & vbCrLf & vbCrLf & " Caption : ", f.txtSysParameters.Text)
            main.Dispose()
        End Using
    End Sub

    <Fact>
    Public Sub TrialRefusesAnEleventhNewDefectButEditsGoOn()
        Seed()
        For i As Integer = 1 To 10
            ' i.ToString("00") gives PRJ.00001 through PRJ.00010, exactly the ten defects the
            ' trial allows.
            AddDefect("PRJ.000" & i.ToString("00"), "Open", "old")
        Next
        Dim registration As Boolean
        Using dialogs As New Dialogs(DialogResult.Yes)
            Dim main As frmMain = Open(dialogs)
            ' Set after login, so only the dialog raised by the refused save is recorded and
            ' closed.
            dialogs.OnForm = Sub(d)
                                 registration = TypeOf d Is frmRegister
                                 CType(d.Controls.Find("cmdClose", True)(0), Button).PerformClick()
                             End Sub
            Dim f As frmDefectlog = p_frmDefectLog
            f.txtRemarks.Text = "eleventh"
            f.btnSave.PerformClick()
            Assert.True(registration)
            Assert.Equal({"In Trial Version you can save upto 10 bugs only"}, dialogs.Texts)
            Assert.Equal(10L, Scalar("select count(*) from tblDefectLog"))
            ' Editing an existing defect is not counted against the limit.
            Pick(f.cmbDefectId, "PRJ.00003")
            f.txtRemarks.Text = "edited"
            f.btnSave.PerformClick()
            Assert.Equal("edited", Scalar("select Remarks from tblDefectLog where DefectId = 'PRJ.00003'"))
            main.Dispose()
        End Using
    End Sub

    <Fact>
    Public Sub NewDefectIdIsNumberedPerProject()
        Seed()
        Assert.Equal("PRJ.00001", DefectLog.getDefectId("Project One"))
        ' The next number follows the highest existing one, 41 to 42, not the row count; each
        ' project counts on its own, and an unknown project gets "".
        AddDefect("PRJ.00041", "Open", "")
        Assert.Equal({"PRJ.00042", "WEB.00001", ""}, {DefectLog.getDefectId("Project One"), DefectLog.getDefectId("Web Shop"), DefectLog.getDefectId("Nope")})
    End Sub

    ' Without statuses nothing can be saved; with them, a defect needs steps or an image.
    <Fact>
    Public Sub SaveNeedsStatusesAndStepsOrAnImage()
        Seed(withStatuses:=False)
        Using dialogs As New Dialogs(DialogResult.Yes)
            Dim main As frmMain = Open(dialogs)
            p_frmDefectLog.txtRemarks.Text = "steps"
            p_frmDefectLog.btnSave.PerformClick()
            ' Closing and reopening through the menu makes the form read the status list again.
            p_frmDefectLog.btnClose.PerformClick()
            Scalar("insert into tblDStatus values (1, 'Open', 'A', 1, 'N')")
            main.mnuDefectlog.PerformClick()
            p_frmDefectLog.btnSave.PerformClick()
            Assert.Equal({"You must first create the defect status types before you begin to add new defects", "Enter steps to explain the defect or add an image."}, dialogs.Texts)
            Assert.Equal(0L, Scalar("select count(*) from tblDefectLog"))
            main.Dispose()
        End Using
    End Sub

    <Fact>
    Public Sub ClosingInDrawingModeHidesTheDrawingTools()
        Seed()
        Using dialogs As New Dialogs(DialogResult.Yes, Chooser(Picture("blue.png", Drawing.Color.Blue)))
            Dim main As frmMain = Open(dialogs)
            ' Inserts an image, then switches to drawing mode, so the drawing toolbar is showing
            ' when the form closes.
            Menu(p_frmDefectLog, 1)
            Menu(p_frmDefectLog, 2)
            p_frmDefectLog.Close()
            Assert.False(main.tlbDrawings.Visible)
            main.Dispose()
        End Using
    End Sub

    ' A status and a type added in the masters and a new status order reach the defect log when
    ' frmMain brings it back: the type is listed and a new defect gets the new first status.
    <Fact>
    Public Sub ListsChangedInTheMastersReachTheDefectLog()
        Seed()
        Using dialogs As New Dialogs(DialogResult.OK, Once(Sub(f)
                                                               Dim order As frmEditStatusOrder = CType(f, frmEditStatusOrder)
                                                               ' The new status "New" is third, after Open and
                                                               ' Closed; moving it up twice makes it first, so a
                                                               ' new defect gets it.
                                                               order.lstStatus.SelectedIndex = 2
                                                               order.btnUp.PerformClick()
                                                               order.btnUp.PerformClick()
                                                               order.btnSave.PerformClick()
                                                               order.btnClose.PerformClick()
                                                           End Sub))
            Dim main As frmMain = Open(dialogs)
            main.mnuDStatus.PerformClick()
            p_frmDefectStatus.txtNewValue.Text = "New"
            p_frmDefectStatus.btnSave.PerformClick()
            p_frmDefectStatus.btnEditOrder.PerformClick()
            main.mnuDTypes.PerformClick()
            p_frmOtherMasters.txtNewValue.Text = "Crash"
            p_frmOtherMasters.btnSave.PerformClick()
            ' Reopening through the menu makes the form reload its lists from the masters.
            main.mnuDefectlog.PerformClick()
            Assert.NotEqual(-1, p_frmDefectLog.cmbDefecttype.FindStringExact("Crash"))
            Assert.Equal("New", p_frmDefectLog.lblDStatus.Text)
            main.Dispose()
        End Using
    End Sub

    ' Opening a screenshot or an attachment with another program fails on Mono: both double-click
    ' handlers report the error themselves, so the picture and the list take the next click as a click.
    <Fact>
    Public Sub OpeningScreenshotOrAttachmentReportsTheError()
        Seed()
        Dim notes As String = Path.Combine(Folder, "notes.txt")
        Using dialogs As New Dialogs(DialogResult.OK, Chooser(Picture("blue.png", Drawing.Color.Blue), notes))
            ' Written after Chooser is built, since Chooser only queues names and the file is read
            ' when the dialog is answered.
            File.WriteAllText(notes, "log lines")
            Dim main As frmMain = Open(dialogs)
            Dim onDoubleClick As MethodInfo = GetType(Control).GetMethod("OnDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance)
            Menu(p_frmDefectLog, 1)
            onDoubleClick.Invoke(p_frmDefectLog.picSnapshot, {EventArgs.Empty})
            Dim att As New frmDefectAttachments With {.strDefId = p_frmDefectLog.cmbDefectId.Text}
            att.Show()
            att.btnAttach.PerformClick()
            att.lstAttachments.SelectedIndex = 0
            onDoubleClick.Invoke(att.lstAttachments, {EventArgs.Empty})
            att.btnClose.PerformClick()
            ' Both double-clicks show the same message, with the attach confirmation between them.
            Assert.Equal({"Access denied", "Successfully attached the file to the defect", "Access denied"}, dialogs.Texts)
            main.Dispose()
        End Using
    End Sub

    ' Deleting the highest defect takes its attachments' contents and system information along, so
    ' the next new defect, which gets the same id, holds only its own.
    <Fact>
    Public Sub NewDefectOnADeletedIdHasOnlyItsOwnRows()
        Seed()
        Scalar("update tblSInformation set Status = 'Y' where Name = 'Win32_OperatingSystem'")
        Dim notes As String = Path.Combine(Folder, "notes.txt")
        ' The same file is chosen twice; its content changes between the two attachments.
        Using dialogs As New Dialogs(DialogResult.Yes, Chooser(notes, notes))
            Directory.CreateDirectory(Folder)
            File.WriteAllText(notes, "old lines")
            Dim main As frmMain = Open(dialogs)
            Dim f As frmDefectlog = p_frmDefectLog
            Dim att As New frmDefectAttachments With {.strDefId = f.cmbDefectId.Text}
            att.Show()
            att.btnAttach.PerformClick()
            att.btnClose.PerformClick()
            f.txtRemarks.Text = "old"
            f.btnSave.PerformClick()
            Pick(f.cmbDefectId, "PRJ.00001")
            Press(main.tlbMain, main.Delete)
            ' Deleting the defect also removes its captured system information.
            Assert.Equal(0L, Scalar("select count(*) from tblDefectSysInformation"))
            File.WriteAllText(notes, "new lines")
            att = New frmDefectAttachments With {.strDefId = f.cmbDefectId.Text}
            att.Show()
            att.btnAttach.PerformClick()
            att.btnClose.PerformClick()
            f.txtRemarks.Text = "new"
            f.btnSave.PerformClick()
            ' Only one content row may remain for PRJ.00001, so group_concat yields "new lines"
            ' and not the old content as well.
            Assert.Equal("new|new lines", Scalar("select (select Remarks from tblDefectLog) || '|' || group_concat(cast(sFile as text)) from tblDFiles where DefectId = 'PRJ.00001'"))
            main.Dispose()
        End Using
    End Sub
End Class
