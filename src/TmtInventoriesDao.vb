Imports System.Data.Entity
Imports System.Data.Entity.Core.Objects
Imports Oracle.DataAccess.Client

''' <summary>
''' Inventories, their counts, tasks, users and closing. Forms keep one instance and may swap
''' its context through Context. Each change runs a PK_INVT_INVENTORIES, PK_MAINTENANCE or
''' PK_REPLENISH procedure that reports "EXIT_SUCCESS" or an error text in p_msg. The grids that
''' take a DataTable get the query text and the row count from a procedure and run the text here.
''' </summary>
Public Class TmtInventoriesDao
    Public Property Context As InventoryContext

    Public Sub New(Context As InventoryContext)
        Me.Context = Context
    End Sub

    ''' <summary>
    ''' Raises the error text the procedure gave in p_msg unless it is EXIT_SUCCESS.
    ''' </summary>
    Private Shared Sub ThrowIfFailed(p_msg As ObjectParameter)
        If p_msg.Value <> "EXIT_SUCCESS" Then
            Throw New Exception(p_msg.Value)
        End If
    End Sub

    ''' <summary>
    ''' Runs query text on the context's connection. InventoryId, when given, is bound as
    ''' :INVT_ID.
    ''' </summary>
    Private Function Fill(Query As String, Optional InventoryId As Long? = Nothing) As DataTable
        ' A connection the caller opened is left open.
        Dim Opened As Boolean = Context.Database.Connection.State = ConnectionState.Closed
        Try
            If Opened Then
                Context.Database.Connection.Open()
            End If
            Dim Dt As New DataTable
            Dim Da As New OracleDataAdapter(Query, Context.Database.Connection)
            If InventoryId.HasValue Then
                Da.SelectCommand.BindByName = True
                Da.SelectCommand.Parameters.Add("INVT_ID", InventoryId.Value)
            End If
            Da.Fill(Dt)
            Return Dt
        Finally
            If Opened Then
                Context.Database.Connection.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' The query sorted by SortExpression (DefaultSort when it is empty); one page of it unless
    ''' Skip and Take are both 0. The rows are read untracked, so a reload after a task action
    ''' shows the current rows, not the ones the context already holds.
    ''' </summary>
    Private Shared Function SortedPage(Of T As Class)(Query As IQueryable(Of T), SortExpression As String, DefaultSort As String, Skip As Long, Take As Long) As List(Of T)
        Query = Util.OrderBy(Query.AsNoTracking, If(String.IsNullOrEmpty(SortExpression), DefaultSort, SortExpression))
        If Take = 0 And Skip = 0 Then
            Return Query.ToList
        End If
        Return Query.Skip(Skip).Take(Take).ToList
    End Function

    ''' <summary>
    ''' The filter shared by GetList and GetListCount. An empty text, 0 counts or an unset date
    ''' drops that condition; the dates bound the start and the end of the inventory.
    ''' </summary>
    Private Function Filter(InvtName As String, InvtOwnerId As Long, InvtDepotId As Long, InvtCounts As Long, InvtDateStart As Date, InvtDateEnd As Date, InvtNotes As String, InvtState As String) As IQueryable(Of VIN_INVENTORIES_VO1)
        Return From o In Context.VIN_INVENTORIES_VO1
               Where o.INVT_OWNER_ID = InvtOwnerId And o.INVT_DEPOT_ID = InvtDepotId _
               And (o.INVT_NAME.Contains(InvtName) Or String.IsNullOrEmpty(InvtName)) _
               And (o.INVT_COUNTS = InvtCounts Or InvtCounts = 0) _
               And (o.INVT_DATE_START >= InvtDateStart Or InvtDateStart = Nothing) _
               And (o.INVT_DATE_END <= InvtDateEnd Or InvtDateEnd = Nothing) _
               And (o.INVT_NOTES.Contains(InvtNotes) Or String.IsNullOrEmpty(InvtNotes)) _
               And (o.INVT_STATE = InvtState Or String.IsNullOrEmpty(InvtState))
               Select o
    End Function

    Public Function GetList(InvtName As String, InvtOwnerId As Long, InvtDepotId As Long, InvtCounts As Long, InvtDateStart As Date, InvtDateEnd As Date, InvtNotes As String, InvtState As String, Skip As Long, Take As Long, SortExpression As String) As List(Of VIN_INVENTORIES_VO1)
        Try
            Dim list = Filter(InvtName, InvtOwnerId, InvtDepotId, InvtCounts, InvtDateStart, InvtDateEnd, InvtNotes, InvtState)
            ' Paging needs an ordered query, so the newest inventory comes first when no sort is
            ' given.
            Return SortedPage(list, SortExpression, "INVT_ID desc", Skip, Take)
        Catch ex As Exception
            Throw
        End Try
    End Function

    Public Function GetListCount(InvtName As String, InvtOwnerId As Long, InvtDepotId As Long, InvtCounts As Long, InvtDateStart As Date, InvtDateEnd As Date, InvtNotes As String, InvtState As String) As Integer
        Try
            Return Filter(InvtName, InvtOwnerId, InvtDepotId, InvtCounts, InvtDateStart, InvtDateEnd, InvtNotes, InvtState).Count
        Catch ex As Exception
            Throw
        End Try
    End Function

    Public Sub Create(o As VIN_INVENTORIES_VO1, UName As String)
        Try
            Dim p_msg As New ObjectParameter("p_msg", "")
            Dim p_returnvalue As New ObjectParameter("p_returnvalue", "")
            Context.PK_INVT_INVENTORIES_TIN_INVENTORIES_CREATE(o.INVT_NAME, o.INVT_OWNER_ID, o.INVT_DEPOT_ID, o.INVT_COUNTS, o.INVT_DATE_START, o.INVT_NOTES, o.INVT_INVENTORYTYPE_ID, p_returnvalue, UName, p_msg)
            ThrowIfFailed(p_msg)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Public Sub Delete(EMITID As Integer, OwnerId As Long, DepotId As Long)
        Try
            Dim p_msg As New ObjectParameter("p_msg", "")
            Dim p_returnvalue As New ObjectParameter("p_returnvalue", "")
            Context.PK_INVT_INVENTORIES_TIN_INVENTORIES_DELETE(EMITID, OwnerId, DepotId, p_returnvalue, p_msg)
            ThrowIfFailed(p_msg)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Public Sub Update(o As VIN_INVENTORIES_VO1, UName As String)
        Try
            Dim p_msg As New ObjectParameter("p_msg", "")
            Dim p_returnvalue As New ObjectParameter("p_returnvalue", "")
            Context.PK_INVT_INVENTORIES_TIN_INVENTORIES_UPDATE(o.INVT_ID, o.INVT_OWNER_ID, o.INVT_DEPOT_ID, o.INVT_NAME, o.INVT_COUNTS, o.INVT_DATE_START, o.INVT_NOTES, p_returnvalue, UName, p_msg)
            ThrowIfFailed(p_msg)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' One page of the counts of the inventory, one row per location, LPN and item with the
    ''' quantities of each count. EstimatedRowCount receives the number of rows of all pages.
    ''' </summary>
    Public Function GetListInventoty_Count_VO3(InvtId As Long, Skip As Long, Take As Long, SortExpression As String, ByRef EstimatedRowCount As Long) As DataTable
        Try
            Dim p_query_result As New ObjectParameter("p_query_result", "")
            Dim p_count_query As New ObjectParameter("p_count_query", "")
            Context.PK_INVT_INVENTORIES_SP_VIN_INVENTORY_COUNTS_VO3(InvtId, SortExpression, Skip, Take, p_query_result, p_count_query)
            EstimatedRowCount = p_count_query.Value
            Return Fill(p_query_result.Value)
        Catch ex As Exception
            Throw
        End Try
    End Function

    Public Function TmtInventoryGetType() As List(Of VMT_INVENTORY_TYPES_VO1)
        Try
            Return Context.VMT_INVENTORY_TYPES_VO1.OrderBy(Function(o) o.IVTP_DESCRIPTION).ToList
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Creates a counting task of the inventory for the items whose MAI_ID are in the comma list
    ''' p_skus.
    ''' </summary>
    Public Sub sp_invtcount_items_create(p_inventory_id As Long, p_skus As String, p_username As String)
        Try
            Dim p_msg As New ObjectParameter("p_msg", "")
            Context.PK_INVT_INVENTORIES_SP_INVTCOUNT_ITEMS_CREATE(p_inventory_id, p_skus, p_username, p_msg)
            ThrowIfFailed(p_msg)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Creates a task of count COUNT of the inventory for the user and returns the procedure's
    ''' return value. TASK_ID has no counterpart in the procedure.
    ''' </summary>
    Public Function CreateTasks(INVENTORY_ID As Decimal, TASK_ID As Decimal, UserId As Decimal, COUNT As Decimal, TYPE As String, CREATED_BY As String) As Integer
        Try
            Dim p_msg As New ObjectParameter("p_msg", "")
            Dim p_returnvalue As New ObjectParameter("p_returnvalue", "")
            Context.PK_INVT_INVENTORIES_TIN_INVENTORY_TASKS_CREATE2(INVENTORY_ID, UserId, COUNT, TYPE, CREATED_BY, p_returnvalue, p_msg)
            ThrowIfFailed(p_msg)
            Return p_returnvalue.Value
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Every count of the inventory for one location, LPN and SKU. A Nothing text drops that
    ''' condition.
    ''' </summary>
    Public Function GetListInventoty_Count_VO1(INVC_INVENTORY_ID As Long, INVC_LOCATION As String, INVC_LPN_CODE As String, INVC_ITEM_SKU As String, Skip As Long, Take As Long, SortExpression As String) As List(Of VIN_INVENTORY_COUNTS_VO1)
        Try
            Dim list = From o In Context.VIN_INVENTORY_COUNTS_VO1
                       Where o.INVC_INVENTORY_ID = INVC_INVENTORY_ID _
                       And (o.INVC_LOCATION = INVC_LOCATION Or INVC_LOCATION Is Nothing) _
                       And (o.INVC_LPN_CODE = INVC_LPN_CODE Or INVC_LPN_CODE Is Nothing) _
                       And (o.INVC_ITEM_SKU = INVC_ITEM_SKU Or INVC_ITEM_SKU Is Nothing)
                       Select o
            Return SortedPage(list, SortExpression, "INVC_ID", Skip, Take)
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' The filter shared by GetListCycleCounting and its count. InvtCounts is the counting type
    ''' (CCTT_ID, 0 for any) and InvtState a task state code (empty for any); the dates bound the
    ''' creation date. The cycle counts have no notes, so InvtNotes does not filter.
    ''' </summary>
    Private Function FilterCycleCounting(InvtName As String, InvtOwnerId As Long, InvtDepotId As Long, InvtCounts As Long, InvtDateStart As Date, InvtDateEnd As Date, InvtNotes As String, InvtState As String) As IQueryable(Of VIN_CYCLE_COUNTING_VO1)
        Dim EndNext As Date = InvtDateEnd.Date.AddDays(1)
        Return From o In Context.VIN_CYCLE_COUNTING_VO1
               Where o.CYCT_OWNER_ID = InvtOwnerId And o.CYCT_DEPOT_ID = InvtDepotId _
               And (o.CYCT_NAME.Contains(InvtName) Or String.IsNullOrEmpty(InvtName)) _
               And (o.CYCT_CYCLE_TYPE_ID = InvtCounts Or InvtCounts = 0) _
               And (o.CYCT_CREATED_ON >= InvtDateStart Or InvtDateStart = Nothing) _
               And (o.CYCT_CREATED_ON < EndNext Or InvtDateEnd = Nothing) _
               And (o.CYCT_STATE = InvtState Or String.IsNullOrEmpty(InvtState))
               Select o
    End Function

    Public Function GetListCycleCounting(InvtName As String, InvtOwnerId As Long, InvtDepotId As Long, InvtCounts As Long, InvtDateStart As Date, InvtDateEnd As Date, InvtNotes As String, InvtState As String, Skip As Long, Take As Long, SortExpression As String) As List(Of VIN_CYCLE_COUNTING_VO1)
        Try
            Dim list = FilterCycleCounting(InvtName, InvtOwnerId, InvtDepotId, InvtCounts, InvtDateStart, InvtDateEnd, InvtNotes, InvtState)
            Return SortedPage(list, SortExpression, "CYCT_ID desc", Skip, Take)
        Catch ex As Exception
            Throw
        End Try
    End Function

    Public Function GetListCycleCountingCount(InvtName As String, InvtOwnerId As Long, InvtDepotId As Long, InvtCounts As Long, InvtDateStart As Date, InvtDateEnd As Date, InvtNotes As String, InvtState As String) As Integer
        Try
            Return FilterCycleCounting(InvtName, InvtOwnerId, InvtDepotId, InvtCounts, InvtDateStart, InvtDateEnd, InvtNotes, InvtState).Count
        Catch ex As Exception
            Throw
        End Try
    End Function

    Public Function GetListTaskStates() As List(Of TMT_TASK_STATES)
        Try
            Dim q = From o In Context.TMT_TASK_STATES
                    Where o.TST_DELETED = "N"
                    Order By o.TST_NAME
                    Select o
            Return q.ToList
        Catch ex As Exception
            Throw
        End Try
    End Function

    Public Function GetListCountingTypes() As List(Of VIN_CYCLE_COUNTING_TYPES_VO1)
        Try
            Return Context.VIN_CYCLE_COUNTING_TYPES_VO1.OrderBy(Function(o) o.CCTT_NAME).ToList
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' One page of the results of the inventory; p_count_rows receives the number of rows of all
    ''' pages.
    ''' </summary>
    Public Function GetResults(InventoryId As Long, ByRef p_count_rows As Decimal, p_sort_expression As String, p_skip As Long, p_take As String) As DataTable
        Try
            Dim p_query_result As New ObjectParameter("p_query_result", "")
            Dim p_count_query As New ObjectParameter("p_count_query", "")
            Context.PK_INVT_INVENTORIES_SP_TIN_INVENTORY_RESULTS(InventoryId, p_sort_expression, p_skip, CDec(p_take), p_query_result, p_count_query)
            p_count_rows = p_count_query.Value
            Return Fill(p_query_result.Value)
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Works out the replenishment forecast of the owner and depot and returns one page of it;
    ''' p_count_rows receives the number of rows of all pages.
    ''' </summary>
    Public Function sp_replenish_process_forecast(p_owner_id As Long, p_depot_id As Long, p_username As String, Skip As Long, Take As Long, SortExpression As String, ByRef p_count_rows As Decimal) As DataTable
        Try
            Dim p_msg As New ObjectParameter("p_msg", "")
            Dim p_query_result As New ObjectParameter("p_query_result", "")
            Dim p_count_query As New ObjectParameter("p_count_query", "")
            Context.PK_REPLENISH_SP_REPLENISH_PROCESS_FORECAST(p_owner_id, p_depot_id, p_username, SortExpression, Skip, Take, p_query_result, p_count_query, p_msg)
            ThrowIfFailed(p_msg)
            p_count_rows = p_count_query.Value
            Return Fill(p_query_result.Value)
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Creates the replenishment tasks of the forecast rows whose ids come as one comma list.
    ''' </summary>
    Public Sub sp_create_replenish_jobs2(p_rpf_ids As String)
        Try
            Dim p_msg As New ObjectParameter("p_msg", "")
            Context.PK_REPLENISH_SP_CREATE_REPLENISH_JOBS2(p_rpf_ids, p_msg)
            ThrowIfFailed(p_msg)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Simulates closing the inventory with the setting type and returns the simulated setting
    ''' lines.
    ''' </summary>
    Public Function CloseInventoryPreview(InvtId As Long, SettingTypeId As Long, UserName As String) As List(Of VIN_INVT_SETTINGLINES_SIM_VO1)
        Try
            Dim p_msg As New ObjectParameter("p_msg", "")
            Dim p_lst_id As New ObjectParameter("p_lst_id", "")
            Context.PK_INVT_INVENTORIES_SP_INVC_SETTING_SIM(InvtId, SettingTypeId, UserName, p_msg, p_lst_id)
            ThrowIfFailed(p_msg)
            Dim SimId As Long = p_lst_id.Value
            Dim q = From o In Context.VIN_INVT_SETTINGLINES_SIM_VO1
                    Where o.INSL_SETTINGSIM_ID = SimId
                    Order By o.INSL_ID
                    Select o
            Return q.ToList
        Catch ex As Exception
            Throw
        End Try
    End Function

    Public Function GetListSettingTypes() As List(Of TIN_INVENTORY_SETTING_TYPES)
        Try
            Dim q = From o In Context.TIN_INVENTORY_SETTING_TYPES
                    Where o.INST_DELETED = "N"
                    Order By o.INST_NAME
                    Select o
            Return q.ToList
        Catch ex As Exception
            Throw
        End Try
    End Function

    Public Sub CloseInventory(InvtId As Long, SettingTypeId As Long, UserName As String)
        Try
            Dim p_msg As New ObjectParameter("p_msg", "")
            Context.PK_INVT_INVENTORIES_SP_INVC_SETTING(InvtId, SettingTypeId, UserName, p_msg)
            ThrowIfFailed(p_msg)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Public Sub sp_invt_tasks_count_split(INVC_ID As Decimal, UserName As String)
        Try
            Dim p_msg As New ObjectParameter("p_msg", "")
            Context.PK_INVT_INVENTORIES_TIN_INVENTORY_COUNTS_SPLIT(INVC_ID, UserName, p_msg)
            ThrowIfFailed(p_msg)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Sets column ColumnName of count INVC_ID to Value (as text). Qty has no counterpart in the
    ''' procedure.
    ''' </summary>
    Public Sub UpdateCounts(OwnerId As Long, DepotId As Long, INVC_ID As Decimal, ColumnName As String, Value As String, UserName As String, Qty As Decimal)
        Try
            Dim p_msg As New ObjectParameter("p_msg", "")
            Context.PK_INVT_INVENTORIES_TIN_INVENTORY_COUNTS_FIX(OwnerId, DepotId, INVC_ID, ColumnName, Value, UserName, p_msg)
            ThrowIfFailed(p_msg)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Public Sub DeleteCounts(INVC_ID As Decimal, UserName As String)
        Try
            Dim p_msg As New ObjectParameter("p_msg", "")
            Context.PK_INVT_INVENTORIES_TIN_INVENTORY_COUNTS_DELETE(INVC_ID, UserName, p_msg)
            ThrowIfFailed(p_msg)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Users of the owner and depot, once each, by name. Callers that loop with
    ''' VIN_INVENTORY_USERS_VO1 get each row through that class's conversion.
    ''' </summary>
    Public Function GetListUsersVO1(OwnerId As Long, DepotId As Long) As List(Of VSC_USERS_TASKS_VO1)
        Try
            Dim q = From o In Context.VSC_USERS_TASKS_VO1
                    Where o.TTU_OWNER_ID = OwnerId AndAlso o.TTU_DEPOT_ID = DepotId AndAlso o.USR_DELETED = "N"
                    Order By o.USR_NAME
                    Select o
            ' The view has one row per user and task type.
            Return q.ToList.GroupBy(Function(o) o.USR_ID).Select(Function(g) g.First).ToList
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Tasks of one cycle count with their user.
    ''' </summary>
    Public Function GetListInventotyCycleCountingTaskVO2(CYCT_ID As Long, Skip As Long, Take As Long, SortExpression As String) As List(Of VIN_CYCLE_COUNTING_TASKS_VO1)
        Try
            Dim list = From o In Context.VIN_CYCLE_COUNTING_TASKS_VO1
                       Where o.CYCT_CYCLE_COUNTING_ID = CYCT_ID
                       Select o
            Return SortedPage(list, SortExpression, "CYCT_ID", Skip, Take)
        Catch ex As Exception
            Throw
        End Try
    End Function

    Public Function GetListInventotyCycleCountingTaskVO2Count(CYCT_ID As Long) As Integer
        Try
            Return Context.VIN_CYCLE_COUNTING_TASKS_VO1.Where(Function(o) o.CYCT_CYCLE_COUNTING_ID = CYCT_ID).Count
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Gives the tasks (one id or a comma list) to the user UserId.
    ''' </summary>
    Public Sub UpdateUserTask(TaskIds As String, UserId As String, UserName As String)
        Try
            Dim p_msg As New ObjectParameter("p_msg", "")
            Context.PK_MAINTENANCE_SP_USERTASK_CHANGE_ALL(TaskIds, CInt(UserId), UserName, p_msg)
            ThrowIfFailed(p_msg)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Enables the tasks, one id or a comma list.
    ''' </summary>
    Public Sub EnableTask(TaskIds As String, UserName As String)
        Try
            Dim p_msg As New ObjectParameter("p_msg", "")
            Context.PK_MAINTENANCE_SP_TASKS_ENABLE_ALL(TaskIds, UserName, p_msg)
            ThrowIfFailed(p_msg)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Public Sub CompleteTask(TaskId As Decimal, UserName As String)
        Try
            Dim p_msg As New ObjectParameter("p_msg", "")
            Context.PK_MAINTENANCE_SP_TASKS_COMPLETE(TaskId, UserName, p_msg)
            ThrowIfFailed(p_msg)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Lanes of the depot, in lane order.
    ''' </summary>
    Public Function GetListLanes(DepotId As Long) As List(Of TLY_LANES)
        Try
            Dim q = From l In Context.TLY_LANES
                    Join s In Context.TLY_SECTIONS On l.LAN_SECTION_ID Equals s.SEC_ID
                    Where s.SEC_DEPOT_ID = DepotId AndAlso l.LAN_DELETED = "N" AndAlso s.SEC_DELETED = "N"
                    Order By l.LAN_CODE
                    Select l
            Return q.ToList
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Adds to the task the lines of the locations matching Locations ("lanes;column;P/I;
    ''' height;depth").
    ''' </summary>
    Public Sub CreateTaskLine(TaskId As Decimal, Locations As String, UserName As String)
        Try
            Dim p_msg As New ObjectParameter("p_msg", "")
            Context.PK_INVT_INVENTORIES_SP_INVT_TASKLINE_CREATE(TaskId, Locations, UserName, p_msg)
            ThrowIfFailed(p_msg)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Public Sub sp_invt_tasks_create2(p_inventory_id As Long, p_locations As String, p_count As Long, p_user As String)
        Try
            Dim p_msg As New ObjectParameter("p_msg", "")
            Context.PK_INVT_INVENTORIES_SP_INVT_TASKS_CREATE2(p_inventory_id, p_locations, p_count, p_user, p_msg)
            ThrowIfFailed(p_msg)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' One page of the depot's locations matching Locations (LOCATION_CODE, LOCATION_ID);
    ''' EstimatedRowCount receives the number of rows of all pages.
    ''' </summary>
    Public Function GetLocations(Locations As String, DepotId As Long, ByRef EstimatedRowCount As Integer, SortExpression As String, Skip As Long, Take As Long) As DataTable
        Try
            Dim p_query_result As New ObjectParameter("p_query_result", "")
            Dim p_count_query As New ObjectParameter("p_count_query", "")
            Context.PK_INVT_INVENTORIES_SP_GET_LOCATIONS(Locations, DepotId, SortExpression, Skip, Take, p_query_result, p_count_query)
            EstimatedRowCount = p_count_query.Value
            Return Fill(p_query_result.Value)
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Stock of the inventory, one row per LPN item.
    ''' </summary>
    Public Function GetListInventory(INVT_ID As Long, Skip As Long, Take As Long, SortExpression As String) As List(Of VIN_INVENTORY_LPNITEMS_VO1)
        Try
            Dim list = From o In Context.VIN_INVENTORY_LPNITEMS_VO1
                       Where o.INVL_INVENTORY_ID = INVT_ID
                       Select o
            Return SortedPage(list, SortExpression, "INVL_ID desc", Skip, Take)
        Catch ex As Exception
            Throw
        End Try
    End Function

    Public Function GetListInventoryCount(INVT_ID As Long) As Integer
        Try
            Return Context.VIN_INVENTORY_LPNITEMS_VO1.Where(Function(o) o.INVL_INVENTORY_ID = INVT_ID).Count
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Recount tasks of the inventory.
    ''' </summary>
    Public Function GetListInventoty_RC_VO1(INVT_ID As Long, Skip As Long, Take As Long, SortExpression As String) As List(Of VIN_INVENTORY_TASKS_RC_VO1)
        Try
            Dim list = From o In Context.VIN_INVENTORY_TASKS_RC_VO1
                       Where o.ITRC_INVENTORY_ID = INVT_ID
                       Select o
            Return SortedPage(list, SortExpression, "ITRC_ID", Skip, Take)
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Assigns the user INVU_USER_ID to the inventory INVU_INVENTORY_ID and returns the new row.
    ''' </summary>
    Public Function CreateInventoryUsers(o As VIN_INVENTORY_USERS_VO1, UserName As String) As TIN_INVENTORY_USERS
        Try
            Dim p_msg As New ObjectParameter("p_msg", "")
            Dim p_returnvalue As New ObjectParameter("p_returnvalue", "")
            Context.PK_INVT_INVENTORIES_TIN_INVENTORY_USERS_CREATE(o.INVU_INVENTORY_ID, o.INVU_USER_ID, UserName, p_returnvalue, p_msg)
            ThrowIfFailed(p_msg)
            Return Context.TIN_INVENTORY_USERS.Find(CLng(p_returnvalue.Value))
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Users assigned to the inventory; a UserId other than 0 keeps that user only.
    ''' </summary>
    Public Function GetListInventoryUsers(INVT_ID As Long, UserId As Long) As List(Of VIN_INVENTORY_USERS_VO1)
        Try
            Dim q = From o In Context.VIN_INVENTORY_USERS_VO1
                    Where o.INVU_INVENTORY_ID = INVT_ID And (o.INVU_USER_ID = UserId Or UserId = 0)
                    Order By o.USR_NAME
                    Select o
            Return q.ToList
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' One page of the tasks of the inventory for count number Count; CountRows receives the
    ''' number of rows of all pages.
    ''' </summary>
    Public Function sp_vin_inventory_tasks_vo2(INVT_ID As Long, Count As Decimal, Skip As Long, Take As Long, SortExpression As String, ByRef CountRows As Decimal) As DataTable
        Try
            Dim p_query_result As New ObjectParameter("p_query_result", "")
            Dim p_count_query As New ObjectParameter("p_count_query", "")
            Context.PK_INVT_INVENTORIES_SP_VIN_INVENTORY_TASKS_VO2(INVT_ID, Count, SortExpression, Skip, Take, p_query_result, p_count_query)
            CountRows = p_count_query.Value
            Return Fill(p_query_result.Value)
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Removes the user from the inventory. The procedure records INVU_USER_ID as the user name,
    ''' since the caller passes no other.
    ''' </summary>
    Public Sub DeleteinventoryUsers(INVU_ID As Long, INVU_INVENTORY_ID As Long, INVU_USER_ID As Long)
        Try
            Dim p_msg As New ObjectParameter("p_msg", "")
            Dim p_returnvalue As New ObjectParameter("p_returnvalue", "")
            Context.PK_INVT_INVENTORIES_TIN_INVENTORY_USERS_DELETE(INVU_ID, INVU_INVENTORY_ID, INVU_USER_ID.ToString, p_returnvalue, p_msg)
            ThrowIfFailed(p_msg)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Lines (counted locations) of the inventory task INVT_ID.
    ''' </summary>
    Public Function GetListInventoryTasksLinesVO2(INVT_ID As Long) As List(Of VIN_INVENTORY_TASKLINES_VO2)
        Try
            Dim q = From o In Context.VIN_INVENTORY_TASKLINES_VO2
                    Where o.INTL_INVT_ID = INVT_ID
                    Order By o.INTL_LINE
                    Select o
            Return q.ToList
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Deletes the inventory tasks, one id or a comma list, and returns how many were deleted.
    ''' </summary>
    Public Function DeleteTask(TaskIds As String, UserName As String) As Integer
        Try
            Dim p_msg As New ObjectParameter("p_msg", "")
            Dim p_returnvalue As New ObjectParameter("p_returnvalue", "")
            Context.PK_INVT_INVENTORIES_TIN_INVENTORY_TASKS_DELETE_ALL(TaskIds, UserName, p_returnvalue, p_msg)
            ThrowIfFailed(p_msg)
            Return p_returnvalue.Value
        Catch ex As Exception
            Throw
        End Try
    End Function

    Public Function GetListInventoryKpis() As List(Of TIN_INVENTORY_KPIS)
        Try
            Dim q = From o In Context.TIN_INVENTORY_KPIS
                    Where o.IKPI_DELETED = "N"
                    Order By o.IKPI_SEQUENCE
                    Select o
            Return q.ToList
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Runs the SQL text of a KPI for one inventory. The text names the inventory as the bind
    ''' :INVT_ID and returns the columns KPI_SERIE and KPI_VALUE.
    ''' </summary>
    Public Function GetQueryResultSet(INVT_ID As Long, Query As String) As DataTable
        Try
            Return Fill(Query, INVT_ID)
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Copies the current stock into the inventory. The procedure takes no owner or depot.
    ''' </summary>
    Public Sub InventoryCopy(INVT_ID As Long, OwnerId As Long, DepotId As Long, UserName As String)
        Try
            Dim p_msg As New ObjectParameter("p_msg", "")
            Context.PK_INVT_INVENTORIES_SP_INVENTORY_LPNITEM_COPY(INVT_ID, UserName, p_msg)
            ThrowIfFailed(p_msg)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Public Sub sp_task_description_edit(TaskId As Long, Description As String, UserName As String)
        Try
            Dim p_msg As New ObjectParameter("p_msg", "")
            Context.PK_MAINTENANCE_SP_TASK_DESCRIPTION_EDIT(TaskId, Description, UserName, p_msg)
            ThrowIfFailed(p_msg)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the task lines whose ids come as one comma list, for example "12,15,40".
    ''' </summary>
    Public Sub DeleteTasksLines(TaskLineIds As String, UserName As String)
        Try
            Dim p_msg As New ObjectParameter("p_msg", "")
            Dim p_returnvalue As New ObjectParameter("p_returnvalue", "")
            Context.PK_INVT_INVENTORIES_TIN_INVENTORY_TASKLINES_DELETE(TaskLineIds, UserName, p_returnvalue, p_msg)
            ThrowIfFailed(p_msg)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' One page of the lines of the inventory task whose location matches Locations
    ''' (LOCATION_CODE, LOCATION_ID = task-line id); EstimatedRowCount receives the number of rows
    ''' of all pages.
    ''' </summary>
    Public Function sp_invt_task_locations(TaskId As Decimal, DepotId As Long, Locations As String, ByRef EstimatedRowCount As Integer, SortExpression As String, Skip As Long, Take As Long) As DataTable
        Try
            Dim p_query_result As New ObjectParameter("p_query_result", "")
            Dim p_count_query As New ObjectParameter("p_count_query", "")
            Context.PK_INVT_INVENTORIES_SP_INVT_TASK_LOCATIONS(TaskId, DepotId, Locations, SortExpression, Skip, Take, p_query_result, p_count_query)
            EstimatedRowCount = p_count_query.Value
            Return Fill(p_query_result.Value)
        Catch ex As Exception
            Throw
        End Try
    End Function

End Class
