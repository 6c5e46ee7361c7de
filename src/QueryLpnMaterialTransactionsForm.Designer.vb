<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class QueryLpnMaterialTransactionsForm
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(QueryLpnMaterialTransactionsForm))
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.LblTitle = New System.Windows.Forms.Label()
        Me.PanelHeader = New System.Windows.Forms.Panel()
        Me.GrpStates = New System.Windows.Forms.GroupBox()
        Me.ChkTransferOutput = New System.Windows.Forms.CheckBox()
        Me.ChkUnsuscribe = New System.Windows.Forms.CheckBox()
        Me.ChkTransit = New System.Windows.Forms.CheckBox()
        Me.ChkPutway = New System.Windows.Forms.CheckBox()
        Me.ChkTransferInput = New System.Windows.Forms.CheckBox()
        Me.ChkReplenish = New System.Windows.Forms.CheckBox()
        Me.ChkRelocate = New System.Windows.Forms.CheckBox()
        Me.ChkOutbound = New System.Windows.Forms.CheckBox()
        Me.ChkPricingOutbound = New System.Windows.Forms.CheckBox()
        Me.ChkInbound = New System.Windows.Forms.CheckBox()
        Me.ChkPricingInbound = New System.Windows.Forms.CheckBox()
        Me.ChkInitialBalance = New System.Windows.Forms.CheckBox()
        Me.ChkOutputSettings = New System.Windows.Forms.CheckBox()
        Me.ChkInputSettings = New System.Windows.Forms.CheckBox()
        Me.ChkMoveOrder = New System.Windows.Forms.CheckBox()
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
        Me.LblLpn = New System.Windows.Forms.Label()
        Me.TxtLpn = New System.Windows.Forms.TextBox()
        Me.LblSku = New System.Windows.Forms.Label()
        Me.TxtSku = New System.Windows.Forms.TextBox()
        Me.TxtDocument = New System.Windows.Forms.TextBox()
        Me.LblDocument = New System.Windows.Forms.Label()
        Me.DatagridControlCCL1 = New CCLControls.CCLDatagridControl()
        Me.Panel2.SuspendLayout()
        Me.PanelHeader.SuspendLayout()
        Me.GrpStates.SuspendLayout()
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
        Me.Panel2.Size = New System.Drawing.Size(790, 32)
        Me.Panel2.TabIndex = 23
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
        Me.PanelHeader.BackColor = System.Drawing.Color.Transparent
        Me.PanelHeader.Controls.Add(Me.GrpStates)
        Me.PanelHeader.Controls.Add(Me.GrpDates)
        Me.PanelHeader.Controls.Add(Me.Panel1)
        Me.PanelHeader.Controls.Add(Me.TableLayoutPanel1)
        Me.PanelHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelHeader.Location = New System.Drawing.Point(0, 32)
        Me.PanelHeader.Name = "PanelHeader"
        Me.PanelHeader.Padding = New System.Windows.Forms.Padding(4, 4, 4, 0)
        Me.PanelHeader.Size = New System.Drawing.Size(790, 248)
        Me.PanelHeader.TabIndex = 24
        '
        'GrpStates
        '
        Me.GrpStates.Controls.Add(Me.ChkTransferOutput)
        Me.GrpStates.Controls.Add(Me.ChkUnsuscribe)
        Me.GrpStates.Controls.Add(Me.ChkTransit)
        Me.GrpStates.Controls.Add(Me.ChkPutway)
        Me.GrpStates.Controls.Add(Me.ChkTransferInput)
        Me.GrpStates.Controls.Add(Me.ChkReplenish)
        Me.GrpStates.Controls.Add(Me.ChkRelocate)
        Me.GrpStates.Controls.Add(Me.ChkOutbound)
        Me.GrpStates.Controls.Add(Me.ChkPricingOutbound)
        Me.GrpStates.Controls.Add(Me.ChkInbound)
        Me.GrpStates.Controls.Add(Me.ChkPricingInbound)
        Me.GrpStates.Controls.Add(Me.ChkInitialBalance)
        Me.GrpStates.Controls.Add(Me.ChkOutputSettings)
        Me.GrpStates.Controls.Add(Me.ChkInputSettings)
        Me.GrpStates.Controls.Add(Me.ChkMoveOrder)
        Me.GrpStates.Location = New System.Drawing.Point(6, 99)
        Me.GrpStates.Name = "GrpStates"
        Me.GrpStates.Size = New System.Drawing.Size(776, 114)
        Me.GrpStates.TabIndex = 21
        Me.GrpStates.TabStop = False
        Me.GrpStates.Text = "States"
        '
        'ChkTransferOutput
        '
        Me.ChkTransferOutput.AutoSize = True
        Me.ChkTransferOutput.Checked = True
        Me.ChkTransferOutput.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkTransferOutput.Location = New System.Drawing.Point(25, 88)
        Me.ChkTransferOutput.Name = "ChkTransferOutput"
        Me.ChkTransferOutput.Size = New System.Drawing.Size(100, 17)
        Me.ChkTransferOutput.TabIndex = 19
        Me.ChkTransferOutput.Text = "Transfer Output"
        Me.ChkTransferOutput.UseVisualStyleBackColor = True
        '
        'ChkUnsuscribe
        '
        Me.ChkUnsuscribe.AutoSize = True
        Me.ChkUnsuscribe.Checked = True
        Me.ChkUnsuscribe.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkUnsuscribe.Location = New System.Drawing.Point(386, 88)
        Me.ChkUnsuscribe.Name = "ChkUnsuscribe"
        Me.ChkUnsuscribe.Size = New System.Drawing.Size(79, 17)
        Me.ChkUnsuscribe.TabIndex = 17
        Me.ChkUnsuscribe.Text = "Unsuscribe"
        Me.ChkUnsuscribe.UseVisualStyleBackColor = True
        '
        'ChkTransit
        '
        Me.ChkTransit.AutoSize = True
        Me.ChkTransit.Checked = True
        Me.ChkTransit.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkTransit.Location = New System.Drawing.Point(193, 88)
        Me.ChkTransit.Name = "ChkTransit"
        Me.ChkTransit.Size = New System.Drawing.Size(58, 17)
        Me.ChkTransit.TabIndex = 16
        Me.ChkTransit.Text = "Transit"
        Me.ChkTransit.UseVisualStyleBackColor = True
        '
        'ChkPutway
        '
        Me.ChkPutway.AutoSize = True
        Me.ChkPutway.Checked = True
        Me.ChkPutway.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkPutway.Location = New System.Drawing.Point(25, 65)
        Me.ChkPutway.Name = "ChkPutway"
        Me.ChkPutway.Size = New System.Drawing.Size(61, 17)
        Me.ChkPutway.TabIndex = 15
        Me.ChkPutway.Text = "Putway"
        Me.ChkPutway.UseVisualStyleBackColor = True
        '
        'ChkTransferInput
        '
        Me.ChkTransferInput.AutoSize = True
        Me.ChkTransferInput.Checked = True
        Me.ChkTransferInput.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkTransferInput.Location = New System.Drawing.Point(628, 65)
        Me.ChkTransferInput.Name = "ChkTransferInput"
        Me.ChkTransferInput.Size = New System.Drawing.Size(92, 17)
        Me.ChkTransferInput.TabIndex = 14
        Me.ChkTransferInput.Text = "Transfer Input"
        Me.ChkTransferInput.UseVisualStyleBackColor = True
        '
        'ChkReplenish
        '
        Me.ChkReplenish.AutoSize = True
        Me.ChkReplenish.Checked = True
        Me.ChkReplenish.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkReplenish.Location = New System.Drawing.Point(386, 65)
        Me.ChkReplenish.Name = "ChkReplenish"
        Me.ChkReplenish.Size = New System.Drawing.Size(73, 17)
        Me.ChkReplenish.TabIndex = 13
        Me.ChkReplenish.Text = "Replenish"
        Me.ChkReplenish.UseVisualStyleBackColor = True
        '
        'ChkRelocate
        '
        Me.ChkRelocate.AutoSize = True
        Me.ChkRelocate.Checked = True
        Me.ChkRelocate.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkRelocate.Location = New System.Drawing.Point(193, 65)
        Me.ChkRelocate.Name = "ChkRelocate"
        Me.ChkRelocate.Size = New System.Drawing.Size(69, 17)
        Me.ChkRelocate.TabIndex = 12
        Me.ChkRelocate.Text = "Relocate"
        Me.ChkRelocate.UseVisualStyleBackColor = True
        '
        'ChkOutbound
        '
        Me.ChkOutbound.AutoSize = True
        Me.ChkOutbound.Checked = True
        Me.ChkOutbound.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkOutbound.Location = New System.Drawing.Point(25, 42)
        Me.ChkOutbound.Name = "ChkOutbound"
        Me.ChkOutbound.Size = New System.Drawing.Size(73, 17)
        Me.ChkOutbound.TabIndex = 11
        Me.ChkOutbound.Text = "Outbound"
        Me.ChkOutbound.UseVisualStyleBackColor = True
        '
        'ChkPricingOutbound
        '
        Me.ChkPricingOutbound.AutoSize = True
        Me.ChkPricingOutbound.Checked = True
        Me.ChkPricingOutbound.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkPricingOutbound.Location = New System.Drawing.Point(628, 42)
        Me.ChkPricingOutbound.Name = "ChkPricingOutbound"
        Me.ChkPricingOutbound.Size = New System.Drawing.Size(108, 17)
        Me.ChkPricingOutbound.TabIndex = 10
        Me.ChkPricingOutbound.Text = "Pricing Outbound"
        Me.ChkPricingOutbound.UseVisualStyleBackColor = True
        '
        'ChkInbound
        '
        Me.ChkInbound.AutoSize = True
        Me.ChkInbound.Checked = True
        Me.ChkInbound.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkInbound.Location = New System.Drawing.Point(25, 19)
        Me.ChkInbound.Name = "ChkInbound"
        Me.ChkInbound.Size = New System.Drawing.Size(65, 17)
        Me.ChkInbound.TabIndex = 0
        Me.ChkInbound.Text = "Inbound"
        Me.ChkInbound.UseVisualStyleBackColor = True
        '
        'ChkPricingInbound
        '
        Me.ChkPricingInbound.AutoSize = True
        Me.ChkPricingInbound.Checked = True
        Me.ChkPricingInbound.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkPricingInbound.Location = New System.Drawing.Point(386, 42)
        Me.ChkPricingInbound.Name = "ChkPricingInbound"
        Me.ChkPricingInbound.Size = New System.Drawing.Size(100, 17)
        Me.ChkPricingInbound.TabIndex = 8
        Me.ChkPricingInbound.Text = "Pricing Inbound"
        Me.ChkPricingInbound.UseVisualStyleBackColor = True
        '
        'ChkInitialBalance
        '
        Me.ChkInitialBalance.AutoSize = True
        Me.ChkInitialBalance.Checked = True
        Me.ChkInitialBalance.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkInitialBalance.Location = New System.Drawing.Point(193, 19)
        Me.ChkInitialBalance.Name = "ChkInitialBalance"
        Me.ChkInitialBalance.Size = New System.Drawing.Size(92, 17)
        Me.ChkInitialBalance.TabIndex = 1
        Me.ChkInitialBalance.Text = "Initial Balance"
        Me.ChkInitialBalance.UseVisualStyleBackColor = True
        '
        'ChkOutputSettings
        '
        Me.ChkOutputSettings.AutoSize = True
        Me.ChkOutputSettings.Checked = True
        Me.ChkOutputSettings.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkOutputSettings.Location = New System.Drawing.Point(193, 42)
        Me.ChkOutputSettings.Name = "ChkOutputSettings"
        Me.ChkOutputSettings.Size = New System.Drawing.Size(99, 17)
        Me.ChkOutputSettings.TabIndex = 7
        Me.ChkOutputSettings.Text = "Output Settings"
        Me.ChkOutputSettings.UseVisualStyleBackColor = True
        '
        'ChkInputSettings
        '
        Me.ChkInputSettings.AutoSize = True
        Me.ChkInputSettings.Checked = True
        Me.ChkInputSettings.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkInputSettings.Location = New System.Drawing.Point(386, 19)
        Me.ChkInputSettings.Name = "ChkInputSettings"
        Me.ChkInputSettings.Size = New System.Drawing.Size(91, 17)
        Me.ChkInputSettings.TabIndex = 2
        Me.ChkInputSettings.Text = "Input Settings"
        Me.ChkInputSettings.UseVisualStyleBackColor = True
        '
        'ChkMoveOrder
        '
        Me.ChkMoveOrder.AutoSize = True
        Me.ChkMoveOrder.Checked = True
        Me.ChkMoveOrder.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkMoveOrder.Location = New System.Drawing.Point(628, 19)
        Me.ChkMoveOrder.Name = "ChkMoveOrder"
        Me.ChkMoveOrder.Size = New System.Drawing.Size(82, 17)
        Me.ChkMoveOrder.TabIndex = 6
        Me.ChkMoveOrder.Text = "Move Order"
        Me.ChkMoveOrder.UseVisualStyleBackColor = True
        '
        'GrpDates
        '
        Me.GrpDates.Controls.Add(Me.TableLayoutPanel3)
        Me.GrpDates.Controls.Add(Me.ChkDates)
        Me.GrpDates.Location = New System.Drawing.Point(516, 1)
        Me.GrpDates.Name = "GrpDates"
        Me.GrpDates.Size = New System.Drawing.Size(262, 97)
        Me.GrpDates.TabIndex = 20
        Me.GrpDates.TabStop = False
        Me.GrpDates.Text = "Date Created"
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
        Me.Panel1.Location = New System.Drawing.Point(4, 218)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(0, 0, 8, 0)
        Me.Panel1.Size = New System.Drawing.Size(782, 30)
        Me.Panel1.TabIndex = 3
        '
        'BtnSearch
        '
        Me.BtnSearch.Dock = System.Windows.Forms.DockStyle.Right
        Me.BtnSearch.Image = My.Resources.Resources.BtnSearch_Image
        Me.BtnSearch.Location = New System.Drawing.Point(692, 0)
        Me.BtnSearch.Name = "BtnSearch"
        Me.BtnSearch.Size = New System.Drawing.Size(82, 30)
        Me.BtnSearch.TabIndex = 7
        Me.BtnSearch.Text = "SEARCH"
        Me.BtnSearch.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnSearch.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 5
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 229.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.LblLpn, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TxtLpn, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LblSku, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TxtSku, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TxtDocument, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.LblDocument, 0, 1)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(6, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(504, 85)
        Me.TableLayoutPanel1.TabIndex = 4
        '
        'LblLpn
        '
        Me.LblLpn.AutoSize = True
        Me.LblLpn.Dock = System.Windows.Forms.DockStyle.Right
        Me.LblLpn.Location = New System.Drawing.Point(69, 0)
        Me.LblLpn.Name = "LblLpn"
        Me.LblLpn.Size = New System.Drawing.Size(28, 28)
        Me.LblLpn.TabIndex = 6
        Me.LblLpn.Text = "LPN"
        Me.LblLpn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtLpn
        '
        Me.TxtLpn.Location = New System.Drawing.Point(103, 3)
        Me.TxtLpn.Name = "TxtLpn"
        Me.TxtLpn.Size = New System.Drawing.Size(140, 20)
        Me.TxtLpn.TabIndex = 1
        '
        'LblSku
        '
        Me.LblSku.AutoSize = True
        Me.LblSku.Dock = System.Windows.Forms.DockStyle.Right
        Me.LblSku.Location = New System.Drawing.Point(318, 0)
        Me.LblSku.Name = "LblSku"
        Me.LblSku.Size = New System.Drawing.Size(29, 28)
        Me.LblSku.TabIndex = 5
        Me.LblSku.Text = "SKU"
        Me.LblSku.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtSku
        '
        Me.TxtSku.Location = New System.Drawing.Point(353, 3)
        Me.TxtSku.Name = "TxtSku"
        Me.TxtSku.Size = New System.Drawing.Size(144, 20)
        Me.TxtSku.TabIndex = 2
        '
        'TxtDocument
        '
        Me.TxtDocument.Location = New System.Drawing.Point(103, 31)
        Me.TxtDocument.Name = "TxtDocument"
        Me.TxtDocument.Size = New System.Drawing.Size(144, 20)
        Me.TxtDocument.TabIndex = 12
        '
        'LblDocument
        '
        Me.LblDocument.AutoSize = True
        Me.LblDocument.Dock = System.Windows.Forms.DockStyle.Right
        Me.LblDocument.Location = New System.Drawing.Point(28, 28)
        Me.LblDocument.Name = "LblDocument"
        Me.LblDocument.Size = New System.Drawing.Size(69, 28)
        Me.LblDocument.TabIndex = 14
        Me.LblDocument.Text = "DOCUMENT"
        Me.LblDocument.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DatagridControlCCL1
        '
        Me.DatagridControlCCL1.BackColor = System.Drawing.Color.Transparent
        Me.DatagridControlCCL1.CantidadTotalFilasEstimadas = CType(0, Long)
        Me.DatagridControlCCL1.CeldaConError = False
        Me.DatagridControlCCL1.ConfimandoCambios = False
        Me.DatagridControlCCL1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DatagridControlCCL1.Filtro = "True"
        Me.DatagridControlCCL1.Location = New System.Drawing.Point(0, 280)
        Me.DatagridControlCCL1.MensajeError = ""
        Me.DatagridControlCCL1.Name = "DatagridControlCCL1"
        Me.DatagridControlCCL1.CCLAvanzarConEnterEnGrilla = True
        Me.DatagridControlCCL1.CCLColorFondoTotales = System.Drawing.Color.DarkBlue
        Me.DatagridControlCCL1.CCLColorGrillaEdicion = System.Drawing.Color.Transparent
        Me.DatagridControlCCL1.CCLColorGrillaSoloLectura = System.Drawing.Color.White
        Me.DatagridControlCCL1.CCLColorLetraTotales = System.Drawing.Color.White
        Me.DatagridControlCCL1.CCLContexto = Nothing
        Me.DatagridControlCCL1.CCLEditarConDobleClic = True
        Me.DatagridControlCCL1.CCLHabilitarAgrupacion = True
        Me.DatagridControlCCL1.CCLModoDeAccesoADatos = CCLControls.CCLDatagridControl.TipoDeAccesoADatos.DataSet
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
        Me.DatagridControlCCL1.CCLSeleccionMultiple = False
        Me.DatagridControlCCL1.CCLTipoAdicionColumnas = CCLControls.CCLDatagridControl.TipoAdicionColumnas.Visible
        Me.DatagridControlCCL1.CCLTipoDeAdicion = CCLControls.CCLDatagridControl.TipoAdicion.FormularioEnFrame
        Me.DatagridControlCCL1.CCLTipoDeEdicion = CCLControls.CCLDatagridControl.TipoEdicion.Display
        Me.DatagridControlCCL1.CCLTipoSeleccion = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DatagridControlCCL1.CCLTituloAgregar = "Agregar"
        Me.DatagridControlCCL1.CCLTituloEdicion = "Editar"
        Me.DatagridControlCCL1.CCLTituloEliminar = "Eliminar"
        Me.DatagridControlCCL1.CCLTituloVer = "Ver"
        Me.DatagridControlCCL1.CCLVerColumnasCantidadMaxima = 10
        Me.DatagridControlCCL1.CCLverColumnasVisualizarTodas = True
        Me.DatagridControlCCL1.CCLVisualizarArchivoDeExcel = True
        Me.DatagridControlCCL1.Size = New System.Drawing.Size(790, 170)
        Me.DatagridControlCCL1.TabIndex = 25
        Me.DatagridControlCCL1.TipoModificacionActual = CCLControls.CCLDatagridControl.TipoDeModificacionActual.TodosLosCampos
        '
        'QueryLpnMaterialTransactionsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(790, 450)
        Me.Controls.Add(Me.DatagridControlCCL1)
        Me.Controls.Add(Me.PanelHeader)
        Me.Controls.Add(Me.Panel2)
        Me.Name = "QueryLpnMaterialTransactionsForm"
        Me.Text = "QueryLpnMaterialTransactionsForm"
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.PanelHeader.ResumeLayout(False)
        Me.GrpStates.ResumeLayout(False)
        Me.GrpStates.PerformLayout()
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
    Friend WithEvents GrpStates As GroupBox
    Friend WithEvents ChkTransferOutput As CheckBox
    Friend WithEvents ChkUnsuscribe As CheckBox
    Friend WithEvents ChkTransit As CheckBox
    Friend WithEvents ChkPutway As CheckBox
    Friend WithEvents ChkTransferInput As CheckBox
    Friend WithEvents ChkReplenish As CheckBox
    Friend WithEvents ChkRelocate As CheckBox
    Friend WithEvents ChkOutbound As CheckBox
    Friend WithEvents ChkPricingOutbound As CheckBox
    Friend WithEvents ChkInbound As CheckBox
    Friend WithEvents ChkPricingInbound As CheckBox
    Friend WithEvents ChkInitialBalance As CheckBox
    Friend WithEvents ChkOutputSettings As CheckBox
    Friend WithEvents ChkInputSettings As CheckBox
    Friend WithEvents ChkMoveOrder As CheckBox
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
    Friend WithEvents LblLpn As Label
    Friend WithEvents TxtLpn As TextBox
    Friend WithEvents LblSku As Label
    Friend WithEvents TxtSku As TextBox
    Friend WithEvents TxtDocument As TextBox
    Friend WithEvents LblDocument As Label
    Friend WithEvents DatagridControlCCL1 As CCLControls.CCLDatagridControl
End Class
