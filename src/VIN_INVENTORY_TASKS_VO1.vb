''' <summary>
''' Plain record; only INVT_CURRENT_LINE is nullable, other numbers default to 0.
''' </summary>
Public Class VIN_INVENTORY_TASKS_VO1
    Public Property INVT_ID() As Int64
    Public Property INVT_INVENTORY_ID() As Int64
    Public Property INVT_TASK_ID() As Int64
    Public Property INVT_COUNT() As Int16
    Public Property INVT_TYPE() As String
    Public Property INVT_CURRENT_LINE() As Int64?
End Class
