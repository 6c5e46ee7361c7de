' Stand-in for CCLDatagridControl, the data-grid user control of the maker's grid control library
' (CCLControls), which can't be had. Built on a DataGridView: a toolbar (add, edit, delete, export
' and the form's own buttons), the grid, a pager, and a context menu for the form's items. The
' members are those the forms of PRIVEREL use; this file holds the nested enums, the events, the
' designer properties and the toolbar and menu. Columns, data, paging, sorting, selection, editing
' and export are in the other CCLDatagridControl.*.vb files.
<DefaultEvent("CCLConsultarDatos")>
Partial Public Class CCLDatagridControl
    Inherits UserControl

#Region "Enums (the forms use different words for the same setting; see the groups)"

    ''' <summary>How the grid gets its rows. SinPaginacion and SoloLecturaOfflineOnline hold every
    ''' row at once (no pager, sorted here); every other value pages through the form
    ''' (CCLConsultarDatos with the start record, page size and sort).</summary>
    Public Enum TipoDeAccesoADatos
        SinPaginacion = 0
        SegunPaginacion = 1
        ModoPaginado = 2
        xLotes = 3
        LecturaOfflineYOnline = 4
        Dalvodex = 5
        AccesoPorStoredProcedure = 6
        Consultar = 7
        DataSet = 8
        ControlCCLDatagridControl = 9
        Consulta = 10
        SoloLecturaOfflineOnline = 11
    End Enum

    ''' <summary>Kept with the grid. Which data fields become columns is decided by the columns the
    ''' form declares: with none, every field is shown; otherwise the other fields stay hidden.</summary>
    Public Enum TipoAdicionColumnas
        Ninguna = 0
        NoAdicion = 1
        Todas = 2
        RestarColumnasDesdeUltimaColumnaInicio = 3
        xFinal = 4
        SiempreAdicionar = 5
        Tabla = 6
        Visible = 7
        AlFinal = 8
        ConLlaverizacionCabeceraRegistros = 9
        Solo_Columnas_no_visibles = 10
        Ningina = 11
    End Enum

    ''' <summary>SinAdicion hides the add button; every other value lets it raise CCLAgregarClick
    ''' and CCLAbrirFormularioDeAdicion (the form does the adding).</summary>
    Public Enum TipoAdicion
        SinAdicion = 0
        FilaSimple = 1
        xPagina = 2
        AdicionarEEditar = 3
        ModoBloqueoPessimistaFilas_Pessimista = 4
        Formulario = 5
        Popup = 6
        RecibirParametros = 7
        FormularioEnFrame = 8
        FormularioExterno = 9
        Directa = 10
    End Enum

    ''' <summary>SinEdicion makes the whole grid read-only and hides the edit button; with every
    ''' other value the edit button raises CCLEditarClick and CCLAbrirFormularioDeEdicion, and the
    ''' columns not declared read-only are edited in the grid.</summary>
    Public Enum TipoEdicion
        SinEdicion = 0
        EnGrilla = 1
        xPagina = 2
        EditarElemento = 3
        EdicionEnFormulario = 4
        ModoBloqueoPessimistaFilas_Pessimista = 5
        Formulario = 6
        EnLaMismaGrilla = 7
        RecibirParametros = 8
        Display = 9
        FormularioExterno = 10
        Modal = 11
    End Enum

    ''' <summary>Kept with the grid (TipoModificacionActual).</summary>
    Public Enum TipoDeModificacionActual
        SinModificaciones = 0
        SoloLectura = 1
        Paginacion = 2
        Modificando = 3
        xLote = 4
        TextoArealblControles = 5
        MostrarTodos = 6
        MostrandoDatos = 7
        TodosLosCampos = 8
        Asignada = 9
    End Enum

    ''' <summary>Tag of every toolbar button and menu item a form adds.</summary>
    Public Enum TipoBoton
        DalvodexCustom = 1
    End Enum

#End Region

