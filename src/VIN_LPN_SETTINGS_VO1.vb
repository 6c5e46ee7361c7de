''' <summary>
''' Plain auto-properties with no logic; LST_DATE and LST_CREATED_ON are non-nullable, so an unset
''' instance holds Date.MinValue rather than Nothing.
''' </summary>
Public Class VIN_LPN_SETTINGS_VO1

    Public Property LST_ID As Long
    Public Property LST_DOCUMENT As String
    Public Property LST_NOTES As String
    Public Property LST_OWNER_ID As Long
    Public Property LST_DEPOT_ID As Long
    Public Property LST_STATE As String
    Public Property LST_DATE As Date
    Public Property LST_CREATED_BY As String
    Public Property LST_CREATED_ON As Date

End Class
