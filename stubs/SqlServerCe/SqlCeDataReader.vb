' Stand-in for SQL Server Compact's data reader: reads a SQLite result, and gives a DateTime for a
' datetime column whichever text of a date was stored there.
Imports System.Data
Imports System.Data.Common
Imports Mono.Data.Sqlite

Namespace Global.System.Data.SqlServerCe

    Public Class SqlCeDataReader
        Inherits DbDataReader

        Private ReadOnly conn As SqlCeConnection
        Private ReadOnly inner As SqliteDataReader

        Friend Sub New(ByVal connection As SqlCeConnection, ByVal reader As SqliteDataReader)
            conn = connection
            inner = reader
            conn.Readers.Add(Me)
        End Sub

        Private Function IsDate(ByVal ordinal As Integer) As Boolean
            Return String.Equals(inner.GetDataTypeName(ordinal), "datetime", StringComparison.OrdinalIgnoreCase)
        End Function

        Public Overrides Function GetValue(ByVal ordinal As Integer) As Object
            If inner.IsDBNull(ordinal) OrElse Not IsDate(ordinal) Then Return inner.GetValue(ordinal)
            Dim d As Date
            If SqlCeDateCollation.ToDate(inner.GetString(ordinal), d) Then Return d
            ' SQL Server Compact stores datetime values natively, so it never meets unparsable
            ' text. Here, text that parses in neither the invariant nor the current culture ends
            ' in this exception.
            Throw New SqlCeException("Not a date: " & inner.GetString(ordinal))
        End Function

        Default Public Overrides ReadOnly Property Item(ByVal ordinal As Integer) As Object
            Get
                Return GetValue(ordinal)
            End Get
        End Property

        Default Public Overrides ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return GetValue(GetOrdinal(name))
            End Get
        End Property

        Public Overrides Function GetValues(ByVal values() As Object) As Integer
            Dim n As Integer = Math.Min(values.Length, FieldCount)
            For i As Integer = 0 To n - 1
                values(i) = GetValue(i)
            Next
            Return n
        End Function

        Public Overrides Function GetFieldType(ByVal ordinal As Integer) As Type
            If IsDate(ordinal) Then Return GetType(Date)
            Return inner.GetFieldType(ordinal)
        End Function

        Public Overrides Function Read() As Boolean
            Return inner.Read()
        End Function

        Public Overrides Sub Close()
            inner.Close()
            conn.Readers.Remove(Me)
        End Sub

        Public Overrides Function GetSchemaTable() As DataTable
            Return inner.GetSchemaTable()
        End Function

        Public Overrides Function NextResult() As Boolean
            Return inner.NextResult()
        End Function

        Public Overrides ReadOnly Property FieldCount As Integer
            Get
                Return inner.FieldCount
            End Get
        End Property

        Public Overrides ReadOnly Property HasRows As Boolean
            Get
                Return inner.HasRows
            End Get
        End Property

        Public Overrides ReadOnly Property IsClosed As Boolean
            Get
                Return inner.IsClosed
            End Get
        End Property

        Public Overrides ReadOnly Property RecordsAffected As Integer
            Get
                Return inner.RecordsAffected
            End Get
        End Property

        Public Overrides ReadOnly Property Depth As Integer
            Get
                Return 0
            End Get
        End Property

        Public Overrides Function GetName(ByVal ordinal As Integer) As String
            Return inner.GetName(ordinal)
        End Function

        Public Overrides Function GetOrdinal(ByVal name As String) As Integer
            Return inner.GetOrdinal(name)
        End Function

        Public Overrides Function GetDataTypeName(ByVal ordinal As Integer) As String
            Return inner.GetDataTypeName(ordinal)
        End Function

        Public Overrides Function IsDBNull(ByVal ordinal As Integer) As Boolean
            Return inner.IsDBNull(ordinal)
        End Function

        Public Overrides Function GetEnumerator() As IEnumerator
            Return New DbEnumerator(Me)
        End Function

        Public Overrides Function GetBoolean(ByVal ordinal As Integer) As Boolean
            ' The typed getters here convert whatever value is stored through Convert. So GetInt32
            ' on a text column holding "5" returns 5, and GetString on a number returns its text.
            ' SQL Server Compact's reader instead throws InvalidCastException when the column's
            ' type does not match the getter.
            Return Convert.ToBoolean(GetValue(ordinal))
        End Function

        Public Overrides Function GetByte(ByVal ordinal As Integer) As Byte
            Return Convert.ToByte(GetValue(ordinal))
        End Function

        Public Overrides Function GetChar(ByVal ordinal As Integer) As Char
            Return Convert.ToChar(GetValue(ordinal))
        End Function

        Public Overrides Function GetDateTime(ByVal ordinal As Integer) As Date
            Return Convert.ToDateTime(GetValue(ordinal))
        End Function

        Public Overrides Function GetDecimal(ByVal ordinal As Integer) As Decimal
            Return Convert.ToDecimal(GetValue(ordinal))
        End Function

        Public Overrides Function GetDouble(ByVal ordinal As Integer) As Double
            Return Convert.ToDouble(GetValue(ordinal))
        End Function

        Public Overrides Function GetFloat(ByVal ordinal As Integer) As Single
            Return Convert.ToSingle(GetValue(ordinal))
        End Function

        Public Overrides Function GetGuid(ByVal ordinal As Integer) As Guid
            Return inner.GetGuid(ordinal)
        End Function

        Public Overrides Function GetInt16(ByVal ordinal As Integer) As Short
            Return Convert.ToInt16(GetValue(ordinal))
        End Function

        Public Overrides Function GetInt32(ByVal ordinal As Integer) As Integer
            Return Convert.ToInt32(GetValue(ordinal))
        End Function

        Public Overrides Function GetInt64(ByVal ordinal As Integer) As Long
            Return Convert.ToInt64(GetValue(ordinal))
        End Function

        Public Overrides Function GetString(ByVal ordinal As Integer) As String
            Return Convert.ToString(GetValue(ordinal))
        End Function

        Public Overrides Function GetBytes(ByVal ordinal As Integer, ByVal dataOffset As Long, ByVal buffer() As Byte, ByVal bufferOffset As Integer, ByVal length As Integer) As Long
            Return inner.GetBytes(ordinal, dataOffset, buffer, bufferOffset, length)
        End Function

        Public Overrides Function GetChars(ByVal ordinal As Integer, ByVal dataOffset As Long, ByVal buffer() As Char, ByVal bufferOffset As Integer, ByVal length As Integer) As Long
            Return inner.GetChars(ordinal, dataOffset, buffer, bufferOffset, length)
        End Function
    End Class

End Namespace
