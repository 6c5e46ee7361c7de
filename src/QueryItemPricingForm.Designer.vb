<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class QueryItemPricingForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(QueryItemPricingForm))
        Me.PanelDetail = New System.Windows.Forms.Panel()
        Me.DatagridControlCCL1 = New CCLControls.CCLDatagridControl()
        Me.PanelHeader = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.BtnSearch = New System.Windows.Forms.Button()
        Me.GrpSearch = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TxtDate = New System.Windows.Forms.MaskedTextBox()
        Me.LblDate = New System.Windows.Forms.Label()
        Me.LblDescription = New System.Windows.Forms.Label()
        Me.LblNote = New System.Windows.Forms.Label()
        Me.TxtDescription = New System.Windows.Forms.TextBox()
        Me.LblState = New System.Windows.Forms.Label()
        Me.TxtNote = New System.Windows.Forms.TextBox()
        Me.CmbState = New System.Windows.Forms.ComboBox()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.TlsDgvCount = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.LblTitle = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.LblPathMenu = New System.Windows.Forms.Label()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.PanelDetail.SuspendLayout()
        Me.PanelHeader.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GrpSearch.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelDetail
        '
        Me.PanelDetail.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.PanelDetail.Controls.Add(Me.DatagridControlCCL1)
        Me.PanelDetail.Controls.Add(Me.StatusStrip1)
        Me.PanelDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelDetail.Location = New System.Drawing.Point(0, 150)
        Me.PanelDetail.Name = "PanelDetail"
        Me.PanelDetail.Padding = New System.Windows.Forms.Padding(4)
        Me.PanelDetail.Size = New System.Drawing.Size(756, 212)
        Me.PanelDetail.TabIndex = 28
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
        Me.DatagridControlCCL1.CCLModoDeAccesoADatos = CCLControls.CCLDatagridControl.TipoDeAccesoADatos.Dalvodex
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
        Me.DatagridControlCCL1.CCLTipoAdicionColumnas = CCLControls.CCLDatagridControl.TipoAdicionColumnas.Tabla
        Me.DatagridControlCCL1.CCLTipoDeAdicion = CCLControls.CCLDatagridControl.TipoAdicion.Formulario
        Me.DatagridControlCCL1.CCLTipoDeEdicion = CCLControls.CCLDatagridControl.TipoEdicion.Formulario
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
        Me.DatagridControlCCL1.Size = New System.Drawing.Size(748, 182)
        Me.DatagridControlCCL1.TabIndex = 6
        Me.DatagridControlCCL1.TipoModificacionActual = CCLControls.CCLDatagridControl.TipoDeModificacionActual.Modificando
        '
        'PanelHeader
        '
        Me.PanelHeader.BackColor = System.Drawing.Color.Transparent
        Me.PanelHeader.Controls.Add(Me.Panel1)
        Me.PanelHeader.Controls.Add(Me.GrpSearch)
        Me.PanelHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelHeader.Location = New System.Drawing.Point(0, 32)
        Me.PanelHeader.Name = "PanelHeader"
        Me.PanelHeader.Padding = New System.Windows.Forms.Padding(4, 4, 4, 0)
        Me.PanelHeader.Size = New System.Drawing.Size(756, 118)
        Me.PanelHeader.TabIndex = 26
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.BtnSearch)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(4, 86)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(748, 32)
        Me.Panel1.TabIndex = 1
        '
        'BtnSearch
        '
        Me.BtnSearch.Dock = System.Windows.Forms.DockStyle.Right
        Me.BtnSearch.Image = Global.PRIVEREL.My.Resources.Resources.BtnSearch_Image
        Me.BtnSearch.Location = New System.Drawing.Point(666, 0)
        Me.BtnSearch.Name = "BtnSearch"
        Me.BtnSearch.Size = New System.Drawing.Size(82, 32)
        Me.BtnSearch.TabIndex = 9
        Me.BtnSearch.Text = "SEARCH"
        Me.BtnSearch.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnSearch.UseVisualStyleBackColor = True
        '
        'GrpSearch
        '
        Me.GrpSearch.Controls.Add(Me.TableLayoutPanel1)
        Me.GrpSearch.Location = New System.Drawing.Point(15, 3)
        Me.GrpSearch.Name = "GrpSearch"
        Me.GrpSearch.Size = New System.Drawing.Size(727, 84)
        Me.GrpSearch.TabIndex = 0
        Me.GrpSearch.TabStop = False
        Me.GrpSearch.Text = "GroupBox1"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 5
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 140.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 180.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 140.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 180.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 82.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TxtDate, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.LblDate, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.LblDescription, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LblNote, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TxtDescription, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LblState, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TxtNote, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.CmbState, 3, 1)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(6, 19)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(702, 62)
        Me.TableLayoutPanel1.TabIndex = 46
        '
        'TxtDate
        '
        Me.TxtDate.Location = New System.Drawing.Point(143, 28)
        Me.TxtDate.Mask = "00/00/0000"
        Me.TxtDate.Name = "TxtDate"
        Me.TxtDate.Size = New System.Drawing.Size(174, 20)
        Me.TxtDate.TabIndex = 3
        Me.TxtDate.ValidatingType = GetType(Date)
        '
        'LblDate
        '
        Me.LblDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblDate.Location = New System.Drawing.Point(3, 25)
        Me.LblDate.Name = "LblDate"
        Me.LblDate.Size = New System.Drawing.Size(134, 25)
        Me.LblDate.TabIndex = 3
        Me.LblDate.Text = "Fecha"
        Me.LblDate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblDescription
        '
        Me.LblDescription.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblDescription.Location = New System.Drawing.Point(3, 0)
        Me.LblDescription.Name = "LblDescription"
        Me.LblDescription.Size = New System.Drawing.Size(134, 25)
        Me.LblDescription.TabIndex = 0
        Me.LblDescription.Text = "Descripción"
        Me.LblDescription.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblNote
        '
        Me.LblNote.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblNote.Location = New System.Drawing.Point(323, 0)
        Me.LblNote.Name = "LblNote"
        Me.LblNote.Size = New System.Drawing.Size(134, 25)
        Me.LblNote.TabIndex = 14
        Me.LblNote.Text = "Nota"
        Me.LblNote.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtDescription
        '
        Me.TxtDescription.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtDescription.Location = New System.Drawing.Point(143, 3)
        Me.TxtDescription.Name = "TxtDescription"
        Me.TxtDescription.Size = New System.Drawing.Size(174, 20)
        Me.TxtDescription.TabIndex = 1
        '
        'LblState
        '
        Me.LblState.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblState.Location = New System.Drawing.Point(323, 25)
        Me.LblState.Name = "LblState"
        Me.LblState.Size = New System.Drawing.Size(134, 25)
        Me.LblState.TabIndex = 16
        Me.LblState.Text = "Estado"
        Me.LblState.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtNote
        '
        Me.TxtNote.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtNote.Location = New System.Drawing.Point(463, 3)
        Me.TxtNote.Name = "TxtNote"
        Me.TxtNote.Size = New System.Drawing.Size(174, 20)
        Me.TxtNote.TabIndex = 2
        '
        'CmbState
        '
        Me.CmbState.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CmbState.FormattingEnabled = True
        Me.CmbState.Location = New System.Drawing.Point(463, 28)
        Me.CmbState.Name = "CmbState"
        Me.CmbState.Size = New System.Drawing.Size(174, 21)
        Me.CmbState.TabIndex = 4
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.White
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TlsDgvCount})
        Me.StatusStrip1.Location = New System.Drawing.Point(4, 186)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(748, 22)
        Me.StatusStrip1.TabIndex = 4
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'TlsDgvCount
        '
        Me.TlsDgvCount.Name = "TlsDgvCount"
        Me.TlsDgvCount.Size = New System.Drawing.Size(32, 17)
        Me.TlsDgvCount.Text = "Listo"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.LblTitle)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(756, 32)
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
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.LblPathMenu)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(0, 362)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(756, 24)
        Me.Panel3.TabIndex = 27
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
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "01_refresh.png")
        '
        'QueryItemPricingForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(756, 386)
        Me.Controls.Add(Me.PanelDetail)
        Me.Controls.Add(Me.PanelHeader)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel3)
        Me.Name = "QueryItemPricingForm"
        Me.Text = "QueryItemPricingForm"
        Me.PanelDetail.ResumeLayout(False)
        Me.PanelDetail.PerformLayout()
        Me.PanelHeader.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.GrpSearch.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PanelDetail As System.Windows.Forms.Panel
    Friend WithEvents DatagridControlCCL1 As CCLControls.CCLDatagridControl
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents TlsDgvCount As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents PanelHeader As System.Windows.Forms.Panel
    Friend WithEvents GrpSearch As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TxtDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents LblDate As System.Windows.Forms.Label
    Friend WithEvents LblDescription As System.Windows.Forms.Label
    Friend WithEvents LblNote As System.Windows.Forms.Label
    Friend WithEvents TxtDescription As System.Windows.Forms.TextBox
    Friend WithEvents LblState As System.Windows.Forms.Label
    Friend WithEvents TxtNote As System.Windows.Forms.TextBox
    Friend WithEvents CmbState As System.Windows.Forms.ComboBox
    Friend WithEvents BtnSearch As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents LblTitle As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents LblPathMenu As System.Windows.Forms.Label
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
End Class
