' Shows the locations assigned to one inventory task row as a paged, filterable list and lets the
' user add or delete them. Every reload goes through LoadLocationsByTaskId, which builds a
' semicolon-separated filter from the aisle, column, column-type, height and depth inputs. It then
' hands that filter, a zero-based skip and a page size to LoadLocations, which fills the list and
' refreshes the navigator. The skip, the page size and the total row count are form fields shared
' by the loader, the navigator and the paging buttons. A button changes the skip first and then
' reloads without resetting it.
Imports CCLControls.CCLUtilidades
Imports SWSecure
Public Class QueryInventoriesLocationsForm
  <System.ComponentModel.Description("Retorna la cantidad de registros a paginar")>
  <System.ComponentModel.Category("Behaivor")>
  <System.ComponentModel.DefaultValue(GetType(String), "")>
  Public ReadOnly Property DalvodexPaginacionCantidadRegistros() As Integer
    Get
      _PaginacionCantidadRegistros = 50

      If cmbPaginacionNumeroRegistros.Text.ToLower = "todos" Then
        ' Integer.MaxValue serves as the page size for "all rows", so every row fits on a single
        ' page.
        _PaginacionCantidadRegistros = Integer.MaxValue
      Else
        If IsNumeric(cmbPaginacionNumeroRegistros.Text) Then
          _PaginacionCantidadRegistros = CInt(cmbPaginacionNumeroRegistros.Text)
        End If
      End If

      Return _PaginacionCantidadRegistros
    End Get
  End Property

  ''' <summary>
  ''' Recupera el número del registro a donde tiene que moverse el cursor para iniciar la paginación del control
  ''' </summary>
  <System.ComponentModel.DefaultValue(GetType(String), "")>
  <System.ComponentModel.Category("Behaivor")>
  <System.ComponentModel.Description("Retorna el indice del registro inicial desde donde se va a empezar a paginar")>
  Default Public ReadOnly Property DalvodexPaginacionRegistroInicial(ByVal Initialize As Boolean) As Integer
    Get
      ' Passing True restarts paging at the first row. Filter changes use True, and the paging
      ' buttons use False to keep the skip they just set.
      Me._InitializeDatasource = Initialize

      If Initialize Then
        numPaginacionRegistroInicial = 0
      End If

      Return numPaginacionRegistroInicial
    End Get
  End Property
  Private service As IServiceMain
  Private _context As New InventoryContext
  Private inventariesDAO As TmtInventoriesDao = Nothing
  Private _ctx As SecurityContext = Nothing
  ''' <summary>
  ''' Stays True until the Load handler finishes, so cmbTipoColumna's SelectedIndexChanged cannot
  ''' reload while the combo is still being bound.
  ''' </summary>
  Private boolCargando As Boolean = True
  Private _Row As Data.DataRow = Nothing
  Private _InventarioCerrado As Boolean = False
  Private EstimatedRowCount As Integer = 0
  ''' <summary>
  ''' Holds whether the last key typed in the aisle or height box passed validation, and gates
  ''' reloads in the TextChanged handler.
  ''' </summary>
  Private boolCaracteresValidos As Boolean = True
  '---
  Private _PaginacionCantidadRegistros As Long = 50
  ''' <summary>
  ''' Zero-based index of the first row on the current page. It is sent as the skip and shown plus
  ''' one in the navigator.
  ''' </summary>
  Private numPaginacionRegistroInicial As Long = 0
  Private _InitializeDatasource As Boolean = False

  Public Sub New(ByRef context As InventoryContext, ByVal ctx As SecurityContext, ByVal Row As Data.DataRow, ByVal InventarioCerrado As Boolean)

    ' Llamada necesaria para el Diseñador.
    InitializeComponent()
    _context = context
    service = New ServiceMain
    _ctx = ctx

    _Row = Row

    inventariesDAO = New TmtInventoriesDao(_context)


    LblTitle.Text = "Detalle de Ubicaciones"
    Me.Text = "Detalle de Ubicaciones"
    _InventarioCerrado = InventarioCerrado
  End Sub

  Private Sub QueryInventoriesLocationsForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Try

      ' The page-size combo gets a selection before the first load, so
      ' DalvodexPaginacionCantidadRegistros has text to read.
      cmbPaginacionNumeroRegistros.SelectedIndex = 0

      'Cargamos los tipo de columna
      LoadTipoColumnas()
      lblDescripcionTarea.Text = _Row.Item("TSK_DESCRIPTION")
      ' For a closed inventory, the list itself is disabled, so the Delete key and the context
      ' menu cannot reach EliminarUbicaciones.
      If Me._InventarioCerrado Then
        btnAgregarUbicaciones.Enabled = False
        ListViewUbicacionesSt.Enabled = False
      Else
        btnAgregarUbicaciones.Enabled = True
      End If
      pnlUbicaciones.Enabled = True
      LoadLocationsByTaskId(True)
    Catch ex As Exception
      ShowError(ex)
    Finally
      boolCargando = False
    End Try
  End Sub

  Private Sub LoadTipoColumnas()
    Try
      Dim tabla As New DataTable
      tabla.Columns.Add("codigo", GetType(String))
      tabla.Columns.Add("descripcion", GetType(String))

      ' The empty code stands for all columns. LoadLocationsByTaskId leaves the type field blank
      ' when it sees an empty code.
      tabla.Rows.Add("", "TODAS")
      tabla.Rows.Add("P", "PAR")
      tabla.Rows.Add("I", "IMPAR")

      cmbTipoColumna.DisplayMember = "descripcion"
      cmbTipoColumna.ValueMember = "codigo"
      cmbTipoColumna.DataSource = tabla
    Catch ex As Exception
      Throw ex
    End Try
  End Sub

  Private Sub ListViewUbicacionesSt_KeyUp(ByVal sender As Object, ByVal e As Windows.Forms.KeyEventArgs) Handles ListViewUbicacionesSt.KeyUp
    Try
      If e.KeyCode = Windows.Forms.Keys.Delete Then
        EliminarUbicaciones()
      End If
    Catch ex As Exception
      ShowError(ex)
    End Try
  End Sub

  Private Sub ListViewUbicacionesSt_MouseClick(ByVal sender As Object, ByVal e As Windows.Forms.MouseEventArgs) Handles ListViewUbicacionesSt.MouseClick
    Try
      If e.Button = Windows.Forms.MouseButtons.Right Then
        If Me.ListViewUbicacionesSt.SelectedItems.Count > 0 Then
          Me.ContextMenuStripUbicaciones.Show(Me.ListViewUbicacionesSt, e.Location)
        End If
      End If
    Catch ex As Exception
      ShowError(ex)
    End Try
  End Sub

  Private Sub EliminarUbicaciones()
    Try
      If Me.ListViewUbicacionesSt.SelectedItems.Count > 0 Then
        Dim iPos As Integer
        Dim sLocationsToRemove As String = ""

        ' The confirmation defaults to the second button, so pressing Enter does not delete.
        If Confirmacion("Esta seguro que desea eliminar las ubicaciones seleccionadas", MessageBoxDefaultButton.Button2) Then
          ' Joins the Tag of each selected item, which is its LOCATION_ID, with commas and no
          ' trailing comma. For example, ids 7, 9 and 12 give "7,9,12".
          For iPos = 0 To Me.ListViewUbicacionesSt.SelectedItems.Count - 1
            If iPos < Me.ListViewUbicacionesSt.SelectedItems.Count - 1 Then
              sLocationsToRemove &= Me.ListViewUbicacionesSt.SelectedItems(iPos).Tag & ","
            Else
              sLocationsToRemove &= Me.ListViewUbicacionesSt.SelectedItems(iPos).Tag
            End If

          Next
          inventariesDAO.DeleteTasksLines(sLocationsToRemove, _ctx.UserName)
          ' Reloads from the first page, because the deleted rows shift the remaining ones.
          LoadLocationsByTaskId(True)
        End If
      End If

    Catch ex As Exception
      Throw ex
    End Try
  End Sub

  Private Sub LoadLocationsByTaskId(ByVal Initialize As Boolean)
    Try
      Me.Cursor = Cursors.WaitCursor
      ' The filter always has five fields in the order aisle;column;type;height;depth, and an
      ' empty input leaves its field blank. For example, aisle "A", column "10-" and type "P" give
      ' "A;10;P;;".
      Dim sLocations As String = String.Empty

      If Not String.IsNullOrEmpty(txtPasillo.Text) Then
        sLocations &= txtPasillo.Text
      End If
      sLocations &= ";"
      If Not String.IsNullOrEmpty(txtColumna.Text) Then
        ' Column text with a dash and nothing after the last dash, such as "10-", is cut to the
        ' part before the first dash ("10"). A complete range like "10-20" is sent as typed.
        If txtColumna.Text.Split("-").Length > 1 Then
          If (String.IsNullOrEmpty(txtColumna.Text.Split("-")(txtColumna.Text.Split("-").Length - 1))) Then
            sLocations &= txtColumna.Text.Split("-")(0)
          Else
            sLocations &= txtColumna.Text
          End If
        Else
          sLocations &= txtColumna.Text
        End If
      End If
      sLocations &= ";"
      If Not String.IsNullOrEmpty(cmbTipoColumna.SelectedValue) Then
        sLocations &= cmbTipoColumna.SelectedValue
      End If
      sLocations &= ";"
      If Not String.IsNullOrEmpty(txtAltura.Text) Then
        sLocations &= txtAltura.Text
      End If
      sLocations &= ";"
      If Not String.IsNullOrEmpty(txtProfundidad.Text) Then
        sLocations &= txtProfundidad.Text
      End If
      ' The task's INVT_ID and the current paging window are passed on.
      ' DalvodexPaginacionRegistroInicial(True) resets the skip to 0 before it is read.
      LoadLocations(_Row.Item("INVT_ID"), sLocations, "", Me.DalvodexPaginacionRegistroInicial(Initialize), Me.DalvodexPaginacionCantidadRegistros)
    Catch ex As Exception
      Throw ex
    Finally
      Me.Cursor = Cursors.Default
    End Try
  End Sub

  Private Sub LoadLocations(ByVal TaskId As Decimal, ByVal Locations As String, ByVal p_sort_expression As String, ByVal p_skip As Long, ByVal p_take As Long)
    Try
      ListViewUbicacionesSt.Items.Clear()
      ' EstimatedRowCount is handed to the DAO call together with the depot of the security
      ' context. The navigator then reads it as the total number of matching rows.
      Dim tabla As DataTable = inventariesDAO.sp_invt_task_locations(TaskId, _ctx.Depot.DPT_ID, Locations, EstimatedRowCount, p_sort_expression, p_skip, p_take)

      For Each fila As DataRow In tabla.Rows
        ' The item text is the location code and the Tag is its id, which EliminarUbicaciones
        ' later sends for deletion.
        ListViewUbicacionesSt.Items.Add(fila.Item("LOCATION_CODE").ToString).Tag = fila.Item("LOCATION_ID").ToString
      Next
      InitializeNavigator()
    Catch ex As Exception
      Throw ex
    End Try
    ' Counts only the items on the current page, not the total row count.
    LblStatusUbSel.Text = ListViewUbicacionesSt.Items.Count & " Ubicacion(es)"
  End Sub

  Private Sub btnAgregarUbicaciones_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAgregarUbicaciones.Click
    Try
      ' Opens the creation dialog for this task row and reloads from the first page only when it
      ' returns OK.
      Dim frm As New CreateInventoriesLocationsForm(_context, _ctx, _Row, 0, _Row.Item("INVT_ID"), True)
      If frm.ShowDialog = DialogResult.OK Then
        LoadLocationsByTaskId(True)
      End If
    Catch ex As Exception
      ShowError(ex)
    End Try
  End Sub

  Private Sub txtPasillo_KeyPress(ByVal sender As Object, ByVal e As Windows.Forms.KeyPressEventArgs) Handles txtPasillo.KeyPress
    Try
      ' Aisle and height keys go through the same character check with a different second
      ' argument. A rejected key is swallowed through e.Handled.
      If Util.ValidarCaracteresUbicacion(e.KeyChar, True) Then
        boolCaracteresValidos = True
      Else
        boolCaracteresValidos = False
        e.Handled = True
      End If
    Catch ex As Exception
      ShowError(ex)
    End Try
  End Sub

  Private Sub txtAltura_KeyPress(ByVal sender As Object, ByVal e As Windows.Forms.KeyPressEventArgs) Handles txtAltura.KeyPress
    Try
      If Util.ValidarCaracteresUbicacion(e.KeyChar, False) Then
        boolCaracteresValidos = True
      Else
        boolCaracteresValidos = False
        e.Handled = True
      End If
    Catch ex As Exception
      ShowError(ex)
    End Try
  End Sub

  Private Sub txtPasillo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPasillo.TextChanged, txtColumna.TextChanged, txtAltura.TextChanged, txtProfundidad.TextChanged
    Try
      ' Column and depth have no key validation, so their changes always reload. Aisle and height
      ' changes reload only while the last checked key was valid.
      If boolCaracteresValidos OrElse sender Is txtColumna OrElse sender Is txtProfundidad Then
        LoadLocationsByTaskId(True)
      End If
    Catch ex As Exception
      ShowError(ex)
    End Try
  End Sub

  Private Sub cmbTipoColumna_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTipoColumna.SelectedIndexChanged
    Try
      ' Skips the SelectedIndexChanged events raised while LoadTipoColumnas binds the data source
      ' during Load.
      If Not boolCargando Then
        LoadLocationsByTaskId(True)
      End If
    Catch ex As Exception
      ShowError(ex)
    End Try
  End Sub

  Private Sub MitEliminarUbicacion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MitEliminarUbicacion.Click
    Try
      EliminarUbicaciones()
    Catch ex As Exception
      ShowError(ex)
    End Try
  End Sub
  Private Sub InitializeNavigator()
    Try
      txtPaginacion.Text = String.Empty
      ' A zero row count disables refresh, first and last, because there is nothing to page
      ' through.
      btnActualizar.Enabled = (EstimatedRowCount <> 0)
      btnMoverItemPrevio.Enabled = (Me.numPaginacionRegistroInicial <> 0)
      btnMoverPrimerItem.Enabled = (EstimatedRowCount <> 0)
      btnMoverUltimoItem.Enabled = (EstimatedRowCount <> 0)
      ' Next is enabled only when rows remain beyond the current page. With 120 rows, a page of 50
      ' and a skip of 50, the sum 100 is below 120, so Next stays enabled.
      Dim cantidad As Long = numPaginacionRegistroInicial + _PaginacionCantidadRegistros

      btnMoverSiguienteItem.Enabled = EstimatedRowCount > cantidad

      If EstimatedRowCount >= 0 Then
        ' With no rows the range starts at the raw skip instead of skip plus one, so an empty
        ' result reads "0 al 0".
        If EstimatedRowCount = 0 Then
          txtPaginacion.Text = String.Format("{0} al {1}", numPaginacionRegistroInicial, Math.Min(numPaginacionRegistroInicial + _PaginacionCantidadRegistros, EstimatedRowCount), EstimatedRowCount)
        Else
          ' Shows the one-based range capped at the total. With a skip of 100, a page of 50 and
          ' 120 rows, it reads "101 al 120".
          txtPaginacion.Text = String.Format("{0} al {1}", numPaginacionRegistroInicial + 1, Math.Min(numPaginacionRegistroInicial + _PaginacionCantidadRegistros, EstimatedRowCount), EstimatedRowCount)
        End If
        lblContadorPaginacion.Text = "de " & EstimatedRowCount.ToString
      End If

      If cmbPaginacionNumeroRegistros.SelectedIndex = 2 Then ' = "Todos"
        btnMoverPrimerItem.Enabled = False
        btnMoverUltimoItem.Enabled = False
      End If
    Catch ex As Exception
      Throw ex
    End Try

  End Sub

  Private Sub btnMoverSiguienteItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoverSiguienteItem.Click
    Try
      ' When no next page exists, the button is disabled and the same page is reloaded.
      If numPaginacionRegistroInicial + _PaginacionCantidadRegistros < EstimatedRowCount Then
        numPaginacionRegistroInicial = numPaginacionRegistroInicial + _PaginacionCantidadRegistros
      Else
        btnMoverSiguienteItem.Enabled = False
      End If
      '--- Si el numero de registro inicial es menor o igual a 0 se deja estatico el inicio de los registros
      If numPaginacionRegistroInicial <= 0 Then
        numPaginacionRegistroInicial = 0
      End If
      numPaginacionRegistroInicial = numPaginacionRegistroInicial

      LoadLocationsByTaskId(False)
    Catch ex As Exception
      CCLControls.CCLUtilidades.ShowError(ex.Message)
    End Try
  End Sub

  Private Sub btnMoverItemPrevio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoverItemPrevio.Click
    Try
      ' A step that would go below zero clamps to the first page. For example, a skip of 30 with a
      ' page of 50 gives -20, which becomes 0.
      If (numPaginacionRegistroInicial - _PaginacionCantidadRegistros) >= 0 Then
        numPaginacionRegistroInicial = numPaginacionRegistroInicial - _PaginacionCantidadRegistros
      Else
        btnMoverItemPrevio.Enabled = False
        numPaginacionRegistroInicial = 0
      End If
      '--- Si el numero de registro inicial es menor o igual a 0 se deja estatico el inicio de los registros
      If numPaginacionRegistroInicial <= 0 Then
        numPaginacionRegistroInicial = 0
      End If
      numPaginacionRegistroInicial = numPaginacionRegistroInicial

      LoadLocationsByTaskId(False)
    Catch ex As Exception
      CCLControls.CCLUtilidades.ShowError(ex.Message)
    End Try
  End Sub

  Private Sub btnMoverPrimerItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoverPrimerItem.Click
    Try
      numPaginacionRegistroInicial = 0

      LoadLocationsByTaskId(False)
    Catch ex As Exception
      CCLControls.CCLUtilidades.ShowError(ex.Message)
    End Try
  End Sub

  Private Sub btnMoverUltimoItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoverUltimoItem.Click
    Try
      ' The last page starts page-size rows before the end, not at a page boundary. With 120 rows
      ' and a page of 50, it starts at 70 and shows rows 71 to 120.
      numPaginacionRegistroInicial = EstimatedRowCount - _PaginacionCantidadRegistros
      ' When the total is smaller than one page, the start would be negative, so it is clamped to
      ' 0.
      If numPaginacionRegistroInicial <= 0 Then
        numPaginacionRegistroInicial = 0
      End If

      LoadLocationsByTaskId(False)
    Catch ex As Exception
      CCLControls.CCLUtilidades.ShowError(ex.Message)
    End Try
  End Sub

  Private Sub btnActualizar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnActualizar.Click
    Try
      ' Keeps the current skip and filter and only re-queries, so rows changed elsewhere show up
      ' on the same page.
      LoadLocationsByTaskId(False)
    Catch ex As Exception
      ShowError(ex)
    End Try
  End Sub

  Private Sub btnRestablecer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRestablecer.Click
    Try
      ' Clearing each box can already fire TextChanged reloads. The final call makes sure one
      ' reload runs from the first page with all filters empty.
      txtAltura.Text = String.Empty
      txtPasillo.Text = String.Empty
      txtColumna.Text = String.Empty
      txtProfundidad.Text = String.Empty
      cmbTipoColumna.SelectedIndex = 0
      LoadLocationsByTaskId(True)
    Catch ex As Exception
      ShowError(ex)
    End Try
  End Sub

  ''' <summary>
  ''' Names the page-size choices by position. Index 2 is the one InitializeNavigator treats as all
  ''' rows, where first and last are disabled.
  ''' </summary>
  Public Enum TipoPaginacion
    Cincuenta = 0
    Cien = 1
    Todos = 2
  End Enum
End Class
