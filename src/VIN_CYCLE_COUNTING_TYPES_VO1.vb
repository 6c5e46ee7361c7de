''' <summary>
''' Plain holder pairing a type's CCTT_ID with its name and description.
''' </summary>
Public Class VIN_CYCLE_COUNTING_TYPES_VO1
    Public Property CCTT_ID As Long
    Public Property CCTT_NAME As String
    Public Property CCTT_DESCRIPTION As String
End Class
