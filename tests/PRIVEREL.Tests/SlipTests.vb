''' <summary>
''' Slips that gave a wrong result, shown through the program's own classes as the
''' screens call them, no window opened: the item pricing search, the lines of an LPN setting and
''' step 2 of the import wizards. Each test makes its own owner and depot under a code of its own.
''' </summary>
Public Class SlipTests
    Private Const UserName As String = "developer"
    Private ReadOnly Service As New ServiceMain()
    Private ReadOnly Tag As String = Guid.NewGuid().ToString("N").Substring(0, 10).ToUpperInvariant()
    Private ReadOnly OwnerId As Long
    Private ReadOnly DepotId As Long

    Public Sub New()
        OwnerId = CLng(Db("INSERT INTO TMT_OWNERS (OWN_UID, OWN_NAME, OWN_STATE, OWN_CITY_ID, OWN_CODE) VALUES (:code, :code, 'A', 1, :code) RETURNING OWN_ID", "code", Tag))
        DepotId = CLng(Db("INSERT INTO TMT_DEPOTS (DPT_CODE, DPT_NAME, DPT_PLANT_ID, DPT_STATE) VALUES (:code, :code, 1, 'A') RETURNING DPT_ID", "code", Tag))
        Db("INSERT INTO TMT_OWNER_DEPOTS (ODP_OWNER_ID, ODP_DEPOT_ID) VALUES (:own, :dpt)", "own", OwnerId, "dpt", DepotId)
    End Sub

    ''' <summary>A batch of prices made as its form makes it; gives its ITPR_ID.</summary>
    Private Function NewPricing(Owner As Long, Description As String, Notes As String, Day As Date) As Long
        Dim id = Service.TmtItemPricingSequence()
        Service.TmtItemPricingInsert(New VMT_ITEM_PRICING_VO1 With {.ITPR_ID = id, .ITPR_OWNER_ID = Owner, .ITPR_DEPOT_ID = DepotId, .ITPR_DESCRIPTION = Description, .ITPR_NOTES = Notes, .ITPR_DATE = Day}, UserName)
        Return id
    End Function

    <Fact>
    Public Sub ItemPricingSearchUsesItsFieldsWithinOwnerAndDepot()
        Dim a = NewPricing(OwnerId, "Lista A " & Tag, "Nota " & Tag, Date.Today)
        Dim b = NewPricing(OwnerId, "Lista B " & Tag, "Otra", Date.Today.AddDays(-3))
        ' Another owner's batch at the same depot.
        NewPricing(1, "Lista C " & Tag, "Nota " & Tag, Date.Today)
        ' As the search sends the boxes: empty text, the state combo's value, the date or Nothing.
        Dim Found = Function(Description As String, Day As Date?, State As String, Notes As String) _
            String.Join(",", Service.TmtItemPricingGetList(OwnerId, DepotId, Description, Day, State, Notes, 0, 0, 0, Nothing).Select(Function(p) p.ITPR_ID).OrderBy(Function(i) i))

        Assert.Equal(a & "," & b, Found("", Nothing, Nothing, ""))
        Assert.Equal(CStr(a), Found("A " & Tag, Nothing, Nothing, ""))
        Assert.Equal(CStr(a), Found("", Nothing, Nothing, "Nota"))
        Assert.Equal(CStr(b), Found("", Date.Today.AddDays(-3), Nothing, ""))
        Assert.Equal(a & "," & b, Found("", Nothing, "PE", ""))
        Assert.Equal("", Found("", Nothing, "CO", ""))
        Assert.Equal(1, Service.TmtItemPricingGetListCount(OwnerId, DepotId, "A " & Tag, Nothing, Nothing, "", 0))
    End Sub

    <Fact>
    Public Sub SettingLineIsWrittenWhenAddedAndAFailedDeleteIsReported()
        Dim section = Db("INSERT INTO TLY_SECTIONS (SEC_CODE, SEC_DEPOT_ID, SEC_ORDER) VALUES (:code, :dpt, 1) RETURNING SEC_ID", "code", Tag, "dpt", DepotId)
        Dim lane = Db("INSERT INTO TLY_LANES (LAN_CODE, LAN_SECTION_ID, LAN_ORDER) VALUES (:code, :sec, 1) RETURNING LAN_ID", "code", Tag, "sec", section)
        ' A line's traffic area is found by its whole code, not by a longer code that holds it.
        For Each code In {"A" & Tag & "10", "A" & Tag & "1"}
            Db("INSERT INTO TLY_TRAFFIC_AREAS (TRA_CODE, TRA_SECTION_ID) VALUES (:code, :sec)", "code", code, "sec", section)
        Next
        Assert.Equal("A" & Tag & "1", CType(Service, IServiceMain).TlyTrafficAreasGetByCode(DepotId, "a" & Tag & "1").TRA_CODE)
        Dim rack = CLng(Db("INSERT INTO TLY_RACK_POSITIONS (RCP_LANE_ID, RCP_COLUMN, RCP_HEIGHT, RCP_CODE) VALUES (:lane, 1, 1, :code) RETURNING RCP_ID", "lane", lane, "code", "R" & Tag))
        Dim item = CLng(Db("INSERT INTO TMT_ITEMS (MAI_OWNER_ID, MAI_SKU, MAI_DESCRIPTION, MAI_ITEMTYPE_ID, MAI_PRICE, MAI_TAXES, MAI_UOM_HANDLING_ID, MAI_UOM_INBOUND_ID, MAI_UOM_OUTBOUND_ID, MAI_QA_STATE_DEFAULT) " &
                           "VALUES (:own, :sku, :sku, 1, 2, 19, 1, 1, 1, 1) RETURNING MAI_ID", "own", OwnerId, "sku", "S" & Tag))
        ' The item as the line dialogs look it up carries its tax rate, which the line's price with tax adds.
        Assert.Equal(19D, Service.VmtItemsGetList(OwnerId, "S" & Tag).MAI_TAXES)
        Dim id = Service.TinLpnSettingsSequence()
        Service.TinLpnSettingsInsert(New VIN_LPN_SETTINGS_VO1 With {.LST_ID = id, .LST_OWNER_ID = OwnerId, .LST_DEPOT_ID = DepotId, .LST_DOCUMENT = "NA-" & id, .LST_NOTES = Tag, .LST_DATE = Date.Today}, UserName)

        ' The settings form adds a line through the DAO on its own context and may be closed
        ' without Save.
        Dim line As New TIN_LPN_SETTINGSLINES With {.LSL_LPNSETTING_ID = id, .LSL_LPN_CODE = "L" & Tag, .LSL_LOCATION_TYPE = "RCP", .LSL_LOCATION_ID = rack,
            .LSL_ITEM_ID = item, .LSL_ITEM_PRICE = 2D, .LSL_ITEM_QA_STATE_ID = 1, .LSL_UOM_ID = 1, .LSL_QTY_BEFORE = 0D, .LSL_QTY = 3D, .LSL_QTY_AFTER = 3D}
        Using context As New InventoryContext()
            Call New TinLpnSettingsLinesDao(context).Create(line, UserName)
        End Using
        Assert.Equal(line.LSL_ID, Service.TinLpnSettingsLinesGetList(id, 0, 0, Nothing).Single().LSL_ID)

        Service.TinLpnSettingsLinesDeleteAll(CStr(line.LSL_ID), UserName)
        Assert.Empty(Service.TinLpnSettingsLinesGetList(id, 0, 0, Nothing))
        ' The line is gone, so deleting it again fails, and the form must not report success.
        Dim ex = Assert.Throws(Of Exception)(Sub() Service.TinLpnSettingsLinesDeleteAll(CStr(line.LSL_ID), UserName))
        Assert.Contains(CStr(line.LSL_ID), ex.Message)
    End Sub

    ''' <summary>
    ''' Writes a one-sheet workbook (sheet "Hoja1", every cell an inline string) to path: the first
    ''' row is the header.
    ''' </summary>
    Private Shared Sub NewWorkbook(Path As String, ParamArray Rows As String()())
        Const Main As String = "http://schemas.openxmlformats.org/spreadsheetml/2006/main"
        Const Rel As String = "http://schemas.openxmlformats.org/package/2006/relationships"
        Const Doc As String = "http://schemas.openxmlformats.org/officeDocument/2006/relationships"
        Dim sheet As New Text.StringBuilder("<worksheet xmlns=""" & Main & """><sheetData>")
        For r = 0 To Rows.Length - 1
            sheet.Append("<row r=""" & (r + 1) & """>")
            For c = 0 To Rows(r).Length - 1
                sheet.Append("<c r=""" & Chr(65 + c) & (r + 1) & """ t=""inlineStr""><is><t>" & Security.SecurityElement.Escape(Rows(r)(c)) & "</t></is></c>")
            Next
            sheet.Append("</row>")
        Next
        sheet.Append("</sheetData></worksheet>")
        Dim parts As New Dictionary(Of String, String) From {
            {"[Content_Types].xml", "<Types xmlns=""http://schemas.openxmlformats.org/package/2006/content-types""><Default Extension=""rels"" ContentType=""application/vnd.openxmlformats-package.relationships+xml""/><Default Extension=""xml"" ContentType=""application/xml""/>" &
                "<Override PartName=""/xl/workbook.xml"" ContentType=""application/vnd.openxmlformats-officedocument.spreadsheetml.sheet.main+xml""/><Override PartName=""/xl/worksheets/sheet1.xml"" ContentType=""application/vnd.openxmlformats-officedocument.spreadsheetml.worksheet+xml""/></Types>"},
            {"_rels/.rels", "<Relationships xmlns=""" & Rel & """><Relationship Id=""rId1"" Type=""" & Doc & "/officeDocument"" Target=""xl/workbook.xml""/></Relationships>"},
            {"xl/workbook.xml", "<workbook xmlns=""" & Main & """ xmlns:r=""" & Doc & """><sheets><sheet name=""Hoja1"" sheetId=""1"" r:id=""rId1""/></sheets></workbook>"},
            {"xl/_rels/workbook.xml.rels", "<Relationships xmlns=""" & Rel & """><Relationship Id=""rId1"" Type=""" & Doc & "/worksheet"" Target=""worksheets/sheet1.xml""/></Relationships>"},
            {"xl/worksheets/sheet1.xml", sheet.ToString()}}
        Using file = IO.File.Create(Path), zip As New IO.Compression.ZipArchive(file, IO.Compression.ZipArchiveMode.Create)
            For Each part In parts
                Using w As New IO.StreamWriter(zip.CreateEntry(part.Key).Open())
                    w.Write(part.Value)
                End Using
            Next
        End Using
    End Sub

    <Fact>
    Public Sub WizardStep2ReadsUpperCaseExtensionsAndRelocateRowsFitTheirHeader()
        Dim ctx As New SWSecure.SecurityContext()
        ctx.Login(UserName, "dev++", Nothing, Nothing, New SWSecure.TMT_DEPOTS With {.DPT_ID = DepotId}, New SWSecure.TMT_OWNERS With {.OWN_ID = OwnerId}, "")
        Dim book = IO.Path.Combine(IO.Path.GetTempPath(), "SLIP" & Tag & ".XLSX")
        NewWorkbook(book, {"LRLD_LPN_CODE", "LRLD_LOCATION"}, {"L" & Tag, "R" & Tag})
        ' Step 1 hands on the extension as the file name has it.
        Dim parametros As New Hashtable From {{"tipoArchivo", "XLSX"}, {"archivo", book}, {"hoja", "Hoja1$"}}
        Try
            For Each form2 As Object In New Object() {New InterfaceLpnTransferForm2(ctx, "0"), New InterfaceItemPricingForm2(ctx, "0", 1), New InterfaceReplenishLabelsForm2(ctx, "0")}
                Using CType(form2, IDisposable)
                    form2.Initialize(ctx, parametros)
                    Assert.Equal(1, CType(form2.t, DataTable).Rows.Count)
                End Using
            Next
            Using relocate As New InterfaceLpnRelocateForm2(ctx, "0")
                relocate.Initialize(ctx, parametros)
                ' One field per header name (lpn_relocate.ctl loads them in this order), the user last.
                Dim csv = IO.File.ReadAllLines(IO.Directory.GetCurrentDirectory() & "\Temp\lpn_relocate_" & relocate.UId & ".csv")
                Assert.Equal("LRLD_PROCESS_ID;LRLD_OWNER_ID;LRLD_DEPOT_ID;LRLD_LINE_IDX;LRLD_LPN_CODE;LRLD_LOCATION;LRLD_CREATED_BY", csv(0))
                Assert.Equal(String.Join(";", relocate.UId, OwnerId, DepotId, 1, "L" & Tag, "R" & Tag, UserName) & ";", csv(1))
            End Using
        Finally
            IO.File.Delete(book)
        End Try
    End Sub

End Class
