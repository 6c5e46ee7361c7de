' Shows LPN item rows for the current owner and depot in a paging grid control, filtered by the
' text boxes and a quality-state combo. The constructor fills the combo through SetResources
' before Load runs, and Load then registers the grid's toolbar buttons. Every search goes through
' Excecute: the search button, the Enter key and the grid's own requests for data. Excecute gets a
' query string and a total count from the service and hands the result set to the grid. When the
' grid finishes loading, a handler hides key columns and sets captions, and toolbar buttons open
' editors for the selected rows or print labels for them.
Imports SWSecure
Imports System.Data.SqlClient
Imports System.ComponentModel

Public Class QueryLpniItemsForm_Mod
    Implements CCLControls.CCLIDatagridControl
    Private ctx As SecurityContext
    Private service As IServiceMain
#Region "Buscar"
    Private Range As Long = 50
    Private CurrentIndex As Long = 0
    Private SortGlyphDirection As System.Windows.Forms.SortOrder = System.Windows.Forms.SortOrder.None
    Public SelectedColumnIndex As Integer = 0
    Public SortExpression As String = String.Empty
    Public Sub New(ByRef ctx As SecurityContext)
        MyBase.New()

        ' This call is required by the designer.
        Me.InitializeComponent()

        ' Add any initialization after the InitializeComponent() call. 
        Me.WindowState = FormWindowState.Maximized


        Me.ctx = ctx
        service = New ServiceMain

        ' SetResources must stay after ctx and service are assigned, because it calls the service
        ' with ctx.Owner.OWN_ID to fill the quality-state combo.
        SetResources()
        InitializeNavigator()

    End Sub
    Private Sub InitializeNavigator()

    End Sub
    ''' <summary>
    ''' Errors from styling or button registration are shown to the user instead of stopping the
    ''' form from loading.
    ''' </summary>
    Private Sub QueryLpniItemsForm_Mod_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ApplyCustomStyleDG1()
            LoadBotonesPersonalizados()
        Catch ex As Exception
            CCLControls.CCLUtilidades.ShowError(ex)
        End Try
    End Sub
    Private Sub ApplyCustomStyleDG1()


    End Sub

