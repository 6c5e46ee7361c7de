' Searches the LPN tracking movements of the current owner and depot and shows them, page by page,
' in a read-only grid. When the form loads it disables the grid's edit, delete and add buttons and
' the date boxes, then defines the grid columns. Every search runs through LoadDatos: the Search
' button, Enter in a filter box, and the grid's own data request. LoadDatos reads the filter
' fields, builds the movement-type list from the check boxes, calls the service with the grid's
' sort and paging values, and binds the returned table with its row total.
Imports SWSecure
Imports CCLControls.CCLUtilidades
Imports CCLControls
Imports CCLControls.Controls
Imports SWSecure.SecurityContext
Imports PRIVEREL.Util
Imports Microsoft.ReportingServices.RdlExpressions.ExpressionHostObjectModel
''' <summary>
''' The CCLIDatagridControl interface requires the four Load methods below. This form calls them
''' itself from its Load handler and its search triggers.
''' </summary>
Public Class QueryTinTackingLpnsForm : Implements CCLControls.CCLIDatagridControl

    ''' <summary>
    ''' Security context kept for the form's lifetime. LoadDatos reads ctx.Owner.OWN_ID and
    ''' ctx.Depot.DPT_ID on every search, so both must be set before the first query.
    ''' </summary>
    Private ctx As SecurityContext
    ''' <summary>
    ''' Created once in the constructor and reused for every query this form runs.
    ''' </summary>
    Dim service As IServiceMain

#Region "DETALLE DE ORDEN DE SALIDA"
    ''' <summary>
    ''' InitializeComponent must run before SetResources, because SetResources writes to controls
    ''' that only exist after it.
    ''' </summary>
    Public Sub New(ByRef ctx As SecurityContext)
        ' Llamada necesaria para el diseñador.
        Me.InitializeComponent()
        Me.WindowState = FormWindowState.Maximized

        Me.ctx = ctx
        service = New ServiceMain
        SetResources()
        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

    End Sub

    ''' <summary>
    ''' Sets the localized captions from the langFile resource set. The title key is used for both
    ''' the window text and LblTitle, and the search key is used for both the button and its group
    ''' box.
    ''' </summary>
    Private Sub SetResources()

        ' The Using block disposes the resource set once all strings have been read.
        Using langFile As New System.Resources.ResXResourceSet(My.Resources.langFile)

            Me.Text = langFile.GetString("TinTrackingLpnsTitleQueryLbl")
            LblTitle.Text = langFile.GetString("TinTrackingLpnsTitleQueryLbl")
            BtnSearch.Text = langFile.GetString("AppSearchBtn")
            GrpSearch.Text = langFile.GetString("AppSearchBtn")
            GrpDates.Text = langFile.GetString("AppFilterDateLbl")
            LblSku.Text = langFile.GetString("AppMaiSkuLbl")
            LblLpnCode.Text = langFile.GetString("AppLpnLbl")
            LblLot.Text = langFile.GetString("AppLotLbl")
            LblSerial.Text = langFile.GetString("AppSerialLbl")
            LblDocument.Text = langFile.GetString("AppDocumentLbl")
            LblNotes.Text = langFile.GetString("AppNoteLbl")
            LblTask.Text = langFile.GetString("AppTaskNameLbl")
            LblStartDate.Text = langFile.GetString("AppDateStartLbl")
            LblEndDate.Text = langFile.GetString("AppDateEndLbl")
            ChkAll.Text = langFile.GetString("AppChkAllStates")
            ChkInput.Text = langFile.GetString("AppChkInputsLbl")
            ChkOutputs.Text = langFile.GetString("AppChkOutputsLbl")
            ChkValorisation.Text = langFile.GetString("AppChkValorisationLbl")
            ChkInternalMovements.Text = langFile.GetString("AppChkInternalMovimientsLbl")
            ChkSettings.Text = langFile.GetString("AppChkSettingsLbl")
            LblPathMenu.Text = langFile.GetString("TmtTerminalsPathMenuLbl")

        End Using

    End Sub

    ''' <summary>
    ''' Makes the grid a view-only list by turning off its edit, delete and add buttons. The date
    ''' boxes start disabled, and only ChkDates_CheckedChanged turns them back on.
    ''' </summary>
    Private Sub LoadValuesForm()
        DatagridControlCCL1.CCLBotonEditar.Enabled = False
        DatagridControlCCL1.CCLBotonEliminar.Enabled = False
        DatagridControlCCL1.CCLBotonAgregar.Enabled = False
        MkdTDateStart.Enabled = False
        MkdTDateEnd.Enabled = False
    End Sub

    ''' <summary>
    ''' Runs in a fixed order: controls are locked first, then columns are defined, then the two
    ''' empty hooks run. Any exception that escapes is shown through ShowError and does not close
    ''' the form.
    ''' </summary>
    Private Sub QueryTinTackingLpnsForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            LoadValuesForm()
            LoadColumnas()
            LoadDetalleColumnasTipoComboBox()
            LoadBotonesPersonalizados()

        Catch ex As Exception
            CCLControls.CCLUtilidades.ShowError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Left empty, so the grid gets no extra buttons.
    ''' </summary>
    Public Sub LoadBotonesPersonalizados() Implements CCLControls.CCLIDatagridControl.LoadBotonesPersonalizados

        Try

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Each AgregarColumnas call maps a field name of the DataTable returned by
    ''' TinTrackingLpnGetQueryString to a caption from GetResxMessage. A column whose name is
    ''' missing from the result table will not be filled, so keep these names in step with the
    ''' service.
    ''' </summary>
    Public Sub LoadColumnas() Implements CCLControls.CCLIDatagridControl.LoadColumnas ' Carga el datagridview con sus respectivas columnas
        Try

            ' TRL_ID uses its raw field name as the caption and is the only column given
            ' TipoOrden.Descendente. Its seventh argument is False, where every other column
            ' passes True.
            DatagridControlCCL1.AgregarColumnas("TRL_ID", "TRL_ID", True, GetType(String), TipoCampoDataGridView.Texto, True, False, True, TipoOrden.Descendente, True, True, 80, TipoDeLetra.Pequeña, , False, False, "A", "I", "", False, CCLControls.Controls.CCLBoolean.Vacio, "", False, , Nothing)
            DatagridControlCCL1.AgregarColumnas("TRL_ITEM_SKU", GetResxMessage("AppMaiSkuLbl"), True, GetType(String), TipoCampoDataGridView.Texto, True, True, True, TipoOrden.Normal, True, True, 80, TipoDeLetra.Pequeña, , False, False, "A", "I", "", False, CCLControls.Controls.CCLBoolean.Vacio, "", False, , Nothing)
            DatagridControlCCL1.AgregarColumnas("TRL_ITEM_DESCRIPTION", GetResxMessage("AppMaiDescriptionLbl"), True, GetType(String), TipoCampoDataGridView.Texto, True, True, True, TipoOrden.Normal, True, True, 80, TipoDeLetra.Pequeña, , False, False, "A", "I", "", False, CCLControls.Controls.CCLBoolean.Vacio, "", False, , Nothing)
            DatagridControlCCL1.AgregarColumnas("TRL_LPN_CODE", GetResxMessage("AppLpnLbl"), True, GetType(String), TipoCampoDataGridView.Texto, True, True, True, TipoOrden.Normal, True, True, 80, TipoDeLetra.Pequeña, , False, False, "A", "I", "", False, CCLControls.Controls.CCLBoolean.Vacio, "", False, , Nothing)
            DatagridControlCCL1.AgregarColumnas("TRL_LPI_LOT", GetResxMessage("AppLotLbl"), True, GetType(String), TipoCampoDataGridView.Texto, True, True, True, TipoOrden.Normal, True, True, 80, TipoDeLetra.Pequeña, , False, False, "A", "I", "", False, CCLControls.Controls.CCLBoolean.Vacio, "", False, , Nothing)
            DatagridControlCCL1.AgregarColumnas("TRL_LPI_SERIAL", GetResxMessage("AppSerialLbl"), True, GetType(String), TipoCampoDataGridView.Texto, True, True, True, TipoOrden.Normal, True, True, 80, TipoDeLetra.Pequeña, , False, False, "A", "I", "", False, CCLControls.Controls.CCLBoolean.Vacio, "", False, , Nothing)
            ' TRL_QTY and TRL_PRICETAX are the only columns typed Decimal. All the others are
            ' String, including the date columns TRL_DATE_TRACKING and TRL_CREATED_ON.
            DatagridControlCCL1.AgregarColumnas("TRL_QTY", GetResxMessage("AppQtyLbl"), True, GetType(Decimal), TipoCampoDataGridView.Texto, True, True, True, TipoOrden.Normal, True, True, 80, TipoDeLetra.Pequeña, , False, False, "A", "I", "", False, CCLControls.Controls.CCLBoolean.Vacio, "", False, , Nothing)
            DatagridControlCCL1.AgregarColumnas("TRL_UOM_DESCRIPTION", GetResxMessage("AppUomDescriptionLbl"), True, GetType(String), TipoCampoDataGridView.Texto, True, True, True, TipoOrden.Normal, True, True, 80, TipoDeLetra.Pequeña, , False, False, "A", "I", "", False, CCLControls.Controls.CCLBoolean.Vacio, "", False, , Nothing)
            DatagridControlCCL1.AgregarColumnas("TRL_PRICETAX", GetResxMessage("AppPriceLbl"), True, GetType(Decimal), TipoCampoDataGridView.Texto, True, True, True, TipoOrden.Normal, True, True, 80, TipoDeLetra.Pequeña, , False, False, "A", "I", "", False, CCLControls.Controls.CCLBoolean.Vacio, "", False, , Nothing)
            DatagridControlCCL1.AgregarColumnas("TRL_DOCUMENT", GetResxMessage("AppDocumentLbl"), True, GetType(String), TipoCampoDataGridView.Texto, True, True, True, TipoOrden.Normal, True, True, 80, TipoDeLetra.Pequeña, , False, False, "A", "I", "", False, CCLControls.Controls.CCLBoolean.Vacio, "", False, , Nothing)
            DatagridControlCCL1.AgregarColumnas("TRL_REF_ID", GetResxMessage("AppNoReferenceLbl"), True, GetType(String), TipoCampoDataGridView.Texto, True, True, True, TipoOrden.Normal, True, True, 80, TipoDeLetra.Pequeña, , False, False, "A", "I", "", False, CCLControls.Controls.CCLBoolean.Vacio, "", False, , Nothing)
            DatagridControlCCL1.AgregarColumnas("TRL_TASK_ID", GetResxMessage("AppTaskIdLbl"), True, GetType(String), TipoCampoDataGridView.Texto, True, True, True, TipoOrden.Normal, True, True, 80, TipoDeLetra.Pequeña, , False, False, "A", "I", "", False, CCLControls.Controls.CCLBoolean.Vacio, "", False, , Nothing)
            DatagridControlCCL1.AgregarColumnas("TRL_TASK_NAME", GetResxMessage("AppTaskNameLbl"), True, GetType(String), TipoCampoDataGridView.Texto, True, True, True, TipoOrden.Normal, True, True, 80, TipoDeLetra.Pequeña, , False, False, "A", "I", "", False, CCLControls.Controls.CCLBoolean.Vacio, "", False, , Nothing)
            DatagridControlCCL1.AgregarColumnas("SRC_LPN_CODE", GetResxMessage("AppLpnSrcCodeLbl"), True, GetType(String), TipoCampoDataGridView.Texto, True, True, True, TipoOrden.Normal, True, True, 80, TipoDeLetra.Pequeña, , False, False, "A", "I", "", False, CCLControls.Controls.CCLBoolean.Vacio, "", False, , Nothing)
            DatagridControlCCL1.AgregarColumnas("SRC_LOCATION", GetResxMessage("AppLpnLocationSrcLbl"), True, GetType(String), TipoCampoDataGridView.Texto, True, True, True, TipoOrden.Normal, True, True, 80, TipoDeLetra.Pequeña, , False, False, "A", "I", "", False, CCLControls.Controls.CCLBoolean.Vacio, "", False, , Nothing)
            DatagridControlCCL1.AgregarColumnas("DST_LPN_CODE", GetResxMessage("AppLpnDstCodeLbl"), True, GetType(String), TipoCampoDataGridView.Texto, True, True, True, TipoOrden.Normal, True, True, 80, TipoDeLetra.Pequeña, , False, False, "A", "I", "", False, CCLControls.Controls.CCLBoolean.Vacio, "", False, , Nothing)
            DatagridControlCCL1.AgregarColumnas("DST_LOCATION", GetResxMessage("AppLpnLocationDstLbl"), True, GetType(String), TipoCampoDataGridView.Texto, True, True, True, TipoOrden.Normal, True, True, 80, TipoDeLetra.Pequeña, , False, False, "A", "I", "", False, CCLControls.Controls.CCLBoolean.Vacio, "", False, , Nothing)
            DatagridControlCCL1.AgregarColumnas("RSN_NAME", GetResxMessage("AppRsnNameLbl"), True, GetType(String), TipoCampoDataGridView.Texto, True, True, True, TipoOrden.Normal, True, True, 80, TipoDeLetra.Pequeña, , False, False, "A", "I", "", False, CCLControls.Controls.CCLBoolean.Vacio, "", False, , Nothing)
            DatagridControlCCL1.AgregarColumnas("TRL_QUALITY_STATE_NAME", GetResxMessage("AppQaStateLbl"), True, GetType(String), TipoCampoDataGridView.Texto, True, True, True, TipoOrden.Normal, True, True, 80, TipoDeLetra.Pequeña, , False, False, "A", "I", "", False, CCLControls.Controls.CCLBoolean.Vacio, "", False, , Nothing)
            ' The provider, customer and store columns are 100 wide. Every other column is 80.
            DatagridControlCCL1.AgregarColumnas("TRL_PROVIDER_NAME", GetResxMessage("AppProviderLbl"), True, GetType(String), TipoCampoDataGridView.Texto, True, True, True, TipoOrden.Normal, True, True, 100, TipoDeLetra.Pequeña, , False, False, "A", "I", "", False, CCLControls.Controls.CCLBoolean.Vacio, "", False, , Nothing)
            DatagridControlCCL1.AgregarColumnas("TRL_CUSTOMER_NAME", GetResxMessage("AppCustomerLbl"), True, GetType(String), TipoCampoDataGridView.Texto, True, True, True, TipoOrden.Normal, True, True, 100, TipoDeLetra.Pequeña, , False, False, "A", "I", "", False, CCLControls.Controls.CCLBoolean.Vacio, "", False, , Nothing)
            DatagridControlCCL1.AgregarColumnas("TRL_STORE_NAME", GetResxMessage("AppStoreLbl"), True, GetType(String), TipoCampoDataGridView.Texto, True, True, True, TipoOrden.Normal, True, True, 100, TipoDeLetra.Pequeña, , False, False, "A", "I", "", False, CCLControls.Controls.CCLBoolean.Vacio, "", False, , Nothing)
            DatagridControlCCL1.AgregarColumnas("TRL_NOTES", GetResxMessage("AppNoteLbl"), True, GetType(String), TipoCampoDataGridView.Texto, True, True, True, TipoOrden.Normal, True, True, 80, TipoDeLetra.Pequeña, , False, False, "A", "I", "", False, CCLControls.Controls.CCLBoolean.Vacio, "", False, , Nothing)
            DatagridControlCCL1.AgregarColumnas("TRL_DATE_TRACKING", GetResxMessage("AppDateTrackingLbl"), True, GetType(String), TipoCampoDataGridView.Texto, True, True, True, TipoOrden.Normal, True, True, 80, TipoDeLetra.Pequeña, , False, False, "A", "I", "", False, CCLControls.Controls.CCLBoolean.Vacio, "", False, , Nothing)
            DatagridControlCCL1.AgregarColumnas("TRL_CREATED_BY", GetResxMessage("AppCreateByLbl"), True, GetType(String), TipoCampoDataGridView.Texto, True, True, True, TipoOrden.Normal, True, True, 80, TipoDeLetra.Pequeña, , False, False, "A", "I", "", False, CCLControls.Controls.CCLBoolean.Vacio, "", False, , Nothing)
            DatagridControlCCL1.AgregarColumnas("TRL_CREATED_ON", GetResxMessage("AppCreateOnLbl"), True, GetType(String), TipoCampoDataGridView.Texto, True, True, True, TipoOrden.Normal, True, True, 80, TipoDeLetra.Pequeña, , False, False, "A", "I", "", False, CCLControls.Controls.CCLBoolean.Vacio, "", False, , Nothing)

        Catch ex As Exception
            CCLControls.CCLUtilidades.ShowError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Initialize is True for searches the user starts and False when the grid asks for data; it is
    ''' passed only to CCLPaginacionRegistroInicial. The outer Finally resets the cursor and
    ''' re-enables BtnSearch on every exit, including the early Return for an incomplete date.
    ''' </summary>
    Public Sub LoadDatos(ByVal Initialize As Boolean) Implements CCLControls.CCLIDatagridControl.LoadDatos

        Try

            Try

                Dim DatesStart As String
                Dim DatesEnd As String
                Dim OrderId As Decimal
                ' Dates are sent only when ChkDates is checked and both masked boxes are complete,
                ' as their raw mask text. If either box is incomplete, a message is shown and the
                ' method returns before the service call, so the grid keeps its previous rows.
                If ChkDates.Checked = True Then
                    If MkdTDateStart.MaskCompleted = True And MkdTDateEnd.MaskCompleted Then
                        DatesStart = MkdTDateStart.Text
                        DatesEnd = MkdTDateEnd.Text
                    Else
                        MsgBox("Debe digirar la fecha completa")
                        Return
                    End If
                Else
                    DatesStart = Nothing
                    DatesEnd = Nothing
                End If

                ' OrderId is a Decimal, so assigning Nothing makes it 0, and an empty task box is
                ' sent as 0. The comparison with Nothing is true for empty text. Text that cannot
                ' convert to Decimal, such as "abc", raises an InvalidCastException, which the
                ' inner Catch shows.
                OrderId = Nothing
                If TxtTask.Text = Nothing Then
                    OrderId = Nothing
                Else
                    OrderId = TxtTask.Text
                End If

                ' The list starts as Nothing, and VB's += treats Nothing as an empty string, so
                ' the first checked box simply starts the list. ChkAll wins over every other box:
                ' when it is checked, the others are ignored.
                Dim listaStates As String = Nothing

                If ChkAll.Checked = True Then
                    listaStates = Nothing
                Else
                    If ChkInput.Checked = True Then
                        listaStates += "'IIB', 'INB', 'IST',"
                    End If
                    If ChkOutputs.Checked = True Then
                        listaStates += "'OUB', 'OST',"
                    End If
                    If ChkSettings.Checked = True Then
                        listaStates += "'IST', 'OST',"
                    End If
                    If ChkValorisation.Checked = True Then
                        listaStates += "'IPR', 'OPR',"
                    End If
                    If ChkInternalMovements.Checked = True Then
                        listaStates += "'RPL', 'ITR', 'OTR', 'PWT', 'RLC', 'MOI',"
                    End If
                    ' Every fragment appended above ends with a comma, so the last character is
                    ' dropped. With Inputs and Outputs checked the list is "'IIB', 'INB',
                    ' 'IST','OUB', 'OST'". Settings repeats 'IST' and 'OST', so combined boxes can
                    ' put the same code in the list twice. With no box checked the list stays
                    ' Nothing, so every movement type is shown, as with All.
                    If listaStates IsNot Nothing Then listaStates = listaStates.Substring(0, listaStates.Length - 1)
                End If

                ' Starts at 0 and is the value handed to DataSource as the row total once the
                ' service call returns.
                Dim count As Long = 0

                ' Arguments in order: owner, depot, SKU, Nothing for the fourth parameter, LPN,
                ' dates, lot, serial, movement types, document, notes, task, provider, customer,
                ' store, count, the grid's sort, the first row of the page, and the page size.
                ' Text boxes are passed as they are, even when empty.
                Dim DtResult As DataTable = service.TinTrackingLpnGetQueryString(ctx.Owner.OWN_ID,
                                                                                  ctx.Depot.DPT_ID,
                                                                                  TxtSku.Text,
                                                                                  Nothing,
                                                                                  TxtLpnCode.Text,
                                                                                  DatesStart,
                                                                                  DatesEnd,
                                                                                  TxtLot.Text,
                                                                                  TxtSerial.Text,
                                                                                  listaStates,
                                                                                  TxtDocument.Text,
                                                                                  TxtNotes.Text,
                                                                                  OrderId,
                                                                                  TxtProvider.Text,
                                                                                  TxtCustomer.Text,
                                                                                  TxtStore.Text,
                                                                                  count,
                                                                                  DatagridControlCCL1.CCLOrdenamiento(),
                                                                                  DatagridControlCCL1.CCLPaginacionRegistroInicial(Initialize),
                                                                                  DatagridControlCCL1.CCLPaginacionCantidadRegistros)

                ' The grid gets both the page of rows and the total, so it can page through the
                ' full result.
                DatagridControlCCL1.DataSource(DtResult, count)
                ' Both branches keep edit and delete disabled, and add is also disabled when rows
                ' exist. When the result is empty, add keeps whatever state it had, which is
                ' disabled after LoadValuesForm.
                If DatagridControlCCL1.CantidadTotalFilasEstimadas > 0 Then
                    DatagridControlCCL1.CCLBotonEditar.Enabled = False
                    DatagridControlCCL1.CCLBotonEliminar.Enabled = False
                    DatagridControlCCL1.CCLBotonAgregar.Enabled = False
                Else
                    DatagridControlCCL1.CCLBotonEditar.Enabled = False
                    DatagridControlCCL1.CCLBotonEliminar.Enabled = False
                End If

            Catch ex As Exception
                CCLControls.CCLUtilidades.ShowError(ex)
            End Try

        Finally
            ' Nothing in this method sets a wait cursor. This line only makes sure the default
            ' cursor is back after the search.
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            BtnSearch.Enabled = True
        End Try

    End Sub

    ''' <summary>
    ''' Left empty, so no grid column gets combo-box details.
    ''' </summary>
    Public Sub LoadDetalleColumnasTipoComboBox() Implements CCLControls.CCLIDatagridControl.LoadDetalleColumnasTipoComboBox

    End Sub

    ''' <summary>
    ''' Raised by the grid when it needs data. Passing False, where user searches pass True, lets
    ''' CCLPaginacionRegistroInicial tell the two kinds of request apart.
    ''' </summary>
    Private Sub DatagridControlCCL1_DalvodexConsultarDatos(ByVal dtgControl As CCLDatagridControl) Handles DatagridControlCCL1.CCLConsultarDatos
        Try
            LoadDatos(False)
        Catch ex As Exception
            CCLControls.CCLUtilidades.ShowError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' One handler serves every filter box, so Enter in any of them starts a new search, the same
    ''' as the button. The date boxes raise KeyUp only while enabled, that is, while ChkDates is
    ''' checked.
    ''' </summary>
    Private Sub Search_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtSerial.KeyUp, TxtLpnCode.KeyUp, TxtNotes.KeyUp, TxtDocument.KeyUp, TxtTask.KeyUp, TxtLot.KeyUp, TxtSku.KeyUp, MkdTDateStart.KeyUp, MkdTDateEnd.KeyUp, TxtStore.KeyUp, TxtCustomer.KeyUp, TxtProvider.KeyUp
        If e.KeyCode.Equals(Keys.Enter) Then
            LoadDatos(True)
        End If
    End Sub

    ''' <summary>
    ''' Starts a new search with Initialize True. LoadDatos shows its own errors, so this Catch only
    ''' sees what escapes it.
    ''' </summary>
    Private Sub BtnSearch_Click(sender As Object, e As EventArgs) Handles BtnSearch.Click
        Try
            LoadDatos(True)
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Keeps the date boxes usable only while ChkDates is checked, which matches LoadDatos reading
    ''' the dates only in that state.
    ''' </summary>
    Private Sub ChkDates_CheckedChanged(sender As Object, e As EventArgs) Handles ChkDates.CheckedChanged
        Try
            If ChkDates.Checked = True Then
                MkdTDateStart.Enabled = True
                MkdTDateEnd.Enabled = True
            Else
                MkdTDateStart.Enabled = False
                MkdTDateEnd.Enabled = False
            End If

        Catch ex As Exception

        End Try
    End Sub
#End Region

End Class
