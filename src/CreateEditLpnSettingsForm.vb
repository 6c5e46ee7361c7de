''' <summary>
''' A Windows form that creates or edits one LPN settings header and the lines under it, showing the
''' lines in a paged grid control. The constructor fixes the mode; Load builds the grid columns and
''' then either reserves a new code (create) or fills the header object o and the text boxes from
''' the DataRow it was given (edit). The header is saved through the service, and after the first
''' insert the form switches itself to edit mode. Lines are then added one at a time, added in bulk,
''' imported, edited in grid cells or deleted, and each of these paths calls LoadDatos or rebinds
''' the shared lines list. In create mode the add, edit, delete and import buttons stay disabled
''' until the header exists, because every line carries o.LST_ID.
''' </summary>
Public Class CreateEditLpnSettingsForm
    Implements CCLControls.CCLIDatagridControl
    ''' <summary>
    ''' Security context passed in by the caller. It supplies the depot and owner for a new header
    ''' and the user name sent with each insert, update and delete.
    ''' </summary>
    Private ctx As SWSecure.SecurityContext
    Dim service As IServiceMain
    Dim action As Util.ActionForm
    ''' <summary>
    ''' The form's own data context. It lives as long as the form, and the lines DAO below shares
    ''' it, so entities created by the DAO and entities found in ModificarLpnSettingsLines are
    ''' tracked by the same context that BtnSave_Click commits.
    ''' </summary>
    Dim context As InventoryContext = New InventoryContext()
    Private TinLpnSettingsLinesDao As TinLpnSettingsLinesDao = New TinLpnSettingsLinesDao(context)
    ''' <summary>
    ''' Scratch entity that is rebuilt for each line inserted by the add and bulk-add handlers.
    ''' </summary>
    Private SettingLinesCreate As TIN_LPN_SETTINGSLINES
    Private SettingLinesUpdate As VIN_LPN_SETTINGSLINES_VO1 = New VIN_LPN_SETTINGSLINES_VO1
    ''' <summary>
    ''' The header being edited. It is Nothing until Load or CreateObject runs, and its LST_ID is
    ''' the key that every line query, insert and import uses.
    ''' </summary>
    Dim o As VIN_LPN_SETTINGS_VO1
    ''' <summary>
    ''' Grid row of the selected header, given only in edit mode. Load and LoadColumnas read it when
    ''' action is not CREATE, so it must not be Nothing in that case.
    ''' </summary>
    Dim _Row As DataRow = Nothing
    ''' <summary>
    ''' The lines currently bound to the grid. LoadDatos replaces the list with one page from the
    ''' service, and the add handlers append to it and rebind the grid without querying the service
    ''' again.
    ''' </summary>
    Dim lines As List(Of VIN_LPN_SETTINGSLINES_VO1) = New List(Of VIN_LPN_SETTINGSLINES_VO1)
    ''' <summary>
    ''' Prefix used to build the document text of a new header.
    ''' </summary>
    Dim documentType As String = "NA"


    ''' <summary>
    ''' Row is optional only for CREATE. Edit mode needs it because Load copies the header fields
    ''' out of it. SetResources runs here so the titles and labels match the mode before the form is
    ''' shown.
    ''' </summary>
    Public Sub New(ByRef ctx As SWSecure.SecurityContext, action As Util.ActionForm,
                   Optional Row As DataRow = Nothing)
        InitializeComponent()
        Me.WindowState = FormWindowState.Maximized
        Me.service = New ServiceMain()
        Me.ctx = ctx
        Me.action = action
        _Row = Row
        SetResources()
    End Sub

    ''' <summary>
    ''' Starts a fresh header for the current depot and owner. The caller has to set LST_ID, or let
    ''' BtnSave_Click fill the other fields from the text boxes, before the object is used.
    ''' </summary>
    Private Sub CreateObject()
        o = New VIN_LPN_SETTINGS_VO1
        o.LST_DEPOT_ID = ctx.Depot.DPT_ID
        o.LST_OWNER_ID = ctx.Owner.OWN_ID
    End Sub

    ''' <summary>
    ''' Runs on each activation, for example when focus comes back from a child window. In create
    ''' mode it keeps the line buttons disabled because no header has been saved yet. In edit mode
    ''' it reloads the lines from the first page, so changes made elsewhere show up.
    ''' </summary>
    Private Sub CreateEditLpnSettingsForm_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Try
            If action = Util.ActionForm.CREATE Then
                DatagridControlCCL.CCLBotonAgregar.Enabled = False
                DatagridControlCCL.CCLBotonEditar.Enabled = False
                DatagridControlCCL.CCLBotonEliminar.Enabled = False
            ElseIf o IsNot Nothing Then ' under Mono an MDI child's first Activated comes before Load
                LoadDatos(True)
            End If
        Catch Ex As Exception
            CCLUtilidades.ShowError(Ex)
        End Try
    End Sub

    ''' <summary>
    ''' On .NET Load runs before the first Activated, so o already exists when Activated calls
    ''' LoadDatos with o.LST_ID; under Mono Load loads the lines itself.
    ''' </summary>
    Private Sub CreateEditLpnSettingsForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The columns have to exist before any data is bound, which is why LoadColumnas runs
        ' before LoadDatos is called on the edit path.
        Try
            LoadColumnas()
            LoadDetalleColumnasTipoComboBox()
            LoadBotonesPersonalizados()
            ' The state is never typed in. It shows "PE" for a new header and the stored state
            ' when editing.
            TxtState.ReadOnly = True

            If action = Util.ActionForm.CREATE Then
                CreateObject()
                ' Nothing can be imported before the header is saved (see BtnSave_Click).
                DatagridControlCCL.CCLToolBarr.Items("btnLpnSettingsImport").Enabled = False
                ' Asks the service for the next header number. The same number becomes the code,
                ' and it is also the suffix of the document. For example, 57 gives code 57 and
                ' document "NA-57".
                Dim Consecutive_concepts As Long = service.TinLpnSettingsSequence()
                TxtState.Text = "PE"
                TxtCode.Text = Consecutive_concepts
                TxtDocument.Text = documentType & "-" & Consecutive_concepts
            Else
                ' The date of an existing header cannot be changed. BtnSave_Click still reads it
                ' back from the box.
                TxtDate.Enabled = False
                o = New VIN_LPN_SETTINGS_VO1
                ' Each header field is copied from the grid row into o, so a later save sends back
                ' every value, including the ones not shown in editable boxes.
                o.LST_DEPOT_ID = _Row.Item("LST_DEPOT_ID")
                o.LST_OWNER_ID = _Row.Item("LST_OWNER_ID")
                o.LST_ID = _Row.Item("LST_ID")
                o.LST_DOCUMENT = _Row.Item("LST_DOCUMENT")
                o.LST_NOTES = _Row.Item("LST_NOTES")
                o.LST_DATE = _Row.Item("LST_DATE")
                o.LST_STATE = _Row.Item("LST_STATE")


                TxtCode.Text = o.LST_ID
                TxtDocument.Text = o.LST_DOCUMENT
                TxtNote.Text = o.LST_NOTES
                TxtState.Text = o.LST_STATE
                ' The date is shown as day/month/year, and BtnSave_Click parses this text back
                ' into a Date.
                TxtDate.Text = Format(o.LST_DATE, "dd/MM/yyyy")
                LoadDatos(True)

            End If

        Catch Ex As Exception
            CCLUtilidades.ShowError(Ex)
        End Try

    End Sub

    ''' <summary>
    ''' Picks the create or update title from the resource file according to action, then localizes
    ''' the fixed buttons, labels and search group.
    ''' </summary>
    Private Sub SetResources()
        If action = Util.ActionForm.CREATE Then
            Me.Text = Util.GetResxMessage("TinLpnSettingsNameCreateFrm")
            LblTitle.Text = Util.GetResxMessage("TinLpnSettingsNameCreateFrm")
        Else
            Me.Text = Util.GetResxMessage("TinLpnSettingsNameUpdateFrm")
            LblTitle.Text = Util.GetResxMessage("TinLpnSettingsNameUpdateFrm")
        End If
        'Labels
        BtnSave.Text = Util.GetResxMessage("AppSaveBtn")
        BtnClose.Text = Util.GetResxMessage("AppCloseBtn")

        LblDocument.Text = Util.GetResxMessage("AppDocumentLbl")
        LblNote.Text = Util.GetResxMessage("AppNoteLbl")
        LblDate.Text = Util.GetResxMessage("AppDateLbl")
        LblState.Text = Util.GetResxMessage("AppStateLbl")
        LblCode.Text = Util.GetResxMessage("AppCodeLbl")
        GrpSearch.Text = Util.GetResxMessage("AppSearchGrp")


        BtnSave.Visible = True

    End Sub


    ''' <summary>
    ''' Returns False after showing an error if the document or the note is empty. It checks only
    ''' these two boxes. Any exception also ends as False, so BtnSave_Click does nothing further.
    ''' </summary>
    Private Function ValidateFields()
        Try
            If TxtDocument.Text = String.Empty Then
                MessageBox.Show(Util.GetResxMessage("VinLpnSettingsLinesValidateDocument"), Util.GetResxMessage("AppError"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If

            If TxtNote.Text = String.Empty Then
                MessageBox.Show(Util.GetResxMessage("VinLpnSettingsLinesValidateNote"), Util.GetResxMessage("AppError"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End If

            Return True
        Catch Ex As Exception
            CCLUtilidades.ShowError(Ex)
            Return False
        End Try
    End Function

    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        Try
            If ValidateFields() Then
                ' The header object is refreshed from the text boxes before each insert or update.
                ' That is how later saves carry the edited note and document, even after
                ' CreateObject has reset o.
                o.LST_ID = TxtCode.Text
                o.LST_DOCUMENT = TxtDocument.Text
                o.LST_NOTES = TxtNote.Text
                o.LST_STATE = TxtState.Text
                ' The date text shown as dd/MM/yyyy is turned back into a Date through the shared
                ' utility.
                Dim DateS As Date = Util.CTypeDateString(TxtDate.Text, Nothing)
                o.LST_DATE = DateS


                If action = Util.ActionForm.CREATE Then

                    If MessageBox.Show(Util.GetResxMessage("TinLpnSettingsCreateConfirm"),
                                       Util.GetResxMessage("AppMessageConfirm"),
                                       MessageBoxButtons.YesNo,
                                       MessageBoxIcon.Question,
                                       MessageBoxDefaultButton.Button1) = DialogResult.Yes Then

                        ' Inserts the header under the current user. Nothing on this path runs
                        ' unless the user answers Yes to the confirmation.
                        service.TinLpnSettingsInsert(o, ctx.UserName)
                        MessageBox.Show(Util.GetResxMessage("TinLpnSettingsCreateMessage"),
                                        Util.GetResxMessage("AppMessage"),
                                        MessageBoxButtons.OK, MessageBoxIcon.Information,
                                        MessageBoxDefaultButton.Button1)

                        ' Replaces o with a fresh object for the same depot and owner. Only LST_ID
                        ' is set again below, which is all LoadDatos needs to query the lines.
                        CreateObject()

                        ' With the header now stored, lines can be added, bulk-added, deleted and
                        ' imported, all against this header's id.
                        DatagridControlCCL.CCLBotonAgregar.Enabled = True
                        DatagridControlCCL.CCLBotonEditar.Enabled = True
                        DatagridControlCCL.CCLBotonEliminar.Enabled = True
                        DatagridControlCCL.CCLToolBarr.Items("btnLpnSettingsImport").Enabled = True

                        o.LST_ID = TxtCode.Text
                        ' Binds the (empty) line grid of the new header. action is still CREATE at
                        ' this point, so LoadDatos skips the "CO" lock.
                        LoadDatos(False)
                        ' Builds the columns again, now that the header exists. Because action is
                        ' still CREATE, the quantity columns get the same flag value as before.
                        LoadColumnas()
                        ' From here on the form behaves as an editor, so the next save goes
                        ' through the update branch and Activated reloads the lines.
                        action = Util.ActionForm.EDIT
                    End If
                Else
                    If MessageBox.Show(Util.GetResxMessage("TinLpnSettingsUpdateConfirm"),
                                           Util.GetResxMessage("AppMessageConfirm"),
                                       MessageBoxButtons.YesNo,
                                    MessageBoxIcon.Question,
                                    MessageBoxDefaultButton.Button1) = DialogResult.Yes Then

                        ' Updates the header through the service.
                        service.TinLpnSettingsUpdate(o, ctx.UserName)
                        MessageBox.Show(Util.GetResxMessage("TinLpnSettingsUpdateMessage"),
                                        Util.GetResxMessage("AppMessage"),
                                        MessageBoxButtons.OK, MessageBoxIcon.Information,
                                        MessageBoxDefaultButton.Button1)
                        ' Commits whatever the form's shared context is tracking, such as line
                        ' entities loaded and changed by ModificarLpnSettingsLines.
                        context.SaveChanges()
                        ' Reloads the grid while keeping the current paging position.
                        LoadDatos(False)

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

    Private Sub Clean()

    End Sub
    ''' <summary>
    ''' Adds the custom import button to the grid toolbar, using the first image in ImageList1.
    ''' DatagridControlCCL_DalvodexClickBotones recognizes it by the name "btnLpnSettingsImport",
    ''' and other methods enable or disable it by that name.
    ''' </summary>
    Public Sub LoadBotonesPersonalizados() Implements CCLControls.CCLIDatagridControl.LoadBotonesPersonalizados
        Try
            DatagridControlCCL.AgregarBoton("btnLpnSettingsImport", "Importar", ImageList1.Images(0), True)
        Catch Ex As Exception
            CCLUtilidades.ShowError(Ex)
        End Try
    End Sub
    ''' <summary>
    ''' Declares the grid columns, in display order. The first argument is the property name of
    ''' VIN_LPN_SETTINGSLINES_VO1 that each column binds to. Every column but the quantity ones
    ''' passes the same fixed flags.
    ''' </summary>
    Public Sub LoadColumnas() Implements CCLControls.CCLIDatagridControl.LoadColumnas
        Try
            DatagridControlCCL.AgregarColumnas("LSL_LOCATION", Util.GetResxMessage("AppLocationLbl"),
                                                  True, GetType(String), CCLControls.Controls.TipoCampoDataGridView.CampoDeTextoSinFormato,
                                                  True, True, True,
                                                  CCLControls.Controls.TipoOrden.Ascendente,
                                                  True, True, 100,
                                                  CCLControls.Controls.TipoDeLetra.Normal)
            DatagridControlCCL.AgregarColumnas("LSL_LPN_CODE", Util.GetResxMessage("AppLpnLbl"),
                                                  True, GetType(String), CCLControls.Controls.TipoCampoDataGridView.CampoDeTextoSinFormato,
                                                  True, True, True,
                                                  CCLControls.Controls.TipoOrden.Descendente,
                                                  True, True, 100,
                                                  CCLControls.Controls.TipoDeLetra.Normal)

            DatagridControlCCL.AgregarColumnas("LSL_ITEM_SKU", Util.GetResxMessage("AppSkuLbl"),
                                                  True, GetType(String), CCLControls.Controls.TipoCampoDataGridView.CampoDeTextoSinFormato,
                                                  True, True, True,
                                                  CCLControls.Controls.TipoOrden.Descendente,
                                                  True, True, 100,
                                                  CCLControls.Controls.TipoDeLetra.Normal)
            DatagridControlCCL.AgregarColumnas("LSL_ITEM_DESCRIPTION", Util.GetResxMessage("AppDescriptionLbl"),
                                                  True, GetType(String), CCLControls.Controls.TipoCampoDataGridView.CampoDeTextoSinFormato,
                                                  True, True, True,
                                                  CCLControls.Controls.TipoOrden.Descendente,
                                                  True, True, 100,
                                                  CCLControls.Controls.TipoDeLetra.Normal)
            DatagridControlCCL.AgregarColumnas("LSL_ITEM_QA_STATE_ID", Util.GetResxMessage("AppStateLbl"),
                                                  True, GetType(String), CCLControls.Controls.TipoCampoDataGridView.CampoDeTextoSinFormato,
                                                  True, True, True,
                                                  CCLControls.Controls.TipoOrden.Descendente,
                                                  True, True, 100,
                                                  CCLControls.Controls.TipoDeLetra.Normal)
            DatagridControlCCL.AgregarColumnas("LSL_ITEM_LOT", Util.GetResxMessage("AppLotLbl"),
                                                  True, GetType(String), CCLControls.Controls.TipoCampoDataGridView.CampoDeTextoSinFormato,
                                                  True, True, True,
                                                  CCLControls.Controls.TipoOrden.Descendente,
                                                  True, True, 100,
                                                  CCLControls.Controls.TipoDeLetra.Normal)
            DatagridControlCCL.AgregarColumnas("LSL_ITEM_CREATED_DATE", Util.GetResxMessage("AppCreateOnLbl"),
                                                  True, GetType(Date), CCLControls.Controls.TipoCampoDataGridView.CampoDeTextoSinFormato,
                                                  True, True, True,
                                                  CCLControls.Controls.TipoOrden.Descendente,
                                                  True, True, 100,
                                                  CCLControls.Controls.TipoDeLetra.Normal)
            DatagridControlCCL.AgregarColumnas("LSL_ITEM_EXPIRY_DATE", Util.GetResxMessage("AppExpiryDateLbl"),
                                                  True, GetType(Date), CCLControls.Controls.TipoCampoDataGridView.CampoDeTextoSinFormato,
                                                  True, True, True,
                                                  CCLControls.Controls.TipoOrden.Descendente,
                                                  True, True, 100,
                                                  CCLControls.Controls.TipoDeLetra.Normal)
            DatagridControlCCL.AgregarColumnas("LSL_ITEM_PRICE", Util.GetResxMessage("AppPriceLbl"),
                                                  True, GetType(String), CCLControls.Controls.TipoCampoDataGridView.CampoDeTextoSinFormato,
                                                  True, True, True,
                                                  CCLControls.Controls.TipoOrden.Descendente,
                                                  True, True, 100,
                                                  CCLControls.Controls.TipoDeLetra.Normal)
            DatagridControlCCL.AgregarColumnas("LSL_ITEM_QA_STATE_NAME", Util.GetResxMessage("AppQaStateLbl"),
                                                  True, GetType(String), CCLControls.Controls.TipoCampoDataGridView.CampoDeTextoSinFormato,
                                                  True, True, True,
                                                  CCLControls.Controls.TipoOrden.Descendente,
                                                  True, True, 100,
                                                  CCLControls.Controls.TipoDeLetra.Normal)
            DatagridControlCCL.AgregarColumnas("LSL_UOM_DESCRIPTION", Util.GetResxMessage("AppUomLbl"),
                                                  True, GetType(String), CCLControls.Controls.TipoCampoDataGridView.CampoDeTextoSinFormato,
                                                  True, True, True,
                                                  CCLControls.Controls.TipoOrden.Descendente,
                                                  True, True, 100,
                                                  CCLControls.Controls.TipoDeLetra.Normal)
            DatagridControlCCL.AgregarColumnas("LSL_PRICE", Util.GetResxMessage("AppValuePriceLbl"),
                                                  True, GetType(String), CCLControls.Controls.TipoCampoDataGridView.CampoDeTextoSinFormato,
                                                  True, True, True,
                                                  CCLControls.Controls.TipoOrden.Descendente,
                                                  True, True, 100,
                                                  CCLControls.Controls.TipoDeLetra.Normal)
            DatagridControlCCL.AgregarColumnas("LSL_TAXES", Util.GetResxMessage("AppTaxesLbl"),
                                                  True, GetType(String), CCLControls.Controls.TipoCampoDataGridView.CampoDeTextoSinFormato,
                                                  True, True, True,
                                                  CCLControls.Controls.TipoOrden.Descendente,
                                                  True, True, 100,
                                                  CCLControls.Controls.TipoDeLetra.Normal)
            DatagridControlCCL.AgregarColumnas("LSL_PRICETAX", Util.GetResxMessage("AppPriceTaxLbl"),
                                                  True, GetType(Decimal), CCLControls.Controls.TipoCampoDataGridView.CampoDeTextoSinFormato,
                                                  True, True, True,
                                                  CCLControls.Controls.TipoOrden.Descendente,
                                                  True, True, 100,
                                                  CCLControls.Controls.TipoDeLetra.Normal)
            DatagridControlCCL.AgregarColumnas("LSL_ITEM_SERIAL", Util.GetResxMessage("AppSerialLbl"),
                                                 True, GetType(String), CCLControls.Controls.TipoCampoDataGridView.CampoDeTextoSinFormato,
                                                 True, True, True,
                                                 CCLControls.Controls.TipoOrden.Descendente,
                                                 True, True, 100,
                                                 CCLControls.Controls.TipoDeLetra.Normal)
            ' The weight column uses the longer overload. "N2" is the .NET numeric format that
            ' shows two decimals, for example 12.5 as 12.50.
            DatagridControlCCL.AgregarColumnas("LSL_ITEM_WEIGHT", "Peso",
                                               True, GetType(Decimal), CCLControls.Controls.TipoCampoDataGridView.CampoDeTextoSinFormato,
                                               True, True, True,
                                               CCLControls.Controls.TipoOrden.Descendente,
                                               True, True, 100,
                                               CCLControls.Controls.TipoDeLetra.Normal,
                                               0, False, False, "A", "I", "N2")

            ' estado becomes "True" only when editing a header whose stored state is "CO". It then
            ' takes the place of the first and sixth flags for the three quantity columns. Every
            ' other case, including a new header, gets "False".
            Dim estado As String = "False"
            If action = Util.ActionForm.EDIT Then
                If _Row.Item("LST_STATE") = "CO" Then
                    estado = "True"
                End If
            End If
            ' The three quantity columns are the ones ModificarLpnSettingsLines writes back to the
            ' database.
            DatagridControlCCL.AgregarColumnas("LSL_QTY", Util.GetResxMessage("AppQtyLbl"),
                                        estado, GetType(String), CCLControls.Controls.TipoCampoDataGridView.CampoDeTextoSinFormato,
                                        estado, True, True,
                                        CCLControls.Controls.TipoOrden.Descendente,
                                        True, True, 100,
                                        CCLControls.Controls.TipoDeLetra.Normal)

            DatagridControlCCL.AgregarColumnas("LSL_UOM_ID", Util.GetResxMessage("AppMeasuringUnitLbl"),
                                        True, GetType(String), CCLControls.Controls.TipoCampoDataGridView.CampoDeTextoSinFormato,
                                        True, True, True,
                                        CCLControls.Controls.TipoOrden.Descendente,
                                        True, True, 100,
                                        CCLControls.Controls.TipoDeLetra.Normal)

            DatagridControlCCL.AgregarColumnas("LSL_PACKAGING", Util.GetResxMessage("AppPackagingLbl"),
                            True, GetType(Decimal), CCLControls.Controls.TipoCampoDataGridView.CampoDeTextoSinFormato,
                            True, True, True,
                            CCLControls.Controls.TipoOrden.Descendente,
                            True, True, 100,
                            CCLControls.Controls.TipoDeLetra.Normal)


            DatagridControlCCL.AgregarColumnas("LSL_QTY_BEFORE", Util.GetResxMessage("AppQtyBeforeLbl"),
                                        estado, GetType(String), CCLControls.Controls.TipoCampoDataGridView.CampoDeTextoSinFormato,
                                        estado, True, True,
                                        CCLControls.Controls.TipoOrden.Descendente,
                                        True, True, 100,
                                        CCLControls.Controls.TipoDeLetra.Normal)

            DatagridControlCCL.AgregarColumnas("LSL_QTY_AFTER", Util.GetResxMessage("AppQtyAfterLbl"),
                                        estado, GetType(String), CCLControls.Controls.TipoCampoDataGridView.CampoDeTextoSinFormato,
                                        estado, True, True,
                                        CCLControls.Controls.TipoOrden.Descendente,
                                        True, True, 100,
                                        CCLControls.Controls.TipoDeLetra.Normal)

            ' The line key must be a column in the grid. Cell edits and deletions read
            ' Row("LSL_ID") to find the stored line.
            DatagridControlCCL.AgregarColumnas("LSL_ID", "LSL_ID",
                                        True, GetType(Long), CCLControls.Controls.TipoCampoDataGridView.CampoDeTextoSinFormato,
                                        True, False, True,
                                        CCLControls.Controls.TipoOrden.Descendente,
                                        True, True, 100,
                                        CCLControls.Controls.TipoDeLetra.Normal)


            DatagridControlCCL.AgregarColumnas("LSL_PACKAGING", "LSL_PACKAGING",
                                        True, GetType(Long), CCLControls.Controls.TipoCampoDataGridView.CampoDeTextoSinFormato,
                                        True, False, True,
                                        CCLControls.Controls.TipoOrden.Descendente,
                                        True, True, 100,
                                        CCLControls.Controls.TipoDeLetra.Normal)
        Catch Ex As Exception
            ' Passes the error up to the caller. Load's handler then shows it.
            Throw Ex
        End Try
    End Sub

    ''' <summary>
    ''' Fetches one page of lines for o.LST_ID, using the grid's start position, page size and sort
    ''' order, and binds it with the total count from the service. Initialize is passed to the
    ''' grid's start-position property, which callers use to go back to the first page (True) or
    ''' stay where they are (False). It expects o to be set.
    ''' </summary>
    Public Sub LoadDatos(ByVal Initialize As Boolean) Implements CCLControls.CCLIDatagridControl.LoadDatos

        Try
            ' The wait cursor is put back in Finally, so it also resets when the query fails.
            Cursor.Current = Cursors.WaitCursor

            lines = service.TinLpnSettingsLinesGetList(o.LST_ID, DatagridControlCCL.CCLPaginacionRegistroInicial(Initialize),
                                                    DatagridControlCCL.CCLPaginacionCantidadRegistros, DatagridControlCCL.CCLOrdenamiento)
            DatagridControlCCL.DataSource(Of VIN_LPN_SETTINGSLINES_VO1)(lines, service.TinLpnSettingsLinesGetListCount(o.LST_ID))

            ' A document in state "CO" locks the header text and the line add, search, delete and
            ' import buttons. The check is skipped right after the first save, while action is still
            ' CREATE.
            If action = Util.ActionForm.EDIT Then
                If o.LST_STATE = "CO" Then
                    TxtDocument.Enabled = False
                    TxtNote.Enabled = False
                    DatagridControlCCL.CCLBotonAgregar.Enabled = False
                    DatagridControlCCL.CCLBotonEditar.Enabled = False
                    DatagridControlCCL.CCLBotonEliminar.Enabled = False
                    DatagridControlCCL.CCLToolBarr.Items("btnLpnSettingsImport").Enabled = False
                End If
            End If

        Catch Ex As Exception
            CCLUtilidades.ShowError(Ex)
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' No grid column here uses a combo box, so there is nothing to load.
    ''' </summary>
    Public Sub LoadDetalleColumnasTipoComboBox() Implements CCLControls.CCLIDatagridControl.LoadDetalleColumnasTipoComboBox
    End Sub


    ''' <summary>
    ''' Add button: opens the single-line dialog. That dialog's ShowDialog returns the line the user
    ''' entered, or Nothing. The line is stored only if it came back with DialogResult OK.
    ''' </summary>
    Private Sub DatagridControlCCL_DalvodexAgregarClick(sender As Object, e As EventArgs) Handles DatagridControlCCL.CCLAgregarClick

        Dim RowNew As VIN_LPN_SETTINGSLINES_VO1
        Dim Frm As NewSettingsLinesForm = Nothing
        Try
            Frm = New NewSettingsLinesForm(ctx)
            RowNew = Frm.ShowDialog()
            If Not RowNew Is Nothing AndAlso Frm.DialogResult = DialogResult.OK Then
                SettingLinesCreate = New TIN_LPN_SETTINGSLINES
                ' Ties the new line to the current header.
                SettingLinesCreate.LSL_LPNSETTING_ID = o.LST_ID
                SettingLinesCreate.LSL_LOCATION = RowNew.LSL_LOCATION
                SettingLinesCreate.LSL_LOCATION_TYPE = RowNew.LSL_LOCATION_TYPE
                SettingLinesCreate.LSL_LOCATION_ID = RowNew.LSL_LOCATION_ID
                SettingLinesCreate.LSL_LPN_ID = RowNew.LSL_LPN_ID
                SettingLinesCreate.LSL_LPN_CODE = RowNew.LSL_LPN_CODE
                SettingLinesCreate.LSL_LPNITEM_ID = RowNew.LSL_LPNITEM_ID
                SettingLinesCreate.LSL_ITEM_ID = RowNew.LSL_ITEM_ID
                SettingLinesCreate.LSL_ITEM_SKU = RowNew.LSL_ITEM_SKU
                SettingLinesCreate.LSL_ITEM_DESCRIPTION = RowNew.LSL_ITEM_DESCRIPTION
                SettingLinesCreate.LSL_ITEM_QA_STATE_ID = RowNew.LSL_ITEM_QA_STATE_ID
                SettingLinesCreate.LSL_ITEM_LOT = RowNew.LSL_ITEM_LOT
                SettingLinesCreate.LSL_ITEM_CREATED_DATE = RowNew.LSL_ITEM_CREATED_DATE
                SettingLinesCreate.LSL_ITEM_EXPIRY_DATE = RowNew.LSL_ITEM_EXPIRY_DATE
                SettingLinesCreate.LSL_ITEM_SERIAL = RowNew.LSL_ITEM_SERIAL
                SettingLinesCreate.LSL_QTY_BEFORE = RowNew.LSL_QTY_BEFORE
                SettingLinesCreate.LSL_QTY = RowNew.LSL_QTY
                SettingLinesCreate.LSL_QTY_AFTER = RowNew.LSL_QTY_AFTER
                SettingLinesCreate.LSL_ITEM_PRICE = RowNew.LSL_ITEM_PRICE
                SettingLinesCreate.LSL_ITEM_QA_STATE_NAME = RowNew.LSL_ITEM_QA_STATE_NAME
                SettingLinesCreate.LSL_UOM_DESCRIPTION = RowNew.LSL_UOM_DESCRIPTION
                ' LSL_PRICE is quantity times unit price, and LSL_PRICETAX adds LSL_TAXES, the item's
                ' tax rate in percent. Example: 3 units at 2.50 with 19 give 7.50 and 8.93.
                SettingLinesCreate.LSL_PRICE = RowNew.LSL_QTY * RowNew.LSL_ITEM_PRICE
                SettingLinesCreate.LSL_TAXES = RowNew.LSL_TAXES
                ' The total with tax is rounded to two decimals, away from zero at the midpoint.
                ' For example, 0.125 becomes 0.13, not 0.12.
                SettingLinesCreate.LSL_PRICETAX = Math.Round(RowNew.LSL_QTY * RowNew.LSL_ITEM_PRICE * (1 + RowNew.LSL_TAXES / 100), 2, MidpointRounding.AwayFromZero)
                SettingLinesCreate.LSL_PACKAGING = RowNew.LSL_PACKAGING
                SettingLinesCreate.LSL_UOM_ID = RowNew.LSL_UOM_ID
                SettingLinesCreate.LSL_ITEM_WEIGHT = RowNew.LSL_ITEM_WEIGHT
                ' Stores the line through the DAO, which uses the form's shared context.
                TinLpnSettingsLinesDao.Create(SettingLinesCreate, ctx.UserName)
                ' The generated key is copied back onto the grid object. Without it, later cell
                ' edits and deletions of this row would not match any stored line.
                RowNew.LSL_ID = SettingLinesCreate.LSL_ID
                lines.Add(RowNew)
                ' Rebinds from the local list, taking the total from the service count for the
                ' header.
                DatagridControlCCL.DataSource(Of VIN_LPN_SETTINGSLINES_VO1)(lines, service.TinLpnSettingsLinesGetListCount(o.LST_ID))
            End If
        Catch Ex As Exception
            CCLUtilidades.ShowError(Ex)
        Finally
            If Frm IsNot Nothing Then Frm.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Edit button: opens a finder in which several lines can be chosen, and inserts every chosen
    ''' line under this header, reserving the keys in one sequence call.
    ''' </summary>
    Private Sub DatagridControlCCL_DalvodexEditarClick(sender As Object, e As EventArgs) Handles DatagridControlCCL.CCLEditarClick
        Dim frm As FindSelectLpnSettingsLinesForm = Nothing
        Try
            frm = New FindSelectLpnSettingsLinesForm(ctx)
            Dim lpnsettingslines_json As List(Of VIN_LPN_SETTINGSLINES_VO1) = frm.ShowDialog()
            ' Assigning Nothing to a Decimal makes it 0. It stays 0 if the finder returns nothing.
            Dim SEQUENCE_NEXTVAL As Decimal = Nothing
            If Not lpnsettingslines_json Is Nothing AndAlso frm.DialogResult = DialogResult.OK Then
                ' Asks the sequence for as many values as there are selected lines.
                SEQUENCE_NEXTVAL = service.SP_SEQUENCE_NEXTVAL("TIN_LPN_SETTINGSLINES_SEQ", lpnsettingslines_json.Count)
                ' The arithmetic treats the returned value as the last of the reserved block and
                ' steps back to its first value. For example, 3 lines with a returned 105 give
                ' 103, and the loop then assigns 103, 104 and 105.
                SEQUENCE_NEXTVAL = (SEQUENCE_NEXTVAL - lpnsettingslines_json.Count) + 1
                For Each lpnsettingslines_jsons As VIN_LPN_SETTINGSLINES_VO1 In lpnsettingslines_json
                    SettingLinesCreate = New TIN_LPN_SETTINGSLINES
                    SettingLinesCreate.LSL_ID = SEQUENCE_NEXTVAL
                    SettingLinesCreate.LSL_LPNSETTING_ID = o.LST_ID
                    SettingLinesCreate.LSL_LOCATION = lpnsettingslines_jsons.LSL_LOCATION
                    SettingLinesCreate.LSL_LOCATION_TYPE = lpnsettingslines_jsons.LSL_LOCATION_TYPE
                    SettingLinesCreate.LSL_LOCATION_ID = lpnsettingslines_jsons.LSL_LOCATION_ID
                    SettingLinesCreate.LSL_LPN_CODE = lpnsettingslines_jsons.LSL_LPN_CODE
                    SettingLinesCreate.LSL_LPN_ID = lpnsettingslines_jsons.LSL_LPN_ID
                    SettingLinesCreate.LSL_LPNITEM_ID = lpnsettingslines_jsons.LSL_LPNITEM_ID
                    SettingLinesCreate.LSL_ITEM_ID = lpnsettingslines_jsons.LSL_ITEM_ID
                    SettingLinesCreate.LSL_ITEM_SKU = lpnsettingslines_jsons.LSL_ITEM_SKU
                    SettingLinesCreate.LSL_ITEM_DESCRIPTION = lpnsettingslines_jsons.LSL_ITEM_DESCRIPTION
                    SettingLinesCreate.LSL_ITEM_QA_STATE_ID = lpnsettingslines_jsons.LSL_ITEM_QA_STATE_ID
                    SettingLinesCreate.LSL_ITEM_LOT = lpnsettingslines_jsons.LSL_ITEM_LOT
                    SettingLinesCreate.LSL_ITEM_CREATED_DATE = lpnsettingslines_jsons.LSL_ITEM_CREATED_DATE
                    SettingLinesCreate.LSL_ITEM_EXPIRY_DATE = lpnsettingslines_jsons.LSL_ITEM_EXPIRY_DATE
                    ' The date copies at 485 and 486 have already run. These checks assign the
                    ' unwrapped value again, and only when the source date is present.
                    If lpnsettingslines_jsons.LSL_ITEM_CREATED_DATE.HasValue Then
                        SettingLinesCreate.LSL_ITEM_CREATED_DATE = lpnsettingslines_jsons.LSL_ITEM_CREATED_DATE.Value
                    End If
                    If lpnsettingslines_jsons.LSL_ITEM_EXPIRY_DATE.HasValue Then
                        SettingLinesCreate.LSL_ITEM_EXPIRY_DATE = lpnsettingslines_jsons.LSL_ITEM_EXPIRY_DATE.Value
                    End If
                    SettingLinesCreate.LSL_ITEM_SERIAL = lpnsettingslines_jsons.LSL_ITEM_SERIAL
                    SettingLinesCreate.LSL_QTY_BEFORE = lpnsettingslines_jsons.LSL_QTY_BEFORE
                    SettingLinesCreate.LSL_QTY = lpnsettingslines_jsons.LSL_QTY
                    SettingLinesCreate.LSL_QTY_AFTER = lpnsettingslines_jsons.LSL_QTY_AFTER
                    SettingLinesCreate.LSL_ITEM_PRICE = lpnsettingslines_jsons.LSL_ITEM_PRICE
                    SettingLinesCreate.LSL_ITEM_QA_STATE_NAME = lpnsettingslines_jsons.LSL_ITEM_QA_STATE_NAME
                    SettingLinesCreate.LSL_UOM_DESCRIPTION = lpnsettingslines_jsons.LSL_UOM_DESCRIPTION
                    ' Same rule as a single added line: quantity times unit price, then with the tax
                    ' rate added.
                    SettingLinesCreate.LSL_PRICE = lpnsettingslines_jsons.LSL_QTY * lpnsettingslines_jsons.LSL_ITEM_PRICE
                    SettingLinesCreate.LSL_TAXES = lpnsettingslines_jsons.LSL_TAXES
                    SettingLinesCreate.LSL_PRICETAX = Math.Round(lpnsettingslines_jsons.LSL_QTY * lpnsettingslines_jsons.LSL_ITEM_PRICE * (1 + lpnsettingslines_jsons.LSL_TAXES / 100), 2, MidpointRounding.AwayFromZero)
                    SettingLinesCreate.LSL_PACKAGING = lpnsettingslines_jsons.LSL_PACKAGING
                    SettingLinesCreate.LSL_UOM_ID = lpnsettingslines_jsons.LSL_UOM_ID
                    SettingLinesCreate.LSL_ITEM_WEIGHT = lpnsettingslines_jsons.LSL_ITEM_WEIGHT
                    ' Each line is created with its pre-assigned key, and that key is copied back
                    ' to the grid object so later edits can find it.
                    TinLpnSettingsLinesDao.Create(SettingLinesCreate, ctx.UserName)
                    lpnsettingslines_jsons.LSL_ID = SettingLinesCreate.LSL_ID
                    lines.Add(lpnsettingslines_jsons)
                    ' Moves to the next reserved key for the next selected line.
                    SEQUENCE_NEXTVAL = SEQUENCE_NEXTVAL + 1
                Next
                ' One rebind after the whole batch. It shows the appended lines together with the
                ' service's new total.
                DatagridControlCCL.DataSource(Of VIN_LPN_SETTINGSLINES_VO1)(lines, service.TinLpnSettingsLinesGetListCount(o.LST_ID))

            End If
        Catch Ex As Exception
            CCLUtilidades.ShowError(Ex)
        Finally
            If frm IsNot Nothing Then frm.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Row-level change event from the grid. It hands the row and the cell position to the shared
    ''' update routine.
    ''' </summary>
    Private Sub DatagridControlCCL_DalvodexFilaModificada(Row As Object, sender As Object, e As DataGridViewCellEventArgs) Handles DatagridControlCCL.CCLFilaModificada
        Try
            ModificarLpnSettingsLines(Row, e)
        Catch Ex As Exception
            CCLUtilidades.ShowError(Ex)
        End Try
    End Sub

    ''' <summary>
    ''' Writes one edited quantity back. It first updates the matching item in lines by LSL_ID. Then
    ''' it loads the stored entity by key through the shared context and changes only the field of
    ''' the edited column. Finally it sends all three quantities to the service as whole numbers.
    ''' </summary>
    Private Sub ModificarLpnSettingsLines(Row As Object, e As DataGridViewCellEventArgs)
        Try
            ' Keeps the local list in step with the grid, so a later rebind from lines does not
            ' bring back the old quantities.
            For index = 0 To lines.Count - 1
                If lines.Item(index).LSL_ID = CLng(Row("LSL_ID")) Then
                    lines.Item(index).LSL_ID = Row("LSL_ID")
                    lines.Item(index).LSL_QTY_BEFORE = Row("LSL_QTY_BEFORE")
                    lines.Item(index).LSL_QTY = Row("LSL_QTY")
                    lines.Item(index).LSL_QTY_AFTER = Row("LSL_QTY_AFTER")
                End If
            Next
            Dim TIN_LPN_SETTINGSLINES As TIN_LPN_SETTINGSLINES = Nothing
            ' Find returns the entity already tracked by the shared context if there is one, and
            ' otherwise queries the database by key.
            TIN_LPN_SETTINGSLINES = context.TIN_LPN_SETTINGSLINES.Find(CLng(Row("LSL_ID")))
            ' The new value is read straight from the edited grid cell, using the event's row and
            ' column indexes.
            Dim valor As String = DatagridControlCCL.CCLDataGridView.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
            ' Only the column that was edited is copied onto the entity. Edits in any other column
            ' leave the entity unchanged.
            Select Case e.ColumnIndex
                Case DatagridControlCCL.CCLDataGridView.Columns("LSL_QTY").Index
                    ' LSL_QTY is parsed with Decimal.Parse, which uses the current culture's
                    ' number format.
                    TIN_LPN_SETTINGSLINES.LSL_QTY = Decimal.Parse(valor)
                Case DatagridControlCCL.CCLDataGridView.Columns("LSL_QTY_BEFORE").Index
                    TIN_LPN_SETTINGSLINES.LSL_QTY_BEFORE = valor
                Case DatagridControlCCL.CCLDataGridView.Columns("LSL_QTY_AFTER").Index
                    TIN_LPN_SETTINGSLINES.LSL_QTY_AFTER = valor
            End Select
            ' Convert.ToInt64 rounds decimals to the nearest whole number, sending a tie to the
            ' even one. For example, 2.5 is sent as 2 and 3.5 as 4.
            service.TinLpnSettingsLinesUpdate(TIN_LPN_SETTINGSLINES.LSL_ID, Convert.ToInt64(TIN_LPN_SETTINGSLINES.LSL_QTY), Convert.ToInt64(TIN_LPN_SETTINGSLINES.LSL_QTY_BEFORE), Convert.ToInt64(TIN_LPN_SETTINGSLINES.LSL_QTY_AFTER), ctx.UserName)
        Catch Ex As Exception
            ' Passes the error up to the grid event handler, which shows it.
            Throw Ex
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the grid from the first page.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs)
        Try
            LoadDatos(True)
        Catch Ex As Exception
            CCLUtilidades.ShowError(Ex)
        End Try
    End Sub
    ''' <summary>
    ''' Delete button: after confirmation, deletes every row selected in the grid, not only the
    ''' current one, in a single service call.
    ''' </summary>
    Private Sub DatagridControlCCL_DalvodexEliminarFila(Row As DataRow, CurrentCell As DataGridViewCell) Handles DatagridControlCCL.CCLEliminarFila
        Try
            If MessageBox.Show(Util.GetResxMessage("VinLpnSettingsLinesDeleteConfirm"),
                Util.GetResxMessage("AppMessageConfirm"),
                MessageBoxButtons.YesNo, MessageBoxIcon.Warning,
                MessageBoxDefaultButton.Button1) = DialogResult.Yes Then

                Dim ids As String = Nothing
                For Each SelectedRow As DataRow In DatagridControlCCL.CCLDatosSeleccionados.Rows
                    ' Builds a semicolon-separated list of keys, such as "12;15;20;". The trailing
                    ' semicolon is cut on the next step.
                    ids = ids & SelectedRow("LSL_ID") & ";"
                Next
                ids = ids.Substring(0, ids.Length - 1)
                service.TinLpnSettingsLinesDeleteAll(ids, ctx.UserName)
                MessageBox.Show(Util.GetResxMessage("VinLpnSettingsLinesDeleteMessage"),
                                Util.GetResxMessage("AppMessage"),
                                MessageBoxButtons.OK, MessageBoxIcon.Information,
                                MessageBoxDefaultButton.Button1)
                ' Reloads the current page so the deleted lines disappear and the total is
                ' recomputed.
                LoadDatos(False)
            End If
        Catch Ex As Exception
            CCLUtilidades.ShowError(Ex)
        End Try
    End Sub
    ''' <summary>
    ''' Handles the custom toolbar buttons by name. Only the import button is handled.
    ''' </summary>
    Private Sub DatagridControlCCL_DalvodexClickBotones(NombreBoton As String, Row As DataRow, CurrentCell As DataGridViewCell, DatosSeleccionados As DataTable) Handles DatagridControlCCL.CCLClickBotones
        Dim Frm As InterfaceLpnSettingsMDI = Nothing
        Try
            Select Case NombreBoton
                Case "btnLpnSettingsImport"
                    ' Opens the import window for this header's id as a modal dialog. The grid
                    ' reloads from the first page after it closes, to show any imported lines.
                    Frm = New InterfaceLpnSettingsMDI(ctx, o.LST_ID)
                    Frm.ShowDialog()
                    LoadDatos(True)
            End Select
        Catch Ex As Exception
            CCLUtilidades.ShowError(Ex)
        Finally
            If Frm IsNot Nothing Then Frm.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' The grid raises this event when it needs its data again. It reloads while keeping the
    ''' current position, and LoadDatos reports its own errors.
    ''' </summary>
    Private Sub DatagridControlCCL_DalvodexConsultarDatos(dtgControl As CCLControls.CCLDatagridControl) Handles DatagridControlCCL.CCLConsultarDatos
        Try
            LoadDatos(False)
        Catch Ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Cell-level change event. It goes to the same update routine as the row-level event, and
    ''' errors are shown here.
    ''' </summary>
    Private Sub DatagridControlCCL_CCLCeldaModificada(Row As DataRow, sender As Object, e As DataGridViewCellEventArgs, RowState As DataRowState, NombreColumna As String, TipoAccesoDatos As CCLControls.CCLDatagridControl.TipoDeAccesoADatos, ByRef CeldaConError As Boolean, ByRef MensajeError As String) Handles DatagridControlCCL.CCLCeldaModificada
        Try
            ModificarLpnSettingsLines(Row, e)

        Catch Ex As Exception
            CCLUtilidades.ShowError(Ex)
        End Try
    End Sub

End Class
