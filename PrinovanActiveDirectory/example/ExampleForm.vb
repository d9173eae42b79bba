' ExampleForm is the example program for the Prinovan.ActiveDirectory library. It shows an
' AdTreeView, lets you set its properties, loads a directory path (first command-line argument,
' or empty for the default domain) and lists the LoadingObjectChanged, LoadCompleted and
' ExceptionThrown events. Under Mono a serverless path such as "LDAP://DN" cannot be bound, so
' with LoadOnDemand set the LDAP prefix needs a server, for example "localhost/".
Imports Prinovan.ActiveDirectory

Public Class ExampleForm

    <STAThread()> _
    Public Shared Sub Main(ByVal args As String())
        Application.EnableVisualStyles()
        Application.Run(New ExampleForm(If(args.Length > 0, args(0), String.Empty)))
    End Sub

    Public Sub New(ByVal path As String)
        InitializeComponent()
        PathTxt.Text = path
    End Sub

    'With no path given, load the default domain straight away
    Private Sub ExampleForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If PathTxt.Text = String.Empty Then StartLoad()
    End Sub

    Private Sub CancelBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelBtn.Click
        AdTreeView1.CancelLoad()
        AddStatus("Cancel requested")
    End Sub

    'Copy the settings to the tree and start loading on its background thread
    Private Sub StartLoad() Handles LoadBtn.Click
        ' ExpandGroups and LoadDirectoryObjectsAsync throw while a load runs, so no second load is started.
        If AdTreeView1.LoadInProgress Then
            AddStatus("A load is already in progress")
            Return
        End If
        AdTreeView1.LoadOnDemand = OnDemandChk.Checked
        AdTreeView1.ShowContainersAndOUsOnly = ContainersChk.Checked
        AdTreeView1.ExpandGroups = GroupsChk.Checked
        ' Empty boxes mean the current user (or an anonymous bind).
        AdTreeView1.AuthUsername = If(UserTxt.Text = String.Empty, Nothing, UserTxt.Text)
        AdTreeView1.AuthPassword = If(PasswordTxt.Text = String.Empty, Nothing, PasswordTxt.Text)
        AdTreeView1.LdapPrefix = PrefixTxt.Text
        AddStatus("Starting load of " & If(PathTxt.Text = String.Empty, "the default domain", PathTxt.Text))
        AdTreeView1.LoadDirectoryObjectsAsync(PathTxt.Text)
    End Sub

    Private Sub AdTreeView1_LoadingObjectChanged(ByVal sender As Object, ByVal e As AdTreeViewLoadingEventArgs) Handles AdTreeView1.LoadingObjectChanged
        AddStatus("Loading " & e.CurrentObjectPath)
    End Sub

    Private Sub AdTreeView1_LoadCompleted(ByVal sender As Object, ByVal e As AdTreeViewLoadCompletedEventArgs) Handles AdTreeView1.LoadCompleted
        AddStatus(If(e.LoadCancelled, "Load cancelled", "Load complete"))
        ' A full load holds the whole tree, so show it. (With LoadOnDemand every expansion reloads
        ' and raises LoadCompleted again, so nothing is expanded here.)
        If Not e.LoadCancelled AndAlso Not AdTreeView1.LoadOnDemand Then AdTreeView1.ExpandAll()
    End Sub

    Private Sub AdTreeView1_ExceptionThrown(ByVal sender As Object, ByVal e As AdTreeViewExceptionEventArgs) Handles AdTreeView1.ExceptionThrown
        AddStatus("Error: " & e.ExceptionObject.Message & " (" & e.AdditionalInformation & ")")
    End Sub

    'Add a line to the status list and keep the newest line in view
    Private Sub AddStatus(ByVal text As String)
        StatusList.Items.Add(text)
        StatusList.TopIndex = StatusList.Items.Count - 1
    End Sub
End Class
