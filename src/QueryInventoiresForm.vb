''' <summary>
''' Lists inventories for the current owner and depot in a paged CCL grid, filtered by the name
''' typed in TxtName, and opens the forms that create, edit, inspect counts of or print an
''' inventory. The grid control drives the flow: the Load handler defines its columns and extra
''' buttons, and the grid then raises events for add, edit, delete, custom buttons and data requests
''' that this class answers. Every data read goes through LoadDatos, which asks the service for one
''' page and for the total count using the same filter. Child forms share this form's MDI parent and
''' refresh the grid when they close, unless this form is itself closing.
''' </summary>
Public Class QueryInventoiresForm : Implements CCLControls.CCLIDatagridControl

#Region "Constructors"

    ''' <summary>
    ''' Kept from the constructor; its Owner.OWN_ID and Depot.DPT_ID scope every query, and it is
    ''' passed on to each child form.
    ''' </summary>
    Private ctx As SWSecure.SecurityContext
    ''' <summary>
    ''' Created once per form in the constructor and used for the list, count and delete calls.
    ''' </summary>
    Private service As IServiceMain

    Private o As VIN_INVENTORIES_VO1

    ''' <summary>
    ''' InitializeComponent must run before SetResources, since SetResources writes text into the
    ''' designer-created labels and buttons.
    ''' </summary>
    Public Sub New(ByRef ctx As SWSecure.SecurityContext)
        MyBase.New()

        Me.InitializeComponent()

        '-------------
        'Maximizar Formulario
        Me.WindowState = FormWindowState.Maximized
        '-------------

        '---------------
        'Guarda el contexto
        Me.ctx = ctx
        '---------------

        '------------------------------------------
        'Se crea una nueva instancia al servicio a utilizar
        Me.service = New ServiceMain
        '------------------------------------------

        SetResources()
    End Sub
#End Region

#Region "Variables"

    ''' <summary>
    ''' Set when this form starts closing; Form2_FormClosing checks it so that child forms closing
    ''' afterwards no longer try to reload this form's grid.
    ''' </summary>
    Dim boolCerrando As Boolean = False

#End Region

#Region "Ventana"
    Private Sub QueryInventoiresForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            boolCerrando = True
        Catch ex As Exception
            CCLControls.CCLUtilidades.ShowError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Columns are defined before the buttons are added; no data is fetched here, so the grid stays
    ''' empty until a search, an Enter key in TxtName or a data request from the grid.
    ''' </summary>
    Private Sub QueryInventoiresForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try

            LoadColumnas()
            LoadDetalleColumnasTipoComboBox()
            LoadBotonesPersonalizados()
        Catch ex As Exception
            CCLControls.CCLUtilidades.ShowError(ex)
        End Try
    End Sub
#End Region

#Region "Set Resources"
    ''' <summary>
    ''' Resource keys are looked up through Util.GetResxMessage; the same title key feeds both the
    ''' window caption and LblTitle.
    ''' </summary>
    Private Sub SetResources()
        Me.Text = Util.GetResxMessage("TmtInventoriesTitleNameFrm")
        LblTitle.Text = Util.GetResxMessage("TmtInventoriesTitleNameFrm")
        BtnSearch.Text = Util.GetResxMessage("AppSearchBtn")
        LblName.Text = Util.GetResxMessage("AppNameLbl")
        GrpProductSearch.Text = Util.GetResxMessage("GrpProducteSearch")
    End Sub
#End Region

#Region "Search"
    Private Sub BtnSearch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnSearch.Click
        Try
            ' True marks a new search, as opposed to the refreshes elsewhere in the form that pass
            ' False.
            LoadDatos(True)
        Catch ex As Exception
            CCLControls.CCLUtilidades.ShowError(ex)
        End Try
    End Sub
#End Region

