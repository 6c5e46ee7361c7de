''' <summary>
''' Stock of an inventory as copied when the inventory started: one row per license-plate item,
''' with its location, item, quality state and unit names.
''' </summary>
Public Class VIN_INVENTORY_LPNITEMS_VO1
    Public Property INVL_ID As Long
    Public Property INVL_INVENTORY_ID As Long
    Public Property INVL_LPI_ID As Long
    Public Property INVL_LPN_ID As Long
    Public Property INVL_LPN_CODE As String
    Public Property INVL_LOCATION_TYPE As String
    Public Property INVL_LOCATION_ID As Long
    Public Property INVL_LOCATION As String
    Public Property INVL_ITEM_ID As Long
    Public Property INVL_ITEM_SKU As String
    Public Property INVL_ITEM_DESCRIPTION As String
    Public Property INVL_ITEM_PRICE As Decimal
    Public Property INVL_ITEM_QA_STATE_ID As Long
    Public Property INVL_ITEM_QA_STATE_NAME As String
    Public Property INVL_ITEM_LOT As String
    Public Property INVL_ITEM_CREATED_DATE As Date?
    Public Property INVL_ITEM_EXPIRY_DATE As Date?
    Public Property INVL_ITEM_SERIAL As String
    Public Property INVL_ITEM_WEIGHT As Decimal?
    Public Property INVL_QTY As Decimal
    Public Property INVL_QTY_BOOKED As Decimal
    Public Property INVL_UOM_ID As Long
    Public Property INVL_UOM_DESCRIPTION As String
    Public Property INVL_PRICE As Decimal
    Public Property INVL_TAXES As Decimal
    Public Property INVL_PRICETAX As Decimal
End Class
