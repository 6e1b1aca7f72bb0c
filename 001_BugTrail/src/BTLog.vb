''' <summary>
''' Keeps a plain record of the transactions done in the program: one line per call, appended to
''' BTLog.txt beside the executable.
''' </summary>
Public Class BTLog

    ''' <summary>
    ''' Writes the time, the logged-in user, the category and the text, separated by tabs. Callers
    ''' run it after their work is committed, so a failure to write is swallowed.
    ''' </summary>
    Public Shared Sub LogThisTransaction(ByVal strCategory As String, ByVal strText As String)
        Try
            Dim sw As New System.IO.StreamWriter(Application.StartupPath & "\BTLog.txt", True)
            sw.WriteLine(Format(Date.Now, "dd-MMM-yyyy HH:mm:ss") & vbTab & BTMainModule.p_UserName & vbTab & strCategory & vbTab & strText)
            sw.Close()
        Catch
        End Try
    End Sub

End Class
