' Shows a paged grid of replenishment tasks for the current owner, depot and user, and lets the
' user confirm the selected rows. Loading the form asks for the first page through
' LoadDatos(True). When the grid raises its query event, LoadDatos(False) runs again. After the
' grid's background load completes, columns are hidden or relabelled. Confirming joins the
' selected RPF_ID values into one comma-separated string and passes it to the job-creation service
' call.
Imports CCLControls
Imports SWSecure

Public Class QueryReplenishTaskToConfirmForm
    Implements CCLIDatagridControl


#Region "Declaraciones"
    Private ctx As SecurityContext
    Private service As IServiceMain
    Private action As Util.ActionForm
    Private context As InventoryContext = New InventoryContext()
    Private TinLpnSettingsLinesDao As TinLpnSettingsLinesDao = New TinLpnSettingsLinesDao(context)
    Private SettingLinesCreate As TIN_LPN_SETTINGSLINES
    Private SettingLinesUpdate As VIN_LPN_SETTINGSLINES_VO1 = New VIN_LPN_SETTINGSLINES_VO1()
    Private o As VIN_LPN_SETTINGS_VO1
    Private _Row As System.Data.DataRow = Nothing
    Private lines As List(Of VIN_LPN_SETTINGSLINES_VO1) = New List(Of VIN_LPN_SETTINGSLINES_VO1)
    Private documentType As String = "NA"
    ''' <summary>
    ''' Holds the page most recently returned by the forecast call.
    ''' </summary>
    Private dtReplenishTask As DataTable = Nothing
    ''' <summary>
    ''' Passed to the forecast call with each page request, then handed to the grid together with
    ''' the returned table.
    ''' </summary>
    Private EstimatedRowCount As Long = 0
#End Region

#Region "Inicializando"
    ''' <summary>
    ''' SetResources must run after InitializeComponent because it writes to designer controls
    ''' (LblTitle, BtnSave, BtnClose) that exist only after that call. The optional Row is kept in
    ''' _Row.
    ''' </summary>
    Public Sub New(ByRef ctx As SWSecure.SecurityContext, Optional Row As System.Data.DataRow = Nothing)
        InitializeComponent()
        Me.WindowState = FormWindowState.Maximized
        service = New ServiceMain()
        Me.ctx = ctx
        Me.action = action
        _Row = Row
        SetResources()
    End Sub

    ''' <summary>
    ''' Builds a settings object scoped to the security context's current depot and owner.
    ''' </summary>
    Private Sub CreateObject()
        o = New VIN_LPN_SETTINGS_VO1()
        o.LST_DEPOT_ID = ctx.Depot.DPT_ID
        o.LST_OWNER_ID = ctx.Owner.OWN_ID
    End Sub
#End Region

#Region "Eventos"
    Private Sub QueryReplenishTaskToConfirmForm_Activated(sender As Object, e As EventArgs) Handles Me.Activated
    End Sub

    Private Sub QueryReplenishTaskToConfirmForm_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Try
            LoadDatos(True)
        Catch ex As Exception
            CCLUtilidades.ShowError(ex)
        End Try
    End Sub
#End Region

#Region "Eventos de Botones"
    Private Sub SetResources()
        Me.Text = "Vista previa de materiales a restablecer"
        Me.LblTitle.Text = Me.Text
        Me.BtnSave.Text = "Confirmar"
        Me.BtnClose.Text = Util.GetResxMessage("AppCloseBtn")
        Me.BtnSave.Visible = True
    End Sub

    ''' <summary>
    ''' Does nothing beyond an alert unless at least one row is selected. The confirmation dialog
    ''' defaults to its second button, so pressing Enter does not confirm.
    ''' </summary>
    Private Sub BtnSave_Click(sender As Object, e As System.EventArgs) Handles BtnSave.Click
        Try
            If dtgReplenishTask.CCLDatosSeleccionados.Rows.Count > 0 Then
                If CCLUtilidades.Confirmacion("Esta seguro que desea confirmar los registros seleccionados", MessageBoxDefaultButton.Button2) Then
                    Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
                    Dim Str As String = String.Empty
                    ' Index of the last selected row; a comma is added only before it, so selected
                    ' IDs 5, 9 and 12 give "5,9,12" with no trailing comma.
                    Dim x As Integer = dtgReplenishTask.CCLDatosSeleccionados.Rows.Count - 1
                    Dim i As Integer
                    For i = 0 To x
                        Str += dtgReplenishTask.CCLDatosSeleccionados.Rows(i).Item("RPF_ID").ToString
                        If i < x Then
                            Str += ","
                        End If
                    Next
                    service.sp_create_replenish_jobs2(Str) 'RPF_ID
                    CCLUtilidades.ShowAlert("Proceso ejecutado con exito")
                    ' Setting DialogResult closes the form when it was shown as a dialog, and
                    ' tells the caller that jobs were created.
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                End If
            Else
                CCLUtilidades.ShowAlert("Es necesario seleccionar los registros a confirmar")
            End If
        Catch ex As Exception
            CCLUtilidades.ShowError(ex)
        Finally
            ' Restores the cursor on every path, including cancel and error.
            Me.Cursor = System.Windows.Forms.Cursors.Default
        End Try
    End Sub

    Private Sub BtnClose_Click(sender As Object, e As System.EventArgs) Handles BtnClose.Click
        Me.Close()
    End Sub

    Private Sub Clean()
    End Sub
#End Region


#Region "Otros"
    Public Sub LoadBotonesPersonalizados() Implements CCLControls.CCLIDatagridControl.LoadBotonesPersonalizados
        Try

        Catch ex As Exception
            CCLUtilidades.ShowError(ex)
        End Try
    End Sub
#End Region

#Region "Grilla"
    ''' <summary>
    ''' Requests a single page. The start row comes from the grid for the given Initialize flag, and
    ''' the page size and sort order also come from the grid, so paging and sorting are done by the
    ''' service rather than in memory.
    ''' </summary>
    Public Sub LoadDatos(Initialize As Boolean) Implements CCLControls.CCLIDatagridControl.LoadDatos
        Try
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            dtReplenishTask = service.sp_replenish_process_forecast(
            ctx.Owner.OWN_ID, ctx.Depot.DPT_ID, ctx.UserName,
            dtgReplenishTask.CCLPaginacionRegistroInicial(Initialize), dtgReplenishTask.CCLPaginacionCantidadRegistros,
            dtgReplenishTask.CCLOrdenamiento(), EstimatedRowCount)
            dtgReplenishTask.DataSource(dtReplenishTask, EstimatedRowCount)
        Catch ex As Exception
            CCLUtilidades.ShowError(ex)
        Finally
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Hiding RPF_ID only affects display. BtnSave still reads RPF_ID from the selected rows, so
    ''' the forecast result must keep returning that column.
    ''' </summary>
    Private Sub dtgReplenishTask_DalvodexBackgroundWorkerRunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles dtgReplenishTask.CCLBackgroundWorkerRunWorkerCompleted
        Try

            Me.dtgReplenishTask.ModificarColumna("rn", False)
            Me.dtgReplenishTask.ModificarColumna("RPF_ID", False)
            Me.dtgReplenishTask.ModificarColumna("RPF_RCP_CODE", "Ubicación")
            Me.dtgReplenishTask.ModificarColumna("RPF_LPN_CODE", "Lpn")
            Me.dtgReplenishTask.ModificarColumna("RPF_MAI_SKU", "Sku")
            Me.dtgReplenishTask.ModificarColumna("RPF_MAI_DESCRIPTION", "Descripción")
            Me.dtgReplenishTask.ModificarColumna("RPF_RPL_STOCK_MIN", "Stock Min")
            Me.dtgReplenishTask.ModificarColumna("RPF_RPL_STOCK_MAX", "Stock Max")
            Me.dtgReplenishTask.ModificarColumna("RPF_LPI_QTY", "Cantidad")
            Me.dtgReplenishTask.ModificarColumna("RPF_STR_NAME", "Estrategia")
            Me.dtgReplenishTask.ModificarColumna("RPF_RPA_PARTIAL_ALLOCATED", "Asig. Parcial")

        Catch ex As Exception
            CCLUtilidades.ShowError(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads through the same path as the form's Load event, but with Initialize False rather
    ''' than True.
    ''' </summary>
    Private Sub DatagridControlCCL_DalvodexConsultarDatos(dtgControl As CCLDatagridControl) Handles dtgReplenishTask.CCLConsultarDatos
        Try
            LoadDatos(False)
        Catch ex As Exception
            CCLUtilidades.ShowError(ex)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Column setup for this grid is done in the background-worker completion handler instead of
    ''' here.
    ''' </summary>
    Public Sub LoadDetalleColumnasTipoComboBox() Implements CCLControls.CCLIDatagridControl.LoadDetalleColumnasTipoComboBox

    End Sub

    Public Sub LoadColumnas() Implements CCLControls.CCLIDatagridControl.LoadColumnas

    End Sub

End Class
