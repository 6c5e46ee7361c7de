''' <summary>
''' Header and lines of an item pricing batch (Agregar and Editar of the pricing list). A line is
''' one item with its price before the batch and the new price the batch will apply; lines come
''' one at a time from FindSelectItemSkuForm or from the pricing import wizard.
''' </summary>
Public Class CreateEditItemPricingForm
    Implements CCLControls.CCLIDatagridControl
    ''' <summary>
    ''' Supplies the depot and owner of a new header and the user name sent with every insert,
    ''' update and delete.
    ''' </summary>
    Private ctx As SWSecure.SecurityContext
    Dim service As IServiceMain
    ''' <summary>
    ''' Starts as the caller's action. It turns from CREATE to EDIT after the first successful save,
    ''' and later saves then update.
    ''' </summary>
    Dim action As Util.ActionForm
    ''' <summary>
    ''' New lines are added through this context and written at once.
    ''' </summary>
    Dim context As InventoryContext = New InventoryContext()
    ''' <summary>
    ''' Built on the context field, so the SaveChanges call that follows Create in the Agregar
    ''' handler writes the line this DAO received.
    ''' </summary>
    Private TmtItemPricingLinesDao As TmtItemPricingLinesDao = New TmtItemPricingLinesDao(context)
    ''' <summary>
    ''' The batch header. Its ITPR_ID is the key for the line queries, the new lines, and the import
    ''' wizard.
    ''' </summary>
    Dim o As VMT_ITEM_PRICING_VO1
    Dim _Row As DataRow = Nothing

    ''' <summary>
    ''' Row is the pricing grid row and is required when action is EDIT.
    ''' </summary>
    Public Sub New(ByRef ctx As SWSecure.SecurityContext, action As Util.ActionForm,
                   Optional Row As DataRow = Nothing)
        InitializeComponent()
        ' The window opens maximized to give the lines grid room.
        Me.WindowState = FormWindowState.Maximized
        Me.service = New ServiceMain()
        Me.ctx = ctx
        Me.action = action
        _Row = Row
        SetResources()
    End Sub

    ''' <summary>
    ''' Starts a header from the session's depot and owner. In edit mode Load then overwrites both
    ''' with the row's values.
    ''' </summary>
    Private Sub CreateObject()
        o = New VMT_ITEM_PRICING_VO1
        o.ITPR_DEPOT_ID = ctx.Depot.DPT_ID
        o.ITPR_OWNER_ID = ctx.Owner.OWN_ID
    End Sub

    Private Sub CreateEditItemPricingForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' The grid is configured first, and the custom button must exist before EnableLines
            ' runs. EnableLines looks that button up by name in the toolbar, and a missing item
            ' there would make the lookup fail.
            LoadColumnas()
            LoadDetalleColumnasTipoComboBox()
            LoadBotonesPersonalizados()
            TxtState.ReadOnly = True

            If action = Util.ActionForm.CREATE Then
                CreateObject()
                ' The batch number is drawn when the form opens and shown as its code.
                TxtCode.Text = service.TmtItemPricingSequence()
                TxtState.Text = "PE"
                TxtDate.Text = Format(Date.Today, "dd/MM/yyyy")
                ' Lines need the header, so their buttons wait for the first save.
                EnableLines(False)
            Else
                ' The date is fixed once the batch exists (the update does not take it).
                TxtDate.Enabled = False
                CreateObject()
                ' A batch keeps the depot and owner stored with it, not those of the current
                ' session.
                o.ITPR_DEPOT_ID = _Row.Item("ITPR_DEPOT_ID")
                o.ITPR_OWNER_ID = _Row.Item("ITPR_OWNER_ID")
                o.ITPR_ID = _Row.Item("ITPR_ID")
                o.ITPR_DESCRIPTION = _Row.Item("ITPR_DESCRIPTION").ToString
                o.ITPR_NOTES = _Row.Item("ITPR_NOTES").ToString
                o.ITPR_DATE = _Row.Item("ITPR_DATE")
                ' Trimmed so the "CO" test below matches a padded state value.
                o.ITPR_STATE = _Row.Item("ITPR_STATE").ToString.Trim

                TxtCode.Text = o.ITPR_ID
                TxtDescription.Text = o.ITPR_DESCRIPTION
                TxtNote.Text = o.ITPR_NOTES
                TxtState.Text = o.ITPR_STATE
                TxtDate.Text = Format(o.ITPR_DATE, "dd/MM/yyyy")

                ' A processed batch ("CO") has applied its prices and is only shown.
                If o.ITPR_STATE = "CO" Then
                    TxtDescription.Enabled = False
                    TxtNote.Enabled = False
                    BtnSave.Enabled = False
                    EnableLines(False)
                    ' SinEdicion leaves the grid without editing, so no new price can be typed
                    ' into a processed batch.
                    DatagridControlCCL.CCLTipoDeEdicion = CCLControls.CCLDatagridControl.TipoEdicion.SinEdicion
                End If
                ' True starts the paged line list from its first record.
                LoadDatos(True)
            End If
        Catch Ex As Exception
            CCLUtilidades.ShowError(Ex)
        End Try
    End Sub

    ''' <summary>
    ''' Runs from the constructor, before Load, so the title follows the action the form was opened
    ''' with.
    ''' </summary>
    Private Sub SetResources()
        If action = Util.ActionForm.CREATE Then
            Me.Text = Util.GetResxMessage("TmtItemPricingNameCreateFrm")
            LblTitle.Text = Util.GetResxMessage("TmtItemPricingNameCreateFrm")
        Else
            Me.Text = Util.GetResxMessage("TmtItemPricingNameUpdateFrm")
            LblTitle.Text = Util.GetResxMessage("TmtItemPricingNameUpdateFrm")
        End If
        BtnSave.Text = Util.GetResxMessage("AppSaveBtn")
        BtnClose.Text = Util.GetResxMessage("AppCloseBtn")

        LblDescription.Text = Util.GetResxMessage("AppDescriptionLbl")
        LblNote.Text = Util.GetResxMessage("AppNoteLbl")
        LblDate.Text = Util.GetResxMessage("AppDateLbl")
        LblState.Text = Util.GetResxMessage("AppStateLbl")
        LblCode.Text = Util.GetResxMessage("AppCodeLbl")
        GrpSearch.Text = Util.GetResxMessage("AppInfoGeneral")
    End Sub

    ''' <summary>
    ''' Turns the line buttons (add, delete, import) on or off.
    ''' </summary>
    Private Sub EnableLines(Enabled As Boolean)
        DatagridControlCCL.CCLBotonAgregar.Enabled = Enabled
        DatagridControlCCL.CCLBotonEliminar.Enabled = Enabled
        ' The toolbar item is found by the name given in LoadBotonesPersonalizados.
        DatagridControlCCL.CCLToolBarr.Items("btnItemPricingImport").Enabled = Enabled
    End Sub

    ''' <summary>
    ''' The description is trimmed before the emptiness test, but the note is not, so a note of
    ''' spaces passes. The date is checked only on create, the only time it is copied into the
    ''' header.
    ''' </summary>
    Private Function ValidateFields()
        If TxtDescription.Text.Trim = String.Empty Then
            MessageBox.Show(Util.GetResxMessage("TmtItemPricingValidateDescription"), Util.GetResxMessage("AppError"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If
        If TxtNote.Text = String.Empty Then
            MessageBox.Show(Util.GetResxMessage("VinLpnSettingsLinesValidateNote"), Util.GetResxMessage("AppError"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If
        If action = Util.ActionForm.CREATE AndAlso Util.CTypeDateString(TxtDate.Text) Is Nothing Then
            MessageBox.Show(Util.GetResxMessage("TmtQueryLpnItemsHistoryDateMessage"), Util.GetResxMessage("AppError"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If
        Return True
    End Function

    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        Try
            If ValidateFields() Then
                ' TxtCode holds the sequence number drawn in Load or the row's ITPR_ID, so it is
                ' the key for both the insert and the update.
                o.ITPR_ID = TxtCode.Text
                o.ITPR_DESCRIPTION = TxtDescription.Text.Trim
                o.ITPR_NOTES = TxtNote.Text
                ' The state comes from the read-only box: "PE" for a new batch, or the stored
                ' state when editing.
                o.ITPR_STATE = TxtState.Text

                If action = Util.ActionForm.CREATE Then
                    o.ITPR_DATE = Util.CTypeDateString(TxtDate.Text)
                    If MessageBox.Show(Util.GetResxMessage("TmtItemPricingCreateConfirm"), Util.GetResxMessage("AppMessageConfirm"),
                                       MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                        service.TmtItemPricingInsert(o, ctx.UserName)
                        MessageBox.Show(Util.GetResxMessage("TmtItemPricingCreateMessage"), Util.GetResxMessage("AppMessage"),
                                        MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                        ' The header exists now: from here on the form edits it and takes lines.
                        action = Util.ActionForm.EDIT
                        ' From here on the date is locked as in edit mode. The line buttons wake
                        ' up, and the grid loads the lines of the batch just inserted.
                        TxtDate.Enabled = False
                        EnableLines(True)
                        LoadDatos(True)
                    End If
                Else
                    If MessageBox.Show(Util.GetResxMessage("TmtItemPricingUpdateConfirm"), Util.GetResxMessage("AppMessageConfirm"),
                                       MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                        ' Answering No leaves everything unsaved. The form stays open either way.
                        service.TmtItemPricingUpdate(o, ctx.UserName)
                        MessageBox.Show(Util.GetResxMessage("TmtItemPricingUpdateMessage"), Util.GetResxMessage("AppMessage"),
                                        MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                    End If
                End If
            End If
        Catch Ex As Exception
            CCLUtilidades.ShowError(Ex)
        End Try
    End Sub

    Private Sub BtnClose_Click(sender As Object, e As EventArgs) Handles BtnClose.Click
        Me.Close()
    End Sub

    Public Sub LoadBotonesPersonalizados() Implements CCLControls.CCLIDatagridControl.LoadBotonesPersonalizados
        Try
            ' The name must match the Case in the button click handler.
            DatagridControlCCL.AgregarBoton("btnItemPricingImport", "Importar", My.Resources.importfromfile, True)
        Catch Ex As Exception
            CCLUtilidades.ShowError(Ex)
        End Try
    End Sub

    ''' <summary>
    ''' Column names are the VMT_ITEM_PRICING_LINES_VO1 property names; only the new price is edited
    ''' in the grid.
    ''' </summary>
    Public Sub LoadColumnas() Implements CCLControls.CCLIDatagridControl.LoadColumnas
        ' The third argument is True for every column except ITPL_NEW_VALUE, the one column edited
        ' in the grid.
        DatagridControlCCL.AgregarColumnas("ITPL_ITEM_SKU", Util.GetResxMessage("AppSkuLbl"),
                                           True, GetType(String), CCLControls.Controls.TipoCampoDataGridView.CampoDeTextoSinFormato,
                                           True, True, True, CCLControls.Controls.TipoOrden.Ascendente,
                                           True, True, 120, CCLControls.Controls.TipoDeLetra.Normal)
        DatagridControlCCL.AgregarColumnas("ITPL_ITEM_DESCRIPTION", Util.GetResxMessage("AppDescriptionLbl"),
                                           True, GetType(String), CCLControls.Controls.TipoCampoDataGridView.CampoDeTextoSinFormato,
                                           True, True, True, CCLControls.Controls.TipoOrden.Ascendente,
                                           True, True, 250, CCLControls.Controls.TipoDeLetra.Normal)
        ' "N2" shows two decimals with group separators under the current culture, for example
        ' 1234.5 as 1,234.50.
        DatagridControlCCL.AgregarColumnas("ITPL_PREVIOUS_VALUE", Util.GetResxMessage("AppPreviousPriceLbl"),
                                           True, GetType(Decimal), CCLControls.Controls.TipoCampoDataGridView.CampoDeTextoSinFormato,
                                           True, True, True, CCLControls.Controls.TipoOrden.Descendente,
                                           True, True, 110, CCLControls.Controls.TipoDeLetra.Normal,
                                           0, False, False, "A", "I", "N2")
        DatagridControlCCL.AgregarColumnas("ITPL_NEW_VALUE", Util.GetResxMessage("AppNewPriceLbl"),
                                           False, GetType(Decimal), CCLControls.Controls.TipoCampoDataGridView.CampoDeTextoSinFormato,
                                           True, True, True, CCLControls.Controls.TipoOrden.Descendente,
                                           True, True, 110, CCLControls.Controls.TipoDeLetra.Normal,
                                           0, False, False, "A", "I", "N2")
        ' ITPL_ID stays in the grid: editing and deleting read it from the row.
        DatagridControlCCL.AgregarColumnas("ITPL_ID", "ITPL_ID",
                                           True, GetType(Long), CCLControls.Controls.TipoCampoDataGridView.CampoDeTextoSinFormato,
                                           True, False, True, CCLControls.Controls.TipoOrden.Descendente,
                                           True, True, 100, CCLControls.Controls.TipoDeLetra.Normal)
    End Sub

    ''' <summary>
    ''' Initialize chooses the first record of the page: True restarts at the beginning, False keeps
    ''' the grid's current position. The page size and ordering come from the grid. The separate
    ''' count query gives the grid the total for its paging. Finally restores the cursor even when a
    ''' query fails.
    ''' </summary>
    Public Sub LoadDatos(ByVal Initialize As Boolean) Implements CCLControls.CCLIDatagridControl.LoadDatos
        Try
            Cursor.Current = Cursors.WaitCursor
            DatagridControlCCL.DataSource(Of VMT_ITEM_PRICING_LINES_VO1)(
                service.TmtItemPricingLinesGetList(o.ITPR_ID, DatagridControlCCL.CCLPaginacionRegistroInicial(Initialize),
                                                   DatagridControlCCL.CCLPaginacionCantidadRegistros, DatagridControlCCL.CCLOrdenamiento),
                service.TmtItemPricingLinesGetListCount(o.ITPR_ID))
        Catch Ex As Exception
            CCLUtilidades.ShowError(Ex)
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' This grid has no combo-box columns, so the interface member does nothing.
    ''' </summary>
    Public Sub LoadDetalleColumnasTipoComboBox() Implements CCLControls.CCLIDatagridControl.LoadDetalleColumnasTipoComboBox
    End Sub

    ''' <summary>
    ''' Agregar: one item and its new price from FindSelectItemSkuForm becomes a line of this batch.
    ''' </summary>
    Private Sub DatagridControlCCL_DalvodexAgregarClick(sender As Object, e As EventArgs) Handles DatagridControlCCL.CCLAgregarClick
        ' Declared outside Try so Finally can dispose of the dialog whether it succeeded, was
        ' cancelled or failed.
        Dim Frm As FindSelectItemSkuForm = Nothing
        Try
            Frm = New FindSelectItemSkuForm(ctx)
            ' This ShowDialog returns the chosen line. A line is added only when one came back and
            ' the dialog ended with OK; anything else adds nothing.
            Dim RowNew As VMT_ITEM_PRICING_LINES_VO1 = Frm.ShowDialog()
            If Not RowNew Is Nothing AndAlso Frm.DialogResult = DialogResult.OK Then
                ' Only the keys and prices are stored. The SKU and description columns of the grid
                ' appear after the reload below.
                Dim Line As New TMT_ITEM_PRICING_LINES
                Line.ITPL_PRICING_ID = o.ITPR_ID
                Line.ITPL_ITEM_ID = RowNew.ITPL_ITEM_ID
                Line.ITPL_PREVIOUS_VALUE = RowNew.ITPL_PREVIOUS_VALUE
                Line.ITPL_NEW_VALUE = RowNew.ITPL_NEW_VALUE
                TmtItemPricingLinesDao.Create(Line, ctx.UserName)
                context.SaveChanges()
                ' False reloads at the current page, so the user stays where they were.
                LoadDatos(False)
            End If
        Catch Ex As Exception
            CCLUtilidades.ShowError(Ex)
        Finally
            If Frm IsNot Nothing Then Frm.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' A new price typed in the grid is saved at once.
    ''' </summary>
    Private Sub DatagridControlCCL_CCLCeldaModificada(Row As DataRow, sender As Object, e As DataGridViewCellEventArgs, RowState As DataRowState, NombreColumna As String, TipoAccesoDatos As CCLControls.CCLDatagridControl.TipoDeAccesoADatos, ByRef CeldaConError As Boolean, ByRef MensajeError As String) Handles DatagridControlCCL.CCLCeldaModificada
        Try
            ' Only the new price is editable, so only changes to that column are saved.
            If NombreColumna = "ITPL_NEW_VALUE" Then
                service.TmtItemPricingLinesUpdate(CLng(Row("ITPL_ID")), Convert.ToInt64(Row("ITPL_NEW_VALUE")), ctx.UserName)
            End If
        Catch Ex As Exception
            ' Both are ByRef, so the grid control receives the failure and its message for the
            ' cell.
            CeldaConError = True
            MensajeError = Ex.Message
            CCLUtilidades.ShowError(Ex)
        End Try
    End Sub

    Private Sub DatagridControlCCL_DalvodexEliminarFila(Row As DataRow, CurrentCell As DataGridViewCell) Handles DatagridControlCCL.CCLEliminarFila
        Try
            If MessageBox.Show(Util.GetResxMessage("VinLpnSettingsLinesDeleteConfirm"), Util.GetResxMessage("AppMessageConfirm"),
                               MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                ' Every selected row is deleted under one confirmation, not only the row the event
                ' names. If a delete fails partway, the error is shown and rows deleted before it
                ' stay deleted.
                For Each SelectedRow As DataRow In DatagridControlCCL.CCLDatosSeleccionados.Rows
                    service.TmtItemPricingLinesDelete(CInt(SelectedRow("ITPL_ID")), ctx.UserName)
                Next
                MessageBox.Show(Util.GetResxMessage("VinLpnSettingsLinesDeleteMessage"), Util.GetResxMessage("AppMessage"),
                                MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                LoadDatos(False)
            End If
        Catch Ex As Exception
            CCLUtilidades.ShowError(Ex)
        End Try
    End Sub

    Private Sub DatagridControlCCL_DalvodexClickBotones(NombreBoton As String, Row As DataRow, CurrentCell As DataGridViewCell, DatosSeleccionados As DataTable) Handles DatagridControlCCL.CCLClickBotones
        Dim Frm As InterfaceItemPricingMDI = Nothing
        Try
            ' Only the import button is handled. Other button names fall through and do nothing.
            Select Case NombreBoton
                Case "btnItemPricingImport"
                    ' The wizard loads the lines of a sheet into this batch; they show once it closes.
                    Frm = New InterfaceItemPricingMDI(ctx, o.ITPR_ID)
                    Frm.ShowDialog()
                    LoadDatos(True)
            End Select
        Catch Ex As Exception
            CCLUtilidades.ShowError(Ex)
        Finally
            If Frm IsNot Nothing Then Frm.Dispose()
        End Try
    End Sub

    Private Sub DatagridControlCCL_DalvodexConsultarDatos(dtgControl As CCLControls.CCLDatagridControl) Handles DatagridControlCCL.CCLConsultarDatos
        ' The grid asks for data when it pages or sorts. False keeps the position it asks for.
        LoadDatos(False)
    End Sub

End Class
