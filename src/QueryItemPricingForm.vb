''' <summary>
''' Query screen for item pricing records that belong to the security context's owner and depot. It
''' shows them in a paged, sortable CCLControls grid and launches create, edit, delete and a per-row
''' pricing process. The constructor stores the context, creates the service and fills captions and
''' the state combo. Load then defines the grid columns and adds the custom row button. Every data
''' load goes through LoadDatos, which reads the filter controls and asks the service for one page
''' plus a total count. The search button, grid data requests, delete, process and closing of child
''' editor forms all call it. Each handler catches its own exceptions and shows them with the shared
''' error dialog instead of letting them propagate.
''' </summary>
Public Class QueryItemPricingForm
    Implements CCLControls.CCLIDatagridControl
#Region "Variables"
    ''' <summary>
    ''' Supplies the owner ID, depot ID and user name for every service call made by this form.
    ''' </summary>
    Dim ctx As SWSecure.SecurityContext
    ''' <summary>
    ''' Service facade used for the state list, the paged query and count, delete and the pricing
    ''' process.
    ''' </summary>
    Dim service As IServiceMain
    Dim o As VMT_ITEM_PRICING_VO1
#End Region

#Region "Constructor"
    Sub New(ByRef ctx As SWSecure.SecurityContext)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.WindowState = FormWindowState.Maximized
        ' Owner and Depot must be set on this context before any search, because LoadDatos reads
        ' ctx.Owner.OWN_ID and ctx.Depot.DPT_ID directly.
        Me.ctx = ctx
        ' The service must exist before SetResources runs, since SetResources fetches the state
        ' list from it.
        service = New ServiceMain

        '' SET RESOURCES
        SetResources()
    End Sub
#End Region

#Region "Load"
    ''' <summary>
    ''' Only prepares the grid; no rows are fetched here, so the grid stays empty until a search or
    ''' a grid data request calls LoadDatos.
    ''' </summary>
    Private Sub QueryItemPricingForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' LOADCOLUMNAS
            LoadColumnas()

            ' LOADDETALLECOLUMNASTIPOCOMBO
            LoadDetalleColumnasTipoComboBox()

            ' LOADBOTONESPERSONALIZADOS
            LoadBotonesPersonalizados()
        Catch ex As Exception
            ' A failure here is reported, but the form remains open with whatever columns and
            ' buttons were added before the error.
            CCLControls.CCLUtilidades.ShowError(ex)
        End Try
    End Sub
#End Region

#Region "Resources"
    ''' <summary>
    ''' Called from the constructor outside any Try, so an exception here, such as from the state
    ''' list call, makes construction of the form fail.
    ''' </summary>
    Private Sub SetResources()
        Me.Text = Util.GetResxMessage("TmtItemPricingNameFrm")
        Me.Name = Util.GetResxMessage("TmtItemPricingNameFrm")

        LblTitle.Text = Util.GetResxMessage("TmtItemPricingNameFrm")
        BtnSearch.Text = Util.GetResxMessage("AppSearchBtn")
        GrpSearch.Text = Util.GetResxMessage("AppSearchGrp")
        LblDescription.Text = Util.GetResxMessage("AppDescriptionLbl")
        LblNote.Text = Util.GetResxMessage("AppNoteLbl")
        LblDate.Text = Util.GetResxMessage("AppDateLbl")
        LblState.Text = Util.GetResxMessage("AppStateLbl")

        'ComboBox States
        Me.CmbState.DataSource = service.TinLpnSettingsLinesCmbListState()
        Me.CmbState.DisplayMember = "Display"
        Me.CmbState.ValueMember = "Value"
        ' Preselects the first state; setting index 0 on an empty list would throw, so the service
        ' must return at least one state.
        Me.CmbState.SelectedIndex = 0
    End Sub
#End Region

#Region "Buttons"
    ''' <summary>
    ''' True tells the grid to restart pagination for a new search, unlike the refresh paths, which
    ''' pass False.
    ''' </summary>
    Private Sub BtnSearch_Click(sender As Object, e As EventArgs) Handles BtnSearch.Click
        Try
            LoadDatos(True)
        Catch ex As Exception
            CCLControls.CCLUtilidades.ShowError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Load botones personalizados
    ''' </summary>
    Public Sub LoadBotonesPersonalizados() Implements CCLControls.CCLIDatagridControl.LoadBotonesPersonalizados
        Try
            ' The button key must match the Case label in the grid click handler, and ImageList1
            ' must contain at least one image for index 0.
            DatagridControlCCL1.AgregarBoton("btnItemPricing", "Procedimiento", ImageList1.Images(0), True)
        Catch ex As Exception
            CCLControls.CCLUtilidades.ShowError(ex)
        End Try
    End Sub
