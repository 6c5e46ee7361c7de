' Stands in for ODP.NET (Oracle Data Provider for .NET) over PostgreSQL: a command run through Npgsql.
' SQL text keeps its words; only the Oracle forms the program writes are turned into PostgreSQL's:
' :name binds, seq.NEXTVAL / seq.CURRVAL, FROM DUAL and TABLE(fn(..)). A stored procedure
' pk_x.sp_y is the PL/pgSQL function pk_x.sp_y; its OUT parameters come back as the columns of its
' result row, and a ref cursor among them is fetched inside the same transaction.

Namespace Oracle.DataAccess.Client

    Public NotInheritable Class OracleCommand
        Inherits DbCommand
        Implements ICloneable

        Private _connection As OracleConnection
        Private _transaction As OracleTransaction
        Private ReadOnly _parameters As New OracleParameterCollection()

        ' Column names that a reader of this command reports as given instead of in upper case
        ' (by lower-case name); the Entity Framework commands use it for the columns they return.
        Friend ColumnNames As IDictionary(Of String, String)

        Public Sub New()
        End Sub

        Public Sub New(commandText As String, connection As OracleConnection)
            Me.CommandText = commandText
            Me.Connection = connection
        End Sub

        Public Overrides Property CommandText As String = ""

        ' Oracle waits without limit unless told otherwise.
        Public Overrides Property CommandTimeout As Integer = 0

        Public Overrides Property CommandType As CommandType = CommandType.Text

        ''' <summary>False: parameters bind to the placeholders by position; True: by name.</summary>
        Public Property BindByName As Boolean

        Public Overrides Property DesignTimeVisible As Boolean

        Public Overrides Property UpdatedRowSource As UpdateRowSource = UpdateRowSource.Both

        Public Shadows Property Connection As OracleConnection
            Get
                Return _connection
            End Get
            Set(value As OracleConnection)
                _connection = value
            End Set
        End Property

        Protected Overrides Property DbConnection As DbConnection
            Get
                Return _connection
            End Get
            Set(value As DbConnection)
                _connection = DirectCast(value, OracleConnection)
            End Set
        End Property

        Public Shadows Property Transaction As OracleTransaction
            Get
                Return _transaction
            End Get
            Set(value As OracleTransaction)
                _transaction = value
            End Set
        End Property

        Protected Overrides Property DbTransaction As DbTransaction
            Get
                Return _transaction
            End Get
            Set(value As DbTransaction)
                _transaction = DirectCast(value, OracleTransaction)
            End Set
        End Property

        Public Shadows ReadOnly Property Parameters As OracleParameterCollection
            Get
                Return _parameters
            End Get
        End Property

        Protected Overrides ReadOnly Property DbParameterCollection As DbParameterCollection
            Get
                Return _parameters
            End Get
        End Property

        Protected Overrides Function CreateDbParameter() As DbParameter
            Return New OracleParameter()
        End Function

        Public Overrides Sub Prepare()
        End Sub

        ''' <summary>
        ''' Does nothing in this stub, whereas ODP.NET's Cancel asks the server to stop the command
        ''' that is running.
        ''' </summary>
        Public Overrides Sub Cancel()
        End Sub

        Public Overrides Function ExecuteNonQuery() As Integer
            If CommandType = CommandType.StoredProcedure Then
                CallProcedure()
                Return -1
            End If
            Using cmd As NpgsqlCommand = CreateInnerCommand()
                Return cmd.ExecuteNonQuery()
            End Using
        End Function

        Public Overrides Function ExecuteScalar() As Object
            Using reader As DbDataReader = ExecuteDbDataReader(CommandBehavior.Default)
                Return If(reader.Read() AndAlso reader.FieldCount > 0, reader.GetValue(0), Nothing)
            End Using
        End Function

        Public Shadows Function ExecuteReader() As OracleDataReader
            Return DirectCast(ExecuteDbDataReader(CommandBehavior.Default), OracleDataReader)
        End Function

        ' The rows are read whole before the reader is handed out: an Oracle connection serves
        ' several open readers at once (a query can run while another's reader is still open),
        ' a PostgreSQL connection only one command at a time.
        Protected Overrides Function ExecuteDbDataReader(behavior As CommandBehavior) As DbDataReader
            Dim rows As DataTable
            Dim affected As Integer = -1
            If CommandType = CommandType.StoredProcedure Then
                rows = CallProcedure()
            Else
                Using cmd As NpgsqlCommand = CreateInnerCommand()
                    Using reader As NpgsqlDataReader = cmd.ExecuteReader()
                        rows = LoadTable(reader)
                        reader.Close()
                        affected = reader.RecordsAffected
                    End Using
                End Using
            End If
            Dim connection As OracleConnection = _connection
            Dim whenClosed As Action = Nothing
            ' Of the behavior flags only CloseConnection is acted on here, so SchemaOnly still
            ' runs the command and returns every row, where ODP.NET gives back column information
            ' only.
            If (behavior And CommandBehavior.CloseConnection) <> 0 Then whenClosed = Sub() connection.Close()
            Return New OracleDataReader(rows.CreateDataReader(), ColumnNames, affected, whenClosed)
        End Function

        Private Function OpenConnection() As OracleConnection
            If _connection Is Nothing OrElse _connection.State <> ConnectionState.Open Then
                Throw New InvalidOperationException("The command needs an open connection.")
            End If
            Return _connection
        End Function

        Private Function NewInnerCommand(sql As String) As NpgsqlCommand
            Dim connection As OracleConnection = OpenConnection()
            Dim cmd As New NpgsqlCommand(sql, connection.Inner)
            Dim tx As OracleTransaction = If(_transaction, connection.CurrentTransaction)
            If tx IsNot Nothing Then cmd.Transaction = tx.Inner
            cmd.CommandTimeout = CommandTimeout
            Return cmd
        End Function

        Private Function CreateInnerCommand() As NpgsqlCommand
            Dim bound As New List(Of NpgsqlParameter)
            Dim sql As String = Translate(CommandText, _parameters, BindByName, bound)
            Dim cmd As NpgsqlCommand = NewInnerCommand(sql)
            cmd.Parameters.AddRange(bound.ToArray())
            Return cmd
        End Function

        ''' <summary>
        ''' Runs SELECT * FROM pk_x.sp_y(p_a => @p0, ...) with the Input and InputOutput parameters
        ''' (by position when BindByName is off), then sets each Output and InputOutput parameter
        ''' from the result column of the same name. Returns the result row.
        ''' </summary>
        Private Function CallProcedure() As DataTable
            Dim connection As OracleConnection = OpenConnection()
            Dim args As New List(Of String)
            Dim bound As New List(Of NpgsqlParameter)
            Dim hasCursor As Boolean = False
            For i As Integer = 0 To _parameters.Count - 1
                Dim p As OracleParameter = _parameters(i)
                If p.Direction = ParameterDirection.Input OrElse p.Direction = ParameterDirection.InputOutput Then
                    bound.Add(p.ToNpgsql("p" & i))
                    args.Add(If(BindByName, QuoteName(p.BareName) & " => ", "") & "@p" & i)
                End If
                If p.IsRefCursor AndAlso p.Direction <> ParameterDirection.Input Then hasCursor = True
            Next
            Dim sql As String = "SELECT * FROM " & QuoteQualifiedName(CommandText) & "(" & String.Join(", ", args) & ")"

            ' A ref cursor lives only until its transaction ends, so the call and the fetch share one.
            Dim ownTransaction As NpgsqlTransaction = Nothing
            If hasCursor AndAlso _transaction Is Nothing AndAlso connection.CurrentTransaction Is Nothing Then
                ownTransaction = connection.Inner.BeginTransaction()
            End If
            Try
                Dim result As DataTable
                Using cmd As NpgsqlCommand = NewInnerCommand(sql)
                    If ownTransaction IsNot Nothing Then cmd.Transaction = ownTransaction
                    cmd.Parameters.AddRange(bound.ToArray())
                    Using reader As NpgsqlDataReader = cmd.ExecuteReader()
                        result = LoadTable(reader)
                    End Using
                End Using
                For Each p As OracleParameter In _parameters
                    If p.Direction = ParameterDirection.Input Then Continue For
                    Dim column As Integer = -1
                    For c As Integer = 0 To result.Columns.Count - 1
                        If result.Columns(c).ColumnName.ToLowerInvariant() = p.BareName Then column = c
                    Next
                    If column < 0 Then
                        Throw New InvalidOperationException("The result of " & CommandText & " has no column " & p.ParameterName & ".")
                    End If
                    Dim value As Object = If(result.Rows.Count > 0, result.Rows(0)(column), DBNull.Value)
                    If p.IsRefCursor AndAlso Not IsDBNull(value) Then
                        Using fetch As NpgsqlCommand = NewInnerCommand("FETCH ALL FROM " & QuoteName(CStr(value)))
                            If ownTransaction IsNot Nothing Then fetch.Transaction = ownTransaction
                            Using reader As NpgsqlDataReader = fetch.ExecuteReader()
                                value = New Types.OracleRefCursor(LoadTable(reader))
                            End Using
                        End Using
                    End If
                    p.Value = value
                Next
                If ownTransaction IsNot Nothing Then ownTransaction.Commit()
                Return result
            Catch
                If ownTransaction IsNot Nothing Then ownTransaction.Rollback()
                Throw
            Finally
                If ownTransaction IsNot Nothing Then ownTransaction.Dispose()
            End Try
        End Function

        ''' <summary>Reads every row into a table whose columns have the upper-case names.</summary>
        Private Shared Function LoadTable(reader As DbDataReader) As DataTable
            Dim table As New DataTable()
            For i As Integer = 0 To reader.FieldCount - 1
                Dim name As String = reader.GetName(i).ToUpperInvariant()
                Dim unique As String = name
                Dim n As Integer = 1
                While table.Columns.Contains(unique)
                    n += 1
                    unique = name & n
                End While
                table.Columns.Add(unique, reader.GetFieldType(i))
            Next
            Dim values(reader.FieldCount - 1) As Object
            While reader.Read()
                reader.GetValues(values)
                table.Rows.Add(values)
            End While
            Return table
        End Function

        Private Shared Function QuoteName(name As String) As String
            Return """" & name.Replace("""", """""") & """"
        End Function

        ' pk_x.sp_y -> "pk_x"."sp_y"; a part written in double quotes keeps its case.
        Private Shared Function QuoteQualifiedName(name As String) As String
            Dim parts As New List(Of String)
            For Each part As String In name.Trim().Split("."c)
                part = part.Trim()
                If part.StartsWith("""") Then
                    parts.Add(part)
                Else
                    parts.Add(QuoteName(part.ToLowerInvariant()))
                End If
            Next
            Return String.Join(".", parts)
        End Function

        Private Shared ReadOnly BindPattern As New Regex("(?<![:\w$#@]):([A-Za-z0-9_][\w$#]*)")
        Private Shared ReadOnly SequencePattern As New Regex("\b((?:[A-Za-z_][\w$#]*\.)?[A-Za-z_][\w$#]*)\s*\.\s*(NEXTVAL|CURRVAL)\b", RegexOptions.IgnoreCase)
        Private Shared ReadOnly DualPattern As New Regex("\bFROM\s+DUAL\b(?!\s*[,.])", RegexOptions.IgnoreCase)
        Private Shared ReadOnly TablePattern As New Regex("\bTABLE\s*\(", RegexOptions.IgnoreCase)

        ''' <summary>
        ''' Turns the Oracle forms of the SQL text into PostgreSQL's: each :name placeholder becomes
        ''' an Npgsql parameter (matched by name, or by position when bindByName is off);
        ''' seq.NEXTVAL becomes nextval('seq'); FROM DUAL goes; TABLE(fn(..)) becomes fn(..).
        ''' String literals, quoted names and comments are left as they are.
        ''' </summary>
        Friend Shared Function Translate(sql As String, parameters As OracleParameterCollection, bindByName As Boolean, bound As List(Of NpgsqlParameter)) As String
            Dim masked As String = Mask(sql)
            Dim edits As New List(Of Tuple(Of Integer, Integer, String))

            Dim used As New Dictionary(Of Integer, Boolean)
            Dim nextPosition As Integer = 0
            For Each m As Match In BindPattern.Matches(masked)
                Dim index As Integer
                If bindByName Then
                    index = parameters.IndexOf(m.Groups(1).Value)
                Else
                    index = nextPosition
                    nextPosition += 1
                    If index >= parameters.Count Then index = -1
                End If
                If index < 0 Then
                    ' The error is an InvalidOperationException in this stub, while ODP.NET
                    ' reports unbound variables as an OracleException with ORA-01008.
                    Throw New InvalidOperationException("Not all variables bound: " & m.Value & ".")
                End If
                If Not used.ContainsKey(index) Then
                    used(index) = True
                    bound.Add(parameters(index).ToNpgsql("p" & index))
                End If
                edits.Add(Tuple.Create(m.Index, m.Length, "@p" & index))
            Next
            For Each m As Match In SequencePattern.Matches(masked)
                edits.Add(Tuple.Create(m.Index, m.Length, m.Groups(2).Value.ToLowerInvariant() & "('" & m.Groups(1).Value.ToLowerInvariant() & "')"))
            Next
            For Each m As Match In DualPattern.Matches(masked)
                edits.Add(Tuple.Create(m.Index, m.Length, ""))
            Next
            For Each m As Match In TablePattern.Matches(masked)
                Dim depth As Integer = 1
                Dim i As Integer = m.Index + m.Length
                While i < masked.Length AndAlso depth > 0
                    If masked(i) = "("c Then depth += 1
                    If masked(i) = ")"c Then depth -= 1
                    i += 1
                End While
                If depth = 0 Then
                    edits.Add(Tuple.Create(m.Index, m.Length, ""))
                    edits.Add(Tuple.Create(i - 1, 1, ""))
                End If
            Next

            Dim result As New StringBuilder(sql)
            For Each edit In edits.OrderByDescending(Function(e) e.Item1)
                result.Remove(edit.Item1, edit.Item2)
                result.Insert(edit.Item1, edit.Item3)
            Next
            Return result.ToString()
        End Function

        ' The text with the insides of string literals, quoted names and comments blanked out, so
        ' that the patterns above only meet SQL words.
        Private Shared Function Mask(sql As String) As String
            Dim chars() As Char = sql.ToCharArray()
            Dim i As Integer = 0
            While i < chars.Length
                Dim c As Char = chars(i)
                If c = "'"c OrElse c = """"c Then
                    i += 1
                    While i < chars.Length
                        If chars(i) = c Then
                            If i + 1 < chars.Length AndAlso chars(i + 1) = c Then
                                chars(i) = " "c
                                chars(i + 1) = " "c
                                i += 2
                                Continue While
                            End If
                            Exit While
                        End If
                        chars(i) = " "c
                        i += 1
                    End While
                    i += 1
                ElseIf c = "-"c AndAlso i + 1 < chars.Length AndAlso chars(i + 1) = "-"c Then
                    While i < chars.Length AndAlso chars(i) <> ChrW(10)
                        chars(i) = " "c
                        i += 1
                    End While
                ElseIf c = "/"c AndAlso i + 1 < chars.Length AndAlso chars(i + 1) = "*"c Then
                    Dim close As Integer = sql.IndexOf("*/", i + 2, StringComparison.Ordinal)
                    Dim last As Integer = If(close < 0, chars.Length - 1, close + 1)
                    For j As Integer = i To last
                        chars(j) = " "c
                    Next
                    i = last + 1
                Else
                    i += 1
                End If
            End While
            Return New String(chars)
        End Function

        Public Function Clone() As Object Implements ICloneable.Clone
            Dim copy As New OracleCommand(CommandText, _connection)
            copy.CommandType = CommandType
            copy.CommandTimeout = CommandTimeout
            copy.BindByName = BindByName
            copy.Transaction = _transaction
            copy.ColumnNames = ColumnNames
            For Each p As OracleParameter In _parameters
                copy.Parameters.Add(DirectCast(p.Clone(), OracleParameter))
            Next
            Return copy
        End Function

    End Class

End Namespace
