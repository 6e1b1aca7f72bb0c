' Stand-in for the Finisar.SQLite ADO.NET provider, which can't be had here. It keeps the
' provider's class names and hands the work on to Mono's Mono.Data.Sqlite.
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.Common
Imports MonoSqlite = Mono.Data.Sqlite

Namespace Finisar.SQLite

    ''' <summary>
    ''' All of the real work goes to the Mono connection held in Inner, and the commands and
    ''' transactions below reach the database through it.
    ''' </summary>
    Public Class SQLiteConnection
        Inherits DbConnection
        Friend ReadOnly Inner As MonoSqlite.SqliteConnection

        Public Sub New(ByVal connectionString As String)
            Inner = New MonoSqlite.SqliteConnection()
            ' Assigning through the property makes the separator rewrite apply from construction
            ' on.
            Me.ConnectionString = connectionString
        End Sub

        ' The program builds its Data Source with "\"; the native library needs "/".
        Public Overrides Property ConnectionString() As String
            Get
                Return Inner.ConnectionString
            End Get
            Set(ByVal value As String)
                ' Every backslash in the whole string is replaced, e.g. "Data Source=C:\BT\bt.db"
                ' becomes "Data Source=C:/BT/bt.db"; a value of Nothing makes Replace throw.
                Inner.ConnectionString = value.Replace("\", "/")
            End Set
        End Property

        Public Overrides ReadOnly Property Database() As String
            Get
                Return Inner.Database
            End Get
        End Property

        Public Overrides ReadOnly Property DataSource() As String
            Get
                Return Inner.DataSource
            End Get
        End Property

        Public Overrides ReadOnly Property ServerVersion() As String
            Get
                Return Inner.ServerVersion
            End Get
        End Property

        Public Overrides ReadOnly Property State() As ConnectionState
            Get
                Return Inner.State
            End Get
        End Property

        Public Overrides Sub ChangeDatabase(ByVal databaseName As String)
            Inner.ChangeDatabase(databaseName)
        End Sub

        Public Overrides Sub Open()
            Inner.Open()
        End Sub

        Public Overrides Sub Close()
            Inner.Close()
        End Sub

        ''' <summary>
        ''' VACUUM rebuilds the database file to give back its free pages. It runs on the connection
        ''' as it is, so the connection must already be open, and SQLite refuses it inside an open
        ''' transaction.
        ''' </summary>
        Public Sub Vacuum()
            Dim cmd As New SQLiteCommand("VACUUM", Me)
            cmd.ExecuteNonQuery()
        End Sub

        Protected Overrides Function BeginDbTransaction(ByVal isolationLevel As IsolationLevel) As DbTransaction
            ' The requested isolation level is ignored. The Mono transaction is wrapped so that
            ' SQLiteCommand can later hand its Inner to the Mono command.
            Return New SQLiteTransaction(Me, Inner.BeginTransaction())
        End Function

        Protected Overrides Function CreateDbCommand() As DbCommand
            ' CreateCommand gives a command with empty text bound to this connection.
            Return New SQLiteCommand("", Me)
        End Function

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            ' Disposing the wrapper also disposes the Mono connection.
            If disposing Then Inner.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

    ''' <summary>
    ''' Reports the wrapper connection, not the Mono one, as its connection; Commit and Rollback act
    ''' on the Mono transaction.
    ''' </summary>
    Public Class SQLiteTransaction
        Inherits DbTransaction
        Private ReadOnly _connection As SQLiteConnection
        Friend ReadOnly Inner As MonoSqlite.SqliteTransaction

        Friend Sub New(ByVal connection As SQLiteConnection, ByVal inner As MonoSqlite.SqliteTransaction)
            _connection = connection
            Me.Inner = inner
        End Sub

        Protected Overrides ReadOnly Property DbConnection() As DbConnection
            Get
                Return _connection
            End Get
        End Property

        Public Overrides ReadOnly Property IsolationLevel() As IsolationLevel
            Get
                Return Inner.IsolationLevel
            End Get
        End Property

        Public Overrides Sub Commit()
            Inner.Commit()
        End Sub

        Public Overrides Sub Rollback()
            Inner.Rollback()
        End Sub
    End Class

    ''' <summary>
    ''' Only ParameterName and Value take part in execution; MakeInner copies just those two.
    ''' </summary>
    Public Class SQLiteParameter
        Inherits DbParameter

        Public Sub New()
        End Sub

        ' The second argument is a type code; SQLite types each value by itself, so it is kept only.
        Public Sub New(ByVal name As String, ByVal type As Integer)
            ' Only the name is set; the type code is not stored in any property.
            ParameterName = name
        End Sub

        ''' <summary>
        ''' DbType, Size, Direction and the other settings are held but never passed on when a
        ''' command runs.
        ''' </summary>
        Public Overrides Property DbType() As DbType
        Public Overrides Property Direction() As ParameterDirection = ParameterDirection.Input
        Public Overrides Property IsNullable() As Boolean
        Public Overrides Property ParameterName() As String
        Public Overrides Property SourceColumn() As String
        Public Overrides Property SourceColumnNullMapping() As Boolean
        Public Overrides Property SourceVersion() As DataRowVersion
        Public Overrides Property Size() As Integer
        Public Overrides Property Value() As Object

        Public Overrides Sub ResetDbType()
        End Sub
    End Class

    ''' <summary>
    ''' A plain list in insertion order; Add returns the new item's position, so the first parameter
    ''' added gets 0.
    ''' </summary>
    Public Class SQLiteParameterCollection
        Inherits DbParameterCollection
        Private ReadOnly _items As New List(Of DbParameter)

        Public Overrides ReadOnly Property Count() As Integer
            Get
                Return _items.Count
            End Get
        End Property

        Public Overrides ReadOnly Property SyncRoot() As Object
            Get
                Return _items
            End Get
        End Property

        Public Overrides Function Add(ByVal value As Object) As Integer
            ' A value that is not a DbParameter throws InvalidCastException here.
            _items.Add(CType(value, DbParameter))
            Return _items.Count - 1
        End Function

        Public Overrides Sub AddRange(ByVal values As Array)
            For Each value As Object In values
                Add(value)
            Next
        End Sub

        Public Overrides Sub Clear()
            _items.Clear()
        End Sub

        Public Overrides Function Contains(ByVal value As Object) As Boolean
            ' TryCast turns a foreign object into Nothing, so Contains gives False and IndexOf
            ' gives -1 for it.
            Return _items.Contains(TryCast(value, DbParameter))
        End Function

        Public Overrides Function Contains(ByVal value As String) As Boolean
            Return IndexOf(value) >= 0
        End Function

        Public Overrides Sub CopyTo(ByVal array As Array, ByVal index As Integer)
            CType(_items, ICollection).CopyTo(array, index)
        End Sub

        Public Overrides Function GetEnumerator() As IEnumerator
            Return _items.GetEnumerator()
        End Function

        Public Overrides Function IndexOf(ByVal value As Object) As Integer
            Return _items.IndexOf(TryCast(value, DbParameter))
        End Function

        Public Overrides Function IndexOf(ByVal parameterName As String) As Integer
            Return _items.FindIndex(Function(p) p.ParameterName = parameterName)
        End Function

        Public Overrides Sub Insert(ByVal index As Integer, ByVal value As Object)
            _items.Insert(index, CType(value, DbParameter))
        End Sub

        Public Overrides Sub Remove(ByVal value As Object)
            _items.Remove(CType(value, DbParameter))
        End Sub

        Public Overrides Sub RemoveAt(ByVal index As Integer)
            _items.RemoveAt(index)
        End Sub

        Public Overrides Sub RemoveAt(ByVal parameterName As String)
            ' An unknown name gives an index of -1, so List throws ArgumentOutOfRangeException;
            ' the same holds for the name-based GetParameter and SetParameter.
            RemoveAt(IndexOf(parameterName))
        End Sub

        Protected Overrides Function GetParameter(ByVal index As Integer) As DbParameter
            Return _items(index)
        End Function

        Protected Overrides Function GetParameter(ByVal parameterName As String) As DbParameter
            Return _items(IndexOf(parameterName))
        End Function

        Protected Overrides Sub SetParameter(ByVal index As Integer, ByVal value As DbParameter)
            _items(index) = value
        End Sub

        Protected Overrides Sub SetParameter(ByVal parameterName As String, ByVal value As DbParameter)
            _items(IndexOf(parameterName)) = value
        End Sub
    End Class

    ''' <summary>
    ''' The command keeps its text, connection, transaction and parameters itself; each execution
    ''' builds a new Mono command from them.
    ''' </summary>
    Public Class SQLiteCommand
        Inherits DbCommand
        Private _connection As SQLiteConnection
        Private _transaction As SQLiteTransaction
        Private ReadOnly _parameters As New SQLiteParameterCollection

        Public Sub New(ByVal commandText As String, ByVal connection As SQLiteConnection)
            Me.CommandText = commandText
            _connection = connection
        End Sub

        Public Overrides Property CommandText() As String
        Public Overrides Property CommandTimeout() As Integer = 30
        Public Overrides Property CommandType() As CommandType = CommandType.Text
        Public Overrides Property DesignTimeVisible() As Boolean
        Public Overrides Property UpdatedRowSource() As UpdateRowSource

        Protected Overrides Property DbConnection() As DbConnection
            Get
                Return _connection
            End Get
            Set(ByVal value As DbConnection)
                ' A connection of another provider type throws InvalidCastException; Nothing is
                ' accepted.
                _connection = CType(value, SQLiteConnection)
            End Set
        End Property

        Protected Overrides Property DbTransaction() As DbTransaction
            Get
                Return _transaction
            End Get
            Set(ByVal value As DbTransaction)
                ' Only a transaction from this namespace, or Nothing, can be set.
                _transaction = CType(value, SQLiteTransaction)
            End Set
        End Property

        Protected Overrides ReadOnly Property DbParameterCollection() As DbParameterCollection
            Get
                Return _parameters
            End Get
        End Property

        ' Builds the Mono command that does the work, with this command's text and parameters.
        Private Function MakeInner() As MonoSqlite.SqliteCommand
            ' A connection must have been given, as its Inner is used directly; a Nothing
            ' connection fails here.
            Dim cmd As New MonoSqlite.SqliteCommand(CommandText, _connection.Inner)
            If _transaction IsNot Nothing Then cmd.Transaction = _transaction.Inner
            For Each p As DbParameter In _parameters
                ' A parameter value of Nothing becomes DBNull, so the statement receives SQL NULL.
                ' Parameters are copied at each execution, so a change made afterwards affects
                ' only later executions.
                cmd.Parameters.Add(New MonoSqlite.SqliteParameter(p.ParameterName, If(p.Value, DBNull.Value)))
            Next
            Return cmd
        End Function

        Public Overrides Sub Cancel()
        End Sub

        Public Overrides Function ExecuteNonQuery() As Integer
            Return MakeInner().ExecuteNonQuery()
        End Function

        Public Overrides Function ExecuteScalar() As Object
            Return MakeInner().ExecuteScalar()
        End Function

        Protected Overrides Function ExecuteDbDataReader(ByVal behavior As CommandBehavior) As DbDataReader
            ' The reader comes from a Mono command that is not kept, and the behaviour flags are
            ' passed on unchanged.
            Return MakeInner().ExecuteReader(behavior)
        End Function

        Protected Overrides Function CreateDbParameter() As DbParameter
            Return New SQLiteParameter()
        End Function

        Public Overrides Sub Prepare()
        End Sub
    End Class

    Public Class SQLiteDataAdapter
        Inherits DbDataAdapter

        Public Sub New(ByVal commandText As String, ByVal connectionString As String)
            ' Each adapter gets its own new connection from the string; DbDataAdapter.Fill opens a
            ' closed connection and closes it again when done.
            SelectCommand = New SQLiteCommand(commandText, New SQLiteConnection(connectionString))
        End Sub
    End Class

End Namespace
