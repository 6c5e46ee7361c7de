' Lists the cycle counts of the security context's owner and depot in a paged grid control,
' filtered by name, counting type and task state. The constructor stores the context, creates the
' service and sets the texts. Load builds the grid columns and then fills the two filter combos,
' each headed by a "-" entry. Search calls LoadDatos(True), which fetches one page and a total
' count with the same filters and hands both to the grid. Editing a row opens an edit form beside
' this one, and closing that form reloads the grid unless this form is itself closing, as tracked
' by boolCerrando.
Imports System.ComponentModel
Imports CCLControls

Public Class QueryInventoiresCycleCountingForm
    Implements CCLControls.CCLIDatagridControl

    ''' <summary>
    ''' Supplies the owner and depot IDs to every list and count query and is handed on to the edit
    ''' form.
    ''' </summary>
    Private ctx As SWSecure.SecurityContext
    ''' <summary>
    ''' Created once in the constructor; it backs the grid query, its count and both filter combos.
    ''' </summary>
    Private service As IServiceMain
    Private o As VIN_INVENTORIES_VO1

    ''' <summary>
    ''' The context is kept as given. SetResources must run after InitializeComponent because it
    ''' writes to designer-created controls.
    ''' </summary>
    Public Sub New(ByRef ctx As SWSecure.SecurityContext)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        WindowState = FormWindowState.Maximized
        Me.ctx = ctx
        Me.service = New ServiceMain
        SetResources()
    End Sub

    ''' <summary>
    ''' Read by Form2_FormClosing so that an edit form closing while this form shuts down does not
    ''' trigger a query; once set, nothing in this class clears it.
    ''' </summary>
    Private boolCerrando As Boolean = False
    Private Sub QueryInventoiresForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        Try
            boolCerrando = True
        Catch ex As Exception
            CCLUtilidades.ShowError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Columns are defined before any data can be bound. The two combo loaders rethrow, so a
    ''' failure in either is reported here, and a failure in LoadEstadosTareas skips LoadTipoConteo.
    ''' </summary>
    Private Sub QueryInventoiresCycleCountingForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            LoadColumnas()
            LoadDetalleColumnasTipoComboBox()
            LoadBotonesPersonalizados()
            LoadEstadosTareas()
            LoadTipoConteo()
        Catch ex As Exception
            CCLUtilidades.ShowError(ex)
        End Try
    End Sub

    Private Sub SetResources()
        ' Each text is looked up by resource key, so the form's title and the title label use
        ' different keys.
        Me.Text = Util.GetResxMessage("TmtInventoriesTitleNameFrm")
        LblTitle.Text = Util.GetResxMessage("TmtInventoriesCycleCountingTitleNameFrm")
        BtnSearch.Text = Util.GetResxMessage("AppSearchBtn")
        LblName.Text = Util.GetResxMessage("AppNameLbl")
        GrpProductSearch.Text = Util.GetResxMessage("GrpProducteSearch")
    End Sub

    Private Sub BtnSearch_Click(sender As Object, e As EventArgs) Handles BtnSearch.Click
        Try
            ' True is forwarded by LoadDatos to CCLPaginacionRegistroInicial when it asks the grid
            ' for the starting record; the edit-form reload passes False instead.
            LoadDatos(True)
        Catch ex As Exception
            CCLUtilidades.ShowError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Removes the custom entries from the menu's dropdowns before it opens (a cycle count has no
    ''' numbered counts, so none are added). Every top-level item must be a ToolStripMenuItem or
    ''' the cast throws.
    ''' </summary>
    Private Sub DatagridControlCCL1_DalvodexAbriendoMenu(sender As Object, e As CancelEventArgs, Row As DataRow) Handles DatagridControlCCL1.CCLAbriendoMenu
        Try

            ' j only supplies the start index. Decrementing it inside the loop does not change the
            ' inner For range, which is fixed when the loop is entered.
            Dim j As Integer = 0 'ir descontando los añadidos.
            For i As Integer = 0 To DatagridControlCCL1.CCLMenu.Items.Count - 1
                j = CType(DatagridControlCCL1.CCLMenu.Items(i), ToolStripMenuItem).DropDownItems.Count - 1
                ' Walks backwards so that removing item k does not shift the items still to be
                ' checked; going forwards would skip the entry after each removal.
                For k As Integer = j To 0 Step -1
                    ' Only entries tagged DalvodexCustom are removed, and the control's own
                    ' entries are left in place.
                    If CType(DatagridControlCCL1.CCLMenu.Items(i), ToolStripMenuItem).DropDownItems(k).Tag = CCLDatagridControl.TipoBoton.DalvodexCustom Then
                        CType(DatagridControlCCL1.CCLMenu.Items(i), ToolStripMenuItem).DropDownItems.Remove(CType(DatagridControlCCL1.CCLMenu.Items(i), ToolStripMenuItem).DropDownItems(k))
                    End If
                    j = j - 1
                Next
            Next

        Catch ex As Exception
            CCLUtilidades.ShowError(ex)
        End Try
    End Sub

