' Stands in for ODP.NET (Oracle Data Provider for .NET) over PostgreSQL: a forward-only reader over
' the rows PostgreSQL returned. Column names come out in upper case, as Oracle reports unquoted names.
Namespace Oracle.DataAccess.Client

    Public NotInheritable Class OracleDataReader
        Inherits DbDataReader

        Private ReadOnly _inner As DbDataReader
        Private ReadOnly _names As IDictionary(Of String, String)
        Private ReadOnly _recordsAffected As Integer
        Private ReadOnly _whenClosed As Action
        Private _closed As Boolean

        ''' <param name="names">Column names to report instead of the upper-case ones, by lower-case name.</param>
        ''' <param name="whenClosed">Run once after the reader is closed.</param>
        Friend Sub New(inner As DbDataReader, Optional names As IDictionary(Of String, String) = Nothing, Optional recordsAffected As Integer = -1, Optional whenClosed As Action = Nothing)
            _inner = inner
            _names = names
            _recordsAffected = recordsAffected
            _whenClosed = whenClosed
        End Sub

        Public Overrides Function GetName(ordinal As Integer) As String
            Dim name As String = _inner.GetName(ordinal)
            Dim given As String = Nothing
            If _names IsNot Nothing AndAlso _names.TryGetValue(name.ToLowerInvariant(), given) Then Return given
            Return name.ToUpperInvariant()
        End Function

        Public Overrides Function GetOrdinal(name As String) As Integer
            Return _inner.GetOrdinal(name)
        End Function

        ' DataTable.Load reads the columns from here.
        Public Overrides Function GetSchemaTable() As DataTable
            ' The schema rows keep the upper-case column names and ignore the names GetName
            ' substitutes, unlike ODP.NET, where the schema table and GetName agree.
            Return _inner.GetSchemaTable()
        End Function

        Default Public Overrides ReadOnly Property Item(ordinal As Integer) As Object
            Get
                Return _inner.GetValue(ordinal)
            End Get
        End Property

        Default Public Overrides ReadOnly Property Item(name As String) As Object
            Get
                Return _inner.GetValue(GetOrdinal(name))
            End Get
        End Property

        Public Overrides ReadOnly Property Depth As Integer
            Get
                Return _inner.Depth
            End Get
        End Property

        Public Overrides ReadOnly Property FieldCount As Integer
            Get
                Return _inner.FieldCount
            End Get
        End Property

        Public Overrides ReadOnly Property HasRows As Boolean
            Get
                Return _inner.HasRows
            End Get
        End Property

        Public Overrides ReadOnly Property IsClosed As Boolean
            Get
                Return _closed
            End Get
        End Property

        Public Overrides ReadOnly Property RecordsAffected As Integer
            Get
                Return _recordsAffected
            End Get
        End Property

        Public Overrides Function Read() As Boolean
            Return _inner.Read()
        End Function

        Public Overrides Function NextResult() As Boolean
            Return _inner.NextResult()
        End Function

        Public Overrides Sub Close()
            If _closed Then Return
            _closed = True
            _inner.Close()
            If _whenClosed IsNot Nothing Then _whenClosed()
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then Close()
            MyBase.Dispose(disposing)
        End Sub

        Public Overrides Function GetEnumerator() As IEnumerator
            Return New DbEnumerator(Me)
        End Function

        Public Overrides Function GetBoolean(ordinal As Integer) As Boolean
            Return _inner.GetBoolean(ordinal)
        End Function

        Public Overrides Function GetByte(ordinal As Integer) As Byte
            Return _inner.GetByte(ordinal)
        End Function

        Public Overrides Function GetBytes(ordinal As Integer, dataOffset As Long, buffer() As Byte, bufferOffset As Integer, length As Integer) As Long
            Return _inner.GetBytes(ordinal, dataOffset, buffer, bufferOffset, length)
        End Function

        Public Overrides Function GetChar(ordinal As Integer) As Char
            Return _inner.GetChar(ordinal)
        End Function

        Public Overrides Function GetChars(ordinal As Integer, dataOffset As Long, buffer() As Char, bufferOffset As Integer, length As Integer) As Long
            Return _inner.GetChars(ordinal, dataOffset, buffer, bufferOffset, length)
        End Function

        Public Overrides Function GetDataTypeName(ordinal As Integer) As String
            Return _inner.GetDataTypeName(ordinal)
        End Function

        Public Overrides Function GetDateTime(ordinal As Integer) As Date
            Return _inner.GetDateTime(ordinal)
        End Function

        Public Overrides Function GetDecimal(ordinal As Integer) As Decimal
            Return _inner.GetDecimal(ordinal)
        End Function

        Public Overrides Function GetDouble(ordinal As Integer) As Double
            Return _inner.GetDouble(ordinal)
        End Function

        Public Overrides Function GetFieldType(ordinal As Integer) As Type
            ' The types are the ones Npgsql read for the PostgreSQL columns, so a numeric column
            ' can come out as Int32, Int64 or Double where ODP.NET gives Decimal for an Oracle
            ' NUMBER.
            Return _inner.GetFieldType(ordinal)
        End Function

        Public Overrides Function GetFloat(ordinal As Integer) As Single
            Return _inner.GetFloat(ordinal)
        End Function

        Public Overrides Function GetGuid(ordinal As Integer) As Guid
            Return _inner.GetGuid(ordinal)
        End Function

        Public Overrides Function GetInt16(ordinal As Integer) As Short
            Return _inner.GetInt16(ordinal)
        End Function

        Public Overrides Function GetInt32(ordinal As Integer) As Integer
            Return _inner.GetInt32(ordinal)
        End Function

        Public Overrides Function GetInt64(ordinal As Integer) As Long
            Return _inner.GetInt64(ordinal)
        End Function

        Public Overrides Function GetString(ordinal As Integer) As String
            Return _inner.GetString(ordinal)
        End Function

        Public Overrides Function GetValue(ordinal As Integer) As Object
            Return _inner.GetValue(ordinal)
        End Function

        Public Overrides Function GetValues(values() As Object) As Integer
            Return _inner.GetValues(values)
        End Function

        Public Overrides Function IsDBNull(ordinal As Integer) As Boolean
            Return _inner.IsDBNull(ordinal)
        End Function

    End Class

End Namespace
