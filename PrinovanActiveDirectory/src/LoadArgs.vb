' A settings snapshot handed to the loader; ExpandedNode is only set for expansions.
Option Explicit On

Friend Class LoadArgs
    Public RootDirectoryEntryPath As String
    Public DoLoadOnDemand As Boolean
    Public InitialLoad As Boolean
    Public ExpandedNode As AdTreeNode
    Public ContainersOnly As Boolean
End Class
