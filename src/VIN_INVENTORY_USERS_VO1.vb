''' <summary>
''' Holds a user linked to an inventory, implicitly convertible from VSC_USERS_TASKS_VO1.
''' </summary>
Public Class VIN_INVENTORY_USERS_VO1
    Public Property INVU_ID() As Int64
    Public Property INVU_INVENTORY_ID() As Int64
    Public Property INVU_USER_ID() As Int64
    Public Property USR_NAME() As String
    Public Property USR_ID() As Int64
    ''' <summary>
    ''' Copies the user id into USR_ID and INVU_USER_ID, leaving INVU_ID and INVU_INVENTORY_ID at 0.
    ''' </summary>
    Public Shared Widening Operator CType(u As VSC_USERS_TASKS_VO1) As VIN_INVENTORY_USERS_VO1
        Return New VIN_INVENTORY_USERS_VO1 With {.USR_ID = u.USR_ID, .INVU_USER_ID = u.USR_ID, .USR_NAME = u.USR_NAME}
    End Operator
End Class
