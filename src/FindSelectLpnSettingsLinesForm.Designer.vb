<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FindSelectLpnSettingsLinesForm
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
        Me.BtnDeleted = New System.Windows.Forms.Button()
        Me.LblItemToList = New System.Windows.Forms.Label()
        Me.PnlHeadToList = New System.Windows.Forms.Panel()
        Me.LblTotalValue = New System.Windows.Forms.ToolStripStatusLabel()
        Me.LblTotal = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TlsAddToList = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TlsAddItems = New System.Windows.Forms.StatusStrip()
        Me.DgvAddedItem = New System.Windows.Forms.DataGridView()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.PnlAddedItem = New System.Windows.Forms.Panel()
        Me.PnlBtnSelect = New System.Windows.Forms.Panel()
        Me.BtnSelect = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.LblPathMenu = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TxtLpn = New System.Windows.Forms.TextBox()
        Me.TxtSku = New System.Windows.Forms.TextBox()
        Me.LblSku = New System.Windows.Forms.Label()
        Me.LblLocation = New System.Windows.Forms.Label()
        Me.TxtLocation = New System.Windows.Forms.TextBox()
        Me.LblDescription = New System.Windows.Forms.Label()
        Me.TxtDescription = New System.Windows.Forms.TextBox()
        Me.LblLpn = New System.Windows.Forms.Label()
        Me.LblTitle = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.PanelDetail = New System.Windows.Forms.Panel()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.StatusStrip2 = New System.Windows.Forms.StatusStrip()
        Me.TlsDgvCount = New System.Windows.Forms.ToolStripStatusLabel()
        Me.PnlContainerNavigator = New System.Windows.Forms.Panel()
        Me.PnlNavigator = New System.Windows.Forms.Panel()
        Me.LblRange = New System.Windows.Forms.Label()
        Me.BtnPreviousRange = New System.Windows.Forms.Button()
        Me.BtnNextRange = New System.Windows.Forms.Button()
        Me.BtnRefresh = New System.Windows.Forms.Button()
        Me.PanelHeader = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.BtnAdd = New System.Windows.Forms.Button()
        Me.BtnSearch = New System.Windows.Forms.Button()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.PnlHeadToList.SuspendLayout()
        Me.TlsAddItems.SuspendLayout()
        CType(Me.DgvAddedItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.PnlAddedItem.SuspendLayout()
        Me.PnlBtnSelect.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.PanelDetail.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip2.SuspendLayout()
        Me.PnlContainerNavigator.SuspendLayout()
        Me.PnlNavigator.SuspendLayout()
        Me.PanelHeader.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'BtnDeleted
        '
        Me.BtnDeleted.Dock = System.Windows.Forms.DockStyle.Left
        Me.BtnDeleted.Location = New System.Drawing.Point(0, 0)
        Me.BtnDeleted.Name = "BtnDeleted"
        Me.BtnDeleted.Size = New System.Drawing.Size(78, 26)
        Me.BtnDeleted.TabIndex = 6
        Me.BtnDeleted.Text = "DELETED"
        Me.BtnDeleted.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnDeleted.UseVisualStyleBackColor = True
        '
        'LblItemToList
        '
        Me.LblItemToList.AutoSize = True
        Me.LblItemToList.Dock = System.Windows.Forms.DockStyle.Left
        Me.LblItemToList.Location = New System.Drawing.Point(0, 0)
        Me.LblItemToList.Name = "LblItemToList"
        Me.LblItemToList.Size = New System.Drawing.Size(56, 13)
        Me.LblItemToList.TabIndex = 0
        Me.LblItemToList.Text = "ItemToList"
        '
        'PnlHeadToList
        '
        Me.PnlHeadToList.BackColor = System.Drawing.Color.Tan
        Me.PnlHeadToList.Controls.Add(Me.LblItemToList)
        Me.PnlHeadToList.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlHeadToList.Location = New System.Drawing.Point(3, 3)
        Me.PnlHeadToList.Name = "PnlHeadToList"
        Me.PnlHeadToList.Size = New System.Drawing.Size(682, 22)
        Me.PnlHeadToList.TabIndex = 34
        '
        'LblTotalValue
        '
        Me.LblTotalValue.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblTotalValue.Name = "LblTotalValue"
        Me.LblTotalValue.Size = New System.Drawing.Size(14, 19)
        Me.LblTotalValue.Text = "0"
        Me.LblTotalValue.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblTotal
        '
        Me.LblTotal.Name = "LblTotal"
        Me.LblTotal.Size = New System.Drawing.Size(0, 19)
        Me.LblTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TlsAddToList
        '
        Me.TlsAddToList.Name = "TlsAddToList"
        Me.TlsAddToList.Size = New System.Drawing.Size(32, 19)
        Me.TlsAddToList.Text = "Listo"
        '
        'TlsAddItems
        '
        Me.TlsAddItems.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanel2.SetColumnSpan(Me.TlsAddItems, 3)
        Me.TlsAddItems.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TlsAddItems.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TlsAddToList, Me.LblTotal, Me.LblTotalValue})
        Me.TlsAddItems.Location = New System.Drawing.Point(0, 0)
        Me.TlsAddItems.Name = "TlsAddItems"
        Me.TlsAddItems.Size = New System.Drawing.Size(682, 24)
        Me.TlsAddItems.TabIndex = 33
        Me.TlsAddItems.Text = "StatusStrip1"
        '
        'DgvAddedItem
        '
        Me.DgvAddedItem.BackgroundColor = System.Drawing.Color.White
        Me.DgvAddedItem.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvAddedItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DgvAddedItem.Location = New System.Drawing.Point(3, 25)
        Me.DgvAddedItem.Name = "DgvAddedItem"
        Me.DgvAddedItem.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DgvAddedItem.Size = New System.Drawing.Size(682, 124)
        Me.DgvAddedItem.TabIndex = 1
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 3
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.TlsAddItems, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 149)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(682, 22)
        Me.TableLayoutPanel2.TabIndex = 35
        '
        'PnlAddedItem
        '
        Me.PnlAddedItem.BackColor = System.Drawing.Color.Tan
        Me.PnlAddedItem.Controls.Add(Me.DgvAddedItem)
        Me.PnlAddedItem.Controls.Add(Me.TableLayoutPanel2)
        Me.PnlAddedItem.Controls.Add(Me.PnlHeadToList)
        Me.PnlAddedItem.Controls.Add(Me.PnlBtnSelect)
        Me.PnlAddedItem.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PnlAddedItem.Location = New System.Drawing.Point(0, 456)
        Me.PnlAddedItem.Name = "PnlAddedItem"
        Me.PnlAddedItem.Padding = New System.Windows.Forms.Padding(3)
        Me.PnlAddedItem.Size = New System.Drawing.Size(688, 200)
        Me.PnlAddedItem.TabIndex = 25
        '
        'PnlBtnSelect
        '
        Me.PnlBtnSelect.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PnlBtnSelect.Controls.Add(Me.BtnSelect)
        Me.PnlBtnSelect.Controls.Add(Me.BtnDeleted)
        Me.PnlBtnSelect.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PnlBtnSelect.Location = New System.Drawing.Point(3, 171)
        Me.PnlBtnSelect.Name = "PnlBtnSelect"
        Me.PnlBtnSelect.Size = New System.Drawing.Size(682, 26)
        Me.PnlBtnSelect.TabIndex = 0
        '
        'BtnSelect
        '
        Me.BtnSelect.Dock = System.Windows.Forms.DockStyle.Right
        Me.BtnSelect.Enabled = False
        Me.BtnSelect.Location = New System.Drawing.Point(604, 0)
        Me.BtnSelect.Name = "BtnSelect"
        Me.BtnSelect.Size = New System.Drawing.Size(78, 26)
        Me.BtnSelect.TabIndex = 5
        Me.BtnSelect.Text = "SELECT"
        Me.BtnSelect.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnSelect.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.LblPathMenu)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(0, 656)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(688, 24)
        Me.Panel3.TabIndex = 22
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
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 110.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 300.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TxtLpn, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TxtSku, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LblSku, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LblLocation, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.TxtLocation, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.LblDescription, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TxtDescription, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.LblLpn, 0, 1)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(12, 41)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(410, 110)
        Me.TableLayoutPanel1.TabIndex = 4
        '
        'TxtLpn
        '
        Me.TxtLpn.Location = New System.Drawing.Point(113, 31)
        Me.TxtLpn.Name = "TxtLpn"
        Me.TxtLpn.Size = New System.Drawing.Size(134, 20)
        Me.TxtLpn.TabIndex = 2
        '
        'TxtSku
        '
        Me.TxtSku.Location = New System.Drawing.Point(113, 3)
        Me.TxtSku.Name = "TxtSku"
        Me.TxtSku.Size = New System.Drawing.Size(134, 20)
        Me.TxtSku.TabIndex = 1
        '
        'LblSku
        '
        Me.LblSku.AutoSize = True
        Me.LblSku.Dock = System.Windows.Forms.DockStyle.Right
        Me.LblSku.Location = New System.Drawing.Point(78, 0)
        Me.LblSku.Name = "LblSku"
        Me.LblSku.Size = New System.Drawing.Size(29, 28)
        Me.LblSku.TabIndex = 4
        Me.LblSku.Text = "SKU"
        Me.LblSku.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblLocation
        '
        Me.LblLocation.AutoSize = True
        Me.LblLocation.Dock = System.Windows.Forms.DockStyle.Right
        Me.LblLocation.Location = New System.Drawing.Point(43, 84)
        Me.LblLocation.Name = "LblLocation"
        Me.LblLocation.Size = New System.Drawing.Size(64, 28)
        Me.LblLocation.TabIndex = 8
        Me.LblLocation.Text = "LOCATION"
        Me.LblLocation.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtLocation
        '
        Me.TxtLocation.Location = New System.Drawing.Point(113, 87)
        Me.TxtLocation.Name = "TxtLocation"
        Me.TxtLocation.Size = New System.Drawing.Size(134, 20)
        Me.TxtLocation.TabIndex = 4
        '
        'LblDescription
        '
        Me.LblDescription.AutoSize = True
        Me.LblDescription.Dock = System.Windows.Forms.DockStyle.Right
        Me.LblDescription.Location = New System.Drawing.Point(27, 56)
        Me.LblDescription.Name = "LblDescription"
        Me.LblDescription.Size = New System.Drawing.Size(80, 28)
        Me.LblDescription.TabIndex = 2
        Me.LblDescription.Text = "DESCRIPTION"
        Me.LblDescription.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtDescription
        '
        Me.TxtDescription.Location = New System.Drawing.Point(113, 59)
        Me.TxtDescription.Name = "TxtDescription"
        Me.TxtDescription.Size = New System.Drawing.Size(134, 20)
        Me.TxtDescription.TabIndex = 3
        '
        'LblLpn
        '
        Me.LblLpn.AutoSize = True
        Me.LblLpn.Dock = System.Windows.Forms.DockStyle.Right
        Me.LblLpn.Location = New System.Drawing.Point(72, 28)
        Me.LblLpn.Name = "LblLpn"
        Me.LblLpn.Size = New System.Drawing.Size(35, 28)
        Me.LblLpn.TabIndex = 9
        Me.LblLpn.Text = "LPN"
        Me.LblLpn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblTitle
        '
        Me.LblTitle.AutoSize = True
        Me.LblTitle.Dock = System.Windows.Forms.DockStyle.Left
        Me.LblTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTitle.Location = New System.Drawing.Point(0, 0)
        Me.LblTitle.Name = "LblTitle"
        Me.LblTitle.Padding = New System.Windows.Forms.Padding(0, 6, 0, 0)
        Me.LblTitle.Size = New System.Drawing.Size(43, 26)
        Me.LblTitle.TabIndex = 1
        Me.LblTitle.Text = "Title"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.LblTitle)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(4, 4)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(680, 32)
        Me.Panel2.TabIndex = 5
        '
        'PanelDetail
        '
        Me.PanelDetail.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.PanelDetail.Controls.Add(Me.DataGridView1)
        Me.PanelDetail.Controls.Add(Me.StatusStrip2)
        Me.PanelDetail.Controls.Add(Me.PnlContainerNavigator)
        Me.PanelDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelDetail.Location = New System.Drawing.Point(0, 183)
        Me.PanelDetail.Name = "PanelDetail"
        Me.PanelDetail.Padding = New System.Windows.Forms.Padding(4)
        Me.PanelDetail.Size = New System.Drawing.Size(688, 273)
        Me.PanelDetail.TabIndex = 24
        '
        'DataGridView1
        '
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.White
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(4, 44)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(680, 203)
        Me.DataGridView1.TabIndex = 5
        '
        'StatusStrip2
        '
        Me.StatusStrip2.BackColor = System.Drawing.Color.White
        Me.StatusStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TlsDgvCount})
        Me.StatusStrip2.Location = New System.Drawing.Point(4, 247)
        Me.StatusStrip2.Name = "StatusStrip2"
        Me.StatusStrip2.Size = New System.Drawing.Size(680, 22)
        Me.StatusStrip2.TabIndex = 33
        Me.StatusStrip2.Text = "StatusStrip2"
        '
        'TlsDgvCount
        '
        Me.TlsDgvCount.Name = "TlsDgvCount"
        Me.TlsDgvCount.Size = New System.Drawing.Size(32, 17)
        Me.TlsDgvCount.Text = "Listo"
        '
        'PnlContainerNavigator
        '
        Me.PnlContainerNavigator.BackColor = System.Drawing.Color.Transparent
        Me.PnlContainerNavigator.Controls.Add(Me.PnlNavigator)
        Me.PnlContainerNavigator.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlContainerNavigator.Location = New System.Drawing.Point(4, 4)
        Me.PnlContainerNavigator.Name = "PnlContainerNavigator"
        Me.PnlContainerNavigator.Size = New System.Drawing.Size(680, 40)
        Me.PnlContainerNavigator.TabIndex = 29
        '
        'PnlNavigator
        '
        Me.PnlNavigator.BackColor = System.Drawing.Color.GhostWhite
        Me.PnlNavigator.Controls.Add(Me.LblRange)
        Me.PnlNavigator.Controls.Add(Me.BtnPreviousRange)
        Me.PnlNavigator.Controls.Add(Me.BtnNextRange)
        Me.PnlNavigator.Controls.Add(Me.BtnRefresh)
        Me.PnlNavigator.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlNavigator.Location = New System.Drawing.Point(0, 0)
        Me.PnlNavigator.Name = "PnlNavigator"
        Me.PnlNavigator.Padding = New System.Windows.Forms.Padding(4)
        Me.PnlNavigator.Size = New System.Drawing.Size(680, 40)
        Me.PnlNavigator.TabIndex = 24
        '
        'LblRange
        '
        Me.LblRange.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblRange.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblRange.Location = New System.Drawing.Point(34, 4)
        Me.LblRange.Name = "LblRange"
        Me.LblRange.Size = New System.Drawing.Size(578, 32)
        Me.LblRange.TabIndex = 26
        Me.LblRange.Text = "11550-11600 de 12000"
        Me.LblRange.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BtnPreviousRange
        '
        Me.BtnPreviousRange.BackColor = System.Drawing.Color.White
        Me.BtnPreviousRange.Dock = System.Windows.Forms.DockStyle.Right
        Me.BtnPreviousRange.Enabled = False
        Me.BtnPreviousRange.FlatAppearance.MouseOverBackColor = System.Drawing.Color.PowderBlue
        Me.BtnPreviousRange.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnPreviousRange.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnPreviousRange.Location = New System.Drawing.Point(612, 4)
        Me.BtnPreviousRange.Name = "BtnPreviousRange"
        Me.BtnPreviousRange.Size = New System.Drawing.Size(32, 32)
        Me.BtnPreviousRange.TabIndex = 25
        Me.BtnPreviousRange.Text = "<"
        Me.BtnPreviousRange.UseVisualStyleBackColor = False
        '
        'BtnNextRange
        '
        Me.BtnNextRange.BackColor = System.Drawing.Color.White
        Me.BtnNextRange.Dock = System.Windows.Forms.DockStyle.Right
        Me.BtnNextRange.Enabled = False
        Me.BtnNextRange.FlatAppearance.MouseOverBackColor = System.Drawing.Color.PowderBlue
        Me.BtnNextRange.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnNextRange.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnNextRange.Location = New System.Drawing.Point(644, 4)
        Me.BtnNextRange.Name = "BtnNextRange"
        Me.BtnNextRange.Size = New System.Drawing.Size(32, 32)
        Me.BtnNextRange.TabIndex = 24
        Me.BtnNextRange.Text = ">"
        Me.BtnNextRange.UseVisualStyleBackColor = False
        '
        'BtnRefresh
        '
        Me.BtnRefresh.BackColor = System.Drawing.Color.White
        Me.BtnRefresh.Dock = System.Windows.Forms.DockStyle.Left
        Me.BtnRefresh.Enabled = False
        Me.BtnRefresh.FlatAppearance.MouseOverBackColor = System.Drawing.Color.PowderBlue
        Me.BtnRefresh.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnRefresh.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnRefresh.Image = My.Resources.Resources.RefreshDocView
        Me.BtnRefresh.Location = New System.Drawing.Point(4, 4)
        Me.BtnRefresh.Name = "BtnRefresh"
        Me.BtnRefresh.Size = New System.Drawing.Size(30, 32)
        Me.BtnRefresh.TabIndex = 23
        Me.BtnRefresh.UseVisualStyleBackColor = False
        '
        'PanelHeader
        '
        Me.PanelHeader.BackColor = System.Drawing.Color.Transparent
        Me.PanelHeader.Controls.Add(Me.Panel1)
        Me.PanelHeader.Controls.Add(Me.Panel2)
        Me.PanelHeader.Controls.Add(Me.TableLayoutPanel1)
        Me.PanelHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelHeader.Location = New System.Drawing.Point(0, 0)
        Me.PanelHeader.Name = "PanelHeader"
        Me.PanelHeader.Padding = New System.Windows.Forms.Padding(4, 4, 4, 0)
        Me.PanelHeader.Size = New System.Drawing.Size(688, 183)
        Me.PanelHeader.TabIndex = 23
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.BtnAdd)
        Me.Panel1.Controls.Add(Me.BtnSearch)
        Me.Panel1.Controls.Add(Me.BtnCancel)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(4, 153)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(0, 0, 8, 0)
        Me.Panel1.Size = New System.Drawing.Size(680, 30)
        Me.Panel1.TabIndex = 3
        '
        'BtnAdd
        '
        Me.BtnAdd.Dock = System.Windows.Forms.DockStyle.Left
        Me.BtnAdd.Location = New System.Drawing.Point(0, 0)
        Me.BtnAdd.Name = "BtnAdd"
        Me.BtnAdd.Size = New System.Drawing.Size(115, 30)
        Me.BtnAdd.TabIndex = 7
        Me.BtnAdd.Text = "ADD TO LIST"
        Me.BtnAdd.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnAdd.UseVisualStyleBackColor = True
        '
        'BtnSearch
        '
        Me.BtnSearch.Dock = System.Windows.Forms.DockStyle.Right
        Me.BtnSearch.Location = New System.Drawing.Point(510, 0)
        Me.BtnSearch.Name = "BtnSearch"
        Me.BtnSearch.Size = New System.Drawing.Size(82, 30)
        Me.BtnSearch.TabIndex = 5
        Me.BtnSearch.Text = "SEARCH"
        Me.BtnSearch.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnSearch.UseVisualStyleBackColor = True
        '
        'BtnCancel
        '
        Me.BtnCancel.Dock = System.Windows.Forms.DockStyle.Right
        Me.BtnCancel.Location = New System.Drawing.Point(592, 0)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(80, 30)
        Me.BtnCancel.TabIndex = 6
        Me.BtnCancel.Text = "CANCEL"
        Me.BtnCancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnCancel.UseVisualStyleBackColor = True
        '
        'FindSelectLpnSettingsLinesForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 680)
        Me.Controls.Add(Me.PanelDetail)
        Me.Controls.Add(Me.PnlAddedItem)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.PanelHeader)
        Me.MaximizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Name = "FindSelectLpnSettingsLinesForm"
        Me.PnlHeadToList.ResumeLayout(False)
        Me.PnlHeadToList.PerformLayout()
        Me.TlsAddItems.ResumeLayout(False)
        Me.TlsAddItems.PerformLayout()
        CType(Me.DgvAddedItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.PnlAddedItem.ResumeLayout(False)
        Me.PnlBtnSelect.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.PanelDetail.ResumeLayout(False)
        Me.PanelDetail.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip2.ResumeLayout(False)
        Me.StatusStrip2.PerformLayout()
        Me.PnlContainerNavigator.ResumeLayout(False)
        Me.PnlNavigator.ResumeLayout(False)
        Me.PanelHeader.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BtnDeleted As Button
    Friend WithEvents LblItemToList As Label
    Friend WithEvents PnlHeadToList As Panel
    Friend WithEvents LblTotalValue As ToolStripStatusLabel
    Friend WithEvents LblTotal As ToolStripStatusLabel
    Friend WithEvents TlsAddToList As ToolStripStatusLabel
    Friend WithEvents TlsAddItems As StatusStrip
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents DgvAddedItem As DataGridView
    Friend WithEvents PnlAddedItem As Panel
    Friend WithEvents PnlBtnSelect As Panel
    Friend WithEvents BtnSelect As Button
    Friend WithEvents Panel3 As Panel
    Friend WithEvents LblPathMenu As Label
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents TxtLpn As TextBox
    Friend WithEvents TxtSku As TextBox
    Friend WithEvents LblSku As Label
    Friend WithEvents LblLocation As Label
    Friend WithEvents TxtLocation As TextBox
    Friend WithEvents LblDescription As Label
    Friend WithEvents TxtDescription As TextBox
    Friend WithEvents LblLpn As Label
    Friend WithEvents LblTitle As Label
    Friend WithEvents Panel2 As Panel
    Friend WithEvents PanelDetail As Panel
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents StatusStrip2 As StatusStrip
    Friend WithEvents TlsDgvCount As ToolStripStatusLabel
    Friend WithEvents PnlContainerNavigator As Panel
    Friend WithEvents PnlNavigator As Panel
    Friend WithEvents LblRange As Label
    Friend WithEvents BtnPreviousRange As Button
    Friend WithEvents BtnNextRange As Button
    Friend WithEvents BtnRefresh As Button
    Friend WithEvents PanelHeader As Panel
    Friend WithEvents Panel1 As Panel
    Friend WithEvents BtnAdd As Button
    Friend WithEvents BtnSearch As Button
    Friend WithEvents BtnCancel As Button
End Class
