' Searches LPN item stock as it stood on a typed date, filtered by LPN, two SKU fields, lot,
' serial, description and quality state, and shows the paged result in a CCL data grid. The search
' button, Enter in any filter control, and the grid's own data request all go through Excecute,
' which checks the dd/MM/yyyy date, gets a Hashtable from the service and loads the grid from it.
' The grid's two custom buttons, added on Load, map the selected history rows to current LPN items
' through CurrentItems and open a form on those. The constructor must run SetResources, which
' fills the quality state list from the service, before the form is used.
Imports SWSecure
Imports System.Globalization
Imports CCLControls

Public Class QueryLpnItemsHistoryForm
    Implements CCLControls.CCLIDatagridControl

#Region "Variables"
    ''' <summary>
    ''' Supplies the owner and depot ids that every service call on this form is scoped to.
    ''' </summary>
    Private ctx As SecurityContext
    Private service As IServiceMain
    Dim Range As Long = 50
    Dim CurrentIndex As Long = 0
    Dim EstimatedRowCount As Long = -1
    Dim SortGlyphDirection As SortOrder = SortOrder.None
    Public SelectedColumnIndex As Integer = 0
    Public SortExpression As String = String.Empty
#End Region

#Region "Eventos"
    ''' <summary>
    ''' Constructor
    ''' </summary>
    ''' <param name="ctx"></param>
    ''' <remarks></remarks>
    Public Sub New(ByRef ctx As SecurityContext)
        InitializeComponent()
        WindowState = FormWindowState.Maximized
        Me.ctx = ctx
        ' The service must exist before SetResources runs, because SetResources queries it for the
        ' quality states.
        service = New ServiceMain()
        SetResources()
        InitializeNavigator()
    End Sub

    Private Sub InitializeNavigator()
    End Sub

    ''' <summary>
    ''' Evento Load del Form
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub QueryLpnItemsHistoryForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Try
            ' Registers the grid's custom buttons; a failure is shown to the user rather than
            ' stopping the form from loading.
            LoadBotonesPersonalizados()
        Catch ex As Exception
            CCLUtilidades.ShowError(ex)
        End Try
    End Sub
#End Region

