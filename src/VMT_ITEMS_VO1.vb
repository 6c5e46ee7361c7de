''' <summary>
''' Classe view model
''' </summary>
Public Class VMT_ITEMS_VO1
    Public Property MAI_ID As Long
    Public Property MAI_OWNER_ID As Long
    Public Property MAI_SKU As String
    Public Property MAI_SKU2 As String
    Public Property MAI_DESCRIPTION As String
    Public Property MAI_ITEMTYPE_ID As Long
    Public Property ITT_DESCRIPTION As String
    ''' <summary>
    ''' Brand and category ids are nullable, so an item may carry Nothing for either; the matching
    ''' name strings are separate properties, and this class does not keep the two in step.
    ''' </summary>
    Public Property MAI_BRAND_ID As Long?
    Public Property BRD_NAME As String
    Public Property MAI_CATEGORY_ID As Long?
    Public Property ITC_NAME As String
    Public Property MAI_STATE As String
    Public Property MAI_STATE_DESCRIPTION As String
    Public Property MAI_SLOTTING_CLASSIFICATION As String
    ''' <summary>
    ''' Decimal keeps the price as an exact base-ten value, so amounts such as 0.10 are stored
    ''' without binary rounding.
    ''' </summary>
    Public Property MAI_PRICE As Decimal
    ''' <summary>The tax rate in percent.</summary>
    Public Property MAI_TAXES As Decimal
    Public Property MAI_UOM_HANDLING_ID As Long
    Public Property UOM_NAME_HANDLING As String
    Public Property MAI_UOM_PACKING_ID As Long?
    Public Property UOM_NAME_PACKING As String
    Public Property MAI_PACKAGING As Decimal?
    Public Property MAI_UOM_INBOUND_ID As Long
    Public Property MAI_UOM_OUTBOUND_ID As Long
    Public Property MAI_WEIGHING As String
    Public Property MAI_SERIAL_NUMBER As String
    Public Property MAI_LOT As String
    ''' <summary>
    ''' Both dates are plain strings, and this class neither parses them nor checks their format.
    ''' </summary>
    Public Property MAI_EXPIRY_DATE As String
    Public Property MAI_CREATED_DATE As String
    ''' <summary>
    ''' Nothing here makes a minimum stay at or below its maximum, and each bound may be Nothing on
    ''' its own.
    ''' </summary>
    Public Property MAI_STOCK_MIN As Long?
    Public Property MAI_STOCK_MAX As Long?
    Public Property MAI_PICKING_MIN As Long?
    Public Property MAI_PICKING_MAX As Long?
    Public Property MAI_TOLERANCE As Decimal?
    ''' <summary>
    ''' Unlike the nullable fields, this Long is 0 when never assigned.
    ''' </summary>
    Public Property MAI_QA_STATE_DEFAULT As Long
    Public Property MAI_SHELF_LIFE As Long?
    Public Property QST_NAME As String
    Public Property GTIN_13 As String
    Public Property MAI_QTY As Decimal?
    Public Property MAI_QTY_BOOKED As Decimal?
    Public Property MAI_QTY_AVAILABLE As Decimal?
    Public Property MAI_PROVIDER_ID As Long?
    Public Property PRV_NAME As String

End Class
