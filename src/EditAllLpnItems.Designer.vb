<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EditAllLpnItems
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
        Me.TabMateriales = New System.Windows.Forms.TabPage
        Me.CmbQualityState = New System.Windows.Forms.ComboBox
        Me.LblQualityState = New System.Windows.Forms.Label
        Me.TxtUnidades = New System.Windows.Forms.TextBox
        Me.TxtSku = New System.Windows.Forms.TextBox
        Me.TxtLpn = New System.Windows.Forms.TextBox
        Me.LblDescription = New System.Windows.Forms.Label
        Me.LblLpn = New System.Windows.Forms.Label
        Me.LblSku = New System.Windows.Forms.Label
        Me.Tab = New System.Windows.Forms.TabControl
        Me.Panel2.SuspendLayout()
        Me.TabMateriales.SuspendLayout()
        Me.Tab.SuspendLayout()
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
        Me.BtnSave.Location = New System.Drawing.Point(526, 0)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Size = New System.Drawing.Size(63, 26)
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
        'TabMateriales
        '
        Me.TabMateriales.Controls.Add(Me.CmbQualityState)
        Me.TabMateriales.Controls.Add(Me.LblQualityState)
        Me.TabMateriales.Controls.Add(Me.TxtUnidades)
        Me.TabMateriales.Controls.Add(Me.TxtSku)
        Me.TabMateriales.Controls.Add(Me.TxtLpn)
        Me.TabMateriales.Controls.Add(Me.LblDescription)
        Me.TabMateriales.Controls.Add(Me.LblLpn)
        Me.TabMateriales.Controls.Add(Me.LblSku)
        Me.TabMateriales.Location = New System.Drawing.Point(4, 22)
        Me.TabMateriales.Name = "TabMateriales"
        Me.TabMateriales.Padding = New System.Windows.Forms.Padding(3)
        Me.TabMateriales.Size = New System.Drawing.Size(584, 266)
        Me.TabMateriales.TabIndex = 0
        Me.TabMateriales.Text = "TabPage1dfd"
        Me.TabMateriales.UseVisualStyleBackColor = True
        '
        'CmbQualityState
        '
        Me.CmbQualityState.FormattingEnabled = True
        Me.CmbQualityState.Location = New System.Drawing.Point(100, 103)
        Me.CmbQualityState.Name = "CmbQualityState"
        Me.CmbQualityState.Size = New System.Drawing.Size(168, 21)
        Me.CmbQualityState.TabIndex = 43
        '
        'LblQualityState
        '
        Me.LblQualityState.AutoSize = True
        Me.LblQualityState.Location = New System.Drawing.Point(8, 106)
        Me.LblQualityState.Name = "LblQualityState"
        Me.LblQualityState.Size = New System.Drawing.Size(82, 13)
        Me.LblQualityState.TabIndex = 42
        Me.LblQualityState.Text = "Estados calidad"
        '
        'TxtUnidades
        '
        Me.TxtUnidades.Location = New System.Drawing.Point(100, 75)
        Me.TxtUnidades.Name = "TxtUnidades"
        Me.TxtUnidades.Size = New System.Drawing.Size(168, 20)
        Me.TxtUnidades.TabIndex = 28
        '
        'TxtSku
        '
        Me.TxtSku.Location = New System.Drawing.Point(100, 19)
        Me.TxtSku.Name = "TxtSku"
        Me.TxtSku.Size = New System.Drawing.Size(168, 20)
        Me.TxtSku.TabIndex = 23
        '
        'TxtLpn
        '
        Me.TxtLpn.Location = New System.Drawing.Point(100, 47)
        Me.TxtLpn.Name = "TxtLpn"
        Me.TxtLpn.Size = New System.Drawing.Size(168, 20)
        Me.TxtLpn.TabIndex = 25
        '
        'LblDescription
        '
        Me.LblDescription.AutoSize = True
        Me.LblDescription.Location = New System.Drawing.Point(38, 78)
        Me.LblDescription.Name = "LblDescription"
        Me.LblDescription.Size = New System.Drawing.Size(52, 13)
        Me.LblDescription.TabIndex = 27
        Me.LblDescription.Text = "Unidades"
        '
        'LblLpn
        '
        Me.LblLpn.AutoSize = True
        Me.LblLpn.Location = New System.Drawing.Point(64, 22)
        Me.LblLpn.Name = "LblLpn"
        Me.LblLpn.Size = New System.Drawing.Size(26, 13)
        Me.LblLpn.TabIndex = 22
        Me.LblLpn.Text = "Sku"
        '
        'LblSku
        '
        Me.LblSku.AutoSize = True
        Me.LblSku.Location = New System.Drawing.Point(65, 50)
        Me.LblSku.Name = "LblSku"
        Me.LblSku.Size = New System.Drawing.Size(25, 13)
        Me.LblSku.TabIndex = 21
        Me.LblSku.Text = "Lpn"
        '
        'Tab
        '
        Me.Tab.Controls.Add(Me.TabMateriales)
        Me.Tab.Location = New System.Drawing.Point(12, 50)
        Me.Tab.Name = "Tab"
        Me.Tab.SelectedIndex = 0
        Me.Tab.Size = New System.Drawing.Size(592, 292)
        Me.Tab.TabIndex = 29
        '
        'EditAllLpnItems
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(648, 365)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Tab)
        Me.Name = "EditAllLpnItems"
        Me.Text = "EditAllLpnItems"
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.TabMateriales.ResumeLayout(False)
        Me.TabMateriales.PerformLayout()
        Me.Tab.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents BtnSave As System.Windows.Forms.Button
    Friend WithEvents BtnClose As System.Windows.Forms.Button
    Friend WithEvents LblTitle As System.Windows.Forms.Label
    Friend WithEvents TabMateriales As System.Windows.Forms.TabPage
    Friend WithEvents CmbQualityState As System.Windows.Forms.ComboBox
    Friend WithEvents LblQualityState As System.Windows.Forms.Label
    Friend WithEvents TxtUnidades As System.Windows.Forms.TextBox
    Friend WithEvents TxtSku As System.Windows.Forms.TextBox
    Friend WithEvents TxtLpn As System.Windows.Forms.TextBox
    Friend WithEvents LblDescription As System.Windows.Forms.Label
    Friend WithEvents LblLpn As System.Windows.Forms.Label
    Friend WithEvents LblSku As System.Windows.Forms.Label
    Friend WithEvents Tab As System.Windows.Forms.TabControl
End Class
