' A tree node that carries a directory object's distinguished name and kind, and chooses its icons
' from that kind.
Option Explicit On
Public Class AdTreeNode
    Inherits TreeNode

    Private _AdObjectType As AdObjectTypes
    Private _DistinguishedName As String

    Public Property DistinguishedName() As String
        Get
            Return _DistinguishedName
        End Get
        Set(ByVal value As String)
            _DistinguishedName = value
        End Set
    End Property

    ''' <summary>
    ''' Setting the kind also sets both ImageKey and SelectedImageKey, so the icon does not change
    ''' when the node is selected. The keys must exist in the owning tree's ImageList for an icon to
    ''' appear.
    ''' </summary>
    Public Property AdObjectType() As AdObjectTypes
        Get
            Return _AdObjectType
        End Get
        Set(ByVal value As AdObjectTypes)
            _AdObjectType = value
            ' A value outside these six cases leaves the image keys as they were.
            Select Case value
                Case Prinovan.ActiveDirectory.AdObjectTypes.ADroot
                    Me.ImageKey = "RootImage"
                    Me.SelectedImageKey = "RootImage"
                Case Prinovan.ActiveDirectory.AdObjectTypes.Computer
                    Me.ImageKey = "ComputerImage"
                    Me.SelectedImageKey = "ComputerImage"
                Case Prinovan.ActiveDirectory.AdObjectTypes.Container
                    Me.ImageKey = "ContainerImage"
                    Me.SelectedImageKey = "ContainerImage"
                Case Prinovan.ActiveDirectory.AdObjectTypes.Group
                    Me.ImageKey = "GroupImage"
                    Me.SelectedImageKey = "GroupImage"
                Case Prinovan.ActiveDirectory.AdObjectTypes.OrganizationalUnit
                    Me.ImageKey = "OrgImage"
                    Me.SelectedImageKey = "OrgImage"
                Case Prinovan.ActiveDirectory.AdObjectTypes.User
                    Me.ImageKey = "UserImage"
                    Me.SelectedImageKey = "UserImage"
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Assigns through the AdObjectType property rather than the field, so a new node gets its icon
    ''' keys at once; name becomes the displayed text.
    ''' </summary>
    Public Sub New(ByVal name As String, ByVal DN As String, ByVal objtype As AdObjectTypes)
        MyBase.New()
        Me.Text = name
        Me.DistinguishedName = DN
        Me.AdObjectType = objtype
    End Sub
End Class