#Region "Busqueda"
    ''' <summary>
    ''' Agrega los botones 
    ''' </summary>
    Public Sub LoadBotonesPersonalizados() Implements CCLControls.CCLIDatagridControl.LoadBotonesPersonalizados
        ' The button keys "verconteos" and "btnPrint" must match the names tested in
        ' DatagridControlCCL1_DalvodexClickBotones, or the click does nothing.
        DatagridControlCCL1.AgregarBoton(
                "verconteos",
                "Panel de Control",
                My.Resources.configuracion, True)

        DatagridControlCCL1.AgregarBoton(
                "btnPrint",
                "Imprimir",
                My.Resources.TlsPrint_Image, True)
    End Sub

    Public Sub LoadColumnas() Implements CCLControls.CCLIDatagridControl.LoadColumnas
        Try
            ' These first two fields use their own names as headers and, like INVT_OWNER_ID and
            ' INVT_DEPOT_ID below, pass False in the seventh argument where the titled columns
            ' pass True.
            DatagridControlCCL1.AgregarColumnas("INVT_INVENTORYTYPE_ID", "INVT_INVENTORYTYPE_ID", True, GetType(System.Int64), CCLControls.Controls.TipoCampoDataGridView.TextBoxCCL, True, False, True, CCLControls.Controls.TipoOrden.Sin_Ordenamiento, True, True, 100)
            DatagridControlCCL1.AgregarColumnas("IVTP_CODE", "IVTP_CODE", True, GetType(System.String), CCLControls.Controls.TipoCampoDataGridView.TextBoxCCL, True, False, True, CCLControls.Controls.TipoOrden.Sin_Ordenamiento, True, True, 100)

            '----------------
            'agrega nuevas columnas necesarias para la grilla
            DatagridControlCCL1.AgregarColumnas("INVT_ID", Util.GetResxMessage("AppCodeLbl"), True, GetType(System.Int64), CCLControls.Controls.TipoCampoDataGridView.TextBoxCCL, True, True, True, CCLControls.Controls.TipoOrden.Sin_Ordenamiento, True, True, 100)
            DatagridControlCCL1.AgregarColumnas("IVTP_DESCRIPTION", Util.GetResxMessage("AppInventoryTypeLbl"), True, GetType(System.String), CCLControls.Controls.TipoCampoDataGridView.TextBoxCCL, True, True, True, CCLControls.Controls.TipoOrden.Ordenamiento_Desc, True, False, 220)
            DatagridControlCCL1.AgregarColumnas("INVT_NAME", Util.GetResxMessage("AppNameLbl"), True, GetType(System.String), CCLControls.Controls.TipoCampoDataGridView.TextBoxCCL, True, True, True, CCLControls.Controls.TipoOrden.Ordenamiento_Desc, True, False, 220)
            DatagridControlCCL1.AgregarColumnas("INVT_COUNTS", Util.GetResxMessage("AppCountLbl"), True, GetType(System.Int64), CCLControls.Controls.TipoCampoDataGridView.TextBoxCCL, True, True, True, CCLControls.Controls.TipoOrden.Ordenamiento_Desc, True, True, 100)
            DatagridControlCCL1.AgregarColumnas("INVT_DATE_START", Util.GetResxMessage("AppDateStartLbl"), True, GetType(System.DateTime), CCLControls.Controls.TipoCampoDataGridView.TextBoxCCL, True, True, True, CCLControls.Controls.TipoOrden.Ordenamiento_Desc, True, False, 120)
            DatagridControlCCL1.AgregarColumnas("INVT_DATE_END", Util.GetResxMessage("AppDateEndLbl"), True, GetType(System.DateTime), CCLControls.Controls.TipoCampoDataGridView.TextBoxCCL, True, True, True, CCLControls.Controls.TipoOrden.Ordenamiento_Desc, True, False, 120)
            DatagridControlCCL1.AgregarColumnas("INVT_NOTES", Util.GetResxMessage("AppNoteLbl"), True, GetType(System.String), CCLControls.Controls.TipoCampoDataGridView.TextBoxCCL, True, True, True, CCLControls.Controls.TipoOrden.Ordenamiento_Desc, True, False, 200)
            DatagridControlCCL1.AgregarColumnas("INVT_STATE", Util.GetResxMessage("AppStateLbl"), True, GetType(System.String), CCLControls.Controls.TipoCampoDataGridView.TextBoxCCL, True, True, True, CCLControls.Controls.TipoOrden.Ordenamiento_Desc, True, True, 100)
            DatagridControlCCL1.AgregarColumnas("INVT_SETTING_ID", Util.GetResxMessage("LpnSettingsLbl"), True, GetType(System.String), CCLControls.Controls.TipoCampoDataGridView.TextBoxCCL, True, True, True, CCLControls.Controls.TipoOrden.Ordenamiento_Desc, True, True, 100)
            ' The only column rendered as a progress bar, holding a Decimal, and the only one
            ' passing False in the tenth argument.
            DatagridControlCCL1.AgregarColumnas("INVT_PROGRESS", "Progreso", True, GetType(System.Decimal), CCLControls.Controls.TipoCampoDataGridView.ProgressBar, True, True, True, CCLControls.Controls.TipoOrden.Ordenamiento_Desc, False, True, 100)

            ' INVT_ID above and these two ids are the row values the delete handler reads by name,
            ' so their keys must keep these spellings.
            DatagridControlCCL1.AgregarColumnas("INVT_OWNER_ID", "INVT_OWNER_ID", True, GetType(System.String), CCLControls.Controls.TipoCampoDataGridView.TextBoxCCL, True, False, True, CCLControls.Controls.TipoOrden.Ordenamiento_Desc, True, True, 100)
            DatagridControlCCL1.AgregarColumnas("INVT_DEPOT_ID", "INVT_DEPOT_ID", True, GetType(System.Int64), CCLControls.Controls.TipoCampoDataGridView.TextBoxCCL, True, False, True, CCLControls.Controls.TipoOrden.Ordenamiento_Desc, True, True, 100)
            '----------------

        Catch ex As Exception
            CCLControls.CCLUtilidades.ShowError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Both service calls receive the same filter: name text, owner id, depot id and five Nothing
    ''' arguments; only the list call gets the paging start, page size and sort order from the grid,
    ''' so the count covers all matching rows and the grid can work out its pages. Initialize is
    ''' handed to CCLPaginacionRegistroInicial to choose the starting record: searches pass True,
    ''' while refreshes after edits, deletes and grid requests pass False.
    ''' </summary>
    Public Sub LoadDatos(ByVal Initialize As Boolean) Implements CCLControls.CCLIDatagridControl.LoadDatos
        Try
            ' Disabling the button blocks a second search while this one runs; the Finally block
            ' restores it and the cursor even when the service throws.
            BtnSearch.Enabled = False
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            '----------------
            'Recupera los datos a desplegar
            Me.DatagridControlCCL1.DataSource(Of VIN_INVENTORIES_VO1)(
                Me.service.TmtInventoriesGetList(
                    Me.TxtName.Text,
                    Me.ctx.Owner.OWN_ID,
                    Me.ctx.Depot.DPT_ID,
                     Nothing, Nothing, Nothing, Nothing, Nothing,
                Me.DatagridControlCCL1.CCLPaginacionRegistroInicial(Initialize),
                Me.DatagridControlCCL1.CCLPaginacionCantidadRegistros,
                Me.DatagridControlCCL1.CCLOrdenamiento),
                Me.service.TmtInventoriesGetListCount(
                    Me.TxtName.Text,
                    Me.ctx.Owner.OWN_ID,
                   Me.ctx.Depot.DPT_ID,
                   Nothing, Nothing, Nothing, Nothing, Nothing))
            '----------------

        Catch ex As Exception
            CCLControls.CCLUtilidades.ShowError(ex)
        Finally
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            BtnSearch.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Implemented to satisfy the grid interface; no column defined here is a combo box, so there
    ''' is nothing to fill.
    ''' </summary>
    Public Sub LoadDetalleColumnasTipoComboBox() Implements CCLControls.CCLIDatagridControl.LoadDetalleColumnasTipoComboBox
        Try

        Catch ex As Exception
            CCLControls.CCLUtilidades.ShowError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The menu is never cancelled, since e.Cancel is left as received.
    ''' </summary>
    Private Sub DatagridControlCCL1_DalvodexAbriendoMenu(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs, ByVal Row As System.Data.DataRow) Handles DatagridControlCCL1.CCLAbriendoMenu
        Try

        Catch ex As Exception
            CCLControls.CCLUtilidades.ShowError(ex)
        End Try
    End Sub

#End Region

#Region "Formulario de Edición"
    ''' <summary>
    ''' Same pattern as the edit handler, but in CREATE mode and without a row.
    ''' </summary>
    Private Sub DatagridControlCCL1_DalvodexAbrirFormularioDeAdicion() Handles DatagridControlCCL1.CCLAbrirFormularioDeAdicion
        Try
            ''Instancia de un forms para ser llenado y agregar datos
            Dim siguiente As New CreateEditInventoriesForm(Me.ctx, Util.ActionForm.CREATE, Nothing)
            ' The child joins this form's MDI parent rather than this form, and its FormClosing
            ' hook reloads the grid so a new inventory shows up.
            siguiente.MdiParent = Me.MdiParent
            AddHandler siguiente.FormClosing, AddressOf Form2_FormClosing
            siguiente.Show()
            '--------------------------

        Catch ex As Exception
            CCLControls.CCLUtilidades.ShowError(ex)
        End Try
    End Sub

    Private Sub DatagridControlCCL1_DalvodexAbrirFormularioDeEdicion(ByVal Row As System.Data.DataRow, CurrentCell As DataGridViewCell) Handles DatagridControlCCL1.CCLAbrirFormularioDeEdicion
        Try
            ' The selected DataRow is passed as is, so the edit form works from the fields loaded
            ' in the grid.
            Dim siguiente As New CreateEditInventoriesForm(Me.ctx, Util.ActionForm.EDIT, Row)
            siguiente.MdiParent = Me.MdiParent
            AddHandler siguiente.FormClosing, AddressOf Form2_FormClosing
            siguiente.Show()
        Catch ex As Exception
            CCLControls.CCLUtilidades.ShowError(ex)
        End Try
    End Sub
