''' <summary>
''' Carries one count record as settable properties without behavior; item, location, quantity and
''' unit values sit side by side with no checks on how they relate.
''' </summary>
Public Class VIN_INVENTORY_COUNTS_VO1

    Public Property INVC_ID As Long
    Public Property INVC_INVENTORY_ID As Long
    Public Property INVC_TASK_ID As Long
    Public Property INVC_TASKTYPE As String
    Public Property INVC_TASKREF_ID As Long
    Public Property INVC_COUNT As Long


    Public Property INVC_LOCATION_TYPE As String
    Public Property INVC_LOCATION_ID As Long
    Public Property INVC_LOCATION As String


    Public Property INVC_LPN_ID As Long
    Public Property INVC_LPN_CODE As String

    Public Property INVC_ITEM_ID As Long
    Public Property INVC_ITEM_SKU As String
    Public Property INVC_ITEM_DESCRIPTION As String
    Public Property INVC_ITEM_LOT As String
    ''' <summary>
    ''' Expiry date is Nullable and may be Nothing, while the IDs here are plain Long and read 0
    ''' when never set.
    ''' </summary>
    Public Property INVC_ITEM_EXPIRY_DATE As Nullable(Of Date)
    Public Property INVC_ITEM_SERIAL As String
    Public Property INVC_ITEM_QA_STATE_ID As Long
    Public Property INVC_ITEM_QA_STATE_NAME As String

    ''' <summary>
    ''' Decimal keeps fractional quantities such as 0.1 exact in base ten, without binary rounding.
    ''' </summary>
    Public Property INVC_QTY As Decimal
    Public Property INVC_UOM_ID As Long
    Public Property INVC_UOM_DESCRIPTION As String

    Public Property INVC_USERTASK As String
    Public Property INVC_CREATED_ON As Date
    Public Property INVC_ITEM_CREATED_DATE As Nullable(Of Date)
    Public Property INVC_LPI_ID As Nullable(Of Long)

    Public Property INVC_ITEM_WEIGHT As Nullable(Of Decimal)

End Class
