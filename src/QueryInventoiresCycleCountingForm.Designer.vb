<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class QueryInventoiresCycleCountingForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.DatagridControlCCL1 = New CCLControls.CCLDatagridControl()
        Me.PanelHeader = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.BtnSearch = New System.Windows.Forms.Button()
        Me.GrpProductSearch = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.TxtName = New System.Windows.Forms.TextBox()
        Me.LblName = New System.Windows.Forms.Label()
        Me.CmbEstadoTareas = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbTipoConteo = New System.Windows.Forms.ComboBox()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.TlsDgvCount = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.LblPathMenu = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.LblTitle = New System.Windows.Forms.Label()
        Me.PanelHeader.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GrpProductSearch.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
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
        Me.DatagridControlCCL1.CCLEditarConDobleClic = True
        Me.DatagridControlCCL1.CCLHabilitarAgrupacion = True
        Me.DatagridControlCCL1.CCLLayoutType = Nothing
        Me.DatagridControlCCL1.CCLModoDeAccesoADatos = CCLControls.CCLDatagridControl.TipoDeAccesoADatos.ModoPaginado
        Me.DatagridControlCCL1.CCLOrdenamientoById = ""
        Me.DatagridControlCCL1.CCLOrdenamientoColumna = ""
        Me.DatagridControlCCL1.CCLPanelEncabezado = Me.PanelHeader
        Me.DatagridControlCCL1.CCLPanelEncabezadoVisible = True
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
        Me.DatagridControlCCL1.CCLTipoAdicionColumnas = CCLControls.CCLDatagridControl.TipoAdicionColumnas.SiempreAdicionar
        Me.DatagridControlCCL1.CCLTipoDeAdicion = CCLControls.CCLDatagridControl.TipoAdicion.AdicionarEEditar
        Me.DatagridControlCCL1.CCLTipoDeEdicion = CCLControls.CCLDatagridControl.TipoEdicion.EditarElemento
        Me.DatagridControlCCL1.CCLTipoSeleccion = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DatagridControlCCL1.CCLTituloAgregar = "Tareas"
        Me.DatagridControlCCL1.CCLTituloEdicion = "Tareas"
        Me.DatagridControlCCL1.CCLTituloEliminar = "Eliminar"
        Me.DatagridControlCCL1.CCLTituloVer = "Ver"
        Me.DatagridControlCCL1.CCLVerColumnasCantidadMaxima = 10
        Me.DatagridControlCCL1.CCLverColumnasVisualizarTodas = True
        Me.DatagridControlCCL1.CCLVisualizarArchivoDeExcel = True
        Me.DatagridControlCCL1.CeldaConError = False
        Me.DatagridControlCCL1.ConfimandoCambios = False
        Me.DatagridControlCCL1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DatagridControlCCL1.Filtro = "True"
        Me.DatagridControlCCL1.Location = New System.Drawing.Point(0, 145)
        Me.DatagridControlCCL1.MensajeError = ""
        Me.DatagridControlCCL1.Name = "DatagridControlCCL1"
        Me.DatagridControlCCL1.Size = New System.Drawing.Size(892, 220)
        Me.DatagridControlCCL1.TabIndex = 31
        Me.DatagridControlCCL1.TipoModificacionActual = CCLControls.CCLDatagridControl.TipoDeModificacionActual.TextoArealblControles
        '
        'PanelHeader
        '
        Me.PanelHeader.BackColor = System.Drawing.Color.Transparent
        Me.PanelHeader.Controls.Add(Me.Panel1)
        Me.PanelHeader.Controls.Add(Me.GrpProductSearch)
        Me.PanelHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelHeader.Location = New System.Drawing.Point(0, 32)
        Me.PanelHeader.Name = "PanelHeader"
        Me.PanelHeader.Padding = New System.Windows.Forms.Padding(4, 4, 4, 0)
        Me.PanelHeader.Size = New System.Drawing.Size(892, 113)
        Me.PanelHeader.TabIndex = 28
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.BtnSearch)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(4, 81)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(884, 32)
        Me.Panel1.TabIndex = 10
        '
        'BtnSearch
        '
        Me.BtnSearch.Dock = System.Windows.Forms.DockStyle.Right
        Me.BtnSearch.Image = Global.PRIVEREL.My.Resources.Resources.BtnSearch_Image
        Me.BtnSearch.Location = New System.Drawing.Point(802, 0)
        Me.BtnSearch.Name = "BtnSearch"
        Me.BtnSearch.Size = New System.Drawing.Size(82, 32)
        Me.BtnSearch.TabIndex = 9
        Me.BtnSearch.Text = "SEARCH"
        Me.BtnSearch.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnSearch.UseVisualStyleBackColor = True
        '
        'GrpProductSearch
        '
        Me.GrpProductSearch.Controls.Add(Me.TableLayoutPanel1)
        Me.GrpProductSearch.Location = New System.Drawing.Point(17, 5)
        Me.GrpProductSearch.Name = "GrpProductSearch"
        Me.GrpProductSearch.Size = New System.Drawing.Size(832, 75)
        Me.GrpProductSearch.TabIndex = 0
        Me.GrpProductSearch.TabStop = False
        Me.GrpProductSearch.Text = "Producto"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 5
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 140.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 180.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 140.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 180.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 172.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel5, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LblName, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.CmbEstadoTareas, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.cmbTipoConteo, 4, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(7, 17)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(812, 51)
        Me.TableLayoutPanel1.TabIndex = 46
        '
        'Label2
        '
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Location = New System.Drawing.Point(463, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(174, 24)
        Me.Label2.TabIndex = 37
        Me.Label2.Text = "Tipo de Conteo:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.TxtName)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(143, 3)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(174, 18)
        Me.Panel5.TabIndex = 33
        '
        'TxtName
        '
        Me.TxtName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtName.Location = New System.Drawing.Point(0, 0)
        Me.TxtName.Name = "TxtName"
        Me.TxtName.Size = New System.Drawing.Size(174, 20)
        Me.TxtName.TabIndex = 0
        '
        'LblName
        '
        Me.LblName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblName.Location = New System.Drawing.Point(3, 0)
        Me.LblName.Name = "LblName"
        Me.LblName.Size = New System.Drawing.Size(134, 24)
        Me.LblName.TabIndex = 30
        Me.LblName.Text = "Nombre"
        Me.LblName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CmbEstadoTareas
        '
        Me.CmbEstadoTareas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CmbEstadoTareas.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbEstadoTareas.FormattingEnabled = True
        Me.CmbEstadoTareas.Location = New System.Drawing.Point(143, 27)
        Me.CmbEstadoTareas.Name = "CmbEstadoTareas"
        Me.CmbEstadoTareas.Size = New System.Drawing.Size(174, 21)
        Me.CmbEstadoTareas.TabIndex = 34
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Location = New System.Drawing.Point(3, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(134, 30)
        Me.Label1.TabIndex = 35
        Me.Label1.Text = "Estado de Tarea:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbTipoConteo
        '
        Me.cmbTipoConteo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbTipoConteo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipoConteo.FormattingEnabled = True
        Me.cmbTipoConteo.Location = New System.Drawing.Point(643, 3)
        Me.cmbTipoConteo.Name = "cmbTipoConteo"
        Me.cmbTipoConteo.Size = New System.Drawing.Size(166, 21)
        Me.cmbTipoConteo.TabIndex = 36
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.White
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TlsDgvCount})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 365)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(892, 22)
        Me.StatusStrip1.TabIndex = 29
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'TlsDgvCount
        '
        Me.TlsDgvCount.Name = "TlsDgvCount"
        Me.TlsDgvCount.Size = New System.Drawing.Size(32, 17)
        Me.TlsDgvCount.Text = "Listo"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.LblPathMenu)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(0, 387)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(892, 24)
        Me.Panel3.TabIndex = 30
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
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.LblTitle)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(892, 32)
        Me.Panel2.TabIndex = 5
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
        'QueryInventoiresCycleCountingForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(892, 411)
        Me.Controls.Add(Me.DatagridControlCCL1)
        Me.Controls.Add(Me.PanelHeader)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel3)
        Me.Name = "QueryInventoiresCycleCountingForm"
        Me.Text = "QueryInventoiresForm"
        Me.PanelHeader.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.GrpProductSearch.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents DatagridControlCCL1 As CCLControls.CCLDatagridControl
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents TlsDgvCount As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents LblPathMenu As System.Windows.Forms.Label
    Friend WithEvents PanelHeader As System.Windows.Forms.Panel
    Friend WithEvents GrpProductSearch As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents TxtName As System.Windows.Forms.TextBox
    Friend WithEvents LblName As System.Windows.Forms.Label
    Friend WithEvents BtnSearch As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents LblTitle As System.Windows.Forms.Label
    Friend WithEvents CmbEstadoTareas As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbTipoConteo As System.Windows.Forms.ComboBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
End Class
