' Lists records for the current owner and depot in a paged grid, filtered by document, note, state
' and date. From that grid the user can create, edit, delete or run a confirmation process on a
' row. The constructor fills the labels and the state list. The Load event then builds the columns
' and the custom button, and only afterwards enables that button by the user's permissions,
' because the button must exist before it can be looked up. Every data change and every closed
' child form ends in LoadDatos(False), so the grid is refreshed without restarting the search.
Imports PRIVEREL.Util
Imports CCLControls
Public Class QueryLpnSettingsForm
    Implements CCLIDatagridControl
    ''' <summary>
    ''' Used three ways: as the toolbar button's name, as the resource the user must hold to enable
    ''' it, and as the Select Case value in the button click handler. Changing it affects all three.
    ''' </summary>
    Private LpnSettingsBtnLbl As String = "ConfirmarAjuste"
    Private ctx As SWSecure.SecurityContext
    Private service As IServiceMain
    Private o As VIN_LPN_SETTINGS_VO1

    Public Sub New(ByRef ctx As SWSecure.SecurityContext)
        ' Llamada necesaria para el diseñador.
        InitializeComponent()
        Me.WindowState = FormWindowState.Maximized
        Me.ctx = ctx
        Me.service = New ServiceMain
        ' Must run after the service is created, because it fills the state combo from the
        ' service.
        SetResources()
    End Sub

    Private Sub QueryLpnSettingsForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            LoadColumnas()
            LoadDetalleColumnasTipoComboBox()
            LoadBotonesPersonalizados()
            InitializeSecurityForm()
        Catch ex As Exception
            CCLUtilidades.ShowError(ex)
        End Try
    End Sub

    Public Sub InitializeSecurityForm()
        Try
            Dim listRes As List(Of String) = service.TscResourcesByUserList(ctx.UserName.ToString)
            ' The button is enabled only when the user's resource list contains this exact name.
            ' Otherwise it stays disabled.
            Me.DatagridControlCCL1.CCLToolBarr.Items(LpnSettingsBtnLbl).Enabled = listRes.Contains(LpnSettingsBtnLbl)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    Private Sub SetResources()
        Me.Text = GetResxMessage("TinLpnSettingsNameFrm")
        Me.Name = GetResxMessage("TinLpnSettingsNameFrm")
        Me.LblTitle.Text = GetResxMessage("TinLpnSettingsNameFrm")
        Me.BtnSearch.Text = GetResxMessage("AppSearchBtn")
        Me.LblDocument.Text = GetResxMessage("AppDocumentLbl")
        Me.LblNote.Text = GetResxMessage("AppNoteLbl")
        Me.LblDate.Text = GetResxMessage("AppDateLbl")
        Me.LblState.Text = GetResxMessage("AppStateLbl")
        Me.GrpSearch.Text = GetResxMessage("AppSearchGrp")

        ' The state list comes from the service and is bound by its Display and Value members.
        ' SelectedValue is the state filter passed to both queries in LoadDatos.
        Me.CmbState.DataSource = service.TinLpnSettingsLinesCmbListState()
        Me.CmbState.DisplayMember = "Display"
        Me.CmbState.ValueMember = "Value"
        ' Starts the state filter at the first entry the service returns.
        Me.CmbState.SelectedIndex = 0
    End Sub

    Private Sub BtnSearch_Click(sender As Object, e As EventArgs) Handles BtnSearch.Click
        Try
            LoadDatos(True)
        Catch ex As Exception
            CCLUtilidades.ShowError(ex)
        End Try
    End Sub

    Public Sub LoadColumnas() Implements CCLControls.CCLIDatagridControl.LoadColumnas
        Try

            'LST_ID, LST_DOCUMENT, LST_NOTES, LST_DATE, LST_STATE, LST_OWNER_ID, LST_DEPOT_ID

            DatagridControlCCL1.AgregarColumnas("LST_ID", Util.GetResxMessage("AppCodeLbl"), True, GetType(String), CCLControls.Controls.TipoCampoDataGridView.TextBox, True, True, True, CCLControls.Controls.TipoOrden.Desc, True, True, 100, CCLControls.Controls.TipoDeLetra.Normal, 0, False, False, "A", "I", "", False, CCLControls.Controls.CCLBoolean.[False], "", False, False, Nothing)
            DatagridControlCCL1.AgregarColumnas("LST_DOCUMENT", Util.GetResxMessage("AppDocumentLbl"), True, GetType(String), CCLControls.Controls.TipoCampoDataGridView.TextBox, True, True, True, CCLControls.Controls.TipoOrden.Asc, True, True, 100, CCLControls.Controls.TipoDeLetra.Normal, 0, False, False, "A", "I", "", False, CCLControls.Controls.CCLBoolean.[False], "", False, False, Nothing)
            DatagridControlCCL1.AgregarColumnas("LST_NOTES", Util.GetResxMessage("AppNoteLbl"), True, GetType(String), CCLControls.Controls.TipoCampoDataGridView.TextBox, True, True, True, CCLControls.Controls.TipoOrden.Asc, True, True, 100, CCLControls.Controls.TipoDeLetra.Normal, 0, False, False, "A", "I", "", False, CCLControls.Controls.CCLBoolean.[False], "", False, False, Nothing)
            DatagridControlCCL1.AgregarColumnas("LST_DATE", Util.GetResxMessage("AppDateLbl"), True, GetType(Date), CCLControls.Controls.TipoCampoDataGridView.TextBox, True, True, True, CCLControls.Controls.TipoOrden.Asc, True, True, 100, CCLControls.Controls.TipoDeLetra.Normal, 0, False, False, "A", "I", "", False, CCLControls.Controls.CCLBoolean.[False], "", False, False, Nothing)
            DatagridControlCCL1.AgregarColumnas("LST_STATE", Util.GetResxMessage("AppStateLbl"), True, GetType(String), CCLControls.Controls.TipoCampoDataGridView.TextBox, True, True, True, CCLControls.Controls.TipoOrden.Asc, True, True, 100, CCLControls.Controls.TipoDeLetra.Normal, 0, False, False, "A", "I", "", False, CCLControls.Controls.CCLBoolean.[False], "", False, False, Nothing)
            ' Owner and depot columns use the raw field name as their header. They differ from the
            ' columns above only in the seventh argument, which is False here.
            DatagridControlCCL1.AgregarColumnas("LST_OWNER_ID", "LST_OWNER_ID", True, GetType(String), CCLControls.Controls.TipoCampoDataGridView.TextBox, True, False, True, CCLControls.Controls.TipoOrden.Asc, True, True, 100, CCLControls.Controls.TipoDeLetra.Normal, 0, False, False, "A", "I", "", False, CCLControls.Controls.CCLBoolean.[False], "", False, False, Nothing)
            DatagridControlCCL1.AgregarColumnas("LST_DEPOT_ID", "LST_DEPOT_ID", True, GetType(String), CCLControls.Controls.TipoCampoDataGridView.TextBox, True, False, True, CCLControls.Controls.TipoOrden.Asc, True, True, 100, CCLControls.Controls.TipoDeLetra.Normal, 0, False, False, "A", "I", "", False, CCLControls.Controls.CCLBoolean.[False], "", False, False, Nothing)

        Catch ex As Exception
            CCLUtilidades.ShowError(ex)
        End Try
    End Sub

    Public Sub LoadDatos(ByVal Initialize As Boolean) Implements CCLControls.CCLIDatagridControl.LoadDatos
        Try
            ' The button is disabled while the query runs so a second search cannot start before
            ' this one ends.
            BtnSearch.Enabled = False
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            ' One parsed date is used by both queries, so the page and the total count filter the
            ' same rows.
            Dim date1 As Date = CTypeDateString(TxtDate.Text, Nothing)
            ' The first call fetches one page using the grid's start record, page size and
            ' ordering. The second call counts all matching rows with the same filters. Initialize
            ' is passed to the start-record calculation: search paths pass True, and refreshes
            ' after a change pass False.
            Me.DatagridControlCCL1.DataSource(Of VIN_LPN_SETTINGS_VO1)(service.TinLpnSettingsGetList(ctx.Owner.OWN_ID, ctx.Depot.DPT_ID, TxtDocument.Text, TxtNote.Text, CmbState.SelectedValue, date1, DatagridControlCCL1.CCLPaginacionRegistroInicial(Initialize), DatagridControlCCL1.CCLPaginacionCantidadRegistros, DatagridControlCCL1.CCLOrdenamiento), service.TinLpnSettingsGetListCount(ctx.Owner.OWN_ID, ctx.Depot.DPT_ID, TxtDocument.Text, TxtNote.Text, CmbState.SelectedValue, date1))
        Catch ex As Exception
            CCLUtilidades.ShowError(ex)
        Finally
            ' Runs even when a query throws, so the cursor is restored and the search can be
            ' retried.
            Cursor.Current = Cursors.Default
            BtnSearch.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Left empty because every column added in LoadColumnas is a TextBox.
    ''' </summary>
    Public Sub LoadDetalleColumnasTipoComboBox() Implements CCLControls.CCLIDatagridControl.LoadDetalleColumnasTipoComboBox
    End Sub

    Private Sub DatagridControlCCL1_DalvodexAbrirFormularioDeAdicion() Handles DatagridControlCCL1.CCLAbrirFormularioDeAdicion
        Try
            ' No row is given when creating.
            Dim f As New CreateEditLpnSettingsForm(ctx, Util.ActionForm.CREATE, Nothing)
            f.MdiParent = Me.MdiParent
            ' When the child form closes, the grid is refreshed through Form2_FormClosing.
            AddHandler f.FormClosing, AddressOf Form2_FormClosing
            f.Show()
        Catch ex As Exception
            CCLUtilidades.ShowError(ex)
        End Try
    End Sub

    Private Sub DatagridControlCCL1_DalvodexAbrirFormularioDeEdicion(Row As DataRow, CurrentCell As DataGridViewCell) Handles DatagridControlCCL1.CCLAbrirFormularioDeEdicion
        Try
            ' The selected row is handed to the edit form as its data source.
            Dim f As New CreateEditLpnSettingsForm(ctx, Util.ActionForm.EDIT, Row)
            f.MdiParent = Me.MdiParent
            AddHandler f.FormClosing, AddressOf Form2_FormClosing
            f.Show()
        Catch ex As Exception
            CCLUtilidades.ShowError(ex)
        End Try
    End Sub

    Private Sub DatagridControlCCL1_DalvodexEliminarFila(Row As DataRow, CurrentCell As DataGridViewCell) Handles DatagridControlCCL1.CCLEliminarFila
        Try
            Dim result As DialogResult = MessageBox.Show(Util.GetResxMessage("TinLpnSettingsDeleteConfirm"), Util.GetResxMessage("AppMessageConfirm"), MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            If result = DialogResult.Yes Then
                ' Deletes by the row's LST_ID and records the user name. If this throws, there is
                ' no reload and no success message.
                service.TinLpnSettingsDelete(Row.Item("LST_ID"), ctx.UserName)
                ' Reloads with False so the current search stays in place after the row
                ' disappears.
                Me.LoadDatos(False)
                MessageBox.Show(Util.GetResxMessage("TinLpnSettingsDeleteMessage"), Util.GetResxMessage("AppMessage"), MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            End If
        Catch ex As Exception
            CCLUtilidades.ShowError(ex)
        End Try
    End Sub

    Private Sub DatagridControlCCL1_DalvodexConsultarDatos(dtgControl As CCLControls.CCLDatagridControl) Handles DatagridControlCCL1.CCLConsultarDatos
        Try
            Me.LoadDatos(False)
        Catch ex As Exception
            CCLUtilidades.ShowError(ex)
        End Try
    End Sub

    Private Sub Form2_FormClosing(sender As Object, e As FormClosingEventArgs)
        Try
            ' LoadDatos reads the owner and depot ids, so the refresh is skipped when either is
            ' missing.
            If Not ctx.Depot Is Nothing And Not ctx.Owner Is Nothing Then
                LoadDatos(False)
            End If
        Catch ex As Exception
            CCLUtilidades.ShowError(ex)
        End Try
    End Sub

    Private Sub Search_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtDocument.KeyUp
        ' Enter in the document box starts a new search, the same as the search button. No other
        ' filter box is wired to this handler.
        If (e.KeyCode.Equals(Keys.Enter)) Then
            LoadDatos(True)
        End If
    End Sub

    Public Sub LoadBotonesPersonalizados() Implements CCLControls.CCLIDatagridControl.LoadBotonesPersonalizados
        Try
            ' The first argument is the button's key and the second its caption resource. The
            ' button uses the first image in ImageList1.
            DatagridControlCCL1.AgregarBoton(LpnSettingsBtnLbl, GetResxMessage("LpnSettingsBtnLbl"), ImageList1.Images(0), True)
        Catch ex As Exception
            CCLUtilidades.ShowError(ex)
        End Try
    End Sub

    Private Sub DatagridControlCCL_DalvodexClickBotones(NombreBoton As String, Row As DataRow, CurrentCell As DataGridViewCell, DatosSeleccionados As DatagridControlDataSet.DatosDataTable) Handles DatagridControlCCL1.CCLClickBotones
        Try
            Select Case NombreBoton
                ' Matches the key given to AgregarBoton in LoadBotonesPersonalizados.
                Case LpnSettingsBtnLbl
                    Try
                        Dim result As DialogResult = MessageBox.Show(Util.GetResxMessage("TinLpnSettingsSettingProcessConfirm"), Util.GetResxMessage("AppMessageConfirm"), MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                        If result = DialogResult.Yes Then
                            ' Runs the process for the selected row's LST_ID within the current
                            ' owner and depot. The grid is reloaded before the success message is
                            ' shown.
                            service.TinLpnSettingsSettingProcess(Row.Item("LST_ID"), ctx.Owner.OWN_ID, ctx.Depot.DPT_ID, ctx.UserName)
                            Me.LoadDatos(False)
                            MessageBox.Show(Util.GetResxMessage("TinLpnSettingsSettingProcessMessage"), Util.GetResxMessage("AppMessage"), MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                        End If
                    Catch ex As Exception
                        ' The inner handler reports failures of this button. The outer handler
                        ' covers anything outside the case.
                        CCLUtilidades.ShowError(ex)
                    End Try

            End Select
        Catch ex As Exception
            CCLUtilidades.ShowError(ex)
        End Try
    End Sub

End Class
