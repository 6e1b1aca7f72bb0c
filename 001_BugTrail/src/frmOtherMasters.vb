Option Strict Off
Option Explicit On 
''' <summary>
''' Edits one lookup list (defect types, priorities, severities or reproducibles), chosen by the
''' global p_OtherMastersOption; the combo lists the stored values plus a "(New Value)" placeholder,
''' and the text box holds the value to insert or the replacement for the selected one.
''' </summary>
Public Class frmOtherMasters

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub

	''' <summary>
	''' Set only by InitializeMe from the current option; every query in this form is built from
	''' these two names, so InitializeMe must run before GetMasterValues, Save, DeleteOthers or
	''' CheckIfValueExists.
	''' </summary>
	Dim strTableName As String
	Dim strFieldName As String
	''' <summary>
	''' Set by the Deactivate handler so that the next activation reloads names, labels and values,
	''' because p_OtherMastersOption may have changed while another window was active.
	''' </summary>
	Dim blnDeactivated As Boolean


	''' <summary>
	''' Order matters here: InitializeMe supplies the table and field names that GetMasterValues
	''' queries, and the explicit selection call then syncs the text box and Delete button with the
	''' bound list.
	''' </summary>
	Private Sub frmOtherMasters_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		HandleForms.setGBToForm(Me, gbOtherMasters)
		gbMasterTitle.Text = p_OtherMastersOption
		InitializeMe()
		GetMasterValues()
		cmbMasterValues.Focus()
		cmbMasterValues_SelectedIndexChanged(Me, EventArgs.Empty)
	End Sub

	Private Sub frmOtherMasters_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
		HandleForms.ActivateButton("Other Masters")
		If blnDeactivated Then
			blnDeactivated = False
			Me.Text = "Other Masters - " & p_OtherMastersOption
			gbMasterTitle.Text = p_OtherMastersOption
			InitializeMe()
			GetMasterValues()
			cmbMasterValues.Focus()
		End If
		' Runs on every activation, not only after a reload, so the text box and Delete button
		' always follow the current combo selection.
		cmbMasterValues_SelectedIndexChanged(Me, EventArgs.Empty)
		p_frmMain.StatusBar1.Panels(0).Text = Me.Text
	End Sub

	Private Sub frmOtherMasters_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate
		blnDeactivated = True
	End Sub

	Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
		Close()
		' Clears the global reference after closing so that a later request for this screen builds
		' a new form rather than reusing a closed one.
		p_frmOtherMasters = Nothing
	End Sub

	Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Save()
	End Sub

	Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        DeleteOthers()
	End Sub

	Private Sub btnDelete_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.EnabledChanged
		' Mirrors the Delete button onto main toolbar button 10 (Save uses 9), so both indexes
		' must match the toolbar layout.
		p_frmMain.tlbMain.Buttons.Item(10).Enabled = btnDelete.Enabled
	End Sub

	Private Sub btnSave_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.EnabledChanged
		p_frmMain.tlbMain.Buttons.Item(9).Enabled = btnSave.Enabled
	End Sub

	''' <summary>
	''' Returns True when the input must be rejected: any apostrophe at all, or the placeholder text
	''' "(new value)" in any letter case after trimming.
	''' </summary>
	Private Function CheckFields() As Boolean
		Dim bytCounter As Boolean = False
		If (txtNewValue.Text.IndexOf("'", 0) <> -1) Then
			MessageBox.Show(p_SplChrMsg, p_Message)
			txtNewValue.Focus()
			bytCounter = True
			Return bytCounter
		End If
		If txtNewValue.Text.Trim.ToLower = "(new value)" Then
			MessageBox.Show("Give a meaningful name to the new value", p_Message)
			txtNewValue.Focus()
			bytCounter = True
			Return bytCounter
		End If
		Return bytCounter
	End Function

	Public Sub Save()
		' Save is public and is also reached from the keyboard shortcut, so this guard keeps
		' view-only users from saving through those routes.
		If btnSave.Enabled = False Then Exit Sub
		If CheckFields() Then Exit Sub
		If sConnection.CheckUserLog Then
			MessageBox.Show("Your connection is no longer valid" & ControlChars.CrLf & "Please contact your system administrator", p_Message)
			Exit Sub
		End If
		If txtNewValue.Text <> "" Then
			' The item count includes the placeholder row, so 15 stored values plus the
			' placeholder give 16 and are refused, while 14 stored values still allow one more.
			If cmbMasterValues.Items.Count > 15 Then
				MessageBox.Show("Cannot add the value. The Personal version supports only 15 values", p_Message)
				cmbMasterValues.Focus()
				Exit Sub
			Else
				If CheckIfValueExists() Then
					MessageBox.Show("Value already exists in the database", p_Message)
					txtNewValue.Focus()
					Exit Sub
				End If
				Dim strQuery, actDone As String
				Dim objQueryRequest As Object
				Dim Rslt As Boolean
				' Choosing the placeholder means insert; any other selection means update, matched
				' on the combo's current trimmed text.
				If (cmbMasterValues.Text = "(New Value)") Then
					strQuery = "Insert into " & strTableName & "(" & strFieldName & ") Values ('" & txtNewValue.Text.Trim & "')"
					actDone = "added"
					objQueryRequest = "add"
				Else
					strQuery = "Update " & strTableName & " Set " & strFieldName & " = '" & txtNewValue.Text.Trim & "' Where " & strFieldName & " = '" & cmbMasterValues.Text.Trim & "'"
					actDone = "updated"
					objQueryRequest = "update"
				End If
				Rslt = sConnection.excuteCommand(strQuery)
				If Rslt = True Then
					MessageBox.Show("Successfully " & actDone & " the new value", p_Message)
					If actDone = "updated" Then
						BTLog.LogThisTransaction(p_OtherMastersOption & "  Master ", actDone & cmbMasterValues.Text & " To " & txtNewValue.Text)
					Else
						BTLog.LogThisTransaction(p_OtherMastersOption & "  Master ", actDone & " " & txtNewValue.Text)
					End If
				Else : MessageBox.Show("Could not " & objQueryRequest & " the new value at this time", p_Message)
				End If
				' Reloads whatever the outcome, which puts the selection back on the placeholder
				' and clears the text box through the selection handler.
				GetMasterValues()
				cmbMasterValues.Focus()
			End If
		Else
			MessageBox.Show("Enter a new value to save or select a value from the list to edit", p_Message)
			txtNewValue.Focus()
		End If
	End Sub

    ''' <summary>
    ''' Deletes the selected stored value. It refuses the placeholder and also refuses a typed entry
    ''' with no list selection (SelectedIndex -1).
    ''' </summary>
    Public Sub DeleteOthers()
		If btnDelete.Enabled = False Then Exit Sub
		Dim strDelete As String
		If cmbMasterValues.Text.Trim = "(New Value)" Then
			MessageBox.Show("Select an item from the list to delete", p_Message)
			cmbMasterValues.Focus()
			Exit Sub
		ElseIf cmbMasterValues.SelectedIndex = -1 Then
			MessageBox.Show("Select an item from the list to delete", p_Message)
			cmbMasterValues.Focus()
			Exit Sub
		Else
			strDelete = "Delete from " & strTableName & " where " & strFieldName & " = '" & cmbMasterValues.Text.Trim & "'"
			Dim Result As Boolean = sConnection.excuteCommand(strDelete)
			If Result = True Then
				MessageBox.Show("Successfully deleted the selected value", p_Message)
				BTLog.LogThisTransaction(p_OtherMastersOption & "  Master ", "Deleted " & cmbMasterValues.Text.Trim)
			Else : MessageBox.Show("Could not delete the value at this time", p_Message)
			End If
			GetMasterValues()
			cmbMasterValues.Focus()
		End If
	End Sub

	''' <summary>
	''' Acts only when a list item is selected. A real value is copied into the text box and Delete
	''' is enabled only for "Full" rights on the current option; nothing here disables Delete for
	''' other rights. Selecting the placeholder disables Delete and empties the text box.
	''' </summary>
	Private Sub cmbMasterValues_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMasterValues.SelectedIndexChanged
		Dim strCaption As String
		If (cmbMasterValues.SelectedIndex <> -1) Then
			If cmbMasterValues.Text.Trim <> "(New Value)" Then
				txtNewValue.Text = cmbMasterValues.Text
				strCaption = p_OtherMastersOption
				Select Case strCaption
					Case "Defect Types"
						If AccessControl.acMDTs = "Full" Then
							btnDelete.Enabled = True
						End If
					Case "Priorities"
						If AccessControl.acMPrios = "Full" Then
							btnDelete.Enabled = True
						End If
					Case "Severities"
						If AccessControl.acMSevs = "Full" Then
							btnDelete.Enabled = True
						End If
					Case "Reproducibles"
						If AccessControl.acMReps = "Full" Then
							btnDelete.Enabled = True
						End If
				End Select
			Else
				btnDelete.Enabled = False
				txtNewValue.Text = ""
				cmbMasterValues.Focus()
			End If
		End If
	End Sub

	''' <summary>
	''' Maps the current option to its table, field, labels and help topic. "View" rights disable
	''' Save and Delete and their toolbar buttons 9 and 10. An option matching no case leaves the
	''' table and field names as they were.
	''' </summary>
	Private Sub InitializeMe()
		OtherMastersHelp.HelpNamespace = Application.StartupPath & "\BugTrail.chm"
		Dim strCaption As String
		strCaption = p_OtherMastersOption
		Select Case strCaption
			Case "Defect Types"
				OtherMastersHelp.SetHelpKeyword(Me, "Masters\Soltazo_Defect_Types.htm")
				strTableName = "tblDTypes"
				strFieldName = "DefectType"
				lblComboLabel.Text = "Defect Types"
				lblTextLabel.Text = "New Type"
				If AccessControl.acMDTs = "View" Then
					btnSave.Enabled = False
					btnDelete.Enabled = False
					p_frmMain.tlbMain.Buttons.Item(9).Enabled = False
					p_frmMain.tlbMain.Buttons.Item(10).Enabled = False
				End If
			Case "Priorities"
				OtherMastersHelp.SetHelpKeyword(Me, "Masters\Soltazo_Priorities.htm")
				strTableName = "tblDPriorities"
				strFieldName = "Priority"
				lblComboLabel.Text = "Priorities"
				lblTextLabel.Text = "New Priority"
				If AccessControl.acMPrios = "View" Then
					btnSave.Enabled = False
					btnDelete.Enabled = False
					p_frmMain.tlbMain.Buttons.Item(9).Enabled = False
					p_frmMain.tlbMain.Buttons.Item(10).Enabled = False
				End If
			Case "Severities"
				OtherMastersHelp.SetHelpKeyword(Me, "Masters\Soltazo_Severities.htm")
				strTableName = "tblDSeverities"
				strFieldName = "Severity"
				lblComboLabel.Text = "Severities"
				lblTextLabel.Text = "New Severity"
				If AccessControl.acMSevs = "View" Then
					btnSave.Enabled = False
					btnDelete.Enabled = False
					p_frmMain.tlbMain.Buttons.Item(9).Enabled = False
					p_frmMain.tlbMain.Buttons.Item(10).Enabled = False
				End If
			Case "Reproducibles"
				OtherMastersHelp.SetHelpKeyword(Me, "Masters\Soltazo_Reproducibles.htm")
				strTableName = "tblDReproducibles"
				strFieldName = "Reproducible"
				lblComboLabel.Text = "Reproducible Types"
				lblTextLabel.Text = "New Type"
				If AccessControl.acMReps = "View" Then
					btnSave.Enabled = False
					btnDelete.Enabled = False
					p_frmMain.tlbMain.Buttons.Item(9).Enabled = False
					p_frmMain.tlbMain.Buttons.Item(10).Enabled = False
				End If
		End Select
	End Sub

	''' <summary>
	''' Compares the trimmed new text with stored values. Any nonzero result from getScalar counts
	''' as a match, and only zero means the value is new.
	''' </summary>
	Private Function CheckIfValueExists() As Boolean
		Dim intCount As Integer
		Dim strCheck As String
		strCheck = "Select * from " & strTableName & " where " & strFieldName & " = '" & txtNewValue.Text.Trim & "'"
		intCount = sConnection.getScalar(strCheck)
		If intCount = 0 Then
			CheckIfValueExists = False
		Else
			CheckIfValueExists = True
		End If
	End Function

	Private Sub GetMasterValues()
		Dim dt As DataTable = sConnection.getTable("Select " & strFieldName & " From " & strTableName)
		If Not dt Is Nothing Then
			' The placeholder row goes into the same table, so it is sorted and shown among the
			' real values instead of being added to the combo separately.
			Dim dtRow As DataRow = dt.NewRow()
			dtRow(0) = "(New Value)"
			dt.Rows.Add(dtRow)
			dt.DefaultView.Sort = strFieldName
			' An existing data binding is removed before rebinding, because items cannot be
			' changed directly while a DataSource is set.
			If Not (cmbMasterValues.DataSource Is Nothing) Then
				cmbMasterValues.DataSource = Nothing
				cmbMasterValues.Items.Clear()
			End If
			cmbMasterValues.BeginUpdate()
			cmbMasterValues.DataSource = dt
			cmbMasterValues.DisplayMember = strFieldName
			cmbMasterValues.EndUpdate()
			cmbMasterValues.Refresh()
		End If
		' If getTable returned Nothing, the combo keeps its previous list, and the lines below
		' still select the placeholder in it.
		dt = Nothing
		cmbMasterValues.SelectedIndex = cmbMasterValues.FindStringExact("(New Value)", -1)
		' Called directly because setting SelectedIndex to the index it already has raises no
		' change event, and the text box and Delete button would then stay stale.
		cmbMasterValues_SelectedIndexChanged(Me, System.EventArgs.Empty)
	End Sub

	Protected Overrides Function ProcessMnemonic(ByVal charCode As Char) As Boolean
		' Returning False stops the base form from handling mnemonic characters, leaving
		' ProcessDialogChar below as the keyboard route to the buttons.
		Return False
	End Function

	''' <summary>
	''' "s", "d" and "c" in either case act like the Save, Delete and Close buttons when those are
	''' enabled. Only Close reports the character as handled. Save and Delete fall through to return
	''' False, so their character continues through normal processing.
	''' </summary>
	Protected Overrides Function ProcessDialogChar(ByVal charCode As Char) As Boolean
		If charCode.ToString.ToLower = "s" Then
			If btnSave.Enabled Then
				btnSave_Click(Me, System.EventArgs.Empty)
			End If
		ElseIf charCode.ToString.ToLower = "d" Then
			If btnDelete.Enabled Then
				btnDelete_Click(Me, System.EventArgs.Empty)
			End If
		ElseIf charCode.ToString.ToLower = "c" Then
			If btnClose.Enabled Then
				btnClose_Click(Me, System.EventArgs.Empty)
				Return True
			End If
		End If
		Return False
	End Function

End Class
