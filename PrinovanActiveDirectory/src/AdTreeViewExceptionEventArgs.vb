' Event data for ExceptionThrown, pairing the caught exception with a note of where the control
' caught it.
Option Explicit On
Public Class AdTreeViewExceptionEventArgs
    Inherits System.EventArgs

    Private _ExceptionObject As Exception
    Private _AdditionalInformation As String

    Public Property ExceptionObject() As Exception
        Get
            Return _ExceptionObject
        End Get
        Set(ByVal value As Exception)
            _ExceptionObject = value
        End Set
    End Property
    Public Property AdditionalInformation() As String
        Get
            Return _AdditionalInformation
        End Get
        Set(ByVal value As String)
            _AdditionalInformation = value
        End Set
    End Property

    ''' <summary>
    ''' The parameterless form leaves both properties Nothing until they are set.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' The control passes the exception together with a fixed location message.
    ''' </summary>
    Public Sub New(ByVal exc As Exception, ByVal info As String)
        ExceptionObject = exc
        AdditionalInformation = info
    End Sub
End Class
