Imports SWSecure

''' <summary>
''' Stock of each item on each LPN (by lot and serial) split by quality: free to use, in quality
''' control and blocked. Read-only, paged in CCLDatagridControl.
''' </summary>
Public Class QueryLpnQualityStatesForm
    Implements CCLControls.CCLIDatagridControl
    ''' <summary>
    ''' Session context; its Owner.OWN_ID and Depot.DPT_ID scope both the list query and the count
    ''' query.
    ''' </summary>
    Private ctx As SecurityContext
    ''' <summary>
    ''' Service created in the constructor and used by Excecute on every page load.
    ''' </summary>
    Private service As IServiceMain

    ''' <summary>
    ''' The parameter has the same name as the field, so the field is reached as Me.ctx below.
    ''' </summary>
    Public Sub New(ByRef ctx As SecurityContext)
        MyBase.New()

        ' This call is required by the designer.
        Me.InitializeComponent()
        Me.WindowState = FormWindowState.Maximized

        Me.ctx = ctx
        service = New ServiceMain

        SetResources()
    End Sub

    ''' <summary>
    ''' Errors while adding the grid buttons are shown rather than thrown, so the form still opens.
    ''' </summary>
    Private Sub QueryLpnQualityStatesForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            LoadBotonesPersonalizados()
        Catch ex As Exception
            CCLControls.CCLUtilidades.ShowError(ex)
        End Try
    End Sub

    Private Sub SetResources()
        Using resources1 As New System.Resources.ResXResourceSet(My.Resources.Resources.langFile)
            ' The window and the title label use the same resource key.
            Me.Text = resources1.GetString("AppQualityStatesLbl")
            LblTitle.Text = resources1.GetString("AppQualityStatesLbl")
            BtnSearch.Text = resources1.GetString("AppSearchBtn")
            GbFrm.Text = resources1.GetString("AppSearchGrp")
            LblSku.Text = resources1.GetString("TmtCreateEditLpnItemsSkuLbl")
            lblDescription.Text = resources1.GetString("TmtCreateEditLpnItemsDescriptionLbl")
            LblLpn.Text = resources1.GetString("TmtCreateEditLpnItemLblFrm")
            LblSerial.Text = resources1.GetString("TmtCreateEditLpnItemsSerialLbl")
        End Using
    End Sub

    ''' <summary>
    ''' An empty filter box is sent as Nothing, which the service reads as no filter. List and
    ''' count get the same filters, so the pager matches the rows.
    ''' </summary>
    Sub Excecute(ByVal Initialize As Boolean)
        Try
            ' The wait cursor covers both service calls; Finally resets it.
            Cursor.Current = Cursors.WaitCursor
            ' Disabled so a second search cannot start while this one runs; Finally re-enables it,
            ' even after an error.
            BtnSearch.Enabled = False

            ' For example, "  A12 " is sent as "A12" and "   " is sent as Nothing; IIf evaluates
            ' both branches, which has no effect here.
            Dim Sku As String = IIf(TxtSku.Text.Trim = String.Empty, Nothing, TxtSku.Text.Trim)
            Dim Description As String = IIf(TxtDescription.Text.Trim = String.Empty, Nothing, TxtDescription.Text.Trim)
            Dim Lpn As String = IIf(TxtLpn.Text.Trim = String.Empty, Nothing, TxtLpn.Text.Trim)
            Dim Serial As String = IIf(TxtSerial.Text.Trim = String.Empty, Nothing, TxtSerial.Text.Trim)

            ' Paging needs a sort, so SKU orders the rows until the user picks a column.
            DatagridControlCCL1.DataSource(Of VIN_LPNITEMS_VO7)(
                service.QualityStatesGetList(ctx.Owner.OWN_ID, ctx.Depot.DPT_ID, Sku, Description, Lpn, Serial,
                                             DatagridControlCCL1.CCLPaginacionRegistroInicial(Initialize), DatagridControlCCL1.CCLPaginacionCantidadRegistros,
                                             DatagridControlCCL1.CCLOrdenamiento("MAI_SKU ASC")),
                service.QualityStatesGetListCount(ctx.Owner.OWN_ID, ctx.Depot.DPT_ID, Sku, Description, Lpn, Serial))
        Catch ex As Exception
            ' Errors from either service call, or from the grid while it binds the rows, are shown
            ' to the user instead of propagating.
            CCLControls.CCLUtilidades.ShowError(ex)
        Finally
            Cursor.Current = Cursors.Default
            BtnSearch.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' A button search passes True, as a new search.
    ''' </summary>
    Private Sub BtnSearch_Click(sender As Object, e As EventArgs) Handles BtnSearch.Click
        Excecute(True)
    End Sub

    ''' <summary>
    ''' Enter in any of the four filter boxes starts a new search, the same as the button.
    ''' </summary>
    Private Sub Txt_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtSku.KeyUp, TxtDescription.KeyUp, TxtLpn.KeyUp, TxtSerial.KeyUp
        If e.KeyCode.Equals(Keys.Enter) Then
            Excecute(True)
        End If
    End Sub

    ''' <summary>
    ''' Runs after the grid has finished loading, once its columns exist: the owner and depot ids
    ''' are hidden and every other column gets a Spanish header, keyed by the field names of the
    ''' VIN_LPNITEMS_VO7 rows bound in Excecute.
    ''' </summary>
    Private Sub DatagridControlCCL1_DalvodexBackgroundWorkerRunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles DatagridControlCCL1.CCLBackgroundWorkerRunWorkerCompleted
        Try
            DatagridControlCCL1.ModificarColumna("LPN_OWNER_ID", False)
            DatagridControlCCL1.ModificarColumna("LPN_DEPOT_ID", False)
            DatagridControlCCL1.ModificarColumna("MAI_SKU", "SKU")
            DatagridControlCCL1.ModificarColumna("MAI_DESCRIPTION", "Descripcion")
            DatagridControlCCL1.ModificarColumna("LPN_CODE", "LPN")
            DatagridControlCCL1.ModificarColumna("LPI_LOT", "Lote")
            DatagridControlCCL1.ModificarColumna("LPI_EXPIRY_DATE", "Fecha de vencimiento")
            DatagridControlCCL1.ModificarColumna("LPI_SERIAL", "Serial")
            DatagridControlCCL1.ModificarColumna("LPI_CREATED_DATE", "Fecha de fabricacion")
            DatagridControlCCL1.ModificarColumna("UNRESTRICTED_QTY", "Libre utilizacion")
            DatagridControlCCL1.ModificarColumna("QUALITY_QTY", "Control de calidad")
            DatagridControlCCL1.ModificarColumna("RESTRICTED_QTY", "Bloqueado")
        Catch ex As Exception
            CCLControls.CCLUtilidades.ShowError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The grid raises this when it needs its data again, such as for another page or a new sort,
    ''' and Excecute then runs with False.
    ''' </summary>
    Private Sub DatagridControlCCL1_DalvodexConsultarDatos(ByVal dtgControl As CCLControls.CCLDatagridControl) Handles DatagridControlCCL1.CCLConsultarDatos
        Excecute(False)
    End Sub

    Public Sub LoadBotonesPersonalizados() Implements CCLControls.CCLIDatagridControl.LoadBotonesPersonalizados
    End Sub

    Public Sub LoadColumnas() Implements CCLControls.CCLIDatagridControl.LoadColumnas
    End Sub

    ''' <summary>
    ''' Interface entry point; the grid's own Initialize flag is passed straight through.
    ''' </summary>
    Public Sub LoadDatos(ByVal Initialize As Boolean) Implements CCLControls.CCLIDatagridControl.LoadDatos
        Excecute(Initialize)
    End Sub

    Public Sub LoadDetalleColumnasTipoComboBox() Implements CCLControls.CCLIDatagridControl.LoadDetalleColumnasTipoComboBox
    End Sub
End Class
