Imports System.Data.Entity.Core.Objects

''' <summary>
''' Serves replenishment tasks for one owner and depot from a view, filtering, sorting and paging
''' them, and runs the stored procedures that create and confirm tasks; every member uses the
''' context given at construction and rethrows any failure unchanged.
''' </summary>
Public Class TmtReplenishTaskDao
    Private Context As InventoryContext

    Public Sub New(Context As InventoryContext)
        Me.Context = Context
    End Sub

    ''' <summary>
    ''' The filter shared by GetList and GetListCount, so the count matches the pages. A task id of
    ''' 0 or an empty text drops that condition. AllState takes every task state; otherwise each
    ''' flag adds its state (PE pending, AC active, PA paused, WP in progress, CO complete, CA
    ''' canceled).
    ''' </summary>
    Private Function Filter(TrpOwnerId As Long, TrpDepotId As Long, TrpTaskId As Long, TstName As String, MaiSku As String, UsrName As String, LpnSrcCode As String, LpnDstCode As String, TrpLpnLocationSrcDesc As String, TrpLpnLocationDstDesc As String, AllState As Boolean, PendingState As Boolean, ActiveState As Boolean, PausedState As Boolean, WPState As Boolean, CompleteState As Boolean, CanceledState As Boolean) As IQueryable(Of VIN_REPLENISH_TASKS_VO1)
        ' Owner and depot are always required, with no 0 wildcard. Task name, SKU, user and LPN
        ' codes must match exactly, while the two location descriptions match any part. With
        ' AllState False and only PendingState and PausedState True, only PE and PA rows pass;
        ' with every flag False, no row passes.
        Return From o In Context.VIN_REPLENISH_TASKS_VO1
               Where o.TRP_OWNER_ID = TrpOwnerId And o.TRP_DEPOT_ID = TrpDepotId _
               And (o.TRP_TASK_ID = TrpTaskId Or TrpTaskId = 0) _
               And (o.TST_NAME = TstName Or String.IsNullOrEmpty(TstName)) _
               And (o.MAI_SKU = MaiSku Or String.IsNullOrEmpty(MaiSku)) _
               And (o.USR_NAME = UsrName Or String.IsNullOrEmpty(UsrName)) _
               And (o.LPN_SRC_CODE = LpnSrcCode Or String.IsNullOrEmpty(LpnSrcCode)) _
               And (o.LPN_DST_CODE = LpnDstCode Or String.IsNullOrEmpty(LpnDstCode)) _
               And (o.TRP_LPN_LOCATION_SRC_DESC.Contains(TrpLpnLocationSrcDesc) Or String.IsNullOrEmpty(TrpLpnLocationSrcDesc)) _
               And (o.TRP_LPN_LOCATION_DST_DESC.Contains(TrpLpnLocationDstDesc) Or String.IsNullOrEmpty(TrpLpnLocationDstDesc)) _
               And (AllState Or (PendingState And o.TSK_STATE = "PE") Or (ActiveState And o.TSK_STATE = "AC") _
                    Or (PausedState And o.TSK_STATE = "PA") Or (WPState And o.TSK_STATE = "WP") _
                    Or (CompleteState And o.TSK_STATE = "CO") Or (CanceledState And o.TSK_STATE = "CA"))
               Select o
    End Function

    ''' <summary>
    ''' Applies the shared filter, orders the rows, then pages them; Skip 20 with Take 10 returns
    ''' the 21st to 30th rows of that order.
    ''' </summary>
    Public Function GetList(TrpOwnerId As Long, TrpDepotId As Long, TrpTaskId As Long, TstName As String, MaiSku As String, UsrName As String, LpnSrcCode As String, LpnDstCode As String, TrpLpnLocationSrcDesc As String, TrpLpnLocationDstDesc As String, AllState As Boolean, PendingState As Boolean, ActiveState As Boolean, PausedState As Boolean, WPState As Boolean, CompleteState As Boolean, CanceledState As Boolean, Skip As Long, Take As Long, SortExpression As String) As List(Of VIN_REPLENISH_TASKS_VO1)
        Try
            Dim list = Filter(TrpOwnerId, TrpDepotId, TrpTaskId, TstName, MaiSku, UsrName, LpnSrcCode, LpnDstCode, TrpLpnLocationSrcDesc, TrpLpnLocationDstDesc, AllState, PendingState, ActiveState, PausedState, WPState, CompleteState, CanceledState)
            ' Paging needs an ordered query, so the task id orders it when no sort is given.
            list = Util.OrderBy(list, If(String.IsNullOrEmpty(SortExpression), "TRP_TASK_ID", SortExpression))
            ' Both 0 means no paging; Take 0 with a nonzero Skip goes to the else branch and
            ' returns an empty list.
            If Take = 0 And Skip = 0 Then
                Return list.ToList
            Else
                Return list.Skip(Skip).Take(Take).ToList
            End If
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Counts the same filtered query without ordering, so its total matches what GetList pages
    ''' through; the result is an Integer.
    ''' </summary>
    Public Function GetListCount(TrpOwnerId As Long, TrpDepotId As Long, TrpTaskId As Long, TstName As String, MaiSku As String, UsrName As String, LpnSrcCode As String, LpnDstCode As String, TrpLpnLocationSrcDesc As String, TrpLpnLocationDstDesc As String, AllState As Boolean, PendingState As Boolean, ActiveState As Boolean, PausedState As Boolean, WPState As Boolean, CompleteState As Boolean, CanceledState As Boolean) As Integer
        Try
            Return Filter(TrpOwnerId, TrpDepotId, TrpTaskId, TstName, MaiSku, UsrName, LpnSrcCode, LpnDstCode, TrpLpnLocationSrcDesc, TrpLpnLocationDstDesc, AllState, PendingState, ActiveState, PausedState, WPState, CompleteState, CanceledState).Count
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Creates the replenishment tasks the owner and depot need now.
    ''' </summary>
    Public Sub CreateTasks(OwnerId As Long, DepotId As Long, UName As String)
        Try
            ' The procedure writes its outcome into this output parameter, which is read after the
            ' call returns.
            Dim p_msg As New ObjectParameter("p_msg", "")
            Context.PK_REPLENISH_SP_CREATE_REPLENISH_JOBS(OwnerId, DepotId, UName, p_msg)
            ' Any message other than EXIT_SUCCESS becomes the text of a plain Exception, so a
            ' procedure failure reaches the caller like any other error.
            If p_msg.Value <> "EXIT_SUCCESS" Then
                Throw New Exception(p_msg.Value)
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Confirms the replenishment tasks whose ids come as one comma list in TpsIds.
    ''' </summary>
    Public Sub ConfirmTasks(TpsIds As String, UName As String)
        Try
            Dim p_msg As New ObjectParameter("p_msg", "")
            ' TpsIds goes to the procedure as one string; it is neither split nor checked here, so
            ' its format is left to the procedure.
            Context.PK_REPLENISH_SP_REPLENISH_TASK_CONFIRM2(TpsIds, UName, p_msg)
            ' As in CreateTasks, only EXIT_SUCCESS counts as success; any other message is thrown.
            If p_msg.Value <> "EXIT_SUCCESS" Then
                Throw New Exception(p_msg.Value)
            End If
        Catch ex As Exception
            ' Throw without an argument rethrows the caught exception with its original stack
            ' trace.
            Throw
        End Try
    End Sub

End Class
