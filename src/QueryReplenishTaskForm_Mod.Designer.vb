<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class QueryReplenishTaskForm_Mod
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
        Me.PanelHeader = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.BtnSearch = New System.Windows.Forms.Button()
        Me.GbFrm = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.LblTaskId = New System.Windows.Forms.Label()
        Me.TxtTaskId = New System.Windows.Forms.TextBox()
        Me.LblSku = New System.Windows.Forms.Label()
        Me.TxtSku = New System.Windows.Forms.TextBox()
        Me.LblUser = New System.Windows.Forms.Label()
        Me.TxtUser = New System.Windows.Forms.TextBox()
        Me.LblLpnSrc = New System.Windows.Forms.Label()
        Me.TxtLpnSrc = New System.Windows.Forms.TextBox()
        Me.LblLpnDst = New System.Windows.Forms.Label()
        Me.TxtLpnDst = New System.Windows.Forms.TextBox()
        Me.LblState = New System.Windows.Forms.Label()
        Me.CmbState = New System.Windows.Forms.ComboBox()
        Me.LblLocationSrc = New System.Windows.Forms.Label()
        Me.TxtLocationSrc = New System.Windows.Forms.TextBox()
        Me.LblLocationDst = New System.Windows.Forms.Label()
        Me.TxtLocationDst = New System.Windows.Forms.TextBox()
        Me.GrpStates = New System.Windows.Forms.GroupBox()
        Me.ChkAll = New System.Windows.Forms.CheckBox()
        Me.ChkPending = New System.Windows.Forms.CheckBox()
        Me.ChkActive = New System.Windows.Forms.CheckBox()
        Me.ChkPaused = New System.Windows.Forms.CheckBox()
        Me.ChkWP = New System.Windows.Forms.CheckBox()
        Me.ChkComplete = New System.Windows.Forms.CheckBox()
        Me.ChkCanceled = New System.Windows.Forms.CheckBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.LblTitle = New System.Windows.Forms.Label()
        Me.PanelDetail = New System.Windows.Forms.Panel()
        Me.DatagridControlCCL1 = New CCLControls.CCLDatagridControl()
        Me.PanelHeader.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GbFrm.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GrpStates.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.PanelDetail.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelHeader
        '
        Me.PanelHeader.BackColor = System.Drawing.Color.Transparent
        Me.PanelHeader.Controls.Add(Me.Panel1)
        Me.PanelHeader.Controls.Add(Me.GrpStates)
        Me.PanelHeader.Controls.Add(Me.GbFrm)
        Me.PanelHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelHeader.Location = New System.Drawing.Point(0, 32)
        Me.PanelHeader.Name = "PanelHeader"
        Me.PanelHeader.Padding = New System.Windows.Forms.Padding(4, 4, 4, 0)
        Me.PanelHeader.Size = New System.Drawing.Size(990, 144)
        Me.PanelHeader.TabIndex = 25
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.BtnSearch)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(4, 112)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(982, 32)
        Me.Panel1.TabIndex = 22
        '
        'BtnSearch
        '
        Me.BtnSearch.Dock = System.Windows.Forms.DockStyle.Right
        Me.BtnSearch.Image = My.Resources.Resources.BtnSearch_Image
        Me.BtnSearch.Location = New System.Drawing.Point(900, 0)
        Me.BtnSearch.Name = "BtnSearch"
        Me.BtnSearch.Size = New System.Drawing.Size(82, 32)
        Me.BtnSearch.TabIndex = 9
        Me.BtnSearch.Text = "SEARCH"
        Me.BtnSearch.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnSearch.UseVisualStyleBackColor = True
        '
        'GbFrm
        '
        Me.GbFrm.Controls.Add(Me.TableLayoutPanel1)
        Me.GbFrm.Location = New System.Drawing.Point(4, 3)
        Me.GbFrm.Name = "GbFrm"
        Me.GbFrm.Size = New System.Drawing.Size(710, 102)
        Me.GbFrm.TabIndex = 21
        Me.GbFrm.TabStop = False
        Me.GbFrm.Text = "GroupBox1"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 6
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 130.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 130.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 130.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.LblTaskId, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TxtTaskId, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LblSku, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TxtSku, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LblUser, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TxtUser, 5, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LblLpnSrc, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TxtLpnSrc, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.LblLpnDst, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TxtLpnDst, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.LblState, 4, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.CmbState, 5, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.LblLocationSrc, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TxtLocationSrc, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.LblLocationDst, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TxtLocationDst, 3, 2)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(7, 16)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(690, 78)
        Me.TableLayoutPanel1.TabIndex = 36
        '
        'LblTaskId
        '
        Me.LblTaskId.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblTaskId.Location = New System.Drawing.Point(3, 0)
        Me.LblTaskId.Name = "LblTaskId"
        Me.LblTaskId.Size = New System.Drawing.Size(94, 26)
        Me.LblTaskId.TabIndex = 31
        Me.LblTaskId.Text = "Label1"
        Me.LblTaskId.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtTaskId
        '
        Me.TxtTaskId.Location = New System.Drawing.Point(103, 3)
        Me.TxtTaskId.Name = "TxtTaskId"
        Me.TxtTaskId.Size = New System.Drawing.Size(124, 20)
        Me.TxtTaskId.TabIndex = 1
        '
        'LblSku
        '
        Me.LblSku.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblSku.Location = New System.Drawing.Point(233, 0)
        Me.LblSku.Name = "LblSku"
        Me.LblSku.Size = New System.Drawing.Size(94, 26)
        Me.LblSku.TabIndex = 32
        Me.LblSku.Text = "Label2"
        Me.LblSku.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtSku
        '
        Me.TxtSku.Location = New System.Drawing.Point(333, 3)
        Me.TxtSku.Name = "TxtSku"
        Me.TxtSku.Size = New System.Drawing.Size(124, 20)
        Me.TxtSku.TabIndex = 2
        '
        'LblUser
        '
        Me.LblUser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblUser.Location = New System.Drawing.Point(463, 0)
        Me.LblUser.Name = "LblUser"
        Me.LblUser.Size = New System.Drawing.Size(94, 26)
        Me.LblUser.TabIndex = 33
        Me.LblUser.Text = "Label3"
        Me.LblUser.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtUser
        '
        Me.TxtUser.Location = New System.Drawing.Point(563, 3)
        Me.TxtUser.Name = "TxtUser"
        Me.TxtUser.Size = New System.Drawing.Size(124, 20)
        Me.TxtUser.TabIndex = 3
        '
        'LblLpnSrc
        '
        Me.LblLpnSrc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblLpnSrc.Location = New System.Drawing.Point(3, 26)
        Me.LblLpnSrc.Name = "LblLpnSrc"
        Me.LblLpnSrc.Size = New System.Drawing.Size(94, 26)
        Me.LblLpnSrc.TabIndex = 34
        Me.LblLpnSrc.Text = "Label4"
        Me.LblLpnSrc.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtLpnSrc
        '
        Me.TxtLpnSrc.Location = New System.Drawing.Point(103, 29)
        Me.TxtLpnSrc.Name = "TxtLpnSrc"
        Me.TxtLpnSrc.Size = New System.Drawing.Size(124, 20)
        Me.TxtLpnSrc.TabIndex = 4
        '
        'LblLpnDst
        '
        Me.LblLpnDst.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblLpnDst.Location = New System.Drawing.Point(233, 26)
        Me.LblLpnDst.Name = "LblLpnDst"
        Me.LblLpnDst.Size = New System.Drawing.Size(94, 26)
        Me.LblLpnDst.TabIndex = 35
        Me.LblLpnDst.Text = "Label5"
        Me.LblLpnDst.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtLpnDst
        '
        Me.TxtLpnDst.Location = New System.Drawing.Point(333, 29)
        Me.TxtLpnDst.Name = "TxtLpnDst"
        Me.TxtLpnDst.Size = New System.Drawing.Size(124, 20)
        Me.TxtLpnDst.TabIndex = 5
        '
        'LblState
        '
        Me.LblState.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblState.Location = New System.Drawing.Point(463, 26)
        Me.LblState.Name = "LblState"
        Me.LblState.Size = New System.Drawing.Size(94, 26)
        Me.LblState.TabIndex = 36
        Me.LblState.Text = "Label6"
        Me.LblState.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CmbState
        '
        Me.CmbState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbState.FormattingEnabled = True
        Me.CmbState.Location = New System.Drawing.Point(563, 29)
        Me.CmbState.Name = "CmbState"
        Me.CmbState.Size = New System.Drawing.Size(124, 21)
        Me.CmbState.TabIndex = 6
        '
        'LblLocationSrc
        '
        Me.LblLocationSrc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblLocationSrc.Location = New System.Drawing.Point(3, 52)
        Me.LblLocationSrc.Name = "LblLocationSrc"
        Me.LblLocationSrc.Size = New System.Drawing.Size(94, 26)
        Me.LblLocationSrc.TabIndex = 37
        Me.LblLocationSrc.Text = "Label7"
        Me.LblLocationSrc.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtLocationSrc
        '
        Me.TxtLocationSrc.Location = New System.Drawing.Point(103, 55)
        Me.TxtLocationSrc.Name = "TxtLocationSrc"
        Me.TxtLocationSrc.Size = New System.Drawing.Size(124, 20)
        Me.TxtLocationSrc.TabIndex = 7
        '
        'LblLocationDst
        '
        Me.LblLocationDst.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblLocationDst.Location = New System.Drawing.Point(233, 52)
        Me.LblLocationDst.Name = "LblLocationDst"
        Me.LblLocationDst.Size = New System.Drawing.Size(94, 26)
        Me.LblLocationDst.TabIndex = 38
        Me.LblLocationDst.Text = "Label8"
        Me.LblLocationDst.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtLocationDst
        '
        Me.TxtLocationDst.Location = New System.Drawing.Point(333, 55)
        Me.TxtLocationDst.Name = "TxtLocationDst"
        Me.TxtLocationDst.Size = New System.Drawing.Size(124, 20)
        Me.TxtLocationDst.TabIndex = 8
        '
        'GrpStates
        '
        Me.GrpStates.Controls.Add(Me.ChkAll)
        Me.GrpStates.Controls.Add(Me.ChkPending)
        Me.GrpStates.Controls.Add(Me.ChkActive)
        Me.GrpStates.Controls.Add(Me.ChkPaused)
        Me.GrpStates.Controls.Add(Me.ChkWP)
        Me.GrpStates.Controls.Add(Me.ChkComplete)
        Me.GrpStates.Controls.Add(Me.ChkCanceled)
        Me.GrpStates.Location = New System.Drawing.Point(720, 3)
        Me.GrpStates.Name = "GrpStates"
        Me.GrpStates.Size = New System.Drawing.Size(250, 102)
        Me.GrpStates.TabIndex = 23
        Me.GrpStates.TabStop = False
        Me.GrpStates.Text = "Estados"
        '
        'ChkAll
        '
        Me.ChkAll.AutoSize = True
        Me.ChkAll.Location = New System.Drawing.Point(10, 16)
        Me.ChkAll.Name = "ChkAll"
        Me.ChkAll.Size = New System.Drawing.Size(100, 17)
        Me.ChkAll.TabIndex = 0
        Me.ChkAll.Text = "Todos"
        Me.ChkAll.UseVisualStyleBackColor = True
        '
        'ChkPending
        '
        Me.ChkPending.AutoSize = True
        Me.ChkPending.Checked = True
        Me.ChkPending.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkPending.Location = New System.Drawing.Point(10, 36)
        Me.ChkPending.Name = "ChkPending"
        Me.ChkPending.Size = New System.Drawing.Size(100, 17)
        Me.ChkPending.TabIndex = 1
        Me.ChkPending.Text = "Pendiente"
        Me.ChkPending.UseVisualStyleBackColor = True
        '
        'ChkActive
        '
        Me.ChkActive.AutoSize = True
        Me.ChkActive.Checked = True
        Me.ChkActive.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkActive.Location = New System.Drawing.Point(10, 56)
        Me.ChkActive.Name = "ChkActive"
        Me.ChkActive.Size = New System.Drawing.Size(100, 17)
        Me.ChkActive.TabIndex = 2
        Me.ChkActive.Text = "Activa"
        Me.ChkActive.UseVisualStyleBackColor = True
        '
        'ChkPaused
        '
        Me.ChkPaused.AutoSize = True
        Me.ChkPaused.Checked = True
        Me.ChkPaused.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkPaused.Location = New System.Drawing.Point(10, 76)
        Me.ChkPaused.Name = "ChkPaused"
        Me.ChkPaused.Size = New System.Drawing.Size(100, 17)
        Me.ChkPaused.TabIndex = 3
        Me.ChkPaused.Text = "Pausada"
        Me.ChkPaused.UseVisualStyleBackColor = True
        '
        'ChkWP
        '
        Me.ChkWP.AutoSize = True
        Me.ChkWP.Checked = True
        Me.ChkWP.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkWP.Location = New System.Drawing.Point(125, 16)
        Me.ChkWP.Name = "ChkWP"
        Me.ChkWP.Size = New System.Drawing.Size(100, 17)
        Me.ChkWP.TabIndex = 4
        Me.ChkWP.Text = "En proceso"
        Me.ChkWP.UseVisualStyleBackColor = True
        '
        'ChkComplete
        '
        Me.ChkComplete.AutoSize = True
        Me.ChkComplete.Location = New System.Drawing.Point(125, 36)
        Me.ChkComplete.Name = "ChkComplete"
        Me.ChkComplete.Size = New System.Drawing.Size(100, 17)
        Me.ChkComplete.TabIndex = 5
        Me.ChkComplete.Text = "Completada"
        Me.ChkComplete.UseVisualStyleBackColor = True
        '
        'ChkCanceled
        '
        Me.ChkCanceled.AutoSize = True
        Me.ChkCanceled.Location = New System.Drawing.Point(125, 56)
        Me.ChkCanceled.Name = "ChkCanceled"
        Me.ChkCanceled.Size = New System.Drawing.Size(100, 17)
        Me.ChkCanceled.TabIndex = 6
        Me.ChkCanceled.Text = "Cancelada"
        Me.ChkCanceled.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.LblTitle)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(990, 32)
        Me.Panel2.TabIndex = 5
        '
        'LblTitle
        '
        Me.LblTitle.AutoSize = True
        Me.LblTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTitle.Location = New System.Drawing.Point(7, 10)
        Me.LblTitle.Name = "LblTitle"
        Me.LblTitle.Size = New System.Drawing.Size(236, 20)
        Me.LblTitle.TabIndex = 1
        Me.LblTitle.Text = "Tareas de reabastecimiento"
        '
        'PanelDetail
        '
        Me.PanelDetail.BackColor = System.Drawing.SystemColors.Control
        Me.PanelDetail.Controls.Add(Me.DatagridControlCCL1)
        Me.PanelDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelDetail.Location = New System.Drawing.Point(0, 176)
        Me.PanelDetail.Name = "PanelDetail"
        Me.PanelDetail.Padding = New System.Windows.Forms.Padding(4)
        Me.PanelDetail.Size = New System.Drawing.Size(990, 274)
        Me.PanelDetail.TabIndex = 26
        '
        'DatagridControlCCL1
        '
        Me.DatagridControlCCL1.BackColor = System.Drawing.Color.Transparent
        Me.DatagridControlCCL1.CantidadTotalFilasEstimadas = CType(0, Long)
        Me.DatagridControlCCL1.CCLAvanzarConEnterEnGrilla = True
        Me.DatagridControlCCL1.CCLColorFondoTotales = System.Drawing.Color.DarkBlue
        Me.DatagridControlCCL1.CCLColorGrillaEdicion = System.Drawing.SystemColors.Control
        Me.DatagridControlCCL1.CCLColorGrillaSoloLectura = System.Drawing.Color.White
        Me.DatagridControlCCL1.CCLColorLetraTotales = System.Drawing.Color.White
        Me.DatagridControlCCL1.CCLContexto = Nothing
        Me.DatagridControlCCL1.CCLEditarConDobleClic = False
        Me.DatagridControlCCL1.CCLHabilitarAgrupacion = True
        Me.DatagridControlCCL1.CCLLayoutType = Nothing
        Me.DatagridControlCCL1.CCLModoDeAccesoADatos = CCLControls.CCLDatagridControl.TipoDeAccesoADatos.Consulta
        Me.DatagridControlCCL1.CCLOrdenamientoById = ""
        Me.DatagridControlCCL1.CCLOrdenamientoColumna = ""
        Me.DatagridControlCCL1.CCLPanelEncabezado = Me.PanelHeader
        Me.DatagridControlCCL1.CCLPanelEncabezadoVisible = True
        Me.DatagridControlCCL1.CCLPermiteAgregar = False
        Me.DatagridControlCCL1.CCLPermiteCambiarTamanoFila = False
        Me.DatagridControlCCL1.CCLPermiteEditar = False
        Me.DatagridControlCCL1.CCLPermiteEliminar = False
        Me.DatagridControlCCL1.CCLPermiteExportar = True
        Me.DatagridControlCCL1.CCLPermiteExportarExcel = True
        Me.DatagridControlCCL1.CCLPermiteGrafico = True
        Me.DatagridControlCCL1.CCLPermiteVisualizarColumnas = True
        Me.DatagridControlCCL1.CCLPermiteVisualizarOrdenamiento = True
        Me.DatagridControlCCL1.CCLPermiteVisualizarVer = True
        Me.DatagridControlCCL1.CCLReInicializarColumnasAlRefrescar = False
        Me.DatagridControlCCL1.CCLSeleccionMultiple = True
        Me.DatagridControlCCL1.CCLTipoAdicionColumnas = CCLControls.CCLDatagridControl.TipoAdicionColumnas.Todas
        Me.DatagridControlCCL1.CCLTipoDeAdicion = CCLControls.CCLDatagridControl.TipoAdicion.SinAdicion
        Me.DatagridControlCCL1.CCLTipoDeEdicion = CCLControls.CCLDatagridControl.TipoEdicion.SinEdicion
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
        Me.DatagridControlCCL1.Location = New System.Drawing.Point(4, 4)
        Me.DatagridControlCCL1.MensajeError = ""
        Me.DatagridControlCCL1.Name = "DatagridControlCCL1"
        Me.DatagridControlCCL1.Size = New System.Drawing.Size(982, 266)
        Me.DatagridControlCCL1.TabIndex = 5
        Me.DatagridControlCCL1.TipoModificacionActual = CCLControls.CCLDatagridControl.TipoDeModificacionActual.SinModificaciones
        '
        'QueryReplenishTaskForm_Mod
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(990, 450)
        Me.Controls.Add(Me.PanelDetail)
        Me.Controls.Add(Me.PanelHeader)
        Me.Controls.Add(Me.Panel2)
        Me.Name = "QueryReplenishTaskForm_Mod"
        Me.Text = "QueryReplenishTaskForm_Mod"
        Me.PanelHeader.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.GbFrm.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.GrpStates.ResumeLayout(False)
        Me.GrpStates.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.PanelDetail.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelHeader As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents BtnSearch As System.Windows.Forms.Button
    Friend WithEvents GbFrm As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LblTaskId As System.Windows.Forms.Label
    Friend WithEvents TxtTaskId As System.Windows.Forms.TextBox
    Friend WithEvents LblSku As System.Windows.Forms.Label
    Friend WithEvents TxtSku As System.Windows.Forms.TextBox
    Friend WithEvents LblUser As System.Windows.Forms.Label
    Friend WithEvents TxtUser As System.Windows.Forms.TextBox
    Friend WithEvents LblLpnSrc As System.Windows.Forms.Label
    Friend WithEvents TxtLpnSrc As System.Windows.Forms.TextBox
    Friend WithEvents LblLpnDst As System.Windows.Forms.Label
    Friend WithEvents TxtLpnDst As System.Windows.Forms.TextBox
    Friend WithEvents LblState As System.Windows.Forms.Label
    Friend WithEvents CmbState As System.Windows.Forms.ComboBox
    Friend WithEvents LblLocationSrc As System.Windows.Forms.Label
    Friend WithEvents TxtLocationSrc As System.Windows.Forms.TextBox
    Friend WithEvents LblLocationDst As System.Windows.Forms.Label
    Friend WithEvents TxtLocationDst As System.Windows.Forms.TextBox
    Friend WithEvents GrpStates As System.Windows.Forms.GroupBox
    Friend WithEvents ChkAll As System.Windows.Forms.CheckBox
    Friend WithEvents ChkPending As System.Windows.Forms.CheckBox
    Friend WithEvents ChkActive As System.Windows.Forms.CheckBox
    Friend WithEvents ChkPaused As System.Windows.Forms.CheckBox
    Friend WithEvents ChkWP As System.Windows.Forms.CheckBox
    Friend WithEvents ChkComplete As System.Windows.Forms.CheckBox
    Friend WithEvents ChkCanceled As System.Windows.Forms.CheckBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents LblTitle As System.Windows.Forms.Label
    Friend WithEvents PanelDetail As System.Windows.Forms.Panel
    Friend WithEvents DatagridControlCCL1 As CCLControls.CCLDatagridControl
End Class
