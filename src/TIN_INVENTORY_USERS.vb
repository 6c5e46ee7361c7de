''' <summary>
''' Holds one link between an inventory ID and a user ID, with nullable audit dates and version; a
''' derived class may override the related TSC_USERS object.
''' </summary>
Public Class TIN_INVENTORY_USERS
    Public Property INVU_ID As Long
    Public Property INVU_INVENTORY_ID As Long
    Public Property INVU_USER_ID As Long
    Public Property INVU_CREATED_BY As String
    Public Property INVU_CREATED_ON As Nullable(Of Date)
    Public Property INVU_MODIFIED_BY As String
    Public Property INVU_MODIFIED_ON As Nullable(Of Date)
    Public Property INVU_VERSION As Nullable(Of Decimal)
    Public Property INVU_DELETED As String

    Public Overridable Property TSC_USERS As TSC_USERS

End Class
