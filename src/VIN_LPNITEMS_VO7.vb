''' <summary>
''' Property-only record holding owner and depot IDs, SKU, LPN and LPI fields, and three quantities.
''' </summary>
Public Class VIN_LPNITEMS_VO7


    Public Property LPN_OWNER_ID As Long
    Public Property LPN_DEPOT_ID As Long

    Public Property MAI_SKU As String
    Public Property MAI_DESCRIPTION As String
    Public Property LPN_CODE As String
    Public Property LPI_LOT As String
    Public Property LPI_EXPIRY_DATE As DateTime?
    Public Property LPI_SERIAL As String
    Public Property LPI_CREATED_DATE As DateTime?

    ''' <summary>
    ''' Each quantity is nullable on its own, and the class never totals or relates them.
    ''' </summary>
    Public Property UNRESTRICTED_QTY As Decimal?
    Public Property QUALITY_QTY As Decimal?
    Public Property RESTRICTED_QTY As Decimal?


End Class
