' A preferences form where the logged-in user picks a default project and module, changes their
' password and changes their display name, each through SQL text sent via sConnection. Load, and
' each activation that follows a deactivate, run initializeMe. initializeMe fills the project
' combo, either with all projects or a per-user list depending on ProjectStatus, then reselects
' the project and module named in BTMainModule and cascades into the module combo. The project
' combo's Tag works as an "N"/"Y" flag shared by the fill routines and fillModules, so modules
' load only after a rebind has finished. Successful saves write the new values back into
' BTMainModule fields.
Partial Public Class frmPreferences
    ''' <summary>
    ''' Set on Deactivate and consumed on the next Activated, so the form reloads from the database
    ''' each time it regains focus, but not on the first activation that directly follows Load.
    ''' </summary>
    Dim blnFrmDeactivate As Boolean
    ''' <summary>
    ''' ProjectStatus of the current user, read in GetUserProjects: "" or "A" loads all projects,
    ''' "S" loads only the user's own list, and any other value leaves the combo as it was.
    ''' </summary>
    Dim strUpStatus As String

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    Private Sub frmPreferences_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Points the help provider at the .chm file that sits next to the executable.
        PreferencesHelp.HelpNamespace = Application.StartupPath + "\BugTrail.chm"
        HandleForms.setGBToForm(Me, gbPreferences)
        initializeMe()
    End Sub

    Private Sub frmPreferences_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        If blnFrmDeactivate Then
            blnFrmDeactivate = False
            initializeMe()
        End If
        ' Shows this form's caption in the first status bar panel each time the form becomes
        ' active.
        BTMainModule.p_frmMain.StatusBar1.Panels(0).Text = Me.Text
    End Sub

    Private Sub frmPreferences_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate
        blnFrmDeactivate = True
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        BTMainModule.p_frmPreferences = Nothing
        Me.Close()
    End Sub

    ''' <summary>
    ''' Doubles single quotes so a value can sit inside a quoted SQL literal, e.g. O'Neil becomes
    ''' O''Neil; Nothing becomes an empty string.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return value.Replace("'", "''")
    End Function

    Private Sub btnDSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDSave.Click
        ' A True result from CheckUserLog stops the save before any database work.
        If sConnection.CheckUserLog() Then
            MessageBox.Show("Your connection is no longer valid" + vbCrLf + "Please contact your system administrator", p_Message)
            Return
        End If
        ' The module text is compared with the placeholder row that fillModules adds, so leaving
        ' the placeholder selected blocks the save.
        If cmbProject.Text.Trim() = "" OrElse cmbModule.Text.Trim() = "(Select an item from the list)" Then
            MessageBox.Show("Select a project and a module from the respective list", p_Message)
            cmbProject.Focus()
            Return
        End If
        ' Ids are looked up from the displayed names, not from the combos' SelectedValue.
        Dim ProjectId As Decimal = Convert.ToDecimal(DefectLog.getProjectId(cmbProject.Text.Trim()))
        Dim ModuleId As Decimal = Convert.ToDecimal(DefectLog.getModuleId(cmbModule.Text.Trim()))
        Dim strSQL As String
        strSQL = "select count(*) from tblDefaults where Username='" + SqlText(txtUsername.Text) + "'"
        Dim oCn As IDbConnection = Nothing
        ' The row count decides the path: zero rows for the user means insert, otherwise every
        ' tblDefaults row for the username is updated.
        Dim cnt As Integer = sConnection.getScalar(strSQL)
        If cnt = 0 Then
            oCn = sConnection.open_Connection()
            strSQL = "insert into tblDefaults (ProjectId,ModuleId,Username) values (" + ProjectId.ToString() + "," + ModuleId.ToString() + ",'" + SqlText(p_UserName) + "')"
            If sConnection.excuteCommand(strSQL, oCn) Then
                MessageBox.Show("Defaults are assigned", p_Message)
                BTMainModule.p_ProjectName = cmbProject.Text.Trim()
                BTMainModule.p_ModuleName = cmbModule.Text.Trim()
                btnClose.Focus()
            Else
                MessageBox.Show("Failed to assigned defaults", p_Message)
                cmbProject.Focus()
            End If
            sConnection.close_Connection(oCn)
        Else
            oCn = sConnection.open_Connection()
            strSQL = "update tblDefaults set ProjectId=" + ProjectId.ToString() + ",ModuleId=" + ModuleId.ToString() + " where username='" + SqlText(p_UserName) + "'"
            If sConnection.excuteCommand(strSQL, oCn) Then
                MessageBox.Show("Updated Defaults", p_Message)
                ' Only the update path writes a transaction log entry.
                BTLog.LogThisTransaction("Preferences", "Updated defaults to " & cmbProject.Text.Trim() & " and " & cmbModule.Text.Trim())
                BTMainModule.p_ProjectName = cmbProject.Text.Trim()
                BTMainModule.p_ModuleName = cmbModule.Text.Trim()
                btnClose.Focus()
            Else
                MessageBox.Show("Failed to Updated Defaults", p_Message)
                cmbProject.Focus()
            End If
            sConnection.close_Connection(oCn)
        End If
    End Sub

    Private Sub btnUSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUPSave.Click
        ' Each password box is checked for a single quote before the emptiness checks, showing
        ' p_SplChrMsg and focusing the offending box.
        If Not txtPassword.Text.IndexOf("'", 0) = -1 Then
            MessageBox.Show(p_SplChrMsg, p_Message)
            txtPassword.Focus()
            Return
        End If
        If Not txtNewPassword.Text.IndexOf("'", 0) = -1 Then
            MessageBox.Show(p_SplChrMsg, p_Message)
            txtNewPassword.Focus()
            Return
        End If
        If Not txtConfirmPassword.Text.IndexOf("'", 0) = -1 Then
            MessageBox.Show(p_SplChrMsg, p_Message)
            txtConfirmPassword.Focus()
            Return
        End If
        ' The ElseIf chain stops at the first failing check and focuses that box.
        If txtPassword.Text.Trim() = "" Then
            MessageBox.Show("Enter Password", p_Message)
            txtPassword.Focus()
            Return
        ElseIf txtNewPassword.Text.Trim() = "" Then
            MessageBox.Show("Enter New Password", p_Message)
            txtNewPassword.Focus()
            Return
        ElseIf txtConfirmPassword.Text.Trim() = "" Then
            MessageBox.Show("Confirm the New Password", p_Message)
            txtConfirmPassword.Focus()
            Return
        ElseIf txtNewPassword.Text.Trim() <> txtConfirmPassword.Text.Trim() Then
            MessageBox.Show("New password and confirmed password does not match", p_Message)
            txtConfirmPassword.Focus()
            Return
        End If

        Dim strSQL As String
        ' The row matches only when the stored password equals the encrypted form of the current
        ' password as typed. The new password is trimmed before encryption but the current one is
        ' not, so surrounding spaces in the current password change the comparison.
        strSQL = "update tblUserMaster set password='" + SqlText(BTUsers.encryptPwd(txtNewPassword.Text.Trim())) + "' where username='" + SqlText(p_UserName) + "' and password='" + SqlText(BTUsers.encryptPwd(txtPassword.Text)) + "'"
        If sConnection.excuteCommand(strSQL) Then
            MessageBox.Show("successfully updated", p_Message)
            txtNewPassword.Text = ""
            txtConfirmPassword.Text = ""
            txtPassword.Text = ""
        Else
            MessageBox.Show("Failed to set the new password", p_Message)
        End If
        txtNewPassword.Focus()
    End Sub

    Private Sub btnUNSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUNSave.Click
        ' A quote is rejected here before the display name is placed into the SQL text.
        If Not txtDisplayName.Text.IndexOf("'", 0) = -1 Then
            MessageBox.Show(p_SplChrMsg, p_Message)
            txtDisplayName.Focus()
            Return
        End If
        If txtDisplayName.Text.Trim() = "" Then
            MessageBox.Show("Enter display name", p_Message)
            txtDisplayName.Focus()
            Return
        End If

        Dim strSQL As String
        strSQL = "update tblUserMaster set DisplayName='" + txtDisplayName.Text.Trim() + "' where username='" + SqlText(p_UserName) + "'"
        If sConnection.excuteCommand(strSQL) Then
            MessageBox.Show("successfully updated", p_Message)
            BTMainModule.p_DisplayName = txtDisplayName.Text
            BTLog.LogThisTransaction("Preferences", "Updated display name to " & txtDisplayName.Text)
            ' Privileges are reloaded for the user after the name change.
            AccessControl.acUserPrivileges(p_UserName)
            txtDisplayName.Text = ""
            txtDisplayName.Focus()
        Else
            MessageBox.Show("Failed to set the display name", p_Message)
            txtDisplayName.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Binds the project combo to DefectLogNew.getProjects, sorted by Project, showing Project and
    ''' using Id as the value.
    ''' </summary>
    Private Sub fillProjects()
        Dim Rows As System.Data.DataView = DefectLog.getProjects(False)
        Rows = Nothing
        Rows = DefectLogNew.getProjects()

        ' DataSource must be cleared first, because WinForms refuses Items.Clear on a bound combo.
        If cmbProject.DataSource IsNot Nothing Then
            cmbProject.DataSource = Nothing
            cmbProject.Items.Clear()
            cmbProject.Refresh()
        End If

        ' Setting DataSource raises SelectedIndexChanged; while Tag is "N", fillModules returns at
        ' once, so modules load only after binding completes.
        cmbProject.Tag = "N"
        If Rows IsNot Nothing Then
            Rows.Sort = "Project"
            cmbProject.BeginUpdate()
            cmbProject.DataSource = Rows
            cmbProject.DisplayMember = "Project"
            cmbProject.ValueMember = "Id"
            cmbProject.EndUpdate()
        End If
        cmbProject.Tag = "Y"
    End Sub

    Private Sub fillModules()
        If DirectCast(cmbProject.Tag, String) = "N" Then Exit Sub
        ' Modules are filtered by the selected project's Id, compared as a quoted value.
        Dim strSQL As String = "Select ModuleId, Module from tblModule Where ProjectId = '" & _
                              cmbProject.SelectedValue & "'"

        Dim objRS As DataTable = sConnection.getTable(strSQL)

        Dim objR As DataRow
        cmbModule.BeginUpdate()
        If objRS IsNot Nothing Then
            ' Adds a placeholder row with ModuleId 0, which sorts ahead of positive ids;
            ' btnDSave_Click refuses to save while it is selected.
            objR = objRS.NewRow()
            objR(0) = "0"
            objR(1) = "(Select an item from the list)"
            objRS.Rows.Add(objR)
            objRS.DefaultView.Sort = "ModuleId"
        End If

        ' The same unbind-before-clear order as for the project combo.
        If (cmbModule.DataSource IsNot Nothing) Then
            cmbModule.DataSource = Nothing
            cmbModule.Items.Clear()
            cmbModule.Refresh()
        End If
        If Not objRS Is Nothing Then

            cmbModule.DataSource = objRS

            cmbModule.DisplayMember = "Module"
            cmbModule.ValueMember = "ModuleId"
        End If

        cmbModule.EndUpdate()
        objRS = Nothing
    End Sub

    ''' <summary>
    ''' Returns the first column of the first row, or "" when the table is Nothing or empty.
    ''' </summary>
    Private Function getDisplayName() As String
        Dim strRet As String = ""
        Dim strSQL As String
        strSQL = "select DisplayName from tblUserMaster where username='" + SqlText(p_UserName) + "'"
        Dim db As DataTable = sConnection.getTable(strSQL)
        If Not db Is Nothing Then
            If db.Rows.Count > 0 Then
                strRet = db.Rows(0).Item(0).ToString()
            End If
        End If
        Return strRet
    End Function

    ''' <summary>
    ''' Projects must be filled before reselection. If the saved project name is not found,
    ''' FindString (a case-insensitive prefix match) gives -1 and the first item is used instead.
    ''' The handler is called directly because assigning an unchanged SelectedIndex raises no event.
    ''' A module name that is not found leaves no module selected.
    ''' </summary>
    Private Sub initializeMe()
        GetUserProjects()
        txtUsername.Text = p_UserName
        txtDisplayName.Text = getDisplayName()
        If Not p_ProjectName = "" Then
            cmbProject.SelectedIndex = cmbProject.FindString(BTMainModule.p_ProjectName, -1)

            If cmbProject.SelectedIndex = -1 AndAlso cmbProject.Items.Count > 0 Then
                cmbProject.SelectedIndex = 0
            End If
            cmbProject_SelectedIndexChanged(Me, System.EventArgs.Empty)
            If cmbModule.Items.Count <> 0 Then
                cmbModule.SelectedIndex = cmbModule.FindString(BTMainModule.p_ModuleName, -1)
            End If
        ElseIf cmbProject.SelectedIndex <> -1 Then
            cmbProject_SelectedIndexChanged(Me, System.EventArgs.Empty)
        End If
        SetAccessControl()
    End Sub

    Private Sub GetUserProjects()
        Dim strSQL As String
        Dim Rows As System.Data.DataView
        ' With a user id of 0 the project combo is not refilled.
        If p_modUserId <> 0 Then
            strSQL = "Select ProjectStatus from tblUserMaster where UserId = " & p_modUserId

            Rows = sConnection.getView(strSQL)

            If Not Rows Is Nothing Then
                ' ProjectStatus is taken from the first row of the view.
                strUpStatus = Rows(0)("ProjectStatus").ToString
                If strUpStatus = "" Then
                    fillProjects()
                ElseIf strUpStatus = "A" Then
                    fillProjects()
                ElseIf strUpStatus = "S" Then
                    GetUserProjectsFromTable()
                End If
            End If
        End If
        Rows = Nothing
    End Sub

    ''' <summary>
    ''' Binds the combo to the user's own UserProjects rows whose MyStatus is 'N', with the same Tag
    ''' guard and columns as fillProjects.
    ''' </summary>
    Private Sub GetUserProjectsFromTable()
        Dim Rows As DataView
        Rows = sConnection.getView("Select * from UserProjects where MyStatus = 'N' " & _
                                     "And UserName = '" & SqlText(p_UserName) & "'")

        If Rows IsNot Nothing Then
            If cmbProject.DataSource IsNot Nothing Then
                cmbProject.DataSource = Nothing
            End If

            cmbProject.Items.Clear()
            cmbProject.Tag = "N"
            Rows.Sort = "Project"
            cmbProject.BeginUpdate()
            cmbProject.DataSource = Rows
            cmbProject.DisplayMember = "Project"
            cmbProject.ValueMember = "Id"
            cmbProject.EndUpdate()
            cmbProject.Tag = "Y"
        End If
        Rows = Nothing
    End Sub


    Private Sub SetAccessControl()
        ' Toolbar buttons at indexes 9 and 10 on the main form are disabled every time this form
        ' initializes.
        BTMainModule.p_frmMain.tlbMain.Buttons(9).Enabled = False
        BTMainModule.p_frmMain.tlbMain.Buttons(10).Enabled = False
    End Sub


    ''' <summary>
    ''' An index of -1 occurs while the combo is cleared or unbound, and then no module load is
    ''' attempted.
    ''' </summary>
    Private Sub cmbProject_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbProject.SelectedIndexChanged
        If (cmbProject.SelectedIndex <> -1) Then
            fillModules()
        End If
    End Sub

    ''' <summary>
    ''' Returning False without calling the base means the form does not handle Alt-key mnemonics
    ''' for its controls.
    ''' </summary>
    Protected Overrides Function ProcessMnemonic(ByVal charCode As Char) As Boolean
        Return False
    End Function

    ''' <summary>
    ''' A 'c' or 'C' that reaches dialog-char processing closes the form through the same path as
    ''' the Close button.
    ''' </summary>
    Protected Overrides Function ProcessDialogChar(ByVal charCode As Char) As Boolean
        If charCode.ToString().ToLower() = "c" Then
            btnClose_Click(Me, EventArgs.Empty)
            Return True
        End If
        Return False
    End Function
End Class
