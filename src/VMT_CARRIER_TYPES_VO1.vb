''' <summary>
''' Plain property record whose two numeric identifiers are Decimal rather than Long.
''' </summary>
Public Class VMT_CARRIER_TYPES_VO1
    Public Property CRT_ID As Decimal
    Public Property CRT_OWNER_ID As Decimal
    Public Property CRT_CODE As String
    Public Property CRT_NAME As String
    Public Property CRT_DESCRIPTION As String
End Class
