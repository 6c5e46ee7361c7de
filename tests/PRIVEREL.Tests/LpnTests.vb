''' <summary>
''' The LPN screens' service calls (ServiceMain, as the forms call it) against the test database: stock
''' query, stock at a date, item updates, quality state, additional fields, labels, movements, bookings.
''' Each test adds its own rows (owner 1, depot 1 of the seed) under codes of its own.
''' </summary>
Public Class LpnTests

    Private ReadOnly Service As New ServiceMain()
    ''' <summary>
    ''' Each xUnit test runs on a new instance, so U is new for every test: ten upper-case hex
    ''' characters from a fresh Guid. Every SKU and LPN code a test makes contains U, so filters on
    ''' U match only that test's rows even with other data in the shared database.
    ''' </summary>
    Private ReadOnly U As String = Guid.NewGuid().ToString("N").Substring(0, 10).ToUpperInvariant()

    ''' <summary>An item in units (UN), packed by 12 in boxes (CJ).</summary>
    Private Function NewItem(sku As String) As Long
        ' Handling, inbound and outbound units are 1, the packing unit is 2 with 12 per pack, and
        ' the default quality state is 1, the state the LPN rows below also use. RETURNING yields
        ' the new MAI_ID.
        Return CLng(Db("INSERT INTO TMT_ITEMS (MAI_OWNER_ID, MAI_SKU, MAI_DESCRIPTION, MAI_ITEMTYPE_ID, MAI_PRICE, MAI_UOM_HANDLING_ID, MAI_UOM_PACKING_ID, MAI_PACKAGING, MAI_UOM_INBOUND_ID, MAI_UOM_OUTBOUND_ID, MAI_QA_STATE_DEFAULT) " &
                       "VALUES (1, :p0, :p1, 1, 10, 1, 2, 12, 1, 1, 1) RETURNING MAI_ID", sku, "Producto " & sku))
    End Function

    Private Function NewLpn(code As String) As Long
        ' Owner 1, depot 1, LPN type 1. Tests that need several LPNs pass different suffixes (-A,
        ' -1, -X) so their codes differ.
        Return CLng(Db("INSERT INTO TIN_LPNS (LPN_CODE, LPN_OWNER_ID, LPN_DEPOT_ID, LPN_TYPE_ID) VALUES (:p0, 1, 1, 1) RETURNING LPN_ID", code))
    End Function

    ''' <summary>Units of the item on the LPN, quality state 1 (Disponible).</summary>
    Private Function NewLpnItem(lpnId As Long, itemId As Long, qty As Decimal, Optional lot As String = Nothing) As Long
        ' Unit 1 and quality state 1. Without a lot argument the lot goes in as Nothing.
        Return CLng(Db("INSERT INTO TIN_LPNITEMS (LPI_LPN_ID, LPI_ITEM_ID, LPI_UOM_ID, LPI_QTY, LPI_QA_STATE_ID, LPI_LOT) VALUES (:p0, :p1, 1, :p2, 1, :p3) RETURNING LPI_ID",
                       lpnId, itemId, qty, lot))
    End Function

    ''' <summary>A movement of qty units of the item: into dstLpn, out of srcLpn (either may be 0).</summary>
    Private Sub Track(reason As String, day As Date, lpnId As Long, itemId As Long, qty As Decimal, srcLpn As Long, dstLpn As Long)
        ' Owner, depot, unit and quality state are all 1; only the reason, date, LPNs, item and
        ' quantity vary.
        Db("INSERT INTO TIN_TRACKING_LPNS (TRL_OWNER_ID, TRL_DEPOT_ID, TRL_DATE_TRACKING, TRL_REASON, TRL_LPN_ID, TRL_ITEM_ID, TRL_QTY, TRL_UOM_ID, TRL_QUALITY_STATE_ID, TRL_SRC_LPN_ID, TRL_DST_LPN_ID) " &
           "VALUES (1, 1, :p0, :p1, :p2, :p3, :p4, 1, 1, :p5, :p6)",
           day, reason, lpnId, itemId, qty, If(srcLpn = 0, Nothing, CObj(srcLpn)), If(dstLpn = 0, Nothing, CObj(dstLpn)))
    End Sub

    <Fact>
    Public Sub QueryLpnItemsFiltersSortsAndPages()
        Dim item = NewItem("SKU-" & U)
        For Each suffix In {"A", "B", "C"}
            ' Three LPNs, U-A, U-B and U-C, each hold 5 units of the same item.
            NewLpnItem(NewLpn(U & "-" & suffix), item, 5)
        Next
        ' The SKU filter is sent in lower case while the stored SKU is upper case, and all three
        ' rows still match, so the match ignores case. Sorted by LPN_CODE descending the order is
        ' C, B, A, and the requested page holds only B.
        Dim result = Service.TmtInventoryGetLpnitemsQueryString(1, 1, 1, "LPN_CODE DESC", 1, 1, Nothing, "sku-" & U, "", "", "", "", Nothing, "")
        ' result("1") holds the query that TmtInventoryGetQueryResultSet runs for the page;
        ' result("2") holds the count of all matching rows.
        Dim page = Service.TmtInventoryGetQueryResultSet(CStr(result("1")))
        Assert.Equal(3L, CLng(result("2")))
        Assert.Equal(1, page.Rows.Count)
        Assert.Equal(U & "-B", CStr(page.Rows(0)("LPN_CODE")))
        ' RN numbers rows over the whole sorted result, so B is 2 even though it is the page's
        ' only row.
        Assert.Equal(2L, CLng(page.Rows(0)("RN")))
    End Sub

    <Fact>
    Public Sub HistoryGivesTheStockOfTheDay()
        Dim item = NewItem("SKU-" & U)
        Dim lpn = NewLpn(U)
        ' 10 units come in on 1 March at 8:00, and 4 go out on 3 March at 9:30.
        Track("INB", #3/1/2024 8:00:00 AM#, lpn, item, 10, 0, lpn)
        Track("OUB", #3/3/2024 9:30:00 AM#, lpn, item, 4, lpn, 0)
        Dim before = Service.TmtGetLpnitemsQueryStringHistory(1, 1, "20240302", 1, "", 0, 50, U, "", "", "", "", "", Nothing)
        Dim after = Service.TmtGetLpnitemsQueryStringHistory(1, 1, "20240303", 1, "", 0, 50, U, "", "", "", "", "", Nothing)
        Assert.Equal(10D, CDec(Service.TmtInventoryGetQueryResultSet(CStr(before("1"))).Rows(0)("LPI_EACH_QTY")))
        ' For 2 March only the inbound counts: 10. For 3 March the 9:30 outbound of that same day
        ' counts too: 10 − 4 = 6. The yyyyMMdd date therefore gives the stock at the end of that
        ' day.
        Assert.Equal(6D, CDec(Service.TmtInventoryGetQueryResultSet(CStr(after("1"))).Rows(0)("LPI_EACH_QTY")))
        ' One matching row: the LPN's single item.
        Assert.Equal(1L, CLng(after("2")))
    End Sub

    <Fact>
    Public Sub UpdateSetsTheDataOfOneItem()
        Dim lpi = NewLpnItem(NewLpn(U), NewItem("SKU-" & U), 8, "OLD")
        ' Lot, expiry, weight and serial are set. The two Nothing arguments are not part of the
        ' check.
        Service.TmtInventoryLpniItemsUpdate(lpi, "tester", "NEW-" & U, #5/1/2031#, Nothing, 2.5D, "SER-" & U, Nothing)
        ' In PostgreSQL a null inside || makes the whole string null, so this matches only if all
        ' four columns were written. A weight of 2.5 prints as "2.5".
        Assert.Equal("NEW-" & U & "|2031-05-01|2.5|SER-" & U,
                     CStr(Db("SELECT LPI_LOT || '|' || to_char(LPI_EXPIRY_DATE, 'YYYY-MM-DD') || '|' || LPI_WEIGHT || '|' || LPI_SERIAL FROM TIN_LPNITEMS WHERE LPI_ID = :p0", lpi)))
    End Sub

    <Fact>
    Public Sub UpdateAllAppliesOnlyTheFlaggedData()
        Dim lpn = NewLpn(U)
        Dim item = NewItem("SKU-" & U)
        Dim first = NewLpnItem(lpn, item, 3, "L1")
        Dim second = NewLpnItem(lpn, item, 4, "L2")
        ' Both rows first get serial KEEP, so the test can show that an "N" flag leaves a column
        ' as it was.
        Db("UPDATE TIN_LPNITEMS SET LPI_SERIAL = 'KEEP' WHERE LPI_ID IN (:p0, :p1)", first, second)
        ' The ids come as one comma-separated string. Flags and values come in pairs: Y with the
        ' lot, N with Nothing twice, Y with weight 3.5, and N with serial LOST.
        Service.TmtInventoryLpniItemsUpdateAll(first & "," & second, "tester", "Y", "LOT-" & U, "N", Nothing, "N", Nothing, "Y", 3.5D, "N", "LOST")
        ' A count of 2 means both rows took the new lot and weight, while the serial stayed KEEP
        ' instead of becoming LOST.
        Assert.Equal(2L, CLng(Db("SELECT count(*) FROM TIN_LPNITEMS WHERE LPI_ID IN (:p0, :p1) AND LPI_LOT = :p2 AND LPI_WEIGHT = 3.5 AND LPI_SERIAL = 'KEEP'",
                                first, second, "LOT-" & U)))
    End Sub

    <Fact>
    Public Sub QualityChangeOfPartSplitsTheItem()
        Dim lpn = NewLpn(U)
        Dim lpi = NewLpnItem(lpn, NewItem("SKU-" & U), 10)
        ' Moves 4 of the row's 10 units into quality state 2.
        Service.TinLpnitemsUpdateQuality(CStr(lpi), "2", 4D, "tester")
        ' In LPI_ID order, the original row keeps state 1 with 10 − 4 = 6 units, and a new, later
        ' row holds the 4 units in state 2.
        Assert.Equal("1:6,2:4", CStr(Db("SELECT string_agg(LPI_QA_STATE_ID || ':' || LPI_QTY, ',' ORDER BY LPI_ID) FROM TIN_LPNITEMS WHERE LPI_LPN_ID = :p0", lpn)))
    End Sub

    <Fact>
    Public Sub QualityChangeAboveTheAvailableQuantityIsRefused()
        Dim lpi = NewLpnItem(NewLpn(U), NewItem("SKU-" & U), 10)
        ' xUnit's Assert.Throws requires the exact type, so asking for 12 of 10 units must raise
        ' System.Exception itself, not a subclass.
        Dim ex = Assert.Throws(Of Exception)(Sub() Service.TinLpnitemsUpdateQuality(CStr(lpi), "2", 12D, "tester"))
        Assert.Contains("supera", ex.Message)
        ' After the refusal the row is still in state 1, so no partial split was left behind.
        Assert.Equal(1L, CLng(Db("SELECT LPI_QA_STATE_ID FROM TIN_LPNITEMS WHERE LPI_ID = :p0", lpi)))
    End Sub

    <Fact>
    Public Sub AdditionalFieldTakesAValueOfItsList()
        Dim lpi = NewLpnItem(NewLpn(U), NewItem("SKU-" & U), 1)
        Dim list = CLng(Db("INSERT INTO TMT_ITEMLISTS (ILS_OWNER_ID, ILS_NAME) VALUES (1, :p0) RETURNING ILS_ID", "Color " & U))
        Dim red = CLng(Db("INSERT INTO TMT_ITEMLIST_VALUES (ILV_OWNER_ID, ILV_LIST_ID, ILV_CODE, ILV_DESCRIPTION) VALUES (1, :p0, 'R', 'Rojo') RETURNING ILV_ID", list))
        Dim blue = CLng(Db("INSERT INTO TMT_ITEMLIST_VALUES (ILV_OWNER_ID, ILV_LIST_ID, ILV_CODE, ILV_DESCRIPTION) VALUES (1, :p0, 'A', 'Azul') RETURNING ILV_ID", list))
        ' LIF_FIELD_ID takes the list's id and LIF_VALUE the id of one of its values, starting
        ' with red.
        Dim field = CLng(Db("INSERT INTO TIN_LPNITEMS_FIELDS (LIF_LPNITEM_ID, LIF_FIELD_ID, LIF_VALUE) VALUES (:p0, :p1, :p2) RETURNING LIF_ID", lpi, list, red))
        Service.UpdateAdditionalField(field, blue, "tester")
        ' After the update the single field of the item reads back with the new value's
        ' description.
        Assert.Equal("Azul", Service.TinGetLpniItemsFields(lpi).Single().ILV_DESCRIPTION)
    End Sub

    <Fact>
    Public Sub LabelsComeInDplForEachItem()
        Dim item = NewItem("SKU-" & U)
        Dim first = NewLpnItem(NewLpn(U & "-1"), item, 7, "LOTE1")
        Dim second = NewLpnItem(NewLpn(U & "-2"), item, 9)
        ' The ids are sent second first, and the labels come back in that order: labels(0) is for
        ' LPN -2 and labels(1) for the LOTE1 item.
        Dim labels = Service.GetInventoryLabels(1, 1, second & "," & first)
        Assert.Equal(2, labels.Count)
        ' Each label starts with character 2 (STX) followed by "L", and ends with "E" and CRLF.
        Assert.StartsWith(ChrW(2) & "L", labels(0))
        Assert.Contains("LPN: " & U & "-2", labels(0))
        Assert.Contains("LOTE: LOTE1", labels(1))
        Assert.Contains("SKU: SKU-" & U, labels(1))
        Assert.EndsWith("E" & vbCrLf, labels(1))
    End Sub

    <Fact>
    Public Sub TrackingListsTheMovementsOfTheReasonsGiven()
        Dim item = NewItem("SKU-" & U)
        Dim lpn = NewLpn(U)
        Dim other = NewLpn(U & "-X")
        ' 10 units in, then 2 moved to the other LPN (RLC), then 4 out.
        Track("INB", #3/1/2024 8:00:00 AM#, lpn, item, 10, 0, lpn)
        Track("RLC", #3/2/2024 8:00:00 AM#, lpn, item, 2, lpn, other)
        Track("OUB", #3/3/2024 8:00:00 AM#, lpn, item, 4, lpn, 0)
        Dim count As Long
        ' The reasons go as a quoted, comma-separated SQL list that leaves out RLC. The call fills
        ' count by reference.
        Dim rows = Service.TinTrackingLpnGetQueryString(1, 1, Nothing, Nothing, U, Nothing, Nothing, Nothing, Nothing, "'INB', 'OUB'",
                                                        Nothing, Nothing, 0, Nothing, Nothing, Nothing, count, "TRL_QTY ASC", 0, 50)
        Assert.Equal(2L, count)
        ' Sorted by quantity ascending, OUB with 4 comes before INB with 10.
        Assert.Equal("OUB,INB", String.Join(",", rows.Rows.Cast(Of System.Data.DataRow)().Select(Function(r) CStr(r("TRL_REASON")))))
    End Sub

    <Fact>
    Public Sub BookingsAreListedWithinTheDates()
        Dim sku = "SKU-" & U
        Dim lpi = NewLpnItem(NewLpn(U), NewItem(sku), 10)
        Dim order = CLng(Db("INSERT INTO TOB_OUTBOUND_ORDERS (OBO_OWNER_ID, OBO_DEPOT_ID, OBO_ORDER) VALUES (1, 1, :p0) RETURNING OBO_ID", "PED-" & U))
        For Each bookedOn In {#3/1/2024 10:00:00 AM#, #3/5/2024 10:00:00 AM#, #3/9/2024 10:00:00 AM#}
            ' Three one-unit bookings, on 1, 5 and 9 March at 10:00, all on the same LPN item and
            ' order.
            Db("INSERT INTO TIN_LPN_BOOKINGS (LBK_OWNER_ID, LBK_DEPOT_ID, LBK_LPNITEM_ID, LBK_ORDER_ID, LBK_QTY, LBK_CREATED_ON) VALUES (1, 1, :p0, :p1, 1, :p2)", lpi, order, bookedOn)
        Next
        ' From 2 March to 9 March the 1 March booking drops out. The 9 March booking at 10:00
        ' stays although the end date is midnight, so the end day counts whole. Rows come newest
        ' first.
        Dim list = Service.VinLpnBookingsGetList(1, 1, sku, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, 0, Nothing, Nothing, Nothing, Nothing, Nothing,
                                                 #3/2/2024#, #3/9/2024#, 0, 0, Nothing)
        Assert.Equal(New Date() {#3/9/2024 10:00:00 AM#, #3/5/2024 10:00:00 AM#}, list.Select(Function(b) b.LBK_CREATED_ON).ToArray())
        ' The count call with the same filters agrees: 2.
        Assert.Equal(2, Service.VinLpnBookingsGetListCount(1, 1, sku, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, 0, Nothing, Nothing, Nothing, Nothing, Nothing,
                                                            #3/2/2024#, #3/9/2024#))
    End Sub

    <Fact>
    Public Sub MaterialTransactionsOfTheCheckedReasonsWithinTheDays()
        Dim item = NewItem("SKU-" & U)
        Dim lpn = NewLpn(U)
        ' Five movements at the edges of 2 to 3 March. An INB at 23:59 on 1 March, an INB and an
        ' RLC on 2 March, an OUB late on 3 March, and an OUB at midnight on 4 March.
        Track("INB", #3/1/2024 11:59:00 PM#, lpn, item, 1, 0, lpn)
        Track("INB", #3/2/2024 8:00:00 AM#, lpn, item, 2, 0, lpn)
        Track("RLC", #3/2/2024 9:00:00 AM#, lpn, item, 3, lpn, lpn)
        Track("OUB", #3/3/2024 9:30:00 PM#, lpn, item, 4, lpn, 0)
        Track("OUB", #3/4/2024#, lpn, item, 5, lpn, 0)
        ' As the form sends them: the pickers' days (.Date), the LPN box, Inbound and Outbound checked.
        Dim list = Service.VinLpnMaterialTransactionGetList(1, 1, U, Nothing, Nothing, #3/2/2024#, #3/3/2024#, Nothing,
                                                            True, False, False, False, True, False, False, False, False, False, False, False, False, False, False,
                                                            0, 50, "TRL_DATE_TRACKING DESC")
        ' 1 March 23:59 falls before the first day, RLC is not checked, 3 March 21:30 is inside
        ' the last day, and 4 March 00:00 falls after it. That leaves OUB 4 and INB 2, newest
        ' first.
        Assert.Equal("OUB:4,INB:2", String.Join(",", list.Select(Function(t) t.TRL_REASON & ":" & t.TRL_QTY.ToString("0"))))
        Assert.Equal(2, Service.VinLpnMaterialTransactionGetListCount(1, 1, U, Nothing, Nothing, #3/2/2024#, #3/3/2024#, Nothing,
                                                                      True, False, False, False, True, False, False, False, False, False, False, False, False, False, False))
    End Sub

    <Fact>
    Public Sub QualityStatesSumEachLpnsUnitsByState()
        Dim sku = "SKU-" & U
        Dim item = NewItem(sku)
        ' LPN A gets 10 units, and 4 of them move to quality state 2.
        Service.TinLpnitemsUpdateQuality(CStr(NewLpnItem(NewLpn(U & "-A"), item, 10)), "2", 4D, "tester")
        NewLpnItem(NewLpn(U & "-B"), item, 3)
        Dim rows = Service.QualityStatesGetList(1, 1, sku, Nothing, Nothing, Nothing, 0, 50, "MAI_SKU ASC")
        ' One row per LPN. Cutting U and its hyphen leaves the suffix: A has 6 unrestricted and 4
        ' in quality, and B has 3 and 0.
        Assert.Equal("A:6/4,B:3/0", String.Join(",", rows.OrderBy(Function(r) r.LPN_CODE).Select(Function(r) r.LPN_CODE.Substring(U.Length + 1) & ":" & r.UNRESTRICTED_QTY.Value.ToString("0") & "/" & r.QUALITY_QTY.Value.ToString("0"))))
        Assert.Equal(2, Service.QualityStatesGetListCount(1, 1, sku, Nothing, Nothing, Nothing))
    End Sub

End Class
