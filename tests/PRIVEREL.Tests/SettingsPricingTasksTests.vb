''' <summary>
''' LPN settings, item pricing, replenishment, task actions and the import wizards, through
''' ServiceMain as the forms call it (the task screens' own calls through TmtInventoriesDao). Each
''' test makes its own owner, depot, locations, items and stock, named with a code of its own.
''' </summary>
Public Class SettingsPricingTasksTests
    ''' <summary>
    ''' Passed as the acting user to every service call. The last test shows that user 1 of the seed
    ''' bears this same name.
    ''' </summary>
    Private Const UserName As String = "developer"
    Private ReadOnly Service As New ServiceMain()
    ''' <summary>
    ''' Ten upper-case hex characters from a new Guid, appended to every code and SKU this class
    ''' makes.
    ''' </summary>
    Private ReadOnly Tag As String = Guid.NewGuid().ToString("N").Substring(0, 10).ToUpperInvariant()
    Private ReadOnly OwnerId As Long
    Private ReadOnly DepotId As Long
    Private ReadOnly LaneId As Long

    ''' <summary>
    ''' xUnit builds a new instance per test, so every test runs these inserts first. Each test gets
    ''' a fresh owner and depot linked in TMT_OWNER_DEPOTS, and one section and lane in that depot
    ''' to hold its racks.
    ''' </summary>
    Public Sub New()
        OwnerId = CLng(Db("INSERT INTO TMT_OWNERS (OWN_UID, OWN_NAME, OWN_STATE, OWN_CITY_ID, OWN_CODE) VALUES (:code, :code, 'A', 1, :code) RETURNING OWN_ID", "code", Tag))
        DepotId = CLng(Db("INSERT INTO TMT_DEPOTS (DPT_CODE, DPT_NAME, DPT_PLANT_ID, DPT_STATE) VALUES (:code, :code, 1, 'A') RETURNING DPT_ID", "code", Tag))
        Db("INSERT INTO TMT_OWNER_DEPOTS (ODP_OWNER_ID, ODP_DEPOT_ID) VALUES (:own, :dpt)", "own", OwnerId, "dpt", DepotId)
        ' sectionId is kept as returned and given straight back as the :sec value.
        Dim sectionId = Db("INSERT INTO TLY_SECTIONS (SEC_CODE, SEC_DEPOT_ID, SEC_ORDER) VALUES (:code, :dpt, 1) RETURNING SEC_ID", "code", Tag, "dpt", DepotId)
        LaneId = CLng(Db("INSERT INTO TLY_LANES (LAN_CODE, LAN_SECTION_ID, LAN_ORDER) VALUES (:code, :sec, 1) RETURNING LAN_ID", "code", Tag, "sec", sectionId))
    End Sub

