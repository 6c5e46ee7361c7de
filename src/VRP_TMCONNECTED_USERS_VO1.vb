' Plain data holder carrying a user id with owner and depot ids.
Imports Microsoft.VisualBasic
Public Class VRP_TMCONNECTED_USERS_VO1

    Public Property USR_ID As Long
    Public Property LOG_OWNER_ID As Long
    Public Property LOG_DEPOT_ID As Long

End Class
