Public Class TmtOwnerDepotsDao
    Private Context As InventoryContext

    Public Sub New(Context As InventoryContext)
        Me.Context = Context
    End Sub

    ''' <summary>
    ''' Owner-depot links whose owner is in the given state. The owner itself is read through the
    ''' TMT_OWNERS navigation while the context is open.
    ''' </summary>
    Public Function GetList(Optional ByVal State As String = Nothing) As List(Of TMT_OWNER_DEPOTS)
        Try
            Dim q = From o In Context.TMT_OWNER_DEPOTS
                    Join w In Context.TMT_OWNERS On o.ODP_OWNER_ID Equals w.OWN_ID
                    Where o.ODP_DELETED = "N" AndAlso w.OWN_DELETED = "N" AndAlso
                    (w.OWN_STATE = State Or State = Nothing)
                    Order By w.OWN_NAME
                    Select o
            Return q.ToList
        Catch ex As Exception
            Throw
        End Try
    End Function

End Class
