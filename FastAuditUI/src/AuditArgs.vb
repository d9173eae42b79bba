''' <summary>
''' What to audit on one computer. Copied from the form's controls on the UI thread.
''' </summary>
Public Class AuditArgs
    Public Property ComputerName As String
    Public Property DoPingTest As Boolean
    Public Property GetWindowsKey As Boolean
    Public Property GetWindowsProductId As Boolean
End Class
