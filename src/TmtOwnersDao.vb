''' <summary>
''' Reads one owner row by its identifier through the context given at construction; the query does
''' not check the deleted flag, so it can also return an owner marked deleted.
''' </summary>
Public Class TmtOwnersDao
    Private Context As InventoryContext

    Public Sub New(Context As InventoryContext)
        Me.Context = Context
    End Sub

    Public Function GetById(ByVal OwnerId As Long) As TMT_OWNERS
        Try
            Dim q = From o In Context.TMT_OWNERS
                    Where o.OWN_ID = OwnerId
                    Select o
            ' Returns Nothing when no owner has this identifier.
            Return q.FirstOrDefault
        Catch ex As Exception
            Throw
        End Try
    End Function

End Class
