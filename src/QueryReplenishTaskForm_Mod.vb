Imports CCLControls
Imports SWSecure

''' <summary>
''' Replenishment tasks of the session's owner and depot: search by task, item, user, LPN,
''' location and state, and the task actions on the selected rows (create, forecast and confirm,
''' assign a user, enable, complete, cancel, confirm as done, change priority).
''' </summary>
Public Class QueryReplenishTaskForm_Mod
    Implements CCLIDatagridControl
    ''' <summary>
    ''' Session context; its owner, depot and user name go into every query and every task action.
    ''' </summary>
    Private ctx As SecurityContext
    ''' <summary>
    ''' Service for the task list, its count, the task states and every action on the tasks.
    ''' </summary>
    Private service As IServiceMain

    ''' <summary>
    ''' The parameter has the same name as the field, so the field is reached as Me.ctx.
    ''' </summary>
    Public Sub New(ByRef ctx As SecurityContext)
        MyBase.New()

        ' This call is required by the designer.
        Me.InitializeComponent()
        Me.WindowState = FormWindowState.Maximized

        ' ctx and service must be set before SetResources, which loads the task states.
        Me.ctx = ctx
        service = New ServiceMain

        SetResources()
    End Sub

    ''' <summary>
    ''' The grid's buttons are added on load; a failure is shown and the form still opens without
    ''' them.
    ''' </summary>
    Private Sub QueryReplenishTaskForm_Mod_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            LoadBotonesPersonalizados()
        Catch ex As Exception
            CCLUtilidades.ShowError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the labels from the resource file, then fills the state combo from the service.
    ''' </summary>
    Private Sub SetResources()
        Using resources1 As New System.Resources.ResXResourceSet(My.Resources.Resources.langFile)
            BtnSearch.Text = resources1.GetString("AppSearchBtn")
            GbFrm.Text = resources1.GetString("AppSearchGrp")
            LblTaskId.Text = resources1.GetString("AppTaskIdLbl")
            LblSku.Text = resources1.GetString("AppMaiSkuLbl")
            LblUser.Text = resources1.GetString("AppUserLbl")
            LblLpnSrc.Text = resources1.GetString("AppLpnSrcCodeLbl")
            LblLpnDst.Text = resources1.GetString("AppLpnDstCodeLbl")
            LblState.Text = resources1.GetString("AppStateLbl")
            LblLocationSrc.Text = resources1.GetString("AppLpnLocationSrcLbl")
            LblLocationDst.Text = resources1.GetString("AppLpnLocationDstLbl")
            ChkAll.Text = resources1.GetString("AppChkAllStates")
        End Using
        ' The window title copies the label's designer text, which no resource here sets.
        Me.Text = LblTitle.Text

        ' Row 0 is a "-" placeholder ahead of the task states; Excecute sends no state name for it.
        Dim lstStates As New List(Of TMT_TASK_STATES)
        ' The empty TST_CODE and the name "-" mark the placeholder; the states follow it in the
        ' order the service returns them.
        lstStates.Add(New TMT_TASK_STATES With {.TST_CODE = "", .TST_NAME = "-"})
        ' This runs from the constructor with no Catch, so an exception from GetListTaskStates
        ' comes out of New.
        lstStates.AddRange(service.GetListTaskStates())
        CmbState.DataSource = lstStates
        CmbState.DisplayMember = "TST_NAME"
        CmbState.ValueMember = "TST_CODE"
        ' Starting on the placeholder means the first search has no single-state filter.
        CmbState.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Initialize is True for a new search and False when the grid asks for another page or sort
    ''' or after an action. List and count get the same filters, so the pager matches the rows.
    ''' </summary>
    Sub Excecute(ByVal Initialize As Boolean)
        Try
            Cursor.Current = Cursors.WaitCursor
            BtnSearch.Enabled = False

            ' An empty task id is 0 and an empty text is no filter for the service.
            Dim TaskId As Long = 0
            ' " 57 " gives 57; text that is not a whole number makes CLng throw, the Catch shows
            ' the error and no search is made.
            If TxtTaskId.Text.Trim <> String.Empty Then TaskId = CLng(TxtTaskId.Text.Trim)
            ' The state goes by its display name, not by TST_CODE; index 0 (the placeholder) or -1
            ' (nothing selected) sends Nothing.
            Dim StateName As String = IIf(CmbState.SelectedIndex <= 0, Nothing, CmbState.Text)

            ' The text filters are sent trimmed, possibly as empty strings, and the seven state
            ' checkboxes are sent as they are, even while ChkAll has disabled them; the default
            ' order puts the largest task id first.
            DatagridControlCCL1.DataSource(Of VIN_REPLENISH_TASKS_VO1)(
                service.TmtReplenishTaskGetList(ctx.Owner.OWN_ID, ctx.Depot.DPT_ID, TaskId, StateName, TxtSku.Text.Trim, TxtUser.Text.Trim,
                                                TxtLpnSrc.Text.Trim, TxtLpnDst.Text.Trim, TxtLocationSrc.Text.Trim, TxtLocationDst.Text.Trim,
                                                ChkAll.Checked, ChkPending.Checked, ChkActive.Checked, ChkPaused.Checked, ChkWP.Checked,
                                                ChkComplete.Checked, ChkCanceled.Checked,
                                                DatagridControlCCL1.CCLPaginacionRegistroInicial(Initialize), DatagridControlCCL1.CCLPaginacionCantidadRegistros,
                                                DatagridControlCCL1.CCLOrdenamiento("TRP_TASK_ID DESC")),
                service.TmtReplenishTaskGetListCount(ctx.Owner.OWN_ID, ctx.Depot.DPT_ID, TaskId, StateName, TxtSku.Text.Trim, TxtUser.Text.Trim,
                                                     TxtLpnSrc.Text.Trim, TxtLpnDst.Text.Trim, TxtLocationSrc.Text.Trim, TxtLocationDst.Text.Trim,
                                                     ChkAll.Checked, ChkPending.Checked, ChkActive.Checked, ChkPaused.Checked, ChkWP.Checked,
                                                     ChkComplete.Checked, ChkCanceled.Checked))
        Catch ex As Exception
            ' Any failure, a task id that is not a number included, is shown; the Finally then
            ' re-enables the search button.
            CCLUtilidades.ShowError(ex)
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
    ''' Enter in any filter box, the state combo included, starts a new search.
    ''' </summary>
    Private Sub Txt_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtTaskId.KeyUp, TxtSku.KeyUp, TxtUser.KeyUp, TxtLpnSrc.KeyUp, TxtLpnDst.KeyUp,
        TxtLocationSrc.KeyUp, TxtLocationDst.KeyUp, CmbState.KeyUp
        If e.KeyCode.Equals(Keys.Enter) Then
            Excecute(True)
        End If
    End Sub

    ''' <summary>
    ''' "All" takes every state, so the single states are switched off while it is checked.
    ''' </summary>
    Private Sub ChkAll_CheckedChanged(sender As Object, e As EventArgs) Handles ChkAll.CheckedChanged
        ' The six single-state boxes keep their Checked values while disabled; only their Enabled
        ' flag follows ChkAll.
        For Each chk As CheckBox In New CheckBox() {ChkPending, ChkActive, ChkPaused, ChkWP, ChkComplete, ChkCanceled}
            chk.Enabled = Not ChkAll.Checked
        Next
    End Sub

    ''' <summary>
    ''' Runs after each grid load, once the columns exist; internal ids and task fields are hidden
    ''' and the rest get Spanish headers.
    ''' </summary>
    Private Sub DatagridControlCCL1_DalvodexBackgroundWorkerRunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles DatagridControlCCL1.CCLBackgroundWorkerRunWorkerCompleted
        Try
            ' TRP_ID and TRP_TASK_ID stay in the rows: the actions read them from the selection.
            DatagridControlCCL1.ModificarColumna("TRP_ID", False)
            DatagridControlCCL1.ModificarColumna("TRP_OWNER_ID", False)
            DatagridControlCCL1.ModificarColumna("TRP_DEPOT_ID", False)
            DatagridControlCCL1.ModificarColumna("TSK_NAME", False)
            DatagridControlCCL1.ModificarColumna("TSK_STATE", False)
            DatagridControlCCL1.ModificarColumna("TSK_USER_ID", False)
            DatagridControlCCL1.ModificarColumna("TRP_LPN_SRC_ID", False)
            DatagridControlCCL1.ModificarColumna("TRP_LPNITEM_SRC_ID", False)
            DatagridControlCCL1.ModificarColumna("TRP_LPN_LOCATION_SRC_ID", False)
            DatagridControlCCL1.ModificarColumna("TRP_LPN_DST_ID", False)

            ' Visible columns and their headers; TSK_PRIORITY stays visible, and the priority
            ' actions read the same value from the selected rows.
            DatagridControlCCL1.ModificarColumna("TRP_TASK_ID", "Tarea")
            DatagridControlCCL1.ModificarColumna("TST_NAME", "Estado")
            DatagridControlCCL1.ModificarColumna("TSK_PRIORITY", "Prioridad")
            DatagridControlCCL1.ModificarColumna("USR_NAME", "Usuario")
            DatagridControlCCL1.ModificarColumna("MAI_SKU", "SKU")
            DatagridControlCCL1.ModificarColumna("MAI_DESCRIPTION", "Descripcion")
            DatagridControlCCL1.ModificarColumna("MAI_PACKAGING", "Embalaje")
            DatagridControlCCL1.ModificarColumna("UOM_HANDLING_CODE", "UDM")
            DatagridControlCCL1.ModificarColumna("UOM_PACKING_CODE", "UDM Embalaje")
            DatagridControlCCL1.ModificarColumna("LPI_LOT", "Lote")
            DatagridControlCCL1.ModificarColumna("LPI_CREATED_DATE", "Fecha de fabricacion")
            DatagridControlCCL1.ModificarColumna("LPI_EXPIRY_DATE", "Fecha de vencimiento")
            DatagridControlCCL1.ModificarColumna("LPI_SERIAL", "Serial")
            DatagridControlCCL1.ModificarColumna("LPN_SRC_CODE", "LPN origen")
            DatagridControlCCL1.ModificarColumna("TRP_LPN_LOCATION_SRC_DESC", "Ubicacion origen")
            DatagridControlCCL1.ModificarColumna("LPN_DST_CODE", "LPN destino")
            DatagridControlCCL1.ModificarColumna("TRP_LPN_LOCATION_DST_DESC", "Ubicacion destino")
            DatagridControlCCL1.ModificarColumna("TRP_QTY_REQUEST", "Cantidad solicitada")
            DatagridControlCCL1.ModificarColumna("TRP_QTY_CONFIRMED", "Cantidad confirmada")
            DatagridControlCCL1.ModificarColumna("TRP_CREATED_BY", "Creado por")
            DatagridControlCCL1.ModificarColumna("TRP_CREATED_ON", "Fecha de creacion")
        Catch ex As Exception
            CCLUtilidades.ShowError(ex)
        End Try
    End Sub

    Private Sub DatagridControlCCL1_DalvodexConsultarDatos(ByVal dtgControl As CCLDatagridControl) Handles DatagridControlCCL1.CCLConsultarDatos
        Excecute(False)
    End Sub

    ''' <summary>
    ''' Adds three direct buttons, then creates the "Acciones" dropdown and adds its six items under
    ''' that parent name.
    ''' </summary>
    Public Sub LoadBotonesPersonalizados() Implements CCLIDatagridControl.LoadBotonesPersonalizados
        Try
            Using resources1 As New System.Resources.ResXResourceSet(My.Resources.Resources.langFile)
                ' The button names must match the Case strings in DatagridControlCCL1_DalvodexClickBotones.
                DatagridControlCCL1.AgregarBoton("CrearTareas", resources1.GetString("TmtTasksCreateLbl"), My.Resources.Task, True)
                DatagridControlCCL1.AgregarBoton("VistaPrevia", "Vista previa", My.Resources.Find, True)
                DatagridControlCCL1.AgregarBoton("AsignarUsuario", resources1.GetString("AssingTaskFrmLbl"), My.Resources.ico_16_securityrole, True)
                DatagridControlCCL1.AgregarBotonDesplegable("Acciones", "Acciones", My.Resources.gear_1)
                DatagridControlCCL1.AgregarBotonDesplegable("Acciones", "Activar", "Activar", My.Resources.Play)
                DatagridControlCCL1.AgregarBotonDesplegable("Acciones", "Completar", "Completar", My.Resources.OK)
                DatagridControlCCL1.AgregarBotonDesplegable("Acciones", "Cancelar", "Cancelar", My.Resources.Delete)
                DatagridControlCCL1.AgregarBotonDesplegable("Acciones", "Confirmar", "Confirmar resurtido", My.Resources.Save)
                DatagridControlCCL1.AgregarBotonDesplegable("Acciones", "SubirPrioridad", resources1.GetString("TmtTasksPriorityIncrementLbl"), My.Resources.GoToUp)
                DatagridControlCCL1.AgregarBotonDesplegable("Acciones", "BajarPrioridad", resources1.GetString("TmtTasksPriorityDecrementLbl"), My.Resources.GoToDown)
            End Using
        Catch ex As Exception
            ' A failure while adding buttons is shown here, so the Load handler's own Catch is not
            ' reached.
            CCLUtilidades.ShowError(ex)
        End Try
    End Sub

    Public Sub LoadColumnas() Implements CCLIDatagridControl.LoadColumnas
    End Sub

    ''' <summary>
    ''' The grid's Initialize flag is passed straight through to Excecute.
    ''' </summary>
    Public Sub LoadDatos(ByVal Initialize As Boolean) Implements CCLIDatagridControl.LoadDatos
        Excecute(Initialize)
    End Sub

    Public Sub LoadDetalleColumnasTipoComboBox() Implements CCLIDatagridControl.LoadDetalleColumnasTipoComboBox
    End Sub

    ''' <summary>
    ''' The ids of one column of the selected rows as a comma list, e.g. "12,15,20".
    ''' </summary>
    Private Function JoinIds(ByVal Rows As DataTable, ByVal Column As String) As String
        ' Values are joined in row order with ToString, so a DBNull id becomes an empty entry; an
        ' empty table gives an empty string, which callers avoid by checking the selection first.
        Return String.Join(",", Rows.Rows.Cast(Of DataRow).Select(Function(r) r(Column).ToString))
    End Function

    ''' <summary>
    ''' Runs the check on each selected task; when any fails, names those tasks and returns False,
    ''' so the action is done on all the selected tasks or on none.
    ''' </summary>
    Private Function Valid(ByVal Rows As DataTable, ByVal Check As Func(Of DataRow, Boolean), ByVal Message As String) As Boolean
        ' Check is called once for each selected row, each time a service call; for tasks 12, 15
        ' and 20 with 15 and 20 refused, the alert shows the message, then ": " and "15, 20".
        Dim refused As String = String.Join(", ", Rows.Rows.Cast(Of DataRow).Where(Function(r) Not Check(r)).Select(Function(r) r("TRP_TASK_ID").ToString))
        If refused <> String.Empty Then
            CCLUtilidades.ShowAlert(Message & ": " & refused)
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Buttons that need no selection are handled first and return; the rest need at least one
    ''' selected row and share one task id list.
    ''' </summary>
    Private Sub DatagridControlCCL1_DalvodexClickBotones(ByVal NombreBoton As String, ByVal Row As System.Data.DataRow, ByVal CurrentCell As System.Windows.Forms.DataGridViewCell, ByVal DatosSeleccionados As CCLControls.DatagridControlDataSet.DatosDataTable) Handles DatagridControlCCL1.CCLClickBotones
        Try
            Select Case NombreBoton
                Case "CrearTareas"
                    If CCLUtilidades.Confirmacion("¿Desea crear las tareas de reabastecimiento que necesitan las ubicaciones?", MessageBoxDefaultButton.Button2) Then
                        Me.Cursor = Cursors.WaitCursor
                        ' Creation covers the session's owner and depot and records the session
                        ' user; the list then restarts as a new search.
                        service.CreateReplenishTasks(ctx.Owner.OWN_ID, ctx.Depot.DPT_ID, ctx.UserName)
                        CCLUtilidades.ShowAlert("Proceso ejecutado con exito")
                        Excecute(True)
                    End If
                    ' Exit Sub still passes through Finally, which restores the cursor.
                    Exit Sub
                Case "VistaPrevia"
                    ' The forecast is confirmed in the dialog; the list then shows the new tasks.
                    Dim frmPreview As New QueryReplenishTaskToConfirmForm(ctx)
                    ' Only an OK result reloads the list; any other result leaves it as it was.
                    If frmPreview.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        Excecute(True)
                    End If
                    Exit Sub
            End Select

            ' The other actions work on the selected tasks.
            If DatosSeleccionados.Rows.Count = 0 Then
                ' Every action below works on the selection, so nothing is sent without one.
                CCLUtilidades.ShowAlert("Es necesario seleccionar los registros")
                Exit Sub
            End If
            ' Built once from the selection and used by the bulk enable and cancel calls.
            Dim TaskIds As String = JoinIds(DatosSeleccionados, "TRP_TASK_ID")

            Select Case NombreBoton
                Case "AsignarUsuario"
                    ' AssingTaskForm reads each selected row's task from a cell named TSK_ID; these
                    ' rows carry it as TRP_TASK_ID, so a hidden TSK_ID column holds a copy.
                    Dim grid As DataGridView = DatagridControlCCL1.CCLDataGridView
                    ' The hidden column is added on the first assignment only and reused after
                    ' that.
                    If Not grid.Columns.Contains("TSK_ID") Then
                        grid.Columns.Add(New DataGridViewTextBoxColumn With {.Name = "TSK_ID", .Visible = False})
                    End If
                    ' The copy goes into the grid's selected rows, which are the rows passed to
                    ' the form, not into DatosSeleccionados.
                    For Each gridRow As DataGridViewRow In grid.SelectedRows
                        gridRow.Cells("TSK_ID").Value = gridRow.Cells("TRP_TASK_ID").Value
                    Next
                    ' The list is filtered by the session's owner and depot, so the first selected
                    ' row's owner and depot stand for every selected task.
                    Dim first As DataRow = DatosSeleccionados.Rows(0)
                    Dim task As New TMT_TASKS With {.TSK_ID = first("TRP_TASK_ID"), .TSK_OWNER_ID = first("TRP_OWNER_ID"), .TSK_DEPOT_ID = first("TRP_DEPOT_ID")}
                    ' TaskTypes.RL.ToString gives the member name "RL".
                    Dim frmAssign As New AssingTaskForm(ctx, task, TaskTypes.RL.ToString, grid.SelectedRows)
                    If frmAssign.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        ' Reloads with False, as for a reload the grid asks for, not as a new
                        ' search.
                        Excecute(False)
                    End If

                Case "Activar"
                    ' Every task is checked first; one bulk call with the comma list is made only
                    ' when all of them pass.
                    If Valid(DatosSeleccionados, Function(r) service.SpTasksEnableVld(r("TRP_TASK_ID")), "No se pueden activar las tareas") Then
                        Me.Cursor = Cursors.WaitCursor
                        service.SpTasksEnableAll(TaskIds, ctx.UserName)
                        Excecute(False)
                    End If

                Case "Completar"
                    If Valid(DatosSeleccionados, Function(r) service.SpTasksCompleteVld(r("TRP_TASK_ID")), "No se pueden completar las tareas") Then
                        Me.Cursor = Cursors.WaitCursor
                        ' One call per task; if a call throws, the loop stops there, tasks already
                        ' completed stay completed, and the error is shown.
                        For Each r As DataRow In DatosSeleccionados.Rows
                            service.SpTasksComplete(r("TRP_TASK_ID"), ctx.UserName)
                        Next
                        Excecute(False)
                    End If

                Case "Cancelar"
                    ' AndAlso asks for confirmation only after every selected task has passed the
                    ' check.
                    If Valid(DatosSeleccionados, Function(r) service.SpTasksCancelVld(r("TRP_TASK_ID")), "No se pueden cancelar las tareas") AndAlso
                       CCLUtilidades.Confirmacion("¿Desea cancelar las tareas seleccionadas?", MessageBoxDefaultButton.Button2) Then
                        Me.Cursor = Cursors.WaitCursor
                        ' All the tasks are cancelled in one bulk call with the task id list built
                        ' above.
                        service.SpTasksCancelAll(TaskIds, ctx.UserName)
                        Excecute(False)
                    End If

                Case "Confirmar"
                    ' Confirming moves the requested quantity to the picking location and
                    ' completes the task; the service refuses finished tasks.
                    If CCLUtilidades.Confirmacion("Esta seguro que desea confirmar los registros seleccionados", MessageBoxDefaultButton.Button2) Then
                        Me.Cursor = Cursors.WaitCursor
                        ' Confirmation takes each row's TRP_ID, not its task id, and makes no
                        ' per-task check first.
                        service.ConfirmReplenishTasks(JoinIds(DatosSeleccionados, "TRP_ID"), ctx.UserName)
                        CCLUtilidades.ShowAlert("Proceso ejecutado con exito")
                        Excecute(False)
                    End If

                Case "SubirPrioridad", "BajarPrioridad"
                    ' Each task moves one step from its own priority.
                    Dim stepValue As Long = IIf(NombreBoton = "SubirPrioridad", 1, -1)
                    ' For example, a task shown with priority 5 is checked, and then changed, to 6
                    ' by SubirPrioridad or to 4 by BajarPrioridad; the value used is the one
                    ' loaded with the grid.
                    If Valid(DatosSeleccionados, Function(r) service.SpTasksPriorityChangeVld(r("TRP_TASK_ID"), r("TSK_PRIORITY") + stepValue), "No se puede cambiar la prioridad de las tareas") Then
                        Me.Cursor = Cursors.WaitCursor
                        For Each r As DataRow In DatosSeleccionados.Rows
                            ' The new priority is worked out again from the same row value, so it
                            ' equals the one just validated.
                            service.SpTasksPriorityChange(r("TRP_TASK_ID"), r("TSK_PRIORITY") + stepValue, ctx.UserName)
                        Next
                        Excecute(False)
                    End If
            End Select
        Catch ex As Exception
            ' A service error from any action is shown here, and the reload after that action does
            ' not run.
            CCLUtilidades.ShowError(ex)
        Finally
            ' Restores the cursor after every branch, including the early exits and errors.
            Me.Cursor = Cursors.Default
        End Try
    End Sub
End Class