#Region "Configurar Grilla"

    'MODIFICAR las columnas tener en cuenta los valores en el Datasource 
    '(Tipos de Datos, Cantidad de columnas etc ,no se puede adicionar ni quitar columnas 

    Public Sub LoadBotonesPersonalizados() Implements CCLControls.CCLIDatagridControl.LoadBotonesPersonalizados 'Botones Personalizados del Encabezado

    End Sub

    ''' <summary>
    ''' Each name must match a property of VIN_CYCLE_COUNTING_VO1, the type LoadDatos binds. The
    ''' first six columns take a readable header, while the last five pass False as the seventh
    ''' argument and use the field name as their header.
    ''' </summary>
    Public Sub LoadColumnas() Implements CCLControls.CCLIDatagridControl.LoadColumnas
        Try

            DatagridControlCCL1.AgregarColumnas("CYCT_ID", "CODIGO", True, GetType(Long), CCLControls.Controls.TipoCampoDataGridView.Normal, True, True, True, CCLControls.Controls.TipoOrden.Asc, True, False, 100, CCLControls.Controls.TipoDeLetra.Normal, 0, False, False, "A", "I", "", False, CCLControls.Controls.CCLBoolean.Falso, "", False, False, Nothing)
            DatagridControlCCL1.AgregarColumnas("CYCT_NAME", "NOMBRE", True, GetType(String), CCLControls.Controls.TipoCampoDataGridView.Normal, True, True, True, CCLControls.Controls.TipoOrden.Desc, True, True, 100, CCLControls.Controls.TipoDeLetra.Normal, 0, False, False, "A", "I", "", False, CCLControls.Controls.CCLBoolean.Falso, "", False, False, Nothing)

            DatagridControlCCL1.AgregarColumnas("CCTT_NAME", "TIPO", True, GetType(String), CCLControls.Controls.TipoCampoDataGridView.Normal, True, True, True, CCLControls.Controls.TipoOrden.Desc, True, True, 100, CCLControls.Controls.TipoDeLetra.Normal, 0, False, False, "A", "I", "", False, CCLControls.Controls.CCLBoolean.Falso, "", False, False, Nothing)
            DatagridControlCCL1.AgregarColumnas("TST_NAME", "ESTADO", True, GetType(String), CCLControls.Controls.TipoCampoDataGridView.Normal, True, True, True, CCLControls.Controls.TipoOrden.Desc, True, True, 100, CCLControls.Controls.TipoDeLetra.Normal, 0, False, False, "A", "I", "", False, CCLControls.Controls.CCLBoolean.Falso, "", False, False, Nothing)

            DatagridControlCCL1.AgregarColumnas("CYCT_TASKS", "NO. TAREAS", True, GetType(Long), CCLControls.Controls.TipoCampoDataGridView.Normal, True, True, True, CCLControls.Controls.TipoOrden.Desc, True, False, 120, CCLControls.Controls.TipoDeLetra.Normal, 0, False, False, "A", "I", "", False, CCLControls.Controls.CCLBoolean.Falso, "", False, False, Nothing)
            ' The only column that uses the Barra field type rather than Normal.
            DatagridControlCCL1.AgregarColumnas("CYCT_PROGRESS", "AVANCE", True, GetType(Long), CCLControls.Controls.TipoCampoDataGridView.Barra, True, True, True, CCLControls.Controls.TipoOrden.Desc, True, False, 120, CCLControls.Controls.TipoDeLetra.Normal, 0, False, False, "A", "I", "", False, CCLControls.Controls.CCLBoolean.Falso, "", False, False, Nothing)

            ' These five fields stay in each row, so the DataRow given to the edit form carries
            ' them.
            DatagridControlCCL1.AgregarColumnas("CYCT_OWNER_ID", "CYCT_OWNER_ID", True, GetType(Long), CCLControls.Controls.TipoCampoDataGridView.Normal, True, False, True, CCLControls.Controls.TipoOrden.Desc, True, True, 100, CCLControls.Controls.TipoDeLetra.Normal, 0, False, False, "A", "I", "", False, CCLControls.Controls.CCLBoolean.Falso, "", False, False, Nothing)
            DatagridControlCCL1.AgregarColumnas("CYCT_DEPOT_ID", "CYCT_DEPOT_ID", True, GetType(Long), CCLControls.Controls.TipoCampoDataGridView.Normal, True, False, True, CCLControls.Controls.TipoOrden.Desc, True, True, 100, CCLControls.Controls.TipoDeLetra.Normal, 0, False, False, "A", "I", "", False, CCLControls.Controls.CCLBoolean.Falso, "", False, False, Nothing)
            DatagridControlCCL1.AgregarColumnas("CYCT_CREATED_ON", "CYCT_CREATED_ON", True, GetType(Date), CCLControls.Controls.TipoCampoDataGridView.Normal, True, False, True, CCLControls.Controls.TipoOrden.Desc, True, True, 100, CCLControls.Controls.TipoDeLetra.Normal, 0, False, False, "A", "I", "", False, CCLControls.Controls.CCLBoolean.Falso, "", False, False, Nothing)
            DatagridControlCCL1.AgregarColumnas("CYCT_CYCLE_TYPE_ID", "CYCT_CYCLE_TYPE_ID", True, GetType(Long), CCLControls.Controls.TipoCampoDataGridView.Normal, True, False, True, CCLControls.Controls.TipoOrden.Desc, True, True, 100, CCLControls.Controls.TipoDeLetra.Normal, 0, False, False, "A", "I", "", False, CCLControls.Controls.CCLBoolean.Falso, "", False, False, Nothing)
            DatagridControlCCL1.AgregarColumnas("CYCT_STATE", "CYCT_STATE", True, GetType(String), CCLControls.Controls.TipoCampoDataGridView.Normal, True, False, True, CCLControls.Controls.TipoOrden.Desc, True, True, 100, CCLControls.Controls.TipoDeLetra.Normal, 0, False, False, "A", "I", "", False, CCLControls.Controls.CCLBoolean.Falso, "", False, False, Nothing)

        Catch ex As Exception
            CCLUtilidades.ShowError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The button stays disabled while the blocking service calls run, which prevents a second
    ''' search from starting. Finally re-enables it and restores the cursor, even when a call fails.
    ''' </summary>
    Public Sub LoadDatos(Initialize As Boolean) Implements CCLControls.CCLIDatagridControl.LoadDatos
        Try
            BtnSearch.Enabled = False
            Cursor.Current = Cursors.WaitCursor

            ' The list call and the count call get the same eight filter arguments in the same
            ' order, so the total matches the filtered rows. Only the list call also gets the
            ' start record, page size and ordering from the grid. A combo left on its "-" entry
            ' passes that entry's value, "" for state or 0 for type.
            DatagridControlCCL1.DataSource(Of VIN_CYCLE_COUNTING_VO1)(
                service.TmtInventoriesCycleCountingGetList(TxtName.Text,
                                                         ctx.Owner.OWN_ID,
                                                         ctx.Depot.DPT_ID,
                                                          cmbTipoConteo.SelectedValue,
                                                          Nothing,
                                                          Nothing,
                                                         Nothing,
                                                         CmbEstadoTareas.SelectedValue,
                                                         DatagridControlCCL1.CCLPaginacionRegistroInicial(Initialize),
                                                          DatagridControlCCL1.CCLPaginacionCantidadRegistros,
                                                           DatagridControlCCL1.CCLOrdenamiento),
                service.TmtInventoriesCycleCountingGetListCount(TxtName.Text,
                                                                ctx.Owner.OWN_ID,
                                                                ctx.Depot.DPT_ID,
                                                 cmbTipoConteo.SelectedValue, Nothing, Nothing, Nothing, CmbEstadoTareas.SelectedValue))


        Catch ex As Exception
            CCLUtilidades.ShowError(ex)
        Finally
            Cursor.Current = Cursors.Default
            BtnSearch.Enabled = True
        End Try
    End Sub

    Public Sub LoadDetalleColumnasTipoComboBox() Implements CCLControls.CCLIDatagridControl.LoadDetalleColumnasTipoComboBox
        Try

        Catch ex As Exception
            CCLUtilidades.ShowError(ex)
        End Try
    End Sub

    Private Sub DatagridControlCCL1_DalvodexAbrirFormularioDeAdicion() Handles DatagridControlCCL1.CCLAbrirFormularioDeAdicion
        Try

        Catch ex As Exception
            CCLUtilidades.ShowError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The edit form gets the context and the chosen row and becomes a child of this form's MDI
    ''' parent. Show is non-modal, so this method returns at once, and the refresh happens later in
    ''' the closing handler.
    ''' </summary>
    Private Sub DatagridControlCCL1_DalvodexAbrirFormularioDeEdicion(Row As DataRow, CurrentCell As DataGridViewCell) Handles DatagridControlCCL1.CCLAbrirFormularioDeEdicion
        Try


            Dim RevolverForm As New CreateEditInventoriesCycleCountsForm(ctx, Row)
            RevolverForm.MdiParent = Me.MdiParent
            ' Attached before Show so that the edit form's closing always reaches this form.
            AddHandler RevolverForm.FormClosing, AddressOf Form2_FormClosing
            RevolverForm.Show()
        Catch ex As Exception
            CCLUtilidades.ShowError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Runs when the edit form closes and reloads with False as Initialize. This refreshes the grid
    ''' after an edit unless this form has already begun closing.
    ''' </summary>
    Private Sub Form2_FormClosing(sender As Object, e As FormClosingEventArgs)
        If Not boolCerrando Then
            LoadDatos(False)
        End If

    End Sub

