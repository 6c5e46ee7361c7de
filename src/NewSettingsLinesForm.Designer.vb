<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NewSettingsLinesForm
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.LblLocationType = New System.Windows.Forms.Label()
        Me.CmbLocationType = New System.Windows.Forms.ComboBox()
        Me.LblLocation = New System.Windows.Forms.Label()
        Me.TxtLocation = New System.Windows.Forms.TextBox()
        Me.BtnLocation = New System.Windows.Forms.Button()
        Me.LblLpn = New System.Windows.Forms.Label()
        Me.TxtLpn = New System.Windows.Forms.TextBox()
        Me.BtnLpn = New System.Windows.Forms.Button()
        Me.LblSku = New System.Windows.Forms.Label()
        Me.TxtSku = New System.Windows.Forms.TextBox()
        Me.BtnSku = New System.Windows.Forms.Button()
        Me.LblMaiDescription = New System.Windows.Forms.Label()
        Me.TxtMaiDescription = New System.Windows.Forms.TextBox()
        Me.LblUom = New System.Windows.Forms.Label()
        Me.TxtUom = New System.Windows.Forms.TextBox()
        Me.LblQaState = New System.Windows.Forms.Label()
        Me.CmbQaState = New System.Windows.Forms.ComboBox()
        Me.LblLot = New System.Windows.Forms.Label()
        Me.TxtLot = New System.Windows.Forms.TextBox()
        Me.LblCreatedDate = New System.Windows.Forms.Label()
        Me.TxtCreatedDate = New System.Windows.Forms.MaskedTextBox()
        Me.LblExpiryDate = New System.Windows.Forms.Label()
        Me.TxtExpiryDate = New System.Windows.Forms.MaskedTextBox()
        Me.LblSerial = New System.Windows.Forms.Label()
        Me.TxtSerial = New System.Windows.Forms.TextBox()
        Me.LblQty = New System.Windows.Forms.Label()
        Me.TxtQty = New System.Windows.Forms.TextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.BntSave = New System.Windows.Forms.Button()
        Me.BtnClose = New System.Windows.Forms.Button()
        Me.LblTitle = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TableLayoutPanel1)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(0, 32)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(402, 333)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "GroupBox1"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 140.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 180.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.LblLocationType, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.CmbLocationType, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LblLocation, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TxtLocation, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.BtnLocation, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.LblLpn, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TxtLpn, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.BtnLpn, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.LblSku, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.TxtSku, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.BtnSku, 2, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.LblMaiDescription, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.TxtMaiDescription, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.LblUom, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.TxtUom, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.LblQaState, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.CmbQaState, 1, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.LblLot, 0, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.TxtLot, 1, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.LblCreatedDate, 0, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.TxtCreatedDate, 1, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.LblExpiryDate, 0, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.TxtExpiryDate, 1, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.LblSerial, 0, 10)
        Me.TableLayoutPanel1.Controls.Add(Me.TxtSerial, 1, 10)
        Me.TableLayoutPanel1.Controls.Add(Me.LblQty, 0, 11)
        Me.TableLayoutPanel1.Controls.Add(Me.TxtQty, 1, 11)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 16)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 13
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 1.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(396, 314)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'LblLocationType
        '
        Me.LblLocationType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblLocationType.Name = "LblLocationType"
        Me.LblLocationType.TabIndex = 0
        Me.LblLocationType.Text = "Tipo de ubicacion"
        Me.LblLocationType.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CmbLocationType
        '
        Me.CmbLocationType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CmbLocationType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbLocationType.FormattingEnabled = True
        Me.CmbLocationType.Name = "CmbLocationType"
        Me.CmbLocationType.TabIndex = 1
        '
        'LblLocation
        '
        Me.LblLocation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblLocation.Name = "LblLocation"
        Me.LblLocation.TabIndex = 0
        Me.LblLocation.Text = "Ubicacion"
        Me.LblLocation.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtLocation
        '
        Me.TxtLocation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtLocation.Name = "TxtLocation"
        Me.TxtLocation.TabIndex = 2
        '
        'BtnLocation
        '
        Me.BtnLocation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtnLocation.Image = My.Resources.Resources.Find
        Me.BtnLocation.Name = "BtnLocation"
        Me.BtnLocation.TabIndex = 3
        Me.BtnLocation.UseVisualStyleBackColor = True
        '
        'LblLpn
        '
        Me.LblLpn.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblLpn.Name = "LblLpn"
        Me.LblLpn.TabIndex = 0
        Me.LblLpn.Text = "LPN"
        Me.LblLpn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtLpn
        '
        Me.TxtLpn.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtLpn.Name = "TxtLpn"
        Me.TxtLpn.TabIndex = 4
        '
        'BtnLpn
        '
        Me.BtnLpn.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtnLpn.Image = My.Resources.Resources.Find
        Me.BtnLpn.Name = "BtnLpn"
        Me.BtnLpn.TabIndex = 5
        Me.BtnLpn.UseVisualStyleBackColor = True
        '
        'LblSku
        '
        Me.LblSku.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblSku.Name = "LblSku"
        Me.LblSku.TabIndex = 0
        Me.LblSku.Text = "Sku"
        Me.LblSku.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtSku
        '
        Me.TxtSku.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtSku.Name = "TxtSku"
        Me.TxtSku.TabIndex = 6
        '
        'BtnSku
        '
        Me.BtnSku.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtnSku.Image = My.Resources.Resources.Find
        Me.BtnSku.Name = "BtnSku"
        Me.BtnSku.TabIndex = 7
        Me.BtnSku.UseVisualStyleBackColor = True
        '
        'LblMaiDescription
        '
        Me.LblMaiDescription.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblMaiDescription.Name = "LblMaiDescription"
        Me.LblMaiDescription.TabIndex = 0
        Me.LblMaiDescription.Text = "Descripcion"
        Me.LblMaiDescription.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtMaiDescription
        '
        Me.TxtMaiDescription.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtMaiDescription.ReadOnly = True
        Me.TxtMaiDescription.TabStop = False
        Me.TxtMaiDescription.Name = "TxtMaiDescription"
        '
        'LblUom
        '
        Me.LblUom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblUom.Name = "LblUom"
        Me.LblUom.TabIndex = 0
        Me.LblUom.Text = "Unidad de medida"
        Me.LblUom.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtUom
        '
        Me.TxtUom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtUom.ReadOnly = True
        Me.TxtUom.TabStop = False
        Me.TxtUom.Name = "TxtUom"
        '
        'LblQaState
        '
        Me.LblQaState.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblQaState.Name = "LblQaState"
        Me.LblQaState.TabIndex = 0
        Me.LblQaState.Text = "Estado de calidad"
        Me.LblQaState.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CmbQaState
        '
        Me.CmbQaState.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CmbQaState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbQaState.FormattingEnabled = True
        Me.CmbQaState.Name = "CmbQaState"
        Me.CmbQaState.TabIndex = 8
        '
        'LblLot
        '
        Me.LblLot.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblLot.Name = "LblLot"
        Me.LblLot.TabIndex = 0
        Me.LblLot.Text = "Lote"
        Me.LblLot.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtLot
        '
        Me.TxtLot.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtLot.Name = "TxtLot"
        Me.TxtLot.TabIndex = 9
        '
        'LblCreatedDate
        '
        Me.LblCreatedDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblCreatedDate.Name = "LblCreatedDate"
        Me.LblCreatedDate.TabIndex = 0
        Me.LblCreatedDate.Text = "Fecha de fabricacion"
        Me.LblCreatedDate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtCreatedDate
        '
        Me.TxtCreatedDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtCreatedDate.Mask = "00/00/0000"
        Me.TxtCreatedDate.ValidatingType = GetType(Date)
        Me.TxtCreatedDate.Name = "TxtCreatedDate"
        Me.TxtCreatedDate.TabIndex = 10
        '
        'LblExpiryDate
        '
        Me.LblExpiryDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblExpiryDate.Name = "LblExpiryDate"
        Me.LblExpiryDate.TabIndex = 0
        Me.LblExpiryDate.Text = "Fecha de vencimiento"
        Me.LblExpiryDate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtExpiryDate
        '
        Me.TxtExpiryDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtExpiryDate.Mask = "00/00/0000"
        Me.TxtExpiryDate.ValidatingType = GetType(Date)
        Me.TxtExpiryDate.Name = "TxtExpiryDate"
        Me.TxtExpiryDate.TabIndex = 11
        '
        'LblSerial
        '
        Me.LblSerial.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblSerial.Name = "LblSerial"
        Me.LblSerial.TabIndex = 0
        Me.LblSerial.Text = "Serie"
        Me.LblSerial.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtSerial
        '
        Me.TxtSerial.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtSerial.Name = "TxtSerial"
        Me.TxtSerial.TabIndex = 12
        '
        'LblQty
        '
        Me.LblQty.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblQty.Name = "LblQty"
        Me.LblQty.TabIndex = 0
        Me.LblQty.Text = "Cantidad"
        Me.LblQty.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtQty
        '
        Me.TxtQty.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtQty.Name = "TxtQty"
        Me.TxtQty.TabIndex = 13
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.BntSave)
        Me.Panel2.Controls.Add(Me.BtnClose)
        Me.Panel2.Controls.Add(Me.LblTitle)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(402, 32)
        Me.Panel2.TabIndex = 3
        '
        'BntSave
        '
        Me.BntSave.Dock = System.Windows.Forms.DockStyle.Right
        Me.BntSave.Location = New System.Drawing.Point(276, 0)
        Me.BntSave.Name = "BntSave"
        Me.BntSave.Size = New System.Drawing.Size(63, 32)
        Me.BntSave.TabIndex = 14
        Me.BntSave.Text = "Aceptar"
        Me.BntSave.UseVisualStyleBackColor = True
        '
        'BtnClose
        '
        Me.BtnClose.Dock = System.Windows.Forms.DockStyle.Right
        Me.BtnClose.Location = New System.Drawing.Point(339, 0)
        Me.BtnClose.Name = "BtnClose"
        Me.BtnClose.Size = New System.Drawing.Size(63, 32)
        Me.BtnClose.TabIndex = 15
        Me.BtnClose.Text = "Cerrar"
        Me.BtnClose.UseVisualStyleBackColor = True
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
        'NewSettingsLinesForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(402, 365)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Panel2)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "NewSettingsLinesForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "NewSettingsLinesForm"
        Me.GroupBox1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LblLocationType As System.Windows.Forms.Label
    Friend WithEvents CmbLocationType As System.Windows.Forms.ComboBox
    Friend WithEvents LblLocation As System.Windows.Forms.Label
    Friend WithEvents TxtLocation As System.Windows.Forms.TextBox
    Friend WithEvents BtnLocation As System.Windows.Forms.Button
    Friend WithEvents LblLpn As System.Windows.Forms.Label
    Friend WithEvents TxtLpn As System.Windows.Forms.TextBox
    Friend WithEvents BtnLpn As System.Windows.Forms.Button
    Friend WithEvents LblSku As System.Windows.Forms.Label
    Friend WithEvents TxtSku As System.Windows.Forms.TextBox
    Friend WithEvents BtnSku As System.Windows.Forms.Button
    Friend WithEvents LblMaiDescription As System.Windows.Forms.Label
    Friend WithEvents TxtMaiDescription As System.Windows.Forms.TextBox
    Friend WithEvents LblUom As System.Windows.Forms.Label
    Friend WithEvents TxtUom As System.Windows.Forms.TextBox
    Friend WithEvents LblQaState As System.Windows.Forms.Label
    Friend WithEvents CmbQaState As System.Windows.Forms.ComboBox
    Friend WithEvents LblLot As System.Windows.Forms.Label
    Friend WithEvents TxtLot As System.Windows.Forms.TextBox
    Friend WithEvents LblCreatedDate As System.Windows.Forms.Label
    Friend WithEvents TxtCreatedDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents LblExpiryDate As System.Windows.Forms.Label
    Friend WithEvents TxtExpiryDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents LblSerial As System.Windows.Forms.Label
    Friend WithEvents TxtSerial As System.Windows.Forms.TextBox
    Friend WithEvents LblQty As System.Windows.Forms.Label
    Friend WithEvents TxtQty As System.Windows.Forms.TextBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents BntSave As System.Windows.Forms.Button
    Friend WithEvents BtnClose As System.Windows.Forms.Button
    Friend WithEvents LblTitle As System.Windows.Forms.Label
End Class
