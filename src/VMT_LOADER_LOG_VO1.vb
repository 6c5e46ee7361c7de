''' <summary>
''' Holds one log entry: a process id, an optional line number, an error message, the creator and an
''' optional creation time.
''' </summary>
Public Class VMT_LOADER_LOG_VO1

    Public Property ILDRG_ID As Long
    Public Property ILDRG_PROCESS_ID As Long
    Public Property ILDRG_LINE As Long?
    Public Property ILDRG_ERROR_MESSAGE As String
    Public Property ILDRG_CREATED_BY As String
    Public Property ILDRG_CREATED_ON As DateTime?

End Class
