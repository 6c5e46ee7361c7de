''' <summary>
''' The inventory screens' calls (ServiceMain and TmtInventoriesDao, as the forms make them) against
''' the test database: create an inventory, count tasks by item, by lane and by user, review the
''' counted quantities, results and indicators, close it and see the stock. Each test adds its own
''' lane, items, LPNs and stock (owner 1, depot 1 of the seed) under codes of its own; what a
''' terminal does (count rows, counted task lines) is written straight into the tables.
''' </summary>
Public Class InventoryTests

    ''' <summary>
    ''' xUnit builds a new instance of the class for each test, so each test gets its own service
    ''' and its own U.
    ''' </summary>
    Private ReadOnly Service As New ServiceMain()
    ''' <summary>
    ''' The first ten hex digits of a new GUID, in upper case, for example "3F2A9C01B7". Every
    ''' section, lane, item, LPN and inventory name a test makes starts with it, so tests can share
    ''' the seeded database without finding each other's rows.
    ''' </summary>
    Private ReadOnly U As String = Guid.NewGuid().ToString("N").Substring(0, 10).ToUpperInvariant()
    ''' <summary>
    ''' The same name that TerminalCount writes as INVC_USERTASK. UsersGetTasksAndTheirLocations
    ''' expects seed user id 1 to carry it.
    ''' </summary>
    Private Const User As String = "developer"

    ''' <summary>
    ''' Each call builds a DAO over its own new InventoryContext. Tests that must make several calls
    ''' through one DAO keep it in a local instead.
    ''' </summary>
    Private Shared Function NewDao() As TmtInventoriesDao
        Return New TmtInventoriesDao(New InventoryContext())
    End Function

    ''' <summary>Lane U of depot 1 with rack positions U-01 .. U-0n (column 1..n, height 1).</summary>
    Private Function NewLane(columns As Integer) As List(Of Long)
        ' Db binds :p0, :p1... to the arguments that follow, in order. RETURNING hands back the
        ' new key, which CLng turns into the id. The section takes U as its code, in depot 1.
        Dim section = CLng(Db("INSERT INTO TLY_SECTIONS (SEC_CODE, SEC_DEPOT_ID, SEC_ORDER) VALUES (:p0, 1, 1) RETURNING SEC_ID", U))
        Dim lane = CLng(Db("INSERT INTO TLY_LANES (LAN_CODE, LAN_DESCRIPTION, LAN_SECTION_ID, LAN_ORDER) VALUES (:p0, :p1, :p2, 1) RETURNING LAN_ID", U, "Pasillo " & U, section))
        Dim positions As New List(Of Long)
        For c As Integer = 1 To columns
            ' Position codes are U, "-0" and the column, so column 3 gives U-03 and column 10
            ' would give U-010. Every position is at height 1, depth 1 and type 'P'.
            positions.Add(CLng(Db("INSERT INTO TLY_RACK_POSITIONS (RCP_LANE_ID, RCP_COLUMN, RCP_HEIGHT, RCP_DEPTH, RCP_TYPE, RCP_CODE) VALUES (:p0, :p1, 1, 1, 'P', :p2) RETURNING RCP_ID",
                                  lane, c, U & "-0" & c)))
        Next
        ' The list is in column order, so positions(0) is U-01, the first rack position.
        Return positions
    End Function

    ''' <summary>An item in units (UN) at 10 each, 19 % tax.</summary>
    Private Function NewItem(sku As String) As Long
        ' The description is "Producto " plus the SKU. ItemPickersFindItemsWithoutGtinOrSku2
        ' searches it in lower case.
        Return CLng(Db("INSERT INTO TMT_ITEMS (MAI_OWNER_ID, MAI_SKU, MAI_DESCRIPTION, MAI_ITEMTYPE_ID, MAI_PRICE, MAI_TAXES, MAI_UOM_HANDLING_ID, MAI_UOM_INBOUND_ID, MAI_UOM_OUTBOUND_ID, MAI_QA_STATE_DEFAULT) " &
                       "VALUES (1, :p0, :p1, 1, 10, 19, 1, 1, 1, 1) RETURNING MAI_ID", sku, "Producto " & sku))
    End Function

    Private Function NewLpn(code As String, positionId As Long) As Long
        ' An LPN is placed at a rack position by location type 'RCP' plus the position's id. It
        ' belongs to owner 1 and depot 1, like the inventory.
        Return CLng(Db("INSERT INTO TIN_LPNS (LPN_CODE, LPN_OWNER_ID, LPN_DEPOT_ID, LPN_TYPE_ID, LPN_LOCATION_TYPE, LPN_LOCATION_ID) VALUES (:p0, 1, 1, 1, 'RCP', :p1) RETURNING LPN_ID",
                       code, positionId))
    End Function

    Private Function NewLpnItem(lpnId As Long, itemId As Long, qty As Decimal) As Long
        ' Every LPN item is in UOM 1 with QA state 1. These are the same ids that TerminalCount
        ' writes, so counts and stock refer to the same item state.
        Return CLng(Db("INSERT INTO TIN_LPNITEMS (LPI_LPN_ID, LPI_ITEM_ID, LPI_UOM_ID, LPI_QTY, LPI_QA_STATE_ID) VALUES (:p0, :p1, 1, :p2, 1) RETURNING LPI_ID",
                       lpnId, itemId, qty))
    End Function

    ''' <summary>Creates the inventory as its form does and gives its INVT_ID.</summary>
    Private Function NewInventory(counts As Short) As Long
        ' The inventory is named "INV " & U. The duplicate-name test and the later list lookups
        ' rely on that name.
        Service.TmtInventoriesInsert(New VIN_INVENTORIES_VO1 With {.INVT_NAME = "INV " & U, .INVT_OWNER_ID = 1, .INVT_DEPOT_ID = 1,
                                                                    .INVT_COUNTS = counts, .INVT_INVENTORYTYPE_ID = 1, .INVT_NOTES = "Prueba"}, User)
        ' Single() throws unless the name filter finds exactly one inventory, so this also checks
        ' that the filter sees only this test's row.
        Return Service.TmtInventoriesGetList("INV " & U, 1, 1, 0, Nothing, Nothing, Nothing, Nothing, 0, 0, "").Single().INVT_ID
    End Function

    ''' <summary>The tasks of one count of the inventory, as the tasks grid loads them.</summary>
    Private Function Tasks(inventoryId As Long, count As Decimal) As DataTable
        ' rows receives the call's row total and is not read here.
        Dim rows As Decimal
        Return NewDao().sp_vin_inventory_tasks_vo2(inventoryId, count, 0, Integer.MaxValue, "", rows)
    End Function

    ''' <summary>What a terminal writes when it counts qty of the item on the LPN at the position.</summary>
    Private Function TerminalCount(inventoryId As Long, taskId As Long, count As Integer, positionId As Long, lpnId As Long, itemId As Long, qty As Decimal) As Long
        ' Writes one count row for the given count number, the way a terminal would. The INVC_ID
        ' it returns is what UpdateCounts, sp_invt_tasks_count_split and DeleteCounts take.
        Return CLng(Db("INSERT INTO TIN_INVENTORY_COUNTS (INVC_INVENTORY_ID, INVC_TASK_ID, INVC_COUNT, INVC_LOCATION_TYPE, INVC_LOCATION_ID, INVC_LPN_ID, INVC_ITEM_ID, INVC_ITEM_QA_STATE_ID, INVC_QTY, INVC_UOM_ID, INVC_USERTASK) " &
                       "VALUES (:p0, :p1, :p2, 'RCP', :p3, :p4, :p5, 1, :p6, 1, 'developer') RETURNING INVC_ID",
                       inventoryId, taskId, count, positionId, lpnId, itemId, qty))
    End Function

    ''' <summary>A lane of two positions, an item with 10 on LPN U-A (first position) and 5 on U-B
    ''' (second), an inventory of two counts with a count-1 task of the lane whose locations the
    ''' terminal has counted. Gives inventory, TMT task, item and LPN ids and the LPN items.</summary>
    Private Function CountedLane() As Long()
        Dim positions = NewLane(2)
        Dim item = NewItem("SKU-" & U)
        Dim lpnA = NewLpn(U & "-A", positions(0))
        Dim lpnB = NewLpn(U & "-B", positions(1))
        Dim lpiA = NewLpnItem(lpnA, item, 10)
        Dim lpiB = NewLpnItem(lpnB, item, 5)
        Dim inventory = NewInventory(2)
        ' The filter has five semicolon-separated fields, and only the first, the lane code, is
        ' filled here. So the count-1 task covers both positions of the lane.
        NewDao().sp_invt_tasks_create2(inventory, U & ";;;;", 1, User)
        ' A fresh inventory has only this task for count 1, so row 0 is that task.
        Dim task = CLng(Tasks(inventory, 1).Rows(0)("INVT_TASK_ID"))
        ' Marks every line of the task as counted ('CO'), standing in for the terminal finishing
        ' its locations.
        Db("UPDATE TIN_INVENTORY_TASKLINES SET INTL_STATE = 'CO' WHERE INTL_TASK_ID = :p0", task)
        ' Indexes of the array: 0 inventory, 1 task, 2 item, 3 and 4 LPN A and B, 5 and 6 their
        ' LPN items, 7 and 8 the first and second positions.
        Return {inventory, task, item, lpnA, lpnB, lpiA, lpiB, positions(0), positions(1)}
    End Function

    <Fact>
    Public Sub CreatingAnInventoryCopiesTheStock()
        Dim item = NewItem("SKU-" & U)
        NewLpnItem(NewLpn(U, NewLane(1)(0)), item, 12)
        Dim inventory = NewInventory(2)
        Dim row = Service.TmtInventoriesGetList("INV " & U, 1, 1, 0, Nothing, Nothing, Nothing, Nothing, 0, 0, "").Single()
        Assert.Equal("PE", row.INVT_STATE)
        Assert.Equal(CShort(2), row.INVT_COUNTS)
        Dim copy = NewDao().GetListInventory(inventory, 0, 0, "").Where(Function(l) l.INVL_ITEM_ID = item).Single()
        Assert.Equal(12D, copy.INVL_QTY)
        Assert.Equal(U & "-01", copy.INVL_LOCATION)
        ' The second insert under the same name fails inside TmtInventoriesInsert, before any
        ' lookup runs.
        Dim ex = Assert.Throws(Of Exception)(Sub() NewInventory(2))
        Assert.Contains("Ya existe", ex.Message)
    End Sub

    <Fact>
    Public Sub UpdateChangesAndDeleteRemovesTheInventory()
        Dim inventory = NewInventory(1)
        Dim row = Service.TmtInventoriesGetList("INV " & U, 1, 1, 0, Nothing, Nothing, Nothing, Nothing, 0, 0, "").Single()
        row.INVT_NAME = "INV " & U & " B"
        row.INVT_COUNTS = 3
        Service.TmtInventoriesUpdate(row, User)
        Assert.Equal(CShort(3), Service.TmtInventoriesGetList("INV " & U & " B", 1, 1, 0, Nothing, Nothing, Nothing, Nothing, 0, 0, "").Single().INVT_COUNTS)
        ' row already carries the new name, so this update differs only in the count of 9, which
        ' is refused.
        row.INVT_COUNTS = 9
        Assert.Throws(Of Exception)(Sub() Service.TmtInventoriesUpdate(row, User))
        Service.TmtInventoriesDelete(CInt(inventory), 1, 1)
        Assert.Empty(Service.TmtInventoriesGetList("INV " & U, 1, 1, 0, Nothing, Nothing, Nothing, Nothing, 0, 0, ""))
    End Sub

    <Fact>
    Public Sub RefreshingCopiesTheStockAgain()
        Dim lpn = NewLpn(U, NewLane(1)(0))
        NewLpnItem(lpn, NewItem("SKU-" & U), 4)
        Dim inventory = NewInventory(1)
        ' This item is added after the inventory exists, so only the refresh below can copy it.
        NewLpnItem(lpn, NewItem("SKU2-" & U), 6)
        Dim dao = NewDao()
        dao.InventoryCopy(inventory, 1, 1, User)
        ' Two lines for the LPN: the item copied at creation and the one the refresh picked up.
        Assert.Equal(2, dao.GetListInventory(inventory, 0, 0, "").Where(Function(l) l.INVL_LPN_ID = lpn).Count())
        Service.TmtInventoriesDelete(CInt(inventory), 1, 1)
        ' After the inventory is deleted, the refresh itself throws.
        Assert.Throws(Of Exception)(Sub() dao.InventoryCopy(inventory, 1, 1, User))
    End Sub

    <Fact>
    Public Sub ItemCountMakesATaskOverTheItemsLocations()
        Dim positions = NewLane(3)
        Dim item = NewItem("SKU-" & U)
        NewLpnItem(NewLpn(U & "-A", positions(0)), item, 3)
        NewLpnItem(NewLpn(U & "-C", positions(2)), item, 4)
        Dim inventory = NewInventory(2)
        ' The first call makes the count-1 task and the second call makes the count-2 task.
        Service.sp_invtcount_items_create(inventory, CStr(item), User)
        Service.sp_invtcount_items_create(inventory, CStr(item), User)
        ' Two lines: the item lies on positions 1 and 3, and the empty middle position is left
        ' out.
        Assert.Equal(2L, CLng(Tasks(inventory, 1).Rows.Cast(Of DataRow)().Single()("INVT_LINES")))
        Assert.Single(Tasks(inventory, 2).Rows.Cast(Of DataRow)())
        ' A third call would be a third count, but the inventory has only two, and the message
        ' names the counts.
        Dim ex = Assert.Throws(Of Exception)(Sub() Service.sp_invtcount_items_create(inventory, CStr(item), User))
        Assert.Contains("conteos", ex.Message)
    End Sub

    <Fact>
    Public Sub LaneTasksTakeTheLocationsOfTheFilter()
        NewLane(4)
        Dim inventory = NewInventory(1)
        Dim dao = NewDao()
        Dim found As Integer
        ' A third field of "P" picks the even columns, so of four positions only U-02 and U-04 are
        ' found.
        Dim even = dao.GetLocations(U & ";;P;;", 1, found, "", 0, 50)
        Assert.Equal(2, found)
        Assert.Equal(U & "-02," & U & "-04", String.Join(",", even.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("LOCATION_CODE")))))
        ' A second field of "2-4" takes columns 2 through 4, which gives three task lines.
        dao.sp_invt_tasks_create2(inventory, U & ";2-4;;;", 1, User)
        Dim task = Tasks(inventory, 1).Rows.Cast(Of DataRow)().Single()
        Assert.Equal(3L, CLng(task("INVT_LINES")))
        ' Two of the three locations counted: the progress is a fraction, as the reports and bars read it.
        Db("UPDATE TIN_INVENTORY_TASKLINES SET INTL_STATE = 'CO' WHERE INTL_ID IN (SELECT INTL_ID FROM TIN_INVENTORY_TASKLINES WHERE INTL_INVT_ID = :p0 LIMIT 2)", task("INVT_ID"))
        ' Two of three lines counted gives a progress of 0.6667. Times 100 and truncated, that is
        ' 66.
        Assert.Equal(66D, Math.Truncate(CDec(Tasks(inventory, 1).Rows(0)("INVT_PROGRESS")) * 100))
        ' The inventory list reports the same fraction, rounded to four places.
        Assert.Equal(0.6667D, Service.TmtInventoriesGetList("INV " & U, 1, 1, 0, Nothing, Nothing, Nothing, Nothing, 0, 0, "").Single().INVT_PROGRESS)
        ' Asking for column 3, which the first task already holds, finds no free location.
        Dim ex = Assert.Throws(Of Exception)(Sub() dao.sp_invt_tasks_create2(inventory, U & ";3;;;", 1, User))
        Assert.Contains("No hay ubicaciones", ex.Message)
        ' DeleteTask reports one task deleted, and the tasks grid for count 1 is then empty.
        Assert.Equal(1, dao.DeleteTask(CStr(task("INVT_ID")), User))
        Assert.Empty(Tasks(inventory, 1).Rows.Cast(Of DataRow)())
    End Sub

    <Fact>
    Public Sub UsersGetTasksAndTheirLocations()
        NewLane(3)
        Dim inventory = NewInventory(2)
        Dim dao = NewDao()
        ' The returned row's INVU_ID is what DeleteinventoryUsers needs at the end.
        Dim invu = dao.CreateInventoryUsers(New VIN_INVENTORY_USERS_VO1 With {.INVU_INVENTORY_ID = inventory, .INVU_USER_ID = 1}, User)
        Assert.Equal("developer", dao.GetListInventoryUsers(inventory, 0).Single().USR_NAME)
        ' Adding the same user to the same inventory a second time throws.
        Assert.Throws(Of Exception)(Sub() dao.CreateInventoryUsers(New VIN_INVENTORY_USERS_VO1 With {.INVU_INVENTORY_ID = inventory, .INVU_USER_ID = 1}, User))
        ' The new task is for count 2 and belongs to user 1. Its lines are added separately by
        ' CreateTaskLine.
        Dim taskId = dao.CreateTasks(inventory, 0, 1, 2, "U", User)
        dao.CreateTaskLine(taskId, U & ";;;;", User)
        Dim task = Tasks(inventory, 2).Rows.Cast(Of DataRow)().Single()
        Assert.Equal("developer", CStr(task("USR_NAME")))
        Assert.Equal(3L, CLng(task("INVT_LINES")))
        Dim found As Integer
        ' A second field of "2" narrows the task's three locations to U-02 alone.
        Dim line = dao.sp_invt_task_locations(taskId, 1, U & ";2;;;", found, "", 0, 50).Rows.Cast(Of DataRow)().Single()
        Assert.Equal(U & "-02", CStr(line("LOCATION_CODE")))
        dao.DeleteTasksLines(CStr(line("LOCATION_ID")), User)
        ' Deleting that line leaves two of the three lines.
        Assert.Equal(2, dao.GetListInventoryTasksLinesVO2(taskId).Count)
        ' Count 3 is beyond the inventory's two counts, so no task can be made for it.
        Assert.Throws(Of Exception)(Sub() dao.CreateTasks(inventory, 0, 1, 3, "U", User))
        dao.DeleteinventoryUsers(invu.INVU_ID, inventory, 1)
        Assert.Empty(dao.GetListInventoryUsers(inventory, 0))
    End Sub

    <Fact>
    Public Sub ReviewEntersTheCountedQuantity()
        Dim c = CountedLane()
        ' The terminal counted 0 of the item on LPN A at the first position.
        Dim count = TerminalCount(c(0), c(1), 1, c(7), c(3), c(2), 0)
        Dim dao = NewDao()
        ' The new quantity goes in as text, "7", for the INVC_QTY column.
        dao.UpdateCounts(1, 1, count, "INVC_QTY", "7", User, 0)
        Assert.Equal(7D, NewDao().GetListInventoty_Count_VO1(c(0), U & "-01", U & "-A", "SKU-" & U, 0, 0, "").Single().INVC_QTY)
        Dim rows As Long
        Dim grid = Service.TmtGetListInventoty_Count_VO3(c(0), 0, 50, "INVT_ID", rows)
        ' A single grid row: the expected 10 next to the 7 counted in the first count.
        Assert.Equal(1L, rows)
        Assert.Equal(10D, CDec(grid.Rows(0)("INVL_QTY")))
        Assert.Equal(7D, CDec(grid.Rows(0)("QTY_COUNT_1")))
        ' A negative quantity is refused, with a message that mentions the quantity.
        Dim ex = Assert.Throws(Of Exception)(Sub() dao.UpdateCounts(1, 1, count, "INVC_QTY", "-3", User, 7))
        Assert.Contains("cantidad", ex.Message)
    End Sub

    <Fact>
    Public Sub SplitAndDeleteCounts()
        Dim c = CountedLane()
        Dim count = TerminalCount(c(0), c(1), 1, c(7), c(3), c(2), 9)
        Dim dao = NewDao()
        ' The split divides the 9 into two rows. The listing shows 5 then 4.
        dao.sp_invt_tasks_count_split(count, User)
        Dim parts = NewDao().GetListInventoty_Count_VO1(c(0), Nothing, Nothing, Nothing, 0, 0, "")
        Assert.Equal("5,4", String.Join(",", parts.Select(Function(p) p.INVC_QTY.ToString("0"))))
        dao.DeleteCounts(count, User)
        ' Deleting the original count id leaves the row holding 4, so the original kept the 5 and
        ' the new row took the 4.
        Assert.Equal(4D, NewDao().GetListInventoty_Count_VO1(c(0), Nothing, Nothing, Nothing, 0, 0, "").Single().INVC_QTY)
        ' The id is gone after the first delete, so deleting it again throws.
        Assert.Throws(Of Exception)(Sub() dao.DeleteCounts(count, User))
    End Sub

    <Fact>
    Public Sub ResultsSetCountedAgainstExpectedAndKpisRun()
        Dim c = CountedLane()
        TerminalCount(c(0), c(1), 1, c(7), c(3), c(2), 8)
        Dim rows As Decimal
        ' Sorted by LPN code ascending, so A comes before B.
        Dim results = Service.TinInventoryResults(c(0), rows, "INVC_LPN_CODE ASC", 0, "50")
        Assert.Equal(2D, rows)
        ' LPN A was expected to hold 10 and was counted as 8. LPN B, expected 5, has no count row
        ' and reads 0.
        Assert.Equal("10:8,5:0", String.Join(",", results.Rows.Cast(Of DataRow)().Select(Function(r) CDec(r("INVL_QTY")).ToString("0") & ":" & CDec(r("QTY_COUNT_1")).ToString("0"))))
        Dim dao = NewDao()
        Dim kpis = dao.GetListInventoryKpis()
        Assert.NotEmpty(kpis)
        For Each kpi In kpis
            ' Each KPI's SQL group is run for this inventory. Every one must return KPI_SERIE and
            ' KPI_VALUE columns, and a failure reports the KPI's code.
            Dim figures = dao.GetQueryResultSet(c(0), kpi.IKPI_SQL_GROUP)
            Assert.True(figures.Columns.Contains("KPI_SERIE") AndAlso figures.Columns.Contains("KPI_VALUE"), kpi.IKPI_CODE)
        Next
        Dim progress = dao.GetQueryResultSet(c(0), kpis.Single(Function(k) k.IKPI_CODE = "PROGRESS").IKPI_SQL_GROUP)
        ' "Contadas" is 2 because CountedLane marked both lines of the task as counted.
        Assert.Equal(2D, CDec(progress.Rows.Cast(Of DataRow)().Single(Function(r) CStr(r("KPI_SERIE")) = "Contadas")("KPI_VALUE")))
    End Sub

    <Fact>
    Public Sub RecountGridShowsTheStateAndPriorityAfterEachAction()
        Dim c = CountedLane()
        ' A recount task of priority 5 in state PE, inserted directly.
        Dim task = CLng(Db("INSERT INTO TMT_TASKS (TSK_NAME, TSK_TYPE_ID, TSK_OWNER_ID, TSK_DEPOT_ID, TSK_PRIORITY, TSK_STATE, TSK_DATE) VALUES ('RC', 1, 1, 1, 5, 'PE', LOCALTIMESTAMP(0)) RETURNING TSK_ID"))
        ' Links the recount task to the inventory, to LPN A at the first position, and to the
        ' expected 10 of the item.
        Db("INSERT INTO TIN_INVENTORY_TASKS_RC (ITRC_INVENTORY_ID, ITRC_TASK_ID, ITRC_LOCATION_TYPE, ITRC_LOCATION_ID, ITRC_LPN_ID, ITRC_ITEM_ID, ITRC_ITEM_QA_STATE_ID, ITRC_QTY, ITRC_UOM_ID) VALUES (:p0, :p1, 'RCP', :p2, :p3, :p4, 1, 10, 1)",
           c(0), task, c(7), c(3), c(2))
        ' The panel keeps one DAO and reloads the grid through it after each action.
        Dim dao = NewDao()
        ' Grid is a lambda, so each assert reloads the row through the same DAO and sees the state
        ' the last action left.
        Dim Grid = Function() dao.GetListInventoty_RC_VO1(c(0), 0, 50, "").Single()
        Assert.Equal("PE", Grid().TSK_STATE)
        ' The priority change only shows once EnableTask has run, and the grid then reads AC with
        ' priority 4.
        Service.SpTasksPriorityChange_All(CStr(task), 4, User)
        dao.EnableTask(CStr(task), User)
        Assert.Equal("AC", Grid().TSK_STATE)
        Assert.Equal(4L, Grid().TSK_PRIORITY)
        dao.CompleteTask(task, User)
        Assert.Equal("CO", Grid().TSK_STATE)
    End Sub

    <Fact>
    Public Sub ClosingAppliesTheLastCountToTheStock()
        Dim c = CountedLane()
        TerminalCount(c(0), c(1), 1, c(7), c(3), c(2), 8)
        Dim found = NewLpn(U & "-N", c(8))
        ' A new LPN N at the second position, counted as 3. The stock has no such LPN.
        TerminalCount(c(0), c(1), 1, c(8), found, c(2), 3)
        Dim dao = NewDao()
        Dim last = dao.GetListSettingTypes().Single(Function(t) t.INST_CODE = "LAST").INST_ID
        Dim preview = dao.CloseInventoryPreview(c(0), last, User)
        ' Under the LAST setting: A goes from 10 to 8, which is -2. B, expected 5, has no count,
        ' which is -5. N is new, which is +3. Substring strips U and the dash from each code.
        Assert.Equal("A:-2,B:-5,N:3", String.Join(",", preview.OrderBy(Function(p) p.INSL_LPN_CODE).Select(Function(p) p.INSL_LPN_CODE.Substring(U.Length + 1) & ":" & p.INSL_QTY.ToString("0"))))
        dao.CloseInventory(c(0), last, User)
        ' After closing, LPN A's item holds 8 and LPN B's holds 0 and is marked deleted. N has a
        ' new item of 3. trim_scale drops trailing zeros, so 8.000 reads as 8.
        Assert.Equal("8|0 Y|3", CStr(Db("SELECT (SELECT trim_scale(LPI_QTY) FROM TIN_LPNITEMS WHERE LPI_ID = :p0) || '|' || (SELECT trim_scale(LPI_QTY) || ' ' || LPI_DELETED FROM TIN_LPNITEMS WHERE LPI_ID = :p1) || '|' || (SELECT trim_scale(LPI_QTY) FROM TIN_LPNITEMS WHERE LPI_LPN_ID = :p2)",
                                         c(5), c(6), found)))
        ' Tracking rows use the document "INV-" plus the inventory id and are listed in id order:
        ' two outbound rows (OST) and one inbound (IST), one per difference.
        Assert.Equal("OST:2,OST:5,IST:3", CStr(Db("SELECT string_agg(TRL_REASON || ':' || trim_scale(TRL_QTY), ',' ORDER BY TRL_ID) FROM TIN_TRACKING_LPNS WHERE TRL_DOCUMENT = :p0", "INV-" & c(0))))
        Dim closed = Service.TmtInventoriesGetList("INV " & U, 1, 1, 0, Nothing, Nothing, Nothing, Nothing, 0, 0, "").Single()
        Assert.Equal("CO", closed.INVT_STATE)
        ' The inventory's setting keeps one line for each of the three differences.
        Assert.Equal(3L, CLng(Db("SELECT count(*) FROM TIN_LPN_SETTINGSLINES WHERE LSL_LPNSETTING_ID = :p0", closed.INVT_SETTING_ID)))
        ' Closing an inventory that is already closed throws.
        Dim ex = Assert.Throws(Of Exception)(Sub() dao.CloseInventory(c(0), last, User))
        Assert.Contains("cerrado", ex.Message)
    End Sub

    <Fact>
    Public Sub MatchingSettingTakesOnlyAgreedCounts()
        Dim c = CountedLane()
        TerminalCount(c(0), c(1), 1, c(7), c(3), c(2), 8)
        ' In count 1, LPN A is counted as 8 and LPN B as 4.
        TerminalCount(c(0), c(1), 1, c(8), c(4), c(2), 4)
        Dim dao = NewDao()
        dao.CreateTasks(c(0), 0, 1, 2, "U", User)
        ' The count-2 task's id is read from the grid, since it is the only task of count 2.
        Dim secondTask = CLng(Tasks(c(0), 2).Rows(0)("INVT_TASK_ID"))
        TerminalCount(c(0), secondTask, 2, c(7), c(3), c(2), 8)
        ' In count 2, LPN A is counted as 8 again and LPN B as 6.
        TerminalCount(c(0), secondTask, 2, c(8), c(4), c(2), 6)
        Dim match = dao.GetListSettingTypes().Single(Function(t) t.INST_CODE = "MATCH").INST_ID
        Dim preview = dao.CloseInventoryPreview(c(0), match, User)
        ' Only LPN A has two counts that agree, so MATCH keeps only A, at 8. B's 4 and 6 disagree
        ' and are left out.
        Assert.Equal(U & "-A:8", String.Join(",", preview.Select(Function(p) p.INSL_LPN_CODE & ":" & p.INSL_QTY_AFTER.ToString("0"))))
        ' A setting id of 0 is refused.
        Assert.Throws(Of Exception)(Sub() dao.CloseInventoryPreview(c(0), 0, User))
    End Sub

    <Fact>
    Public Sub SequenceGivesTheLastValueOfABlock()
        ' Reserves a block of five values and returns the last one. If the next value was 101, the
        ' block is 101 through 105 and the call returns 105.
        Dim last = Service.SP_SEQUENCE_NEXTVAL("TIN_LPN_SETTINGSLINES_SEQ", 5)
        ' PostgreSQL folds the unquoted name to lower case. The next value after the block is last
        ' + 1, for example 106.
        Assert.Equal(last + 1, CDec(Db("SELECT nextval('tin_lpn_settingslines_seq')")))
        ' ThrowsAny accepts any exception type for a sequence that does not exist.
        Assert.ThrowsAny(Of Exception)(Sub() Service.SP_SEQUENCE_NEXTVAL("NO_SUCH_SEQ_" & U, 5))
    End Sub

    <Fact>
    Public Sub ItemPickersFindItemsWithoutGtinOrSku2()
        Dim item = NewItem("SKU-" & U)
        ' The pickers call through the IServiceMain interface, so the test does the same.
        Dim pickers As IServiceMain = Service
        ' As both pickers send their boxes: empty SKU and SKU2 texts, part of the description, no type.
        Dim found = pickers.TmtItemsGetFilter(1, 0, 50, "", "producto sku-" & U.ToLower(), 0, Nothing, Nothing, Nothing, "")
        ' The lower-case search still finds "Producto SKU-...", so the description filter ignores
        ' case.
        Assert.Equal(item, found.Single().MAI_ID)
        Assert.Equal(1L, pickers.TmtItemsGetCountByFilter(1, Sku:="sku-" & U.ToLower(), Description:="", ItemTypeId:=0, Sku2:=""))
    End Sub

    <Fact>
    Public Sub CycleCountingListTakesTheCombosTypeAndState()
        ' Inserts a cycle counting of type and state of the caller's choice, named after U, and
        ' returns its CYCT_ID.
        Dim Insert = Function(name As String, type As Long, state As String) CLng(Db("INSERT INTO TIN_CYCLE_COUNTINGS (CYCT_NAME, CYCT_OWNER_ID, CYCT_DEPOT_ID, CYCT_CYCLE_TYPE_ID, CYCT_STATE) VALUES (:p0, 1, 1, :p1, :p2) RETURNING CYCT_ID", name, type, state))
        Dim a = Insert("CC " & U & " A", 1, "PE")
        Dim b = Insert("CC " & U & " B", 3, "CO")
        ' The combos' values: "-" (0 and "") or an entry of the seeded lists the form loads.
        Dim byLpn = Service.GetListCountingTypes().Single(Function(t) t.CCTT_NAME = "LPN").CCTT_ID
        Dim done = Service.GetListTaskStates().Single(Function(t) t.TST_NAME = "Completada").TST_CODE
        ' Lists this test's cycle countings sorted by id, for the type and state given, as a
        ' comma-separated list of ids.
        Dim Found = Function(type As Object, state As Object) String.Join(",", Service.TmtInventoriesCycleCountingGetList("CC " & U, 1, 1, type, Nothing, Nothing, Nothing, state, 0, 50, "CYCT_ID ASC").Select(Function(c) c.CYCT_ID))
        ' 0 and "" are the combos' "-" and filter nothing, so both rows come back in id order.
        Assert.Equal(a & "," & b, Found(0L, ""))
        ' Only b, of type 3 in state CO, matches the LPN type and the Completada state.
        Assert.Equal(CStr(b), Found(byLpn, done))
        ' The count with only the state filter set also finds just b.
        Assert.Equal(1, Service.TmtInventoriesCycleCountingGetListCount("CC " & U, 1, 1, 0L, Nothing, Nothing, Nothing, done))
    End Sub

End Class
