' Test helper: points Mono's file-backed registry at a test folder, and drives modal forms and
' message boxes (which block under Mono) from a timer that runs inside their message loop.
Module Ui
    Function UseTestRegistry() As String
        Dim dir As String = IO.Path.Combine(IO.Path.GetTempPath(), "RegistrationTests" & Process.GetCurrentProcess().Id)
        Environment.SetEnvironmentVariable("MONO_REGISTRY_PATH", dir)
        Return dir
    End Function

    ' Runs act; each message box shown meanwhile is closed and its text returned, and each other
    ' form shown meanwhile is handed once to onForm (which closes it).
    Function Run(ByVal act As Action, Optional ByVal onForm As Action(Of Form) = Nothing) As List(Of String)
        Dim texts As New List(Of String)
        Dim seen As List(Of Form) = Application.OpenForms.Cast(Of Form).ToList()
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                   If f.GetType().Name = "MessageBoxForm" Then
                                       texts.Add(CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)))
                                       f.Close()
                                   ElseIf f.Visible AndAlso Not seen.Contains(f) AndAlso onForm IsNot Nothing Then
                                       seen.Add(f)
                                       onForm(f)
                                   End If
                               Next
                           End Sub
        t.Start()
        Try
            act()
        Finally
            t.Dispose()
        End Try
        Return texts
    End Function
End Module
