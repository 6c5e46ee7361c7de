<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class CreateEditInventoriesCycleCountsForm
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CreateEditInventoriesCycleCountsForm))
        Me.ImageListLarge2 = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.BtnClose = New System.Windows.Forms.Button()
        Me.LblTitle = New System.Windows.Forms.Label()
        Me.DatagridControlCCL1 = New CCLControls.CCLDatagridControl()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'ImageListLarge2
        '
        Me.ImageListLarge2.ImageStream = CType(resources.GetObject("ImageListLarge2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListLarge2.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageListLarge2.Images.SetKeyName(0, "Wood1_ena.png")
        Me.ImageListLarge2.Images.SetKeyName(1, "Wood1Alert_ena.png")
        Me.ImageListLarge2.Images.SetKeyName(2, "Wood1Check_ena.png")
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.BtnClose)
        Me.Panel2.Controls.Add(Me.LblTitle)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(898, 26)
        Me.Panel2.TabIndex = 21
        '
        'BtnClose
        '
        Me.BtnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnClose.Dock = System.Windows.Forms.DockStyle.Right
        Me.BtnClose.Location = New System.Drawing.Point(839, 0)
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
        'DatagridControlCCL1
        '
        Me.DatagridControlCCL1.BackColor = System.Drawing.Color.White
        Me.DatagridControlCCL1.CantidadTotalFilasEstimadas = CType(0, Long)
        Me.DatagridControlCCL1.CeldaConError = False
        Me.DatagridControlCCL1.ConfimandoCambios = False
        Me.DatagridControlCCL1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DatagridControlCCL1.Filtro = "True"
        Me.DatagridControlCCL1.Location = New System.Drawing.Point(0, 26)
        Me.DatagridControlCCL1.MensajeError = ""
        Me.DatagridControlCCL1.Name = "DatagridControlCCL1"
        Me.DatagridControlCCL1.CCLAvanzarConEnterEnGrilla = True
        Me.DatagridControlCCL1.CCLColorGrillaEdicion = System.Drawing.SystemColors.Control
        Me.DatagridControlCCL1.CCLColorGrillaSoloLectura = System.Drawing.Color.White
        Me.DatagridControlCCL1.CCLContexto = Nothing
        Me.DatagridControlCCL1.CCLEditarConDobleClic = True
        Me.DatagridControlCCL1.CCLModoDeAccesoADatos = CCLControls.CCLDatagridControl.TipoDeAccesoADatos.xLotes
        Me.DatagridControlCCL1.CCLPermiteAgregar = True
        Me.DatagridControlCCL1.CCLPermiteCambiarTamanoFila = False
        Me.DatagridControlCCL1.CCLPermiteEditar = True
        Me.DatagridControlCCL1.CCLPermiteEliminar = False
        Me.DatagridControlCCL1.CCLPermiteExportar = True
        Me.DatagridControlCCL1.CCLPermiteExportarExcel = True
        Me.DatagridControlCCL1.CCLPermiteVisualizarColumnas = True
        Me.DatagridControlCCL1.CCLPermiteVisualizarOrdenamiento = True
        Me.DatagridControlCCL1.CCLPermiteVisualizarVer = True
        Me.DatagridControlCCL1.CCLSeleccionMultiple = False
        Me.DatagridControlCCL1.CCLTipoAdicionColumnas = CCLControls.CCLDatagridControl.TipoAdicionColumnas.xFinal
        Me.DatagridControlCCL1.CCLTipoDeAdicion = CCLControls.CCLDatagridControl.TipoAdicion.xPagina
        Me.DatagridControlCCL1.CCLTipoDeEdicion = CCLControls.CCLDatagridControl.TipoEdicion.xPagina
        Me.DatagridControlCCL1.CCLTipoSeleccion = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DatagridControlCCL1.CCLTituloAgregar = "Tareas"
        Me.DatagridControlCCL1.CCLTituloEdicion = "Tareas"
        Me.DatagridControlCCL1.CCLTituloEliminar = "Eliminar"
        Me.DatagridControlCCL1.CCLTituloVer = "Ver"
        Me.DatagridControlCCL1.CCLVerColumnasCantidadMaxima = 10
        Me.DatagridControlCCL1.CCLverColumnasVisualizarTodas = True
        Me.DatagridControlCCL1.CCLVisualizarArchivoDeExcel = True
        Me.DatagridControlCCL1.Size = New System.Drawing.Size(898, 442)
        Me.DatagridControlCCL1.TabIndex = 32
        Me.DatagridControlCCL1.TipoModificacionActual = CCLControls.CCLDatagridControl.TipoDeModificacionActual.xLote
        '
        'CreateEditInventoriesCycleCountsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BtnClose
        Me.ClientSize = New System.Drawing.Size(898, 468)
        Me.Controls.Add(Me.DatagridControlCCL1)
        Me.Controls.Add(Me.Panel2)
        Me.Name = "CreateEditInventoriesCycleCountsForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = ".:: Detalle de Conteos Ciclicos ::."
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ImageListLarge2 As ImageList
    Friend WithEvents Panel2 As Panel
    Friend WithEvents BtnClose As Button
    Friend WithEvents LblTitle As Label
    Friend WithEvents DatagridControlCCL1 As CCLControls.CCLDatagridControl
End Class
