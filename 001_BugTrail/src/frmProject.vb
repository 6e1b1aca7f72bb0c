''' <summary>
''' Maintains project records: it fills the customer, contact and project lists, shows the chosen
''' project's details and contacts, and saves, deactivates, reactivates or deletes a project with
''' SQL built from the field values. The project combo drives the form: picking "(New Project)"
''' clears the fields for an insert, while picking an existing name loads it through
''' getProjectDetails, which sets projectId and projectName for the save, status and delete
''' routines. A combo Tag of "Y" marks its list as fully bound, so selection handling is skipped
''' while a list is being rebound. Save and delete button states are mirrored onto main toolbar
''' buttons 9 and 10, and acMProjs decides whether editing actions are enabled at all.
''' </summary>
Public Class frmProject
    ''' <summary>
    ''' Id of the loaded project. 0 means "new or none"; it is set by getProjectDetails and
    ''' ClearFields, and by SaveProject on insert, and every update, status change and delete is
    ''' keyed on it.
    ''' </summary>
    Dim projectId As Decimal
    ''' <summary>
    ''' Active contacts bound to cmbContact; SaveProject also uses it to turn each selected contact
    ''' name into its ContactId.
    ''' </summary>
    Dim dtContacts As DataTable
    ''' <summary>
    ''' Contacts attached to the current project and shown in the grid. Nothing when there are none
    ''' yet; column 0 always holds the contact name.
    ''' </summary>
    Dim dtSelContacts As DataTable
    Dim blnAddContacts As Boolean
    Dim blnAddCustomers As Boolean
    ''' <summary>
    ''' Holds the short name read from the ProjectId column, not the display name; the delete
    ''' routine matches defect rows on it.
    ''' </summary>
    Dim projectName As String
    ''' <summary>
    ''' Set when the form loses focus, so the next activation reloads lists that may have been
    ''' edited in other windows.
    ''' </summary>
    Dim blnDeactivated As Boolean
    Dim nonValidEntered As Boolean

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Order matters: the three lists must be bound before getProjectDetails reads cmbProject.Text
    ''' and picks a customer, and the project selection handler runs last so button states reflect
    ''' access rights after SetAccessControl.
    ''' </summary>
    Private Sub frmProject_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The help file is expected beside the executable in the startup folder.
        ProjectsHelp.HelpNamespace = Application.StartupPath & "\BugTrail.chm"
        HandleForms.setGBToForm(Me, gbProject)
        fillCustomers()
        fillContacts()
        fillProjects()
        getProjectDetails()
        cmbCustomer_SelectedIndexChanged(Me, EventArgs.Empty)
        setDGStyles()
        SetAccessControl()
        cmbProject_SelectedIndexChanged(Me, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Runs each time the form comes to the front; lists are reloaded only after a real
    ''' deactivation, but the selection handler re-applies button states every time.
    ''' </summary>
    Private Sub frmProject_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        HandleForms.ActivateButton("Projects")
        If blnDeactivated Then
            blnDeactivated = False
            fillCustomers()
            fillContacts()
            ' A new project has projectId 0, so reloading would replace the contacts picked so far
            ' with an empty query result; for a saved project the grid is reloaded from the
            ' database, dropping unsaved additions.
            If cmbProject.Text.Trim <> "(New Project)" Then
                getPrjContacts()
            End If
            SetAccessControl()
        End If
        cmbProject_SelectedIndexChanged(Me, EventArgs.Empty)
        ' Status bar panel 0 shows the title of whichever window is active.
        p_frmMain.StatusBar1.Panels(0).Text = Me.Text
    End Sub

    Private Sub frmProject_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate
        blnDeactivated = True
    End Sub

    Private Sub btnDelete_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.EnabledChanged
        ' Toolbar button 10 is the main form's Delete button and must follow this one.
        p_frmMain.tlbMain.Buttons(10).Enabled = btnDelete.Enabled
    End Sub

    Private Sub btnSave_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.EnabledChanged
        ' Toolbar button 9 is the main form's Save button and must follow this one.
        p_frmMain.tlbMain.Buttons(9).Enabled = btnSave.Enabled
    End Sub

    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        SaveProject()
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        p_frmProject = Nothing
        Me.Close()
    End Sub

    Private Sub btnaddcontact_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnaddcontact.Click
        ' Empty text means no contact is chosen, so nothing is added.
        If cmbContact.Text = "" Then Exit Sub
        ' The filter matches on the name column; a table loaded by getPrjContacts and one built
        ' below both expose it, since DataTable column lookup ignores case.
        If Not dtSelContacts Is Nothing AndAlso dtSelContacts.Select("contact='" & cmbContact.Text & "'").Length > 0 Then
            MessageBox.Show(cmbContact.Text & " already exists in the selected list", p_Message)
            cmbContact.Focus()
            Exit Sub
        End If
        ' The first contact added to a new project creates a one-column table shaped like the
        ' getPrjContacts query result.
        If dtSelContacts Is Nothing Then
            dtSelContacts = New DataTable
            dtSelContacts.Columns.Add("Contact")
        End If
        Dim drTemp As DataRow
        drTemp = dtSelContacts.NewRow
        drTemp.Item("contact") = cmbContact.Text
        ' Unbound while the row is added, as in frmCustomer: a Mono DataGrid bound to an empty table shows no added row.
        dtgContacts.DataSource = Nothing
        dtSelContacts.Rows.Add(drTemp)
        cmbContact.Focus()
        dtgContacts.DataSource = dtSelContacts
    End Sub

    Private Sub btnDeletecontact_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDeletecontact.Click
        ' CurrentRowIndex is -1 when the grid has no current row; otherwise it indexes
        ' dtSelContacts.Rows directly because the table is shown unsorted.
        If Not dtgContacts.CurrentRowIndex = -1 Then
            Dim drRow As DataRow = dtSelContacts.Rows(dtgContacts.CurrentRowIndex)
            ' Unbound while the row goes, as on adding: a bound Mono DataGrid kept the removed row's number.
            dtgContacts.DataSource = Nothing
            dtSelContacts.Rows.Remove(drRow)
            dtgContacts.DataSource = dtSelContacts
        End If
    End Sub

    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        PermanentProjectDelete()
    End Sub
    Private Sub btnContacts_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnContacts.Click
        HandleForms.openForm("Contacts", CType(Me.MdiParent, frmMain), False)
        blnAddContacts = True
    End Sub

    Private Sub btnDeActivate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDeActivate.Click
        ' The caption reads "&Activate" only when the selection handler found the project
        ' inactive, so that caption reactivates and any other caption deactivates.
        If btnDeActivate.Text = "&Activate" Then
            DeactivateProject(False)
        Else
            DeactivateProject(True)
        End If
    End Sub
    Private Sub cmbCustomer_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbCustomer.SelectedIndexChanged
        If CStr(cmbCustomer.Tag) = "Y" Then
        End If
    End Sub
    ''' <summary>
    ''' Sets up the form for the chosen project. No selection falls back to "(New Project)", which
    ''' clears everything and allows editing the short name. For an existing project the details are
    ''' loaded, and the project's status decides the deactivate caption and whether saving is
    ''' allowed. Delete and deactivate are enabled only when acMProjs is "Full".
    ''' </summary>
    Private Sub cmbProject_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbProject.SelectedIndexChanged
        If cmbProject.SelectedIndex = -1 Then
            cmbProject.SelectedIndex = cmbProject.FindStringExact("(New Project)")
        End If
        If cmbProject.Text.ToString = "(New Project)" Then
            ClearFields()
            dtpStartdate.Checked = False
            dtpEnddate.Checked = False
            dtpStartdate.Refresh()
            dtpEnddate.Refresh()
            ' Lets the date pickers repaint as unchecked before the rest of the handler runs.
            Application.DoEvents()
            txtShortName.Enabled = True
            btnDelete.Enabled = False
            p_frmMain.tlbMain.Buttons(10).Enabled = False
            btnDeActivate.Text = "De&activate"
            btnDeActivate.Enabled = False
            ' Only "Full" access re-enables saving; otherwise Save keeps its current state.
            If acMProjs = "Full" Then
                btnSave.Enabled = True
                p_frmMain.tlbMain.Buttons(9).Enabled = True
            End If
        Else
            ' The Tag test skips loading while fillProjects is still rebinding the list.
            If cmbProject.Text <> "" AndAlso CStr(cmbProject.Tag) = "Y" AndAlso cmbProject.Text <> "(New Project)" Then
                getProjectDetails()

                ' A True status keeps the project editable and offers deactivation; False locks
                ' saving and offers reactivation.
                If DefectLog.CheckItemStatus("tblProjects", "Project", cmbProject.Text.ToString) Then
                    btnDeActivate.Text = "De&activate"
                    If acMProjs = "Full" Then
                        btnSave.Enabled = True
                        p_frmMain.tlbMain.Buttons(9).Enabled = True
                    End If

                Else
                    If cmbProject.Text <> "(New Project)" Then
                        btnSave.Enabled = False
                        p_frmMain.tlbMain.Buttons(9).Enabled = False
                        btnDeActivate.Text = "&Activate"
                    Else
                        btnDelete.Enabled = False
                        btnDeActivate.Text = "De&activate"
                        btnDeActivate.Enabled = False
                        If acMProjs = "Full" Then
                            btnSave.Enabled = True
                            p_frmMain.tlbMain.Buttons(9).Enabled = True
                        End If
                    End If
                End If
                ' The short name of a saved project stays fixed, and the update in SaveProject
                ' writes back this unchanged text.
                txtShortName.Enabled = False
                If acMProjs = "Full" Then
                    btnDelete.Enabled = True
                    p_frmMain.tlbMain.Buttons(10).Enabled = True
                    btnDeActivate.Enabled = True
                Else
                    btnDelete.Enabled = False
                    p_frmMain.tlbMain.Buttons(10).Enabled = False
                    btnDeActivate.Enabled = False
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Gives the contacts grid a default column width of 400 pixels so full contact names are
    ''' visible.
    ''' </summary>
    Private Sub setDGStyles()
        Dim dgts As New DataGridTableStyle
        dgts.PreferredColumnWidth = 400
        Me.dtgContacts.TableStyles.Add(dgts)
    End Sub
#Region "FormRelated"

    ''' <summary>
    ''' Binds the project combo to every project, whatever its status, plus a placeholder row with
    ''' Id 0 named "(New Project)". Sorting by Project places the placeholder among the names
    ''' alphabetically rather than at a fixed position.
    ''' </summary>
    Private Sub fillProjects()
        Dim dvProjects As DataView
        Dim drtemp As DataRowView
        dvProjects = sConnection.getView("select Id, Project from tblprojects")
        drtemp = dvProjects.AddNew
        drtemp("Id") = 0
        drtemp("Project") = "(New Project)"
        drtemp.EndEdit()
        ' Tag "N" makes the selection handler ignore the index changes fired while the data source
        ' is swapped.
        cmbProject.Tag = "N"
        If Not cmbProject.DataSource Is Nothing Then
            cmbProject.DataSource = Nothing
        End If
        ' Items can only be cleared once the data source is detached; a bound ComboBox refuses
        ' direct item changes.
        cmbProject.Items.Clear()
        If Not dvProjects Is Nothing Then
            dvProjects.Sort = "Project"
            cmbProject.DataSource = dvProjects
            cmbProject.DisplayMember = "Project"
            cmbProject.ValueMember = "Id"
        End If
        cmbProject.Tag = "Y"
        drtemp = Nothing
        dvProjects = Nothing
    End Sub
    ''' <summary>
    ''' Loads only customers whose MyStatus is 'N' (active) and adds a "(None)" row with id 0.
    ''' Saving with "(None)" stores CustomerId 0.
    ''' </summary>
    Private Sub fillCustomers()
        Dim dtCustomers As DataTable
        Dim drtemp As DataRow
        dtCustomers = sConnection.getTable("select CustomerId, Customer from tblCustomer where MyStatus = 'N'")
        cmbCustomer.Tag = "N"
        If Not cmbCustomer.DataSource Is Nothing Then
            cmbCustomer.DataSource = Nothing
        End If
        If Not dtCustomers Is Nothing Then
            drtemp = dtCustomers.NewRow
            drtemp(0) = 0
            drtemp(1) = "(None)"
            dtCustomers.Rows.Add(drtemp)
        End If
        ' Sorting the default view orders the combo by name; "(None)" sorts among the names, not
        ' necessarily first.
        dtCustomers.DefaultView.Sort = "Customer"
        cmbCustomer.Items.Clear()
        cmbCustomer.DataSource = dtCustomers
        cmbCustomer.DisplayMember = "Customer"
        cmbCustomer.ValueMember = "CustomerId"
        cmbCustomer.Tag = "Y"
        dtCustomers = Nothing
    End Sub
    ''' <summary>
    ''' Loads the active contacts into cmbContact and keeps the table in dtContacts so saving can
    ''' map names to ids.
    ''' </summary>
    Private Sub fillContacts()
        dtContacts = sConnection.getTable("select * from tblContacts where MyStatus='N'")
        If Not cmbContact.DataSource Is Nothing Then
            cmbContact.DataSource = Nothing
        End If
        cmbContact.Items.Clear()
        If Not dtContacts Is Nothing Then
            dtContacts.DefaultView.Sort = "Contact"
            cmbContact.DataSource = dtContacts
            cmbContact.DisplayMember = "Contact"
            cmbContact.ValueMember = "ContactId"
        End If
    End Sub
    ''' <summary>
    ''' Looks the project up by its display name in cmbProject and copies the first matching row
    ''' into the fields and shared state. NULL columns become empty text. A customer that is
    ''' inactive, missing or unset leaves the combo at -1, which then falls back to "(None)". It
    ''' ends by loading the project's contacts.
    ''' </summary>
    Private Sub getProjectDetails()
        If CStr(cmbProject.Tag) = "Y" AndAlso cmbProject.Text <> "(New Project)" Then
            ' Resets both pickers so a stale checked state from the previous project cannot
            ' survive if no row is found.
            dtpStartdate.Checked = False
            dtpEnddate.Checked = False
            Dim sSql As String
            Dim dtProject As DataTable
            sSql = "select * from tblProjects where project='" & cmbProject.Text & "'"
            dtProject = sConnection.getTable(sSql)
            If Not dtProject Is Nothing AndAlso dtProject.Rows.Count > 0 Then
                projectId = CDec(dtProject.Rows(0).Item("Id"))
                ' A DBNull value is detected by its type name and shown as an empty short name.
                projectName = IIf(dtProject.Rows(0).Item("ProjectId").GetType.FullName.ToString = "System.DBNull", "", dtProject.Rows(0).Item("ProjectId").ToString)
                txtProject.Text = IIf(dtProject.Rows(0).Item("Project").GetType.FullName.ToString = "System.DBNull", "", dtProject.Rows(0).Item("Project").ToString)
                txtShortName.Text = projectName.ToString()
                ' Apostrophes are stored doubled by CheckFields; halving them here shows the
                ' remarks as typed.
                txtRemarks.Text = IIf(dtProject.Rows(0).Item("Remarks").GetType.FullName.ToString = "System.DBNull", "", dtProject.Rows(0).Item("Remarks").ToString).Replace("''", "'")
                ' Saving an unchecked date writes an empty string, which reads back as "" here and
                ' leaves the picker unchecked.
                If dtProject.Rows(0).Item("StartDt").ToString = "" Then
                    dtpStartdate.Checked = False
                Else
                    dtpStartdate.Checked = True
                    dtpStartdate.Value = CDate(dtProject.Rows(0).Item("StartDt"))
                End If
                If dtProject.Rows(0).Item("EndDt").ToString = "" Then
                    dtpEnddate.Checked = False
                Else
                    dtpEnddate.Checked = True
                    dtpEnddate.Value = CDate(dtProject.Rows(0).Item("EndDt"))
                End If
                If dtProject.Rows(0).Item("CustomerId").GetType.FullName.ToString <> "System.DBNull" Then
                    ' The stored id is turned into a customer name, and the name is then located
                    ' in the combo; an id of 0 yields "" and no match.
                    cmbCustomer.SelectedIndex = cmbCustomer.FindStringExact(getCustomer(CDec(dtProject.Rows(0).Item("CustomerId"))), -1)
                End If
                If cmbCustomer.SelectedIndex = -1 Then cmbCustomer.SelectedIndex = cmbCustomer.FindStringExact("(None)", -1)
                getPrjContacts()
            End If
        ElseIf cmbProject.Text.Trim = "(New Project)" Then
            ClearFields()
        End If
    End Sub
    ''' <summary>
    ''' Replaces dtSelContacts with the contact names stored for projectId and rebinds the grid. For
    ''' projectId 0 this normally yields an empty table.
    ''' </summary>
    Private Sub getPrjContacts()
        Dim sSql As String = ""
        sSql = "select Contact from PrjContacts where ProjectId=" & projectId.ToString()
        dtSelContacts = Nothing
        Application.DoEvents()
        dtSelContacts = sConnection.getTable(sSql)
        dtgContacts.DataSource = dtSelContacts
    End Sub
    ''' <summary>
    ''' True writes MyStatus 'Y' (inactive) and False writes 'N' (active), the same value the list
    ''' loaders filter on and inserts use. After a confirmed update it refreshes DefectLog's project
    ''' list, rebinds the combo and reloads the details.
    ''' </summary>
    Public Sub DeactivateProject(ByVal blnTrueFalse As Boolean)

        Dim sMessage As String
        Dim sStatus As String
        If blnTrueFalse Then
            sMessage = "deactivate"
            sStatus = "Y"
        Else
            sMessage = "activate"
            sStatus = "N"
        End If

        ' The past-tense message adds "d" to the verb, giving "deactivated" or "activated".
        If MessageBox.Show("Are you sure you want to " & sMessage & " this project?", p_Message, MessageBoxButtons.YesNo) = DialogResult.Yes Then
            Dim sSql As String
            Dim oConnection As IDbConnection
            oConnection = sConnection.open_Connection
            sSql = "update tblProjects set MyStatus = '" & sStatus & "' where Id = '" & projectId.ToString() & "'"
            ' excuteCommand returns True on success; on failure no message is shown, but the
            ' connection is still closed and the lists refreshed.
            If sConnection.excuteCommand(sSql, oConnection) Then
                MessageBox.Show("Project " & sMessage & "d", p_Message)
                LogThisTransaction("Project Master", sMessage & "d project " & txtProject.Text)
            End If
            oConnection.Close()
            DefectLog.getProjects(True)
            fillProjects()
            getProjectDetails()
        End If
        cmbProject.Focus()
    End Sub
    ''' <summary>
    ''' Deletes the project and everything hanging off it in one transaction. Child tables are
    ''' cleared before the project row, then per-defect tables are purged of rows whose defect no
    ''' longer exists. Only the project-row delete is checked; a failure there throws and rolls
    ''' everything back. The guard on btnDelete matters because toolbar and keyboard paths can call
    ''' this directly.
    ''' </summary>
    Public Sub PermanentProjectDelete()
        If Not btnDelete.Enabled Then Exit Sub


        If cmbProject.Text = "(New Project)" Then
            MessageBox.Show("Select a project from the list to delete", p_Message)
            cmbProject.Focus()
            Exit Sub
        End If

        Dim msg1 As String = "Deleting a Project will delete all the associated modules, programs and the defects raised for that project." & Chr(13) & Chr(10) & "If you are not sure, we recommend you Deactivate the project." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "Delete Now?"

        If MessageBox.Show(msg1, "Confirm Project Deletion", MessageBoxButtons.OKCancel) = DialogResult.Cancel Then
            cmbProject.Focus()
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        Dim sSql As String
        Dim oConnect As IDbConnection
        Dim oTxn As IDbTransaction = Nothing
        Dim blnCommitted As Boolean = False
        oConnect = sConnection.open_Connection
        Try
            oTxn = oConnect.BeginTransaction()
            ' Defect rows reference the project by its short name string, unlike the other tables,
            ' which use the numeric Id.
            sSql = "Delete from tblDefectLog where ProjectId = '" & projectName.ToString() & "'"
            sConnection.excuteCommand(sSql, oConnect, oTxn)

            sSql = "Delete from tblPrjContacts where projectId = " & projectId.ToString
            sConnection.excuteCommand(sSql, oConnect, oTxn)

            sSql = "Delete from tblProgram where projectId = " & projectId.ToString()
            sConnection.excuteCommand(sSql, oConnect, oTxn)

            sSql = "Delete from tblModule where projectId = " & projectId.ToString
            sConnection.excuteCommand(sSql, oConnect, oTxn)

            sSql = "Delete from tblProjects where Id = " & projectId.ToString
            ' Throwing here sends control to the Catch below so the earlier deletes are rolled
            ' back too.
            If Not sConnection.excuteCommand(sSql, oConnect, oTxn) Then Throw New DataException(sSql)
            Application.DoEvents()

            'Delete all extras
            sSql = "Delete from tblDLImageDt where DefectId not in (Select DefectId from tblDefectLog)"
            sConnection.excuteCommand(sSql, oConnect, oTxn)

            sSql = "Delete from tblDefectSysInformation where DefectId not in (Select DefectId from tblDefectLog)"
            sConnection.excuteCommand(sSql, oConnect, oTxn)

            sSql = "Delete from tblDefectHistory where DefectId not in (Select DefectId from tblDefectLog)"
            sConnection.excuteCommand(sSql, oConnect, oTxn)

            sSql = "Delete from tblBugNotify where DefectId not in (Select DefectId from tblDefectLog)"
            sConnection.excuteCommand(sSql, oConnect, oTxn)

            ' Attachment rows are only flagged 'Del'; the files are handled after commit by
            ' HandleAttachments.RemoveAllExtras.
            sSql = "Update tblDAttachments set sFileStatus = 'Del' where DefectId not in (Select DefectId from tblDefectLog)"
            sConnection.excuteCommand(sSql, oConnect, oTxn)

            oTxn.Commit()
            ' Marks the commit so that an exception from the message, log or attachment cleanup
            ' does not attempt a rollback of finished work.
            blnCommitted = True
            MessageBox.Show("Project deleted successfully", p_Message)
            LogThisTransaction("Project Master", "Deleted project " & txtProject.Text)
            HandleAttachments.RemoveAllExtras()
        Catch
            If Not blnCommitted Then
                oTxn.Rollback()
                MessageBox.Show("Project could not be deleted this time", p_Message)
            End If
        End Try
        ' Reached on both success and failure, so the lists are always refreshed from the database
        ' afterwards.
        oConnect.Close()

        DefectLog.getProjects(True)
        Application.DoEvents()
        fillProjects()
        getProjectDetails()
        cmbProject.Focus()
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Validates the fields, then updates the loaded project or inserts a new one. In both cases
    ''' the project's contact links are written inside the same transaction, and the project list
    ''' and DefectLog's cache are refreshed after a commit. The guard on btnSave also blocks calls
    ''' arriving from the toolbar or keyboard while saving is not allowed.
    ''' </summary>
    Public Sub SaveProject()
        If Not btnSave.Enabled Then Exit Sub


        ' CheckUserLog returning True means this user's session is no longer valid, so nothing is
        ' written.
        If sConnection.CheckUserLog Then
            MessageBox.Show("Your connection is no longer valid" & Chr(13) & Chr(10) & "Please contact your system administrator", p_Message)
            Exit Sub
        End If

        ' CheckFields returns True when a problem was reported; it also doubles apostrophes in the
        ' remarks box itself so they survive the quoted SQL text.
        If CheckFields() Then
            'field missing
            Exit Sub
        End If

        'verify if project short name contains special characters
        If CheckForSpecialChars(txtShortName.Text.ToString) Then
            txtShortName.Focus()
            Exit Sub
        End If
        Dim sSql As String
        Dim blnResult As Boolean
        Dim oConnection As IDbConnection
        Dim oTxn As IDbTransaction = Nothing
        Dim decContactId As Decimal
        Dim decCustomerId As Decimal = 0

        oConnection = sConnection.open_Connection
        Dim slsDate As String = ""
        Dim elsDate As String = ""
        ' An unchecked picker is saved as an empty string, which getProjectDetails reads back as
        ' "no date".
        slsDate = IIf(dtpStartdate.Checked, dtpStartdate.Value.ToShortDateString.ToString, "")
        elsDate = IIf(dtpEnddate.Checked, dtpEnddate.Value.ToShortDateString.ToString, "")
        Dim i As Integer = 0
        If Not cmbProject.Text.Trim = "(New Project)" Then
            DefectLog.getProject(txtShortName.Text.Trim)
            ' projectId 0 with a name not in the list means no saved project is loaded, so there
            ' is nothing to update.
            If projectId = 0 AndAlso cmbProject.FindStringExact(txtProject.Text.Trim) = -1 Then
                MessageBox.Show("select a project from the list to edit", p_Message)
                cmbProject.Focus()
                Exit Sub
            End If
            If Not (cmbCustomer.Text = "(None)") Then
                decCustomerId = CDec(cmbCustomer.SelectedValue)
            End If

            oTxn = oConnection.BeginTransaction()
            Try
                sSql = "update tblProjects set ProjectId = '" & txtShortName.Text.Trim & "',Project = '" & txtProject.Text.Trim & "', StartDt = '" & slsDate & "',EndDt='" & elsDate & "', CustomerId = " & decCustomerId.ToString & ",Remarks = '" & txtRemarks.Text & "' where Id = " & projectId.ToString
                blnResult = False
                blnResult = sConnection.excuteCommand(sSql, oConnection, oTxn)
                If blnResult Then
                    sSql = ""
                    ' Contact links are replaced wholesale: all existing links are removed and the
                    ' grid's list is inserted again.
                    sSql = "delete from tblPrjContacts where ProjectId=" & projectId.ToString
                    sConnection.excuteCommand(sSql, oConnection, oTxn)
                    If Not dtSelContacts Is Nothing Then
                        i = 0
                        While i <= dtSelContacts.Rows.Count - 1
                            ' Maps each name to its id through the active contact list; a selected
                            ' contact that is no longer active yields no row, and the index
                            ' throws, rolling back the whole save.
                            decContactId = CDec(dtContacts.Select("contact='" & dtSelContacts.Rows(i).Item(0).ToString & "'")(0).Item("contactId"))
                            sSql = ""
                            sSql = "insert into tblPrjContacts (ProjectId, ContactId) values(" & projectId.ToString & "," & decContactId.ToString & ")"
                            sConnection.excuteCommand(sSql, oConnection, oTxn)
                            i = i + 1
                        End While
                    End If
                    oTxn.Commit()
                    MessageBox.Show("Project saved", p_Message)
                    LogThisTransaction("Project Master", "Updated project " & txtProject.Text & " with id " & projectId.ToString)
                    Application.DoEvents()
                    fillProjects()
                    DefectLog.getProjects(True)
                    cmbProject.Focus()
                End If
            Catch
                oTxn.Rollback()
                MessageBox.Show("Project could not be saved this time", p_Message)
                cmbProject.Focus()
            End Try
        Else 'New project
            ' The combo holds every project, active or not, so this catches a duplicate display
            ' name before any database check.
            If cmbProject.FindStringExact(txtProject.Text.Trim, -1) <> -1 Then
                MessageBox.Show("A Project with this name already exists. Choose another name and save", p_Message)
                txtProject.Focus()
                Exit Sub
            End If
            If DefectLog.CheckIfProjectExistsByShortName(txtShortName.Text.Trim) Then
                MessageBox.Show("A Project with this short name already exists. Choose another short name and save", p_Message)
                txtShortName.Focus()
                Exit Sub
            End If
            If DefectLog.CheckIfProjectExistsByName(txtProject.Text.Trim) Then
                MessageBox.Show("A Project with this name already exists. It coult be deactivated, contact your administrator or give a new name to this project", p_Message)
                txtProject.Focus()
                Exit Sub
            End If
            i = 0
            If Not (cmbCustomer.Text = "(None)") Then
                decCustomerId = CDec(cmbCustomer.SelectedValue)
            End If
            ' The new Id is computed before the transaction begins, as max(id) + 1.
            projectId = CDec(getNewProjectId())
            Try
                oTxn = oConnection.BeginTransaction()
                sSql = "insert into tblProjects([Id],ProjectId,Project,StartDt,EndDt,CustomerId,Remarks,MyStatus) values(" & projectId.ToString & ",'" & txtShortName.Text.Trim & "','" & txtProject.Text.Trim & "','" & slsDate & "','" & elsDate & "'," & decCustomerId.ToString & ",'" & txtRemarks.Text.Trim & "','N')"
                blnResult = False

                blnResult = sConnection.excuteCommand(sSql, oConnection, oTxn)
                If blnResult Then
                    If Not dtSelContacts Is Nothing Then
                        i = 0
                        While i <= dtSelContacts.Rows.Count - 1
                            decContactId = CDec(dtContacts.Select("contact='" & dtSelContacts.Rows(i).Item(0) & "'")(0).Item("contactId"))
                            sSql = ""
                            sSql = "insert into tblPrjContacts (ProjectId, ContactId) values(" & projectId.ToString & "," & decContactId.ToString & ")"
                            sConnection.excuteCommand(sSql, oConnection, oTxn)
                            i = i + 1
                        End While
                    End If
                    oTxn.Commit()
                    ' Clearing the reference after commit keeps the Catch below from rolling back
                    ' a committed transaction; it also covers a failure in BeginTransaction, where
                    ' oTxn is still Nothing.
                    oTxn = Nothing
                    MessageBox.Show("Project saved", p_Message)
                    LogThisTransaction("Project Master", "Added new project " & txtProject.Text)
                    Application.DoEvents()
                    fillProjects()
                    DefectLog.getProjects(True)
                    cmbProject.Focus()
                End If
            Catch
                If Not oTxn Is Nothing Then oTxn.Rollback()
                MessageBox.Show("Project could not be saved this time", p_Message)
                cmbProject.Focus()
            End Try
        End If

        oConnection.Close()
        oConnection = Nothing
        oTxn = Nothing
    End Sub
#End Region

    ''' <summary>
    ''' Only "View" access disables actions here; nothing is enabled, because enabling happens in
    ''' the selection handler when acMProjs is "Full".
    ''' </summary>
    Private Sub SetAccessControl()
        If acMProjs = "View" Then
            btnSave.Enabled = False
            btnDelete.Enabled = False
            p_frmMain.tlbMain.Buttons(9).Enabled = False
            p_frmMain.tlbMain.Buttons(10).Enabled = False
            btnDeActivate.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Returns the customer's name for an id, or "" when no row matches, such as for id 0.
    ''' </summary>
    Private Function getCustomer(ByVal CustId As Decimal) As String
        Dim sSql As String
        Dim sCustomer As String = ""
        Dim oDataTable As DataTable

        sSql = "select * from tblCustomer where customerid = " & CustId.ToString
        oDataTable = sConnection.getTable(sSql)
        If Not oDataTable Is Nothing AndAlso oDataTable.Rows.Count > 0 Then
            sCustomer = oDataTable.Rows(0)("Customer").ToString
        End If
        oDataTable = Nothing
        Return sCustomer
    End Function

    ''' <summary>
    ''' Resets the form for a new project: no contacts, empty text, "(None)" customer, unchecked
    ''' dates and projectId 0, which later code treats as "no saved project".
    ''' </summary>
    Private Sub ClearFields()
        dtSelContacts = Nothing
        dtgContacts.DataSource = dtSelContacts
        txtProject.Text = ""
        txtRemarks.Text = ""
        txtShortName.Text = ""
        projectId = 0
        cmbCustomer.SelectedIndex = cmbCustomer.FindStringExact("(None)")
        Application.DoEvents()

        dtpStartdate.Checked = False : dtpStartdate.Update()
        dtpEnddate.Checked = False : dtpEnddate.Update()
        cmbProject.Focus()
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Returns True at the first problem, after showing a message and focusing the field.
    ''' Apostrophes are refused in the name and short name but doubled in the remarks. A new project
    ''' also needs a short name. Either case needs a name, and a start date later than the end date
    ''' is refused when both dates are checked, for example a start one day after the end.
    ''' </summary>
    Private Function CheckFields() As Boolean
        Dim ErrFnd As Boolean = False
        If CBool(Not (txtProject.Text.IndexOf("'", 0) = -1)) Then
            MessageBox.Show(p_SplChrMsg, p_Message)
            txtProject.Focus()
            ErrFnd = True
            Return ErrFnd
        End If
        'Accept '' as '
        If CBool(txtRemarks.Text.IndexOf("'", 0) = -1) Then
        Else
            txtRemarks.Text = txtRemarks.Text.Replace("'", "''")
        End If
        If CBool(Not (txtShortName.Text.IndexOf("'", 0) = -1)) Then
            MessageBox.Show(p_SplChrMsg, p_Message)
            txtShortName.Focus()
            ErrFnd = True
            Return ErrFnd
        End If
        If cmbProject.Text.Trim = "(New Project)" Then
            If txtProject.Text.Trim = "" Then
                MessageBox.Show("A name should be given to the project", p_Message)
                txtProject.Focus()
                ErrFnd = True
                Return ErrFnd
            ElseIf txtShortName.Text.Trim = "" Then
                MessageBox.Show("A Short name should be given to the project", p_Message)
                txtShortName.Focus()
                ErrFnd = True
                Return ErrFnd
            ElseIf dtpStartdate.Checked AndAlso dtpEnddate.Checked Then
                If dtpStartdate.Value > dtpEnddate.Value Then
                    MessageBox.Show("Project Start Date cannot be greater than the Project End Date", p_Message)
                    dtpStartdate.Focus()
                    ErrFnd = True
                    Return ErrFnd
                End If
            End If
        Else
            If Not projectId = 0 Then
                DefectLog.getProjectStartDate(projectId.ToString)
                DefectLog.getProjectEndDate(projectId.ToString)
            End If
            If txtProject.Text.Trim = "" Then
                MessageBox.Show("A name should be given to the project", p_Message)
                txtProject.Focus()
                ErrFnd = True
                Return ErrFnd
            ElseIf dtpStartdate.Checked AndAlso dtpEnddate.Checked Then
                If dtpStartdate.Value > dtpEnddate.Value Then
                    MessageBox.Show("Project Start Date cannot be greater than the Project End Date", p_Message)
                    dtpStartdate.Focus()
                    ErrFnd = True
                    Return ErrFnd
                End If
            End If
        End If
        Return ErrFnd
    End Function

    ''' <summary>
    ''' Returns the next project id as text: one more than the largest existing id, or "1" when the
    ''' query fails or the table is empty (max gives NULL). For a largest id of 41 it returns "42".
    ''' </summary>
    Private Function getNewProjectId() As String
        Dim sSql As String
        Dim oConnect As IDbConnection
        Dim oCommand As IDbCommand
        Dim odatRead As IDataReader
        Dim nId As String = String.Empty
        Dim oDataTable As DataTable
        sSql = "select max(id) from tblProjects"
        oDataTable = sConnection.getTable(sSql)
        If oDataTable Is Nothing Then
            nId = CType(1, String)
            Return nId
        End If
        If oDataTable.Rows(0)(0).GetType.FullName.ToString = "System.DBNull" Then
            nId = CType(1, String)
            Return nId
        End If
        nId = System.Convert.ToDecimal(oDataTable.Rows(0)(0)) + 1
        Return nId
    End Function
    ''' <summary>
    ''' Scans the listed characters in list order and reports the first one found, not the first in
    ''' the input: for "A-B#" it names '#', because '#' comes before '-' in the list. Letters,
    ''' digits, spaces, dots and underscores pass.
    ''' </summary>
    Private Function CheckForSpecialChars(ByVal strInput As String) As Boolean
        'Verify input for special characters
        Dim Special_Chars() As String = {"!", "@", "#", "$", "%", "^", "&", "*", "(", ")", "'", "[", "]", "{", "}", ":", ";", "-", "=", "+", "|", "\"}
        Dim strTemp As String
        Dim sChar As String
        For Each sChar In Special_Chars
            strTemp = sChar
            If Not (strInput.IndexOf(strTemp) = -1) Then
                MessageBox.Show("No special characters are not allowed in project short name" & Chr(13) & Chr(10) & "Please remove the special character '" & strTemp.ToString & "' and click on save", p_Message)
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Returning False turns off the form's standard mnemonic handling; letter shortcuts are
    ''' handled in ProcessDialogChar instead.
    ''' </summary>
    Protected Overrides Function ProcessMnemonic(ByVal charCode As Char) As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Maps the letters s, c, d, a and t, in either case, to Save, Close, Delete,
    ''' Activate/Deactivate and Contacts, each only while its button is enabled. Every case except
    ''' Close returns False, so the character is then processed normally.
    ''' </summary>
    Protected Overrides Function ProcessDialogChar(ByVal charCode As Char) As Boolean
        If charCode.ToString.ToLower = "s" Then
            If btnSave.Enabled Then
                btnSave_Click(Me, EventArgs.Empty)
            End If
        ElseIf charCode.ToString.ToLower = "c" Then
            If btnClose.Enabled Then
                btnClose_Click(Me, EventArgs.Empty)
                Return True   'Otherwise, win closes
            End If
        ElseIf charCode.ToString.ToLower = "d" Then
            If btnDelete.Enabled Then
                btnDelete_Click(Me, EventArgs.Empty)
            End If
        ElseIf charCode.ToString.ToLower = "a" Then
            If btnDeActivate.Enabled Then
                btnDeActivate_Click(Me, EventArgs.Empty)
            End If
        ElseIf charCode.ToString.ToLower = "t" Then
            If btnContacts.Enabled Then
                btnContacts_Click(Me, EventArgs.Empty)
            End If
        End If
        Return False
    End Function


End Class
