Imports CCLControls
Imports SWSecure

''' <summary>
''' Read-only query of the inventory bookings (reservations of LPN items for orders) of the
''' session's owner and depot, paged in the grid.
''' </summary>
Public Class QueryVinLpnBookingsForm
    Implements CCLIDatagridControl

    ''' <summary>
    ''' Security context handed in by the constructor; its Owner.OWN_ID and Depot.DPT_ID are read on
    ''' every search, so list and count are always scoped to that owner and depot.
    ''' </summary>
    Private ctx As SecurityContext
    ''' <summary>
    ''' Service used for both the page of rows and the total count in LoadDatos; the constructor
    ''' creates it, one per form.
    ''' </summary>
    Private service As IServiceMain

    ''' <summary>
    ''' The context is stored as given and only read later. The caller must have its Owner and Depot
    ''' set before the first search, or LoadDatos fails and shows the error.
    ''' </summary>
    Public Sub New(ByRef _ctx As SecurityContext)
        ' Llamada necesaria para el diseñador.
        InitializeComponent()
        Me.WindowState = FormWindowState.Maximized

        ctx = _ctx
        service = New ServiceMain()
        ' SetResources runs after InitializeComponent because it writes to the labels the designer
        ' creates there. Called earlier, those controls would still be Nothing.
        SetResources()
    End Sub

    Private Sub QueryVinLpnBookingsForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            ' Only the grid columns are prepared on load; no search runs here, so the grid stays
            ' empty until the user presses the button or Enter.
            TxtSku.Focus()
            LoadColumnas()
            ' Both this call and the next have empty bodies in this form. Any error from the
            ' column setup is caught inside LoadColumnas itself.
            LoadDetalleColumnasTipoComboBox()
            LoadBotonesPersonalizados()
        Catch ex As Exception
            CCLUtilidades.ShowError(ex)
        End Try
    End Sub

    Private Sub SetResources()
        ' The set is disposed at the end of the block. GetString gives Nothing for a missing key,
        ' which leaves that label blank instead of raising an error.
        Using langFile As Resources.ResXResourceSet = New Resources.ResXResourceSet(My.Resources.Resources.langFile)
            BtnSearch.Text = langFile.GetString("AppSearchBtn")
            LblSku.Text = langFile.GetString("AppMaiSkuLbl")
            LblDescription.Text = langFile.GetString("AppMaiDescriptionLbl")
            LblLpn.Text = langFile.GetString("AppLpnLbl")
            LblQty.Text = langFile.GetString("AppQtyLbl")
            LblUom.Text = langFile.GetString("AppUomDescriptionLbl")
            LblLot.Text = langFile.GetString("AppLotLbl")
            LblExpiryDate.Text = langFile.GetString("AppExpiryDateLbl")
            LblState.Text = langFile.GetString("AppStateLbl")
            GrpDates.Text = langFile.GetString("AppFilterDateLbl")
            LblStartDate.Text = langFile.GetString("AppDateStartLbl")
            LblEndDate.Text = langFile.GetString("AppDateEndLbl")
        End Using
        ' The caption copies LblTitle, which this method does not set from the language file, so
        ' the window shows the designer text of that label.
        Me.Text = LblTitle.Text
    End Sub

    Private Sub ChkDates_CheckedChanged(sender As Object, e As EventArgs) Handles ChkDates.CheckedChanged
        ' The pickers are usable only while the box is checked, matching LoadDatos, which reads
        ' them only in that case.
        DtpStartDate.Enabled = ChkDates.Checked
        DtpEndDate.Enabled = ChkDates.Checked
    End Sub

    Public Sub LoadBotonesPersonalizados() Implements CCLIDatagridControl.LoadBotonesPersonalizados
    End Sub

    Public Sub LoadColumnas() Implements CCLIDatagridControl.LoadColumnas
        Try
            ' Each call adds one column. The first argument is the field name of the rows, the
            ' same name the default sort "LBK_CREATED_ON DESC" in LoadDatos uses. This header is a
            ' fixed Spanish text, and the format shows day, month, year and 24-hour time.
            DatagridControlCCL1.AgregarColumnas("LBK_CREATED_ON", "Fecha de reserva", True, GetType(Date), CCLControls.Controls.TipoCampoDataGridView.ColumnaDeTexto, True, True, True, CCLControls.Controls.TipoOrden.Descendente, True, True, 120, CCLControls.Controls.TipoDeLetra.Normal, 0, False, False, "A", "I", "dd/MM/yyyy HH:mm", False, CCLControls.Controls.CCLBoolean.Si, "", False, False, Nothing)
            DatagridControlCCL1.AgregarColumnas("MAI_SKU", Util.GetResxMessage("AppMaiSkuLbl"), True, GetType(String), CCLControls.Controls.TipoCampoDataGridView.ColumnaDeTexto, True, True, True, CCLControls.Controls.TipoOrden.Ascendente, True, True, 80, CCLControls.Controls.TipoDeLetra.Normal, 0, False, False, "A", "I", "", False, CCLControls.Controls.CCLBoolean.Si, "", False, False, Nothing)
            DatagridControlCCL1.AgregarColumnas("MAI_DESCRIPTION", Util.GetResxMessage("AppMaiDescriptionLbl"), True, GetType(String), CCLControls.Controls.TipoCampoDataGridView.ColumnaDeTexto, True, True, True, CCLControls.Controls.TipoOrden.Ascendente, True, True, 180, CCLControls.Controls.TipoDeLetra.Normal, 0, False, False, "A", "I", "", False, CCLControls.Controls.CCLBoolean.Si, "", False, False, Nothing)
            DatagridControlCCL1.AgregarColumnas("LPN_CODE", Util.GetResxMessage("AppLpnLbl"), True, GetType(String), CCLControls.Controls.TipoCampoDataGridView.ColumnaDeTexto, True, True, True, CCLControls.Controls.TipoOrden.Ascendente, True, True, 90, CCLControls.Controls.TipoDeLetra.Normal, 0, False, False, "A", "I", "", False, CCLControls.Controls.CCLBoolean.Si, "", False, False, Nothing)
            DatagridControlCCL1.AgregarColumnas("LPN_LOCATION", Util.GetResxMessage("AppLocationLbl"), True, GetType(String), CCLControls.Controls.TipoCampoDataGridView.ColumnaDeTexto, True, True, True, CCLControls.Controls.TipoOrden.Ascendente, True, True, 90, CCLControls.Controls.TipoDeLetra.Normal, 0, False, False, "A", "I", "", False, CCLControls.Controls.CCLBoolean.Si, "", False, False, Nothing)
            ' The headers of this column and of the order2, purchase order, invoice, tracking and
            ' rule columns take the text of form labels. SetResources does not set those labels,
            ' so the headers keep their designer text.
            DatagridControlCCL1.AgregarColumnas("OBO_ORDER", LblOrder.Text, True, GetType(String), CCLControls.Controls.TipoCampoDataGridView.ColumnaDeTexto, True, True, True, CCLControls.Controls.TipoOrden.Ascendente, True, True, 90, CCLControls.Controls.TipoDeLetra.Normal, 0, False, False, "A", "I", "", False, CCLControls.Controls.CCLBoolean.Si, "", False, False, Nothing)
            DatagridControlCCL1.AgregarColumnas("OBO_ORDER2", LblOrder2.Text, True, GetType(String), CCLControls.Controls.TipoCampoDataGridView.ColumnaDeTexto, True, True, True, CCLControls.Controls.TipoOrden.Ascendente, True, True, 90, CCLControls.Controls.TipoDeLetra.Normal, 0, False, False, "A", "I", "", False, CCLControls.Controls.CCLBoolean.Si, "", False, False, Nothing)
            DatagridControlCCL1.AgregarColumnas("OBO_PURCHASE_ORDER", LblPurchaseOrder.Text, True, GetType(String), CCLControls.Controls.TipoCampoDataGridView.ColumnaDeTexto, True, True, True, CCLControls.Controls.TipoOrden.Ascendente, True, True, 90, CCLControls.Controls.TipoDeLetra.Normal, 0, False, False, "A", "I", "", False, CCLControls.Controls.CCLBoolean.Si, "", False, False, Nothing)
            DatagridControlCCL1.AgregarColumnas("OBO_INVOICE", LblInvoice.Text, True, GetType(String), CCLControls.Controls.TipoCampoDataGridView.ColumnaDeTexto, True, True, True, CCLControls.Controls.TipoOrden.Ascendente, True, True, 90, CCLControls.Controls.TipoDeLetra.Normal, 0, False, False, "A", "I", "", False, CCLControls.Controls.CCLBoolean.Si, "", False, False, Nothing)
            DatagridControlCCL1.AgregarColumnas("OBO_TRACKING_NUMBER", LblTrackingNumber.Text, True, GetType(String), CCLControls.Controls.TipoCampoDataGridView.ColumnaDeTexto, True, True, True, CCLControls.Controls.TipoOrden.Ascendente, True, True, 90, CCLControls.Controls.TipoDeLetra.Normal, 0, False, False, "A", "I", "", False, CCLControls.Controls.CCLBoolean.Si, "", False, False, Nothing)
            ' The second fixed-text date column, the order's creation date, uses the same
            ' day-month-year-time format, 110 wide.
            DatagridControlCCL1.AgregarColumnas("OBO_CREATED_ON", "Fecha del pedido", True, GetType(Date), CCLControls.Controls.TipoCampoDataGridView.ColumnaDeTexto, True, True, True, CCLControls.Controls.TipoOrden.Descendente, True, True, 110, CCLControls.Controls.TipoDeLetra.Normal, 0, False, False, "A", "I", "dd/MM/yyyy HH:mm", False, CCLControls.Controls.CCLBoolean.Si, "", False, False, Nothing)
            ' Declared as Decimal so the quantity sorts as a number; as text, "10" would sort
            ' before "9".
            DatagridControlCCL1.AgregarColumnas("LBK_QTY", Util.GetResxMessage("AppQtyLbl"), True, GetType(Decimal), CCLControls.Controls.TipoCampoDataGridView.ColumnaDeTexto, True, True, True, CCLControls.Controls.TipoOrden.Descendente, True, True, 70, CCLControls.Controls.TipoDeLetra.Normal, 0, False, False, "A", "I", "", False, CCLControls.Controls.CCLBoolean.Si, "", False, False, Nothing)
            DatagridControlCCL1.AgregarColumnas("UOM_DESCRIPTION", Util.GetResxMessage("AppUomDescriptionLbl"), True, GetType(String), CCLControls.Controls.TipoCampoDataGridView.ColumnaDeTexto, True, True, True, CCLControls.Controls.TipoOrden.Ascendente, True, True, 90, CCLControls.Controls.TipoDeLetra.Normal, 0, False, False, "A", "I", "", False, CCLControls.Controls.CCLBoolean.Si, "", False, False, Nothing)
            DatagridControlCCL1.AgregarColumnas("LPI_LOT", Util.GetResxMessage("AppLotLbl"), True, GetType(String), CCLControls.Controls.TipoCampoDataGridView.ColumnaDeTexto, True, True, True, CCLControls.Controls.TipoOrden.Ascendente, True, True, 80, CCLControls.Controls.TipoDeLetra.Normal, 0, False, False, "A", "I", "", False, CCLControls.Controls.CCLBoolean.Si, "", False, False, Nothing)
            ' The expiry date format has no time part, unlike the two creation dates above.
            DatagridControlCCL1.AgregarColumnas("LPI_EXPIRY_DATE", Util.GetResxMessage("AppExpiryDateLbl"), True, GetType(Date), CCLControls.Controls.TipoCampoDataGridView.ColumnaDeTexto, True, True, True, CCLControls.Controls.TipoOrden.Ascendente, True, True, 100, CCLControls.Controls.TipoDeLetra.Normal, 0, False, False, "A", "I", "dd/MM/yyyy", False, CCLControls.Controls.CCLBoolean.Si, "", False, False, Nothing)
            DatagridControlCCL1.AgregarColumnas("RUL_NAME", LblRule.Text, True, GetType(String), CCLControls.Controls.TipoCampoDataGridView.ColumnaDeTexto, True, True, True, CCLControls.Controls.TipoOrden.Ascendente, True, True, 100, CCLControls.Controls.TipoDeLetra.Normal, 0, False, False, "A", "I", "", False, CCLControls.Controls.CCLBoolean.Si, "", False, False, Nothing)
            DatagridControlCCL1.AgregarColumnas("LBK_STATE", Util.GetResxMessage("AppStateLbl"), True, GetType(String), CCLControls.Controls.TipoCampoDataGridView.ColumnaDeTexto, True, True, True, CCLControls.Controls.TipoOrden.Ascendente, True, True, 60, CCLControls.Controls.TipoDeLetra.Normal, 0, False, False, "A", "I", "", False, CCLControls.Controls.CCLBoolean.Si, "", False, False, Nothing)
        Catch ex As Exception
            ' The calls run in order, so a failure part way leaves the grid with only the columns
            ' added before it; the error is shown, not rethrown.
            CCLUtilidades.ShowError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Initialize is True for a new search (button or Enter) and False when the grid asks for
    ''' another page or sort. List and count get the same filters, so the pager matches the rows.
    ''' </summary>
    Public Sub LoadDatos(Initialize As Boolean) Implements CCLIDatagridControl.LoadDatos
        Try
            ' Turning the button off stops a second search from starting while this one runs; the
            ' Finally block below turns it back on.
            BtnSearch.Enabled = False
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            ' Without the date filter both bounds go as Nothing, which the service reads as no
            ' bound. An empty quantity (or 0) and an unchecked expiry date are no filter either.
            Dim DateStart As Date = Nothing
            Dim DateEnd As Date = Nothing
            If ChkDates.Checked Then
                ' The time of day is dropped, so both bounds are midnight of the chosen days.
                DateStart = DtpStartDate.Value.Date
                DateEnd = DtpEndDate.Value.Date
            End If
            Dim Qty As Long = 0
            ' Text like "12" gives 12. Text that is not a number makes CLng throw, which the Catch
            ' below shows, and no query runs.
            If TxtQty.Text.Trim <> String.Empty Then Qty = CLng(TxtQty.Text.Trim)
            Dim ExpiryDate As String = Nothing
            ' The expiry date is passed as text in the current culture's short date format, not as
            ' a Date, so the service must read that same format.
            If DtpExpiryDate.Checked Then ExpiryDate = DtpExpiryDate.Value.ToShortDateString

            ' The grid returns its own paging and sort values: the first row (which depends on
            ' Initialize), the page size, and the current sort, defaulting to newest booking
            ' first. The count call gets the same filters without paging, so the pager's total
            ' matches the filtered rows.
            DatagridControlCCL1.DataSource(Of VIN_LPN_BOOKINGS_VO5)(
                service.VinLpnBookingsGetList(ctx.Owner.OWN_ID, ctx.Depot.DPT_ID, TxtSku.Text.Trim, TxtDescription.Text.Trim, TxtLpn.Text.Trim, TxtOrder.Text.Trim, TxtOrder2.Text.Trim,
                                              TxtPurchaseOrder.Text.Trim, TxtInvoice.Text.Trim, TxtTrackingNumber.Text.Trim, Qty, TxtUom.Text.Trim, TxtLot.Text.Trim, ExpiryDate, TxtRule.Text.Trim,
                                              TxtState.Text.Trim, DateStart, DateEnd, DatagridControlCCL1.CCLPaginacionRegistroInicial(Initialize),
                                              DatagridControlCCL1.CCLPaginacionCantidadRegistros, DatagridControlCCL1.CCLOrdenamiento("LBK_CREATED_ON DESC")),
                service.VinLpnBookingsGetListCount(ctx.Owner.OWN_ID, ctx.Depot.DPT_ID, TxtSku.Text.Trim, TxtDescription.Text.Trim, TxtLpn.Text.Trim, TxtOrder.Text.Trim, TxtOrder2.Text.Trim,
                                                   TxtPurchaseOrder.Text.Trim, TxtInvoice.Text.Trim, TxtTrackingNumber.Text.Trim, Qty, TxtUom.Text.Trim, TxtLot.Text.Trim, ExpiryDate, TxtRule.Text.Trim,
                                                   TxtState.Text.Trim, DateStart, DateEnd))
        Catch ex As Exception
            ' Errors from parsing the quantity or from either service call end up here; the grid
            ' keeps whatever it showed before.
            CCLUtilidades.ShowError(ex)
        Finally
            ' Runs after success and after an error alike, so the wait cursor and the disabled
            ' button never stay stuck.
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            BtnSearch.Enabled = True
        End Try
    End Sub

    Public Sub LoadDetalleColumnasTipoComboBox() Implements CCLIDatagridControl.LoadDetalleColumnasTipoComboBox
    End Sub

    Private Sub BtnSearch_Click(sender As Object, e As EventArgs) Handles BtnSearch.Click
        ' A new search, so paging is started again through Initialize = True.
        LoadDatos(True)
    End Sub

    Private Sub Search_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtSku.KeyUp, TxtDescription.KeyUp, TxtLpn.KeyUp, TxtOrder.KeyUp, TxtOrder2.KeyUp,
        TxtPurchaseOrder.KeyUp, TxtInvoice.KeyUp, TxtTrackingNumber.KeyUp, TxtQty.KeyUp, TxtUom.KeyUp, TxtLot.KeyUp, TxtRule.KeyUp, TxtState.KeyUp
        ' Enter in any of the listed text boxes starts a new search; any other key does nothing.
        ' The date pickers are not in the list, so Enter there does not search.
        If e.KeyCode.Equals(Keys.Enter) Then
            LoadDatos(True)
        End If
    End Sub

    Private Sub DatagridControlCCL1_DalvodexConsultarDatos(dtgControl As CCLDatagridControl) Handles DatagridControlCCL1.CCLConsultarDatos
        ' Raised by the grid on a page or sort change. LoadDatos reads the filter boxes again, so
        ' text edited since the last search already applies to the new page.
        LoadDatos(False)
    End Sub
End Class
