Option Strict Off
Option Explicit On
Imports System.IO
Public Class HandleAttachments
    ''' <summary>
    ''' Moves a defect's attachments from pending to saved. A new defect's attachments sit under the
    ''' placeholder id '(New Defect)' until the real id strDId is known.
    ''' </summary>
    Public Shared Sub SaveAttachments(ByVal strDId As String, ByVal blnNewD As Boolean)
        Dim strAttachmentsFolder, strSQL, strCopyCommand As String
		Dim dvFiles As DataView
		Dim intCtr As Integer
        Dim strDestinationFile As String
        strAttachmentsFolder = Application.StartupPath & "\Attachments\"
        'Chk if a new defect is being added
        If blnNewD Then
            strSQL = "Select sFileName from tblDAttachments where DefectId = '(New Defect)'"
            dvFiles = getView(strSQL)
            If Not dvFiles Is Nothing Then
                If dvFiles.Count > 0 Then
                    For intCtr = 0 To dvFiles.Count - 1
                        Try
                            ' Both tables are re-keyed by file name, so tblDAttachments and
                            ' tblDFiles keep the same DefectId for each file.
                            strSQL = "Update tblDAttachments Set DefectId = '" & Replace(strDId, "'", "''") & "', sFileStatus = 'Old' Where DefectId = '(New Defect)' And sFileName = '" & Replace(dvFiles(intCtr).Item("sFileName").ToString, "'", "''") & "'"
                            strCopyCommand = "Update tblDFiles Set DefectId = '" & Replace(strDId, "'", "''") & "' Where DefectId = '(New Defect)' And sFileName = '" & Replace(dvFiles(intCtr).Item("sFileName").ToString, "'", "''") & "'"
                            excuteCommand(strSQL)
                            excuteCommand(strCopyCommand)
                        Catch ex As System.IO.IOException
                            MessageBox.Show(ex.Message & vbCrLf & ex.Source, p_Message)
                        End Try
                    Next
                End If
            End If
        Else
            If Not blnNewD Then
                'Chk if he is just making modifications to an old defect
                'Here alongside the files been saved
                'The extras/deleted files been taken care of
                strSQL = "Update tblDAttachments Set sFileStatus = 'Old' Where DefectId = '" & Replace(strDId, "'", "''") & "' And sFileStatus = 'New'"
                excuteCommand(strSQL)
                RemoveExtras(strDId, False)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Deletes the database rows of attachments tagged 'Del' for one defect. When blnNew is True it
    ''' uses the placeholder id instead.
    ''' </summary>
    Public Shared Sub RemoveExtras(ByVal strDId As String, ByVal blnNew As Boolean)
        'Remove the files that the user no longer want in the db
        'i.e., The files that are tagged as deleted in the tblDattachments table
        'when the defect is modified
        Dim strAttachments As String
        Dim dvFiles As DataView
        Dim intCtr As Integer
        Dim strDestinationFile, strSQL, strCopyCommand As String
        strAttachments = Application.StartupPath & "\Attachments\"
        If blnNew Then
            strDId = "(New Defect)"
        End If
        dvFiles = getView("Select sFileName from tblDAttachments Where DefectId = '" & Replace(strDId, "'", "''") & "' And sFileStatus = 'Del'")
        If Not dvFiles Is Nothing Then
            ' Under Option Strict Off a nonzero count reads as True.
            If dvFiles.Count Then
                For intCtr = 0 To dvFiles.Count - 1
                    Try
                        strDestinationFile = strAttachments & strDId & "_" & dvFiles(intCtr).Item("sFileName").ToString
                        strSQL = "Delete from tblDAttachments Where DefectId = '" & Replace(strDId, "'", "''") & "' And sFileName = '" & Replace(dvFiles(intCtr).Item("sFileName").ToString, "'", "''") & "'"
                        strCopyCommand = "Delete from tblDFiles where DefectId = '" & Replace(strDId, "'", "''") & "' And sFileName = '" & Replace(dvFiles(intCtr).Item("sFileName").ToString, "'", "''") & "'"
                        excuteCommand(strSQL)
                        excuteCommand(strCopyCommand)
                    Catch ex As System.IO.IOException
                        MessageBox.Show(ex.Message & vbCrLf & ex.Source, p_Message)
                    End Try
                Next
            End If
        End If
    End Sub
    Public Shared Sub DiscardAttachments()
        'Executed in the case where in a Defect record with attachments is modified for attachements
        'and the user does not wish to save the record
        'The changes to the attachments need to be discarded
        'Thus only records with sFileStatus = 'New' need be removed from the 
        'tblDAttachments table and the corresponding files from the disk
        'Note: Files marked as deleted would be deleted only when the user saves the
        'record
        Dim strSQL, strAttachments As String
        Dim dvFiles As DataView
        Dim strDelDbRecords As String
        Dim strDelFiles As String
        Dim strFileToKill As String
        Dim intCtr As Integer
        Dim strDelDfRecords As String
        ' Covers 'New' rows of every defect, not only the one being edited.
        strSQL = "Select DefectId, sFileName from tblDAttachments where sFileStatus = 'New'"
        strAttachments = Application.StartupPath & "\Attachments\"
        dvFiles = getView(strSQL)
        If Not dvFiles Is Nothing Then
            If dvFiles.Count Then
                For intCtr = 0 To dvFiles.Count - 1
                    ' Files on disk are named DefectId_sFileName, e.g. 42_log.txt for defect 42.
                    strFileToKill = strAttachments & dvFiles(intCtr).Item("DefectId").ToString & "_" & dvFiles(intCtr).Item("sFileName").ToString
                    If File.Exists(strFileToKill) Then
                        Try
                            Kill(strFileToKill)
                        Catch ex As System.Exception
                            MessageBox.Show(ex.Message & vbCrLf & ex.Source)
                        End Try
                    End If
                Next
                strDelDbRecords = "Delete from tblDAttachments Where sFileStatus = 'New'"
                strDelDfRecords = "Delete from tblDFiles where exists (Select * from tblDAttachments as b where b.DefectId = tblDFiles.DefectId and b.sFileName = tblDFiles.sFileName and b.sFileStatus = 'New')"
                ' tblDFiles goes first because its delete takes file names from the 'New' rows of
                ' tblDAttachments, which the next command removes.
                excuteCommand(strDelDfRecords)
                excuteCommand(strDelDbRecords)
            End If
        End If
        ' Runs even when no 'New' rows exist, so pending deletions are always turned back to
        ' 'Old'.
        strSQL = "Update tblDAttachments set sFileStatus = 'Old' Where sFileStatus = 'Del'"
        excuteCommand(strSQL)
    End Sub
    Public Shared Sub RemoveAllExtras()
        'Executed only when the user confirms saving the defect record
        'Here we chk for files to be deleted and delete them
        Dim dvFiles As DataView
        Dim strFileToKill As String
        Dim intCtr As Integer
        Dim strDeleteRecordsSQL, strAttachments As String
        Dim strSQL As Object
        strAttachments = Application.StartupPath & "\Attachments\"
        ' Takes 'Del' rows of every defect. A file already gone from disk is skipped, and its row
        ' is still deleted.
        dvFiles = getView("Select DefectId, sFileName from tblDAttachments Where sFileStatus = 'Del'")
        If Not dvFiles Is Nothing Then
            If dvFiles.Count Then
                For intCtr = 0 To dvFiles.Count - 1
                    Try
                        strFileToKill = strAttachments & dvFiles(intCtr).Item("DefectId").ToString & "_" & dvFiles(intCtr).Item("sFileName").ToString
                        If File.Exists(strFileToKill) Then
                            Kill(strFileToKill)
                        End If
                    Catch ex As System.IO.IOException
                        MessageBox.Show(ex.Message & vbCrLf & ex.Source, p_Message)
                    End Try
                Next
                ' The files' contents go first, as their delete takes the names from the 'Del' rows.
                excuteCommand("Delete from tblDFiles where exists (Select * from tblDAttachments as b where b.DefectId = tblDFiles.DefectId and b.sFileName = tblDFiles.sFileName and b.sFileStatus = 'Del')")
                strDeleteRecordsSQL = "Delete from tblDAttachments Where sFileStatus = 'Del'"
                excuteCommand(strDeleteRecordsSQL)
            End If
        End If
    End Sub
End Class
