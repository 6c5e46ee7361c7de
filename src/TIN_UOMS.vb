''' <summary>
''' Holds one record of plain properties plus a reference to a TMT_OWNERS object, with no logic of
''' its own.
''' </summary>
Public Class TIN_UOMS
    Public Property UOM_ID() As Long
    Public Property UOM_CODE() As String
    Public Property UOM_DESCRIPTION() As String
    Public Property UOM_OWNER_ID() As Long
    Public Property UOM_STATE() As String
    Public Property UOM_CREATED_BY() As String
    Public Property UOM_CREATED_ON() As Date
    Public Property UOM_MODIFIED_BY() As String
    Public Property UOM_MODIFIED_ON() As Date
    Public Property UOM_VERSION() As Long
    Public Property UOM_DELETED() As String
    Public Property UOM_TYPE_ID() As Long

    ''' <summary>
    ''' Unlike the other properties, this one is Overridable, and this class does not keep it in
    ''' step with UOM_OWNER_ID.
    ''' </summary>
    Public Overridable Property TMT_OWNERS() As TMT_OWNERS

End Class
