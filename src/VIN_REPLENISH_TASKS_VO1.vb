''' <summary>
''' Plain property bag with no logic, holding one flattened row that joins a task's identity, state
''' and priority, its assigned user, item, lot and serial details, source and destination LPN data,
''' quantities and creation audit fields.
''' </summary>
Public Class VIN_REPLENISH_TASKS_VO1

    Public Property TRP_ID As Long
    Public Property TRP_OWNER_ID As Long
    Public Property TRP_DEPOT_ID As Long
    Public Property TRP_TASK_ID As Long
    Public Property TSK_NAME As String
    Public Property TSK_STATE As String
    Public Property TST_NAME As String
    Public Property TSK_PRIORITY As Long
    ''' <summary>
    ''' Nullable, so it can be Nothing, unlike the non-nullable Long IDs, which default to 0.
    ''' </summary>
    Public Property TSK_USER_ID As Long?
    Public Property USR_NAME As String
    Public Property MAI_SKU As String
    Public Property MAI_DESCRIPTION As String
    Public Property MAI_PACKAGING As Decimal?
    Public Property UOM_HANDLING_CODE As String
    Public Property UOM_PACKING_CODE As String
    Public Property LPI_LOT As String
    Public Property LPI_CREATED_DATE As Date?
    Public Property LPI_EXPIRY_DATE As Date?
    Public Property LPI_SERIAL As String
    Public Property TRP_LPN_SRC_ID As Long
    Public Property LPN_SRC_CODE As String
    Public Property TRP_LPNITEM_SRC_ID As Long
    ''' <summary>
    ''' The source side carries a location ID and description, while the destination side below
    ''' carries only a description.
    ''' </summary>
    Public Property TRP_LPN_LOCATION_SRC_ID As Long
    Public Property TRP_LPN_LOCATION_SRC_DESC As String
    Public Property TRP_LPN_DST_ID As Long
    Public Property LPN_DST_CODE As String
    Public Property TRP_LPN_LOCATION_DST_DESC As String
    Public Property TRP_QTY_REQUEST As Decimal
    ''' <summary>
    ''' Nullable, unlike TRP_QTY_REQUEST, so it can be Nothing rather than 0.
    ''' </summary>
    Public Property TRP_QTY_CONFIRMED As Decimal?
    Public Property TRP_CREATED_BY As String
    Public Property TRP_CREATED_ON As Date

End Class
