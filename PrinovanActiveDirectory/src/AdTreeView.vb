' A tree view that fills itself from a directory by walking a root entry's children and turning
' each one into an AdTreeNode. LoadDirectoryObjectsAsync packs the current settings into a
' LoadArgs and starts LoadDirectoryObjects on a worker thread. That method builds nodes through
' the recursive GetChildObjects and passes results, progress and errors back to the UI thread with
' Invoke. With LoadOnDemand set, only one level is read at first and unloaded containers get a
' placeholder child; BeforeExpand then reloads the expanded node's children synchronously. The
' _LoadInProgress and _LoadCancelled flags are shared between callers and the loader and keep
' loads from overlapping.
Option Explicit On

Imports System.DirectoryServices
Imports System.Threading

Public Class AdTreeView
    Inherits TreeView

#Region "Events"
    Public Event LoadCompleted As EventHandler(Of AdTreeViewLoadCompletedEventArgs)
    Public Event LoadingObjectChanged As EventHandler(Of AdTreeViewLoadingEventArgs)
    Public Event ExceptionThrown As EventHandler(Of AdTreeViewExceptionEventArgs)
#End Region

#Region "Private Members"
    Private _ExpandGroups As Boolean = False
    Private _LoadOnDemand As Boolean = False
    Private _AuthUsername As String
    Private _AuthPassword As String
    Private _LdapPrefix As String = String.Empty
    Private _ShowContainersAndOUsOnly As Boolean = False
    ''' <summary>
    ''' Set before a loader starts and cleared on each finishing path; callers and the ExpandGroups
    ''' setter test it.
    ''' </summary>
    Private _LoadInProgress As Boolean
    ''' <summary>
    ''' The loader polls this between top-level children, and UI_LoadCancelled resets it once the
    ''' cancellation has been reported.
    ''' </summary>
    Private _LoadCancelled As Boolean = False
#End Region

