' Stands in for ODP.NET (Oracle Data Provider for .NET) over PostgreSQL: a command parameter with its
' Oracle type, handed to Npgsql as a parameter of the matching PostgreSQL type.
Namespace Oracle.DataAccess.Client

    Public NotInheritable Class OracleParameter
        Inherits DbParameter
        Implements ICloneable

        Private _name As String = ""
        Private _value As Object
        Private _direction As ParameterDirection = ParameterDirection.Input
        Private _oracleDbType As OracleDbType?
        Private _dbType As DbType?

        Public Sub New()
        End Sub

        Public Sub New(parameterName As String, type As OracleDbType)
            _name = parameterName
            _oracleDbType = type
        End Sub

        Public Sub New(parameterName As String, value As Object)
            _name = parameterName
            _value = value
        End Sub

        Public Property OracleDbType As OracleDbType
            Get
                ' With no Oracle type set, as after setting DbType or calling ResetDbType, this
                ' reads Varchar2 whatever Value holds. In ODP.NET the two types are linked, so a
                ' DbType set to Int32 reads back as OracleDbType Int32, and an unset type is
                ' inferred from Value.
                Return _oracleDbType.GetValueOrDefault(OracleDbType.Varchar2)
            End Get
            Set(value As OracleDbType)
                _oracleDbType = value
                _dbType = Nothing
            End Set
        End Property

        ''' <summary>The same type as OracleDbType; the typed-dataset designer writes this name.</summary>
        Public Property OracleDbTypeEx As OracleDbType
            Get
                ' This is only another name for OracleDbType here. In ODP.NET an output parameter
                ' typed through OracleDbTypeEx returns a .NET type, such as Decimal, instead of an
                ' Oracle type such as OracleDecimal.
                Return OracleDbType
            End Get
            Set(value As OracleDbType)
                OracleDbType = value
            End Set
        End Property

        Public Overrides Property DbType As DbType
            Get
                If _dbType.HasValue Then Return _dbType.Value
                If _oracleDbType.HasValue Then
                    Select Case _oracleDbType.Value
                        Case OracleDbType.Blob : Return DbType.Binary
                        Case OracleDbType.Date : Return DbType.DateTime
                        Case OracleDbType.Decimal : Return DbType.Decimal
                        Case OracleDbType.Int32 : Return DbType.Int32
                        Case OracleDbType.Int64 : Return DbType.Int64
                        Case OracleDbType.RefCursor : Return DbType.Object
                        Case Else : Return DbType.String
                    End Select
                End If
                Return DbType.String
            End Get
            Set(value As DbType)
                _dbType = value
                _oracleDbType = Nothing
            End Set
        End Property

        Public Overrides Sub ResetDbType()
            _dbType = Nothing
            _oracleDbType = Nothing
        End Sub

        Public Overrides Property Direction As ParameterDirection
            Get
                Return _direction
            End Get
            Set(value As ParameterDirection)
                _direction = value
            End Set
        End Property

        Public Overrides Property IsNullable As Boolean

        Public Overrides Property ParameterName As String
            Get
                Return _name
            End Get
            Set(value As String)
                _name = If(value, "")
            End Set
        End Property

        Public Overrides Property Size As Integer

        Public Overrides Property SourceColumn As String = ""

        Public Overrides Property SourceColumnNullMapping As Boolean

        Public Overrides Property SourceVersion As DataRowVersion = DataRowVersion.Current

        Public Overrides Property Value As Object
            Get
                Return _value
            End Get
            Set(value As Object)
                _value = value
            End Set
        End Property

        ' The name without the leading ":" and surrounding blanks, in lower case: the name the
        ' PostgreSQL function gives its parameter or result column.
        Friend ReadOnly Property BareName As String
            Get
                Return _name.Trim().TrimStart(":"c).Trim().ToLowerInvariant()
            End Get
        End Property

        Friend ReadOnly Property IsRefCursor As Boolean
            Get
                Return _oracleDbType.HasValue AndAlso _oracleDbType.Value = OracleDbType.RefCursor
            End Get
        End Property

        ''' <summary>The Npgsql parameter that carries this value under the given name.</summary>
        Friend Function ToNpgsql(name As String) As NpgsqlParameter
            Dim p As New NpgsqlParameter()
            p.ParameterName = name
            Dim v As Object = If(_value, DBNull.Value)
            If _oracleDbType.HasValue Then
                Select Case _oracleDbType.Value
                    Case OracleDbType.Blob : p.NpgsqlDbType = NpgsqlTypes.NpgsqlDbType.Bytea
                    Case OracleDbType.Date
                        p.NpgsqlDbType = NpgsqlTypes.NpgsqlDbType.Timestamp
                        If Not IsDBNull(v) Then v = Convert.ToDateTime(v, CultureInfo.InvariantCulture)
                    Case OracleDbType.Decimal
                        p.NpgsqlDbType = NpgsqlTypes.NpgsqlDbType.Numeric
                        If Not IsDBNull(v) Then v = Convert.ToDecimal(v, CultureInfo.InvariantCulture)
                    Case OracleDbType.Int32
                        p.NpgsqlDbType = NpgsqlTypes.NpgsqlDbType.Integer
                        If Not IsDBNull(v) Then v = Convert.ToInt32(v, CultureInfo.InvariantCulture)
                    Case OracleDbType.Int64
                        p.NpgsqlDbType = NpgsqlTypes.NpgsqlDbType.Bigint
                        If Not IsDBNull(v) Then v = Convert.ToInt64(v, CultureInfo.InvariantCulture)
                    Case OracleDbType.RefCursor : p.NpgsqlDbType = NpgsqlTypes.NpgsqlDbType.Refcursor
                    Case OracleDbType.Varchar2
                        p.NpgsqlDbType = NpgsqlTypes.NpgsqlDbType.Varchar
                        If Not IsDBNull(v) AndAlso Not TypeOf v Is String Then v = Convert.ToString(v, CultureInfo.InvariantCulture)
                End Select
            ElseIf _dbType.HasValue AndAlso _dbType.Value <> DbType.Object Then
                p.DbType = _dbType.Value
            End If
            ' Oracle keeps an empty string as NULL.
            If TypeOf v Is String AndAlso CStr(v).Length = 0 Then v = DBNull.Value
            p.Value = v
            Return p
        End Function

        Public Function Clone() As Object Implements ICloneable.Clone
            Return MemberwiseClone()
        End Function

    End Class

    Public NotInheritable Class OracleParameterCollection
        Inherits DbParameterCollection

        Private ReadOnly _items As New List(Of OracleParameter)

        Public Overloads Function Add(parameter As OracleParameter) As OracleParameter
            _items.Add(parameter)
            Return parameter
        End Function

        Public Overloads Function Add(parameterName As String, value As Object) As OracleParameter
            Return Add(New OracleParameter(parameterName, value))
        End Function

        Public Overloads Overrides Function Add(value As Object) As Integer
            _items.Add(DirectCast(value, OracleParameter))
            Return _items.Count - 1
        End Function

        Public Overrides Sub AddRange(values As Array)
            For Each value As Object In values
                Add(value)
            Next
        End Sub

        Default Public Shadows ReadOnly Property Item(index As Integer) As OracleParameter
            Get
                Return _items(index)
            End Get
        End Property

        Default Public Shadows ReadOnly Property Item(parameterName As String) As OracleParameter
            Get
                Dim index As Integer = IndexOf(parameterName)
                If index < 0 Then Throw New IndexOutOfRangeException("No parameter named " & parameterName & ".")
                Return _items(index)
            End Get
        End Property

        Public Overrides ReadOnly Property Count As Integer
            Get
                Return _items.Count
            End Get
        End Property

        Public Overrides ReadOnly Property SyncRoot As Object
            Get
                Return _items
            End Get
        End Property

        Public Overrides Sub Clear()
            _items.Clear()
        End Sub

        Public Overrides Sub CopyTo(array As Array, index As Integer)
            DirectCast(_items, ICollection).CopyTo(array, index)
        End Sub

        Public Overloads Overrides Function Contains(value As Object) As Boolean
            Return _items.Contains(TryCast(value, OracleParameter))
        End Function

        Public Overloads Overrides Function Contains(value As String) As Boolean
            Return IndexOf(value) >= 0
        End Function

        Public Overrides Function GetEnumerator() As IEnumerator
            Return _items.GetEnumerator()
        End Function

        Public Overloads Overrides Function IndexOf(value As Object) As Integer
            Return _items.IndexOf(TryCast(value, OracleParameter))
        End Function

        ' Oracle parameter names are not case-sensitive; an exact match wins, then one that differs
        ' only in case, blanks or a leading ":".
        Public Overloads Overrides Function IndexOf(parameterName As String) As Integer
            For i As Integer = 0 To _items.Count - 1
                If _items(i).ParameterName = parameterName Then Return i
            Next
            Dim bare As String = If(parameterName, "").Trim().TrimStart(":"c).Trim().ToLowerInvariant()
            For i As Integer = 0 To _items.Count - 1
                If _items(i).BareName = bare Then Return i
            Next
            Return -1
        End Function

        Public Overrides Sub Insert(index As Integer, value As Object)
            _items.Insert(index, DirectCast(value, OracleParameter))
        End Sub

        Public Overrides Sub Remove(value As Object)
            _items.Remove(DirectCast(value, OracleParameter))
        End Sub

        Public Overloads Overrides Sub RemoveAt(index As Integer)
            _items.RemoveAt(index)
        End Sub

        Public Overloads Overrides Sub RemoveAt(parameterName As String)
            _items.RemoveAt(IndexOf(parameterName))
        End Sub

        Protected Overloads Overrides Function GetParameter(index As Integer) As DbParameter
            Return _items(index)
        End Function

        Protected Overloads Overrides Function GetParameter(parameterName As String) As DbParameter
            Return Item(parameterName)
        End Function

        Protected Overloads Overrides Sub SetParameter(index As Integer, value As DbParameter)
            _items(index) = DirectCast(value, OracleParameter)
        End Sub

        Protected Overloads Overrides Sub SetParameter(parameterName As String, value As DbParameter)
            _items(IndexOf(parameterName)) = DirectCast(value, OracleParameter)
        End Sub

    End Class

End Namespace
