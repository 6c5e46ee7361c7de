''' <summary>
''' Carries one record as plain read-write auto-properties with no logic of its own, grouping ids
''' and display text for a task, its user, a location, an LPN, an item, a quantity and units.
''' </summary>
Public Class VIN_INVENTORY_TASKS_RC_VO1
    Public Property ITRC_ID() As Int64
    Public Property ITRC_INVENTORY_ID() As Int64
    Public Property ITRC_TASK_ID() As Int64
    Public Property TSK_STATE() As String
    Public Property TST_NAME() As String
    Public Property TSK_PRIORITY() As Int64
    ''' <summary>
    ''' Held as text rather than a TimeSpan, so its format is whatever the filler supplies.
    ''' </summary>
    Public Property ELAPSED_TIME() As String
    ''' <summary>
    ''' Nullable so a record can carry no user, whereas unset Int64 ids read as 0.
    ''' </summary>
    Public Property TSK_USER_ID() As Int64?
    Public Property USR_NAME() As String
    Public Property ITRC_COUNT() As Int16
    Public Property ITRC_LOCATION_TYPE() As String
    Public Property ITRC_LOCATION_ID() As Int64
    Public Property ITRC_LOCATION() As String

    Public Property ITRC_LPN_ID As Int64
    Public Property ITRC_LPN_CODE As String

    Public Property ITRC_ITEM_ID() As Int64
    Public Property ITRC_ITEM_SKU() As String
    Public Property ITRC_ITEM_DESCRIPTION() As String
    Public Property ITRC_ITEM_LOT() As String
    ''' <summary>
    ''' Both item dates are nullable, unlike ITRC_CREATED_ON, which reads DateTime.MinValue if never
    ''' set.
    ''' </summary>
    Public Property ITRC_ITEM_CREATED_DATE() As DateTime?
    Public Property ITRC_ITEM_EXPIRY_DATE() As DateTime?
    Public Property ITRC_ITEM_SERIAL() As String
    Public Property ITRC_ITEM_QA_STATE_ID() As Int64
    Public Property ITRC_ITEM_QA_STATE_NAME() As String

    ''' <summary>
    ''' Nullable, so an absent quantity stays Nothing instead of reading as zero.
    ''' </summary>
    Public Property ITRC_QTY() As Decimal?
    Public Property ITRC_UOM_ID() As Int64
    Public Property ITRC_UOM_DESCRIPTION() As String
    Public Property ITRC_CREATED_ON() As DateTime
    Public Property PREVIEW_COUNTS() As String
    Public Property UOM_INBOUND_ID As Int64
    Public Property UOM_INBOUND_EACH_VALUE As Decimal
    Public Property UOM_INBOUND_DESCRIPTION As String
    ''' <summary>
    ''' The packing unit fields are nullable but the inbound ones above are not, so only the packing
    ''' unit can be absent.
    ''' </summary>
    Public Property UOM_PACKING_ID As Int64?
    Public Property UOM_PACKING_EACH_VALUE As Decimal?
    Public Property UOM_PACKING_DESCRIPTION As String
    Public Property ITRC_ITEM_WEIGHT As Decimal?
End Class
