' Plain data holder with per-user log fields and one total task quantity, but no task type fields.
Imports Microsoft.VisualBasic
Imports System
Public Class VRP_TMCONNECTED_USERS_VO3
    Public Property USR_ID As Long
    Public Property USR_NAME As String
    Public Property LOG_OWNER_ID As Long
    Public Property LOG_DEPOT_ID As Long
    Public Property LOG_LOG_TYPE As String
    Public Property TOTAL_QTY_TASKS As Decimal?
End Class
