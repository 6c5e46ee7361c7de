<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class QueryInventoriesLocationsForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(QueryInventoriesLocationsForm))
        Me.ImageListLarge2 = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.BtnClose = New System.Windows.Forms.Button()
        Me.LblTitle = New System.Windows.Forms.Label()
        Me.ListViewUbicacionesSt = New System.Windows.Forms.ListView()
        Me.ContextMenuStripUbicaciones = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MitEliminarUbicacion = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.LblStatusUbSel = New System.Windows.Forms.Label()
        Me.LblStatusUbAlm = New System.Windows.Forms.Label()
        Me.PanelUbcSeleccionadas = New System.Windows.Forms.Panel()
        Me.pnlUbicaciones = New System.Windows.Forms.Panel()
        Me.cmbTipoColumna = New System.Windows.Forms.ComboBox()
        Me.txtProfundidad = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtPasillo = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtAltura = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtColumna = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.cmbPaginacionNumeroRegistros = New System.Windows.Forms.ToolStripComboBox()
        Me.btnRestablecer = New System.Windows.Forms.ToolStripButton()
        Me.btnActualizar = New System.Windows.Forms.ToolStripButton()
        Me.btnMoverPrimerItem = New System.Windows.Forms.ToolStripButton()
        Me.btnMoverItemPrevio = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.txtPaginacion = New System.Windows.Forms.ToolStripTextBox()
        Me.lblContadorPaginacion = New System.Windows.Forms.ToolStripLabel()
        Me.BindingNavigatorSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.btnMoverSiguienteItem = New System.Windows.Forms.ToolStripButton()
        Me.btnMoverUltimoItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnAgregarUbicaciones = New System.Windows.Forms.ToolStripButton()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel24 = New System.Windows.Forms.Panel()
        Me.lblDescripcionTarea = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Panel2.SuspendLayout()
        Me.ContextMenuStripUbicaciones.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.PanelUbcSeleccionadas.SuspendLayout()
        Me.pnlUbicaciones.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel24.SuspendLayout()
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
        Me.Panel2.Size = New System.Drawing.Size(703, 26)
        Me.Panel2.TabIndex = 21
        '
        'BtnClose
        '
        Me.BtnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnClose.Dock = System.Windows.Forms.DockStyle.Right
        Me.BtnClose.Location = New System.Drawing.Point(644, 0)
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
        'ListViewUbicacionesSt
        '
        Me.ListViewUbicacionesSt.AllowDrop = True
        Me.ListViewUbicacionesSt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListViewUbicacionesSt.LargeImageList = Me.ImageListLarge2
        Me.ListViewUbicacionesSt.Location = New System.Drawing.Point(0, 72)
        Me.ListViewUbicacionesSt.Name = "ListViewUbicacionesSt"
        Me.ListViewUbicacionesSt.Size = New System.Drawing.Size(703, 348)
        Me.ListViewUbicacionesSt.TabIndex = 13
        Me.ListViewUbicacionesSt.UseCompatibleStateImageBehavior = False
        Me.ListViewUbicacionesSt.View = System.Windows.Forms.View.SmallIcon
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
        'Panel10
        '
        Me.Panel10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel10.Controls.Add(Me.LblStatusUbSel)
        Me.Panel10.Controls.Add(Me.LblStatusUbAlm)
        Me.Panel10.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel10.Location = New System.Drawing.Point(0, 446)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(703, 22)
        Me.Panel10.TabIndex = 24
        '
        'LblStatusUbSel
        '
        Me.LblStatusUbSel.AutoSize = True
        Me.LblStatusUbSel.Location = New System.Drawing.Point(3, 3)
        Me.LblStatusUbSel.Name = "LblStatusUbSel"
        Me.LblStatusUbSel.Size = New System.Drawing.Size(16, 13)
        Me.LblStatusUbSel.TabIndex = 2
        Me.LblStatusUbSel.Text = "..."
        '
        'LblStatusUbAlm
        '
        Me.LblStatusUbAlm.AutoSize = True
        Me.LblStatusUbAlm.Location = New System.Drawing.Point(426, 4)
        Me.LblStatusUbAlm.Name = "LblStatusUbAlm"
        Me.LblStatusUbAlm.Size = New System.Drawing.Size(16, 13)
        Me.LblStatusUbAlm.TabIndex = 1
        Me.LblStatusUbAlm.Text = "..."
        '
        'PanelUbcSeleccionadas
        '
        Me.PanelUbcSeleccionadas.Controls.Add(Me.ListViewUbicacionesSt)
        Me.PanelUbcSeleccionadas.Controls.Add(Me.pnlUbicaciones)
        Me.PanelUbcSeleccionadas.Controls.Add(Me.ToolStrip1)
        Me.PanelUbcSeleccionadas.Controls.Add(Me.Panel3)
        Me.PanelUbcSeleccionadas.Controls.Add(Me.Panel24)
        Me.PanelUbcSeleccionadas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelUbcSeleccionadas.Location = New System.Drawing.Point(0, 26)
        Me.PanelUbcSeleccionadas.Name = "PanelUbcSeleccionadas"
        Me.PanelUbcSeleccionadas.Size = New System.Drawing.Size(703, 420)
        Me.PanelUbcSeleccionadas.TabIndex = 25
        '
        'pnlUbicaciones
        '
        Me.pnlUbicaciones.Controls.Add(Me.cmbTipoColumna)
        Me.pnlUbicaciones.Controls.Add(Me.txtProfundidad)
        Me.pnlUbicaciones.Controls.Add(Me.Label3)
        Me.pnlUbicaciones.Controls.Add(Me.txtPasillo)
        Me.pnlUbicaciones.Controls.Add(Me.Label15)
        Me.pnlUbicaciones.Controls.Add(Me.txtAltura)
        Me.pnlUbicaciones.Controls.Add(Me.Label16)
        Me.pnlUbicaciones.Controls.Add(Me.txtColumna)
        Me.pnlUbicaciones.Controls.Add(Me.Label17)
        Me.pnlUbicaciones.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlUbicaciones.Location = New System.Drawing.Point(0, 46)
        Me.pnlUbicaciones.Name = "pnlUbicaciones"
        Me.pnlUbicaciones.Size = New System.Drawing.Size(703, 26)
        Me.pnlUbicaciones.TabIndex = 12
        '
        'cmbTipoColumna
        '
        Me.cmbTipoColumna.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipoColumna.FormattingEnabled = True
        Me.cmbTipoColumna.Location = New System.Drawing.Point(163, 2)
        Me.cmbTipoColumna.Name = "cmbTipoColumna"
        Me.cmbTipoColumna.Size = New System.Drawing.Size(100, 21)
        Me.cmbTipoColumna.TabIndex = 8
        '
        'txtProfundidad
        '
        Me.txtProfundidad.Location = New System.Drawing.Point(533, 2)
        Me.txtProfundidad.Name = "txtProfundidad"
        Me.txtProfundidad.Size = New System.Drawing.Size(64, 20)
        Me.txtProfundidad.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(464, 6)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(67, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Profundidad:"
        '
        'txtPasillo
        '
        Me.txtPasillo.Location = New System.Drawing.Point(44, 2)
        Me.txtPasillo.Name = "txtPasillo"
        Me.txtPasillo.Size = New System.Drawing.Size(64, 20)
        Me.txtPasillo.TabIndex = 5
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(3, 6)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(40, 13)
        Me.Label15.TabIndex = 4
        Me.Label15.Text = "Pasillo:"
        '
        'txtAltura
        '
        Me.txtAltura.Location = New System.Drawing.Point(393, 2)
        Me.txtAltura.Name = "txtAltura"
        Me.txtAltura.Size = New System.Drawing.Size(64, 20)
        Me.txtAltura.TabIndex = 3
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(348, 6)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(37, 13)
        Me.Label16.TabIndex = 2
        Me.Label16.Text = "Altura:"
        '
        'txtColumna
        '
        Me.txtColumna.Location = New System.Drawing.Point(271, 2)
        Me.txtColumna.Name = "txtColumna"
        Me.txtColumna.Size = New System.Drawing.Size(69, 20)
        Me.txtColumna.TabIndex = 1
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(111, 6)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(51, 13)
        Me.Label17.TabIndex = 0
        Me.Label17.Text = "Columna:"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.cmbPaginacionNumeroRegistros, Me.btnRestablecer, Me.btnActualizar, Me.btnMoverPrimerItem, Me.btnMoverItemPrevio, Me.BindingNavigatorSeparator1, Me.txtPaginacion, Me.lblContadorPaginacion, Me.BindingNavigatorSeparator, Me.btnMoverSiguienteItem, Me.btnMoverUltimoItem, Me.BindingNavigatorSeparator2, Me.btnAgregarUbicaciones})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 21)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(703, 25)
        Me.ToolStrip1.TabIndex = 13
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(80, 22)
        Me.ToolStripLabel1.Text = "No. Registros:"
        '
        'cmbPaginacionNumeroRegistros
        '
        Me.cmbPaginacionNumeroRegistros.AutoSize = False
        Me.cmbPaginacionNumeroRegistros.Items.AddRange(New Object() {"50", "100", "Todos"})
        Me.cmbPaginacionNumeroRegistros.Name = "cmbPaginacionNumeroRegistros"
        Me.cmbPaginacionNumeroRegistros.Size = New System.Drawing.Size(80, 23)
        '
        'btnRestablecer
        '
        Me.btnRestablecer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnRestablecer.Image = My.Resources.Resources.ico_discount
        Me.btnRestablecer.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnRestablecer.Name = "btnRestablecer"
        Me.btnRestablecer.Size = New System.Drawing.Size(23, 22)
        Me.btnRestablecer.Text = "Restablecer"
        '
        'btnActualizar
        '
        Me.btnActualizar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnActualizar.Image = My.Resources.Resources.RefreshDocView
        Me.btnActualizar.ImageTransparentColor = System.Drawing.Color.Fuchsia
        Me.btnActualizar.Name = "btnActualizar"
        Me.btnActualizar.RightToLeftAutoMirrorImage = True
        Me.btnActualizar.Size = New System.Drawing.Size(23, 22)
        Me.btnActualizar.Text = "Actualizar"
        Me.btnActualizar.ToolTipText = "Actualizar"
        '
        'btnMoverPrimerItem
        '
        Me.btnMoverPrimerItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnMoverPrimerItem.Image = CType(resources.GetObject("btnMoverPrimerItem.Image"), System.Drawing.Image)
        Me.btnMoverPrimerItem.Name = "btnMoverPrimerItem"
        Me.btnMoverPrimerItem.RightToLeftAutoMirrorImage = True
        Me.btnMoverPrimerItem.Size = New System.Drawing.Size(23, 22)
        Me.btnMoverPrimerItem.Text = "Mover primero"
        '
        'btnMoverItemPrevio
        '
        Me.btnMoverItemPrevio.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnMoverItemPrevio.Image = CType(resources.GetObject("btnMoverItemPrevio.Image"), System.Drawing.Image)
        Me.btnMoverItemPrevio.Name = "btnMoverItemPrevio"
        Me.btnMoverItemPrevio.RightToLeftAutoMirrorImage = True
        Me.btnMoverItemPrevio.Size = New System.Drawing.Size(23, 22)
        Me.btnMoverItemPrevio.Text = "Mover anterior"
        '
        'BindingNavigatorSeparator1
        '
        Me.BindingNavigatorSeparator1.Name = "BindingNavigatorSeparator1"
        Me.BindingNavigatorSeparator1.Size = New System.Drawing.Size(6, 25)
        Me.BindingNavigatorSeparator1.Visible = False
        '
        'txtPaginacion
        '
        Me.txtPaginacion.AccessibleName = "Posición"
        Me.txtPaginacion.AutoSize = False
        Me.txtPaginacion.BackColor = System.Drawing.Color.White
        Me.txtPaginacion.Name = "txtPaginacion"
        Me.txtPaginacion.ReadOnly = True
        Me.txtPaginacion.Size = New System.Drawing.Size(70, 23)
        Me.txtPaginacion.Text = "0"
        Me.txtPaginacion.ToolTipText = "Posición actual"
        '
        'lblContadorPaginacion
        '
        Me.lblContadorPaginacion.Name = "lblContadorPaginacion"
        Me.lblContadorPaginacion.Size = New System.Drawing.Size(37, 22)
        Me.lblContadorPaginacion.Text = "de {0}"
        Me.lblContadorPaginacion.ToolTipText = "Número total de elementos"
        '
        'BindingNavigatorSeparator
        '
        Me.BindingNavigatorSeparator.Name = "BindingNavigatorSeparator"
        Me.BindingNavigatorSeparator.Size = New System.Drawing.Size(6, 25)
        Me.BindingNavigatorSeparator.Visible = False
        '
        'btnMoverSiguienteItem
        '
        Me.btnMoverSiguienteItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnMoverSiguienteItem.Image = CType(resources.GetObject("btnMoverSiguienteItem.Image"), System.Drawing.Image)
        Me.btnMoverSiguienteItem.Name = "btnMoverSiguienteItem"
        Me.btnMoverSiguienteItem.RightToLeftAutoMirrorImage = True
        Me.btnMoverSiguienteItem.Size = New System.Drawing.Size(23, 22)
        Me.btnMoverSiguienteItem.Text = "Mover siguiente"
        '
        'btnMoverUltimoItem
        '
        Me.btnMoverUltimoItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnMoverUltimoItem.Image = CType(resources.GetObject("btnMoverUltimoItem.Image"), System.Drawing.Image)
        Me.btnMoverUltimoItem.Name = "btnMoverUltimoItem"
        Me.btnMoverUltimoItem.RightToLeftAutoMirrorImage = True
        Me.btnMoverUltimoItem.Size = New System.Drawing.Size(23, 22)
        Me.btnMoverUltimoItem.Text = "Mover último"
        '
        'BindingNavigatorSeparator2
        '
        Me.BindingNavigatorSeparator2.Name = "BindingNavigatorSeparator2"
        Me.BindingNavigatorSeparator2.Size = New System.Drawing.Size(6, 25)
        Me.BindingNavigatorSeparator2.Visible = False
        '
        'btnAgregarUbicaciones
        '
        Me.btnAgregarUbicaciones.Image = My.Resources.Resources.exporttofile
        Me.btnAgregarUbicaciones.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAgregarUbicaciones.Name = "btnAgregarUbicaciones"
        Me.btnAgregarUbicaciones.Size = New System.Drawing.Size(136, 22)
        Me.btnAgregarUbicaciones.Text = "Agregar Ubicaciones"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Gray
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 20)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(703, 1)
        Me.Panel3.TabIndex = 10
        '
        'Panel24
        '
        Me.Panel24.Controls.Add(Me.lblDescripcionTarea)
        Me.Panel24.Controls.Add(Me.Label10)
        Me.Panel24.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel24.Location = New System.Drawing.Point(0, 0)
        Me.Panel24.Name = "Panel24"
        Me.Panel24.Size = New System.Drawing.Size(703, 20)
        Me.Panel24.TabIndex = 8
        '
        'lblDescripcionTarea
        '
        Me.lblDescripcionTarea.AutoSize = True
        Me.lblDescripcionTarea.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescripcionTarea.ForeColor = System.Drawing.Color.Navy
        Me.lblDescripcionTarea.Location = New System.Drawing.Point(244, 4)
        Me.lblDescripcionTarea.Name = "lblDescripcionTarea"
        Me.lblDescripcionTarea.Size = New System.Drawing.Size(40, 13)
        Me.lblDescripcionTarea.TabIndex = 14
        Me.lblDescripcionTarea.Text = "Tarea"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(6, 4)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(238, 13)
        Me.Label10.TabIndex = 1
        Me.Label10.Text = "Ubicaciones seleccionadas para la tarea"
        '
        'QueryInventoriesLocationsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BtnClose
        Me.ClientSize = New System.Drawing.Size(703, 468)
        Me.ControlBox = False
        Me.Controls.Add(Me.PanelUbcSeleccionadas)
        Me.Controls.Add(Me.Panel10)
        Me.Controls.Add(Me.Panel2)
        Me.Name = "QueryInventoriesLocationsForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = ".:: Detalle de Ubicaciones ::."
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ContextMenuStripUbicaciones.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.PanelUbcSeleccionadas.ResumeLayout(False)
        Me.PanelUbcSeleccionadas.PerformLayout()
        Me.pnlUbicaciones.ResumeLayout(False)
        Me.pnlUbicaciones.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel24.ResumeLayout(False)
        Me.Panel24.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ImageListLarge2 As System.Windows.Forms.ImageList
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents BtnClose As System.Windows.Forms.Button
    Friend WithEvents LblTitle As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStripUbicaciones As Windows.Forms.ContextMenuStrip
    Friend WithEvents MitEliminarUbicacion As Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel10 As Windows.Forms.Panel
    Friend WithEvents LblStatusUbSel As Windows.Forms.Label
    Friend WithEvents LblStatusUbAlm As Windows.Forms.Label
    Friend WithEvents PanelUbcSeleccionadas As Windows.Forms.Panel
    Friend WithEvents ListViewUbicacionesSt As Windows.Forms.ListView
    Friend WithEvents pnlUbicaciones As Windows.Forms.Panel
    Friend WithEvents cmbTipoColumna As Windows.Forms.ComboBox
    Friend WithEvents txtProfundidad As Windows.Forms.TextBox
    Friend WithEvents Label3 As Windows.Forms.Label
    Friend WithEvents txtPasillo As Windows.Forms.TextBox
    Friend WithEvents Label15 As Windows.Forms.Label
    Friend WithEvents txtAltura As Windows.Forms.TextBox
    Friend WithEvents Label16 As Windows.Forms.Label
    Friend WithEvents txtColumna As Windows.Forms.TextBox
    Friend WithEvents Label17 As Windows.Forms.Label
    Friend WithEvents Panel3 As Windows.Forms.Panel
    Friend WithEvents Panel24 As Windows.Forms.Panel
    Friend WithEvents lblDescripcionTarea As Windows.Forms.Label
    Friend WithEvents Label10 As Windows.Forms.Label
    Friend WithEvents ToolStrip1 As Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel1 As Windows.Forms.ToolStripLabel
    Friend WithEvents cmbPaginacionNumeroRegistros As Windows.Forms.ToolStripComboBox
    Friend WithEvents btnActualizar As Windows.Forms.ToolStripButton
    Friend WithEvents btnMoverPrimerItem As Windows.Forms.ToolStripButton
    Friend WithEvents btnMoverItemPrevio As Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorSeparator1 As Windows.Forms.ToolStripSeparator
    Friend WithEvents txtPaginacion As Windows.Forms.ToolStripTextBox
    Friend WithEvents lblContadorPaginacion As Windows.Forms.ToolStripLabel
    Friend WithEvents BindingNavigatorSeparator As Windows.Forms.ToolStripSeparator
    Friend WithEvents btnMoverSiguienteItem As Windows.Forms.ToolStripButton
    Friend WithEvents btnMoverUltimoItem As Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorSeparator2 As Windows.Forms.ToolStripSeparator
    Friend WithEvents btnAgregarUbicaciones As Windows.Forms.ToolStripButton
    Friend WithEvents btnRestablecer As Windows.Forms.ToolStripButton
End Class
