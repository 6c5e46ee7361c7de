<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class QueryVinLpnBookingsForm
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
        Me.GrpDates = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.LblEndDate = New System.Windows.Forms.Label()
        Me.DtpEndDate = New System.Windows.Forms.DateTimePicker()
        Me.LblStartDate = New System.Windows.Forms.Label()
        Me.DtpStartDate = New System.Windows.Forms.DateTimePicker()
        Me.ChkDates = New System.Windows.Forms.CheckBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.BtnSearch = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.LblSku = New System.Windows.Forms.Label()
        Me.TxtSku = New System.Windows.Forms.TextBox()
        Me.LblDescription = New System.Windows.Forms.Label()
        Me.TxtDescription = New System.Windows.Forms.TextBox()
        Me.LblLpn = New System.Windows.Forms.Label()
        Me.TxtLpn = New System.Windows.Forms.TextBox()
        Me.LblOrder = New System.Windows.Forms.Label()
        Me.TxtOrder = New System.Windows.Forms.TextBox()
        Me.LblOrder2 = New System.Windows.Forms.Label()
        Me.TxtOrder2 = New System.Windows.Forms.TextBox()
        Me.LblPurchaseOrder = New System.Windows.Forms.Label()
        Me.TxtPurchaseOrder = New System.Windows.Forms.TextBox()
        Me.LblInvoice = New System.Windows.Forms.Label()
        Me.TxtInvoice = New System.Windows.Forms.TextBox()
        Me.LblTrackingNumber = New System.Windows.Forms.Label()
        Me.TxtTrackingNumber = New System.Windows.Forms.TextBox()
        Me.LblQty = New System.Windows.Forms.Label()
        Me.TxtQty = New System.Windows.Forms.TextBox()
        Me.LblUom = New System.Windows.Forms.Label()
        Me.TxtUom = New System.Windows.Forms.TextBox()
        Me.LblLot = New System.Windows.Forms.Label()
        Me.TxtLot = New System.Windows.Forms.TextBox()
        Me.LblExpiryDate = New System.Windows.Forms.Label()
        Me.DtpExpiryDate = New System.Windows.Forms.DateTimePicker()
        Me.LblRule = New System.Windows.Forms.Label()
        Me.TxtRule = New System.Windows.Forms.TextBox()
        Me.LblState = New System.Windows.Forms.Label()
        Me.TxtState = New System.Windows.Forms.TextBox()
        Me.DatagridControlCCL1 = New CCLControls.CCLDatagridControl()
        Me.Panel2.SuspendLayout()
        Me.PanelHeader.SuspendLayout()
        Me.GrpDates.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.LblTitle)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1060, 32)
        Me.Panel2.TabIndex = 23
        '
        'LblTitle
        '
        Me.LblTitle.AutoSize = True
        Me.LblTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTitle.Location = New System.Drawing.Point(7, 10)
        Me.LblTitle.Name = "LblTitle"
        Me.LblTitle.Size = New System.Drawing.Size(197, 20)
        Me.LblTitle.TabIndex = 1
        Me.LblTitle.Text = "Reservas de inventario"
        '
        'PanelHeader
        '
        Me.PanelHeader.BackColor = System.Drawing.Color.Transparent
        Me.PanelHeader.Controls.Add(Me.GrpDates)
        Me.PanelHeader.Controls.Add(Me.Panel1)
        Me.PanelHeader.Controls.Add(Me.TableLayoutPanel1)
        Me.PanelHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelHeader.Location = New System.Drawing.Point(0, 32)
        Me.PanelHeader.Name = "PanelHeader"
        Me.PanelHeader.Padding = New System.Windows.Forms.Padding(4, 4, 4, 0)
        Me.PanelHeader.Size = New System.Drawing.Size(1060, 172)
        Me.PanelHeader.TabIndex = 24
        '
        'GrpDates
        '
        Me.GrpDates.Controls.Add(Me.TableLayoutPanel3)
        Me.GrpDates.Controls.Add(Me.ChkDates)
        Me.GrpDates.Location = New System.Drawing.Point(792, 1)
        Me.GrpDates.Name = "GrpDates"
        Me.GrpDates.Size = New System.Drawing.Size(262, 97)
        Me.GrpDates.TabIndex = 20
        Me.GrpDates.TabStop = False
        Me.GrpDates.Text = "Dates"
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 2
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 42.61604!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 57.38396!))
        Me.TableLayoutPanel3.Controls.Add(Me.LblEndDate, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.DtpEndDate, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.LblStartDate, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.DtpStartDate, 1, 0)
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(19, 35)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 2
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(237, 56)
        Me.TableLayoutPanel3.TabIndex = 19
        '
        'LblEndDate
        '
        Me.LblEndDate.AutoSize = True
        Me.LblEndDate.Dock = System.Windows.Forms.DockStyle.Right
        Me.LblEndDate.Location = New System.Drawing.Point(33, 28)
        Me.LblEndDate.Name = "LblEndDate"
        Me.LblEndDate.Size = New System.Drawing.Size(65, 28)
        Me.LblEndDate.TabIndex = 15
        Me.LblEndDate.Text = "DATE_END"
        Me.LblEndDate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DtpEndDate
        '
        Me.DtpEndDate.Enabled = False
        Me.DtpEndDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtpEndDate.Location = New System.Drawing.Point(104, 31)
        Me.DtpEndDate.Name = "DtpEndDate"
        Me.DtpEndDate.Size = New System.Drawing.Size(130, 20)
        Me.DtpEndDate.TabIndex = 7
        '
        'LblStartDate
        '
        Me.LblStartDate.AutoSize = True
        Me.LblStartDate.Dock = System.Windows.Forms.DockStyle.Right
        Me.LblStartDate.Location = New System.Drawing.Point(23, 0)
        Me.LblStartDate.Name = "LblStartDate"
        Me.LblStartDate.Size = New System.Drawing.Size(75, 28)
        Me.LblStartDate.TabIndex = 14
        Me.LblStartDate.Text = "DATE_BEGIN"
        Me.LblStartDate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DtpStartDate
        '
        Me.DtpStartDate.Enabled = False
        Me.DtpStartDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtpStartDate.Location = New System.Drawing.Point(104, 3)
        Me.DtpStartDate.Name = "DtpStartDate"
        Me.DtpStartDate.Size = New System.Drawing.Size(130, 20)
        Me.DtpStartDate.TabIndex = 6
        '
        'ChkDates
        '
        Me.ChkDates.AutoSize = True
        Me.ChkDates.Location = New System.Drawing.Point(15, 17)
        Me.ChkDates.Name = "ChkDates"
        Me.ChkDates.Size = New System.Drawing.Size(15, 14)
        Me.ChkDates.TabIndex = 5
        Me.ChkDates.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.BtnSearch)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(4, 142)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(0, 0, 8, 0)
        Me.Panel1.Size = New System.Drawing.Size(1052, 30)
        Me.Panel1.TabIndex = 3
        '
        'BtnSearch
        '
        Me.BtnSearch.Dock = System.Windows.Forms.DockStyle.Right
        Me.BtnSearch.Image = My.Resources.Resources.BtnSearch_Image
        Me.BtnSearch.Location = New System.Drawing.Point(962, 0)
        Me.BtnSearch.Name = "BtnSearch"
        Me.BtnSearch.Size = New System.Drawing.Size(82, 30)
        Me.BtnSearch.TabIndex = 7
        Me.BtnSearch.Text = "SEARCH"
        Me.BtnSearch.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnSearch.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 6
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 130.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 130.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 130.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 130.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 130.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 130.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.LblSku, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TxtSku, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LblDescription, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TxtDescription, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LblLpn, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TxtLpn, 5, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LblOrder, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TxtOrder, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.LblOrder2, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TxtOrder2, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.LblPurchaseOrder, 4, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TxtPurchaseOrder, 5, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.LblInvoice, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TxtInvoice, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.LblTrackingNumber, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TxtTrackingNumber, 3, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.LblQty, 4, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TxtQty, 5, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.LblUom, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.TxtUom, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.LblLot, 2, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.TxtLot, 3, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.LblExpiryDate, 4, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.DtpExpiryDate, 5, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.LblRule, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.TxtRule, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.LblState, 2, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.TxtState, 3, 4)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(6, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 5
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(780, 135)
        Me.TableLayoutPanel1.TabIndex = 4
        '
        'LblSku
        '
        Me.LblSku.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblSku.Location = New System.Drawing.Point(3, 0)
        Me.LblSku.Name = "LblSku"
        Me.LblSku.Size = New System.Drawing.Size(124, 27)
        Me.LblSku.TabIndex = 31
        Me.LblSku.Text = "SKU"
        Me.LblSku.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtSku
        '
        Me.TxtSku.Location = New System.Drawing.Point(133, 3)
        Me.TxtSku.Name = "TxtSku"
        Me.TxtSku.Size = New System.Drawing.Size(124, 20)
        Me.TxtSku.TabIndex = 1
        '
        'LblDescription
        '
        Me.LblDescription.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblDescription.Location = New System.Drawing.Point(263, 0)
        Me.LblDescription.Name = "LblDescription"
        Me.LblDescription.Size = New System.Drawing.Size(124, 27)
        Me.LblDescription.TabIndex = 32
        Me.LblDescription.Text = "DESCRIPTION"
        Me.LblDescription.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtDescription
        '
        Me.TxtDescription.Location = New System.Drawing.Point(393, 3)
        Me.TxtDescription.Name = "TxtDescription"
        Me.TxtDescription.Size = New System.Drawing.Size(124, 20)
        Me.TxtDescription.TabIndex = 2
        '
        'LblLpn
        '
        Me.LblLpn.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblLpn.Location = New System.Drawing.Point(523, 0)
        Me.LblLpn.Name = "LblLpn"
        Me.LblLpn.Size = New System.Drawing.Size(124, 27)
        Me.LblLpn.TabIndex = 33
        Me.LblLpn.Text = "LPN"
        Me.LblLpn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtLpn
        '
        Me.TxtLpn.Location = New System.Drawing.Point(653, 3)
        Me.TxtLpn.Name = "TxtLpn"
        Me.TxtLpn.Size = New System.Drawing.Size(124, 20)
        Me.TxtLpn.TabIndex = 3
        '
        'LblOrder
        '
        Me.LblOrder.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblOrder.Location = New System.Drawing.Point(3, 27)
        Me.LblOrder.Name = "LblOrder"
        Me.LblOrder.Size = New System.Drawing.Size(124, 27)
        Me.LblOrder.TabIndex = 34
        Me.LblOrder.Text = "Pedido"
        Me.LblOrder.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtOrder
        '
        Me.TxtOrder.Location = New System.Drawing.Point(133, 30)
        Me.TxtOrder.Name = "TxtOrder"
        Me.TxtOrder.Size = New System.Drawing.Size(124, 20)
        Me.TxtOrder.TabIndex = 4
        '
        'LblOrder2
        '
        Me.LblOrder2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblOrder2.Location = New System.Drawing.Point(263, 27)
        Me.LblOrder2.Name = "LblOrder2"
        Me.LblOrder2.Size = New System.Drawing.Size(124, 27)
        Me.LblOrder2.TabIndex = 35
        Me.LblOrder2.Text = "Pedido 2"
        Me.LblOrder2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtOrder2
        '
        Me.TxtOrder2.Location = New System.Drawing.Point(393, 30)
        Me.TxtOrder2.Name = "TxtOrder2"
        Me.TxtOrder2.Size = New System.Drawing.Size(124, 20)
        Me.TxtOrder2.TabIndex = 5
        '
        'LblPurchaseOrder
        '
        Me.LblPurchaseOrder.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblPurchaseOrder.Location = New System.Drawing.Point(523, 27)
        Me.LblPurchaseOrder.Name = "LblPurchaseOrder"
        Me.LblPurchaseOrder.Size = New System.Drawing.Size(124, 27)
        Me.LblPurchaseOrder.TabIndex = 36
        Me.LblPurchaseOrder.Text = "Orden de compra"
        Me.LblPurchaseOrder.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtPurchaseOrder
        '
        Me.TxtPurchaseOrder.Location = New System.Drawing.Point(653, 30)
        Me.TxtPurchaseOrder.Name = "TxtPurchaseOrder"
        Me.TxtPurchaseOrder.Size = New System.Drawing.Size(124, 20)
        Me.TxtPurchaseOrder.TabIndex = 6
        '
        'LblInvoice
        '
        Me.LblInvoice.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblInvoice.Location = New System.Drawing.Point(3, 54)
        Me.LblInvoice.Name = "LblInvoice"
        Me.LblInvoice.Size = New System.Drawing.Size(124, 27)
        Me.LblInvoice.TabIndex = 37
        Me.LblInvoice.Text = "Factura"
        Me.LblInvoice.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtInvoice
        '
        Me.TxtInvoice.Location = New System.Drawing.Point(133, 57)
        Me.TxtInvoice.Name = "TxtInvoice"
        Me.TxtInvoice.Size = New System.Drawing.Size(124, 20)
        Me.TxtInvoice.TabIndex = 7
        '
        'LblTrackingNumber
        '
        Me.LblTrackingNumber.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblTrackingNumber.Location = New System.Drawing.Point(263, 54)
        Me.LblTrackingNumber.Name = "LblTrackingNumber"
        Me.LblTrackingNumber.Size = New System.Drawing.Size(124, 27)
        Me.LblTrackingNumber.TabIndex = 38
        Me.LblTrackingNumber.Text = "Guía"
        Me.LblTrackingNumber.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtTrackingNumber
        '
        Me.TxtTrackingNumber.Location = New System.Drawing.Point(393, 57)
        Me.TxtTrackingNumber.Name = "TxtTrackingNumber"
        Me.TxtTrackingNumber.Size = New System.Drawing.Size(124, 20)
        Me.TxtTrackingNumber.TabIndex = 8
        '
        'LblQty
        '
        Me.LblQty.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblQty.Location = New System.Drawing.Point(523, 54)
        Me.LblQty.Name = "LblQty"
        Me.LblQty.Size = New System.Drawing.Size(124, 27)
        Me.LblQty.TabIndex = 39
        Me.LblQty.Text = "QTY"
        Me.LblQty.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtQty
        '
        Me.TxtQty.Location = New System.Drawing.Point(653, 57)
        Me.TxtQty.Name = "TxtQty"
        Me.TxtQty.Size = New System.Drawing.Size(124, 20)
        Me.TxtQty.TabIndex = 9
        '
        'LblUom
        '
        Me.LblUom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblUom.Location = New System.Drawing.Point(3, 81)
        Me.LblUom.Name = "LblUom"
        Me.LblUom.Size = New System.Drawing.Size(124, 27)
        Me.LblUom.TabIndex = 40
        Me.LblUom.Text = "UOM"
        Me.LblUom.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtUom
        '
        Me.TxtUom.Location = New System.Drawing.Point(133, 84)
        Me.TxtUom.Name = "TxtUom"
        Me.TxtUom.Size = New System.Drawing.Size(124, 20)
        Me.TxtUom.TabIndex = 10
        '
        'LblLot
        '
        Me.LblLot.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblLot.Location = New System.Drawing.Point(263, 81)
        Me.LblLot.Name = "LblLot"
        Me.LblLot.Size = New System.Drawing.Size(124, 27)
        Me.LblLot.TabIndex = 41
        Me.LblLot.Text = "LOT"
        Me.LblLot.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtLot
        '
        Me.TxtLot.Location = New System.Drawing.Point(393, 84)
        Me.TxtLot.Name = "TxtLot"
        Me.TxtLot.Size = New System.Drawing.Size(124, 20)
        Me.TxtLot.TabIndex = 11
        '
        'LblExpiryDate
        '
        Me.LblExpiryDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblExpiryDate.Location = New System.Drawing.Point(523, 81)
        Me.LblExpiryDate.Name = "LblExpiryDate"
        Me.LblExpiryDate.Size = New System.Drawing.Size(124, 27)
        Me.LblExpiryDate.TabIndex = 42
        Me.LblExpiryDate.Text = "EXPIRY_DATE"
        Me.LblExpiryDate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DtpExpiryDate
        '
        Me.DtpExpiryDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtpExpiryDate.Location = New System.Drawing.Point(653, 84)
        Me.DtpExpiryDate.Name = "DtpExpiryDate"
        Me.DtpExpiryDate.ShowCheckBox = True
        Me.DtpExpiryDate.Checked = False
        Me.DtpExpiryDate.Size = New System.Drawing.Size(124, 20)
        Me.DtpExpiryDate.TabIndex = 12
        '
        'LblRule
        '
        Me.LblRule.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblRule.Location = New System.Drawing.Point(3, 108)
        Me.LblRule.Name = "LblRule"
        Me.LblRule.Size = New System.Drawing.Size(124, 27)
        Me.LblRule.TabIndex = 43
        Me.LblRule.Text = "Regla"
        Me.LblRule.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtRule
        '
        Me.TxtRule.Location = New System.Drawing.Point(133, 111)
        Me.TxtRule.Name = "TxtRule"
        Me.TxtRule.Size = New System.Drawing.Size(124, 20)
        Me.TxtRule.TabIndex = 13
        '
        'LblState
        '
        Me.LblState.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblState.Location = New System.Drawing.Point(263, 108)
        Me.LblState.Name = "LblState"
        Me.LblState.Size = New System.Drawing.Size(124, 27)
        Me.LblState.TabIndex = 44
        Me.LblState.Text = "STATE"
        Me.LblState.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtState
        '
        Me.TxtState.Location = New System.Drawing.Point(393, 111)
        Me.TxtState.Name = "TxtState"
        Me.TxtState.Size = New System.Drawing.Size(124, 20)
        Me.TxtState.TabIndex = 14
        '
        'DatagridControlCCL1
        '
        Me.DatagridControlCCL1.BackColor = System.Drawing.Color.Transparent
        Me.DatagridControlCCL1.CantidadTotalFilasEstimadas = CType(0, Long)
        Me.DatagridControlCCL1.CeldaConError = False
        Me.DatagridControlCCL1.ConfimandoCambios = False
        Me.DatagridControlCCL1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DatagridControlCCL1.Filtro = "True"
        Me.DatagridControlCCL1.Location = New System.Drawing.Point(0, 204)
        Me.DatagridControlCCL1.MensajeError = ""
        Me.DatagridControlCCL1.Name = "DatagridControlCCL1"
        Me.DatagridControlCCL1.CCLAvanzarConEnterEnGrilla = True
        Me.DatagridControlCCL1.CCLColorFondoTotales = System.Drawing.Color.DarkBlue
        Me.DatagridControlCCL1.CCLColorGrillaEdicion = System.Drawing.Color.Transparent
        Me.DatagridControlCCL1.CCLColorGrillaSoloLectura = System.Drawing.Color.White
        Me.DatagridControlCCL1.CCLColorLetraTotales = System.Drawing.Color.White
        Me.DatagridControlCCL1.CCLContexto = Nothing
        Me.DatagridControlCCL1.CCLEditarConDobleClic = False
        Me.DatagridControlCCL1.CCLHabilitarAgrupacion = True
        Me.DatagridControlCCL1.CCLModoDeAccesoADatos = CCLControls.CCLDatagridControl.TipoDeAccesoADatos.DataSet
        Me.DatagridControlCCL1.CCLOrdenamientoColumna = ""
        Me.DatagridControlCCL1.CCLPanelEncabezado = Me.PanelHeader
        Me.DatagridControlCCL1.CCLPanelEncabezadoVisible = True
        Me.DatagridControlCCL1.CCLPermiteAgregar = False
        Me.DatagridControlCCL1.CCLPermiteCambiarTamanoFila = False
        Me.DatagridControlCCL1.CCLPermiteEditar = False
        Me.DatagridControlCCL1.CCLPermiteEliminar = False
        Me.DatagridControlCCL1.CCLPermiteExportar = True
        Me.DatagridControlCCL1.CCLPermiteExportarExcel = True
        Me.DatagridControlCCL1.CCLPermiteGrafico = True
        Me.DatagridControlCCL1.CCLPermiteVisualizarColumnas = True
        Me.DatagridControlCCL1.CCLPermiteVisualizarOrdenamiento = True
        Me.DatagridControlCCL1.CCLPermiteVisualizarVer = True
        Me.DatagridControlCCL1.CCLSeleccionMultiple = False
        Me.DatagridControlCCL1.CCLTipoAdicionColumnas = CCLControls.CCLDatagridControl.TipoAdicionColumnas.Visible
        Me.DatagridControlCCL1.CCLTipoDeAdicion = CCLControls.CCLDatagridControl.TipoAdicion.SinAdicion
        Me.DatagridControlCCL1.CCLTipoDeEdicion = CCLControls.CCLDatagridControl.TipoEdicion.SinEdicion
        Me.DatagridControlCCL1.CCLTipoSeleccion = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DatagridControlCCL1.CCLTituloAgregar = "Agregar"
        Me.DatagridControlCCL1.CCLTituloEdicion = "Editar"
        Me.DatagridControlCCL1.CCLTituloEliminar = "Eliminar"
        Me.DatagridControlCCL1.CCLTituloVer = "Ver"
        Me.DatagridControlCCL1.CCLVerColumnasCantidadMaxima = 10
        Me.DatagridControlCCL1.CCLverColumnasVisualizarTodas = True
        Me.DatagridControlCCL1.CCLVisualizarArchivoDeExcel = True
        Me.DatagridControlCCL1.Size = New System.Drawing.Size(1060, 246)
        Me.DatagridControlCCL1.TabIndex = 25
        Me.DatagridControlCCL1.TipoModificacionActual = CCLControls.CCLDatagridControl.TipoDeModificacionActual.SoloLectura
        '
        'QueryVinLpnBookingsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1060, 450)
        Me.Controls.Add(Me.DatagridControlCCL1)
        Me.Controls.Add(Me.PanelHeader)
        Me.Controls.Add(Me.Panel2)
        Me.Name = "QueryVinLpnBookingsForm"
        Me.Text = "QueryVinLpnBookingsForm"
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.PanelHeader.ResumeLayout(False)
        Me.GrpDates.ResumeLayout(False)
        Me.GrpDates.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel2 As Panel
    Friend WithEvents LblTitle As Label
    Friend WithEvents PanelHeader As Panel
    Friend WithEvents GrpDates As GroupBox
    Friend WithEvents TableLayoutPanel3 As TableLayoutPanel
    Friend WithEvents LblEndDate As Label
    Friend WithEvents DtpEndDate As DateTimePicker
    Friend WithEvents LblStartDate As Label
    Friend WithEvents DtpStartDate As DateTimePicker
    Friend WithEvents ChkDates As CheckBox
    Friend WithEvents Panel1 As Panel
    Friend WithEvents BtnSearch As Button
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents LblSku As Label
    Friend WithEvents TxtSku As TextBox
    Friend WithEvents LblDescription As Label
    Friend WithEvents TxtDescription As TextBox
    Friend WithEvents LblLpn As Label
    Friend WithEvents TxtLpn As TextBox
    Friend WithEvents LblOrder As Label
    Friend WithEvents TxtOrder As TextBox
    Friend WithEvents LblOrder2 As Label
    Friend WithEvents TxtOrder2 As TextBox
    Friend WithEvents LblPurchaseOrder As Label
    Friend WithEvents TxtPurchaseOrder As TextBox
    Friend WithEvents LblInvoice As Label
    Friend WithEvents TxtInvoice As TextBox
    Friend WithEvents LblTrackingNumber As Label
    Friend WithEvents TxtTrackingNumber As TextBox
    Friend WithEvents LblQty As Label
    Friend WithEvents TxtQty As TextBox
    Friend WithEvents LblUom As Label
    Friend WithEvents TxtUom As TextBox
    Friend WithEvents LblLot As Label
    Friend WithEvents TxtLot As TextBox
    Friend WithEvents LblExpiryDate As Label
    Friend WithEvents DtpExpiryDate As DateTimePicker
    Friend WithEvents LblRule As Label
    Friend WithEvents TxtRule As TextBox
    Friend WithEvents LblState As Label
    Friend WithEvents TxtState As TextBox
    Friend WithEvents DatagridControlCCL1 As CCLControls.CCLDatagridControl
End Class
