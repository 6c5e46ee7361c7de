''' <summary>
''' Carries a task row with user, type, timing and progress as plain properties; USR_ID, INVT_LINES
''' and INVT_PROGRESS are nullable, so missing values stay Nothing rather than 0.
''' </summary>
Public Class VIN_INVENTORY_TASKS_VO2
    Public Property INVT_ID() As Int64
    Public Property INVT_INVENTORY_ID() As Int64
    Public Property INVT_TASK_ID() As Int64
    Public Property INVT_COUNT() As Int16
    Public Property TSK_DESCRIPTION() As String
    Public Property USR_ID() As Int64?
    Public Property USR_NAME() As String
    Public Property TST_CODE() As String
    Public Property TST_NAME() As String
    Public Property TSK_ELAPSED_TIME() As String
    Public Property TSK_PRIORITY() As Int64
    Public Property INVT_LINES() As Int64?
    Public Property INVT_PROGRESS() As Decimal?
End Class
