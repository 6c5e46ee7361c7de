Public Class TobProcessOrdersDao
    Private Context As InventoryContext

    Public Sub New(Context As InventoryContext)
        Me.Context = Context
    End Sub

    ''' <summary>
    ''' Users of the owner and depot with their tasks of one task type (TaskTypes is the type
    ''' code; AllTypes takes every type). User filters by part of the user name, LogType "I" keeps
    ''' connected users only. SortExpression is "column Ascending" or "column Descending".
    ''' </summary>
    Public Function GetTaskType(OwnerId As Long, DepotId As Long, SortExpression As String, Optional User As String = Nothing, Optional LogType As String = Nothing, Optional AllTypes As Boolean = False, Optional TaskTypes As String = Nothing) As List(Of VRP_TMCONNECTED_USERS_VO2)
        Try
            Dim UserU As String = If(User, "").ToUpper
            Dim list = From o In Context.VRP_TMCONNECTED_USERS_VO2
                       Where o.LOG_OWNER_ID = OwnerId And o.LOG_DEPOT_ID = DepotId _
                       And (o.USR_NAME.ToUpper.Contains(UserU) Or String.IsNullOrEmpty(UserU)) _
                       And (o.LOG_LOG_TYPE = LogType Or String.IsNullOrEmpty(LogType)) _
                       And (o.TTT_CODE = TaskTypes Or AllTypes)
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
