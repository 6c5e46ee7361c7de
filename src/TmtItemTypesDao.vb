Public Class TmtItemTypesDao
    Private Context As InventoryContext

    Public Sub New(Context As InventoryContext)
        Me.Context = Context
    End Sub

    ''' <summary>
    ''' Item types of the owner for a combo box, by description.
    ''' </summary>
    Public Function GetCList(OwnerId As Long) As List(Of TMT_ITEM_TYPES)
        Try
            Dim q = From o In Context.TMT_ITEM_TYPES
                    Where o.ITT_DELETED = "N" AndAlso o.ITT_OWNER_ID = OwnerId
                    Order By o.ITT_DESCRIPTION
                    Select o
            Return q.ToList
        Catch ex As Exception
            Throw
        End Try
    End Function

End Class
