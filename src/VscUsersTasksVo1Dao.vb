Public Class VscUsersTasksVo1Dao
    Private Context As InventoryContext

    Public Sub New(Context As InventoryContext)
        Me.Context = Context
    End Sub

    ''' <summary>
    ''' Users of the owner and depot with their task type TaskTypeCode. An empty TaskTypeCode
    ''' takes every task type.
    ''' </summary>
    Public Function GetList(OwnerId As Long, DepotId As Long, TaskTypeCode As String) As List(Of VSC_USERS_TASKS_VO1)
        Try
            Dim q = From o In Context.VSC_USERS_TASKS_VO1
                    Where o.TTU_OWNER_ID = OwnerId AndAlso o.TTU_DEPOT_ID = DepotId AndAlso
                    o.USR_DELETED = "N" AndAlso
                    (o.TTT_CODE = TaskTypeCode Or String.IsNullOrEmpty(TaskTypeCode))
                    Order By o.USR_NAME
                    Select o
            Return q.ToList
        Catch ex As Exception
            Throw
        End Try
    End Function

End Class
