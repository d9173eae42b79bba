Imports System.DirectoryServices
Imports FastAuditUI
Imports Prinovan.ActiveDirectory

''' <summary>
''' Import From AD and the tree control, against the stand-in domain controller in stubs/ldap
''' (started before the tests, on this machine).
''' </summary>
Public Class DirectoryTests
    Implements IDisposable

    ''' <summary>
    ''' The distinguished name of the test domain's root, used to build expected object paths and
    ''' LDAP paths.
    ''' </summary>
    Private Const Domain As String = "DC=fastaudit,DC=test"
    ''' <summary>
    ''' The host form, shown in the constructor, gives the tree a window. Events records each tree
    ''' event in order as a short string.
    ''' </summary>
    Private ReadOnly Host As New Form()
    Private WithEvents Tree As New AdTreeView()
    Private ReadOnly Events As New List(Of String)

    Public Sub New()
        Host.Controls.Add(Tree)
        Host.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Host.Dispose()
    End Sub

    ''' <summary>
    ''' Each handler appends one entry. LoadTree treats any entry that does not start with "Loading
    ''' " as the event that ended a load.
    ''' </summary>
    Private Sub Tree_LoadCompleted(ByVal sender As Object, ByVal e As AdTreeViewLoadCompletedEventArgs) Handles Tree.LoadCompleted
        Events.Add(If(e.LoadCancelled, "Cancelled", "Completed"))
    End Sub

    Private Sub Tree_LoadingObjectChanged(ByVal sender As Object, ByVal e As AdTreeViewLoadingEventArgs) Handles Tree.LoadingObjectChanged
        Events.Add("Loading " & e.CurrentObjectPath)
    End Sub

    Private Sub Tree_ExceptionThrown(ByVal sender As Object, ByVal e As AdTreeViewExceptionEventArgs) Handles Tree.ExceptionThrown
        Events.Add("Error " & e.ExceptionObject.GetType().Name)
    End Sub

    ''' <summary>
    ''' Loads the path and waits for the load to end; returns the event that ended it.
    ''' </summary>
    Private Function LoadTree(ByVal RootPath As String) As String
        ' Clearing first makes Last return this load's ending event and not an earlier one; the
        ' wait needs both an ending event and LoadInProgress False.
        Events.Clear()
        Tree.LoadDirectoryObjectsAsync(RootPath)
        DialogAnswerer.WaitFor(Function() Events.Any(Function(e) Not e.StartsWith("Loading ")) AndAlso Not Tree.LoadInProgress)
        Return Events.Last()
    End Function

    Private Shared Function Texts(ByVal Nodes As TreeNodeCollection) As String()
        ' The texts are sorted, so assertions do not depend on the order the directory returns
        ' children in.
        Return Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).OrderBy(Function(t) t).ToArray()
    End Function

    Private Shared Function Find(ByVal Nodes As TreeNodeCollection, ByVal NodeText As String) As TreeNode
        ' Returns the first node anywhere in the collection whose text matches; First throws when
        ' none does.
        Return Nodes.Find(String.Empty, True).First(Function(n) n.Text = NodeText)
    End Function

    Private Function ImportFromAD(ByVal IncludeSub As Boolean) As String()
        ' The saved LDAP prefix makes the chooser's tree bind to the directory server on this
        ' machine.
        FastAuditUI.My.MySettings.Default("LdapPrefix") = "localhost/"
        ' The action runs when the chooser opens. It waits until the dialog enables itself,
        ' expands the root and Workstations, sets the sub-container box and presses OK.
        Using Main As MainForm = ShowMainForm(), Answerer As New DialogAnswerer(New Action(Of Form)(
            Sub(Dialog)
                Dim Chooser As SelectContainerDialog = CType(Dialog, SelectContainerDialog)
                DialogAnswerer.WaitFor(Function() Chooser.Enabled)
                Chooser.AdTreeView1.Nodes(0).Expand()
                Dim Workstations As TreeNode = Chooser.AdTreeView1.Nodes(0).Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "Workstations")
                ' One level is loaded: the OU's own children come at its expansion.
                Assert.Equal({"Loading..."}, Texts(Workstations.Nodes))
                Chooser.AdTreeView1.SelectedNode = Workstations
                ' Expanding loads the next level, so the placeholder gives way to Laptops.
                Workstations.Expand()
                Assert.Equal({"Laptops"}, Texts(Workstations.Nodes))
                Chooser.SubChk.Checked = IncludeSub
                Chooser.OKBtn.PerformClick()
            End Sub))
            ' After OK the main window imports the OU's computers. Its Import Complete message box
            ' is recorded and dismissed with OK by the answerer.
            Main.ImportFromADBtn.PerformClick()
            DialogAnswerer.WaitFor(Function() Answerer.Captions.Contains("Import Complete"))
            Return Main.ComputersListBox.Items.Cast(Of String).ToArray()
        End Using
    End Function

    <Fact>
    Public Sub ImportAddsTheComputersOfTheChosenOU()
        ' Without sub-containers only the Workstations OU's own computers come in. With them, the
        ' nested Laptops and Old OUs add LT01, LT02 and LT99.
        Assert.Equal({"WS01", "WS02"}, ImportFromAD(False))
        Assert.Equal({"LT01", "LT02", "LT99", "WS01", "WS02"}, ImportFromAD(True))
    End Sub

    <Fact>
    Public Sub FullLoadReadsTheWholeDomain()
        ' An empty path loads the default domain in full, so loading events reach even LT99, three
        ' OUs below the domain root.
        Assert.Equal("Completed", LoadTree(""))
        Assert.Contains("Loading " & Domain, Events)
        Assert.Contains("Loading CN=LT99,OU=Old,OU=Laptops,OU=Workstations," & Domain, Events)
        ' The single root node is labelled with the domain's first component.
        Assert.Equal("fastaudit", Tree.Nodes.Cast(Of TreeNode).Single().Text)
        Assert.Equal({"Admins", "Alice"}, Texts(Find(Tree.Nodes, "Users").Nodes))
        Assert.Equal({"LT99"}, Texts(Find(Tree.Nodes, "Old").Nodes))
    End Sub

    <Fact>
    Public Sub OnDemandLoadsALevelAtEachExpansion()
        ' On demand, the first load fills only the root's children. A child with its own children
        ' shows the Loading... placeholder until it is expanded.
        Tree.LoadOnDemand = True
        Tree.LdapPrefix = "localhost/"
        Assert.Equal("Completed", LoadTree("LDAP://localhost/OU=Workstations," & Domain))
        Dim Laptops As AdTreeNode = Find(Tree.Nodes, "Laptops")
        Assert.Equal({"Laptops", "WS01", "WS02"}, Texts(Tree.Nodes(0).Nodes))
        Assert.Equal({"Loading..."}, Texts(Laptops.Nodes))
        Laptops.Expand()
        Assert.Equal({"LT01", "LT02", "Old"}, Texts(Laptops.Nodes))
        ' Each node carries its object type, so Old is known to be an organizational unit.
        Assert.Equal(AdObjectTypes.OrganizationalUnit, CType(Find(Laptops.Nodes, "Old"), AdTreeNode).AdObjectType)
    End Sub

    <Fact>
    Public Sub ContainersOnlyLeavesOutOtherObjects()
        ' Only containers and OUs are kept: Users ends with no child nodes, and Laptops keeps only
        ' the Old OU, not its computers.
        Tree.ShowContainersAndOUsOnly = True
        Assert.Equal("Completed", LoadTree(""))
        Assert.Equal({"Computers", "Servers", "Users", "Workstations"}, Texts(Tree.Nodes(0).Nodes))
        Assert.Empty(Find(Tree.Nodes, "Users").Nodes)
        Assert.Equal({"Old"}, Texts(Find(Tree.Nodes, "Laptops").Nodes))
    End Sub

    <Fact>
    Public Sub CancelLoadEndsTheLoadCancelled()
        Events.Clear()
        ' Cancelling straight after starting a default-domain load must end it cancelled with no
        ' nodes added.
        Tree.LoadDirectoryObjectsAsync()
        Tree.CancelLoad()
        DialogAnswerer.WaitFor(Function() Events.Contains("Cancelled"))
        Assert.Empty(Tree.Nodes)
    End Sub

    <Fact>
    Public Sub FailuresAreRaisedAsExceptionThrown()
        ' A missing OU and a wrong password each end the load in ExceptionThrown, and the right
        ' password then completes. The event text carries the exception's type name, so the exact
        ' type can be checked.
        Assert.StartsWith("Error ", LoadTree("LDAP://localhost/OU=Nope," & Domain))
        Tree.AuthUsername = "CN=admin," & Domain
        Tree.AuthPassword = "wrong"
        Assert.StartsWith("Error ", LoadTree("LDAP://localhost/" & Domain))
        Tree.AuthPassword = "secret"
        Assert.Equal("Completed", LoadTree("LDAP://localhost/" & Domain))
        ' A group's members come from ADSI's Members call, which Mono does not implement.
        Tree.ExpandGroups = True
        Assert.Equal("Error NotImplementedException", LoadTree("LDAP://localhost/" & Domain))
    End Sub
End Class
