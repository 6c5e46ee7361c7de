''' <summary>
''' Carries one record as plain auto-properties with no logic; LIF_VALUE is a Long, not a String,
''' and unset Long fields read as zero.
''' </summary>
Public Class VIN_LPNITEMS_FIELDS_VO1

    Public Property LIF_ID As Long
    Public Property LIF_LPNITEM_ID As Long
    Public Property LIF_FIELD_ID As Long
    Public Property ILS_ID As Long
    Public Property ILS_NAME As String

    Public Property LIF_FIELDDETAIL_ID As Long
    Public Property LIF_VALUE As Long
    Public Property ILV_DESCRIPTION As String


End Class
