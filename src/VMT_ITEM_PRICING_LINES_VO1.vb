' A data holder for one pricing line, with its line, pricing and item IDs, item SKU and
' description, and previous and new Decimal values.
Imports System.Data.Common
Imports System.Data.Entity.Core
Imports System.Data.Entity.Infrastructure


Partial Public Class VMT_ITEM_PRICING_LINES_VO1

    Public Property ITPL_ID As Int64
    Public Property ITPL_PRICING_ID As Int64
    Public Property ITPL_ITEM_ID As Int64
    Public Property ITPL_ITEM_SKU As String
    Public Property ITPL_ITEM_DESCRIPTION As String
    ''' <summary>
    ''' Both values are non-nullable Decimal, so an unset value reads as zero rather than Nothing.
    ''' </summary>
    Public Property ITPL_PREVIOUS_VALUE As Decimal
    Public Property ITPL_NEW_VALUE As Decimal


End Class
