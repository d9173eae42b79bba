Imports System.Net
Imports FastAuditUI

''' <summary>
''' The update check against a site on this machine that publishes a given version, reached as
''' the program's own URL through a proxy.
''' </summary>
Public Class UpdateTests
    Implements IDisposable

    ''' <summary>
    ''' A listener on loopback port 8643 acts as the proxy for every web request, and answers any
    ''' URL with the Published text.
    ''' </summary>
    Private ReadOnly Site As New Sockets.TcpListener(IPAddress.Loopback, 8643)
    Private Published As String

    Public Sub New()
        Site.Start()
        ' Setting the default proxy routes WebClient's request for the latest-version URL to the
        ' listener.
        WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:8643/")
        Dim Answer As AsyncCallback = Nothing
        ' Each connection first queues the next accept, reads header lines up to the blank line,
        ' then replies with HTTP 1.0 and Published as the body. After Stop, the
        ' ObjectDisposedException from EndAcceptTcpClient ends the chain.
        Answer = Sub(Pending)
                     Try
                         Using Client As Sockets.TcpClient = Site.EndAcceptTcpClient(Pending), Stream As IO.Stream = Client.GetStream()
                             Site.BeginAcceptTcpClient(Answer, Nothing)
                             Dim Reader As New StreamReader(Stream)
                             Do Until Reader.ReadLine() = String.Empty
                             Loop
                             Dim Reply As Byte() = Text.Encoding.ASCII.GetBytes("HTTP/1.0 200 OK" & vbCrLf & vbCrLf & Published & vbCrLf)
                             Stream.Write(Reply, 0, Reply.Length)
                         End Using
                     Catch ex As ObjectDisposedException
                         ' The site was stopped.
                     End Try
                 End Sub
        Site.BeginAcceptTcpClient(Answer, Nothing)
    End Sub

    ''' <summary>
    ''' Stopping the listener and clearing the proxy keeps later requests off the closed port.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Site.Stop()
        WebRequest.DefaultWebProxy = Nothing
    End Sub

    Private Function CheckForUpdates(Optional ByVal Answer As String = "OK") As List(Of String)
        Using Main As MainForm = ShowMainForm(), Answerer As New DialogAnswerer(Answer)
            Main.CheckForUpdatesToolStripMenuItem.PerformClick()
            Return Answerer.Captions
        End Using
    End Function

    <Fact>
    Public Sub CheckForUpdatesOffersOnlyANewerVersion()
        Dim Current As Version = FastAuditUI.My.MyProject.Application.Info.Version
        Published = Current.ToString()
        Assert.Equal({"No Update Available"}, CheckForUpdates())
        Published = New Version(Current.Major, Current.Minor + 1).ToString()
        Assert.Equal({"New Version Available"}, CheckForUpdates("No"))
    End Sub

    <Fact>
    Public Sub AFailingSiteIsShownUnlessSuppressed()
        ' With the listener stopped the download fails: the suppressed call returns False, while
        ' the menu check shows the failure message.
        Site.Stop()
        Assert.False(SharedMethods.IsUpdateAvailable(True))
        Assert.Equal({"Unable To Check For Updates"}, CheckForUpdates())
    End Sub
End Class
