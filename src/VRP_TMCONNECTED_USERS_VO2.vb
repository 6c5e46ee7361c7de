' Plain data holder pairing user and log ids with a task type's id, name, code and quantity.
Imports Microsoft.VisualBasic
Imports System
Public Class VRP_TMCONNECTED_USERS_VO2
    Public Property LOG_ID As Long
    Public Property USR_ID As Long
    Public Property USR_NAME As String
    Public Property LOG_OWNER_ID As Long
    Public Property LOG_DEPOT_ID As Long
    Public Property LOG_LOG_TYPE As String
    Public Property TTT_NAME As String
    Public Property TTT_CODE As String
    Public Property TTT_ID As Long
    ''' <summary>
    ''' Nullable, so an absent quantity stays Nothing rather than zero.
    ''' </summary>
    Public Property QTY_TASKS As Decimal?

End Class
