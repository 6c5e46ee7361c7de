<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InterfaceItemPricingForm1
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
        Me.PnlBody = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.GrpSelectFile = New System.Windows.Forms.GroupBox()
        Me.BtnReview = New System.Windows.Forms.Button()
        Me.TxtBook = New System.Windows.Forms.TextBox()
        Me.LblInfoFiles = New System.Windows.Forms.Label()
        Me.GrpSelectSheet = New System.Windows.Forms.GroupBox()
        Me.LblOriginData = New System.Windows.Forms.Label()
        Me.CmbSheet = New System.Windows.Forms.ComboBox()
        Me.PanelHeader = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.LblTitle = New System.Windows.Forms.Label()
        Me.PnlBody.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.GrpSelectFile.SuspendLayout()
        Me.GrpSelectSheet.SuspendLayout()
        Me.PanelHeader.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'PnlBody
        '
        Me.PnlBody.Controls.Add(Me.TableLayoutPanel2)
        Me.PnlBody.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlBody.Location = New System.Drawing.Point(0, 45)
        Me.PnlBody.Name = "PnlBody"
        Me.PnlBody.Size = New System.Drawing.Size(883, 411)
        Me.PnlBody.TabIndex = 15
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 138.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.GrpSelectFile, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.GrpSelectSheet, 0, 2)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(40, 18)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 3
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 38.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 79.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 63.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(586, 209)
        Me.TableLayoutPanel2.TabIndex = 6
        '
        'GrpSelectFile
        '
        Me.GrpSelectFile.Controls.Add(Me.BtnReview)
        Me.GrpSelectFile.Controls.Add(Me.TxtBook)
        Me.GrpSelectFile.Controls.Add(Me.LblInfoFiles)
        Me.GrpSelectFile.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GrpSelectFile.Location = New System.Drawing.Point(3, 41)
        Me.GrpSelectFile.Name = "GrpSelectFile"
        Me.GrpSelectFile.Size = New System.Drawing.Size(442, 73)
        Me.GrpSelectFile.TabIndex = 6
        Me.GrpSelectFile.TabStop = False
        Me.GrpSelectFile.Text = "SelectFile"
        '
        'BtnReview
        '
        Me.BtnReview.Location = New System.Drawing.Point(334, 33)
        Me.BtnReview.Name = "BtnReview"
        Me.BtnReview.Size = New System.Drawing.Size(75, 30)
        Me.BtnReview.TabIndex = 1
        Me.BtnReview.Text = "REVIEW"
        Me.BtnReview.UseVisualStyleBackColor = True
        '
        'TxtBook
        '
        Me.TxtBook.Location = New System.Drawing.Point(6, 38)
        Me.TxtBook.Name = "TxtBook"
        Me.TxtBook.Size = New System.Drawing.Size(320, 20)
        Me.TxtBook.TabIndex = 0
        '
        'LblInfoFiles
        '
        Me.LblInfoFiles.AutoSize = True
        Me.LblInfoFiles.Location = New System.Drawing.Point(6, 16)
        Me.LblInfoFiles.Name = "LblInfoFiles"
        Me.LblInfoFiles.Size = New System.Drawing.Size(49, 13)
        Me.LblInfoFiles.TabIndex = 8
        Me.LblInfoFiles.Text = "Info Files"
        Me.LblInfoFiles.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GrpSelectSheet
        '
        Me.GrpSelectSheet.Controls.Add(Me.LblOriginData)
        Me.GrpSelectSheet.Controls.Add(Me.CmbSheet)
        Me.GrpSelectSheet.Location = New System.Drawing.Point(3, 120)
        Me.GrpSelectSheet.Name = "GrpSelectSheet"
        Me.GrpSelectSheet.Size = New System.Drawing.Size(442, 65)
        Me.GrpSelectSheet.TabIndex = 7
        Me.GrpSelectSheet.TabStop = False
        '
        'LblOriginData
        '
        Me.LblOriginData.AutoSize = True
        Me.LblOriginData.Location = New System.Drawing.Point(6, 15)
        Me.LblOriginData.Name = "LblOriginData"
        Me.LblOriginData.Size = New System.Drawing.Size(39, 13)
        Me.LblOriginData.TabIndex = 1
        Me.LblOriginData.Text = "Label1"
        '
        'CmbSheet
        '
        Me.CmbSheet.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSheet.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CmbSheet.FormattingEnabled = True
        Me.CmbSheet.Location = New System.Drawing.Point(7, 34)
        Me.CmbSheet.Name = "CmbSheet"
        Me.CmbSheet.Size = New System.Drawing.Size(220, 21)
        Me.CmbSheet.TabIndex = 0
        '
        'PanelHeader
        '
        Me.PanelHeader.BackColor = System.Drawing.Color.Transparent
        Me.PanelHeader.Controls.Add(Me.Panel2)
        Me.PanelHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelHeader.Location = New System.Drawing.Point(0, 0)
        Me.PanelHeader.Name = "PanelHeader"
        Me.PanelHeader.Padding = New System.Windows.Forms.Padding(4, 4, 4, 0)
        Me.PanelHeader.Size = New System.Drawing.Size(883, 45)
        Me.PanelHeader.TabIndex = 14
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.LblTitle)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(4, 4)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(875, 32)
        Me.Panel2.TabIndex = 5
        Me.Panel2.Visible = False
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
        'InterfaceItemPricingForm1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(883, 456)
        Me.Controls.Add(Me.PnlBody)
        Me.Controls.Add(Me.PanelHeader)
        Me.Name = "InterfaceItemsIBForm1"
        Me.Text = "InterfaceItemsIBForm1"
        Me.PnlBody.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.GrpSelectFile.ResumeLayout(False)
        Me.GrpSelectFile.PerformLayout()
        Me.GrpSelectSheet.ResumeLayout(False)
        Me.GrpSelectSheet.PerformLayout()
        Me.PanelHeader.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PnlBody As Panel
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents GrpSelectFile As GroupBox
    Friend WithEvents BtnReview As Button
    Friend WithEvents TxtBook As TextBox
    Friend WithEvents LblInfoFiles As Label
    Friend WithEvents GrpSelectSheet As GroupBox
    Friend WithEvents LblOriginData As Label
    Friend WithEvents CmbSheet As ComboBox
    Friend WithEvents PanelHeader As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents LblTitle As Label
End Class
