''' <summary>
''' Sets the order of the defect statuses (tblDStatus.PosId, 1 for the top of the list) and the
''' status order type kept in tblDStatus.SortType, the same on every row. The order type decides
''' which status changes frmStatusChange allows: SS (sequential single step) the current or the
''' next status, MS (sequential multiple step) the current or any later one, NS (non sequential)
''' any status. A new defect gets the first status.
''' </summary>
Public Class frmEditStatusOrder

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub frmEditStatusOrder_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        GetStatusOrder()
        ' Only "Full" access on the defect statuses lets this user save.
        If AccessControl.acMDSs = "Full" Then
            btnSave.Enabled = True
        Else
            btnSave.Enabled = False
        End If
    End Sub

    Private Sub GetStatusOrder()
        Dim dtStatus As DataTable
        Dim strSortType As String = ""
        dtStatus = sConnection.getTable("Select DefectStatus, SortType from tblDStatus order by PosId")
        lstStatus.Items.Clear()
        If Not dtStatus Is Nothing Then
            For iCnt As Integer = 0 To dtStatus.Rows.Count - 1
                lstStatus.Items.Add(dtStatus.Rows(iCnt).Item("DefectStatus").ToString)
            Next
            If dtStatus.Rows.Count > 0 Then
                strSortType = dtStatus.Rows(0).Item("SortType").ToString
            End If
        End If
        ' An empty SortType is read as "SS", as frmStatusChange and frmDefectStatus do.
        Select Case strSortType
            Case "MS"
                rbMultipleStep.Checked = True
            Case "NS"
                rbNonSequential.Checked = True
            Case Else
                rbSingleStep.Checked = True
        End Select
        If lstStatus.Items.Count > 0 Then
            lstStatus.SelectedIndex = 0
        End If
    End Sub

    Private Function GetSortType() As String
        If rbMultipleStep.Checked Then
            Return "MS"
        ElseIf rbNonSequential.Checked Then
            Return "NS"
        End If
        Return "SS"
    End Function

    Private Sub MoveStatus(ByVal iStep As Integer)
        Dim iPos As Integer = lstStatus.SelectedIndex
        If iPos = -1 OrElse iPos + iStep < 0 OrElse iPos + iStep > lstStatus.Items.Count - 1 Then
            Exit Sub
        End If
        Dim objItem As Object = lstStatus.Items(iPos)
        lstStatus.Items.RemoveAt(iPos)
        lstStatus.Items.Insert(iPos + iStep, objItem)
        lstStatus.SelectedIndex = iPos + iStep
    End Sub

    Private Sub btnUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUp.Click
        MoveStatus(-1)
    End Sub

    Private Sub btnDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDown.Click
        MoveStatus(1)
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If sConnection.CheckUserLog = True Then
            MessageBox.Show("Your connection is no longer valid" & ControlChars.CrLf & "Please contact your system administrator", p_Message)
            Exit Sub
        End If
        If lstStatus.Items.Count = 0 Then
            MessageBox.Show("There are no status types to order", p_Message)
            Exit Sub
        End If

        ' Every row is renumbered in list order and given the same SortType, in one transaction.
        Dim dbConnection As IDbConnection = sConnection.open_Connection()
        Dim dbTrans As IDbTransaction = dbConnection.BeginTransaction()
        Try
            For iCnt As Integer = 0 To lstStatus.Items.Count - 1
                Dim sqlCmd As IDbCommand = sConnection.Open_Command("Update tblDStatus set PosId = @PosId, SortType = @SortType where DefectStatus = @DefectStatus", dbConnection)
                sqlCmd.Transaction = dbTrans
                Dim param As IDbDataParameter
                param = sConnection.get_Parameter("@PosId", Convert.ToInt32(SqlDbType.Int))
                param.Value = iCnt + 1
                sqlCmd.Parameters.Add(param)
                param = sConnection.get_Parameter("@SortType", Convert.ToInt32(SqlDbType.VarChar))
                param.Value = GetSortType()
                sqlCmd.Parameters.Add(param)
                param = sConnection.get_Parameter("@DefectStatus", Convert.ToInt32(SqlDbType.VarChar))
                param.Value = lstStatus.Items(iCnt).ToString
                sqlCmd.Parameters.Add(param)
                sqlCmd.ExecuteNonQuery()
            Next
            dbTrans.Commit()
            MessageBox.Show("Updated the status order successfully", p_Message)
            BTLog.LogThisTransaction("Defect Status", "Updated the status order")
        Catch ex As Exception
            dbTrans.Rollback()
            MessageBox.Show("Could not update the status order" & vbCrLf & ex.Message, p_Message)
        Finally
            dbTrans.Dispose()
            dbConnection.Close()
            dbConnection.Dispose()
        End Try
        btnSave.Focus()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

End Class
