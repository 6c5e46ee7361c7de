''' <summary>
''' Item type of an owner, offered in the item search combo (ITT_ID / ITT_DESCRIPTION).
''' </summary>
Partial Public Class TMT_ITEM_TYPES
    Public Property ITT_ID As Long
    Public Property ITT_OWNER_ID As Long
    Public Property ITT_CODE As String
    Public Property ITT_DESCRIPTION As String
    Public Property ITT_CREATED_BY As String
    Public Property ITT_CREATED_ON As Date
    Public Property ITT_MODIFIED_BY As String
    Public Property ITT_MODIFIED_ON As Date
    Public Property ITT_VERSION As Long
    Public Property ITT_DELETED As String

    Public Overridable Property TMT_OWNERS As TMT_OWNERS

End Class
