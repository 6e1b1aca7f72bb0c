Imports System.Text.RegularExpressions

''' <summary>
''' A settings form that reads, edits and saves the SMTP mail options kept in tblMailOptions, and
''' sends a test message with them. Loading the form and pressing Reset both call GetMailOptions to
''' fill the text boxes from the first row. Save runs CheckFields first and calls SetMailOptions
''' only if that reports no error; SetMailOptions writes every field and sets the smtpmailset flag
''' to 'Y'. The Send Test button is enabled only after settings are read with that flag set or saved
''' successfully. SendTestMailNow passes the values currently on screen to sendmail, not the stored
''' ones, before asking for a recipient and a message.
''' </summary>
Public Class frmMailOptions

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' Check Input Fields
        If CheckFields() Then
            Exit Sub
        End If

        SetMailOptions()
    End Sub

    ''' <summary>
    ''' Checks server, user, subject and body header in that order, stopping at the first empty one
    ''' with a message and focus on it. Password and footer may stay empty. An empty port is not an
    ''' error: it is filled with 25, so the save writes '25'.
    ''' </summary>
    Private Function CheckFields() As Boolean
        Dim mbError As Boolean = False

        If txtServerName.Text = "" Then
            MessageBox.Show("Please enter the name or ip address of the smtp server", p_Message)
            txtServerName.Select()
            mbError = True
            Return mbError
        End If

        If txtUserFrom.Text = "" Then
            MessageBox.Show("Please enter a user id to use", p_Message)
            txtUserFrom.Select()
            mbError = True
            Return mbError
        End If

        If txtSubject.Text = "" Then
            MessageBox.Show("Please enter the subject to use by default", p_Message)
            txtSubject.Select()
            mbError = True
            Return mbError
        End If

        If txtBodyHeader.Text = "" Then
            MessageBox.Show("Please enter the body header to use by default", p_Message)
            txtBodyHeader.Select()
            mbError = True
            Return mbError
        End If

        If txtServerPort.Text = "" Then
            txtServerPort.Text = "25"
        End If

        'if mbError = True we have Error
        Return mbError
    End Function


    Private Sub GetMailOptions()
        Dim sSQL As String = "Select * from tblMailOptions"
        Dim tbl As DataTable = sConnection.getTable(sSQL)

        ' If the query gives no table or no rows, the text boxes keep what they hold, so Reset
        ' leaves edited values in place.
        If (Not tbl Is Nothing) AndAlso (tbl.Rows.Count > 0) Then
            '-- If it is not set then clear fields instead of pulling the record from the table
            If tbl.Rows(0)("smtpmailset").ToString = "Y" Then

                ' Each field becomes empty when the column's text equals "System.DBNull",
                ' otherwise it takes the column's string value.
                txtServerName.Text = If(tbl.Rows(0)("mailServer").ToString = "System.DBNull", "", tbl.Rows(0)("mailServer").ToString)
                txtServerPort.Text = If(tbl.Rows(0)("mailServerport").ToString = "System.DBNull", "", tbl.Rows(0)("mailServerport").ToString)
                txtUserFrom.Text = If(tbl.Rows(0)("fromuser").ToString = "System.DBNull", "", tbl.Rows(0)("fromuser").ToString)
                txtUserPassword.Text = If(tbl.Rows(0)("fromuserpwd").ToString = "System.DBNull", "", tbl.Rows(0)("fromuserpwd").ToString)
                txtSubject.Text = If(tbl.Rows(0)("mailSubject").ToString = "System.DBNull", "", tbl.Rows(0)("mailSubject").ToString)
                txtBodyHeader.Text = If(tbl.Rows(0)("bodyheader").ToString = "System.DBNull", "", tbl.Rows(0)("bodyheader").ToString)
                txtBodyFooter.Text = If(tbl.Rows(0)("bodyfooter").ToString = "System.DBNull", "", tbl.Rows(0)("bodyfooter").ToString)

                btnSendTest.Enabled = True
            Else
                txtServerName.Text = ""
                ' Port falls back to 25 here, matching the default CheckFields applies.
                txtServerPort.Text = "25"
                txtUserFrom.Text = ""
                txtUserPassword.Text = ""
                txtSubject.Text = ""
                txtBodyHeader.Text = ""
                txtBodyFooter.Text = ""

                btnSendTest.Enabled = False
            End If
        End If

        tbl = Nothing
    End Sub


    Private Sub SetMailOptions()
        ' Single quotes are doubled so each value stays inside its SQL string literal, e.g. O'Neil
        ' becomes O''Neil. The statement has no WHERE clause, so every row of the table is set,
        ' and GetMailOptions reads only the first one.
        Dim strSQL As String = "Update tblMailOptions Set smtpmailset = 'Y', " & _
                                    "mailserver = '" & Me.txtServerName.Text.Replace("'", "''") & "'," & _
                                    "mailserverport = '" & Me.txtServerPort.Text.Replace("'", "''") & "'," & _
                                    "fromuser = '" & Me.txtUserFrom.Text.Replace("'", "''") & "'," & _
                                    "fromuserpwd = '" & Me.txtUserPassword.Text.Replace("'", "''") & "'," & _
                                    "mailsubject = '" & Me.txtSubject.Text.Replace("'", "''") & "'," & _
                                    "bodyheader = '" & Me.txtBodyHeader.Text.Replace("'", "''") & "'," & _
                                    "bodyfooter = '" & Me.txtBodyFooter.Text.Replace("'", "''") & "'"

        Dim lExecuted As Boolean = sConnection.excuteCommand(strSQL)

        ' Send Test is enabled or disabled by the result of the latest save.
        If lExecuted Then
            MessageBox.Show("Successfully updated the mail settings", p_Message)
            btnSendTest.Enabled = True
        Else
            MessageBox.Show("Could not update the mail settings at this moment, please try again", p_Message)
            btnSendTest.Enabled = False
        End If
    End Sub


    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click
        GetMailOptions()
    End Sub

    Private Sub frmMailOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        GetMailOptions()
    End Sub


    Private Sub btnSendTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSendTest.Click
        SendTestMailNow()
    End Sub

    Private Function isEmail(ByVal strEmail As Object) As Boolean
        Return Regex.IsMatch(strEmail.ToString, _
          "^([\w-\.]+)@((\[[0-9]{1,3}\.[0-9]{1,3}\.[0-9]{1,3}\.)|(([\w-]+\.)+))([a-zA-Z]{2,6}|[0-9]{1,3})(\]?)$")
    End Function

    Private Sub SendTestMailNow()

        sendmail.bt_smtpBugId = ""

        ' These values come from the text boxes, so unsaved edits can be tried before saving.
        sendmail.ServerName = Me.txtServerName.Text
        sendmail.ServerPort = Me.txtServerPort.Text
        sendmail.SendFromUser = Me.txtUserFrom.Text
        sendmail.SendFromUserPassword = Me.txtUserPassword.Text

        Dim sUserToUse As String = InputBox("Enter the mailid of the user to send the mail." & vbCrLf & "Use semicolon (';') to separate multiple ids.", p_Message)

        ' InputBox returns an empty string on Cancel, so cancelling ends the test here.
        If sUserToUse = "" Then
            Exit Sub
        End If


        If isEmail(sUserToUse) = False Then
            Dim lMailBad As DialogResult = MessageBox.Show("The id entered doesnt look like a email id. Do you still want to continue anyway.", p_Message, MessageBoxButtons.YesNo)

            If lMailBad <> DialogResult.Yes Then
                Exit Sub
            End If
        End If

        Dim sMessageText As String = ""

        sMessageText = InputBox("Enter the message to be sent to the user", p_Message)

        If sMessageText = "" Then
            sMessageText = "Test Mail from BugTrail."
        End If

        sendmail.SendToUser = sUserToUse
        sendmail.MailSubject = Me.txtSubject.Text
        ' The body is the header, a blank line, the message, a blank line, then the footer.
        sendmail.MailBody = Me.txtBodyHeader.Text & vbCrLf & vbCrLf & sMessageText & vbCrLf & vbCrLf & Me.txtBodyFooter.Text

        ' Only success is reported here. A failed send shows nothing from this method.
        If sendmail.SendTestEmail = True Then
            MessageBox.Show("Done", p_Message)
        End If
    End Sub

End Class
