Imports FastAuditUI

''' <summary>
''' Audit Now and Export against the stand-in Windows PC in stubs/registry, audited as localhost.
''' </summary>
Public Class AuditTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance of the class for each test, so each test gets its own shown main
    ''' window, and Dispose closes it.
    ''' </summary>
    Private ReadOnly Main As MainForm = ShowMainForm()

    ''' <summary>
    ''' Runs before any instance is built, so before any test reads the registry; the random folder
    ''' name gives each run its own copy of the stored hives.
    ''' </summary>
    Shared Sub New()
        ' Mono writes into the store, so the tests read a copy of it.
        Dim Store As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        FileIO.FileSystem.CopyDirectory(RepoPath("stubs/registry"), Store)
        Environment.SetEnvironmentVariable("MONO_REGISTRY_PATH", Store)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Main.Dispose()
    End Sub

    ''' <summary>
    ''' Adds each name through the Add button and starts the audit, then returns the grid as one
    ''' string array per row, with the cells in column order.
    ''' </summary>
    Private Function AuditNow(ByVal ParamArray Computers() As String) As List(Of String())
        For Each Computer As String In Computers
            Main.ComputerNameBox.Text = Computer
            Main.AddBtn.PerformClick()
        Next
        Main.AuditBtn.PerformClick()
        ' A disabled button right after the click shows the audit runs in the background; WaitFor
        ' then pumps messages until the status reads Ready, and fails after ten seconds.
        Assert.False(Main.AuditBtn.Enabled)
        DialogAnswerer.WaitFor(Function() Main.StatusLbl.Text = "Ready")
        Assert.True(Main.AuditBtn.Enabled AndAlso Main.TargetGrp.Enabled)
        Return Main.ResultsDGV.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells.Cast(Of DataGridViewCell).Select(Function(c) CStr(c.Value)).ToArray()).ToList()
    End Function

    <Fact>
    Public Sub AuditListsWindowsAndEachProgram()
        ' Row 0 is the Windows row, so its place is fixed. The program rows are joined as name and
        ' version and sorted, so the order the registry lists them in does not matter.
        Dim Rows As List(Of String()) = AuditNow("localhost")
        ' Columns: computer, status, software name, software version, product key, product ID.
        Assert.Equal({"localhost", "Success", "Windows Operating System", "Windows 7 Professional", "TFD6R-Q2XHK-WB8JM-CY4G7-PVK3D", "00371-OEM-8992671-00524"}, Rows(0))
        Assert.Equal({"Example Archiver 19.00", "Example PDF Reader 11.0.23", "Example Text Editor 8.1.2"}, Rows.Skip(1).Select(Function(r) r(2) & " " & r(3)).OrderBy(Function(s) s))
    End Sub

    <Fact>
    Public Sub UntickedBoxesLeaveBlanksAndAFailedPingIsReported()
        ' With both boxes unticked, the product key and ID cells stay blank while the ping test
        ' stays on. The reserved .invalid name never resolves, so its status must begin with the
        ' ping failure text.
        Main.WindowsProductIdChk.Checked = False
        Main.WindowsProdKeyChk.Checked = False
        Dim Rows As List(Of String()) = AuditNow("localhost", "nosuchpc.invalid")
        Dim Windows As String() = Rows.First(Function(r) r(0) = "localhost")
        Assert.Equal({"Success", "", ""}, {Windows(1), Windows(4), Windows(5)})
        Assert.StartsWith("Ping test failed: ", Rows.Single(Function(r) r(0) = "nosuchpc.invalid")(1))
    End Sub

    <Fact>
    Public Sub ARegistryThatCannotBeReadIsReported()
        ' With the ping off, the unresolvable name goes on to the remote registry open, which
        ' fails; the test only needs a non-empty status other than Success.
        Main.PingChk.Checked = False
        Dim Row As String() = AuditNow("nosuchpc.invalid").Single()
        Assert.NotEqual("Success", Row(1))
        Assert.False(String.IsNullOrEmpty(Row(1)))
    End Sub

    <Fact>
    Public Sub ExportWritesTheResults()
        Dim Rows As List(Of String()) = AuditNow("localhost")
        ' The save dialog gets a random .csv path in the temp folder, and the only message box
        ' expected is the completion notice.
        Dim Saved As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName() & ".csv")
        Using Answerer As New DialogAnswerer(Saved)
            Main.ExportBtn.PerformClick()
            Assert.Equal({"Export Complete"}, Answerer.Captions)
        End Using
        Dim Lines As String() = File.ReadAllLines(Saved)
        ' After the fixed header, each line is one grid row with every cell in double quotes,
        ' joined by commas: cells localhost and Success give "localhost","Success".
        Assert.Equal("Computer Name,Audit Status,Software Name,Software Version,Product Key,Product ID", Lines(0))
        Assert.Equal(Rows.Select(Function(r) """" & String.Join(""",""", r) & """"), Lines.Skip(1))
    End Sub
End Class
