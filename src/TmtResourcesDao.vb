Public Class TmtResourcesDao

    Private Context As InventoryContext
    Public Sub New(Context As InventoryContext)
        ' Keeps the caller's shared context; this class never disposes it.
        Me.Context = Context
    End Sub

End Class
