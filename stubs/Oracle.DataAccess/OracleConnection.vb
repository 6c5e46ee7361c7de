' Stands in for ODP.NET (Oracle Data Provider for .NET) over PostgreSQL: a connection that takes an
' Oracle-style connection string (Data Source=host:port/database;User Id=..;Password=..) and opens
' the matching Npgsql connection.
Namespace Oracle.DataAccess.Client

    Public NotInheritable Class OracleConnection
        Inherits DbConnection

        Private _connectionString As String = ""
        Private _inner As NpgsqlConnection

        ' The transaction begun on this connection and not yet ended, so that commands and ref cursor
        ' reads run inside it.
        Friend CurrentTransaction As OracleTransaction

        Public Overrides Property ConnectionString As String
            Get
                Return _connectionString
            End Get
            Set(value As String)
                If State <> ConnectionState.Closed Then
                    Throw New InvalidOperationException("The connection string cannot be changed while the connection is open.")
                End If
                _connectionString = If(value, "")
                If _inner IsNot Nothing Then
                    _inner.Dispose()
                    _inner = Nothing
                End If
            End Set
        End Property

        ''' <summary>
        ''' Turns "Data Source=host:port/database;User Id=u;Password=p" (the host may be written
        ''' "//host"; without a port PostgreSQL's 5432 is taken) into an Npgsql connection string.
        ''' </summary>
        Friend Shared Function ToNpgsqlConnectionString(oracleConnectionString As String) As String
            Dim source As New DbConnectionStringBuilder()
            source.ConnectionString = oracleConnectionString
            Dim target As New NpgsqlConnectionStringBuilder()
            Dim value As Object = Nothing
            ' A TNS alias, which ODP.NET would look up, is taken here as the host name itself.
            If source.TryGetValue("Data Source", value) Then
                Dim dataSource As String = CStr(value).Trim()
                If dataSource.StartsWith("//") Then dataSource = dataSource.Substring(2)
                Dim database As String = Nothing
                Dim slash As Integer = dataSource.IndexOf("/"c)
                If slash >= 0 Then
                    database = dataSource.Substring(slash + 1)
                    dataSource = dataSource.Substring(0, slash)
                End If
                Dim colon As Integer = dataSource.LastIndexOf(":"c)
                If colon >= 0 Then
                    target.Port = Integer.Parse(dataSource.Substring(colon + 1), CultureInfo.InvariantCulture)
                    dataSource = dataSource.Substring(0, colon)
                End If
                target.Host = dataSource
                If Not String.IsNullOrEmpty(database) Then target.Database = database
            End If
            If source.TryGetValue("User Id", value) Then target.Username = CStr(value)
            If source.TryGetValue("Password", value) Then target.Password = CStr(value)
            Return target.ConnectionString
        End Function

        Friend ReadOnly Property Inner As NpgsqlConnection
            Get
                If _inner Is Nothing Then
                    _inner = New NpgsqlConnection(ToNpgsqlConnectionString(_connectionString))
                End If
                Return _inner
            End Get
        End Property

        Public Overrides ReadOnly Property Database As String
            Get
                Return Inner.Database
            End Get
        End Property

        Public Overrides ReadOnly Property DataSource As String
            Get
                ' Only the host comes back here, without the port and database, while ODP.NET's
                ' DataSource gives the Data Source value of the connection string.
                Return Inner.Host
            End Get
        End Property

        Public Overrides ReadOnly Property ServerVersion As String
            Get
                Return Inner.ServerVersion
            End Get
        End Property

        Public Overrides ReadOnly Property State As ConnectionState
            Get
                If _inner Is Nothing Then Return ConnectionState.Closed
                Return If(_inner.State = ConnectionState.Closed, ConnectionState.Closed, ConnectionState.Open)
            End Get
        End Property

        Public Overrides Sub Open()
            If State = ConnectionState.Open Then
                Throw New InvalidOperationException("The connection is already open.")
            End If
            Inner.Open()
            OnStateChange(New StateChangeEventArgs(ConnectionState.Closed, ConnectionState.Open))
        End Sub

        Public Overrides Sub Close()
            If State = ConnectionState.Closed Then Return
            CurrentTransaction = Nothing
            _inner.Close()
            OnStateChange(New StateChangeEventArgs(ConnectionState.Open, ConnectionState.Closed))
        End Sub

        ' Disposing closes the connection; it can be opened again afterwards, as the code that
        ' disposes the context's own connection expects.
        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then Close()
            MyBase.Dispose(disposing)
        End Sub

        Public Overrides Sub ChangeDatabase(databaseName As String)
            Inner.ChangeDatabase(databaseName)
        End Sub

        Protected Overrides Function BeginDbTransaction(isolationLevel As IsolationLevel) As DbTransaction
            If State <> ConnectionState.Open Then
                Throw New InvalidOperationException("The connection is not open.")
            End If
            ' Levels other than Unspecified go to PostgreSQL as given, while ODP.NET accepts only
            ' ReadCommitted and Serializable and throws for the others.
            Dim level As IsolationLevel = If(isolationLevel = IsolationLevel.Unspecified, IsolationLevel.ReadCommitted, isolationLevel)
            CurrentTransaction = New OracleTransaction(Me, Inner.BeginTransaction(level))
            Return CurrentTransaction
        End Function

        Protected Overrides Function CreateDbCommand() As DbCommand
            Return New OracleCommand() With {.Connection = Me}
        End Function

        Protected Overrides ReadOnly Property DbProviderFactory As DbProviderFactory
            Get
                Return OracleClientFactory.Instance
            End Get
        End Property

    End Class

End Namespace
