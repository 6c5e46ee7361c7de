''' <summary>
''' Reads item categories for one owner and depot through the InventoryContext given to the
''' constructor. GetCList reads the table, keeps only rows whose deleted flag is "N" and sorts them
''' by name.
''' </summary>
Public Class TmtItemCategoriesDao
    Private Context As InventoryContext

    Public Sub New(Context As InventoryContext)
        Me.Context = Context
    End Sub

    Public Function GetCList(OwnerId As Long, DepotId As Long?) As List(Of TMT_ITEM_CATEGORIES)
        Try
            Return (From o In Context.TMT_ITEM_CATEGORIES
                   Where o.ITC_DELETED = "N" _
                   AndAlso o.ITC_OWNER_ID = OwnerId _
                   AndAlso o.ITC_DEPOT_ID = DepotId _
                   Order By o.ITC_NAME
                   Select o).ToList
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Public Function GetListItemCategories(OwnerId As Long, DepotId As Long) As List(Of VMT_ITEM_CATEGORIES_VO1)

        Try
            ' Unlike GetCList, this reads the view and applies no deleted filter and no ordering.
            Return (From o In Context.VMT_ITEM_CATEGORIES_VO1
                   Where (o.ITC_OWNER_ID = OwnerId And o.ITC_DEPOT_ID = DepotId)
                   Select o).ToList

        Catch ex As Exception
            Throw
        End Try
    End Function

End Class
