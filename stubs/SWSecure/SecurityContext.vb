' Stand-in for the maker's SWSecure sign-in service: SecurityContext signs a user in against the
' TSC_USERS table of the program's database and keeps the chosen owner and depot.
Namespace SWSecure
    Public Class SecurityContext

        Public ReadOnly Property IsAuthenticated As Boolean
        Public ReadOnly Property UserName As String
        Public ReadOnly Property Owner As TMT_OWNERS
        Public ReadOnly Property Depot As TMT_DEPOTS

        ''' <summary>
        ''' Accepts a user whose name and password match a TSC_USERS row that is neither locked nor
        ''' deleted, read through the provider of the InventoryContext connection string; otherwise
        ''' throws. City, plant and machine id are taken as the login form passes them and not kept.
        ''' </summary>
        Public Function Login(user As String, pwd As String, city As Object, plant As Object, depot As Object, owner As Object, id As String) As Boolean
            Dim entity As New DbConnectionStringBuilder With {.ConnectionString = ConfigurationManager.ConnectionStrings("InventoryContext").ConnectionString}
            Dim factory As DbProviderFactory = DbProviderFactories.GetFactory(CStr(entity("provider")))
            Dim found As Object
            Using connection As DbConnection = factory.CreateConnection()
                connection.ConnectionString = CStr(entity("provider connection string"))
                connection.Open()
                Using command As DbCommand = connection.CreateCommand()
                    command.CommandText = "SELECT COUNT(*) FROM TSC_USERS WHERE USR_NAME = :p_user AND USR_PASSWORD = :p_pwd AND COALESCE(USR_LOCKED, 'N') = 'N' AND USR_DELETED = 'N'"
                    For Each value In New Dictionary(Of String, String) From {{"p_user", user}, {"p_pwd", pwd}}
                        Dim parameter As DbParameter = command.CreateParameter()
                        parameter.ParameterName = value.Key
                        parameter.Value = value.Value
                        command.Parameters.Add(parameter)
                    Next
                    found = command.ExecuteScalar()
                End Using
            End Using
            If Convert.ToInt64(found) = 0 Then
                Throw New UnauthorizedAccessException("Usuario o contraseña incorrectos, o usuario bloqueado.")
            End If
            _UserName = user
            _Owner = CopyOf(Of TMT_OWNERS)(owner)
            _Depot = CopyOf(Of TMT_DEPOTS)(depot)
            _IsAuthenticated = True
            Return True
        End Function

        Public Sub Logout()
            _IsAuthenticated = False
            _UserName = Nothing
            _Owner = Nothing
            _Depot = Nothing
        End Sub

        ' The login form passes the program's own entity objects; their properties of the same name
        ' are copied into this library's types.
        Private Shared Function CopyOf(Of T As New)(source As Object) As T
            Dim target As New T
            For Each p In GetType(T).GetProperties()
                Dim s = source.GetType().GetProperty(p.Name)
                If s IsNot Nothing Then p.SetValue(target, s.GetValue(source, Nothing), Nothing)
            Next
            Return target
        End Function

    End Class
End Namespace