#End Region

    ''' <summary>
    ''' Builds a list with a "-" entry first, code "", followed by the service's task states.
    ''' SelectedIndex 0 then makes that entry the default filter value.
    ''' </summary>
    Private Sub LoadEstadosTareas()
        Try

            Dim lst As New Generic.List(Of TMT_TASK_STATES)
            Dim SinRegistros As New TMT_TASK_STATES
            SinRegistros.TST_CODE = ""
            SinRegistros.TST_NAME = "-"
            lst.Add(SinRegistros)

            lst.AddRange(service.GetListTaskStates())

            ' The list is bound first and then the members are set, so SelectedValue returns
            ' TST_CODE and the combo shows TST_NAME.
            CmbEstadoTareas.DataSource = lst
            CmbEstadoTareas.DisplayMember = "TST_NAME"
            CmbEstadoTareas.ValueMember = "TST_CODE"
            CmbEstadoTareas.SelectedIndex = 0

        Catch ex As Exception
            ' Rethrown rather than shown, so that the Load handler reports it once.
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors LoadEstadosTareas for counting types. Here the leading "-" entry has CCTT_ID 0, so
    ''' the default type filter sent to both service calls is 0.
    ''' </summary>
    Private Sub LoadTipoConteo()
        Try
            Dim lst As New Generic.List(Of VIN_CYCLE_COUNTING_TYPES_VO1)
            Dim SinRegistros As New VIN_CYCLE_COUNTING_TYPES_VO1
            SinRegistros.CCTT_ID = 0
            SinRegistros.CCTT_DESCRIPTION = "-"
            lst.Add(SinRegistros)

            lst.AddRange(service.GetListCountingTypes())
            ' The service's types follow the placeholder, so index 0 is always the "-" entry that
            ' SelectedIndex picks.
            cmbTipoConteo.DataSource = lst
            cmbTipoConteo.DisplayMember = "CCTT_DESCRIPTION"
            cmbTipoConteo.ValueMember = "CCTT_ID"
            cmbTipoConteo.SelectedIndex = 0
        Catch ex As Exception
            Throw ex
        End Try
    End Sub



End Class