#Region "Metodos"
    ''' <summary>
    ''' Metodo que establece los recursos del Formulario
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetResources()
        ' Every caption comes from the language resource file, and the set is disposed once the
        ' labels and the quality state list are filled.
        Using resourceSet = New Resources.ResXResourceSet(My.Resources.langFile)

            Text = resourceSet.GetString("TmtQueryLpnItemsTitleFrm")
            LblTitle.Text = resourceSet.GetString("TmtQueryLpnItemsTitleFrm")
            BtnSearch.Text = resourceSet.GetString("AppSearchBtn")
            LblQualityState.Text = resourceSet.GetString("TmtCreateEditLpnItemsQualityStateLbl")
            LblLpn.Text = resourceSet.GetString("TmtCreateEditLpnItemLblFrm")
            LblSku.Text = resourceSet.GetString("TmtCreateEditLpnItemsSkuLbl")
            GbFrm.Text = resourceSet.GetString("TmtCreateEditeMarginCustomerNameGrbFrm")

            lblDescription.Text = resourceSet.GetString("TmtCreateEditLpnItemsDescriptionLbl")
            LblLote.Text = resourceSet.GetString("TmtCreateEditLpnItemsLoteLbl")
            LblSerial.Text = resourceSet.GetString("TmtCreateEditLpnItemsSerialLbl")
            LblSku2.Text = resourceSet.GetString("TmtCreateEditLpnItemsSku2Lbl")
            lblDate.Text = resourceSet.GetString("TmtQueryLpnItemsHistoryDateFrm")

            ' A placeholder entry with id 0 is put first so the list can mean "no quality state
            ' filter"; Excecute treats index 0 that way.
            Dim qsts As New List(Of VMT_QUALITY_STATES_VO1)
            Dim q1 As New VMT_QUALITY_STATES_VO1
            Dim q As VMT_QUALITY_STATES_VO1
            q1.QST_NAME = "-"
            q1.QST_ID = 0
            qsts.Add(q1)
            q = New VMT_QUALITY_STATES_VO1
            qsts.AddRange(service.TmtInventoryGetQualityStates(ctx.Owner.OWN_ID))
            CmbQualityState.DataSource = qsts
            ' The display and value member names are read from resources, so those strings must
            ' match property names of the quality state objects or the list will not bind as
            ' expected.
            CmbQualityState.DisplayMember = resourceSet.GetString("TmtQueryLpnItemsQualityStatesTextFrm")
            CmbQualityState.ValueMember = resourceSet.GetString("TmtQueryLpnItemsQualityStatesValueFrm")
            ' Starts on the placeholder, so a fresh search does not filter by quality state.
            CmbQualityState.SelectedIndex = 0

        End Using
    End Sub
    ''' <summary>
    ''' Metodo que consulta la informacion de las lpns
    ''' segun los parametros establecidos
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Excecute(ByVal Initialize As Boolean)
        Try
            Dim DLpnItemsQE As InventoryContext
            Dim ht As Hashtable
            ' Removing the slashes and trimming makes a date mask that holds only its separators
            ' count as empty, so "  /  /" is rejected before any parsing.
            If String.IsNullOrEmpty(MktDate.Text.Replace("/", String.Empty).Trim()) Then
                MessageBox.Show(Util.GetResxMessage("TmtQueryLpnItemsHistoryDateMessage"),
                                Util.GetResxMessage("AppError"),
                                MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            Else
                Dim date_value As DateTime
                Dim date_text As String = String.Empty
                ' The typed value must be accepted as day/month/year here and is then parsed
                ' again the same way below. The service receives it as yyyyMMdd, so a
                ' day-first entry has its three parts reversed into year, month, day.
                If (Date.TryParseExact(MktDate.Text, "dd/MM/yyyy", CultureInfo.InvariantCulture, DateTimeStyles.None, date_value)) Then
                    Dim dv As DateTime = Date.ParseExact(MktDate.Text, "dd/MM/yyyy", CultureInfo.InvariantCulture)
                    date_text = dv.ToString("yyyyMMdd")
                Else
                    MessageBox.Show(Util.GetResxMessage("TmtQueryLpnItemsHistoryDateMessage"),
                                Util.GetResxMessage("AppError"),
                                MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
                ' The context is disposed in the inner Finally, so it is released even when the
                ' service call throws.
                DLpnItemsQE = New InventoryContext
                Try
                    ' The button stays disabled during the query; the outer Finally turns it back
                    ' on after any exit, including the early Exit Sub paths and errors.
                    BtnSearch.Enabled = False
                    Dim dv As DateTime = Date.ParseExact(MktDate.Text, "dd/MM/yyyy", CultureInfo.InvariantCulture)
                    date_text = dv.ToString("yyyyMMdd")
                    ' Sorting and paging come from the grid: Initialize True makes
                    ' CCLPaginacionRegistroInicial start a new paging run, while False lets the
                    ' grid keep its place. Quality state index 0 sends Nothing, and any other
                    ' entry sends its value converted to Decimal, so picking the second entry
                    ' filters by the first state returned from the service.
                    ht = service.TmtGetLpnitemsQueryStringHistory(ctx.Owner.OWN_ID, ctx.Depot.DPT_ID, date_text, 1, DatagridControlCCL1.CCLOrdenamiento(""), DatagridControlCCL1.CCLPaginacionRegistroInicial(Initialize),
                                                                  DatagridControlCCL1.CCLPaginacionCantidadRegistros, TxtLpn.Text, TxtSku.Text, TxtSku2.Text, TxtLote.Text, TxtSerial.Text,
                                                                  TxtDescription.Text, IIf(CmbQualityState.SelectedIndex.Equals(0), Nothing, Convert.ToDecimal(CmbQualityState.SelectedValue())))
                    ' The Hashtable's "1" entry is turned into the result rows and its "2" entry
                    ' is handed to the grid with them.
                    DatagridControlCCL1.DataSource(service.TmtInventoryGetQueryResultSet(ht.Item("1")), ht.Item("2"))

                    InitializeNavigator()
                Finally
                    If Not DLpnItemsQE Is Nothing Then
                        DLpnItemsQE.Dispose()
                    End If
                End Try
            End If
        Catch ex As Exception
            ' Any failure from the service or the grid is shown to the user instead of leaving the
            ' form.
            CCLControls.CCLUtilidades.ShowError(ex)
        Finally
            ' Restores the normal cursor whether the search succeeded, failed or exited early.
            Cursor.Current = Cursors.Default
            BtnSearch.Enabled = True
        End Try
    End Sub
#End Region

#Region "Controles"
    Private Sub BtnSearch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnSearch.Click
        Try
            ' A new search passes True, so paging starts over with the current filters.
            Excecute(True)
        Catch ex As Exception
            CCLControls.CCLUtilidades.ShowError(ex)
        End Try
    End Sub
    Private Sub Txt_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtLpn.KeyUp, TxtSku.KeyUp, TxtSku2.KeyUp,
        TxtSerial.KeyUp, TxtDescription.KeyUp, CmbQualityState.KeyUp, TxtLote.KeyUp
        ' Enter in any text filter or in the quality state list runs the same fresh search as the
        ' button.
        If e.KeyCode.Equals(Keys.Enter) Then
            Excecute(True)
        End If
    End Sub
    Private Sub DatagridControlCCL1_DalvodexConsultarDatos(dtgControl As CCLControls.CCLDatagridControl) Handles DatagridControlCCL1.CCLConsultarDatos
        Try
            ' Raised by the grid when it needs rows again, for example after a page or sort
            ' change; passing False keeps the grid's paging position.
            Excecute(False)
        Catch ex As Exception
            CCLControls.CCLUtilidades.ShowError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The history rows are stock at a past date and carry no LPN item id, so both buttons work, as
    ''' the LPN screen's buttons of the same names do, on the LPN items that hold that stock now.
    ''' </summary>
    Private Sub DatagridControlCCL1_DalvodexClickBotones(ByVal NombreBoton As String, ByVal Row As System.Data.DataRow, ByVal CurrentCell As System.Windows.Forms.DataGridViewCell, ByVal DatosSeleccionados As CCLControls.DatagridControlDataSet.DatosDataTable) Handles DatagridControlCCL1.CCLClickBotones
        Try
            Dim items As DataTable = CurrentItems(DatosSeleccionados)
            ' If none of the selected history rows match stock that exists now, neither form is
            ' opened.
            If items.Rows.Count = 0 Then
                CCLControls.CCLUtilidades.ShowAlert("Los registros seleccionados ya no tienen existencias")
                Exit Sub
            End If
            Select Case NombreBoton
                Case "Abrir"
                    Dim formEdicionLineasLpn As New CreateEditLpnItemsForm_Mod(ctx, items)
                    formEdicionLineasLpn.MdiParent = Me.MdiParent
                    formEdicionLineasLpn.Show()
                    ' When the edit form closes, the search reruns from the first page, so the
                    ' grid shows the edited stock.
                    AddHandler formEdicionLineasLpn.FormClosed, Sub(s, ev) Excecute(True)
                Case "EstadosCalidad"
                    ' Unlike the edit form, closing the quality state form does not rerun the
                    ' search.
                    Dim formEsdoCalidadLpnIts As New EditAllLpnItems(ctx, items)
                    formEsdoCalidadLpnIts.MdiParent = Me.MdiParent
                    formEsdoCalidadLpnIts.Show()
            End Select
        Catch ex As Exception
            CCLControls.CCLUtilidades.ShowError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The current LPN items (rows of the LPN screen's query) with the LPN, SKU, quality state,
    ''' lot and serial of the given history rows.
    ''' </summary>
    Private Function CurrentItems(ByVal Rows As DataTable) As DataTable
        Dim items As New DataTable
        ' Holds LPN item ids already taken, so two history rows that match the same current item
        ' import it only once.
        Dim ids As New List(Of String)
        For Each r As DataRow In Rows.Rows
            ' One service query is made per selected row, using the row's LPN, SKU, lot, serial
            ' and quality state; the 0, 0 paging arguments and Nothing for the other filters leave
            ' those parts of the query unset.
            Dim ht As Hashtable = service.TmtInventoryGetLpnitemsQueryString(ctx.Owner.OWN_ID, ctx.Depot.DPT_ID, 1, Nothing, 0, 0, r("LPN_CODE").ToString, r("MAI_SKU").ToString,
                                                                             Nothing, r("LPI_LOT").ToString, r("LPI_SERIAL").ToString, Nothing, Convert.ToDecimal(r("QST_ID")), Nothing)
            Dim found As DataTable = service.TmtInventoryGetQueryResultSet(CStr(ht("1")))
            ' The table takes the schema of the first result; with no selected rows it stays
            ' without columns or rows, which the caller reports as no stock.
            If items.Columns.Count = 0 Then items = found.Clone()
            For Each f As DataRow In found.Rows
                ' An empty lot or serial is no filter for the query, so they are matched here.
                If f("LPI_LOT").ToString = r("LPI_LOT").ToString AndAlso f("LPI_SERIAL").ToString = r("LPI_SERIAL").ToString AndAlso
                   Not ids.Contains(f("LPI_ID").ToString) Then
                    ids.Add(f("LPI_ID").ToString)
                    items.ImportRow(f)
                End If
            Next
        Next
        ' Rows keep the LPN screen's query columns, which the two forms opened by the grid buttons
        ' receive.
        Return items
    End Function
#End Region

#Region "Implementacion CCLIDatagridControl"
    Sub LoadBotonesPersonalizados() Implements CCLControls.CCLIDatagridControl.LoadBotonesPersonalizados
        Try
            Using resourceSet = New Resources.ResXResourceSet(My.Resources.langFile)
                ' The button names "Abrir" and "EstadosCalidad" must match the names tested in the
                ' grid's button click handler, or clicks will do nothing.
                DatagridControlCCL1.AgregarBoton("Abrir", resourceSet.GetString("AppOpenTls"), My.Resources.TlsOpen_Image, True)
                DatagridControlCCL1.AgregarBoton("EstadosCalidad", resourceSet.GetString("AppSearchQaStatesBtn"), My.Resources.TlsEditQualityState_Image, True)
            End Using
        Catch ex As Exception
            CCLControls.CCLUtilidades.ShowError(ex)
        End Try
    End Sub
    Sub LoadColumnas() Implements CCLControls.CCLIDatagridControl.LoadColumnas
        Try

        Catch ex As Exception
            CCLControls.CCLUtilidades.ShowError(ex)
        End Try
    End Sub
    Sub LoadDatos(Initialize As Boolean) Implements CCLIDatagridControl.LoadDatos
        Try

        Catch ex As Exception
            CCLControls.CCLUtilidades.ShowError(ex)
        End Try
    End Sub
    Sub LoadDetalleColumnasTipoComboBox() Implements CCLControls.CCLIDatagridControl.LoadDetalleColumnasTipoComboBox
        Try

        Catch ex As Exception
            CCLControls.CCLUtilidades.ShowError(ex)
        End Try
    End Sub
#End Region

End Class