#Region "Events"

    ''' <summary>The grid needs its rows again (another page, another sort, refresh): the form
    ''' reloads with CCLPaginacionRegistroInicial(False), CCLPaginacionCantidadRegistros and
    ''' CCLOrdenamiento.</summary>
    Public Event CCLConsultarDatos(dtgControl As CCLDatagridControl)
    Public Event CCLClickBotones(NombreBoton As String, Row As DataRow, CurrentCell As DataGridViewCell, DatosSeleccionados As DatagridControlDataSet.DatosDataTable)
    Public Event CCLClickBotonesMenuItems(Sender As Object, NombreBoton As String, Row As DataRow, CurrentCell As DataGridViewCell, DatosSeleccionados As DataTable)
    Public Event CCLAbriendoMenu(sender As Object, e As CancelEventArgs, Row As DataRow)
    Public Event CCLBackgroundWorkerRunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs)
    Public Event CCLEliminarFila(Row As DataRow, CurrentCell As DataGridViewCell)
    Public Event CCLAbrirFormularioDeAdicion()
    Public Event CCLAbrirFormularioDeEdicion(Row As DataRow, CurrentCell As DataGridViewCell)
    Public Event CCLCeldaModificada(Row As DataRow, sender As Object, e As DataGridViewCellEventArgs, RowState As DataRowState, NombreColumna As String, TipoAccesoDatos As TipoDeAccesoADatos, ByRef CeldaConError As Boolean, ByRef MensajeError As String)
    Public Event CCLFilaModificada(Row As Object, sender As Object, e As DataGridViewCellEventArgs)
    Public Event CCLValidarCelda(Row As Object, sender As Object, e As DataGridViewCellValidatingEventArgs)
    Public Event CCLAgregarClick(sender As Object, e As EventArgs)
    Public Event CCLEditarClick(sender As Object, e As EventArgs)

#End Region

#Region "Parts"

    Private ReadOnly _grilla As CCLDataGridView
    Private ReadOnly _barra As ToolStrip
    Private ReadOnly _paginador As ToolStrip
    Private ReadOnly _menu As ContextMenuStrip
    Private ReadOnly _datos As New DatagridControlDataSet()

    Private ReadOnly _btnAgregar As New ToolStripButton("Agregar") With {.Name = "CCLAgregar"}
    Private ReadOnly _btnEditar As New ToolStripButton("Editar") With {.Name = "CCLEditar"}
    Private ReadOnly _btnEliminar As New ToolStripButton("Eliminar") With {.Name = "CCLEliminar"}
    Private ReadOnly _btnExportar As New ToolStripButton("Exportar") With {.Name = "CCLExportar"}
    Private ReadOnly _btnFiltros As New ToolStripButton("Filtros") With {.Name = "CCLFiltros", .CheckOnClick = True, .Checked = True}
    Private ReadOnly _sepBotones As New ToolStripSeparator() With {.Name = "CCLSeparador"}

    Public Sub New()
        SetStyle(ControlStyles.SupportsTransparentBackColor, True)
        _grilla = New Global.CCLControls.CCLDataGridView() With {
            .Name = "CCLDataGridView", .Dock = DockStyle.Fill, .AutoGenerateColumns = False,
            .AllowUserToAddRows = False, .AllowUserToDeleteRows = False, .AllowUserToResizeRows = False,
            .RowHeadersWidth = 24, .BackgroundColor = SystemColors.Window,
            .EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2, .SelectionMode = DataGridViewSelectionMode.FullRowSelect,
            .MultiSelect = False}
        _barra = New ToolStrip() With {.Name = "CCLToolBarr", .Dock = DockStyle.Top, .GripStyle = ToolStripGripStyle.Hidden}
        _paginador = New ToolStrip() With {.Name = "CCLPaginador", .Dock = DockStyle.Bottom, .GripStyle = ToolStripGripStyle.Hidden}
        _menu = New ContextMenuStrip() With {.Name = "CCLMenu"}

        For Each b As ToolStripButton In {_btnAgregar, _btnEditar, _btnEliminar, _btnExportar, _btnFiltros}
            b.DisplayStyle = ToolStripItemDisplayStyle.Text
        Next
        _btnFiltros.Visible = False
        _barra.Items.AddRange(New ToolStripItem() {_btnAgregar, _btnEditar, _btnEliminar, _btnExportar, _btnFiltros, _sepBotones})
        CrearPaginador()

        _grilla.ContextMenuStrip = _menu
        Controls.Add(_grilla)
        Controls.Add(_paginador)
        Controls.Add(_barra)
        _grilla.DataSource = New DataView(_datos.Datos)

        AddHandler _btnAgregar.Click, AddressOf BotonAgregar_Click
        AddHandler _btnEditar.Click, AddressOf BotonEditar_Click
        AddHandler _btnEliminar.Click, AddressOf BotonEliminar_Click
        AddHandler _btnExportar.Click, AddressOf BotonExportar_Click
        AddHandler _btnFiltros.Click, AddressOf BotonFiltros_Click
        AddHandler _menu.Opening, AddressOf Menu_Opening
        AddHandler _grilla.CellMouseDown, AddressOf Grilla_CellMouseDown
        AddHandler _grilla.CellDoubleClick, AddressOf Grilla_CellDoubleClick
        AddHandler _grilla.ColumnHeaderMouseClick, AddressOf Grilla_ColumnHeaderMouseClick
        AddHandler _grilla.CellBeginEdit, AddressOf Grilla_CellBeginEdit
        AddHandler _grilla.CellEndEdit, AddressOf Grilla_CellEndEdit
        AddHandler _grilla.CellValidating, AddressOf Grilla_CellValidating
        AddHandler _grilla.CellValueChanged, AddressOf Grilla_CellValueChanged
        AddHandler _grilla.CurrentCellChanged, AddressOf Grilla_CurrentCellChanged
        AddHandler _grilla.DataError, AddressOf Grilla_DataError
        AddHandler _grilla.DragEnter, Sub(s, e) OnDragEnter(e)
        AddHandler _grilla.DragOver, Sub(s, e) OnDragOver(e)
        AddHandler _grilla.DragDrop, Sub(s, e) OnDragDrop(e)
        AddHandler _grilla.DragLeave, Sub(s, e) OnDragLeave(e)
        ActualizarBotones()
        ActualizarPaginador()
    End Sub

    ''' <summary>The inner grid.</summary>
    Public ReadOnly Property CCLDataGridView As CCLDataGridView
        Get
            Return _grilla
        End Get
    End Property

    ''' <summary>The toolbar; the form's buttons are found by the name they were added with.</summary>
    Public ReadOnly Property CCLToolBarr As ToolStrip
        Get
            Return _barra
        End Get
    End Property

    ''' <summary>The grid's context menu; it holds the items the form added (AgregarItemMenu).</summary>
    Public ReadOnly Property CCLMenu As ContextMenuStrip
        Get
            Return _menu
        End Get
    End Property

    Public ReadOnly Property CCLBotonAgregar As ToolStripButton
        Get
            Return _btnAgregar
        End Get
    End Property

    Public ReadOnly Property CCLBotonEditar As ToolStripButton
        Get
            Return _btnEditar
        End Get
    End Property

    Public ReadOnly Property CCLBotonEliminar As ToolStripButton
        Get
            Return _btnEliminar
        End Get
    End Property

    ''' <summary>The rows the grid holds (CCLDatos.Datos).</summary>
    Public ReadOnly Property CCLDatos As DatagridControlDataSet
        Get
            Return _datos
        End Get
    End Property

    ''' <summary>Drops on the grid reach the control's own DragEnter/DragDrop.</summary>
    Public Overrides Property AllowDrop As Boolean
        Get
            Return MyBase.AllowDrop
        End Get
        Set(value As Boolean)
            MyBase.AllowDrop = value
            _grilla.AllowDrop = value
        End Set
    End Property