#End Region

#Region "Datos"
    ''' <summary>
    ''' LOADCOLUMNAS
    ''' </summary>
    Public Sub LoadColumnas() Implements CCLControls.CCLIDatagridControl.LoadColumnas
        ' Column keys must match the field names returned by TmtItemPricingGetList; ITPR_ID is
        ' later read from the row by delete and process.
        Try
            ' AGREGAR COLUMNAS
            DatagridControlCCL1.AgregarColumnas("ITPR_ID", Util.GetResxMessage("AppCodeLbl"), True, GetType(String), CCLControls.Controls.TipoCampoDataGridView.Texto, True, True, True, CCLControls.Controls.TipoOrden.Ascendente, True, True, 100, CCLControls.Controls.TipoDeLetra.Normal, 0, False, False, "A", "I", "", False, CCLControls.Controls.CCLBoolean.Falso, "", False, False, Nothing)
            DatagridControlCCL1.AgregarColumnas("ITPR_DESCRIPTION", Util.GetResxMessage("AppDescriptionLbl"), True, GetType(String), CCLControls.Controls.TipoCampoDataGridView.Texto, True, True, True, CCLControls.Controls.TipoOrden.Ninguno, True, True, 100, CCLControls.Controls.TipoDeLetra.Normal, 0, False, False, "A", "I", "", False, CCLControls.Controls.CCLBoolean.Falso, "", False, False, Nothing)
            ' Typed as Date and ITPR_LINES as Long, while the other columns are String.
            DatagridControlCCL1.AgregarColumnas("ITPR_DATE", Util.GetResxMessage("AppDateLbl"), True, GetType(Date), CCLControls.Controls.TipoCampoDataGridView.Texto, True, True, True, CCLControls.Controls.TipoOrden.Ninguno, True, True, 100, CCLControls.Controls.TipoDeLetra.Normal, 0, False, False, "A", "I", "", False, CCLControls.Controls.CCLBoolean.Falso, "", False, False, Nothing)
            DatagridControlCCL1.AgregarColumnas("ITPR_STATE", Util.GetResxMessage("AppStateLbl"), True, GetType(String), CCLControls.Controls.TipoCampoDataGridView.Texto, True, True, True, CCLControls.Controls.TipoOrden.Ninguno, True, True, 100, CCLControls.Controls.TipoDeLetra.Normal, 0, False, False, "A", "I", "", False, CCLControls.Controls.CCLBoolean.Falso, "", False, False, Nothing)
            DatagridControlCCL1.AgregarColumnas("ITPR_NOTES", Util.GetResxMessage("AppNoteLbl"), True, GetType(String), CCLControls.Controls.TipoCampoDataGridView.Texto, True, True, True, CCLControls.Controls.TipoOrden.Ninguno, True, True, 100, CCLControls.Controls.TipoDeLetra.Normal, 0, False, False, "A", "I", "", False, CCLControls.Controls.CCLBoolean.Falso, "", False, False, Nothing)
            DatagridControlCCL1.AgregarColumnas("ITPR_LINES", Util.GetResxMessage("AppLinesLbl"), True, GetType(Long), CCLControls.Controls.TipoCampoDataGridView.Texto, True, True, True, CCLControls.Controls.TipoOrden.Ninguno, True, True, 100, CCLControls.Controls.TipoDeLetra.Normal, 0, False, False, "A", "I", "", False, CCLControls.Controls.CCLBoolean.Falso, "", False, False, Nothing)
            ' Owner and depot columns use their raw keys as captions and differ from the others in
            ' the seventh argument, which is False.
            DatagridControlCCL1.AgregarColumnas("ITPR_OWNER_ID", "ITPR_OWNER_ID", True, GetType(String), CCLControls.Controls.TipoCampoDataGridView.Texto, True, False, True, CCLControls.Controls.TipoOrden.Ninguno, True, True, 100, CCLControls.Controls.TipoDeLetra.Normal, 0, False, False, "A", "I", "", False, CCLControls.Controls.CCLBoolean.Falso, "", False, False, Nothing)
            DatagridControlCCL1.AgregarColumnas("ITPR_DEPOT_ID", "ITPR_DEPOT_ID", True, GetType(String), CCLControls.Controls.TipoCampoDataGridView.Texto, True, False, True, CCLControls.Controls.TipoOrden.Ninguno, True, True, 100, CCLControls.Controls.TipoDeLetra.Normal, 0, False, False, "A", "I", "", False, CCLControls.Controls.CCLBoolean.Falso, "", False, False, Nothing)
        Catch ex As Exception
            CCLControls.CCLUtilidades.ShowError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Metodo que carga los datos de la Busqueda
    ''' </summary>
    Sub LoadDatos(Initialize As Boolean) Implements CCLControls.CCLIDatagridControl.LoadDatos
        ' Nullable so the date filter can reach the service without a value.
        Dim DateToSearch As Nullable(Of Date)

        Try
            ' Disabling the button blocks a second search while the calls run; the Finally block
            ' re-enables it even when a call throws.
            Me.BtnSearch.Enabled = False
            Cursor.Current = Cursors.WaitCursor

            ' Parsed once, so the list call and the count call get the same date value.
            DateToSearch = Util.CTypeDateString(Me.TxtDate.Text, Nothing)

            ''LOAD DATA
            DatagridControlCCL1.DataSource(service.TmtItemPricingGetList(ctx.Owner.OWN_ID, ctx.Depot.DPT_ID, TxtDescription.Text, DateToSearch, CmbState.SelectedValue, TxtNote.Text, Nothing,
                                                                         DatagridControlCCL1.CCLPaginacionRegistroInicial(Initialize),
                                                                         DatagridControlCCL1.CCLPaginacionCantidadRegistros,
                                                                         DatagridControlCCL1.CCLOrdenamiento("")),
                                           service.TmtItemPricingGetListCount(ctx.Owner.OWN_ID, ctx.Depot.DPT_ID, TxtDescription.Text, DateToSearch, CmbState.SelectedValue, TxtNote.Text, Nothing))
        Catch ex As Exception
            CCLControls.CCLUtilidades.ShowError(ex)
        Finally
            ' Restored in Finally so the wait cursor never sticks after an error.
            Cursor.Current = Cursors.Default
            Me.BtnSearch.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' LoadDetalleColumnasTipoComboBox
    ''' </summary>
    Sub LoadDetalleColumnasTipoComboBox() Implements CCLControls.CCLIDatagridControl.LoadDetalleColumnasTipoComboBox
    End Sub
#End Region

#Region "Dtg Buttons"
    ''' <summary>
    ''' ABRIRFORMULARIODEADICION
    ''' </summary>
    Private Sub DatagridControlCCL1_DalvodexAbrirFormularioDeAdicion() Handles DatagridControlCCL1.CCLAbrirFormularioDeAdicion
        ' Creation passes Nothing as the row, while editing passes the selected DataRow to the
        ' same form type.
        Dim newForm As CreateEditItemPricingForm

        Try
            newForm = New CreateEditItemPricingForm(ctx, Util.ActionForm.CREATE, Nothing)
            ' Shares this form's MDI parent, so the editor opens inside the same container.
            newForm.MdiParent = Me.MdiParent
            ' Refreshes the grid whenever the editor starts closing, whether or not the user saved
            ' anything.
            AddHandler newForm.FormClosing, AddressOf Form2_FormClosing
            newForm.Show()
        Catch ex As Exception
            CCLControls.CCLUtilidades.ShowError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' ABRIRFORMULARIODEEDICION
    ''' </summary>
    Private Sub DatagridControlCCL1_DalvodexAbrirFormularioDeEdicion(Row As DataRow, CurrentCell As DataGridViewCell) Handles DatagridControlCCL1.CCLAbrirFormularioDeEdicion
        Dim newForm As CreateEditItemPricingForm

        Try
            ' The editor receives the whole selected row, with the same column keys defined in
            ' LoadColumnas.
            newForm = New CreateEditItemPricingForm(ctx, Util.ActionForm.EDIT, Row)
            newForm.MdiParent = Me.MdiParent
            AddHandler newForm.FormClosing, AddressOf Form2_FormClosing
            newForm.Show()
        Catch ex As Exception
            CCLControls.CCLUtilidades.ShowError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Elimina fila
    ''' </summary>
    Private Sub DatagridControlCCL1_DalvodexEliminarFila(Row As DataRow, CurrentCell As DataGridViewCell) Handles DatagridControlCCL1.CCLEliminarFila
        ' Button1 (Yes) is the default button, so pressing Enter confirms the delete.
        Try
            '' CONFIRMATION
            If MessageBox.Show(Util.GetResxMessage("TmtItemPricingDeleteConfirm"), Util.GetResxMessage("AppMessageConfirm"), MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                ''DELETE
                service.TmtItemPricingDelete(CInt(Row("ITPR_ID")), ctx.UserName)

                ''REFRESH
                LoadDatos(False)

                ''MESSAGE
                MessageBox.Show(Util.GetResxMessage("TmtItemPricingDeleteMessage"), Util.GetResxMessage("AppMessage"), MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            End If
        Catch ex As Exception
            CCLControls.CCLUtilidades.ShowError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' CONSULTARDATOS
    ''' </summary>
    Private Sub DatagridControlCCL1_DalvodexConsultarDatos(dtgControl As CCLControls.CCLDatagridControl) Handles DatagridControlCCL1.CCLConsultarDatos
        ' Raised by the grid when it needs data again; False keeps the current pagination rather
        ' than restarting it.
        Try
            LoadDatos(False)
        Catch ex As Exception
            CCLControls.CCLUtilidades.ShowError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' FORM2_FORMCLOSING
    ''' </summary>
    Private Sub Form2_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs)
        Try
            ' Guards LoadDatos, which dereferences both Owner and Depot. Both sides are evaluated
            ' because And does not short-circuit, which is harmless for two null checks.
            If ctx.Depot IsNot Nothing And ctx.Owner IsNot Nothing Then
                LoadDatos(False)
            End If
        Catch ex As Exception
            CCLControls.CCLUtilidades.ShowError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' CLICKBOTONES
    ''' </summary>
    Private Sub DatagridControlCCL_DalvodexClickBotones(NombreBoton As String, Row As System.Data.DataRow, CurrentCell As System.Windows.Forms.DataGridViewCell, DatosSeleccionados As CCLControls.DatagridControlDataSet.DatosDataTable) Handles DatagridControlCCL1.CCLClickBotones
        Try
            ' Only btnItemPricing is handled; any other button name does nothing.
            Select Case NombreBoton
                Case "btnItemPricing"
                    ' The inner Try reports process failures, so a failed process skips the
                    ' refresh and the success message.
                    Try
                        ' Same confirm, act, refresh, inform sequence as the delete handler, but
                        ' it converts the ID with CLng and also sends the owner and depot IDs.
                        If MessageBox.Show(Util.GetResxMessage("TmtItemPricingProcessConfirm"), Util.GetResxMessage("AppMessageConfirm"), MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                            ''PROCESS
                            service.TmtItemPricingPricingProcess(CLng(Row("ITPR_ID")), ctx.Owner.OWN_ID, ctx.Depot.DPT_ID, ctx.UserName)

                            ''REFRESH
                            LoadDatos(False)

                            ''MESSAGE
                            MessageBox.Show(Util.GetResxMessage("TmtItemPricingProcessMessage"), Util.GetResxMessage("AppMessage"), MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                        End If
                    Catch ex As Exception
                        CCLControls.CCLUtilidades.ShowError(ex)
                    End Try
            End Select
        Catch ex As Exception
            CCLControls.CCLUtilidades.ShowError(ex)
        End Try
    End Sub
#End Region

End Class
