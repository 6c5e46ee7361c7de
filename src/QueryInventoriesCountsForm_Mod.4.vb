' Loads paged grids and manages users and count tasks for the single inventory whose id is read
' from _Row("INVT_ID"). The grid loaders share one pattern: with Initialize True they query only
' when their grid is still empty, and otherwise they always re-query.
' TabControl1_SelectedIndexChanged runs each loader once, gated by a boolSeleccionar flag. A tree
' of assigned users has context menus for adding and removing users. Dragging between the tree and
' a task list creates tasks (node onto list) or deletes them (items onto tree), and each change
' re-reads the task grid through LoadTareas.
Imports CCLControls
Imports System.ComponentModel

Partial Public Class QueryInventoriesCountsForm_Mod
    Inherits System.Windows.Forms.Form
    Implements CCLControls.CCLIDatagridControl

    ''' <summary>
    ''' Called through CCLIDatagridControl. The grid supplies the start row, page size and ordering,
    ''' and INVT_ID is the default sort.
    ''' </summary>
    Public Sub LoadDatos(ByVal Initialize As Boolean) Implements CCLControls.CCLIDatagridControl.LoadDatos
        Dim dt As DataTable
        Dim CountRows As Decimal
        Try
            ' VB's Or is not short-circuiting, so CCLDatos.Datos.Count is read even when
            ' Initialize is False, and Datos must never be Nothing. With Initialize True and a
            ' filled grid, nothing is reloaded.
            If Not Initialize Or Me.DatagridControlCCL1.CCLDatos.Datos.Count = 0 Then
                ' CountRows starts at zero and is passed to the service. Whatever value it holds
                ' afterwards is handed to DataSource as the total for paging.
                dt = Me.ServiceInventory.TmtGetListInventoty_Count_VO3(_Row("INVT_ID"), Me.DatagridControlCCL1.CCLPaginacionRegistroInicial(Initialize), Me.DatagridControlCCL1.CCLPaginacionCantidadRegistros, Me.DatagridControlCCL1.CCLOrdenamiento("INVT_ID"), CountRows)

                Me.DatagridControlCCL1.DataSource(dt, CountRows)
            End If
        Catch ex As Exception
            CCLUtilidades.ShowError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Unlike LoadDatos, the page and its total come from two separate DAO calls. The list is
    ''' sorted by INVL_ID descending unless the grid supplies another ordering.
    ''' </summary>
    Public Sub LoadDatosInventario(ByVal Initialize As Boolean)
        Try
            If Not Initialize Or Me.DatagridControlCCLInventario.CCLDatos.Datos.Count = 0 Then

                Me.InventoryLpnItems_VO1 = Me.inventariesDAO.GetListInventory(_Row("INVT_ID"), Me.DatagridControlCCLInventario.CCLPaginacionRegistroInicial(Initialize), Me.DatagridControlCCLInventario.CCLPaginacionCantidadRegistros, Me.DatagridControlCCLInventario.CCLOrdenamiento("INVL_ID desc"))

                ' The pager total is a separate count of all lines of the inventory, not the size
                ' of the page just fetched.
                Me.DatagridControlCCLInventario.DataSource(Of VIN_INVENTORY_LPNITEMS_VO1)(Me.InventoryLpnItems_VO1, Me.inventariesDAO.GetListInventoryCount(_Row("INVT_ID")))

            End If
        Catch ex As Exception
            CCLUtilidades.ShowError(ex)
        End Try

    End Sub


    ''' <summary>
    ''' Same gating as LoadDatos, but TinInventoryResults takes CountRows second and the ordering
    ''' before the paging values.
    ''' </summary>
    Public Sub LoadDatosResultados(ByVal Initialize As Boolean)
        Dim dt As DataTable
        Dim CountRows As Decimal
        Try
            If Not Initialize Or Me.DatagridControlCCL2.CCLDatos.Datos.Count = 0 Then
                dt = Me.ServiceInventory.TinInventoryResults(_Row("INVT_ID"), CountRows, Me.DatagridControlCCL2.CCLOrdenamiento(), Me.DatagridControlCCL2.CCLPaginacionRegistroInicial(Initialize), Me.DatagridControlCCL2.CCLPaginacionCantidadRegistros)
                Me.DatagridControlCCL2.DataSource(dt, CountRows)
            End If
        Catch ex As Exception
            CCLUtilidades.ShowError(ex)
        End Try
    End Sub

    Public Sub LoadDatosReconteo(ByVal Initialize As Boolean)
        Try
            If Not Initialize Or Me.DatagridControlCCLReconteo.CCLDatos.Datos.Count = 0 Then
                Me.InventoryRCVO1 = Me.inventariesDAO.GetListInventoty_RC_VO1(_Row("INVT_ID"), Me.DatagridControlCCLReconteo.CCLPaginacionRegistroInicial(Initialize), Me.DatagridControlCCLReconteo.CCLPaginacionCantidadRegistros, Me.DatagridControlCCLReconteo.CCLOrdenamiento())
                ' The total given to the pager is the length of the returned page. The pager
                ' therefore never reports more rows than were fetched.
                Me.DatagridControlCCLReconteo.DataSource(Of VIN_INVENTORY_TASKS_RC_VO1)(Me.InventoryRCVO1, Me.InventoryRCVO1.Count)
            End If
        Catch ex As Exception
            CCLUtilidades.ShowError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The inventory's result in figures (lines and units expected, lines and units of the last
    ''' count), all on one page. The rows are read untracked, so a reload shows the current figures.
    ''' </summary>
    Public Sub LoadDatosInventarioResultado(ByVal Initialize As Boolean)
        Try
            If Not Initialize Or Me.DatagridControlCCLInventarioResultado.CCLDatos.Datos.Count = 0 Then
                ' Copying the id into a local Long lets the Where lambda capture a plain value
                ' that Entity Framework can turn into a query parameter. A DBNull id throws here
                ' and is shown by ShowError.
                Dim InvtId As Long = _Row("INVT_ID")
                Me.InventoryResultKpi_VO1 = Me.Context.VIN_INVENTORY_RESULTKPI_VO1.AsNoTracking().Where(Function(o) o.INVT_ID = InvtId).ToList()
                Me.DatagridControlCCLInventarioResultado.DataSource(Of VIN_INVENTORY_RESULTKPI_VO1)(Me.InventoryResultKpi_VO1, Me.InventoryResultKpi_VO1.Count)
            End If
        Catch ex As Exception
            CCLUtilidades.ShowError(ex)
        End Try
    End Sub

    Sub LoadDetalleColumnasTipoComboBox() Implements CCLControls.CCLIDatagridControl.LoadDetalleColumnasTipoComboBox
    End Sub

    Private Sub AdicionarGrupoToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ContextMenuStrip1_Opening(sender As Object, e As CancelEventArgs)
        Try
            ' Reads the root node's menu built by InicializarTarea. Its first item is "Adicionar
            ' usuario", whose dropdown is rebuilt each time the menu opens.
            Dim cms As ContextMenuStrip = Me.TreeViewGruposTarea.Nodes(0).ContextMenuStrip
            Dim Tsmi As ToolStripMenuItem = cms.Items(0)
            Dim Tsmi2 As ToolStripMenuItem
            Dim n As Integer
            Dim boolEncontro As Boolean
            Dim tnItemGroupFilter As TreeNode
            ' Earlier entries and their Click handlers are dropped, so the list reflects current
            ' assignments on every opening.
            Tsmi.DropDownItems.Clear()

            n = 0
            ' Offers every user of the current owner and depot who is not yet a child of the root
            ' node.
            For Each Usr In inventariesDAO.GetListUsersVO1(ctx.Owner.OWN_ID, ctx.Depot.DPT_ID)

                boolEncontro = False

                For Each tnItemGroupFilter In Me.TreeViewGruposTarea.Nodes(0).Nodes
                    ' Child nodes carry INVU_USER_ID in their Tag (set in
                    ' InicializarUsuariosTarea). The check relies on that value matching USR_ID.
                    ' Example: users A, B and C with B already in the tree leaves A and C in the
                    ' dropdown, and n becomes 2.
                    If tnItemGroupFilter.Tag = Usr.USR_ID Then
                        boolEncontro = True
                        Exit For
                    End If
                Next
                If boolEncontro = False Then
                    Tsmi2 = New ToolStripMenuItem()
                    Tsmi2.Name = "ToolStripMenuItem" & Usr.USR_NAME
                    Tsmi2.Size = New System.Drawing.Size(152, 22)
                    Tsmi2.Text = Usr.USR_NAME
                    Tsmi2.Tag = Usr.USR_ID
                    AddHandler Tsmi2.Click, AddressOf TreeViewAddGConteo_Click
                    Tsmi.DropDownItems.Add(Tsmi2)
                    n += 1
                End If
            Next
            ' When every user is already assigned, n stays 0 and the add item is disabled instead
            ' of showing an empty dropdown.
            Tsmi.Enabled = n > 0
        Catch ex As Exception
            CCLUtilidades.ShowError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Handles a dropdown entry built in ContextMenuStrip1_Opening: Tag holds the user id and Text
    ''' holds the display name.
    ''' </summary>
    Private Sub TreeViewAddGConteo_Click(sender As Object, e As EventArgs)
        Try

            Dim tsmi As ToolStripMenuItem = sender
            Dim vinInventoryUsers As VIN_INVENTORY_USERS_VO1 = New VIN_INVENTORY_USERS_VO1
            vinInventoryUsers.INVU_INVENTORY_ID = _Row("INVT_ID")
            vinInventoryUsers.INVU_USER_ID = tsmi.Tag
            vinInventoryUsers.USR_NAME = tsmi.Text
            ' After the link is created, the assigned users are read again and the tree is
            ' rebuilt, so the new user appears as a node.
            tinInventoryUsers = inventariesDAO.CreateInventoryUsers(vinInventoryUsers, Me.ctx.UserName)
            Usuarios = inventariesDAO.GetListInventoryUsers(_Row("INVT_ID"), 0)
            Me.InicializarUsuariosTarea()
        Catch ex As Exception
            MessageBox.Show("Error; " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub


    ''' <summary>
    ''' Replaces all child nodes of the root with the users currently linked to the inventory. Each
    ''' node gets its own context menu with a single delete item.
    ''' </summary>
    Private Sub InicializarUsuariosTarea()
        Try
            Dim cms As ContextMenuStrip
            Dim Tn As TreeNode
            Dim Tsmi As ToolStripMenuItem

            Usuarios = Me.inventariesDAO.GetListInventoryUsers(_Row("INVT_ID"), 0)

            Me.TreeViewGruposTarea.Nodes(0).Nodes.Clear()

            For Each Usr In Usuarios
                Tn = New TreeNode(Usr.USR_NAME)
                Tn.Tag = Usr.INVU_USER_ID
                cms = New ContextMenuStrip()
                cms.SuspendLayout()
                cms.Name = "ContextMenuStripGroup" & Tn.Tag
                cms.Size = New System.Drawing.Size(168, 48)
                cms.ResumeLayout()

                Tsmi = New ToolStripMenuItem()
                Tsmi.Name = "EliminarGrupoToolStripMenuItem" & Tn.Tag
                Tsmi.Size = New System.Drawing.Size(167, 22)
                Tsmi.Text = "Eliminar usuario"
                ' The whole user record is kept in the Tag, because
                ' ToolStripMenuItemDeleteGConteo_Click needs its INVU_ID, inventory id and user
                ' id.
                Tsmi.Tag = Usr
                Tsmi.ToolTipText = Usr.USR_NAME
                cms.Items.AddRange(New ToolStripItem() {Tsmi})

                AddHandler Tsmi.Click, AddressOf Me.ToolStripMenuItemDeleteGConteo_Click
                Tn.ContextMenuStrip = cms
                Me.TreeViewGruposTarea.Nodes(0).Nodes.Add(Tn)

            Next
            Me.TreeViewGruposTarea.ExpandAll()
        Catch ex As Exception
            ' Errors propagate to the calling handler, which shows them in a message box.
            Throw ex
        End Try
    End Sub


    ''' <summary>
    ''' With Initialize True this always queries. Unlike the grid loaders above, it has no check for
    ''' an empty grid.
    ''' </summary>
    Private Sub LoadTareas(ByVal Initialize As Boolean)
        Dim dt As DataTable
        Dim CountRows As Decimal
        Try
            ' Without a selected inventory row there is no INVT_ID to filter by.
            If _Row Is Nothing Then Exit Sub
            Cursor.Current = Cursors.WaitCursor

            ' Tasks are limited to the count number currently shown in TxtConteoS1.
            dt = Me.inventariesDAO.sp_vin_inventory_tasks_vo2(_Row("INVT_ID"), Me.TxtConteoS1.Value, Me.DatagridControlCCLTareas.CCLPaginacionRegistroInicial(Initialize), Me.DatagridControlCCLTareas.CCLPaginacionCantidadRegistros, Me.DatagridControlCCLTareas.CCLOrdenamiento, CountRows)

            Me.DatagridControlCCLTareas.DataSource(dt, CountRows)


        Catch ex As Exception
            Throw ex
        Finally
            ' The wait cursor is reset even when the query throws.
            Cursor.Current = Cursors.Default
        End Try

    End Sub


    Private Sub ToolStripMenuItemDeleteGConteo_Click(sender As Object, e As EventArgs)
        Try
            Dim Tsmi As ToolStripMenuItem = sender
            ' The Tag cast assumes the item was built by InicializarUsuariosTarea. The tree is
            ' rebuilt afterwards, so the removed user disappears and returns to the add dropdown.
            Me.inventariesDAO.DeleteinventoryUsers(DirectCast(Tsmi.Tag, VIN_INVENTORY_USERS_VO1).INVU_ID, DirectCast(Tsmi.Tag, VIN_INVENTORY_USERS_VO1).INVU_INVENTORY_ID, DirectCast(Tsmi.Tag, VIN_INVENTORY_USERS_VO1).INVU_USER_ID)
            Me.InicializarUsuariosTarea()
        Catch ex As Exception
            MessageBox.Show("Error; " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub


    ''' <summary>
    ''' Gives the root node its menu. This must run before the menu can open, because the Opening
    ''' handler is attached only here.
    ''' </summary>
    Private Sub InicializarTarea()
        Dim cms As ContextMenuStrip = New ContextMenuStrip
        Dim Tsmi As ToolStripMenuItem
        cms.SuspendLayout()
        cms.Name = "ContextMenuStripGroups"
        cms.Size = New System.Drawing.Size(168, 48)
        cms.ResumeLayout()
        Tsmi = New ToolStripMenuItem()
        Tsmi.Name = "AdicionarUsuarioToolStripMenuItem"
        Tsmi.Size = New System.Drawing.Size(167, 22)
        Tsmi.Text = "Adicionar usuario"

        cms.Items.AddRange(New ToolStripItem() {Tsmi})
        AddHandler cms.Opening, AddressOf Me.ContextMenuStrip1_Opening
        Me.TreeViewGruposTarea.Nodes(0).ContextMenuStrip = cms
    End Sub


    ''' <summary>
    ''' Dropping task list items onto the user tree deletes those tasks. The data format name must
    ''' match the one used in ListViewSubTareasC1_ItemDrag.
    ''' </summary>
    Private Sub TreeViewGruposTarea_DragDrop(sender As Object, e As DragEventArgs) Handles TreeViewGruposTarea.DragDrop
        Try
            Dim lista1Item As MyListViewItem
            Dim lista1Items() As MyListViewItem
            Dim inventoyTasks As List(Of VIN_INVENTORY_TASKLINES_VO2)
            Dim InventoryTasks As VIN_INVENTORY_TASKS_VO2
            Dim boolAux As Boolean

            Diagnostics.Debug.WriteLine("ListViewGruposC1_Drop")
            Cursor.Current = Cursors.WaitCursor
            lista1Items = e.Data.GetData("System.Windows.Forms.MyListViewItem()")

            If Not lista1Items Is Nothing Then

                For Each lista1Item In lista1Items

                    ' A group entry ends the whole drop, not just that item. Example: dragging T1,
                    ' G and T2 deletes T1 only.
                    If lista1Item.Tag = "G" Then Exit Sub

                    InventoryTasks = lista1Item.ValueItem

                    inventoyTasks = inventariesDAO.GetListInventoryTasksLinesVO2(InventoryTasks.INVT_ID)

                    If inventoyTasks.Count > 0 Then
                        ' When the task already has count lines, the user must confirm. Answering
                        ' No stops the remaining items, but tasks deleted earlier in the loop stay
                        ' deleted.
                        boolAux = MessageBox.Show("La orden " & lista1Item.Text & " contiene ubicaciones, la informacion de los conteos se eliminara. desea continuar?", "Alerta", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No
                        If boolAux Then Exit Sub
                    End If
                    Me.inventariesDAO.DeleteTask(InventoryTasks.INVT_ID, Me.ctx.UserName)
                    ' The task grid is re-read after each deletion, not once at the end.
                    Me.LoadTareas(True)
                Next
            End If

        Catch ex As Exception
            CCLUtilidades.ShowError(ex)
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Sub TreeViewGruposTarea_DragEnter(sender As Object, e As DragEventArgs) Handles TreeViewGruposTarea.DragEnter
        Try
            ' Accepts tree nodes (including types convertible to TreeNode) and arrays of task list
            ' items. Anything else shows the no-drop cursor.
            If (e.Data.GetDataPresent("System.Windows.Forms.TreeNode", True) Or e.Data.GetDataPresent("System.Windows.Forms.MyListViewItem()")) Then
                e.Effect = DragDropEffects.Move
            Else
                e.Effect = DragDropEffects.None
            End If
        Catch ex As Exception
            CCLUtilidades.ShowError(ex)
        End Try
    End Sub

    Private Sub TreeViewGruposTarea_ItemDrag(sender As Object, e As ItemDragEventArgs) Handles TreeViewGruposTarea.ItemDrag
        Try
            ' The dragged node itself is the payload. ListViewSubTareasC1_Drop reads it back by
            ' the TreeNode format name.
            DoDragDrop(e.Item, DragDropEffects.Move)
        Catch ex As Exception
            CCLUtilidades.ShowError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' A task in a task list, dragged onto the user tree to delete it: ValueItem is the task, Tag
    ''' "G" marks a group entry, which is not deleted.
    ''' </summary>
    Private Class MyListViewItem
        Inherits ListViewItem
        Public Property ValueItem As VIN_INVENTORY_TASKS_VO2
    End Class

    Private Sub ListViewSubTareasC1_MouseClick(sender As Object, e As MouseEventArgs)

    End Sub

    Private Sub ListViewSubTareasC1_ItemDrag(sender As Object, e As ItemDragEventArgs)
        Dim vlistView As MyListViewItem
        ' The array is sized to the selection. Each selected item must be a MyListViewItem, or the
        ' loop fails on the cast.
        Dim vlistViews(sender.SelectedItems.Count - 1) As MyListViewItem
        Dim i As Integer = 0

        For Each vlistView In sender.SelectedItems
            vlistViews(i) = vlistView
            i = i + 1
        Next
        sender.DoDragDrop(New DataObject("System.Windows.Forms.MyListViewItem()", vlistViews), DragDropEffects.Move)
    End Sub

    Private Sub ListViewSubTareasC1_DragEnter(sender As Object, e As DragEventArgs)
        ' The task list accepts only user nodes from the tree, so list items cannot be dropped
        ' back onto it.
        If (e.Data.GetDataPresent("System.Windows.Forms.TreeNode")) Then
            e.Effect = DragDropEffects.Move
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub


    ''' <summary>
    ''' Dropping a user node on the task list creates one task of type "U" for that user (the node's
    ''' Tag) and the current count number. Nodes without a Tag create nothing.
    ''' </summary>
    Private Sub ListViewSubTareasC1_Drop(sender As Object, e As DragEventArgs)
        Try
            Cursor.Current = Cursors.WaitCursor
            Dim tn As TreeNode
            tn = e.Data.GetData("System.Windows.Forms.TreeNode")
            If Not tn.Tag Is Nothing Then
                Me.inventariesDAO.CreateTasks(_Row("INVT_ID"), 0, tn.Tag, Me.TxtConteoS1.Value, "U", Me.ctx.UserName)
                Me.LoadTareas(True)
            End If
        Catch ex As Exception
            CCLUtilidades.ShowError(ex)
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Each change of count number reloads the task grid for that number.
    ''' </summary>
    Private Sub TxtConteoS1_ValueChanged(sender As Object, e As EventArgs) Handles TxtConteoS1.ValueChanged
        Try
            Me.LoadTareas(True)
        Catch ex As Exception
            CCLUtilidades.ShowError(ex)
        End Try
    End Sub

    Private Sub EliminarToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles EliminarToolStripMenuItem.Click
        Try


        Catch ex As Exception
            MessageBox.Show("Error, " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the first selected task. It asks a stronger question when the task already has count
    ''' lines and a plain confirmation otherwise. With no selection it does nothing.
    ''' </summary>
    Private Sub EliminarTareaActual()
        Try
            Dim drWork As DataRow
            Dim inventoyTasks As List(Of VIN_INVENTORY_TASKLINES_VO2)
            Dim boolAux As Boolean
            If Me.DatagridControlCCLTareas.CCLDatosSeleccionados.Rows.Count > 0 Then
                drWork = Me.DatagridControlCCLTareas.CCLDatosSeleccionados.Rows(0)
                inventoyTasks = inventariesDAO.GetListInventoryTasksLinesVO2(CInt(drWork("INVT_ID")))
                If inventoyTasks.Count > 0 Then
                    boolAux = MessageBox.Show("La tarea " & drWork("INVT_TASK_ID") & " contiene ubicaciones, la informacion de los conteos se eliminara. desea continuar?", "Alerta", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No
                    If boolAux Then Exit Sub
                Else
                    If Not CCLUtilidades.Confirmacion("Esta seguro que desea eliminar la tarea " & drWork("INVT_TASK_ID") & "", MessageBoxDefaultButton.Button2) Then Exit Sub
                End If

                ' Deletion is keyed by INVT_ID, while completing and enabling below use
                ' INVT_TASK_ID.
                Me.inventariesDAO.DeleteTask(drWork("INVT_ID"), Me.ctx.UserName)

                Me.LoadTareas(True)
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub


    Private Sub CerrarToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CerrarToolStripMenuItem.Click
        Try
            ' With no selected row, Rows(0) throws and the error is shown by ShowError.
            Dim drWork As DataRow = Me.DatagridControlCCLTareas.CCLDatosSeleccionados.Rows(0)

            Me.inventariesDAO.CompleteTask(drWork("INVT_TASK_ID"), ctx.UserName)

            Me.LoadTareas(True)

        Catch ex As Exception
            CCLUtilidades.ShowError(ex)
        End Try
    End Sub

    Private Sub ActivarToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ActivarToolStripMenuItem.Click
        Try
            Dim drWork As DataRow = Me.DatagridControlCCLTareas.CCLDatosSeleccionados.Rows(0)

            Me.inventariesDAO.EnableTask(drWork("INVT_TASK_ID"), Me.ctx.UserName)
            Me.LoadTareas(True)

        Catch ex As Exception
            CCLUtilidades.ShowError(ex)
        End Try
    End Sub

    Private Sub ImprimirToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ImprimirToolStripMenuItem.Click
    End Sub

    ''' <summary>
    ''' Each flag makes its grid load once, on the next tab change of any kind, and is then cleared.
    ''' Because Initialize is True, a grid that already has rows is not queried again.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        Try
            Me.Cursor = Cursors.WaitCursor
            If Me.boolSeleccionarResultados Then
                Me.LoadDatosResultados(True)
                Me.boolSeleccionarResultados = False
            End If
            If Me.boolSeleccionarCodigos Then
                Me.LoadDatos(True)
                Me.boolSeleccionarCodigos = False
            End If
            If Me.boolSeleccionarInventario Then
                Me.LoadDatosInventario(True)
                Me.boolSeleccionarInventario = False
            End If

            If Me.boolSeleccionarInventarioResultado Then
                Me.LoadDatosInventarioResultado(True)
                Me.boolSeleccionarInventarioResultado = False
            End If

        Catch ex As Exception
            CCLUtilidades.ShowError(ex)

        Finally
            ' The form cursor is restored even if a loader throws past its own handler.
            Me.Cursor = Cursors.Default

        End Try
    End Sub

End Class
