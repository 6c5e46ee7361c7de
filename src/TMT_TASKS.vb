''' <summary>
''' Holds one task row as scalar properties, plus Overridable references to a depot, an owner and a
''' user; it carries no logic.
''' </summary>
Public Class TMT_TASKS
    Public Property TSK_ID As Long
    Public Property TSK_NAME As String
    Public Property TSK_TYPE_ID As Long
    Public Property TSK_OWNER_ID As Long
    Public Property TSK_DEPOT_ID As Long
    Public Property TSK_PRIORITY As Long
    ''' <summary>
    ''' Nullable, so a task may have no enabled date, while TSK_DATE below always holds a value.
    ''' </summary>
    Public Property TSK_ENABLED_DATE As Nullable(Of Date)
    Public Property TSK_STATE As String
    ''' <summary>
    ''' Nullable, unlike the owner and depot ids, so a task may have no user.
    ''' </summary>
    Public Property TSK_USER_ID As Nullable(Of Long)
    Public Property TSK_CREATED_BY As String
    Public Property TSK_CREATED_ON As Date
    Public Property TSK_MODIFIED_BY As String
    Public Property TSK_MODIFIED_ON As Date
    Public Property TSK_VERSION As Long
    Public Property TSK_DELETED As String
    Public Property TSK_DESCRIPTION As String
    Public Property TSK_LINES As Nullable(Of Long)
    Public Property TSK_QTY As Nullable(Of Decimal)
    Public Property TSK_DOCUMENT As String
    Public Property TSK_DATE As Date

    Public Overridable Property TMT_DEPOTS As TMT_DEPOTS
    Public Overridable Property TMT_OWNERS As TMT_OWNERS
    Public Overridable Property TSC_USERS As TSC_USERS

End Class
