' Maintains the defect status lookup table tblDStatus. A combo lists every status plus a synthetic
' "(New Type)" row. Picking a real status loads its name, position and archival flag into the edit
' fields. Saving either inserts a new row or renames the selected one and carries the rename into
' tblDefectLog, while deleting removes the row and closes the gap in positions. After a save or
' delete, GetDStatus rebuilds the combo and reselects the placeholder. The acMDSs access level
' decides which buttons are enabled, and the Save and Delete buttons are mirrored onto toolbar
' buttons 9 and 10 of the main form.
Imports System.Data.SqlClient

Public Class frmDefectStatus

#Region "Methods"
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub
#End Region

    Private Sub frmDefectStatus_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The help file is expected in the application's startup folder.
        Me.DStatusHelp.HelpNamespace = System.Windows.Forms.Application.StartupPath & "\BugTrail.chm"
        InitializeMe()
    End Sub

    Private Sub frmDefectStatus_Activated(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Runs whenever the form regains focus, so access rights and the selected status's fields
        ' are re-read after returning from another form.
        HandleForms.ActivateButton("Other Masters")
        SetAccessControl()
        cmbDStatus_SelectedIndexChanged(Me, System.EventArgs.Empty)
        BTMainModule.p_frmMain.StatusBar1.Panels(0).Text = Me.Text
    End Sub

    Private Sub btnDelete_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Keeps main toolbar button 10 in step with this form's Delete button.
        BTMainModule.p_frmMain.tlbMain.Buttons(10).Enabled = btnDelete.Enabled
    End Sub

    Private Sub btnSave_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        BTMainModule.p_frmMain.tlbMain.Buttons(9).Enabled = btnSave.Enabled
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SaveStatus()
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        DeleteStatus()
    End Sub

    Private Sub btnEditOrder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Any earlier order dialog held in the shared module field is disposed first, so a fresh
        ' instance is always shown.
        If BTMainModule.p_frmEditStatusOrder Is Nothing = False Then
            BTMainModule.p_frmEditStatusOrder.Dispose()
            BTMainModule.p_frmEditStatusOrder = Nothing
        End If
        BTMainModule.p_frmEditStatusOrder = New frmEditStatusOrder
        BTMainModule.p_frmEditStatusOrder.ShowDialog()
        ' After the modal dialog closes, positions may have changed, so the selected status is
        ' reloaded; blank text and the placeholder have nothing to load.
        If cmbDStatus.Text.Trim() <> "" Then
            If cmbDStatus.Text.Trim() <> "(New Type)" Then
                GetStatusDetails()
            End If
        End If
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
        ' Clearing the shared reference lets the next request create a new form instead of reusing
        ' a closed one.
        BTMainModule.p_frmDefectStatus = Nothing
    End Sub

    'Fills the status combo
    Private Sub GetDStatus()
        Dim dtblDStatus As DataTable
        Dim strSQL As String
        strSQL = "Select DStatusId, DefectStatus from tblDStatus Order by DStatusId"
        dtblDStatus = sConnection.getTable(strSQL)
        Dim mDR As DataRow = Nothing
        If dtblDStatus Is Nothing = False Then
            ' The placeholder gets id 0, so sorting the bound view by DStatusId puts it first,
            ' because ids issued by GetNewStatusId start at 1.
            mDR = dtblDStatus.NewRow
            mDR(0) = "0"
            mDR(1) = "(New Type)"
            dtblDStatus.Rows.Add(mDR)
            dtblDStatus.DefaultView.Sort = "DStatusId"
        End If

        ' The old binding is dropped before rebinding, because Items.Clear is not allowed while a
        ' DataSource is set.
        If Not cmbDStatus.DataSource Is Nothing Then
            cmbDStatus.DataSource = Nothing
            cmbDStatus.SelectedIndex = -1
            cmbDStatus.SelectedIndex = -1
            cmbDStatus.Items.Clear()
            cmbDStatus.Text = ""
            cmbDStatus.Text = ""
        End If

        cmbDStatus.BeginUpdate()
        cmbDStatus.DataSource = dtblDStatus
        cmbDStatus.DisplayMember = "DefectStatus"
        cmbDStatus.EndUpdate()
        cmbDStatus.Refresh()

        dtblDStatus = Nothing
        mDR = Nothing
        ' The handler is called directly because selecting the placeholder may not change the
        ' index, in which case no SelectedIndexChanged event would reset the fields.
        cmbDStatus.SelectedIndex = cmbDStatus.FindStringExact("(New Type)", -1)
        cmbDStatus_SelectedIndexChanged(Me, System.EventArgs.Empty)
    End Sub

    'Get the details of the status selected in the combo
    Private Sub GetStatusDetails()
        Dim strSQL As String
        Dim dvDStatus As DataView
        ' The row is found by its display name rather than its id, so names must stay unique;
        ' doubling apostrophes lets names containing them match.
        strSQL = "Select * from tblDStatus where DefectStatus = '" & cmbDStatus.Text.Replace("'", "''") & "'"
        dvDStatus = sConnection.getView(strSQL)
        If dvDStatus Is Nothing = False Then
            If dvDStatus.Count > 0 Then
                txtNewValue.Text = ""
                txtNewValue.Text = dvDStatus(0).Item("DefectStatus").ToString
                DSPosition.Value = Convert.ToDecimal(dvDStatus(0).Item("PosId").ToString)
                If dvDStatus(0).Item("ArchievalStat").ToString = "Y" Then
                    chkArchival.Checked = True
                Else
                    chkArchival.Checked = False
                End If
            End If
        End If
        dvDStatus = Nothing
    End Sub

    Private Function CheckIfValueExists() As Boolean
        Dim strSQL As String
        Dim iCount As Integer
        strSQL = "Select * from tblDStatus where DefectStatus = '" & txtNewValue.Text.Trim.Replace("'", "''") & "'"
        ' Any non-zero scalar returned by this lookup counts as an existing name.
        iCount = sConnection.getScalar(strSQL)
        If iCount = 0 Then
            Return False
        Else
            Return True
        End If
    End Function

    Public Sub SaveStatus()
        ' A True result from CheckUserLog means the session is no longer valid, so nothing is
        ' written.
        If sConnection.CheckUserLog = True Then
            MessageBox.Show("Your connection is no longer valid" & ControlChars.CrLf & "Please contact your system administrator", BTMainModule.p_Message)
            Exit Sub
        End If
        ' This method is public, so the check also stops other callers when access control has
        ' disabled the button.
        If btnSave.Enabled = False Then
            Exit Sub
        End If
        Dim strSQL As String
        Dim bResult As Boolean
        ' CheckFields returns True when validation fails.
        If CheckFields() = True Then
            Exit Sub
        End If
        If cmbDStatus.Text = "(New Type)" Then
            ' The count includes the placeholder. With 15 real statuses there are 16 items and the
            ' insert is refused; with 14 real statuses there are 15 items and the insert brings
            ' the total to 15.
            If cmbDStatus.Items.Count > 15 Then
                MessageBox.Show("Cannot add the value. Currently this version supports only 15 values", BTMainModule.p_Message)
                cmbDStatus.Focus()
                Exit Sub
            End If
            If txtNewValue.Text.Trim.ToLower = "(new type)" Then
                MessageBox.Show("Give a meaningful name to the new type", BTMainModule.p_Message)
                txtNewValue.Focus()
                Exit Sub
            End If
            If CheckIfValueExists() = True Then
                MessageBox.Show("Value already exists", BTMainModule.p_Message)
                txtNewValue.Focus()
                Exit Sub
            End If
            Dim cArchive As Char = "N"c
            If chkArchival.Checked = True Then
                cArchive = "Y"c
            End If
            ' Values go in by column position: id, name, sort type, position, archival flag. The
            ' sort type is copied from existing rows, so all rows share one value.
            strSQL = "Insert into tblDStatus values (" & GetNewStatusId() & ",'" & txtNewValue.Text.Trim().Replace("'", "''") & "','" & GetSortType().Replace("'", "''") & "'," & DSPosition.Value & ",'" & cArchive & "')"
            bResult = sConnection.excuteCommand(strSQL)
            If Not bResult Then
                MessageBox.Show("Could not add the status type", BTMainModule.p_Message)
            Else
                MessageBox.Show("Added the new status type successfully", BTMainModule.p_Message)
            End If

        ElseIf cmbDStatus.Text <> "" Then
            Dim cArchive As Char = "N"c
            If chkArchival.Checked = True Then
                cArchive = "Y"c
            End If
            ' The row is matched on the old name still shown in the combo, while the new name
            ' comes from the text box.
            strSQL = "Update tblDStatus Set DefectStatus = '" & txtNewValue.Text.Trim.Replace("'", "''") & "', ArchievalStat = '" & cArchive & "', PosId = " & DSPosition.Value & " Where DefectStatus = '" & cmbDStatus.Text.Trim.Replace("'", "''") & "'"
            bResult = sConnection.excuteCommand(strSQL)
            If Not bResult Then
                MessageBox.Show("Could not update the status type", BTMainModule.p_Message)
            Else
                ' Defect log entries store the status name itself, so a rename must be copied
                ' there; this second command's result is not checked.
                strSQL = "Update tblDefectLog Set DStatus = '" & txtNewValue.Text.Trim().Replace("'", "''") & "', ArchievalStat = '" & cArchive & "' Where DStatus = '" & cmbDStatus.Text.Trim().Replace("'", "''") & "'"
                sConnection.excuteCommand(strSQL)
                MessageBox.Show("Updated the status type successfully", BTMainModule.p_Message)
            End If
        End If
        ' Rebuilding the list also reselects the placeholder and clears the fields.
        GetDStatus()
        cmbDStatus.Focus()
    End Sub

    Public Sub DeleteStatus()
        Dim strSQL As String
        Dim bResult As Boolean
        Dim iChk As Integer
        If btnDelete.Enabled = False Then
            Exit Sub
        End If
        If sConnection.CheckUserLog = True Then
            MessageBox.Show("Your connection is no longer valid" & ControlChars.CrLf & "Please contact your system administrator", BTMainModule.p_Message)
            Exit Sub
        End If
        If cmbDStatus.Text.Trim = "(New Type)" Then
            MessageBox.Show("Select an item from the list to delete", BTMainModule.p_Message)
            cmbDStatus.Focus()
            Exit Sub
        End If
        If cmbDStatus.Text.Trim = "" Then
            MessageBox.Show("Select an item from the list to delete", BTMainModule.p_Message)
            cmbDStatus.Focus()
            Exit Sub
        End If
        ' The position is captured before the delete so the gap can be closed. Deleting position 3
        ' of 5 turns positions 4 and 5 into 3 and 4.
        Dim sPosId As Integer = CInt(Math.Truncate(DSPosition.Value))
        Dim dbConnection As IDbConnection = sConnection.open_Connection()
        Dim dbTrans As IDbTransaction
        dbTrans = dbConnection.BeginTransaction()
        strSQL = "Delete from tblDStatus where DefectStatus = '" & cmbDStatus.Text.Trim.Replace("'", "''") & "'"
        bResult = sConnection.excuteCommand(strSQL, dbConnection, dbTrans)
        If bResult = True Then
            dbTrans.Commit()
            dbTrans = Nothing
            ' The delete is committed before a second transaction is opened for renumbering; the
            ' count query runs through getScalar without this connection or transaction.
            dbTrans = dbConnection.BeginTransaction()
            strSQL = "Select count(*) from tblDStatus"
            iChk = sConnection.getScalar(strSQL)
            ' Renumbering is only needed when rows remain.
            If iChk > 0 Then
                Dim sSql As String
                sSql = "Update tblDStatus set PosId = PosId - 1 Where PosId > " & sPosId
                sConnection.excuteCommand(sSql, dbConnection, dbTrans)
                MessageBox.Show("Deleted the status type successfully", BTMainModule.p_Message)
                dbTrans.Commit()
            Else
                MessageBox.Show("Deleted the status type successfully", BTMainModule.p_Message)
                dbTrans.Commit()
            End If
        Else
            MessageBox.Show("Could not delete the status type", BTMainModule.p_Message)
            dbTrans.Rollback()
        End If
        dbTrans.Dispose()
        dbConnection.Close()
        dbConnection.Dispose()
        GetDStatus()
        cmbDStatus.Focus()
    End Sub

    'Returns a new status id by getting the max of StatusId
    Private Function GetNewStatusId() As Integer
        Dim strSQL As String
        Dim dvGetId As DataView
        Dim iNewId As Integer = 1
        strSQL = "Select max(DStatusId) as myId from tblDStatus"
        dvGetId = sConnection.getView(strSQL)
        If dvGetId Is Nothing = False Then
            ' MAX over an empty table yields DBNull, so the first id issued is 1.
            If dvGetId(0).Item("myId").GetType.ToString = "System.DBNull" Then
                Return iNewId
            Else
                ' The value is converted through Decimal so numeric text of either integer or
                ' decimal form parses. For example, a max of 7 gives 8.
                iNewId = Convert.ToInt32(Convert.ToDecimal(dvGetId(0).Item("myId").ToString)) + 1
                Return iNewId
            End If
        Else
            Return iNewId
        End If
    End Function

    'Get the sort type mode
    Private Function GetSortType() As String
        Dim strsQL As String
        Dim dvSort As DataView
        ' Only the first distinct value is used; "SS" is the fallback whenever no usable value
        ' exists.
        strsQL = "Select distinct SortType from tblDStatus"
        dvSort = sConnection.getView(strsQL)
        If Not dvSort Is Nothing Then
            If dvSort.Count = 0 Then
                Return "SS"
            End If
            If dvSort(0).Item("SortType").GetType.ToString = "System.DBNull" Then
                Return "SS"
            End If
            If dvSort(0).Item("SortType").ToString = "" Then
                Return "SS"
            End If
            Return dvSort(0).Item("Sorttype").ToString
        Else
            Return "SS"
        End If
    End Function

    'Checking for mandatory fields
    Private Function CheckFields() As Boolean
        CheckFields = False
        If txtNewValue.Text = "" Then
            MessageBox.Show("Give a name for the new type", BTMainModule.p_Message)
            txtNewValue.Focus()
            CheckFields = True
            Exit Function
        End If
        ' Any apostrophe is rejected outright, even though the SQL builders also escape them.
        If Convert.ToBoolean(txtNewValue.Text.IndexOf("'", 0) = -1) = False Then
            MessageBox.Show(BTMainModule.p_SplChrMsg, BTMainModule.p_Message)
            txtNewValue.Focus()
            CheckFields = True
            Exit Function
        End If
    End Function

    Private Sub ClearFields()
        txtNewValue.Text = ""
        ' A new entry defaults to the item count, which includes the placeholder. With 4 statuses
        ' plus the placeholder, the default position is 5, just after the last.
        DSPosition.Value = CType(cmbDStatus.Items.Count, Decimal)
        chkArchival.Checked = False
    End Sub

    Private Sub InitializeMe()
        HandleForms.setGBToForm(Me, gbDStatus)
        HandleForms.ActivateButton("Defect Status")
        GetDStatus()
        SetAccessControl()
        cmbDStatus.Focus()
        cmbDStatus_SelectedIndexChanged(Me, System.EventArgs.Empty)
    End Sub

    Private Sub SetAccessControl()
        ' Access levels other than "View" and "Full" leave the buttons in their current state.
        If AccessControl.acMDSs = "View" Then
            btnSave.Enabled = False
            btnDelete.Enabled = False
            btnEditOrder.Enabled = False
            BTMainModule.p_frmMain.tlbMain.Buttons(9).Enabled = False
            BTMainModule.p_frmMain.tlbMain.Buttons(10).Enabled = False
        ElseIf AccessControl.acMDSs = "Full" Then
            btnSave.Enabled = True
            btnDelete.Enabled = True
            btnEditOrder.Enabled = True
            BTMainModule.p_frmMain.tlbMain.Buttons(9).Enabled = True
            BTMainModule.p_frmMain.tlbMain.Buttons(10).Enabled = True
        End If
    End Sub

    Private Sub cmbDStatus_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If cmbDStatus.Text <> "(New Type)" Then
            GetStatusDetails()
            ' Delete is re-enabled only for full access; in view mode it stays disabled from
            ' SetAccessControl.
            If AccessControl.acMDSs = "Full" Then
                btnDelete.Enabled = True
            End If
        Else
            ' Choosing the placeholder switches the form into add mode with blank fields.
            ClearFields()
            btnDelete.Enabled = False
        End If
    End Sub

    Protected Overrides Function ProcessMnemonic(ByVal charCode As Char) As Boolean
        ' Returning False without calling the base implementation stops the form from passing
        ' mnemonic keys to its child controls, so Alt+letter shortcuts on its labels and buttons
        ' do nothing.
        Return False
    End Function

End Class