#Region "Public Properties and Methods"
    ''' <summary>
    ''' Guarded because GetChildObjects reads this live from the loader, unlike the settings copied
    ''' into LoadArgs when a load starts.
    ''' </summary>
    Public Property ExpandGroups() As Boolean
        Get
            Return _ExpandGroups
        End Get
        Set(ByVal value As Boolean)
            If Not _LoadInProgress Then
                _ExpandGroups = value
            Else
                Throw New InvalidOperationException("The ExpandGroups property cannot be changed while a load is in progress. Test the LoadInProgress property before modifying this property")
            End If
        End Set
    End Property
    Public Property LoadOnDemand() As Boolean
        Get
            Return _LoadOnDemand
        End Get
        Set(ByVal value As Boolean)
            _LoadOnDemand = value
        End Set
    End Property
    ''' <summary>
    ''' Passed with AuthPassword and Secure authentication to each root DirectoryEntry the loader
    ''' creates.
    ''' </summary>
    Public Property AuthUsername() As String
        Get
            Return _AuthUsername
        End Get
        Set(ByVal value As String)
            _AuthUsername = value
        End Set
    End Property
    Public Property AuthPassword() As String
        Get
            Return _AuthPassword
        End Get
        Set(ByVal value As String)
            _AuthPassword = value
        End Set
    End Property
    Public Property LdapPrefix() As String
        Get
            Return _LdapPrefix
        End Get
        Set(ByVal value As String)
            _LdapPrefix = value
        End Set
    End Property
    ''' <summary>
    ''' Copied into LoadArgs at load start. When it is set, GetChildObjects drops each object that
    ''' is not an organizational unit, container or domainDNS, and group members are not read.
    ''' </summary>
    Public Property ShowContainersAndOUsOnly() As Boolean
        Get
            Return _ShowContainersAndOUsOnly
        End Get
        Set(ByVal value As Boolean)
            _ShowContainersAndOUsOnly = value
        End Set
    End Property
    Public ReadOnly Property LoadInProgress() As Boolean
        Get
            Return _LoadInProgress
        End Get
    End Property
    ''' <summary>
    ''' Casts the base selection, so it assumes the selected node is an AdTreeNode or Nothing.
    ''' </summary>
    Public Shadows Property SelectedNode() As AdTreeNode
        Get
            Return CType(MyBase.SelectedNode, AdTreeNode)
        End Get
        Set(ByVal value As AdTreeNode)
            MyBase.SelectedNode = value
        End Set
    End Property
    ''' <summary>
    ''' Only a request flag; it turns False again once the loader reports the cancellation.
    ''' </summary>
    Public ReadOnly Property LoadCancelled() As Boolean
        Get
            Return _LoadCancelled
        End Get
    End Property
    Public Sub LoadDirectoryObjectsAsync()
        LoadDirectoryObjectsAsync(String.Empty)
    End Sub
    ''' <summary>
    ''' Returns once the thread has started. Results arrive on the UI thread through LoadCompleted,
    ''' LoadingObjectChanged or ExceptionThrown. Throws InvalidOperationException while a load is
    ''' in progress.
    ''' </summary>
    Public Sub LoadDirectoryObjectsAsync(ByVal RootPath As String)
        If _LoadInProgress Then Throw New InvalidOperationException("A load is already in progress. Test the LoadInProgress property before starting another load")
        ' Old nodes disappear at once, but the new root only appears when UI_bgthread_Completed
        ' runs.
        Nodes.Clear()
        _LoadCancelled = False
        ' Set before the thread starts, so a second call made in the meantime throws. The catch
        ' resets it if the thread cannot be started.
        _LoadInProgress = True
        Try
            Dim bgthread As New Thread(AddressOf Me.LoadDirectoryObjects)
            ' A background thread, so an unfinished load does not keep the process alive.
            bgthread.IsBackground = True
            Dim LoadArgs As New LoadArgs
            LoadArgs.InitialLoad = True
            LoadArgs.DoLoadOnDemand = LoadOnDemand
            LoadArgs.RootDirectoryEntryPath = RootPath
            LoadArgs.ContainersOnly = ShowContainersAndOUsOnly
            bgthread.Start(LoadArgs)
        Catch ex As Exception
            _LoadInProgress = False
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Cooperative: the loader checks the flag only before each top-level child, so a subtree
    ''' already being read finishes first.
    ''' </summary>
    Public Sub CancelLoad()
        _LoadCancelled = True
    End Sub
#End Region

#Region "Private THREADED Methods"

    ''' <summary>
    ''' Runs on the worker thread for initial loads and directly on the UI thread for on-demand
    ''' expansion; in the second case the Invoke calls run their targets straight away.
    ''' </summary>
    Private Sub LoadDirectoryObjects(ByVal LoadArguments As Object)
        Dim RootDirEntry As DirectoryEntry = Nothing
        Try
            Dim LoadArgs As LoadArgs = CType(LoadArguments, LoadArgs)
            RootDirEntry = New DirectoryEntry(LoadArgs.RootDirectoryEntryPath, AuthUsername, AuthPassword, AuthenticationTypes.Secure)
            ' The root's distinguished name is reported as progress and becomes the root node's
            ' DistinguishedName.
            Dim RootPathString As String = RootDirEntry.Properties("distinguishedName").Value.ToString
            Me.Invoke(New Action(Of String)(AddressOf UI_RaiseProgressChangedEvent), RootPathString)
            ' Remove(0, 3) strips the three-character naming prefix, so an entry named "OU=Sales"
            ' is shown as "Sales".
            Dim RootADNode As New AdTreeNode(RootDirEntry.Name.Remove(0, 3), RootPathString, GetAdObjectType(RootDirEntry))
            For Each entry As DirectoryEntry In RootDirEntry.Children
                If LoadCancelled Then
                    ' Reports the cancellation and stops; nothing built so far is added, and
                    ' Finally still disposes the root entry.
                    Me.Invoke(New MethodInvoker(AddressOf UI_LoadCancelled))
                    Return
                End If
                ' Recursive is Not DoLoadOnDemand: a full load goes all the way down, while an
                ' on-demand load reads only this one level.
                Dim ADNode As AdTreeNode = GetChildObjects(entry, Not (LoadArgs.DoLoadOnDemand), LoadArgs.ContainersOnly)
                If ADNode IsNot Nothing Then RootADNode.Nodes.Add(ADNode)
            Next
            ' Initial loads hand the finished root to the UI thread. Expansions instead move its
            ' children under the expanded node after Clear removes the placeholder, and the built
            ' root node itself is discarded.
            If LoadArgs.InitialLoad Then
                Me.Invoke(New Action(Of AdTreeNode)(AddressOf UI_bgthread_Completed), RootADNode)
            Else
                LoadArgs.ExpandedNode.Nodes.Clear()
                For index As Integer = 0 To RootADNode.Nodes.Count - 1
                    LoadArgs.ExpandedNode.Nodes.Add(RootADNode.Nodes(index))
                Next
                ' Raised directly on the calling thread, which for expansions is the UI thread.
                RaiseEvent LoadCompleted(Me, New AdTreeViewLoadCompletedEventArgs(False))
            End If
        Catch ex As Exception
            ' A failure while reporting the error is swallowed, so nothing escapes the worker
            ' thread.
            Try
                Me.Invoke(New Action(Of AdTreeViewExceptionEventArgs)(AddressOf UI_RaiseExceptionThrownEvent), New AdTreeViewExceptionEventArgs(ex, "Unexpected error in LoadDirectoryObjects"))
            Catch ex2 As Exception

            End Try
        Finally
            ' Runs on every path, including cancellation and errors. Releases the root entry's
            ' directory connection.
            If RootDirEntry IsNot Nothing Then RootDirEntry.Dispose()
            _LoadInProgress = False
        End Try
    End Sub
    ''' <summary>
    ''' Builds the node for one entry and, depending on the settings, its subtree; returns Nothing
    ''' when ContainersOnly filters the entry out. Progress is reported before that filter, so
    ''' skipped objects still appear in LoadingObjectChanged.
    ''' </summary>
    Private Function GetChildObjects(ByVal ObjectDE As DirectoryEntry, ByVal Recursive As Boolean, ByVal ContainersOnly As Boolean) As AdTreeNode
        Dim ObjectDN As String = ObjectDE.Properties("distinguishedName").Value.ToString
        Me.Invoke(New Action(Of String)(AddressOf UI_RaiseProgressChangedEvent), ObjectDN)
        If ContainersOnly AndAlso ObjectDE.SchemaClassName <> "organizationalUnit" AndAlso ObjectDE.SchemaClassName <> "container" AndAlso ObjectDE.SchemaClassName <> "domainDNS" Then Return Nothing
        Dim ADNode As New AdTreeNode(ObjectDE.Name.Remove(0, 3), ObjectDN, GetAdObjectType(ObjectDE))
        'load children of groups...performed based on the setting only!
        If ExpandGroups AndAlso ADNode.AdObjectType = AdObjectTypes.Group AndAlso Not (ContainersOnly) Then
            ' The native Members call returns raw directory objects. Each one is wrapped in a
            ' DirectoryEntry, turned into a leaf node and disposed. This branch takes precedence
            ' over Recursive, so a group's own children and its members' members are never read.
            Dim members As System.Collections.IEnumerable = CType(ObjectDE.Invoke("Members", Nothing), System.Collections.IEnumerable)
            For Each x As Object In members
                Using directoryObjectEntry As New DirectoryEntry(x)
                    ADNode.Nodes.Add(New AdTreeNode(directoryObjectEntry.Name.Remove(0, 3), directoryObjectEntry.Properties("distinguishedName").Value.ToString, GetAdObjectType(directoryObjectEntry)))
                End Using
            Next
        ElseIf Recursive Then 'ONLY load children of these objects if instructed to do so...keeps load times to a minumum for the root nodes
            For Each child As DirectoryEntry In ObjectDE.Children
                ' Only these five schema classes are descended into; other children are skipped
                ' entirely.
                If child.SchemaClassName = "computer" Or _
                    child.SchemaClassName = "container" Or _
                    child.SchemaClassName = "group" Or _
                    child.SchemaClassName = "organizationalUnit" Or _
                    child.SchemaClassName = "user" Then

                    Dim node As AdTreeNode = GetChildObjects(child, True, ContainersOnly)
                    If node IsNot Nothing Then ADNode.Nodes.Add(node)
                End If
            Next
        ElseIf ObjectDE.SchemaClassName = "organizationalUnit" Or ObjectDE.SchemaClassName = "container" Then
            ' The placeholder text node gives an unloaded OU or container an expand glyph, and the
            ' load in BeforeExpand clears it. Groups and domainDNS entries never receive one.
            ADNode.Nodes.Add("Loading...")
        End If

        Return ADNode
    End Function
    ''' <summary>
    ''' Schema classes not listed here fall back to Container, and domainDNS maps to ADroot.
    ''' </summary>
    Private Function GetAdObjectType(ByVal ObjectDE As DirectoryEntry) As AdObjectTypes
        If ObjectDE.SchemaClassName = "organizationalUnit" Then Return AdObjectTypes.OrganizationalUnit
        If ObjectDE.SchemaClassName = "container" Then Return AdObjectTypes.Container
        If ObjectDE.SchemaClassName = "computer" Then Return AdObjectTypes.Computer
        If ObjectDE.SchemaClassName = "group" Then Return AdObjectTypes.Group
        If ObjectDE.SchemaClassName = "user" Then Return AdObjectTypes.User
        If ObjectDE.SchemaClassName = "domainDNS" Then Return AdObjectTypes.ADroot
        Return AdObjectTypes.Container
    End Function
    ''' <summary>
    ''' Runs on the UI thread, the thread the control's nodes must be added on.
    ''' </summary>
    Private Sub UI_bgthread_Completed(ByVal RootADNode As AdTreeNode)
        _LoadInProgress = False
        Me.Nodes.Add(RootADNode)
        RaiseEvent LoadCompleted(Me, New AdTreeViewLoadCompletedEventArgs(False))
    End Sub
    ''' <summary>
    ''' Resets the request flag so the next load is not cancelled immediately, then reports
    ''' LoadCancelled as True.
    ''' </summary>
    Private Sub UI_LoadCancelled()
        _LoadCancelled = False
        _LoadInProgress = False
        RaiseEvent LoadCompleted(Me, New AdTreeViewLoadCompletedEventArgs(True))
    End Sub

    Private Sub UI_RaiseProgressChangedEvent(ByVal text As String)
        RaiseEvent LoadingObjectChanged(Me, New AdTreeViewLoadingEventArgs(text))
    End Sub
    Private Sub UI_RaiseExceptionThrownEvent(ByVal info As AdTreeViewExceptionEventArgs)
        RaiseEvent ExceptionThrown(Me, info)
    End Sub

