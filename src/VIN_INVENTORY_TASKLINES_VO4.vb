''' <summary>
''' Count line of a task for the task sheet (report data source "DataSet1"): what was counted
''' (INVC_*) beside the quantity the inventory expected (INVL_QTY, Nothing when not expected).
''' </summary>
Public Class VIN_INVENTORY_TASKLINES_VO4
    Public Property INVC_ID As Long
    Public Property INVC_TASK_ID As Long
    Public Property INVC_LOCATION As String
    Public Property INVC_ITEM_SKU As String
    Public Property INVC_ITEM_DESCRIPTION As String
    Public Property INVC_ITEM_LOT As String
    Public Property INVC_ITEM_EXPIRY_DATE As Date?
    Public Property INVC_ITEM_QA_STATE_NAME As String
    Public Property INVL_QTY As Decimal?
    Public Property INVC_QTY As Decimal
    Public Property INVC_UOM_DESCRIPTION As String
    Public Property INVL_LPN_CODE As String
End Class
