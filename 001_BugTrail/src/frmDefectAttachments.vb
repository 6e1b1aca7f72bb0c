Option Explicit On 

Public Class frmDefectAttachments

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Folder for local copies, with a trailing backslash so that strTargetDir &amp; strDefId &amp;
    ''' "_" &amp; name forms a full path.
    ''' </summary>
    Dim strTargetDir As String = Application.StartupPath & "\Attachments\"
    Public strDefId As String  'in case of a new defect , this variable willl be used

#Region "Form Events"


    ''' <summary>
    ''' The label shows the id as given, including the (New Defect) marker; the list is filled only
    ''' when an id was set.
    ''' </summary>
    Private Sub frmDefectAttachments_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblBugId.Text = strDefId.ToString
        If strDefId <> "" Then
            GetDefectAttachments()
        End If
    End Sub

    ''' <summary>
    ''' Deletes every file in the Attachments folder, not only this defect's copies, so local copies
    ''' made while attaching or opening do not outlive the form; a deletion that throws shows its
    ''' message and the loop continues with the next file.
    ''' </summary>
    Private Sub frmDefectAttachments_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Dim fileNames As String()
        Dim fileName As String
        Dim i As Integer
        If System.IO.Directory.Exists(Application.StartupPath & "\Attachments") Then
            fileNames = System.IO.Directory.GetFiles(Application.StartupPath & "\Attachments")
            While i <= fileNames.Length - 1
                fileName = fileNames.GetValue(i).ToString
                If System.IO.File.Exists(fileName) Then
                    Try
                        Kill(fileName)
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                End If
                i = i + 1
            End While
        End If
    End Sub

#End Region

#Region "Form Methods"
    Private Sub btnAttach_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAttach.Click
        AttachFile()
    End Sub

    Private Sub btnRemoveSelected_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveSelected.Click
        RemoveSelected()
    End Sub

    Private Sub btnOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpen.Click

        Dim sAttachFName As String
        Dim strFPath As String

        ' CheckUserLog returning True means the session is no longer valid, so nothing is opened.
        If CheckUserLog() = True Then
            MessageBox.Show("Your connection is no longer valid" & vbCrLf & "Please contact your system administrator", p_Message)
            Exit Sub
        End If

        Cursor.Current = Cursors.WaitCursor

        If strDefId = "" Then
            Exit Sub
        End If

        If lstAttachments.SelectedItems.Count <> 0 Then
            sAttachFName = lstAttachments.SelectedItem.ToString
            strFPath = Application.StartupPath & "\Attachments\"
            Try
                ' Receives the defect id and the list text; afterwards the file is looked for at
                ' Attachments\<id>_<name>, the same naming AttachFile uses for its copies.
                saveAttachmentsToFile(strDefId, sAttachFName)
            Catch ex As Exception
                MessageBox.Show(ex.Message)
                Exit Sub
            End Try
            If sAttachFName <> "" Then
                sAttachFName = strFPath & strDefId & "_" & sAttachFName
                If System.IO.File.Exists(sAttachFName) = True Then 'get the file in the attachment folder
                    Try
                        ' Opens the copy with the program registered for its extension.
                        Process.Start(sAttachFName)
                    Catch oException As Exception
                        MessageBox.Show(oException.Message, p_Message)
                    End Try
                Else
                    MessageBox.Show("Could not find the file in the path, the file is either renamed, deleted or moved", p_Message)
                End If
            End If
        End If

        Cursor.Current = Cursors.Default

    End Sub
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' The count includes items marked (Del)-, e.g. three listed files give &Attachments(3) on
        ' the defect form's button, where & marks the access key.
        p_frmDefectLog.btnAttachments.Text = "&Attachments(" & lstAttachments.Items.Count & ")"
        Me.Close()
        p_frmDefectAttachments = Nothing
    End Sub
    ''' <summary>
    ''' Returns True, after showing a message, when the file-name part of sFName already appears in
    ''' the list, compared without case, either plainly or with the (Del)- prefix; e.g.
    ''' C:\Docs\Log.TXT matches the item log.txt. An empty name or an empty list returns False.
    ''' </summary>
    Private Function CheckFileName(ByVal sFName As String) As Boolean
        Dim sFileName As String
        Dim sItemFileName As String
        Dim i As Integer
        CheckFileName = False
        If sFName <> "" Then
            sFileName = IO.Path.GetFileName(sFName)
            If lstAttachments.Items.Count > 0 Then

                While i <= lstAttachments.Items.Count - 1
                    sItemFileName = lstAttachments.Items(i).ToString()
                    If sItemFileName.ToLower = sFileName.ToLower Then
                        MessageBox.Show("File is already attached to this defect", p_Message)
                        CheckFileName = True
                        Exit While
                    ElseIf sItemFileName.ToLower = "(del)-" & sFileName.ToLower Then
                        MessageBox.Show("File is already attached to this defect and marked for deletion", p_Message)
                        CheckFileName = True
                        Exit While
                    End If
                    i = i + 1
                End While
            Else
                CheckFileName = False
                Exit Function
            End If
        End If
    End Function
    Private Sub lstAttachments_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstAttachments.DoubleClick

        If lstAttachments.SelectedItems.Count <> 0 Then
            ' Reuses the open button's handler, so the same session check and lookup apply.
            btnOpen_Click(Me, EventArgs.Empty)
        End If

    End Sub

    Private Sub RemoveSelected()
        Dim sSQLDeleteCmd As String, sSQLE As String
        Dim blnCmdResult As Boolean

        If CheckUserLog() = True Then
            MessageBox.Show("Your connection is no longer valid" & vbCrLf & "Please contact your system administrator", p_Message)
            Exit Sub
        End If

        ' With nothing selected, only focus moves to the remove button.
        If lstAttachments.SelectedItems.Count <> 0 Then
            'here if the selected file is already deleted, then dont allow it to be deleted
            If lstAttachments.SelectedItem.ToString.IndexOf("(Del)-", 0) <> -1 Then
                MessageBox.Show("This item is already marked for deletion" & vbCrLf & "Save the defect to delete them permanently", p_Message)
                lstAttachments.Focus()
                Exit Sub
            End If
            ' For a saved defect only the row's status becomes Del, to be removed when the defect
            ' is saved; single quotes are doubled in both values so the SQL literals stay intact.
            If strDefId <> "(New Defect)" Then    'for new defect , we dont want to update the status to Del
                sSQLDeleteCmd = "Update tblDAttachments Set sFileStatus = 'Del' Where DefectId = '" & Replace(strDefId, "'", "''") & "' And sFileName = '" & Replace(lstAttachments.SelectedItem.ToString, "'", "''") & "'"
            Else
                ' For an unsaved defect, the local copy, the tblDFiles content row and the
                ' tblDAttachments row are all removed now; the result of the tblDFiles delete is
                ' not checked.
                Try
                    If System.IO.File.Exists(strTargetDir & strDefId & "_" & lstAttachments.SelectedItem.ToString) Then
                        Kill(strTargetDir & strDefId & "_" & lstAttachments.SelectedItem.ToString)
                    End If
                Catch oException As System.IO.IOException
                    MessageBox.Show(oException.Message, p_Message)
                Catch ex As Exception
                    MessageBox.Show(ex.Message, p_Message)
                End Try
                'for new defect delete from tblDAttachments
                sSQLDeleteCmd = "Delete from tblDAttachments where DefectId = '" & Replace(strDefId, "'", "''") & "' And sFileName = '" & Replace(lstAttachments.SelectedItem.ToString, "'", "''") & "'"
                sSQLE = "Delete from tblDFiles where DefectId = '" & Replace(strDefId, "'", "''") & "' And sFileName = '" & Replace(lstAttachments.SelectedItem.ToString, "'", "''") & "'"
                excuteCommand(sSQLE)
            End If
            blnCmdResult = excuteCommand(sSQLDeleteCmd)
            ' On success an unsaved defect's item leaves the list, while a saved defect's item is
            ' rewritten with the (Del)- prefix so the duplicate check and the guard above
            ' recognise it.
            If blnCmdResult = True Then
                If strDefId = "(New Defect)" Then
                    MessageBox.Show("Successfully deleted the attachment", p_Message)
                    lstAttachments.Items.RemoveAt(lstAttachments.SelectedIndex)
                Else
                    MessageBox.Show("Successfully marked the file for deletion" & vbCrLf & "The file will be deleted when you save the defect", p_Message)
                    lstAttachments.Items(lstAttachments.SelectedIndex) = "(Del)-" & lstAttachments.SelectedItem
                End If
                lstAttachments.Refresh()
            Else
                If strDefId <> "(New Defect)" Then    'for new defect , we dont want to update the status to Del
                    MessageBox.Show("Could not delete the attachment, try later", p_Message)
                End If
            End If
            lstAttachments.Focus()
        Else
            btnRemoveSelected.Focus()
        End If
    End Sub

    Private Sub GetDefectAttachments()
        Dim sSQLcmd As String
        If strDefId <> "" Then
            ' Counts the rows first and leaves the list untouched when there are none.
            If getScalar("Select count(*) from tblDAttachments where DefectId = '" & Replace(strDefId, "'", "''") & "'") <> 0 Then
                sSQLcmd = "Select sFileName, sFileStatus from tblDAttachments where DefectId = '" & Replace(strDefId, "'", "''") & "'"

                Dim oView As DataView = getView(sSQLcmd) 'fill the list box
                If Not oView Is Nothing Then
                    lstAttachments.Items.Clear()
                    lstAttachments.Refresh()
                    If oView.Count <> 0 Then
                        Dim ictr As Integer
                        For ictr = 0 To oView.Count - 1
                            ' Rows with status Del get the same (Del)- prefix RemoveSelected
                            ' writes, so the marker survives reopening the form.
                            If oView.Item(ictr)("sFileStatus").ToString = "Del" Then
                                lstAttachments.Items.Add("(Del)-" & oView.Item(ictr)("sFileName").ToString)
                            Else
                                lstAttachments.Items.Add(oView.Item(ictr)("sFileName").ToString)
                            End If
                        Next
                    End If
                End If
                oView = Nothing
            End If
            If lstAttachments.Items.Count <> 0 Then
                ' Selecting the first item raises SelectedIndexChanged, which enables the open and
                ' remove buttons.
                lstAttachments.SelectedIndex = 0
            End If
        End If
    End Sub

    Private Sub AttachFile()
        Dim strTargetFname As String
        Dim sTargetF As String, sSQLcmd As String, sOnlyFile As String
        Dim cnTrans As IDbConnection
        Dim tTrans As IDbTransaction
        Dim blntcmd As Boolean, blnCmdResult As Boolean

        If CheckUserLog() = True Then
            MessageBox.Show("Your connection is no longer valid" & vbCrLf & "Please contact your system administrator", p_Message)
            Exit Sub
        End If

        ' Several files may be chosen; cancelling returns focus to the attach button and does
        ' nothing else.
        Dim oOpenFile As New OpenFileDialog
        Dim sFileNames() As String
        With oOpenFile
            .CheckFileExists = True
            .Multiselect = True
            .Filter = "All Files(*.*)|*.*"
            If .ShowDialog() = DialogResult.OK Then
                sFileNames = .FileNames
                oOpenFile = Nothing
            Else
                btnAttach.Focus()
                oOpenFile = Nothing
                Exit Sub
            End If
        End With
        If Convert.ToBoolean(sFileNames.Length > 0) Then
            For Each strTargetFname In sFileNames
                If strTargetFname <> "" Then
                    ' A duplicate ends the whole method, so files after it in the selection are
                    ' skipped while earlier ones stay attached.
                    If CheckFileName(strTargetFname) = False Then
                        Try
                            sOnlyFile = IO.Path.GetFileName(strTargetFname)
                            sTargetF = strDefId & "_" & sOnlyFile
                            If Not System.IO.Directory.Exists(strTargetDir) Then
                                System.IO.Directory.CreateDirectory(strTargetDir)
                            End If
                            ' The list item is added before the database work and removed again if
                            ' saving the content fails.
                            FileCopy(strTargetFname, strTargetDir & "\" & sTargetF)
                            lstAttachments.Items.Add(IO.Path.GetFileName(strTargetFname).ToString)
                            'Insert the file to database with status New
                            sSQLcmd = "Insert into tblDAttachments(DefectId, sFileName, sFilePath, sFileStatus) Values('" & Replace(strDefId, "'", "''") & "','" & Replace(sOnlyFile, "'", "''") & "','" & Replace(strTargetDir, "'", "''") & "','New')"
                            'insert the file to the binary table.
                            blntcmd = False
                            ' If the connection does not open, blntcmd stays False and the failure
                            ' branch below runs.
                            cnTrans = open_Connection()
                            If cnTrans.State = ConnectionState.Open Then
                                tTrans = cnTrans.BeginTransaction
                                ' The content is saved on its own connection and transaction.
                                ' The tblDAttachments insert below runs afterwards through
                                ' excuteCommand, outside that transaction, and only once the
                                ' content is stored.
                                blntcmd = saveAttachmentsToDb(strDefId, sOnlyFile, cnTrans, tTrans) 'save to the database
                                If blntcmd = True Then   'commit the transaction if success.
                                    tTrans.Commit()
                                Else    'rollback the transaction
                                    tTrans.Rollback()
                                End If
                            End If
                            cnTrans.Close()
                            If blntcmd = False Then
                                MessageBox.Show("Could not save attachment in database this time, try again later", p_Message)
                                lstAttachments.Items.Remove(IO.Path.GetFileName(strTargetFname).ToString)
                                btnAttach.Focus()
                                Exit Sub
                            End If
                            ' If this insert fails, the method stops with the remaining files
                            ' unattached, and the list item added above stays.
                            blnCmdResult = excuteCommand(sSQLcmd)
                            If blnCmdResult = False Then
                                MessageBox.Show("Unknown errors occured, could not attach all the files to the defect", p_Message)
                                btnAttach.Focus()
                                Exit Sub
                            End If
                        Catch oException As System.IO.IOException
                            MessageBox.Show(oException.Message, p_Message)
                        End Try
                    Else
                        Exit Sub
                    End If
                End If
            Next

            ' The message reflects how many files were chosen, one or several.
            If sFileNames.Length = 1 Then
                MessageBox.Show("Successfully attached the file to the defect", p_Message)
            ElseIf sFileNames.Length > 1 Then
                MessageBox.Show("Successfully attached all the files to the defect", p_Message)
            End If
            btnAttach.Focus()
        Else
            btnAttach.Focus()
        End If
    End Sub
#End Region

    Private Sub frmDefectAttachments_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' Shows this form's title in the first panel of the main window's status bar while the
        ' form is active.
        p_frmMain.StatusBar1.Panels(0).Text = Me.Text
    End Sub

    Private Sub lstAttachments_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstAttachments.SelectedIndexChanged

        ' Open and remove act on the selected item, so both buttons are enabled only while an item
        ' is selected.
        If lstAttachments.SelectedIndex = -1 Then
            btnRemoveSelected.Enabled = False
            btnOpen.Enabled = False
        Else
            btnRemoveSelected.Enabled = True
            btnOpen.Enabled = True
        End If

    End Sub
End Class
