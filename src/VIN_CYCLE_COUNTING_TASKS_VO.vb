''' <summary>
''' Two plain data holders for task rows with no logic: VIN_CYCLE_COUNTING_TASKS_VO1 pairs each ID
''' with its display text, while VIN_CYCLE_COUNTING_TASKS_VO2 below keeps a reduced set.
''' </summary>
Public Class VIN_CYCLE_COUNTING_TASKS_VO1
    Public Property CYCT_ID As Long
    Public Property CYCT_CYCLE_COUNTING_ID As Long
    Public Property CYCT_TASK_ID As Long
    Public Property TSK_STATE As String
    Public Property TST_NAME As String
    Public Property TSK_PRIORITY As Long
    ''' <summary>
    ''' Held as a String rather than a numeric span, so nothing here parses or formats it.
    ''' </summary>
    Public Property ELAPSED_TIME As String
    ''' <summary>
    ''' The only nullable ID in this class: Nothing means no user is set, whereas the other Long IDs
    ''' default to 0.
    ''' </summary>
    Public Property TSK_USER_ID As Long?
    Public Property USR_NAME As String
    Public Property CYCT_LPNITEM_ID As Long
    Public Property CYCT_LPN_ID As Long
    Public Property CYCT_LPN_CODE As String
    Public Property CYCT_LOCATION_TYPE As String
    Public Property CYCT_LOCATION_ID As Long
    Public Property CYCT_LOCATION As String
    Public Property CYCT_ITEM_ID As Long
    Public Property CYCT_ITEM_SKU As String
    Public Property CYCT_ITEM_DESCRIPTION As String
    Public Property CYCT_ITEM_LOT As String
    Public Property CYCT_ITEM_CREATED_DATE As Date?
    Public Property CYCT_ITEM_EXPIRY_DATE As Date?
    Public Property CYCT_ITEM_SERIAL As String
    Public Property CYCT_ITEM_QA_STATE_ID As Long
    Public Property CYCT_ITEM_QA_STATE_NAME As String
    ''' <summary>
    ''' Both quantities are nullable, so an unset count stays Nothing and differs from zero.
    ''' </summary>
    Public Property CYCT_QTY As Decimal?
    Public Property CYCT_QTY_COUNT As Decimal?
    Public Property CYCT_UOM_ID As Long
    Public Property CYCT_UOM_DESCRIPTION As String
    Public Property CYCT_CREATED_ON As Date
End Class
''' <summary>
''' Keeps the three IDs and the text, date and count fields, but drops the other IDs, CYCT_QTY,
''' state, priority, user and CYCT_CREATED_ON.
''' </summary>
Public Class VIN_CYCLE_COUNTING_TASKS_VO2
    Public Property CYCT_ID As Long
    Public Property CYCT_CYCLE_COUNTING_ID As Long
    Public Property CYCT_TASK_ID As Long
    Public Property CYCT_LPN_CODE As String
    Public Property CYCT_LOCATION As String
    Public Property CYCT_ITEM_SKU As String
    Public Property CYCT_ITEM_DESCRIPTION As String
    Public Property CYCT_ITEM_LOT As String
    Public Property CYCT_ITEM_CREATED_DATE As Date?
    Public Property CYCT_ITEM_EXPIRY_DATE As Date?
    Public Property CYCT_ITEM_SERIAL As String
    Public Property CYCT_ITEM_QA_STATE_NAME As String
    Public Property CYCT_QTY_COUNT As Decimal?
    Public Property CYCT_UOM_DESCRIPTION As String
End Class
