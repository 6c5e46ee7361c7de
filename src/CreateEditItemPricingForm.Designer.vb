<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class CreateEditItemPricingForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.PanelHeader = New System.Windows.Forms.Panel()
        Me.GrpSearch = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.LblCode = New System.Windows.Forms.Label()
        Me.LblDescription = New System.Windows.Forms.Label()
        Me.TxtCode = New System.Windows.Forms.TextBox()
        Me.LblDate = New System.Windows.Forms.Label()
        Me.TxtDescription = New System.Windows.Forms.TextBox()
        Me.TxtState = New System.Windows.Forms.TextBox()
        Me.LblState = New System.Windows.Forms.Label()
        Me.LblNote = New System.Windows.Forms.Label()
        Me.TxtNote = New System.Windows.Forms.TextBox()
        Me.TxtDate = New System.Windows.Forms.MaskedTextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.BtnClose = New System.Windows.Forms.Button()
        Me.LblTitle = New System.Windows.Forms.Label()
        Me.DatagridControlCCL = New CCLControls.CCLDatagridControl()
        Me.PanelHeader.SuspendLayout()
        Me.GrpSearch.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelHeader
        '
        Me.PanelHeader.Controls.Add(Me.GrpSearch)
        Me.PanelHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelHeader.Location = New System.Drawing.Point(0, 29)
        Me.PanelHeader.Name = "PanelHeader"
        Me.PanelHeader.Size = New System.Drawing.Size(785, 119)
        Me.PanelHeader.TabIndex = 26
        '
        'GrpSearch
        '
        Me.GrpSearch.Controls.Add(Me.TableLayoutPanel1)
        Me.GrpSearch.Location = New System.Drawing.Point(20, 4)
        Me.GrpSearch.Name = "GrpSearch"
        Me.GrpSearch.Size = New System.Drawing.Size(744, 111)
        Me.GrpSearch.TabIndex = 1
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
        Me.TableLayoutPanel1.Controls.Add(Me.LblCode, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LblDescription, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TxtCode, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LblDate, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TxtDescription, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TxtState, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.LblState, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.LblNote, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TxtNote, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TxtDate, 3, 1)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(6, 19)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(722, 84)
        Me.TableLayoutPanel1.TabIndex = 46
        '
        'LblCode
        '
        Me.LblCode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblCode.Location = New System.Drawing.Point(3, 0)
        Me.LblCode.Name = "LblCode"
        Me.LblCode.Size = New System.Drawing.Size(134, 25)
        Me.LblCode.TabIndex = 0
        Me.LblCode.Text = "Codigo"
        Me.LblCode.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblDescription
        '
        Me.LblDescription.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblDescription.Location = New System.Drawing.Point(323, 0)
        Me.LblDescription.Name = "LblDescription"
        Me.LblDescription.Size = New System.Drawing.Size(134, 25)
        Me.LblDescription.TabIndex = 14
        Me.LblDescription.Text = "Descripcion"
        Me.LblDescription.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtCode
        '
        Me.TxtCode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtCode.Enabled = False
        Me.TxtCode.Location = New System.Drawing.Point(143, 3)
        Me.TxtCode.Name = "TxtCode"
        Me.TxtCode.Size = New System.Drawing.Size(174, 20)
        Me.TxtCode.TabIndex = 0
        '
        'LblDate
        '
        Me.LblDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblDate.Location = New System.Drawing.Point(323, 25)
        Me.LblDate.Name = "LblDate"
        Me.LblDate.Size = New System.Drawing.Size(134, 25)
        Me.LblDate.TabIndex = 16
        Me.LblDate.Text = "Fecha"
        Me.LblDate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtDescription
        '
        Me.TxtDescription.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtDescription.Location = New System.Drawing.Point(463, 3)
        Me.TxtDescription.Name = "TxtDescription"
        Me.TxtDescription.Size = New System.Drawing.Size(174, 20)
        Me.TxtDescription.TabIndex = 1
        '
        'TxtState
        '
        Me.TxtState.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtState.Location = New System.Drawing.Point(143, 28)
        Me.TxtState.Name = "TxtState"
        Me.TxtState.Size = New System.Drawing.Size(174, 20)
        Me.TxtState.TabIndex = 2
        '
        'LblState
        '
        Me.LblState.Location = New System.Drawing.Point(3, 25)
        Me.LblState.Name = "LblState"
        Me.LblState.Size = New System.Drawing.Size(134, 24)
        Me.LblState.TabIndex = 21
        Me.LblState.Text = "Estado"
        Me.LblState.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblNote
        '
        Me.LblNote.Location = New System.Drawing.Point(3, 50)
        Me.LblNote.Name = "LblNote"
        Me.LblNote.Size = New System.Drawing.Size(134, 24)
        Me.LblNote.TabIndex = 3
        Me.LblNote.Text = "Nota"
        Me.LblNote.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtNote
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.TxtNote, 3)
        Me.TxtNote.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtNote.Location = New System.Drawing.Point(143, 53)
        Me.TxtNote.Name = "TxtNote"
        Me.TxtNote.Size = New System.Drawing.Size(494, 20)
        Me.TxtNote.TabIndex = 4
        '
        'TxtDate
        '
        Me.TxtDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtDate.Location = New System.Drawing.Point(463, 28)
        Me.TxtDate.Mask = "00/00/0000"
        Me.TxtDate.Name = "TxtDate"
        Me.TxtDate.Size = New System.Drawing.Size(174, 20)
        Me.TxtDate.TabIndex = 3
        Me.TxtDate.ValidatingType = GetType(Date)
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.BtnSave)
        Me.Panel2.Controls.Add(Me.BtnClose)
        Me.Panel2.Controls.Add(Me.LblTitle)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(785, 29)
        Me.Panel2.TabIndex = 5
        '
        'BtnSave
        '
        Me.BtnSave.Dock = System.Windows.Forms.DockStyle.Right
        Me.BtnSave.Location = New System.Drawing.Point(663, 0)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(63, 29)
        Me.BtnSave.TabIndex = 4
        Me.BtnSave.Text = "Guardar"
        Me.BtnSave.UseVisualStyleBackColor = True
        '
        'BtnClose
        '
        Me.BtnClose.Dock = System.Windows.Forms.DockStyle.Right
        Me.BtnClose.Location = New System.Drawing.Point(726, 0)
        Me.BtnClose.Name = "BtnClose"
        Me.BtnClose.Size = New System.Drawing.Size(59, 29)
        Me.BtnClose.TabIndex = 5
        Me.BtnClose.Text = "Cerrar"
        Me.BtnClose.UseVisualStyleBackColor = True
        '
        'LblTitle
        '
        Me.LblTitle.AutoSize = True
        Me.LblTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTitle.Location = New System.Drawing.Point(7, 5)
        Me.LblTitle.Name = "LblTitle"
        Me.LblTitle.Size = New System.Drawing.Size(43, 20)
        Me.LblTitle.TabIndex = 1
        Me.LblTitle.Text = "Title"
        '
        'DatagridControlCCL
        '
        Me.DatagridControlCCL.BackColor = System.Drawing.Color.Transparent
        Me.DatagridControlCCL.CantidadTotalFilasEstimadas = CType(0, Long)
        Me.DatagridControlCCL.CCLAvanzarConEnterEnGrilla = True
        Me.DatagridControlCCL.CCLColorFondoTotales = System.Drawing.Color.DarkBlue
        Me.DatagridControlCCL.CCLColorGrillaEdicion = System.Drawing.Color.Transparent
        Me.DatagridControlCCL.CCLColorGrillaSoloLectura = System.Drawing.Color.White
        Me.DatagridControlCCL.CCLColorLetraTotales = System.Drawing.Color.White
        Me.DatagridControlCCL.CCLContexto = Nothing
        Me.DatagridControlCCL.CCLEditarConDobleClic = True
        Me.DatagridControlCCL.CCLHabilitarAgrupacion = True
        Me.DatagridControlCCL.CCLLayoutType = Nothing
        Me.DatagridControlCCL.CCLModoDeAccesoADatos = CType(1, CCLControls.CCLDatagridControl.TipoDeAccesoADatos)
        Me.DatagridControlCCL.CCLOrdenamientoById = ""
        Me.DatagridControlCCL.CCLOrdenamientoColumna = ""
        Me.DatagridControlCCL.CCLPanelEncabezado = Me.PanelHeader
        Me.DatagridControlCCL.CCLPanelEncabezadoVisible = True
        Me.DatagridControlCCL.CCLPermiteAgregar = True
        Me.DatagridControlCCL.CCLPermiteCambiarTamanoFila = False
        Me.DatagridControlCCL.CCLPermiteEditar = False
        Me.DatagridControlCCL.CCLPermiteEliminar = True
        Me.DatagridControlCCL.CCLPermiteExportar = True
        Me.DatagridControlCCL.CCLPermiteExportarExcel = True
        Me.DatagridControlCCL.CCLPermiteGrafico = True
        Me.DatagridControlCCL.CCLPermiteVisualizarColumnas = True
        Me.DatagridControlCCL.CCLPermiteVisualizarOrdenamiento = True
        Me.DatagridControlCCL.CCLPermiteVisualizarVer = True
        Me.DatagridControlCCL.CCLReInicializarColumnasAlRefrescar = False
        Me.DatagridControlCCL.CCLSeleccionMultiple = True
        Me.DatagridControlCCL.CCLTipoAdicionColumnas = CType(1, CCLControls.CCLDatagridControl.TipoAdicionColumnas)
        Me.DatagridControlCCL.CCLTipoDeAdicion = CType(2, CCLControls.CCLDatagridControl.TipoAdicion)
        Me.DatagridControlCCL.CCLTipoDeEdicion = CType(2, CCLControls.CCLDatagridControl.TipoEdicion)
        Me.DatagridControlCCL.CCLTipoSeleccion = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DatagridControlCCL.CCLTituloAgregar = "Agregar"
        Me.DatagridControlCCL.CCLTituloEdicion = "Editar"
        Me.DatagridControlCCL.CCLTituloEliminar = "Eliminar"
        Me.DatagridControlCCL.CCLTituloVer = "Ver"
        Me.DatagridControlCCL.CCLVerColumnasCantidadMaxima = 10
        Me.DatagridControlCCL.CCLverColumnasVisualizarTodas = True
        Me.DatagridControlCCL.CCLVisualizarArchivoDeExcel = True
        Me.DatagridControlCCL.CeldaConError = False
        Me.DatagridControlCCL.ConfimandoCambios = False
        Me.DatagridControlCCL.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DatagridControlCCL.Filtro = "True"
        Me.DatagridControlCCL.Location = New System.Drawing.Point(0, 148)
        Me.DatagridControlCCL.MensajeError = ""
        Me.DatagridControlCCL.Name = "DatagridControlCCL"
        Me.DatagridControlCCL.Size = New System.Drawing.Size(785, 236)
        Me.DatagridControlCCL.TabIndex = 31
        Me.DatagridControlCCL.TipoModificacionActual = CType(3, CCLControls.CCLDatagridControl.TipoDeModificacionActual)
        '
        'CreateEditItemPricingForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(785, 384)
        Me.Controls.Add(Me.DatagridControlCCL)
        Me.Controls.Add(Me.PanelHeader)
        Me.Controls.Add(Me.Panel2)
        Me.Name = "CreateEditItemPricingForm"
        Me.Text = "CreateEditItemPricingForm"
        Me.PanelHeader.ResumeLayout(False)
        Me.GrpSearch.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel2 As Panel
    Friend WithEvents BtnSave As Button
    Friend WithEvents BtnClose As Button
    Friend WithEvents LblTitle As Label
    Friend WithEvents GrpSearch As GroupBox
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents LblNote As Label
    Friend WithEvents LblCode As Label
    Friend WithEvents LblDescription As Label
    Friend WithEvents TxtCode As TextBox
    Friend WithEvents LblDate As Label
    Friend WithEvents TxtDescription As TextBox
    Friend WithEvents TxtState As TextBox
    Friend WithEvents LblState As Label
    Friend WithEvents TxtNote As TextBox
    Friend WithEvents TxtDate As MaskedTextBox
    Friend WithEvents PanelHeader As Panel
    Friend WithEvents DatagridControlCCL As CCLControls.CCLDatagridControl
End Class
