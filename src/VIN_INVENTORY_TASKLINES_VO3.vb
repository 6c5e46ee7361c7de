''' <summary>
''' Location line of an inventory task with the task's state and user, and how many stock lines
''' the inventory holds at that location.
''' </summary>
Public Class VIN_INVENTORY_TASKLINES_VO3
    Public Property INTL_ID As Long
    Public Property INTL_INVENTORY_ID As Long
    Public Property INTL_TASK_ID As Long
    Public Property INVT_COUNT As Short
    Public Property INTL_LOCATION As String
    Public Property TSK_STATE As String
    Public Property TST_NAME As String
    Public Property USR_NAME As String
    Public Property INTL_LPNITEMS As Long
End Class
