' Lets the user pick an Active Directory container or OU from a tree and returns it to the caller.
' The form stays disabled while the tree loads asynchronously, and LoadCompleted re-enables it. A
' load error ends the dialog as Cancel. On OK, the chosen node's distinguished name is combined
' with the tree's LDAP prefix to build SelectedContainer. The caller should read SelectedContainer
' and IncludeSubContainers only after a DialogResult of OK.
Imports System.ComponentModel

Public Class SelectContainerDialog

    Public Property SelectedContainer As DirectoryServices.DirectoryEntry

    Public Property IncludeSubContainers As Boolean

    'Ensure supporting icons are loaded
    Private Sub SelectContainerDialog_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Icon failures are caught so that loading the tree still goes ahead; nodes whose
            ' image key is missing show as text only.
            ADImages.Images.Add("ContainerImage", SharedMethods.ContainerIcon)
            ADImages.Images.Add("OrgImage", SharedMethods.OUIcon)
            ADImages.Images.Add("RootImage", SharedMethods.DomainIcon)
        Catch ex As Exception
            MessageBox.Show("Unable to load all Active Directory icons due to the following error: " & ex.Message & vbCrLf & "Some icons may be missing from the tree but all objects will still be visible, just as text only", "Error Loading Icons", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

        'Load tree
        Me.Enabled = False
        AdTreeView1.LoadOnDemand = True
        AdTreeView1.ShowContainersAndOUsOnly = True
        ' The same prefix is read back in OKBtn_Click, so the bound path matches the server the
        ' tree was loaded from.
        AdTreeView1.LdapPrefix = My.Settings.LdapPrefix
        AdTreeView1.LoadDirectoryObjectsAsync()
    End Sub

    'Handle tree loading errors
    Private Sub AdTreeView1_ExceptionThrown(ByVal sender As Object, ByVal e As Prinovan.ActiveDirectory.AdTreeViewExceptionEventArgs) Handles AdTreeView1.ExceptionThrown
        MessageBox.Show("The following error was encountered whilst attempting to load the domain structure: " & e.ExceptionObject.Message, "Error Loading Domain Structure", MessageBoxButtons.OK, MessageBoxIcon.Error)
        ' Setting DialogResult ends a dialog shown with ShowDialog, so a failed load never leaves
        ' the user facing a disabled form.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    'Re-enable form when load completes
    Private Sub AdTreeView1_LoadCompleted(ByVal sender As Object, ByVal e As Prinovan.ActiveDirectory.AdTreeViewLoadCompletedEventArgs) Handles AdTreeView1.LoadCompleted
        ProgBar.Visible = False
        StatusLbl.Text = "Load complete"
        Me.Enabled = True
    End Sub

    'Return selected container to parent form
    Private Sub OKBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKBtn.Click
        If AdTreeView1.SelectedNode Is Nothing Then
            MessageBox.Show("Please select an OU or container or click the Cancel button to cancel the import", "No Container Selected", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            ' This is stored before binding, so it is updated even if the bind below fails.
            IncludeSubContainers = SubChk.Checked
            Try
                SelectedContainer = New System.DirectoryServices.DirectoryEntry("LDAP://" & AdTreeView1.LdapPrefix & AdTreeView1.SelectedNode.DistinguishedName)
                ' This is reached only when the entry was built, so on an error the dialog stays
                ' open for another choice.
                Me.DialogResult = DialogResult.OK
            Catch ex As Exception
                MessageBox.Show("Error binding to directory entry: " & ex.Message, "Error Binding To Directory Entry", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    Private Sub CancelBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelBtn.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
End Class
