Imports EnumInstalledPrograms

''' <summary>
''' The outcome of auditing one computer. ErrorDetails stays empty unless a step fails.
''' </summary>
Public Class AuditResult
    Public Property ComputerName As String
    Public Property ErrorDetails As String = String.Empty
    Public Property OperatingSystemName As String
    Public Property WindowsProductId As String
    Public Property WindowsProductKey As String
    Public Property Software As List(Of InstalledProgram)
End Class
