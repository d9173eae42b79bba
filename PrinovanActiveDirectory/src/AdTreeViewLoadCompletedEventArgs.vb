' Event data for LoadCompleted; the control sets LoadCancelled to True only when a load stopped
' because cancellation was requested.
Option Explicit On

Public Class AdTreeViewLoadCompletedEventArgs
    Inherits EventArgs

    Private _LoadCancelled As Boolean
    Public Property LoadCancelled() As Boolean
        Get
            Return _LoadCancelled
        End Get
        Set(ByVal value As Boolean)
            _LoadCancelled = value
        End Set
    End Property
    Public Sub New(ByVal Cancelled As Boolean)
        Me.LoadCancelled = Cancelled
    End Sub


End Class
