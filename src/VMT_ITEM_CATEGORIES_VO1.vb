' A data holder for one item category, with its owner, depot, code, name, an optional root
' category and creation details, plus several item-related text settings.
Imports System.Data.Common
Imports System.Data.Entity.Core
Imports System.Data.Entity.Infrastructure
Partial Public Class VMT_ITEM_CATEGORIES_VO1

    Public Property ITC_ID As Int64
    Public Property ITC_OWNER_ID As Int64
    Public Property ITC_DEPOT_ID As Int64
    Public Property ITC_CODE As String
    Public Property ITC_NAME As String
    Public Property ITC_DESCRIPTION As String
    ''' <summary>
    ''' Nullable, so a category can exist with no root ID, while ITC_ROOT_NAME carries that root's
    ''' name as text.
    ''' </summary>
    Public Property ITC_ROOT_ID As Nullable(Of Int64)
    Public Property ITC_ROOT_NAME As String
    Public Property ITC_CREATED_BY As String
    Public Property ITC_CREATED_ON As Date
    Public Property ITC_RSNI As String
    ''' <summary>
    ''' These item fields are Strings, not Booleans, so their values are held as text.
    ''' </summary>
    Public Property ITC_ITEM_LOT As String
    Public Property ITC_ITEM_SERIAL As String
    Public Property ITC_ITEM_CREATED_DATE As String
    Public Property ITC_ITEM_EXPIRY_DATE As String
    Public Property ITC_ITEM_WEIGHING As String
    Public Property ITC_ITEM_OUTBOUND_SERIAL As String

End Class
