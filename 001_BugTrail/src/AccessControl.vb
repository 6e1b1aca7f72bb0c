Imports System
Imports System.Data
''' <summary>
''' Holds the logged-in user's identity and one permission string per application function. All of
''' it is shared, so the process holds one user's values at a time.
''' </summary>
Public Class AccessControl
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    'Description : User Access Control related class for CRUD operations
    'File name : UserAccessControl.vb
    'Date of Creation :07-July-2011
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

#Region "private variables"
    ''' <summary>
    ''' These identity fields stay Nothing until acUserPrivileges finds the user.
    ''' </summary>
    Private Shared acStrUserId, acStrUserName, acStrDisplayName As String
#End Region

#Region "Public properties"
    ''' <summary>
    ''' Returns the UserId column of the first matching tblUserMaster row as text. The public setter
    ''' lets any caller replace it without going through the database.
    ''' </summary>
    Public Shared Property acUserId() As String
        Get
            Return acStrUserId
        End Get
        Set(ByVal Value As String)
            ' The value written here lasts for the life of the process, until a later
            ' acUserPrivileges call finds a user and overwrites it.
            acStrUserId = Value
        End Set
    End Property

    ''' <summary>
    ''' Gets and sets acStrDisplayName, which the loader fills from the DisplayName column.
    ''' </summary>
    Public Shared Property acDislayName() As String
        Get
            Return acStrDisplayName
        End Get
        Set(ByVal Value As String)
            acStrDisplayName = Value
        End Set
    End Property

    ''' <summary>
    ''' Holds the UserName column as read back from the table, not the argument that was passed to
    ''' acUserPrivileges.
    ''' </summary>
    Public Shared Property acUserName() As String
        Get
            Return acStrUserName
        End Get
        Set(ByVal Value As String)
            acStrUserName = Value
        End Set
    End Property

    ''' <summary>
    ''' Each permission property exposes the RolePermission text exactly as stored. Nothing in this
    ''' class parses or checks it.
    ''' </summary>
    Public Shared Property acDNew() As String
        Get
            ' The loader resets this to View and then replaces it with the RolePermission of a
            ' Defects-New row, if there is one.
            Return acStrDNew
        End Get
        Set(ByVal Value As String)
            ' A value set from outside holds only until the next successful load. That load sets
            ' every permission again.
            acStrDNew = Value
        End Set
    End Property

    ''' <summary>
    ''' Filled from the row whose FunctionName is Masters-Customers.
    ''' </summary>
    Public Shared Property acMCust() As String
        Get
            Return acStrMCust
        End Get
        Set(ByVal Value As String)
            acStrMCust = Value
        End Set
    End Property

    ''' <summary>
    ''' Filled from the Masters-Contacts row.
    ''' </summary>
    Public Shared Property acMCont() As String
        Get
            Return acStrMCont
        End Get
        Set(ByVal Value As String)
            acStrMCont = Value
        End Set
    End Property

    ''' <summary>
    ''' Filled from the Masters-Projects row.
    ''' </summary>
    Public Shared Property acMProjs() As String
        Get
            Return acStrMProjs
        End Get
        Set(ByVal Value As String)
            acStrMProjs = Value
        End Set
    End Property

    ''' <summary>
    ''' Filled from the Masters-Modules row.
    ''' </summary>
    Public Shared Property acMMods() As String
        Get
            Return acStrMMods
        End Get
        Set(ByVal Value As String)
            acStrMMods = Value
        End Set
    End Property

    ''' <summary>
    ''' Filled from the Masters-Programs row.
    ''' </summary>
    Public Shared Property acMProgs() As String
        Get
            Return acStrMProgs
        End Get
        Set(ByVal Value As String)
            acStrMProgs = Value
        End Set
    End Property

    ''' <summary>
    ''' Filled from the Masters-Priorities row.
    ''' </summary>
    Public Shared Property acMPrios() As String
        Get
            Return acStrMPrios
        End Get
        Set(ByVal Value As String)
            acStrMPrios = Value
        End Set
    End Property

    ''' <summary>
    ''' Filled from the Masters-Reproducibles row.
    ''' </summary>
    Public Shared Property acMReps() As String
        Get
            Return acStrMReps
        End Get
        Set(ByVal Value As String)
            acStrMReps = Value
        End Set
    End Property

    ''' <summary>
    ''' Filled from the Masters-Severities row.
    ''' </summary>
    Public Shared Property acMSevs() As String
        Get
            Return acStrMSevs
        End Get
        Set(ByVal Value As String)
            acStrMSevs = Value
        End Set
    End Property

    ''' <summary>
    ''' Filled from the Masters-DefectTypes row.
    ''' </summary>
    Public Shared Property acMDTs() As String
        Get
            Return acStrMDTs
        End Get
        Set(ByVal Value As String)
            acStrMDTs = Value
        End Set
    End Property

    ''' <summary>
    ''' Filled from the Masters-DefectStatus row.
    ''' </summary>
    Public Shared Property acMDSs() As String
        Get
            Return acStrMDSs
        End Get
        Set(ByVal Value As String)
            acStrMDSs = Value
        End Set
    End Property

    ''' <summary>
    ''' Filled from the Masters-UserMaster row, not from a row named after users.
    ''' </summary>
    Public Shared Property acMUsers() As String
        Get
            Return acStrMUsers
        End Get
        Set(ByVal Value As String)
            acStrMUsers = Value
        End Set
    End Property

    ''' <summary>
    ''' Filled from the Masters-RoleMaster row.
    ''' </summary>
    Public Shared Property acMRoles() As String
        Get
            Return acStrMRoles
        End Get
        Set(ByVal Value As String)
            acStrMRoles = Value
        End Set
    End Property

    ''' <summary>
    ''' Filled from the Reports-DefectList row.
    ''' </summary>
    Public Shared Property acRDL() As String
        Get
            Return acStrRDL
        End Get
        Set(ByVal Value As String)
            acStrRDL = Value
        End Set
    End Property

    ''' <summary>
    ''' Filled from the Reports-Analysis row.
    ''' </summary>
    Public Shared Property acRDA() As String
        Get
            Return acStrRDA
        End Get
        Set(ByVal Value As String)
            acStrRDA = Value
        End Set
    End Property

    ''' <summary>
    ''' Filled from the Options-Preferences row.
    ''' </summary>
    Public Shared Property acOPrefs() As String
        Get
            Return acStrOPrefs
        End Get
        Set(ByVal Value As String)
            acStrOPrefs = Value
        End Set
    End Property

    ''' <summary>
    ''' Filled from the Options-SystemParameters row.
    ''' </summary>
    Public Shared Property acOSPs() As String
        Get
            Return acStrOSPs
        End Get
        Set(ByVal Value As String)
            acStrOSPs = Value
        End Set
    End Property

    ''' <summary>
    ''' Filled from the Help-Registration row. It is the last branch of the loader's ElseIf chain.
    ''' </summary>
    Public Shared Property acHR() As String
        Get
            Return acStrHR
        End Get
        Set(ByVal Value As String)
            acStrHR = Value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Loads identity and permissions for strUserName. A function with no UserFunctions row is
    ''' reset to "View" once the user is found, so no value carries over from a previous user.
    ''' </summary>
    Public Shared Sub acUserPrivileges(ByVal strUserName As String)
        Dim strSql As String
        ' dtUser holds the tblUserMaster lookup and dtPrivilege holds the UserFunctions rows. Both
        ' are dropped near the end of the found-user path.
        Dim dtUser, dtPrivilege As DataTable
        Dim i As Integer

        ' The name is built into a quoted SQL literal with each single quote doubled. For example,
        ' O'Brien becomes 'O''Brien', so the quote stays inside the literal. The second query
        ' builds its literal the same way.
        strSql = "Select * from tblUserMaster where UserName = '" & Replace(strUserName, "'", "''") & "'"
        ' The result is checked for Nothing before use, so a lookup that gives back no table ends
        ' in the same Invalid User path as a table with zero rows.
        dtUser = sConnection.getTable(strSql)
        ' An unknown user gets the "Invalid User" box. Every shared value is then left as it was.
        If Not dtUser Is Nothing AndAlso dtUser.Rows.Count > 0 Then
            ' Only row 0 is read. If several rows share the UserName, the query has no ORDER BY,
            ' so which row supplies the identity is not fixed. ToString turns a DBNull column into
            ' an empty string rather than Nothing.
            acUserId = dtUser.Rows(0).Item("UserId").ToString
            acUserName = dtUser.Rows(0).Item("UserName").ToString
            acDislayName = dtUser.Rows(0).Item("DisplayName").ToString
            ' The reset goes through the public setters after the identity is set and before
            ' UserFunctions is queried. A missing row or an empty result therefore leaves View in
            ' place, never the previous user's permission.
            acDNew = "View" : acMCust = "View" : acMCont = "View" : acMProjs = "View" : acMMods = "View" : acMProgs = "View"
            acMPrios = "View" : acMSevs = "View" : acMReps = "View" : acMDTs = "View" : acMDSs = "View" : acMUsers = "View"
            acMRoles = "View" : acRDL = "View" : acRDA = "View" : acOPrefs = "View" : acOSPs = "View" : acHR = "View"

            ' Rows are ordered by FunctionId and each match overwrites the last. If two rows share
            ' a FunctionName, the one with the higher FunctionId wins.
            strSql = "Select * from UserFunctions where UserName = '" & Replace(strUserName, "'", "''") & "' order by FunctionId"
            ' This is a separate query keyed on the argument strUserName, not on the UserName read
            ' back into acUserName.
            dtPrivilege = sConnection.getTable(strSql)
            ' A Nothing table leaves every permission at "View".
            If Not dtPrivilege Is Nothing Then
                ' With zero rows the range is 0 To -1, so the loop body never runs and all
                ' eighteen permissions stay View.
                For i = 0 To dtPrivilege.Rows.Count - 1
                    ' FunctionName must equal one of these literals. A row that matches none of
                    ' them is ignored.
                    If dtPrivilege.Rows(i).Item("FunctionName").ToString = "Defects-New" Then
                        ' The comparison is exact and case-sensitive, because it uses String
                        ' equality on the ToString value. A row named defects-new would therefore
                        ' match nothing.
                        acDNew = dtPrivilege.Rows(i).Item("RolePermission").ToString
                    ElseIf dtPrivilege.Rows(i).Item("FunctionName").ToString = "Masters-Customers" Then
                        acMCust = dtPrivilege.Rows(i).Item("RolePermission").ToString
                    ElseIf dtPrivilege.Rows(i).Item("FunctionName").ToString = "Masters-Contacts" Then
                        acMCont = dtPrivilege.Rows(i).Item("RolePermission").ToString
                    ElseIf dtPrivilege.Rows(i).Item("FunctionName").ToString = "Masters-Projects" Then
                        acMProjs = dtPrivilege.Rows(i).Item("RolePermission").ToString
                    ElseIf dtPrivilege.Rows(i).Item("FunctionName").ToString = "Masters-Modules" Then
                        acMMods = dtPrivilege.Rows(i).Item("RolePermission").ToString
                    ElseIf dtPrivilege.Rows(i).Item("FunctionName").ToString = "Masters-Programs" Then
                        acMProgs = dtPrivilege.Rows(i).Item("RolePermission").ToString
                    ElseIf dtPrivilege.Rows(i).Item("FunctionName").ToString = "Masters-UserMaster" Then
                        ' The branch order differs from the order of the properties, but each
                        ' literal appears once, so the order does not change which property a row
                        ' sets.
                        acMUsers = dtPrivilege.Rows(i).Item("RolePermission").ToString
                    ElseIf dtPrivilege.Rows(i).Item("FunctionName").ToString = "Masters-RoleMaster" Then
                        acMRoles = dtPrivilege.Rows(i).Item("RolePermission").ToString
                    ElseIf dtPrivilege.Rows(i).Item("FunctionName").ToString = "Masters-Priorities" Then
                        acMPrios = dtPrivilege.Rows(i).Item("RolePermission").ToString
                    ElseIf dtPrivilege.Rows(i).Item("FunctionName").ToString = "Masters-Severities" Then
                        acMSevs = dtPrivilege.Rows(i).Item("RolePermission").ToString
                    ElseIf dtPrivilege.Rows(i).Item("FunctionName").ToString = "Masters-Reproducibles" Then
                        acMReps = dtPrivilege.Rows(i).Item("RolePermission").ToString
                    ElseIf dtPrivilege.Rows(i).Item("FunctionName").ToString = "Masters-DefectTypes" Then
                        acMDTs = dtPrivilege.Rows(i).Item("RolePermission").ToString
                    ElseIf dtPrivilege.Rows(i).Item("FunctionName").ToString = "Masters-DefectStatus" Then
                        acMDSs = dtPrivilege.Rows(i).Item("RolePermission").ToString
                    ElseIf dtPrivilege.Rows(i).Item("FunctionName").ToString = "Reports-DefectList" Then
                        acRDL = dtPrivilege.Rows(i).Item("RolePermission").ToString
                    ElseIf dtPrivilege.Rows(i).Item("FunctionName").ToString = "Reports-Analysis" Then
                        acRDA = dtPrivilege.Rows(i).Item("RolePermission").ToString
                    ElseIf dtPrivilege.Rows(i).Item("FunctionName").ToString = "Options-Preferences" Then
                        acOPrefs = dtPrivilege.Rows(i).Item("RolePermission").ToString
                    ElseIf dtPrivilege.Rows(i).Item("FunctionName").ToString = "Options-SystemParameters" Then
                        acOSPs = dtPrivilege.Rows(i).Item("RolePermission").ToString
                    ElseIf dtPrivilege.Rows(i).Item("FunctionName").ToString = "Help-Registration" Then
                        acHR = dtPrivilege.Rows(i).Item("RolePermission").ToString
                    End If
                Next i
            End If
            ' Dropping the reference only makes the table eligible for collection. Nothing in this
            ' method uses dtPrivilege after this point.
            dtPrivilege = Nothing
        Else
            ' The second argument is the box's caption. The call blocks until the user closes the
            ' box, so any caller waits here before the method returns.
            MessageBox.Show("Invalid User", p_Message)
            ' Returning here skips the release of dtUser below. The local goes out of scope anyway
            ' when the method ends.
            Exit Sub
        End If
        ' This line is reached only when a user row was found, whether or not any privilege rows
        ' came back.
        dtUser = Nothing
    End Sub

#Region "Private Variables"
    ''' <summary>
    ''' Every permission starts as "View" and holds until acUserPrivileges overwrites it.
    ''' </summary>
    Private Shared acStrDNew As String = "View"
    'Masters
    Private Shared acStrMCust As String = "View"
    ''' <summary>
    ''' The Shared initializers run before the class is first used, even though they are declared
    ''' after acUserPrivileges. A caller that reads a permission before any load therefore gets
    ''' View, not Nothing.
    ''' </summary>
    Private Shared acStrMCont As String = "View"
    Private Shared acStrMProjs As String = "View"
    Private Shared acStrMMods As String = "View"
    Private Shared acStrMProgs As String = "View"
    Private Shared acStrMPrios As String = "View"
    Private Shared acStrMSevs As String = "View"
    Private Shared acStrMReps As String = "View"
    Private Shared acStrMDTs As String = "View"
    Private Shared acStrMDSs As String = "View"
    Private Shared acStrMUsers As String = "View"
    Private Shared acStrMRoles As String = "View"
    'Reports
    Private Shared acStrRDL As String = "View"
    ''' <summary>
    ''' acStrRDL backs acRDL and acStrRDA backs acRDA. Like the fields above, these are written only
    ''' through their properties.
    ''' </summary>
    Private Shared acStrRDA As String = "View"
    'Options
    Private Shared acStrOPrefs As String = "View"
    ''' <summary>
    ''' acStrOSPs backs acOSPs, and the declaration after the Help comment, acStrHR, backs acHR, the
    ''' last property in the class.
    ''' </summary>
    Private Shared acStrOSPs As String = "View"
    'Help
    Private Shared acStrHR As String = "View"
#End Region

End Class
