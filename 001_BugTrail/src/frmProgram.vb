''' <summary>
''' Maintains the rows of tblProgram: it lists programs in a combo with an extra "(New Program)"
''' entry, loads the chosen row into the name, remarks, project and module fields, and saves,
''' deletes or switches the active status of that row. A Tag of "N" on the project or program combo
''' marks it as being refilled, so selection handling and getProgram skip work until the Tag is set
''' back to "Y". ProgramId holds the key of the row on screen, 0 for a new one; the selection
''' handler or getProgram sets it before Save and PermanentProgramDelete use it. On load, and on
''' reactivation after a deactivation, the lists are refilled, the acMProgs access level is applied
''' and the selection handler is replayed. The enabled state of the save and delete buttons is
''' copied to main toolbar buttons 9 and 10.
''' </summary>
Public Class frmProgram

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

	End Sub

	''' <summary>
	''' Key of the program currently shown; 0 stands for the "(New Program)" entry and makes Save
	''' insert instead of update.
	''' </summary>
	Private ProgramId As Decimal
	''' <summary>
	''' Set when the form loses activation, so the next Activated event reloads the lists from the
	''' database instead of keeping what is on screen.
	''' </summary>
	Private blnDeactivated As Boolean

    ''' <summary>
    ''' The final call to the selection handler sets button states and fields for whatever entry is
    ''' selected once the lists are bound.
    ''' </summary>
    Private Sub frmProgramunit_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ProgramsHelp.HelpNamespace = System.Windows.Forms.Application.StartupPath & "\BugTrail.chm"
        setGBToForm(Me, gbProgramunit)
        fillProjects()
        fillPrograms()
        SetAccessControl()

        cmbPrograms_SelectedIndexChanged(Me, System.EventArgs.Empty)
    End Sub
    Private Sub frmProgram_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate
        blnDeactivated = True
    End Sub
    ''' <summary>
    ''' The lists are refilled only after a deactivation, but the selection state is reapplied and
    ''' the caption is shown on status bar panel 0 each time the form is activated.
    ''' </summary>
    Private Sub frmProgram_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ActivateButton("Programs")
        If blnDeactivated Then
            blnDeactivated = False
            fillProjects()
            fillPrograms()
            SetAccessControl()
        End If
        cmbPrograms_SelectedIndexChanged(Me, System.EventArgs.Empty)
        p_frmMain.StatusBar1.Panels(0).Text = Me.Text
    End Sub
    ''' <summary>
    ''' Keeps toolbar button 10 in step with the form's delete button, so toggling btnDelete.Enabled
    ''' anywhere updates both.
    ''' </summary>
    Private Sub btnDelete_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.EnabledChanged
        p_frmMain.tlbMain.Buttons(10).Enabled = btnDelete.Enabled
    End Sub
    Private Sub btnSave_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.EnabledChanged
        p_frmMain.tlbMain.Buttons(9).Enabled = btnSave.Enabled
    End Sub
    Private Sub btnSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnSave.Click
        Me.Save()
    End Sub
    Private Sub btnClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnClose.Click
        p_frmProgram = Nothing
        Me.Close()
    End Sub
    Private Sub btnDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnDelete.Click
        Me.PermanentProgramDelete()
    End Sub
    Private Sub btnProjects_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        HandleForms.openForm("Project", MdiParent, False)
    End Sub
    Private Sub btnModule_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        HandleForms.openForm("Module", MdiParent, False)
    End Sub
    ''' <summary>
    ''' The caption records the current state: "&amp;Activate" means the program is inactive, so
    ''' False is passed and its MyStatus becomes 'N'.
    ''' </summary>
    Private Sub btnDeActivate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnDeActivate.Click
        If btnDeActivate.Text = "&Activate" Then
            DeActivateProgram(False)
        Else
            DeActivateProgram(True)
        End If
    End Sub

    ''' <summary>
    ''' Three cases: the placeholder clears the fields and sets ProgramId to 0; a real entry, once
    ''' the list is bound (Tag "Y"), loads that row; during a refill (Tag "N") nothing happens.
    ''' </summary>
    Private Sub cmbPrograms_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbPrograms.SelectedIndexChanged
        If cmbPrograms.Text = "(New Program)" Then
            add()
            btnDelete.Enabled = False
            p_frmMain.tlbMain.Buttons(10).Enabled = False
            btnDeActivate.Enabled = False
            ProgramId = 0
            If acMProgs = "Full" Then
                btnSave.Enabled = True
                p_frmMain.tlbMain.Buttons(9).Enabled = True
            Else
                btnSave.Enabled = False
                p_frmMain.tlbMain.Buttons(9).Enabled = False
            End If
        ElseIf cmbPrograms.Tag = "Y" Then
            ' With nothing selected the handler leaves early, keeping the previous ProgramId and
            ' button states.
            If cmbPrograms.SelectedIndex <> -1 Then
                ProgramId = Convert.ToDecimal(cmbPrograms.SelectedValue)
            Else
                Exit Sub
            End If
            If acMProgs = "Full" Then
                btnDelete.Enabled = True
                p_frmMain.tlbMain.Buttons(10).Enabled = True
                btnDeActivate.Enabled = True
            End If
            getProgram()
            ' When CheckItemStatus returns True the program counts as active and can be saved with
            ' Full access. Otherwise saving is disabled at every access level, while delete and
            ' activate stay enabled for Full access.
            If CheckItemStatus("tblProgram", "Program", cmbPrograms.Text.ToString()) Then
                btnDeActivate.Text = "De&activate"
                If acMProgs = "Full" Then
                    btnSave.Enabled = True
                    p_frmMain.tlbMain.Buttons(9).Enabled = True
                End If
            Else
                btnDeActivate.Text = "&Activate"
                btnSave.Enabled = False
                p_frmMain.tlbMain.Buttons(9).Enabled = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' The module list depends on the selected project, so it is reloaded each time a project is
    ''' picked.
    ''' </summary>
    Private Sub cmbProject_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbProject.SelectedIndexChanged
        If cmbProject.SelectedIndex <> -1 Then
            fillModules()
        End If
    End Sub

	Private Sub fillProjects()
        Dim dv As DataView = DefectLog.getProjects(False)
        dv = Nothing
        dv = DefectLogNew.getProjects()
		' The old data source is detached first, because a bound ComboBox does not allow its Items
		' collection to be cleared.
		If (Not cmbProject.DataSource Is Nothing) Then
			cmbProject.DataSource = Nothing
			cmbProject.Items.Clear()
			cmbProject.Refresh()
		End If
		' Tag "N" makes fillModules ignore the selection changes raised during binding. The
		' explicit call after Tag returns to "Y" loads the modules for the project that ends up
		' selected.
		cmbProject.Tag = "N"
        If Not dv Is Nothing Then

            dv.Sort = "Project"
		    cmbProject.BeginUpdate()
            cmbProject.DataSource = dv
            cmbProject.DisplayMember = "Project"
            cmbProject.ValueMember = "Id"
		    cmbProject.EndUpdate()
        End If
		cmbProject.Tag = "Y"
		cmbProject_SelectedIndexChanged(Me, System.EventArgs.Empty)
	End Sub
	''' <summary>
	''' Loads all programs except ProgramId 0 and adds an in-memory placeholder row with ProgramId 0
	''' and the text "(New Program)". The placeholder is never written to the database, and the view
	''' is sorted by name.
	''' </summary>
	Private Sub fillPrograms()
		Dim dv As DataView
		Dim strsql As String
        strsql = "select * from tblProgram where ProgramId <> 0"
		dv = getView(strsql)

		Dim dr As DataRowView = dv.AddNew
		dr.Item("ProgramId") = "0"
		dr.Item("Program") = "(New Program)"
		dv.Sort = "Program"
		dr.EndEdit()

		' Tag "N" stops getProgram and the selection handler's load branch from running while the
		' combo is rebound.
		cmbPrograms.Tag = "N"
		If (Not cmbPrograms.DataSource Is Nothing) Then
			cmbPrograms.DataSource = Nothing
			cmbPrograms.Items.Clear()

		End If
		cmbPrograms.BeginUpdate()
        If Not dv Is Nothing Then
            cmbPrograms.DataSource = dv
            cmbPrograms.DisplayMember = "Program"
            cmbPrograms.ValueMember = "ProgramId"

		End If
		cmbPrograms.EndUpdate()
		cmbPrograms.Tag = "Y"
	End Sub
    ''' <summary>
    ''' Queries the modules of the selected project, with its id compared as a quoted string. When
    ''' there are no modules the combo stays empty, and CheckFields then reports that a module must
    ''' be created.
    ''' </summary>
    Private Sub fillModules()
        If cmbProject.Tag = "N" Then Exit Sub
        Dim strSQL As String = "Select ModuleId, Module from tblModule Where ProjectId = '" & SqlString(Convert.ToString(cmbProject.SelectedValue)) & "'"
        Dim dv As DataView = getView(strSQL)
        If (Not cmbModule.DataSource Is Nothing) Then
            cmbModule.DataSource = Nothing
            cmbModule.Items.Clear()
            cmbModule.Refresh()
        End If
        If Not dv Is Nothing AndAlso dv.Count <> 0 Then
            cmbModule.BeginUpdate()
            cmbModule.DataSource = dv
            cmbModule.DisplayMember = "Module"
            cmbModule.ValueMember = "ModuleId"
            cmbModule.EndUpdate()

        End If
        dv = Nothing
    End Sub
	''' <summary>
	''' Looks the program up by its displayed name and returns the id of the first matching row. The
	''' placeholder entry and unknown names give 0.
	''' </summary>
	Private Function getSelProgramId() As Integer
		getSelProgramId = 0
		If cmbPrograms.Text <> "(New Program)" Then
			Dim strsql As String
            strsql = "select * from tblProgram where Program = '" & SqlString(cmbPrograms.Text) & "'"
			Dim dt As DataTable = getTable(strsql)
			If Not dt Is Nothing Then
				If dt.Rows.Count > 0 Then
                    getSelProgramId = CInt(dt.Rows(0)("ProgramId"))
                End If
			End If
		End If
	End Function
	''' <summary>
	''' Only the text fields are cleared; the project and module combos keep their previous
	''' selections.
	''' </summary>
	Private Sub add()
		txtProgram.Text = ""
		txtRemarks.Text = ""
	End Sub

	''' <summary>
	''' Doubles each single quote so the value can sit inside a quoted SQL literal, e.g. it's
	''' becomes it''s. Nothing becomes an empty string.
	''' </summary>
	Private Function SqlString(ByVal value As String) As String
		If value Is Nothing Then Return ""
		Return value.Replace("'", "''")
	End Function

	''' <summary>
	''' Returns True when a check fails, after showing a message and focusing the relevant control,
	''' and False when everything passes. The checks run in order: apostrophe in the name, projects
	''' exist, a project is selected, modules exist, a module is selected.
	''' </summary>
	Private Function CheckFields() As Boolean
		CheckFields = False
		' Any apostrophe in the program name is rejected outright rather than escaped.
		If Convert.ToBoolean(txtProgram.Text.IndexOf("'", 0) = -1) = False Then
	    	MessageBox.Show(p_SplChrMsg, p_Message)
        	txtProgram.Focus()
        	CheckFields = True
			Exit Function
		End If
		If cmbProject.Items.Count = 0 Then
			MessageBox.Show("A program must be associated with a module" & ControlChars.CrLf & "Please create a project first and then associate modules to the project", p_Message)
			CheckFields = True
            btnSave.Focus()
			Exit Function
		End If
		If cmbProject.SelectedIndex = -1 Then
			MessageBox.Show("A program must be associated with a module" & ControlChars.CrLf & "Please select a project first", p_Message)
			cmbProject.Focus()
			CheckFields = True
			Exit Function
		End If

		If cmbModule.Items.Count = 0 Then
			MessageBox.Show("A program must be associated with a module" & ControlChars.CrLf & "Please create a module first and then associate the module to a project", p_Message)
			btnSave.Focus()
			CheckFields = True
			Exit Function
		End If
		If cmbModule.SelectedIndex = -1 Then
			MessageBox.Show("A program must be associated with a module" & ControlChars.CrLf & "Please select a module", p_Message)
			cmbModule.Focus()
			CheckFields = True
			Exit Function
		End If


	End Function
	Public Sub Save()
		' The early return makes calls from outside the button, such as the keyboard shortcuts,
		' obey the same access and active-status rules as the button.
		If btnSave.Enabled = False Then Exit Sub
        ' A True result from CheckUserLog means the user's session is no longer valid, so nothing
        ' is written.
        If CheckUserLog() Then
            MessageBox.Show("Your connection is no longer valid" & ControlChars.CrLf & "Please contact your system administrator", p_Message)
            Exit Sub
        End If
        If txtProgram.Text.Trim = "" Then
            MessageBox.Show("Enter Program", p_Message)
            txtProgram.Focus()
            Exit Sub
        End If
        ' Stops a real program from being named like the placeholder, whatever its letter case.
        If txtProgram.Text.Trim().ToLower() = "(new program)" Then

            MessageBox.Show("Enter a proper program name")
            txtProgram.Focus()
            Exit Sub
        End If
        If CheckFields() Then Exit Sub

        Dim con As System.Data.IDbConnection = Nothing
        Try
            ' Project and module ids are looked up from the displayed names. A module id that does
            ' not parse as Decimal throws and is reported by the Catch block.
            Dim projectID As String = DefectLog.getProjectId(cmbProject.Text.Trim())
            Dim moduleId As Decimal = Decimal.Parse(DefectLog.getModuleId(cmbModule.Text.Trim()))
            Dim strCommand As String
            con = open_Connection()

            ' The program combo text picks the branch: any real entry updates the row keyed by
            ' ProgramId, and the placeholder inserts a new row.
            If cmbPrograms.Text.Trim <> "(New Program)" Then

                'Edit
                If ProgramId = 0 Then
                    MessageBox.Show("select the Program from the list to edit", p_Message)
                    cmbPrograms.Focus()
                    Exit Sub
                Else

                    ' Saving an existing program also resets MyStatus to 'N', the value
                    ' DeActivateProgram uses for an active program.
                    strCommand = "update tblprogram set Program='" + txtProgram.Text + "',ProjectId='" + SqlString(projectID) + "',ModuleId=" + moduleId.ToString() + ",Remarks='" + SqlString(txtRemarks.Text) + "',MyStatus='N' where ProgramId=" + ProgramId.ToString()
                    If excuteCommand(strCommand, con) Then
                        MessageBox.Show("Program saved", p_Message)
                        LogThisTransaction("Program Master", "Updated program " + cmbPrograms.Text + " with id " + ProgramId.ToString)
                    End If
                End If
            Else

                ' Duplicates are checked twice: first against the combo entries, with
                ' FindStringExact ignoring case, then in the database through getProgramId, where
                ' a nonzero result means the name exists.
                If cmbPrograms.FindStringExact(txtProgram.Text.Trim, -1) <> -1 Then
                    MessageBox.Show("This program already exist", p_Message)
                    txtProgram.Focus()
                    Exit Sub
                End If
                If Convert.ToInt32(DefectLog.getProgramId(txtProgram.Text)) <> 0 Then
                    MessageBox.Show("This program already exist", p_Message)
                    txtProgram.Focus()
                    Exit Sub
                End If
                ' The new key is the current maximum plus one. For example, a highest ProgramId of
                ' 41 gives 42, and an empty table gives 1.
                ProgramId = Convert.ToDecimal(getNewSubProgramId())
                strCommand = "insert into tblProgram (ProgramId,Program,ProjectId,ModuleId,Remarks,MyStatus) values(" & ProgramId.ToString & ",'" & (txtProgram.Text.Trim) & "','" & SqlString(projectID.Trim) & "'," + moduleId.ToString() + ",'" & SqlString(txtRemarks.Text.Trim) & "','N')"
                If excuteCommand(strCommand, con) Then
                    MessageBox.Show("New Program saved", p_Message)
                    LogThisTransaction("Program Master", "Added new program " + (txtProgram.Text))
                End If
            End If
            ' Setting con to Nothing after closing it keeps the Finally block from closing the
            ' same connection again.
            close_Connection(con)
            con = Nothing
            cmbPrograms.Tag = "N"
            fillPrograms()
            cmbPrograms.Tag = "Y"


            ' The program lists held by DefectLog and DefectLogNew are refreshed so they include
            ' the saved name.
            DefectLog.getPrograms(True)
            getProgram()
            cmbPrograms.Focus()
            Application.DoEvents()
            DefectLogNew.getPrograms()
        Catch se As Exception
            MessageBox.Show(se.StackTrace.ToString(), p_Message)
            cmbPrograms.Focus()
        Finally
            ' Also closes the connection when the edit branch exits early or an exception occurs
            ' after it was opened.
            If Not con Is Nothing Then close_Connection(con)
        End Try
    End Sub
    ''' <summary>
    ''' Deletes the program and all its defects in one transaction, then removes child rows whose
    ''' DefectId no longer exists in tblDefectLog.
    ''' </summary>
    Public Sub PermanentProgramDelete()
        If btnDelete.Enabled = False Then Exit Sub
        If cmbPrograms.Text = "(New Program)" Then
            MessageBox.Show("Select a program from the list to delete", p_Message)
            cmbPrograms.Focus()
            Exit Sub
        End If
        Dim strMessage As String
        strMessage = "Deleting a Program will delete all the defects raised for this Program." & ControlChars.CrLf & _
        "If you are not sure, we recommend you Deactivate the Program." & ControlChars.CrLf & ControlChars.CrLf & "Delete Now?"
        Dim oResult As DialogResult
        oResult = MessageBox.Show(strMessage, "Confirm Program Deletion", System.Windows.Forms.MessageBoxButtons.OKCancel)
        If oResult = DialogResult.Cancel Then Exit Sub
        Dim strCommand As String
        Dim oTrans As IDbTransaction = Nothing
        Dim blnCommitted As Boolean = False
        Dim con As System.Data.IDbConnection
        con = open_Connection()
        Try
            oTrans = con.BeginTransaction()
            ' Defects go first so the orphan cleanup below can find their child rows. Here
            ' ProgramId is compared as a quoted value.
            strCommand = "Delete from tblDefectLog where ProgramId = '" & ProgramId.ToString() & "'"
            excuteCommand(strCommand, con, oTrans)
            strCommand = "Delete from tblProgram where ProgramId = " & ProgramId.ToString()
            ' Only the program delete is checked; if it fails, the thrown DataException leads to a
            ' rollback of the defect delete too.
            If Not excuteCommand(strCommand, con, oTrans) Then Throw New DataException(strCommand)
            Application.DoEvents()
            ' The orphan cleanups remove rows whose defect is gone, including any left over from
            ' earlier deletions, not only those of this program.
            strCommand = "Delete from tblDLImageDt where DefectId not in (Select DefectId from tblDefectLog)"
            excuteCommand(strCommand, con, oTrans)
            strCommand = "Delete from tblDefectSysInformation where DefectId not in (Select DefectId from tblDefectLog)"
            excuteCommand(strCommand, con, oTrans)
            strCommand = "Delete from tblDefectHistory where DefectId not in (Select DefectId from tblDefectLog)"
            excuteCommand(strCommand, con, oTrans)
            strCommand = "Delete from tblBugNotify where DefectId not in (Select DefectId from tblDefectLog)"
            excuteCommand(strCommand, con, oTrans)
            ' Attachments are only flagged 'Del' inside the transaction;
            ' HandleAttachments.RemoveAllExtras runs after the commit.
            strCommand = "Update tblDAttachments set sFileStatus = 'Del' where DefectId not in (Select DefectId from tblDefectLog)"
            excuteCommand(strCommand, con, oTrans)
            oTrans.Commit()
            blnCommitted = True
            MessageBox.Show("Program deleted successfully", p_Message)
            LogThisTransaction("Program Master", "Deleted program " + txtProgram.Text)
            HandleAttachments.RemoveAllExtras()
        Catch ex As Exception
            ' blnCommitted prevents a rollback of a committed transaction when a later step, such
            ' as logging or attachment removal, throws.
            If Not blnCommitted Then
                oTrans.Rollback()
                MessageBox.Show("Program could not be deleted this time", p_Message)
            End If
        End Try

        ' The connection is closed and the lists are reloaded whether or not the delete succeeded.
        con.Close()
		DefectLog.getPrograms(True)
        DefectLogNew.getPrograms()
        Application.DoEvents()
		fillPrograms()
		getProgram()
		cmbPrograms.Focus()
	End Sub
    ''' <summary>
    ''' True deactivates the program (MyStatus 'Y') and False activates it (MyStatus 'N'). The
    ''' success message is built by appending "d", e.g. "deactivate" + "d".
    ''' </summary>
    Public Sub DeActivateProgram(ByVal blnTrueFalse As Boolean)
        Dim strtext As String
        Dim strStatus As String
        If blnTrueFalse = True Then
            strtext = "deactivate"
            strStatus = "Y"
        Else
            strtext = "activate"
            strStatus = "N"
        End If
        Dim oResult As DialogResult
        oResult = MessageBox.Show("Do you want to " + strtext + " this program", p_Message, MessageBoxButtons.YesNo)
        If oResult = DialogResult.Yes Then
            Dim con As System.Data.IDbConnection
            con = open_Connection()
            Dim strCommand As String
            ' The row is matched by the trimmed program name from the combo, not by ProgramId.
            strCommand = "update tblprogram set MyStatus='" + strStatus + "' where Program = '" + SqlString(cmbPrograms.Text.Trim) + "'"
            If excuteCommand(strCommand, con) Then
                MessageBox.Show("Program " + strtext + "d successfully", p_Message)
                LogThisTransaction("Program Master", "Program " + txtProgram.Text + " " + strtext + "d")
            End If
            close_Connection(con)
            cmbPrograms.Tag = "N"
            fillPrograms()
            cmbPrograms.Tag = "Y"

            getProgram()
            cmbPrograms.Focus()
            DefectLog.getPrograms(True)
        End If
    End Sub

	''' <summary>
	''' Reads the row whose name matches the combo text and fills the fields. It does nothing while
	''' the program combo is being refilled.
	''' </summary>
	Private Sub getProgram()
		If cmbPrograms.Tag <> "Y" Then Exit Sub
		Dim strsql As String
		Dim dt As DataTable
        strsql = "select * from tblProgram where program='" & SqlString(cmbPrograms.Text) & "'"
        dt = getTable(strsql)
        If Not dt Is Nothing Then
            If dt.Rows.Count > 0 Then
                ProgramId = Convert.ToDecimal(dt.Rows(0)("Programid"))
                ' DBNull is detected by comparing the value's type name; a null name shows as
                ' empty.
                txtProgram.Text = If(dt.Rows(0)("Program").GetType.FullName.ToString = "System.DBNull", "", dt.Rows(0)("Program").ToString)
                ' The project is found by name from its id with FindString, which picks the first
                ' entry that starts with that text. A null ProjectId clears the selection.
                cmbProject.SelectedIndex = If(dt.Rows(0)("ProjectId").GetType().FullName.ToString = "System.DBNull", -1, cmbProject.FindString(DefectLog.getProjectById(dt.Rows(0)("ProjectId").ToString), -1))
                ' The explicit call refills the modules even when the project index did not change
                ' and no event fired, so the module value set next exists in the list.
                cmbProject_SelectedIndexChanged(Me, System.EventArgs.Empty)
                If dt.Rows(0)("ModuleId").GetType.FullName.ToString.Trim <> "System.DBNull" Then
                    cmbModule.SelectedValue = dt.Rows(0)("ModuleId")

                End If

                ' Any doubled quotes stored in the remarks are turned back into single quotes for
                ' display.
                txtRemarks.Text = If(dt.Rows(0)("Remarks").GetType.FullName = "System.DBNull", "", dt.Rows(0)("Remarks").ToString.Replace("''", "'"))
            End If
        End If
	End Sub

	''' <summary>
	''' Returns max(programid) + 1 as a string, or 1 when the query gives no table or the table has
	''' no programs (MAX returns DBNull).
	''' </summary>
	Private Function getNewSubProgramId() As String
		Dim strsql As String
		Dim dt As DataTable
		strsql = "select max(programid) from tblprogram"
		dt = getTable(strsql)
		If dt Is Nothing Then Return 1
		If dt.Rows(0).Item(0).GetType.FullName.ToString = "System.DBNull" Then
			Return 1
		Else
			Return Convert.ToDecimal(dt.Rows(0).Item(0)) + 1
		End If
	End Function
    ''' <summary>
    ''' Only the "View" level disables controls here; other levels keep the states set by the
    ''' selection handler.
    ''' </summary>
    Private Sub SetAccessControl()
        If acMProgs = "View" Then
            btnSave.Enabled = False
            btnDelete.Enabled = False
            p_frmMain.tlbMain.Buttons(9).Enabled = False
            p_frmMain.tlbMain.Buttons(10).Enabled = False
            btnDeActivate.Enabled = False
        End If
    End Sub


    ''' <summary>
    ''' With base mnemonic handling turned off, ProcessDialogChar below maps the letters s, c, d and
    ''' a to save, close, delete and activate/deactivate, acting only when the matching button is
    ''' enabled.
    ''' </summary>
    Protected Overrides Function ProcessMnemonic(ByVal charCode As Char) As Boolean
        Return False
    End Function

    Protected Overrides Function ProcessDialogChar(ByVal charCode As Char) As Boolean

        If charCode.ToString.ToLower = "s" Then

            If btnSave.Enabled Then
                btnSave_Click(Me, System.EventArgs.Empty)
            End If
        ElseIf charCode.ToString.ToLower = "c" Then

            If btnClose.Enabled Then
                btnClose_Click(Me, System.EventArgs.Empty)
                ' Only close marks the character as handled; the other actions return False and
                ' let normal processing continue.
                Return True
            End If
        ElseIf charCode.ToString.ToLower = "d" Then

            If btnDelete.Enabled Then
                btnDelete_Click(Me, System.EventArgs.Empty)
            End If
        ElseIf charCode.ToString.ToLower = "a" Then

            If btnDeActivate.Enabled Then
                btnDeActivate_Click(Me, System.EventArgs.Empty)
            End If
        End If
        Return False

    End Function

End Class
