''' <summary>
''' Holds one inventory setting type as plain properties: ID, code, name, description and audit
''' fields, with deletion marked by a string rather than a Boolean.
''' </summary>
Public Class TIN_INVENTORY_SETTING_TYPES

    Public Property INST_ID As Long
    Public Property INST_CODE As String
    Public Property INST_NAME As String
    Public Property INST_DESCRIPTION As String
    Public Property INST_CREATED_BY As String
    Public Property INST_CREATED_ON As Date
    Public Property INST_MODIFIED_BY As String
    Public Property INST_MODIFIED_ON As Date
    Public Property INST_VERSION As Long
    Public Property INST_DELETED As String

End Class
