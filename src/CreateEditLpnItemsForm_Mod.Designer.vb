<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CreateEditLpnItemsForm_Mod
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
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.BtnSave = New System.Windows.Forms.Button
        Me.BtnClose = New System.Windows.Forms.Button
        Me.LblTitle = New System.Windows.Forms.Label
        Me.Tab = New System.Windows.Forms.TabControl
        Me.TabMateriales = New System.Windows.Forms.TabPage
        Me.GrpItem = New System.Windows.Forms.GroupBox
        Me.LblLpn = New System.Windows.Forms.Label
        Me.TxtLpn = New System.Windows.Forms.TextBox
        Me.LblSku = New System.Windows.Forms.Label
        Me.TxtSku = New System.Windows.Forms.TextBox
        Me.LblDescription = New System.Windows.Forms.Label
        Me.TxtDescription = New System.Windows.Forms.TextBox
        Me.LblQty = New System.Windows.Forms.Label
        Me.TxtQty = New System.Windows.Forms.TextBox
        Me.GrpData = New System.Windows.Forms.GroupBox
        Me.ChkLot = New System.Windows.Forms.CheckBox
        Me.LblLot = New System.Windows.Forms.Label
        Me.TxtLot = New System.Windows.Forms.TextBox
        Me.ChkExpiryDate = New System.Windows.Forms.CheckBox
        Me.LblExpiryDate = New System.Windows.Forms.Label
        Me.DtpExpiryDate = New System.Windows.Forms.DateTimePicker
        Me.ChkCreatedDate = New System.Windows.Forms.CheckBox
        Me.LblCreatedDate = New System.Windows.Forms.Label
        Me.DtpCreatedDate = New System.Windows.Forms.DateTimePicker
        Me.ChkWeight = New System.Windows.Forms.CheckBox
        Me.LblWeight = New System.Windows.Forms.Label
        Me.TxtWeight = New System.Windows.Forms.TextBox
        Me.ChkSerial = New System.Windows.Forms.CheckBox
        Me.LblSerial = New System.Windows.Forms.Label
        Me.TxtSerial = New System.Windows.Forms.TextBox
        Me.LblQualityState = New System.Windows.Forms.Label
        Me.CmbQualityState = New System.Windows.Forms.ComboBox
        Me.TabFields = New System.Windows.Forms.TabPage
        Me.TlpFields = New System.Windows.Forms.TableLayoutPanel
        Me.Panel2.SuspendLayout()
        Me.Tab.SuspendLayout()
        Me.TabMateriales.SuspendLayout()
        Me.GrpItem.SuspendLayout()
        Me.GrpData.SuspendLayout()
        Me.TabFields.SuspendLayout()
        Me.SuspendLayout()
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
        Me.Panel2.Size = New System.Drawing.Size(648, 26)
        Me.Panel2.TabIndex = 30
        '
        'BtnSave
        '
        Me.BtnSave.Dock = System.Windows.Forms.DockStyle.Right
        Me.BtnSave.Location = New System.Drawing.Point(516, 0)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(73, 26)
        Me.BtnSave.TabIndex = 0
        Me.BtnSave.Text = "Guardar"
        Me.BtnSave.UseVisualStyleBackColor = True
        '
        'BtnClose
        '
        Me.BtnClose.Dock = System.Windows.Forms.DockStyle.Right
        Me.BtnClose.Location = New System.Drawing.Point(589, 0)
        Me.BtnClose.Name = "BtnClose"
        Me.BtnClose.Size = New System.Drawing.Size(59, 26)
        Me.BtnClose.TabIndex = 1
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
        Me.LblTitle.TabIndex = 2
        Me.LblTitle.Text = "Title"
        '
        'Tab
        '
        Me.Tab.Controls.Add(Me.TabMateriales)
        Me.Tab.Controls.Add(Me.TabFields)
        Me.Tab.Location = New System.Drawing.Point(12, 40)
        Me.Tab.Name = "Tab"
        Me.Tab.SelectedIndex = 0
        Me.Tab.Size = New System.Drawing.Size(592, 370)
        Me.Tab.TabIndex = 29
        '
        'TabMateriales
        '
        Me.TabMateriales.Controls.Add(Me.GrpData)
        Me.TabMateriales.Controls.Add(Me.GrpItem)
        Me.TabMateriales.Location = New System.Drawing.Point(4, 22)
        Me.TabMateriales.Name = "TabMateriales"
        Me.TabMateriales.Padding = New System.Windows.Forms.Padding(3)
        Me.TabMateriales.Size = New System.Drawing.Size(584, 344)
        Me.TabMateriales.TabIndex = 0
        Me.TabMateriales.Text = "General"
        Me.TabMateriales.UseVisualStyleBackColor = True
        '
        'GrpItem
        '
        Me.GrpItem.Controls.Add(Me.LblLpn)
        Me.GrpItem.Controls.Add(Me.TxtLpn)
        Me.GrpItem.Controls.Add(Me.LblSku)
        Me.GrpItem.Controls.Add(Me.TxtSku)
        Me.GrpItem.Controls.Add(Me.LblDescription)
        Me.GrpItem.Controls.Add(Me.TxtDescription)
        Me.GrpItem.Controls.Add(Me.LblQty)
        Me.GrpItem.Controls.Add(Me.TxtQty)
        Me.GrpItem.Location = New System.Drawing.Point(8, 8)
        Me.GrpItem.Name = "GrpItem"
        Me.GrpItem.Size = New System.Drawing.Size(566, 108)
        Me.GrpItem.TabIndex = 0
        Me.GrpItem.TabStop = False
        '
        'LblLpn
        '
        Me.LblLpn.Location = New System.Drawing.Point(8, 19)
        Me.LblLpn.Name = "LblLpn"
        Me.LblLpn.Size = New System.Drawing.Size(88, 20)
        Me.LblLpn.TabIndex = 20
        Me.LblLpn.Text = "Lpn"
        Me.LblLpn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtLpn
        '
        Me.TxtLpn.Location = New System.Drawing.Point(100, 19)
        Me.TxtLpn.Name = "TxtLpn"
        Me.TxtLpn.ReadOnly = True
        Me.TxtLpn.Size = New System.Drawing.Size(168, 20)
        Me.TxtLpn.TabIndex = 30
        '
        'LblSku
        '
        Me.LblSku.Location = New System.Drawing.Point(290, 19)
        Me.LblSku.Name = "LblSku"
        Me.LblSku.Size = New System.Drawing.Size(88, 20)
        Me.LblSku.TabIndex = 21
        Me.LblSku.Text = "Sku"
        Me.LblSku.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtSku
        '
        Me.TxtSku.Location = New System.Drawing.Point(382, 19)
        Me.TxtSku.Name = "TxtSku"
        Me.TxtSku.ReadOnly = True
        Me.TxtSku.Size = New System.Drawing.Size(168, 20)
        Me.TxtSku.TabIndex = 31
        '
        'LblDescription
        '
        Me.LblDescription.Location = New System.Drawing.Point(8, 47)
        Me.LblDescription.Name = "LblDescription"
        Me.LblDescription.Size = New System.Drawing.Size(88, 20)
        Me.LblDescription.TabIndex = 22
        Me.LblDescription.Text = "Description"
        Me.LblDescription.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtDescription
        '
        Me.TxtDescription.Location = New System.Drawing.Point(100, 47)
        Me.TxtDescription.Name = "TxtDescription"
        Me.TxtDescription.ReadOnly = True
        Me.TxtDescription.Size = New System.Drawing.Size(450, 20)
        Me.TxtDescription.TabIndex = 32
        '
        'LblQty
        '
        Me.LblQty.Location = New System.Drawing.Point(8, 75)
        Me.LblQty.Name = "LblQty"
        Me.LblQty.Size = New System.Drawing.Size(88, 20)
        Me.LblQty.TabIndex = 23
        Me.LblQty.Text = "Qty"
        Me.LblQty.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtQty
        '
        Me.TxtQty.Location = New System.Drawing.Point(100, 75)
        Me.TxtQty.Name = "TxtQty"
        Me.TxtQty.ReadOnly = True
        Me.TxtQty.Size = New System.Drawing.Size(168, 20)
        Me.TxtQty.TabIndex = 33
        '
        'GrpData
        '
        Me.GrpData.Controls.Add(Me.ChkLot)
        Me.GrpData.Controls.Add(Me.LblLot)
        Me.GrpData.Controls.Add(Me.TxtLot)
        Me.GrpData.Controls.Add(Me.ChkExpiryDate)
        Me.GrpData.Controls.Add(Me.LblExpiryDate)
        Me.GrpData.Controls.Add(Me.DtpExpiryDate)
        Me.GrpData.Controls.Add(Me.ChkCreatedDate)
        Me.GrpData.Controls.Add(Me.LblCreatedDate)
        Me.GrpData.Controls.Add(Me.DtpCreatedDate)
        Me.GrpData.Controls.Add(Me.ChkWeight)
        Me.GrpData.Controls.Add(Me.LblWeight)
        Me.GrpData.Controls.Add(Me.TxtWeight)
        Me.GrpData.Controls.Add(Me.ChkSerial)
        Me.GrpData.Controls.Add(Me.LblSerial)
        Me.GrpData.Controls.Add(Me.TxtSerial)
        Me.GrpData.Controls.Add(Me.LblQualityState)
        Me.GrpData.Controls.Add(Me.CmbQualityState)
        Me.GrpData.Location = New System.Drawing.Point(8, 124)
        Me.GrpData.Name = "GrpData"
        Me.GrpData.Size = New System.Drawing.Size(566, 196)
        Me.GrpData.TabIndex = 1
        Me.GrpData.TabStop = False
        '
        'ChkLot
        '
        Me.ChkLot.AutoSize = True
        Me.ChkLot.Location = New System.Drawing.Point(12, 25)
        Me.ChkLot.Name = "ChkLot"
        Me.ChkLot.Size = New System.Drawing.Size(15, 14)
        Me.ChkLot.TabIndex = 0
        Me.ChkLot.UseVisualStyleBackColor = True
        '
        'LblLot
        '
        Me.LblLot.Location = New System.Drawing.Point(30, 22)
        Me.LblLot.Name = "LblLot"
        Me.LblLot.Size = New System.Drawing.Size(120, 20)
        Me.LblLot.TabIndex = 40
        Me.LblLot.Text = "Lot"
        Me.LblLot.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtLot
        '
        Me.TxtLot.Location = New System.Drawing.Point(156, 22)
        Me.TxtLot.Name = "TxtLot"
        Me.TxtLot.Size = New System.Drawing.Size(200, 20)
        Me.TxtLot.TabIndex = 1
        '
        'ChkExpiryDate
        '
        Me.ChkExpiryDate.AutoSize = True
        Me.ChkExpiryDate.Location = New System.Drawing.Point(12, 53)
        Me.ChkExpiryDate.Name = "ChkExpiryDate"
        Me.ChkExpiryDate.Size = New System.Drawing.Size(15, 14)
        Me.ChkExpiryDate.TabIndex = 2
        Me.ChkExpiryDate.UseVisualStyleBackColor = True
        '
        'LblExpiryDate
        '
        Me.LblExpiryDate.Location = New System.Drawing.Point(30, 50)
        Me.LblExpiryDate.Name = "LblExpiryDate"
        Me.LblExpiryDate.Size = New System.Drawing.Size(120, 20)
        Me.LblExpiryDate.TabIndex = 41
        Me.LblExpiryDate.Text = "ExpiryDate"
        Me.LblExpiryDate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DtpExpiryDate
        '
        Me.DtpExpiryDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtpExpiryDate.Location = New System.Drawing.Point(156, 50)
        Me.DtpExpiryDate.Name = "DtpExpiryDate"
        Me.DtpExpiryDate.ShowCheckBox = True
        Me.DtpExpiryDate.Size = New System.Drawing.Size(200, 20)
        Me.DtpExpiryDate.TabIndex = 3
        '
        'ChkCreatedDate
        '
        Me.ChkCreatedDate.AutoSize = True
        Me.ChkCreatedDate.Location = New System.Drawing.Point(12, 81)
        Me.ChkCreatedDate.Name = "ChkCreatedDate"
        Me.ChkCreatedDate.Size = New System.Drawing.Size(15, 14)
        Me.ChkCreatedDate.TabIndex = 4
        Me.ChkCreatedDate.UseVisualStyleBackColor = True
        '
        'LblCreatedDate
        '
        Me.LblCreatedDate.Location = New System.Drawing.Point(30, 78)
        Me.LblCreatedDate.Name = "LblCreatedDate"
        Me.LblCreatedDate.Size = New System.Drawing.Size(120, 20)
        Me.LblCreatedDate.TabIndex = 42
        Me.LblCreatedDate.Text = "CreatedDate"
        Me.LblCreatedDate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DtpCreatedDate
        '
        Me.DtpCreatedDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DtpCreatedDate.Location = New System.Drawing.Point(156, 78)
        Me.DtpCreatedDate.Name = "DtpCreatedDate"
        Me.DtpCreatedDate.ShowCheckBox = True
        Me.DtpCreatedDate.Size = New System.Drawing.Size(200, 20)
        Me.DtpCreatedDate.TabIndex = 5
        '
        'ChkWeight
        '
        Me.ChkWeight.AutoSize = True
        Me.ChkWeight.Location = New System.Drawing.Point(12, 109)
        Me.ChkWeight.Name = "ChkWeight"
        Me.ChkWeight.Size = New System.Drawing.Size(15, 14)
        Me.ChkWeight.TabIndex = 6
        Me.ChkWeight.UseVisualStyleBackColor = True
        '
        'LblWeight
        '
        Me.LblWeight.Location = New System.Drawing.Point(30, 106)
        Me.LblWeight.Name = "LblWeight"
        Me.LblWeight.Size = New System.Drawing.Size(120, 20)
        Me.LblWeight.TabIndex = 43
        Me.LblWeight.Text = "Weight"
        Me.LblWeight.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtWeight
        '
        Me.TxtWeight.Location = New System.Drawing.Point(156, 106)
        Me.TxtWeight.Name = "TxtWeight"
        Me.TxtWeight.Size = New System.Drawing.Size(200, 20)
        Me.TxtWeight.TabIndex = 7
        '
        'ChkSerial
        '
        Me.ChkSerial.AutoSize = True
        Me.ChkSerial.Location = New System.Drawing.Point(12, 137)
        Me.ChkSerial.Name = "ChkSerial"
        Me.ChkSerial.Size = New System.Drawing.Size(15, 14)
        Me.ChkSerial.TabIndex = 8
        Me.ChkSerial.UseVisualStyleBackColor = True
        '
        'LblSerial
        '
        Me.LblSerial.Location = New System.Drawing.Point(30, 134)
        Me.LblSerial.Name = "LblSerial"
        Me.LblSerial.Size = New System.Drawing.Size(120, 20)
        Me.LblSerial.TabIndex = 44
        Me.LblSerial.Text = "Serial"
        Me.LblSerial.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtSerial
        '
        Me.TxtSerial.Location = New System.Drawing.Point(156, 134)
        Me.TxtSerial.Name = "TxtSerial"
        Me.TxtSerial.Size = New System.Drawing.Size(200, 20)
        Me.TxtSerial.TabIndex = 9
        '
        'LblQualityState
        '
        Me.LblQualityState.Location = New System.Drawing.Point(30, 162)
        Me.LblQualityState.Name = "LblQualityState"
        Me.LblQualityState.Size = New System.Drawing.Size(120, 20)
        Me.LblQualityState.TabIndex = 46
        Me.LblQualityState.Text = "Estados calidad"
        Me.LblQualityState.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CmbQualityState
        '
        Me.CmbQualityState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbQualityState.FormattingEnabled = True
        Me.CmbQualityState.Location = New System.Drawing.Point(156, 162)
        Me.CmbQualityState.Name = "CmbQualityState"
        Me.CmbQualityState.Size = New System.Drawing.Size(200, 21)
        Me.CmbQualityState.TabIndex = 10
        '
        'TabFields
        '
        Me.TabFields.Controls.Add(Me.TlpFields)
        Me.TabFields.Location = New System.Drawing.Point(4, 22)
        Me.TabFields.Name = "TabFields"
        Me.TabFields.Padding = New System.Windows.Forms.Padding(3)
        Me.TabFields.Size = New System.Drawing.Size(584, 344)
        Me.TabFields.TabIndex = 1
        Me.TabFields.Text = "Campos adicionales"
        Me.TabFields.UseVisualStyleBackColor = True
        '
        'TlpFields
        '
        Me.TlpFields.AutoScroll = True
        Me.TlpFields.ColumnCount = 2
        Me.TlpFields.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 180.0!))
        Me.TlpFields.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TlpFields.Dock = System.Windows.Forms.DockStyle.Top
        Me.TlpFields.AutoSize = True
        Me.TlpFields.Location = New System.Drawing.Point(3, 3)
        Me.TlpFields.Name = "TlpFields"
        Me.TlpFields.Size = New System.Drawing.Size(578, 30)
        Me.TlpFields.TabIndex = 0
        '
        'CreateEditLpnItemsForm_Mod
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(648, 425)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Tab)
        Me.Name = "CreateEditLpnItemsForm_Mod"
        Me.Text = "CreateEditLpnItemsForm_Mod"
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Tab.ResumeLayout(False)
        Me.TabMateriales.ResumeLayout(False)
        Me.GrpItem.ResumeLayout(False)
        Me.GrpItem.PerformLayout()
        Me.GrpData.ResumeLayout(False)
        Me.GrpData.PerformLayout()
        Me.TabFields.ResumeLayout(False)
        Me.TabFields.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents BtnSave As System.Windows.Forms.Button
    Friend WithEvents BtnClose As System.Windows.Forms.Button
    Friend WithEvents LblTitle As System.Windows.Forms.Label
    Friend WithEvents Tab As System.Windows.Forms.TabControl
    Friend WithEvents TabMateriales As System.Windows.Forms.TabPage
    Friend WithEvents GrpItem As System.Windows.Forms.GroupBox
    Friend WithEvents LblLpn As System.Windows.Forms.Label
    Friend WithEvents TxtLpn As System.Windows.Forms.TextBox
    Friend WithEvents LblSku As System.Windows.Forms.Label
    Friend WithEvents TxtSku As System.Windows.Forms.TextBox
    Friend WithEvents LblDescription As System.Windows.Forms.Label
    Friend WithEvents TxtDescription As System.Windows.Forms.TextBox
    Friend WithEvents LblQty As System.Windows.Forms.Label
    Friend WithEvents TxtQty As System.Windows.Forms.TextBox
    Friend WithEvents GrpData As System.Windows.Forms.GroupBox
    Friend WithEvents ChkLot As System.Windows.Forms.CheckBox
    Friend WithEvents LblLot As System.Windows.Forms.Label
    Friend WithEvents TxtLot As System.Windows.Forms.TextBox
    Friend WithEvents ChkExpiryDate As System.Windows.Forms.CheckBox
    Friend WithEvents LblExpiryDate As System.Windows.Forms.Label
    Friend WithEvents DtpExpiryDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents ChkCreatedDate As System.Windows.Forms.CheckBox
    Friend WithEvents LblCreatedDate As System.Windows.Forms.Label
    Friend WithEvents DtpCreatedDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents ChkWeight As System.Windows.Forms.CheckBox
    Friend WithEvents LblWeight As System.Windows.Forms.Label
    Friend WithEvents TxtWeight As System.Windows.Forms.TextBox
    Friend WithEvents ChkSerial As System.Windows.Forms.CheckBox
    Friend WithEvents LblSerial As System.Windows.Forms.Label
    Friend WithEvents TxtSerial As System.Windows.Forms.TextBox
    Friend WithEvents LblQualityState As System.Windows.Forms.Label
    Friend WithEvents CmbQualityState As System.Windows.Forms.ComboBox
    Friend WithEvents TabFields As System.Windows.Forms.TabPage
    Friend WithEvents TlpFields As System.Windows.Forms.TableLayoutPanel
End Class
