Imports System.DirectoryServices

''' <summary>
''' The container chosen in SelectContainerDialog and whether its sub containers are searched too.
''' </summary>
Public Class ADImportArgs
    Public Property SearchRoot As DirectoryEntry
    Public Property IncludeSub As Boolean
End Class