#End Region

#Region "Botones Personalizados"
    Private Sub DatagridControlCCL1_DalvodexClickBotones(ByVal NombreBoton As String, ByVal Row As System.Data.DataRow, CurrentCell As DataGridViewCell, ByVal DatosSeleccionados As CCLControls.DatagridControlDataSet.DatosDataTable) Handles DatagridControlCCL1.CCLClickBotones
        Try
            ' Keys are compared case-sensitively against those given to AgregarBoton; an unknown
            ' key falls through and does nothing.
            If NombreBoton = "verconteos" Then
                ' The counts panel opens in EDIT mode on the selected row and reloads the grid
                ' when it closes.
                Dim siguiente As New QueryInventoriesCountsForm_Mod(Me.ctx, Util.ActionForm.EDIT, Row)
                siguiente.MdiParent = Me.MdiParent
                AddHandler siguiente.FormClosing, AddressOf Form2_FormClosing
                siguiente.Show()
                '----------------------
            ElseIf NombreBoton = "btnPrint" Then
                ' Print opens the LPN settings lines form for the selected row, again reloading
                ' the grid when it closes.
                Dim siguiente As New QueryTinLpnSettingsLinesForm(Me.ctx, Row)
                siguiente.MdiParent = Me.MdiParent
                AddHandler siguiente.FormClosing, AddressOf Form2_FormClosing
                siguiente.Show()
                '----------------------
            End If
        Catch ex As Exception
            CCLControls.CCLUtilidades.ShowError(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Menu item clicks are ignored here; only an exception would be reported.
    ''' </summary>
    Private Sub DatagridControlCCL1_DalvodexClickBotonesMenuItems(ByVal Sender As Object, ByVal NombreBoton As String, ByVal Row As System.Data.DataRow, ByVal CurrentCell As System.Windows.Forms.DataGridViewCell, ByVal DatosSeleccionados As System.Data.DataTable) Handles DatagridControlCCL1.CCLClickBotonesMenuItems
        Try

        Catch ex As Exception
            CCLControls.CCLUtilidades.ShowError(ex)

        End Try
    End Sub
#End Region

#Region "Eliminar"


    ''' <summary>
    ''' After a Yes, the inventory is deleted by its id plus owner and depot, the grid is reloaded
    ''' without starting a new search, and only then is the success message shown; if the service
    ''' throws, the reload and message are skipped and the error is displayed instead. Choosing No
    ''' leaves everything untouched.
    ''' </summary>
    Private Sub DatagridControlCCL1_DalvodexEliminarFila(ByVal Row As System.Data.DataRow, CurrentCell As DataGridViewCell) Handles DatagridControlCCL1.CCLEliminarFila
        Try
            'Confirmation Dialog
            If (System.Windows.Forms.MessageBox.Show(
               Util.GetResxMessage("TmtInventoriesDeleteConfirm"),
               Util.GetResxMessage("AppMessageConfirm"),
               System.Windows.Forms.MessageBoxButtons.YesNo,
               System.Windows.Forms.MessageBoxIcon.Warning,
               System.Windows.Forms.MessageBoxDefaultButton.Button1) = System.Windows.Forms.DialogResult.Yes) Then


                Me.service.TmtInventoriesDelete(CInt(Row("INVT_ID")), CLng(Row("INVT_OWNER_ID")), CLng(Row("INVT_DEPOT_ID")))
                Me.LoadDatos(False)

                MessageBox.Show(Util.GetResxMessage("TmtInventoriesDeleteMessage"),
                        Util.GetResxMessage("AppMessage"),
                        MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)

            End If

        Catch ex As Exception
            CCLControls.CCLUtilidades.ShowError(ex)
        End Try
    End Sub
#End Region

#Region "Funciones Comunes"
    ''' <summary>
    ''' Shared by every child form opened from this grid.
    ''' </summary>
    Private Sub Form2_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs)
        'When The Form Uploaded Closes the Data Reloads
        If Me.boolCerrando = False Then
            Me.LoadDatos(False)
        End If
    End Sub
    ''' <summary>
    ''' Enter starts a new search exactly like the button; other keys do nothing. Errors are caught
    ''' inside LoadDatos.
    ''' </summary>
    Private Sub Search_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TxtName.KeyUp


        '----------------
        'Si se presiona una tecla
        If e.KeyCode.Equals(Keys.Enter) Then
            Me.LoadDatos(True)
        End If
        '----------------

    End Sub

    ''' <summary>
    ''' Raised by the grid when it needs fresh data, and answered with a refresh rather than a new
    ''' search.
    ''' </summary>
    Private Sub DatagridControlCCL1_DalvodexConsultarDatos(ByVal dtgControl As CCLControls.CCLDatagridControl) Handles DatagridControlCCL1.CCLConsultarDatos
        Try
            Me.LoadDatos(False)
        Catch ex As Exception
            CCLControls.CCLUtilidades.ShowError(ex)
        End Try
    End Sub

#End Region

End Class