#End Region

#Region "Private NON-THREADED Methods"
    ''' <summary>
    ''' Reloads the node's children synchronously before it opens, so the UI waits for the directory
    ''' reads. The path is built from the expanded node's DistinguishedName.
    ''' </summary>
    Private Sub AdTreeView_BeforeExpand(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles Me.BeforeExpand
        Try
            If LoadOnDemand Then
                _LoadCancelled = False
                _LoadInProgress = True
                Dim LoadArgs As New LoadArgs
                LoadArgs.InitialLoad = False
                LoadArgs.RootDirectoryEntryPath = "LDAP://" & LdapPrefix & CType(e.Node, AdTreeNode).DistinguishedName
                LoadArgs.DoLoadOnDemand = LoadOnDemand
                LoadArgs.ContainersOnly = ShowContainersAndOUsOnly
                LoadArgs.ExpandedNode = CType(e.Node, AdTreeNode)
                LoadDirectoryObjects(LoadArgs)
            End If

        Catch ex As Exception
            ' Called directly, since this handler already runs on the UI thread.
            UI_RaiseExceptionThrownEvent(New AdTreeViewExceptionEventArgs(ex, "Exception thrown in internal BeforeExpand event"))
        Finally
            _LoadInProgress = False
        End Try
    End Sub
#End Region

End Class
