''' <summary>
''' Plain auto-properties with no logic. Nullable(Of ...) marks the values that may be absent:
''' LSL_LPNITEM_ID, LSL_LOCATION_ID, LSL_LPN_ID, both dates, weight and packaging. Unset
''' non-nullable numeric fields read as zero. LSL_QTY_BEFORE, LSL_QTY and LSL_QTY_AFTER, like
''' LSL_PRICE, LSL_TAXES and LSL_PRICETAX, are stored independently, so nothing here checks that
''' they agree with one another.
''' </summary>
Public Class VIN_LPN_SETTINGSLINES_VO1

    Public Property LSL_ID As Long
    Public Property LSL_LPNSETTING_ID As Long
    Public Property LSL_LPNITEM_ID As Nullable(Of Long)
    Public Property LSL_LOCATION_TYPE As String
    Public Property LSL_LOCATION_ID As Nullable(Of Long)
    Public Property LSL_LOCATION As String
    Public Property LSL_LPN_ID As Nullable(Of Long)
    Public Property LSL_LPN_CODE As String
    Public Property LSL_ITEM_ID As Long
    Public Property LSL_ITEM_SKU As String
    Public Property LSL_ITEM_DESCRIPTION As String
    Public Property LSL_ITEM_PRICE As Decimal
    Public Property LSL_PRICE As Decimal
    Public Property LSL_ITEM_QA_STATE_ID As Long
    Public Property LSL_ITEM_QA_STATE_NAME As String
    Public Property LSL_ITEM_LOT As String
    Public Property LSL_ITEM_EXPIRY_DATE As Nullable(Of Date)
    Public Property LSL_ITEM_CREATED_DATE As Nullable(Of Date)
    Public Property LSL_ITEM_SERIAL As String
    Public Property LSL_ITEM_WEIGHT As Nullable(Of Decimal)
    Public Property LSL_QTY_BEFORE As Decimal
    Public Property LSL_QTY As Decimal
    Public Property LSL_QTY_AFTER As Decimal
    Public Property LSL_UOM_ID As Long
    Public Property LSL_UOM_DESCRIPTION As String
    Public Property LSL_TAXES As Decimal
    Public Property LSL_PRICETAX As Decimal
    Public Property LSL_PACKAGING As Nullable(Of Decimal)

End Class
