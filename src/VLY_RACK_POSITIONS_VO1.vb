''' <summary>
''' Holds one flat record of auto-implemented properties with no logic of its own. Properties
''' prefixed RCP_ sit beside properties prefixed LAN_, SEC_, DPT_, UOM_, OWN_ and MAI_, so a single
''' instance carries values from all these groups together. Nothing checks or links the values, so
''' whatever code fills or reads an instance is responsible for keeping them consistent.
''' </summary>
Public Class VLY_RACK_POSITIONS_VO1
    Public Property RCP_ID As Long
    Public Property RCP_LANE_ID As Long
    ''' <summary>
    ''' Short holds -32768 to 32767, so converting a wider value outside that range into it, such as
    ''' 40000 from a Long, raises OverflowException.
    ''' </summary>
    Public Property RCP_COLUMN As Short
    Public Property RCP_HEIGHT As Short
    Public Property RCP_DEPTH As Short
    Public Property RCP_TYPE As String
    Public Property RCP_CODE As String
    Public Property RCP_HEIGHT_CODE As String
    Public Property RCP_POSITION_CODE As String
    Public Property RCP_RACK_TYPE_ID As Long
    Public Property RCP_MULTIREFERENCE As String
    ''' <summary>
    ''' Nullable members such as this one read Nothing until they are set, while plain Long members
    ''' like RCP_ID read 0, so only the nullable ones can tell 0 apart from absent.
    ''' </summary>
    Public Property RCP_OWNER_ID As Long?
    Public Property RCP_ITEM_ID As Long?
    Public Property RCP_WIDTH_SIZE As Decimal?
    Public Property RCP_HEIGHT_SIZE As Decimal?
    Public Property RCP_DEPTH_SIZE As Decimal?
    Public Property RCP_STATE As String
    Public Property RCP_INPUT_AREA_ID As Long?
    Public Property RCP_SUPPLY_AREA_ID As Long?
    Public Property RCP_PICKING_AREA_ID As Long?
    Public Property RCP_DELETED As String
    Public Property RCP_UOM_ID As Long?
    Public Property RCP_DIMENSIONS As Decimal?
    Public Property QUANTITY_LPNS As Long?
    Public Property LAN_CODE As String
    Public Property LAN_DESCRIPTION As String
    Public Property LAN_SECTION_ID As Long
    Public Property LAN_TYPE As String
    Public Property LAN_STATE As String
    Public Property LAN_ORDER As Short
    Public Property LAN_DELETED As String
    Public Property UOM_CODE As String
    Public Property SEC_CODE As String
    Public Property SEC_DESCRIPTION As String
    Public Property SEC_DEPOT_ID As Long
    Public Property SEC_TYPE As String
    Public Property SEC_ORDER As Short
    Public Property SEC_STATE As String
    Public Property SEC_DELETED As String
    Public Property DPT_CODE As String
    Public Property DPT_NAME As String
    Public Property DPT_STATE As String
    Public Property DPT_DELETED As String
    Public Property UOM_DESCRIPTION As String
    Public Property UOM_STATE As String
    Public Property UOM_DELETED As String
    Public Property OWN_UID As String
    Public Property OWN_NAME As String
    Public Property OWN_STATE As String
    Public Property OWN_DELETED As String
    Public Property MAI_SKU As String
    Public Property MAI_DESCRIPTION As String
    Public Property MAI_STATE As String
    Public Property MAI_DELETED As String
    Public Property RCP_ALLOWED_LPNS As Long?
    Public Property RCP_PIA As String
End Class
