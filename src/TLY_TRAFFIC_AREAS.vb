' Traffic area record tied to one section both by key and by object, with a picking flag stored as
' text.
Partial Public Class TLY_TRAFFIC_AREAS
    Public Property TRA_ID As Long
    Public Property TRA_CODE As String
    Public Property TRA_DESCRIPTION As String
    Public Property TRA_SECTION_ID As Long
    Public Property TRA_STATE As String
    Public Property TRA_CREATED_BY As String
    Public Property TRA_CREATED_ON As Date
    Public Property TRA_MODIFIED_BY As String
    Public Property TRA_MODIFIED_ON As Date
    Public Property TRA_VERSION As Long
    Public Property TRA_DELETED As String
    ''' <summary>
    ''' A String, not a Boolean; this class accepts any text here.
    ''' </summary>
    Public Property TRA_PICKING_ENABLED As String

    Public Overridable Property TLY_SECTIONS As TLY_SECTIONS

End Class
