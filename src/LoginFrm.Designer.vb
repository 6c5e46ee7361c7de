<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LoginFrm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LoginFrm))
        Me.LblOwner = New System.Windows.Forms.Label()
        Me.CmbOwners = New System.Windows.Forms.ComboBox()
        Me.LblDepot = New System.Windows.Forms.Label()
        Me.CmbDepots = New System.Windows.Forms.ComboBox()
        Me.LblPlant = New System.Windows.Forms.Label()
        Me.LblCity = New System.Windows.Forms.Label()
        Me.CmbPlants = New System.Windows.Forms.ComboBox()
        Me.CmbCities = New System.Windows.Forms.ComboBox()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.BtnLogin = New System.Windows.Forms.Button()
        Me.PasswordTextBox = New System.Windows.Forms.TextBox()
        Me.UsernameTextBox = New System.Windows.Forms.TextBox()
        Me.LblPassword = New System.Windows.Forms.Label()
        Me.LblUsername = New System.Windows.Forms.Label()
        Me.TxtId = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.LblTitle = New System.Windows.Forms.Label()
        Me.LblVersion = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.BuscarActualizacionesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'LblOwner
        '
        Me.LblOwner.Location = New System.Drawing.Point(6, 197)
        Me.LblOwner.Name = "LblOwner"
        Me.LblOwner.Size = New System.Drawing.Size(116, 18)
        Me.LblOwner.TabIndex = 28
        Me.LblOwner.Text = "OWNER"
        Me.LblOwner.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CmbOwners
        '
        Me.CmbOwners.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CmbOwners.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbOwners.FormattingEnabled = True
        Me.CmbOwners.Location = New System.Drawing.Point(129, 194)
        Me.CmbOwners.Name = "CmbOwners"
        Me.CmbOwners.Size = New System.Drawing.Size(264, 21)
        Me.CmbOwners.TabIndex = 22
        '
        'LblDepot
        '
        Me.LblDepot.Location = New System.Drawing.Point(6, 170)
        Me.LblDepot.Name = "LblDepot"
        Me.LblDepot.Size = New System.Drawing.Size(117, 18)
        Me.LblDepot.TabIndex = 27
        Me.LblDepot.Text = "DEPOT"
        Me.LblDepot.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CmbDepots
        '
        Me.CmbDepots.FormattingEnabled = True
        Me.CmbDepots.Location = New System.Drawing.Point(129, 167)
        Me.CmbDepots.Name = "CmbDepots"
        Me.CmbDepots.Size = New System.Drawing.Size(264, 21)
        Me.CmbDepots.TabIndex = 21
        '
        'LblPlant
        '
        Me.LblPlant.Location = New System.Drawing.Point(6, 143)
        Me.LblPlant.Name = "LblPlant"
        Me.LblPlant.Size = New System.Drawing.Size(117, 18)
        Me.LblPlant.TabIndex = 24
        Me.LblPlant.Text = "PLANT"
        Me.LblPlant.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblCity
        '
        Me.LblCity.Location = New System.Drawing.Point(6, 116)
        Me.LblCity.Name = "LblCity"
        Me.LblCity.Size = New System.Drawing.Size(117, 18)
        Me.LblCity.TabIndex = 23
        Me.LblCity.Text = "CITY"
        Me.LblCity.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CmbPlants
        '
        Me.CmbPlants.FormattingEnabled = True
        Me.CmbPlants.Location = New System.Drawing.Point(129, 140)
        Me.CmbPlants.Name = "CmbPlants"
        Me.CmbPlants.Size = New System.Drawing.Size(264, 21)
        Me.CmbPlants.TabIndex = 20
        '
        'CmbCities
        '
        Me.CmbCities.FormattingEnabled = True
        Me.CmbCities.Location = New System.Drawing.Point(129, 113)
        Me.CmbCities.Name = "CmbCities"
        Me.CmbCities.Size = New System.Drawing.Size(264, 21)
        Me.CmbCities.TabIndex = 18
        '
        'BtnExit
        '
        Me.BtnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnExit.Location = New System.Drawing.Point(299, 221)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Size = New System.Drawing.Size(94, 23)
        Me.BtnExit.TabIndex = 26
        Me.BtnExit.Text = "EXIT"
        '
        'BtnLogin
        '
        Me.BtnLogin.Location = New System.Drawing.Point(200, 221)
        Me.BtnLogin.Name = "BtnLogin"
        Me.BtnLogin.Size = New System.Drawing.Size(93, 23)
        Me.BtnLogin.TabIndex = 25
        Me.BtnLogin.Text = "LOGIN"
        '
        'PasswordTextBox
        '
        Me.PasswordTextBox.Location = New System.Drawing.Point(129, 87)
        Me.PasswordTextBox.Name = "PasswordTextBox"
        Me.PasswordTextBox.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.PasswordTextBox.Size = New System.Drawing.Size(128, 20)
        Me.PasswordTextBox.TabIndex = 17
        Me.PasswordTextBox.Text = ""
        '
        'UsernameTextBox
        '
        Me.UsernameTextBox.Location = New System.Drawing.Point(129, 61)
        Me.UsernameTextBox.Name = "UsernameTextBox"
        Me.UsernameTextBox.Size = New System.Drawing.Size(128, 20)
        Me.UsernameTextBox.TabIndex = 14
        Me.UsernameTextBox.Text = ""
        '
        'LblPassword
        '
        Me.LblPassword.Location = New System.Drawing.Point(6, 90)
        Me.LblPassword.Name = "LblPassword"
        Me.LblPassword.Size = New System.Drawing.Size(117, 17)
        Me.LblPassword.TabIndex = 19
        Me.LblPassword.Text = "PASSWORD"
        Me.LblPassword.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblUsername
        '
        Me.LblUsername.Location = New System.Drawing.Point(3, 64)
        Me.LblUsername.Name = "LblUsername"
        Me.LblUsername.Size = New System.Drawing.Size(119, 17)
        Me.LblUsername.TabIndex = 15
        Me.LblUsername.Text = "USER"
        Me.LblUsername.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtId
        '
        Me.TxtId.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TxtId.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TxtId.ForeColor = System.Drawing.Color.DarkKhaki
        Me.TxtId.Location = New System.Drawing.Point(0, 270)
        Me.TxtId.Name = "TxtId"
        Me.TxtId.Size = New System.Drawing.Size(403, 13)
        Me.TxtId.TabIndex = 32
        Me.TxtId.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.LightSlateGray
        Me.Panel1.Controls.Add(Me.LblTitle)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(403, 50)
        Me.Panel1.TabIndex = 33
        '
        'LblTitle
        '
        Me.LblTitle.AutoSize = True
        Me.LblTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTitle.ForeColor = System.Drawing.Color.White
        Me.LblTitle.Location = New System.Drawing.Point(13, 19)
        Me.LblTitle.Name = "LblTitle"
        Me.LblTitle.Size = New System.Drawing.Size(75, 24)
        Me.LblTitle.TabIndex = 0
        Me.LblTitle.Text = "Sing In"
        '
        'LblVersion
        '
        Me.LblVersion.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LblVersion.BackColor = System.Drawing.Color.Transparent
        Me.LblVersion.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblVersion.ForeColor = System.Drawing.Color.LightSlateGray
        Me.LblVersion.Location = New System.Drawing.Point(129, 252)
        Me.LblVersion.Name = "LblVersion"
        Me.LblVersion.Size = New System.Drawing.Size(264, 15)
        Me.LblVersion.TabIndex = 35
        Me.LblVersion.Text = "Versión {0}.{1:00}"
        Me.LblVersion.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripDropDownButton1})
        Me.ToolStrip1.Location = New System.Drawing.Point(6, 242)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(41, 25)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BuscarActualizacionesToolStripMenuItem})
        Me.ToolStripDropDownButton1.Image = CType(resources.GetObject("ToolStripDropDownButton1.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.Size = New System.Drawing.Size(29, 22)
        Me.ToolStripDropDownButton1.Text = "ToolStripDropDownButton1"
        '
        'BuscarActualizacionesToolStripMenuItem
        '
        Me.BuscarActualizacionesToolStripMenuItem.Name = "BuscarActualizacionesToolStripMenuItem"
        Me.BuscarActualizacionesToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.BuscarActualizacionesToolStripMenuItem.Text = "Buscar Actualizaciones"
        '
        'LoginFrm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(403, 291)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.LblVersion)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.TxtId)
        Me.Controls.Add(Me.LblOwner)
        Me.Controls.Add(Me.CmbOwners)
        Me.Controls.Add(Me.LblDepot)
        Me.Controls.Add(Me.CmbDepots)
        Me.Controls.Add(Me.LblPlant)
        Me.Controls.Add(Me.LblCity)
        Me.Controls.Add(Me.CmbPlants)
        Me.Controls.Add(Me.CmbCities)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.BtnLogin)
        Me.Controls.Add(Me.PasswordTextBox)
        Me.Controls.Add(Me.UsernameTextBox)
        Me.Controls.Add(Me.LblPassword)
        Me.Controls.Add(Me.LblUsername)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "LoginFrm"
        Me.Padding = New System.Windows.Forms.Padding(0, 0, 0, 8)
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "AppName"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LblOwner As System.Windows.Forms.Label
    Friend WithEvents CmbOwners As System.Windows.Forms.ComboBox
    Friend WithEvents LblDepot As System.Windows.Forms.Label
    Friend WithEvents CmbDepots As System.Windows.Forms.ComboBox
    Friend WithEvents LblPlant As System.Windows.Forms.Label
    Friend WithEvents LblCity As System.Windows.Forms.Label
    Friend WithEvents CmbPlants As System.Windows.Forms.ComboBox
    Friend WithEvents CmbCities As System.Windows.Forms.ComboBox
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents BtnLogin As System.Windows.Forms.Button
    Friend WithEvents PasswordTextBox As System.Windows.Forms.TextBox
    Friend WithEvents UsernameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents LblPassword As System.Windows.Forms.Label
    Friend WithEvents LblUsername As System.Windows.Forms.Label
    Friend WithEvents TxtId As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents LblTitle As System.Windows.Forms.Label
    Friend WithEvents LblVersion As System.Windows.Forms.Label
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripDropDownButton1 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents BuscarActualizacionesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
