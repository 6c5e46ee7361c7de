' Stands in for ODP.NET (Oracle Data Provider for .NET) over PostgreSQL: fills tables from an
' OracleCommand (the adapter's own work is that of ADO.NET's DbDataAdapter).
Namespace Oracle.DataAccess.Client

    Public NotInheritable Class OracleDataAdapter
        Inherits DbDataAdapter

        Public Sub New()
        End Sub

        Public Sub New(selectCommandText As String, selectConnection As OracleConnection)
            SelectCommand = New OracleCommand(selectCommandText, selectConnection)
        End Sub

        Public Shadows Property SelectCommand As OracleCommand
            Get
                Return CType(MyBase.SelectCommand, OracleCommand)
            End Get
            Set(value As OracleCommand)
                MyBase.SelectCommand = value
            End Set
        End Property

    End Class

End Namespace
