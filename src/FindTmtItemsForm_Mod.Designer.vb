<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FindTmtItemsForm_Mod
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
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.LblTitle = New System.Windows.Forms.Label()
        Me.PanelHeader = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.LblSku = New System.Windows.Forms.Label()
        Me.TxtSku = New System.Windows.Forms.TextBox()
        Me.LblSku2 = New System.Windows.Forms.Label()
        Me.TxtSku2 = New System.Windows.Forms.TextBox()
        Me.LblDescription = New System.Windows.Forms.Label()
        Me.TxtDescription = New System.Windows.Forms.TextBox()
        Me.LblTypeItem = New System.Windows.Forms.Label()
        Me.CmbTypeItem = New System.Windows.Forms.ComboBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.BtnAdd = New System.Windows.Forms.Button()
        Me.BtnSearch = New System.Windows.Forms.Button()
        Me.PanelDetail = New System.Windows.Forms.Panel()
        Me.DatagridControlCCL1 = New CCLControls.CCLDatagridControl()
        Me.PnlAddedItem = New System.Windows.Forms.Panel()
        Me.DgvAddedItem = New System.Windows.Forms.DataGridView()
        Me.PnlHeadToList = New System.Windows.Forms.Panel()
        Me.LblItemToList = New System.Windows.Forms.Label()
        Me.BtnDeleted = New System.Windows.Forms.Button()
        Me.TlsAddItems = New System.Windows.Forms.StatusStrip()
        Me.TlsAddToList = New System.Windows.Forms.ToolStripStatusLabel()
        Me.PnlBtnSelect = New System.Windows.Forms.Panel()
        Me.BtnSelect = New System.Windows.Forms.Button()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.Panel2.SuspendLayout()
        Me.PanelHeader.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.PanelDetail.SuspendLayout()
        Me.PnlAddedItem.SuspendLayout()
        CType(Me.DgvAddedItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PnlHeadToList.SuspendLayout()
        Me.TlsAddItems.SuspendLayout()
        Me.PnlBtnSelect.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.LblTitle)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(760, 32)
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
        'PanelHeader
        '
        Me.PanelHeader.Controls.Add(Me.Panel1)
        Me.PanelHeader.Controls.Add(Me.TableLayoutPanel1)
        Me.PanelHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelHeader.Location = New System.Drawing.Point(0, 32)
        Me.PanelHeader.Name = "PanelHeader"
        Me.PanelHeader.Padding = New System.Windows.Forms.Padding(4, 4, 4, 0)
        Me.PanelHeader.Size = New System.Drawing.Size(760, 92)
        Me.PanelHeader.TabIndex = 0
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 110.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 180.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 130.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 180.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.LblSku, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TxtSku, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LblSku2, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TxtSku2, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LblDescription, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TxtDescription, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.LblTypeItem, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.CmbTypeItem, 3, 1)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(7, 4)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(600, 54)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'LblSku
        '
        Me.LblSku.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblSku.Location = New System.Drawing.Point(3, 0)
        Me.LblSku.Name = "LblSku"
        Me.LblSku.Size = New System.Drawing.Size(104, 27)
        Me.LblSku.TabIndex = 10
        Me.LblSku.Text = "SKU"
        Me.LblSku.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtSku
        '
        Me.TxtSku.Location = New System.Drawing.Point(113, 3)
        Me.TxtSku.Name = "TxtSku"
        Me.TxtSku.Size = New System.Drawing.Size(170, 20)
        Me.TxtSku.TabIndex = 1
        '
        'LblSku2
        '
        Me.LblSku2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblSku2.Location = New System.Drawing.Point(293, 0)
        Me.LblSku2.Name = "LblSku2"
        Me.LblSku2.Size = New System.Drawing.Size(124, 27)
        Me.LblSku2.TabIndex = 11
        Me.LblSku2.Text = "SKU2"
        Me.LblSku2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtSku2
        '
        Me.TxtSku2.Location = New System.Drawing.Point(423, 3)
        Me.TxtSku2.Name = "TxtSku2"
        Me.TxtSku2.Size = New System.Drawing.Size(170, 20)
        Me.TxtSku2.TabIndex = 2
        '
        'LblDescription
        '
        Me.LblDescription.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblDescription.Location = New System.Drawing.Point(3, 27)
        Me.LblDescription.Name = "LblDescription"
        Me.LblDescription.Size = New System.Drawing.Size(104, 27)
        Me.LblDescription.TabIndex = 12
        Me.LblDescription.Text = "DESCRIPTION"
        Me.LblDescription.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtDescription
        '
        Me.TxtDescription.Location = New System.Drawing.Point(113, 30)
        Me.TxtDescription.Name = "TxtDescription"
        Me.TxtDescription.Size = New System.Drawing.Size(170, 20)
        Me.TxtDescription.TabIndex = 3
        '
        'LblTypeItem
        '
        Me.LblTypeItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblTypeItem.Location = New System.Drawing.Point(293, 27)
        Me.LblTypeItem.Name = "LblTypeItem"
        Me.LblTypeItem.Size = New System.Drawing.Size(124, 27)
        Me.LblTypeItem.TabIndex = 13
        Me.LblTypeItem.Text = "TYPE"
        Me.LblTypeItem.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CmbTypeItem
        '
        Me.CmbTypeItem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbTypeItem.FormattingEnabled = True
        Me.CmbTypeItem.Location = New System.Drawing.Point(423, 30)
        Me.CmbTypeItem.Name = "CmbTypeItem"
        Me.CmbTypeItem.Size = New System.Drawing.Size(170, 21)
        Me.CmbTypeItem.TabIndex = 4
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.BtnAdd)
        Me.Panel1.Controls.Add(Me.BtnSearch)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(4, 60)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(0, 0, 8, 0)
        Me.Panel1.Size = New System.Drawing.Size(752, 32)
        Me.Panel1.TabIndex = 1
        '
        'BtnAdd
        '
        Me.BtnAdd.Dock = System.Windows.Forms.DockStyle.Right
        Me.BtnAdd.Location = New System.Drawing.Point(508, 0)
        Me.BtnAdd.Name = "BtnAdd"
        Me.BtnAdd.Size = New System.Drawing.Size(150, 32)
        Me.BtnAdd.TabIndex = 6
        Me.BtnAdd.Text = "ADD TO LIST"
        Me.BtnAdd.UseVisualStyleBackColor = True
        '
        'BtnSearch
        '
        Me.BtnSearch.Dock = System.Windows.Forms.DockStyle.Right
        Me.BtnSearch.Image = My.Resources.Resources.BtnSearch_Image
        Me.BtnSearch.Location = New System.Drawing.Point(658, 0)
        Me.BtnSearch.Name = "BtnSearch"
        Me.BtnSearch.Size = New System.Drawing.Size(86, 32)
        Me.BtnSearch.TabIndex = 5
        Me.BtnSearch.Text = "SEARCH"
        Me.BtnSearch.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnSearch.UseVisualStyleBackColor = True
        '
        'PanelDetail
        '
        Me.PanelDetail.Controls.Add(Me.DatagridControlCCL1)
        Me.PanelDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelDetail.Location = New System.Drawing.Point(0, 124)
        Me.PanelDetail.Name = "PanelDetail"
        Me.PanelDetail.Padding = New System.Windows.Forms.Padding(4)
        Me.PanelDetail.Size = New System.Drawing.Size(760, 316)
        Me.PanelDetail.TabIndex = 1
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
        Me.DatagridControlCCL1.CCLHabilitarAgrupacion = False
        Me.DatagridControlCCL1.CCLLayoutType = Nothing
        Me.DatagridControlCCL1.CCLModoDeAccesoADatos = CCLControls.CCLDatagridControl.TipoDeAccesoADatos.Consulta
        Me.DatagridControlCCL1.CCLOrdenamientoById = ""
        Me.DatagridControlCCL1.CCLOrdenamientoColumna = ""
        Me.DatagridControlCCL1.CCLPanelEncabezado = Nothing
        Me.DatagridControlCCL1.CCLPanelEncabezadoVisible = False
        Me.DatagridControlCCL1.CCLPermiteAgregar = False
        Me.DatagridControlCCL1.CCLPermiteCambiarTamanoFila = False
        Me.DatagridControlCCL1.CCLPermiteEditar = False
        Me.DatagridControlCCL1.CCLPermiteEliminar = False
        Me.DatagridControlCCL1.CCLPermiteExportar = False
        Me.DatagridControlCCL1.CCLPermiteExportarExcel = False
        Me.DatagridControlCCL1.CCLPermiteGrafico = False
        Me.DatagridControlCCL1.CCLPermiteVisualizarColumnas = False
        Me.DatagridControlCCL1.CCLPermiteVisualizarOrdenamiento = False
        Me.DatagridControlCCL1.CCLPermiteVisualizarVer = False
        Me.DatagridControlCCL1.CCLReInicializarColumnasAlRefrescar = False
        Me.DatagridControlCCL1.CCLSeleccionMultiple = True
        Me.DatagridControlCCL1.CCLTipoAdicionColumnas = CCLControls.CCLDatagridControl.TipoAdicionColumnas.Solo_Columnas_no_visibles
        Me.DatagridControlCCL1.CCLTipoDeAdicion = CCLControls.CCLDatagridControl.TipoAdicion.SinAdicion
        Me.DatagridControlCCL1.CCLTipoDeEdicion = CCLControls.CCLDatagridControl.TipoEdicion.SinEdicion
        Me.DatagridControlCCL1.CCLTipoSeleccion = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DatagridControlCCL1.CCLTituloAgregar = "Agregar"
        Me.DatagridControlCCL1.CCLTituloEdicion = "Editar"
        Me.DatagridControlCCL1.CCLTituloEliminar = "Eliminar"
        Me.DatagridControlCCL1.CCLTituloVer = "Ver"
        Me.DatagridControlCCL1.CCLVerColumnasCantidadMaxima = 10
        Me.DatagridControlCCL1.CCLverColumnasVisualizarTodas = True
        Me.DatagridControlCCL1.CCLVisualizarArchivoDeExcel = False
        Me.DatagridControlCCL1.CeldaConError = False
        Me.DatagridControlCCL1.ConfimandoCambios = False
        Me.DatagridControlCCL1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DatagridControlCCL1.Filtro = "True"
        Me.DatagridControlCCL1.Location = New System.Drawing.Point(4, 4)
        Me.DatagridControlCCL1.MensajeError = ""
        Me.DatagridControlCCL1.Name = "DatagridControlCCL1"
        Me.DatagridControlCCL1.Size = New System.Drawing.Size(752, 308)
        Me.DatagridControlCCL1.TabIndex = 0
        Me.DatagridControlCCL1.TipoModificacionActual = CCLControls.CCLDatagridControl.TipoDeModificacionActual.SoloLectura
        '
        'PnlAddedItem
        '
        Me.PnlAddedItem.Controls.Add(Me.DgvAddedItem)
        Me.PnlAddedItem.Controls.Add(Me.PnlHeadToList)
        Me.PnlAddedItem.Controls.Add(Me.TlsAddItems)
        Me.PnlAddedItem.Controls.Add(Me.PnlBtnSelect)
        Me.PnlAddedItem.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PnlAddedItem.Location = New System.Drawing.Point(0, 440)
        Me.PnlAddedItem.Name = "PnlAddedItem"
        Me.PnlAddedItem.Padding = New System.Windows.Forms.Padding(4)
        Me.PnlAddedItem.Size = New System.Drawing.Size(760, 240)
        Me.PnlAddedItem.TabIndex = 2
        '
        'DgvAddedItem
        '
        Me.DgvAddedItem.AllowUserToAddRows = False
        Me.DgvAddedItem.AllowUserToDeleteRows = False
        Me.DgvAddedItem.BackgroundColor = System.Drawing.SystemColors.Window
        Me.DgvAddedItem.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvAddedItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DgvAddedItem.Location = New System.Drawing.Point(4, 32)
        Me.DgvAddedItem.Name = "DgvAddedItem"
        Me.DgvAddedItem.ReadOnly = True
        Me.DgvAddedItem.RowHeadersWidth = 24
        Me.DgvAddedItem.Size = New System.Drawing.Size(752, 146)
        Me.DgvAddedItem.TabIndex = 0
        '
        'PnlHeadToList
        '
        Me.PnlHeadToList.Controls.Add(Me.LblItemToList)
        Me.PnlHeadToList.Controls.Add(Me.BtnDeleted)
        Me.PnlHeadToList.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlHeadToList.Location = New System.Drawing.Point(4, 4)
        Me.PnlHeadToList.Name = "PnlHeadToList"
        Me.PnlHeadToList.Size = New System.Drawing.Size(752, 28)
        Me.PnlHeadToList.TabIndex = 1
        '
        'LblItemToList
        '
        Me.LblItemToList.AutoSize = True
        Me.LblItemToList.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblItemToList.Location = New System.Drawing.Point(3, 7)
        Me.LblItemToList.Name = "LblItemToList"
        Me.LblItemToList.Size = New System.Drawing.Size(100, 15)
        Me.LblItemToList.TabIndex = 0
        Me.LblItemToList.Text = "ITEMS"
        '
        'BtnDeleted
        '
        Me.BtnDeleted.Dock = System.Windows.Forms.DockStyle.Right
        Me.BtnDeleted.Location = New System.Drawing.Point(652, 0)
        Me.BtnDeleted.Name = "BtnDeleted"
        Me.BtnDeleted.Size = New System.Drawing.Size(100, 28)
        Me.BtnDeleted.TabIndex = 1
        Me.BtnDeleted.Text = "DELETE"
        Me.BtnDeleted.UseVisualStyleBackColor = True
        '
        'TlsAddItems
        '
        Me.TlsAddItems.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TlsAddToList})
        Me.TlsAddItems.Location = New System.Drawing.Point(4, 178)
        Me.TlsAddItems.Name = "TlsAddItems"
        Me.TlsAddItems.Size = New System.Drawing.Size(752, 22)
        Me.TlsAddItems.SizingGrip = False
        Me.TlsAddItems.TabIndex = 2
        '
        'TlsAddToList
        '
        Me.TlsAddToList.Name = "TlsAddToList"
        Me.TlsAddToList.Size = New System.Drawing.Size(0, 17)
        '
        'PnlBtnSelect
        '
        Me.PnlBtnSelect.Controls.Add(Me.BtnSelect)
        Me.PnlBtnSelect.Controls.Add(Me.BtnCancel)
        Me.PnlBtnSelect.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PnlBtnSelect.Location = New System.Drawing.Point(4, 200)
        Me.PnlBtnSelect.Name = "PnlBtnSelect"
        Me.PnlBtnSelect.Padding = New System.Windows.Forms.Padding(0, 4, 0, 0)
        Me.PnlBtnSelect.Size = New System.Drawing.Size(752, 36)
        Me.PnlBtnSelect.TabIndex = 3
        '
        'BtnSelect
        '
        Me.BtnSelect.Dock = System.Windows.Forms.DockStyle.Right
        Me.BtnSelect.Enabled = False
        Me.BtnSelect.Location = New System.Drawing.Point(532, 4)
        Me.BtnSelect.Name = "BtnSelect"
        Me.BtnSelect.Size = New System.Drawing.Size(110, 32)
        Me.BtnSelect.TabIndex = 0
        Me.BtnSelect.Text = "SELECT"
        Me.BtnSelect.UseVisualStyleBackColor = True
        '
        'BtnCancel
        '
        Me.BtnCancel.Dock = System.Windows.Forms.DockStyle.Right
        Me.BtnCancel.Location = New System.Drawing.Point(642, 4)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(110, 32)
        Me.BtnCancel.TabIndex = 1
        Me.BtnCancel.Text = "CANCEL"
        Me.BtnCancel.UseVisualStyleBackColor = True
        '
        'FindTmtItemsForm_Mod
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(760, 680)
        Me.Controls.Add(Me.PanelDetail)
        Me.Controls.Add(Me.PnlAddedItem)
        Me.Controls.Add(Me.PanelHeader)
        Me.Controls.Add(Me.Panel2)
        Me.MinimizeBox = False
        Me.Name = "FindTmtItemsForm_Mod"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "FindTmtItemsForm_Mod"
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.PanelHeader.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.PanelDetail.ResumeLayout(False)
        Me.PnlAddedItem.ResumeLayout(False)
        Me.PnlAddedItem.PerformLayout()
        CType(Me.DgvAddedItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PnlHeadToList.ResumeLayout(False)
        Me.PnlHeadToList.PerformLayout()
        Me.TlsAddItems.ResumeLayout(False)
        Me.TlsAddItems.PerformLayout()
        Me.PnlBtnSelect.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel2 As Panel
    Friend WithEvents LblTitle As Label
    Friend WithEvents PanelHeader As Panel
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents LblSku As Label
    Friend WithEvents TxtSku As TextBox
    Friend WithEvents LblSku2 As Label
    Friend WithEvents TxtSku2 As TextBox
    Friend WithEvents LblDescription As Label
    Friend WithEvents TxtDescription As TextBox
    Friend WithEvents LblTypeItem As Label
    Friend WithEvents CmbTypeItem As ComboBox
    Friend WithEvents Panel1 As Panel
    Friend WithEvents BtnAdd As Button
    Friend WithEvents BtnSearch As Button
    Friend WithEvents PanelDetail As Panel
    Friend WithEvents DatagridControlCCL1 As CCLControls.CCLDatagridControl
    Friend WithEvents PnlAddedItem As Panel
    Friend WithEvents DgvAddedItem As DataGridView
    Friend WithEvents PnlHeadToList As Panel
    Friend WithEvents LblItemToList As Label
    Friend WithEvents BtnDeleted As Button
    Friend WithEvents TlsAddItems As StatusStrip
    Friend WithEvents TlsAddToList As ToolStripStatusLabel
    Friend WithEvents PnlBtnSelect As Panel
    Friend WithEvents BtnSelect As Button
    Friend WithEvents BtnCancel As Button
End Class
