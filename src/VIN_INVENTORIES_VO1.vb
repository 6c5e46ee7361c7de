''' <summary>
''' Carries one inventory record as settable properties with no logic, so nothing here checks values
''' or links between fields.
''' </summary>
Public Class VIN_INVENTORIES_VO1

    Public Property INVT_ID As Long
    Public Property INVT_NAME As String
    Public Property INVT_INVENTORYTYPE_ID As Nullable(Of Long)
    Public Property IVTP_CODE As String
    Public Property IVTP_DESCRIPTION As String
    Public Property INVT_OWNER_ID As Long
    Public Property INVT_DEPOT_ID As Long
    Public Property INVT_COUNTS As Short
    ''' <summary>
    ''' Nullable dates may be Nothing, unlike the Long and Short fields above, which read 0 until
    ''' assigned.
    ''' </summary>
    Public Property INVT_DATE_START As Nullable(Of Date)
    Public Property INVT_DATE_END As Nullable(Of Date)
    Public Property INVT_NOTES As String
    Public Property INVT_STATE As String
    Public Property INVT_SETTING_TYPE_ID As Nullable(Of Long)
    Public Property INVT_SETTING_ID As Nullable(Of Long)
    Public Property INVT_PROGRESS As Nullable(Of Decimal)

End Class
