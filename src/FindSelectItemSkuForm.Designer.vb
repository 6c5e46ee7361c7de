<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FindSelectItemSkuForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FindSelectItemSkuForm))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.PanelLot = New System.Windows.Forms.TableLayoutPanel()
        Me.LblNewPrice = New System.Windows.Forms.Label()
        Me.TxtNewPrice = New System.Windows.Forms.TextBox()
        Me.PanelState = New System.Windows.Forms.TableLayoutPanel()
        Me.LblPrice = New System.Windows.Forms.Label()
        Me.TxtPrice = New System.Windows.Forms.TextBox()
        Me.PanelMaiDescription = New System.Windows.Forms.TableLayoutPanel()
        Me.LblMaiDescription = New System.Windows.Forms.Label()
        Me.TxtMaiDescription = New System.Windows.Forms.TextBox()
        Me.PanelSku = New System.Windows.Forms.TableLayoutPanel()
        Me.BtnSku = New System.Windows.Forms.Button()
        Me.LblSku = New System.Windows.Forms.Label()
        Me.TxtSku = New System.Windows.Forms.TextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.BntSave = New System.Windows.Forms.Button()
        Me.BtnClose = New System.Windows.Forms.Button()
        Me.LblTitle = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.PanelLot.SuspendLayout()
        Me.PanelState.SuspendLayout()
        Me.PanelMaiDescription.SuspendLayout()
        Me.PanelSku.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.PanelLot)
        Me.GroupBox1.Controls.Add(Me.PanelState)
        Me.GroupBox1.Controls.Add(Me.PanelMaiDescription)
        Me.GroupBox1.Controls.Add(Me.PanelSku)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Location = New System.Drawing.Point(0, 32)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(402, 167)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "GroupBox1"
        '
        'PanelLot
        '
        Me.PanelLot.ColumnCount = 4
        Me.PanelLot.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 140.0!))
        Me.PanelLot.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 180.0!))
        Me.PanelLot.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.PanelLot.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.PanelLot.Controls.Add(Me.LblNewPrice, 0, 0)
        Me.PanelLot.Controls.Add(Me.TxtNewPrice, 1, 0)
        Me.PanelLot.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelLot.Location = New System.Drawing.Point(3, 109)
        Me.PanelLot.Name = "PanelLot"
        Me.PanelLot.RowCount = 2
        Me.PanelLot.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.PanelLot.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 1.0!))
        Me.PanelLot.Size = New System.Drawing.Size(396, 31)
        Me.PanelLot.TabIndex = 60
        '
        'LblNewPrice
        '
        Me.LblNewPrice.Location = New System.Drawing.Point(3, 0)
        Me.LblNewPrice.Name = "LblNewPrice"
        Me.LblNewPrice.Size = New System.Drawing.Size(134, 25)
        Me.LblNewPrice.TabIndex = 0
        Me.LblNewPrice.Text = "Nuevo Precio"
        Me.LblNewPrice.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtNewPrice
        '
        Me.TxtNewPrice.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtNewPrice.Location = New System.Drawing.Point(143, 3)
        Me.TxtNewPrice.Name = "TxtNewPrice"
        Me.TxtNewPrice.Size = New System.Drawing.Size(174, 20)
        Me.TxtNewPrice.TabIndex = 61
        '
        'PanelState
        '
        Me.PanelState.ColumnCount = 4
        Me.PanelState.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 140.0!))
        Me.PanelState.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 180.0!))
        Me.PanelState.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.PanelState.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.PanelState.Controls.Add(Me.LblPrice, 0, 0)
        Me.PanelState.Controls.Add(Me.TxtPrice, 1, 0)
        Me.PanelState.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelState.Location = New System.Drawing.Point(3, 78)
        Me.PanelState.Name = "PanelState"
        Me.PanelState.RowCount = 2
        Me.PanelState.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.PanelState.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 1.0!))
        Me.PanelState.Size = New System.Drawing.Size(396, 31)
        Me.PanelState.TabIndex = 50
        '
        'LblPrice
        '
        Me.LblPrice.Location = New System.Drawing.Point(3, 0)
        Me.LblPrice.Name = "LblPrice"
        Me.LblPrice.Size = New System.Drawing.Size(134, 25)
        Me.LblPrice.TabIndex = 0
        Me.LblPrice.Text = "Precio"
        Me.LblPrice.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtPrice
        '
        Me.TxtPrice.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtPrice.Location = New System.Drawing.Point(143, 3)
        Me.TxtPrice.Name = "TxtPrice"
        Me.TxtPrice.Size = New System.Drawing.Size(174, 20)
        Me.TxtPrice.TabIndex = 1
        '
        'PanelMaiDescription
        '
        Me.PanelMaiDescription.ColumnCount = 4
        Me.PanelMaiDescription.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 140.0!))
        Me.PanelMaiDescription.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 180.0!))
        Me.PanelMaiDescription.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.PanelMaiDescription.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.PanelMaiDescription.Controls.Add(Me.LblMaiDescription, 0, 0)
        Me.PanelMaiDescription.Controls.Add(Me.TxtMaiDescription, 1, 0)
        Me.PanelMaiDescription.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelMaiDescription.Location = New System.Drawing.Point(3, 47)
        Me.PanelMaiDescription.Name = "PanelMaiDescription"
        Me.PanelMaiDescription.RowCount = 2
        Me.PanelMaiDescription.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.PanelMaiDescription.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 1.0!))
        Me.PanelMaiDescription.Size = New System.Drawing.Size(396, 31)
        Me.PanelMaiDescription.TabIndex = 40
        '
        'LblMaiDescription
        '
        Me.LblMaiDescription.Location = New System.Drawing.Point(3, 0)
        Me.LblMaiDescription.Name = "LblMaiDescription"
        Me.LblMaiDescription.Size = New System.Drawing.Size(134, 25)
        Me.LblMaiDescription.TabIndex = 0
        Me.LblMaiDescription.Text = "Descripción"
        Me.LblMaiDescription.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtMaiDescription
        '
        Me.TxtMaiDescription.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtMaiDescription.Location = New System.Drawing.Point(143, 3)
        Me.TxtMaiDescription.Name = "TxtMaiDescription"
        Me.TxtMaiDescription.Size = New System.Drawing.Size(174, 20)
        Me.TxtMaiDescription.TabIndex = 41
        '
        'PanelSku
        '
        Me.PanelSku.ColumnCount = 4
        Me.PanelSku.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 140.0!))
        Me.PanelSku.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 180.0!))
        Me.PanelSku.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.PanelSku.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.PanelSku.Controls.Add(Me.BtnSku, 2, 0)
        Me.PanelSku.Controls.Add(Me.LblSku, 0, 0)
        Me.PanelSku.Controls.Add(Me.TxtSku, 1, 0)
        Me.PanelSku.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelSku.Location = New System.Drawing.Point(3, 16)
        Me.PanelSku.Name = "PanelSku"
        Me.PanelSku.RowCount = 2
        Me.PanelSku.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.PanelSku.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 1.0!))
        Me.PanelSku.Size = New System.Drawing.Size(396, 31)
        Me.PanelSku.TabIndex = 30
        '
        'BtnSku
        '
        Me.BtnSku.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtnSku.Image = CType(resources.GetObject("BtnSku.Image"), System.Drawing.Image)
        Me.BtnSku.Location = New System.Drawing.Point(323, 3)
        Me.BtnSku.Name = "BtnSku"
        Me.BtnSku.Size = New System.Drawing.Size(54, 19)
        Me.BtnSku.TabIndex = 32
        Me.BtnSku.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnSku.UseVisualStyleBackColor = True
        '
        'LblSku
        '
        Me.LblSku.Location = New System.Drawing.Point(3, 0)
        Me.LblSku.Name = "LblSku"
        Me.LblSku.Size = New System.Drawing.Size(134, 25)
        Me.LblSku.TabIndex = 0
        Me.LblSku.Text = "Sku"
        Me.LblSku.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtSku
        '
        Me.TxtSku.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtSku.Location = New System.Drawing.Point(143, 3)
        Me.TxtSku.Name = "TxtSku"
        Me.TxtSku.Size = New System.Drawing.Size(174, 20)
        Me.TxtSku.TabIndex = 31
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
        Me.BntSave.TabIndex = 0
        Me.BntSave.Text = "Aceptar"
        Me.BntSave.UseCompatibleTextRendering = True
        Me.BntSave.UseVisualStyleBackColor = True
        '
        'BtnClose
        '
        Me.BtnClose.Dock = System.Windows.Forms.DockStyle.Right
        Me.BtnClose.Location = New System.Drawing.Point(339, 0)
        Me.BtnClose.Name = "BtnClose"
        Me.BtnClose.Size = New System.Drawing.Size(63, 32)
        Me.BtnClose.TabIndex = 1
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
        'FindSelectItemSkuForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(402, 199)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Panel2)
        Me.Name = "FindSelectItemSkuForm"
        Me.Text = "FindSelectItemSkuForm"
        Me.GroupBox1.ResumeLayout(False)
        Me.PanelLot.ResumeLayout(False)
        Me.PanelLot.PerformLayout()
        Me.PanelState.ResumeLayout(False)
        Me.PanelState.PerformLayout()
        Me.PanelMaiDescription.ResumeLayout(False)
        Me.PanelMaiDescription.PerformLayout()
        Me.PanelSku.ResumeLayout(False)
        Me.PanelSku.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents PanelLot As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LblNewPrice As System.Windows.Forms.Label
    Friend WithEvents TxtNewPrice As System.Windows.Forms.TextBox
    Friend WithEvents PanelState As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LblPrice As System.Windows.Forms.Label
    Friend WithEvents PanelMaiDescription As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LblMaiDescription As System.Windows.Forms.Label
    Friend WithEvents TxtMaiDescription As System.Windows.Forms.TextBox
    Friend WithEvents PanelSku As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents BtnSku As System.Windows.Forms.Button
    Friend WithEvents LblSku As System.Windows.Forms.Label
    Friend WithEvents TxtSku As System.Windows.Forms.TextBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents BntSave As System.Windows.Forms.Button
    Friend WithEvents BtnClose As System.Windows.Forms.Button
    Friend WithEvents LblTitle As System.Windows.Forms.Label
    Friend WithEvents TxtPrice As System.Windows.Forms.TextBox
End Class
