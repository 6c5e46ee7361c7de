' A Windows Forms dialog that either sends a location filter to an existing task (detail mode) or
' creates inventory tasks from lane and location filters (task-creation mode), chosen by the
' DetailVisible constructor argument. Load adjusts the layout for the mode, fills the column-type
' combo and the lane list. Search and accept build the same semicolon-separated filter in the
' public Ubicacion field from the checked lanes, txtColumna, the column type, txtAltura and
' txtProfundidad. Search results are paged through GetLocations using a start offset and page size
' kept in form fields, which the navigator buttons change before reloading. The boolCargando flag
' stops the "all lanes" checkbox and the lane list from re-triggering each other's check events.
Option Explicit On

Imports CCLControls

Public Class CreateInventoriesLocationsForm

    Private _context As InventoryContext = Nothing
    ''' <summary>
    ''' Created in the constructor from the inventory context; every data read and write on this
    ''' form goes through it.
    ''' </summary>
    Dim inventariesDAO As TmtInventoriesDao = Nothing
    Private _ctx As SWSecure.SecurityContext = Nothing
    ''' <summary>
    ''' Filter string in the form "lanes;column;columnType;altura;profundidad", with lane codes
    ''' joined by commas. It is rebuilt by every search and by task creation. In detail mode, accept
    ''' sends whatever the last search built.
    ''' </summary>
    Public Ubicacion As String = String.Empty
    Private _TaskId As Decimal

    ''' <summary>
    ''' Indica si ya se realizo la carga de la formulario
    ''' </summary>
    ''' <remarks></remarks>
    Private boolCargando As Boolean = True

    ''' <summary>
    ''' Starts at 0 and is passed to GetLocations with the page range. The navigator reads it to
    ''' enable buttons and to show the "de N" total.
    ''' </summary>
    Private EstimatedRowCount As Integer = 0
    ''' <summary>
    ''' True is detail mode (search panel shown, accept adds a task line). False is task-creation
    ''' mode (panel and search hidden, accept creates tasks).
    ''' </summary>
    Private _DetailVisible As Boolean = True
    ''' <summary>
    ''' Supplies INVT_ID when tasks are created. _p_count is passed through unchanged to the same
    ''' call.
    ''' </summary>
    Dim _Row As DataRow = Nothing
    Dim _p_count As Long = 0

    Dim boolCaracteresValidos As Boolean = True
    ''' <summary>
    ''' Cached page size. It is reassigned each time DalvodexPaginacionCantidadRegistros is read.
    ''' InitializeNavigator and the next, previous and last buttons use this cached value, so it
    ''' reflects the combo only after a load has read the property.
    ''' </summary>
    Dim _PaginacionCantidadRegistros As Long = 50


    ''' <summary>
    ''' Only stores its arguments and creates the DAO. All control filling waits until Load, after
    ''' InitializeComponent has built the controls.
    ''' </summary>
    Public Sub New(context As InventoryContext, ctx As SWSecure.SecurityContext, Row As DataRow, p_count As Long, TaskId As Decimal, DetailVisible As Boolean)

        ' Llamada necesaria para el Diseñador.
        InitializeComponent()

        _context = context
        _ctx = ctx
        _Row = Row
        _p_count = p_count
        _TaskId = TaskId
        _DetailVisible = DetailVisible
        ' Task-creation mode is also shown by the window title.
        If Not _DetailVisible Then
            Me.Text = ".:: Crear Tareas ::."

        End If

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        inventariesDAO = New TmtInventoriesDao(context)
    End Sub

    ''' <summary>
    ''' Metodo que carga la informacion del formulario
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub CreateInventoriesLocationsForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try

            ' Initialize must run first so the layout matches the mode. The toolbar stays disabled
            ' until a search returns rows.
            Initialize()
            ToolBarr.Enabled = False


            ' Selects the first page-size option before any search reads the combo text.
            cmbPaginacionNumeroRegistros.SelectedIndex = 0
            LoadTipoColumnas()
            LoadLanes()

        Catch ex As Exception
            CCLUtilidades.ShowError(ex)

        Finally
            ' boolCargando stays True for the whole load, so check-change handlers ignore events
            ' raised while the lists are filled, and it is released even if loading fails.
            boolCargando = False
        End Try
    End Sub

    'Inicializar datos del formulario
    Private Sub Initialize()
        Try

            If Not _DetailVisible Then
                pnlDetail.Visible = False
                BtnSearch.Visible = False
                ' Without the detail panel, the form is shrunk to a fixed height of 335 and keeps
                ' its width.
                Me.Size = New Size(Me.Size.Width, 335)

            End If


        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Metodo que carga en el sistema la informacion de los tipos de calumnas
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LoadTipoColumnas()
        Try
            Dim dtable As New DataTable()
            dtable.Columns.Add("codigo", GetType(System.String))
            dtable.Columns.Add("descripcion", GetType(System.String))
            ' The row with an empty code means no column-type filter. The empty SelectedValue is
            ' skipped when Ubicacion is built, which leaves that field blank.
            dtable.Rows.Add(String.Empty, "TODAS")
            dtable.Rows.Add("P", "PAR")
            dtable.Rows.Add("I", "IMPAR")

            ' Display and value members are set before DataSource, so SelectedValue returns the
            ' codigo column rather than the row.
            Me.cmbTipoColumna.DisplayMember = "descripcion"
            Me.cmbTipoColumna.ValueMember = "codigo"
            Me.cmbTipoColumna.DataSource = dtable
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Metodo que carga en el lsitview de LanView los Pasillos
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LoadLanes()
        Try
            Me.lvPasillos.View = View.List
            Dim _item As ListViewItem = Nothing
            ' Lanes come from the current security context's depot. The item Name holds the lane
            ' code that goes into Ubicacion, and Text shows the description.
            For Each lan As TLY_LANES In inventariesDAO.GetListLanes(_ctx.Depot.DPT_ID)
                _item = New ListViewItem
                _item.Name = lan.LAN_CODE
                _item.Text = lan.LAN_DESCRIPTION
                _item.Checked = False
                Me.lvPasillos.Items.Add(_item)
            Next


        Catch ex As Exception
            Throw ex
        End Try
    End Sub


    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            If _DetailVisible Then
                ' Detail mode only checks that the last search listed at least one location. It
                ' then sends the Ubicacion string from that search, not a specific list item.
                If lvUbicaciones.Items.Count > 0 Then
                    Me.Cursor = Cursors.WaitCursor
                    inventariesDAO.CreateTaskLine(_TaskId, Ubicacion, _ctx.UserName)
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                Else
                    Me.Cursor = Cursors.Default
                    CCLControls.CCLUtilidades.ShowAlert("Es necesario seleccionar una ubicación")
                End If
            Else
                ' Task-creation mode needs at least one checked lane before asking for
                ' confirmation.
                If lvPasillos.CheckedItems.Count = 0 Then
                    Me.Cursor = Cursors.Default
                    CCLControls.CCLUtilidades.ShowAlert("Es necesario seleccionar como minimo un pasillo")
                    Exit Sub
                End If



                ' The confirmation defaults to its second button, so pressing Enter does not
                ' create tasks by accident.
                If CCLControls.CCLUtilidades.Confirmacion("Esta seguro que desea crear las tareas para los parametros seleccionados", MessageBoxDefaultButton.Button2) = True Then
                    Ubicacion = String.Empty

                    Me.Cursor = Cursors.WaitCursor

                    ' Lane codes are joined with commas and no trailing comma. Example: lanes A1
                    ' and A2 checked, txtColumna "5", type "P", txtAltura empty, txtProfundidad
                    ' "2" gives "A1,A2;5;P;;2".
                    For i As Integer = 0 To lvPasillos.CheckedItems.Count - 1
                        If i = lvPasillos.CheckedItems.Count - 1 Then
                            Ubicacion += lvPasillos.CheckedItems.Item(i).Name
                        Else
                            Ubicacion += lvPasillos.CheckedItems.Item(i).Name & ","
                        End If
                    Next


                    Ubicacion += ";"
                    If Not String.IsNullOrEmpty(txtColumna.Text) Then
                        Ubicacion += txtColumna.Text
                    End If
                    Ubicacion += ";"

                    ' An empty SelectedValue (the "TODAS" row) adds nothing, leaving an empty
                    ' field between the semicolons.
                    If Not String.IsNullOrEmpty(cmbTipoColumna.SelectedValue) Then
                        Ubicacion &= cmbTipoColumna.SelectedValue
                    End If

                    Ubicacion += ";"


                    If Not String.IsNullOrEmpty(Me.txtAltura.Text) Then
                        Ubicacion += txtAltura.Text & ""
                    End If
                    Ubicacion += ";"
                    If Not String.IsNullOrEmpty(Me.txtProfundidad.Text) Then
                        Ubicacion += txtProfundidad.Text & ""
                    End If
                    Me.Cursor = Cursors.WaitCursor
                    ' INVT_ID from the row passed to the constructor is converted to Long. The
                    ' filter string, count and current user name are sent to the task-creation
                    ' procedure.
                    inventariesDAO.sp_invt_tasks_create2(CLng(_Row.Item("INVT_ID")), Ubicacion, CLng(_p_count), _ctx.UserName)

                    ' Setting DialogResult closes a dialog shown modally and reports success to
                    ' the caller.
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                End If
            End If

        Catch ex As Exception
            CCLControls.CCLUtilidades.ShowError(ex)
        Finally
            ' Runs after success, validation exits and errors, so the wait cursor never stays on.
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Metodo que carga la informacion de las ubicaciones disponibles para crear una ubicacion
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub BtnSearch_Click(sender As Object, e As EventArgs) Handles BtnSearch.Click
        Try
            ' A search needs at least one checked lane, because the lane list is the first field
            ' of the filter.
            If lvPasillos.CheckedItems.Count = 0 Then
                CCLControls.CCLUtilidades.ShowAlert("Es necesario seleccionar como minimo un pasillo")
                Exit Sub
            End If

            ' True resets paging to the first record for a new search.
            LoadLocationsByTaskId(True)


        Catch ex As Exception
            CCLControls.CCLUtilidades.ShowError(ex)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Metodo que carga la informacion de las ubicaciones disponibles segun la tarea creadas
    ''' </summary>
    ''' <param name="Initialize">indica si se inicializa el objeto de paginacicon</param>
    ''' <remarks></remarks>
    Sub LoadLocationsByTaskId(Initialize As Boolean)
        Try
            ' Builds the same five-field format as task creation, starting from an empty string so
            ' earlier filters do not accumulate.
            Me.Ubicacion = String.Empty
            Me.Cursor = Cursors.WaitCursor
            For i As Integer = 0 To lvPasillos.CheckedItems.Count - 1

                If i = lvPasillos.CheckedItems.Count - 1 Then
                    Ubicacion += lvPasillos.CheckedItems.Item(i).Name
                Else
                    Ubicacion += lvPasillos.CheckedItems.Item(i).Name & ","
                End If
            Next

            Ubicacion += ";"
            If Not String.IsNullOrEmpty(txtColumna.Text) Then
                Ubicacion += txtColumna.Text
            End If
            Ubicacion += ";"

            If Not String.IsNullOrEmpty(cmbTipoColumna.SelectedValue) Then
                Ubicacion += cmbTipoColumna.SelectedValue
            End If

            Ubicacion += ";"


            If Not String.IsNullOrEmpty(Me.txtAltura.Text) Then
                Ubicacion += txtAltura.Text & ""
            End If
            Ubicacion += ";"
            If Not String.IsNullOrEmpty(Me.txtProfundidad.Text) Then
                Ubicacion += txtProfundidad.Text & ""
            End If

            ' ListView.Clear removes columns as well as items. The list runs in its default view
            ' with items added by text only.
            lvUbicaciones.Clear()

            ' Both paging properties are read here. With Initialize True, the start offset resets
            ' to 0, and the page size is refreshed into _PaginacionCantidadRegistros for the
            ' navigator that follows.
            Dim dato As DataTable = inventariesDAO.GetLocations(Ubicacion, _ctx.Depot.DPT_ID, EstimatedRowCount, "", Me.DalvodexPaginacionRegistroInicial(Initialize), Me.DalvodexPaginacionCantidadRegistros)
            ' The paging toolbar is usable only when the current page returned rows.
            If dato.Rows.Count > 0 Then
                ToolBarr.Enabled = True
            Else
                ToolBarr.Enabled = False

            End If

            For Each row As DataRow In dato.Rows
                ' Each item shows LOCATION_CODE and keeps LOCATION_ID as a string in Tag.
                Me.lvUbicaciones.Items.Add(row("LOCATION_CODE").ToString()).Tag = row("LOCATION_ID").ToString()
            Next


            ' Called after the fetch so buttons and labels reflect the new offset and
            ' EstimatedRowCount.
            InitializeNavigator()

        Catch ex As Exception
            Throw ex
        Finally
            Me.Cursor = Cursors.Default
        End Try


    End Sub

    Private Sub txtPasillo_KeyPress(sender As Object, e As KeyPressEventArgs)
        Try
            If Util.ValidarCaracteresUbicacion(e.KeyChar, True) Then
                boolCaracteresValidos = True
            Else
                boolCaracteresValidos = False
                e.Handled = True
            End If
        Catch ex As Exception
            CCLControls.CCLUtilidades.ShowError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Shared by txtProfundidad, txtColumna and txtAltura. Setting e.Handled drops any key that
    ''' Util.ValidarCaracteresUbicacion rejects, so the character never reaches the text box.
    ''' </summary>
    Private Sub txtProfundidad_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtProfundidad.KeyPress, txtColumna.KeyPress, txtAltura.KeyPress
        Try
            If Util.ValidarCaracteresUbicacion(e.KeyChar, False) Then
                boolCaracteresValidos = True
            Else
                boolCaracteresValidos = False
                e.Handled = True
            End If
        Catch ex As Exception
            CCLControls.CCLUtilidades.ShowError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Evento que carga la informacion de la combobox del tipo de columnas de una ubicacion
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmbTipoColumna_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbTipoColumna.SelectedIndexChanged
        Try

        Catch ex As Exception
            CCLControls.CCLUtilidades.ShowError(ex)
        End Try
    End Sub

    Public Enum TipoPaginacion
        Cincuenta = 0
        Cien = 1
        Todos = 2
    End Enum

    ''' <summary>
    ''' Retorna la cantidad de registros que seran paginados de acuerdo al valor del control cmbPaginacionNumeroRegistros
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Description("Retorna la cantidad de registros a paginar")> _
    <System.ComponentModel.DefaultValue(GetType(String), "")> _
    <System.ComponentModel.Category("Behaivor")> _
    Public ReadOnly Property DalvodexPaginacionCantidadRegistros As Integer
        Get
            _PaginacionCantidadRegistros = 50
            If cmbPaginacionNumeroRegistros.Text.ToLower = "todos" Then
                _PaginacionCantidadRegistros = Integer.MaxValue
            ElseIf IsNumeric(cmbPaginacionNumeroRegistros.Text) Then
                _PaginacionCantidadRegistros = CInt(cmbPaginacionNumeroRegistros.Text)
            End If

            Return CInt(_PaginacionCantidadRegistros)

        End Get

    End Property


    ''' <summary>
    ''' Zero-based offset of the first record on the current page, shared by the getter below and
    ''' the navigator buttons.
    ''' </summary>
    Dim numPaginacionRegistroInicial As Long = 0
    Dim _InitializeDatasource As Boolean = False

    ''' <summary>
    ''' Retorna el indice del registro inicial desde donde se va a empezar a paginar
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.Description("Retorna el indice del registro inicial desde donde se va a empezar a paginar")> _
    <System.ComponentModel.DefaultValue(GetType(String), "")> _
    <System.ComponentModel.Category("Behaivor")> _
    Default Public ReadOnly Property DalvodexPaginacionRegistroInicial(Initialize As Boolean) As Integer
        Get
            ' This getter has a side effect: reading it with True resets the offset to 0 before
            ' returning it.
            _InitializeDatasource = Initialize
            If Initialize Then
                numPaginacionRegistroInicial = 0
            End If
            Return CInt(numPaginacionRegistroInicial)
        End Get
    End Property

    ''' <summary>
    ''' Metodo que se encarga de inicializar el objeta de paginacion
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InitializeNavigator()
        Try
            Dim _PaginacionPosicionFinal As Long = 0
            txtPaginacion.Text = String.Empty
            ' Refresh, first and last are enabled only when rows exist. Previous is enabled only
            ' when the page does not start at record 0.
            btnActualizar.Enabled = EstimatedRowCount <> 0
            btnMoverItemPrevio.Enabled = numPaginacionRegistroInicial <> 0
            btnMoverPrimerItem.Enabled = EstimatedRowCount <> 0
            btnMoverUltimoItem.Enabled = EstimatedRowCount <> 0

            ' Next is enabled only while records remain past this page. Example: offset 50, page
            ' 50, total 120 gives end 100, which is less than 120, so Next is enabled and the
            ' label reads "51 al 100".
            _PaginacionPosicionFinal = numPaginacionRegistroInicial + _PaginacionCantidadRegistros
            btnMoverSiguienteItem.Enabled = EstimatedRowCount > _PaginacionPosicionFinal


            If EstimatedRowCount >= 0 Then

                ' With no rows, the label shows "0 al 0" instead of a 1-based start.
                If EstimatedRowCount = 0 Then
                    txtPaginacion.Text = [String].Format("{0} al {1}", numPaginacionRegistroInicial, Math.Min(numPaginacionRegistroInicial + _PaginacionCantidadRegistros, CLng(EstimatedRowCount)), EstimatedRowCount)
                Else
                    txtPaginacion.Text = [String].Format("{0} al {1}", numPaginacionRegistroInicial + 1, Math.Min(numPaginacionRegistroInicial + _PaginacionCantidadRegistros, CLng(EstimatedRowCount)), EstimatedRowCount)
                End If

                lblContadorPaginacion.Text = "de " & EstimatedRowCount.ToString()

            End If


            ' In the show-all mode, everything is on one page, so first and last are disabled.
            If cmbPaginacionNumeroRegistros.SelectedIndex = TipoPaginacion.Todos Then
                btnMoverPrimerItem.Enabled = False
                btnMoverUltimoItem.Enabled = False
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Metodo que se encarga de mover los registros hacia siguiente
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnMoverSiguienteItem_Click(sender As Object, e As EventArgs) Handles btnMoverSiguienteItem.Click
        Try

            ' Advances only if another page exists. Example: offset 100, page 50, total 120 gives
            ' 150, which is not less than 120, so the offset stays and Next is disabled.
            If numPaginacionRegistroInicial + _PaginacionCantidadRegistros < EstimatedRowCount Then
                numPaginacionRegistroInicial += _PaginacionCantidadRegistros
            Else
                btnMoverSiguienteItem.Enabled = False
            End If

            If (numPaginacionRegistroInicial <= 0) Then
                numPaginacionRegistroInicial = 0
            End If

            numPaginacionRegistroInicial = CLng(numPaginacionRegistroInicial)

            LoadLocationsByTaskId(False)
        Catch ex As Exception
            CCLControls.CCLUtilidades.ShowError(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Metodo que se encarga de mover los registros hacia anterior
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnMoverItemPrevio_Click(sender As Object, e As EventArgs) Handles btnMoverItemPrevio.Click
        Try

            ' Steps back one page. If that would go below 0, the offset is set to 0 and Previous
            ' is disabled.
            If (numPaginacionRegistroInicial - _PaginacionCantidadRegistros >= 0) Then
                numPaginacionRegistroInicial -= _PaginacionCantidadRegistros
            Else
                btnMoverItemPrevio.Enabled = False
                numPaginacionRegistroInicial = 0
            End If

            If numPaginacionRegistroInicial <= 0 Then
                numPaginacionRegistroInicial = 0
            End If

            numPaginacionRegistroInicial = CLng(numPaginacionRegistroInicial)

            LoadLocationsByTaskId(False)
        Catch ex As Exception
            CCLControls.CCLUtilidades.ShowError(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Metodo que se encarga de mover el primer registro
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnMoverPrimerItem_Click(sender As Object, e As EventArgs) Handles btnMoverPrimerItem.Click
        Try
            numPaginacionRegistroInicial = 0

            LoadLocationsByTaskId(False)
        Catch ex As Exception
            CCLControls.CCLUtilidades.ShowError(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Metodo que se encarga de mover el ultimo registro
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnMoverUltimoItem_Click(sender As Object, e As EventArgs) Handles btnMoverUltimoItem.Click
        Try
            ' The last page starts at total minus page size, not on a page boundary. Example:
            ' total 120, page 50 gives offset 70, showing "71 al 120". A total smaller than the
            ' page size clamps to 0.
            numPaginacionRegistroInicial = EstimatedRowCount - _PaginacionCantidadRegistros
            If (numPaginacionRegistroInicial <= 0) Then
                numPaginacionRegistroInicial = 0
            End If
            LoadLocationsByTaskId(False)
        Catch ex As Exception
            CCLControls.CCLUtilidades.ShowError(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Metodo que se encarga de actualizar la consulta de registros
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnActualizar_Click(sender As Object, e As EventArgs) Handles btnActualizar.Click
        Try
            ' Reloads the current page with the filters now on screen, without resetting the
            ' offset.
            LoadLocationsByTaskId(False)
        Catch ex As Exception
            CCLControls.CCLUtilidades.ShowError(ex)
        End Try
    End Sub

    Private Sub btnRestablecer_Click(sender As Object, e As EventArgs)
        Try
            Me.txtAltura.Text = String.Empty
            Me.txtColumna.Text = String.Empty
            Me.txtProfundidad.Text = String.Empty

            Me.cmbTipoColumna.SelectedIndex = 0

            LoadLocationsByTaskId(True)

        Catch ex As Exception
            CCLControls.CCLUtilidades.ShowError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Sets boolCargando first, so each item's ItemChecked event skips the "all checked" sync while
    ''' every lane is set. Events raised during form load are ignored because the flag is still True
    ''' then.
    ''' </summary>
    Private Sub chkPasillos_CheckedChanged(sender As Object, e As EventArgs) Handles chkPasillos.CheckedChanged


        Try
            If Not boolCargando Then
                boolCargando = True
                For Each item As ListViewItem In lvPasillos.Items
                    item.Checked = chkPasillos.Checked
                Next
            End If
        Catch ex As Exception
            CCLControls.CCLUtilidades.ShowError(ex)
        Finally
            boolCargando = False
        End Try
    End Sub

    ''' <summary>
    ''' Keeps chkPasillos in step with the lanes. The flag is set before changing chkPasillos, so
    ''' its handler does not re-check or uncheck every lane after a single lane changes.
    ''' </summary>
    Private Sub lvPasillos_ItemChecked(sender As Object, e As ItemCheckedEventArgs) Handles lvPasillos.ItemChecked
        If Not boolCargando Then
            Try
                If Not boolCargando Then
                    boolCargando = True
                    If AllLanActiveted() Then
                        chkPasillos.Checked = True
                    Else
                        chkPasillos.Checked = False
                    End If
                End If

            Catch ex As Exception
                CCLControls.CCLUtilidades.ShowError(ex)
            Finally
                boolCargando = False
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Metodo que valida si estan seleccionados todos los pasillos 
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function AllLanActiveted() As Boolean
        Try
            ' Compares the checked count with the total count. With an empty lane list, both are
            ' 0, so the function returns True.
            If lvPasillos.CheckedItems.Count = lvPasillos.Items.Count Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Function


End Class
