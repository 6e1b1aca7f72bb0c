''' <summary>
''' System Parameters: chooses which rows of tblSInformation are captured with every defect saved
''' (Status 'Y') and which are not ('N'). DefectLog.saveSysInformation reads the rows set to 'Y'.
''' </summary>
Public Class frmSystemInformation

    Dim dtSysInfo As DataTable

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub frmSystemInformation_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        HandleForms.setGBToForm(Me, gbSysInfo)
        GetSysInformation()
        SetAccessControl()
    End Sub

    Private Sub frmSystemInformation_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        SetAccessControl()
        ' Panel 0 of the main status bar shows the caption of the active form.
        BTMainModule.p_frmMain.StatusBar1.Panels(0).Text = Me.Text
    End Sub

    Private Sub btnSave_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.EnabledChanged
        BTMainModule.p_frmMain.tlbMain.Buttons(9).Enabled = btnSave.Enabled
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Save()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        BTMainModule.p_frmSystemInformation = Nothing
        Me.Close()
    End Sub

    ''' <summary>
    ''' Lists each row by its Description, ticked when its Status is 'Y'.
    ''' </summary>
    Private Sub GetSysInformation()
        dtSysInfo = sConnection.getTable("Select Name, Description, Status from tblSInformation")
        lstSysInfo.Items.Clear()
        If Not dtSysInfo Is Nothing Then
            For iCnt As Integer = 0 To dtSysInfo.Rows.Count - 1
                lstSysInfo.Items.Add(dtSysInfo.Rows(iCnt).Item("Description").ToString, dtSysInfo.Rows(iCnt).Item("Status").ToString = "Y")
            Next
        End If
    End Sub

    ''' <summary>
    ''' Called by btnSave and by the Save button of frmMain's toolbar.
    ''' </summary>
    Public Sub Save()
        ' The toolbar button can call this too, so View access is stopped here.
        If btnSave.Enabled = False Then
            Exit Sub
        End If
        If sConnection.CheckUserLog = True Then
            MessageBox.Show("Your connection is no longer valid" & ControlChars.CrLf & "Please contact your system administrator", p_Message)
            Exit Sub
        End If
        If dtSysInfo Is Nothing Then
            Exit Sub
        End If

        Dim dbConnection As IDbConnection = sConnection.open_Connection()
        Dim dbTrans As IDbTransaction = dbConnection.BeginTransaction()
        Try
            For iCnt As Integer = 0 To dtSysInfo.Rows.Count - 1
                Dim sqlCmd As IDbCommand = sConnection.Open_Command("Update tblSInformation set Status = @Status where Name = @Name", dbConnection)
                sqlCmd.Transaction = dbTrans
                Dim param As IDbDataParameter
                param = sConnection.get_Parameter("@Status", Convert.ToInt32(SqlDbType.VarChar))
                If lstSysInfo.GetItemChecked(iCnt) Then
                    param.Value = "Y"
                Else
                    param.Value = "N"
                End If
                sqlCmd.Parameters.Add(param)
                param = sConnection.get_Parameter("@Name", Convert.ToInt32(SqlDbType.VarChar))
                param.Value = dtSysInfo.Rows(iCnt).Item("Name").ToString
                sqlCmd.Parameters.Add(param)
                sqlCmd.ExecuteNonQuery()
            Next
            dbTrans.Commit()
            MessageBox.Show("Updated the system parameters successfully", p_Message)
            BTLog.LogThisTransaction("System Parameters", "Updated the system parameters")
        Catch ex As Exception
            dbTrans.Rollback()
            MessageBox.Show("Could not update the system parameters" & vbCrLf & ex.Message, p_Message)
        Finally
            dbTrans.Dispose()
            dbConnection.Close()
            dbConnection.Dispose()
        End Try
        GetSysInformation()
    End Sub

    Private Sub SetAccessControl()
        ' View leaves the list readable but not savable. Nothing here can be deleted, so toolbar
        ' button 10 stays disabled.
        If AccessControl.acOSPs = "View" Then
            btnSave.Enabled = False
            BTMainModule.p_frmMain.tlbMain.Buttons(9).Enabled = False
        ElseIf AccessControl.acOSPs = "Full" Then
            btnSave.Enabled = True
            BTMainModule.p_frmMain.tlbMain.Buttons(9).Enabled = True
        End If
        BTMainModule.p_frmMain.tlbMain.Buttons(10).Enabled = False
    End Sub

End Class
