<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.MenuStrip = New System.Windows.Forms.MenuStrip()
        Me.InventarioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InventarioDeMaterialesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LpnTransactionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LPNToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TaskToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReplanishTaskToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InventoriesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InventoriesToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.InventariosAlmacenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LPNSETTINGSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LpnSettingsToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ITEMPRICINGToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ItemPrincingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LpnBookingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReservaDeInventarioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InterfacesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LpnTransferToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LpnRelocateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReplenishLabelsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TrackingLpnsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TrackingLpnsToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolBarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusBarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WindowsMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewWindowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CascadeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TileVerticalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TileHorizontalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CloseAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ArrangeIconsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContentsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IndexToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SearchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.TsbUserName = New System.Windows.Forms.ToolStripDropDownButton()
        Me.TsbLogout = New System.Windows.Forms.ToolStripMenuItem()
        Me.PanelInfo = New System.Windows.Forms.Panel()
        Me.LblDepotValue = New System.Windows.Forms.Label()
        Me.LblOwnerValue = New System.Windows.Forms.Label()
        Me.LblDepot = New System.Windows.Forms.Label()
        Me.LblOwner = New System.Windows.Forms.Label()
        Me.QualityStatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip.SuspendLayout()
        Me.StatusStrip.SuspendLayout()
        Me.ToolStrip.SuspendLayout()
        Me.PanelInfo.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip
        '
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InventarioToolStripMenuItem, Me.ViewMenu, Me.ToolsMenu, Me.WindowsMenu, Me.HelpMenu})
        Me.MenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip.MdiWindowListItem = Me.WindowsMenu
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.Size = New System.Drawing.Size(784, 24)
        Me.MenuStrip.TabIndex = 5
        Me.MenuStrip.Text = "MenuStrip"
        '
        'InventarioToolStripMenuItem
        '
        Me.InventarioToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InventarioDeMaterialesToolStripMenuItem, Me.LpnTransactionsToolStripMenuItem, Me.LPNToolStripMenuItem, Me.TaskToolStripMenuItem, Me.InventoriesToolStripMenuItem, Me.LPNSETTINGSToolStripMenuItem, Me.ITEMPRICINGToolStripMenuItem, Me.LpnBookingsToolStripMenuItem, Me.InterfacesToolStripMenuItem, Me.TrackingLpnsToolStripMenuItem, Me.QualityStatesToolStripMenuItem})
        Me.InventarioToolStripMenuItem.Name = "InventarioToolStripMenuItem"
        Me.InventarioToolStripMenuItem.Size = New System.Drawing.Size(72, 20)
        Me.InventarioToolStripMenuItem.Text = "Inventario"
        '
        'InventarioDeMaterialesToolStripMenuItem
        '
        Me.InventarioDeMaterialesToolStripMenuItem.Name = "InventarioDeMaterialesToolStripMenuItem"
        Me.InventarioDeMaterialesToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.InventarioDeMaterialesToolStripMenuItem.Text = "LPN HISTORY"
        '
        'LpnTransactionsToolStripMenuItem
        '
        Me.LpnTransactionsToolStripMenuItem.Name = "LpnTransactionsToolStripMenuItem"
        Me.LpnTransactionsToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.LpnTransactionsToolStripMenuItem.Text = "LPN TRANSACTIONS"
        '
        'LPNToolStripMenuItem
        '
        Me.LPNToolStripMenuItem.Name = "LPNToolStripMenuItem"
        Me.LPNToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.LPNToolStripMenuItem.Text = "LPN"
        '
        'TaskToolStripMenuItem
        '
        Me.TaskToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ReplanishTaskToolStripMenuItem})
        Me.TaskToolStripMenuItem.Name = "TaskToolStripMenuItem"
        Me.TaskToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.TaskToolStripMenuItem.Text = "Task"
        '
        'ReplanishTaskToolStripMenuItem
        '
        Me.ReplanishTaskToolStripMenuItem.Name = "ReplanishTaskToolStripMenuItem"
        Me.ReplanishTaskToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.ReplanishTaskToolStripMenuItem.Text = "Replanish_Task"
        '
        'InventoriesToolStripMenuItem
        '
        Me.InventoriesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InventoriesToolStripMenuItem1, Me.InventariosAlmacenToolStripMenuItem})
        Me.InventoriesToolStripMenuItem.Name = "InventoriesToolStripMenuItem"
        Me.InventoriesToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.InventoriesToolStripMenuItem.Text = "Inventories"
        '
        'InventoriesToolStripMenuItem1
        '
        Me.InventoriesToolStripMenuItem1.Name = "InventoriesToolStripMenuItem1"
        Me.InventoriesToolStripMenuItem1.Size = New System.Drawing.Size(176, 22)
        Me.InventoriesToolStripMenuItem1.Text = "Inventories"
        '
        'InventariosAlmacenToolStripMenuItem
        '
        Me.InventariosAlmacenToolStripMenuItem.Name = "InventariosAlmacenToolStripMenuItem"
        Me.InventariosAlmacenToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.InventariosAlmacenToolStripMenuItem.Text = "Inventarios Ciclicos"
        '
        'LPNSETTINGSToolStripMenuItem
        '
        Me.LPNSETTINGSToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LpnSettingsToolStripMenuItem1})
        Me.LPNSETTINGSToolStripMenuItem.Name = "LPNSETTINGSToolStripMenuItem"
        Me.LPNSETTINGSToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.LPNSETTINGSToolStripMenuItem.Text = "LPN_SETTINGS"
        '
        'LpnSettingsToolStripMenuItem1
        '
        Me.LpnSettingsToolStripMenuItem1.Name = "LpnSettingsToolStripMenuItem1"
        Me.LpnSettingsToolStripMenuItem1.Size = New System.Drawing.Size(140, 22)
        Me.LpnSettingsToolStripMenuItem1.Text = "Lpn_settings"
        '
        'ITEMPRICINGToolStripMenuItem
        '
        Me.ITEMPRICINGToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ItemPrincingToolStripMenuItem})
        Me.ITEMPRICINGToolStripMenuItem.Name = "ITEMPRICINGToolStripMenuItem"
        Me.ITEMPRICINGToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.ITEMPRICINGToolStripMenuItem.Text = "ITEM_PRICING"
        '
        'ItemPrincingToolStripMenuItem
        '
        Me.ItemPrincingToolStripMenuItem.Name = "ItemPrincingToolStripMenuItem"
        Me.ItemPrincingToolStripMenuItem.Size = New System.Drawing.Size(142, 22)
        Me.ItemPrincingToolStripMenuItem.Text = "ItemPrincing"
        '
        'LpnBookingsToolStripMenuItem
        '
        Me.LpnBookingsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ReservaDeInventarioToolStripMenuItem})
        Me.LpnBookingsToolStripMenuItem.Name = "LpnBookingsToolStripMenuItem"
        Me.LpnBookingsToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.LpnBookingsToolStripMenuItem.Text = "Lpn Bookings"
        '
        'ReservaDeInventarioToolStripMenuItem
        '
        Me.ReservaDeInventarioToolStripMenuItem.Name = "ReservaDeInventarioToolStripMenuItem"
        Me.ReservaDeInventarioToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.ReservaDeInventarioToolStripMenuItem.Text = "Reserva de Inventario"
        '
        'InterfacesToolStripMenuItem
        '
        Me.InterfacesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LpnTransferToolStripMenuItem, Me.LpnRelocateToolStripMenuItem, Me.ReplenishLabelsToolStripMenuItem})
        Me.InterfacesToolStripMenuItem.Name = "InterfacesToolStripMenuItem"
        Me.InterfacesToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.InterfacesToolStripMenuItem.Text = "Interfaces"
        '
        'LpnTransferToolStripMenuItem
        '
        Me.LpnTransferToolStripMenuItem.Name = "LpnTransferToolStripMenuItem"
        Me.LpnTransferToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.LpnTransferToolStripMenuItem.Text = "Lpn Transfer"
        '
        'LpnRelocateToolStripMenuItem
        '
        Me.LpnRelocateToolStripMenuItem.Name = "LpnRelocateToolStripMenuItem"
        Me.LpnRelocateToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.LpnRelocateToolStripMenuItem.Text = "Lpn Relocate"
        '
        'ReplenishLabelsToolStripMenuItem
        '
        Me.ReplenishLabelsToolStripMenuItem.Name = "ReplenishLabelsToolStripMenuItem"
        Me.ReplenishLabelsToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.ReplenishLabelsToolStripMenuItem.Text = "Replenish Labels"
        '
        'TrackingLpnsToolStripMenuItem
        '
        Me.TrackingLpnsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TrackingLpnsToolStripMenuItem1})
        Me.TrackingLpnsToolStripMenuItem.Name = "TrackingLpnsToolStripMenuItem"
        Me.TrackingLpnsToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.TrackingLpnsToolStripMenuItem.Text = "TrackingLpns"
        '
        'TrackingLpnsToolStripMenuItem1
        '
        Me.TrackingLpnsToolStripMenuItem1.Name = "TrackingLpnsToolStripMenuItem1"
        Me.TrackingLpnsToolStripMenuItem1.Size = New System.Drawing.Size(145, 22)
        Me.TrackingLpnsToolStripMenuItem1.Text = "TrackingLpns"
        '
        'ViewMenu
        '
        Me.ViewMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolBarToolStripMenuItem, Me.StatusBarToolStripMenuItem})
        Me.ViewMenu.Name = "ViewMenu"
        Me.ViewMenu.Size = New System.Drawing.Size(36, 20)
        Me.ViewMenu.Text = "&Ver"
        '
        'ToolBarToolStripMenuItem
        '
        Me.ToolBarToolStripMenuItem.Checked = True
        Me.ToolBarToolStripMenuItem.CheckOnClick = True
        Me.ToolBarToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolBarToolStripMenuItem.Name = "ToolBarToolStripMenuItem"
        Me.ToolBarToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.ToolBarToolStripMenuItem.Text = "&Barra de herramientas"
        '
        'StatusBarToolStripMenuItem
        '
        Me.StatusBarToolStripMenuItem.Checked = True
        Me.StatusBarToolStripMenuItem.CheckOnClick = True
        Me.StatusBarToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.StatusBarToolStripMenuItem.Name = "StatusBarToolStripMenuItem"
        Me.StatusBarToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.StatusBarToolStripMenuItem.Text = "&Barra de estado"
        '
        'ToolsMenu
        '
        Me.ToolsMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OptionsToolStripMenuItem})
        Me.ToolsMenu.Name = "ToolsMenu"
        Me.ToolsMenu.Size = New System.Drawing.Size(90, 20)
        Me.ToolsMenu.Text = "&Herramientas"
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.OptionsToolStripMenuItem.Text = "&Opciones"
        '
        'WindowsMenu
        '
        Me.WindowsMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewWindowToolStripMenuItem, Me.CascadeToolStripMenuItem, Me.TileVerticalToolStripMenuItem, Me.TileHorizontalToolStripMenuItem, Me.CloseAllToolStripMenuItem, Me.ArrangeIconsToolStripMenuItem})
        Me.WindowsMenu.Name = "WindowsMenu"
        Me.WindowsMenu.Size = New System.Drawing.Size(67, 20)
        Me.WindowsMenu.Text = "&Ventanas"
        '
        'NewWindowToolStripMenuItem
        '
        Me.NewWindowToolStripMenuItem.Name = "NewWindowToolStripMenuItem"
        Me.NewWindowToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.NewWindowToolStripMenuItem.Text = "&Nueva ventana"
        '
        'CascadeToolStripMenuItem
        '
        Me.CascadeToolStripMenuItem.Name = "CascadeToolStripMenuItem"
        Me.CascadeToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.CascadeToolStripMenuItem.Text = "&Cascada"
        '
        'TileVerticalToolStripMenuItem
        '
        Me.TileVerticalToolStripMenuItem.Name = "TileVerticalToolStripMenuItem"
        Me.TileVerticalToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.TileVerticalToolStripMenuItem.Text = "Mosaico &vertical"
        '
        'TileHorizontalToolStripMenuItem
        '
        Me.TileHorizontalToolStripMenuItem.Name = "TileHorizontalToolStripMenuItem"
        Me.TileHorizontalToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.TileHorizontalToolStripMenuItem.Text = "Mosaico &horizontal"
        '
        'CloseAllToolStripMenuItem
        '
        Me.CloseAllToolStripMenuItem.Name = "CloseAllToolStripMenuItem"
        Me.CloseAllToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.CloseAllToolStripMenuItem.Text = "C&errar todo"
        '
        'ArrangeIconsToolStripMenuItem
        '
        Me.ArrangeIconsToolStripMenuItem.Name = "ArrangeIconsToolStripMenuItem"
        Me.ArrangeIconsToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.ArrangeIconsToolStripMenuItem.Text = "&Organizar iconos"
        '
        'HelpMenu
        '
        Me.HelpMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContentsToolStripMenuItem, Me.IndexToolStripMenuItem, Me.SearchToolStripMenuItem, Me.ToolStripSeparator8, Me.AboutToolStripMenuItem})
        Me.HelpMenu.Name = "HelpMenu"
        Me.HelpMenu.Size = New System.Drawing.Size(53, 20)
        Me.HelpMenu.Text = "Ay&uda"
        '
        'ContentsToolStripMenuItem
        '
        Me.ContentsToolStripMenuItem.Name = "ContentsToolStripMenuItem"
        Me.ContentsToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys)
        Me.ContentsToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.ContentsToolStripMenuItem.Text = "&Contenido"
        '
        'IndexToolStripMenuItem
        '
        Me.IndexToolStripMenuItem.Image = CType(resources.GetObject("IndexToolStripMenuItem.Image"), System.Drawing.Image)
        Me.IndexToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.IndexToolStripMenuItem.Name = "IndexToolStripMenuItem"
        Me.IndexToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.IndexToolStripMenuItem.Text = "&Índice"
        '
        'SearchToolStripMenuItem
        '
        Me.SearchToolStripMenuItem.Image = CType(resources.GetObject("SearchToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SearchToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.SearchToolStripMenuItem.Name = "SearchToolStripMenuItem"
        Me.SearchToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.SearchToolStripMenuItem.Text = "&Buscar"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(173, 6)
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.AboutToolStripMenuItem.Text = "&Acerca de..."
        '
        'StatusStrip
        '
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel})
        Me.StatusStrip.Location = New System.Drawing.Point(0, 540)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.Size = New System.Drawing.Size(784, 22)
        Me.StatusStrip.TabIndex = 7
        Me.StatusStrip.Text = "StatusStrip"
        '
        'ToolStripStatusLabel
        '
        Me.ToolStripStatusLabel.Name = "ToolStripStatusLabel"
        Me.ToolStripStatusLabel.Size = New System.Drawing.Size(42, 17)
        Me.ToolStripStatusLabel.Text = "Estado"
        '
        'ToolStrip
        '
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsbUserName})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(784, 25)
        Me.ToolStrip.TabIndex = 15
        Me.ToolStrip.Text = "ToolStrip"
        '
        'TsbUserName
        '
        Me.TsbUserName.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.TsbUserName.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsbLogout})
        Me.TsbUserName.Image = CType(resources.GetObject("TsbUserName.Image"), System.Drawing.Image)
        Me.TsbUserName.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsbUserName.Name = "TsbUserName"
        Me.TsbUserName.Size = New System.Drawing.Size(97, 22)
        Me.TsbUserName.Text = "USERNAME"
        '
        'TsbLogout
        '
        Me.TsbLogout.Image = CType(resources.GetObject("TsbLogout.Image"), System.Drawing.Image)
        Me.TsbLogout.Name = "TsbLogout"
        Me.TsbLogout.Size = New System.Drawing.Size(121, 22)
        Me.TsbLogout.Text = "LOGOUT"
        '
        'PanelInfo
        '
        Me.PanelInfo.BackColor = System.Drawing.SystemColors.Control
        Me.PanelInfo.Controls.Add(Me.LblDepotValue)
        Me.PanelInfo.Controls.Add(Me.LblOwnerValue)
        Me.PanelInfo.Controls.Add(Me.LblDepot)
        Me.PanelInfo.Controls.Add(Me.LblOwner)
        Me.PanelInfo.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelInfo.Location = New System.Drawing.Point(0, 503)
        Me.PanelInfo.Name = "PanelInfo"
        Me.PanelInfo.Size = New System.Drawing.Size(784, 37)
        Me.PanelInfo.TabIndex = 16
        '
        'LblDepotValue
        '
        Me.LblDepotValue.AutoSize = True
        Me.LblDepotValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDepotValue.ForeColor = System.Drawing.Color.Black
        Me.LblDepotValue.Location = New System.Drawing.Point(108, 3)
        Me.LblDepotValue.Name = "LblDepotValue"
        Me.LblDepotValue.Size = New System.Drawing.Size(96, 13)
        Me.LblDepotValue.TabIndex = 3
        Me.LblDepotValue.Text = "DEPOT_VALUE"
        '
        'LblOwnerValue
        '
        Me.LblOwnerValue.AutoSize = True
        Me.LblOwnerValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOwnerValue.ForeColor = System.Drawing.Color.Black
        Me.LblOwnerValue.Location = New System.Drawing.Point(108, 21)
        Me.LblOwnerValue.Name = "LblOwnerValue"
        Me.LblOwnerValue.Size = New System.Drawing.Size(101, 13)
        Me.LblOwnerValue.TabIndex = 2
        Me.LblOwnerValue.Text = "OWNER_VALUE"
        '
        'LblDepot
        '
        Me.LblDepot.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDepot.ForeColor = System.Drawing.Color.Black
        Me.LblDepot.Location = New System.Drawing.Point(12, 3)
        Me.LblDepot.Name = "LblDepot"
        Me.LblDepot.Size = New System.Drawing.Size(90, 13)
        Me.LblDepot.TabIndex = 1
        Me.LblDepot.Text = "DEPOT"
        Me.LblDepot.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblOwner
        '
        Me.LblOwner.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOwner.ForeColor = System.Drawing.Color.Black
        Me.LblOwner.Location = New System.Drawing.Point(12, 21)
        Me.LblOwner.Name = "LblOwner"
        Me.LblOwner.Size = New System.Drawing.Size(90, 13)
        Me.LblOwner.TabIndex = 0
        Me.LblOwner.Text = "OWNER"
        Me.LblOwner.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'QualityStatesToolStripMenuItem
        '
        Me.QualityStatesToolStripMenuItem.Name = "QualityStatesToolStripMenuItem"
        Me.QualityStatesToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.QualityStatesToolStripMenuItem.Text = "QualityStates"
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 562)
        Me.Controls.Add(Me.PanelInfo)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.MenuStrip)
        Me.Controls.Add(Me.StatusStrip)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip
        Me.Name = "MainForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MainForm"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.PanelInfo.ResumeLayout(False)
        Me.PanelInfo.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ContentsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IndexToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SearchToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ArrangeIconsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CloseAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewWindowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WindowsMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CascadeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TileVerticalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TileHorizontalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents ToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents MenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents ViewMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolBarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusBarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents TsbUserName As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents TsbLogout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PanelInfo As System.Windows.Forms.Panel
    Friend WithEvents LblDepotValue As System.Windows.Forms.Label
    Friend WithEvents LblOwnerValue As System.Windows.Forms.Label
    Friend WithEvents LblDepot As System.Windows.Forms.Label
    Friend WithEvents LblOwner As System.Windows.Forms.Label
    Friend WithEvents InventarioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InventarioDeMaterialesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LpnTransactionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LPNToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TaskToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReplanishTaskToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InventoriesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InventoriesToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LPNSETTINGSToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LpnSettingsToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ITEMPRICINGToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ItemPrincingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LpnSettingsLinesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InventariosAlmacenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LpnBookingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReservaDeInventarioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InterfacesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LpnTransferToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LpnRelocateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TrackingLpnsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TrackingLpnsToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReplenishLabelsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents QualityStatesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