#End Region
#Region "DATAGRID"
    Private Sub SetResources()
        Using resources1 As New System.Resources.ResXResourceSet(My.Resources.Resources.langFile)
            Me.Text = resources1.GetString("TmtQueryLpnItemsTitleFrm")
            LblTitle.Text = resources1.GetString("TmtQueryLpnItemsTitleFrm")
            BtnSearch.Text = resources1.GetString("AppSearchBtn")
            LblQualityState.Text = resources1.GetString("TmtCreateEditLpnItemsQualityStateLbl")
            LblLpn.Text = resources1.GetString("TmtCreateEditLpnItemLblFrm")
            LblSku.Text = resources1.GetString("TmtCreateEditLpnItemsSkuLbl")
            GbFrm.Text = resources1.GetString("TmtCreateEditeMarginCustomerNameGrbFrm")
            lblDescription.Text = resources1.GetString("TmtCreateEditLpnItemsDescriptionLbl")
            LblLote.Text = resources1.GetString("TmtCreateEditLpnItemsLoteLbl")
            LblSerial.Text = resources1.GetString("TmtCreateEditLpnItemsSerialLbl")
            LblSku2.Text = resources1.GetString("TmtCreateEditLpnItemsSku2Lbl")
            LblLocation.Text = resources1.GetString("AppLocationLbl")


            ' A "-" entry with QST_ID 0 goes first so that index 0 means no quality-state filter;
            ' Excecute checks for index 0 and passes Nothing instead of a value.
            Dim lstCbQualityStates As New List(Of VMT_QUALITY_STATES_VO1)
            Dim qualityState As VMT_QUALITY_STATES_VO1
            qualityState = New VMT_QUALITY_STATES_VO1
            qualityState.QST_NAME = "-"
            qualityState.QST_ID = 0
            lstCbQualityStates.Add(qualityState)
            lstCbQualityStates.AddRange(service.TmtInventoryGetQualityStates(ctx.Owner.OWN_ID))
            CmbQualityState.DataSource = lstCbQualityStates
            CmbQualityState.DisplayMember = "QST_NAME"
            CmbQualityState.ValueMember = "QST_ID"
            ' Selecting index 0 opens the form with no quality-state filter applied.
            CmbQualityState.SelectedIndex = 0
        End Using
    End Sub

    ''' <summary>
    ''' Initialize is passed to the grid's CCLPaginacionRegistroInicial, so the grid decides the
    ''' starting record. Searches pass True and the grid's own data requests pass False.
    ''' </summary>
    Sub Excecute(ByVal Initialize As Boolean)
        Try
            Cursor.Current = Cursors.WaitCursor

            Using gdc As New InventoryContext
                Dim results As Hashtable

                ' The owner and depot come from the security context and the sort order and page
                ' size come from the grid. The quality state is the combo's QST_ID unless the "-"
                ' entry is selected.
                results = service.TmtInventoryGetLpnitemsQueryString(ctx.Owner.OWN_ID, ctx.Depot.DPT_ID, 1,
                                     DatagridControlCCL1.CCLOrdenamiento(), DatagridControlCCL1.CCLPaginacionRegistroInicial(Initialize),
                                     DatagridControlCCL1.CCLPaginacionCantidadRegistros, TxtLpn.Text, TxtSku.Text, TxtSku2.Text, TxtLote.Text, TxtSerial.Text, TxtDescription.Text,
                                                                               IIf(CmbQualityState.SelectedIndex.Equals(0), Nothing, CmbQualityState.SelectedValue),
                                                                               TxtLocation.Text)
                ' The returned Hashtable holds the query string under key "1" and the total row
                ' count under key "2". The string is run through the service and both are handed
                ' to the grid so it can page through the rows.
                DatagridControlCCL1.DataSource(service.TmtInventoryGetQueryResultSet(CStr(results("1"))), CLng(results("2")))

            End Using
        Catch ex As Exception
            CCLControls.CCLUtilidades.ShowError(ex)
        Finally
            ' The Finally block restores the cursor and re-enables the search button whether the
            ' query succeeded or failed.
            Cursor.Current = Cursors.Default
            BtnSearch.Enabled = True
        End Try
    End Sub

    Private Sub BtnSearch_Click(sender As Object, e As EventArgs) Handles BtnSearch.Click
        Try


            Excecute(True)

        Catch ex As Exception
            CCLControls.CCLUtilidades.ShowError(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Pressing Enter in any listed filter box, or in the combo, runs a fresh search from the first
    ''' page.
    ''' </summary>
    Private Sub Txt_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtLpn.KeyUp, TxtSku.KeyUp, TxtSku2.KeyUp, TxtLote.KeyUp, TxtSerial.KeyUp, TxtDescription.KeyUp, CmbQualityState.KeyUp
        If e.KeyCode.Equals(Keys.Enter) Then
            Excecute(True)
        End If
    End Sub
    ''' <summary>
    ''' Runs after the grid's background load completes. The Boolean overload of ModificarColumna
    ''' hides internal id columns and the string overload sets a column caption. These names must
    ''' match the columns the query returns.
    ''' </summary>
    Private Sub DatagridControlCCL1_DalvodexBackgroundWorkerRunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles DatagridControlCCL1.CCLBackgroundWorkerRunWorkerCompleted
        Try

            DatagridControlCCL1.ModificarColumna("LPN_ID", False)
            DatagridControlCCL1.ModificarColumna("RN", False)
            DatagridControlCCL1.ModificarColumna("QST_ID", False)
            DatagridControlCCL1.ModificarColumna("LPN_LOCATION_ID", False)
            DatagridControlCCL1.ModificarColumna("LPN_LOCATION_TYPE", False)
            DatagridControlCCL1.ModificarColumna("MAI_ID", False)
            DatagridControlCCL1.ModificarColumna("UOM_ID", False)

            DatagridControlCCL1.ModificarColumna("LPI_ID", "Codigo")
            DatagridControlCCL1.ModificarColumna("LPN_CODE", "LPN")
            DatagridControlCCL1.ModificarColumna("LPN_LOCATION", "Localizacion")
            DatagridControlCCL1.ModificarColumna("PKA_CODE", "Area Picking")
            DatagridControlCCL1.ModificarColumna("MAI_SKU", "SKU")
            DatagridControlCCL1.ModificarColumna("MAI_SKU2", "SKU2")
            DatagridControlCCL1.ModificarColumna("MAI_DESCRIPTION", "Descripcion")
            DatagridControlCCL1.ModificarColumna("ITT_DESCRIPTION", "Tipo de Material")
            DatagridControlCCL1.ModificarColumna("ITC_NAME", "Categoría de Material")
            DatagridControlCCL1.ModificarColumna("MAI_PRICE", "Precio")
            DatagridControlCCL1.ModificarColumna("LPI_EACH_QTY", "Unidades")
            DatagridControlCCL1.ModificarColumna("LPI_PACKING_QTY", "Cajas")
            DatagridControlCCL1.ModificarColumna("LPI_QTY_BOOKING", "Reserva")
            DatagridControlCCL1.ModificarColumna("LPI_QTY_AVAILABLE", "Disponible")
            DatagridControlCCL1.ModificarColumna("UOM_CODE", "UDM")
            DatagridControlCCL1.ModificarColumna("MAI_PACKAGING", "Embalaje")
            DatagridControlCCL1.ModificarColumna("QST_NAME", "Estado")
            DatagridControlCCL1.ModificarColumna("LPI_LOT", "Lote")
            DatagridControlCCL1.ModificarColumna("LPI_CREATED_DATE", "Fecha de fabricacion")
            DatagridControlCCL1.ModificarColumna("LPI_EXPIRY_DATE", "Fecha de vencimiento")
            DatagridControlCCL1.ModificarColumna("LPI_WEIGHT", "Peso")
            DatagridControlCCL1.ModificarColumna("LPI_SERIAL", "Serial")
            DatagridControlCCL1.ModificarColumna("LPI_INBOUND_DATE", "Fecha de entrada")

            InitializeNavigator()

        Catch ex As Exception
            CCLControls.CCLUtilidades.ShowError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' When the grid asks for data, the query is run again with Initialize False, so the grid keeps
    ''' its paging position.
    ''' </summary>
    Private Sub DatagridControlCCL1_DalvodexConsultarDatos(ByVal dtgControl As CCLControls.CCLDatagridControl) Handles DatagridControlCCL1.CCLConsultarDatos
        Try

            Excecute(False)

        Catch ex As Exception
            CCLControls.CCLUtilidades.ShowError(ex)
        End Try
    End Sub
    Public Sub LoadBotonesPersonalizados() Implements CCLControls.CCLIDatagridControl.LoadBotonesPersonalizados


        Try
            Using resources1 As New System.Resources.ResXResourceSet(My.Resources.Resources.langFile)
                ' The button names must match the Case strings in
                ' DatagridControlCCL1_DalvodexClickBotones.
                DatagridControlCCL1.AgregarBoton("Abrir", resources1.GetString("AppOpenTls"), My.Resources.TlsOpen_Image, True)
                ' Each name passed to AgregarBoton is the value that arrives as NombreBoton in the
                ' click handler.
                DatagridControlCCL1.AgregarBoton("EstadosCalidad", resources1.GetString("AppSearchQaStatesBtn"), My.Resources.TlsEditQualityState_Image, True)
                DatagridControlCCL1.AgregarBoton("Imprimir", "Imprimir", My.Resources.TlsPrint_Image, True)

            End Using
        Catch ex As Exception
            CCLControls.CCLUtilidades.ShowError(ex)
        End Try
    End Sub

    Public Sub LoadColumnas() Implements CCLControls.CCLIDatagridControl.LoadColumnas
        Try

        Catch ex As Exception
            CCLControls.CCLUtilidades.ShowError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' This form loads its data through Excecute from the grid events, not through this interface
    ''' member.
    ''' </summary>
    Public Sub LoadDatos(ByVal Initialize As Boolean) Implements CCLControls.CCLIDatagridControl.LoadDatos
        Try


        Catch ex As Exception
            CCLControls.CCLUtilidades.ShowError(ex)
        End Try
    End Sub

    Public Sub LoadDetalleColumnasTipoComboBox() Implements CCLControls.CCLIDatagridControl.LoadDetalleColumnasTipoComboBox
        Try

        Catch ex As Exception
            CCLControls.CCLUtilidades.ShowError(ex)
        End Try


    End Sub

    ''' <summary>
    ''' Attached to the LPN item editor's FormClosed event, so closing that editor re-runs the
    ''' search from the first page. Any exception here is ignored, so closing the editor never shows
    ''' an error.
    ''' </summary>
    Private Sub f_FormClosed(sender As Object, e As FormClosedEventArgs)
        Try
            Me.Excecute(True)
        Catch ex As Exception

        End Try
    End Sub

#End Region
    ''' <summary>
    ''' Dispatches on the button name registered in LoadBotonesPersonalizados. DatosSeleccionados
    ''' holds the grid rows selected when the button was clicked.
    ''' </summary>
    Private Sub DatagridControlCCL1_DalvodexClickBotones(ByVal NombreBoton As String, ByVal Row As System.Data.DataRow, ByVal CurrentCell As System.Windows.Forms.DataGridViewCell, ByVal DatosSeleccionados As CCLControls.DatagridControlDataSet.DatosDataTable) Handles DatagridControlCCL1.CCLClickBotones
        Try
            Select Case NombreBoton
                Case "Abrir"
                    Dim formEdicionLineasLpn As New CreateEditLpnItemsForm_Mod(ctx, DatosSeleccionados)
                    formEdicionLineasLpn.MdiParent = Me.MdiParent
                    formEdicionLineasLpn.Show()
                    ' Only the "Abrir" editor gets this refresh hook. Closing the quality-state
                    ' form opened below does not re-query the grid.
                    AddHandler formEdicionLineasLpn.FormClosed, AddressOf f_FormClosed
                Case "EstadosCalidad"
                    Dim formEsdoCalidadLpnIts As New EditAllLpnItems(ctx, DatosSeleccionados)
                    formEsdoCalidadLpnIts.MdiParent = Me.MdiParent
                    formEsdoCalidadLpnIts.Show()

                Case "Imprimir"
                    ' Button2 is the default, so pressing Enter on the confirmation chooses the
                    ' second button instead of confirming.
                    If CCLControls.CCLUtilidades.Confirmacion(Util.GetResxMessage("ConfirmInventoryPrintLabels"), MessageBoxDefaultButton.Button2) = True Then
                        Dim strLpnItemIds As String = String.Empty
                        ' Builds a comma-separated list of LPI_ID values and puts no comma after
                        ' the last one. For selected ids 15, 22 and 30 the result is "15,22,30".
                        ' With no rows selected the string stays empty and is still passed to
                        ' Printlabels.
                        For i = 0 To DatosSeleccionados.Rows.Count - 1
                            If i = DatosSeleccionados.Rows.Count - 1 Then
                                strLpnItemIds &= DatosSeleccionados.Rows(i)("LPI_ID").ToString.Trim
                            Else
                                strLpnItemIds &= DatosSeleccionados.Rows(i)("LPI_ID").ToString.Trim & ","
                            End If
                        Next
                        Printlabels(strLpnItemIds)
                    End If

            End Select
        Catch ex As Exception
            CCLControls.CCLUtilidades.ShowError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Finds the printer set up for the current user in the depot's plant. If none is found, a
    ''' warning is shown and the method returns before any labels are requested.
    ''' </summary>
    Private Sub Printlabels(ByVal LpnItemId As String)
        Try

            Dim prnInventario As TMT_PRINTERS = service.TmtPrintersGetByUser(ctx.Depot.DPT_PLANT_ID, ctx.UserName)

            If prnInventario Is Nothing Then
                MessageBox.Show("Usuario no tiene impresora parametrizada!", "Alerta", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                Exit Sub
            End If
            ' The service returns one ZPL string per label. Each one is written to a .dat file in
            ' the current directory, named with Now.Ticks, and that file is sent raw to the user's
            ' printer by name.
            For Each ZPL As String In service.GetInventoryLabels(ctx.Owner.OWN_ID, ctx.Depot.DPT_ID, LpnItemId)
                Dim printFile1 As String = System.IO.Path.Combine(System.IO.Directory.GetCurrentDirectory, "tmpdplfile" & Now.Ticks & ".dat")
                Debug.WriteLine(printFile1)
                Using sw As IO.StreamWriter = IO.File.CreateText(printFile1)
                    sw.Write(ZPL)
                    sw.Close()
                End Using

                RawPrinterHelper.SendFileToPrinter(prnInventario.PRT_NAME, printFile1)

            Next

        Catch ex As Exception
            ' Exceptions are rethrown to the button handler, which shows the error to the user.
            Throw ex
        End Try
    End Sub
End Class
