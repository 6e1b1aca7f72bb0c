' Shows three pie charts of defect counts, broken down by defect type, severity and defect status,
' for the project, module, program and filter values chosen in this form's combo boxes. Loading
' fills the project, module and program cascade and the lookup lists. Each lookup list gets an
' extra "All" entry. The show button builds one SQL query from the filters and fetches the
' matching rows. It then counts them per lookup value into paired hashtables. Each count is scaled
' to degrees, and the three draw routines paint the slices into 300x300 bitmaps with a legend of
' up to 15 colour and text labels per chart.
Imports System.Drawing.Drawing2D

Public Class frmNewCharts
    ''' <summary>
    ''' Holds the ProjectStatus value read for the current user, which decides whether the project
    ''' list comes from all projects or from the user's own project table.
    ''' </summary>
    Private StrUpStatus As String
    ''' <summary>
    ''' Set whenever the form loses focus, so the next activation reloads every combo list and
    ''' clears the charts.
    ''' </summary>
    Private blnDeactivate As Boolean
    ''' <summary>
    ''' Keyed by defect type name: it first holds each count as a string, then the slice angle in
    ''' degrees, and it is set to Nothing after drawing, so it must be recreated before each run.
    ''' </summary>
    Private DTDictionary As New Hashtable
    ''' <summary>
    ''' Keyed by defect type name, it keeps the raw count as a string for legend text and
    ''' percentages after DTDictionary has been turned into angles.
    ''' </summary>
    Private DTIntValues As New Hashtable
    ''' <summary>
    ''' Same role as DTDictionary but for severities; counts become degrees and the table is
    ''' released after drawing.
    ''' </summary>
    Private SevDictionary As New Hashtable
    ''' <summary>
    ''' Raw severity counts as strings, used for the severity legend values and percentages.
    ''' </summary>
    Private SevIntValues As New Hashtable
    ''' <summary>
    ''' Same role as DTDictionary but for defect statuses; counts become degrees and the table is
    ''' released after drawing.
    ''' </summary>
    Private DSDictionary As New Hashtable
    ''' <summary>
    ''' Raw defect status counts as strings, used for the status legend values and percentages.
    ''' </summary>
    Private DSIntValues As New Hashtable

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Clears the shared form reference so nothing keeps pointing at this instance once it closes.
    ''' </summary>
    Private Sub frmNewCharts_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        p_frmNewCharts = Nothing
    End Sub
    ''' <summary>
    ''' InitializeMe loads every list before focus moves to the project combo.
    ''' </summary>
    Private Sub frmNewCharts_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InitializeMe()
        cmbProject.Focus()

    End Sub
    ''' <summary>
    ''' Toolbar buttons are disabled again on each activation because the main form's toolbar is
    ''' shared with other forms.
    ''' </summary>
    Private Sub frmNewCharts_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        SetAccessControl()
        ' The reload runs only after a real deactivation, not on the first activation that follows
        ' Load, because InitializeMe has already filled the lists at that point.
        If blnDeactivate Then
            blnDeactivate = False
            GetComboData()
        End If
        ' The main form's first status bar panel shows this form's caption while it is active.
        p_frmMain.StatusBar1.Panels(0).Text = Me.Text

    End Sub
    Private Sub frmNewCharts_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate
        blnDeactivate = True
    End Sub
    ''' <summary>
    ''' Runs the checks in order and stops at the first failure, focusing the offending control: a
    ''' valid connection, a project, a module, a program, and a sensible date range. Only after all
    ''' of them pass does it query and draw.
    ''' </summary>
    Private Sub btnShowGraphs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowGraphs.Click
        If sConnection.CheckUserLog Then
            MessageBox.Show("Your connection is no longer valid" & vbCrLf & "Please contact your system administrator", p_Message)
            Exit Sub
        End If
        If cmbProject.Text.Trim = "" Then
            MessageBox.Show("Select a project from the list", p_Message)
            cmbProject.Focus()
            Exit Sub
        End If
        If cmbModule.Text.Trim = "" Then
            MessageBox.Show("Select a module from the list", p_Message)
            cmbModule.Focus()
            Exit Sub
        End If
        If cmbProgram.Text.Trim = "" Then
            MessageBox.Show("Select a program from the list", p_Message)
            cmbProgram.Focus()
            Exit Sub
        End If
        ' The range is compared only when both pickers are checked; with one side unchecked, that
        ' side is simply left out of the query.
        If dtpFromDt.Checked = True And dtpToDt.Checked = True Then
            If dtpFromDt.Value > dtpToDt.Value Then
                MessageBox.Show("From date cannot be greater than To date", p_Message)
                dtpFromDt.Focus()
                Exit Sub
            End If
        End If
        Dim sSqlSelect As String
        Dim dt As New DataTable("Document")

        sSqlSelect = getQuery()

        ' The query aliases the columns as Type, Severity and Status, which are the exact field
        ' names getResult filters on for the three charts.
        dt = sConnection.getTable(sSqlSelect)
        ' Each draw routine clears its degree table and sets it to Nothing, and Hashtable.Add
        ' throws on a key that is already present. All six tables are therefore rebuilt empty
        ' before every run, so the per-category Add calls start from nothing.
        If SevDictionary IsNot Nothing Then
            SevDictionary.Clear()
            SevDictionary = Nothing
        End If
        SevDictionary = New Hashtable

        If DTDictionary IsNot Nothing Then
            DTDictionary.Clear()
            DTDictionary = Nothing
        End If
        DTDictionary = New Hashtable

        If DSDictionary IsNot Nothing Then
            DSDictionary.Clear()
            DSDictionary = Nothing
        End If
        DSDictionary = New Hashtable

        If DTIntValues IsNot Nothing Then
            DTIntValues.Clear()
            DTIntValues = Nothing
        End If
        DTIntValues = New Hashtable

        If SevIntValues IsNot Nothing Then
            SevIntValues.Clear()
            SevIntValues = Nothing
        End If
        SevIntValues = New Hashtable

        If DSIntValues IsNot Nothing Then
            DSIntValues.Clear()
            DSIntValues = Nothing
        End If
        DSIntValues = New Hashtable

        ' Hides old images and legend labels so a run with fewer categories, or with no rows,
        ' leaves no stale slices behind.
        ClearGraphs()

        ' A null table and a table with zero rows give the same message; the charts then stay
        ' cleared.
        If Not (dt Is Nothing) Then
            If dt.Rows.Count > 0 Then
                ' The three calls fill PictureBox1 with defect types, PictureBox2 with severities
                ' and PictureBox3 with statuses, each using the same fetched rows.
                NewDrawPieDefectType(dt, "DefectType")
                NewDrawPieDefectType(dt, "Severity")
                NewDrawPieDefectType(dt, "DefectStatus")
            Else
                MessageBox.Show("The search did not return data to show", p_Message)
            End If
        Else
            MessageBox.Show("The search did not return data to show", p_Message)
        End If
        cmbProject.Focus()

    End Sub
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Closing also raises the Closing handler, which clears the same reference.
        Close()
        p_frmNewCharts = Nothing
    End Sub

#Region " Combobox control "
    Private Sub cmbProject_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbProject.SelectedIndexChanged
        ' SelectedIndex is -1 while the list is being rebound or is empty; in that case the module
        ' list is left as it is.
        If cmbProject.SelectedIndex <> -1 Then
            fillModules()
        End If
    End Sub
    Private Sub cmbModule_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbModule.SelectedIndexChanged
        ' As with projects, a cleared selection does not reload programs.
        If cmbModule.SelectedIndex <> -1 Then
            fillPrograms()
        End If
    End Sub
    ''' <summary>
    ''' Rebinds the project combo to the full project list, sorted by name, with Id as the value
    ''' that fillModules puts into its module query.
    ''' </summary>
    Private Sub fillProjects()
        Dim vwProjects As DataView
        vwProjects = DefectLog.getProjects(False)
        vwProjects = Nothing
        vwProjects = DefectLogNew.getProjects()
        ' The old binding is dropped before rebinding so that the items can be cleared.
        If Not (cmbProject.DataSource Is Nothing) Then
            cmbProject.DataSource = Nothing
            cmbProject.Items.Clear()
            cmbProject.Refresh()
        End If

        ' While Tag is "N", the SelectedIndexChanged events raised by rebinding reach fillModules,
        ' which exits at once. The caller triggers the cascade explicitly after Tag returns to
        ' "Y".
        cmbProject.Tag = "N"
        If Not (vwProjects Is Nothing) Then
            vwProjects.Sort = "Project"       'Define Default Sort Order on the View.
            cmbProject.BeginUpdate()
            cmbProject.DataSource = vwProjects
            cmbProject.DisplayMember = "Project"
            cmbProject.ValueMember = "Id"
            cmbProject.EndUpdate()
        End If
        cmbProject.Tag = "Y"
    End Sub
    ''' <summary>
    ''' Loads only the projects linked to the logged-in user, with MyStatus 'N', from the
    ''' UserProjects table. A single quote in the user name is doubled so it stays inside the SQL
    ''' literal.
    ''' </summary>
    Private Sub GetUserProjectsFromTable()
        Dim vwProjects As DataView
        vwProjects = sConnection.getView("Select * from UserProjects where MyStatus = 'N' And UserName = '" & Replace(p_UserName, "'", "''") & "'")
        If Not (vwProjects Is Nothing) Then
            If Not (cmbProject.DataSource Is Nothing) Then
                cmbProject.DataSource = Nothing
            End If
            cmbProject.Items.Clear()
            ' The same "N" guard as in fillProjects blocks fillModules while the data source
            ' changes.
            cmbProject.Tag = "N"
            vwProjects.Sort = "Project"
            cmbProject.BeginUpdate()
            cmbProject.DataSource = vwProjects
            cmbProject.DisplayMember = "Project"
            cmbProject.ValueMember = "Id"
            cmbProject.EndUpdate()
            cmbProject.Tag = "Y"

        End If
        vwProjects = Nothing

    End Sub

    ''' <summary>
    ''' Fills the module combo for the selected project, adds a "(Select All)" row with id "0", and
    ''' then cascades straight into the program list.
    ''' </summary>
    Private Sub fillModules()
        Dim sSelect As String
        Dim dt As DataTable
        Dim dr As DataRow
        ' Exits while the project combo is being rebound, because SelectedValue is not yet
        ' meaningful then.
        If CType(cmbProject.Tag, String) = "N" Then Exit Sub
        sSelect = "Select ModuleId, Module from tblModule Where ProjectId = '" & cmbProject.SelectedValue & "'"

        dt = sConnection.getTable(sSelect)
        cmbModule.BeginUpdate()
        If Not (dt Is Nothing) Then
            ' The extra row is what getQuery recognises, case-insensitively, as meaning no module
            ' filter.
            dr = dt.NewRow
            dr(0) = "0"
            dr(1) = "(Select All)"
            dt.Rows.Add(dr)
            ' The combo binds to the table's DefaultView, so this sort decides display order; the
            ' row with id 0 comes first when the real ids sort after "0".
            dt.DefaultView.Sort = "ModuleId"
        End If
        If Not (cmbModule.DataSource Is Nothing) Then
            cmbModule.DataSource = Nothing
            cmbModule.Items.Clear()
            cmbModule.Refresh()
        End If
        ' The "N" guard stops fillPrograms from running on the half-bound list raised by the
        ' DataSource change.
        cmbModule.Tag = "N"
        If Not (dt Is Nothing) Then
            cmbModule.DataSource = dt
            cmbModule.DisplayMember = "Module"
            cmbModule.ValueMember = "ModuleId"
        End If
        cmbModule.Tag = "Y"
        cmbModule.EndUpdate()
        ' Called by hand because selection events during binding were ignored; this loads programs
        ' for whatever module ended up selected.
        cmbModule_SelectedIndexChanged(Me, System.EventArgs.Empty)
        dt = Nothing
        dr = Nothing
    End Sub
    ''' <summary>
    ''' Fills the program combo for the selected module, adding a "(Select All)" row with id "0"
    ''' that getQuery treats as no program filter.
    ''' </summary>
    Private Sub fillPrograms()
        Dim sSelect As String
        Dim dt As DataTable
        Dim dr As DataRow
        ' The module combo's Tag guard stops a reload while modules are still being bound.
        If CType(cmbModule.Tag, String) = "N" Then Exit Sub
        sSelect = "Select ProgramId, Program from tblProgram Where ModuleId = '" & cmbModule.SelectedValue & "'"

        dt = sConnection.getTable(sSelect)
        cmbProgram.BeginUpdate()
        If Not (dt Is Nothing) Then
            dr = dt.NewRow
            dr(0) = "0"
            dr(1) = "(Select All)"
            dt.Rows.Add(dr)
            dt.DefaultView.Sort = "ProgramId"
        End If

        ' When the query returns no table, the program combo keeps its previous list; otherwise
        ' the table always holds at least the added "(Select All)" row.
        If Not (dt Is Nothing) Then
            If dt.Rows.Count <> 0 Then
                If Not (cmbProgram.DataSource Is Nothing) Then
                    cmbProgram.DataSource = Nothing
                    cmbProgram.Items.Clear()
                    cmbProgram.Refresh()
                End If

                cmbProgram.DataSource = dt
                cmbProgram.DisplayMember = "Program"
                cmbProgram.ValueMember = "ProgramId"
            End If
        End If

        cmbProgram.EndUpdate()
        dt = Nothing
    End Sub
    ''' <summary>
    ''' Binds the raised-by combo to user names whose MyStatus is 'N' or 'R', sorted by name in the
    ''' view, although the SQL orders them by id.
    ''' </summary>
    Private Sub fillUsers()
        Dim vwUsers As DataView
        Dim strSelect As String

        strSelect = "select UserName from tblUserMaster where MyStatus='N' or MyStatus='R' order by UserId"

        vwUsers = sConnection.getView(strSelect)

        If Not (vwUsers Is Nothing) Then
            vwUsers.Sort = "UserName"
            If Not (cmbRaisedby.DataSource Is Nothing) Then
                cmbRaisedby.DataSource = Nothing
                cmbRaisedby.Items.Clear()
            End If

            cmbRaisedby.BeginUpdate()
            cmbRaisedby.DataSource = vwUsers
            cmbRaisedby.DisplayMember = "UserName"
            cmbRaisedby.EndUpdate()
            cmbRaisedby.Refresh()
            ' FindString matches the first entry starting with "All", case-insensitively. If there
            ' is none it returns -1, which leaves nothing selected.
            cmbRaisedby.SelectedIndex = cmbRaisedby.FindString("All")
        End If

    End Sub
