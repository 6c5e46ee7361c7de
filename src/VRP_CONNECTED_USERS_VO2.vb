''' <summary>
''' Classe view model
''' </summary>
Public Class VRP_CONNECTED_USERS_VO2
    Public Property LOG_ID As Long
    Public Property LOG_OWNER_ID As Long
    Public Property LOG_DEPOT_ID As Long
    Public Property LOG_DATE As DateTime
    Public Property LOG_LOG_TYPE As String
    Public Property USR_ID As Long
    Public Property USR_NAME As String
    Public Property USR_DESCRIPTION As String
    ''' <summary>
    ''' Only the task count is nullable here, so Nothing means no count was supplied, which is
    ''' distinct from zero.
    ''' </summary>
    Public Property QTY_TASKS As Decimal?
End Class
