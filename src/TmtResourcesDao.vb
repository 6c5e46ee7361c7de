''' <summary>
''' Lists the resource names a user name reaches through group memberships and group grants,
''' ignoring rows flagged deleted, using the context given to the constructor.
''' </summary>
Public Class TmtResourcesDao

    Private Context As InventoryContext
    Public Sub New(Context As InventoryContext)
        Me.Context = Context
    End Sub

    ''' <summary>
    ''' Names of the resources granted to the user through the groups the user belongs to.
    ''' </summary>
    Public Function GetListByUser(UName As String) As List(Of String)
        Try
            ' Inner joins give an empty list when nothing matches, and a resource granted through
            ' two groups appears twice.
            Dim q = From u In Context.TSC_USERS
                    Join m In Context.TSC_GROUP_MEMBERS On u.USR_ID Equals m.GRM_MEMBER_ID
                    Join g In Context.TSC_GROUP_RESOURCES On m.GRM_GROUP_ID Equals g.GRR_GROUP_ID
                    Join r In Context.TSC_RESOURCES On g.GRR_RESOURCE_ID Equals r.RSC_ID
                    Where u.USR_NAME = UName AndAlso m.GRM_DELETED = "N" AndAlso
                    g.GRR_DELETED = "N" AndAlso r.RSC_DELETED = "N"
                    Select r.RSC_NAME
            ' ToList runs the query here, inside the Try.
            Return q.ToList
        Catch ex As Exception
            ' Rethrows with the original stack.
            Throw
        End Try
    End Function

End Class
