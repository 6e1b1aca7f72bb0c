Imports System.Collections.Generic
Imports System.IO
Imports System.Reflection
Imports BugTrail

' System Parameters, the status order, Administrator Options, the SQL Server details and the
' transaction log, each reached as the program reaches it.
Public Class SystemTests

    ' The masters a defect needs, with the statuses Open, Fixed, Closed in that order.
    Private Shared Sub Masters()
        ' FreshDatabase deletes and rebuilds the SQLite file from the schema, so each test that
        ' starts here sees only these rows. Each insert gives its values in the schema's column
        ' order.
        FreshDatabase()
        Scalar("insert into tblProjects values (1, 'PRJ', 'Project One', '2024-01-01', '2030-12-31', 0, '', 'N')")
        Scalar("insert into tblDTypes values (1, 'Functional')")
        Scalar("insert into tblDPriorities values (1, 'High')")
        Scalar("insert into tblDSeverities values (1, 'Major')")
        Scalar("insert into tblDReproducibles values (1, 'Always')")
        ' PosId 1, 2, 3 makes Open the first status. Every row starts with sort type 'SS', which
        ' the status-order test later expects to read 'NS'.
        Scalar("insert into tblDStatus values (1, 'Open', 'SS', 1, 'N'), (2, 'Fixed', 'SS', 2, 'N'), (3, 'Closed', 'SS', 3, 'N')")
    End Sub

    ' Logs Admin in (the trial dialog closed with "Continue"); frmMain opens the defect log.
    Private Shared Function Login(ByVal dialogs As Dialogs) As frmMain
        ' The shared form variables are cleared so that the assertions below read the forms this
        ' login opens, not ones left by an earlier test.
        p_frmDefectLog = Nothing : p_frmSystemInformation = Nothing : p_frmDefectStatus = Nothing
        Return TestSupport.LogIn(dialogs)
    End Function

    ''' <summary>
    ''' Ticks two entries of the system information list and saves them with the tool bar's Save
    ''' button. It then saves a defect and checks the text stored for it.
    ''' </summary>
    <Fact>
    Public Sub SystemParametersSavedFromTheToolbarAreStoredWithANewDefect()
        Masters()
        ' Yes answers every message box shown while the Dialogs object is alive.
        Using dialogs As New Dialogs(DialogResult.Yes)
            Dim main As frmMain = Login(dialogs)
            main.mnuSysParams.PerformClick()
            ' The assertion expects the first two list items to be stored, with Status 'Y', under
            ' these two class names.
            p_frmSystemInformation.lstSysInfo.SetItemChecked(0, True)
            p_frmSystemInformation.lstSysInfo.SetItemChecked(1, True)
            ' A ToolBarButton has no PerformClick, so the tool bar's protected OnButtonClick is
            ' raised by reflection, as TestSupport.Press does.
            GetType(ToolBar).GetMethod("OnButtonClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(main.tlbMain, {New ToolBarButtonClickEventArgs(main.Save)})
            ' The inner order by Name makes the comma-joined result independent of the order in
            ' which the rows were written.
            Assert.Equal("Win32_OperatingSystem,Win32_Processor", Scalar("select group_concat(Name) from (select Name from tblSInformation where Status = 'Y' order by Name)"))

            p_frmSystemInformation.btnClose.PerformClick()
            p_frmDefectLog.txtRemarks.Text = "Crash on save"
            ' The first defect of project PRJ gets the id PRJ.00001, which is the id the query
            ' reads back.
            p_frmDefectLog.Save()
            Dim info As String = CStr(Scalar("select SysInformation from tblDefectSysInformation where DefectId = 'PRJ.00001'"))
            Assert.StartsWith("Operating System<br><br>", info)
            ' With Environment.ProcessorCount at 8, the stored text must contain "Number Of
            ' Logical Processors : 8", so the details come from the running machine.
            Assert.Contains("Number Of Logical Processors : " & Environment.ProcessorCount, info)
            main.Dispose()
        End Using
    End Sub

    ''' <summary>
    ''' Moves Fixed above Open and switches to non-sequential order. It then checks the saved
    ''' positions and the status a freshly opened defect log shows.
    ''' </summary>
    <Fact>
    Public Sub StatusOrderIsSavedAndANewDefectGetsTheFirstStatus()
        Masters()
        Using dialogs As New Dialogs()
            Dim main As frmMain = Login(dialogs)
            main.mnuDStatus.PerformClick()
            ' The order dialog is modal, so its clicks are queued through Once and run after it
            ' shows. btnEditOrder.PerformClick blocks until btnClose ends the dialog.
            dialogs.OnForm = Once(Sub(f)
                                      Dim order As frmEditStatusOrder = CType(f, frmEditStatusOrder)
                                      ' Selecting index 1 (Fixed) and pressing Up swaps it with
                                      ' Open, giving Fixed 1, Open 2, Closed 3.
                                      order.lstStatus.SelectedIndex = 1
                                      order.btnUp.PerformClick()
                                      order.rbNonSequential.Checked = True
                                      order.btnSave.PerformClick()
                                      order.btnClose.PerformClick()
                                  End Sub)
            p_frmDefectStatus.btnEditOrder.PerformClick()
            Assert.Equal("Fixed NS 1,Open NS 2,Closed NS 3", Scalar("select group_concat(DefectStatus || ' ' || SortType || ' ' || PosId) from (select * from tblDStatus order by PosId)"))

            ' Closing and reopening the defect log makes it read the order anew. lblDStatus then
            ' shows the status at PosId 1.
            p_frmDefectLog.btnClose.PerformClick()
            main.mnuDefectlog.PerformClick()
            Assert.Equal("Fixed", p_frmDefectLog.lblDStatus.Text)
            main.Dispose()
        End Using
    End Sub

    <Fact>
    Public Sub AdministratorOptionsSaveTheMailSettingsAndCompactTheDatabase()
        FreshDatabase()
        ' Writing a one-megabyte blob and dropping its table leaves freed pages on SQLite's free
        ' list. A freelist_count of 0 afterwards therefore shows the database was compacted.
        Scalar("create table tblFill (x)")
        Scalar("insert into tblFill values (randomblob(1000000))")
        Scalar("drop table tblFill")
        Using dialogs As New Dialogs()
            Dim main As frmMain = Login(dialogs)
            ' One handler serves both modal forms. Admin options opens first, and its
            ' btnMailOptions click blocks until the mail form, handled on a later tick, is closed.
            ' Only then do Compress and Close run.
            dialogs.OnForm = Once(Sub(f)
                                      If TypeOf f Is frmMailOptions Then
                                          Dim mail As frmMailOptions = CType(f, frmMailOptions)
                                          mail.txtServerName.Text = "mail.example.test"
                                          mail.txtUserFrom.Text = "bugs@example.test"
                                          mail.txtSubject.Text = "Defect notice"
                                          mail.txtBodyHeader.Text = "Hello"
                                          mail.btnSave.PerformClick()
                                          mail.btnExit.PerformClick()
                                      Else
                                          Dim admin As frmAdminOptions = CType(f, frmAdminOptions)
                                          admin.btnMailOptions.PerformClick()
                                          admin.btnCompress.PerformClick()
                                          admin.btnClose.PerformClick()
                                      End If
                                  End Sub)
            main.mnuAdminOptions.PerformClick()
            Assert.Equal("Y mail.example.test bugs@example.test", Scalar("select smtpmailset || ' ' || mailserver || ' ' || fromuser from tblMailOptions"))
            Assert.Equal(0L, Scalar("pragma freelist_count"))
            ' LogIn cleared Texts, so only the two message boxes raised by the admin dialog count,
            ' in the order they appeared.
            Assert.Equal({"Successfully updated the mail settings", "Finished compacting the database"}, dialogs.Texts)
            main.Dispose()
        End Using
    End Sub

    ''' <summary>
    ''' Fills the SQL Server credentials dialog, which writes ServerDetails.xml beside the program.
    ''' frmLogin's private settServerName then reads the file back into the shared variables and the
    ''' database name box.
    ''' </summary>
    <Fact>
    Public Sub SqlServerDetailsAreWrittenAsTheLoginReadsThem()
        Dim credits As New frmSQLCredits
        credits.Show()
        credits.txtServerName.Text = "db.example.test"
        credits.txtDBName.Text = "DefectReporterDB"
        ' Index 1 of the authentication list comes back as "SQL Server".
        credits.cmbAuthType.SelectedIndex = 1
        credits.txtLogin.Text = "bt"
        credits.txtPassword.Text = "pw"
        credits.btnOk.PerformClick()
        Assert.Equal(DialogResult.OK, credits.DialogResult)
        credits.Dispose()

        Dim login As New frmLogin
        ' msSql is set only around the reflective call. Finally restores SQLite and deletes the
        ' file even if the call throws, so later tests are unaffected.
        BTMainModule.dbType = BTMainModule.db.msSql
        Try
            GetType(frmLogin).GetMethod("settServerName", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(login, Nothing)
        Finally
            BTMainModule.dbType = BTMainModule.db.sqlLite
            File.Delete(Path.Combine(Application.StartupPath, "ServerDetails.xml"))
        End Try
        Assert.Equal({"db.example.test", "DefectReporterDB", "SQL Server", "bt", "pw"}, {strServerName, login.txtDBName.Text, strAuthType, strSQLLogin, strSQLPwd})
        login.Dispose()
    End Sub

    <Fact>
    Public Sub EachTransactionAddsOneLineToTheLog()
        Dim logFile As String = Path.Combine(Application.StartupPath, "BTLog.txt")
        ' The log is appended across runs, so the count is taken relative to its earlier length,
        ' with a missing file counting as 0 lines.
        Dim before As Integer = If(File.Exists(logFile), File.ReadAllLines(logFile).Length, 0)
        p_UserName = "Admin"
        BTLog.LogThisTransaction("Defect Status", "Updated the status order")
        BTLog.LogThisTransaction("Logout", "User Admin logged out")
        Dim lines() As String = File.ReadAllLines(logFile)
        Assert.Equal(before + 2, lines.Length)
        ' The last line ends with tab-separated user, module and text. The user comes from
        ' p_UserName set above.
        Assert.EndsWith(vbTab & "Admin" & vbTab & "Logout" & vbTab & "User Admin logged out", lines(lines.Length - 1))
    End Sub
End Class
