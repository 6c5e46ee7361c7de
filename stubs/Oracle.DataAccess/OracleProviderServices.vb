' Stands in for ODP.NET (Oracle Data Provider for .NET) over PostgreSQL: the Entity Framework 6 provider
' services, registered in App.config (entityFramework/providers) under Oracle.DataAccess.Client. They
' give Entity Framework the provider manifest and turn its command trees (queries, inserts, updates,
' deletes and function imports) into OracleCommands with PostgreSQL text.
Namespace Oracle.DataAccess.Client

    Public NotInheritable Class OracleProviderServices
        Inherits DbProviderServices

        Public Shared ReadOnly Instance As New OracleProviderServices()

        Private Sub New()
        End Sub

        Private Shared ReadOnly Manifest As New OracleProviderManifest()

        Protected Overrides Function GetDbProviderManifestToken(connection As DbConnection) As String
            Return OracleProviderManifest.Token
        End Function

        Protected Overrides Function GetDbProviderManifest(manifestToken As String) As DbProviderManifest
            Return Manifest
        End Function

        Protected Overrides Function CreateDbCommandDefinition(providerManifest As DbProviderManifest, commandTree As DbCommandTree) As DbCommandDefinition
            Return CreateCommandDefinition(SqlGenerator.CreateCommand(DirectCast(providerManifest, OracleProviderManifest), commandTree))
        End Function

    End Class

End Namespace
