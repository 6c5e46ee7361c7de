Public Class TmtItemsDao
    Private Context As InventoryContext

    Public Sub New(Context As InventoryContext)
        Me.Context = Context
    End Sub

    ''' <summary>
    ''' The filter shared by GetByFilter and GetCountByFilter. SKU, description and EAN-13 match
    ''' a part of the text, ignoring case; an empty text, or 0 for a type, category or price,
    ''' drops that condition.
    ''' </summary>
    Private Function Filter(OwnerId As Long, Sku As String, Description As String, ItemTypeId As Long, ItemCategories As Long, Ean13 As String, Price As Decimal, Sku2 As String) As IQueryable(Of VMT_ITEMS_VO1)
        Dim SkuU As String = If(Sku, "").ToUpper
        Dim DescriptionU As String = If(Description, "").ToUpper
        Dim Ean13U As String = If(Ean13, "").ToUpper
        Dim Sku2U As String = If(Sku2, "").ToUpper
        Return From o In Context.VMT_ITEMS_VO1
               Where o.MAI_OWNER_ID = OwnerId _
               And (o.MAI_SKU.ToUpper.Contains(SkuU) Or String.IsNullOrEmpty(SkuU)) _
               And (o.MAI_DESCRIPTION.ToUpper.Contains(DescriptionU) Or String.IsNullOrEmpty(DescriptionU)) _
               And (o.MAI_ITEMTYPE_ID = ItemTypeId Or ItemTypeId = 0) _
               And (o.MAI_CATEGORY_ID = ItemCategories Or ItemCategories = 0) _
               And (o.GTIN_13.ToUpper.Contains(Ean13U) Or String.IsNullOrEmpty(Ean13U)) _
               And (o.MAI_PRICE = Price Or Price = 0) _
               And (o.MAI_SKU2.ToUpper.Contains(Sku2U) Or String.IsNullOrEmpty(Sku2U))
               Select o
    End Function

    ''' <summary>
    ''' One page of the owner's items, by SKU. Take 0 with Skip 0 returns every matching item.
    ''' </summary>
    Public Function GetByFilter(OwnerId As Long, Skip As Long, Take As Long, Optional Sku As String = Nothing, Optional Description As String = Nothing, Optional ItemTypeId As Long = 0, Optional ItemCategories As Long = 0, Optional Ean13 As String = Nothing, Optional Price As Decimal = 0, Optional Sku2 As String = Nothing) As List(Of VMT_ITEMS_VO1)
        Try
            Dim list = From o In Filter(OwnerId, Sku, Description, ItemTypeId, ItemCategories, Ean13, Price, Sku2)
                       Order By o.MAI_SKU
                       Select o
            If Take = 0 And Skip = 0 Then
                Return list.ToList
            Else
                Return list.Skip(Skip).Take(Take).ToList
            End If
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Number of items GetByFilter finds. The view has no deleted flag, so Deleted does not
    ''' filter.
    ''' </summary>
    Public Function GetCountByFilter(OwnerId As Long, Optional Sku As String = Nothing, Optional Description As String = Nothing, Optional ItemTypeId As Long = 0, Optional ItemCategories As Long = 0, Optional Ean13 As String = Nothing, Optional Price As Decimal = 0, Optional Deleted As String = Nothing, Optional Sku2 As String = Nothing) As Long
        Try
            Return Filter(OwnerId, Sku, Description, ItemTypeId, ItemCategories, Ean13, Price, Sku2).Count
        Catch ex As Exception
            Throw
        End Try
    End Function

End Class
