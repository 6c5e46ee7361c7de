<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class CreateEditInventoriesForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.BtnClose = New System.Windows.Forms.Button()
        Me.LblTitle = New System.Windows.Forms.Label()
        Me.GrpInventory = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.LblCode = New System.Windows.Forms.Label()
        Me.TxtCode = New System.Windows.Forms.TextBox()
        Me.LblType = New System.Windows.Forms.Label()
        Me.CmbType = New System.Windows.Forms.ComboBox()
        Me.LblName = New System.Windows.Forms.Label()
        Me.TxtName = New System.Windows.Forms.TextBox()
        Me.LblState = New System.Windows.Forms.Label()
        Me.TxtState = New System.Windows.Forms.TextBox()
        Me.LblCounts = New System.Windows.Forms.Label()
        Me.TxtCounts = New System.Windows.Forms.NumericUpDown()
        Me.LblDateStart = New System.Windows.Forms.Label()
        Me.TxtDateStart = New System.Windows.Forms.MaskedTextBox()
        Me.LblNote = New System.Windows.Forms.Label()
        Me.TxtNote = New System.Windows.Forms.TextBox()
        Me.Panel2.SuspendLayout()
        Me.GrpInventory.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.TxtCounts, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.Panel2.Size = New System.Drawing.Size(785, 29)
        Me.Panel2.TabIndex = 5
        '
        'BtnSave
        '
        Me.BtnSave.Dock = System.Windows.Forms.DockStyle.Right
        Me.BtnSave.Location = New System.Drawing.Point(663, 0)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(63, 29)
        Me.BtnSave.TabIndex = 7
        Me.BtnSave.Text = "Guardar"
        Me.BtnSave.UseVisualStyleBackColor = True
        '
        'BtnClose
        '
        Me.BtnClose.Dock = System.Windows.Forms.DockStyle.Right
        Me.BtnClose.Location = New System.Drawing.Point(726, 0)
        Me.BtnClose.Name = "BtnClose"
        Me.BtnClose.Size = New System.Drawing.Size(59, 29)
        Me.BtnClose.TabIndex = 8
        Me.BtnClose.Text = "Cerrar"
        Me.BtnClose.UseVisualStyleBackColor = True
        '
        'LblTitle
        '
        Me.LblTitle.AutoSize = True
        Me.LblTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTitle.Location = New System.Drawing.Point(7, 5)
        Me.LblTitle.Name = "LblTitle"
        Me.LblTitle.Size = New System.Drawing.Size(43, 20)
        Me.LblTitle.TabIndex = 1
        Me.LblTitle.Text = "Title"
        '
        'GrpInventory
        '
        Me.GrpInventory.Controls.Add(Me.TableLayoutPanel1)
        Me.GrpInventory.Location = New System.Drawing.Point(20, 33)
        Me.GrpInventory.Name = "GrpInventory"
        Me.GrpInventory.Size = New System.Drawing.Size(744, 136)
        Me.GrpInventory.TabIndex = 1
        Me.GrpInventory.TabStop = False
        Me.GrpInventory.Text = "GroupBox1"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 5
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 140.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 180.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 140.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 180.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 82.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.LblCode, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TxtCode, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LblType, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.CmbType, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LblName, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TxtName, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.LblState, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TxtState, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.LblCounts, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TxtCounts, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.LblDateStart, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TxtDateStart, 3, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.LblNote, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.TxtNote, 1, 3)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(6, 19)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 5
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(722, 110)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'LblCode
        '
        Me.LblCode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblCode.Name = "LblCode"
        Me.LblCode.TabIndex = 0
        Me.LblCode.Text = "Codigo"
        Me.LblCode.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtCode
        '
        Me.TxtCode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtCode.Enabled = False
        Me.TxtCode.Name = "TxtCode"
        Me.TxtCode.TabIndex = 0
        '
        'LblType
        '
        Me.LblType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblType.Name = "LblType"
        Me.LblType.TabIndex = 0
        Me.LblType.Text = "Tipo"
        Me.LblType.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CmbType
        '
        Me.CmbType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CmbType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbType.FormattingEnabled = True
        Me.CmbType.Name = "CmbType"
        Me.CmbType.TabIndex = 1
        '
        'LblName
        '
        Me.LblName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblName.Name = "LblName"
        Me.LblName.TabIndex = 0
        Me.LblName.Text = "Nombre"
        Me.LblName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtName
        '
        Me.TxtName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtName.Name = "TxtName"
        Me.TxtName.TabIndex = 2
        '
        'LblState
        '
        Me.LblState.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblState.Name = "LblState"
        Me.LblState.TabIndex = 0
        Me.LblState.Text = "Estado"
        Me.LblState.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtState
        '
        Me.TxtState.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtState.Name = "TxtState"
        Me.TxtState.TabStop = False
        '
        'LblCounts
        '
        Me.LblCounts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblCounts.Name = "LblCounts"
        Me.LblCounts.TabIndex = 0
        Me.LblCounts.Text = "Conteos"
        Me.LblCounts.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtCounts
        '
        Me.TxtCounts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtCounts.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.TxtCounts.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.TxtCounts.Name = "TxtCounts"
        Me.TxtCounts.TabIndex = 3
        Me.TxtCounts.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'LblDateStart
        '
        Me.LblDateStart.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblDateStart.Name = "LblDateStart"
        Me.LblDateStart.TabIndex = 0
        Me.LblDateStart.Text = "Fecha inicio"
        Me.LblDateStart.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtDateStart
        '
        Me.TxtDateStart.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtDateStart.Mask = "00/00/0000"
        Me.TxtDateStart.Name = "TxtDateStart"
        Me.TxtDateStart.TabIndex = 4
        Me.TxtDateStart.ValidatingType = GetType(Date)
        '
        'LblNote
        '
        Me.LblNote.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblNote.Name = "LblNote"
        Me.LblNote.TabIndex = 0
        Me.LblNote.Text = "Nota"
        Me.LblNote.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtNote
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.TxtNote, 3)
        Me.TxtNote.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxtNote.Name = "TxtNote"
        Me.TxtNote.TabIndex = 5
        '
        'CreateEditInventoriesForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(785, 184)
        Me.Controls.Add(Me.GrpInventory)
        Me.Controls.Add(Me.Panel2)
        Me.MaximizeBox = False
        Me.Name = "CreateEditInventoriesForm"
        Me.Text = "CreateEditInventoriesForm"
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.GrpInventory.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.TxtCounts, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel2 As Panel
    Friend WithEvents BtnSave As Button
    Friend WithEvents BtnClose As Button
    Friend WithEvents LblTitle As Label
    Friend WithEvents GrpInventory As GroupBox
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents LblCode As Label
    Friend WithEvents TxtCode As TextBox
    Friend WithEvents LblType As Label
    Friend WithEvents CmbType As ComboBox
    Friend WithEvents LblName As Label
    Friend WithEvents TxtName As TextBox
    Friend WithEvents LblState As Label
    Friend WithEvents TxtState As TextBox
    Friend WithEvents LblCounts As Label
    Friend WithEvents TxtCounts As NumericUpDown
    Friend WithEvents LblDateStart As Label
    Friend WithEvents TxtDateStart As MaskedTextBox
    Friend WithEvents LblNote As Label
    Friend WithEvents TxtNote As TextBox
End Class