#End Region


    ''' <summary>
    ''' Counts the rows of the fetched table whose column fldName equals typeName, using a
    ''' DataTable.Select filter expression. Single quotes are doubled so a name such as O'Neil stays
    ''' one literal. For example, three rows with Type = "UI" return 3.
    ''' </summary>
    Private Function getResult(ByVal typeName As String, ByVal fldName As String, ByVal dt As DataTable) As Integer

        Dim p1() As DataRow

        p1 = dt.Select(fldName & "='" & typeName.Replace("'", "''") & "'")

        If p1 Is Nothing Then
            Return 0
        End If

        Return p1.Length

    End Function

    ''' <summary>
    ''' Builds the same filtered defect query as getQuery with the WHERE clause written inline. It
    ''' skips module and program when their text is "[select all]". Dates are appended with the
    ''' DateTime's default string conversion rather than a fixed format.
    ''' </summary>
    Private Function getQuery1() As String
        Dim sSqlSelect As String

        sSqlSelect = "select Project,Module,Program,DefectId as 'Defect Id',username as 'Raised By',DefectPriority as 'Priority'," _
                        & "DefectSeviarity as 'Severity',Defecttype as 'Type',ReportedDt as 'Reported Dt',Reproducible,Remarks as 'Steps'," _
                        & "DStatus as 'Status' from DocumentWOImages where project='" & cmbProject.Text.Trim.Replace("'", "''") & "'"

        If cmbModule.Text.Trim.ToLower <> "[select all]" Then
            sSqlSelect = sSqlSelect & " and module='" & cmbModule.Text.Trim.Replace("'", "''") & "'"
        End If

        If cmbProgram.Text.Trim.ToLower <> "[select all]" Then
            sSqlSelect = sSqlSelect & " and program='" & cmbProgram.Text.Trim.Replace("'", "''") & "'"
        End If

        If cmbRaisedby.Text.Trim.ToLower <> "all" Then
            sSqlSelect = sSqlSelect & " and username='" & cmbRaisedby.Text.Trim.Replace("'", "''") & "'"
        End If
        If cmbDefectPriority.Text.Trim.ToLower <> "all" Then
            sSqlSelect = sSqlSelect & " and DefectPriority='" & cmbDefectPriority.Text.Trim.Replace("'", "''") & "'"
        End If
        If cmbDefectSeverity.Text.Trim.ToLower <> "all" Then
            sSqlSelect = sSqlSelect & " and DefectSeviarity='" & cmbDefectSeverity.Text.Trim.Replace("'", "''") & "'"
        End If
        If cmbDefecttype.Text.Trim.ToLower <> "all" Then
            sSqlSelect = sSqlSelect & " and Defecttype='" & cmbDefecttype.Text.Trim.Replace("'", "''") & "'"
        End If
        If dtpFromDt.Checked = True Then
            sSqlSelect = sSqlSelect & " and expReportedDt >= '" & dtpFromDt.Value & "'"
        End If
        If dtpToDt.Checked = True Then
            sSqlSelect = sSqlSelect & " and expReportedDt <= '" & dtpToDt.Value & "'"
        End If

        If cmbReproducible.Text.Trim.ToLower <> "all" Then
            sSqlSelect = sSqlSelect & " and reproducible='" & cmbReproducible.Text.Trim.Replace("'", "''") & "'"
        End If
        If cmbDefectStatus.Text.Trim.ToLower <> "all" Then
            sSqlSelect = sSqlSelect & " and DStatus='" & cmbDefectStatus.Text.Trim.Replace("'", "''") & "'"
        End If

        sSqlSelect = sSqlSelect & " and status='N'"

        Return sSqlSelect

    End Function
    ''' <summary>
    ''' Builds the query behind the charts. Every optional filter is added only when its combo text
    ''' is not the "All" or "(Select All)" entry, and each text is trimmed and has its quotes
    ''' doubled.
    ''' </summary>
    Private Function getQuery() As String
        Dim sSqlSelect As String
        Dim sSqlWhere As String

        sSqlSelect = "select Project,Module,Program,DefectId as 'Defect Id',username as 'Raised By',DefectPriority as 'Priority'," _
                        & "DefectSeviarity as 'Severity',Defecttype as 'Type',expReportedDt as 'Reported Dt',Reproducible,Remarks as 'Steps'," _
                        & "DStatus as 'Status' from DocumentWOImages "

        ' Each condition ends in " and ", and the closing "status='N'" clause always follows, so
        ' the WHERE clause never ends on a dangling "and". For example, project P with module M
        ' gives: Where project='P' And  module='M' and  status='N'.
        sSqlWhere = "Where project='" & cmbProject.Text.Trim.Replace("'", "''") & "' And "
        If cmbModule.Text.Trim.ToLower <> "(select all)" Then sSqlWhere = sSqlWhere & " module='" & cmbModule.Text.Trim.Replace("'", "''") & "' and "
        If cmbProgram.Text.Trim.ToLower <> "(select all)" Then sSqlWhere = sSqlWhere & " program='" & cmbProgram.Text.Trim.Replace("'", "''") & "' and "
        If cmbRaisedby.Text.Trim.ToLower <> "all" Then sSqlWhere = sSqlWhere & " username='" & cmbRaisedby.Text.Trim.Replace("'", "''") & "' and "
        If cmbDefectPriority.Text.Trim.ToLower <> "all" Then sSqlWhere = sSqlWhere & " DefectPriority='" & cmbDefectPriority.Text.Trim.Replace("'", "''") & "' and "
        If cmbDefectSeverity.Text.Trim.ToLower <> "all" Then sSqlWhere = sSqlWhere & " DefectSeviarity='" & cmbDefectSeverity.Text.Trim.Replace("'", "''") & "' and "
        If cmbDefecttype.Text.Trim.ToLower <> "all" Then sSqlWhere = sSqlWhere & " Defecttype='" & cmbDefecttype.Text.Trim.Replace("'", "''") & "' and "
        ' Dates are written as yyyy-MM-dd, so the literal does not depend on the machine's
        ' regional date format. Only the date part of each picker is used.
        If dtpFromDt.Checked = True Then sSqlWhere = sSqlWhere & " expReportedDt >= '" & dtpFromDt.Value.ToString("yyyy-MM-dd") & "' and "
        If dtpToDt.Checked = True Then sSqlWhere = sSqlWhere & " expReportedDt <= '" & dtpToDt.Value.ToString("yyyy-MM-dd") & "' and "
        If cmbReproducible.Text.Trim.ToLower <> "all" Then sSqlWhere = sSqlWhere & " reproducible='" & cmbReproducible.Text.Trim.Replace("'", "''") & "' and "
        If cmbDefectStatus.Text.Trim.ToLower <> "all" Then sSqlWhere = sSqlWhere & " DStatus='" & cmbDefectStatus.Text.Trim.Replace("'", "''") & "' and "
        sSqlWhere = sSqlWhere & " status='N'"

        Return sSqlSelect & sSqlWhere

    End Function
    ''' <summary>
    ''' Loads defect types into cmbDefecttype with an "All" row of id 0. NewDrawPieDefectType later
    ''' walks this combo's items from index 1 to build the category list, so the item order here
    ''' decides slice and legend order.
    ''' </summary>
    Private Sub GetDefectTypes()
        Dim sSelect As String
        Dim dt As DataTable
        Dim dr As DataRow

        sSelect = "select DTypeId, DefectType from tblDTypes order by DTypeId"

        dt = sConnection.getTable(sSelect)
        If Not (dt Is Nothing) Then
            dr = dt.NewRow
            dr(0) = 0
            dr(1) = "All"
            dt.Rows.Add(dr)
            ' The combo shows the id-sorted DefaultView, so the "All" row with id 0 is item 0 when
            ' the real ids are positive. The chart loops start at item 1 on that basis.
            dt.DefaultView.Sort = "DTypeId"
            If Not (cmbDefecttype.DataSource Is Nothing) Then
                cmbDefecttype.DataSource = Nothing
            End If
            cmbDefecttype.BeginUpdate()
            cmbDefecttype.DataSource = dt
            cmbDefecttype.DisplayMember = "DefectType"
            cmbDefecttype.Refresh()
            cmbDefecttype.EndUpdate()
            ' Lets pending paint messages run so the form updates between the several lookup
            ' loads.
            Application.DoEvents()

        End If
        dt = Nothing
        dr = Nothing
    End Sub
    ''' <summary>
    ''' Loads severities into cmbDefectSeverity with an "All" row of id 0. The severity chart takes
    ''' its categories from items 1 onward of this combo.
    ''' </summary>
    Private Sub GetSeverities()
        Dim sSelect As String
        Dim dt As DataTable
        Dim dr As DataRow

        sSelect = "select DSeverityId, Severity from tblDSeverities order by DSeverityId "
        dt = sConnection.getTable(sSelect)
        If Not (dt Is Nothing) Then
            dr = dt.NewRow
            dr(0) = 0
            dr(1) = "All"
            dt.Rows.Add(dr)
            dt.DefaultView.Sort = "DSeverityId"
            If Not (cmbDefectSeverity.DataSource Is Nothing) Then
                cmbDefectSeverity.DataSource = Nothing
            End If
            cmbDefectSeverity.BeginUpdate()
            cmbDefectSeverity.DataSource = dt
            cmbDefectSeverity.DisplayMember = "Severity"
            cmbDefectSeverity.Refresh()
            cmbDefectSeverity.EndUpdate()
            Application.DoEvents()

            dt = Nothing
            dr = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Loads defect statuses into cmbDefectStatus with an "All" row of id 0. The status chart takes
    ''' its categories from items 1 onward of this combo.
    ''' </summary>
    Private Sub GetAllDefectStatus()
        Dim sSelect As String
        Dim dt As DataTable
        Dim dr As DataRow

        sSelect = "select DStatusId, DefectStatus from tblDStatus order by DStatusId"

        dt = sConnection.getTable(sSelect)
        If Not (dt Is Nothing) Then
            dr = dt.NewRow
            dr(0) = 0
            dr(1) = "All"
            dt.Rows.Add(dr)
            dt.DefaultView.Sort = "DStatusId"

            If Not (cmbDefectStatus.DataSource Is Nothing) Then
                cmbDefectStatus.DataSource = Nothing
            End If
            cmbDefectStatus.BeginUpdate()
            cmbDefectStatus.DataSource = dt
            cmbDefectStatus.DisplayMember = "DefectStatus"
            cmbDefectStatus.Refresh()
            cmbDefectStatus.EndUpdate()
            Application.DoEvents()
        End If
        dt = Nothing
        dr = Nothing
    End Sub
    ''' <summary>
    ''' Loads priorities into cmbDefectPriority with an "All" row of id 0. Priority is only a query
    ''' filter and has no chart of its own.
    ''' </summary>
    Private Sub GetPriorities()
        Dim sSelect As String
        Dim dt As DataTable
        Dim dr As DataRow

        sSelect = "select DPriorityId, Priority from tblDPriorities order by DPriorityId"

        dt = sConnection.getTable(sSelect)
        If Not (dt Is Nothing) Then
            dr = dt.NewRow
            dr(0) = 0
            dr(1) = "All"
            dt.Rows.Add(dr)
            dt.DefaultView.Sort = "DPriorityId"

            If Not (cmbDefectPriority.DataSource Is Nothing) Then
                cmbDefectPriority.DataSource = Nothing
            End If
            cmbDefectPriority.BeginUpdate()
            cmbDefectPriority.DataSource = dt
            cmbDefectPriority.DisplayMember = "Priority"
            cmbDefectPriority.Refresh()
            cmbDefectPriority.EndUpdate()
            Application.DoEvents()

        End If
        dt = Nothing
        dr = Nothing
    End Sub
    ''' <summary>
    ''' Loads reproducible values into cmbReproducible with an "All" row of id 0. The value is used
    ''' only as a query filter.
    ''' </summary>
    Private Sub GetReproducibles()
        Dim sSelect As String
        Dim dt As DataTable
        Dim dr As DataRow

        sSelect = "select DReproducibleId, Reproducible from tblDReproducibles order by DReproducibleId"
        dt = sConnection.getTable(sSelect)
        If Not (dt Is Nothing) Then
            dr = dt.NewRow
            dr(0) = 0
            dr(1) = "All"
            dt.Rows.Add(dr)
            dt.DefaultView.Sort = "DReproducibleId"

            If Not (cmbReproducible.DataSource Is Nothing) Then
                cmbReproducible.DataSource = Nothing
            End If
            cmbReproducible.BeginUpdate()
            cmbReproducible.DataSource = dt
            cmbReproducible.DisplayMember = "Reproducible"
            cmbReproducible.Refresh()
            cmbReproducible.EndUpdate()
            Application.DoEvents()
        End If
        dt = Nothing
        dr = Nothing
    End Sub
    ''' <summary>
    ''' For the chosen chart, counts the fetched rows per category, using the combo items after the
    ''' "All" entry. It stores each count in both tables, rescales one table to degrees, and calls
    ''' the matching draw routine. The type string also picks which result column getResult reads.
    ''' </summary>
    Private Sub NewDrawPieDefectType(ByVal dt As DataTable, ByVal type As String)
        If dt Is Nothing Then
            Exit Sub
        End If
        If type = "DefectType" Then
            Dim dtsum As Single = 0.0
            ' Every category gets an entry, including those with zero rows, so the legend lists
            ' all types. Duplicate names would make Hashtable.Add throw.
            For intCount As Integer = 1 To cmbDefecttype.Items.Count - 1
                Dim dataRowView1 As DataRowView = cmbDefecttype.Items.Item(intCount)
                Dim DefectTypeName As String = dataRowView1.Item(1).ToString

                Dim DefectCount As Integer
                DefectCount = getResult(DefectTypeName, "Type", dt)
                DTDictionary.Add(DefectTypeName, DefectCount.ToString)
                DTIntValues.Add(DefectTypeName, DefectCount.ToString)

            Next

            Dim sndIter1 As IEnumerator
            Dim defaultValues1 As System.Collections.ICollection
            defaultValues1 = DTDictionary.Values
            sndIter1 = defaultValues1.GetEnumerator()

            ' Sums the counts across all categories; the sum is a Single so that the division that
            ' follows is floating point.
            While sndIter1.MoveNext()
                dtsum += Convert.ToInt32(sndIter1.Current)
            End While

            ' Turns each count into a sweep angle: count * 360 / total. For counts 3, 1 and 0 the
            ' total is 4, giving 270, 90 and 0 degrees. If the total is 0, every entry becomes
            ' 0/0, which is NaN, and the draw routine treats that as 0.
            For intCount As Integer = 1 To cmbDefecttype.Items.Count - 1
                Dim sndDataRowView1 As DataRowView = cmbDefecttype.Items.Item(intCount)
                Dim sndDefectTypeName As String = sndDataRowView1.Item(1).ToString
                DTDictionary.Item(sndDefectTypeName) = (Convert.ToInt32(DTDictionary.Item(sndDefectTypeName)) * 360) / dtsum
            Next

            NewDrawGraphDefectType()

        ElseIf type = "Severity" Then

            ' Same counting and scaling as the defect type branch, but over cmbDefectSeverity
            ' items and the Severity result column.
            Dim dtsum As Single = 0.0

            Dim DefectCount As Integer
            For intCount As Integer = 1 To cmbDefectSeverity.Items.Count - 1
                DefectCount = getResult(CType(cmbDefectSeverity.Items.Item(intCount), DataRowView).Item(1).ToString, "Severity", dt)
                SevDictionary.Add(CType(cmbDefectSeverity.Items.Item(intCount), DataRowView).Item(1).ToString, DefectCount.ToString)
                SevIntValues.Add(CType(cmbDefectSeverity.Items.Item(intCount), DataRowView).Item(1).ToString, DefectCount.ToString)

            Next

            Dim sndIter1 As IEnumerator
            Dim defaultValues1 As System.Collections.ICollection
            defaultValues1 = SevDictionary.Values
            sndIter1 = defaultValues1.GetEnumerator()

            While sndIter1.MoveNext()
                dtsum += Convert.ToInt32(sndIter1.Current)
            End While

            ' Converts each severity count to degrees, count * 360 / total. A zero total gives
            ' NaN, which the drawing maps to 0.
            For intCount As Integer = 1 To cmbDefectSeverity.Items.Count - 1
                SevDictionary.Item(CType(cmbDefectSeverity.Items.Item(intCount), DataRowView).Item(1).ToString) = (Convert.ToInt32(SevDictionary.Item(CType(cmbDefectSeverity.Items.Item(intCount), DataRowView).Item(1).ToString)) * 360) / dtsum
            Next

            NewDrawGraphSeverity()

        ElseIf type = "DefectStatus" Then
            ' Same counting and scaling as the defect type branch, over cmbDefectStatus items and
            ' the Status result column.
            Dim dtsum As Single = 0.0

            Dim DefectCount As Integer
            For intCount As Integer = 1 To cmbDefectStatus.Items.Count - 1
                DefectCount = getResult(CType(cmbDefectStatus.Items.Item(intCount), DataRowView).Item(1).ToString, "Status", dt)
                DSDictionary.Add(CType(cmbDefectStatus.Items.Item(intCount), DataRowView).Item(1).ToString, DefectCount.ToString)
                DSIntValues.Add(CType(cmbDefectStatus.Items.Item(intCount), DataRowView).Item(1).ToString, DefectCount.ToString)

            Next

            Dim sndIter1 As IEnumerator
            Dim defaultValues1 As System.Collections.ICollection
            defaultValues1 = DSDictionary.Values
            sndIter1 = defaultValues1.GetEnumerator()

            While sndIter1.MoveNext()
                dtsum += Convert.ToInt32(sndIter1.Current)
            End While

            ' Converts each status count to degrees in the same way; a zero total gives NaN for
            ' every entry.
            For intCount As Integer = 1 To cmbDefectStatus.Items.Count - 1
                DSDictionary.Item(CType(cmbDefectStatus.Items.Item(intCount), DataRowView).Item(1).ToString) = (Convert.ToInt32(DSDictionary.Item(CType(cmbDefectStatus.Items.Item(intCount), DataRowView).Item(1).ToString)) * 360) / dtsum
            Next

            NewDrawGraphDefectStatus()
        End If
    End Sub

#Region " Draw graphs "
    ''' <summary>
    ''' Draws the status pie into PictureBox3 and fills the status legend. It walks categories in
    ''' combo order, which requires cmbDefectStatus to hold the same items as when the tables were
    ''' filled. Each slice starts where the previous one ended.
    ''' </summary>
    Private Sub NewDrawGraphDefectStatus()

        Dim myBitMap1 As Bitmap = New Bitmap(300, 300)
        Dim myGraphics1 As Graphics = Graphics.FromImage(myBitMap1)
        Dim myHatchBrush As HatchBrush
        Dim previousValue As Integer = 0
        Dim red As Integer
        Dim green As Integer
        Dim blue As Integer
        Dim i As Integer
        Dim myCurrentValue As String
        Dim myCurrentColor As String

        Dim DsSum As Integer = 0

        Dim intEvIndex As Integer        ' For FOR loop
        ' Recomputes the total from the raw counts so that legend percentages use whole counts
        ' rather than the rounded angles.
        For intEvIndex = 0 To DSIntValues.Count - 1

            DsSum = DsSum + Convert.ToInt32(DSIntValues(CType(cmbDefectStatus.Items.Item(Convert.ToInt32(intEvIndex) + 1), DataRowView).Item(1).ToString))

        Next

        For i = 0 To DSDictionary.Count - 1

            ' Item i + 1 skips the "All" entry, which matches the keys NewDrawPieDefectType
            ' stored.
            myCurrentValue = DSDictionary(CType(cmbDefectStatus.Items.Item(i + 1), DataRowView).Item(1).ToString).ToString()
            ' A NaN angle from an all-zero total becomes 0, so that Convert.ToDecimal does not
            ' fail on it.
            If myCurrentValue = "NaN" Then
                myCurrentValue = "0"
            End If

            ' Each ComboBox1 item holds a comma-separated red,green,blue triple, so the i-th
            ' category always gets the i-th colour. ComboBox1 needs at least as many items as
            ' there are categories.
            myCurrentColor = ComboBox1.Items(i).ToString()
            Dim s As String = myCurrentColor
            Dim array() As String = s.Split(New Char() {","c})

            red = Convert.ToInt32(array(0))
            green = Convert.ToInt32(array(1))
            blue = Convert.ToInt32(array(2))

            ' Using the same colour for hatch foreground and background makes the Percent20
            ' pattern draw as a solid fill.
            myHatchBrush = New System.Drawing.Drawing2D.HatchBrush(System.Drawing.Drawing2D.HatchStyle.Percent20, Color.FromArgb(red, green, blue), Color.FromArgb(red, green, blue))
            ' Slices are drawn in a 200x200 box at offset 20,20. The sweep is rounded to whole
            ' degrees with Convert.ToInt32, which rounds halves to even, so for example 112.5
            ' becomes 112.
            myGraphics1.FillPie(myHatchBrush, 20, 20, 200, 200, previousValue, Convert.ToInt32(Convert.ToDecimal(myCurrentValue)))
            Dim strValue As String = DSIntValues(CType(cmbDefectStatus.Items.Item(i + 1), DataRowView).Item(1).ToString).ToString()

            If strValue = "NaN" Then
                strValue = "0"
            End If

            Dim strItemValue As String

            ' The legend text reads as name(count) - percent, for example Open(3) - 75.00% when
            ' the total is 4. A zero total shows 0.00% instead of dividing by zero.
            If DsSum = 0 Then
                strItemValue = CType(cmbDefectStatus.Items.Item(i + 1), DataRowView).Item(1).ToString & "(" & strValue.ToString & ") - " & Format(0, "##0.00").ToString & "%"
            Else
                strItemValue = CType(cmbDefectStatus.Items.Item(i + 1), DataRowView).Item(1).ToString & "(" & strValue.ToString & ") - " & Format(Convert.ToDecimal(strValue) / DsSum * 100, "##0.00").ToString & "%"
            End If

            ' Only the first 15 categories get a legend entry; AssignLabelText ignores higher
            ' indices although their slices are still drawn.
            AssignLabelText(i, "DefectStatus", red, green, blue, strItemValue)

            If i <> DSDictionary.Count - 1 Then
                myGraphics1 = Graphics.FromImage(myBitMap1)
            End If
            ' The start angle moves forward by the same rounded sweep just drawn, so adjacent
            ' slices meet with no gap or overlap.
            previousValue = previousValue + Convert.ToInt32(Convert.ToDecimal(myCurrentValue))
        Next

        ' Releasing the degree table is why btnShowGraphs_Click rebuilds it before every run.
        DSDictionary.Clear()
        DSDictionary = Nothing
        PictureBox3.Image = myBitMap1

    End Sub
    ''' <summary>
    ''' Draws the severity pie into PictureBox2 and fills the severity legend. It uses the same
    ''' slice, colour, rounding and percentage rules as the status chart, and walks categories in
    ''' cmbDefectSeverity order.
    ''' </summary>
    Private Sub NewDrawGraphSeverity()

        Dim myBitMap1 As Bitmap = New Bitmap(300, 300)
        Dim myGraphics1 As Graphics = Graphics.FromImage(myBitMap1)
        Dim myHatchBrush As HatchBrush
        Dim previousValue As Integer = 0
        Dim red As Integer
        Dim green As Integer
        Dim blue As Integer
        Dim i As Integer
        Dim myCurrentValue As String
        Dim myCurrentColor As String

        Dim evSum As Integer = 0

        Dim intEvIndex As Integer        ' For FOR loop
        ' The total of raw severity counts, used only for the legend percentages.
        For intEvIndex = 0 To SevIntValues.Count - 1

            evSum = evSum + Convert.ToInt32(SevIntValues(CType(cmbDefectSeverity.Items.Item(Convert.ToInt32(intEvIndex) + 1), DataRowView).Item(1).ToString))

        Next

        For i = 0 To SevDictionary.Count - 1

            myCurrentValue = SevDictionary(CType(cmbDefectSeverity.Items.Item(i + 1), DataRowView).Item(1).ToString).ToString()

            ' Maps the NaN angle from an all-zero total to 0 before the decimal conversion.
            If myCurrentValue = "NaN" Then
                myCurrentValue = "0"
            End If

            ' The colour at position i of ComboBox1 is parsed as red,green,blue. The same palette
            ' order is reused for all three charts.
            myCurrentColor = ComboBox1.Items(i).ToString()

            Dim s As String = myCurrentColor
            Dim array() As String = s.Split(New Char() {","c})

            red = Convert.ToInt32(array(0))
            green = Convert.ToInt32(array(1))
            blue = Convert.ToInt32(array(2))

            myHatchBrush = New System.Drawing.Drawing2D.HatchBrush(System.Drawing.Drawing2D.HatchStyle.Percent20, Color.FromArgb(red, green, blue), Color.FromArgb(red, green, blue))
            myGraphics1.FillPie(myHatchBrush, 20, 20, 200, 200, previousValue, Convert.ToInt32(Convert.ToDecimal(myCurrentValue)))

            Dim strValue As String = SevIntValues(CType(cmbDefectSeverity.Items.Item(i + 1), DataRowView).Item(1).ToString).ToString()

            If strValue = "NaN" Then
                strValue = "0"
            End If

            Dim strItemValue As String

            ' Percent is count / total * 100 formatted ##0.00. A zero total shows 0.00%.
            If evSum = 0 Then
                strItemValue = CType(cmbDefectSeverity.Items.Item(i + 1), DataRowView).Item(1).ToString & "(" & strValue.ToString & ") - " & Format(0, "##0.00").ToString & "%"
            Else
                strItemValue = CType(cmbDefectSeverity.Items.Item(i + 1), DataRowView).Item(1).ToString & "(" & strValue.ToString & ") - " & Format(Convert.ToDecimal(strValue) / evSum * 100, "##0.00").ToString & "%"
            End If

            AssignLabelText(i, "Severity", red, green, blue, strItemValue)

            If i <> SevDictionary.Count - 1 Then
                myGraphics1 = Graphics.FromImage(myBitMap1)
            End If
            ' The next slice starts at the sum of the rounded sweeps so far.
            previousValue = previousValue + Convert.ToInt32(Convert.ToDecimal(myCurrentValue))
        Next

        PictureBox2.Image = myBitMap1

        SevDictionary.Clear()
        SevDictionary = Nothing

    End Sub
    ''' <summary>
    ''' Draws the defect type pie into PictureBox1 and fills the defect type legend. It walks
    ''' categories in cmbDefecttype order with the same slice, colour and percentage rules as the
    ''' other two charts.
    ''' </summary>
    Private Sub NewDrawGraphDefectType()
        Dim myBitMap1 As Bitmap = New Bitmap(300, 300)
        Dim myGraphics1 As Graphics = Graphics.FromImage(myBitMap1)
        Dim myHatchBrush As HatchBrush
        Dim previousValue As Integer = 0
        Dim red As Integer
        Dim green As Integer
        Dim blue As Integer
        Dim i As Integer
        Dim myCurrentValue As String
        Dim myCurrentColor As String

        Dim dtSum As Integer = 0

        Dim intDtIndex As Integer        ' For FOR loop
        ' The total of raw defect type counts, used only for the legend percentages.
        For intDtIndex = 0 To DTIntValues.Count - 1

            dtSum = dtSum + Convert.ToInt32(DTIntValues(CType(cmbDefecttype.Items.Item(Convert.ToInt32(intDtIndex) + 1), DataRowView).Item(1).ToString))

        Next

        For i = 0 To DTDictionary.Count - 1

            myCurrentValue = DTDictionary(CType(cmbDefecttype.Items.Item(i + 1), DataRowView).Item(1).ToString).ToString()

            ' A NaN angle means the total was zero, and it is drawn as an empty slice.
            If myCurrentValue = "NaN" Then
                myCurrentValue = "0"
            End If

            ' Colours come from ComboBox1 by position, so defect type i gets palette entry i.
            myCurrentColor = ComboBox1.Items(i).ToString()

            Dim s As String = myCurrentColor
            Dim array() As String = s.Split(New Char() {","c})

            red = Convert.ToInt32(array(0))
            green = Convert.ToInt32(array(1))
            blue = Convert.ToInt32(array(2))

            myHatchBrush = New System.Drawing.Drawing2D.HatchBrush(System.Drawing.Drawing2D.HatchStyle.Percent20, Color.FromArgb(red, green, blue), Color.FromArgb(red, green, blue))
            myGraphics1.FillPie(myHatchBrush, 20, 20, 200, 200, previousValue, Convert.ToInt32(Convert.ToDecimal(myCurrentValue)))

            Dim strValue As String = DTIntValues(CType(cmbDefecttype.Items.Item(i + 1), DataRowView).Item(1).ToString).ToString()

            If strValue = "NaN" Then
                strValue = "0"
            End If

            Dim strItemValue As String

            ' A zero total shows 0.00% to avoid dividing by zero; otherwise the percent is count /
            ' total * 100.
            If dtSum = 0 Then
                strItemValue = CType(cmbDefecttype.Items.Item(i + 1), DataRowView).Item(1).ToString & "(" & strValue.ToString & ") - " & Format(0, "##0.00").ToString & "%"
            Else
                strItemValue = CType(cmbDefecttype.Items.Item(i + 1), DataRowView).Item(1).ToString & "(" & strValue.ToString & ") - " & Format(Convert.ToDecimal(strValue) / dtSum * 100, "##0.00").ToString & "%"
            End If

            AssignLabelText(i, "DefectType", red, green, blue, strItemValue)

            If i <> DTDictionary.Count - 1 Then
                myGraphics1 = Graphics.FromImage(myBitMap1)
            End If
            ' The start angle adds up the rounded sweeps so the pie closes where the last slice
            ' ends.
            previousValue = previousValue + Convert.ToInt32(Convert.ToDecimal(myCurrentValue))
        Next

        DTDictionary.Clear()
        DTDictionary = Nothing
        PictureBox1.Image = myBitMap1

    End Sub
