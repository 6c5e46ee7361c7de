Public Class VrpTmConnectedUsersVo3Dao
    Private Context As InventoryContext

    Public Sub New(Context As InventoryContext)
        Me.Context = Context
    End Sub

    ''' <summary>
    ''' Users of the owner and depot on a terminal, with their total of tasks. User filters by
    ''' part of the user name, LogType "I" keeps connected users only.
    ''' </summary>
    Public Function GetOnlyTerminal(OwnerId As Long, DepotId As Long, SortExpression As String, Optional User As String = Nothing, Optional LogType As String = Nothing) As List(Of VRP_TMCONNECTED_USERS_VO3)
        Try
            Dim UserU As String = If(User, "").ToUpper
            Dim list = From o In Context.VRP_TMCONNECTED_USERS_VO3
                       Where o.LOG_OWNER_ID = OwnerId And o.LOG_DEPOT_ID = DepotId _
                       And (o.USR_NAME.ToUpper.Contains(UserU) Or String.IsNullOrEmpty(UserU)) _
                       And (o.LOG_LOG_TYPE = LogType Or String.IsNullOrEmpty(LogType))
                       Select o
            If Not String.IsNullOrEmpty(SortExpression) Then
                list = Util.OrderBy(list, SortExpression)
            End If
            Return list.ToList
        Catch ex As Exception
            Throw
        End Try
    End Function

End Class
