''' <summary>
''' Plain record pairing a task id and state with user, location code and count.
''' </summary>
Public Class VIN_INVENTORY_TASKUSERS_VO1
    Public Property TASK_ID() As Int64
    Public Property TSK_STATE() As String
    Public Property USR_NAME() As String
    Public Property LOCATION_CODE() As String
    Public Property INVT_COUNT() As Int16
End Class
