<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Answers the dialogs a test meets, as a user would: a message box by its button text, a file
''' dialog by typing the path and pressing Open or Save, any other dialog by a given action. The
''' caption of each message box met is kept in Captions.
''' </summary>
Friend Class DialogAnswerer
    Implements IDisposable

    Public ReadOnly Captions As New List(Of String)
    Private ReadOnly Answers As New Queue(Of Object)
    Private WithEvents Ticker As New Timer With {.Interval = 50}

    Public Sub New(ByVal ParamArray Answers() As Object)
        For Each Answer As Object In Answers
            Me.Answers.Enqueue(Answer)
        Next
        Ticker.Start()
    End Sub

    Private Sub Ticker_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Ticker.Tick
        ' Stopped while an answer runs, so an answer that pumps messages is not answered again.
        Ticker.Stop()
        For Each Dialog As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not Dialog.Modal OrElse Not Dialog.Visible Then Continue For
            Dim Answer As Object = If(Answers.Count > 0, Answers.Dequeue(), "OK")
            If TypeOf Answer Is Action(Of Form) Then
                CType(Answer, Action(Of Form))(Dialog)
            ElseIf Dialog.GetType().Name = "MessageBoxForm" Then
                Captions.Add(Dialog.Text)
                Click(Dialog, Answer)
            Else
                ' A file dialog: the file name box is its one editable combo box.
                Dialog.Controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = Answer
                Dialog.Controls.OfType(Of Button).First(Function(b) b.Text = "Open" OrElse b.Text = "Save").PerformClick()
            End If
        Next
        Ticker.Start()
    End Sub

    Friend Shared Sub Click(ByVal Dialog As Form, ByVal ButtonText As String)
        Dialog.Controls.OfType(Of Button).First(Function(b) b.Text = ButtonText).PerformClick()
    End Sub

    ''' <summary>
    ''' Pumps messages until the condition holds, failing after ten seconds.
    ''' </summary>
    Public Shared Sub WaitFor(ByVal Condition As Func(Of Boolean))
        Dim Deadline As Date = Now.AddSeconds(10)
        Do Until Condition()
            If Now > Deadline Then Throw New TimeoutException("The condition did not hold within ten seconds")
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Ticker.Dispose()
    End Sub
End Class

Friend Module Repo
    ''' <summary>
    ''' A path in the repository, found by walking up from the test assembly's folder.
    ''' </summary>
    Public Function RepoPath(ByVal Relative As String) As String
        Dim Folder As String = AppDomain.CurrentDomain.BaseDirectory
        Do Until Directory.Exists(Path.Combine(Folder, "stubs"))
            Folder = Path.GetDirectoryName(Folder.TrimEnd(Path.DirectorySeparatorChar))
        Loop
        Return Path.Combine(Folder, Relative)
    End Function

    ''' <summary>
    ''' The main window, shown, with no update check at its start (its own test turns that on).
    ''' </summary>
    Public Function ShowMainForm() As FastAuditUI.MainForm
        FastAuditUI.My.MySettings.Default.AutoCheckForUpdates = False
        ShowMainForm = New FastAuditUI.MainForm()
        ShowMainForm.Show()
    End Function
End Module
