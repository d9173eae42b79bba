Imports System.Threading
Imports EnumInstalledPrograms
Imports System.DirectoryServices

Public Class MainForm

    Private _RemainingComputerCount As Integer = 0
    Private _DecrementLock As New Object

    Private Sub MainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            'Load the user's preferences
            Me.AutomaticallyCheckForUpdatesOnStartupToolStripMenuItem.Checked = My.Settings.AutoCheckForUpdates

            If My.Settings.AutoCheckForUpdates = True Then
                ' Runs off the UI thread so startup is not held up by the update check.
                Dim thr As Thread = New Thread(AddressOf CheckForUpdates)
                thr.IsBackground = True
                thr.Start()
            End If
        Catch ex As Exception
            MessageBox.Show("Error loading user preferences: " & ex.Message, "Error Loading Preferences", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#Region "Handlers For Main Menu & Toolbar"

    Private Sub CheckForUpdatesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckForUpdatesToolStripMenuItem.Click
        Try
            If SharedMethods.IsUpdateAvailable(False) = True Then
                If MessageBox.Show("A new version of this application is available, would you like to download it now?", "New Version Available", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    Try
                        Process.Start("http://www.softwarevendor.example/Software/FastSoftwareAudit/Download.html")
                    Catch ex As Exception
                        MessageBox.Show("Error launching browser, please manually navigate to http://www.softwarevendor.example/Software/FastSoftwareAudit/Download.html", "Error Launching Browser", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                End If
            Else
                MessageBox.Show("You are using the latest version of this application", "No Update Available", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            MessageBox.Show("Error checking for updates: " & ex.Message, "Unable To Check For Updates", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub AutomaticallyCheckForUpdatesOnStartupToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutomaticallyCheckForUpdatesOnStartupToolStripMenuItem.Click
        Try
            'Toggle the checked state and save the setting
            Me.AutomaticallyCheckForUpdatesOnStartupToolStripMenuItem.Checked = Not AutomaticallyCheckForUpdatesOnStartupToolStripMenuItem.Checked
            ' Saved immediately, so the choice applies on the next start even if the app does not
            ' exit normally.
            My.Settings.AutoCheckForUpdates = Me.AutomaticallyCheckForUpdatesOnStartupToolStripMenuItem.Checked
            My.Settings.Save()
        Catch ex As Exception
            MessageBox.Show("Error updating user preferences: " & ex.Message, "Error Updating Preferences", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub SendFeedbackToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SendFeedbackToolStripMenuItem.Click
        Try
            Process.Start("mailto:feedback@softwarevendor.example?subject=Fast Software Audit Feedback (Version " & My.Application.Info.Version.ToString() & ")")
        Catch ex As Exception
            MessageBox.Show("Unable to launch default mail client - please manually send your email to feedback@softwarevendor.example", "Error Launching Email Client", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        'Initialize the "About" form here using the "Using" keyword
        'This isn't strictly necesary as it wouldn't leave something in memory but I think still wise
        Using AboutForm As New AboutForm
            AboutForm.ShowDialog()
        End Using
    End Sub

    Private Sub VisitMyWebsiteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VisitMyWebsiteToolStripMenuItem.Click
        Try
            Process.Start("http://www.softwarevendor.example")
        Catch ex As Exception
            MessageBox.Show("Error launching default browser, please manually navigate to http://www.softwarevendor.example", "Error Launching Browser", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub ExportToFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportToFileToolStripMenuItem.Click
        'Export the results to a file
        ExportResults()
    End Sub

    Private Sub AddBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddBtn.Click
        'As long as the user has typed something
        If ComputerNameBox.TextLength >= 1 Then
            'Check for duplication
            If ComputersListBox.Items.Contains(ComputerNameBox.Text) = True Then
                MessageBox.Show("The specified computer is already in the list of target computers", "Computer Already Added", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                'Add the computer name to the list
                ComputersListBox.Items.Add(ComputerNameBox.Text)
                ' Cleared only on a successful add. A duplicate leaves the text in place for
                ' editing.
                ComputerNameBox.Clear()
            End If
        End If
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        'Close the form
        Me.Close()
    End Sub

    Private Sub RemoveBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveBtn.Click
        'Remove the selected item from the listbox
        If ComputersListBox.SelectedItem Is Nothing = False Then
            ' The list is sorted, so SelectedIndex refers to the sorted position, which is the
            ' position used by RemoveAt.
            ComputersListBox.Items.RemoveAt(ComputersListBox.SelectedIndex)
        End If
    End Sub

    ''' <summary>
    ''' Starts one thread-pool work item per listed computer. Results come back in completion order,
    ''' not list order.
    ''' </summary>
    Private Sub AuditBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AuditBtn.Click
        'Do some basic validation
        If ComputersListBox.Items.Count < 1 Then
            MessageBox.Show("Please add at least one computer to the list of target computers before attempting to run an audit", "No Computers Selected", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            'Set the number of remaining computers
            _RemainingComputerCount = ComputersListBox.Items.Count

            'Update the UI to let the user know what we're up to
            If _RemainingComputerCount = 1 Then
                StatusLbl.Text = "Waiting for " & _RemainingComputerCount & " audit to complete..."
            Else
                StatusLbl.Text = "Waiting for " & _RemainingComputerCount & " audits to complete..."
            End If
            ProgBar.Visible = True
            'Disable the buttons
            DisableButtons()

            'Clear results from previous audit
            ResultsDGV.Rows.Clear()

            'Kick off the audit for each computer in the list
            For Each Computer As String In ComputersListBox.Items
                ' Checkbox values are copied here on the UI thread because worker threads must not
                ' read controls. Changing a box mid-run does not affect audits already queued.
                Dim argToPass As AuditArgs = New AuditArgs()
                argToPass.ComputerName = Computer
                argToPass.DoPingTest = PingChk.Checked
                argToPass.GetWindowsKey = WindowsProdKeyChk.Checked
                argToPass.GetWindowsProductId = WindowsProductIdChk.Checked
                ThreadPool.QueueUserWorkItem(AddressOf PerformAudit, argToPass)
            Next

        End If
    End Sub

    Private Sub ImportBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportBtn.Click
        ImportFromFile()
    End Sub

    Private Sub ImportComputerListToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportComputerListToolStripMenuItem.Click
        ImportFromFile()
    End Sub

    Private Sub ExportBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportBtn.Click
        ExportResults()
    End Sub

#End Region

    Private Sub OfficeChk_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OfficeChk.CheckedChanged

        'This feature turned out to be a lot more work than I had anticipated so I've decided that rather 
        'than spending tons of time on something that requires testing on 2003/2007/2010 on both x86 & x64 
        'and which hardly anyone might ever use, I'm putting it on hold until someone asks for it
        'Hence this message
        If Me.OfficeChk.Checked = True Then
            MessageBox.Show("This feature was originally intended to be included in this version but ended up being a lot more work than I first anticipated. So rather than spending hours getting it to work only to find that not many people use it anyway, I decided it would be a better idea to ask anyone who wants this feature to send me an email so that I can gauge how many people would benefit from it before I commit a large amount of time to it." & vbNewLine & vbNewLine & _
                            "So basically, if you want this feature to be available in the next version then send me an email telling me - feedback@softwarevendor.example", _
                            "Sorry but this feature is not yet available", _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Information)

            ' Unchecking raises CheckedChanged again, but with Checked False the If is skipped, so
            ' no second message appears.
            Me.OfficeChk.Checked = False

        End If

    End Sub

    Private Sub ClearBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearBtn.Click
        If MessageBox.Show("Are you sure you want to remove all computers from the list of target computers?", "Remove All Computers", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            ComputersListBox.Items.Clear()
        End If
    End Sub

    Private Sub ImportFromADBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportFromADBtn.Click
        'Show the user the "Select Container" dialog
        Using SelectContainer As SelectContainerDialog = New SelectContainerDialog()
            If SelectContainer.ShowDialog() = Windows.Forms.DialogResult.OK Then
                'If the user clicks "OK" then retrieve computers on a new thread to keep the UI responsive
                Dim thr As Thread = New Thread(New ParameterizedThreadStart(AddressOf ImportFromAD))
                ' A background thread does not keep the process alive if the form is closed
                ' mid-import.
                thr.IsBackground = True

                'Update the UI to let the user know what we're up to
                StatusLbl.Text = "Importing computers from Active Directory..."
                ProgBar.Visible = True
                DisableButtons()

                ' The container and scope are read before End Using disposes the dialog.
                thr.Start(New ADImportArgs() With {.SearchRoot = SelectContainer.SelectedContainer, .IncludeSub = SelectContainer.IncludeSubContainers})
            End If
        End Using
    End Sub

#Region "Threading Code"

#Region "Miscellaneous"

    Private Sub CheckForUpdates()
        If SharedMethods.IsUpdateAvailable(True) = True Then
            If MessageBox.Show("A new version of this application is available, would you like to download it now?", "New Version Available", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Try
                    Process.Start("http://www.softwarevendor.example/Software/FastSoftwareAudit/Download.html")
                Catch ex As Exception
                    MessageBox.Show("Error launching browser, please manually navigate to http://www.softwarevendor.example/Software/FastSoftwareAudit/Download.html", "Error Launching Browser", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
        End If
    End Sub

    Private Sub ImportFromFile()
        Using OpenFileDlg As New OpenFileDialog
            OpenFileDlg.Filter = "Comma Separated List (*.csv)|*.csv"
            If OpenFileDlg.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim FileContents As String

                Try
                    FileContents = IO.File.ReadAllText(OpenFileDlg.FileName)

                    Dim CurrentComputer As String
                    ' Only commas separate entries. Trim removes line breaks next to a comma, so
                    ' "PC1,\r\nPC2" gives PC1 and PC2, while "PC1\r\nPC2" with no comma stays as
                    ' one entry.
                    For Each CurrentComputer In FileContents.Split(",")
                        ' Blank entries and names already in the list are skipped, comparing on
                        ' the trimmed text.
                        If CurrentComputer.Trim <> String.Empty AndAlso ComputersListBox.Items.Contains(CurrentComputer.Trim) = False Then
                            ComputersListBox.Items.Add(CurrentComputer.Trim)
                        End If
                    Next

                Catch ex As Exception
                    MessageBox.Show("The following error was encountered whilst trying to parse the file: " & ex.Message, "Error Loading List", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try

            End If
        End Using
    End Sub

#End Region

#Region "Audit-Related"

    ''' <summary>
    ''' Performs an audit against the specified computer
    ''' </summary>
    ''' <param name="Args">An instance of <see cref="AuditArgs" /></param>
    Private Sub PerformAudit(ByVal Args As Object)
        ' WaitCallback delivers its argument as Object.
        Dim InputArgs As AuditArgs = Args

        Dim Result As AuditResult = New AuditResult() With {.ComputerName = InputArgs.ComputerName}

        'Do a ping test if requested
        If InputArgs.DoPingTest = True Then
            Try

                'Dispose this as soon as we've finished with it to release the Windows handle
                Using TestComputer As New System.Net.NetworkInformation.Ping()
                    If TestComputer.Send(InputArgs.ComputerName).Status <> System.Net.NetworkInformation.IPStatus.Success Then
                        Result.ErrorDetails = "Ping test failed: No response received"
                    End If
                End Using

            Catch ex As Exception
                ' When an inner exception is present, its message gives the specific cause rather
                ' than the generic ping failure text.
                If ex.InnerException Is Nothing = False Then
                    Result.ErrorDetails = "Ping test failed: " & ex.InnerException.Message.Trim
                Else
                    Result.ErrorDetails = "Ping test failed: " & ex.Message.Trim
                End If
            End Try
        End If

        'Only proceed if the ping test has succeeded
        If Result.ErrorDetails = String.Empty Then
            ' Both start as Nothing and become an empty string only when the matching box is
            ' ticked. That difference is the only form in which those choices reach
            ' GetWindowsDetails.
            Dim WindowsKey As String = Nothing, WindowsProductId As String = Nothing

            If InputArgs.GetWindowsKey = True Then WindowsKey = String.Empty
            If InputArgs.GetWindowsProductId = True Then WindowsProductId = String.Empty

            'If there are no errors and the user hasn't requested that we don't audit the Windows key/product id
            'then do so now
            Try
                'Use a shared method to work out Windows-specific stuff
                SharedMethods.GetWindowsDetails(InputArgs.ComputerName, Result.OperatingSystemName, WindowsProductId, WindowsKey)

                ' Normalised so the grid and the CSV show a blank cell whether or not the value
                ' was requested or found.
                If String.IsNullOrEmpty(WindowsProductId) = True Then WindowsProductId = String.Empty
                If String.IsNullOrEmpty(WindowsKey) = True Then WindowsKey = String.Empty

                Result.WindowsProductId = WindowsProductId
                Result.WindowsProductKey = WindowsKey

            Catch ex As Exception
                ' Any failure here also skips the software enumeration below.
                Result.ErrorDetails = ex.Message
            End Try


            'Retrieve a list of installed software
            If Result.ErrorDetails = String.Empty Then
                Try
                    Result.Software = InstalledProgram.GetInstalledPrograms(InputArgs.ComputerName, False)
                Catch ex As Exception
                    Result.ErrorDetails = "Error enumerating software: " & ex.Message.Trim
                End Try

            End If

        End If

        ' The decrement and the UI update happen as one step. Invoke waits for the UI thread, so
        ' the lock is held until this computer's rows are added and the status label reflects the
        ' new count. The UI thread never takes this lock.
        SyncLock _DecrementLock
            _RemainingComputerCount -= 1
            AuditFinished(Result)
        End SyncLock
    End Sub

    ''' <summary>
    ''' Called by worker threads when audit completes against a particular computer, updates UI controls if necessary and adds results to Data Grid View
    ''' </summary>
    ''' <param name="Result">An instance of <see cref="AuditResult" /></param>
    Private Sub AuditFinished(ByVal Result As AuditResult)
        'Check if we're on another thread
        If Me.InvokeRequired = True Then
            ' Re-enters this method on the UI thread and blocks the calling worker until it has
            ' finished.
            Me.Invoke(New Action(Of AuditResult)(AddressOf AuditFinished), Result)
        Else
            'Update any controls that were previously disabled
            UpdateUIAuditFinished()

            'Add a result to the Data Grid View
            ResultsDGV.Rows.Add()

            'First add a row to show general info about the computer, such as Windows version & product ID/key, OS architecture
            'etc.
            ResultsDGV.Rows(ResultsDGV.RowCount - 1).Cells("ComputerNameCol").Value = Result.ComputerName
            ResultsDGV.Rows(ResultsDGV.RowCount - 1).Cells("ProductIDCol").Value = Result.WindowsProductId
            ResultsDGV.Rows(ResultsDGV.RowCount - 1).Cells("ProductKeyCol").Value = Result.WindowsProductKey
            ResultsDGV.Rows(ResultsDGV.RowCount - 1).Cells("SoftwareNameCol").Value = "Windows Operating System"
            ResultsDGV.Rows(ResultsDGV.RowCount - 1).Cells("SoftwareVersionCol").Value = Result.OperatingSystemName

            'If there's no error then add a line for each piece of software enumerated
            If Result.ErrorDetails = String.Empty Then
                ResultsDGV.Rows(ResultsDGV.RowCount - 1).Cells("ErrorCol").Value = "Success"
                ' Result.Software is only reached on the success path, which is the only path
                ' where it was assigned.
                For i As Integer = 0 To Result.Software.Count - 1
                    ResultsDGV.Rows.Add()
                    ResultsDGV.Rows(ResultsDGV.RowCount - 1).Cells("ComputerNameCol").Value = Result.ComputerName
                    ResultsDGV.Rows(ResultsDGV.RowCount - 1).Cells("SoftwareNameCol").Value = Result.Software(i).DisplayName
                    ResultsDGV.Rows(ResultsDGV.RowCount - 1).Cells("SoftwareVersionCol").Value = Result.Software(i).Version
                Next
            Else
                ResultsDGV.Rows(ResultsDGV.RowCount - 1).Cells("ErrorCol").Value = Result.ErrorDetails
            End If

        End If
    End Sub

    ''' <summary>
    ''' Updates the UI when the audit has completed - called from the <see cref="AuditFinished" /> method
    ''' </summary>
    Private Sub UpdateUIAuditFinished()
        ' Reads the count after the worker's decrement. For example, 3 targets give "Waiting for 2
        ' audits" after the first finishes and "Ready" with the buttons re-enabled after the
        ' third.
        If _RemainingComputerCount = 0 Then
            StatusLbl.Text = "Ready"
            ProgBar.Visible = False
            EnableButtons()
        ElseIf _RemainingComputerCount = 1 Then
            StatusLbl.Text = "Waiting for " & _RemainingComputerCount & " audit to complete..."
        Else
            StatusLbl.Text = "Waiting for " & _RemainingComputerCount & " audits to complete..."
        End If
    End Sub

#End Region

#Region "AD Import-Related"

    ''' <summary>
    ''' Gets a list of computers from the specified container and populates the values in the Listbox
    ''' </summary>
    ''' <param name="Args">An instance of <see cref="ADImportArgs" /></param>
    Private Sub ImportFromAD(ByVal Args As Object)
        Dim InputArgs As ADImportArgs = CType(Args, ADImportArgs)

        Try
            'Dispose the AD searcher when we're finished
            Using ADSearcher As DirectorySearcher = New DirectorySearcher(InputArgs.SearchRoot)

                'Enable paging to allow for more than 1000 objects to be imported
                ADSearcher.PageSize = 1000

                'If we're not instructed to search subcontainers then don't do so
                If InputArgs.IncludeSub = False Then
                    ' DirectorySearcher searches the whole subtree unless SearchScope is changed.
                    ADSearcher.SearchScope = SearchScope.OneLevel
                End If

                'We only need to load the CN of the computer account
                ADSearcher.PropertiesToLoad.Add("cn")

                'Don't return everything, just select computer objects
                ADSearcher.Filter = "(ObjectClass=Computer)"

                ' Disposing the collection releases the unmanaged search handle even when
                ' enumeration stops early.
                Using SearchResults As SearchResultCollection = ADSearcher.FindAll
                    For Each CurrentAccount As SearchResult In SearchResults
                        'Get the computer name
                        Dim ComputerName As String = CurrentAccount.Properties("cn")(0)

                        'Present it back to the user
                        AddComputerToListbox(ComputerName)

                    Next
                End Using
            End Using
        Catch ex As Exception
            ErrorInImport(ex.Message)
        Finally
            'Release the handle on the root of the directory service path
            'so that subsequent calls will work fine
            Try
                ' Wrapped separately so a failure to close cannot stop ADImportComplete from
                ' re-enabling the UI.
                InputArgs.SearchRoot.Close()
            Catch AnyEx As Exception
                'Do nothing
            End Try

            ' Runs on success and on failure alike, so the buttons are always re-enabled.
            ADImportComplete()
        End Try
    End Sub

    Private Sub AddComputerToListbox(ByVal Computer As String)
        If Me.InvokeRequired = True Then
            ' Blocks the import thread until the item is added. The duplicate check therefore
            ' always runs on the UI thread against the current list.
            Me.Invoke(New Action(Of String)(AddressOf AddComputerToListbox), Computer)
        Else
            If ComputersListBox.Items.Contains(Computer) = False Then
                ComputersListBox.Items.Add(Computer)
            End If
        End If
    End Sub

    Private Sub ImportFromADFinished()
        If Me.InvokeRequired = True Then
            Me.Invoke(New MethodInvoker(AddressOf ADImportComplete))
        Else
            StatusLbl.Text = "Ready"
            ProgBar.Visible = False
            MessageBox.Show("Import from Active Directory is complete", "Import Complete", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub ErrorInImport(ByVal message As String)
        MessageBox.Show("Error importing computers from Active Directory: " & message, "Error In Import", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

#End Region

#End Region

    Private Sub DisableButtons()
        TargetGrp.Enabled = False
        SettingsGrp.Enabled = False
        ExportToFileToolStripMenuItem.Enabled = False
        ImportComputerListToolStripMenuItem.Enabled = False
        AuditBtn.Enabled = False
        ExportBtn.Enabled = False
    End Sub

    Private Sub EnableButtons()
        TargetGrp.Enabled = True
        SettingsGrp.Enabled = True
        ExportToFileToolStripMenuItem.Enabled = True
        ImportComputerListToolStripMenuItem.Enabled = True
        AuditBtn.Enabled = True
        ExportBtn.Enabled = True
    End Sub

    Private Sub ADImportComplete()
        If Me.InvokeRequired = True Then
            ' The import thread arrives here, and the control updates and message box are
            ' marshalled to the UI thread.
            Me.Invoke(New MethodInvoker(AddressOf ADImportComplete))
        Else
            StatusLbl.Text = "Ready"
            ProgBar.Visible = False
            EnableButtons()
            MessageBox.Show("Import complete", "Import Complete", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub ExportResults()
        'As long as there results
        If ResultsDGV.RowCount >= 1 Then
            Try
                'Use a dialog to get the user to specify it
                'Use the Using keyword punctually to release dialog handle
                'then write out the data
                Using SaveDlg As New SaveFileDialog
                    SaveDlg.Filter = "Comma Separated List (*.csv)|*.csv"
                    SaveDlg.FileName = String.Empty
                    If SaveDlg.ShowDialog() = DialogResult.OK Then
                        ' An existing file at this path is overwritten, not appended to.
                        Using SR As New IO.StreamWriter(SaveDlg.FileName)
                            'Write the headers first
                            For CurCol As Integer = 0 To ResultsDGV.ColumnCount - 1
                                If CurCol <> ResultsDGV.ColumnCount - 1 Then
                                    SR.Write(ResultsDGV.Columns(CurCol).HeaderText + ",")
                                Else
                                    SR.Write(ResultsDGV.Columns(CurCol).HeaderText + vbNewLine)
                                End If
                            Next

                            'Now write the data
                            For CurRow As Integer = 0 To ResultsDGV.RowCount - 1
                                For CurCol As Integer = 0 To ResultsDGV.ColumnCount - 1
                                    If CurCol <> ResultsDGV.ColumnCount - 1 Then
                                        ' CStr of an empty cell gives an empty string, so software
                                        ' rows write "" for the key and ID columns. Quotes in a value
                                        ' are doubled.
                                        SR.Write("""" & Replace(CStr(ResultsDGV.Rows(CurRow).Cells(CurCol).Value), """", """""") & """,")
                                    Else
                                        SR.Write("""" & Replace(CStr(ResultsDGV.Rows(CurRow).Cells(CurCol).Value), """", """""") & """" & vbNewLine)
                                    End If
                                Next
                            Next
                        End Using

                        'Let the user know it worked
                        MessageBox.Show("Results exported successfully", "Export Complete", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                End Using
            Catch ex As Exception
                MessageBox.Show("Error writing to file: " & ex.Message, "Unable To Save File", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        Else
            MessageBox.Show("There are no results to export", "No Audit Results Available", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

End Class
