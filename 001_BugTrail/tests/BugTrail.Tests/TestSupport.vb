' Test support: a fresh database from the shipped schema where the program looks for it, and a
' watcher that answers the message boxes and dialogs the code shows and records their texts.
Imports System.Collections.Generic
Imports System.IO
Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Module TestSupport

    ' Recreates DefectReporterDB.db beside the program from DefectReporterDB.sql.
    Public Sub FreshDatabase()
        BugTrail.BTMainModule.dbType = BugTrail.BTMainModule.db.sqlLite
        Dim dbFile As String = Path.Combine(Application.StartupPath, "DefectReporterDB.db")
        Dim schema As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "DefectReporterDB.sql")
        File.Delete(dbFile)
        Dim info As New ProcessStartInfo("sqlite3", """" & dbFile & """")
        info.UseShellExecute = False
        info.RedirectStandardInput = True
        Using p As Process = Process.Start(info)
            p.StandardInput.Write(File.ReadAllText(schema))
            p.StandardInput.Close()
            p.WaitForExit()
        End Using
        BugTrail.sConnection.BTConnectionString = BugTrail.sConnection.getCnString()
    End Sub

    ' Logs user in through frmLogin as the program does: the trial dialog goes on with "Continue",
    ' and the message boxes shown meanwhile are answered and forgotten. Returns p_frmMain.
    Public Function LogIn(ByVal dialogs As Dialogs, Optional ByVal user As String = "Admin", Optional ByVal password As String = "Change123", Optional ByVal form As BugTrail.frmLogin = Nothing) As BugTrail.frmMain
        Dim onForm As Action(Of Form) = dialogs.OnForm
        dialogs.OnForm = Sub(f) Press(f, "cmdClose")
        If form Is Nothing Then form = New BugTrail.frmLogin
        form.Show()
        form.txtUserName.Text = user
        form.txtPassword.Text = password
        form.btnOk.PerformClick()
        dialogs.OnForm = onForm
        dialogs.Texts.Clear()
        Return BugTrail.BTMainModule.p_frmMain
    End Function

    ' Clicks a form's button by its name (most of them are private).
    Public Sub Press(ByVal f As Form, ByVal button As String)
        CType(f.Controls.Find(button, True)(0), Button).PerformClick()
    End Sub

    ' Clicks a button of one of frmMain's tool bars.
    Public Sub Press(ByVal bar As ToolBar, ByVal button As ToolBarButton)
        GetType(ToolBar).GetMethod("OnButtonClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(bar, {New ToolBarButtonClickEventArgs(button)})
    End Sub

    ' Presses the mouse on a grid's row, as a click on it does.
    Public Sub ClickRow(ByVal grid As DataGrid, ByVal row As Integer)
        Dim cell As Drawing.Rectangle = grid.GetCellBounds(row, 0)
        GetType(Control).GetMethod("OnMouseDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(grid, {New MouseEventArgs(MouseButtons.Left, 1, cell.X + 5, cell.Y + 5, 0)})
    End Sub

    Public Sub Pick(ByVal combo As ComboBox, ByVal text As String)
        combo.SelectedIndex = combo.FindStringExact(text)
    End Sub

    ' Runs act once for each modal form, after the watcher's tick, so that the message boxes it
    ' raises are answered too.
    Public Function Once(ByVal act As Action(Of Form)) As Action(Of Form)
        Dim seen As New HashSet(Of Form)
        Return Sub(f) If seen.Add(f) Then f.BeginInvoke(New MethodInvoker(Sub() act(f)))
    End Function

    ' While refuse is True every delete from table fails in the database, as on a locked file.
    Public Sub RefuseDeletes(ByVal table As String, ByVal refuse As Boolean)
        Scalar(If(refuse, "create trigger refuse before delete on " & table & " begin select raise(abort, 'refused'); end", "drop trigger refuse"))
    End Sub

    ' Runs sql on the test database and returns the first value.
    Public Function Scalar(ByVal sql As String) As Object
        Dim cn As IDbConnection = BugTrail.sConnection.open_Connection()
        Try
            Return BugTrail.sConnection.Open_Command(sql, cn).ExecuteScalar()
        Finally
            cn.Close()
        End Try
    End Function
End Module

''' <summary>
''' While alive, answers each message box with Answer and hands every other modal form to OnForm,
''' which must close it. Texts holds the message boxes' texts in order.
''' </summary>
Public Class Dialogs
    Implements IDisposable
    Public ReadOnly Texts As New List(Of String)
    Public Answer As DialogResult
    Public OnForm As Action(Of Form)
    Private WithEvents _timer As New Timer()

    Public Sub New(Optional ByVal answer As DialogResult = DialogResult.OK, Optional ByVal onForm As Action(Of Form) = Nothing)
        Me.Answer = answer
        Me.OnForm = onForm
        _timer.Interval = 50
        _timer.Start()
    End Sub

    Private Sub Tick(ByVal sender As Object, ByVal e As EventArgs) Handles _timer.Tick
        For Each f As Form In New List(Of Form)(Application.OpenForms.Cast(Of Form)())
            If Not f.Visible OrElse Not f.Modal Then Continue For
            If f.GetType().Name = "MessageBoxForm" Then
                Texts.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                f.DialogResult = Answer
            ElseIf OnForm IsNot Nothing Then
                OnForm(f)
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _timer.Stop()
        _timer.Dispose()
    End Sub
End Class
