Imports FastAuditUI

''' <summary>
''' The main window's own jobs, driven through its controls as a user would.
''' </summary>
Public Class MainFormTests
    Implements IDisposable

    ''' <summary>
    ''' Each test gets a fresh shown main window whose startup update check is off.
    ''' </summary>
    Private ReadOnly Main As MainForm = ShowMainForm()

    Public Sub Dispose() Implements IDisposable.Dispose
        Main.Dispose()
    End Sub

    ''' <summary>
    ''' Types a name into the box and presses Add, as a user would.
    ''' </summary>
    Private Sub Add(ByVal Name As String)
        Main.ComputerNameBox.Text = Name
        Main.AddBtn.PerformClick()
    End Sub

    <Fact>
    Public Sub StartShowsTheSavedUpdateSetting()
        ' The saved value is written before each new window is built, so the menu tick must follow
        ' whatever the setting held at startup.
        For Each Saved As Boolean In {False, True}
            FastAuditUI.My.MySettings.Default.AutoCheckForUpdates = Saved
            Using Started As New MainForm()
                Started.Show()
                Assert.Equal(Saved, Started.AutomaticallyCheckForUpdatesOnStartupToolStripMenuItem.Checked)
            End Using
        Next
    End Sub

    <Fact>
    Public Sub AddRefusesDuplicatesAndIgnoresAnEmptyBox()
        ' An empty box adds nothing and shows no message. The duplicate shows one Computer Already
        ' Added message and leaves the typed name in the box.
        Using Answerer As New DialogAnswerer()
            Add("PC1")
            Add("")
            Add("PC1")
            Assert.Equal({"PC1"}, Main.ComputersListBox.Items.Cast(Of String))
            Assert.Equal({"Computer Already Added"}, Answerer.Captions)
            Assert.Equal("PC1", Main.ComputerNameBox.Text)
        End Using
    End Sub

    <Fact>
    Public Sub RemoveTakesTheSelectedComputer()
        Add("PC2")
        Add("PC1")
        Add("PC3")
        ' Removing PC2 from the middle must leave the others in their order.
        Main.ComputersListBox.SelectedItem = "PC2"
        Main.RemoveBtn.PerformClick()
        Assert.Equal({"PC1", "PC3"}, Main.ComputersListBox.Items.Cast(Of String))
    End Sub

    <Fact>
    Public Sub ClearAsksFirst()
        Add("PC1")
        ' The answers go to the two confirmations in turn: No keeps the list, and Yes empties it.
        Using Answerer As New DialogAnswerer("No", "Yes")
            Main.ClearBtn.PerformClick()
            Assert.Equal(1, Main.ComputersListBox.Items.Count)
            Main.ClearBtn.PerformClick()
            Assert.Equal(0, Main.ComputersListBox.Items.Count)
        End Using
    End Sub

    <Fact>
    Public Sub ImportReadsACommaSeparatedFile()
        Dim ListFile As String = Path.GetTempFileName() & ".csv"
        ' The file has spaces after commas, empty fields, a repeated PC1 and the already listed
        ' PC3. The result must be trimmed, without blanks or duplicates, and sorted.
        File.WriteAllText(ListFile, "PC2, PC1," & vbCrLf & "PC3,,PC1")
        Add("PC3")
        ' The answerer types the file's path into the open dialog.
        Using Answerer As New DialogAnswerer(ListFile)
            Main.ImportBtn.PerformClick()
        End Using
        Assert.Equal({"PC1", "PC2", "PC3"}, Main.ComputersListBox.Items.Cast(Of String))
    End Sub

    <Fact>
    Public Sub ExportWithNoResultsWarns()
        Using Answerer As New DialogAnswerer()
            ' Exporting before any audit must bring up only the warning box.
            Main.ExportToFileToolStripMenuItem.PerformClick()
            Assert.Equal({"No Audit Results Available"}, Answerer.Captions)
        End Using
    End Sub

    <Fact>
    Public Sub AutoCheckToggleIsSaved()
        ' With the setting on at start, one click clears the tick. Reload rereads the stored
        ' settings, so False there proves the change was saved and not only held in memory.
        FastAuditUI.My.MySettings.Default.AutoCheckForUpdates = True
        Using Fresh As New MainForm()
            Fresh.Show()
            Fresh.AutomaticallyCheckForUpdatesOnStartupToolStripMenuItem.PerformClick()
            Assert.False(Fresh.AutomaticallyCheckForUpdatesOnStartupToolStripMenuItem.Checked)
            FastAuditUI.My.MySettings.Default.Reload()
            Assert.False(FastAuditUI.My.MySettings.Default.AutoCheckForUpdates)
        End Using
    End Sub

    <Fact>
    Public Sub FeedbackAndWebsiteShowAMessageWhenNothingOpensThem()
        ' Emptying PATH leaves nothing found to open the mail link or the web page, so both items
        ' must show their error boxes. Finally restores PATH for later tests.
        Dim SavedPath As String = Environment.GetEnvironmentVariable("PATH")
        Environment.SetEnvironmentVariable("PATH", String.Empty)
        Try
            Using Answerer As New DialogAnswerer()
                Main.SendFeedbackToolStripMenuItem.PerformClick()
                Main.VisitMyWebsiteToolStripMenuItem.PerformClick()
                Assert.Equal({"Error Launching Email Client", "Error Launching Browser"}, Answerer.Captions)
            End Using
        Finally
            Environment.SetEnvironmentVariable("PATH", SavedPath)
        End Try
    End Sub

    <Fact>
    Public Sub AboutShowsTitleVersionAndWebsite()
        Dim Shown As String = Nothing
        ' The action joins the texts of the About form's top-level controls before pressing OK, so
        ' they can be checked after the form has closed.
        Using Answerer As New DialogAnswerer(New Action(Of Form)(
            Sub(About)
                Shown = String.Join("|", About.Controls.Cast(Of Control).Select(Function(c) c.Text))
                DialogAnswerer.Click(About, "OK")
            End Sub))
            Main.AboutToolStripMenuItem.PerformClick()
        End Using
        Assert.Contains("Version " & FastAuditUI.My.MyProject.Application.Info.Version.ToString(), Shown)
        Assert.Contains("http://www.softwarevendor.example", Shown)
    End Sub

    <Fact>
    Public Sub OfficeOptionIsNotYetAvailable()
        Using Answerer As New DialogAnswerer()
            ' Ticking the box must show the not-available message and untick the box again.
            Main.OfficeChk.Checked = True
            Assert.Equal({"Sorry but this feature is not yet available"}, Answerer.Captions)
            Assert.False(Main.OfficeChk.Checked)
        End Using
    End Sub

    <Fact>
    Public Sub ExitClosesTheWindow()
        ' Exit must close the window, which also disposes it.
        Main.ExitToolStripMenuItem.PerformClick()
        Assert.True(Main.IsDisposed)
    End Sub
End Class
