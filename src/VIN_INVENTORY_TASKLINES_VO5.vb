''' <summary>
''' Audit line of a task (report data source "DataSet1"): each stock line the inventory expected
''' at the task's locations (INVL_*) beside the quantity counted for it so far (INVC_QTY, Nothing
''' when not counted).
''' </summary>
Public Class VIN_INVENTORY_TASKLINES_VO5
    Public Property INVL_ID As Long
    Public Property INVC_TASK_ID As Long
    Public Property INVC_LOCATION As String
    Public Property INVC_ITEM_SKU As String
    Public Property INVC_ITEM_DESCRIPTION As String
    Public Property INVC_ITEM_LOT As String
    Public Property INVC_ITEM_EXPIRY_DATE As Date?
    Public Property INVC_ITEM_QA_STATE_NAME As String
    Public Property INVL_QTY As Decimal
    Public Property INVC_QTY As Decimal?
    Public Property INVC_UOM_DESCRIPTION As String
    Public Property INVL_LPN_CODE As String
End Class
