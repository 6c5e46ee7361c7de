<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class CreateInventoriesLocationsForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CreateInventoriesLocationsForm))
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtColumna = New System.Windows.Forms.TextBox()
        Me.cmbTipoColumna = New System.Windows.Forms.ComboBox()
        Me.txtAltura = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtProfundidad = New System.Windows.Forms.TextBox()
        Me.BtnSearch = New System.Windows.Forms.Button()
        Me.lvUbicaciones = New System.Windows.Forms.ListView()
        Me.ImageListLarge2 = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolBarr = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.cmbPaginacionNumeroRegistros = New System.Windows.Forms.ToolStripComboBox()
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
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lvPasillos = New System.Windows.Forms.ListView()
        Me.chkPasillos = New System.Windows.Forms.CheckBox()
        Me.pnlDetail = New System.Windows.Forms.Panel()
        Me.Panel2.SuspendLayout()
        Me.ToolBarr.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.pnlDetail.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnAceptar
        '
        Me.btnAceptar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAceptar.Location = New System.Drawing.Point(613, 7)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(75, 23)
        Me.btnAceptar.TabIndex = 7
        Me.btnAceptar.Text = "Aceptar"
        Me.btnAceptar.UseVisualStyleBackColor = True
        '
        'btnCancelar
        '
        Me.btnCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelar.Location = New System.Drawing.Point(697, 7)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(75, 23)
        Me.btnCancelar.TabIndex = 8
        Me.btnCancelar.Text = "Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Black
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(784, 1)
        Me.Panel1.TabIndex = 2
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.btnAceptar)
        Me.Panel2.Controls.Add(Me.Panel1)
        Me.Panel2.Controls.Add(Me.btnCancelar)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 583)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(784, 39)
        Me.Panel2.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(575, 50)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(51, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Columna:"
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(589, 100)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(37, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Altura:"
        '
        'txtColumna
        '
        Me.txtColumna.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtColumna.Location = New System.Drawing.Point(627, 72)
        Me.txtColumna.Name = "txtColumna"
        Me.txtColumna.Size = New System.Drawing.Size(124, 20)
        Me.txtColumna.TabIndex = 3
        '
        'cmbTipoColumna
        '
        Me.cmbTipoColumna.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbTipoColumna.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipoColumna.FormattingEnabled = True
        Me.cmbTipoColumna.Location = New System.Drawing.Point(627, 47)
        Me.cmbTipoColumna.Name = "cmbTipoColumna"
        Me.cmbTipoColumna.Size = New System.Drawing.Size(124, 21)
        Me.cmbTipoColumna.TabIndex = 2
        '
        'txtAltura
        '
        Me.txtAltura.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAltura.Location = New System.Drawing.Point(627, 97)
        Me.txtAltura.Name = "txtAltura"
        Me.txtAltura.Size = New System.Drawing.Size(124, 20)
        Me.txtAltura.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(559, 125)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(67, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Profundidad:"
        '
        'txtProfundidad
        '
        Me.txtProfundidad.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtProfundidad.Location = New System.Drawing.Point(627, 122)
        Me.txtProfundidad.Name = "txtProfundidad"
        Me.txtProfundidad.Size = New System.Drawing.Size(124, 20)
        Me.txtProfundidad.TabIndex = 5
        '
        'BtnSearch
        '
        Me.BtnSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnSearch.Image = My.Resources.Resources.BtnSearch_Image
        Me.BtnSearch.Location = New System.Drawing.Point(627, 148)
        Me.BtnSearch.Name = "BtnSearch"
        Me.BtnSearch.Size = New System.Drawing.Size(124, 26)
        Me.BtnSearch.TabIndex = 6
        Me.BtnSearch.Text = "Buscar"
        Me.BtnSearch.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnSearch.UseVisualStyleBackColor = True
        '
        'lvUbicaciones
        '
        Me.lvUbicaciones.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvUbicaciones.LargeImageList = Me.ImageListLarge2
        Me.lvUbicaciones.Location = New System.Drawing.Point(0, 25)
        Me.lvUbicaciones.Name = "lvUbicaciones"
        Me.lvUbicaciones.Size = New System.Drawing.Size(784, 304)
        Me.lvUbicaciones.TabIndex = 0
        Me.lvUbicaciones.UseCompatibleStateImageBehavior = False
        Me.lvUbicaciones.View = System.Windows.Forms.View.SmallIcon
        '
        'ImageListLarge2
        '
        Me.ImageListLarge2.ImageStream = CType(resources.GetObject("ImageListLarge2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListLarge2.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageListLarge2.Images.SetKeyName(0, "Wood1_ena.png")
        Me.ImageListLarge2.Images.SetKeyName(1, "Wood1Alert_ena.png")
        Me.ImageListLarge2.Images.SetKeyName(2, "Wood1Check_ena.png")
        '
        'ToolBarr
        '
        Me.ToolBarr.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.cmbPaginacionNumeroRegistros, Me.btnActualizar, Me.btnMoverPrimerItem, Me.btnMoverItemPrevio, Me.BindingNavigatorSeparator1, Me.txtPaginacion, Me.lblContadorPaginacion, Me.BindingNavigatorSeparator, Me.btnMoverSiguienteItem, Me.btnMoverUltimoItem, Me.BindingNavigatorSeparator2})
        Me.ToolBarr.Location = New System.Drawing.Point(0, 0)
        Me.ToolBarr.Name = "ToolBarr"
        Me.ToolBarr.Size = New System.Drawing.Size(784, 25)
        Me.ToolBarr.TabIndex = 14
        Me.ToolBarr.Text = "ToolStrip1"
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
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.GroupBox1)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(784, 254)
        Me.Panel4.TabIndex = 10
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.lvPasillos)
        Me.GroupBox1.Controls.Add(Me.chkPasillos)
        Me.GroupBox1.Controls.Add(Me.txtAltura)
        Me.GroupBox1.Controls.Add(Me.cmbTipoColumna)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.BtnSearch)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtColumna)
        Me.GroupBox1.Controls.Add(Me.txtProfundidad)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 13)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(760, 235)
        Me.GroupBox1.TabIndex = 9
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Parametros de Busqueda"
        '
        'lvPasillos
        '
        Me.lvPasillos.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvPasillos.CheckBoxes = True
        Me.lvPasillos.GridLines = True
        Me.lvPasillos.Location = New System.Drawing.Point(17, 47)
        Me.lvPasillos.Name = "lvPasillos"
        Me.lvPasillos.Size = New System.Drawing.Size(536, 182)
        Me.lvPasillos.TabIndex = 12
        Me.lvPasillos.UseCompatibleStateImageBehavior = False
        Me.lvPasillos.View = System.Windows.Forms.View.Details
        '
        'chkPasillos
        '
        Me.chkPasillos.Location = New System.Drawing.Point(17, 26)
        Me.chkPasillos.Name = "chkPasillos"
        Me.chkPasillos.Size = New System.Drawing.Size(59, 16)
        Me.chkPasillos.TabIndex = 11
        Me.chkPasillos.Text = "Pasillo:"
        Me.chkPasillos.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkPasillos.UseVisualStyleBackColor = True
        '
        'pnlDetail
        '
        Me.pnlDetail.Controls.Add(Me.lvUbicaciones)
        Me.pnlDetail.Controls.Add(Me.ToolBarr)
        Me.pnlDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlDetail.Location = New System.Drawing.Point(0, 254)
        Me.pnlDetail.Name = "pnlDetail"
        Me.pnlDetail.Size = New System.Drawing.Size(784, 329)
        Me.pnlDetail.TabIndex = 11
        '
        'CreateInventoriesLocationsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancelar
        Me.ClientSize = New System.Drawing.Size(784, 622)
        Me.Controls.Add(Me.pnlDetail)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel2)
        Me.Name = "CreateInventoriesLocationsForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = ".:: Crear Ubicaciones ::."
        Me.Panel2.ResumeLayout(False)
        Me.ToolBarr.ResumeLayout(False)
        Me.ToolBarr.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.pnlDetail.ResumeLayout(False)
        Me.pnlDetail.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnAceptar As Button
    Friend WithEvents btnCancelar As Button
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Label2 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents lvUbicaciones As ListView
    Friend WithEvents txtColumna As TextBox
    Friend WithEvents cmbTipoColumna As ComboBox
    Friend WithEvents txtAltura As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents txtProfundidad As TextBox
    Friend WithEvents BtnSearch As Button
    Friend WithEvents ImageListLarge2 As ImageList
    Friend WithEvents ToolBarr As ToolStrip
    Friend WithEvents ToolStripLabel1 As ToolStripLabel
    Friend WithEvents cmbPaginacionNumeroRegistros As ToolStripComboBox
    Friend WithEvents btnActualizar As ToolStripButton
    Friend WithEvents btnMoverPrimerItem As ToolStripButton
    Friend WithEvents btnMoverItemPrevio As ToolStripButton
    Friend WithEvents BindingNavigatorSeparator1 As ToolStripSeparator
    Friend WithEvents txtPaginacion As ToolStripTextBox
    Friend WithEvents lblContadorPaginacion As ToolStripLabel
    Friend WithEvents BindingNavigatorSeparator As ToolStripSeparator
    Friend WithEvents btnMoverSiguienteItem As ToolStripButton
    Friend WithEvents btnMoverUltimoItem As ToolStripButton
    Friend WithEvents BindingNavigatorSeparator2 As ToolStripSeparator
    Friend WithEvents Panel4 As Panel
    Friend WithEvents pnlDetail As Panel
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents lvPasillos As ListView
    Friend WithEvents chkPasillos As CheckBox
End Class
