''' <summary>
''' Links a worker to an inventory by ID, with the worker's name.
''' </summary>
Public Class VIN_INVENTORY_USERS_VO1
    Public Property INVU_ID() As Int64
    Public Property INVU_INVENTORY_ID() As Int64
    Public Property INVU_USER_ID() As Int64
    Public Property USR_NAME() As String
End Class
