' Reads the current user's default settings and looks up user names, using sConnection to run the
' queries. Each vDefaults query is keyed by BTMainModule.p_UserName. The name is placed inside a
' quoted SQL literal with any single quote doubled, so a name such as ab'c is sent as ab''c. The
' two scalar getters read only the first matching row and return an empty string when the table is
' Nothing or has no rows. getDefaults hands back the whole table, or Nothing.
Imports System
Imports System.Data
Public Class BTDefaults

    Public Shared Function getDefaultProject() As String
        Dim strSQL As String
        strSQL = "select project from vDefaults where username='" & Replace(BTMainModule.p_UserName, "'", "''") & "'"
        Dim dt As DataTable = sConnection.getTable(strSQL)
        If dt Is Nothing Then Return ""
        If dt.Rows.Count > 0 Then
            ' Only the first row is read, so if several vDefaults rows match the user, the rest
            ' are ignored.
            Return dt.Rows(0).Item("project").ToString
        Else
            Return ""
        End If
    End Function

    Public Shared Function getDefaultModule() As String
        Dim strSQL As String
        strSQL = "select Module from vDefaults where username='" & Replace(BTMainModule.p_UserName, "'", "''") & "'"
        Dim dt As DataTable = sConnection.getTable(strSQL)
        If dt Is Nothing Then Return ""
        If dt.Rows.Count > 0 Then
            Return dt.Rows(0).Item("Module").ToString
        Else
            Return ""
        End If

    End Function

    Public Shared Function getDefaults() As System.Data.DataTable
        Dim strSQL As String
        strSQL = "select * from vDefaults where username='" & Replace(BTMainModule.p_UserName, "'", "''") & "'"
        Dim dt As System.Data.DataTable = sConnection.getTable(strSQL)
        If dt Is Nothing Then Return Nothing
        Return dt
    End Function

    Public Shared Function GetStatusById(ByVal StrUserId As String) As String
        Dim UserName As String = String.Empty
        ' An empty id and "-1" both mean "no user" and return an empty string without querying.
        If StrUserId <> "" Then
            If StrUserId <> "-1" Then
                ' The id goes into the SQL unquoted, so it is expected to be numeric text.
                Dim StrSql As String = "Select UserName from tblUserMaster where UserId = " & StrUserId
                Dim dvw As DataView = sConnection.getView(StrSql)
                If Not dvw Is Nothing Then
                    If dvw.Count <> 0 Then
                        UserName = dvw.Item(0).Item("UserName").ToString()
                    Else
                        Return UserName
                    End If
                End If
                dvw = Nothing
            Else
                Return UserName
            End If
        Else
            Return UserName
        End If
        Return UserName
    End Function

End Class
