Public Class VinInventoriesTaskLinesDao
    Private Context As InventoryContext

    Public Sub New(Context As InventoryContext)
        Me.Context = Context
    End Sub

    ''' <summary>
    ''' Lines of one counting task for the task sheet, in location order.
    ''' </summary>
    Public Function GetList(InvcTaskId As Long) As List(Of VIN_INVENTORY_TASKLINES_VO4)
        Try
            Dim q = From o In Context.VIN_INVENTORY_TASKLINES_VO4
                    Where o.INVC_TASK_ID = InvcTaskId
                    Order By o.INVC_LOCATION
                    Select o
            Return q.ToList
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Lines of one counting task for the audit sheet, in location order.
    ''' </summary>
    Public Function GetList_vo5(InvcTaskId As Long) As List(Of VIN_INVENTORY_TASKLINES_VO5)
        Try
            Dim q = From o In Context.VIN_INVENTORY_TASKLINES_VO5
                    Where o.INVC_TASK_ID = InvcTaskId
                    Order By o.INVC_LOCATION
                    Select o
            Return q.ToList
        Catch ex As Exception
            Throw
        End Try
    End Function

End Class
