' Shared data-access helpers that switch between SQL Server and SQLite classes according to
' BTMainModule.dbType, so callers work only through the IDbConnection, IDbCommand and related
' interfaces. open_Connection and compress_Database use the stored BTConnectionString, while
' getView and getTable build their own string from getCnString, which needs ServerName and
' dataBase set first for SQL Server. Some helpers open and close their own connection; others use
' one the caller passed in and leave it open. LogUser, LogOutUser and CheckUserLog track open
' sessions per client IP in tblUserLog, relying on getScalar and excuteCommand.
Imports System
Imports System.Data.OleDb
Imports Microsoft.VisualBasic
Imports System.Data.SqlClient

Imports Finisar.SQLite

Public Class sConnection
    ''' <summary>
    ''' These shared fields keep the last object each factory method created. A later call
    ''' overwrites them, and error paths return whatever value was stored last.
    ''' </summary>
    Private Shared cn As IDbConnection
    Private Shared Mycmd As IDbCommand
    Private Shared Myda As IDataAdapter
    Private Shared MyParam As IDbDataParameter

    ''' <summary>
    ''' Read only by open_Connection and compress_Database. getView and getTable ignore it and call
    ''' getCnString instead.
    ''' </summary>
    Private Shared BT_ConnectionString As String
    Public Shared Property BTConnectionString() As String
        Get
            Return BT_ConnectionString
        End Get
        Set(ByVal Value As String)
            BT_ConnectionString = Value
        End Set
    End Property
    'Function for opening the database connection
    Public Shared Function open_Connection() As IDbConnection
        ' A new connection object is created and opened on every call, so each caller owns the one
        ' it gets and must pass it to close_Connection. If Open throws, the catch returns the
        ' unopened object without reporting the error, so callers must check State.
        Try
            If BTMainModule.dbType = BTMainModule.db.msSql Then
                cn = New SqlConnection(BT_ConnectionString)
            Else
                cn = New SQLiteConnection(BT_ConnectionString)
            End If
            If cn.State <> ConnectionState.Open Then
                cn.Open()
            End If
            Return cn
        Catch
            Return cn
        End Try
    End Function

    'Function for closing the database connection
    Public Shared Function close_Connection(ByVal cnConn As IDbConnection) As Object
        ' Close then Dispose. A Nothing argument throws here, because the method has no guard.
        cnConn.Close()
        cnConn.Dispose()
        Return Nothing
    End Function

    ' function to Compress the database
    Public Shared Sub compress_Database()
        ' Only SQLite is handled: VACUUM rebuilds the database file to reclaim free space. For SQL
        ' Server nothing happens. The Finally closes the connection even if Vacuum throws, and the
        ' outer catch shows the error.
        Try
            If BTMainModule.dbType = BTMainModule.db.sqlLite Then
                Dim conn As New SQLiteConnection(BT_ConnectionString)
                If (conn.State <> ConnectionState.Open) Then
                    Try
                        conn.Open()
                        conn.Vacuum()
                    Finally
                        conn.Close()
                        conn.Dispose()
                    End Try
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ' Function for executing SQL
    Public Shared Function Open_Command(ByVal sqlString As String, ByVal cnConn As IDbConnection) As IDbCommand

        ' The connection is cast to the provider's concrete type, so a connection of the other
        ' provider throws InvalidCastException. That is shown in a message box, and the command
        ' last stored in Mycmd is returned.
        Try
            If BTMainModule.dbType = BTMainModule.db.msSql Then
                Mycmd = New SqlCommand(sqlString, CType(cnConn, SqlConnection))
            Else
                Mycmd = New SQLiteCommand(sqlString, CType(cnConn, SQLiteConnection))
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        Return Mycmd
    End Function

    'For DataAdapter
    Public Shared Function get_DataAdapter(ByVal sqlString As String, ByVal strCnConn As String) As IDataAdapter
        Try
            If BTMainModule.dbType = BTMainModule.db.msSql Then
                Myda = New SqlDataAdapter(sqlString, strCnConn)

            Else
                Myda = New SQLiteDataAdapter(sqlString, strCnConn)
            End If

            Return Myda
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Return Nothing
    End Function

    'For parameter

    Public Shared Function get_Parameter(ByVal sqlString As String, ByVal sqldbtype As Integer) As IDbDataParameter
        ' The same integer is cast to SqlDbType for SQL Server but to System.Data.DbType for
        ' SQLite. The two enums number their members differently, so one value can mean different
        ' column types under each provider.
        Try
            If BTMainModule.dbType = BTMainModule.db.msSql Then
                MyParam = New SqlParameter(sqlString, CType(sqldbtype, SqlDbType))
            Else
                MyParam = New SQLiteParameter(sqlString, CType(sqldbtype, DbType))
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Return MyParam
    End Function
    ''' <summary>
    ''' Uses the caller's open connection and neither opens nor closes it. True only when
    ''' ExecuteNonQuery reports more than zero affected rows, so an update matching nothing, or a
    ''' statement that returns -1, gives False. Exceptions are swallowed and also give False.
    ''' </summary>
    Public Shared Function excuteCommand(ByVal sqlString As String, ByVal cn As IDbConnection) As Boolean
        Dim nRec As Integer
        Try
            If BTMainModule.dbType = BTMainModule.db.sqlLite Then
                Dim mycmd As SQLiteCommand = New SQLiteCommand(sqlString, CType(cn, SQLiteConnection))
                nRec = mycmd.ExecuteNonQuery()
            Else
                Dim mycmd As SqlCommand = New SqlCommand(sqlString, CType(cn, SqlConnection))
                nRec = mycmd.ExecuteNonQuery()
            End If
            If (nRec > 0) Then
                Return True
            Else
                Return False
            End If
        Catch
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Opens and closes its own connection on both the success and the error path. The result rule
    ''' is the same as the overload above: True only for a positive row count.
    ''' </summary>
    Public Shared Function excuteCommand(ByVal sqlString As String) As Boolean
        Dim nRec As Integer
        Dim cn As IDbConnection = Nothing
        Try
            cn = open_Connection()
            If BTMainModule.dbType = BTMainModule.db.sqlLite Then
                Dim mycmd As SQLiteCommand = New SQLiteCommand(sqlString, CType(cn, SQLiteConnection))
                nRec = mycmd.ExecuteNonQuery()
            Else
                Dim mycmd As SqlCommand = New SqlCommand(sqlString, CType(cn, SqlConnection))
                nRec = mycmd.ExecuteNonQuery()
            End If
            close_Connection(cn)
            If (nRec > 0) Then
                Return True
            Else
                Return False
            End If
        Catch
            If cn IsNot Nothing Then close_Connection(cn)
            Return False
        End Try
    End Function

    'Function for executing other SQL

    Public Shared Function excuteCommand(ByVal sqlString As String, ByVal cn As IDbConnection, ByVal trans As IDbTransaction) As Boolean
        ' The transaction must belong to cn and the same provider, since it is cast like the
        ' connection. Unlike the other overloads, errors are shown in a message box before False
        ' is returned.
        Dim nRec As Integer
        Try
            If BTMainModule.dbType = BTMainModule.db.sqlLite Then
                Dim mycmd As SQLiteCommand = New SQLiteCommand(sqlString, CType(cn, SQLiteConnection))
                mycmd.Transaction = CType(trans, SQLiteTransaction)
                nRec = mycmd.ExecuteNonQuery()
            Else
                Dim mycmd As SqlCommand = New SqlCommand(sqlString, CType(cn, SqlConnection))
                mycmd.Transaction = CType(trans, SqlTransaction)
                nRec = mycmd.ExecuteNonQuery()
            End If
            If (nRec > 0) Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Return False
        End Try
    End Function

    'Function for Getting DataReader
    Public Shared Function getReader(ByVal sqlString As String, ByVal cn As IDbConnection) As IDataReader
        ' The returned reader keeps cn busy: the caller must close the reader before closing the
        ' connection. Returns Nothing after showing any error.
        Try
            If BTMainModule.dbType = BTMainModule.db.sqlLite Then
                Dim myCmd As SQLiteCommand = New SQLiteCommand(sqlString, CType(cn, SQLiteConnection))
                Return myCmd.ExecuteReader()
            Else
                Dim myCmd As SqlCommand = New SqlCommand(sqlString, CType(cn, SqlConnection))
                Return myCmd.ExecuteReader()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, BTMainModule.p_Message)
            Return Nothing
        End Try
    End Function

    'Function to Execure SQL and Return the First Value
    Public Shared Function getScalar(ByVal sqlString As String) As Integer

        ' Opens and closes its own connection. A Nothing or DBNull result becomes 0. For example,
        ' MAX over an empty table returns DBNull, so this gives 0. Any other value goes through
        ' Convert.ToInt32, and a non-numeric result throws, is shown, and also yields 0, so 0
        ' alone cannot tell an error from a real zero.
        Dim nRec As Integer = 0
        Dim CN As IDbConnection = Nothing
        Try
            CN = open_Connection()
            Dim MyValue As Object
            If BTMainModule.dbType = BTMainModule.db.sqlLite Then
                Dim myCmd As SQLiteCommand = New SQLiteCommand(sqlString, CType(CN, SQLiteConnection))
                MyValue = myCmd.ExecuteScalar()
            Else
                Dim myCmd As SqlCommand = New SqlCommand(sqlString, CType(CN, SqlConnection))
                MyValue = myCmd.ExecuteScalar()
            End If
            close_Connection(CN)
            If MyValue Is Nothing Then
            ElseIf MyValue.GetType().ToString() = "System.DBNull" Then
            Else
                nRec = Convert.ToInt32(MyValue)
            End If
            Return nRec
        Catch ex As Exception
            If CN IsNot Nothing Then close_Connection(CN)
            MessageBox.Show(ex.Message.ToString, BTMainModule.p_Message)
            Return 0
        End Try

    End Function

    'Function for getting the dataView
    Public Shared Function getView(ByVal sqlString As String) As DataView
        ' The adapter opens and closes the connection itself during Fill. The view wraps a fresh
        ' table, so it reflects the query at call time only.
        Dim MyTable As DataTable = New DataTable

        Try
            If BTMainModule.dbType = BTMainModule.db.sqlLite Then
                Dim MyDa As SQLiteDataAdapter = New SQLiteDataAdapter(sqlString, getCnString())
                MyDa.Fill(MyTable)
            Else
                Dim MyDa As SqlDataAdapter = New SqlDataAdapter(sqlString, getCnString())
                MyDa.Fill(MyTable)
            End If
            Dim mydv As DataView = New DataView(MyTable)
            Return mydv
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Return Nothing
    End Function

    'Function to get the dataTable
    Public Shared Function getTable(ByVal sqlString As String) As DataTable
        ' Same flow as getView but returns the table itself, or Nothing after showing any error.
        Dim MyTable As DataTable = New DataTable

        Try
            If BTMainModule.dbType = BTMainModule.db.sqlLite Then
                Dim MyDa As SQLiteDataAdapter = New SQLiteDataAdapter(sqlString, getCnString())
                MyDa.Fill(MyTable)
            Else
                Dim MyDa As SqlDataAdapter = New SqlDataAdapter(sqlString, getCnString())
                MyDa.Fill(MyTable)
            End If
            Return MyTable
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Return Nothing
    End Function

    Private Shared l_ServerName As String
    Private Shared l_DbName As String
    Public Shared Property ServerName() As String
        Get
            Return l_ServerName
        End Get
        Set(ByVal Value As String)
            l_ServerName = Value
        End Set
    End Property
    Public Shared Property dataBase() As String
        Get
            Return l_DbName
        End Get
        Set(ByVal Value As String)
            l_DbName = Value
        End Set
    End Property
    Public Shared Function getCnString() As String
        Dim StrCn As String = ""
        ' A dbType of 2 (sqlLite) sets the server to the application's startup folder plus a
        ' backslash and the file DefectReporterDB.db. This gives "Data Source=<startup
        ' folder>\DefectReporterDB.db;Version=3;Compress=True;", and the properties are updated as
        ' a side effect. A dbType of 1 uses the ServerName and dataBase values set earlier. Any
        ' other value returns an empty string.
        If Convert.ToInt32(BTMainModule.dbType) = 2 Then

            ' Giving Values
            l_ServerName = Application.StartupPath & "\"
            l_DbName = "DefectReporterDB.db"

            ' Pushing it to Properties

            ServerName = l_ServerName
            dataBase = l_DbName

            StrCn = "Data Source=" & l_ServerName & l_DbName & ";Version=3;Compress=True;"
        ElseIf Convert.ToInt32(BTMainModule.dbType) = 1 Then
            ' "Windows" selects integrated security with a 60-second timeout. Any other value
            ' embeds the SQL login and password taken from BTMainModule.
            If BTMainModule.strAuthType = "Windows" Then
                StrCn = "Data Source= " & l_ServerName & ";Initial Catalog=" & l_DbName & ";Integrated Security=SSPI;Timeout=60"
            Else
                StrCn = "Data Source= " & l_ServerName & ";Initial Catalog=" & l_DbName & ";User ID=" & BTMainModule.strSQLLogin & ";Password=" & BTMainModule.strSQLPwd
            End If

        End If
        Return StrCn
    End Function

    Public Shared Function LogUser() As Boolean

        ' Apostrophes in the IP are doubled so the value stays inside the SQL literal; the same is
        ' done in every tblUserLog query below.
        Dim sql As String = "Select count(*) from tblUserLog where logout = 'N' and loginIp = '" & Replace(BTMainModule.strUserIP, "'", "''") & "'"
        ' getScalar returns an Integer, so reco is never Nothing here. A failed count comes back
        ' as 0, which leads to an insert attempt.
        Dim reco As Object = getScalar(sql)
        If Not reco Is Nothing Then
            Dim cnt As Integer = Convert.ToInt32(reco.ToString)
            If cnt = 0 Then
                'Already no one has logged in, so you can login
                sql = "Insert into tblUserLog values('" & Replace(BTMainModule.strUserIP, "'", "''") & "','Y','N','" & Date.Now.ToString & "','')"
                reco = excuteCommand(sql)

            End If
        End If

        ' reco holds either the count or the insert result. With 2 open sessions for this IP it is
        ' 2, which converts to True with no insert. With 0 it is the insert outcome, so False
        ' means only that the insert affected no rows or failed.
        Return Convert.ToBoolean(reco)

    End Function
    ''' <summary>
    ''' Only SQL Server sessions are tracked; for SQLite this returns True at once.
    ''' </summary>
    Public Shared Function LogOutUser() As Boolean
        If BTMainModule.dbType = BTMainModule.db.msSql Then
            Dim sql As String = "Select count(*) from tblUserLog where logout = 'N' and loginIp = '" & Replace(BTMainModule.strUserIP, "'", "''") & "'"
            Dim reco As Object = getScalar(sql)
            If Not reco Is Nothing Then
                Dim cnt As Integer = Convert.ToInt32(reco.ToString)
                If cnt <> 0 Then
                    'User is logged in, so log out
                    sql = "Update tblUserLog set Logout = 'Y', LogOutTime = '" & Date.Now.ToString & "' Where LoginIp = '" & Replace(BTMainModule.strUserIP, "'", "''") & "'"
                    reco = excuteCommand(sql)

                End If
            End If

            ' When the count was 0, reco is still the Integer 0, which converts to False: there
            ' was nothing to log out.
            Return Convert.ToBoolean(reco)

        End If
        Return True
    End Function
    ''' <summary>
    ''' Returns True when the session limit is reached: this IP has no open session and 10 or more
    ''' rows from any IP are open. If this IP already has an open session, or fewer than 10 are
    ''' open, it returns False and LogUser is called. For example, 9 open sessions from other IPs
    ''' gives False and inserts a row for this IP, while 10 gives True and inserts nothing. SQLite
    ''' always gets False without logging.
    ''' </summary>
    Public Shared Function CheckUserLog() As Boolean
        Dim bl As Boolean = False
        If BTMainModule.dbType = BTMainModule.db.msSql Then
            Dim sql As String = "Select count(*) from tblUserLog where Logout = 'N' And LoginIp = '" & Replace(BTMainModule.strUserIP, "'", "''") & "'"
            Dim reco As Object = getScalar(sql)
            If Not reco Is Nothing Then
                Dim cnt As Integer = Convert.ToInt32(reco.ToString)
                If cnt = 0 Then
                    sql = "Select count(*) from tblUserLog where Logout = 'N'"
                    reco = Nothing : cnt = 0
                    reco = getScalar(sql)
                    If Not reco Is Nothing Then
                        cnt = Convert.ToInt32(reco.ToString)
                        If cnt >= 10 Then bl = True

                    End If

                Else
                    bl = False
                End If
            Else
                bl = False
            End If
            If bl = False Then
                LogUser()
            End If
        Else
            bl = False
        End If

        Return bl

    End Function
End Class
