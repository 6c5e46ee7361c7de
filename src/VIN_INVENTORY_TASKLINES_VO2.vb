''' <summary>
''' Location line of an inventory task: INTL_INVT_ID is the inventory-task link (INVT_ID of
''' VIN_INVENTORY_TASKS_VO2), INTL_TASK_ID the task itself.
''' </summary>
Public Class VIN_INVENTORY_TASKLINES_VO2
    Public Property INTL_ID As Long
    Public Property INTL_INVENTORY_ID As Long
    Public Property INTL_INVT_ID As Long
    Public Property INTL_TASK_ID As Long
    Public Property INTL_LINE As Long
    Public Property INTL_LOCATION_TYPE As String
    Public Property INTL_LOCATION_ID As Long
    Public Property INTL_LOCATION As String
    Public Property INTL_STATE As String
End Class
