''' <summary>
''' Loads five lookup lists (projects, modules, programs, users and contacts) from the database and
''' returns each as a sorted DataView. Each getter gets the connection string, clears its own table
''' in the shared DataSet, and refills it. The fill uses the SQL Server adapter when
''' BTMainModule.dbType is msSql and the SQLite adapter otherwise. Every query keeps only rows whose
''' MyStatus is 'N'. All getters write into one class-level DataSet, so calling a getter again
''' replaces the rows seen by any view it returned earlier.
''' </summary>
Public Class DefectLogNew

    ''' <summary>
    ''' Shared by every caller and every getter, with one DataTable per lookup name. The first Fill
    ''' for a name creates that table, and later calls reuse it.
    ''' </summary>
    Shared dsNewDefectLog As New DataSet()

    ''' <summary>
    ''' Reads the connection string from sConnection each time, so the getters pick up the current
    ''' string on every call.
    ''' </summary>
    Public Shared Function getCnString() As String
        getCnString = sConnection.getCnString
    End Function
    Public Shared Function getProjects() As DataView
        Dim cnSamples As String = getCnString()
        ' Clearing is needed because Fill adds rows to an existing table, and without it a second
        ' call would list every project twice. On the first call the table does not exist yet, so
        ' this step is skipped.
        If Convert.ToBoolean(dsNewDefectLog.Tables("tblProjects") Is Nothing) = False Then
            dsNewDefectLog.Tables("tblProjects").Clear()
        End If
        ' Any dbType other than msSql takes the SQLite branch.
        If BTMainModule.dbType = BTMainModule.db.msSql Then
            Dim daProjects As New SqlClient.SqlDataAdapter( _
               "select * from tblProjects where Id <> 0 " & _
               " and MyStatus='N'", cnSamples)
            ' The queries drop the row with Id 0 as well as rows whose MyStatus is not 'N'.
            daProjects.Fill(dsNewDefectLog, "tblProjects")
        Else
            Dim daProjects As New Finisar.SQLite.SQLiteDataAdapter( _
               "select * from tblProjects where Id <> 0 " & _
               " and MyStatus='N'", cnSamples)
            daProjects.Fill(dsNewDefectLog, "tblProjects")
        End If

        ' The view is built over the shared table rather than a copy, so it reflects any later
        ' Clear and Fill of tblProjects.
        Dim dvProjects As New DataView(dsNewDefectLog.Tables("tblProjects"))
        dvProjects.Sort = "project"
        Return dvProjects
    End Function
    Public Shared Function getModules() As DataView
        Dim cnSamples As String = getCnString()
        If Convert.ToBoolean(dsNewDefectLog.Tables("tblModule") Is Nothing) = False Then
            dsNewDefectLog.Tables("tblModule").Clear()
        End If
        If BTMainModule.dbType = BTMainModule.db.msSql Then
            Dim daModule As New SqlClient.SqlDataAdapter( _
               "select * from tblModule where ModuleId <> 0 And MyStatus='N'", cnSamples)
            daModule.Fill(dsNewDefectLog, "tblModule")
        Else
            Dim daModule As New Finisar.SQLite.SQLiteDataAdapter( _
             "select * from tblModule where ModuleId <> 0 And MyStatus='N'", cnSamples)
            daModule.Fill(dsNewDefectLog, "tblModule")
        End If

        Dim dvModule As New DataView(dsNewDefectLog.Tables("tblModule"))
        ' The brackets delimit the column name inside the DataView sort expression.
        dvModule.Sort = "[Module]"
        Return dvModule
    End Function
    Public Shared Function getPrograms() As DataView
        Dim cnSamples As String = getCnString()
        If Convert.ToBoolean(dsNewDefectLog.Tables("tblProgram") Is Nothing) = False Then
            dsNewDefectLog.Tables("tblProgram").Clear()
        End If
        If BTMainModule.dbType = BTMainModule.db.msSql Then
            Dim daProgram As New SqlClient.SqlDataAdapter( _
               "select * from tblProgram where ProgramId <> 0 And MyStatus='N'", cnSamples)
            daProgram.Fill(dsNewDefectLog, "tblProgram")
        Else
            Dim daProgram As New Finisar.SQLite.SQLiteDataAdapter( _
               "select * from tblProgram where ProgramId <> 0 And MyStatus='N'", cnSamples)
            daProgram.Fill(dsNewDefectLog, "tblProgram")
        End If

        Dim dvProgram As New DataView(dsNewDefectLog.Tables("tblProgram"))
        dvProgram.Sort = "Program"
        Return dvProgram
    End Function
    Public Shared Function getUsers() As DataView
        Dim cnSamples As String = getCnString()
        If Convert.ToBoolean(dsNewDefectLog.Tables("tblUserMaster") Is Nothing) = False Then
            dsNewDefectLog.Tables("tblUserMaster").Clear()
        End If
        If BTMainModule.dbType = BTMainModule.db.msSql Then
            Dim daUser As New SqlClient.SqlDataAdapter( _
               "select * from tblUserMaster where MyStatus='N'", cnSamples)
            daUser.Fill(dsNewDefectLog, "tblUserMaster")
        Else
            Dim daUser As New Finisar.SQLite.SQLiteDataAdapter( _
                "select * from tblUserMaster where MyStatus='N'", cnSamples)
            daUser.Fill(dsNewDefectLog, "tblUserMaster")
        End If

        Dim dvUser As New DataView(dsNewDefectLog.Tables("tblUserMaster"))
        dvUser.Sort = "UserName"
        Return dvUser
    End Function
    Public Shared Function getContacts() As DataView
        Dim cnSamples As String = getCnString()
        If Convert.ToBoolean(dsNewDefectLog.Tables("tblContacts") Is Nothing) = False Then
            dsNewDefectLog.Tables("tblContacts").Clear()
        End If

        If BTMainModule.dbType = BTMainModule.db.msSql Then
            Dim daContacts As New SqlClient.SqlDataAdapter( _
               "select * from tblContacts where ContactId <> 0 And MyStatus='N'", cnSamples)
            daContacts.Fill(dsNewDefectLog, "tblContacts")
        Else
            Dim daContacts As New Finisar.SQLite.SQLiteDataAdapter( _
               "select * from tblContacts where ContactId <> 0 And MyStatus='N'", cnSamples)
            daContacts.Fill(dsNewDefectLog, "tblContacts")
        End If

        Dim dvContacts As New DataView(dsNewDefectLog.Tables("tblContacts"))
        ' This sorts contacts by the Contact column. As with the other views, the order is applied
        ' on the client, not by the query.
        dvContacts.Sort = "Contact"
        Return dvContacts
    End Function

End Class
