' Builds plain-text emails and sends them over SMTP with SSL, using settings held in shared fields
' that callers set through the properties beforehand. SendEmail checks bt_smtpBugId. If it is set,
' BugDetails first clears every bug field and then refills them from DefectLog and from queries on
' tblDAttachments, tblDefectHistory, tblDStatus and tblUserMaster. That pass also composes the
' history text, and the message body is then assembled from the filled fields. SendTestEmail skips
' the bug lookup and sends only header, MailBody and footer. All state is class-wide, so values
' set for one send remain in effect for later sends until changed or reset.
Imports System
Imports System.Drawing
Imports System.Net
Imports System.Net.Mime
Imports System.Net.Mail
Imports System.Text
Imports System.Data
Public Class sendmail

#Region "Small class that sends email"
#Region "Private variables"
    ''' <summary>
    ''' Server, sender, recipients, password and message text set through the properties; they have
    ''' no initial value and are Nothing until assigned.
    ''' </summary>
    Private Shared bt_smtpmailserver, bt_smtpsendfrom, bt_smtpuserto, bt_smtpuserpwd, bt_smtpusercc, _
                bt_smtpsubject, bt_smtpbody, bt_smtpbodyheader, bt_smtpbodyfooter As String
    ''' <summary>
    ''' Kept as text and converted with Convert.ToInt32 at send time, so a non-numeric value makes
    ''' the send fail into the catch block.
    ''' </summary>
    Private Shared bt_smtpserverport As String = "25"
    Private Shared bt_smtpBugProject As String = ""
    Private Shared bt_smtpBugModule As String = ""
    Private Shared bt_smtpBugProgram As String = ""
    Private Shared bt_smtpBugDefectType As String = ""
    Private Shared bt_smtpBugPriority As String = ""
    Private Shared bt_smtpBugSeverity As String = ""
    Private Shared bt_smtpBugReproducible As String = ""
    Private Shared bt_smtpBugDefectStatus As String = ""
    Private Shared bt_smtpBugRaisedBy As String = ""
    Public Shared bt_smtpRaisedBy As String
    Private Shared bt_smtpAttachments As String = ""
    ''' <summary>
    ''' Receives the image count as text, for example "3", which the body prints under "No. of
    ''' images".
    ''' </summary>
    Private Shared bt_smtpImages As String = ""
    Private Shared bt_smtpBugDetails As String = ""
    Private Shared bt_smtpBugRaisedOn As String = ""
    ''' <summary>
    ''' When non-empty, SendEmail loads this bug's details into the fields below before composing
    ''' the body.
    ''' </summary>
    Public Shared bt_smtpBugId As String
    Private Shared bt_smtpBugAttachments As String = ""
    Private Shared bt_smtpBugImages As String = ""
    ''' <summary>
    ''' Collects the formatted history text; ResetValues replaces it with a new builder before each
    ''' load.
    ''' </summary>
    Private Shared bt_smtpBugHistory As StringBuilder = New StringBuilder()
#End Region

#Region "Var defs"

    Public Shared Property MailFooter As String
        Get
            Return bt_smtpbodyfooter
        End Get
        Set(ByVal Value As String)
            bt_smtpbodyfooter = Value
        End Set
    End Property

    Public Shared Property MailHeader As String
        Get
            Return bt_smtpbodyheader
        End Get
        Set(ByVal Value As String)
            bt_smtpbodyheader = Value
        End Set
    End Property

    Public Shared Property MailBody As String
        Get
            Return bt_smtpbody
        End Get
        Set(ByVal Value As String)
            bt_smtpbody = Value
        End Set
    End Property

    Public Shared Property MailSubject As String
        Get
            Return bt_smtpsubject
        End Get
        Set(ByVal Value As String)
            bt_smtpsubject = Value
        End Set
    End Property

    ''' <summary>
    ''' May hold several addresses separated by semicolons or commas; at send time semicolons are
    ''' turned into commas and written back into this field.
    ''' </summary>
    Public Shared Property SendToCC As String
        Get
            Return bt_smtpusercc
        End Get
        Set(ByVal Value As String)
            bt_smtpusercc = Value
        End Set
    End Property

    ''' <summary>
    ''' Passed with SendFromUser as the SMTP credentials.
    ''' </summary>
    Public Shared Property SendFromUserPassword As String
        Get
            Return bt_smtpuserpwd
        End Get
        Set(ByVal Value As String)
            bt_smtpuserpwd = Value
        End Set
    End Property

    ''' <summary>
    ''' Accepts several addresses separated by semicolons or commas. If it is left as Nothing, the
    ''' Replace call in a send throws and the send reports failure.
    ''' </summary>
    Public Shared Property SendToUser As String
        Get
            Return bt_smtpuserto
        End Get
        Set(ByVal Value As String)
            bt_smtpuserto = Value
        End Set
    End Property

    Public Shared Property SendFromUser As String
        Get
            Return bt_smtpsendfrom
        End Get
        Set(ByVal Value As String)
            bt_smtpsendfrom = Value
        End Set
    End Property

    Public Shared Property ServerName As String
        Get
            Return bt_smtpmailserver
        End Get
        Set(ByVal Value As String)
            bt_smtpmailserver = Value
        End Set
    End Property

    ''' <summary>
    ''' Text form of the port; the default is "25".
    ''' </summary>
    Public Shared Property ServerPort As String
        Get
            Return bt_smtpserverport
        End Get
        Set(ByVal Value As String)
            bt_smtpserverport = Value
        End Set
    End Property
