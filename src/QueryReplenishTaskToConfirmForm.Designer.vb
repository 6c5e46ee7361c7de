<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class QueryReplenishTaskToConfirmForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(QueryReplenishTaskToConfirmForm))
        Me.dtgReplenishTask = New CCLControls.CCLDatagridControl()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.BtnClose = New System.Windows.Forms.Button()
        Me.LblTitle = New System.Windows.Forms.Label()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel2.SuspendLayout
        Me.SuspendLayout
        '
        'dtgReplenishTask
        '
        Me.dtgReplenishTask.BackColor = System.Drawing.Color.Transparent
        Me.dtgReplenishTask.CantidadTotalFilasEstimadas = 0L
        Me.dtgReplenishTask.CeldaConError = false
        Me.dtgReplenishTask.ConfimandoCambios = false
        Me.dtgReplenishTask.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgReplenishTask.Filtro = "True"
        Me.dtgReplenishTask.Location = New System.Drawing.Point(0, 29)
        Me.dtgReplenishTask.MensajeError = ""
        Me.dtgReplenishTask.Name = "dtgReplenishTask"
        Me.dtgReplenishTask.CCLAvanzarConEnterEnGrilla = true
        Me.dtgReplenishTask.CCLColorFondoTotales = System.Drawing.Color.DarkBlue
        Me.dtgReplenishTask.CCLColorGrillaEdicion = System.Drawing.SystemColors.Control
        Me.dtgReplenishTask.CCLColorGrillaSoloLectura = System.Drawing.Color.White
        Me.dtgReplenishTask.CCLColorLetraTotales = System.Drawing.Color.White
        Me.dtgReplenishTask.CCLContexto = Nothing
        Me.dtgReplenishTask.CCLEditarConDobleClic = true
        Me.dtgReplenishTask.CCLHabilitarAgrupacion = true
        Me.dtgReplenishTask.CCLLayoutType = Nothing
        Me.dtgReplenishTask.CCLModoDeAccesoADatos = CCLControls.CCLDatagridControl.TipoDeAccesoADatos.Consulta
        Me.dtgReplenishTask.CCLOrdenamientoColumna = ""
        Me.dtgReplenishTask.CCLPanelEncabezadoVisible = false
        Me.dtgReplenishTask.CCLPermiteAgregar = false
        Me.dtgReplenishTask.CCLPermiteCambiarTamanoFila = false
        Me.dtgReplenishTask.CCLPermiteEditar = false
        Me.dtgReplenishTask.CCLPermiteEliminar = false
        Me.dtgReplenishTask.CCLPermiteExportar = true
        Me.dtgReplenishTask.CCLPermiteExportarExcel = true
        Me.dtgReplenishTask.CCLPermiteGrafico = true
        Me.dtgReplenishTask.CCLPermiteVisualizarColumnas = true
        Me.dtgReplenishTask.CCLPermiteVisualizarOrdenamiento = true
        Me.dtgReplenishTask.CCLPermiteVisualizarVer = true
        Me.dtgReplenishTask.CCLReInicializarColumnasAlRefrescar = false
        Me.dtgReplenishTask.CCLSeleccionMultiple = true
        Me.dtgReplenishTask.CCLTipoAdicionColumnas = CCLControls.CCLDatagridControl.TipoAdicionColumnas.Todas
        Me.dtgReplenishTask.CCLTipoDeAdicion = CCLControls.CCLDatagridControl.TipoAdicion.Directa
        Me.dtgReplenishTask.CCLTipoDeEdicion = CCLControls.CCLDatagridControl.TipoEdicion.Modal
        Me.dtgReplenishTask.CCLTipoSeleccion = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtgReplenishTask.CCLTituloAgregar = "Agregar"
        Me.dtgReplenishTask.CCLTituloEdicion = "Buscar y Seleccionar"
        Me.dtgReplenishTask.CCLTituloEliminar = "Eliminar"
        Me.dtgReplenishTask.CCLTituloVer = "Ver"
        Me.dtgReplenishTask.CCLVerColumnasCantidadMaxima = 10
        Me.dtgReplenishTask.CCLverColumnasVisualizarTodas = true
        Me.dtgReplenishTask.CCLVisualizarArchivoDeExcel = true
        Me.dtgReplenishTask.Size = New System.Drawing.Size(785, 355)
        Me.dtgReplenishTask.TabIndex = 11
        Me.dtgReplenishTask.TipoModificacionActual = CCLControls.CCLDatagridControl.TipoDeModificacionActual.Asignada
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
        Me.BtnSave.Text = "Confirmar"
        Me.BtnSave.UseVisualStyleBackColor = true
        '
        'BtnClose
        '
        Me.BtnClose.Dock = System.Windows.Forms.DockStyle.Right
        Me.BtnClose.Location = New System.Drawing.Point(726, 0)
        Me.BtnClose.Name = "BtnClose"
        Me.BtnClose.Size = New System.Drawing.Size(59, 29)
        Me.BtnClose.TabIndex = 5
        Me.BtnClose.Text = "Cerrar"
        Me.BtnClose.UseVisualStyleBackColor = true
        '
        'LblTitle
        '
        Me.LblTitle.AutoSize = true
        Me.LblTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.LblTitle.Location = New System.Drawing.Point(7, 5)
        Me.LblTitle.Name = "LblTitle"
        Me.LblTitle.Size = New System.Drawing.Size(43, 20)
        Me.LblTitle.TabIndex = 1
        Me.LblTitle.Text = "Title"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"),System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "01_refresh.png")
        '
        'QueryReplenishTaskToConfirmForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(785, 384)
        Me.Controls.Add(Me.dtgReplenishTask)
        Me.Controls.Add(Me.Panel2)
        Me.Name = "QueryReplenishTaskToConfirmForm"
        Me.Text = "Vista previa"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel2.ResumeLayout(false)
        Me.Panel2.PerformLayout
        Me.ResumeLayout(false)

End Sub
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents BtnSave As System.Windows.Forms.Button
    Friend WithEvents BtnClose As System.Windows.Forms.Button
    Friend WithEvents LblTitle As System.Windows.Forms.Label
    Friend WithEvents dtgReplenishTask As CCLControls.CCLDatagridControl
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
End Class
