' Stand-in for SQL Server Compact's command and parameters: each execution hands the text and the
' parameter values to a SQLite command on the connection's file, inside its open transaction.
Imports System.Data
Imports System.Data.Common
Imports System.Globalization
Imports Mono.Data.Sqlite

Namespace Global.System.Data.SqlServerCe

    Public Class SqlCeCommand
        Inherits DbCommand

        Private conn As SqlCeConnection
        Private ReadOnly params As New SqlCeParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(ByVal commandText As String, ByVal connection As SqlCeConnection)
            Me.CommandText = commandText
            conn = connection
        End Sub

        Public Sub New(ByVal commandText As String, ByVal connection As SqlCeConnection, ByVal transaction As SqlCeTransaction)
            Me.New(commandText, connection)
            DbTransaction = transaction
        End Sub

        Public Overrides Property CommandText As String
        Public Overrides Property CommandTimeout As Integer
        Public Overrides Property CommandType As CommandType = CommandType.Text
        Public Overrides Property UpdatedRowSource As UpdateRowSource = UpdateRowSource.None
        Public Overrides Property DesignTimeVisible As Boolean
        Protected Overrides Property DbTransaction As DbTransaction

        Public Shadows Property Connection As SqlCeConnection
            Get
                Return conn
            End Get
            Set(ByVal value As SqlCeConnection)
                conn = value
            End Set
        End Property

        Protected Overrides Property DbConnection As DbConnection
            Get
                Return conn
            End Get
            Set(ByVal value As DbConnection)
                conn = CType(value, SqlCeConnection)
            End Set
        End Property

        Public Shadows ReadOnly Property Parameters As SqlCeParameterCollection
            Get
                Return params
            End Get
        End Property

        Protected Overrides ReadOnly Property DbParameterCollection As DbParameterCollection
            Get
                Return params
            End Get
        End Property

        ' Dates are stored as text that the date collation and the reader read back.
        Private Function ToSqlite() As SqliteCommand
            Dim c As New SqliteCommand(CommandText, conn.Sqlite)
            ' The transaction given to the constructor is stored but not used here: each run joins
            ' whatever transaction the connection has open. SQL Server Compact instead runs the
            ' command in the transaction set on it.
            If conn.Current IsNot Nothing Then c.Transaction = conn.Current.Sqlite
            For Each p As DbParameter In params
                Dim v As Object = If(p.Value, DBNull.Value)
                If TypeOf v Is Date Then v = CDate(v).ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
                c.Parameters.AddWithValue(p.ParameterName, v)
            Next
            Return c
        End Function

        ' The engine's errors arrive as SqlCeException.
        Private Function Run(Of T)(ByVal work As Func(Of SqliteCommand, T)) As T
            Try
                Return work(ToSqlite())
            Catch ex As SqliteException
                Throw New SqlCeException(ex.Message, ex)
            End Try
        End Function

        Public Overrides Function ExecuteNonQuery() As Integer
            Return Run(Function(c) c.ExecuteNonQuery())
        End Function

        Public Overrides Function ExecuteScalar() As Object
            Return Run(Function(c) c.ExecuteScalar())
        End Function

        Public Shadows Function ExecuteReader() As SqlCeDataReader
            Return ExecuteReader(CommandBehavior.Default)
        End Function

        Public Shadows Function ExecuteReader(ByVal behavior As CommandBehavior) As SqlCeDataReader
            Return CType(ExecuteDbDataReader(behavior), SqlCeDataReader)
        End Function

        Protected Overrides Function ExecuteDbDataReader(ByVal behavior As CommandBehavior) As DbDataReader
            Return Run(Function(c) New SqlCeDataReader(conn, c.ExecuteReader(behavior)))
        End Function

        Protected Overrides Function CreateDbParameter() As DbParameter
            Return New SqlCeParameter
        End Function

        Public Overrides Sub Cancel()
        End Sub

        ''' <summary>
        ''' Prepare does nothing here, whereas SQL Server Compact compiles the command for reuse.
        ''' </summary>
        Public Overrides Sub Prepare()
        End Sub
    End Class

    Public Class SqlCeParameter
        Inherits DbParameter

        Public Overrides Property DbType As DbType
        Public Overrides Property Direction As ParameterDirection = ParameterDirection.Input
        Public Overrides Property IsNullable As Boolean
        Public Overrides Property ParameterName As String
        Public Overrides Property Size As Integer
        Public Overrides Property SourceColumn As String
        Public Overrides Property SourceColumnNullMapping As Boolean
        Public Overrides Property SourceVersion As DataRowVersion = DataRowVersion.Current
        Public Overrides Property Value As Object

        Public Overrides Sub ResetDbType()
        End Sub
    End Class

    Public Class SqlCeParameterCollection
        Inherits DbParameterCollection

        Private ReadOnly items As New List(Of DbParameter)

        Public Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As SqlCeParameter
            Dim p As New SqlCeParameter With {.ParameterName = parameterName, .Value = value}
            items.Add(p)
            Return p
        End Function

        Public Overrides Function Add(ByVal value As Object) As Integer
            items.Add(CType(value, DbParameter))
            Return items.Count - 1
        End Function

        Public Overrides Sub AddRange(ByVal values As Array)
            For Each v As Object In values
                Add(v)
            Next
        End Sub

        Public Overrides ReadOnly Property Count As Integer
            Get
                Return items.Count
            End Get
        End Property

        Public Overrides ReadOnly Property SyncRoot As Object
            Get
                Return items
            End Get
        End Property

        Public Overrides Sub Clear()
            items.Clear()
        End Sub

        Public Overrides Function Contains(ByVal value As Object) As Boolean
            Return items.Contains(CType(value, DbParameter))
        End Function

        Public Overrides Function Contains(ByVal value As String) As Boolean
            Return IndexOf(value) >= 0
        End Function

        Public Overrides Sub CopyTo(ByVal array As Array, ByVal index As Integer)
            CType(items, ICollection).CopyTo(array, index)
        End Sub

        Public Overrides Function GetEnumerator() As IEnumerator
            Return items.GetEnumerator()
        End Function

        Protected Overrides Function GetParameter(ByVal index As Integer) As DbParameter
            Return items(index)
        End Function

        Protected Overrides Function GetParameter(ByVal parameterName As String) As DbParameter
            Return items(IndexOf(parameterName))
        End Function

        Public Overrides Function IndexOf(ByVal value As Object) As Integer
            Return items.IndexOf(CType(value, DbParameter))
        End Function

        Public Overrides Function IndexOf(ByVal parameterName As String) As Integer
            Return items.FindIndex(Function(p) p.ParameterName = parameterName)
        End Function

        Public Overrides Sub Insert(ByVal index As Integer, ByVal value As Object)
            items.Insert(index, CType(value, DbParameter))
        End Sub

        Public Overrides Sub Remove(ByVal value As Object)
            items.Remove(CType(value, DbParameter))
        End Sub

        Public Overrides Sub RemoveAt(ByVal index As Integer)
            items.RemoveAt(index)
        End Sub

        Public Overrides Sub RemoveAt(ByVal parameterName As String)
            items.RemoveAt(IndexOf(parameterName))
        End Sub

        Protected Overrides Sub SetParameter(ByVal index As Integer, ByVal value As DbParameter)
            items(index) = value
        End Sub

        Protected Overrides Sub SetParameter(ByVal parameterName As String, ByVal value As DbParameter)
            items(IndexOf(parameterName)) = value
        End Sub
    End Class

End Namespace
