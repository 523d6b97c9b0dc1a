' Stand-in for the servo drive, which can't be had here: a console program that answers the
' program's Modbus RTU frames on its end of a pseudo-terminal pair (made by socat).
' Usage: mono DriveStandIn.exe <device> [--rs232]   (--rs232 echoes each request first)
Module DriveStandIn

    Private intRegister(65535) As Integer
    Private dtmStart As DateTime = DateTime.Now
    Private Const intCountsPerSecond As Integer = 4000

    ' Tuning block (0x3000, 52 words) and scratch pad (0x2800, 10 words) as the program's
    ' defaults send them, so that a first read works; ID 99 sits in word 0x3018.
    Private Const strTuning As String = "0014001400280336058800000006D3A0000008BD0006D3A0000008BD0000200000000064001E018000000A00003C0000009900007500001E001EB6D0001EB6D000000800000000010000000603E800110000000000000125FFFFFFFFFFFFFFFFFFFFFFFFFFFFFFFF"
    Private Const strScratchPad As String = "7265766F6C7574696F6E73FFFFFFFFFF000A000A"

    Sub Main(ByVal strArgs() As String)
        Dim blnEcho As Boolean = Array.IndexOf(strArgs, "--rs232") >= 0
        Dim bytRead(1023) As Byte
        Dim lstFrame As New Collections.Generic.List(Of Byte)
        Dim intCount As Integer

        ' Segment memory from 0x0080, 8 words a segment, is erased to 0xFF.
        For intIndex As Integer = &H80 To &H80 + 1000 * 8 - 1
            intRegister(intIndex) = &HFFFF
        Next
        Store(&H3000, Unhex(strTuning))
        Store(&H2800, Unhex(strScratchPad))
        intRegister(&HC1BA) = &H334A    'version "3J"
        intRegister(&HC07E) = 256 + 16 * 2    'running segment 001
        intRegister(&HC027) = 150    'actual current
        intRegister(&HC033) = 800    'current limit
        intRegister(&HC028) = &HFFF    'no fault present
        intRegister(&HC029) = &HFFF

        Using stmPort As New IO.FileStream(strArgs(0), IO.FileMode.Open, IO.FileAccess.ReadWrite, IO.FileShare.ReadWrite, 1)
            Do
                intCount = stmPort.Read(bytRead, 0, bytRead.Length)
                If intCount = 0 Then
                    Threading.Thread.Sleep(10)
                    Continue Do
                End If
                For intIndex As Integer = 0 To intCount - 1
                    lstFrame.Add(bytRead(intIndex))
                Next
                ' A request is whole when its last two bytes are the CRC of the rest.
                If lstFrame.Count >= 4 AndAlso CrcOk(lstFrame.ToArray()) Then
                    Dim bytReply() As Byte = Answer(lstFrame.ToArray())
                    If Not bytReply Is Nothing Then
                        If blnEcho Then stmPort.Write(lstFrame.ToArray(), 0, lstFrame.Count)
                        stmPort.Write(bytReply, 0, bytReply.Length)
                        stmPort.Flush()
                    End If
                    lstFrame.Clear()
                ElseIf lstFrame.Count > 512 Then
                    lstFrame.Clear()
                End If
            Loop
        End Using
    End Sub

    Private Function Answer(ByVal bytFrame() As Byte) As Byte()
        Dim intAddress As Integer = bytFrame(0)
        Dim intStart As Integer = bytFrame(2) * 256 + bytFrame(3)
        Dim lstReply As New Collections.Generic.List(Of Byte)

        If intAddress <> &H99 And intAddress <> (intRegister(&H3018) And &HFF) Then Return Nothing
        lstReply.Add(CByte(intAddress))
        lstReply.Add(bytFrame(1))
        Select Case bytFrame(1)
            Case 3
                Dim intWords As Integer = bytFrame(4) * 256 + bytFrame(5)
                UpdateLive()
                lstReply.Add(CByte(intWords * 2))
                For intIndex As Integer = intStart To intStart + intWords - 1
                    lstReply.Add(CByte(intRegister(intIndex And &HFFFF) >> 8))
                    lstReply.Add(CByte(intRegister(intIndex And &HFFFF) And &HFF))
                Next
            Case 16
                If bytFrame.Length = 7 Then
                    ' Send ID: address, 10, F0, 00, new ID, CRC.
                    intRegister(&H3018) = bytFrame(4)
                    lstReply.AddRange(New Byte() {bytFrame(2), bytFrame(3), 0, 1})
                Else
                    Dim bytData(bytFrame(6) - 1) As Byte
                    Array.Copy(bytFrame, 7, bytData, 0, bytData.Length)
                    Store(intStart, bytData)
                    lstReply.AddRange(New Byte() {bytFrame(2), bytFrame(3), bytFrame(4), bytFrame(5)})
                End If
            Case Else
                Return Nothing
        End Select
        Dim intCrc As Integer = Crc16(lstReply.ToArray(), lstReply.Count)
        lstReply.Add(CByte(intCrc And &HFF))
        lstReply.Add(CByte(intCrc >> 8))
        Return lstReply.ToArray()
    End Function

    ' The motor turns at a steady speed, so its position advances with time.
    Private Sub UpdateLive()
        Dim lngPosition As Long = CLng((DateTime.Now - dtmStart).TotalSeconds * intCountsPerSecond) And &HFFFFFFFFL
        intRegister(&HC094) = CInt(lngPosition >> 16)
        intRegister(&HC095) = CInt(lngPosition And &HFFFF)
    End Sub

    Private Sub Store(ByVal intStart As Integer, ByVal bytData() As Byte)
        For intIndex As Integer = 0 To bytData.Length \ 2 - 1
            intRegister((intStart + intIndex) And &HFFFF) = bytData(intIndex * 2) * 256 + bytData(intIndex * 2 + 1)
        Next
    End Sub

    Private Function Unhex(ByVal strHex As String) As Byte()
        Dim bytData(strHex.Length \ 2 - 1) As Byte
        For intIndex As Integer = 0 To bytData.Length - 1
            bytData(intIndex) = Convert.ToByte(strHex.Substring(intIndex * 2, 2), 16)
        Next
        Return bytData
    End Function

    Private Function CrcOk(ByVal bytFrame() As Byte) As Boolean
        Dim intCrc As Integer = Crc16(bytFrame, bytFrame.Length - 2)
        Return bytFrame(bytFrame.Length - 2) = (intCrc And &HFF) And bytFrame(bytFrame.Length - 1) = (intCrc >> 8)
    End Function

    ' Modbus CRC16: start FFFF, polynomial A001, sent low byte first.
    Private Function Crc16(ByVal bytData() As Byte, ByVal intLength As Integer) As Integer
        Dim intCrc As Integer = &HFFFF
        For intIndex As Integer = 0 To intLength - 1
            intCrc = intCrc Xor bytData(intIndex)
            For intBit As Integer = 1 To 8
                If (intCrc And 1) = 1 Then
                    intCrc = (intCrc >> 1) Xor &HA001
                Else
                    intCrc >>= 1
                End If
            Next
        Next
        Return intCrc
    End Function

End Module
