Imports BugTrail

' The master data jobs, each opened from frmMain as a user opens it and saved or deleted through
' the form's own buttons or tlbMain's Save / Delete.
Public Class MasterTests

    ' Logs user in as the program does (the trial dialog closed with "Continue") and returns frmMain,
    ' with no master form left from another test.
    Private Shared Function Login(ByVal user As String, ByVal password As String, ByVal dialogs As Dialogs) As frmMain
        ' Each master form global is cleared, so every p_frm read in a test refers to a form that
        ' test opened.
        p_frmCustomer = Nothing : p_frmContacts = Nothing : p_frmProject = Nothing : p_frmModule = Nothing
        p_frmProgram = Nothing : p_frmOtherMasters = Nothing : p_frmDefectStatus = Nothing : p_frmDefectLog = Nothing
        Return TestSupport.LogIn(dialogs, user, password)
    End Function

    <Fact>
    Public Sub CustomerIsAddedEditedAndDeleted()
        FreshDatabase()
        ' The contact is inserted before the customer form opens, so its contact list can offer
        ' it.
        Scalar("insert into tblContacts values (1, 'Bob', '', '', '', 'N')")
        Using dialogs As New Dialogs()
            Dim main As frmMain = Login("Admin", "Change123", dialogs)
            main.mnuCustomer.PerformClick()
            Dim f As frmCustomer = p_frmCustomer
            f.txtCustomer.Text = "Acme"
            Pick(f.cmbContact, "Bob")
            f.btnAddContact.PerformClick()
            f.btnSave.PerformClick()
            ' One save writes both the customer and its contact link. The join checks that the
            ' link belongs to the new customer.
            Assert.Equal(1L, Scalar("select count(*) from CustContacts c join tblCustomer u on u.CustomerId = c.CustomerId where Customer = 'Acme' and Contact = 'Bob'"))

            ' The saved customer is picked again to load it, and this edit is saved through the
            ' toolbar rather than the form's own button.
            Pick(f.cmbCustomers, "Acme")
            f.txtPhone.Text = "555"
            Press(main.tlbMain, main.Save)
            Assert.Equal("555", Scalar("select Phone from tblCustomer where Customer = 'Acme'"))

            ' A project of customer 1 gives the customer delete a dependent row to change.
            Scalar("insert into tblProjects (Id, ProjectId, Project, CustomerId) values (1, 'WEB', 'Web Shop', 1)")
            ' With deletes from tblCustomer refused, the whole delete has to fail. The message
            ' appears and the project still points at customer 1, so its change to tblProjects is
            ' undone too.
            RefuseDeletes("tblCustomer", True)
            Pick(f.cmbCustomers, "Acme")
            Press(main.tlbMain, main.Delete)
            Assert.Equal({"Customer could not be deleted this time", 1L}, {dialogs.Texts.Last(), Scalar("select CustomerId from tblProjects")})
            RefuseDeletes("tblCustomer", False)
            ' The customer is picked again before each delete attempt, and this time deletes are
            ' allowed.
            Pick(f.cmbCustomers, "Acme")
            Press(main.tlbMain, main.Delete)
            Assert.Contains(dialogs.Texts, Function(t) t.StartsWith("Deleting a customer will also delete all the associations"))
            ' The sum is zero only if the customer and all its contact links are gone. The project
            ' is kept, with CustomerId reset to 0 instead of the row being deleted.
            Assert.Equal(0L, Scalar("select count(*) from tblCustomer") + Scalar("select count(*) from tblCustContacts"))
            Assert.Equal(0L, Scalar("select CustomerId from tblProjects"))
            main.Dispose()
        End Using
    End Sub

    ' "-" removes the clicked contact, and the grid's rows can be clicked after it (Mono's grid threw).
    <Fact>
    Public Sub CustomerContactIsRemovedAndTheGridClickedAfter()
        FreshDatabase()
        ' Three contacts make a grid in which removing one row shifts the rows below it.
        Scalar("insert into tblContacts values (1, 'Ann', '', '', '', 'N'), (2, 'Bob', '', '', '', 'N'), (3, 'Cara', '', '', '', 'N')")
        Using dialogs As New Dialogs()
            Dim main As frmMain = Login("Admin", "Change123", dialogs)
            main.mnuCustomer.PerformClick()
            Dim f As frmCustomer = p_frmCustomer
            f.txtCustomer.Text = "Acme"
            For Each contact As String In {"Ann", "Bob", "Cara"}
                Pick(f.cmbContact, contact)
                f.btnAddContact.PerformClick()
            Next
            ' Row 2 is the third contact. After it is removed two rows remain, and the clicks end
            ' on row 0. The second removal therefore takes the first contact, so only the middle
            ' one is saved.
            ClickRow(f.dtgContacts, 2)
            f.btnDeletecontact.PerformClick()
            For Each row As Integer In {0, 1, 0}
                ClickRow(f.dtgContacts, row)
            Next
            f.btnDeletecontact.PerformClick()
            f.btnSave.PerformClick()
            Assert.Equal("Bob", Scalar("select group_concat(Contact) from CustContacts"))
            main.Dispose()
        End Using
    End Sub

    ' Edits survive a visit to Contacts, and a save that then fails (the contact was deleted there) says so.
    <Fact>
    Public Sub CustomerEditsSurviveAVisitToContactsAndAFailedSaveIsReported()
        FreshDatabase()
        Scalar("insert into tblContacts values (1, 'Bob', '', '', '', 'N')")
        Using dialogs As New Dialogs()
            Dim main As frmMain = Login("Admin", "Change123", dialogs)
            main.mnuCustomer.PerformClick()
            Dim f As frmCustomer = p_frmCustomer
            f.txtCustomer.Text = "Acme"
            Pick(f.cmbContact, "Bob")
            f.btnAddContact.PerformClick()
            ' Contacts is opened from the customer form while the new customer is still unsaved,
            ' and the contact just linked is deleted there.
            f.btnContacts.PerformClick()
            Pick(p_frmContacts.cboContact, "Bob")
            p_frmContacts.btnDelete.PerformClick()
            ' Mono raises neither event when a child window goes back and forth, so they are raised here.
            For Each raise As String In {"OnDeactivate", "OnActivated"}
                GetType(Form).GetMethod(raise, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {EventArgs.Empty})
            Next
            ' The name typed before the visit must still be in the box after the window comes
            ' back.
            Assert.Equal("Acme", f.txtCustomer.Text)
            f.btnSave.PerformClick()
            ' The save cannot succeed because its contact link points at the deleted contact, and
            ' the last message must report that.
            Assert.Equal("Customer could not be saved this time", dialogs.Texts.Last())
            main.Dispose()
        End Using
    End Sub

    ' A statement failing inside the save's transaction must not leave the database locked.
    <Fact>
    Public Sub FailedCustomerSaveLeavesTheDatabaseWritable()
        FreshDatabase()
        ' The customer row is inserted directly with id 1, so the form loads it under that id.
        Scalar("insert into tblCustomer values (1, 'Acme', '', '', '', 'N')")
        Using dialogs As New Dialogs()
            Dim main As frmMain = Login("Admin", "Change123", dialogs)
            main.mnuCustomer.PerformClick()
            Pick(p_frmCustomer.cmbCustomers, "Acme")
            ' Meanwhile the customer is re-created under another id, so the update finds no row.
            Scalar("update tblCustomer set CustomerId = 2")
            ' The save's update matches no row, so the save fails inside its transaction.
            p_frmCustomer.btnSave.PerformClick()
            ' This write runs after the failed save. It succeeds, and is counted, only if the
            ' failed save gave up its transaction.
            Scalar("insert into tblContacts (ContactId, Contact) values (1, 'Bob')")
            Assert.Equal(1L, Scalar("select count(*) from tblContacts"))
            main.Dispose()
        End Using
    End Sub

    <Fact>
    Public Sub ContactIsCheckedAddedEditedAndDeleted()
        FreshDatabase()
        Using dialogs As New Dialogs()
            Dim main As frmMain = Login("Admin", "Change123", dialogs)
            ' Contacts is opened from the toolbox here rather than from the menu.
            Press(main.tlbToolBox, main.tlbContacts)
            Dim f As frmContacts = p_frmContacts
            f.txtContact.Text = "Bob"
            ' An email value that ends at the @ sign is refused first.
            f.txtEmail.Text = "bob@"
            f.btnSave.PerformClick()
            f.txtEmail.Text = "bob@acme.com"
            ' With a valid email, the phone's < and > characters are refused next. The count
            ' confirms that neither attempt stored a row.
            f.txtPhoneno.Text = "555<1>"
            f.btnSave.PerformClick()
            Assert.Equal(0L, Scalar("select count(*) from tblContacts"))
            f.txtPhoneno.Text = "555-1"
            f.btnSave.PerformClick()
            ' The messages come in this order: the email refusal, the phone refusal listing the
            ' forbidden characters, then the success message. A hyphen in the phone is accepted.
            Assert.Equal({"Enter valid email", "Phone no does not accept the characters  \,/,|,<,>,*,?,:,"",%,&,^", "New contact saved"}, dialogs.Texts)

            Pick(f.cboContact, "Bob")
            ' Only the phone changes, and saving through the toolbar must keep the stored email.
            f.txtPhoneno.Text = "555-2"
            Press(main.tlbMain, main.Save)
            Assert.Equal("555-2|bob@acme.com", Scalar("select Phone || '|' || Email from tblContacts where Contact = 'Bob'"))

            ' This link from customer 1 to contact 1 is the dependent row. It must survive the
            ' refused delete, and after the allowed delete both it and the contact are gone.
            Scalar("insert into tblCustContacts values (1, 1)")
            RefuseDeletes("tblContacts", True)
            Pick(f.cboContact, "Bob")
            f.btnDelete.PerformClick()
            Assert.Equal({"Contact could not be deleted this time", 1L}, {dialogs.Texts.Last(), Scalar("select count(*) from tblCustContacts")})
            RefuseDeletes("tblContacts", False)
            Pick(f.cboContact, "Bob")
            f.btnDelete.PerformClick()
            Assert.Equal(0L, Scalar("select count(*) from tblContacts") + Scalar("select count(*) from tblCustContacts"))
            main.Dispose()
        End Using
    End Sub

    <Fact>
    Public Sub ProjectIsAddedEditedDeactivatedAndDeleted()
        FreshDatabase()
        ' A customer and a contact must exist for the project form's combo boxes to offer them.
        Scalar("insert into tblCustomer values (1, 'Acme', '', '', '', 'N')")
        Scalar("insert into tblContacts values (1, 'Bob', '', '', '', 'N')")
        Using dialogs As New Dialogs(DialogResult.Yes)
            Dim main As frmMain = Login("Admin", "Change123", dialogs)
            Press(main.tlbMain, main.Projects)
            Dim f As frmProject = p_frmProject
            f.txtShortName.Text = "WEB"
            f.txtProject.Text = "Web Shop"
            Pick(f.cmbCustomer, "Acme")
            f.dtpStartdate.Value = New Date(2024, 1, 2)
            ' The start date is marked checked so that it counts as entered.
            f.dtpStartdate.Checked = True
            Pick(f.cmbContact, "Bob")
            f.btnaddcontact.PerformClick()
            ' Saving stores the customer by its numeric id 1 and MyStatus N for an active project,
            ' and writes the project's contact link.
            f.btnSave.PerformClick()
            Assert.Equal("Web Shop|1|N", Scalar("select Project || '|' || CustomerId || '|' || MyStatus from tblProjects where ProjectId = 'WEB'"))
            Assert.Equal(1L, Scalar("select count(*) from PrjContacts where Contact = 'Bob'"))
            ' With no defect logged yet, the first defect id is the short name followed by .00001.
            ' It is looked up by the project's full name.
            Assert.Equal("WEB.00001", DefectLog.getDefectId("Web Shop"))

            ' A new project that reuses an existing short name is refused, even with a different
            ' full name.
            Pick(f.cmbProject, "(New Project)")
            f.txtShortName.Text = "WEB"
            f.txtProject.Text = "Other"
            f.btnSave.PerformClick()
            Assert.Contains(dialogs.Texts, Function(t) t.StartsWith("A Project with this short name already exists"))

            Pick(f.cmbProject, "Web Shop")
            f.txtRemarks.Text = "shop"
            Press(main.tlbMain, main.Save)
            Assert.Equal("shop", Scalar("select Remarks from tblProjects"))
            ' DeActivate toggles the project. The first press sets MyStatus to Y, and pressing it
            ' again on the re-picked project sets it back to N.
            f.btnDeActivate.PerformClick()
            Assert.Equal("Y", Scalar("select MyStatus from tblProjects"))
            Pick(f.cmbProject, "Web Shop")
            f.btnDeActivate.PerformClick()
            Assert.Equal("N", Scalar("select MyStatus from tblProjects"))

            ' A module, a program and a defect all belong to the project, so its delete has rows
            ' in three other tables to remove.
            Scalar("insert into tblModule values (1, 'Cart', 1, '', 'N')")
            Scalar("insert into tblProgram values (1, 'Pay', 1, 1, '', 'N')")
            Scalar("insert into tblDefectLog (DefectId, ProjectId, ModuleId) values ('WEB.00001', 'WEB', 1)")
            RefuseDeletes("tblProjects", True)
            Pick(f.cmbProject, "Web Shop")
            f.btnDelete.PerformClick()
            ' The refused delete keeps the defect, so the deletions in related tables are undone
            ' with it.
            Assert.Equal({"Project could not be deleted this time", 1L}, {dialogs.Texts.Last(), Scalar("select count(*) from tblDefectLog")})
            RefuseDeletes("tblProjects", False)
            Pick(f.cmbProject, "Web Shop")
            f.btnDelete.PerformClick()
            ' After the allowed delete nothing of the project may remain. Rows with id 0 in
            ' tblModule and tblProgram are left out of the count, and every other table must be
            ' empty.
            Assert.Equal(0L, Scalar("select (select count(*) from tblProjects) + (select count(*) from tblModule where ModuleId <> 0) + (select count(*) from tblProgram where ProgramId <> 0) + (select count(*) from tblDefectLog) + (select count(*) from tblPrjContacts)"))
            main.Dispose()
        End Using
    End Sub

    <Fact>
    Public Sub ModuleAndProgramAreAddedEditedDeactivatedAndDeleted()
        FreshDatabase()
        ' The project is inserted with numeric Id 1, which the modules and programs below refer
        ' to.
        Scalar("insert into tblProjects values (1, 'WEB', 'Web Shop', '', '', 0, '', 'N')")
        Using dialogs As New Dialogs(DialogResult.Yes)
            Dim main As frmMain = Login("Admin", "Change123", dialogs)
            main.mnuModule.PerformClick()
            Dim m As frmModule = p_frmModule
            Pick(m.cmbProject, "Web Shop")
            m.txtModule.Text = "Cart"
            m.btnSave.PerformClick()
            ' The module stores the project's numeric id, not its short name.
            Assert.Equal(1L, Scalar("select ProjectId from tblModule where Module = 'Cart'"))
            ' A second module with an existing name in the same project is refused.
            Pick(m.cmbModule, "(New Module)")
            m.txtModule.Text = "Cart"
            m.btnSave.PerformClick()
            Assert.Contains("This module already exist", dialogs.Texts)
            Pick(m.cmbModule, "Cart")
            m.txtRemarks.Text = "basket"
            Press(main.tlbMain, main.Save)
            Assert.Equal("basket", Scalar("select Remarks from tblModule where Module = 'Cart'"))
            ' A module cannot be renamed to another module's name.
            Pick(m.cmbModule, "(New Module)")
            m.txtModule.Text = "Till"
            m.btnSave.PerformClick()
            ' Till is then renamed to Cart. The rename must be refused so both names stay.
            Pick(m.cmbModule, "Till")
            m.txtModule.Text = "Cart"
            m.btnSave.PerformClick()
            Assert.Equal("Cart,Till", Scalar("select group_concat(Module) from tblModule where ModuleId <> 0"))
            Pick(m.cmbModule, "Till")
            ' Till is deleted, so only Cart remains for the program steps.
            m.btnDelete.PerformClick()

            Press(main.tlbToolBox, main.tlbPrograms)
            Dim p As frmProgram = p_frmProgram
            Pick(p.cmbProject, "Web Shop")
            Pick(p.cmbModule, "Cart")
            p.txtProgram.Text = "Pay"
            p.btnSave.PerformClick()
            ' The program stores numeric project and module ids, both 1 here.
            Assert.Equal("1|1", Scalar("select ProjectId || '|' || ModuleId from tblProgram where Program = 'Pay'"))
            Pick(p.cmbPrograms, "Pay")
            p.txtRemarks.Text = "card"
            Press(main.tlbMain, main.Save)
            Assert.Equal("card", Scalar("select Remarks from tblProgram where Program = 'Pay'"))
            Pick(p.cmbPrograms, "Pay")
            p.btnDeActivate.PerformClick()
            Assert.Equal("Y", Scalar("select MyStatus from tblProgram where Program = 'Pay'"))

            ' A deactivated module is gone from the defect log's list, and back once activated.
            For Each status As String In {"Y", "N"}
                ' The module form is activated again because the defect log opened at the end of
                ' each pass takes the front.
                m.Activate()
                Pick(m.cmbModule, "Cart")
                m.btnDeActivate.PerformClick()
                Assert.Equal(status, Scalar("select MyStatus from tblModule where Module = 'Cart'"))
                main.mnuDefectlog.PerformClick()
                Pick(p_frmDefectLog.cmbProject, "Web Shop")
                Assert.Equal(status = "N", p_frmDefectLog.cmbModule.FindStringExact("Cart") <> -1)
            Next
            ' The deactivated program is not offered for a new defect.
            Pick(p_frmDefectLog.cmbModule, "Cart")
            ' The program was deactivated earlier, so picking its active module still does not
            ' list it.
            Assert.Equal(-1, p_frmDefectLog.cmbProgram.FindStringExact("Pay"))

            p.Activate()
            ' A defect that references program 1 makes the program delete touch tblDefectLog. With
            ' deletes refused, that defect must remain.
            Scalar("insert into tblDefectLog (DefectId, ProjectId, ModuleId, ProgramId) values ('WEB.00001', 'WEB', 1, 1)")
            RefuseDeletes("tblProgram", True)
            Pick(p.cmbPrograms, "Pay")
            p.btnDelete.PerformClick()
            Assert.Equal({"Program could not be deleted this time", 1L}, {dialogs.Texts.Last(), Scalar("select count(*) from tblDefectLog")})
            RefuseDeletes("tblProgram", False)
            Pick(p.cmbPrograms, "Pay")
            p.btnDelete.PerformClick()
            ' With deletes allowed, only the id 0 row of tblProgram is left.
            Assert.Equal(0L, Scalar("select count(*) from tblProgram where ProgramId <> 0"))
            ' The module form is activated so that tlbMain's Delete below acts on it rather than
            ' on the program form.
            m.Activate()
            ' This defect references module 1 only, because the program is already gone.
            Scalar("insert into tblDefectLog (DefectId, ProjectId, ModuleId) values ('WEB.00002', 'WEB', 1)")
            RefuseDeletes("tblModule", True)
            Pick(m.cmbModule, "Cart")
            Press(main.tlbMain, main.Delete)
            Assert.Equal({"Module could not be deleted this time", 1L}, {dialogs.Texts.Last(), Scalar("select count(*) from tblDefectLog")})
            RefuseDeletes("tblModule", False)
            Pick(m.cmbModule, "Cart")
            Press(main.tlbMain, main.Delete)
            Assert.Equal(0L, Scalar("select count(*) from tblModule where ModuleId <> 0"))
            main.Dispose()
        End Using
    End Sub

    ' The four lists share one form, rebuilt for each list opened from the Other Masters panel.
    <Fact>
    Public Sub ListValuesAreAddedRenamedAndDeleted()
        FreshDatabase()
        Using dialogs As New Dialogs()
            Dim main As frmMain = Login("Admin", "Change123", dialogs)
            ' Each entry holds the button text on the Other Masters panel, then the table and the
            ' column where that list's values are stored.
            For Each list As String() In {New String() {"Defect Types", "tblDTypes", "DefectType"}, New String() {"Priorities", "tblDPriorities", "Priority"},
                                         New String() {"Severities", "tblDSeverities", "Severity"}, New String() {"Reproducibles", "tblDReproducibles", "Reproducible"}}
                Press(main.tlbToolBox, main.tlbOthers)
                ' The list's button is found by its text among the panel's controls and clicked.
                CType(main.pnlOtherMasters.Controls.Cast(Of Control)().First(Function(c) c.Text = list(0)), Button).PerformClick()
                Dim f As frmOtherMasters = p_frmOtherMasters
                ' High is added, picked and renamed to Top through the toolbar. The table must
                ' then hold Top alone, so the rename updates the row instead of adding another.
                f.txtNewValue.Text = "High"
                f.btnSave.PerformClick()
                Pick(f.cmbMasterValues, "High")
                f.txtNewValue.Text = "Top"
                Press(main.tlbMain, main.Save)
                Assert.Equal("Top", Scalar("select group_concat(" & list(2) & ") from " & list(1)))
                Pick(f.cmbMasterValues, "Top")
                ' Deleting Top leaves the table empty before the next list reuses the same form.
                f.btnDelete.PerformClick()
                Assert.Equal(0L, Scalar("select count(*) from " & list(1)))
            Next
            main.Dispose()
        End Using
    End Sub

    ' Duplicate names are refused, and each list holds at most 15 values.
    <Fact>
    Public Sub ListsRefuseDuplicatesAndASixteenthValue()
        FreshDatabase()
        ' A recursive count from 1 to 14 seeds fourteen priorities, P1 to P14.
        Scalar("with recursive n(i) as (select 1 union all select i + 1 from n where i < 14) insert into tblDPriorities (Priority) select 'P' || i from n")
        ' Fourteen statuses, S1 to S14, are seeded the same way, each with a position equal to its
        ' number.
        Scalar("with recursive n(i) as (select 1 union all select i + 1 from n where i < 14) insert into tblDStatus select i, 'S' || i, 'SS', i, 'N' from n")
        Using dialogs As New Dialogs()
            Dim main As frmMain = Login("Admin", "Change123", dialogs)
            main.mnuPriorities.PerformClick()
            Dim f As frmOtherMasters = p_frmOtherMasters
            ' P1 is a duplicate and is refused. P15 becomes the fifteenth value, and P16 would be
            ' the sixteenth, so it is refused.
            For Each value As String In {"P1", "P15", "P16"}
                f.txtNewValue.Text = value
                f.btnSave.PerformClick()
            Next
            main.mnuDStatus.PerformClick()
            Dim s As frmDefectStatus = p_frmDefectStatus
            ' The status form follows the same pattern with its own messages.
            For Each value As String In {"S1", "S15", "S16"}
                s.txtNewValue.Text = value
                s.btnSave.PerformClick()
            Next
            Assert.Equal({"Value already exists in the database", "Successfully added the new value", "Cannot add the value. The Personal version supports only 15 values",
                          "Value already exists", "Added the new status type successfully", "Cannot add the value. Currently this version supports only 15 values"}, dialogs.Texts)
            ' 15 priorities plus 15 statuses give 30 rows, so neither refused value was stored.
            Assert.Equal(30L, Scalar("select (select count(*) from tblDPriorities) + (select count(*) from tblDStatus)"))
            main.Dispose()
        End Using
    End Sub

    <Fact>
    Public Sub DefectStatusIsAddedEditedAndDeleted()
        FreshDatabase()
        Dim opened As String = Nothing
        ' Any form the program shows is recorded by name and closed, so the order editor opened at
        ' the end does not stay open.
        Using dialogs As New Dialogs(DialogResult.OK, Sub(d)
                                                          opened = d.Name
                                                          d.Close()
                                                      End Sub)
            Dim main As frmMain = Login("Admin", "Change123", dialogs)
            Press(main.tlbToolBox, main.tlbOthers)
            main.btnDStatus.PerformClick()
            Dim f As frmDefectStatus = p_frmDefectStatus
            f.txtNewValue.Text = "Open"
            f.btnSave.PerformClick()
            f.txtNewValue.Text = "Closed"
            ' The second status is marked archival and saved through the toolbar.
            f.chkArchival.Checked = True
            Press(main.tlbMain, main.Save)
            ' Picking Open and saving a new text renames it in place, keeping its id and position.
            Pick(f.cmbDStatus, "Open")
            f.txtNewValue.Text = "New"
            f.btnSave.PerformClick()
            Assert.Contains("Updated the status type successfully", dialogs.Texts)
            ' Ids and positions follow the order the statuses were added in, SortType is SS for
            ' both, and only the archival status has Y.
            Assert.Equal("1|New|SS|1|N;2|Closed|SS|2|Y", Scalar("select group_concat(DStatusId || '|' || DefectStatus || '|' || SortType || '|' || PosId || '|' || ArchievalStat, ';') from tblDStatus"))
            Pick(f.cmbDStatus, "New")
            ' Once the first status is deleted, the remaining one moves up to position 1.
            Press(main.tlbMain, main.Delete)
            Assert.Equal("Closed|1", Scalar("select DefectStatus || '|' || PosId from tblDStatus"))
            f.btnEditOrder.PerformClick()
            Assert.Equal("frmEditStatusOrder", opened)
            main.Dispose()
        End Using
    End Sub

    ' A role's None right disables the menu item and the toolbox button; View opens read-only.
    <Fact>
    Public Sub RightsNoneAndViewLimitTheMasterScreens()
        FreshDatabase()
        Scalar("insert into tblRoleMaster values (3, 'Clerk', '', 'N')")
        ' Role 3 gets None for customers and priorities, View for every other Masters- function
        ' and Full for the rest. Each function in tblFunctionMaster gets one row.
        Scalar("insert into tblRoleFunctions select 3, FunctionId, case when FunctionName in ('Masters-Customers', 'Masters-Priorities') then 'None' " &
               "when FunctionName like 'Masters-%' then 'View' else 'Full' end from tblFunctionMaster")
        ' The password is stored in the form encryptPwd produces, so the login can compare against
        ' it.
        Scalar("insert into tblUserMaster values (3, 'Clerk', 'Clerk', '', '" & BTUsers.encryptPwd("Clerk1") & "', 3, 'N', 'A')")
        Scalar("insert into tblProjects values (1, 'WEB', 'Web Shop', '', '', 0, '', 'N')")
        Using dialogs As New Dialogs()
            Dim main As frmMain = Login("Clerk", "Clerk1", dialogs)
            ' The Or is false only when all four items are disabled.
            Assert.False(main.mnuCustomer.Enabled Or main.tlbCustomers.Enabled Or main.mnuPriorities.Enabled Or main.btnPriorities.Enabled)
            ' Opening the two None screens directly by name must still open nothing.
            HandleForms.openForm("Customers", main, True)
            HandleForms.openForm("Priorities", main, True)
            Assert.Null(p_frmCustomer)
            Assert.Null(p_frmOtherMasters)

            ' For each View screen, the toolbar's Save and Delete must be disabled. The screen
            ' name is the assertion's message.
            For Each screen As String In {"Contacts", "Projects", "Modules", "Programs", "Severities", "Defect Status"}
                HandleForms.openForm(screen, main, True)
                Assert.False(main.Save.Enabled Or main.Delete.Enabled, screen)
            Next
            main.mnuProject.PerformClick()
            Pick(p_frmProject.cmbProject, "Web Shop")
            ' The project form's own buttons are disabled too.
            Assert.False(p_frmProject.btnSave.Enabled Or p_frmProject.btnDelete.Enabled Or p_frmProject.btnDeActivate.Enabled)
            ' Even when the name is changed and the toolbar's Save and Delete are pressed, the
            ' project row stays as it was.
            p_frmProject.txtProject.Text = "Renamed"
            Press(main.tlbMain, main.Save)
            Press(main.tlbMain, main.Delete)
            Assert.Equal("Web Shop", Scalar("select Project from tblProjects"))
            main.Dispose()
        End Using
    End Sub
End Class
