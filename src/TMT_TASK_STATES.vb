''' <summary>
''' Holds one task-state row that has a string code in place of a numeric id, audit fields, and no
''' navigation properties.
''' </summary>
Public Class TMT_TASK_STATES
    Public Property TST_CODE As String
    Public Property TST_NAME As String
    Public Property TST_DESCRIPTION As String
    Public Property TST_CREATED_BY As String
    Public Property TST_CREATED_ON As Date
    Public Property TST_MODIFIED_BY As String
    Public Property TST_MODIFIED_ON As Date
    Public Property TST_VERSION As Long
    Public Property TST_DELETED As String

End Class
