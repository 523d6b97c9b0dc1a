' Starts two drive stand-ins on pseudo-terminals (socat): /dev/ttyUSB7 answers plainly and
' /dev/ttyUSB8 echoes each request first, as an RS232 line does.
Public Class DriveFixture
    Implements IDisposable

    Public Const strPort As String = "/dev/ttyUSB7"
    Public Const strEchoPort As String = "/dev/ttyUSB8"
    Private lstProcesses As New List(Of Process)

    Public Sub New()
        ' Process.Start below finds DriveStandIn.exe through the current directory, so it is set
        ' to the test assembly's folder.
        Environment.CurrentDirectory = Path.GetDirectoryName(GetType(DriveFixture).Assembly.Location)
        StartDrive(strPort, "/tmp/eldania-drive7", "")
        StartDrive(strEchoPort, "/tmp/eldania-drive8", " --rs232")
    End Sub

    Private Sub StartDrive(ByVal strDevice As String, ByVal strFarEnd As String, ByVal strOption As String)
        lstProcesses.Add(Process.Start("socat", "pty,raw,echo=0,link=" & strDevice & " pty,raw,echo=0,link=" & strFarEnd))
        Dim dtmEnd As DateTime = DateTime.Now.AddSeconds(10)
        ' And binds tighter than Or, so the wait ends once both links exist or after 10 seconds.
        Do Until File.Exists(strDevice) And File.Exists(strFarEnd) Or DateTime.Now > dtmEnd
            Threading.Thread.Sleep(50)
        Loop
        lstProcesses.Add(Process.Start("mono", "DriveStandIn.exe " & strFarEnd & strOption))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each prcRunning As Process In lstProcesses
            If Not prcRunning.HasExited Then prcRunning.Kill()
        Next
    End Sub
End Class

''' <summary>
''' Every test class marked with the Drive collection shares one DriveFixture, created before the
''' first of them and disposed after the last, and xUnit runs them one at a time.
''' </summary>
<CollectionDefinition("Drive")>
Public Class DriveCollection
    Implements ICollectionFixture(Of DriveFixture)
End Class