#Region "Base rows"
    Private Function NewRack(Code As String) As Long
        ' Column 1, height 1, in this test's lane. Tag is appended to the code, so the import rows
        ' refer to racks as "R1" & Tag.
        Return CLng(Db("INSERT INTO TLY_RACK_POSITIONS (RCP_LANE_ID, RCP_COLUMN, RCP_HEIGHT, RCP_CODE) VALUES (:lane, 1, 1, :code) RETURNING RCP_ID",
                       "lane", LaneId, "code", Code & Tag))
    End Function

    Private Function NewItem(Sku As String, Price As Decimal) As Long
        ' Tag is appended to the SKU, which is also used as the description. Units 1 and quality
        ' state 1 throughout.
        Return CLng(Db("INSERT INTO TMT_ITEMS (MAI_OWNER_ID, MAI_SKU, MAI_DESCRIPTION, MAI_ITEMTYPE_ID, MAI_PRICE, MAI_UOM_HANDLING_ID, MAI_UOM_INBOUND_ID, MAI_UOM_OUTBOUND_ID, MAI_QA_STATE_DEFAULT) " &
                       "VALUES (:own, :sku, :sku, 1, :price, 1, 1, 1, 1) RETURNING MAI_ID", "own", OwnerId, "sku", Sku & Tag, "price", Price))
    End Function

    Private Function NewLpn(Code As String, RackId As Long) As Long
        ' The LPN stands at a rack: location type 'RCP' with the rack's id, which is what StockAt
        ' and the import moves look at.
        Return CLng(Db("INSERT INTO TIN_LPNS (LPN_CODE, LPN_OWNER_ID, LPN_DEPOT_ID, LPN_TYPE_ID, LPN_LOCATION_TYPE, LPN_LOCATION_ID) VALUES (:code, :own, :dpt, 1, 'RCP', :rcp) RETURNING LPN_ID",
                       "code", Code & Tag, "own", OwnerId, "dpt", DepotId, "rcp", RackId))
    End Function

    Private Function NewStock(LpnId As Long, ItemId As Long, Qty As Decimal) As Long
        ' Unit 1, quality state 1, not deleted unless a service marks it.
        Return CLng(Db("INSERT INTO TIN_LPNITEMS (LPI_LPN_ID, LPI_ITEM_ID, LPI_UOM_ID, LPI_QTY, LPI_QA_STATE_ID) VALUES (:lpn, :item, 1, :qty, 1) RETURNING LPI_ID",
                       "lpn", LpnId, "item", ItemId, "qty", Qty))
    End Function

    ''' <summary>The quantity of the item at a rack position.</summary>
    Private Function StockAt(RackId As Long, ItemId As Long) As Decimal
        ' Sums the rows with LPI_DELETED = 'N' over every LPN at the rack. Coalesce turns "no
        ' rows" into 0, so an emptied or never-stocked rack reads 0, not null.
        Return CDec(Db("SELECT coalesce(sum(i.LPI_QTY), 0) FROM TIN_LPNITEMS i JOIN TIN_LPNS l ON l.LPN_ID = i.LPI_LPN_ID " &
                       "WHERE l.LPN_LOCATION_TYPE = 'RCP' AND l.LPN_LOCATION_ID = :rcp AND i.LPI_ITEM_ID = :item AND i.LPI_DELETED = 'N'",
                       "rcp", RackId, "item", ItemId))
    End Function

    Private Function NewTask(State As String) As Long
        ' Type 6, named PK, priority 5, dated now to the second. UserAssignmentAndItsRefusal
        ' grants type 6 to user 1.
        Return CLng(Db("INSERT INTO TMT_TASKS (TSK_NAME, TSK_TYPE_ID, TSK_OWNER_ID, TSK_DEPOT_ID, TSK_PRIORITY, TSK_STATE, TSK_DATE) VALUES ('PK', 6, :own, :dpt, 5, :state, LOCALTIMESTAMP(0)) RETURNING TSK_ID",
                       "own", OwnerId, "dpt", DepotId, "state", State))
    End Function

    Private Shared Function TaskValue(TaskId As Long, Column As String) As Object
        ' The column name is put into the SQL text as given. The cast to varchar returns text, so
        ' asserts compare strings such as "3" for a priority or "1" for a user id.
        Return Db("SELECT CAST(" & Column & " AS varchar) FROM TMT_TASKS WHERE TSK_ID = :id", "id", TaskId)
    End Function
#End Region

#Region "LPN settings and item pricing"
    <Fact>
    Public Sub SettingWithTwoLinesIsProcessed()
        Dim rack1 = NewRack("R1"), rack2 = NewRack("R2")
        Dim item = NewItem("S", 10D)
        Dim lpn = NewLpn("LA", rack1)
        ' LA at rack1 holds 10 units of the item.
        Dim lpi = NewStock(lpn, item, 10D)
        ' The sequence gives the header id first, and the header and both lines are inserted with
        ' it.
        Dim id = Service.TinLpnSettingsSequence()
        Service.TinLpnSettingsInsert(New VIN_LPN_SETTINGS_VO1 With {.LST_ID = id, .LST_OWNER_ID = OwnerId, .LST_DEPOT_ID = DepotId, .LST_DOCUMENT = "NA-" & id, .LST_NOTES = Tag, .LST_DATE = Date.Today}, UserName)
        ' Stock on hand, counted again, and new stock on an LPN that doesn't exist yet.
        Service.TinLpnSettingsLinesInsert(New TIN_LPN_SETTINGSLINES With {.LSL_LPNSETTING_ID = id, .LSL_LPNITEM_ID = lpi, .LSL_LPN_ID = lpn, .LSL_LPN_CODE = "LA" & Tag,
            .LSL_LOCATION_TYPE = "RCP", .LSL_LOCATION_ID = rack1, .LSL_ITEM_ID = item, .LSL_ITEM_PRICE = 10D, .LSL_ITEM_QA_STATE_ID = 1, .LSL_UOM_ID = 1,
            .LSL_QTY_BEFORE = 10D, .LSL_QTY = 0D, .LSL_QTY_AFTER = 10D}, UserName)
        ' This line has no LPN or LPN item id, only the code LB and rack2, so processing must
        ' create that LPN.
        Service.TinLpnSettingsLinesInsert(New TIN_LPN_SETTINGSLINES With {.LSL_LPNSETTING_ID = id, .LSL_LPN_CODE = "LB" & Tag,
            .LSL_LOCATION_TYPE = "RCP", .LSL_LOCATION_ID = rack2, .LSL_ITEM_ID = item, .LSL_ITEM_PRICE = 10D, .LSL_ITEM_QA_STATE_ID = 1, .LSL_UOM_ID = 1,
            .LSL_QTY_BEFORE = 0D, .LSL_QTY = 6D, .LSL_QTY_AFTER = 6D}, UserName)
        ' The grid edits the first line's quantity: 6 fewer.
        Dim first = Service.TinLpnSettingsLinesGetList(id, 0, 0, "LSL_ID ASC")(0)
        ' The grid edit: -6 on the first line, with 10 and 10 passed as its other figures.
        Service.TinLpnSettingsLinesUpdate(first.LSL_ID, -6, 10, 10, UserName)

        ' Processing applies both lines: rack1 goes to 10 − 6 = 4, and LB appears at rack2 with 6.
        Service.TinLpnSettingsSettingProcess(id, OwnerId, DepotId, UserName)

        Assert.Equal(4D, StockAt(rack1, item))
        Assert.Equal(6D, StockAt(rack2, item))
        ' The owner is new, so its only setting is this one, now in state CO.
        Assert.Equal("CO", Service.TinLpnSettingsGetList(OwnerId, DepotId, Nothing, Nothing, Nothing, Nothing, 0, 0, Nothing).Single().LST_STATE)
        ' Two tracking rows carry the document, one for each line, with reason IST or OST.
        Assert.Equal(2D, CDec(Db("SELECT count(*) FROM TIN_TRACKING_LPNS WHERE TRL_DOCUMENT = :doc AND TRL_REASON IN ('IST', 'OST')", "doc", "NA-" & id)))
        ' A setting already in CO is refused on a second run.
        Assert.Throws(Of Exception)(Sub() Service.TinLpnSettingsSettingProcess(id, OwnerId, DepotId, UserName))
    End Sub

    <Fact>
    Public Sub PricingIsProcessed()
        Dim item = NewItem("P", 10D)
        NewStock(NewLpn("LP", NewRack("R1")), item, 3D)
        Dim id = Service.TmtItemPricingSequence()
        Service.TmtItemPricingInsert(New VMT_ITEM_PRICING_VO1 With {.ITPR_ID = id, .ITPR_OWNER_ID = OwnerId, .ITPR_DEPOT_ID = DepotId, .ITPR_DESCRIPTION = "Lista " & Tag, .ITPR_NOTES = Tag, .ITPR_DATE = Date.Today}, UserName)
        ' The line is inserted directly with previous value 10 and new value 11, then edited to 15
        ' through the service.
        Dim line = CLng(Db("INSERT INTO TMT_ITEM_PRICING_LINES (ITPL_PRICING_ID, ITPL_ITEM_ID, ITPL_PREVIOUS_VALUE, ITPL_NEW_VALUE) VALUES (:id, :item, 10, 11) RETURNING ITPL_ID", "id", id, "item", item))
        Service.TmtItemPricingLinesUpdate(line, 15, UserName)

        Service.TmtItemPricingPricingProcess(id, OwnerId, DepotId, UserName)

        ' The line's new value, 15, becomes the item's price.
        Assert.Equal(15D, CDec(Db("SELECT MAI_PRICE FROM TMT_ITEMS WHERE MAI_ID = :id", "id", item)))
        Assert.Equal("CO", Service.TmtItemPricingGetList(OwnerId, DepotId, Nothing, Nothing, Nothing, Nothing, 0, 0, 0, Nothing).Single(Function(p) p.ITPR_ID = id).ITPR_STATE)
        ' In TRL_ID order, an OPR row with the old price 10 and then an IPR row with the new 15.
        ' trim_scale drops trailing decimal zeros so they print plainly.
        Assert.Equal("OPR:10 IPR:15", CStr(Db("SELECT string_agg(TRL_REASON || ':' || trim_scale(TRL_PRICE), ' ' ORDER BY TRL_ID) FROM TIN_TRACKING_LPNS WHERE TRL_ITEM_ID = :item", "item", item)))
        ' A pricing already in CO is refused on a second run.
        Assert.Throws(Of Exception)(Sub() Service.TmtItemPricingPricingProcess(id, OwnerId, DepotId, UserName))
        ' The batch is closed now, so a line delete fails and is reported.
        Assert.Throws(Of Exception)(Sub() Service.TmtItemPricingLinesDelete(CInt(line), UserName))
    End Sub

    <Fact>
    Public Sub SettingsListTakesBlankBoxesAsNoFilter()
        ' Makes one setting header with the given notes and returns its id.
        Dim NewSetting = Function(Notes As String) As Long
                             Dim id = Service.TinLpnSettingsSequence()
                             Service.TinLpnSettingsInsert(New VIN_LPN_SETTINGS_VO1 With {.LST_ID = id, .LST_OWNER_ID = OwnerId, .LST_DEPOT_ID = DepotId, .LST_DOCUMENT = "NA-" & id, .LST_NOTES = Notes, .LST_DATE = Date.Today}, UserName)
                             Return id
                         End Function
        Dim a = NewSetting("Nota A"), b = NewSetting("Nota B")
        ' As the form sends its boxes: document and note texts, the state combo's "-" (Nothing), the empty date mask (Nothing).
        Dim Found = Function(Document As String, Notes As String) String.Join(",", Service.TinLpnSettingsGetList(OwnerId, DepotId, Document, Notes, Nothing, Nothing, 0, 50, "LST_ID DESC").Select(Function(l) l.LST_ID))
        ' Empty document and notes texts filter nothing, and LST_ID DESC puts b before a.
        Assert.Equal(b & "," & a, Found("", ""))
        Assert.Equal(CStr(a), Found("", "Nota A"))
        ' Filtering on b's document, with empty notes, counts only b.
        Assert.Equal(1, Service.TinLpnSettingsGetListCount(OwnerId, DepotId, "NA-" & b, "", Nothing, Nothing))
    End Sub
#End Region

#Region "Replenishment"
    <Fact>
    Public Sub ForecastIsConfirmedAndTheTaskMovesTheStock()
        Dim pick = NewRack("PK"), reserve = NewRack("RS")
        Dim item = NewItem("R", 1D)
        NewStock(NewLpn("LR", reserve), item, 50D)
        ' The pick rack has no stock, a minimum of 5 and a maximum of 20. The reserve LPN LR holds
        ' 50.
        Db("INSERT INTO TRP_REPLENISH_LOCATIONS (RPL_OWNER_ID, RPL_DEPOT_ID, RPL_LOCATION_ID, RPL_ITEM_ID, RPL_STOCK_MIN, RPL_STOCK_MAX) VALUES (:own, :dpt, :rcp, :item, 5, 20)",
           "own", OwnerId, "dpt", DepotId, "rcp", pick, "item", item)

        Dim count As Decimal
        ' Asks from row 0 for Integer.MaxValue rows, so all rows come back. count is filled by
        ' reference.
        Dim page = Service.sp_replenish_process_forecast(OwnerId, DepotId, UserName, 0, Integer.MaxValue, Nothing, count)
        Assert.Equal(1D, count)
        Assert.Equal("LR" & Tag, page.Rows(0)("RPF_LPN_CODE"))
        ' The forecast proposes LR for 20: the maximum 20 minus the 0 on hand.
        Assert.Equal(20D, CDec(page.Rows(0)("RPF_LPI_QTY")))

        ' Creates the replenishment job from the forecast row's RPF_ID, given as text.
        Service.sp_create_replenish_jobs2(page.Rows(0)("RPF_ID").ToString())
        ' With All checked, Single proves that exactly one task exists.
        Dim task = Service.TmtReplenishTaskGetList(OwnerId, DepotId, 0, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, False, False, False, False, False, False, 0, 0, Nothing).Single()
        Assert.Equal("PE", task.TSK_STATE)
        ' The open task brings what the location lacks, so the forecast is empty now.
        Service.sp_replenish_process_forecast(OwnerId, DepotId, UserName, 0, 50, Nothing, count)
        Assert.Equal(0D, count)

        ' Confirming the task moves the stock and closes the task.
        Service.ConfirmReplenishTasks(task.TRP_ID.ToString(), UserName)
        Assert.Equal(20D, StockAt(pick, item))
        ' The reserve keeps 50 − 20 = 30.
        Assert.Equal(30D, StockAt(reserve, item))
        Assert.Equal("CO", TaskValue(task.TRP_TASK_ID, "TSK_STATE"))
        ' Confirming a task already in CO is refused.
        Assert.Throws(Of Exception)(Sub() Service.ConfirmReplenishTasks(task.TRP_ID.ToString(), UserName))
    End Sub

    <Fact>
    Public Sub CreateReplenishTasksFillsLocationsBelowTheirMinimum()
        Dim low = NewRack("LO"), full = NewRack("FU"), reserve = NewRack("RS")
        Dim item = NewItem("R", 1D)
        NewStock(NewLpn("LL", low), item, 2D)
        NewStock(NewLpn("LF", full), item, 8D)
        ' The low rack holds 2 and the full rack 8, both with minimum 5 and maximum 10. The
        ' reserve LR holds 50.
        NewStock(NewLpn("LR", reserve), item, 50D)
        For Each rack In {low, full}
            Db("INSERT INTO TRP_REPLENISH_LOCATIONS (RPL_OWNER_ID, RPL_DEPOT_ID, RPL_LOCATION_ID, RPL_ITEM_ID, RPL_STOCK_MIN, RPL_STOCK_MAX) VALUES (:own, :dpt, :rcp, :item, 5, 10)",
               "own", OwnerId, "dpt", DepotId, "rcp", rack, "item", item)
        Next

        ' Called twice. The Single below shows the second call adds no task for the location
        ' already served, and the full rack (8 ≥ 5) gets none.
        Service.CreateReplenishTasks(OwnerId, DepotId, UserName)
        Service.CreateReplenishTasks(OwnerId, DepotId, UserName)

        Dim task = Service.TmtReplenishTaskGetList(OwnerId, DepotId, 0, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, True, False, False, False, False, False, False, 0, 0, Nothing).Single()
        ' The request fills the low rack to its maximum: 10 − 2 = 8.
        Assert.Equal(8D, task.TRP_QTY_REQUEST)
        Assert.Equal("LR" & Tag, task.LPN_SRC_CODE)
        Assert.Equal("LO" & Tag, task.TRP_LPN_LOCATION_DST_DESC)
    End Sub

    <Fact>
    Public Sub ReplenishTaskListTakesTheCheckedStates()
        Dim lpn = NewLpn("LR", NewRack("RS"))
        Dim lpi = NewStock(lpn, NewItem("R", 1D), 10D)
        ' Created in this order, so the task ids ascend: pending, then active, then done.
        Dim pending = NewTask("PE"), active = NewTask("AC"), done = NewTask("CO")
        For Each t In {pending, active, done}
            ' Each task gets one replenishment row on the same LPN item, for 1 unit.
            Db("INSERT INTO TRP_REPLENISH_TASKS (TRP_OWNER_ID, TRP_DEPOT_ID, TRP_TASK_ID, TRP_LPN_SRC_ID, TRP_LPNITEM_SRC_ID, TRP_QTY_REQUEST) VALUES (:own, :dpt, :tsk, :lpn, :lpi, 1)",
               "own", OwnerId, "dpt", DepotId, "tsk", t, "lpn", lpn, "lpi", lpi)
        Next
        ' As the form sends its boxes: no task id, the state combo's name or Nothing, empty texts, the check boxes.
        Dim Found = Function(StateName As String, AllChecked As Boolean, PendingChecked As Boolean, ActiveChecked As Boolean, CompleteChecked As Boolean) _
            String.Join(",", Service.TmtReplenishTaskGetList(OwnerId, DepotId, 0, StateName, "", "", "", "", "", "", AllChecked, PendingChecked, ActiveChecked, False, False, CompleteChecked, False, 0, 50, "TRP_TASK_ID DESC").Select(Function(r) r.TRP_TASK_ID))
        ' With Pending and Active checked and All not, TRP_TASK_ID DESC lists active before
        ' pending, and done is left out.
        Assert.Equal(active & "," & pending, Found(Nothing, False, True, True, False))
        Assert.Equal(CStr(done), Found(Nothing, False, False, False, True))
        ' The state name "Activa", with All checked, leaves only the active task, so the name
        ' narrows the result even when All is checked.
        Assert.Equal(CStr(active), Found("Activa", True, False, False, False))
        ' With the item's SKU text and the LPN's code text, and All checked, all three tasks
        ' match.
        Assert.Equal(3, Service.TmtReplenishTaskGetListCount(OwnerId, DepotId, 0, Nothing, "R" & Tag, "", "LR" & Tag, "", "", "", True, False, False, False, False, False, False))
    End Sub
#End Region

#Region "Task actions"
    <Fact>
    Public Sub EnableAndItsRefusal()
        Dim t1 = NewTask("PE"), t2 = NewTask("PE"), done = NewTask("CO")
        ' A pending task may be enabled.
        Assert.True(Service.SpTasksEnableVld(t1))
        Service.SpTasksEnable(t1, UserName)
        Assert.Equal("AC", TaskValue(t1, "TSK_STATE"))
        ' Once in AC, the check turns false and enabling again throws.
        Assert.False(Service.SpTasksEnableVld(t1))
        Assert.Throws(Of Exception)(Sub() Service.SpTasksEnable(t1, UserName))
        ' A list with one refused task changes none.
        Assert.Throws(Of Exception)(Sub() Service.SpTasksEnableAll(t2 & "," & done, UserName))
        ' The refused list left t2 pending, so no task in it changed.
        Assert.Equal("PE", TaskValue(t2, "TSK_STATE"))
        Service.SpTasksEnableAll(t2.ToString(), UserName)
        Assert.Equal("AC", TaskValue(t2, "TSK_STATE"))
    End Sub

    <Fact>
    Public Sub CompleteAndItsRefusal()
        Dim t = NewTask("PE")
        ' A pending task cannot be completed; it must be enabled first.
        Assert.False(Service.SpTasksCompleteVld(t))
        Assert.Throws(Of Exception)(Sub() Service.SpTasksComplete(t, UserName))
        Service.SpTasksEnable(t, UserName)
        Assert.True(Service.SpTasksCompleteVld(t))
        Service.SpTasksComplete(t, UserName)
        Assert.Equal("CO", TaskValue(t, "TSK_STATE"))
    End Sub

    <Fact>
    Public Sub CancelAndItsRefusal()
        Dim t1 = NewTask("PE"), t2 = NewTask("PE")
        Assert.True(Service.SpTasksCancelVld(t1))
        Service.SpTasksCancel(t1, UserName)
        ' A pending task may be cancelled, and it moves to CA.
        Assert.Equal("CA", TaskValue(t1, "TSK_STATE"))
        Assert.False(Service.SpTasksCancelVld(t1))
        ' The list holds the already cancelled t1, so the call throws and t2 stays PE.
        Assert.Throws(Of Exception)(Sub() Service.SpTasksCancelAll(t1 & "," & t2, UserName))
        Assert.Equal("PE", TaskValue(t2, "TSK_STATE"))
        Service.SpTasksCancelAll(t2.ToString(), UserName)
        Assert.Equal("CA", TaskValue(t2, "TSK_STATE"))
    End Sub

    <Fact>
    Public Sub PriorityChangeAndItsRefusal()
        Dim t1 = NewTask("PE"), t2 = NewTask("AC"), done = NewTask("CO")
        ' Priority 0 is refused and 3 is accepted.
        Assert.False(Service.SpTasksPriorityChangeVld(t1, 0))
        Assert.True(Service.SpTasksPriorityChangeVld(t1, 3))
        Service.SpTasksPriorityChange(t1, 3, UserName)
        Assert.Equal("3", TaskValue(t1, "TSK_PRIORITY"))
        ' The _All call sets priority 4 on the pending and the active task alike.
        Service.SpTasksPriorityChange_All(t1 & "," & t2, 4, UserName)
        Assert.Equal("4", TaskValue(t2, "TSK_PRIORITY"))
        ' A completed task's priority cannot change.
        Assert.Throws(Of Exception)(Sub() Service.SpTasksPriorityChange(done, 2, UserName))
    End Sub

    <Fact>
    Public Sub UserAssignmentAndItsRefusal()
        Dim t1 = NewTask("PE"), t2 = NewTask("PE")
        ' The user may not take picking tasks in this owner and depot yet.
        Assert.Throws(Of Exception)(Sub() Service.SpUserTaskChange(OwnerId, DepotId, t1, "PK", "Y", 1, UserName))
        ' Grants user 1 task type 6, the type NewTask uses, in this owner and depot.
        Db("INSERT INTO TSC_USERS_TASKTYPES (TTU_USER_ID, TTU_TASKTYPE_ID, TTU_OWNER_ID, TTU_DEPOT_ID) VALUES (1, 6, :own, :dpt)", "own", OwnerId, "dpt", DepotId)
        ' Once the grant exists, the task takes user 1 and moves to AC.
        Service.SpUserTaskChange(OwnerId, DepotId, t1, "PK", "Y", 1, UserName)
        Assert.Equal("1", TaskValue(t1, "TSK_USER_ID"))
        Assert.Equal("AC", TaskValue(t1, "TSK_STATE"))
        ' The dao works through this context, which is disposed at End Using.
        Using ctx As New InventoryContext
            Dim dao As New TmtInventoriesDao(ctx)
            dao.UpdateUserTask(t2.ToString(), "1", UserName)
            Assert.Equal("1", TaskValue(t2, "TSK_USER_ID"))
            ' An unknown user id is refused.
            Assert.Throws(Of Exception)(Sub() dao.UpdateUserTask(t2.ToString(), "999999", UserName))
        End Using
    End Sub

    <Fact>
    Public Sub DescriptionEditAndItsRefusal()
        Dim t = NewTask("PE")
        Using ctx As New InventoryContext
            Dim dao As New TmtInventoriesDao(ctx)
            ' The description is written to TSK_DESCRIPTION.
            dao.sp_task_description_edit(t, "Conteo " & Tag, UserName)
            Assert.Equal("Conteo " & Tag, TaskValue(t, "TSK_DESCRIPTION"))
            ' A task id of -1 matches no task and is refused.
            Assert.Throws(Of Exception)(Sub() dao.sp_task_description_edit(-1, "x", UserName))
        End Using
    End Sub

    <Fact>
    Public Sub AssignmentListsTheSignedInUsers()
        Dim NewUser = Function(Name As String) CLng(Db("INSERT INTO TSC_USERS (USR_NAME, USR_PASSWORD) VALUES (:name, 'x') RETURNING USR_ID", "name", Name & Tag))
        Dim SignIn = Sub(UserId As Long, LogType As String) Db("INSERT INTO TSC_USER_LOGS (LOG_USER_ID, LOG_OWNER_ID, LOG_DEPOT_ID, LOG_LOG_TYPE) VALUES (:usr, :own, :dpt, :type)",
                                                               "usr", UserId, "own", OwnerId, "dpt", DepotId, "type", LogType)
        Dim desk = NewUser("W"), gone = NewUser("O")
        SignIn(1, "I") : SignIn(desk, "W") : SignIn(gone, "I") : SignIn(gone, "O")
        ' Only the terminal user takes replenishment (RL) tasks here.
        Db("INSERT INTO TSC_USERS_TASKTYPES (TTU_USER_ID, TTU_TASKTYPE_ID, TTU_OWNER_ID, TTU_DEPOT_ID) VALUES (1, 9, :own, :dpt)", "own", OwnerId, "dpt", DepotId)
        ' As the form asks first: no user text (Nothing), every sign-in type (""), its first column descending.
        Assert.Equal("developer", Service.TobProcessOrdersGetTaskType(OwnerId, DepotId, "LOG_ID Descending", Nothing, "", False, "RL").Single().USR_NAME)
        ' Every log type: desk and user 1, with desk first because its log came later in LOG_ID.
        ' gone, whose last log is O, is not listed.
        Assert.Equal("W" & Tag & ",developer", String.Join(",", Service.VrpConnectedUsersVo2GetAllUsers(OwnerId, DepotId, "LOG_ID Descending", Nothing, "").Select(Function(u) u.USR_NAME)))
        ' Only terminal users with type I: user 1 alone, without desk's W sign-in.
        Assert.Equal("developer", Service.VrpTmConnectedUsersVo3GetOnlyTerminal(OwnerId, DepotId, "USR_ID Descending", Nothing, "I").Single().USR_NAME)
        ' The lower-case text still finds "W" & Tag, so the name filter ignores case.
        Assert.Equal("W" & Tag, Service.VrpConnectedUsersVo2GetAllUsers(OwnerId, DepotId, "USR_NAME Ascending", "w" & Tag.ToLower(), "").Single().USR_NAME)
    End Sub
#End Region

#Region "Import wizards"
    <Fact>
    Public Sub LpnTransferImportLogsTheBadRow()
        Dim rack1 = NewRack("R1"), rack2 = NewRack("R2"), rack3 = NewRack("R3")
        Dim item = NewItem("T", 1D)
        NewStock(NewLpn("LA", rack1), item, 10D)
        ' LC is an empty LPN at rack1, while LA holds 10 units there.
        NewLpn("LC", rack1)
        ' One process id ties together all loader rows of this import run.
        Dim uid = Service.TmtInterfaceItemsGetSecuence()
        Dim sql = "INSERT INTO TIN_LPN_TRANSFER_LOADER (LTLD_PROCESS_ID, LTLD_OWNER_ID, LTLD_DEPOT_ID, LTLD_LINE_IDX, LTLD_LPN_SRC, LTLD_SKU, LTLD_QTY, LTLD_LPN_DST, LTLD_LOCATION_DST, LTLD_CREATED_BY) " &
                  "VALUES (:uid, :own, :dpt, :line, :src, :sku, :qty, :dst, :loc, :usr)"
        ' 4 units into a new LPN at R2; the empty LPN LC moved whole to R3; an LPN that doesn't exist.
        Db(sql, "uid", uid, "own", OwnerId, "dpt", DepotId, "line", 1, "src", "LA" & Tag, "sku", "T" & Tag, "qty", 4D, "dst", "LB" & Tag, "loc", "R2" & Tag, "usr", UserName)
        ' Only the source LPN and the location are given, so LC moves as a whole.
        Db(sql, "uid", uid, "own", OwnerId, "dpt", DepotId, "line", 2, "src", "LC" & Tag, "sku", Nothing, "qty", Nothing, "dst", Nothing, "loc", "R3" & Tag, "usr", UserName)
        ' LX does not exist, so this row fails.
        Db(sql, "uid", uid, "own", OwnerId, "dpt", DepotId, "line", 3, "src", "LX" & Tag, "sku", "T" & Tag, "qty", 1D, "dst", "LB" & Tag, "loc", Nothing, "usr", UserName)

        Dim inserted, read As Integer
        ' read and inserted are filled by reference.
        Service.InterfaceExecuteImportLpnTransfer(uid, UserName, inserted, read)

        ' All 3 rows are read and 2 applied. rack1 keeps 10 − 4 = 6, and the new LB at rack2 holds
        ' 4.
        Assert.Equal(3, read)
        Assert.Equal(2, inserted)
        Assert.Equal(6D, StockAt(rack1, item))
        Assert.Equal(4D, StockAt(rack2, item))
        ' LC now stands at rack3.
        Assert.Equal(CStr(rack3), CStr(Db("SELECT LPN_LOCATION_ID FROM TIN_LPNS WHERE LPN_CODE = :code", "code", "LC" & Tag)))
        Dim log = Service.InterfaceGetLogImportLpnTransfer(uid, UserName).Single()
        Assert.Equal(3L, log.ILDRG_LINE)
        Assert.Contains("LX" & Tag, log.ILDRG_ERROR_MESSAGE)
    End Sub

    <Fact>
    Public Sub LpnSettingsImportLogsTheBadRow()
        Dim rack = NewRack("R1")
        Dim item = NewItem("I", 2D)
        ' LA at R1 holds 5 units.
        NewStock(NewLpn("LA", rack), item, 5D)
        Dim id = Service.TinLpnSettingsSequence()
        Service.TinLpnSettingsInsert(New VIN_LPN_SETTINGS_VO1 With {.LST_ID = id, .LST_OWNER_ID = OwnerId, .LST_DEPOT_ID = DepotId, .LST_DOCUMENT = "NA-" & id, .LST_NOTES = Tag, .LST_DATE = Date.Today}, UserName)
        Dim uid = Service.TmtInterfaceItemsGetSecuence()
        Dim sql = "INSERT INTO TIN_LPN_SETTINGS_LOADER (LSLD_PROCESS_ID, LSLD_LPNSETTING_ID, LSLD_LINE_IDX, LSLD_LPN_CODE, LSLD_LOCATION, LSLD_ITEM_SKU, LSLD_ITEM_EXPIRY_DATE, LSLD_QTY, LSLD_CREATED_BY) " &
                  "VALUES (:uid, :id, :line, :lpn, :loc, :sku, :expiry, :qty, :usr)"
        ' A date cell as the wizard writes it in es-CO: day first, 12-hour time.
        Db(sql, "uid", uid, "id", id, "line", 1, "lpn", "LA" & Tag, "loc", "R1" & Tag, "sku", "I" & Tag, "expiry", "15/03/2027 12:00:00 a. m.", "qty", 7D, "usr", UserName)
        ' A SKU that matches no item, so this row fails.
        Db(sql, "uid", uid, "id", id, "line", 2, "lpn", "LA" & Tag, "loc", "R1" & Tag, "sku", "NO" & Tag, "expiry", Nothing, "qty", 1D, "usr", UserName)

        Dim inserted, read As Integer
        ' Loads into setting id; read and inserted are filled by reference.
        Service.InterfaceExecuteImportLpnSettings(uid, id, UserName, inserted, read)

        Assert.Equal(2, read)
        Assert.Equal(1, inserted)
        Dim line = Service.TinLpnSettingsLinesGetList(id, 0, 0, Nothing).Single()
        ' The line compares the 5 on hand with the 7 counted, a difference of 2.
        Assert.Equal(5D, line.LSL_QTY_BEFORE)
        Assert.Equal(2D, line.LSL_QTY)
        Assert.Equal(7D, line.LSL_QTY_AFTER)
        ' The es-CO text of the first row becomes 15 March 2027.
        Assert.Equal(#2027-03-15#, line.LSL_ITEM_EXPIRY_DATE.Value)
        Dim log = Service.InterfaceGetLogImportLpnTransfer(uid, UserName).Single()
        Assert.Equal(2L, log.ILDRG_LINE)
        Assert.Contains("NO" & Tag, log.ILDRG_ERROR_MESSAGE)
    End Sub
#End Region

End Class
