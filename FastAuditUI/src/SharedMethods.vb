Imports Microsoft.Win32

''' <summary>
''' Work shared by the forms: reading an audited computer's Windows details, the update check and
''' the directory tree's images.
''' </summary>
Public Module SharedMethods

    ''' <summary>
    ''' The latest published version number, as one line of plain text.
    ''' </summary>
    Public Const LatestVersionUrl As String = "http://www.softwarevendor.example/Software/FastSoftwareAudit/LatestVersion.txt"

    ''' <summary>
    ''' Reads the Windows name from the computer's registry, and the product ID and key where the
    ''' caller passed an empty string for them; Nothing stays Nothing. Failures throw.
    ''' </summary>
    Public Sub GetWindowsDetails(ByVal ComputerName As String, ByRef OperatingSystemName As String, ByRef WindowsProductId As String, ByRef WindowsProductKey As String)
        Dim LocalMachine As RegistryKey = Registry.LocalMachine
        If ComputerName <> "." AndAlso String.Compare(ComputerName, "localhost", True) <> 0 AndAlso String.Compare(ComputerName, Environment.MachineName, True) <> 0 Then
            LocalMachine = RegistryKey.OpenRemoteBaseKey(RegistryHive.LocalMachine, ComputerName)
        End If
        Using CurrentVersion As RegistryKey = LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows NT\CurrentVersion")
            OperatingSystemName = CStr(CurrentVersion.GetValue("ProductName"))
            If WindowsProductId IsNot Nothing Then WindowsProductId = CStr(CurrentVersion.GetValue("ProductId"))
            If WindowsProductKey IsNot Nothing Then WindowsProductKey = DecodeProductKey(CType(CurrentVersion.GetValue("DigitalProductId"), Byte()))
        End Using
    End Sub

    ''' <summary>
    ''' Bytes 52 to 66 of DigitalProductId hold the key as a base-24 number, written out in five
    ''' groups of five characters.
    ''' </summary>
    Private Function DecodeProductKey(ByVal DigitalProductId As Byte()) As String
        Const KeyChars As String = "BCDFGHJKMPQRTVWXY2346789"
        Dim KeyBytes(14) As Byte
        Array.Copy(DigitalProductId, 52, KeyBytes, 0, 15)
        Dim Key As String = String.Empty
        For i As Integer = 24 To 0 Step -1
            Dim Current As Integer = 0
            For j As Integer = 14 To 0 Step -1
                Current = Current * 256 Xor KeyBytes(j)
                KeyBytes(j) = CByte(Current \ 24)
                Current = Current Mod 24
            Next
            Key = KeyChars(Current) & Key
            If i Mod 5 = 0 AndAlso i <> 0 Then Key = "-" & Key
        Next
        Return Key
    End Function

    ''' <summary>
    ''' True when the published version is newer than this one. A failure gives False when
    ''' SuppressErrors is True, and is thrown otherwise.
    ''' </summary>
    Public Function IsUpdateAvailable(ByVal SuppressErrors As Boolean) As Boolean
        Try
            Using Client As New Net.WebClient()
                Return New Version(Client.DownloadString(LatestVersionUrl).Trim()) > My.Application.Info.Version
            End Using
        Catch ex As Exception When SuppressErrors
            Return False
        End Try
    End Function

    Public ReadOnly Property ContainerIcon As Image
        Get
            Return CType(My.Resources.ResourceManager.GetObject("ContainerIcon"), Image)
        End Get
    End Property

    Public ReadOnly Property OUIcon As Image
        Get
            Return CType(My.Resources.ResourceManager.GetObject("OUIcon"), Image)
        End Get
    End Property

    Public ReadOnly Property DomainIcon As Image
        Get
            Return CType(My.Resources.ResourceManager.GetObject("DomainIcon"), Image)
        End Get
    End Property

End Module
