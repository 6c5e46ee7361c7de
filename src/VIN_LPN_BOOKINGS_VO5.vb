''' <summary>
''' Holds one booking row that joins LPN, item, order and lot values as plain auto-implemented
''' properties, and no value is checked or derived here.
''' </summary>
Public Class VIN_LPN_BOOKINGS_VO5
    Public Property LBK_ID As Long
    Public Property LBK_OWNER_ID As Long
    Public Property LBK_DEPOT_ID As Long
    Public Property MAI_SKU As String
    Public Property MAI_DESCRIPTION As String
    Public Property LPN_CODE As String
    Public Property LPN_LOCATION As String
    Public Property OBO_ORDER As String
    Public Property OBO_ORDER2 As String
    Public Property OBO_PURCHASE_ORDER As String
    Public Property OBO_INVOICE As String
    Public Property OBO_TRACKING_NUMBER As String
    ''' <summary>
    ''' Only the lot expiry date is nullable, so OBO_CREATED_ON and LBK_CREATED_ON are plain Date
    ''' values that default to Date.MinValue when unset.
    ''' </summary>
    Public Property OBO_CREATED_ON As Date
    Public Property LBK_QTY As Decimal
    Public Property UOM_DESCRIPTION As String
    Public Property LPI_LOT As String
    Public Property LPI_EXPIRY_DATE As Nullable(Of Date)
    Public Property LBK_CREATED_ON As Date
    Public Property RUL_NAME As String

    Public Property LBK_STATE As String
End Class
