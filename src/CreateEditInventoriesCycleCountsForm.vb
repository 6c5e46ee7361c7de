''' <summary>
''' Shows the cycle-counting tasks that belong to one parent cycle-count row in a paged grid. From
''' the grid's context menu the user can reassign a task's user, activate a task or close it. The
''' constructor stores the security context and the parent row, and it builds the DAO over the
''' shared InventoryContext. The first Activated event then defines the columns, builds the menu and
''' loads the first page, and this happens only once. Each menu action calls the DAO and then
''' reloads the grid through LoadDatos(False). A user reassignment also swaps in a fresh context and
''' hands it to the DAO before reloading.
''' </summary>
Public Class CreateEditInventoriesCycleCountsForm

    Implements CCLControls.CCLIDatagridControl

    ''' <summary>
    ''' Data context shared with inventariesDAO. It is replaced after each user reassignment, so the
    ''' DAO's Context property must be updated together with this field.
    ''' </summary>
    Dim _context As New InventoryContext
    Dim inventariesDAO As TmtInventoriesDao = Nothing
    ''' <summary>
    ''' Supplies the owner and depot IDs that filter the assignable users, and the UserName recorded
    ''' with every task update.
    ''' </summary>
    Private _ctx As SWSecure.SecurityContext = Nothing
    Dim boolCargando As Boolean = True
    ''' <summary>
    ''' Guard for one-time setup. Activated fires each time the form regains focus, so without this
    ''' flag the columns and menu items would be added again on every activation.
    ''' </summary>
    Dim boolIniciado As Boolean = False


    ''' <summary>
    ''' The parent row. Its CYCT_ID value keys both the page query and the count query, so it must
    ''' contain that column.
    ''' </summary>
    Dim _Row As DataRow = Nothing
    ''' <summary>
    ''' Holds only the page currently shown, not every task of the cycle count.
    ''' </summary>
    Dim InventoryCountsVO1 As List(Of VIN_CYCLE_COUNTING_TASKS_VO1) = Nothing

    ''' <summary>
    ''' Neither argument is checked here. A row without CYCT_ID only fails later, when LoadDatos
    ''' runs on first activation.
    ''' </summary>
    Public Sub New(ctx As SWSecure.SecurityContext, Row As DataRow)

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        _ctx = ctx
        _Row = Row
        ' The DAO receives the same InventoryContext instance held in _context, which the field
        ' initializer has already created.
        inventariesDAO = New TmtInventoriesDao(_context)


        LblTitle.Text = "Detalle de Conteos Ciclicos"
        Text = "Detalle de Conteos Ciclicos"

    End Sub

    ''' <summary>
    ''' Columns are defined before data is bound. LoadDatos(True) asks the grid for its initial page
    ''' position.
    ''' </summary>
    Private Sub CreateEditInventoriesCycleCountsForm_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If boolIniciado Then Return
        ' The flag is set before the loaders run, so a later activation does not retry them even
        ' if one of them throws.
        boolIniciado = True

        LoadColumnas()

        LoadBotonesPersonalizados()
        LoadDatos(True)
    End Sub

    Private Sub CreateEditInventoriesCycleCountsForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Try
        Catch ex As Exception
            CCLControls.CCLUtilidades.ShowError(ex)
        Finally
            boolCargando = False
        End Try

    End Sub

    ''' <summary>
    ''' Builds the context menu. One entry per user is returned for the current owner and depot, and
    ''' its key encodes the user ID between asterisks, which the click handler later parses.
    ''' </summary>
    Public Sub LoadBotonesPersonalizados() Implements CCLControls.CCLIDatagridControl.LoadBotonesPersonalizados
        Try

            DatagridControlCCL1.AgregarItemMenu("AsignarUsuarios", "Asignar Usuario", Nothing, False)

            'Usuarios del menu
            For Each UserVO1 As VSC_USERS_TASKS_VO1 In inventariesDAO.GetListUsersVO1(CType(_ctx.Owner.OWN_ID, Decimal), CType(_ctx.Depot.DPT_ID, Decimal))
                ' For user 42 named ANA the key becomes "Usuarios*42*ANA" and the text "ANA". The
                ' menu-opening handler matches on that text, and the click handler reads "42" back
                ' from the key.
                DatagridControlCCL1.AgregarItemMenu("AsignarUsuarios", "Usuarios*" & UserVO1.USR_ID & "*" & UserVO1.USR_NAME, UserVO1.USR_NAME, Nothing, False)
            Next

            ' "Activar" and "Cerrar" must stay identical to the exact string comparisons in the
            ' click handler.
            DatagridControlCCL1.AgregarItemMenu("Activar", "Activar", Nothing, False)
            DatagridControlCCL1.AgregarItemMenu("Cerrar", "Cerrar", Nothing, False)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Defines the grid columns. CYCT_ID, CYCT_TASK_ID and USR_NAME are also read by name from rows
    ''' in the menu handlers, so renaming them would break those handlers.
    ''' </summary>
    Public Sub LoadColumnas() Implements CCLControls.CCLIDatagridControl.LoadColumnas

        Try

            Using lang = New System.Resources.ResXResourceSet(My.Resources.langFile)

                ' Unlike the other columns, this one uses ascending order and extra trailing
                ' arguments. Its seventh argument is False, as on the technical ID columns at the
                ' end.
                DatagridControlCCL1.AgregarColumnas("CYCT_ID", "CYCT_ID", True, GetType(Long), CCLControls.Controls.TipoCampoDataGridView.CCLTextBox, True, False, True, CCLControls.Controls.TipoOrden.xAsc, True, True, 100, CCLControls.Controls.TipoDeLetra.xNormal, Nothing, False, False)
                DatagridControlCCL1.AgregarColumnas("CYCT_TASK_ID", "TAREA No.", True, GetType(Long), CCLControls.Controls.TipoCampoDataGridView.CCLTextBox, True, True, True, CCLControls.Controls.TipoOrden.xDES, True, False, 100, CCLControls.Controls.TipoDeLetra.xNormal)
                DatagridControlCCL1.AgregarColumnas("TST_NAME", "ESTADO", True, GetType(String), CCLControls.Controls.TipoCampoDataGridView.CCLTextBox, True, True, True, CCLControls.Controls.TipoOrden.xDES, True, True, 100, CCLControls.Controls.TipoDeLetra.xNormal)
                DatagridControlCCL1.AgregarColumnas("TSK_PRIORITY", "PRIORIDAD", True, GetType(Long), CCLControls.Controls.TipoCampoDataGridView.CCLTextBox, True, True, True, CCLControls.Controls.TipoOrden.xDES, True, True, 100, CCLControls.Controls.TipoDeLetra.xNormal)
                DatagridControlCCL1.AgregarColumnas("ELAPSED_TIME", "TIEMPO TRANSCURRIDO", True, GetType(String), CCLControls.Controls.TipoCampoDataGridView.CCLTextBox, True, True, True, CCLControls.Controls.TipoOrden.xDES, True, False, 200, CCLControls.Controls.TipoDeLetra.xNormal)
                DatagridControlCCL1.AgregarColumnas("USR_NAME", "USUARIO", True, GetType(String), CCLControls.Controls.TipoCampoDataGridView.CCLTextBox, True, True, True, CCLControls.Controls.TipoOrden.xDES, True, False, 110, CCLControls.Controls.TipoDeLetra.xNormal)
                DatagridControlCCL1.AgregarColumnas("CYCT_LPN_CODE", "LPN", True, GetType(String), CCLControls.Controls.TipoCampoDataGridView.CCLTextBox, True, True, True, CCLControls.Controls.TipoOrden.xDES, True, True, 100, CCLControls.Controls.TipoDeLetra.xNormal)
                DatagridControlCCL1.AgregarColumnas("CYCT_LOCATION", "UBICACIÓN", True, GetType(String), CCLControls.Controls.TipoCampoDataGridView.CCLTextBox, True, True, True, CCLControls.Controls.TipoOrden.xDES, True, True, 100, CCLControls.Controls.TipoDeLetra.xNormal)
                DatagridControlCCL1.AgregarColumnas("CYCT_ITEM_SKU", "SKU", True, GetType(String), CCLControls.Controls.TipoCampoDataGridView.CCLTextBox, True, True, True, CCLControls.Controls.TipoOrden.xDES, True, True, 100, CCLControls.Controls.TipoDeLetra.xNormal)
                DatagridControlCCL1.AgregarColumnas("CYCT_ITEM_DESCRIPTION", "MATERIAL", True, GetType(String), CCLControls.Controls.TipoCampoDataGridView.CCLTextBox, True, True, True, CCLControls.Controls.TipoOrden.xDES, True, True, 100, CCLControls.Controls.TipoDeLetra.xNormal)
                DatagridControlCCL1.AgregarColumnas("CYCT_ITEM_LOT", "LOTE", True, GetType(String), CCLControls.Controls.TipoCampoDataGridView.CCLTextBox, True, True, True, CCLControls.Controls.TipoOrden.xDES, True, True, 100, CCLControls.Controls.TipoDeLetra.xNormal)

                ' The extra trailing arguments include a day/month/year format string for how this
                ' date is displayed. The expiry date below uses the same pattern.
                DatagridControlCCL1.AgregarColumnas("CYCT_ITEM_CREATED_DATE", "FECHA DE FABRICACIÓN", True, GetType(DateTime), CCLControls.Controls.TipoCampoDataGridView.CCLTextBox, True, True, True, CCLControls.Controls.TipoOrden.xDES, True, True, 100, CCLControls.Controls.TipoDeLetra.xNormal, Nothing, False, False, "A", "I", "dd/MM/yyyy")
                DatagridControlCCL1.AgregarColumnas("CYCT_ITEM_EXPIRY_DATE", "FECHA DE CADUCIDAD", True, GetType(DateTime), CCLControls.Controls.TipoCampoDataGridView.CCLTextBox, True, True, True, CCLControls.Controls.TipoOrden.xDES, True, True, 100, CCLControls.Controls.TipoDeLetra.xNormal, Nothing, False, False, "A", "I", "dd/MM/yyyy")
                DatagridControlCCL1.AgregarColumnas("CYCT_ITEM_SERIAL", "SERIAL", True, GetType(String), CCLControls.Controls.TipoCampoDataGridView.CCLTextBox, True, True, True, CCLControls.Controls.TipoOrden.xDES, True, True, 100, CCLControls.Controls.TipoDeLetra.xNormal)
                DatagridControlCCL1.AgregarColumnas("CYCT_ITEM_QA_STATE_NAME", "ESTADO CALIDAD", True, GetType(String), CCLControls.Controls.TipoCampoDataGridView.CCLTextBox, True, True, True, CCLControls.Controls.TipoOrden.xDES, True, False, 120, CCLControls.Controls.TipoDeLetra.xNormal)
                DatagridControlCCL1.AgregarColumnas("CYCT_QTY", "SALDO", True, GetType(Long), CCLControls.Controls.TipoCampoDataGridView.CCLTextBox, True, True, True, CCLControls.Controls.TipoOrden.xDES, True, False, 100, CCLControls.Controls.TipoDeLetra.xNormal)
                DatagridControlCCL1.AgregarColumnas("CYCT_QTY_COUNT", "CANTIDAD CONTADA", True, GetType(Long), CCLControls.Controls.TipoCampoDataGridView.CCLTextBox, True, True, True, CCLControls.Controls.TipoOrden.xDES, True, False, 140, CCLControls.Controls.TipoDeLetra.xNormal)

                DatagridControlCCL1.AgregarColumnas("CYCT_UOM_DESCRIPTION", "UDM", True, GetType(String), CCLControls.Controls.TipoCampoDataGridView.CCLTextBox, True, True, True, CCLControls.Controls.TipoOrden.xDES, True, True, 100, CCLControls.Controls.TipoDeLetra.xNormal)
                DatagridControlCCL1.AgregarColumnas("CYCT_CREATED_ON", "FECHA DE CREACIÓN", True, GetType(DateTime), CCLControls.Controls.TipoCampoDataGridView.CCLTextBox, True, True, True, CCLControls.Controls.TipoOrden.xDES, True, True, 100, CCLControls.Controls.TipoDeLetra.xNormal)

                ' These technical columns keep the field name as their header and pass False as
                ' the seventh argument, unlike the labelled columns above. They carry the IDs and
                ' state that a row needs beyond what is displayed.
                DatagridControlCCL1.AgregarColumnas("CYCT_CYCLE_COUNTING_ID", "CYCT_CYCLE_COUNTING_ID", True, GetType(Long), CCLControls.Controls.TipoCampoDataGridView.CCLTextBox, True, False, True, CCLControls.Controls.TipoOrden.xDES, True, True, 100, CCLControls.Controls.TipoDeLetra.xNormal)
                DatagridControlCCL1.AgregarColumnas("TSK_STATE", "TSK_STATE", True, GetType(String), CCLControls.Controls.TipoCampoDataGridView.CCLTextBox, True, False, True, CCLControls.Controls.TipoOrden.xDES, True, True, 100, CCLControls.Controls.TipoDeLetra.xNormal)
                DatagridControlCCL1.AgregarColumnas("TSK_USER_ID", "TSK_USER_ID", True, GetType(Long), CCLControls.Controls.TipoCampoDataGridView.CCLTextBox, True, False, True, CCLControls.Controls.TipoOrden.xDES, True, True, 100, CCLControls.Controls.TipoDeLetra.xNormal)
                DatagridControlCCL1.AgregarColumnas("CYCT_LPNITEM_ID", "CYCT_LPNITEM_ID", True, GetType(Long), CCLControls.Controls.TipoCampoDataGridView.CCLTextBox, True, False, True, CCLControls.Controls.TipoOrden.xDES, True, True, 100, CCLControls.Controls.TipoDeLetra.xNormal)
                DatagridControlCCL1.AgregarColumnas("CYCT_LPN_ID", "CYCT_LPN_ID", True, GetType(Long), CCLControls.Controls.TipoCampoDataGridView.CCLTextBox, True, False, True, CCLControls.Controls.TipoOrden.xDES, True, True, 100, CCLControls.Controls.TipoDeLetra.xNormal)
                DatagridControlCCL1.AgregarColumnas("CYCT_LOCATION_TYPE", "CYCT_LOCATION_TYPE", True, GetType(String), CCLControls.Controls.TipoCampoDataGridView.CCLTextBox, True, False, True, CCLControls.Controls.TipoOrden.xDES, True, True, 100, CCLControls.Controls.TipoDeLetra.xNormal)
                DatagridControlCCL1.AgregarColumnas("CYCT_LOCATION_ID", "CYCT_LOCATION_ID", True, GetType(Long), CCLControls.Controls.TipoCampoDataGridView.CCLTextBox, True, False, True, CCLControls.Controls.TipoOrden.xDES, True, True, 100, CCLControls.Controls.TipoDeLetra.xNormal)
                DatagridControlCCL1.AgregarColumnas("CYCT_ITEM_ID", "CYCT_ITEM_ID", True, GetType(Long), CCLControls.Controls.TipoCampoDataGridView.CCLTextBox, True, False, True, CCLControls.Controls.TipoOrden.xDES, True, True, 100, CCLControls.Controls.TipoDeLetra.xNormal)
                DatagridControlCCL1.AgregarColumnas("CYCT_ITEM_QA_STATE_ID", "CYCT_ITEM_QA_STATE_ID", True, GetType(Long), CCLControls.Controls.TipoCampoDataGridView.CCLTextBox, True, False, True, CCLControls.Controls.TipoOrden.xDES, True, True, 100, CCLControls.Controls.TipoDeLetra.xNormal)
                DatagridControlCCL1.AgregarColumnas("CYCT_UOM_ID", "CYCT_UOM_ID", True, GetType(Long), CCLControls.Controls.TipoCampoDataGridView.CCLTextBox, True, False, True, CCLControls.Controls.TipoOrden.xDES, True, True, 100, CCLControls.Controls.TipoDeLetra.xNormal)

            End Using

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Activated passes True and every menu action passes False. The start record, page size and
    ''' sort order all come from the grid control, so the DAO returns only the requested slice.
    ''' </summary>
    Public Sub LoadDatos(ByVal Initialize As Boolean) Implements CCLControls.CCLIDatagridControl.LoadDatos
        Try

            InventoryCountsVO1 = inventariesDAO.GetListInventotyCycleCountingTaskVO2(_Row("CYCT_ID"), DatagridControlCCL1.CCLPaginacionRegistroInicial(Initialize), DatagridControlCCL1.CCLPaginacionCantidadRegistros, DatagridControlCCL1.CCLOrdenamiento)

            '' Realmente envio la lista de items
            DatagridControlCCL1.DataSource(Of VIN_CYCLE_COUNTING_TASKS_VO1)(InventoryCountsVO1, inventariesDAO.GetListInventotyCycleCountingTaskVO2Count(_Row("CYCT_ID")))

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' The body is empty. Every column is defined as CCLTextBox, so there is no combo box detail to
    ''' fill.
    ''' </summary>
    Public Sub LoadDetalleColumnasTipoComboBox() Implements CCLControls.CCLIDatagridControl.LoadDetalleColumnasTipoComboBox
        Try
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Before the menu opens, ticks the user entry whose text equals the row's USR_NAME and unticks
    ''' all others, so the check mark shows the current assignee.
    ''' </summary>
    Private Sub DatagridControlCCL1_DalvodexAbriendoMenu(sender As Object, e As System.ComponentModel.CancelEventArgs, Row As DataRow) Handles DatagridControlCCL1.CCLAbriendoMenu


        ' Skips the work when the menu has no user submenu at all.
        If Me.DatagridControlCCL1.CCLMenu.Items.ContainsKey("AsignarUsuarios") Then

            Dim i As Integer = 0
            For i = 0 To CType(DatagridControlCCL1.CCLMenu.Items("AsignarUsuarios"), ToolStripMenuItem).DropDownItems.Count - 1
                ' The match is an exact string comparison. A row with no assigned user yields an
                ' empty string from ToString, so no item is ticked. Two users sharing a name would
                ' both be ticked.
                If CType(DatagridControlCCL1.CCLMenu.Items("AsignarUsuarios"), ToolStripMenuItem).DropDownItems(i).Text = Row("USR_NAME").ToString() Then
                    CType(CType(DatagridControlCCL1.CCLMenu.Items("AsignarUsuarios"), ToolStripMenuItem).DropDownItems(i), ToolStripMenuItem).Checked = True
                Else
                    CType(CType(DatagridControlCCL1.CCLMenu.Items("AsignarUsuarios"), ToolStripMenuItem).DropDownItems(i), ToolStripMenuItem).Checked = False
                End If
            Next

        End If

    End Sub

    ''' <summary>
    ''' Routes a menu click by item key. User entries are recognised by the "Usuarios*" substring,
    ''' while Activar and Cerrar need an exact match. Row must be the clicked task row carrying
    ''' CYCT_TASK_ID.
    ''' </summary>
    Private Sub DatagridControlCCL1_DalvodexClickBotonesMenuItems(Sender As Object, NombreBoton As String, Row As DataRow, CurrentCell As DataGridViewCell, DatosSeleccionados As DataTable) Handles DatagridControlCCL1.CCLClickBotonesMenuItems

        Try
            If NombreBoton.Contains("Usuarios*") Then
                ' Split("*")(1) takes the middle segment of the key. For "Usuarios*42*ANA" that
                ' yields "42", and an asterisk inside the name does not shift it.
                inventariesDAO.UpdateUserTask(Row("CYCT_TASK_ID"), NombreBoton.Split("*")(1), _ctx.UserName)

                '' Reset de contexto para evitar bloqueo en la BD (ORA-00054: Recurso Ocupado y adquisición con la opción NOWAIT especificada)
                _context = New InventoryContext
                ' The DAO keeps its own reference to the context, so replacing _context alone
                ' would leave its queries on the old one.
                inventariesDAO.Context = _context

                '' Refrescar la vista
                LoadDatos(False)
            End If


            ' After the task is enabled, the reload makes the state column show the change.
            If NombreBoton = "Activar" Then
                inventariesDAO.EnableTask(Row("CYCT_TASK_ID"), _ctx.UserName)

                '' Refrescar la vista
                LoadDatos(False)
            End If

            ' Completes the clicked task and reloads the page the same way.
            If NombreBoton = "Cerrar" Then
                inventariesDAO.CompleteTask(Row("CYCT_TASK_ID"), _ctx.UserName)

                '' Refrescar la vista
                LoadDatos(False)
            End If

        Catch ex As Exception
            ' Failures from the DAO calls or the reload are shown to the user instead of
            ' propagating, and the form stays open.
            CCLControls.CCLUtilidades.ShowError(ex)
        End Try

    End Sub


    ''' <summary>
    ''' Closes the form. The grid holds no unsaved edits, because each action is sent to the DAO
    ''' when it is clicked.
    ''' </summary>
    Private Sub BtnClose_Click(sender As Object, e As EventArgs) Handles BtnClose.Click
        Me.Close()
    End Sub
End Class
