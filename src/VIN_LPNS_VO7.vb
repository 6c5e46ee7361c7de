''' <summary>
''' Property-only record: ID, code, owner and depot IDs, state and type.
''' </summary>
Public Class VIN_LPNS_VO7

    Public Property LPN_ID As Long
    Public Property LPN_CODE As String

    Public Property LPN_OWNER_ID As Long
    Public Property LPN_DEPOT_ID As Long

    Public Property LPN_STATE As String
    Public Property LPN_TYPE As String

End Class
