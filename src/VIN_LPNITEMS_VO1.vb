''' <summary>
''' Flat record made only of auto-implemented properties, with no methods or validation, that
''' carries LPN, LPI and MAI fields together with their description strings in one object.
''' </summary>
Public Class VIN_LPNITEMS_VO1

    Public Property LPI_ID As Long
    Public Property LPN_ID As Long
    Public Property MAI_ID As Long

    Public Property LPN_OWNER_ID As Long
    Public Property LPN_DEPOT_ID As Long

    Public Property LPN_CODE As String
    Public Property LPN_STATE As String
    Public Property UOM_DESCRIPTION As String
    Public Property LPS_DESCRIPTION As String

    Public Property LPT_CODE As String
    Public Property LPT_DESCRIPTION As String


    Public Property LPN_LOCATION_TYPE As String
    ''' <summary>
    ''' Unlike the Long IDs, which read 0 when never set, this nullable ID can be Nothing.
    ''' </summary>
    Public Property LPN_LOCATION_ID As Long?
    Public Property LPN_LOCATION As String

    Public Property LPI_LOT As String
    Public Property LPI_EXPIRY_DATE As DateTime?
    Public Property LPI_CREATED_DATE As DateTime?
    Public Property LPI_WEIGHT As Decimal?
    Public Property LPI_UOM_ID As Long
    Public Property LPI_SERIAL As String
    Public Property LST_CODE As String
    Public Property LST_DESCRIPTION As String
    ''' <summary>
    ''' Quantities are plain Decimal, so an unset value reads 0, and nothing here keeps them
    ''' consistent with each other.
    ''' </summary>
    Public Property LPI_QTY As Decimal
    Public Property LPI_QTY_AVAILABLE As Decimal
    Public Property ITT_DESCRIPTION As String


    Public Property MAI_SKU As String
    Public Property MAI_OWNER_ID As Long
    Public Property MAI_ITEMTYPE_ID As Long
    Public Property MAI_UOM_HANDLING_ID As Long
    ''' <summary>
    ''' Only the packing unit ID is nullable; the handling unit ID always holds a value, 0 by
    ''' default.
    ''' </summary>
    Public Property MAI_UOM_PACKING_ID As Long?
    Public Property UOM_SEC_DESCRIPTION As String
    Public Property MAI_PRICE As Decimal


    Public Property MAI_PACKAGING As Decimal?
    Public Property MAI_STATE As String
    Public Property MAI_DESCRIPTION As String
    Public Property MAI_WEIGHING As String
    Public Property MAI_SERIAL_NUMBER As String
    Public Property MAI_LOT As String
    ''' <summary>
    ''' These MAI dates are String, unlike the DateTime? LPI dates, so callers must parse them.
    ''' </summary>
    Public Property MAI_EXPIRY_DATE As String
    Public Property MAI_CREATED_DATE As String
    Public Property MAI_SLOTTING_CLASSIFICATION As String
    Public Property MAI_SKU2 As String
    ''' <summary>
    ''' No check ties each minimum to its maximum.
    ''' </summary>
    Public Property MAI_STOCK_MIN As Long?
    Public Property MAI_STOCK_MAX As Long?
    Public Property MAI_PICKING_MIN As Long?
    Public Property MAI_PICKING_MAX As Long?
    Public Property LPI_QTY_BOOKING As Decimal

End Class