#End Region

#Region "Designer properties"

    Private _permiteAgregar As Boolean = True
    Private _permiteEditar As Boolean = True
    Private _permiteEliminar As Boolean = True
    Private _permiteExportar As Boolean = True
    Private _permiteExportarExcel As Boolean = True
    Private _tipoAdicion As TipoAdicion = TipoAdicion.FilaSimple
    Private _tipoEdicion As TipoEdicion = TipoEdicion.EnGrilla
    Private _modo As TipoDeAccesoADatos = TipoDeAccesoADatos.SegunPaginacion
    Private _panelEncabezado As Panel
    Private _panelEncabezadoVisible As Boolean = True
    Private _colorEdicion As Color = Color.Empty
    Private _colorSoloLectura As Color = Color.Empty
    Private _colorFondoTotales As Color = Color.Empty
    Private _colorLetraTotales As Color = Color.Empty
    Private _filtro As String = ""

    Public Property CCLPermiteAgregar As Boolean
        Get
            Return _permiteAgregar
        End Get
        Set(value As Boolean)
            _permiteAgregar = value
            ActualizarBotones()
        End Set
    End Property

    Public Property CCLPermiteEditar As Boolean
        Get
            Return _permiteEditar
        End Get
        Set(value As Boolean)
            _permiteEditar = value
            ActualizarBotones()
        End Set
    End Property

    Public Property CCLPermiteEliminar As Boolean
        Get
            Return _permiteEliminar
        End Get
        Set(value As Boolean)
            _permiteEliminar = value
            ActualizarBotones()
        End Set
    End Property

    ''' <summary>Offers export of the grid's rows as a text (CSV) file.</summary>
    Public Property CCLPermiteExportar As Boolean
        Get
            Return _permiteExportar
        End Get
        Set(value As Boolean)
            _permiteExportar = value
            ActualizarBotones()
        End Set
    End Property

    ''' <summary>Offers export of the grid's rows as a spreadsheet (XML Spreadsheet 2003).</summary>
    Public Property CCLPermiteExportarExcel As Boolean
        Get
            Return _permiteExportarExcel
        End Get
        Set(value As Boolean)
            _permiteExportarExcel = value
            ActualizarBotones()
        End Set
    End Property

    ''' <summary>Opens the exported file once written.</summary>
    Public Property CCLVisualizarArchivoDeExcel As Boolean = True

    Public Property CCLTipoDeAdicion As TipoAdicion
        Get
            Return _tipoAdicion
        End Get
        Set(value As TipoAdicion)
            _tipoAdicion = value
            ActualizarBotones()
        End Set
    End Property

    Public Property CCLTipoDeEdicion As TipoEdicion
        Get
            Return _tipoEdicion
        End Get
        Set(value As TipoEdicion)
            _tipoEdicion = value
            ActualizarBotones()
            AplicarSoloLectura()
        End Set
    End Property

    Public Property CCLModoDeAccesoADatos As TipoDeAccesoADatos
        Get
            Return _modo
        End Get
        Set(value As TipoDeAccesoADatos)
            _modo = value
            ActualizarPaginador()
        End Set
    End Property

    Public Property CCLTipoAdicionColumnas As TipoAdicionColumnas = TipoAdicionColumnas.Todas
    Public Property TipoModificacionActual As TipoDeModificacionActual

    Public Property CCLTituloAgregar As String
        Get
            Return _btnAgregar.Text
        End Get
        Set(value As String)
            _btnAgregar.Text = value
        End Set
    End Property

    Public Property CCLTituloEdicion As String
        Get
            Return _btnEditar.Text
        End Get
        Set(value As String)
            _btnEditar.Text = value
        End Set
    End Property

    Public Property CCLTituloEliminar As String
        Get
            Return _btnEliminar.Text
        End Get
        Set(value As String)
            _btnEliminar.Text = value
        End Set
    End Property

    ''' <summary>Kept with the grid.</summary>
    Public Property CCLTituloVer As String = "Ver"

    Public Property CCLSeleccionMultiple As Boolean
        Get
            Return _grilla.MultiSelect
        End Get
        Set(value As Boolean)
            _grilla.MultiSelect = value
        End Set
    End Property

    Public Property CCLTipoSeleccion As DataGridViewSelectionMode
        Get
            Return _grilla.SelectionMode
        End Get
        Set(value As DataGridViewSelectionMode)
            _grilla.SelectionMode = value
        End Set
    End Property

    Public Property CCLPermiteCambiarTamanoFila As Boolean
        Get
            Return _grilla.AllowUserToResizeRows
        End Get
        Set(value As Boolean)
            _grilla.AllowUserToResizeRows = value
        End Set
    End Property

    Public Property CCLAvanzarConEnterEnGrilla As Boolean
        Get
            Return _grilla.AvanzarConEnter
        End Get
        Set(value As Boolean)
            _grilla.AvanzarConEnter = value
        End Set
    End Property

    ''' <summary>A double click on a row that can't be edited in place acts as the edit button.</summary>
    Public Property CCLEditarConDobleClic As Boolean = True

    ''' <summary>Back colour of the cells edited in the grid.</summary>
    Public Property CCLColorGrillaEdicion As Color
        Get
            Return _colorEdicion
        End Get
        Set(value As Color)
            _colorEdicion = value
            AplicarSoloLectura()
        End Set
    End Property

    ''' <summary>Back colour of the read-only cells.</summary>
    Public Property CCLColorGrillaSoloLectura As Color
        Get
            Return _colorSoloLectura
        End Get
        Set(value As Color)
            _colorSoloLectura = value
            AplicarSoloLectura()
        End Set
    End Property

    ''' <summary>Back colour of the pager's record total.</summary>
    Public Property CCLColorFondoTotales As Color
        Get
            Return _colorFondoTotales
        End Get
        Set(value As Color)
            _colorFondoTotales = value
            ActualizarPaginador()
        End Set
    End Property

    ''' <summary>Text colour of the pager's record total.</summary>
    Public Property CCLColorLetraTotales As Color
        Get
            Return _colorLetraTotales
        End Get
        Set(value As Color)
            _colorLetraTotales = value
            ActualizarPaginador()
        End Set
    End Property

    ''' <summary>The form's search panel: the toolbar's Filtros button shows and hides it.</summary>
    Public Property CCLPanelEncabezado As Panel
        Get
            Return _panelEncabezado
        End Get
        Set(value As Panel)
            _panelEncabezado = value
            ActualizarBotones()
        End Set
    End Property

    ''' <summary>Offers the Filtros button for CCLPanelEncabezado.</summary>
    Public Property CCLPanelEncabezadoVisible As Boolean
        Get
            Return _panelEncabezadoVisible
        End Get
        Set(value As Boolean)
            _panelEncabezadoVisible = value
            ActualizarBotones()
        End Set
    End Property

    ''' <summary>Row filter (DataView expression) over the rows the grid holds; "True" shows all.</summary>
    Public Property Filtro As String
        Get
            Return _filtro
        End Get
        Set(value As String)
            _filtro = value
            AplicarVista()
        End Set
    End Property

    ''' <summary>When True, the columns made from the data (not declared) are rebuilt at every load;
    ''' otherwise they are made once and keep the changes of ModificarColumna.</summary>
    Public Property CCLReInicializarColumnasAlRefrescar As Boolean

    ''' <summary>Default sort column while the user has chosen none and the form gives no default.</summary>
    Public Property CCLOrdenamientoColumna As String = ""

    ''' <summary>Total number of rows of the query (not of the page), given with DataSource.</summary>
    Public Property CantidadTotalFilasEstimadas As Long

    ''' <summary>Outcome of the last CCLCeldaModificada: True when the form rejected the edit, with
    ''' MensajeError as the reason (shown on the cell).</summary>
    Public Property CeldaConError As Boolean
    Public Property MensajeError As String = ""

    ''' <summary>True while the grid hands an edit to the form (CCLCeldaModificada, CCLFilaModificada).</summary>
    Public Property ConfimandoCambios As Boolean

    ' Set by the designers and kept with the grid; no behaviour of PRIVEREL depends on them.
    Public Property CCLContexto As Object
    Public Property CCLLayoutType As Object
    Public Property CCLOrdenamientoById As String = ""
    Public Property CCLHabilitarAgrupacion As Boolean
    Public Property CCLPermiteGrafico As Boolean
    Public Property CCLPermiteVisualizarColumnas As Boolean
    Public Property CCLPermiteVisualizarOrdenamiento As Boolean
    Public Property CCLPermiteVisualizarVer As Boolean
    Public Property CCLVerColumnasCantidadMaxima As Integer = 10
    Public Property CCLverColumnasVisualizarTodas As Boolean

#End Region

#Region "Toolbar and menu"

    Private Function AgregarPermitido() As Boolean
        Return _permiteAgregar AndAlso _tipoAdicion <> TipoAdicion.SinAdicion
    End Function

    Private Function EditarPermitido() As Boolean
        Return _permiteEditar AndAlso _tipoEdicion <> TipoEdicion.SinEdicion
    End Function

    Private Sub ActualizarBotones()
        _btnAgregar.Visible = AgregarPermitido()
        _btnEditar.Visible = EditarPermitido()
        _btnEliminar.Visible = _permiteEliminar
        _btnExportar.Visible = _permiteExportar OrElse _permiteExportarExcel
        _btnFiltros.Visible = _panelEncabezado IsNot Nothing AndAlso _panelEncabezadoVisible
    End Sub

    ''' <summary>The row the user is on, or Nothing.</summary>
    Private Function FilaActual() As DataRow
        Dim fila As DataGridViewRow = _grilla.CurrentRow
        If fila Is Nothing OrElse fila.IsNewRow Then Return Nothing
        Dim vista As DataRowView = TryCast(fila.DataBoundItem, DataRowView)
        If vista Is Nothing Then Return Nothing
        Return vista.Row
    End Function

    Private Sub BotonAgregar_Click(sender As Object, e As EventArgs)
        RaiseEvent CCLAgregarClick(sender, e)
        RaiseEvent CCLAbrirFormularioDeAdicion()
    End Sub

    Private Sub BotonEditar_Click(sender As Object, e As EventArgs)
        RaiseEvent CCLEditarClick(sender, e)
        Dim fila As DataRow = FilaActual()
        If fila IsNot Nothing Then RaiseEvent CCLAbrirFormularioDeEdicion(fila, _grilla.CurrentCell)
    End Sub

    Private Sub BotonEliminar_Click(sender As Object, e As EventArgs)
        Dim fila As DataRow = FilaActual()
        If fila IsNot Nothing Then RaiseEvent CCLEliminarFila(fila, _grilla.CurrentCell)
    End Sub

    Private Sub BotonFiltros_Click(sender As Object, e As EventArgs)
        If _panelEncabezado IsNot Nothing Then _panelEncabezado.Visible = _btnFiltros.Checked
    End Sub

    Private Sub BotonPersonalizado_Click(sender As Object, e As EventArgs)
        RaiseEvent CCLClickBotones(CType(sender, ToolStripItem).Name, FilaActual(), _grilla.CurrentCell, CCLDatosSeleccionados)
    End Sub

    Private Sub ItemMenu_Click(sender As Object, e As EventArgs)
        Dim item As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        If item.HasDropDownItems Then Return
        RaiseEvent CCLClickBotonesMenuItems(item, item.Name, FilaActual(), _grilla.CurrentCell, CCLDatosSeleccionados)
    End Sub

    Private Shared Sub PonerImagen(item As ToolStripItem, texto As String, imagen As Image, conTexto As Boolean)
        item.Text = texto
        item.ToolTipText = texto
        item.Image = imagen
        If imagen Is Nothing Then
            item.DisplayStyle = ToolStripItemDisplayStyle.Text
        ElseIf conTexto Then
            item.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
        Else
            item.DisplayStyle = ToolStripItemDisplayStyle.Image
        End If
    End Sub

    ''' <summary>Adds a toolbar button named Nombre; a click raises CCLClickBotones(Nombre, ...).
    ''' MostrarTexto shows the text beside the image. Adding a name again only updates it.</summary>
    Public Sub AgregarBoton(Nombre As String, Texto As String, Imagen As Image, MostrarTexto As Boolean)
        Dim boton As ToolStripItem = _barra.Items(Nombre)
        If boton Is Nothing Then
            boton = New ToolStripButton() With {.Name = Nombre, .Tag = TipoBoton.DalvodexCustom}
            AddHandler boton.Click, AddressOf BotonPersonalizado_Click
            _barra.Items.Add(boton)
        End If
        PonerImagen(boton, Texto, Imagen, MostrarTexto)
    End Sub

    ''' <summary>Adds a drop-down toolbar button named Nombre; its entries come with the other overload.</summary>
    Public Sub AgregarBotonDesplegable(Nombre As String, Texto As String, Imagen As Image)
        Dim boton As ToolStripItem = _barra.Items(Nombre)
        If boton Is Nothing Then
            boton = New ToolStripDropDownButton() With {.Name = Nombre, .Tag = TipoBoton.DalvodexCustom}
            _barra.Items.Add(boton)
        End If
        PonerImagen(boton, Texto, Imagen, True)
    End Sub

    ''' <summary>Adds entry Nombre to the drop-down button Padre; a click raises CCLClickBotones(Nombre, ...).</summary>
    Public Sub AgregarBotonDesplegable(Padre As String, Nombre As String, Texto As String, Imagen As Image)
        Dim boton As ToolStripDropDownItem = TryCast(_barra.Items(Padre), ToolStripDropDownItem)
        If boton Is Nothing Then Throw New ArgumentException("No existe el botón desplegable '" & Padre & "'.", "Padre")
        Dim item As ToolStripItem = boton.DropDownItems(Nombre)
        If item Is Nothing Then
            item = New ToolStripMenuItem() With {.Name = Nombre, .Tag = TipoBoton.DalvodexCustom}
            AddHandler item.Click, AddressOf BotonPersonalizado_Click
            boton.DropDownItems.Add(item)
        End If
        PonerImagen(item, Texto, Imagen, True)
    End Sub

    ''' <summary>Adds a context-menu item named Nombre; a click raises CCLClickBotonesMenuItems(item,
    ''' Nombre, ...). Adding a name again only updates it.</summary>
    Public Sub AgregarItemMenu(Nombre As String, Texto As String, Imagen As Image, Marcado As Boolean)
        Dim item As ToolStripMenuItem = TryCast(_menu.Items(Nombre), ToolStripMenuItem)
        If item Is Nothing Then
            item = New ToolStripMenuItem() With {.Name = Nombre, .Tag = TipoBoton.DalvodexCustom}
            AddHandler item.Click, AddressOf ItemMenu_Click
            _menu.Items.Add(item)
        End If
        item.Text = Texto
        item.Image = Imagen
        item.Checked = Marcado
    End Sub

    ''' <summary>Adds item Nombre under the menu item Padre.</summary>
    Public Sub AgregarItemMenu(Padre As String, Nombre As String, Texto As String, Imagen As Image, Marcado As Boolean)
        Dim padreItem As ToolStripMenuItem = TryCast(_menu.Items(Padre), ToolStripMenuItem)
        If padreItem Is Nothing Then Throw New ArgumentException("No existe el elemento de menú '" & Padre & "'.", "Padre")
        Dim item As ToolStripMenuItem = TryCast(padreItem.DropDownItems(Nombre), ToolStripMenuItem)
        If item Is Nothing Then
            item = New ToolStripMenuItem() With {.Name = Nombre, .Tag = TipoBoton.DalvodexCustom}
            AddHandler item.Click, AddressOf ItemMenu_Click
            padreItem.DropDownItems.Add(item)
        End If
        item.Text = Texto
        item.Image = Imagen
        item.Checked = Marcado
    End Sub

    Private Sub Menu_Opening(sender As Object, e As CancelEventArgs)
        If _menu.Items.Count = 0 Then
            e.Cancel = True
            Return
        End If
        RaiseEvent CCLAbriendoMenu(sender, e, FilaActual())
    End Sub

    ''' <summary>A right click puts the user on the row under the pointer before the menu opens.</summary>
    Private Sub Grilla_CellMouseDown(sender As Object, e As DataGridViewCellMouseEventArgs)
        If e.Button <> MouseButtons.Right OrElse e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Return
        Dim celda As DataGridViewCell = _grilla.Rows(e.RowIndex).Cells(e.ColumnIndex)
        If Not celda.Visible Then Return
        If Not _grilla.Rows(e.RowIndex).Selected AndAlso Not celda.Selected Then _grilla.ClearSelection()
        _grilla.CurrentCell = celda
        If _grilla.SelectionMode = DataGridViewSelectionMode.FullRowSelect Then
            _grilla.Rows(e.RowIndex).Selected = True
        Else
            celda.Selected = True
        End If
    End Sub

    Private Sub Grilla_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs)
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Return
        Dim celda As DataGridViewCell = _grilla.Rows(e.RowIndex).Cells(e.ColumnIndex)
        If Not _grilla.ReadOnly AndAlso Not celda.ReadOnly Then
            _grilla.CurrentCell = celda
            _grilla.BeginEdit(True)
        ElseIf CCLEditarConDobleClic AndAlso EditarPermitido() AndAlso _btnEditar.Enabled Then
            BotonEditar_Click(_btnEditar, EventArgs.Empty)
        End If
    End Sub

#End Region

End Class
