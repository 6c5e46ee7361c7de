''' <summary>
''' Holds one record as plain auto-implemented properties, with no logic, checks or links between
''' them. Only the properties typed Long?, Date? or Decimal? can be empty. The other numbers default
''' to zero, the other Date properties to the minimum date, and strings to Nothing.
''' </summary>
Public Class TIN_LPN_SETTINGSLINES
    Public Property LSL_ID() As Long
    Public Property LSL_LPNSETTING_ID() As Long
    ''' <summary>
    ''' This is nullable, like the location, LPN, date, packaging and weight properties, so read
    ''' Value only after checking HasValue.
    ''' </summary>
    Public Property LSL_LPNITEM_ID() As Long?
    Public Property LSL_LOCATION_TYPE() As String
    Public Property LSL_LOCATION_ID() As Long?
    Public Property LSL_LOCATION() As String
    Public Property LSL_LPN_ID() As Long?
    Public Property LSL_LPN_CODE() As String
    Public Property LSL_ITEM_ID() As Long
    Public Property LSL_ITEM_SKU() As String
    Public Property LSL_ITEM_DESCRIPTION() As String
    Public Property LSL_ITEM_PRICE() As Decimal
    Public Property LSL_ITEM_QA_STATE_ID() As Long
    Public Property LSL_ITEM_QA_STATE_NAME() As String
    Public Property LSL_ITEM_LOT() As String
    Public Property LSL_ITEM_EXPIRY_DATE() As Date?
    Public Property LSL_ITEM_CREATED_DATE() As Date?
    Public Property LSL_ITEM_SERIAL() As String
    ''' <summary>
    ''' Each of the three quantity properties is stored as given, and this class computes none of
    ''' them from the others.
    ''' </summary>
    Public Property LSL_QTY_BEFORE() As Decimal
    Public Property LSL_QTY() As Decimal
    Public Property LSL_QTY_AFTER() As Decimal
    Public Property LSL_UOM_ID() As Long
    Public Property LSL_UOM_DESCRIPTION() As String
    Public Property LSL_PRICE() As Decimal
    Public Property LSL_TAXES() As Decimal
    Public Property LSL_PRICETAX() As Decimal
    Public Property LSL_CREATED_BY() As String
    Public Property LSL_CREATED_ON() As Date
    Public Property LSL_MODIFIED_BY() As String
    Public Property LSL_MODIFIED_ON() As Date
    Public Property LSL_VERSION() As Long
    ''' <summary>
    ''' This is typed String rather than Boolean, so any test on it compares text.
    ''' </summary>
    Public Property LSL_DELETED() As String
    Public Property LSL_PACKAGING() As Decimal?
    Public Property LSL_ITEM_WEIGHT() As Decimal?
End Class
