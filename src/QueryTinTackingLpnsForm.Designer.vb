<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class QueryTinTackingLpnsForm
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.DatagridControlCCL1 = New CCLControls.CCLDatagridControl()
        Me.PanelHeader = New System.Windows.Forms.Panel()
        Me.GrpStates = New System.Windows.Forms.GroupBox()
        Me.ChkAll = New System.Windows.Forms.CheckBox()
        Me.ChkInternalMovements = New System.Windows.Forms.CheckBox()
        Me.ChkInput = New System.Windows.Forms.CheckBox()
        Me.ChkOutputs = New System.Windows.Forms.CheckBox()
        Me.ChkSettings = New System.Windows.Forms.CheckBox()
        Me.ChkValorisation = New System.Windows.Forms.CheckBox()
        Me.GrpSearch = New System.Windows.Forms.GroupBox()
        Me.GrpDates = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.LblEndDate = New System.Windows.Forms.Label()
        Me.LblStartDate = New System.Windows.Forms.Label()
        Me.MkdTDateStart = New System.Windows.Forms.MaskedTextBox()
        Me.MkdTDateEnd = New System.Windows.Forms.MaskedTextBox()
        Me.ChkDates = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.LblStore = New System.Windows.Forms.Label()
        Me.LblCustomer = New System.Windows.Forms.Label()
        Me.LblProvider = New System.Windows.Forms.Label()
        Me.TxtStore = New System.Windows.Forms.TextBox()
        Me.TxtCustomer = New System.Windows.Forms.TextBox()
        Me.TxtProvider = New System.Windows.Forms.TextBox()
        Me.LblSku = New System.Windows.Forms.Label()
        Me.TxtSku = New System.Windows.Forms.TextBox()
        Me.TxtLot = New System.Windows.Forms.TextBox()
        Me.LblLot = New System.Windows.Forms.Label()
        Me.LblLpnCode = New System.Windows.Forms.Label()
        Me.TxtSerial = New System.Windows.Forms.TextBox()
        Me.LblSerial = New System.Windows.Forms.Label()
        Me.TxtLpnCode = New System.Windows.Forms.TextBox()
        Me.TxtDocument = New System.Windows.Forms.TextBox()
        Me.LblDocument = New System.Windows.Forms.Label()
        Me.LblNotes = New System.Windows.Forms.Label()
        Me.LblTask = New System.Windows.Forms.Label()
        Me.TxtNotes = New System.Windows.Forms.TextBox()
        Me.TxtTask = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.BtnSearch = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.LblTitle = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.LblPathMenu = New System.Windows.Forms.Label()
        Me.PanelHeader.SuspendLayout()
        Me.GrpStates.SuspendLayout()
        Me.GrpSearch.SuspendLayout()
        Me.GrpDates.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'DatagridControlCCL1
        '
        Me.DatagridControlCCL1.BackColor = System.Drawing.Color.Transparent
        Me.DatagridControlCCL1.CantidadTotalFilasEstimadas = CType(0, Long)
        Me.DatagridControlCCL1.CCLAvanzarConEnterEnGrilla = True
        Me.DatagridControlCCL1.CCLColorFondoTotales = System.Drawing.Color.DarkBlue
        Me.DatagridControlCCL1.CCLColorGrillaEdicion = System.Drawing.Color.Transparent
        Me.DatagridControlCCL1.CCLColorGrillaSoloLectura = System.Drawing.Color.White
        Me.DatagridControlCCL1.CCLColorLetraTotales = System.Drawing.Color.White
        Me.DatagridControlCCL1.CCLContexto = Nothing
        Me.DatagridControlCCL1.CCLEditarConDobleClic = True
        Me.DatagridControlCCL1.CCLHabilitarAgrupacion = True
        Me.DatagridControlCCL1.CCLLayoutType = Nothing
        Me.DatagridControlCCL1.CCLModoDeAccesoADatos = CType(1, Short)
        Me.DatagridControlCCL1.CCLOrdenamientoColumna = ""
        Me.DatagridControlCCL1.CCLPanelEncabezado = Me.PanelHeader
        Me.DatagridControlCCL1.CCLPanelEncabezadoVisible = True
        Me.DatagridControlCCL1.CCLPermiteAgregar = True
        Me.DatagridControlCCL1.CCLPermiteCambiarTamanoFila = False
        Me.DatagridControlCCL1.CCLPermiteEditar = True
        Me.DatagridControlCCL1.CCLPermiteEliminar = True
        Me.DatagridControlCCL1.CCLPermiteExportar = True
        Me.DatagridControlCCL1.CCLPermiteExportarExcel = True
        Me.DatagridControlCCL1.CCLPermiteGrafico = True
        Me.DatagridControlCCL1.CCLPermiteVisualizarColumnas = True
        Me.DatagridControlCCL1.CCLPermiteVisualizarOrdenamiento = True
        Me.DatagridControlCCL1.CCLPermiteVisualizarVer = True
        Me.DatagridControlCCL1.CCLReInicializarColumnasAlRefrescar = False
        Me.DatagridControlCCL1.CCLSeleccionMultiple = False
        Me.DatagridControlCCL1.CCLTipoAdicionColumnas = CType(1, Short)
        Me.DatagridControlCCL1.CCLTipoDeAdicion = CType(2, Short)
        Me.DatagridControlCCL1.CCLTipoDeEdicion = CType(2, Short)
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
        Me.DatagridControlCCL1.Location = New System.Drawing.Point(0, 253)
        Me.DatagridControlCCL1.MensajeError = ""
        Me.DatagridControlCCL1.Name = "DatagridControlCCL1"
        Me.DatagridControlCCL1.Size = New System.Drawing.Size(1024, 236)
        Me.DatagridControlCCL1.TabIndex = 25
        Me.DatagridControlCCL1.TipoModificacionActual = CType(3, Short)
        '
        'PanelHeader
        '
        Me.PanelHeader.BackColor = System.Drawing.Color.Transparent
        Me.PanelHeader.Controls.Add(Me.GrpStates)
        Me.PanelHeader.Controls.Add(Me.GrpSearch)
        Me.PanelHeader.Controls.Add(Me.Panel1)
        Me.PanelHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelHeader.Location = New System.Drawing.Point(0, 32)
        Me.PanelHeader.Name = "PanelHeader"
        Me.PanelHeader.Padding = New System.Windows.Forms.Padding(4, 4, 4, 0)
        Me.PanelHeader.Size = New System.Drawing.Size(1024, 221)
        Me.PanelHeader.TabIndex = 24
        '
        'GrpStates
        '
        Me.GrpStates.Controls.Add(Me.ChkAll)
        Me.GrpStates.Controls.Add(Me.ChkInternalMovements)
        Me.GrpStates.Controls.Add(Me.ChkInput)
        Me.GrpStates.Controls.Add(Me.ChkOutputs)
        Me.GrpStates.Controls.Add(Me.ChkSettings)
        Me.GrpStates.Controls.Add(Me.ChkValorisation)
        Me.GrpStates.Location = New System.Drawing.Point(10, 133)
        Me.GrpStates.Name = "GrpStates"
        Me.GrpStates.Size = New System.Drawing.Size(1005, 47)
        Me.GrpStates.TabIndex = 24
        Me.GrpStates.TabStop = False
        Me.GrpStates.Text = "States"
        '
        'ChkAll
        '
        Me.ChkAll.AutoSize = True
        Me.ChkAll.Checked = True
        Me.ChkAll.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkAll.Location = New System.Drawing.Point(39, 19)
        Me.ChkAll.Name = "ChkAll"
        Me.ChkAll.Size = New System.Drawing.Size(37, 17)
        Me.ChkAll.TabIndex = 8
        Me.ChkAll.Text = "All"
        Me.ChkAll.UseVisualStyleBackColor = True
        '
        'ChkInternalMovements
        '
        Me.ChkInternalMovements.AutoSize = True
        Me.ChkInternalMovements.Location = New System.Drawing.Point(844, 19)
        Me.ChkInternalMovements.Name = "ChkInternalMovements"
        Me.ChkInternalMovements.Size = New System.Drawing.Size(116, 17)
        Me.ChkInternalMovements.TabIndex = 7
        Me.ChkInternalMovements.Text = "InternalMovements"
        Me.ChkInternalMovements.UseVisualStyleBackColor = True
        '
        'ChkInput
        '
        Me.ChkInput.AutoSize = True
        Me.ChkInput.Location = New System.Drawing.Point(180, 19)
        Me.ChkInput.Name = "ChkInput"
        Me.ChkInput.Size = New System.Drawing.Size(55, 17)
        Me.ChkInput.TabIndex = 0
        Me.ChkInput.Text = "Inputs"
        Me.ChkInput.UseVisualStyleBackColor = True
        '
        'ChkOutputs
        '
        Me.ChkOutputs.AutoSize = True
        Me.ChkOutputs.Location = New System.Drawing.Point(336, 19)
        Me.ChkOutputs.Name = "ChkOutputs"
        Me.ChkOutputs.Size = New System.Drawing.Size(63, 17)
        Me.ChkOutputs.TabIndex = 1
        Me.ChkOutputs.Text = "Outputs"
        Me.ChkOutputs.UseVisualStyleBackColor = True
        '
        'ChkSettings
        '
        Me.ChkSettings.AutoSize = True
        Me.ChkSettings.Location = New System.Drawing.Point(497, 19)
        Me.ChkSettings.Name = "ChkSettings"
        Me.ChkSettings.Size = New System.Drawing.Size(64, 17)
        Me.ChkSettings.TabIndex = 2
        Me.ChkSettings.Text = "Settings"
        Me.ChkSettings.UseVisualStyleBackColor = True
        '
        'ChkValorisation
        '
        Me.ChkValorisation.AutoSize = True
        Me.ChkValorisation.Location = New System.Drawing.Point(663, 19)
        Me.ChkValorisation.Name = "ChkValorisation"
        Me.ChkValorisation.Size = New System.Drawing.Size(80, 17)
        Me.ChkValorisation.TabIndex = 6
        Me.ChkValorisation.Text = "Valorisation"
        Me.ChkValorisation.UseVisualStyleBackColor = True
        '
        'GrpSearch
        '
        Me.GrpSearch.Controls.Add(Me.GrpDates)
        Me.GrpSearch.Controls.Add(Me.TableLayoutPanel1)
        Me.GrpSearch.Location = New System.Drawing.Point(10, 2)
        Me.GrpSearch.Name = "GrpSearch"
        Me.GrpSearch.Size = New System.Drawing.Size(1032, 129)
        Me.GrpSearch.TabIndex = 22
        Me.GrpSearch.TabStop = False
        Me.GrpSearch.Text = "GroupBox1"
        '
        'GrpDates
        '
        Me.GrpDates.Controls.Add(Me.TableLayoutPanel3)
        Me.GrpDates.Controls.Add(Me.ChkDates)
        Me.GrpDates.Location = New System.Drawing.Point(743, 8)
        Me.GrpDates.Name = "GrpDates"
        Me.GrpDates.Size = New System.Drawing.Size(262, 103)
        Me.GrpDates.TabIndex = 21
        Me.GrpDates.TabStop = False
        Me.GrpDates.Text = "Date Created"
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 2
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 42.61604!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 57.38396!))
        Me.TableLayoutPanel3.Controls.Add(Me.LblEndDate, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.LblStartDate, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.MkdTDateStart, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.MkdTDateEnd, 1, 1)
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(19, 42)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 2
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(237, 56)
        Me.TableLayoutPanel3.TabIndex = 19
        '
        'LblEndDate
        '
        Me.LblEndDate.AutoSize = True
        Me.LblEndDate.Dock = System.Windows.Forms.DockStyle.Right
        Me.LblEndDate.Location = New System.Drawing.Point(33, 28)
        Me.LblEndDate.Name = "LblEndDate"
        Me.LblEndDate.Size = New System.Drawing.Size(65, 28)
        Me.LblEndDate.TabIndex = 15
        Me.LblEndDate.Text = "DATE_END"
        Me.LblEndDate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblStartDate
        '
        Me.LblStartDate.AutoSize = True
        Me.LblStartDate.Dock = System.Windows.Forms.DockStyle.Right
        Me.LblStartDate.Location = New System.Drawing.Point(23, 0)
        Me.LblStartDate.Name = "LblStartDate"
        Me.LblStartDate.Size = New System.Drawing.Size(75, 28)
        Me.LblStartDate.TabIndex = 14
        Me.LblStartDate.Text = "DATE_BEGIN"
        Me.LblStartDate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'MkdTDateStart
        '
        Me.MkdTDateStart.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MkdTDateStart.Location = New System.Drawing.Point(104, 3)
        Me.MkdTDateStart.Mask = "00/00/0000 00:00"
        Me.MkdTDateStart.Name = "MkdTDateStart"
        Me.MkdTDateStart.Size = New System.Drawing.Size(130, 20)
        Me.MkdTDateStart.TabIndex = 16
        Me.MkdTDateStart.ValidatingType = GetType(Date)
        '
        'MkdTDateEnd
        '
        Me.MkdTDateEnd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MkdTDateEnd.Location = New System.Drawing.Point(104, 31)
        Me.MkdTDateEnd.Mask = "00/00/0000 00:00"
        Me.MkdTDateEnd.Name = "MkdTDateEnd"
        Me.MkdTDateEnd.Size = New System.Drawing.Size(130, 20)
        Me.MkdTDateEnd.TabIndex = 17
        Me.MkdTDateEnd.ValidatingType = GetType(Date)
        '
        'ChkDates
        '
        Me.ChkDates.AutoSize = True
        Me.ChkDates.Location = New System.Drawing.Point(20, 19)
        Me.ChkDates.Name = "ChkDates"
        Me.ChkDates.Size = New System.Drawing.Size(15, 14)
        Me.ChkDates.TabIndex = 5
        Me.ChkDates.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 7
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.LblStore, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.LblCustomer, 4, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.LblProvider, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TxtStore, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.TxtCustomer, 5, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TxtProvider, 3, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.LblSku, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TxtSku, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TxtLot, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.LblLot, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.LblLpnCode, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TxtSerial, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.LblSerial, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TxtLpnCode, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TxtDocument, 5, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LblDocument, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LblNotes, 4, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.LblTask, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TxtNotes, 5, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TxtTask, 1, 2)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(7, 17)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 5
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(724, 106)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'LblStore
        '
        Me.LblStore.Location = New System.Drawing.Point(3, 75)
        Me.LblStore.Name = "LblStore"
        Me.LblStore.Size = New System.Drawing.Size(84, 25)
        Me.LblStore.TabIndex = 28
        Me.LblStore.Text = "Tienda"
        Me.LblStore.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblCustomer
        '
        Me.LblCustomer.Location = New System.Drawing.Point(483, 50)
        Me.LblCustomer.Name = "LblCustomer"
        Me.LblCustomer.Size = New System.Drawing.Size(84, 25)
        Me.LblCustomer.TabIndex = 28
        Me.LblCustomer.Text = "Cliente"
        Me.LblCustomer.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblProvider
        '
        Me.LblProvider.Location = New System.Drawing.Point(243, 50)
        Me.LblProvider.Name = "LblProvider"
        Me.LblProvider.Size = New System.Drawing.Size(84, 25)
        Me.LblProvider.TabIndex = 28
        Me.LblProvider.Text = "Provider"
        Me.LblProvider.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtStore
        '
        Me.TxtStore.Location = New System.Drawing.Point(93, 78)
        Me.TxtStore.Name = "TxtStore"
        Me.TxtStore.Size = New System.Drawing.Size(144, 20)
        Me.TxtStore.TabIndex = 30
        '
        'TxtCustomer
        '
        Me.TxtCustomer.Location = New System.Drawing.Point(573, 53)
        Me.TxtCustomer.Name = "TxtCustomer"
        Me.TxtCustomer.Size = New System.Drawing.Size(144, 20)
        Me.TxtCustomer.TabIndex = 30
        '
        'TxtProvider
        '
        Me.TxtProvider.Location = New System.Drawing.Point(333, 53)
        Me.TxtProvider.Name = "TxtProvider"
        Me.TxtProvider.Size = New System.Drawing.Size(144, 20)
        Me.TxtProvider.TabIndex = 30
        '
        'LblSku
        '
        Me.LblSku.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblSku.Location = New System.Drawing.Point(3, 0)
        Me.LblSku.Name = "LblSku"
        Me.LblSku.Size = New System.Drawing.Size(84, 25)
        Me.LblSku.TabIndex = 20
        Me.LblSku.Text = "Sku"
        Me.LblSku.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtSku
        '
        Me.TxtSku.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtSku.Location = New System.Drawing.Point(93, 3)
        Me.TxtSku.Name = "TxtSku"
        Me.TxtSku.Size = New System.Drawing.Size(144, 20)
        Me.TxtSku.TabIndex = 1
        '
        'TxtLot
        '
        Me.TxtLot.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtLot.Location = New System.Drawing.Point(93, 28)
        Me.TxtLot.Name = "TxtLot"
        Me.TxtLot.Size = New System.Drawing.Size(144, 20)
        Me.TxtLot.TabIndex = 2
        '
        'LblLot
        '
        Me.LblLot.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblLot.Location = New System.Drawing.Point(3, 25)
        Me.LblLot.Name = "LblLot"
        Me.LblLot.Size = New System.Drawing.Size(84, 25)
        Me.LblLot.TabIndex = 25
        Me.LblLot.Text = "Lote"
        Me.LblLot.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblLpnCode
        '
        Me.LblLpnCode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblLpnCode.Location = New System.Drawing.Point(243, 0)
        Me.LblLpnCode.Name = "LblLpnCode"
        Me.LblLpnCode.Size = New System.Drawing.Size(84, 25)
        Me.LblLpnCode.TabIndex = 19
        Me.LblLpnCode.Text = "Lpn Code"
        Me.LblLpnCode.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtSerial
        '
        Me.TxtSerial.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtSerial.Location = New System.Drawing.Point(333, 28)
        Me.TxtSerial.Name = "TxtSerial"
        Me.TxtSerial.Size = New System.Drawing.Size(144, 20)
        Me.TxtSerial.TabIndex = 4
        '
        'LblSerial
        '
        Me.LblSerial.Location = New System.Drawing.Point(243, 25)
        Me.LblSerial.Name = "LblSerial"
        Me.LblSerial.Size = New System.Drawing.Size(84, 25)
        Me.LblSerial.TabIndex = 26
        Me.LblSerial.Text = "Serial"
        Me.LblSerial.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtLpnCode
        '
        Me.TxtLpnCode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtLpnCode.Location = New System.Drawing.Point(333, 3)
        Me.TxtLpnCode.Name = "TxtLpnCode"
        Me.TxtLpnCode.Size = New System.Drawing.Size(144, 20)
        Me.TxtLpnCode.TabIndex = 27
        '
        'TxtDocument
        '
        Me.TxtDocument.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtDocument.Location = New System.Drawing.Point(573, 3)
        Me.TxtDocument.Name = "TxtDocument"
        Me.TxtDocument.Size = New System.Drawing.Size(144, 20)
        Me.TxtDocument.TabIndex = 28
        '
        'LblDocument
        '
        Me.LblDocument.Location = New System.Drawing.Point(483, 0)
        Me.LblDocument.Name = "LblDocument"
        Me.LblDocument.Size = New System.Drawing.Size(84, 25)
        Me.LblDocument.TabIndex = 27
        Me.LblDocument.Text = "Document"
        Me.LblDocument.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblNotes
        '
        Me.LblNotes.Location = New System.Drawing.Point(483, 25)
        Me.LblNotes.Name = "LblNotes"
        Me.LblNotes.Size = New System.Drawing.Size(84, 25)
        Me.LblNotes.TabIndex = 27
        Me.LblNotes.Text = "Notes"
        Me.LblNotes.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblTask
        '
        Me.LblTask.Location = New System.Drawing.Point(3, 50)
        Me.LblTask.Name = "LblTask"
        Me.LblTask.Size = New System.Drawing.Size(84, 25)
        Me.LblTask.TabIndex = 27
        Me.LblTask.Text = "Task"
        Me.LblTask.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtNotes
        '
        Me.TxtNotes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtNotes.Location = New System.Drawing.Point(573, 28)
        Me.TxtNotes.Name = "TxtNotes"
        Me.TxtNotes.Size = New System.Drawing.Size(144, 20)
        Me.TxtNotes.TabIndex = 28
        '
        'TxtTask
        '
        Me.TxtTask.Location = New System.Drawing.Point(93, 53)
        Me.TxtTask.Name = "TxtTask"
        Me.TxtTask.Size = New System.Drawing.Size(144, 20)
        Me.TxtTask.TabIndex = 29
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.BtnSearch)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(4, 191)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(0, 0, 8, 0)
        Me.Panel1.Size = New System.Drawing.Size(1016, 30)
        Me.Panel1.TabIndex = 3
        '
        'BtnSearch
        '
        Me.BtnSearch.Dock = System.Windows.Forms.DockStyle.Right
        Me.BtnSearch.Image = My.Resources.Resources.BtnSearch_Image
        Me.BtnSearch.Location = New System.Drawing.Point(926, 0)
        Me.BtnSearch.Name = "BtnSearch"
        Me.BtnSearch.Size = New System.Drawing.Size(82, 30)
        Me.BtnSearch.TabIndex = 3
        Me.BtnSearch.Text = "SEARCH"
        Me.BtnSearch.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnSearch.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.LblTitle)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1024, 32)
        Me.Panel2.TabIndex = 23
        '
        'LblTitle
        '
        Me.LblTitle.AutoSize = True
        Me.LblTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTitle.Location = New System.Drawing.Point(7, 10)
        Me.LblTitle.Name = "LblTitle"
        Me.LblTitle.Size = New System.Drawing.Size(43, 20)
        Me.LblTitle.TabIndex = 1
        Me.LblTitle.Text = "Title"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.LblPathMenu)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(0, 489)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1024, 24)
        Me.Panel3.TabIndex = 22
        '
        'LblPathMenu
        '
        Me.LblPathMenu.AutoSize = True
        Me.LblPathMenu.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblPathMenu.Location = New System.Drawing.Point(13, 6)
        Me.LblPathMenu.Name = "LblPathMenu"
        Me.LblPathMenu.Size = New System.Drawing.Size(64, 13)
        Me.LblPathMenu.TabIndex = 0
        Me.LblPathMenu.Text = "PathMenu"
        '
        'QueryTinTackingLpnsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1024, 513)
        Me.Controls.Add(Me.DatagridControlCCL1)
        Me.Controls.Add(Me.PanelHeader)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel3)
        Me.Name = "QueryTinTackingLpnsForm"
        Me.Text = "QueryTinTackingLpnsForm"
        Me.PanelHeader.ResumeLayout(False)
        Me.GrpStates.ResumeLayout(False)
        Me.GrpStates.PerformLayout()
        Me.GrpSearch.ResumeLayout(False)
        Me.GrpDates.ResumeLayout(False)
        Me.GrpDates.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DatagridControlCCL1 As CCLControls.CCLDatagridControl
    Friend WithEvents PanelHeader As System.Windows.Forms.Panel
    Friend WithEvents GrpSearch As System.Windows.Forms.GroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents BtnSearch As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents LblTitle As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents LblPathMenu As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LblSku As System.Windows.Forms.Label
    Friend WithEvents TxtSku As System.Windows.Forms.TextBox
    Friend WithEvents TxtLot As System.Windows.Forms.TextBox
    Friend WithEvents LblLot As System.Windows.Forms.Label
    Friend WithEvents TxtSerial As System.Windows.Forms.TextBox
    Friend WithEvents LblSerial As System.Windows.Forms.Label
    Friend WithEvents LblLpnCode As System.Windows.Forms.Label
    Friend WithEvents GrpDates As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LblEndDate As System.Windows.Forms.Label
    Friend WithEvents LblStartDate As System.Windows.Forms.Label
    Friend WithEvents ChkDates As System.Windows.Forms.CheckBox
    Friend WithEvents TxtNotes As System.Windows.Forms.TextBox
    Friend WithEvents TxtLpnCode As System.Windows.Forms.TextBox
    Friend WithEvents TxtDocument As System.Windows.Forms.TextBox
    Friend WithEvents LblNotes As System.Windows.Forms.Label
    Friend WithEvents LblTask As System.Windows.Forms.Label
    Friend WithEvents LblDocument As System.Windows.Forms.Label
    Friend WithEvents TxtTask As System.Windows.Forms.TextBox
    Friend WithEvents GrpStates As System.Windows.Forms.GroupBox
    Friend WithEvents ChkAll As System.Windows.Forms.CheckBox
    Friend WithEvents ChkInternalMovements As System.Windows.Forms.CheckBox
    Friend WithEvents ChkInput As System.Windows.Forms.CheckBox
    Friend WithEvents ChkOutputs As System.Windows.Forms.CheckBox
    Friend WithEvents ChkSettings As System.Windows.Forms.CheckBox
    Friend WithEvents ChkValorisation As System.Windows.Forms.CheckBox
    Friend WithEvents MkdTDateStart As System.Windows.Forms.MaskedTextBox
    Friend WithEvents MkdTDateEnd As System.Windows.Forms.MaskedTextBox
    Friend WithEvents LblStore As Label
    Friend WithEvents LblCustomer As Label
    Friend WithEvents LblProvider As Label
    Friend WithEvents TxtStore As TextBox
    Friend WithEvents TxtCustomer As TextBox
    Friend WithEvents TxtProvider As TextBox
End Class
