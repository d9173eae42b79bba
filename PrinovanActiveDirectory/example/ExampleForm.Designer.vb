<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ExampleForm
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.PathLbl = New System.Windows.Forms.Label()
        Me.PathTxt = New System.Windows.Forms.TextBox()
        Me.LoadBtn = New System.Windows.Forms.Button()
        Me.CancelBtn = New System.Windows.Forms.Button()
        Me.OnDemandChk = New System.Windows.Forms.CheckBox()
        Me.ContainersChk = New System.Windows.Forms.CheckBox()
        Me.GroupsChk = New System.Windows.Forms.CheckBox()
        Me.UserLbl = New System.Windows.Forms.Label()
        Me.UserTxt = New System.Windows.Forms.TextBox()
        Me.PasswordLbl = New System.Windows.Forms.Label()
        Me.PasswordTxt = New System.Windows.Forms.TextBox()
        Me.PrefixLbl = New System.Windows.Forms.Label()
        Me.PrefixTxt = New System.Windows.Forms.TextBox()
        Me.AdTreeView1 = New Prinovan.ActiveDirectory.AdTreeView()
        Me.StatusList = New System.Windows.Forms.ListBox()
        Me.SuspendLayout()
        'PathLbl, PathTxt, LoadBtn, CancelBtn
        Me.PathLbl.AutoSize = True
        Me.PathLbl.Location = New System.Drawing.Point(9, 15)
        Me.PathLbl.Text = "Path"
        Me.PathTxt.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.PathTxt.Location = New System.Drawing.Point(80, 12)
        Me.PathTxt.Size = New System.Drawing.Size(418, 20)
        Me.PathTxt.TabIndex = 0
        Me.LoadBtn.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LoadBtn.Location = New System.Drawing.Point(504, 10)
        Me.LoadBtn.Size = New System.Drawing.Size(75, 23)
        Me.LoadBtn.TabIndex = 1
        Me.LoadBtn.Text = "Load"
        Me.CancelBtn.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CancelBtn.Location = New System.Drawing.Point(585, 10)
        Me.CancelBtn.Size = New System.Drawing.Size(75, 23)
        Me.CancelBtn.TabIndex = 2
        Me.CancelBtn.Text = "Cancel"
        'OnDemandChk, ContainersChk, GroupsChk
        Me.OnDemandChk.AutoSize = True
        Me.OnDemandChk.Location = New System.Drawing.Point(12, 40)
        Me.OnDemandChk.TabIndex = 3
        Me.OnDemandChk.Text = "LoadOnDemand"
        Me.ContainersChk.AutoSize = True
        Me.ContainersChk.Location = New System.Drawing.Point(150, 40)
        Me.ContainersChk.TabIndex = 4
        Me.ContainersChk.Text = "ShowContainersAndOUsOnly"
        Me.GroupsChk.AutoSize = True
        Me.GroupsChk.Location = New System.Drawing.Point(350, 40)
        Me.GroupsChk.TabIndex = 5
        Me.GroupsChk.Text = "ExpandGroups"
        'UserLbl, UserTxt, PasswordLbl, PasswordTxt, PrefixLbl, PrefixTxt
        Me.UserLbl.AutoSize = True
        Me.UserLbl.Location = New System.Drawing.Point(9, 69)
        Me.UserLbl.Text = "Username"
        Me.UserTxt.Location = New System.Drawing.Point(80, 66)
        Me.UserTxt.Size = New System.Drawing.Size(150, 20)
        Me.UserTxt.TabIndex = 6
        Me.PasswordLbl.AutoSize = True
        Me.PasswordLbl.Location = New System.Drawing.Point(240, 69)
        Me.PasswordLbl.Text = "Password"
        Me.PasswordTxt.Location = New System.Drawing.Point(300, 66)
        Me.PasswordTxt.PasswordChar = "*"c
        Me.PasswordTxt.Size = New System.Drawing.Size(110, 20)
        Me.PasswordTxt.TabIndex = 7
        Me.PrefixLbl.AutoSize = True
        Me.PrefixLbl.Location = New System.Drawing.Point(420, 69)
        Me.PrefixLbl.Text = "LDAP prefix"
        Me.PrefixTxt.Location = New System.Drawing.Point(500, 66)
        Me.PrefixTxt.Size = New System.Drawing.Size(160, 20)
        Me.PrefixTxt.TabIndex = 8
        'AdTreeView1
        Me.AdTreeView1.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.AdTreeView1.Location = New System.Drawing.Point(12, 96)
        Me.AdTreeView1.Name = "AdTreeView1"
        Me.AdTreeView1.Size = New System.Drawing.Size(648, 300)
        Me.AdTreeView1.TabIndex = 9
        'StatusList
        Me.StatusList.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.StatusList.IntegralHeight = False
        Me.StatusList.Location = New System.Drawing.Point(12, 402)
        Me.StatusList.Size = New System.Drawing.Size(648, 126)
        Me.StatusList.TabIndex = 10
        'ExampleForm
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(672, 540)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.PathLbl, Me.PathTxt, Me.LoadBtn, Me.CancelBtn, _
            Me.OnDemandChk, Me.ContainersChk, Me.GroupsChk, Me.UserLbl, Me.UserTxt, Me.PasswordLbl, Me.PasswordTxt, _
            Me.PrefixLbl, Me.PrefixTxt, Me.AdTreeView1, Me.StatusList})
        Me.Name = "ExampleForm"
        Me.Text = "AdTreeView Example"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PathLbl As System.Windows.Forms.Label
    Friend WithEvents PathTxt As System.Windows.Forms.TextBox
    Friend WithEvents LoadBtn As System.Windows.Forms.Button
    Friend WithEvents CancelBtn As System.Windows.Forms.Button
    Friend WithEvents OnDemandChk As System.Windows.Forms.CheckBox
    Friend WithEvents ContainersChk As System.Windows.Forms.CheckBox
    Friend WithEvents GroupsChk As System.Windows.Forms.CheckBox
    Friend WithEvents UserLbl As System.Windows.Forms.Label
    Friend WithEvents UserTxt As System.Windows.Forms.TextBox
    Friend WithEvents PasswordLbl As System.Windows.Forms.Label
    Friend WithEvents PasswordTxt As System.Windows.Forms.TextBox
    Friend WithEvents PrefixLbl As System.Windows.Forms.Label
    Friend WithEvents PrefixTxt As System.Windows.Forms.TextBox
    Friend WithEvents AdTreeView1 As Prinovan.ActiveDirectory.AdTreeView
    Friend WithEvents StatusList As System.Windows.Forms.ListBox
End Class
