Option Strict Off
Option Explicit On 
Imports System.Data.OleDb
Public Class frmCustomer


    ''' <summary>
    ''' Full contact list behind cmbContact, kept by getContacts. btnAddContact_Click and Save look
    ''' up a contact name in it, and Save takes the contact's id from the first column of the
    ''' matching row.
    ''' </summary>
    Dim tblContacts As DataTable
    ''' <summary>
    ''' Id of the customer shown in the text boxes, with 0 meaning no stored customer. getCustomer,
    ''' Add and the new-customer branch of Save set it, and GetCustomerContacts, Save and
    ''' PermanentCustomerDelete build their SQL from it.
    ''' </summary>
    Dim CustomerId As Decimal
    ''' <summary>
    ''' One-column "Contact" table of the contacts attached to the current customer, bound to
    ''' dtgContacts. Save writes one tblCustContacts row for each of its rows.
    ''' </summary>
    Dim tblSelContacts As New DataTable
    ''' <summary>
    ''' Set when the Contacts window is opened from here, so the next Activated reloads the contact
    ''' lists.
    ''' </summary>
    Dim blnNewContacts As Boolean
    ''' <summary>
    ''' Set on Deactivate and cleared by the next Activated, so that Activated can tell a return
    ''' from another window from a first activation.
    ''' </summary>
    Dim blnDeactivated As Boolean

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Runs on every activation. It reapplies access rights, reloads contacts if the Contacts
    ''' window was opened, and reads the selected customer again only when the form was not just
    ''' deactivated.
    ''' </summary>
    Private Sub frmCustomer_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        HandleForms.ActivateButton("Customers")

        ' Coming back from another window keeps the unsaved edits; Load has read the customer.
        Dim blnBack As Boolean = blnDeactivated
        ' Cleared once copied, so the flag only describes the deactivation that came right before
        ' this activation.
        If blnDeactivated = True Then
            blnDeactivated = False
        End If
        ' An acMCust value of "View" turns off Save and Delete and their toolbar twins 9 and 10;
        ' any other value turns them on. cmbCustomers_SelectedIndexChanged may turn Delete off
        ' again afterwards.
        If AccessControl.acMCust = "View" Then
            btnSave.Enabled = False
            btnDelete.Enabled = False

            p_frmMain.tlbMain.Buttons(9).Enabled = False
            p_frmMain.tlbMain.Buttons(10).Enabled = False
        Else
            btnSave.Enabled = True
            btnDelete.Enabled = True
            p_frmMain.tlbMain.Buttons(9).Enabled = True
            p_frmMain.tlbMain.Buttons(10).Enabled = True
        End If
        ' For an existing customer, GetCustomerContacts refills the grid from the database, so
        ' contacts added in the grid but not saved are dropped here.
        If blnNewContacts = True Then
            blnNewContacts = False
            getContacts()
            If cmbCustomers.Text.Trim <> "(New Customer)" Then
                GetCustomerContacts()
            End If
        End If
        p_frmMain.StatusBar1.Panels(0).Text = Me.Text
        ' Shares the selection handler with Load, so the text boxes are loaded from the selected
        ' customer.
        If Not blnBack Then cmbCustomers_SelectedIndexChanged(Me, System.EventArgs.Empty)
    End Sub
    ''' <summary>
    ''' Loads the contacts first, so tblContacts exists before any contact is added. It then fills
    ''' the customer combo, prepares the grid table and applies access rights before showing the
    ''' selected customer.
    ''' </summary>
    Private Sub frmCustomer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Set the display for the Form
        HandleForms.setGBToForm(Me, gbCustomer)

        getContacts()
        CustomersHelp.HelpNamespace = Application.StartupPath() & "\BugTrail.chm"

        If cmbCustomers.Text <> "Y" Then
            ' While Tag is "N", the SelectedIndexChanged events raised by binding the combo do not
            ' call getCustomer. Setting Tag back to "Y" afterwards turns loading on again.
            cmbCustomers.Tag = "N"
            getCustomers()
            cmbCustomers.Tag = "Y"
        End If
        ' The guard keeps a second Load from adding a duplicate column, which DataTable rejects
        ' with an exception.
        If tblSelContacts.Columns.Contains("Contact") = False Then
            tblSelContacts.Columns.Add("Contact")
        End If
        Application.DoEvents()
        If (dtgContacts.DataSource Is Nothing) Then
            dtgContacts.DataSource = tblSelContacts
        End If
        setDGStyles()
        If AccessControl.acMCust = "View" Then
            btnSave.Enabled = False
            btnDelete.Enabled = False

            p_frmMain.tlbMain.Buttons(9).Enabled = False
            p_frmMain.tlbMain.Buttons(10).Enabled = False
        Else
            btnSave.Enabled = True
            btnDelete.Enabled = True
            p_frmMain.tlbMain.Buttons(9).Enabled = True
            p_frmMain.tlbMain.Buttons(10).Enabled = True
        End If
        cmbCustomers_SelectedIndexChanged(Me, System.EventArgs.Empty)

    End Sub
    Private Sub frmCustomer_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate
        blnDeactivated = True
    End Sub

    ''' <summary>
    ''' Toolbar button 10 always follows btnDelete's Enabled state, so code only needs to set the
    ''' form button.
    ''' </summary>
    Private Sub btnDelete_EnabledChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.EnabledChanged
        p_frmMain.tlbMain.Buttons(10).Enabled = btnDelete.Enabled
    End Sub

    ''' <summary>
    ''' Toolbar button 9 follows btnSave in the same way.
    ''' </summary>
    Private Sub btnSave_EnabledChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.EnabledChanged
        p_frmMain.tlbMain.Buttons(9).Enabled = btnSave.Enabled
    End Sub

    ''' <summary>
    ''' The flag is set before opening, so the Activated that follows the return reloads the contact
    ''' lists.
    ''' </summary>
    Private Sub btnContacts_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnContacts.Click
        blnNewContacts = True
        HandleForms.openForm("Contacts", CType(MdiParent, frmMain), False)

    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        p_frmCustomer = Nothing
        Me.Close()
    End Sub

    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Save()
    End Sub
    ''' <summary>
    ''' Needs a customer name and a chosen contact that is not yet in the grid. The stored name is
    ''' copied from the tblContacts row that matches the combo text, quoted in single quotes in the
    ''' filter.
    ''' </summary>
    Private Sub btnAddContact_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddContact.Click
        If txtCustomer.Text.Trim <> "" Then
            If cmbContact.Text.ToString.Trim <> "" Then
                If tblSelContacts.Select("contact='" & cmbContact.Text & "'").Length <= 0 Then
                    Dim drNewRow As DataRow
                    drNewRow = tblSelContacts.NewRow()
                    Dim myRow() As DataRow = tblContacts.Select("contact='" & cmbContact.Text & "'")
                    drNewRow("contact") = myRow(0)("contact")
                    ' A Mono DataGrid that gets the first row of its bound table no longer moves its
                    ' current row on clicks, so rows are added unbound, as in GetCustomerContacts.
                    dtgContacts.DataSource = Nothing
                    tblSelContacts.Rows.Add(drNewRow)
                    dtgContacts.DataSource = tblSelContacts
                Else
                    MessageBox.Show(cmbContact.Text & " is already attached to " & txtCustomer.Text.Trim, p_Message)
                End If
            Else
                MessageBox.Show("Select a contact to add. If there are no contacts, create a new contact to add", p_Message)
            End If
            cmbContact.Focus()
        Else
            MessageBox.Show("Select a customer from the list or give a new customer name to add contact", p_Message)
            txtCustomer.Focus()
        End If

    End Sub
    Private Sub btnDeletecontact_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDeletecontact.Click
        If tblSelContacts.Rows.Count > 0 Then
            ' Removes the row at the grid's current row index. With an empty table, nothing
            ' happens.
            Dim drRow As DataRow = tblSelContacts.Rows(dtgContacts.CurrentRowIndex)
            ' Unbound while the row goes, as on adding: a bound Mono DataGrid kept the removed row's number.
            dtgContacts.DataSource = Nothing
            tblSelContacts.Rows.Remove(drRow)
            dtgContacts.DataSource = tblSelContacts
        End If
    End Sub
    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        PermanentCustomerDelete()
    End Sub
    ''' <summary>
    ''' Clears the form for a new customer. A CustomerId of 0 marks that nothing is stored yet, but
    ''' Save picks its insert or update branch from the combo text.
    ''' </summary>
    Private Sub Add()
        tblSelContacts.Clear()
        dtgContacts.DataSource = tblSelContacts
        txtAddress.Text = ""
        txtFax.Text = ""
        txtPhone.Text = ""
        txtCustomer.Text = ""
        CustomerId = 0
        cmbCustomers.Focus()
    End Sub
    ''' <summary>
    ''' Returns True to stop the save. Only an apostrophe in the customer name blocks it.
    ''' Apostrophes in phone, address and fax are doubled in the text boxes so they fit in an SQL
    ''' string literal: "O'Hara St" becomes "O''Hara St", and getCustomer turns it back when
    ''' reading.
    ''' </summary>
    Private Function CheckFields() As Boolean
        CheckFields = False
        If Not CType(txtCustomer.Text.IndexOf("'", 0) = -1, Boolean) Then
            MessageBox.Show(p_SplChrMsg, p_Message)
            txtCustomer.Focus()
            CheckFields = True
            Exit Function
        End If
        If Not CType(txtPhone.Text.IndexOf("'", 0) = -1, Boolean) Then txtPhone.Text = txtPhone.Text.Replace("'", "''")
        If Not CType(txtAddress.Text.IndexOf("'", 0) = -1, Boolean) Then txtAddress.Text = txtAddress.Text.Replace("'", "''")
        If Not CType(txtFax.Text.IndexOf("'", 0) = -1, Boolean) Then txtFax.Text = txtFax.Text.Replace("'", "''")

    End Function


    ''' <summary>
    ''' Adds a single table style whose preferred width of 400 applies to every column of the
    ''' contacts grid.
    ''' </summary>
    Private Sub setDGStyles()
        Dim tblStyleCon As New DataGridTableStyle
        tblStyleCon.PreferredColumnWidth = 400
        dtgContacts.TableStyles.Add(tblStyleCon)
    End Sub

    ''' <summary>
    ''' Picking "(New Customer)" clears the form and disables Delete. Any other entry loads only
    ''' while Tag is "Y", so refills by getCustomers are skipped. Delete is turned on only for
    ''' "Full" access and otherwise keeps its earlier state.
    ''' </summary>
    Private Sub cmbCustomers_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbCustomers.SelectedIndexChanged
        If cmbCustomers.Text.ToString = "(New Customer)" Then
            Add()
            p_frmMain.tlbMain.Buttons(10).Enabled = False
            btnDelete.Enabled = False
        Else
            If CStr(cmbCustomers.Tag) = "Y" Then
                getCustomer()
                If AccessControl.acMCust = "Full" Then
                    btnDelete.Enabled = True
                    p_frmMain.tlbMain.Buttons(10).Enabled = True
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returning False stops the form from treating Alt-key mnemonics as button presses.
    ''' ProcessDialogChar maps plain letters to buttons instead.
    ''' </summary>
    Protected Overrides Function ProcessMnemonic(ByVal charCode As Char) As Boolean
        Return False
    End Function
    Protected Overrides Function ProcessDialogChar(ByVal charCode As Char) As Boolean
        ' The letters s, d and t run Save, Delete and Contacts when those buttons are enabled and
        ' fall through to the default False result. Only c returns True.
        Select Case charCode.ToString.ToLower
            Case "s"
                If btnSave.Enabled Then btnSave_Click(Me, System.EventArgs.Empty)
            Case "c"
                If btnClose.Enabled Then btnClose_Click(Me, System.EventArgs.Empty)
                btnClose_Click(Me, System.EventArgs.Empty)
                Return True
            Case "d"
                If btnDelete.Enabled Then btnDelete_Click(Me, System.EventArgs.Empty)
            Case "t"
                If btnContacts.Enabled Then btnContacts_Click(Me, System.EventArgs.Empty)
        End Select
    End Function
    Private Sub getCustomer()
        '---------------------------------------------------------------------------------------------
        ' This proc does the validation for the selected client and loads the data if it is a 
        ' valid client
        '---------------------------------------------------------------------------------------------
        If CStr(cmbCustomers.Tag) = "Y" Then
            Dim dTable As DataTable
            ' Finds the row by the combo's display text, with apostrophes doubled for the SQL
            ' literal. When no row is found, only CustomerId becomes 0 and the text boxes keep
            ' their old values.
            Dim sSql As String = "select * from tblCustomer where customer='" & cmbCustomers.Text.Replace("'", "''") & "'"

            dTable = sConnection.getTable(sSql)
            If Not dTable Is Nothing Then
                If dTable.Rows.Count > 0 Then
                    CustomerId = Convert.ToDecimal(dTable.Rows(0).Item("CustomerId"))
                    ' A DBNull field is detected by its type name and shown as an empty string.
                    ' Address, phone and fax also turn doubled apostrophes back into single ones.
                    txtCustomer.Text = If(dTable.Rows(0).Item("Customer").GetType.FullName.ToString = "System.DBNull", "", dTable.Rows(0).Item("Customer").ToString)
                    txtAddress.Text = If(dTable.Rows(0).Item("Address").GetType.FullName.ToString = "System.DBNull", "", dTable.Rows(0).Item("Address").ToString.Replace("''", "'"))
                    txtPhone.Text = If(dTable.Rows(0).Item("phone").GetType.FullName.ToString = "System.DBNull", "", dTable.Rows(0).Item("phone").ToString.Replace("''", "'"))
                    txtFax.Text = If(dTable.Rows(0).Item("Fax").GetType.FullName.ToString = "System.DBNull", "", dTable.Rows(0).Item("Fax").ToString.Replace("''", "'"))
                    GetCustomerContacts()
                Else
                    CustomerId = 0
                End If
            Else
                CustomerId = 0
            End If
        End If
    End Sub
    Private Sub GetCustomerContacts()
        ' Only the first selected column, Contact, is copied into tblSelContacts. The grid is
        ' unbound while the table is cleared and refilled, then bound again.
        Dim sSql As String = "select Contact,Phone,Email from CustContacts where CustomerId=" & CustomerId.ToString
        Dim iLoop As Integer
        dtgContacts.DataSource = Nothing
        If Not tblSelContacts Is Nothing Then
            tblSelContacts.Clear()
        End If
        Dim ds As DataTable = sConnection.getTable(sSql)
        For iLoop = 0 To ds.Rows.Count - 1
            Dim drNewRow As DataRow
            drNewRow = tblSelContacts.NewRow()
            drNewRow(0) = ds.Rows(iLoop)(0)
            tblSelContacts.Rows.Add(drNewRow)
        Next iLoop
        dtgContacts.DataSource = tblSelContacts
    End Sub
    Private Function getCustomerId(ByVal cust As String) As Decimal
        Dim dTable As DataTable
        ' Looks up the customer by the combo's current text and returns its id, or 0 when the
        ' query gives no table or no row. Save uses it to confirm the selected customer still
        ' exists.
        Dim sSql As String = "select CustomerId from tblCustomer where customer='" & cmbCustomers.Text.Replace("'", "''") & "'"

        dTable = sConnection.getTable(sSql)
        If Not dTable Is Nothing Then
            If dTable.Rows.Count > 0 Then
                Return Convert.ToDecimal(dTable.Rows(0).Item("CustomerId"))
            Else
                Return 0
            End If
        Else
            Return 0
        End If
    End Function
    Private Sub getCustomers()
        '---------------------------------------------------------------------------------------------
        ' This proc loads the data into the combo for the select client 
        '---------------------------------------------------------------------------------------------
        Dim dvw As DataView
        Dim sSql As String
        ' Only customers with MyStatus 'N' are listed. A placeholder row with id 0 and the name
        ' "(New Customer)" is added, and the view is then sorted by name, so the placeholder takes
        ' its sorted place among the customers.
        sSql = "select CustomerId, Customer from tblCustomer where MyStatus='N' order by CustomerId"
        dvw = sConnection.getView(sSql)
        Dim drvNew As DataRowView = dvw.AddNew
        drvNew(0) = 0
        drvNew(1) = "(New Customer)"
        drvNew.EndEdit()
        dvw.Sort = "Customer"
        ' The binding is removed before Items.Clear, because a ListBox-style control does not
        ' allow its Items to be changed while DataSource is set.
        If Not cmbCustomers.DataSource Is Nothing Then Me.cmbCustomers.DataSource = Nothing
        Me.cmbCustomers.Items.Clear()
        cmbCustomers.BeginUpdate()
        cmbCustomers.DataSource = dvw
        cmbCustomers.DisplayMember = "Customer"
        cmbCustomers.ValueMember = "CustomerId"
        cmbCustomers.EndUpdate()

    End Sub
    Private Function getNewCustomerId() As String
        '---------------------------------------------------------------------------------------------
        ' This function creates the new CustomerId
        '---------------------------------------------------------------------------------------------
        Dim dtTemp As DataTable
        Dim sSql As String
        ' The next id is the highest stored id plus one, for example 41 gives "42". With no result
        ' table or an empty tblCustomer (max is DBNull), it returns 1, which becomes "1" under
        ' Option Strict Off.
        sSql = "select max(Customerid) from tblCustomer"
        dtTemp = sConnection.getTable(sSql)
        If dtTemp Is Nothing Then Return 1
        If dtTemp.Rows(0).Item(0).GetType.FullName.ToString = "System.DBNull" Then
            Return 1
        Else
            Return (Decimal.Parse(dtTemp.Rows(0).Item(0).ToString) + 1D).ToString
        End If
    End Function
    Private Sub getContacts()
        '---------------------------------------------------------------------------------------------
        ' This proc loads the data into the combo for the select Contact 
        '---------------------------------------------------------------------------------------------
        Dim dvw As DataView
        ' The view's underlying table is kept in tblContacts, so name lookups work on the same
        ' rows the combo shows.
        dvw = DefectLog.getContacts(False)
        tblContacts = dvw.Table
        If Not cmbContact.DataSource Is Nothing Then Me.cmbContact.DataSource = Nothing
        Me.cmbContact.Items.Clear()
        cmbContact.BeginUpdate()
        cmbContact.DataSource = dvw

        cmbContact.DisplayMember = "Contact"
        cmbContact.EndUpdate()
        cmbContact.Refresh()
    End Sub
    ''' <summary>
    ''' Checks the inputs, then either updates the selected customer or inserts a new one inside a
    ''' transaction. It rewrites the contact links and reloads the combo with Tag "N" before reading
    ''' the customer back.
    ''' </summary>
    Public Sub Save()
        '------------------------------------------------------------------------------------------
        ' Creating or updating the Customer and saving into the database 
        '------------------------------------------------------------------------------------------
        If Not btnSave.Enabled Then Exit Sub

        If txtCustomer.Text.Trim = "" Then
            MessageBox.Show("Enter customer name", p_Message)
            txtCustomer.Focus()
            Exit Sub
        End If
        ' CheckFields may already have doubled apostrophes in phone, address and fax when it
        ' returns False.
        If CheckFields() Then Exit Sub
        ' A True result from CheckUserLog means the user's connection is treated as no longer
        ' valid, and nothing is written.
        If sConnection.CheckUserLog Then
            MessageBox.Show("Your connection is no longer valid" & vbCrLf & "Please contact your system administrator", p_Message)
            Exit Sub
        End If
        Dim Obj_Connection As IDbConnection = sConnection.open_Connection
        Dim sSql As String
        Dim ContactId As Decimal
        Dim iLoop As Integer
        ' The branch is chosen by the combo text. The update path also requires a non-zero
        ' CustomerId and a customer name that still resolves to a stored row.
        If cmbCustomers.Text.ToString <> "(New Customer)" Then
            If CustomerId = 0 Then
                MessageBox.Show("select the customer from the list to edit", p_Message)
                cmbCustomers.Focus()
                Exit Sub
            End If

            If getCustomerId(txtCustomer.Text.Trim) <= 0 Then
                MessageBox.Show("select the customer from the list to edit", p_Message)
                cmbCustomers.Focus()
                Exit Sub
            End If
            iLoop = 0
            Dim dTran As IDbTransaction
            dTran = Obj_Connection.BeginTransaction()
            Try
                sSql = "update tblCustomer set Customer='" & txtCustomer.Text.Trim & "',Phone='" & txtPhone.Text.Trim & "',Address='" & txtAddress.Text.Trim & "',Fax='" & txtFax.Text.Trim & "',MyStatus='N' where CustomerId=" & CustomerId.ToString & ""
                ' When the update reports failure, the transaction is rolled back and Save returns
                ' without a message.
                If Not sConnection.excuteCommand(sSql, Obj_Connection, dTran) Then dTran.Rollback() : Exit Sub
                sSql = ""
                ' Every link for the customer is deleted and then rebuilt from the grid, so
                ' tblSelContacts fully decides the stored links.
                sSql = "delete from tblCustContacts where CustomerId=" & CustomerId.ToString
                sConnection.excuteCommand(sSql, Obj_Connection, dTran)
                iLoop = 0
                While iLoop <= tblSelContacts.Rows.Count - 1
                    ' For a grid row "Ann" whose tblContacts row has 7 in its first column, the
                    ' link (CustomerId, 7) is inserted. If no contact matches, indexing (0)
                    ' throws, and the Catch rolls the whole save back.
                    ContactId = Convert.ToDecimal(tblContacts.Select("contact='" & tblSelContacts.Rows(iLoop).Item(0) & "'")(0).Item(0))
                    sSql = "insert into tblCustContacts (CustomerId, ContactId) values(" & CustomerId.ToString & "," & ContactId.ToString & ")"
                    sConnection.excuteCommand(sSql, Obj_Connection, dTran)
                    iLoop += 1
                End While
                dTran.Commit()
                MessageBox.Show("Customer saved", p_Message)
                BTLog.LogThisTransaction("Customer Master", "Updated customer " & txtCustomer.Text.Trim)
                cmbCustomers.Tag = "N"
                getCustomers()
                cmbCustomers.Tag = "Y"
                getCustomer()
                cmbCustomers.Focus()
            Catch
                dTran.Rollback()
                MessageBox.Show("Customer could not be saved this time", p_Message)
            End Try
        Else 'create the new customer 

            ' FindStringExact ignores case, so "acme" is rejected when "Acme" is listed. Passing
            ' -1 makes it search from the first item.
            If cmbCustomers.FindStringExact(txtCustomer.Text.Trim, -1) <> -1 Then
                MessageBox.Show("this customer already exist", p_Message)
                txtCustomer.Focus()
                Exit Sub
            End If

            ' The new id is taken before the transaction starts, from the highest id stored at
            ' that moment.
            CustomerId = Convert.ToDecimal(getNewCustomerId)
            iLoop = 0
            Dim dTran As IDbTransaction
            dTran = Obj_Connection.BeginTransaction
            Try
                sSql = "insert into tblCustomer (CustomerId,Customer,Address,phone,Fax,MyStatus) values(" & CustomerId.ToString & ",'" & txtCustomer.Text.Trim & "','" & txtAddress.Text.Trim & "','" & txtPhone.Text.Trim & "','" & txtFax.Text.Trim & "','N')"
                ' As on update, a failed insert rolls back and returns without a message.
                If Not sConnection.excuteCommand(sSql, Obj_Connection, dTran) Then dTran.Rollback() : Exit Sub
                iLoop = 0
                While iLoop <= tblSelContacts.Rows.Count - 1
                    ContactId = Convert.ToDecimal(tblContacts.Select("contact='" & tblSelContacts.Rows(iLoop).Item(0) & "'")(0).Item(0))
                    sSql = ""
                    sSql = "insert into tblCustContacts (CustomerId, ContactId) values(" & CustomerId.ToString & "," & ContactId.ToString & ")"
                    sConnection.excuteCommand(sSql, Obj_Connection, dTran)
                    iLoop += 1
                End While
                dTran.Commit()
                MessageBox.Show("New Customer saved", p_Message)
                BTLog.LogThisTransaction("Customer Master", "Added new customer " & txtCustomer.Text.Trim)
                cmbCustomers.Tag = "N"
                getCustomers()
                cmbCustomers.Tag = "Y"
                getCustomer()
                cmbCustomers.Focus()
            Catch
                dTran.Rollback()
                MessageBox.Show("Customer could not be saved this time", p_Message)
            End Try

        End If
    End Sub
    Public Sub PermanentCustomerDelete()
        '----------------------------------------------------------------------------------------------------
        ' Deletes the customer from the Database.
        '----------------------------------------------------------------------------------------------------
        If Not btnDelete.Enabled Then Exit Sub
        ' The "(New Customer)" placeholder has no stored row, so it cannot be deleted.
        If cmbCustomers.Text = "(New Customer)" Then
            MessageBox.Show("Select a customer from the list to delete", p_Message)
            cmbCustomers.Focus()
            Exit Sub
        End If
        Dim sMsg As String = "Deleting a customer will also delete all the associations with projects." & vbCrLf & "Delete Now?"
        If MessageBox.Show(sMsg, "Confirm customer deletion", MessageBoxButtons.OKCancel) = DialogResult.Cancel Then
            cmbCustomers.Focus()
            Exit Sub
        End If
        Dim sSql As String
        Dim Obj_Connection As IDbConnection
        Dim dTrans As IDbTransaction = Nothing

        Obj_Connection = sConnection.open_Connection
        ' Projects are detached, links deleted and the customer deleted in one transaction. Only a
        ' failure of the final delete throws on purpose to force the rollback, though any
        ' exception also reaches the Catch.
        Try
            dTrans = Obj_Connection.BeginTransaction()

            ' Projects are kept, but their CustomerId is set to 0 so that no project refers to the
            ' deleted customer.
            sSql = "Update tblProjects set CustomerId = 0 where CustomerId = " & CustomerId.ToString
            sConnection.excuteCommand(sSql, Obj_Connection, dTrans)

            sSql = "Delete from tblCustContacts where CustomerId = " & CustomerId.ToString
            sConnection.excuteCommand(sSql, Obj_Connection, dTrans)

            sSql = "Delete from tblCustomer where CustomerId = " & CustomerId.ToString
            If Not sConnection.excuteCommand(sSql, Obj_Connection, dTrans) Then Throw New DataException(sSql)

            Application.DoEvents()
            dTrans.Commit()
            MessageBox.Show("Customer deleted successfully", p_Message)
            BTLog.LogThisTransaction("Customer Master", "Deleted customer " & txtCustomer.Text.Trim)

        Catch
            dTrans.Rollback()
            MessageBox.Show("Customer could not be deleted this time", p_Message)
        End Try
        ' Reached after both a commit and a rollback, because the Catch does not rethrow. The
        ' lists are then reloaded from the database in either case.
        Obj_Connection.Close()
        getCustomers()
        getProjects(False)
        Application.DoEvents()
        getCustomer()
        cmbCustomers.Focus()
    End Sub
End Class
