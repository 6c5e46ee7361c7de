''' <summary>
''' Holds one material transaction row as plain auto-implemented properties: its LPN, item, lot,
''' serial, quantity, reason, and source and destination pairs.
''' </summary>
Public Class VIN_LPN_MATERIAL_TRANSACT_VO2
    Public Property TRL_ID As Long
    Public Property TRL_OWNER_ID As Long
    Public Property TRL_DEPOT_ID As Long
    Public Property LPN_CODE As String
    Public Property TRL_DATE_TRACKING As Date
    Public Property MAI_SKU As String
    Public Property MAI_DESCRIPTION As String
    Public Property LPI_LOT As String
    Public Property LPI_SERIAL As String
    Public Property TRL_QTY As Decimal
    Public Property UOM_DESCRIPTION As String
    Public Property TRL_REASON As String
    Public Property TRL_DOCUMENT As String
    Public Property TRL_TASK As String
    ''' <summary>
    ''' Source and destination are independent strings, and nothing here requires them to differ or
    ''' be set.
    ''' </summary>
    Public Property SRC_LPN_CODE As String
    Public Property SRC_LOCATION As String
    Public Property DST_LPN_CODE As String
    Public Property DST_LOCATION As String
    Public Property RSN_NAME As String

    ''' <summary>
    ''' The quality state id and name are set independently, and nothing here keeps them in step.
    ''' </summary>
    Public Property TRL_QUALITY_STATE_ID As Long
    Public Property TRL_QUALITY_STATE_NAME As String
    Public Property TRL_NOTES As String
    Public Property TRL_CREATED_BY As String
    Public Property TRL_CREATED_ON As Date
End Class
