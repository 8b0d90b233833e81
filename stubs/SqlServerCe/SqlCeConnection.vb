' Stand-in for SQL Server Compact's connection, transaction and exception: the database is a
' SQLite file reached through Mono.Data.Sqlite. The password in the connection string is accepted
' and not checked.
Imports System.Data
Imports System.Data.Common
Imports System.Globalization
Imports System.IO
Imports Mono.Data.Sqlite

Namespace Global.System.Data.SqlServerCe

    Public Class SqlCeConnection
        Inherits DbConnection

        Private inner As SqliteConnection
        Private connString As String
        Friend Current As SqlCeTransaction
        Friend ReadOnly Readers As New List(Of SqlCeDataReader)

        Shared Sub New()
            SqliteFunction.RegisterFunction(GetType(SqlCeDateCollation))
        End Sub

        Public Sub New()
        End Sub

        Public Sub New(ByVal connectionString As String)
            connString = connectionString
        End Sub

        Public Overrides Property ConnectionString As String
            Get
                Return connString
            End Get
            Set(ByVal value As String)
                connString = value
            End Set
        End Property

        Friend ReadOnly Property Sqlite As SqliteConnection
            Get
                Return inner
            End Get
        End Property

        ' The file that "Data Source" names; a "file:" directory and backslashes are taken as this
        ' machine's path.
        Private Function FilePath() As String
            For Each part As String In connString.Split(";"c)
                Dim pair() As String = part.Split(New Char() {"="c}, 2)
                If pair.Length = 2 AndAlso pair(0).Trim().ToLowerInvariant() = "data source" Then
                    Dim p As String = pair(1).Trim()
                    If p.StartsWith("file:", StringComparison.OrdinalIgnoreCase) Then p = p.Substring(5)
                    Return p.Replace("\"c, Path.DirectorySeparatorChar)
                End If
            Next
            Throw New SqlCeException("The connection string names no Data Source.")
        End Function

        ' A missing database is created from the .sql file of the same name beside it.
        Public Overrides Sub Open()
            Dim file As String = FilePath()
            Dim isNew As Boolean = Not IO.File.Exists(file)
            inner = New SqliteConnection("Data Source=" & file & ";Version=3;Journal Mode=Default;Default Timeout=30")
            inner.Open()
            ' SQL Server Compact fails to open a database file that does not exist; here a new one
            ' is built from the script instead.
            If isNew Then
                Using create As New SqliteCommand(IO.File.ReadAllText(Path.ChangeExtension(file, ".sql")), inner)
                    create.ExecuteNonQuery()
                End Using
            End If
        End Sub

        Public Overrides Sub Close()
            For Each r As SqlCeDataReader In Readers.ToArray()
                r.Close()
            Next
            If inner IsNot Nothing Then inner.Close()
            Current = Nothing
        End Sub

        Protected Overrides Function BeginDbTransaction(ByVal isolationLevel As IsolationLevel) As DbTransaction
            ' The requested isolation level is ignored and the transaction always reports
            ' Serializable. SQL Server Compact honours the level asked for and defaults to
            ' ReadCommitted.
            Current = New SqlCeTransaction(Me, inner.BeginTransaction())
            Return Current
        End Function

        Public Shadows Function BeginTransaction() As SqlCeTransaction
            Return CType(MyBase.BeginTransaction(), SqlCeTransaction)
        End Function

        Public Overrides ReadOnly Property State As ConnectionState
            Get
                If inner Is Nothing Then Return ConnectionState.Closed
                Return inner.State
            End Get
        End Property

        Public Overrides ReadOnly Property Database As String
            Get
                Return ""
            End Get
        End Property

        Public Overrides ReadOnly Property DataSource As String
            Get
                Return FilePath()
            End Get
        End Property

        Public Overrides ReadOnly Property ServerVersion As String
            Get
                ' This reports the SQLite library's version rather than a SQL Server Compact
                ' version.
                Return SqliteConnection.SQLiteVersion
            End Get
        End Property

        Public Overrides Sub ChangeDatabase(ByVal databaseName As String)
            Throw New NotSupportedException()
        End Sub

        Protected Overrides Function CreateDbCommand() As DbCommand
            Return New SqlCeCommand("", Me)
        End Function
    End Class

    Public Class SqlCeTransaction
        Inherits DbTransaction

        Private ReadOnly conn As SqlCeConnection
        Friend ReadOnly Sqlite As SqliteTransaction

        Friend Sub New(ByVal connection As SqlCeConnection, ByVal transaction As SqliteTransaction)
            conn = connection
            Sqlite = transaction
        End Sub

        Public Overrides Sub Commit()
            Sqlite.Commit()
            conn.Current = Nothing
        End Sub

        Public Overrides Sub Rollback()
            Sqlite.Rollback()
            conn.Current = Nothing
        End Sub

        Protected Overrides ReadOnly Property DbConnection As DbConnection
            Get
                Return conn
            End Get
        End Property

        Public Overrides ReadOnly Property IsolationLevel As IsolationLevel
            Get
                Return IsolationLevel.Serializable
            End Get
        End Property
    End Class

    Public Class SqlCeException
        Inherits DbException

        Public Sub New(ByVal message As String, Optional ByVal inner As Exception = Nothing)
            MyBase.New(message, inner)
        End Sub
    End Class

    ' The datetime columns are declared with this collation, so that SQLite compares and orders
    ' them as dates whatever text of a date was stored or is compared with.
    <SqliteFunction(Name:="SQLCEDATE", FuncType:=FunctionType.Collation)>
    Public Class SqlCeDateCollation
        Inherits SqliteFunction

        Friend Shared Function ToDate(ByVal text As String, ByRef value As Date) As Boolean
            Return Date.TryParse(text, CultureInfo.InvariantCulture, DateTimeStyles.None, value) OrElse
                Date.TryParse(text, CultureInfo.CurrentCulture, DateTimeStyles.None, value)
        End Function

        Public Overrides Function Compare(ByVal param1 As String, ByVal param2 As String) As Integer
            Dim d1, d2 As Date
            If ToDate(param1, d1) AndAlso ToDate(param2, d2) Then Return Date.Compare(d1, d2)
            Return String.CompareOrdinal(param1, param2)
        End Function
    End Class

End Namespace
