''' <summary>
''' Plain record pairing a Long identifier with two string fields.
''' </summary>
Public Class VMT_INVENTORY_TYPES_VO1
    Public Property IVTP_ID As Long
    Public Property IVTP_CODE As String
    Public Property IVTP_DESCRIPTION As String
End Class
