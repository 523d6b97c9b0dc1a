' Stand-in for System.IO.Ports.SerialPort, built only off Windows: Mono's own cannot set
' ReceivedBytesThreshold and never raises DataReceived. It drives a Linux serial device
' (PortName such as /dev/ttyUSB0) as a stream, with a reader thread, and has only the members
' the program calls.

Namespace Global.System.IO.Ports

    Public Class SerialDataReceivedEventArgs
        Inherits EventArgs
        Public ReadOnly EventType As SerialData
        Public Sub New(ByVal eventType As SerialData)
            Me.EventType = eventType
        End Sub
    End Class

    Public Class SerialPort
        Inherits System.ComponentModel.Component

        ''' <summary>
        ''' The default name is a Linux device in this stub, where the public class starts with
        ''' COM1.
        ''' </summary>
        Public Property PortName As String = "/dev/ttyS0"
        Public Property BaudRate As Integer = 9600
        ''' <summary>
        ''' DtrEnable and RtsEnable are only stored in this stub and never reach the line, whereas
        ''' the public class drives those signals on an open port.
        ''' </summary>
        Public Property DtrEnable As Boolean
        Public Property RtsEnable As Boolean
        Public Property ReadBufferSize As Integer = 4096
        Public Property WriteBufferSize As Integer = 2048
        Public Property ReceivedBytesThreshold As Integer = 1
        Public Property Encoding As System.Text.Encoding = System.Text.Encoding.ASCII
        Public Event DataReceived(ByVal sender As Object, ByVal e As SerialDataReceivedEventArgs)

        Private stmPort As FileStream
        Private thrReader As Threading.Thread
        Private blnOpen As Boolean
        Private lstInBuffer As New Collections.Generic.List(Of Byte)

        <Runtime.InteropServices.DllImport("libc", SetLastError:=True)> Private Shared Function poll(ByVal fds As Integer(), ByVal nfds As UInteger, ByVal timeout As Integer) As Integer
        End Function
        <Runtime.InteropServices.DllImport("libc")> Private Shared Function tcgetattr(ByVal fd As Integer, ByVal termios As Byte()) As Integer
        End Function
        <Runtime.InteropServices.DllImport("libc")> Private Shared Function tcsetattr(ByVal fd As Integer, ByVal actions As Integer, ByVal termios As Byte()) As Integer
        End Function
        <Runtime.InteropServices.DllImport("libc")> Private Shared Sub cfmakeraw(ByVal termios As Byte())
        End Sub
        <Runtime.InteropServices.DllImport("libc")> Private Shared Function cfsetspeed(ByVal termios As Byte(), ByVal speed As UInteger) As Integer
        End Function

        Public Sub New(ByVal container As System.ComponentModel.IContainer)
            container.Add(Me)
        End Sub

        Public ReadOnly Property IsOpen() As Boolean
            Get
                Return blnOpen
            End Get
        End Property

        ' Writes go straight to the device, so nothing waits.
        Public ReadOnly Property BytesToWrite() As Integer
            Get
                Return 0
            End Get
        End Property

        Public Shared Function GetPortNames() As String()
            Dim lstNames As New Collections.Generic.List(Of String)
            For Each strPattern As String In New String() {"ttyS*", "ttyUSB*", "ttyACM*"}
                lstNames.AddRange(Directory.GetFiles("/dev", strPattern))
            Next
            Return lstNames.ToArray()
        End Function

        Public Sub Open()
            If blnOpen Then Throw New InvalidOperationException("The port is already open.")
            stmPort = New FileStream(PortName, FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite, 1)
            ' Raw 8-bit line at BaudRate; a pseudo-terminal takes it as it is.
            Dim bytTermios(63) As Byte
            Dim intFd As Integer = stmPort.SafeFileHandle.DangerousGetHandle().ToInt32()
            If tcgetattr(intFd, bytTermios) = 0 Then
                cfmakeraw(bytTermios)
                cfsetspeed(bytTermios, BaudCode(BaudRate))
                tcsetattr(intFd, 0, bytTermios)
            End If
            SyncLock lstInBuffer
                lstInBuffer.Clear()
            End SyncLock
            blnOpen = True
            thrReader = New Threading.Thread(AddressOf ReadLoop)
            thrReader.IsBackground = True
            thrReader.Start()
        End Sub

        Private Shared Function BaudCode(ByVal intBaud As Integer) As UInteger
            Select Case intBaud
                Case 9600 : Return &O15UI
                Case 38400 : Return &O17UI
                Case 57600 : Return &O10001UI
                Case 115200 : Return &O10002UI
                Case Else : Return &O16UI   '19200
            End Select
        End Function

        Public Sub Close()
            If Not blnOpen Then Exit Sub
            blnOpen = False
            ' The reader polls in short steps, so it sees the flag and leaves before the stream goes.
            If Not thrReader Is Threading.Thread.CurrentThread Then thrReader.Join()
            stmPort.Close()
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then Close()
            MyBase.Dispose(disposing)
        End Sub

        Public Sub Write(ByVal text As String)
            If Not blnOpen Then Throw New InvalidOperationException("The port is closed.")
            Dim bytData() As Byte = Encoding.GetBytes(text)
            stmPort.Write(bytData, 0, bytData.Length)
            stmPort.Flush()
        End Sub

        ''' <summary>
        ''' Unlike the public class, ReadExisting and DiscardInBuffer here do not throw when the
        ''' port is closed; ReadExisting returns whatever bytes are still buffered.
        ''' </summary>
        Public Function ReadExisting() As String
            Dim bytData() As Byte
            SyncLock lstInBuffer
                bytData = lstInBuffer.ToArray()
                lstInBuffer.Clear()
            End SyncLock
            Return Encoding.GetString(bytData)
        End Function

        Public Sub DiscardInBuffer()
            SyncLock lstInBuffer
                lstInBuffer.Clear()
            End SyncLock
        End Sub

        ''' <summary>
        ''' The body is empty in this stub, while the public class clears its transmit buffer and
        ''' throws InvalidOperationException when the port is closed.
        ''' </summary>
        Public Sub DiscardOutBuffer()
        End Sub

        Private Sub ReadLoop()
            Dim bytRead(ReadBufferSize - 1) As Byte
            Dim intCount As Integer
            Dim blnRaise As Boolean
            ' pollfd: the descriptor, then POLLIN (1) as the events asked for.
            Dim intPoll() As Integer = {stmPort.SafeFileHandle.DangerousGetHandle().ToInt32(), 1}
            Try
                Do While blnOpen
                    intPoll(1) = 1
                    If poll(intPoll, 1UI, 50) > 0 Then
                        intCount = stmPort.Read(bytRead, 0, bytRead.Length)
                        If intCount = 0 Then Threading.Thread.Sleep(50)
                        SyncLock lstInBuffer
                            For intIndex As Integer = 0 To intCount - 1
                                lstInBuffer.Add(bytRead(intIndex))
                            Next
                            blnRaise = intCount > 0 AndAlso lstInBuffer.Count >= ReceivedBytesThreshold
                        End SyncLock
                        If blnRaise Then RaiseEvent DataReceived(Me, New SerialDataReceivedEventArgs(SerialData.Chars))
                    End If
                Loop
            Catch ex As IOException
                ' The device went away; the port stays as the program left it.
            End Try
        End Sub

    End Class

End Namespace
