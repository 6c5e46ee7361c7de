''' <summary>
''' Picks several stock lines for an LPN setting ("Buscar y Seleccionar" of the setting's lines):
''' the LPN items of the owner and depot, searched by LPN, SKU, description and location, are
''' added to a list where the quantity to adjust is typed. Each picked line carries its stock as
''' the quantity before; after is before plus the quantity.
''' </summary>
Public Class FindSelectLpnSettingsLinesForm

    ''' <summary>
    ''' Its Owner and Depot scope the stock search, and its Owner is also used for the tax lookup in
    ''' BtnSelect_Click.
    ''' </summary>
    Private ctx As SWSecure.SecurityContext
    ''' <summary>
    ''' The picked lines in the order they were added. This list is what ShowDialog returns, and the
    ''' second grid is rebound from it after every change.
    ''' </summary>
    Private l As New List(Of VIN_LPN_SETTINGSLINES_VO1)
    Private service As IServiceMain = New ServiceMain()
    ''' <summary>
    ''' Page size. CurrentIndex is the zero-based offset of the current page, and EstimatedRowCount
    ''' stays -1 until the first search.
    ''' </summary>
    Private Range As Long = 100
    Private CurrentIndex As Long = 0
    Private EstimatedRowCount As Long = -1
    ''' <summary>
    ''' Loaded once on Load. ToLine falls back to the row's UOM_CODE when this list is Nothing or
    ''' has no matching unit.
    ''' </summary>
    Private Uoms As List(Of TIN_UOMS)
    ''' <summary>
    ''' The picked lines by LPN item id, so the same stock line is never added twice.
    ''' </summary>
    Private hItems As New Hashtable

    ''' <summary>
    ''' SetResources must come after InitializeComponent because it writes the captions of the
    ''' designer's controls.
    ''' </summary>
    Public Sub New(ByRef _ctx As SWSecure.SecurityContext)
        InitializeComponent()
        ctx = _ctx
        SetResources()
    End Sub

    Private Sub FindSelectLpnSettingsLinesForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            LblRange.Text = ""
            ' If this call throws, the catch skips the grid binding below, so the grids stay
            ' without columns.
            Uoms = service.TinUomsGetCList()
            ' Binding empty lists creates the grid columns, which the style methods then set up.
            DataGridView1.DataSource = New List(Of VIN_LPN_SETTINGSLINES_VO1)
            ApplyCustomStyleDG1()
            DgvAddedItem.DataSource = New List(Of VIN_LPN_SETTINGSLINES_VO1)
            ApplyCustomStyleDG2()
            TxtLpn.Focus()
        Catch ex As Exception
            CCLUtilidades.ShowError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Every caption comes from the language resource file, and a key missing from it gives Nothing
    ''' as the text.
    ''' </summary>
    Private Sub SetResources()
        Using rm As New Resources.ResXResourceSet(My.Resources.langFile)
            Text = rm.GetString("VinLpnSettingsLinesFindTitle")
            LblTitle.Text = rm.GetString("VinLpnSettingsLinesFindTitle")
            BtnSearch.Text = rm.GetString("AppSearchBtn")
            BtnSelect.Text = rm.GetString("AppSelectBtn")
            BtnCancel.Text = rm.GetString("AppCancelBtn")
            BtnAdd.Text = rm.GetString("AppAddToListBtn")
            BtnDeleted.Text = rm.GetString("AppDeleteBtn")

            LblLpn.Text = rm.GetString("AppLpnLbl")
            LblSku.Text = rm.GetString("AppSkuLbl")
            LblDescription.Text = rm.GetString("AppDescriptionLbl")
            LblLocation.Text = rm.GetString("AppLocationLbl")
            LblItemToList.Text = rm.GetString("ItemToListLbl")
            LblTotal.Text = rm.GetString("AppQtyLbl")
            LblPathMenu.Text = rm.GetString("VinLpnSettingsLinesFindPathMenuLbl")
        End Using
    End Sub

    ''' <summary>
    ''' Blank filters are sent as Nothing, which the LPN items query reads as no filter.
    ''' </summary>
    Private Function Filter(Box As TextBox) As String
        ' For example, "  A12 " is sent as "A12" and "   " is sent as Nothing.
        If Box.Text.Trim = String.Empty Then Return Nothing
        Return Box.Text.Trim
    End Function

    ''' <summary>
    ''' A row of the LPN items query as a setting line, with its stock as the quantity before.
    ''' </summary>
    Private Function ToLine(r As DataRow) As VIN_LPN_SETTINGSLINES_VO1
        ' The nullable columns are checked with IsDBNull before conversion. LPI_ID, LPN_ID,
        ' MAI_ID, QST_ID, UOM_ID and LPI_EACH_QTY are converted directly, so a null in any of them
        ' throws and ends Search through its catch.
        Dim Line As New VIN_LPN_SETTINGSLINES_VO1
        Line.LSL_LPNITEM_ID = CLng(r("LPI_ID"))
        Line.LSL_LPN_ID = CLng(r("LPN_ID"))
        Line.LSL_LPN_CODE = r("LPN_CODE").ToString
        Line.LSL_LOCATION_TYPE = r("LPN_LOCATION_TYPE").ToString
        If Not IsDBNull(r("LPN_LOCATION_ID")) Then Line.LSL_LOCATION_ID = CLng(r("LPN_LOCATION_ID"))
        Line.LSL_LOCATION = r("LPN_LOCATION").ToString
        Line.LSL_ITEM_ID = CLng(r("MAI_ID"))
        Line.LSL_ITEM_SKU = r("MAI_SKU").ToString
        Line.LSL_ITEM_DESCRIPTION = r("MAI_DESCRIPTION").ToString
        If Not IsDBNull(r("MAI_PRICE")) Then Line.LSL_ITEM_PRICE = CDec(r("MAI_PRICE"))
        Line.LSL_ITEM_QA_STATE_ID = CLng(r("QST_ID"))
        Line.LSL_ITEM_QA_STATE_NAME = r("QST_NAME").ToString
        If Not IsDBNull(r("LPI_LOT")) Then Line.LSL_ITEM_LOT = r("LPI_LOT").ToString
        If Not IsDBNull(r("LPI_CREATED_DATE")) Then Line.LSL_ITEM_CREATED_DATE = CDate(r("LPI_CREATED_DATE"))
        If Not IsDBNull(r("LPI_EXPIRY_DATE")) Then Line.LSL_ITEM_EXPIRY_DATE = CDate(r("LPI_EXPIRY_DATE"))
        If Not IsDBNull(r("LPI_SERIAL")) Then Line.LSL_ITEM_SERIAL = r("LPI_SERIAL").ToString
        If Not IsDBNull(r("LPI_WEIGHT")) Then Line.LSL_ITEM_WEIGHT = CDec(r("LPI_WEIGHT"))
        If Not IsDBNull(r("MAI_PACKAGING")) Then Line.LSL_PACKAGING = CDec(r("MAI_PACKAGING"))
        Line.LSL_UOM_ID = CLng(r("UOM_ID"))
        Dim Uom As TIN_UOMS = Nothing
        If Uoms IsNot Nothing Then Uom = Uoms.Find(Function(u) u.UOM_ID = Line.LSL_UOM_ID)
        ' For example, a row whose UOM_ID is not in Uoms shows its UOM_CODE text instead of a
        ' description.
        Line.LSL_UOM_DESCRIPTION = If(Uom Is Nothing, r("UOM_CODE").ToString, Uom.UOM_DESCRIPTION)
        Line.LSL_QTY_BEFORE = CDec(r("LPI_EACH_QTY"))
        ' After equals before until BtnSelect_Click adds the typed quantity. For example, a stock
        ' of 40 shows 40 here.
        Line.LSL_QTY_AFTER = Line.LSL_QTY_BEFORE
        Return Line
    End Function

    ''' <summary>
    ''' Loads the page that starts at CurrentIndex and holds at most Range rows. Callers set
    ''' CurrentIndex before calling.
    ''' </summary>
    Private Sub Search()
        Try
            Cursor = Cursors.WaitCursor
            ' The button is disabled so the search cannot start again while the call runs. Finally
            ' enables it again even after an error.
            BtnSearch.Enabled = False

            ' Rows are sorted by LPN_CODE ascending. The returned table holds the query key under
            ' "1", which TmtInventoryGetQueryResultSet turns into rows, and the total match count
            ' under "2".
            Dim Results As Hashtable = service.TmtInventoryGetLpnitemsQueryString(ctx.Owner.OWN_ID, ctx.Depot.DPT_ID, 1, "LPN_CODE ASC",
                                                                                    CurrentIndex, Range, Filter(TxtLpn), Filter(TxtSku), Nothing,
                                                                                    Nothing, Nothing, Filter(TxtDescription), Nothing, Filter(TxtLocation))
            Dim Found As New List(Of VIN_LPN_SETTINGSLINES_VO1)
            For Each r As DataRow In service.TmtInventoryGetQueryResultSet(CStr(Results("1"))).Rows
                Found.Add(ToLine(r))
            Next
            ' A new list makes new columns, so they are styled again.
            DataGridView1.DataSource = Found
            ApplyCustomStyleDG1()
            ' If fetching the rows throws, this line is skipped, so the old count and the old
            ' button states stay.
            EstimatedRowCount = CLng(Results("2"))

            BtnRefresh.Enabled = EstimatedRowCount <> 0
            BtnPreviousRange.Enabled = CurrentIndex <> 0
            BtnNextRange.Enabled = EstimatedRowCount > (CurrentIndex + Range)
            ' For example, CurrentIndex 100 with 250 matches shows "101-200 … 250", with Previous
            ' and Next both enabled. No matches shows "0-0 … 0".
            LblRange.Text = String.Format("{0}-{1} {2} {3}", If(EstimatedRowCount = 0, 0, CurrentIndex + 1), Math.Min(CurrentIndex + Range, EstimatedRowCount), Util.GetResxMessage("TmtItemsVo1RangeLbl"), EstimatedRowCount)
        Catch ex As Exception
            CCLUtilidades.ShowError(ex)
        Finally
            BtnSearch.Enabled = True
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub ApplyCustomStyleDG(Dgv As DataGridView)
        ' Every bound column is hidden first, so only the ten columns styled below by name are set
        ' up.
        For Each col As DataGridViewColumn In Dgv.Columns
            col.Visible = False
        Next
        Using rm As New Resources.ResXResourceSet(My.Resources.langFile)
            Util.ApplyCustomStyleDColumn(Dgv, "LSL_LPN_CODE", rm.GetString("AppLpnLbl"), 90, 1)
            Util.ApplyCustomStyleDColumn(Dgv, "LSL_LOCATION", rm.GetString("AppLocationLbl"), 90, 2)
            Util.ApplyCustomStyleDColumn(Dgv, "LSL_ITEM_SKU", rm.GetString("AppSkuLbl"), 80, 3)
            Util.ApplyCustomStyleDColumn(Dgv, "LSL_ITEM_DESCRIPTION", rm.GetString("AppDescriptionLbl"), 180, 4)
            Util.ApplyCustomStyleDColumn(Dgv, "LSL_ITEM_QA_STATE_NAME", rm.GetString("AppQaStateLbl"), 90, 5)
            Util.ApplyCustomStyleDColumn(Dgv, "LSL_ITEM_LOT", rm.GetString("AppLotLbl"), 70, 6)
            Util.ApplyCustomStyleDColumn(Dgv, "LSL_ITEM_EXPIRY_DATE", rm.GetString("AppExpiryDateLbl"), 90, 7)
            Util.ApplyCustomStyleDColumn(Dgv, "LSL_ITEM_SERIAL", rm.GetString("AppSerialLbl"), 70, 8)
            Util.ApplyCustomStyleDColumn(Dgv, "LSL_QTY_BEFORE", rm.GetString("AppQtyBeforeLbl"), 80, 9)
            Util.ApplyCustomStyleDColumn(Dgv, "LSL_UOM_DESCRIPTION", rm.GetString("AppUomLbl"), 80, 10)
        End Using
    End Sub

    Private Sub ApplyCustomStyleDG1()
        ' Read-only rows with full-row selection make SelectedRows hand whole lines to
        ' AddItemToList.
        DataGridView1.ReadOnly = True
        DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        ApplyCustomStyleDG(DataGridView1)
    End Sub

    ''' <summary>
    ''' The picked lines, where only the quantity to adjust is typed.
    ''' </summary>
    Private Sub ApplyCustomStyleDG2()
        ' No blank new row is offered, so the grid holds only picked lines.
        DgvAddedItem.AllowUserToAddRows = False
        ApplyCustomStyleDG(DgvAddedItem)
        ' Only this grid gets the editable quantity column, tinted so it stands out from the
        ' read-only columns.
        Util.ApplyCustomStyleDColumn(DgvAddedItem, "LSL_QTY", Util.GetResxMessage("AppQtyLbl"), 80, 11, False, Color.PaleGoldenrod)
    End Sub

    ''' <summary>
    ''' Returns the picked lines however the dialog was closed; Seleccionar closes it with OK.
    ''' </summary>
    Public Shadows Function ShowDialog() As List(Of VIN_LPN_SETTINGSLINES_VO1)
        ' The dialog result is ignored; the return value depends only on l.
        MyBase.ShowDialog()
        Return l
    End Function

    ''' <summary>
    ''' Sums the quantities typed in the list.
    ''' </summary>
    Private Sub CountQty()
        ' For example, two lines with quantities 5 and 3 show a total of 8.
        LblTotalValue.Text = CStr(l.Sum(Function(x) x.LSL_QTY))
        TlsAddToList.Text = Util.GetResxMessage("AppRowCountLbl") & CStr(l.Count)
    End Sub

    Private Sub AddItemToList()
        ' Only rows of the page on show can be selected, but lines picked from earlier pages stay
        ' in l.
        For Each row As DataGridViewRow In DataGridView1.SelectedRows
            Dim Line As VIN_LPN_SETTINGSLINES_VO1 = row.DataBoundItem
            If Not hItems.Contains(Line.LSL_LPNITEM_ID) Then
                l.Add(Line)
                hItems.Add(Line.LSL_LPNITEM_ID, Line)
            End If
        Next
        ' Rebinding to a new array shows the current l. The new columns are then styled again, and
        ' DataSourceChanged updates the Select button.
        DgvAddedItem.DataSource = l.ToArray()
        ApplyCustomStyleDG2()
        CountQty()
    End Sub

    Private Sub BtnAdd_Click(sender As Object, e As EventArgs) Handles BtnAdd.Click
        AddItemToList()
    End Sub

    Private Sub DataGridView1_DoubleClick(sender As Object, e As EventArgs) Handles DataGridView1.DoubleClick
        AddItemToList()
    End Sub

    Private Sub BtnDeleted_Click(sender As Object, e As EventArgs) Handles BtnDeleted.Click
        For Each r As DataGridViewRow In DgvAddedItem.SelectedRows
            Dim Line As VIN_LPN_SETTINGSLINES_VO1 = r.DataBoundItem
            ' The key and the line are removed together so the same stock line can be picked again
            ' later.
            hItems.Remove(Line.LSL_LPNITEM_ID)
            l.Remove(Line)
        Next
        DgvAddedItem.DataSource = l.ToArray()
        ApplyCustomStyleDG2()
        CountQty()
    End Sub

    Private Sub DgvAddedItem_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DgvAddedItem.CellValueChanged
        ' Runs after each committed edit, so the total follows the typed quantities.
        CountQty()
    End Sub

    Private Sub DgvAddedItem_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DgvAddedItem.DataError
        MessageBox.Show(Util.GetResxMessage("TibInboundDgvNumberError"), Util.GetResxMessage("AppMsgBoxAlertTitle"), MessageBoxButtons.OK)
    End Sub

    Private Sub DgvAddedItem_DataSourceChanged(sender As Object, e As EventArgs) Handles DgvAddedItem.DataSourceChanged
        ' Select is enabled only while at least one line is picked. This runs on every rebind.
        BtnSelect.Enabled = l.Count > 0
    End Sub

    ''' <summary>
    ''' The typed quantity is added to the stock before to give the quantity after, and each line
    ''' takes its item's tax rate.
    ''' </summary>
    Private Sub BtnSelect_Click(sender As Object, e As EventArgs) Handles BtnSelect.Click
        ' EndEdit commits a quantity still being typed, so the loop below sees it.
        DgvAddedItem.EndEdit()
        For Each Line As VIN_LPN_SETTINGSLINES_VO1 In l
            ' For example, a stock of 40 and a typed quantity of 5 give 45 after.
            Line.LSL_QTY_AFTER = Line.LSL_QTY_BEFORE + Line.LSL_QTY
            ' One service call per line, looked up by the owner and the line's SKU.
            Line.LSL_TAXES = service.VmtItemsGetList(ctx.Owner.OWN_ID, Line.LSL_ITEM_SKU).MAI_TAXES
        Next
        DialogResult = DialogResult.OK
        Close()
    End Sub

    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click
        ' No DialogResult is set here, yet ShowDialog still returns whatever lines were picked.
        Close()
    End Sub

    Private Sub BtnSearch_Click(sender As Object, e As EventArgs) Handles BtnSearch.Click
        ' A new search always starts at the first page.
        CurrentIndex = 0
        Search()
    End Sub

    Private Sub BtnRefresh_Click(sender As Object, e As EventArgs) Handles BtnRefresh.Click
        ' Reruns the same page with the current filters, and does nothing after a search that
        ' found no rows.
        If EstimatedRowCount = 0 Then Exit Sub
        Search()
    End Sub

    Private Sub BtnPreviousRange_Click(sender As Object, e As EventArgs) Handles BtnPreviousRange.Click
        ' Steps back one page, and never below 0. For example, 100 goes to 0 and 0 stays 0.
        CurrentIndex = Math.Max(0, CurrentIndex - Range)
        Search()
    End Sub

    Private Sub BtnNextRange_Click(sender As Object, e As EventArgs) Handles BtnNextRange.Click
        ' Steps forward only while rows remain beyond this page. For example, with 250 matches 100
        ' goes to 200, and 200 stays 200 because 300 is not below 250.
        If CurrentIndex + Range < EstimatedRowCount Then CurrentIndex += Range
        Search()
    End Sub

    Private Sub Txt_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtLpn.KeyUp, TxtSku.KeyUp, TxtDescription.KeyUp, TxtLocation.KeyUp
        ' Enter in any of the four filter boxes runs a new search from the first page.
        If e.KeyCode = Keys.Enter Then
            CurrentIndex = 0
            Search()
        End If
    End Sub
End Class
