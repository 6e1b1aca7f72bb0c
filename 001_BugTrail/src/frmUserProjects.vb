' Lets an administrator choose which projects a user may reach, using a checked list filled from
' tblProjects and pre-checked from tblUserProjects. User id, name and project status sit in shared
' fields, so the caller sets them through the properties before the form loads. Saving writes 'A'
' (all projects) or 'S' (selected) to tblUserMaster. For 'S', it replaces the user's
' tblUserProjects rows inside one transaction. The chosen status is also pushed to
' p_frmUserMaster.
Option Strict On
Option Explicit On
Imports System.Data.OleDb
Imports System.Data.SqlClient
Public Class frmUserProjects

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call
	End Sub

    Private dtPrjs As DataTable
    ''' <summary>
    ''' Shared, so every instance of this form reads and writes the same user values.
    ''' </summary>
    Private Shared p_UserFormUser As String
    Private Shared p_UserFormUserId As Integer
	Private Shared p_UserFormUserProjectStatus As String
    Private Sub frmUserProjects_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        GetProjects()
        UserProjectsHelp.HelpNamespace = Application.StartupPath & "\BugTrail.chm"
        GetUserProjects()
        lblUserName.Text = p_UserFormUser
        ' Only users whose acMUsers is "Full" may save; others can view only.
        If acMUsers = "Full" Then
            btnSave.Enabled = True
        Else
            btnSave.Enabled = False
        End If
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        SaveUserProjects()
    End Sub
	Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
		Me.Close()
		' The form reference is cleared so the caller creates a new form next time.
		p_frmUserProjects = Nothing
	End Sub
	Private Sub SaveUserProjects()
		Dim index As Integer
		Dim objCnEr As ErrObject
		Dim strPrjId As String
		Dim strUNPRJSql, strSQL As String
		Dim dvRS As DataView
		' A true result from CheckUserLog means the session is no longer valid, so nothing is
		' written.
		If sConnection.CheckUserLog Then
			MessageBox.Show("Your connection is no longer valid" & vbCrLf & "Please contact your system administrator", p_Message)
			Exit Sub
		End If
        Dim conPrjs As IDbConnection
        Dim txnPrjs As IDbTransaction
		strUNPRJSql = "Delete from tblUserProjects where UserId = " & UserId
		Dim ret As Boolean
		Dim Count As Integer
		'First we have to delete all project entries for that user from 
		'tblUserProjects
        Try
            ' Existing rows are removed here, and only when at least one exists, unless projects are
            ' checked: then the transaction below removes them.
            Count = getScalar("Select Count(*) from tblUserProjects where userid = " & UserId)
            ' With "all projects", or with nothing checked, there is nothing to insert, so old
            ' rows go outside any transaction. For example, 3 old rows with 2 projects checked
            ' skips this step, and the transaction removes them instead.
            If Count > 0 And (chkAllProjects.Checked Or lstProjects.CheckedItems.Count = 0) Then
                ret = excuteCommand(strUNPRJSql)
                If Not ret Then
                    MessageBox.Show("Could not update the user at this time", p_Message)
                    btnSave.Focus()
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message & vbCrLf & ex.Source, p_Message)
            btnSave.Focus()
            Exit Sub
        End Try
		' In this branch, a failed status update shows no message, and the status is still set to
		' "A" on the master form.
		If chkAllProjects.Checked Then
			'Update all projects for the user and exit the sub
			ret = UpdateUser("A")
			p_frmUserMaster.ProjectStatus = "A"
			If ret Then MessageBox.Show("Project access set successfully", p_Message)
			btnSave.Focus()
			Exit Sub
		End If
		ret = UpdateUser("S")
		If Not ret Then
			MessageBox.Show("Could not update the user at this time", p_Message)
			btnSave.Focus()
			Exit Sub
		End If
		p_frmUserMaster.ProjectStatus = "S"
		If lstProjects.CheckedItems.Count = 0 Then
			MessageBox.Show("Project access set successfully", p_Message)
			btnSave.Focus()
			Exit Sub
		End If
		conPrjs = sConnection.open_Connection
		' The delete of the old rows and the inserts share one transaction, and the first failure
		' stops the loop and rolls all of them back. The earlier status update is not part of it,
		' so it stays.
		txnPrjs = conPrjs.BeginTransaction
		ret = False
		Try
			' When Count is 0, OrElse skips the delete and starts the loop with ret True.
			ret = (Count = 0) OrElse sConnection.excuteCommand(strUNPRJSql, conPrjs, txnPrjs)
			For index = 0 To Me.lstProjects.CheckedItems.Count - 1
				If Not ret Then Exit For
				Dim drv As DataRowView = CType(lstProjects.CheckedItems(index), DataRowView)
				' Column 1 is Project, per the select in GetProjects; the id is looked up again by
				' this name.
				Dim strTemp As String = drv.Item(1).ToString
				strSQL = "Insert into tblUserProjects values (" & UserId & "," & DefectLog.getProjectId(strTemp) & ")"
				ret = sConnection.excuteCommand(strSQL, conPrjs, txnPrjs)
				If Not ret Then Exit For
			Next
			If Not ret Then
				txnPrjs.Rollback()
				MessageBox.Show("Could not update the values for the user at this time", p_Message)
			Else
				txnPrjs.Commit()
				MessageBox.Show("Project access set successfully", p_Message)
				BTLog.LogThisTransaction("User Projects", "Updated projects list for user " & UserName)
			End If
		Catch ex As Exception
			MessageBox.Show(ex.Message & vbCrLf & ex.Source, p_Message)
			' The Finally block still disposes the transaction and closes the connection after
			' this Exit Sub.
			txnPrjs.Rollback()
			btnSave.Focus()
			Exit Sub
		Finally
			txnPrjs.Dispose()
			conPrjs.Close()
			conPrjs.Dispose()
		End Try
		btnSave.Focus()
	End Sub
	Private Sub GetProjects()
		Dim strSQL As String
		'Fill projects
		strSQL = "Select Id, Project from tblProjects"
		dtPrjs = sConnection.getTable(strSQL)
		' The old binding is dropped before Items.Clear, since the items of a bound list cannot be
		' cleared directly.
		If Not lstProjects.DataSource Is Nothing Then
			lstProjects.DataSource = Nothing
			lstProjects.ClearSelected()
			lstProjects.Items.Clear()
		End If
		lstProjects.BeginUpdate()
		lstProjects.DataSource = dtPrjs
		lstProjects.DisplayMember = "Project"
		lstProjects.EndUpdate()
		lstProjects.Refresh()
	End Sub
	Private Sub GetUserProjects()
		Dim strSQL As String
		' Any status other than "S", including Nothing, is treated as all projects.
		If p_UserFormUserProjectStatus = "S" Then
			' Unchecking may raise CheckedChanged, which clears every check and enables the list
			' before the saved projects are checked.
			chkAllProjects.Checked = False
			Dim dtUPrjs As DataTable
			strSQL = "Select ProjectId from tblUserProjects Where UserId = " & UserId
			dtUPrjs = sConnection.getTable(strSQL)

			Dim intCtr, ctr As Integer
			Dim strRs As String
			Dim drFile() As DataRow
			For intCtr = 0 To dtUPrjs.Rows.Count - 1
				' Each saved ProjectId is mapped to its project name. The list is then scanned for
				' the first item with that name, so with duplicate names only the first is
				' checked.
				drFile = dtPrjs.Select("id = " & dtUPrjs.Rows(intCtr)(0).ToString)
				If Not drFile Is Nothing And drFile.Length > 0 Then
					ctr = 0
					Do While CInt(ctr) <= lstProjects.Items.Count - 1
						Dim drv As DataRowView = CType(lstProjects.Items(ctr), DataRowView)
						strRs = drv.Item(1).ToString
						If strRs = drFile(0).Item("Project").ToString Then
							Me.lstProjects.SetItemChecked(CInt(ctr), True)
							Erase drFile
							Exit Do
						Else
							ctr = ctr + 1
						End If
					Loop
					' Clears the highlight left by checking items, so no project looks selected.
					lstProjects.SelectedIndex = -1
				End If
			Next
			dtUPrjs = Nothing
		Else
			chkAllProjects.Checked = True
			lstProjects.Enabled = False
			Dim intctr As Integer
			For intctr = 0 To lstProjects.Items.Count - 1
				lstProjects.SetItemChecked(intctr, True)
			Next
			lstProjects.SelectedIndex = -1
		End If
	End Sub
	''' <summary>
	''' Checks or unchecks every item together, then removes any highlighted selection.
	''' </summary>
	Private Sub SelectProjectsInList(ByVal blnAll As Boolean)
		Dim intCtr As Integer
		For intCtr = 0 To lstProjects.Items.Count - 1
			lstProjects.SetItemChecked(intCtr, blnAll)
		Next
		lstProjects.SelectedIndex = -1
	End Sub
	Private Function UpdateUser(ByVal strAS As String) As Boolean
		Dim strSQL As String
		Dim blnFin As Boolean

		' strAS is "A" or "S"; the result is excuteCommand's success flag.
		strSQL = "Update tblUserMaster set ProjectStatus = '" & strAS & "' Where UserId = " & UserId
		blnFin = excuteCommand(strSQL)
		Return blnFin
	End Function
	Private Sub chkAllProjects_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAllProjects.CheckedChanged
		SelectProjectsInList(chkAllProjects.Checked)
		lstProjects.Enabled = Not chkAllProjects.Checked
	End Sub
	Public Property UserId() As Integer
		Get
			Return p_UserFormUserId
		End Get
		Set(ByVal Value As Integer)
			p_UserFormUserId = Value
		End Set
	End Property
	Public Property UserName() As String
		Get
			Return p_UserFormUser
		End Get
		Set(ByVal Value As String)
			p_UserFormUser = Value
		End Set
	End Property
	Public Property UserProjectStatus() As String
		Get
			Return p_UserFormUserProjectStatus
		End Get
		Set(ByVal Value As String)
			p_UserFormUserProjectStatus = Value
		End Set
	End Property
    Private Sub frmUserProjects_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' Shows this form's caption in the first panel of the main window's status bar.
        p_frmMain.StatusBar1.Panels(0).Text = Me.Text
    End Sub
End Class
