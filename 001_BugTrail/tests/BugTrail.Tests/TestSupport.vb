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
