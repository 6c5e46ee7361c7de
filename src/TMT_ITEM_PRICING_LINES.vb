''' <summary>
''' One line of an item pricing batch: the item and its price before and after the batch.
''' </summary>
Partial Public Class TMT_ITEM_PRICING_LINES
    Public Property ITPL_ID As Long
    Public Property ITPL_PRICING_ID As Long
    Public Property ITPL_ITEM_ID As Long
    Public Property ITPL_PREVIOUS_VALUE As Decimal
    Public Property ITPL_NEW_VALUE As Decimal
    Public Property ITPL_CREATED_BY As String
    Public Property ITPL_CREATED_ON As Date
    Public Property ITPL_MODIFIED_BY As String
    Public Property ITPL_MODIFIED_ON As Date
    Public Property ITPL_VERSION As Long
    Public Property ITPL_DELETED As String
End Class
