<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.ResultsDGV = New System.Windows.Forms.DataGridView()
        Me.ComputerNameCol = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ErrorCol = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SoftwareNameCol = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SoftwareVersionCol = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ProductKeyCol = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ProductIDCol = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportToFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportComputerListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AutomaticallyCheckForUpdatesOnStartupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CheckForUpdatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SendFeedbackToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VisitMyWebsiteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.StatusLbl = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ProgBar = New System.Windows.Forms.ToolStripProgressBar()
        Me.AddBtn = New System.Windows.Forms.Button()
        Me.RemoveBtn = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComputersListBox = New System.Windows.Forms.ListBox()
        Me.ComputerNameBox = New System.Windows.Forms.TextBox()
        Me.ImportBtn = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TargetGrp = New System.Windows.Forms.GroupBox()
        Me.ImportFromADBtn = New System.Windows.Forms.Button()
        Me.ClearBtn = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.WindowsProdKeyChk = New System.Windows.Forms.CheckBox()
        Me.SettingsGrp = New System.Windows.Forms.GroupBox()
        Me.WindowsProductIdChk = New System.Windows.Forms.CheckBox()
        Me.OfficeChk = New System.Windows.Forms.CheckBox()
        Me.PingChk = New System.Windows.Forms.CheckBox()
        Me.AuditBtn = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ExportBtn = New System.Windows.Forms.Button()
        CType(Me.ResultsDGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.TargetGrp.SuspendLayout()
        Me.SettingsGrp.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ResultsDGV
        '
        Me.ResultsDGV.AllowUserToAddRows = False
        Me.ResultsDGV.AllowUserToDeleteRows = False
        Me.ResultsDGV.AllowUserToOrderColumns = True
        Me.ResultsDGV.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ResultsDGV.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.ResultsDGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ResultsDGV.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ComputerNameCol, Me.ErrorCol, Me.SoftwareNameCol, Me.SoftwareVersionCol, Me.ProductKeyCol, Me.ProductIDCol})
        Me.ResultsDGV.Location = New System.Drawing.Point(12, 316)
        Me.ResultsDGV.Name = "ResultsDGV"
        Me.ResultsDGV.ReadOnly = True
        Me.ResultsDGV.RowHeadersVisible = False
        Me.ResultsDGV.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.ResultsDGV.Size = New System.Drawing.Size(843, 253)
        Me.ResultsDGV.TabIndex = 4
        '
        'ComputerNameCol
        '
        Me.ComputerNameCol.FillWeight = 60.0!
        Me.ComputerNameCol.HeaderText = "Computer Name"
        Me.ComputerNameCol.Name = "ComputerNameCol"
        Me.ComputerNameCol.ReadOnly = True
        '
        'ErrorCol
        '
        Me.ErrorCol.FillWeight = 45.0!
        Me.ErrorCol.HeaderText = "Audit Status"
        Me.ErrorCol.Name = "ErrorCol"
        Me.ErrorCol.ReadOnly = True
        '
        'SoftwareNameCol
        '
        Me.SoftwareNameCol.FillWeight = 90.0!
        Me.SoftwareNameCol.HeaderText = "Software Name"
        Me.SoftwareNameCol.Name = "SoftwareNameCol"
        Me.SoftwareNameCol.ReadOnly = True
        '
        'SoftwareVersionCol
        '
        Me.SoftwareVersionCol.FillWeight = 60.0!
        Me.SoftwareVersionCol.HeaderText = "Software Version"
        Me.SoftwareVersionCol.Name = "SoftwareVersionCol"
        Me.SoftwareVersionCol.ReadOnly = True
        '
        'ProductKeyCol
        '
        Me.ProductKeyCol.FillWeight = 80.0!
        Me.ProductKeyCol.HeaderText = "Product Key"
        Me.ProductKeyCol.Name = "ProductKeyCol"
        Me.ProductKeyCol.ReadOnly = True
        '
        'ProductIDCol
        '
        Me.ProductIDCol.FillWeight = 60.0!
        Me.ProductIDCol.HeaderText = "Product ID"
        Me.ProductIDCol.Name = "ProductIDCol"
        Me.ProductIDCol.ReadOnly = True
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(867, 24)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExportToFileToolStripMenuItem, Me.ImportComputerListToolStripMenuItem, Me.ToolStripSeparator1, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'ExportToFileToolStripMenuItem
        '
        Me.ExportToFileToolStripMenuItem.Image = My.Resources.Resources.document_next_16
        Me.ExportToFileToolStripMenuItem.Name = "ExportToFileToolStripMenuItem"
        Me.ExportToFileToolStripMenuItem.Size = New System.Drawing.Size(197, 22)
        Me.ExportToFileToolStripMenuItem.Text = "Export To File..."
        '
        'ImportComputerListToolStripMenuItem
        '
        Me.ImportComputerListToolStripMenuItem.Image = My.Resources.Resources.monitor_add_16
        Me.ImportComputerListToolStripMenuItem.Name = "ImportComputerListToolStripMenuItem"
        Me.ImportComputerListToolStripMenuItem.Size = New System.Drawing.Size(197, 22)
        Me.ImportComputerListToolStripMenuItem.Text = "Import Computer List..."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(194, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(197, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AutomaticallyCheckForUpdatesOnStartupToolStripMenuItem, Me.CheckForUpdatesToolStripMenuItem, Me.SendFeedbackToolStripMenuItem, Me.VisitMyWebsiteToolStripMenuItem, Me.ToolStripSeparator2, Me.AboutToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'AutomaticallyCheckForUpdatesOnStartupToolStripMenuItem
        '
        Me.AutomaticallyCheckForUpdatesOnStartupToolStripMenuItem.Name = "AutomaticallyCheckForUpdatesOnStartupToolStripMenuItem"
        Me.AutomaticallyCheckForUpdatesOnStartupToolStripMenuItem.Size = New System.Drawing.Size(310, 22)
        Me.AutomaticallyCheckForUpdatesOnStartupToolStripMenuItem.Text = "Automatically Check For Updates On Startup"
        '
        'CheckForUpdatesToolStripMenuItem
        '
        Me.CheckForUpdatesToolStripMenuItem.Name = "CheckForUpdatesToolStripMenuItem"
        Me.CheckForUpdatesToolStripMenuItem.Size = New System.Drawing.Size(310, 22)
        Me.CheckForUpdatesToolStripMenuItem.Text = "Check For Updates"
        '
        'SendFeedbackToolStripMenuItem
        '
        Me.SendFeedbackToolStripMenuItem.Image = My.Resources.Resources.mail_16
        Me.SendFeedbackToolStripMenuItem.Name = "SendFeedbackToolStripMenuItem"
        Me.SendFeedbackToolStripMenuItem.Size = New System.Drawing.Size(310, 22)
        Me.SendFeedbackToolStripMenuItem.Text = "Send Feedback"
        '
        'VisitMyWebsiteToolStripMenuItem
        '
        Me.VisitMyWebsiteToolStripMenuItem.Image = My.Resources.Resources.world_next_16
        Me.VisitMyWebsiteToolStripMenuItem.Name = "VisitMyWebsiteToolStripMenuItem"
        Me.VisitMyWebsiteToolStripMenuItem.Size = New System.Drawing.Size(310, 22)
        Me.VisitMyWebsiteToolStripMenuItem.Text = "Visit My Website"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(307, 6)
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(310, 22)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusLbl, Me.ProgBar})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 582)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(867, 22)
        Me.StatusStrip1.TabIndex = 2
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'StatusLbl
        '
        Me.StatusLbl.Name = "StatusLbl"
        Me.StatusLbl.Size = New System.Drawing.Size(39, 17)
        Me.StatusLbl.Text = "Ready"
        '
        'ProgBar
        '
        Me.ProgBar.MarqueeAnimationSpeed = 60
        Me.ProgBar.Name = "ProgBar"
        Me.ProgBar.Size = New System.Drawing.Size(260, 16)
        Me.ProgBar.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.ProgBar.Visible = False
        '
        'AddBtn
        '
        Me.AddBtn.Location = New System.Drawing.Point(268, 23)
        Me.AddBtn.Name = "AddBtn"
        Me.AddBtn.Size = New System.Drawing.Size(75, 23)
        Me.AddBtn.TabIndex = 1
        Me.AddBtn.Text = "Add"
        Me.AddBtn.UseVisualStyleBackColor = True
        '
        'RemoveBtn
        '
        Me.RemoveBtn.Location = New System.Drawing.Point(268, 52)
        Me.RemoveBtn.Name = "RemoveBtn"
        Me.RemoveBtn.Size = New System.Drawing.Size(75, 23)
        Me.RemoveBtn.TabIndex = 4
        Me.RemoveBtn.Text = "Remove"
        Me.RemoveBtn.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(14, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Computer:"
        '
        'ComputersListBox
        '
        Me.ComputersListBox.FormattingEnabled = True
        Me.ComputersListBox.Location = New System.Drawing.Point(75, 52)
        Me.ComputersListBox.Name = "ComputersListBox"
        Me.ComputersListBox.Size = New System.Drawing.Size(187, 82)
        Me.ComputersListBox.Sorted = True
        Me.ComputersListBox.TabIndex = 3
        '
        'ComputerNameBox
        '
        Me.ComputerNameBox.Location = New System.Drawing.Point(75, 25)
        Me.ComputerNameBox.Name = "ComputerNameBox"
        Me.ComputerNameBox.Size = New System.Drawing.Size(187, 20)
        Me.ComputerNameBox.TabIndex = 0
        '
        'ImportBtn
        '
        Me.ImportBtn.Location = New System.Drawing.Point(355, 22)
        Me.ImportBtn.Name = "ImportBtn"
        Me.ImportBtn.Size = New System.Drawing.Size(102, 23)
        Me.ImportBtn.TabIndex = 2
        Me.ImportBtn.Text = "Import From File"
        Me.ImportBtn.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(68, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(589, 28)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = resources.GetString("Label2.Text")
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 77)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(843, 8)
        Me.GroupBox1.TabIndex = 13
        Me.GroupBox1.TabStop = False
        '
        'TargetGrp
        '
        Me.TargetGrp.Controls.Add(Me.ImportFromADBtn)
        Me.TargetGrp.Controls.Add(Me.ClearBtn)
        Me.TargetGrp.Controls.Add(Me.ComputerNameBox)
        Me.TargetGrp.Controls.Add(Me.AddBtn)
        Me.TargetGrp.Controls.Add(Me.RemoveBtn)
        Me.TargetGrp.Controls.Add(Me.Label1)
        Me.TargetGrp.Controls.Add(Me.ComputersListBox)
        Me.TargetGrp.Controls.Add(Me.ImportBtn)
        Me.TargetGrp.Location = New System.Drawing.Point(12, 97)
        Me.TargetGrp.Name = "TargetGrp"
        Me.TargetGrp.Size = New System.Drawing.Size(468, 151)
        Me.TargetGrp.TabIndex = 0
        Me.TargetGrp.TabStop = False
        Me.TargetGrp.Text = "Target Computers"
        '
        'ImportFromADBtn
        '
        Me.ImportFromADBtn.Location = New System.Drawing.Point(355, 52)
        Me.ImportFromADBtn.Name = "ImportFromADBtn"
        Me.ImportFromADBtn.Size = New System.Drawing.Size(102, 23)
        Me.ImportFromADBtn.TabIndex = 5
        Me.ImportFromADBtn.Text = "Import From AD"
        Me.ImportFromADBtn.UseVisualStyleBackColor = True
        '
        'ClearBtn
        '
        Me.ClearBtn.Location = New System.Drawing.Point(268, 111)
        Me.ClearBtn.Name = "ClearBtn"
        Me.ClearBtn.Size = New System.Drawing.Size(75, 23)
        Me.ClearBtn.TabIndex = 6
        Me.ClearBtn.Text = "Clear"
        Me.ClearBtn.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 297)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(843, 8)
        Me.GroupBox3.TabIndex = 13
        Me.GroupBox3.TabStop = False
        '
        'WindowsProdKeyChk
        '
        Me.WindowsProdKeyChk.AutoSize = True
        Me.WindowsProdKeyChk.Checked = True
        Me.WindowsProdKeyChk.CheckState = System.Windows.Forms.CheckState.Checked
        Me.WindowsProdKeyChk.Location = New System.Drawing.Point(16, 46)
        Me.WindowsProdKeyChk.Name = "WindowsProdKeyChk"
        Me.WindowsProdKeyChk.Size = New System.Drawing.Size(149, 17)
        Me.WindowsProdKeyChk.TabIndex = 1
        Me.WindowsProdKeyChk.Text = "Get Windows product key"
        Me.WindowsProdKeyChk.UseVisualStyleBackColor = True
        '
        'SettingsGrp
        '
        Me.SettingsGrp.Controls.Add(Me.WindowsProductIdChk)
        Me.SettingsGrp.Controls.Add(Me.OfficeChk)
        Me.SettingsGrp.Controls.Add(Me.PingChk)
        Me.SettingsGrp.Controls.Add(Me.WindowsProdKeyChk)
        Me.SettingsGrp.Location = New System.Drawing.Point(498, 97)
        Me.SettingsGrp.Name = "SettingsGrp"
        Me.SettingsGrp.Size = New System.Drawing.Size(275, 125)
        Me.SettingsGrp.TabIndex = 1
        Me.SettingsGrp.TabStop = False
        Me.SettingsGrp.Text = "Audit Settings"
        '
        'WindowsProductIdChk
        '
        Me.WindowsProductIdChk.AutoSize = True
        Me.WindowsProductIdChk.Checked = True
        Me.WindowsProductIdChk.CheckState = System.Windows.Forms.CheckState.Checked
        Me.WindowsProductIdChk.Location = New System.Drawing.Point(16, 23)
        Me.WindowsProductIdChk.Name = "WindowsProductIdChk"
        Me.WindowsProductIdChk.Size = New System.Drawing.Size(143, 17)
        Me.WindowsProductIdChk.TabIndex = 0
        Me.WindowsProductIdChk.Text = "Get Windows product ID"
        Me.WindowsProductIdChk.UseVisualStyleBackColor = True
        '
        'OfficeChk
        '
        Me.OfficeChk.AutoSize = True
        Me.OfficeChk.Location = New System.Drawing.Point(16, 69)
        Me.OfficeChk.Name = "OfficeChk"
        Me.OfficeChk.Size = New System.Drawing.Size(229, 17)
        Me.OfficeChk.TabIndex = 2
        Me.OfficeChk.Text = "Get Office (2003/2007/2010) product keys"
        Me.OfficeChk.UseVisualStyleBackColor = True
        '
        'PingChk
        '
        Me.PingChk.AutoSize = True
        Me.PingChk.Checked = True
        Me.PingChk.CheckState = System.Windows.Forms.CheckState.Checked
        Me.PingChk.Location = New System.Drawing.Point(16, 92)
        Me.PingChk.Name = "PingChk"
        Me.PingChk.Size = New System.Drawing.Size(247, 17)
        Me.PingChk.TabIndex = 3
        Me.PingChk.Text = "Only attempt audit if computer responds to ping"
        Me.PingChk.UseVisualStyleBackColor = True
        '
        'AuditBtn
        '
        Me.AuditBtn.Image = My.Resources.Resources.monitor_next_16
        Me.AuditBtn.Location = New System.Drawing.Point(12, 265)
        Me.AuditBtn.Name = "AuditBtn"
        Me.AuditBtn.Size = New System.Drawing.Size(96, 28)
        Me.AuditBtn.TabIndex = 2
        Me.AuditBtn.Text = "Audit Now"
        Me.AuditBtn.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.AuditBtn.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.software_48
        Me.PictureBox1.Location = New System.Drawing.Point(12, 30)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 14
        Me.PictureBox1.TabStop = False
        '
        'ExportBtn
        '
        Me.ExportBtn.Image = My.Resources.Resources.document_next_16
        Me.ExportBtn.Location = New System.Drawing.Point(114, 265)
        Me.ExportBtn.Name = "ExportBtn"
        Me.ExportBtn.Size = New System.Drawing.Size(144, 28)
        Me.ExportBtn.TabIndex = 3
        Me.ExportBtn.Text = "Export Results To File"
        Me.ExportBtn.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ExportBtn.UseVisualStyleBackColor = True
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(867, 604)
        Me.Controls.Add(Me.SettingsGrp)
        Me.Controls.Add(Me.TargetGrp)
        Me.Controls.Add(Me.AuditBtn)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ExportBtn)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ResultsDGV)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MinimumSize = New System.Drawing.Size(780, 600)
        Me.Name = "MainForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Fast Software Audit - softwarevendor.example"
        CType(Me.ResultsDGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.TargetGrp.ResumeLayout(False)
        Me.TargetGrp.PerformLayout()
        Me.SettingsGrp.ResumeLayout(False)
        Me.SettingsGrp.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ResultsDGV As System.Windows.Forms.DataGridView
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents StatusLbl As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ProgBar As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportBtn As System.Windows.Forms.Button
    Friend WithEvents ExportToFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportComputerListToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AddBtn As System.Windows.Forms.Button
    Friend WithEvents RemoveBtn As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ComputersListBox As System.Windows.Forms.ListBox
    Friend WithEvents ComputerNameBox As System.Windows.Forms.TextBox
    Friend WithEvents ImportBtn As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents AuditBtn As System.Windows.Forms.Button
    Friend WithEvents TargetGrp As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents WindowsProdKeyChk As System.Windows.Forms.CheckBox
    Friend WithEvents SettingsGrp As System.Windows.Forms.GroupBox
    Friend WithEvents PingChk As System.Windows.Forms.CheckBox
    Friend WithEvents ClearBtn As System.Windows.Forms.Button
    Friend WithEvents OfficeChk As System.Windows.Forms.CheckBox
    Friend WithEvents VisitMyWebsiteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CheckForUpdatesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AutomaticallyCheckForUpdatesOnStartupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SendFeedbackToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WindowsProductIdChk As System.Windows.Forms.CheckBox
    Friend WithEvents ComputerNameCol As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ErrorCol As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SoftwareNameCol As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SoftwareVersionCol As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ProductKeyCol As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ProductIDCol As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ImportFromADBtn As System.Windows.Forms.Button

End Class
