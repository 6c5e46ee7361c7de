Partial Class QueryInventoriesCountsForm_Mod
    Inherits System.Windows.Forms.Form
    Implements CCLControls.CCLIDatagridControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim TreeNode14 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("USUARIOS")
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(QueryInventoriesCountsForm_Mod))
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnCloseInventory = New System.Windows.Forms.Button()
        Me.BtnClose = New System.Windows.Forms.Button()
        Me.LblTitle = New System.Windows.Forms.Label()
        Me.pnlDetalle = New System.Windows.Forms.Panel()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tpTareas = New System.Windows.Forms.TabPage()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.tpConteo = New System.Windows.Forms.TabPage()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.TreeViewGruposTarea = New System.Windows.Forms.TreeView()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DatagridControlCCLTareas = New CCLControls.CCLDatagridControl()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtConteoS1 = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tpReconteo = New System.Windows.Forms.TabPage()
        Me.DatagridControlCCLReconteo = New CCLControls.CCLDatagridControl()
        Me.tpResultados2 = New System.Windows.Forms.TabPage()
        Me.DatagridControlCCL2 = New CCLControls.CCLDatagridControl()
        Me.tpResultados = New System.Windows.Forms.TabPage()
        Me.DatagridControlCCL1 = New CCLControls.CCLDatagridControl()
        Me.tpIndicadores = New System.Windows.Forms.TabPage()
        Me.pnlPruebaIndicadores = New System.Windows.Forms.Panel()
        Me.IndicadorPanelControl1 = New CCLControls.CCLIndicatorPanelControl()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.btnActualizar = New System.Windows.Forms.ToolStripButton()
        Me.tpCerrarInventario = New System.Windows.Forms.TabPage()
        Me.pnlSettingTypes = New System.Windows.Forms.Panel()
        Me.tpInventario = New System.Windows.Forms.TabPage()
        Me.DatagridControlCCLInventario = New CCLControls.CCLDatagridControl()
        Me.ImageListLarge2 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageListLarge = New System.Windows.Forms.ImageList(Me.components)
        Me.ContextMenuStripUbicaciones = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MitEliminarUbicacion = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AdicionarGrupoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.G1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CMStripOTsRefresh = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ActualizarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStripOT = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ImprimirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.EliminarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ActivarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CerrarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TlsMenuUsers = New System.Windows.Forms.ToolStripMenuItem()
        Me.TlsAssingUsers = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlsTaskPriority = New System.Windows.Forms.ToolStripMenuItem()
        Me.TlsMenuItemIncrement = New System.Windows.Forms.ToolStripMenuItem()
        Me.TlsMenuItemDecrement = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlsEnabledTask = New System.Windows.Forms.ToolStripMenuItem()
        Me.TlsCompleteTask = New System.Windows.Forms.ToolStripMenuItem()
        Me.TlsCancelTasks = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlsAddOrder = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.tpInventarioResultado = New System.Windows.Forms.TabPage()
        Me.DatagridControlCCLInventarioResultado = New CCLControls.CCLDatagridControl()
        Me.Panel2.SuspendLayout()
        Me.pnlDetalle.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.tpTareas.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.tpConteo.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.TxtConteoS1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpReconteo.SuspendLayout()
        Me.tpResultados2.SuspendLayout()
        Me.tpResultados.SuspendLayout()
        Me.tpIndicadores.SuspendLayout()
        Me.pnlPruebaIndicadores.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.tpCerrarInventario.SuspendLayout()
        Me.tpInventario.SuspendLayout()
        Me.ContextMenuStripUbicaciones.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.CMStripOTsRefresh.SuspendLayout()
        Me.ContextMenuStripOT.SuspendLayout()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.tpInventarioResultado.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.btnCloseInventory)
        Me.Panel2.Controls.Add(Me.BtnClose)
        Me.Panel2.Controls.Add(Me.LblTitle)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(948, 26)
        Me.Panel2.TabIndex = 20
        '
        'btnCloseInventory
        '
        Me.btnCloseInventory.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnCloseInventory.Location = New System.Drawing.Point(779, 0)
        Me.btnCloseInventory.Name = "btnCloseInventory"
        Me.btnCloseInventory.Size = New System.Drawing.Size(110, 26)
        Me.btnCloseInventory.TabIndex = 25
        Me.btnCloseInventory.Text = "Cierre de Inventario"
        Me.btnCloseInventory.UseVisualStyleBackColor = True
        '
        'BtnClose
        '
        Me.BtnClose.Dock = System.Windows.Forms.DockStyle.Right
        Me.BtnClose.Location = New System.Drawing.Point(889, 0)
        Me.BtnClose.Name = "BtnClose"
        Me.BtnClose.Size = New System.Drawing.Size(59, 26)
        Me.BtnClose.TabIndex = 24
        Me.BtnClose.Text = "Cerrar"
        Me.BtnClose.UseVisualStyleBackColor = True
        '
        'LblTitle
        '
        Me.LblTitle.AutoSize = True
        Me.LblTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTitle.Location = New System.Drawing.Point(7, 3)
        Me.LblTitle.Name = "LblTitle"
        Me.LblTitle.Size = New System.Drawing.Size(43, 20)
        Me.LblTitle.TabIndex = 1
        Me.LblTitle.Text = "Title"
        '
        'pnlDetalle
        '
        Me.pnlDetalle.Controls.Add(Me.TabControl1)
        Me.pnlDetalle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlDetalle.Location = New System.Drawing.Point(0, 26)
        Me.pnlDetalle.Name = "pnlDetalle"
        Me.pnlDetalle.Size = New System.Drawing.Size(948, 416)
        Me.pnlDetalle.TabIndex = 33
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tpTareas)
        Me.TabControl1.Controls.Add(Me.tpResultados2)
        Me.TabControl1.Controls.Add(Me.tpResultados)
        Me.TabControl1.Controls.Add(Me.tpIndicadores)
        Me.TabControl1.Controls.Add(Me.tpCerrarInventario)
        Me.TabControl1.Controls.Add(Me.tpInventario)
        Me.TabControl1.Controls.Add(Me.tpInventarioResultado)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(948, 416)
        Me.TabControl1.TabIndex = 0
        '
        'tpTareas
        '
        Me.tpTareas.Controls.Add(Me.TabControl2)
        Me.tpTareas.Location = New System.Drawing.Point(4, 22)
        Me.tpTareas.Name = "tpTareas"
        Me.tpTareas.Padding = New System.Windows.Forms.Padding(3)
        Me.tpTareas.Size = New System.Drawing.Size(940, 390)
        Me.tpTareas.TabIndex = 0
        Me.tpTareas.Text = "Tareas de Inventario"
        Me.tpTareas.UseVisualStyleBackColor = True
        '
        'TabControl2
        '
        Me.TabControl2.Alignment = System.Windows.Forms.TabAlignment.Left
        Me.TabControl2.Controls.Add(Me.tpConteo)
        Me.TabControl2.Controls.Add(Me.tpReconteo)
        Me.TabControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl2.Location = New System.Drawing.Point(3, 3)
        Me.TabControl2.Multiline = True
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(934, 384)
        Me.TabControl2.TabIndex = 1
        '
        'tpConteo
        '
        Me.tpConteo.Controls.Add(Me.SplitContainer1)
        Me.tpConteo.Location = New System.Drawing.Point(23, 4)
        Me.tpConteo.Name = "tpConteo"
        Me.tpConteo.Padding = New System.Windows.Forms.Padding(3)
        Me.tpConteo.Size = New System.Drawing.Size(907, 376)
        Me.tpConteo.TabIndex = 0
        Me.tpConteo.Text = "Conteo"
        Me.tpConteo.UseVisualStyleBackColor = True
        '
        'SplitContainer1
        '
        Me.SplitContainer1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.TreeViewGruposTarea)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel4)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label1)
        Me.SplitContainer1.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.No
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.DatagridControlCCLTareas)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label4)
        Me.SplitContainer1.Panel2.Controls.Add(Me.TxtConteoS1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label2)
        Me.SplitContainer1.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SplitContainer1.Size = New System.Drawing.Size(901, 370)
        Me.SplitContainer1.SplitterDistance = 84
        Me.SplitContainer1.TabIndex = 0
        '
        'TreeViewGruposTarea
        '
        Me.TreeViewGruposTarea.AllowDrop = True
        Me.TreeViewGruposTarea.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeViewGruposTarea.Location = New System.Drawing.Point(0, 20)
        Me.TreeViewGruposTarea.Name = "TreeViewGruposTarea"
        TreeNode14.Name = "GNodeRoot"
        TreeNode14.Text = "USUARIOS"
        Me.TreeViewGruposTarea.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode14})
        Me.TreeViewGruposTarea.Size = New System.Drawing.Size(82, 348)
        Me.TreeViewGruposTarea.TabIndex = 3
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Gray
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel4.Location = New System.Drawing.Point(0, 19)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(82, 1)
        Me.Panel4.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(82, 19)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Usuarios"
        '
        'DatagridControlCCLTareas
        '
        Me.DatagridControlCCLTareas.AllowDrop = True
        Me.DatagridControlCCLTareas.BackColor = System.Drawing.Color.White
        Me.DatagridControlCCLTareas.CantidadTotalFilasEstimadas = CType(0, Long)
        Me.DatagridControlCCLTareas.CCLAvanzarConEnterEnGrilla = True
        Me.DatagridControlCCLTareas.CCLColorFondoTotales = System.Drawing.Color.DarkBlue
        Me.DatagridControlCCLTareas.CCLColorGrillaEdicion = System.Drawing.SystemColors.Control
        Me.DatagridControlCCLTareas.CCLColorGrillaSoloLectura = System.Drawing.Color.White
        Me.DatagridControlCCLTareas.CCLColorLetraTotales = System.Drawing.Color.White
        Me.DatagridControlCCLTareas.CCLContexto = Nothing
        Me.DatagridControlCCLTareas.CCLEditarConDobleClic = True
        Me.DatagridControlCCLTareas.CCLHabilitarAgrupacion = True
        Me.DatagridControlCCLTareas.CCLLayoutType = Nothing
        Me.DatagridControlCCLTareas.CCLModoDeAccesoADatos = CCLControls.CCLDatagridControl.TipoDeAccesoADatos.SoloLecturaOfflineOnline
        Me.DatagridControlCCLTareas.CCLOrdenamientoById = ""
        Me.DatagridControlCCLTareas.CCLOrdenamientoColumna = ""
        Me.DatagridControlCCLTareas.CCLPanelEncabezadoVisible = False
        Me.DatagridControlCCLTareas.CCLPermiteAgregar = True
        Me.DatagridControlCCLTareas.CCLPermiteCambiarTamanoFila = False
        Me.DatagridControlCCLTareas.CCLPermiteEditar = True
        Me.DatagridControlCCLTareas.CCLPermiteEliminar = False
        Me.DatagridControlCCLTareas.CCLPermiteExportar = True
        Me.DatagridControlCCLTareas.CCLPermiteExportarExcel = True
        Me.DatagridControlCCLTareas.CCLPermiteGrafico = True
        Me.DatagridControlCCLTareas.CCLPermiteVisualizarColumnas = True
        Me.DatagridControlCCLTareas.CCLPermiteVisualizarOrdenamiento = True
        Me.DatagridControlCCLTareas.CCLPermiteVisualizarVer = True
        Me.DatagridControlCCLTareas.CCLReInicializarColumnasAlRefrescar = False
        Me.DatagridControlCCLTareas.CCLSeleccionMultiple = True
        Me.DatagridControlCCLTareas.CCLTipoAdicionColumnas = CCLControls.CCLDatagridControl.TipoAdicionColumnas.Ninguna
        Me.DatagridControlCCLTareas.CCLTipoDeAdicion = CCLControls.CCLDatagridControl.TipoAdicion.ModoBloqueoPessimistaFilas_Pessimista
        Me.DatagridControlCCLTareas.CCLTipoDeEdicion = CCLControls.CCLDatagridControl.TipoEdicion.ModoBloqueoPessimistaFilas_Pessimista
        Me.DatagridControlCCLTareas.CCLTipoSeleccion = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DatagridControlCCLTareas.CCLTituloAgregar = "Agregar"
        Me.DatagridControlCCLTareas.CCLTituloEdicion = "Editar"
        Me.DatagridControlCCLTareas.CCLTituloEliminar = "Eliminar"
        Me.DatagridControlCCLTareas.CCLTituloVer = "Ver"
        Me.DatagridControlCCLTareas.CCLVerColumnasCantidadMaxima = 10
        Me.DatagridControlCCLTareas.CCLverColumnasVisualizarTodas = True
        Me.DatagridControlCCLTareas.CCLVisualizarArchivoDeExcel = True
        Me.DatagridControlCCLTareas.CeldaConError = False
        Me.DatagridControlCCLTareas.ConfimandoCambios = False
        Me.DatagridControlCCLTareas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DatagridControlCCLTareas.Filtro = "True"
        Me.DatagridControlCCLTareas.Location = New System.Drawing.Point(0, 22)
        Me.DatagridControlCCLTareas.MensajeError = ""
        Me.DatagridControlCCLTareas.Name = "DatagridControlCCLTareas"
        Me.DatagridControlCCLTareas.Size = New System.Drawing.Size(811, 346)
        Me.DatagridControlCCLTareas.TabIndex = 6
        Me.DatagridControlCCLTareas.TipoModificacionActual = CCLControls.CCLDatagridControl.TipoDeModificacionActual.MostrarTodos
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(124, 1)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(44, 13)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Conteo:"
        '
        'TxtConteoS1
        '
        Me.TxtConteoS1.Location = New System.Drawing.Point(174, 1)
        Me.TxtConteoS1.Maximum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.TxtConteoS1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.TxtConteoS1.Name = "TxtConteoS1"
        Me.TxtConteoS1.Size = New System.Drawing.Size(36, 20)
        Me.TxtConteoS1.TabIndex = 4
        Me.TxtConteoS1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(0, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(811, 22)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Tareas de inventario"
        '
        'tpReconteo
        '
        Me.tpReconteo.Controls.Add(Me.DatagridControlCCLReconteo)
        Me.tpReconteo.Location = New System.Drawing.Point(23, 4)
        Me.tpReconteo.Name = "tpReconteo"
        Me.tpReconteo.Padding = New System.Windows.Forms.Padding(3)
        Me.tpReconteo.Size = New System.Drawing.Size(907, 376)
        Me.tpReconteo.TabIndex = 1
        Me.tpReconteo.Text = "Re-Conteo"
        Me.tpReconteo.UseVisualStyleBackColor = True
        '
        'DatagridControlCCLReconteo
        '
        Me.DatagridControlCCLReconteo.BackColor = System.Drawing.Color.White
        Me.DatagridControlCCLReconteo.CantidadTotalFilasEstimadas = CType(0, Long)
        Me.DatagridControlCCLReconteo.CCLAvanzarConEnterEnGrilla = True
        Me.DatagridControlCCLReconteo.CCLColorFondoTotales = System.Drawing.Color.DarkBlue
        Me.DatagridControlCCLReconteo.CCLColorGrillaEdicion = System.Drawing.SystemColors.Control
        Me.DatagridControlCCLReconteo.CCLColorGrillaSoloLectura = System.Drawing.Color.White
        Me.DatagridControlCCLReconteo.CCLColorLetraTotales = System.Drawing.Color.White
        Me.DatagridControlCCLReconteo.CCLContexto = Nothing
        Me.DatagridControlCCLReconteo.CCLEditarConDobleClic = False
        Me.DatagridControlCCLReconteo.CCLHabilitarAgrupacion = True
        Me.DatagridControlCCLReconteo.CCLLayoutType = Nothing
        Me.DatagridControlCCLReconteo.CCLModoDeAccesoADatos = CCLControls.CCLDatagridControl.TipoDeAccesoADatos.SoloLecturaOfflineOnline
        Me.DatagridControlCCLReconteo.CCLOrdenamientoById = ""
        Me.DatagridControlCCLReconteo.CCLOrdenamientoColumna = ""
        Me.DatagridControlCCLReconteo.CCLPanelEncabezadoVisible = False
        Me.DatagridControlCCLReconteo.CCLPermiteAgregar = False
        Me.DatagridControlCCLReconteo.CCLPermiteCambiarTamanoFila = False
        Me.DatagridControlCCLReconteo.CCLPermiteEditar = False
        Me.DatagridControlCCLReconteo.CCLPermiteEliminar = False
        Me.DatagridControlCCLReconteo.CCLPermiteExportar = True
        Me.DatagridControlCCLReconteo.CCLPermiteExportarExcel = True
        Me.DatagridControlCCLReconteo.CCLPermiteGrafico = True
        Me.DatagridControlCCLReconteo.CCLPermiteVisualizarColumnas = True
        Me.DatagridControlCCLReconteo.CCLPermiteVisualizarOrdenamiento = True
        Me.DatagridControlCCLReconteo.CCLPermiteVisualizarVer = True
        Me.DatagridControlCCLReconteo.CCLReInicializarColumnasAlRefrescar = False
        Me.DatagridControlCCLReconteo.CCLSeleccionMultiple = True
        Me.DatagridControlCCLReconteo.CCLTipoAdicionColumnas = CCLControls.CCLDatagridControl.TipoAdicionColumnas.Ninguna
        Me.DatagridControlCCLReconteo.CCLTipoDeAdicion = CCLControls.CCLDatagridControl.TipoAdicion.ModoBloqueoPessimistaFilas_Pessimista
        Me.DatagridControlCCLReconteo.CCLTipoDeEdicion = CCLControls.CCLDatagridControl.TipoEdicion.ModoBloqueoPessimistaFilas_Pessimista
        Me.DatagridControlCCLReconteo.CCLTipoSeleccion = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DatagridControlCCLReconteo.CCLTituloAgregar = "Agregar"
        Me.DatagridControlCCLReconteo.CCLTituloEdicion = "Editar"
        Me.DatagridControlCCLReconteo.CCLTituloEliminar = "Eliminar"
        Me.DatagridControlCCLReconteo.CCLTituloVer = "Ver"
        Me.DatagridControlCCLReconteo.CCLVerColumnasCantidadMaxima = 10
        Me.DatagridControlCCLReconteo.CCLverColumnasVisualizarTodas = True
        Me.DatagridControlCCLReconteo.CCLVisualizarArchivoDeExcel = True
        Me.DatagridControlCCLReconteo.CeldaConError = False
        Me.DatagridControlCCLReconteo.ConfimandoCambios = False
        Me.DatagridControlCCLReconteo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DatagridControlCCLReconteo.Filtro = "True"
        Me.DatagridControlCCLReconteo.Location = New System.Drawing.Point(3, 3)
        Me.DatagridControlCCLReconteo.MensajeError = ""
        Me.DatagridControlCCLReconteo.Name = "DatagridControlCCLReconteo"
        Me.DatagridControlCCLReconteo.Size = New System.Drawing.Size(901, 370)
        Me.DatagridControlCCLReconteo.TabIndex = 23
        Me.DatagridControlCCLReconteo.TipoModificacionActual = CCLControls.CCLDatagridControl.TipoDeModificacionActual.MostrarTodos
        '
        'tpResultados2
        '
        Me.tpResultados2.Controls.Add(Me.DatagridControlCCL2)
        Me.tpResultados2.Location = New System.Drawing.Point(4, 22)
        Me.tpResultados2.Name = "tpResultados2"
        Me.tpResultados2.Size = New System.Drawing.Size(940, 390)
        Me.tpResultados2.TabIndex = 6
        Me.tpResultados2.Text = "Resultados"
        Me.tpResultados2.UseVisualStyleBackColor = True
        '
        'DatagridControlCCL2
        '
        Me.DatagridControlCCL2.BackColor = System.Drawing.Color.White
        Me.DatagridControlCCL2.CantidadTotalFilasEstimadas = CType(0, Long)
        Me.DatagridControlCCL2.CCLAvanzarConEnterEnGrilla = True
        Me.DatagridControlCCL2.CCLColorFondoTotales = System.Drawing.Color.DarkBlue
        Me.DatagridControlCCL2.CCLColorGrillaEdicion = System.Drawing.SystemColors.Control
        Me.DatagridControlCCL2.CCLColorGrillaSoloLectura = System.Drawing.Color.White
        Me.DatagridControlCCL2.CCLColorLetraTotales = System.Drawing.Color.White
        Me.DatagridControlCCL2.CCLContexto = Nothing
        Me.DatagridControlCCL2.CCLEditarConDobleClic = True
        Me.DatagridControlCCL2.CCLHabilitarAgrupacion = True
        Me.DatagridControlCCL2.CCLLayoutType = Nothing
        Me.DatagridControlCCL2.CCLModoDeAccesoADatos = CCLControls.CCLDatagridControl.TipoDeAccesoADatos.LecturaOfflineYOnline
        Me.DatagridControlCCL2.CCLOrdenamientoById = ""
        Me.DatagridControlCCL2.CCLOrdenamientoColumna = ""
        Me.DatagridControlCCL2.CCLPanelEncabezadoVisible = False
        Me.DatagridControlCCL2.CCLPermiteAgregar = True
        Me.DatagridControlCCL2.CCLPermiteCambiarTamanoFila = False
        Me.DatagridControlCCL2.CCLPermiteEditar = True
        Me.DatagridControlCCL2.CCLPermiteEliminar = False
        Me.DatagridControlCCL2.CCLPermiteExportar = True
        Me.DatagridControlCCL2.CCLPermiteExportarExcel = True
        Me.DatagridControlCCL2.CCLPermiteGrafico = True
        Me.DatagridControlCCL2.CCLPermiteVisualizarColumnas = True
        Me.DatagridControlCCL2.CCLPermiteVisualizarOrdenamiento = True
        Me.DatagridControlCCL2.CCLPermiteVisualizarVer = True
        Me.DatagridControlCCL2.CCLReInicializarColumnasAlRefrescar = False
        Me.DatagridControlCCL2.CCLSeleccionMultiple = False
        Me.DatagridControlCCL2.CCLTipoAdicionColumnas = CCLControls.CCLDatagridControl.TipoAdicionColumnas.Ninguna
        Me.DatagridControlCCL2.CCLTipoDeAdicion = CCLControls.CCLDatagridControl.TipoAdicion.ModoBloqueoPessimistaFilas_Pessimista
        Me.DatagridControlCCL2.CCLTipoDeEdicion = CCLControls.CCLDatagridControl.TipoEdicion.ModoBloqueoPessimistaFilas_Pessimista
        Me.DatagridControlCCL2.CCLTipoSeleccion = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DatagridControlCCL2.CCLTituloAgregar = "Agregar"
        Me.DatagridControlCCL2.CCLTituloEdicion = "Editar"
        Me.DatagridControlCCL2.CCLTituloEliminar = "Eliminar"
        Me.DatagridControlCCL2.CCLTituloVer = "Ver"
        Me.DatagridControlCCL2.CCLVerColumnasCantidadMaxima = 10
        Me.DatagridControlCCL2.CCLverColumnasVisualizarTodas = True
        Me.DatagridControlCCL2.CCLVisualizarArchivoDeExcel = True
        Me.DatagridControlCCL2.CeldaConError = False
        Me.DatagridControlCCL2.ConfimandoCambios = False
        Me.DatagridControlCCL2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DatagridControlCCL2.Filtro = "True"
        Me.DatagridControlCCL2.Location = New System.Drawing.Point(0, 0)
        Me.DatagridControlCCL2.MensajeError = ""
        Me.DatagridControlCCL2.Name = "DatagridControlCCL2"
        Me.DatagridControlCCL2.Size = New System.Drawing.Size(940, 390)
        Me.DatagridControlCCL2.TabIndex = 2
        Me.DatagridControlCCL2.TipoModificacionActual = CCLControls.CCLDatagridControl.TipoDeModificacionActual.MostrarTodos
        '
        'tpResultados
        '
        Me.tpResultados.Controls.Add(Me.DatagridControlCCL1)
        Me.tpResultados.Location = New System.Drawing.Point(4, 22)
        Me.tpResultados.Name = "tpResultados"
        Me.tpResultados.Padding = New System.Windows.Forms.Padding(3)
        Me.tpResultados.Size = New System.Drawing.Size(940, 390)
        Me.tpResultados.TabIndex = 1
        Me.tpResultados.Text = "Conteos"
        Me.tpResultados.UseVisualStyleBackColor = True
        '
        'DatagridControlCCL1
        '
        Me.DatagridControlCCL1.BackColor = System.Drawing.Color.White
        Me.DatagridControlCCL1.CantidadTotalFilasEstimadas = CType(0, Long)
        Me.DatagridControlCCL1.CCLAvanzarConEnterEnGrilla = True
        Me.DatagridControlCCL1.CCLColorFondoTotales = System.Drawing.Color.DarkBlue
        Me.DatagridControlCCL1.CCLColorGrillaEdicion = System.Drawing.SystemColors.Control
        Me.DatagridControlCCL1.CCLColorGrillaSoloLectura = System.Drawing.Color.White
        Me.DatagridControlCCL1.CCLColorLetraTotales = System.Drawing.Color.White
        Me.DatagridControlCCL1.CCLContexto = Nothing
        Me.DatagridControlCCL1.CCLEditarConDobleClic = True
        Me.DatagridControlCCL1.CCLHabilitarAgrupacion = True
        Me.DatagridControlCCL1.CCLLayoutType = Nothing
        Me.DatagridControlCCL1.CCLModoDeAccesoADatos = CCLControls.CCLDatagridControl.TipoDeAccesoADatos.LecturaOfflineYOnline
        Me.DatagridControlCCL1.CCLOrdenamientoById = ""
        Me.DatagridControlCCL1.CCLOrdenamientoColumna = ""
        Me.DatagridControlCCL1.CCLPanelEncabezadoVisible = False
        Me.DatagridControlCCL1.CCLPermiteAgregar = True
        Me.DatagridControlCCL1.CCLPermiteCambiarTamanoFila = False
        Me.DatagridControlCCL1.CCLPermiteEditar = True
        Me.DatagridControlCCL1.CCLPermiteEliminar = False
        Me.DatagridControlCCL1.CCLPermiteExportar = True
        Me.DatagridControlCCL1.CCLPermiteExportarExcel = True
        Me.DatagridControlCCL1.CCLPermiteGrafico = True
        Me.DatagridControlCCL1.CCLPermiteVisualizarColumnas = True
        Me.DatagridControlCCL1.CCLPermiteVisualizarOrdenamiento = True
        Me.DatagridControlCCL1.CCLPermiteVisualizarVer = True
        Me.DatagridControlCCL1.CCLReInicializarColumnasAlRefrescar = False
        Me.DatagridControlCCL1.CCLSeleccionMultiple = False
        Me.DatagridControlCCL1.CCLTipoAdicionColumnas = CCLControls.CCLDatagridControl.TipoAdicionColumnas.Ninguna
        Me.DatagridControlCCL1.CCLTipoDeAdicion = CCLControls.CCLDatagridControl.TipoAdicion.ModoBloqueoPessimistaFilas_Pessimista
        Me.DatagridControlCCL1.CCLTipoDeEdicion = CCLControls.CCLDatagridControl.TipoEdicion.ModoBloqueoPessimistaFilas_Pessimista
        Me.DatagridControlCCL1.CCLTipoSeleccion = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DatagridControlCCL1.CCLTituloAgregar = "Agregar"
        Me.DatagridControlCCL1.CCLTituloEdicion = "Editar"
        Me.DatagridControlCCL1.CCLTituloEliminar = "Eliminar"
        Me.DatagridControlCCL1.CCLTituloVer = "Ver"
        Me.DatagridControlCCL1.CCLVerColumnasCantidadMaxima = 10
        Me.DatagridControlCCL1.CCLverColumnasVisualizarTodas = True
        Me.DatagridControlCCL1.CCLVisualizarArchivoDeExcel = True
        Me.DatagridControlCCL1.CeldaConError = False
        Me.DatagridControlCCL1.ConfimandoCambios = False
        Me.DatagridControlCCL1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DatagridControlCCL1.Filtro = "True"
        Me.DatagridControlCCL1.Location = New System.Drawing.Point(3, 3)
        Me.DatagridControlCCL1.MensajeError = ""
        Me.DatagridControlCCL1.Name = "DatagridControlCCL1"
        Me.DatagridControlCCL1.Size = New System.Drawing.Size(934, 384)
        Me.DatagridControlCCL1.TabIndex = 1
        Me.DatagridControlCCL1.TipoModificacionActual = CCLControls.CCLDatagridControl.TipoDeModificacionActual.MostrarTodos
        '
        'tpIndicadores
        '
        Me.tpIndicadores.Controls.Add(Me.pnlPruebaIndicadores)
        Me.tpIndicadores.Location = New System.Drawing.Point(4, 22)
        Me.tpIndicadores.Name = "tpIndicadores"
        Me.tpIndicadores.Size = New System.Drawing.Size(940, 390)
        Me.tpIndicadores.TabIndex = 4
        Me.tpIndicadores.Text = "Indicadores"
        Me.tpIndicadores.UseVisualStyleBackColor = True
        '
        'pnlPruebaIndicadores
        '
        Me.pnlPruebaIndicadores.Controls.Add(Me.IndicadorPanelControl1)
        Me.pnlPruebaIndicadores.Controls.Add(Me.ToolStrip2)
        Me.pnlPruebaIndicadores.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlPruebaIndicadores.Location = New System.Drawing.Point(0, 0)
        Me.pnlPruebaIndicadores.Name = "pnlPruebaIndicadores"
        Me.pnlPruebaIndicadores.Size = New System.Drawing.Size(940, 390)
        Me.pnlPruebaIndicadores.TabIndex = 0
        '
        'IndicadorPanelControl1
        '
        Me.IndicadorPanelControl1.AutoScroll = True
        Me.IndicadorPanelControl1.BackColor = System.Drawing.Color.White
        Me.IndicadorPanelControl1.CantidadControles = 3
        Me.IndicadorPanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.IndicadorPanelControl1.Location = New System.Drawing.Point(0, 25)
        Me.IndicadorPanelControl1.Name = "IndicadorPanelControl1"
        Me.IndicadorPanelControl1.Size = New System.Drawing.Size(940, 365)
        Me.IndicadorPanelControl1.TabIndex = 1
        '
        'ToolStrip2
        '
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnActualizar})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(940, 25)
        Me.ToolStrip2.TabIndex = 0
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'btnActualizar
        '
        Me.btnActualizar.Image = My.Resources.Resources.exporttofile
        Me.btnActualizar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnActualizar.Name = "btnActualizar"
        Me.btnActualizar.Size = New System.Drawing.Size(143, 22)
        Me.btnActualizar.Text = "Actualizar Indicadores"
        '
        'tpCerrarInventario
        '
        Me.tpCerrarInventario.Controls.Add(Me.pnlSettingTypes)
        Me.tpCerrarInventario.Location = New System.Drawing.Point(4, 22)
        Me.tpCerrarInventario.Name = "tpCerrarInventario"
        Me.tpCerrarInventario.Size = New System.Drawing.Size(940, 390)
        Me.tpCerrarInventario.TabIndex = 3
        Me.tpCerrarInventario.Text = "Cierre de Inventario"
        Me.tpCerrarInventario.UseVisualStyleBackColor = True
        '
        'pnlSettingTypes
        '
        Me.pnlSettingTypes.Location = New System.Drawing.Point(90, 56)
        Me.pnlSettingTypes.Name = "pnlSettingTypes"
        Me.pnlSettingTypes.Size = New System.Drawing.Size(311, 238)
        Me.pnlSettingTypes.TabIndex = 0
        '
        'tpInventario
        '
        Me.tpInventario.Controls.Add(Me.DatagridControlCCLInventario)
        Me.tpInventario.Location = New System.Drawing.Point(4, 22)
        Me.tpInventario.Name = "tpInventario"
        Me.tpInventario.Size = New System.Drawing.Size(940, 390)
        Me.tpInventario.TabIndex = 5
        Me.tpInventario.Text = "Inventario"
        Me.tpInventario.UseVisualStyleBackColor = True
        '
        'DatagridControlCCLInventario
        '
        Me.DatagridControlCCLInventario.BackColor = System.Drawing.Color.White
        Me.DatagridControlCCLInventario.CantidadTotalFilasEstimadas = CType(0, Long)
        Me.DatagridControlCCLInventario.CCLAvanzarConEnterEnGrilla = True
        Me.DatagridControlCCLInventario.CCLColorFondoTotales = System.Drawing.Color.DarkBlue
        Me.DatagridControlCCLInventario.CCLColorGrillaEdicion = System.Drawing.SystemColors.Control
        Me.DatagridControlCCLInventario.CCLColorGrillaSoloLectura = System.Drawing.Color.White
        Me.DatagridControlCCLInventario.CCLColorLetraTotales = System.Drawing.Color.White
        Me.DatagridControlCCLInventario.CCLContexto = Nothing
        Me.DatagridControlCCLInventario.CCLEditarConDobleClic = True
        Me.DatagridControlCCLInventario.CCLHabilitarAgrupacion = True
        Me.DatagridControlCCLInventario.CCLLayoutType = Nothing
        Me.DatagridControlCCLInventario.CCLModoDeAccesoADatos = CCLControls.CCLDatagridControl.TipoDeAccesoADatos.SoloLecturaOfflineOnline
        Me.DatagridControlCCLInventario.CCLOrdenamientoById = ""
        Me.DatagridControlCCLInventario.CCLOrdenamientoColumna = ""
        Me.DatagridControlCCLInventario.CCLPanelEncabezadoVisible = False
        Me.DatagridControlCCLInventario.CCLPermiteAgregar = True
        Me.DatagridControlCCLInventario.CCLPermiteCambiarTamanoFila = False
        Me.DatagridControlCCLInventario.CCLPermiteEditar = True
        Me.DatagridControlCCLInventario.CCLPermiteEliminar = False
        Me.DatagridControlCCLInventario.CCLPermiteExportar = True
        Me.DatagridControlCCLInventario.CCLPermiteExportarExcel = True
        Me.DatagridControlCCLInventario.CCLPermiteGrafico = True
        Me.DatagridControlCCLInventario.CCLPermiteVisualizarColumnas = True
        Me.DatagridControlCCLInventario.CCLPermiteVisualizarOrdenamiento = True
        Me.DatagridControlCCLInventario.CCLPermiteVisualizarVer = True
        Me.DatagridControlCCLInventario.CCLReInicializarColumnasAlRefrescar = False
        Me.DatagridControlCCLInventario.CCLSeleccionMultiple = False
        Me.DatagridControlCCLInventario.CCLTipoAdicionColumnas = CCLControls.CCLDatagridControl.TipoAdicionColumnas.ConLlaverizacionCabeceraRegistros
        Me.DatagridControlCCLInventario.CCLTipoDeAdicion = CCLControls.CCLDatagridControl.TipoAdicion.ModoBloqueoPessimistaFilas_Pessimista
        Me.DatagridControlCCLInventario.CCLTipoDeEdicion = CCLControls.CCLDatagridControl.TipoEdicion.ModoBloqueoPessimistaFilas_Pessimista
        Me.DatagridControlCCLInventario.CCLTipoSeleccion = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DatagridControlCCLInventario.CCLTituloAgregar = "Agregar"
        Me.DatagridControlCCLInventario.CCLTituloEdicion = "Editar"
        Me.DatagridControlCCLInventario.CCLTituloEliminar = "Eliminar"
        Me.DatagridControlCCLInventario.CCLTituloVer = "Ver"
        Me.DatagridControlCCLInventario.CCLVerColumnasCantidadMaxima = 10
        Me.DatagridControlCCLInventario.CCLverColumnasVisualizarTodas = True
        Me.DatagridControlCCLInventario.CCLVisualizarArchivoDeExcel = True
        Me.DatagridControlCCLInventario.CeldaConError = False
        Me.DatagridControlCCLInventario.ConfimandoCambios = False
        Me.DatagridControlCCLInventario.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DatagridControlCCLInventario.Filtro = "True"
        Me.DatagridControlCCLInventario.Location = New System.Drawing.Point(0, 0)
        Me.DatagridControlCCLInventario.MensajeError = ""
        Me.DatagridControlCCLInventario.Name = "DatagridControlCCLInventario"
        Me.DatagridControlCCLInventario.Size = New System.Drawing.Size(940, 390)
        Me.DatagridControlCCLInventario.TabIndex = 2
        Me.DatagridControlCCLInventario.TipoModificacionActual = CCLControls.CCLDatagridControl.TipoDeModificacionActual.MostrarTodos
        '
        'ImageListLarge2
        '
        Me.ImageListLarge2.ImageStream = CType(resources.GetObject("ImageListLarge2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListLarge2.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageListLarge2.Images.SetKeyName(0, "Wood1_ena.png")
        Me.ImageListLarge2.Images.SetKeyName(1, "Wood1Alert_ena.png")
        Me.ImageListLarge2.Images.SetKeyName(2, "Wood1Check_ena.png")
        '
        'ImageListLarge
        '
        Me.ImageListLarge.ImageStream = CType(resources.GetObject("ImageListLarge.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListLarge.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageListLarge.Images.SetKeyName(0, "Document_ena.png")
        Me.ImageListLarge.Images.SetKeyName(1, "DocumentAlert_ena.png")
        Me.ImageListLarge.Images.SetKeyName(2, "DocumentCheck_ena.png")
        '
        'ContextMenuStripUbicaciones
        '
        Me.ContextMenuStripUbicaciones.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MitEliminarUbicacion})
        Me.ContextMenuStripUbicaciones.Name = "ContextMenuStripUbicaciones"
        Me.ContextMenuStripUbicaciones.Size = New System.Drawing.Size(118, 26)
        '
        'MitEliminarUbicacion
        '
        Me.MitEliminarUbicacion.Name = "MitEliminarUbicacion"
        Me.MitEliminarUbicacion.Size = New System.Drawing.Size(117, 22)
        Me.MitEliminarUbicacion.Text = "Eliminar"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AdicionarGrupoToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(169, 26)
        '
        'AdicionarGrupoToolStripMenuItem
        '
        Me.AdicionarGrupoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.G1ToolStripMenuItem})
        Me.AdicionarGrupoToolStripMenuItem.Name = "AdicionarGrupoToolStripMenuItem"
        Me.AdicionarGrupoToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.AdicionarGrupoToolStripMenuItem.Text = "Adicionar Usuario"
        '
        'G1ToolStripMenuItem
        '
        Me.G1ToolStripMenuItem.Name = "G1ToolStripMenuItem"
        Me.G1ToolStripMenuItem.Size = New System.Drawing.Size(88, 22)
        Me.G1ToolStripMenuItem.Text = "G1"
        '
        'CMStripOTsRefresh
        '
        Me.CMStripOTsRefresh.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ActualizarToolStripMenuItem})
        Me.CMStripOTsRefresh.Name = "CMStripOTsRefresh"
        Me.CMStripOTsRefresh.Size = New System.Drawing.Size(127, 26)
        '
        'ActualizarToolStripMenuItem
        '
        Me.ActualizarToolStripMenuItem.Name = "ActualizarToolStripMenuItem"
        Me.ActualizarToolStripMenuItem.Size = New System.Drawing.Size(126, 22)
        Me.ActualizarToolStripMenuItem.Text = "Actualizar"
        '
        'ContextMenuStripOT
        '
        Me.ContextMenuStripOT.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImprimirToolStripMenuItem, Me.ToolStripMenuItem2, Me.EliminarToolStripMenuItem, Me.ToolStripSeparator1, Me.ActivarToolStripMenuItem, Me.CerrarToolStripMenuItem})
        Me.ContextMenuStripOT.Name = "ContextMenuStripOT"
        Me.ContextMenuStripOT.Size = New System.Drawing.Size(121, 104)
        '
        'ImprimirToolStripMenuItem
        '
        Me.ImprimirToolStripMenuItem.Name = "ImprimirToolStripMenuItem"
        Me.ImprimirToolStripMenuItem.Size = New System.Drawing.Size(120, 22)
        Me.ImprimirToolStripMenuItem.Text = "Imprimir"
        Me.ImprimirToolStripMenuItem.Visible = False
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(117, 6)
        '
        'EliminarToolStripMenuItem
        '
        Me.EliminarToolStripMenuItem.Name = "EliminarToolStripMenuItem"
        Me.EliminarToolStripMenuItem.Size = New System.Drawing.Size(120, 22)
        Me.EliminarToolStripMenuItem.Text = "Eliminar"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(117, 6)
        '
        'ActivarToolStripMenuItem
        '
        Me.ActivarToolStripMenuItem.Name = "ActivarToolStripMenuItem"
        Me.ActivarToolStripMenuItem.Size = New System.Drawing.Size(120, 22)
        Me.ActivarToolStripMenuItem.Text = "Activar"
        '
        'CerrarToolStripMenuItem
        '
        Me.CerrarToolStripMenuItem.Name = "CerrarToolStripMenuItem"
        Me.CerrarToolStripMenuItem.Size = New System.Drawing.Size(120, 22)
        Me.CerrarToolStripMenuItem.Text = "Cerrar"
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TlsMenuUsers, Me.TlsAssingUsers, Me.ToolStripSeparator2, Me.TlsTaskPriority, Me.ToolStripSeparator3, Me.TlsEnabledTask, Me.TlsCompleteTask, Me.TlsCancelTasks, Me.ToolStripSeparator4, Me.TlsAddOrder})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(165, 176)
        '
        'TlsMenuUsers
        '
        Me.TlsMenuUsers.Name = "TlsMenuUsers"
        Me.TlsMenuUsers.Size = New System.Drawing.Size(164, 22)
        Me.TlsMenuUsers.Text = "USER"
        '
        'TlsAssingUsers
        '
        Me.TlsAssingUsers.Name = "TlsAssingUsers"
        Me.TlsAssingUsers.Size = New System.Drawing.Size(164, 22)
        Me.TlsAssingUsers.Text = "ASSING USERS"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(161, 6)
        '
        'TlsTaskPriority
        '
        Me.TlsTaskPriority.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TlsMenuItemIncrement, Me.TlsMenuItemDecrement})
        Me.TlsTaskPriority.Name = "TlsTaskPriority"
        Me.TlsTaskPriority.Size = New System.Drawing.Size(164, 22)
        Me.TlsTaskPriority.Text = "PRIORITY"
        '
        'TlsMenuItemIncrement
        '
        Me.TlsMenuItemIncrement.Name = "TlsMenuItemIncrement"
        Me.TlsMenuItemIncrement.Size = New System.Drawing.Size(147, 22)
        Me.TlsMenuItemIncrement.Text = "INCREMTENT"
        '
        'TlsMenuItemDecrement
        '
        Me.TlsMenuItemDecrement.Name = "TlsMenuItemDecrement"
        Me.TlsMenuItemDecrement.Size = New System.Drawing.Size(147, 22)
        Me.TlsMenuItemDecrement.Text = "DECREMENT"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(161, 6)
        '
        'TlsEnabledTask
        '
        Me.TlsEnabledTask.Name = "TlsEnabledTask"
        Me.TlsEnabledTask.Size = New System.Drawing.Size(164, 22)
        Me.TlsEnabledTask.Text = "ENABLE TASK"
        '
        'TlsCompleteTask
        '
        Me.TlsCompleteTask.Name = "TlsCompleteTask"
        Me.TlsCompleteTask.Size = New System.Drawing.Size(164, 22)
        Me.TlsCompleteTask.Text = "COMPLETE TASK"
        '
        'TlsCancelTasks
        '
        Me.TlsCancelTasks.Name = "TlsCancelTasks"
        Me.TlsCancelTasks.Size = New System.Drawing.Size(164, 22)
        Me.TlsCancelTasks.Text = "CANCEL TASKS"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(161, 6)
        '
        'TlsAddOrder
        '
        Me.TlsAddOrder.Name = "TlsAddOrder"
        Me.TlsAddOrder.Size = New System.Drawing.Size(164, 22)
        Me.TlsAddOrder.Text = "ADD ORDER"
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'tpInventarioResultado
        '
        Me.tpInventarioResultado.Controls.Add(Me.DatagridControlCCLInventarioResultado)
        Me.tpInventarioResultado.Location = New System.Drawing.Point(4, 22)
        Me.tpInventarioResultado.Name = "tpInventarioResultado"
        Me.tpInventarioResultado.Size = New System.Drawing.Size(940, 390)
        Me.tpInventarioResultado.TabIndex = 7
        Me.tpInventarioResultado.Text = "InventarioResultado"
        Me.tpInventarioResultado.UseVisualStyleBackColor = True
        '
        'DatagridControlCCLInventarioResultado
        '
        Me.DatagridControlCCLInventarioResultado.BackColor = System.Drawing.Color.White
        Me.DatagridControlCCLInventarioResultado.CantidadTotalFilasEstimadas = CType(0, Long)
        Me.DatagridControlCCLInventarioResultado.CCLAvanzarConEnterEnGrilla = True
        Me.DatagridControlCCLInventarioResultado.CCLColorFondoTotales = System.Drawing.Color.DarkBlue
        Me.DatagridControlCCLInventarioResultado.CCLColorGrillaEdicion = System.Drawing.SystemColors.Control
        Me.DatagridControlCCLInventarioResultado.CCLColorGrillaSoloLectura = System.Drawing.Color.White
        Me.DatagridControlCCLInventarioResultado.CCLColorLetraTotales = System.Drawing.Color.White
        Me.DatagridControlCCLInventarioResultado.CCLContexto = Nothing
        Me.DatagridControlCCLInventarioResultado.CCLEditarConDobleClic = True
        Me.DatagridControlCCLInventarioResultado.CCLHabilitarAgrupacion = True
        Me.DatagridControlCCLInventarioResultado.CCLLayoutType = Nothing
        Me.DatagridControlCCLInventarioResultado.CCLModoDeAccesoADatos = CCLControls.CCLDatagridControl.TipoDeAccesoADatos.SoloLecturaOfflineOnline
        Me.DatagridControlCCLInventarioResultado.CCLOrdenamientoById = ""
        Me.DatagridControlCCLInventarioResultado.CCLOrdenamientoColumna = ""
        Me.DatagridControlCCLInventarioResultado.CCLPanelEncabezadoVisible = False
        Me.DatagridControlCCLInventarioResultado.CCLPermiteAgregar = True
        Me.DatagridControlCCLInventarioResultado.CCLPermiteCambiarTamanoFila = False
        Me.DatagridControlCCLInventarioResultado.CCLPermiteEditar = True
        Me.DatagridControlCCLInventarioResultado.CCLPermiteEliminar = False
        Me.DatagridControlCCLInventarioResultado.CCLPermiteExportar = True
        Me.DatagridControlCCLInventarioResultado.CCLPermiteExportarExcel = True
        Me.DatagridControlCCLInventarioResultado.CCLPermiteGrafico = True
        Me.DatagridControlCCLInventarioResultado.CCLPermiteVisualizarColumnas = True
        Me.DatagridControlCCLInventarioResultado.CCLPermiteVisualizarOrdenamiento = True
        Me.DatagridControlCCLInventarioResultado.CCLPermiteVisualizarVer = True
        Me.DatagridControlCCLInventarioResultado.CCLReInicializarColumnasAlRefrescar = False
        Me.DatagridControlCCLInventarioResultado.CCLSeleccionMultiple = False
        Me.DatagridControlCCLInventarioResultado.CCLTipoAdicionColumnas = CCLControls.CCLDatagridControl.TipoAdicionColumnas.ConLlaverizacionCabeceraRegistros
        Me.DatagridControlCCLInventarioResultado.CCLTipoDeAdicion = CCLControls.CCLDatagridControl.TipoAdicion.ModoBloqueoPessimistaFilas_Pessimista
        Me.DatagridControlCCLInventarioResultado.CCLTipoDeEdicion = CCLControls.CCLDatagridControl.TipoEdicion.ModoBloqueoPessimistaFilas_Pessimista
        Me.DatagridControlCCLInventarioResultado.CCLTipoSeleccion = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DatagridControlCCLInventarioResultado.CCLTituloAgregar = "Agregar"
        Me.DatagridControlCCLInventarioResultado.CCLTituloEdicion = "Editar"
        Me.DatagridControlCCLInventarioResultado.CCLTituloEliminar = "Eliminar"
        Me.DatagridControlCCLInventarioResultado.CCLTituloVer = "Ver"
        Me.DatagridControlCCLInventarioResultado.CCLVerColumnasCantidadMaxima = 10
        Me.DatagridControlCCLInventarioResultado.CCLverColumnasVisualizarTodas = True
        Me.DatagridControlCCLInventarioResultado.CCLVisualizarArchivoDeExcel = True
        Me.DatagridControlCCLInventarioResultado.CeldaConError = False
        Me.DatagridControlCCLInventarioResultado.ConfimandoCambios = False
        Me.DatagridControlCCLInventarioResultado.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DatagridControlCCLInventarioResultado.Filtro = "True"
        Me.DatagridControlCCLInventarioResultado.Location = New System.Drawing.Point(0, 0)
        Me.DatagridControlCCLInventarioResultado.MensajeError = ""
        Me.DatagridControlCCLInventarioResultado.Name = "DatagridControlCCLInventarioResultado"
        Me.DatagridControlCCLInventarioResultado.Size = New System.Drawing.Size(940, 390)
        Me.DatagridControlCCLInventarioResultado.TabIndex = 3
        Me.DatagridControlCCLInventarioResultado.TipoModificacionActual = CCLControls.CCLDatagridControl.TipoDeModificacionActual.MostrarTodos
        '
        'QueryInventoriesCountsForm_Mod
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(948, 442)
        Me.Controls.Add(Me.pnlDetalle)
        Me.Controls.Add(Me.Panel2)
        Me.Name = "QueryInventoriesCountsForm_Mod"
        Me.Text = ".:: Inventarios de Almacen - Panel de Control ::."
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.pnlDetalle.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.tpTareas.ResumeLayout(False)
        Me.TabControl2.ResumeLayout(False)
        Me.tpConteo.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.TxtConteoS1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpReconteo.ResumeLayout(False)
        Me.tpResultados2.ResumeLayout(False)
        Me.tpResultados.ResumeLayout(False)
        Me.tpIndicadores.ResumeLayout(False)
        Me.pnlPruebaIndicadores.ResumeLayout(False)
        Me.pnlPruebaIndicadores.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.tpCerrarInventario.ResumeLayout(False)
        Me.tpInventario.ResumeLayout(False)
        Me.ContextMenuStripUbicaciones.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.CMStripOTsRefresh.ResumeLayout(False)
        Me.ContextMenuStripOT.ResumeLayout(False)
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.tpInventarioResultado.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
