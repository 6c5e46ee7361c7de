''' <summary>
''' Behaviour-free record of a location type: code, description, creation and modification stamps,
''' version and deleted marker.
''' </summary>
Public Class TLY_LOCATION_TYPES
    Public Property LCT_CODE As String
    Public Property LCT_DESCRIPTION As String
    Public Property LCT_CREATED_BY As String
    Public Property LCT_CREATED_ON As Date
    Public Property LCT_MODIFIED_BY As String
    Public Property LCT_MODIFIED_ON As Date
    Public Property LCT_VERSION As Long
    Public Property LCT_DELETED As String
End Class
