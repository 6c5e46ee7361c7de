' Shows a maximized query screen that lists LPN material transactions for the signed-in owner and
' depot in a paged CCL grid. The constructor stores the security context, creates the service and
' applies localized captions. The Load handler then builds the grid columns and runs a first
' query. The search button, Enter in a filter control and the grid's own page or sort requests all
' end in LoadDatos. LoadDatos reads the text filters, the optional date range and the fifteen
' reason check boxes, then binds one page of rows together with a total count.
Imports CCLControls
Imports SWSecure

Public Class QueryLpnMaterialTransactionsForm
    Implements CCLIDatagridControl

    ''' <summary>
    ''' Its Owner.OWN_ID and Depot.DPT_ID go into both service calls in LoadDatos, so it must be set
    ''' before the first query; the constructor sets it before Load can fire.
    ''' </summary>
    Private ctx As SecurityContext
    ''' <summary>
    ''' Created once per form in the constructor and reused for every list and count query.
    ''' </summary>
    Private service As IServiceMain
    Public Sub New(ByRef _ctx As SecurityContext)
        ' Llamada necesaria para el diseñador.
        InitializeComponent()
        ' Establecer estado de ventana a maximizado.
        Me.WindowState = FormWindowState.Maximized

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        ctx = _ctx
        ' SetResources must run after InitializeComponent, because it writes captions into the
        ' controls that call creates.
        service = New ServiceMain()
        SetResources()
    End Sub

    ''' <summary>
    ''' LoadDatos rewrites both fields on each call, before the service calls read them: the date
    ''' part of each picker when ChkDates is checked, otherwise Nothing.
    ''' </summary>
    Dim auxFechaI As Date?
    Dim auxFechaF As Date?

    ''' <summary>
    ''' BtnSearch stays disabled only until the Finally block of LoadDatos re-enables it. Setting
    ''' ChkDates to True raises CheckedChanged if the box was clear, which enables the pickers, so
    ''' the first query is filtered by the pickers' default dates. The columns must exist before
    ''' LoadDatos binds data to the grid.
    ''' </summary>
    Private Sub QueryLpnMaterialTransactionsForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            BtnSearch.Enabled = False
            TxtLpn.Focus()
            ChkDates.Checked = True

            LoadColumnas()
            LoadDetalleColumnasTipoComboBox()
            LoadBotonesPersonalizados()
            LoadDatos(True)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub


    ''' <summary>
    ''' Opens the embedded language resource set for each call, and the Using block disposes it.
    ''' GetString returns Nothing for a key the set lacks, which leaves that control without a
    ''' caption. Grid column headers are not set here; LoadColumnas takes them from
    ''' Util.GetResxMessage.
    ''' </summary>
    Private Sub SetResources()
        Using langFile As Resources.ResXResourceSet = New Resources.ResXResourceSet(My.Resources.Resources.langFile)
            Text = langFile.GetString("MaterialTransactionsFrmLbl")
            LblTitle.Text = langFile.GetString("MaterialTransactionsTitleQueryLbl")
            BtnSearch.Text = langFile.GetString("AppSearchBtn")
            LblLpn.Text = langFile.GetString("MaterialTransactionsLpnLbl")
            LblSku.Text = langFile.GetString("MaterialTransactionsSkuLbl")
            LblStartDate.Text = langFile.GetString("MaterialTransactionsStartDateLbl")
            LblEndDate.Text = langFile.GetString("MaterialTransactionsEndDateLbl")
            LblDocument.Text = langFile.GetString("AppDocumentLbl")
            GrpDates.Text = langFile.GetString("AppFilterDateLbl")
            GrpStates.Text = langFile.GetString("LPNMaterialTransactionsReasonLbl")
            ChkInbound.Text = langFile.GetString("AppInboundLbl")
            ChkInitialBalance.Text = langFile.GetString("AppInitialBalanceLbl")
            ChkInputSettings.Text = langFile.GetString("AppInputSettingsLbl")
            ChkMoveOrder.Text = langFile.GetString("AppMoveOrderLbl")
            ChkOutbound.Text = langFile.GetString("AppOutboundLbl")
            ChkOutputSettings.Text = langFile.GetString("AppOutputSettingsLbl")
            ChkPricingInbound.Text = langFile.GetString("AppPrincingInboundLbl")
            ChkPricingOutbound.Text = langFile.GetString("AppPricingOutboundLbl")
            ChkPutway.Text = langFile.GetString("AppPutwayLbl")
            ChkRelocate.Text = langFile.GetString("AppRelocateLbl")
            ChkReplenish.Text = langFile.GetString("AppReplenishLbl")
            ChkTransferInput.Text = langFile.GetString("AppTransferInputLb")
            ChkTransferOutput.Text = langFile.GetString("AppTransferOutputLbl")
            ChkTransit.Text = langFile.GetString("AppTransitLbl")
            ChkUnsuscribe.Text = langFile.GetString("AppUnsuscribeLbl")
        End Using
    End Sub

    ''' <summary>
    ''' Only controls whether the pickers can be edited; LoadDatos reads ChkDates itself to decide
    ''' whether any date bound is sent.
    ''' </summary>
    Private Sub ChkDates_CheckedChanged(sender As Object, e As EventArgs) Handles ChkDates.CheckedChanged
        If ChkDates.Checked = True Then
            DtpStartDate.Enabled = True
            DtpEndDate.Enabled = True
        Else
            DtpStartDate.Enabled = False
            DtpEndDate.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Required by CCLIDatagridControl; adds no custom buttons to the grid.
    ''' </summary>
    Public Sub LoadBotonesPersonalizados() Implements CCLIDatagridControl.LoadBotonesPersonalizados
    End Sub

    ''' <summary>
    ''' Registers fifteen text columns, all typed as String, including TRL_QTY. TRL_DATE_TRACKING
    ''' gets width 150 and every other column 80. The key TRL_DATE_TRACKING also appears in the
    ''' default sort string in LoadDatos, so renaming the column means changing that string too.
    ''' </summary>
    Public Sub LoadColumnas() Implements CCLIDatagridControl.LoadColumnas
        Try


            DatagridControlCCL1.AgregarColumnas("LPN_CODE", Util.GetResxMessage("LPNMaterialTransactionsLpnCodeLbl"), True, GetType(String), CCLControls.Controls.TipoCampoDataGridView.ColumnaDeTexto, True, True, True, CCLControls.Controls.TipoOrden.Ascendente, True, True, 80, CCLControls.Controls.TipoDeLetra.Normal, 0, False, False, "A", "I", "", False, CCLControls.Controls.CCLBoolean.Si, "", False, False, Nothing)
            DatagridControlCCL1.AgregarColumnas("TRL_DATE_TRACKING", Util.GetResxMessage("LPNMaterialTransactionsDateTrackingLbl"), True, GetType(String), CCLControls.Controls.TipoCampoDataGridView.ColumnaDeTexto, True, True, True, CCLControls.Controls.TipoOrden.Descendente, True, True, 150, CCLControls.Controls.TipoDeLetra.Normal, 0, False, False, "A", "I", "", False, CCLControls.Controls.CCLBoolean.Si, "", False, False, Nothing)
            DatagridControlCCL1.AgregarColumnas("MAI_SKU", Util.GetResxMessage("LPNMaterialTransactionsItemSkuLbl"), True, GetType(String), CCLControls.Controls.TipoCampoDataGridView.ColumnaDeTexto, True, True, True, CCLControls.Controls.TipoOrden.Descendente, True, True, 80, CCLControls.Controls.TipoDeLetra.Normal, 0, False, False, "A", "I", "", False, CCLControls.Controls.CCLBoolean.Si, "", False, False, Nothing)
            DatagridControlCCL1.AgregarColumnas("MAI_DESCRIPTION", Util.GetResxMessage("LPNMaterialTransactionsItemDescriptionLbl"), True, GetType(String), CCLControls.Controls.TipoCampoDataGridView.ColumnaDeTexto, True, True, True, CCLControls.Controls.TipoOrden.Descendente, True, True, 80, CCLControls.Controls.TipoDeLetra.Normal, 0, False, False, "A", "I", "", False, CCLControls.Controls.CCLBoolean.Si, "", False, False, Nothing)
            DatagridControlCCL1.AgregarColumnas("LPI_LOT", Util.GetResxMessage("LotLbl"), True, GetType(String), CCLControls.Controls.TipoCampoDataGridView.ColumnaDeTexto, True, True, True, CCLControls.Controls.TipoOrden.Descendente, True, True, 80, CCLControls.Controls.TipoDeLetra.Normal, 0, False, False, "A", "I", "", False, CCLControls.Controls.CCLBoolean.Si, "", False, False, Nothing)
            DatagridControlCCL1.AgregarColumnas("TRL_QTY", Util.GetResxMessage("LPNMaterialTransactionsQtyLbl"), True, GetType(String), CCLControls.Controls.TipoCampoDataGridView.ColumnaDeTexto, True, True, True, CCLControls.Controls.TipoOrden.Descendente, True, True, 80, CCLControls.Controls.TipoDeLetra.Normal, 0, False, False, "A", "I", "", False, CCLControls.Controls.CCLBoolean.Si, "", False, False, Nothing)
            DatagridControlCCL1.AgregarColumnas("UOM_DESCRIPTION", Util.GetResxMessage("LPNMaterialTransactionsUomLbl"), True, GetType(String), CCLControls.Controls.TipoCampoDataGridView.ColumnaDeTexto, True, True, True, CCLControls.Controls.TipoOrden.Descendente, True, True, 80, CCLControls.Controls.TipoDeLetra.Normal, 0, False, False, "A", "I", "", False, CCLControls.Controls.CCLBoolean.Si, "", False, False, Nothing)
            DatagridControlCCL1.AgregarColumnas("RSN_NAME", Util.GetResxMessage("LPNMaterialTransactionsReasonLbl"), True, GetType(String), CCLControls.Controls.TipoCampoDataGridView.ColumnaDeTexto, True, True, True, CCLControls.Controls.TipoOrden.Descendente, True, True, 80, CCLControls.Controls.TipoDeLetra.Normal, 0, False, False, "A", "I", "", False, CCLControls.Controls.CCLBoolean.Si, "", False, False, Nothing)
            DatagridControlCCL1.AgregarColumnas("TRL_DOCUMENT", Util.GetResxMessage("DocumentLbl"), True, GetType(String), CCLControls.Controls.TipoCampoDataGridView.ColumnaDeTexto, True, True, True, CCLControls.Controls.TipoOrden.Descendente, True, True, 80, CCLControls.Controls.TipoDeLetra.Normal, 0, False, False, "A", "I", "", False, CCLControls.Controls.CCLBoolean.Si, "", False, False, Nothing)
            DatagridControlCCL1.AgregarColumnas("SRC_LPN_CODE", Util.GetResxMessage("LPNMaterialTransactionsSrcLpnLbl"), True, GetType(String), CCLControls.Controls.TipoCampoDataGridView.ColumnaDeTexto, True, True, True, CCLControls.Controls.TipoOrden.Descendente, True, True, 80, CCLControls.Controls.TipoDeLetra.Normal, 0, False, False, "A", "I", "", False, CCLControls.Controls.CCLBoolean.Si, "", False, False, Nothing)
            DatagridControlCCL1.AgregarColumnas("SRC_LOCATION", Util.GetResxMessage("LPNMaterialTransactionsSrcLocationLbl"), True, GetType(String), CCLControls.Controls.TipoCampoDataGridView.ColumnaDeTexto, True, True, True, CCLControls.Controls.TipoOrden.Descendente, True, True, 80, CCLControls.Controls.TipoDeLetra.Normal, 0, False, False, "A", "I", "", False, CCLControls.Controls.CCLBoolean.Si, "", False, False, Nothing)
            DatagridControlCCL1.AgregarColumnas("DST_LPN_CODE", Util.GetResxMessage("LPNMaterialTransactionsDstLpnLbl"), True, GetType(String), CCLControls.Controls.TipoCampoDataGridView.ColumnaDeTexto, True, True, True, CCLControls.Controls.TipoOrden.Descendente, True, True, 80, CCLControls.Controls.TipoDeLetra.Normal, 0, False, False, "A", "I", "", False, CCLControls.Controls.CCLBoolean.Si, "", False, False, Nothing)
            DatagridControlCCL1.AgregarColumnas("DST_LOCATION", Util.GetResxMessage("LPNMaterialTransactionsDstLocationLbl"), True, GetType(String), CCLControls.Controls.TipoCampoDataGridView.ColumnaDeTexto, True, True, True, CCLControls.Controls.TipoOrden.Descendente, True, True, 80, CCLControls.Controls.TipoDeLetra.Normal, 0, False, False, "A", "I", "", False, CCLControls.Controls.CCLBoolean.Si, "", False, False, Nothing)
            DatagridControlCCL1.AgregarColumnas("TRL_QUALITY_STATE_NAME", Util.GetResxMessage("TmtTasksStateLbl"), True, GetType(String), CCLControls.Controls.TipoCampoDataGridView.ColumnaDeTexto, True, True, True, CCLControls.Controls.TipoOrden.Descendente, True, True, 80, CCLControls.Controls.TipoDeLetra.Normal, 0, False, False, "A", "I", "", False, CCLControls.Controls.CCLBoolean.Si, "", False, False, Nothing)
            DatagridControlCCL1.AgregarColumnas("TRL_CREATED_BY", Util.GetResxMessage("LPNMaterialTransactionsCretedByLbl"), True, GetType(String), CCLControls.Controls.TipoCampoDataGridView.ColumnaDeTexto, True, True, True, CCLControls.Controls.TipoOrden.Descendente, True, True, 80, CCLControls.Controls.TipoDeLetra.Normal, 0, False, False, "A", "I", "", False, CCLControls.Controls.CCLBoolean.Si, "", False, False, Nothing)

        Catch ex As Exception
            ' The error is shown rather than rethrown, so the Load handler still goes on to
            ' LoadDetalleColumnasTipoComboBox and LoadDatos.
            CCLUtilidades.ShowError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Initialize is True for the first load and for every user-started search, and False when the
    ''' grid itself asks for data. The flag is only forwarded to CCLPaginacionRegistroInicial to get
    ''' the starting row for the list call.
    ''' </summary>
    Public Sub LoadDatos(Initialize As Boolean) Implements CCLIDatagridControl.LoadDatos
        Try

            If ChkDates.Checked = True Then
                ' Date drops the time of day, so both bounds are sent as midnight. For example,
                ' picking the 5th at 14:30 and the 7th at 09:00 sends 00:00 of the 5th and 00:00
                ' of the 7th.
                auxFechaI = DtpStartDate.Value.Date
                auxFechaF = DtpEndDate.Value.Date
            Else
                ' Both bounds become Nothing together, so the service never receives one date
                ' without the other from this form.
                auxFechaI = Nothing
                auxFechaF = Nothing
            End If

            ' An empty filter box is sent as Nothing, which matches every row; each reason box is the
            ' service's flag of the same name. List and count get the same filters, so the pager
            ' matches the rows; the newest movements come first until the user sorts a column.
            Dim Lpn As String = IIf(TxtLpn.Text.Trim = String.Empty, Nothing, TxtLpn.Text.Trim)
            Dim Sku As String = IIf(TxtSku.Text.Trim = String.Empty, Nothing, TxtSku.Text.Trim)
            Dim Document As String = IIf(TxtDocument.Text.Trim = String.Empty, Nothing, TxtDocument.Text.Trim)
            ' The fifteen reason flags are positional, in the same order in both calls, so
            ' reordering or adding a box means editing both argument lists to match the service
            ' signature. Only the list call gets the start row, page size and sort string; the
            ' count call gets the filters alone.
            DatagridControlCCL1.DataSource(Of VIN_LPN_MATERIAL_TRANSACT_VO2)(
                service.VinLpnMaterialTransactionGetList(ctx.Owner.OWN_ID, ctx.Depot.DPT_ID, Lpn, Sku, Nothing, auxFechaI, auxFechaF, Document,
                                                         ChkInbound.Checked, ChkInitialBalance.Checked, ChkInputSettings.Checked, ChkMoveOrder.Checked,
                                                         ChkOutbound.Checked, ChkOutputSettings.Checked, ChkPricingInbound.Checked, ChkPricingOutbound.Checked,
                                                         ChkPutway.Checked, ChkRelocate.Checked, ChkReplenish.Checked, ChkTransferInput.Checked,
                                                         ChkTransferOutput.Checked, ChkTransit.Checked, ChkUnsuscribe.Checked,
                                                         DatagridControlCCL1.CCLPaginacionRegistroInicial(Initialize), DatagridControlCCL1.CCLPaginacionCantidadRegistros,
                                                         DatagridControlCCL1.CCLOrdenamiento("TRL_DATE_TRACKING DESC")),
                service.VinLpnMaterialTransactionGetListCount(ctx.Owner.OWN_ID, ctx.Depot.DPT_ID, Lpn, Sku, Nothing, auxFechaI, auxFechaF, Document,
                                                              ChkInbound.Checked, ChkInitialBalance.Checked, ChkInputSettings.Checked, ChkMoveOrder.Checked,
                                                              ChkOutbound.Checked, ChkOutputSettings.Checked, ChkPricingInbound.Checked, ChkPricingOutbound.Checked,
                                                              ChkPutway.Checked, ChkRelocate.Checked, ChkReplenish.Checked, ChkTransferInput.Checked,
                                                              ChkTransferOutput.Checked, ChkTransit.Checked, ChkUnsuscribe.Checked))

            ' The edit and delete buttons follow the count from the last query. A search that
            ' matches nothing reports 0 and disables both buttons; any positive count enables
            ' them.
            If DatagridControlCCL1.CantidadTotalFilasEstimadas > 0 Then
                DatagridControlCCL1.CCLBotonEditar.Enabled = True
                DatagridControlCCL1.CCLBotonEliminar.Enabled = True
            Else
                DatagridControlCCL1.CCLBotonEditar.Enabled = False
                DatagridControlCCL1.CCLBotonEliminar.Enabled = False
            End If

        Catch ex As Exception
            ' Service or binding errors are shown in a dialog and the grid keeps whatever it
            ' showed before.
            CCLUtilidades.ShowError(ex)
        Finally
            ' Runs on success and on error alike, so the cursor is reset and BtnSearch, disabled
            ' in the Load handler, is always usable again after the first query.
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            BtnSearch.Enabled = True
        End Try
    End Sub

    Public Sub LoadDetalleColumnasTipoComboBox() Implements CCLIDatagridControl.LoadDetalleColumnasTipoComboBox
    End Sub

    ''' <summary>
    ''' One handler serves the three text boxes and both date pickers. Releasing Enter in any of
    ''' them starts a new search with Initialize True, the same as clicking BtnSearch.
    ''' </summary>
    Private Sub Search_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtSku.KeyUp, TxtLpn.KeyUp, TxtDocument.KeyUp, DtpStartDate.KeyUp, DtpEndDate.KeyUp
        If e.KeyCode.Equals(Keys.Enter) Then
            LoadDatos(True)
        End If
    End Sub

    Private Sub BtnSearch_Click(sender As Object, e As EventArgs) Handles BtnSearch.Click
        LoadDatos(True)
    End Sub

    ''' <summary>
    ''' The grid asks for another page or sort.
    ''' </summary>
    Private Sub DatagridControlCCL1_DalvodexConsultarDatos(dtgControl As CCLDatagridControl) Handles DatagridControlCCL1.CCLConsultarDatos
        ' Passes False, unlike every user-started search; that flag is the only difference between
        ' a grid-driven reload and a new search.
        LoadDatos(False)
    End Sub
End Class
