' Event data for LoadingObjectChanged, carrying the distinguished name of the directory object the
' loader is reading right now.
Option Explicit On

Public Class AdTreeViewLoadingEventArgs
    Inherits System.EventArgs

    Private _CurrentObjectPath As String
    Public Property CurrentObjectPath() As String
        Get
            Return _CurrentObjectPath
        End Get
        Set(ByVal value As String)
            _CurrentObjectPath = value
        End Set
    End Property
    Public Sub New(ByVal CurrentADObjectPath As String)
        Me.CurrentObjectPath = CurrentADObjectPath
    End Sub
End Class
