' Stand-in for the outside EnumInstalledPrograms library that MainForm imports (no package
' registry serves it). It lists the programs in a computer's Uninstall keys: Registry.LocalMachine
' for this machine ("localhost", "." or its own name), the remote registry otherwise.
Imports Microsoft.Win32

Public Class InstalledProgram
    Public Property DisplayName As String
    Public Property Version As String

    ''' <summary>
    ''' Reads the Uninstall key and its Wow6432Node twin. Entries with no DisplayName are skipped, and
    ''' so are updates (entries with a ParentKeyName) unless IncludeUpdates is True.
    ''' </summary>
    Public Shared Function GetInstalledPrograms(ByVal ComputerName As String, ByVal IncludeUpdates As Boolean) As List(Of InstalledProgram)
        Dim Programs As New List(Of InstalledProgram)
        Dim LocalMachine As RegistryKey = Registry.LocalMachine
        If ComputerName <> "." AndAlso String.Compare(ComputerName, "localhost", True) <> 0 AndAlso String.Compare(ComputerName, Environment.MachineName, True) <> 0 Then
            LocalMachine = RegistryKey.OpenRemoteBaseKey(RegistryHive.LocalMachine, ComputerName)
        End If
        For Each UninstallPath As String In {"SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall", "SOFTWARE\Wow6432Node\Microsoft\Windows\CurrentVersion\Uninstall"}
            Using Uninstall As RegistryKey = LocalMachine.OpenSubKey(UninstallPath)
                ' A 32-bit Windows has no Wow6432Node.
                If Uninstall Is Nothing Then Continue For
                For Each EntryName As String In Uninstall.GetSubKeyNames()
                    Using Entry As RegistryKey = Uninstall.OpenSubKey(EntryName)
                        Dim DisplayName As String = CStr(Entry.GetValue("DisplayName"))
                        If String.IsNullOrEmpty(DisplayName) OrElse (Not IncludeUpdates AndAlso Entry.GetValue("ParentKeyName") IsNot Nothing) Then Continue For
                        Programs.Add(New InstalledProgram With {.DisplayName = DisplayName, .Version = CStr(Entry.GetValue("DisplayVersion"))})
                    End Using
                Next
            End Using
        Next
        Return Programs
    End Function
End Class
