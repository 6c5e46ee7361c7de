' Stands in for ODP.NET (Oracle Data Provider for .NET) over PostgreSQL: a transaction on an
' OracleConnection, carried by an Npgsql transaction.
Namespace Oracle.DataAccess.Client

    ''' <summary>
    ''' Passes commit, rollback and dispose to the wrapped Npgsql transaction, then clears the
    ''' connection's current transaction when it is this one.
    ''' </summary>
    Public NotInheritable Class OracleTransaction
        Inherits DbTransaction

        Private ReadOnly _connection As OracleConnection
        Friend ReadOnly Inner As NpgsqlTransaction

        Friend Sub New(connection As OracleConnection, inner As NpgsqlTransaction)
            _connection = connection
            Me.Inner = inner
        End Sub

        Protected Overrides ReadOnly Property DbConnection As DbConnection
            Get
                Return _connection
            End Get
        End Property

        Public Overrides ReadOnly Property IsolationLevel As IsolationLevel
            Get
                Return Inner.IsolationLevel
            End Get
        End Property

        Public Overrides Sub Commit()
            Inner.Commit()
            Ended()
        End Sub

        Public Overrides Sub Rollback()
            Inner.Rollback()
            Ended()
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then
                Inner.Dispose()
                Ended()
            End If
            MyBase.Dispose(disposing)
        End Sub

        Private Sub Ended()
            If _connection.CurrentTransaction Is Me Then _connection.CurrentTransaction = Nothing
        End Sub

    End Class

End Namespace
