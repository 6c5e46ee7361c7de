''' <summary>
''' Holds one row of location, LPN, item, quantity and price values as plain auto-implemented
''' properties, and nothing here checks or derives a value.
''' </summary>
Public Class VIN_INVT_SETTINGLINES_SIM_VO1
    Public Property INSL_ID As Long
    Public Property INSL_SETTINGSIM_ID As Long
    Public Property INSL_LOCATION As String
    Public Property INSL_LPN_CODE As String
    Public Property INSL_ITEM_SKU As String
    Public Property INSL_ITEM_DESCRIPTION As String
    Public Property INVL_ITEM_PRICE As Decimal
    Public Property INSL_ITEM_LOT As String
    ''' <summary>
    ''' Only the expiry date, created date and weight are nullable, so these can be empty while the
    ''' Decimal properties default to 0.
    ''' </summary>
    Public Property INSL_ITEM_EXPIRY_DATE As Nullable(Of Date)
    Public Property INSL_ITEM_CREATED_DATE As Nullable(Of Date)
    Public Property INSL_ITEM_SERIAL As String
    Public Property INVL_ITEM_QA_STATE_NAME As String
    ''' <summary>
    ''' The before, change and after quantities are stored separately, and none is computed from the
    ''' others.
    ''' </summary>
    Public Property INSL_QTY_BEFORE As Decimal
    Public Property INSL_QTY As Decimal
    Public Property INSL_QTY_AFTER As Decimal
    Public Property INVL_UOM_DESCRIPTION As String

    Public Property INVL_PRICE As Decimal
    Public Property INVL_TAXES As Decimal
    Public Property INVL_PRICETAX As Decimal

    Public Property INSL_ITEM_WEIGHT As Nullable(Of Decimal)
End Class
