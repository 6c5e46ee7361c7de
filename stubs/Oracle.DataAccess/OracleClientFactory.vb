' Stands in for ODP.NET (Oracle Data Provider for .NET) over PostgreSQL: the provider factory
' registered in App.config under the invariant name Oracle.DataAccess.Client, through which Entity
' Framework makes its store connections.
Namespace Oracle.DataAccess.Client

    Public NotInheritable Class OracleClientFactory
        Inherits DbProviderFactory

        Public Shared ReadOnly Instance As New OracleClientFactory()

        Private Sub New()
        End Sub

        Public Overrides Function CreateConnection() As DbConnection
            Return New OracleConnection()
        End Function

    End Class

End Namespace