#End Region

#Region "Private methods"
    ''' <summary>
    ''' Get the details of the bug
    ''' </summary>
    ''' <param name="strBugId"></param>
    ''' <remarks></remarks>
    Private Shared Sub BugDetails(ByVal strBugId As String)

        ' Loads one defect's fields into the shared variables. ResetValues runs first, so any
        ' column that is not filled below stays blank instead of keeping the previous bug's value.
        Dim dtDefectLogDet As DataRow
        Dim strDefectId As String

        Dim dtDefectDate As Date

        'Reset all the variables before each loading of defect details
        ResetValues()

        ' The defect row is fetched by bt_smtpBugId, while the parameter drives the image,
        ' attachment and history lookups; SendEmail passes the same value for both.
        strDefectId = bt_smtpBugId
        If strDefectId <> "" Then
            dtDefectLogDet = DefectLog.getDefectDet(strDefectId)
            If Not dtDefectLogDet Is Nothing Then

                ' DataRow returns DBNull rather than Nothing for a null column, so a null id still
                ' reaches the lookup, as empty text.
                If Convert.ToBoolean(dtDefectLogDet.Item("ProjectId") Is Nothing) = False Then
                    bt_smtpBugProject = DefectLog.getProject(dtDefectLogDet.Item("ProjectId").ToString)
                End If

                If Convert.ToBoolean(dtDefectLogDet.Item("ModuleId") Is Nothing) = False Then
                    bt_smtpBugModule = DefectLog.getModule(dtDefectLogDet.Item("ModuleId").ToString.Trim)
                    If bt_smtpBugModule <> "" Then
                        ' The list placeholder text counts as "no module"; the comparison is
                        ' lower-cased so any casing matches.
                        If bt_smtpBugModule.ToLower = "(select an item from the list)" Then
                            bt_smtpBugModule = ""
                        End If
                    End If
                End If

                If Convert.ToBoolean(dtDefectLogDet.Item("ProgramId") Is Nothing) = False Then
                    bt_smtpBugProgram = DefectLog.getProgram(dtDefectLogDet.Item("ProgramId").ToString)
                    ' The same placeholder text is blanked out for the program name.
                    If bt_smtpBugProgram.ToLower = "(select an item from the list)" Then
                        bt_smtpBugProgram = ""
                    End If
                End If

                If Convert.ToBoolean(dtDefectLogDet.Item("Remarks") Is Nothing) = False Then
                    ' Remarks are stored with single quotes doubled; collapsing them restores the
                    ' text, so it''s becomes it's.
                    bt_smtpBugDetails = dtDefectLogDet.Item("Remarks").ToString.Replace("''", "'")
                End If

                If Convert.ToBoolean(dtDefectLogDet.Item("ReportedDt") Is Nothing) = False Then
                    ' A null date arrives as DBNull and is detected by its type name, leaving the
                    ' date blank.
                    If dtDefectLogDet.Item("ReportedDt").GetType.ToString = "System.DBNull" Then
                        bt_smtpBugRaisedOn = ""
                    Else
                        ' First tries a direct conversion of the trimmed text and falls back to
                        ' GiveMyDateTime if that throws. If either step fails, the outer catch
                        ' leaves the date blank. A parsed date is shown as day, three-letter month
                        ' and four-digit year.
                        Try
                            Try
                                dtDefectDate = Convert.ToDateTime(Format(dtDefectLogDet.Item("ReportedDt").ToString.Trim, "dd-MMM-yyyy"))
                            Catch ex As System.Exception
                                dtDefectDate = GiveMyDateTime(dtDefectLogDet.Item("ReportedDt").ToString, "")
                            End Try
                            bt_smtpBugRaisedOn = Format(dtDefectDate, "dd-MMM-yyyy")
                        Catch
                            bt_smtpBugRaisedOn = ""
                        End Try
                    End If
                End If

                ' Each classification column is trimmed before it is stored; strDType is cleared
                ' between reads.
                Dim strDType As String = ""
                If Convert.ToBoolean(dtDefectLogDet.Item("DefectType") Is Nothing) = False Then
                    strDType = dtDefectLogDet.Item("DefectType").ToString.Trim
                    bt_smtpBugDefectType = strDType
                End If

                strDType = ""
                If Convert.ToBoolean(dtDefectLogDet.Item("DefectSeviarity") Is Nothing) = False Then
                    strDType = dtDefectLogDet.Item("DefectSeviarity").ToString.Trim
                    bt_smtpBugSeverity = strDType
                End If

                strDType = ""
                If Convert.ToBoolean(dtDefectLogDet.Item("DefectPriority") Is Nothing) = False Then
                    strDType = dtDefectLogDet.Item("DefectPriority").ToString.Trim
                    bt_smtpBugPriority = strDType
                End If

                strDType = ""
                If Convert.ToBoolean(dtDefectLogDet.Item("Reproducible") Is Nothing) = False Then
                    strDType = dtDefectLogDet.Item("Reproducible").ToString.Trim
                    bt_smtpBugReproducible = strDType
                End If

                strDType = ""
                If Convert.ToBoolean(dtDefectLogDet.Item("DStatus") Is Nothing) = False Then
                    strDType = dtDefectLogDet.Item("DStatus").ToString.Trim
                    bt_smtpBugDefectStatus = strDType
                End If

                'Get the no of Images relating to the bug
                GetImagesList(strBugId)

                'Get the attachments
                GetAttachments(strBugId)

                'Get the bug history
                GetBugHistory(strBugId)

            End If
            dtDefectLogDet = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Clears every bug field and replaces the history builder. A send without a bug id then shows
    ''' blank fields rather than the last bug's data.
    ''' </summary>
    Private Shared Sub ResetValues()

        bt_smtpBugProject = ""
        bt_smtpBugModule = ""
        bt_smtpBugProgram = ""
        bt_smtpBugDefectType = ""
        bt_smtpBugPriority = ""
        bt_smtpBugSeverity = ""
        bt_smtpBugReproducible = ""
        bt_smtpBugDefectStatus = ""
        bt_smtpBugRaisedBy = ""
        bt_smtpAttachments = ""
        bt_smtpImages = ""
        bt_smtpBugDetails = ""
        bt_smtpBugRaisedOn = ""
        bt_smtpBugAttachments = ""
        bt_smtpBugImages = ""
        bt_smtpBugHistory = Nothing
        bt_smtpBugHistory = New StringBuilder()

    End Sub

    Private Shared Sub GetImagesList(ByVal strDefectId As String)
        ' Stores the row count as text; if the table is Nothing, the field keeps the empty value
        ' set by ResetValues.
        Dim dtImages As DataTable = DefectLog.GetImagesInDT(strDefectId, bt_smtpBugProject)
        If Not dtImages Is Nothing Then
            bt_smtpImages = dtImages.Rows.Count.ToString
        End If
        dtImages = Nothing
    End Sub

    ''' <summary>
    ''' Gets the list of attachments of the reported bug
    ''' </summary>
    ''' <param name="strDefectId"></param>
    ''' <remarks></remarks>
    Private Shared Sub GetAttachments(ByVal strDefectId As String)
        Dim strSql As String
        Dim i As Integer

        ' The defect id is quoted here with single quotes doubled, unlike the numeric ids used in
        ' the user and status lookups.
        strSql = "Select sFileName from tblDAttachments where DefectId = '" & Replace(strDefectId, "'", "''") & "'"
        Dim dvwAttachments As DataView
        dvwAttachments = sConnection.getView(strSql)
        If Not dvwAttachments Is Nothing Then
            Dim nCount As Integer = dvwAttachments.Count
            ' Builds a numbered, tab-indented list joined by line breaks; two files give a tab,
            ' "1. " and the first name, a line break, then a tab, "2. " and the second name.
            ' Because & binds looser than +, i + 1 is computed before concatenation. With no rows,
            ' the field stays empty and SendEmail prints "None".
            For i = 0 To dvwAttachments.Count - 1
                If i = 0 Then
                    bt_smtpBugAttachments = vbTab & i + 1 & ". " & dvwAttachments.Item(i).Item("sFileName").ToString
                Else
                    bt_smtpBugAttachments = bt_smtpBugAttachments & vbCrLf & vbTab & i + 1 & ". " & dvwAttachments.Item(i).Item("sFileName").ToString
                End If
            Next i
        End If
        dvwAttachments = Nothing
    End Sub

    ''' <summary>
    ''' Gets the bug history of the reported bug
    ''' </summary>
    ''' <param name="strbugid"></param>
    ''' <remarks></remarks>
    Private Shared Sub GetBugHistory(ByVal strbugid As String)

        Dim dtHistory As New DataTable
        Dim strQuery As String
        Dim dtDefectHistory As New DataTable("tblDefectHistory")

        ' Joins each history row to its defect log row. "Created By" therefore comes from the log
        ' and is the same on every row, and rows come back in ascending Sno order.
        strQuery = "Select a.Sno as 'Serial No', a.HistoryDate as 'Date', a.DStatus As 'Defect Status', b.UserId As 'Created By', " & _
                   "a.UserId as 'Updated By', a.AssignedTo as 'Assigned To', a.Remarks from tblDefectHistory as a, tblDefectLog as b " & _
                   "where a.DefectId = b.DefectId And a.DefectId = '" & Replace(strbugid, "'", "''") & "' Order By a.Sno"
        ' getTable is expected to return a table here; the loops below read its Columns and Rows
        ' directly.
        dtDefectHistory = sConnection.getTable(strQuery)
        dtHistory.TableName = "BugHistory"

        ' Mirrors the query's column captions as plain columns so the formatted text values below
        ' can be stored in them.
        For i As Integer = 0 To dtDefectHistory.Columns.Count - 1
            dtHistory.Columns.Add(dtDefectHistory.Columns(i).Caption.ToString)
        Next

        Dim drHis As DataRow
        For i As Integer = 0 To dtDefectHistory.Rows.Count - 1

            drHis = dtHistory.NewRow()
            ' Dates are converted, with GiveMyDateTime and Date.Parse as fallback, and then
            ' formatted as day, three-letter month and year; an empty date stays empty.
            If dtDefectHistory.Rows(i).Item("Date").ToString <> "" Then
                Dim tmpDate As Date
                Try
                    tmpDate = Convert.ToDateTime(dtDefectHistory.Rows(i).Item("Date").ToString)
                Catch ex As Exception
                    tmpDate = Date.Parse(GiveMyDateTime(dtDefectHistory.Rows(i).Item("Date").ToString))
                End Try
                drHis.Item("Date") = Format(tmpDate, "dd-MMM-yyyy").ToString
            Else
                drHis.Item("Date") = ""
            End If
            ' Translates the status id through this class's private GetStatusById, which shows a
            ' message box when the status is not found and then leaves the status blank.
            drHis.Item("Defect Status") = GetStatusById(dtDefectHistory.Rows(i).Item("Defect Status").ToString)
            drHis.Item("Created By") = GetUserById(dtDefectHistory.Rows(i).Item("Created By").ToString)
            ' Overwritten on each row, so the value from the last row remains; since it comes from
            ' the log, every row gives the same name.
            bt_smtpBugRaisedBy = GetUserById(dtDefectHistory.Rows(i).Item("Created By").ToString)
            drHis.Item("Updated By") = GetUserById(dtDefectHistory.Rows(i).Item("Updated By").ToString)
            drHis.Item("Assigned To") = GetUserById(dtDefectHistory.Rows(i).Item("Assigned To").ToString)
            drHis.Item("Serial No") = dtDefectHistory.Rows(i).Item("Serial No").ToString
            ' Collapses doubled single quotes in remarks, as is done for the bug details.
            drHis.Item("Remarks") = dtDefectHistory.Rows(i).Item("Remarks").ToString.Replace("''", "'")
            dtHistory.Rows.Add(drHis)

            If i = dtDefectHistory.Rows.Count - 1 Then
                GetUserById(dtDefectHistory.Rows(i).Item("Assigned To").ToString)
            End If

        Next

        If Not dtHistory Is Nothing Then

            ' Setting Length to zero empties the builder before the text is written.
            bt_smtpBugHistory.Length = 0

            ' Walks the rows from the highest Sno down, so the newest action comes first. Only the
            ' newest entry is followed by the "See below" note and the start banner. Middle
            ' entries end with a short dashed rule, and the oldest entry has none. For three rows
            ' with Sno 1, 2 and 3, the order is 3 with the banner, then 2 with a rule, then 1,
            ' then the end banner. A single row takes the first branch. With no rows, only the end
            ' banner is written.
            For i As Integer = dtHistory.Rows.Count - 1 To 0 Step -1

                Dim strHistory As String

                If i = dtHistory.Rows.Count - 1 Then
                    strHistory = vbCrLf & "Updated On : " & dtHistory.Rows(i).Item("Date").ToString
                    strHistory = strHistory & vbCrLf & "Updated By : " & dtHistory.Rows(i).Item("Updated By").ToString
                    strHistory = strHistory & vbCrLf & "Assigned To : " & dtHistory.Rows(i).Item("Assigned To").ToString
                    strHistory = strHistory & vbCrLf & "Defect Status : " & dtHistory.Rows(i).Item("Defect Status").ToString
                    strHistory = strHistory & vbCrLf & "Remarks : " & dtHistory.Rows(i).Item("Remarks").ToString
                    strHistory = strHistory + vbCrLf & "--------------------------------------------------"
                    strHistory = strHistory + vbCrLf & "See below for previous actions and bug information"
                    strHistory = strHistory + vbCrLf & vbCrLf & "----------------- Start of History ---------------"
                    bt_smtpBugHistory.Append(strHistory & vbCrLf)
                Else
                    If i = 0 Then
                        strHistory = vbCrLf & "Updated On : " & dtHistory.Rows(i).Item("Date").ToString
                        strHistory = strHistory & vbCrLf & "Updated By : " & dtHistory.Rows(i).Item("Updated By").ToString
                        strHistory = strHistory & vbCrLf & "Assigned To : " & dtHistory.Rows(i).Item("Assigned To").ToString
                        strHistory = strHistory & vbCrLf & "Defect Status : " & dtHistory.Rows(i).Item("Defect Status").ToString
                        strHistory = strHistory & vbCrLf & "Remarks : " & dtHistory.Rows(i).Item("Remarks").ToString
                        bt_smtpBugHistory.Append(strHistory & vbCrLf)
                    Else
                        strHistory = vbCrLf & "Updated On : " & dtHistory.Rows(i).Item("Date").ToString
                        strHistory = strHistory & vbCrLf & "Updated By : " & dtHistory.Rows(i).Item("Updated By").ToString
                        strHistory = strHistory & vbCrLf & "Assigned To : " & dtHistory.Rows(i).Item("Assigned To").ToString
                        strHistory = strHistory & vbCrLf & "Defect Status : " & dtHistory.Rows(i).Item("Defect Status").ToString
                        strHistory = strHistory & vbCrLf & "Remarks : " & dtHistory.Rows(i).Item("Remarks").ToString
                        bt_smtpBugHistory.Append(strHistory & vbCrLf & "----------------------")
                    End If
                End If
            Next

            ' Closes the history block; it is written even when no history rows exist.
            bt_smtpBugHistory.Append("------------- End of History -------------" & vbCrLf)

        End If

    End Sub

    ''' <summary>
    ''' Returns the defect status of the defect selected by the user from tblDStatus
    ''' </summary>
    ''' <param name="strStatusId">Status Id of the bug</param>
    ''' <returns>Defect Status in string format</returns>
    ''' <remarks></remarks>
    Private Shared Function GetStatusById(ByVal strStatusId As String) As String

        ' Returns the DefectStatus text for a status id, or an empty string when the query returns
        ' Nothing or no row.
        Dim strSql As String
        Dim dvUser As DataView
        Dim strUserName As String

        strUserName = ""
        ' The id goes into the SQL unquoted, so numeric text is expected.
        strSql = "Select DefectStatus from tblDStatus where DStatusId = " & strStatusId
        dvUser = sConnection.getView(strSql)
        If Not dvUser Is Nothing Then
            If dvUser.Count <> 0 Then
                strUserName = dvUser.Item(0).Item("DefectStatus").ToString
            Else
                ' A missing status shows a message box while the email is being built, then
                ' returns an empty string so the history row still gets added.
                MessageBox.Show("Could not find the Defect Status Type, the Defect Status Type could be deleted?", p_Message)
                strUserName = ""
            End If
        End If
        dvUser = Nothing

        Return strUserName

    End Function

    ''' <summary>
    ''' Gets the name of the user selected by the user
    ''' </summary>
    ''' <param name="StrUserId">UserId of the user from tblUserMaster</param>
    ''' <returns>UserName in string format</returns>
    ''' <remarks></remarks>
    Private Shared Function GetUserById(ByVal StrUserId As String) As String
        ' Returns the UserName for an id, or an empty string when there is no id or no match.
        Dim strSql As String
        Dim dvUser As DataView
        Dim strUserName As String

        strUserName = ""
        ' An empty id and "-1" both mean "no user" and return an empty string without querying.
        If StrUserId <> "" Then
            If StrUserId <> "-1" Then
                strSql = "Select UserName from tblUserMaster where UserId = " & StrUserId
                dvUser = sConnection.getView(strSql)
                If Not dvUser Is Nothing Then
                    If dvUser.Count <> 0 Then
                        strUserName = dvUser.Item(0).Item("UserName").ToString
                    Else
                        strUserName = ""
                        Return strUserName
                    End If
                End If
                dvUser = Nothing
            Else
                Return strUserName
            End If
        Else
            Return strUserName
        End If

        Return strUserName

    End Function
#End Region

    ''' <summary>
    ''' Sends the bug notification and returns True on success. On failure it shows a message box
    ''' and returns False.
    ''' </summary>
    Public Shared Function SendEmail() As Boolean
        Dim objMessage As MailMessage = Nothing
        Dim strFromUser, strToUser, strPassword As String
        Dim strServer As String
        Dim objClient As SmtpClient = Nothing
        Try

            ' Copies the shared settings into locals for composing and sending.
            strFromUser = bt_smtpsendfrom
            strToUser = bt_smtpuserto
            strPassword = bt_smtpuserpwd
            strServer = bt_smtpmailserver

            'First get all details of the bug 
            If bt_smtpBugId <> "" Then
                BugDetails(bt_smtpBugId)
            Else
                ResetValues()
            End If

            objMessage = New MailMessage
            objMessage.IsBodyHtml = False
            ' The sender address is also used as its own display name and, below, as the
            ' credential user name.
            objMessage.From = New MailAddress(strFromUser, strFromUser)
            objMessage.Subject = bt_smtpsubject
            ' Body order is header, a blank line, history, the labelled bug fields, the attachment
            ' list or "None", the bug details and then the footer; MailBody is not part of this
            ' body. The layout depends on IsBodyHtml being False, since it relies on line breaks
            ' and tabs.
            objMessage.Body = bt_smtpbodyheader & vbCrLf & vbCrLf & bt_smtpBugHistory.ToString _
                            & vbCrLf & vbCrLf & "Project : " & bt_smtpBugProject _
                            & vbCrLf & "Module : " & bt_smtpBugModule _
                            & vbCrLf & "Program : " & bt_smtpBugProgram _
                            & vbCrLf & "Created By : " & bt_smtpBugRaisedBy _
                            & vbCrLf & "Created On : " & bt_smtpBugRaisedOn _
                            & vbCrLf & "Defect type : " & bt_smtpBugDefectType _
                            & vbCrLf & "Defect Priority : " & bt_smtpBugPriority _
                            & vbCrLf & "Defect Severity : " & bt_smtpBugSeverity _
                            & vbCrLf & "Reproducibility : " & bt_smtpBugReproducible _
                            & vbCrLf & "Defect Status : " & bt_smtpBugDefectStatus _
                            & vbCrLf & "No. of images : " & bt_smtpImages _
                            & vbCrLf & "Defect Attachments..." & vbCrLf & _
                                If(bt_smtpBugAttachments = "", "None", bt_smtpBugAttachments) _
                            & vbCrLf & vbCrLf & vbCrLf & "Bug Details" & vbCrLf & "------------" + vbCrLf + bt_smtpBugDetails _
                            & vbCrLf & "-----------------------------------------------------------" + vbCrLf + bt_smtpbodyfooter
            ' MailAddressCollection.Add accepts a comma-separated list, so semicolon-separated
            ' addresses are converted first; two addresses joined by ";" become one
            ' comma-separated string.
            strToUser = strToUser.Replace(";", ",")
            objMessage.To.Add(strToUser)
            If bt_smtpusercc IsNot Nothing Then
                If bt_smtpusercc <> "" Then
                    ' The shared field itself is rewritten, so the CC value keeps commas for later
                    ' sends.
                    bt_smtpusercc = bt_smtpusercc.Replace(";", ",")
                    objMessage.CC.Add(bt_smtpusercc)
                End If
            End If

            objClient = New SmtpClient(strServer)
            ' 300000 milliseconds gives the server five minutes before the send times out.
            objClient.Timeout = 300000
            ' A non-numeric port throws here and is handled by the catch below.
            objClient.Port = Convert.ToInt32(bt_smtpserverport)
            ' SSL is always requested, so the server must accept encrypted connections on the
            ' chosen port.
            objClient.EnableSsl = True
            objClient.Credentials = CType(New NetworkCredential(strFromUser, strPassword), ICredentialsByHost)

            objClient.Send(objMessage)
            Return True

        Catch
            MessageBox.Show("Message to the intended recipient could not be sent at this time." & vbCrLf & _
                            "Possible reasons include : " & vbCrLf & _
                            "1. The Mail server is too busy to process the request." & vbCrLf & _
                            "2. The mail settings provided are incorrect", p_Message)
            Return False
        Finally
            ' Runs on both success and failure and disposes the client and message only if they
            ' were created.
            If objClient IsNot Nothing Then objClient.Dispose()
            If objMessage IsNot Nothing Then objMessage.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Sends a message built only from the shared settings and text, with no bug lookup, and
    ''' returns True on success or False after the same error message box as SendEmail.
    ''' </summary>
    Public Shared Function SendTestEmail() As Boolean
        Dim objMessage As MailMessage = Nothing
        Dim strFromUser, strToUser, strPassword As String
        Dim strServer As String
        Dim objClient As SmtpClient = Nothing
        Try
            strFromUser = bt_smtpsendfrom
            strToUser = bt_smtpuserto
            strPassword = bt_smtpuserpwd
            strServer = bt_smtpmailserver

            objMessage = New MailMessage
            objMessage.IsBodyHtml = False
            objMessage.From = New MailAddress(strFromUser, strFromUser)
            objMessage.Subject = bt_smtpsubject
            ' Header, MailBody and footer are each separated by a single line break.
            objMessage.Body = bt_smtpbodyheader & vbCrLf & bt_smtpbody & vbCrLf & bt_smtpbodyfooter
            strToUser = strToUser.Replace(";", ",")
            objMessage.To.Add(strToUser)
            If bt_smtpusercc IsNot Nothing Then
                If bt_smtpusercc <> "" Then
                    ' As in SendEmail, the shared CC field is rewritten with commas.
                    bt_smtpusercc = bt_smtpusercc.Replace(";", ",")
                    objMessage.CC.Add(bt_smtpusercc)
                End If
            End If

            objClient = New SmtpClient(strServer)
            objClient.Timeout = 300000
            objClient.Port = Convert.ToInt32(bt_smtpserverport)
            objClient.EnableSsl = True
            objClient.Credentials = CType(New NetworkCredential(strFromUser, strPassword), ICredentialsByHost)
            objClient.Send(objMessage)
            Return True

        Catch
            MessageBox.Show("Message to the intended recipient could not be sent at this time." & vbCrLf & _
                            "Possible reasons include : " & vbCrLf & _
                            "1. The Mail server is too busy to process the request." & vbCrLf & _
                            "2. The mail settings provided are incorrect", p_Message)
            Return False
        Finally
            If objClient IsNot Nothing Then objClient.Dispose()
            If objMessage IsNot Nothing Then objMessage.Dispose()
        End Try
    End Function

#End Region

End Class
