<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SelectContainerDialog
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SelectContainerDialog))
        Me.AdTreeView1 = New Prinovan.ActiveDirectory.AdTreeView()
        Me.ADImages = New System.Windows.Forms.ImageList(Me.components)
        Me.OKBtn = New System.Windows.Forms.Button()
        Me.CancelBtn = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.StatusLbl = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ProgBar = New System.Windows.Forms.ToolStripProgressBar()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SubChk = New System.Windows.Forms.CheckBox()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'AdTreeView1
        '
        Me.AdTreeView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AdTreeView1.AuthPassword = Nothing
        Me.AdTreeView1.AuthUsername = Nothing
        Me.AdTreeView1.ExpandGroups = False
        Me.AdTreeView1.ImageIndex = 0
        Me.AdTreeView1.ImageList = Me.ADImages
        Me.AdTreeView1.LdapPrefix = ""
        Me.AdTreeView1.LoadOnDemand = False
        Me.AdTreeView1.Location = New System.Drawing.Point(12, 35)
        Me.AdTreeView1.Name = "AdTreeView1"
        Me.AdTreeView1.SelectedImageIndex = 0
        Me.AdTreeView1.SelectedNode = Nothing
        Me.AdTreeView1.ShowContainersAndOUsOnly = False
        Me.AdTreeView1.Size = New System.Drawing.Size(404, 281)
        Me.AdTreeView1.TabIndex = 0
        '
        'ADImages
        '
        Me.ADImages.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ADImages.ImageSize = New System.Drawing.Size(16, 16)
        Me.ADImages.TransparentColor = System.Drawing.Color.Transparent
        '
        'OKBtn
        '
        Me.OKBtn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OKBtn.Location = New System.Drawing.Point(260, 323)
        Me.OKBtn.Name = "OKBtn"
        Me.OKBtn.Size = New System.Drawing.Size(75, 23)
        Me.OKBtn.TabIndex = 2
        Me.OKBtn.Text = "OK"
        Me.OKBtn.UseVisualStyleBackColor = True
        '
        'CancelBtn
        '
        Me.CancelBtn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CancelBtn.Location = New System.Drawing.Point(341, 323)
        Me.CancelBtn.Name = "CancelBtn"
        Me.CancelBtn.Size = New System.Drawing.Size(75, 23)
        Me.CancelBtn.TabIndex = 3
        Me.CancelBtn.Text = "Cancel"
        Me.CancelBtn.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusLbl, Me.ProgBar})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 357)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(428, 22)
        Me.StatusStrip1.TabIndex = 3
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'StatusLbl
        '
        Me.StatusLbl.Name = "StatusLbl"
        Me.StatusLbl.Size = New System.Drawing.Size(103, 17)
        Me.StatusLbl.Text = "Loading domain..."
        '
        'ProgBar
        '
        Me.ProgBar.MarqueeAnimationSpeed = 60
        Me.ProgBar.Name = "ProgBar"
        Me.ProgBar.Size = New System.Drawing.Size(150, 16)
        Me.ProgBar.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(380, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Select the container or OU that contains the computers you would like to import"
        '
        'SubChk
        '
        Me.SubChk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.SubChk.AutoSize = True
        Me.SubChk.Location = New System.Drawing.Point(12, 327)
        Me.SubChk.Name = "SubChk"
        Me.SubChk.Size = New System.Drawing.Size(196, 17)
        Me.SubChk.TabIndex = 1
        Me.SubChk.Text = "Include computers in sub containers"
        Me.SubChk.UseVisualStyleBackColor = True
        '
        'SelectContainerDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(428, 379)
        Me.Controls.Add(Me.SubChk)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.CancelBtn)
        Me.Controls.Add(Me.OKBtn)
        Me.Controls.Add(Me.AdTreeView1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "SelectContainerDialog"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Select Container or OU"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents AdTreeView1 As Prinovan.ActiveDirectory.AdTreeView
    Friend WithEvents OKBtn As System.Windows.Forms.Button
    Friend WithEvents CancelBtn As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ProgBar As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ADImages As System.Windows.Forms.ImageList
    Friend WithEvents SubChk As System.Windows.Forms.CheckBox
    Friend WithEvents StatusLbl As System.Windows.Forms.ToolStripStatusLabel
End Class
