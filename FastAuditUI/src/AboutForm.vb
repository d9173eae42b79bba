''' <summary>
''' Fills the About window's caption, title label and version label from the application's assembly
''' information when it loads.
''' </summary>
Public Class AboutForm

    Private Sub AboutForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "About " & My.Application.Info.Title
        TitleLbl.Text = My.Application.Info.Title
        VersionLbl.Text = "Version " & My.Application.Info.Version.ToString()
    End Sub

End Class
