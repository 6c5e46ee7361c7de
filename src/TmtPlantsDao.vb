''' <summary>
''' Lists the plants not marked deleted, ordered by name and optionally limited to one state, using
''' the context given at construction and rethrowing any query failure unchanged.
''' </summary>
Public Class TmtPlantsDao
    Private Context As InventoryContext

    Public Sub New(Context As InventoryContext)
        Me.Context = Context
    End Sub

    Public Function GetList(Optional ByVal State As String = Nothing) As List(Of TMT_PLANTS)
        Try
            ' Leaving State empty returns every plant not marked deleted.
            Dim q = From o In Context.TMT_PLANTS
                    Where o.PLT_DELETED = "N" AndAlso
                    (o.PLT_STATE = State Or State = Nothing)
                    Order By o.PLT_NAME
            Return q.ToList
        Catch ex As Exception
            Throw
        End Try
    End Function

End Class