#End Region
#Region " Form Setup"
    ''' <summary>
    ''' Disables main toolbar buttons 9 and 10 whenever this form is set up or activated, since this
    ''' form only reads data.
    ''' </summary>
    Private Sub SetAccessControl()
        p_frmMain.tlbMain.Buttons(9).Enabled = False    'Update Buttons
        p_frmMain.tlbMain.Buttons(10).Enabled = False    'Delete Buttons
    End Sub
#End Region
    ''' <summary>
    ''' Picks the project source from the user's ProjectStatus. An empty value or "A" loads all
    ''' projects, "S" loads only the user's assigned projects, and any other value leaves the list
    ''' unchanged. Nothing is loaded when p_modUserId is 0.
    ''' </summary>
    Private Sub GetUserProjects()
        Dim sSelect As String
        Dim vwProjects As DataView
        If p_modUserId <> 0 Then
            sSelect = "Select ProjectStatus from tblUserMaster where UserId = " & p_modUserId
            vwProjects = sConnection.getView(sSelect)
            If Not (vwProjects Is Nothing) Then
                ' Reads the first row only, so the view must contain at least one row for this
                ' user id.
                StrUpStatus = vwProjects(0)("ProjectStatus").ToString()
                If StrUpStatus = "" Then
                    fillProjects()      ' Get All Projects
                ElseIf StrUpStatus = "A" Then
                    fillProjects()
                ElseIf StrUpStatus = "S" Then
                    GetUserProjectsFromTable()  'Get From User Projects Created.
                End If
                ' Run explicitly because selection events raised during binding were blocked by
                ' the Tag guard; this fills modules and programs for the selected project.
                cmbProject_SelectedIndexChanged(Me, System.EventArgs.Empty)
            End If
        End If
        vwProjects = Nothing
    End Sub
    ''' <summary>
    ''' One-time setup: sets the help file, loads all lists, then preselects the project and module
    ''' named in the shared p_ProjectName and p_ModuleName values when they are set.
    ''' </summary>
    Private Sub InitializeMe()
        AnalysisHelp.HelpNamespace = Application.StartupPath & "\BugTrail.chm"

        GetComboData()

        Application.DoEvents()
        If Not (p_ProjectName = "") Then
            ' FindString is a case-insensitive prefix match. If nothing matches, the first project
            ' is chosen whenever the list has any items.
            cmbProject.SelectedIndex = cmbProject.FindString(p_ProjectName)
            If cmbProject.SelectedIndex = -1 Then
                If cmbProject.Items.Count > 0 Then
                    cmbProject.SelectedIndex = 0
                End If
            End If
            ' The handler is called directly so that modules reload even if setting SelectedIndex
            ' did not raise the event.
            cmbProject_SelectedIndexChanged(Me, System.EventArgs.Empty)
            If Not (p_ModuleName = "") Then
                ' Module preselection runs only after the module list has been rebuilt for the
                ' chosen project, so that the name lookup searches the right list.
                cmbModule.SelectedIndex = cmbModule.FindString(p_ModuleName)
                If cmbModule.SelectedIndex = -1 Then
                    If cmbModule.Items.Count > 0 Then
                        cmbModule.SelectedIndex = 0
                    End If
                End If
                cmbModule_SelectedIndexChanged(Me, System.EventArgs.Empty)
            End If  'p_ModuleName = ""
        End If  'p_ProjectName = ""
        Application.DoEvents()
        ' The form is placed relative to the main form once its lists are loaded.
        HandleForms.PositionForm(Me, p_frmMain)
        cmbProject.Focus()
        SetAccessControl()
    End Sub

    ''' <summary>
    ''' Clears the charts, reloads projects (with their module and program cascade), users and the
    ''' five lookup lists, then selects "All" in each lookup. The lookups must be loaded before the
    ''' charts are drawn, because the chart categories are read from these combo items.
    ''' </summary>
    Private Sub GetComboData()
        ClearGraphs()
        GetUserProjects()       ' Fill All Projects.
        Application.DoEvents()


        fillUsers()
        Application.DoEvents()

        GetDefectTypes()
        GetSeverities()
        GetAllDefectStatus()
        GetPriorities()
        GetReproducibles()

        ' FindStringExact needs the whole text to match, so "All" is chosen rather than a value
        ' that only starts with it. The Count check skips combos whose load returned no table.
        If cmbDefecttype.Items.Count <> 0 Then
            cmbDefecttype.SelectedIndex = cmbDefecttype.FindStringExact("All")
        End If

        If cmbDefectSeverity.Items.Count <> 0 Then
            cmbDefectSeverity.SelectedIndex = cmbDefectSeverity.FindStringExact("All")
        End If

        If cmbDefectStatus.Items.Count <> 0 Then
            cmbDefectStatus.SelectedIndex = cmbDefectStatus.FindStringExact("All")
        End If

        If cmbDefectPriority.Items.Count <> 0 Then
            cmbDefectPriority.SelectedIndex = cmbDefectPriority.FindStringExact("All")
        End If

        If cmbReproducible.Items.Count <> 0 Then
            cmbReproducible.SelectedIndex = cmbReproducible.FindStringExact("All")
        End If

    End Sub
    ''' <summary>
    ''' Removes all three chart images and hides all 15 colour and text labels for each chart.
    ''' AssignLabelText then shows only as many as the next run has categories.
    ''' </summary>
    Private Sub ClearGraphs()

        PictureBox1.Image = Nothing
        PictureBox2.Image = Nothing
        PictureBox3.Image = Nothing

        lblDTC1.Visible = False
        lblDTC2.Visible = False
        lblDTC3.Visible = False
        lblDTC4.Visible = False
        lblDTC5.Visible = False
        lblDTC6.Visible = False
        lblDTC7.Visible = False
        lblDTC8.Visible = False
        lblDTC9.Visible = False
        lblDTC10.Visible = False
        lblDTC11.Visible = False
        lblDTC12.Visible = False
        lblDTC13.Visible = False
        lblDTC14.Visible = False
        lblDTC15.Visible = False
        lblDTT1.Visible = False
        lblDTT2.Visible = False
        lblDTT3.Visible = False
        lblDTT4.Visible = False
        lblDTT5.Visible = False
        lblDTT6.Visible = False
        lblDTT7.Visible = False
        lblDTT8.Visible = False
        lblDTT9.Visible = False
        lblDTT10.Visible = False
        lblDTT11.Visible = False
        lblDTT12.Visible = False
        lblDTT13.Visible = False
        lblDTT14.Visible = False
        lblDTT15.Visible = False


        lblDSC1.Visible = False
        lblDSC2.Visible = False
        lblDSC3.Visible = False
        lblDSC4.Visible = False
        lblDSC5.Visible = False
        lblDSC6.Visible = False
        lblDSC7.Visible = False
        lblDSC8.Visible = False
        lblDSC9.Visible = False
        lblDSC10.Visible = False
        lblDSC11.Visible = False
        lblDSC12.Visible = False
        lblDSC13.Visible = False
        lblDSC14.Visible = False
        lblDSC15.Visible = False


        lblDST1.Visible = False
        lblDST2.Visible = False
        lblDST3.Visible = False
        lblDST4.Visible = False
        lblDST5.Visible = False
        lblDST6.Visible = False
        lblDST7.Visible = False
        lblDST8.Visible = False
        lblDST9.Visible = False
        lblDST10.Visible = False
        lblDST11.Visible = False
        lblDST12.Visible = False
        lblDST13.Visible = False
        lblDST14.Visible = False
        lblDST15.Visible = False


        lblSevC1.Visible = False
        lblSevC2.Visible = False
        lblSevC3.Visible = False
        lblSevC4.Visible = False
        lblSevC5.Visible = False
        lblSevC6.Visible = False
        lblSevC7.Visible = False
        lblSevC8.Visible = False
        lblSevC9.Visible = False
        lblSevC10.Visible = False
        lblSevC11.Visible = False
        lblSevC12.Visible = False
        lblSevC13.Visible = False
        lblSevC14.Visible = False
        lblSevC15.Visible = False

        lblSevT1.Visible = False
        lblSevT2.Visible = False
        lblSevT3.Visible = False
        lblSevT4.Visible = False
        lblSevT5.Visible = False
        lblSevT6.Visible = False
        lblSevT7.Visible = False
        lblSevT8.Visible = False
        lblSevT9.Visible = False
        lblSevT10.Visible = False
        lblSevT11.Visible = False
        lblSevT12.Visible = False
        lblSevT13.Visible = False
        lblSevT14.Visible = False
        lblSevT15.Visible = False


    End Sub
    ''' <summary>
    ''' Shows legend slot intIndex + 1, from 1 to 15, for the chart named by strGraphType: it sets
    ''' the colour swatch to the slice colour and the text label to strItemValue. An index outside 0
    ''' to 14, or an unknown graph type, changes nothing.
    ''' </summary>
    Private Sub AssignLabelText(ByVal intIndex As Integer, ByVal strGraphType As String, ByVal intRed1 As Integer, ByVal intGreen1 As Integer, ByVal intBlue1 As Integer, ByVal strItemValue As String)

        Select Case intIndex + 1
            Case 1
                Select Case strGraphType
                    Case "DefectType"
                        lblDTC1.BackColor = Color.FromArgb(intRed1, intGreen1, intBlue1)
                        lblDTT1.Text = strItemValue
                        lblDTC1.Visible = True
                        lblDTT1.Visible = True
                    Case "Severity"
                        lblSevC1.BackColor = Color.FromArgb(intRed1, intGreen1, intBlue1)
                        lblSevT1.Text = strItemValue
                        lblSevC1.Visible = True
                        lblSevT1.Visible = True
                    Case "DefectStatus"
                        lblDSC1.BackColor = Color.FromArgb(intRed1, intGreen1, intBlue1)
                        lblDST1.Text = strItemValue
                        lblDSC1.Visible = True
                        lblDST1.Visible = True
                End Select
            Case 2
                Select Case strGraphType
                    Case "DefectType"
                        lblDTC2.BackColor = Color.FromArgb(intRed1, intGreen1, intBlue1)
                        lblDTT2.Text = strItemValue
                        lblDTC2.Visible = True
                        lblDTT2.Visible = True
                    Case "Severity"
                        lblSevC2.BackColor = Color.FromArgb(intRed1, intGreen1, intBlue1)
                        lblSevT2.Text = strItemValue
                        lblSevC2.Visible = True
                        lblSevT2.Visible = True
                    Case "DefectStatus"
                        lblDSC2.BackColor = Color.FromArgb(intRed1, intGreen1, intBlue1)
                        lblDST2.Text = strItemValue
                        lblDSC2.Visible = True
                        lblDST2.Visible = True
                End Select
            Case 3
                Select Case strGraphType
                    Case "DefectType"
                        lblDTC3.BackColor = Color.FromArgb(intRed1, intGreen1, intBlue1)
                        lblDTT3.Text = strItemValue
                        lblDTC3.Visible = True
                        lblDTT3.Visible = True
                    Case "Severity"
                        lblSevC3.BackColor = Color.FromArgb(intRed1, intGreen1, intBlue1)
                        lblSevT3.Text = strItemValue
                        lblSevC3.Visible = True
                        lblSevT3.Visible = True
                    Case "DefectStatus"
                        lblDSC3.BackColor = Color.FromArgb(intRed1, intGreen1, intBlue1)
                        lblDST3.Text = strItemValue
                        lblDSC3.Visible = True
                        lblDST3.Visible = True
                End Select
            Case 4
                Select Case strGraphType
                    Case "DefectType"
                        lblDTC4.BackColor = Color.FromArgb(intRed1, intGreen1, intBlue1)
                        lblDTT4.Text = strItemValue
                        lblDTC4.Visible = True
                        lblDTT4.Visible = True
                    Case "Severity"
                        lblSevC4.BackColor = Color.FromArgb(intRed1, intGreen1, intBlue1)
                        lblSevT4.Text = strItemValue
                        lblSevC4.Visible = True
                        lblSevT4.Visible = True
                    Case "DefectStatus"
                        lblDSC4.BackColor = Color.FromArgb(intRed1, intGreen1, intBlue1)
                        lblDST4.Text = strItemValue
                        lblDSC4.Visible = True
                        lblDST4.Visible = True
                End Select
            Case 5
                Select Case strGraphType
                    Case "DefectType"
                        lblDTC5.BackColor = Color.FromArgb(intRed1, intGreen1, intBlue1)
                        lblDTT5.Text = strItemValue
                        lblDTC5.Visible = True
                        lblDTT5.Visible = True
                    Case "Severity"
                        lblSevC5.BackColor = Color.FromArgb(intRed1, intGreen1, intBlue1)
                        lblSevT5.Text = strItemValue
                        lblSevC5.Visible = True
                        lblSevT5.Visible = True
                    Case "DefectStatus"
                        lblDSC5.BackColor = Color.FromArgb(intRed1, intGreen1, intBlue1)
                        lblDST5.Text = strItemValue
                        lblDSC5.Visible = True
                        lblDST5.Visible = True
                End Select
            Case 6
                Select Case strGraphType
                    Case "DefectType"
                        lblDTC6.BackColor = Color.FromArgb(intRed1, intGreen1, intBlue1)
                        lblDTT6.Text = strItemValue
                        lblDTC6.Visible = True
                        lblDTT6.Visible = True
                    Case "Severity"
                        lblSevC6.BackColor = Color.FromArgb(intRed1, intGreen1, intBlue1)
                        lblSevT6.Text = strItemValue
                        lblSevC6.Visible = True
                        lblSevT6.Visible = True
                    Case "DefectStatus"
                        lblDSC6.BackColor = Color.FromArgb(intRed1, intGreen1, intBlue1)
                        lblDST6.Text = strItemValue
                        lblDSC6.Visible = True
                        lblDST6.Visible = True
                End Select
            Case 7
                Select Case strGraphType
                    Case "DefectType"
                        lblDTC7.BackColor = Color.FromArgb(intRed1, intGreen1, intBlue1)
                        lblDTT7.Text = strItemValue
                        lblDTC7.Visible = True
                        lblDTT7.Visible = True
                    Case "Severity"
                        lblSevC7.BackColor = Color.FromArgb(intRed1, intGreen1, intBlue1)
                        lblSevT7.Text = strItemValue
                        lblSevC7.Visible = True
                        lblSevT7.Visible = True
                    Case "DefectStatus"
                        lblDSC7.BackColor = Color.FromArgb(intRed1, intGreen1, intBlue1)
                        lblDST7.Text = strItemValue
                        lblDSC7.Visible = True
                        lblDST7.Visible = True
                End Select
            Case 8
                Select Case strGraphType
                    Case "DefectType"
                        lblDTC8.BackColor = Color.FromArgb(intRed1, intGreen1, intBlue1)
                        lblDTT8.Text = strItemValue
                        lblDTC8.Visible = True
                        lblDTT8.Visible = True
                    Case "Severity"
                        lblSevC8.BackColor = Color.FromArgb(intRed1, intGreen1, intBlue1)
                        lblSevT8.Text = strItemValue
                        lblSevC8.Visible = True
                        lblSevT8.Visible = True
                    Case "DefectStatus"
                        lblDSC8.BackColor = Color.FromArgb(intRed1, intGreen1, intBlue1)
                        lblDST8.Text = strItemValue
                        lblDSC8.Visible = True
                        lblDST8.Visible = True
                End Select
            Case 9
                Select Case strGraphType
                    Case "DefectType"
                        lblDTC9.BackColor = Color.FromArgb(intRed1, intGreen1, intBlue1)
                        lblDTT9.Text = strItemValue
                        lblDTC9.Visible = True
                        lblDTT9.Visible = True
                    Case "Severity"
                        lblSevC9.BackColor = Color.FromArgb(intRed1, intGreen1, intBlue1)
                        lblSevT9.Text = strItemValue
                        lblSevC9.Visible = True
                        lblSevT9.Visible = True
                    Case "DefectStatus"
                        lblDSC9.BackColor = Color.FromArgb(intRed1, intGreen1, intBlue1)
                        lblDST9.Text = strItemValue
                        lblDSC9.Visible = True
                        lblDST9.Visible = True
                End Select
            Case 10
                Select Case strGraphType
                    Case "DefectType"
                        lblDTC10.BackColor = Color.FromArgb(intRed1, intGreen1, intBlue1)
                        lblDTT10.Text = strItemValue
                        lblDTC10.Visible = True
                        lblDTT10.Visible = True
                    Case "Severity"
                        lblSevC10.BackColor = Color.FromArgb(intRed1, intGreen1, intBlue1)
                        lblSevT10.Text = strItemValue
                        lblSevC10.Visible = True
                        lblSevT10.Visible = True
                    Case "DefectStatus"
                        lblDSC10.BackColor = Color.FromArgb(intRed1, intGreen1, intBlue1)
                        lblDST10.Text = strItemValue
                        lblDSC10.Visible = True
                        lblDST10.Visible = True
                End Select
            Case 11
                Select Case strGraphType
                    Case "DefectType"
                        lblDTC11.BackColor = Color.FromArgb(intRed1, intGreen1, intBlue1)
                        lblDTT11.Text = strItemValue
                        lblDTC11.Visible = True
                        lblDTT11.Visible = True
                    Case "Severity"
                        lblSevC11.BackColor = Color.FromArgb(intRed1, intGreen1, intBlue1)
                        lblSevT11.Text = strItemValue
                        lblSevC11.Visible = True
                        lblSevT11.Visible = True
                    Case "DefectStatus"
                        lblDSC11.BackColor = Color.FromArgb(intRed1, intGreen1, intBlue1)
                        lblDST11.Text = strItemValue
                        lblDSC11.Visible = True
                        lblDST11.Visible = True
                End Select
            Case 12
                Select Case strGraphType
                    Case "DefectType"
                        lblDTC12.BackColor = Color.FromArgb(intRed1, intGreen1, intBlue1)
                        lblDTT12.Text = strItemValue
                        lblDTC12.Visible = True
                        lblDTT12.Visible = True
                    Case "Severity"
                        lblSevC12.BackColor = Color.FromArgb(intRed1, intGreen1, intBlue1)
                        lblSevT12.Text = strItemValue
                        lblSevC12.Visible = True
                        lblSevT12.Visible = True
                    Case "DefectStatus"
                        lblDSC12.BackColor = Color.FromArgb(intRed1, intGreen1, intBlue1)
                        lblDST12.Text = strItemValue
                        lblDSC12.Visible = True
                        lblDST12.Visible = True
                End Select
            Case 13
                Select Case strGraphType
                    Case "DefectType"
                        lblDTC13.BackColor = Color.FromArgb(intRed1, intGreen1, intBlue1)
                        lblDTT13.Text = strItemValue
                        lblDTC13.Visible = True
                        lblDTT13.Visible = True
                    Case "Severity"
                        lblSevC13.BackColor = Color.FromArgb(intRed1, intGreen1, intBlue1)
                        lblSevT13.Text = strItemValue
                        lblSevC13.Visible = True
                        lblSevT13.Visible = True
                    Case "DefectStatus"
                        lblDSC13.BackColor = Color.FromArgb(intRed1, intGreen1, intBlue1)
                        lblDST13.Text = strItemValue
                        lblDSC13.Visible = True
                        lblDST13.Visible = True
                End Select
            Case 14
                Select Case strGraphType
                    Case "DefectType"
                        lblDTC14.BackColor = Color.FromArgb(intRed1, intGreen1, intBlue1)
                        lblDTT14.Text = strItemValue
                        lblDTC14.Visible = True
                        lblDTT14.Visible = True
                    Case "Severity"
                        lblSevC14.BackColor = Color.FromArgb(intRed1, intGreen1, intBlue1)
                        lblSevT14.Text = strItemValue
                        lblSevC14.Visible = True
                        lblSevT14.Visible = True
                    Case "DefectStatus"
                        lblDSC14.BackColor = Color.FromArgb(intRed1, intGreen1, intBlue1)
                        lblDST14.Text = strItemValue
                        lblDSC14.Visible = True
                        lblDST14.Visible = True
                End Select
            Case 15
                Select Case strGraphType
                    Case "DefectType"
                        lblDTC15.BackColor = Color.FromArgb(intRed1, intGreen1, intBlue1)
                        lblDTT15.Text = strItemValue
                        lblDTC15.Visible = True
                        lblDTT15.Visible = True
                    Case "Severity"
                        lblSevC15.BackColor = Color.FromArgb(intRed1, intGreen1, intBlue1)
                        lblSevT15.Text = strItemValue
                        lblSevC15.Visible = True
                        lblSevT15.Visible = True
                    Case "DefectStatus"
                        lblDSC15.BackColor = Color.FromArgb(intRed1, intGreen1, intBlue1)
                        lblDST15.Text = strItemValue
                        lblDSC15.Visible = True
                        lblDST15.Visible = True
                End Select
        End Select

    End Sub

    ''' <summary>
    ''' Returning False stops controls on this form from treating typed characters as mnemonics.
    ''' </summary>
    Protected Overrides Function ProcessMnemonic(ByVal charCode As Char) As Boolean
        Return False
    End Function 'ProcessMnemonic

    ''' <summary>
    ''' Pressing S or C, in either case, acts like the Show and Close buttons when they are enabled.
    ''' The S path leaves the function with the default return value False, while C returns True to
    ''' mark the character handled.
    ''' </summary>
    Protected Overrides Function ProcessDialogChar(ByVal charCode As Char) As Boolean

        If charCode.ToString.ToLower = "s" Then
            If btnShowGraphs.Enabled = True Then
                btnShowGraphs_Click(Me, System.EventArgs.Empty)
                Exit Function
            End If
        ElseIf charCode.ToString.ToLower = "c" Then
            If btnClose.Enabled = True Then
                btnClose_Click(Me, System.EventArgs.Empty)
                Return True
            End If
        End If

        ' Any other character, or a disabled button, is reported as not handled, so normal
        ' processing continues.
        Return False

    End Function 'ProcessDialogChar

End Class
