Imports System.Text.RegularExpressions

Partial Public Class frmContacts

    ''' <summary>
    ''' Key of the contact whose details are shown. The value 0 means no stored contact is loaded;
    ''' Save then treats the entry either as a new record or as a name it must look up. getContact,
    ''' Add and Save all set it.
    ''' </summary>
    Dim contactId As Decimal
    ''' <summary>
    ''' Set when the form loses focus, so that the next Activated event reloads the list and the
    ''' details instead of showing the values read earlier.
    ''' </summary>
    Dim blnDeactivated As Boolean

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Fills the combo, loads the selected contact's details and then applies the access level.
    ''' "View" disables save and delete on the form and on toolbar buttons 9 and 10. At the end it
    ''' replays the selection handler so the delete state matches the current entry.
    ''' </summary>
    Private Sub frmContacts_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        HandleForms.setGBToForm(Me, gbContacts)

        ContactsHelp.HelpNamespace = Application.StartupPath & "\BugTrail.chm"

        getContacts()
        getContact()

        If AccessControl.acMCont = "View" Then
            btnSave.Enabled = False
            btnDelete.Enabled = False

            p_frmMain.tlbMain.Buttons.Item(9).Enabled = False
            p_frmMain.tlbMain.Buttons.Item(10).Enabled = False
        Else
            btnSave.Enabled = True
            btnDelete.Enabled = True
            p_frmMain.tlbMain.Buttons.Item(9).Enabled = True
            p_frmMain.tlbMain.Buttons.Item(10).Enabled = True
        End If
        ' Lets pending window messages run before the selection handler is called directly.
        Application.DoEvents()
        cboContact_SelectedIndexChanged(Me, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Each time the form gains focus, it marks its toolbar button and reloads data if it was
    ''' deactivated before. It then re-applies the view-only restriction and shows the form title in
    ''' the status bar.
    ''' </summary>
    Private Sub frmContacts_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ActivateButton("Contacts")

        If blnDeactivated Then
            blnDeactivated = False
            getContacts()
            getContact()
        End If

        If AccessControl.acMCont = "View" Then
            btnSave.Enabled = False
            btnDelete.Enabled = False
            p_frmMain.tlbMain.Buttons.Item(9).Enabled = False
            p_frmMain.tlbMain.Buttons.Item(10).Enabled = False
        End If

        cboContact_SelectedIndexChanged(Me, EventArgs.Empty)
        p_frmMain.StatusBar1.Panels.Item(0).Text = Me.Text

    End Sub

    Private Sub frmContacts_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate
        blnDeactivated = True
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Add()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        p_frmContacts = Nothing
        Me.Close()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Save()
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        permanentDelete()
    End Sub

    ''' <summary>
    ''' Toolbar button 10 mirrors btnDelete, so any code that enables or disables btnDelete also
    ''' updates the toolbar.
    ''' </summary>
    Private Sub btnDelete_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.EnabledChanged
        p_frmMain.tlbMain.Buttons.Item(10).Enabled = btnDelete.Enabled
    End Sub

    ''' <summary>
    ''' Toolbar button 9 mirrors btnSave in the same way.
    ''' </summary>
    Private Sub btnSave_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.EnabledChanged
        p_frmMain.tlbMain.Buttons.Item(9).Enabled = btnSave.Enabled
    End Sub


    ''' <summary>
    ''' Clears the fields and resets contactId to 0, so the next Save takes the insert path or the
    ''' lookup-by-name path.
    ''' </summary>
    Private Sub Add()
        cboContact.Text = ""
        txtContact.Text = ""
        txtEmail.Text = ""
        txtPhoneno.Text = ""
        txtPhoneno.Text = ""
        txtRemarks.Text = ""

        contactId = 0
        cboContact.Focus()
    End Sub

    ''' <summary>
    ''' Returns True (error) when the contact name contains a single quote, after showing
    ''' p_SplChrMsg and focusing the box. Save doubles quotes in the other text fields, but it puts
    ''' the name into SQL as typed.
    ''' </summary>
    Private Function CheckFields() As Boolean
        Dim bHasErr As Boolean = False
        If Convert.ToBoolean(txtContact.Text.IndexOf("'", 0) = -1) = False Then
            MessageBox.Show(p_SplChrMsg, p_Message)
            txtContact.Focus()
            bHasErr = True
            Return bHasErr
        End If

        Return bHasErr

    End Function


    ''' <summary>
    ''' Scans the twelve listed characters and stops at the first one found. For example, "555/1234"
    ''' contains "/", so the method shows the message once and returns True.
    ''' </summary>
    Private Function checkPhoneNo() As Boolean
        Dim bHasErr As Boolean = False
        Dim arrcharset() As String = {"\", "/", "|", "*", "?", "<", ">", "@", "%", ":", "&", "^"}
        Dim strOne As String
        For Each strOne In arrcharset
            If txtPhoneno.Text.IndexOf(strOne) <> -1 Then
                MessageBox.Show("Phone no does not accept the characters  \,/,|,<,>,*,?,:,"",%,&,^", p_Message)
                bHasErr = True
                Exit For

            End If
        Next
        Return bHasErr

    End Function


    Private Function isEmail(ByVal strEmail) As Boolean
        Dim blnResult As Boolean
        Const strRegExPattern As String = "^([\w-\.]+)@((\[[0-9]{1,3}" & "\.[0-9]{1,3}\.[0-9]{1,3}\.)|(([\w-]+\.)+))([a-zA-Z]{2,6}" & "|[0-9]{1,3})(\]?)$"
        blnResult = Regex.IsMatch(strEmail.ToString(), strRegExPattern)
        Return blnResult
    End Function

    ''' <summary>
    ''' The "(New Contact)" placeholder clears the form and disables delete. Any other entry loads
    ''' its record. Delete is re-enabled only for "Full" access; for other levels it keeps whatever
    ''' state earlier code set.
    ''' </summary>
    Private Sub cboContact_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboContact.SelectedIndexChanged

        If cboContact.Text.ToString = "(New Contact)" Then
            Add()
            p_frmMain.tlbMain.Buttons.Item(10).Enabled = False
            btnDelete.Enabled = False
            Exit Sub
        End If

        getContact()
        If AccessControl.acMCont = "Full" Then
            btnDelete.Enabled = True
            p_frmMain.tlbMain.Buttons.Item(10).Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Turning off mnemonic processing leaves ProcessDialogChar below to handle the s, c and d
    ''' keys.
    ''' </summary>
    Protected Overrides Function ProcessMnemonic(ByVal charCode As Char) As Boolean
        Return False
    End Function

    ''' <summary>
    ''' The check ignores case. Only the close branch reports the key as handled. After a save or
    ''' delete the method returns False, so the character continues through normal processing.
    ''' </summary>
    Protected Overrides Function ProcessDialogChar(ByVal charCode As Char) As Boolean
        If charCode.ToString.ToLower = "s" Then

            If btnSave.Enabled Then
                btnSave_Click(Me, EventArgs.Empty)
            End If

        ElseIf charCode.ToString.ToLower = "c" Then
            If btnClose.Enabled Then
                btnClose_Click(Me, EventArgs.Empty)
                Return True
            End If

        ElseIf charCode.ToString.ToLower = "d" Then

            If btnDelete.Enabled Then
                btnDelete_Click(Me, EventArgs.Empty)
            End If

        End If
        Return False

    End Function

    ''' <summary>
    ''' Validation runs in order: save enabled, non-empty name, e-mail valid when given, phone
    ''' characters, quote in name, then a valid session. Saving then either updates the loaded
    ''' contact or inserts a new one.
    ''' </summary>
    Public Sub Save()
        Dim sSql As String

        If btnSave.Enabled = False Then Exit Sub

        If txtContact.Text.Trim = "" Then
            MessageBox.Show("Enter contact name", p_Message)
            txtContact.Focus()
            Exit Sub
        End If

        If isEmail(txtEmail.Text) = False And txtEmail.Text.Trim <> "" Then
            MessageBox.Show("Enter valid email", p_Message)
            txtEmail.Focus()
            Exit Sub
        End If

        If checkPhoneNo() Then Exit Sub


        If CheckFields() Then Exit Sub
        ' A True result means the user's session is no longer valid.
        If sConnection.CheckUserLog = True Then
            MessageBox.Show("Your connection is no longer valid" & vbCrLf & "Please contact your system administrator", p_Message)
            Exit Sub
        End If

        Dim myConn As IDbConnection = open_Connection()
        ' Update path. With contactId 0, the typed name is looked up exactly in the combo.
        ' Selecting the match fires SelectedIndexChanged, which reloads the record and sets
        ' contactId. With no match, the save stops.
        If cboContact.Text.ToString <> "(New Contact)" Then
            If contactId = 0 Then
                cboContact.SelectedIndex = cboContact.FindStringExact(txtContact.Text.Trim)
                If cboContact.SelectedIndex = -1 Then
                    MessageBox.Show("Select a Contact from the List to Edit", p_Message)
                    cboContact.Focus()
                    Exit Sub
                End If
            End If
            ' MyStatus 'N' keeps the row visible, because getContacts lists only rows with that
            ' status.
            sSql = "update tblcontacts set Contact='" & txtContact.Text.Trim & "',Phone='" & _
               txtPhoneno.Text.Trim.Replace("'", "''") & "',Email='" & txtEmail.Text.Trim.Replace("'", "''") & _
               "',Remarks='" & txtRemarks.Text.Trim.Replace("'", "''") & "',MyStatus='N' where ContactId=" & contactId.ToString & ""
            If excuteCommand(sSql, myConn) Then
                MessageBox.Show("Contact saved", p_Message)
                LogThisTransaction("Contact Master", "Updated contact " & txtContact.Text.Trim)
                ' Refreshes this form's list, the contact list held by DefectLog, and the shown
                ' details.
                getContacts()

                DefectLog.getContacts(True)
                getContact()
                cboContact.Focus()
            End If
        Else
            ' Insert path. getContact looks up the placeholder text, which normally matches no
            ' row, so contactId becomes 0 and the text boxes keep what the user typed.
            getContact()
            ' Rejects names already present in the combo list, which holds active contacts only.
            If cboContact.FindStringExact(txtContact.Text, -1) > -1 Then
                MessageBox.Show("A contact with this name already exists", p_Message)
                txtContact.Focus()
                Exit Sub
            End If
            ' getContactId searches every row whatever its MyStatus, so a name held by an inactive
            ' row also blocks the insert.
            If getContactId(txtContact.Text) = 0 Then
                ' The new key is the current maximum plus one; for example, a maximum of 41 gives
                ' 42.
                contactId = getNewContactId()
                sSql = "insert into tblcontacts(ContactId,Contact,Phone,Email,Remarks,MyStatus) " & _
                 "values('" & contactId.ToString & "','" & txtContact.Text.Trim & "','" & txtPhoneno.Text.Trim.Replace("'", "''") & "','" & txtEmail.Text.Trim.Replace("'", "''") & "','" & _
                 txtRemarks.Text.Trim.Replace("'", "''") & "','N')"
                If excuteCommand(sSql, myConn) Then

                    MessageBox.Show("New contact saved", p_Message)
                    LogThisTransaction("Contact Master", "Added new contact " & txtContact.Text.Trim)
                    getContacts()

                    DefectLog.getContacts(True)
                    getContact()
                    cboContact.Focus()
                End If
            Else
                MessageBox.Show("A contact with this name already exists", p_Message)
                txtContact.Focus()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Deletes project and customer links first, then the contact row, all in one transaction. Only
    ''' the final delete's result is checked: if it fails, the thrown exception rolls everything
    ''' back. The placeholder check comes before the enabled check, so the message appears even when
    ''' delete is disabled.
    ''' </summary>
    Public Sub permanentDelete()
        Dim sSql As String
        Dim daContact As IDbTransaction = Nothing
        If cboContact.Text = "(New Contact)" Then
            MessageBox.Show("Select a contact from the list to delete", p_Message)
            cboContact.Focus()
            Exit Sub
        End If
        If btnDelete.Enabled = False Then Exit Sub

        Dim myConn As IDbConnection
        myConn = open_Connection()
        Try
            daContact = myConn.BeginTransaction()
            sSql = "Delete from tblprjContacts where ContactId = " & contactId & ""
            excuteCommand(sSql, myConn, daContact)

            sSql = "Delete from tblCustContacts where ContactId = " & contactId & ""
            excuteCommand(sSql, myConn, daContact)

            Application.DoEvents()
            sSql = "Delete from tblContacts where ContactId = " & contactId & ""
            If Not excuteCommand(sSql, myConn, daContact) Then Throw New DataException(sSql)

            daContact.Commit()

            MessageBox.Show("Contact deleted successfully", p_Message)
            LogThisTransaction("Contact Master", "Deleted contact " & txtContact.Text.Trim)
        Catch
            If daContact IsNot Nothing Then daContact.Rollback()
            MessageBox.Show("Contact could not be deleted this time", p_Message)
        End Try


        ' These refreshes run whether the delete succeeded or was rolled back.
        DefectLog.getContacts(True)
        getContacts()
        getContact()
        cboContact.Focus()

    End Sub


    ''' <summary>
    ''' Loads active contacts and appends a placeholder row with key 0. Sorting by name places the
    ''' placeholder among the names alphabetically.
    ''' </summary>
    Public Sub getContacts()


        Dim sSql As String
        sSql = "select contactId, contact from tblcontacts  where MyStatus='N' order by contactId"
        Dim dvContacts As DataView = getView(sSql)
        Dim drContact As DataRowView = dvContacts.AddNew()
        drContact(0) = "0"
        drContact.Item(1) = "(New Contact)"
        drContact.EndEdit()

        dvContacts.Sort = "contact"
        ' Binding fires SelectedIndexChanged. While Tag is "N", getContact returns at once, so no
        ' record is read mid-binding. Setting "Y" afterwards re-enables loading.
        cboContact.Tag = "N"
        cboContact.BeginUpdate()
        cboContact.DataSource = dvContacts
        cboContact.DisplayMember = "contact"
        cboContact.ValueMember = "contactId"
        cboContact.EndUpdate()
        cboContact.Tag = "Y"

    End Sub

    ''' <summary>
    ''' Returns the highest ContactId plus one, converted to the String return type. It returns 1
    ''' when no table comes back or the maximum is NULL, as with an empty table.
    ''' </summary>
    Public Function getNewContactId() As String
        Dim sSql As String
        sSql = "select max(contactid) from tblcontacts"
        Dim dtContact As DataTable = getTable(sSql)
        If dtContact Is Nothing Then
            Return 1
        End If
        If dtContact.Rows(0).Item(0).GetType.FullName.ToString = "System.DBNull" Then
            Return 1
        Else
            Return dtContact.Rows(0).Item(0) + 1
        End If

    End Function


    ''' <summary>
    ''' Looks up a contact by exact name across all rows regardless of status. It returns 0 when
    ''' nothing is found and the first row's key when several rows match.
    ''' </summary>
    Public Function getContactId(ByVal Contact As String) As Decimal
        Dim sSql As String
        sSql = "select contactid from tblcontacts where contact='" & Contact & "'"
        Dim dtContact As DataTable = getTable(sSql)
        If dtContact Is Nothing Then
            Return 0
        End If

        If dtContact.Rows.Count <= 0 Then
            Return 0
        End If

        Return dtContact.Rows(0).Item(0)
    End Function


    Private Sub getContact()

        'get the details of the selected Contact from the db and display them

        Dim sSql As String
        ' Skips loading while getContacts is rebinding the combo.
        If CStr(cboContact.Tag) <> "Y" Then

            Exit Sub

        End If
        ' Quotes in the combo text are doubled so a name containing an apostrophe still forms a
        ' valid literal.
        sSql = "select * from tblcontacts where contact='" & cboContact.Text.Replace("'", "''") & "'"
        Dim dtContact As DataTable = getTable(sSql)
        ' No table or no matching row leaves the text boxes unchanged and resets contactId to 0.
        If dtContact Is Nothing Then
            contactId = 0
            Exit Sub
        End If

        If dtContact.Rows.Count > 0 Then
            ' DBNull values become empty text. Doubled quotes stored in e-mail, phone and remarks
            ' are turned back into single quotes for display.
            txtContact.Text = IIf(dtContact.Rows(0).Item("contact").GetType.FullName.ToString = "System.DBNull", "", dtContact.Rows(0).Item("contact").ToString)
            txtEmail.Text = IIf(dtContact.Rows(0).Item("Email").GetType.FullName.ToString = "System.DBNull", "", dtContact.Rows(0).Item("Email").ToString.Replace("''", "'"))
            txtPhoneno.Text = IIf(dtContact.Rows(0).Item("Phone").GetType.FullName.ToString = "System.DBNull", "", dtContact.Rows(0).Item("Phone").ToString.Replace("''", "'"))
            txtRemarks.Text = IIf(dtContact.Rows(0).Item("Remarks").GetType.FullName.ToString = "System.DBNull", "", dtContact.Rows(0).Item("Remarks").ToString.Replace("''", "'"))
            ' A NULL ContactId yields 1 rather than 0.
            contactId = IIf(dtContact.Rows(0).Item("ContactId").GetType.FullName.ToString = "System.DBNull", 1, dtContact.Rows(0).Item("ContactId"))

        Else
            contactId = 0

        End If


    End Sub

End Class
