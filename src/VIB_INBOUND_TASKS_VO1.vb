''' <summary>
''' Holds one row of inbound-task data: task ids, owner, depot, priority, state, audit fields and
''' version, together with packing-slip and order identifiers, a task type name, a user name and
''' elapsed-time text. The assigned user and the enabled date are nullable and may be absent.
''' </summary>
Public Class VIB_INBOUND_TASKS_VO1
    Public Property TIB_ID As Long
    Public Property TSK_ID As Long
    Public Property TSK_USER_ID As Nullable(Of Long)
    Public Property TIB_PACKINGSLIP_ID As String
    Public Property TPS_ORDER_ID As String
    Public Property TTT_NAME As String
    Public Property TSK_OWNER_ID As Long
    Public Property TSK_DEPOT_ID As Long
    Public Property USR_NAME As String
    Public Property TSK_PRIORITY As Long
    Public Property TSK_ENABLED_DATE As Nullable(Of Date)
    Public Property ELAPSED_TIME As String
    Public Property TSK_STATE As String
    Public Property TSK_CREATED_BY As String
    Public Property TSK_CREATED_ON As Date
    Public Property TSK_MODIFIED_BY As String
    Public Property TSK_MODIFIED_ON As Date
    Public Property TSK_VERSION As Long
    Public Property TSK_DELETED As String
End Class
