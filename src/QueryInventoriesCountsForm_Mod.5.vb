' Event handlers for an inventory-count query form whose tabs and grids all work on the inventory
' in _Row("INVT_ID"). Tab Selecting handlers either set a boolSeleccionar* flag and mark the
' target grid as Cargando, or load the indicator charts at once. Each grid's refresh request calls
' its matching Load* routine. The context menus on the recount and task grids join the selected
' task IDs with commas, pass that list to inventariesDAO or ServiceInventory, and then reload the
' grid. Closing the inventory through CloseInventoryForm locks task editing and closes the form.
Imports CCLControls
Imports CCLControls.CCLUtilidades
Imports CCLControls.CCLNode
Imports System.ComponentModel
Partial Public Class QueryInventoriesCountsForm_Mod
    Inherits System.Windows.Forms.Form
    Implements CCLControls.CCLIDatagridControl

    ''' <summary>
    ''' Selecting runs before the new tab is shown. For most tabs only a flag and the grid's
    ''' Cargando state are set, while the indicators tab is built right away. e.Cancel is never set,
    ''' so the switch goes ahead even if a load fails and ShowError reports it. A tab name that
    ''' matches no case does nothing.
    ''' </summary>
    Private Sub TabControl1_Selecting(sender As Object, e As TabControlCancelEventArgs) Handles TabControl1.Selecting
        Try
            Select Case e.TabPage.Name
                Case "tpResultados2"
                    boolSeleccionarResultados = True
                    DatagridControlCCL2.CCLDataGridView.Cargando = True
                Case "tpResultados"
                    boolSeleccionarCodigos = True
                    DatagridControlCCL1.CCLDataGridView.Cargando = True
                Case "tpIndicadores"
                    LoadIndicadores()
                Case "tpInventario"
                    boolSeleccionarInventario = True
                    DatagridControlCCLInventario.CCLDataGridView.Cargando = True
                Case "tpInventarioResultado"
                    boolSeleccionarInventarioResultado = True
                    DatagridControlCCLInventarioResultado.CCLDataGridView.Cargando = True

            End Select
        Catch ex As Exception

            ShowError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Adds one radio button to pnlSettingTypes for each setting type, stacked 25 pixels apart from
    ''' y = 18, so the first three sit at 18, 43 and 68. Each button's Name is INST_CODE, so the
    ''' chosen type can be found by name, and its Text is INST_NAME.
    ''' </summary>
    Private Sub LoadSettingTypes()
        Try

            Dim top As Integer = 18
            For Each tsType As TIN_INVENTORY_SETTING_TYPES In inventariesDAO.GetListSettingTypes
                Dim rdb As New RadioButton
                rdb.AutoSize = True
                rdb.Location = New Point(46, top)
                rdb.Name = tsType.INST_CODE
                rdb.Size = New Size(90, 17)
                rdb.TabIndex = 0
                rdb.TabStop = True
                rdb.Text = tsType.INST_NAME
                rdb.UseVisualStyleBackColor = True
                pnlSettingTypes.Controls.Add(rdb)
                top += 25
            Next
        Catch ex As Exception
            ' The error goes back to the caller, which decides how to report it.
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Only the "VerDetalle" item acts here. It opens the edit form modally with the clicked row
    ''' and the closed-inventory flag, then reloads the grid once the dialog closes, whatever the
    ''' dialog result.
    ''' </summary>
    Private Sub DatagridControlCCL1_DalvodexClickBotonesMenuItems(Sender As Object, NombreBoton As String, Row As DataRow, CurrentCell As DataGridViewCell, DatosSeleccionados As DataTable) Handles DatagridControlCCL1.CCLClickBotonesMenuItems
        Try
            If NombreBoton = "VerDetalle" Then
                Dim tForm As New CreateEditInventoriesCountsForm(ctx, Row, InventarioCerrado)
                tForm.ShowDialog()
                LoadDatos(False)
            End If
        Catch ex As Exception

            ShowError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' The grid's own refresh request reloads it without the first-load option.
    ''' </summary>
    Private Sub DatagridControlCCL1_DalvodexConsultarDatos(dtgControl As CCLDatagridControl) Handles DatagridControlCCL1.CCLConsultarDatos
        Try
            LoadDatos(False)
        Catch ex As Exception
            ShowError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Before the recount menu opens, ticks the user under AsignarUsuarios whose text equals the
    ''' row's USR_NAME and unticks every other user, so the menu shows the current assignee. With no
    ''' row, the ticks are left as they were. Every submenu entry must be a ToolStripMenuItem,
    ''' otherwise the cast throws and ShowError reports it.
    ''' </summary>
    Private Sub DatagridControlCCLReconteo_DalvodexAbriendoMenu(sender As Object, e As CancelEventArgs, Row As DataRow) Handles DatagridControlCCLReconteo.CCLAbriendoMenu
        Try
            If Not Row Is Nothing Then

                If DatagridControlCCLReconteo.CCLMenu.Items.ContainsKey("AsignarUsuarios") Then
                    For u As Integer = 0 To CType(DatagridControlCCLReconteo.CCLMenu.Items("AsignarUsuarios"), ToolStripMenuItem).DropDownItems.Count - 1
                        If CType(DatagridControlCCLReconteo.CCLMenu.Items("AsignarUsuarios"), ToolStripMenuItem).DropDownItems(u).Text = Row("USR_NAME").ToString Then
                            CType(CType(DatagridControlCCLReconteo.CCLMenu.Items("AsignarUsuarios"), ToolStripMenuItem).DropDownItems(u), ToolStripMenuItem).Checked = True
                        Else
                            CType(CType(DatagridControlCCLReconteo.CCLMenu.Items("AsignarUsuarios"), ToolStripMenuItem).DropDownItems(u), ToolStripMenuItem).Checked = False
                        End If
                    Next
                End If

            End If
        Catch ex As Exception

            ShowError(ex)
        End Try
    End Sub

    Private Sub DatagridControlCCLReconteo_DalvodexClickBotones(NombreBoton As String, Row As DataRow, CurrentCell As DataGridViewCell, DatosSeleccionados As DatagridControlDataSet.DatosDataTable) Handles DatagridControlCCLReconteo.CCLClickBotones

    End Sub

    ''' <summary>
    ''' Each action builds a comma-separated list of the selected rows' ITRC_TASK_ID, for example
    ''' rows 7, 9 and 12 give "7,9,12". The Select Case and the If blocks below are checked one
    ''' after another, but no button name matches more than one of them.
    ''' </summary>
    Private Sub DatagridControlCCLReconteo_DalvodexClickBotonesMenuItems(Sender As Object, NombreBoton As String, Row As DataRow, CurrentCell As DataGridViewCell, DatosSeleccionados As DataTable) Handles DatagridControlCCLReconteo.CCLClickBotonesMenuItems
        Try

            Select Case NombreBoton
                Case "TlsMenuItemIncrement"
                    ' With no rows selected, nothing is sent.
                    If DatosSeleccionados.Rows.Count > 0 Then
                        Dim strTasksIDS As String = String.Empty
                        For i As Integer = 0 To DatosSeleccionados.Rows.Count - 1
                            Dim task As DataRow = DatosSeleccionados.Rows(i)
                            If strTasksIDS <> String.Empty Then strTasksIDS &= ","
                            strTasksIDS &= task!ITRC_TASK_ID
                        Next
                        'utilizar resx
                        Using ctxRes = New Resources.ResXResourceSet(My.Resources.langFile)
                            Cursor = Cursors.WaitCursor
                            'realizar el llamado al sp para incrementar en 1 la prioridad de las tareas seleccionadas.
                            ServiceInventory.SpTasksPriorityChange_All(strTasksIDS, Row!TSK_PRIORITY + 1, ctx.UserName)
                            LoadDatosReconteo(False)
                            Cursor = Cursors.Default
                        End Using

                    End If

                Case "TlsMenuItemDecrement"
                    If DatosSeleccionados.Rows.Count > 0 Then
                        Dim strTasksIDS As String = String.Empty
                        For i As Integer = 0 To DatosSeleccionados.Rows.Count - 1
                            Dim task As DataRow = DatosSeleccionados.Rows(i)
                            If strTasksIDS <> String.Empty Then strTasksIDS &= ","
                            strTasksIDS &= task!ITRC_TASK_ID
                        Next
                        'utilizar resx
                        Using ctxRes = New Resources.ResXResourceSet(My.Resources.langFile)
                            Cursor = Cursors.WaitCursor
                            'realizar el llamado al sp para disminuir en 1 la prioridad de las tareas seleccionadas.
                            ServiceInventory.SpTasksPriorityChange_All(strTasksIDS, Row!TSK_PRIORITY - 1, ctx.UserName)
                            LoadDatosReconteo(False)
                            Cursor = Cursors.Default
                        End Using

                    End If
            End Select

            ' User items are named with a '*' followed by the user name. The part after the first
            ' '*' is the user, so "AsignarUsuarios*op1" assigns op1.
            If NombreBoton.Contains("Usuarios*") Then
                Dim strTasksIDS As String = String.Empty
                For i As Integer = 0 To DatosSeleccionados.Rows.Count - 1
                    Dim task As DataRow = DatosSeleccionados.Rows(i)
                    If strTasksIDS <> String.Empty Then strTasksIDS &= ","
                    strTasksIDS &= task!ITRC_TASK_ID
                Next

                inventariesDAO.UpdateUserTask(strTasksIDS, NombreBoton.Split("*")(1), ctx.UserName)

                ' After the user update, a new InventoryContext is set on both the form and the
                ' DAO, so the reload reads through a fresh context and not the one used before the
                ' update.
                Context = New InventoryContext
                inventariesDAO.Context = Context
                LoadDatosReconteo(False)


            End If

            ' Activar enables every selected task in one call.
            If NombreBoton = "Activar" Then
                Dim strTasksIDS As String = String.Empty
                For i As Integer = 0 To DatosSeleccionados.Rows.Count - 1
                    Dim task As DataRow = DatosSeleccionados.Rows(i)
                    If strTasksIDS <> String.Empty Then strTasksIDS &= ","
                    strTasksIDS &= task!ITRC_TASK_ID
                Next
                'Llamar al sp...
                inventariesDAO.EnableTask(strTasksIDS, ctx.UserName)
                LoadDatosReconteo(False)
            ElseIf NombreBoton = "Cerrar" Then
                ' Closing a task needs at most one selected row. The task that is completed is the
                ' clicked Row's ITRC_TASK_ID, not the selection.
                If DatosSeleccionados.Rows.Count > 1 Then
                    ShowAlert("Para cerrar la tarea debes seleccionar un solo registro")
                    Exit Sub
                Else
                    'Call sp para cambiar el estado del reconteo
                    inventariesDAO.CompleteTask(Row!ITRC_TASK_ID, ctx.UserName)
                    LoadDatosReconteo(False)

                End If


            End If
        Catch ex As Exception
            ShowError(ex)
        End Try
    End Sub

    Private Sub DatagridControlCCLReconteo_DalvodexConsultarDatos(dtgControl As CCLDatagridControl) Handles DatagridControlCCLReconteo.CCLConsultarDatos
        Try
            LoadDatosReconteo(False)
        Catch ex As Exception
            ShowError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' SelectedIndexChanged runs after the switch. The flag set in TabControl2_Selecting makes the
    ''' recount grid load once with the first-load option, and clearing it stops later index changes
    ''' from reloading it.
    ''' </summary>
    Private Sub TabControl2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl2.SelectedIndexChanged
        Try

            If boolSeleccionarReconteo Then
                LoadDatosReconteo(True)
                boolSeleccionarReconteo = False
            End If
        Catch ex As Exception
            ShowError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Only tpReconteo is tracked. Other pages of this tab control switch without loading anything
    ''' here.
    ''' </summary>
    Private Sub TabControl2_Selecting(sender As Object, e As TabControlCancelEventArgs) Handles TabControl2.Selecting
        Try

            Select Case e.TabPage.Name
                Case "tpReconteo"
                    boolSeleccionarReconteo = True
                    DatagridControlCCLReconteo.CCLDataGridView.Cargando = True
            End Select
        Catch ex As Exception
            ShowError(ex)
        End Try
    End Sub


    ''' <summary>
    ''' Rebuilds the indicator panel. For each KPI it runs the KPI's IKPI_SQL_GROUP query for the
    ''' current inventory, turns each result row's KPI_SERIE and KPI_VALUE into a data point, and
    ''' adds a chart titled IKPI_NAME. The results must have columns with those two names.
    ''' </summary>
    Private Sub LoadIndicadores()
        Try
            Cursor = Cursors.WaitCursor
            IndicadorPanelControl1.Initiallize()
            Me.IndicadorPanelControl1.Controls.Clear()
            Dim dt As DataTable = Nothing
            Dim ids As IndicatorDataControl = Nothing
            ' tpGrafico is declared once, outside the loop. A chart type other than "Pie" or
            ' "Column" keeps the previous KPI's type, or the enum's default for the first KPI.
            Dim tpGrafico As CCLIndicatorControl.TipoGrafico
            For Each ItemKPI As TIN_INVENTORY_KPIS In inventariesDAO.GetListInventoryKpis()

                dt = inventariesDAO.GetQueryResultSet(_Row("INVT_ID"), ItemKPI.IKPI_SQL_GROUP)
                ids = New IndicatorDataControl
                For Each r As DataRow In dt.Rows
                    ids.Add(r!KPI_SERIE, r!KPI_VALUE)
                Next
                Select Case ItemKPI.IKPI_CHART_TYPE
                    Case "Pie"
                        tpGrafico = CCLIndicatorControl.TipoGrafico.Pie
                    Case "Column"
                        tpGrafico = CCLIndicatorControl.TipoGrafico.Columnas
                End Select
                IndicadorPanelControl1.Add(ItemKPI.IKPI_NAME, tpGrafico, ItemKPI.IKPI_EQ, ids)
            Next

            ' The panel is resized once, after every chart has been added.
            IndicadorPanelControl1.ResizeControl()
        Catch ex As Exception
            ' Errors reach the caller (tab selection or btnActualizar), which shows them. The
            ' cursor is still restored in Finally.
            Throw ex
        Finally
            Cursor = Cursors.Default
        End Try

    End Sub

    Private Sub QueryInventoriesCountsForm_GiveFeedback(sender As Object, e As GiveFeedbackEventArgs) Handles Me.GiveFeedback

    End Sub

    ''' <summary>
    ''' Acts only when CloseInventoryForm returns OK. Cancelling leaves the form and its controls
    ''' unchanged.
    ''' </summary>
    Private Sub btnCloseInventory_Click(sender As Object, e As EventArgs) Handles btnCloseInventory.Click
        Try
            Dim closeInventoryFrm As New CloseInventoryForm(ctx, _Row)

            If closeInventoryFrm.ShowDialog = Windows.Forms.DialogResult.OK Then
                'Change status controls, disable 

                InventarioCerrado = True
                ' The controls are locked before Close, so they are already read-only while the
                ' form shuts down.
                SetInventarioCerrado()

                'after this, close this screen...
                Me.Close()
            End If


        Catch ex As Exception
            ShowError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Disabling the tree prevents dragging group nodes to create tasks, and making the tasks grid
    ''' read-only prevents edits. Removing the ActualizarInventario toolbar button removes the way
    ''' to copy inventory data. The button is removed only if it exists, because looking up a
    ''' missing key returns Nothing.
    ''' </summary>
    Private Sub SetInventarioCerrado()
        Try
            TreeViewGruposTarea.Enabled = False
            DatagridControlCCLTareas.CCLDataGridView.ReadOnly = True

            'Deshabilito el boton de actualizar inventario
            If DatagridControlCCLInventario.CCLToolBarr.Items("ActualizarInventario") IsNot Nothing Then
                DatagridControlCCLInventario.CCLToolBarr.Items.RemoveByKey("ActualizarInventario")
            End If

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    Private Sub btnActualizar_Click(sender As Object, e As EventArgs) Handles btnActualizar.Click
        Try
            ' Rebuilds all charts from scratch, running every KPI query again.
            LoadIndicadores()
        Catch ex As Exception

            ShowError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Runs after the grid's background load has filled its columns. ModificarColumna with False
    ''' hides the internal ID, price and tax columns. The string form gives the visible columns
    ''' Spanish headers, and INVL_ITEM_WEIGHT is shown as Decimal.
    ''' </summary>
    Private Sub DatagridControlCCLInventario_DalvodexBackgroundWorkerDataTableRunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles DatagridControlCCLInventario.CCLBackgroundWorkerRunWorkerCompleted
        Try
            'Borrar columnas que no se van a visualizar
            DatagridControlCCLInventario.ModificarColumna("INVL_ID", False, Nothing)
            DatagridControlCCLInventario.ModificarColumna("INVL_INVENTORY_ID", False, Nothing)
            DatagridControlCCLInventario.ModificarColumna("INVL_ITEM_ID", False, Nothing)
            DatagridControlCCLInventario.ModificarColumna("INVL_ITEM_QA_STATE_ID", False, Nothing)
            DatagridControlCCLInventario.ModificarColumna("INVL_LOCATION_ID", False, Nothing)
            DatagridControlCCLInventario.ModificarColumna("INVL_LPI_ID", False, Nothing)
            DatagridControlCCLInventario.ModificarColumna("INVL_LPN_ID", False, Nothing)
            DatagridControlCCLInventario.ModificarColumna("INVL_UOM_ID", False, Nothing)
            DatagridControlCCLInventario.ModificarColumna("INVL_LOCATION_ID", False, Nothing)
            DatagridControlCCLInventario.ModificarColumna("INVL_LOCATION_TYPE", False, Nothing)
            DatagridControlCCLInventario.ModificarColumna("INVL_ITEM_QA_STATE_ID", False, Nothing)
            DatagridControlCCLInventario.ModificarColumna("INVL_UOM_ID", False, Nothing)
            DatagridControlCCLInventario.ModificarColumna("INVL_PRICE", False, Nothing)
            DatagridControlCCLInventario.ModificarColumna("INVL_PRICETAX", False, Nothing)
            DatagridControlCCLInventario.ModificarColumna("INVL_TAXES", False, Nothing)
            DatagridControlCCLInventario.ModificarColumna("INVL_LPN_CODE", "Lpn")
            DatagridControlCCLInventario.ModificarColumna("INVL_LOCATION", "Localización")
            DatagridControlCCLInventario.ModificarColumna("INVL_ITEM_SKU", "Sku")
            DatagridControlCCLInventario.ModificarColumna("INVL_UOM_DESCRIPTION", "Udm")
            DatagridControlCCLInventario.ModificarColumna("INVL_ITEM_DESCRIPTION", "Descripción")
            DatagridControlCCLInventario.ModificarColumna("INVL_QTY", "Unidades")
            DatagridControlCCLInventario.ModificarColumna("INVL_QTY_BOOKED", "Reserva")
            DatagridControlCCLInventario.ModificarColumna("INVL_ITEM_PRICE", "Precio")
            DatagridControlCCLInventario.ModificarColumna("INVL_ITEM_QA_STATE_NAME", "Estado")
            DatagridControlCCLInventario.ModificarColumna("INVL_ITEM_LOT", "Lote")
            DatagridControlCCLInventario.ModificarColumna("INVL_ITEM_CREATED_DATE", "Fecha de Fabricación")
            DatagridControlCCLInventario.ModificarColumna("INVL_ITEM_EXPIRY_DATE", "Fecha de Caducidad")
            DatagridControlCCLInventario.ModificarColumna("INVL_ITEM_SERIAL", "Serial")
            DatagridControlCCLInventario.ModificarColumna("INVL_ITEM_WEIGHT", True, "Peso", GetType(Decimal))
        Catch ex As Exception

            ShowError(ex)
        End Try
    End Sub

    Private Sub DatagridControlCCLInventario_DalvodexClickBotones(NombreBoton As String, Row As DataRow, CurrentCell As DataGridViewCell, DatosSeleccionados As DatagridControlDataSet.DatosDataTable) Handles DatagridControlCCLInventario.CCLClickBotones
        Try

            Select Case NombreBoton
                Case "ActualizarInventario"
                    ' Button2 is the default, so pressing Enter declines the copy.
                    If Confirmacion("Esta seguro que desea copiar la información del inventario", MessageBoxDefaultButton.Button2) Then
                        Try
                            Cursor = Cursors.WaitCursor
                            ' Copies the inventory data for the current inventory under the
                            ' session's owner, depot and user, then reloads the grid. The inner
                            ' Finally restores the cursor, and the error passes to the outer
                            ' handler for ShowError.
                            inventariesDAO.InventoryCopy(_Row("INVT_ID"), ctx.Owner.OWN_ID, ctx.Depot.DPT_ID, ctx.UserName)
                            LoadDatosInventario(False)
                        Catch ex As Exception
                            Throw ex
                        Finally
                            Cursor = Cursors.Default
                        End Try

                    End If
            End Select

        Catch ex As Exception
            ShowError(ex)
        End Try
    End Sub

    Private Sub DatagridControlCCLInventario_DalvodexConsultarDatos(dtgControl As CCLDatagridControl) Handles DatagridControlCCLInventario.CCLConsultarDatos
        Try
            LoadDatosInventario(False)
        Catch ex As Exception
            ShowError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' After the results load, INVT_ID is hidden, KPI_SERIE is shown as "Indicador" and KPI_VALUE
    ''' as a Decimal "Valor" column.
    ''' </summary>
    Private Sub DatagridControlCCLInventarioResultado_DalvodexBackgroundWorkerRunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles DatagridControlCCLInventarioResultado.CCLBackgroundWorkerRunWorkerCompleted
        Try
            DatagridControlCCLInventarioResultado.ModificarColumna("INVT_ID", False, Nothing)
            DatagridControlCCLInventarioResultado.ModificarColumna("KPI_SERIE", "Indicador")
            DatagridControlCCLInventarioResultado.ModificarColumna("KPI_VALUE", True, "Valor", GetType(Decimal))
        Catch ex As Exception

            ShowError(ex)
        End Try
    End Sub

    Private Sub DatagridControlCCLInventarioResultado_DalvodexConsultarDatos(dtgControl As CCLDatagridControl) Handles DatagridControlCCLInventarioResultado.CCLConsultarDatos
        Try
            LoadDatosInventarioResultado(False)
        Catch ex As Exception
            ShowError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Refresh of the second results grid, loaded without the first-load option.
    ''' </summary>
    Private Sub DatagridControlCCL2_DalvodexConsultarDatos(dtgControl As CCLDatagridControl) Handles DatagridControlCCL2.CCLConsultarDatos
        Try
            LoadDatosResultados(False)
        Catch ex As Exception
            ShowError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' A dropped tree node creates tasks only if its Tag is set. The Tag and TxtConteoS1.Value are
    ''' passed to CreateTasks for the current inventory, and the tasks grid then reloads. Errors are
    ''' only written to debug output, so a failed drop shows the user nothing.
    ''' </summary>
    Private Sub DatagridControlCCLTareas_DragDrop(sender As Object, e As DragEventArgs) Handles DatagridControlCCLTareas.DragDrop
        Try
            Cursor.Current = Cursors.WaitCursor
            Dim TreeNode As TreeNode = CType(e.Data.GetData("System.Windows.Forms.TreeNode"), TreeNode)
            If TreeNode.Tag IsNot Nothing Then
                inventariesDAO.CreateTasks(_Row("INVT_ID"), 0, TreeNode.Tag, TxtConteoS1.Value, "U", ctx.UserName)
                LoadTareas(True)
            End If
        Catch ex As Exception
            Debug.WriteLine(ex.Message)
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Only data holding a TreeNode is accepted, as a Move. Any other data gets None, so DragDrop
    ''' is not raised for it.
    ''' </summary>
    Private Sub DatagridControlCCLTareas_DragEnter(sender As Object, e As DragEventArgs) Handles DatagridControlCCLTareas.DragEnter
        Try
            If e.Data.GetDataPresent("System.Windows.Forms.TreeNode") Then
                e.Effect = DragDropEffects.Move
            Else
                e.Effect = DragDropEffects.None
            End If
        Catch ex As Exception
            ShowError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The menu is cancelled when no row is selected. Otherwise the assigned user is ticked as in
    ''' the recount grid, using the clicked row's USR_NAME.
    ''' </summary>
    Private Sub DatagridControlCCLTareas_DalvodexAbriendoMenu(sender As Object, e As CancelEventArgs, Row As DataRow) Handles DatagridControlCCLTareas.CCLAbriendoMenu
        Try
            If DatagridControlCCLTareas.CCLDataGridView.SelectedRows.Count = 0 Then
                e.Cancel = True
            Else
                'Menu Asignar Usuarios
                If DatagridControlCCLTareas.CCLMenu.Items.ContainsKey("AsignarUsuarios") Then
                    For u As Integer = 0 To CType(DatagridControlCCLTareas.CCLMenu.Items("AsignarUsuarios"), ToolStripMenuItem).DropDownItems.Count - 1
                        If CType(DatagridControlCCLTareas.CCLMenu.Items("AsignarUsuarios"), ToolStripMenuItem).DropDownItems(u).Text = Row("USR_NAME").ToString Then
                            CType(CType(DatagridControlCCLTareas.CCLMenu.Items("AsignarUsuarios"), ToolStripMenuItem).DropDownItems(u), ToolStripMenuItem).Checked = True
                        Else
                            CType(CType(DatagridControlCCLTareas.CCLMenu.Items("AsignarUsuarios"), ToolStripMenuItem).DropDownItems(u), ToolStripMenuItem).Checked = False
                        End If
                    Next
                End If

            End If

        Catch ex As Exception
            ShowError(ex)
        End Try
    End Sub

    Private Sub DatagridControlCCLTareas_DalvodexConsultarDatos(dtgControl As CCLDatagridControl) Handles DatagridControlCCLTareas.CCLConsultarDatos
        Try
            LoadTareas(False)
        Catch ex As Exception
            ShowError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The tasks grid's menu, as the recount grid's (INVT_TASK_ID is the task): assign user and
    ''' priority act on the selected tasks; Activar and Cerrar on the selected task.
    ''' </summary>
    Private Sub DatagridControlCCLTareas_DalvodexClickBotonesMenuItems(Sender As Object, NombreBoton As String, Row As DataRow, CurrentCell As DataGridViewCell, DatosSeleccionados As DataTable) Handles DatagridControlCCLTareas.CCLClickBotonesMenuItems
        ' The ID list is built once, before any branch. A single selected task gives just its ID
        ' with no comma. With an empty selection, an empty string is passed.
        Try
            Dim strTasksIDS As String = String.Empty
            For i As Integer = 0 To DatosSeleccionados.Rows.Count - 1
                If strTasksIDS <> String.Empty Then strTasksIDS &= ","
                strTasksIDS &= DatosSeleccionados.Rows(i)!INVT_TASK_ID
            Next

            If NombreBoton.Contains("Usuarios*") Then
                inventariesDAO.UpdateUserTask(strTasksIDS, NombreBoton.Split("*")(1), ctx.UserName)
                LoadTareas(False)
            ElseIf NombreBoton = "TlsMenuItemIncrement" Then
                ' As in the recount grid, the value sent is the clicked row's TSK_PRIORITY plus
                ' one, applied to every selected task.
                ServiceInventory.SpTasksPriorityChange_All(strTasksIDS, Row!TSK_PRIORITY + 1, ctx.UserName)
                LoadTareas(False)
            ElseIf NombreBoton = "TlsMenuItemDecrement" Then
                ServiceInventory.SpTasksPriorityChange_All(strTasksIDS, Row!TSK_PRIORITY - 1, ctx.UserName)
                LoadTareas(False)
            ElseIf NombreBoton = "Activar" Then
                ' Activar and Cerrar are handed to the menu-item click handlers with the same
                ' sender and empty event args, so those handlers decide which task they act on.
                ActivarToolStripMenuItem_Click(Sender, EventArgs.Empty)
            ElseIf NombreBoton = "Cerrar" Then
                CerrarToolStripMenuItem_Click(Sender, EventArgs.Empty)
            End If
        Catch ex As Exception
            ShowError(ex)
        End Try
    End Sub

    Private Sub DatagridControlCCLTareas_DalvodexBackgroundWorkerRunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles DatagridControlCCLTareas.CCLBackgroundWorkerRunWorkerCompleted
    End Sub

End Class
