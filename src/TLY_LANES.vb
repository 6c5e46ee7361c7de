''' <summary>
''' Holds one record of plain properties plus a reference to a TLY_SECTIONS object, with no logic of
''' its own.
''' </summary>
Public Class TLY_LANES
    Public Property LAN_ID() As Long
    Public Property LAN_CODE() As String
    Public Property LAN_DESCRIPTION() As String
    Public Property LAN_SECTION_ID() As Long
    Public Property LAN_TYPE() As String
    Public Property LAN_STATE() As String
    ''' <summary>
    ''' This is a Short, so any ordering value must fit between -32768 and 32767.
    ''' </summary>
    Public Property LAN_ORDER() As Short
    Public Property LAN_CREATED_BY() As String
    Public Property LAN_CREATED_ON() As Date
    Public Property LAN_MODIFIED_BY() As String
    Public Property LAN_MODIFIED_ON() As Date
    Public Property LAN_VERSION() As Long
    Public Property LAN_DELETED() As String

    ''' <summary>
    ''' This is Overridable, and this class does not keep it in step with LAN_SECTION_ID.
    ''' </summary>
    Public Overridable Property TLY_SECTIONS() As TLY_SECTIONS

End Class
