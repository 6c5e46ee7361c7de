' Plain data holder joining a user, a task type and owner and depot ids, carrying both a quantity
' and a total.
Imports Microsoft.VisualBasic
Imports System
Public Class VSC_USERS_TASKS_VO1

    Public Property TTU_ID As Long
    Public Property USR_ID As Long
    Public Property USR_NAME As String
    Public Property USR_DELETED As String
    Public Property TTT_ID As Long
    Public Property TTU_OWNER_ID As Long
    Public Property TTU_DEPOT_ID As Long
    Public Property TTT_NAME As String
    Public Property TTT_CODE As String
    ''' <summary>
    ''' Both quantities are nullable and default to Nothing.
    ''' </summary>
    Public Property QTY_TASKS As Decimal?
    Public Property TOTAL_QTY_TASKS As Decimal?

End Class
