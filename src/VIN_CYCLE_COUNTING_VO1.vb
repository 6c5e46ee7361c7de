''' <summary>
''' Plain header record with no logic: CYCT_TASKS and CYCT_PROGRESS are nullable Decimals, so
''' Nothing marks a missing value, unlike the zero-defaulting Long IDs.
''' </summary>
Public Class VIN_CYCLE_COUNTING_VO1
    Public Property CYCT_ID As Long
    Public Property CYCT_NAME As String
    Public Property CYCT_OWNER_ID As Long
    Public Property CYCT_DEPOT_ID As Long
    Public Property CYCT_CYCLE_TYPE_ID As Long
    Public Property CCTT_NAME As String
    Public Property CYCT_STATE As String
    Public Property TST_NAME As String
    Public Property CYCT_TASKS As Decimal?
    Public Property CYCT_PROGRESS As Decimal?
    Public Property CYCT_CREATED_ON As Date
End Class
