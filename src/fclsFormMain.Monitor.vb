Option Strict On
Option Explicit On

Imports System.IO.Ports
Imports System.Math

Partial Public Class fclsFormMain
    Inherits System.Windows.Forms.Form

#Region "Controls: TabStop/Enable"
    ''' <summary>
    ''' Polls the drive until gblnStopped is set by btnMonitorStop_Click or TabPage4_Leave. Each
    ''' pass sends eight requests in order and stores each accepted reply in the matching
    ''' RxdMessages slot. It then decodes the slots into the segment, current, position, I/O lamp
    ''' and fault displays. Each request is resent until srlPort_DataReceived reports a good check,
    ''' and the DoEvents call in the wait loop is what lets the stop click run at all.
    ''' </summary>
    Private Sub btnMonitorStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMonitorStart.Click
        Dim Index As Byte = 0
        ' Counts passes so that the status text is toggled on every second pass, which makes it
        ' blink.
        Dim FirstTime As Byte = 0
        ' FirstTimeF1 and FirstTimeF2 hold the last input and output bytes, so the lamps are
        ' repainted only when a byte changes. Because both start at 0, a zero byte on the first
        ' pass leaves the lamps as they were.
        Dim FirstTimeF1 As Byte = 0
        Dim FirstTimeF2 As Byte = 0
        Dim ByteMSB As Byte
        Dim ByteNSB1 As Byte
        Dim ByteNSB2 As Byte
        Dim ByteLSB As Byte

        Dim FaultStatus() As Byte
        ReDim FaultStatus(7)
        ' Holds the last fault code shown for slots 6 and 7; the fault lists are rebuilt only when
        ' a code differs from it. Since it starts at 0, a first pass whose code stays 0 leaves the
        ' lists untouched.
        Dim PrevFaultStatus(7) As Byte
        Dim TimeAlready As Double
        Dim WordValue As Integer
        Dim RegisterValue As Integer
        Dim IntegerValue As Long
        ' Three display slots: up to two texts from the flag bits, plus one text from the
        ' remaining range.
        Dim strFault() As Object
        Dim ScaleFactor As Single
        Dim ActCurr As Single
        Dim Command_Tx_KW As String
        Dim Command_RxdCheck As String = ""

        Dim CalibValue As Single
        Dim MotorPosition As Single

        Dim strMotorAddress As String
        Dim Messages_KW(8) As String
        Dim RxdMessages(8) As String

        Dim strStatusDiagMonitoring As String

        ReDim strFault(2)

        strStatusDiagMonitoring = "<<Monitoring. . ."

        Dim Version As String = "Version required." & vbCrLf &
        "Return to 'Tuning' tab and upload ID number."
        Try
            ' lblVersion is filled by readID, and its second character selects the scale table
            ' below, so monitoring refuses to start without it.
            If Me.lblVersion.Text = "" Then
                MessageBox.Show(Version, "Drive monitor", MessageBoxButtons.OK,
                MessageBoxIcon.Asterisk)
                Exit Sub
            End If

            Me.btnMonitorStop.Focus()
            ' Substring(1) keeps everything from the second character on; readID writes two
            ' characters, so only the second is compared. Any value other than "H" uses the second
            ' table.
            Select Case Me.lblVersion.Text.Substring(1)
                Case "H"
                    'H003 SERIES
                    Select Case True
                        ' Select Case True takes the first checked range. If none is checked,
                        ' ScaleFactor stays 0 and both current labels read 0.00.
                        Case Me.optRange5.Checked
                            ScaleFactor = 0.079
                        Case Me.optRange8.Checked
                            ScaleFactor = 0.063
                        Case Me.optRange15.Checked
                            ScaleFactor = 0.118
                        Case Me.optRange20.Checked
                            ScaleFactor = 0.157
                        Case Me.optRange35.Checked
                            ScaleFactor = 0.276
                    End Select
                Case Else
                    'J002 AND C003 SERIES
                    Select Case True
                        Case Me.optRange5.Checked
                            ScaleFactor = 0.00489
                        Case Me.optRange8.Checked
                            ScaleFactor = 0.00391
                        Case Me.optRange15.Checked
                            ScaleFactor = 0.00733
                        Case Me.optRange20.Checked
                            ScaleFactor = 0.00977
                        Case Me.optRange35.Checked
                            ScaleFactor = 0.0171
                    End Select
            End Select

            ' The eight request bodies are sent in index order, and the decoding below reads each
            ' reply by its slot number, so the order must not change. Entries 3 and 4 differ in
            ' their last character and get the longer reply threshold.
            Messages_KW(0) = Chr(192) & "~" & Chr(0) & Chr(1)
            Messages_KW(1) = Chr(192) & "'" & Chr(0) & Chr(1)
            Messages_KW(2) = Chr(192) & "3" & Chr(0) & Chr(1)
            Messages_KW(3) = Chr(192) & Chr(148) & Chr(0) & Chr(2)
            Messages_KW(4) = Chr(192) & Chr(26) & Chr(0) & Chr(2)
            Messages_KW(5) = Chr(192) & Chr(18) & Chr(0) & Chr(1)
            Messages_KW(6) = Chr(192) & Chr(40) & Chr(0) & Chr(1)
            Messages_KW(7) = Chr(192) & Chr(41) & Chr(0) & Chr(1)

            ' On RS232 the reply buffer starts with gbytEcho extra characters. Every Mid offset
            ' and every threshold below is shifted by this amount.
            gbytEcho = 0
            If mnuRS232.Checked = True Then gbytEcho = 8
            Me.lblStatusDiag.Text = strStatusDiagMonitoring
            gblnOkCRC = False
            gblnWaiting = True
            gblnStopped = False
            ' The port is opened only if it is closed. Clearing both buffers keeps stale bytes
            ' from counting toward the first threshold.
            If Not srlPort.IsOpen = True Then srlPort.Open()
            With srlPort
                .DiscardInBuffer()
                .DiscardOutBuffer()
            End With

            ' The ID text is read as hex, so "1A" gives Chr(26). An empty or non-hex text makes
            ' Val return 0.
            strMotorAddress = Chr(CInt(Val("&H" & Me.txtIDNumber.Text)))

            Do Until gblnStopped = True
                ' Index is a Byte and restarts at 0 each pass. It also serves as the fault loop
                ' counter further down.
                Index = 0
                Do
                    'Transmit the command embedded in the above Message
                    Command_Tx_KW = strMotorAddress & Chr(3) & Messages_KW(Index)
                    ' CRC16 leaves the check characters in Command_RxdCheck, and these are written
                    ' straight after the command.
                    CRC16(Command_Tx_KW, Command_RxdCheck)
                    ' Both flags are reset before every send. srlPort_DataReceived sets gblnOkCRC
                    ' to True and gblnWaiting to False only when a reply's check matches.
                    gblnOkCRC = False
                    gblnWaiting = True
                    Do
                        Select Case Index
                            Case 0, 1, 2, 5, 6, 7
                                ' DataReceived is raised once this many bytes have arrived: 7 for
                                ' single-word replies and 9 for requests 3 and 4, plus the echo.
                                ' For example, over RS232 request 0 waits for 7 + 8 = 15 bytes.
                                srlPort.ReceivedBytesThreshold = 7 + gbytEcho
                            Case 3, 4
                                srlPort.ReceivedBytesThreshold = 9 + gbytEcho
                        End Select

                        srlPort.Write(Command_Tx_KW + Command_RxdCheck)
                        ' The wait ends after 0.5 s, measured in seconds since midnight, or
                        ' earlier once gblnWaiting is cleared.
                        TimeAlready = DateAndTime.Timer + 0.5
                        Do
                            ' DoEvents lets the form process the stop button and tab-leave events
                            ' while this handler is still running.
                            Application.DoEvents()
                            If (Me.gblnWaiting = False) Then
                                Exit Do
                            End If
                        Loop Until DateAndTime.Timer > TimeAlready
                        WaitOKCRC()
                        ' A closed port ends the handler at once, so the "Monitor stopped" text is
                        ' not written.
                        If Me.srlPort.IsOpen = False Then Exit Sub
                        ' Leftover bytes from a bad or late reply are dropped before the same
                        ' command is sent again.
                        srlPort.DiscardInBuffer()
                    Loop Until gblnOkCRC = True
                    ' gstrRxd is the whole buffer as read by srlPort_DataReceived, echo included.
                    ' That is why every offset below adds gbytEcho.
                    RxdMessages(Index) = gstrRxd
                    Index = CByte(Index + 1)
                Loop Until Index = 8

                'Analyze the received messages: decode the register values from the bytes.
                ByteLSB = CByte(Asc(Mid(RxdMessages(0), 5 + gbytEcho, 1)))
                ' Mid is 1-based: after the echo, characters 4 and 5 hold the high and low bytes
                ' of a one-word reply.
                ByteMSB = CByte(Asc(Mid(RxdMessages(0), 4 + gbytEcho, 1)))
                'Following line converts the selected byte representation into an integer format.
                WordValue = CInt((ByteMSB * 256 + ByteLSB - 256) / 16)
                'Segment numbers are offset by 2, therefore minus 2
                'This section to prevent errors only
                WordValue = WordValue - 2
                ' The word is (MSB*256 + LSB - 256)/16 - 2, rounded by CInt. For example, MSB 1
                ' and LSB 64 give 64/16 = 4, minus 2 gives 2, which selects item 2. Results below
                ' 0 or above 998 are forced to 0.
                If WordValue < 0 Or WordValue > 998 Then WordValue = 0
                If WordValue <= 998 Then Me.lstSegmentDiag.SelectedIndex = WordValue
                ' lstSegmentDiag must hold an item at that index, and the item must be at least
                ' three characters long, or this throws.
                Me.lblDiagSegment.Text = Me.lstSegmentDiag.Items(WordValue).ToString.Substring(0, 3)

                ByteLSB = CByte(Asc(Mid(RxdMessages(1), 5 + gbytEcho, 1)))
                ByteMSB = CByte(Asc(Mid(RxdMessages(1), 4 + gbytEcho, 1)))
                ' The reply is read as unsigned 16 bits and scaled. For example, a register of
                ' 1000 shows 79.00 with H-series range 5 (0.079) and 4.89 with the other table
                ' (0.00489).
                RegisterValue = (ByteMSB * 256 + ByteLSB)
                ActCurr = RegisterValue * ScaleFactor
                Me.lblActCurr.Text = ActCurr.ToString("0.00")

                ByteLSB = CByte(Asc(Mid(RxdMessages(2), 5 + gbytEcho, 1)))
                ByteMSB = CByte(Asc(Mid(RxdMessages(2), 4 + gbytEcho, 1)))
                RegisterValue = (ByteMSB * 256 + ByteLSB)
                ActCurr = ScaleFactor * RegisterValue
                Me.lblCurrLimit.Text = ActCurr.ToString("0.00")

                ByteNSB2 = CByte(Asc(Mid(RxdMessages(3), 5 + gbytEcho, 1)))
                ByteNSB1 = CByte(Asc(Mid(RxdMessages(3), 4 + gbytEcho, 1)))
                ByteLSB = CByte(Asc(Mid(RxdMessages(3), 7 + gbytEcho, 1)))
                ByteMSB = CByte(Asc(Mid(RxdMessages(3), 6 + gbytEcho, 1)))
                ' Characters 4 to 7 after the echo run from the highest byte to the lowest. The
                ' sum is computed as a Double because of the ^ operator, and then converted to
                ' Long.
                IntegerValue = CLng(ByteNSB1 * 256 ^ 3 + ByteNSB2 * 256 ^ 2 _
                + ByteMSB * 256 + ByteLSB)
                ' A top byte of 128 or more marks a negative value in two's complement. For
                ' example, FF FF FF F6 gives 4294967286 - 4294967296 = -10.
                If ByteNSB1 >= 128 Then
                    IntegerValue = IntegerValue - (4294967296)
                End If

                ' Counts are divided by four times the calibrator value. For example, a calibrator
                ' of 1000 and a count of 8000 give 2.000. An empty or zero calibrator makes the
                ' Single division yield an infinite or NaN value rather than throw.
                CalibValue = CSng(Val(Me.txtCalibrator.Text) * 4)
                MotorPosition = IntegerValue / CalibValue
                ' Only the magnitude is shown, so a negative position appears without its sign.
                If MotorPosition >= 0 Then
                    Me.lblActPos.Text = MotorPosition.ToString("00.000 ")
                Else
                    Me.lblActPos.Text = Math.Abs(MotorPosition).ToString("00.000 ")
                End If

                ByteNSB2 = CByte(Asc(Mid(RxdMessages(4), 5 + gbytEcho, 1)))
                ByteNSB1 = CByte(Asc(Mid(RxdMessages(4), 4 + gbytEcho, 1)))
                ByteLSB = CByte(Asc(Mid(RxdMessages(4), 7 + gbytEcho, 1)))
                ByteMSB = CByte(Asc(Mid(RxdMessages(4), 6 + gbytEcho, 1)))

                ' Reply 4 is decoded the same way and shown as a signed ten-digit count; -10
                ' formats as "-0000000010".
                IntegerValue = CLng(ByteNSB1 * 256 ^ 3 + ByteNSB2 * 256 ^ 2 _
                + ByteMSB * 256 + ByteLSB)
                If ByteNSB1 >= 128 Then
                    IntegerValue = IntegerValue - (4294967296)
                    Me.lblMasPos.Text = IntegerValue.ToString("0000000000")
                Else
                    Me.lblMasPos.Text = IntegerValue.ToString("0000000000")
                End If

                ' The high byte of reply 5 drives the input lamps. Characters 0 to 7 of BitSet's
                ' text map to lblInput15 down to lblInput08.
                ByteMSB = CByte(Asc(Mid(RxdMessages(5), 4 + gbytEcho, 1)))
                If ByteMSB <> FirstTimeF1 Then
                    Dim strBin As String
                    strBin = BitSet(ByteMSB)
                    If strBin.Substring(0, 1) = "1" Then
                        Me.lblInput15.BackColor = Color.Green
                        Me.lblInput15.ForeColor = Color.White
                    Else
                        Me.lblInput15.BackColor = Color.White
                        Me.lblInput15.ForeColor = Color.Black
                    End If
                    If strBin.Substring(1, 1) = "1" Then
                        Me.lblInput14.BackColor = Color.Green
                        Me.lblInput14.ForeColor = Color.White
                    Else
                        Me.lblInput14.BackColor = Color.White
                        Me.lblInput14.ForeColor = Color.Black
                    End If
                    If strBin.Substring(2, 1) = "1" Then
                        Me.lblInput13.BackColor = Color.Green
                        Me.lblInput13.ForeColor = Color.White
                    Else
                        Me.lblInput13.BackColor = Color.White
                        Me.lblInput13.ForeColor = Color.Black
                    End If
                    If strBin.Substring(3, 1) = "1" Then
                        Me.lblInput12.BackColor = Color.Green
                        Me.lblInput12.ForeColor = Color.White
                    Else
                        Me.lblInput12.BackColor = Color.White
                        Me.lblInput12.ForeColor = Color.Black
                    End If
                    If strBin.Substring(4, 1) = "1" Then
                        Me.lblInput11.BackColor = Color.Green
                        Me.lblInput11.ForeColor = Color.White
                    Else
                        Me.lblInput11.BackColor = Color.White
                        Me.lblInput11.ForeColor = Color.Black
                    End If
                    If strBin.Substring(5, 1) = "1" Then
                        Me.lblInput10.BackColor = Color.Green
                        Me.lblInput10.ForeColor = Color.White
                    Else
                        Me.lblInput10.BackColor = Color.White
                        Me.lblInput10.ForeColor = Color.Black
                    End If
                    If strBin.Substring(6, 1) = "1" Then
                        Me.lblInput09.BackColor = Color.Green
                        Me.lblInput09.ForeColor = Color.White
                    Else
                        Me.lblInput09.BackColor = Color.White
                        Me.lblInput09.ForeColor = Color.Black
                    End If
                    If strBin.Substring(7, 1) = "1" Then
                        Me.lblInput08.BackColor = Color.Green
                        Me.lblInput08.ForeColor = Color.White
                    Else
                        Me.lblInput08.BackColor = Color.White
                        Me.lblInput08.ForeColor = Color.Black
                    End If
                    FirstTimeF1 = ByteMSB
                End If

                ' The low byte of reply 5 drives the output lamps. Character 0 is not used, and
                ' characters 1 to 7 map to lblOutput06 down to lblOutput00.
                ByteLSB = CByte(Asc(Mid(RxdMessages(5), 5 + gbytEcho, 1)))
                If ByteLSB <> FirstTimeF2 Then
                    Dim strBinO As String
                    strBinO = BitSet(ByteLSB)
                    If strBinO.Substring(1, 1) = "1" Then
                        Me.lblOutput06.BackColor = Color.Green
                        Me.lblOutput06.ForeColor = Color.White
                    Else
                        Me.lblOutput06.BackColor = Color.White
                        Me.lblOutput06.ForeColor = Color.Black
                    End If
                    If strBinO.Substring(2, 1) = "1" Then
                        Me.lblOutput05.BackColor = Color.Green
                        Me.lblOutput05.ForeColor = Color.White
                    Else
                        Me.lblOutput05.BackColor = Color.White
                        Me.lblOutput05.ForeColor = Color.Black
                    End If
                    If strBinO.Substring(3, 1) = "1" Then
                        Me.lblOutput04.BackColor = Color.Green
                        Me.lblOutput04.ForeColor = Color.White
                    Else
                        Me.lblOutput04.BackColor = Color.White
                        Me.lblOutput04.ForeColor = Color.Black
                    End If
                    If strBinO.Substring(4, 1) = "1" Then
                        Me.lblOutput03.BackColor = Color.Green
                        Me.lblOutput03.ForeColor = Color.White
                    Else
                        Me.lblOutput03.BackColor = Color.White
                        Me.lblOutput03.ForeColor = Color.Black
                    End If
                    If strBinO.Substring(5, 1) = "1" Then
                        Me.lblOutput02.BackColor = Color.Green
                        Me.lblOutput02.ForeColor = Color.White
                    Else
                        Me.lblOutput02.BackColor = Color.White
                        Me.lblOutput02.ForeColor = Color.Black
                    End If
                    If strBinO.Substring(6, 1) = "1" Then
                        Me.lblOutput01.BackColor = Color.Green
                        Me.lblOutput01.ForeColor = Color.White
                    Else
                        Me.lblOutput01.BackColor = Color.White
                        Me.lblOutput01.ForeColor = Color.Black
                    End If
                    If strBinO.Substring(7, 1) = "1" Then
                        Me.lblOutput00.BackColor = Color.Green
                        Me.lblOutput00.ForeColor = Color.White
                    Else
                        Me.lblOutput00.BackColor = Color.White
                        Me.lblOutput00.ForeColor = Color.Black
                    End If
                    FirstTimeF2 = ByteLSB
                End If

                'FAULTS BEING RETRIEVED HERE
                For Index = 6 To 7
                    ' Slot 6 feeds the present-fault list and slot 7 the previous-fault list. All
                    ' three texts are blanked before each slot is decoded.
                    WordValue = 0
                    Do
                        strFault(WordValue) = " "
                        WordValue = WordValue + 1
                    Loop Until WordValue = 3
                    WordValue = 0
                    ' The code is set to 1 for bit 15, 2 for bit 14 and 3 to 7 for the range of
                    ' the remaining bits. A later match overwrites an earlier one, so the code
                    ' reflects the last test that matched.
                    FaultStatus(Index) = 0
                    ByteLSB = CByte(Asc(Mid(RxdMessages(Index), 5 + gbytEcho, 1)))
                    ByteMSB = CByte(Asc(Mid(RxdMessages(Index), 4 + gbytEcho, 1)))
                    RegisterValue = ByteMSB * 256 + ByteLSB
                    ' For example, 49152 loses 32768 here ("Following error") and then 16384
                    ' ("Overload"), leaving 0. That 0 falls in 0 To 416, so the third text is
                    ' "Power interrupt/Motor thermal" and the code is 3.
                    If RegisterValue >= 32768 Then
                        RegisterValue = RegisterValue - 32768
                        strFault(WordValue) = "Following error"
                        WordValue = WordValue + 1
                        FaultStatus(Index) = 1
                    End If

                    If RegisterValue >= 16384 Then
                        RegisterValue = RegisterValue - 16384
                        strFault(WordValue) = "Overload"
                        WordValue = WordValue + 1
                        FaultStatus(Index) = 2
                    End If
                    ' Remainders in the gaps (417 to 511, 1025 to 1791, 2305 to 3071 and 3585 to
                    ' 3839) add no text and keep the code set by the flags.
                    Select Case RegisterValue
                        Case 0 To 416
                            strFault(WordValue) = "Power interrupt/Motor thermal"
                            FaultStatus(Index) = 3
                        Case 512 To 1024
                            strFault(WordValue) = "Overcurrent"
                            FaultStatus(Index) = 4
                        Case 1792 To 2304
                            strFault(WordValue) = "Low DC bus, < 70v"
                            FaultStatus(Index) = 5
                        Case 3072 To 3584
                            strFault(WordValue) = "High DC bus, > 415v"
                            FaultStatus(Index) = 6
                        Case 3840 To 4095
                            ' "No fault present" appears only when neither flag bit was set.
                            If FaultStatus(Index) <= 0 Then
                                strFault(WordValue) = "No fault present"
                                FaultStatus(Index) = 7
                            End If
                    End Select

                    ' AddRange adds all three slots, blank ones included, so each list always
                    ' holds three rows after a refresh.
                    If FaultStatus(Index) <> PrevFaultStatus(Index) Then
                        Select Case Index
                            Case 6
                                Me.lstPresFault.Items.Clear()
                                Me.lstPresFault.Items.AddRange(strFault)
                            Case 7
                                Me.lstPrevFault.Items.Clear()
                                Me.lstPrevFault.Items.AddRange(strFault)
                        End Select
                        PrevFaultStatus(Index) = FaultStatus(Index)
                    End If
                Next Index

                ' Counts to 2 and then resets, so the status text switches between the monitoring
                ' text and blank on every second pass.
                FirstTime = CByte(FirstTime + 1)
                If FirstTime = 2 Then
                    If Me.lblStatusDiag.Text = strStatusDiagMonitoring Then
                        Me.lblStatusDiag.Text = ""
                    Else
                        Me.lblStatusDiag.Text = strStatusDiagMonitoring
                    End If
                    FirstTime = 0
                End If
                ' This 0.1 s pause between passes is a busy loop with no DoEvents, so the form
                ' does not respond during it.
                TimeAlready = DateAndTime.Timer + 0.1
                Do
                Loop Until DateAndTime.Timer > TimeAlready
            Loop
            ' This point is reached only after a stop request; the port is closed and the stop is
            ' reported.
            If Me.srlPort.IsOpen = True Then Me.srlPort.Close()
            Me.lblStatusDiag.Text = "<<Monitor stopped."
        Catch ex As Exception
            ' Any exception, such as a short reply making Mid return an empty string for Asc, goes
            ' to MainError and ends monitoring.
            MainError()
        End Try
    End Sub

    'Stops the monitor
    Private Sub btnMonitorStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMonitorStop.Click
        ' Only the flag is set here. The monitor notices it after finishing its current pass of
        ' eight replies.
        gblnStopped = True
    End Sub

    'Stops the monitor
    Private Sub TabPage4_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPage4.Leave
        ' Leaving the monitor tab stops polling through the same path as the stop button.
        btnMonitorStop.PerformClick()
    End Sub

    'Changed model from parameters tab so update this tab
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles TabControl1.SelectedIndexChanged
        'User asked to change drive model on parameters tab
        If gpbModel.BackColor = Color.White Then Me.TabControl1.SelectedTab = TabPage1
    End Sub
    '"Phase setting" section of the screen
    Private Sub hsbPhaseCW_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles hsbPhaseCW.ValueChanged
        ' Shows the bar value as at least two hex digits, so 10 shows as "0A". Any change marks
        ' the settings unsaved.
        Dim DecimalValue As Integer = Me.hsbPhaseCW.Value
        Dim StringHex As String = Hex(DecimalValue)
        StringHex = StringHex.PadLeft(2, "0"c)
        Me.lblPhaseCW.Text = StringHex
        gblnSaved = False
    End Sub

    'Phase setting counterclockwise (CCW).
    Private Sub hsbPhaseCCW_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hsbPhaseCCW.ValueChanged
        ' Same conversion as the CW bar: 43 shows as "2B".
        Dim DecimalValue As Integer = Me.hsbPhaseCCW.Value
        Dim StringHex As String = Hex(DecimalValue)
        StringHex = StringHex.PadLeft(2, "0"c)
        Me.lblPhaseCCW.Text = StringHex
        gblnSaved = False
    End Sub


    '"Utilities" section of the screen
    'Read ID number
    Private Sub btnReadID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReadID.Click
        ' The same upload can also be started from other code, since readID is public.
        readID()
    End Sub

    'Reads the ID number and the firmware version from the control
    Public Sub readID()
        ' Sends two requests in turn to the fixed address Chr(153). The first reply gives the
        ' drive ID, which becomes the address for the second request; the second reply gives the
        ' two version characters that btnMonitorStart_Click depends on.
        Dim ByteMSB As Byte
        Dim ByteLSB As Byte
        Dim TimeAlready As Double
        Dim Index As Integer
        Dim Command_RxdCheck As String = ""
        Dim Command_Tx_KW As String
        Dim strMotorAddress As String = Chr(153)
        Dim Messages_KW(2) As String

        Try
            Messages_KW(1) = "0" & Chr(24)
            Messages_KW(2) = Chr(193) & Chr(186)
            gbytEcho = 0
            If mnuRS232.Checked = True Then gbytEcho = 8

            With lblStatusTuning
                .Text = "<<Uploading ID number/version. . ."
                .Refresh()
            End With
            ' The order matters: request 2 is sent to the address learned from reply 1.
            For Index = 1 To 2
                gblnOkCRC = False
                gblnWaiting = True
                If Not srlPort.IsOpen = True Then
                    srlPort.Open()
                End If
                With srlPort
                    .DiscardInBuffer()
                    .DiscardOutBuffer()
                End With
                Command_Tx_KW = strMotorAddress & Chr(3) & Messages_KW(Index) & Chr(0) & Chr(1)
                CRC16(Command_Tx_KW, Command_RxdCheck)
                Do
                    srlPort.ReceivedBytesThreshold = 7 + gbytEcho
                    srlPort.Write(Command_Tx_KW + Command_RxdCheck)
                    ' Uses a 1 s timeout here, where the monitor loop uses 0.5 s. This loop also
                    ' checks the flag before calling DoEvents.
                    TimeAlready = DateAndTime.Timer + 1
                    Do
                        If (Me.gblnWaiting = False) Then
                            Exit Do
                        End If
                        Application.DoEvents()
                    Loop Until DateAndTime.Timer > TimeAlready
                    WaitOKCRC()
                    If Me.srlPort.IsOpen = False Then Exit Sub
                Loop Until gblnOkCRC = True
                Select Case Index
                    Case 1
                        ' The ID is the hex text of the fifth character after the echo, with no
                        ' padding, so byte 26 gives "1A" and byte 5 gives "5".
                        Me.txtIDNumber.Text = Hex(Asc(Mid(gstrRxd, 5 + gbytEcho, 1)))
                        Me.StatusBarPanel4.Text = Me.txtIDNumber.Text
                        strMotorAddress = Chr(CInt(Val("&H" & Me.txtIDNumber.Text)))
                    Case 2
                        ByteLSB = CByte(Asc(Mid(gstrRxd, 5 + gbytEcho, 1)))
                        ByteMSB = CByte(Asc(Mid(gstrRxd, 4 + gbytEcho, 1)))
                        ' Both bytes are kept as characters, not numbers. The second one is the
                        ' character btnMonitorStart_Click tests for "H".
                        Me.lblVersion.Text = Chr(ByteMSB) & Chr(ByteLSB)
                End Select
            Next Index
            If Me.srlPort.IsOpen = True Then Me.srlPort.Close()

            lblStatusTuning.Text = "<<Upload successful. . ."
        Catch ex As Exception
            MainError()
        End Try
    End Sub


    'Sends commands to the control
    Private Sub btnSendID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSendID.Click
        ' Writes the ID typed in txtIDNumber to the drive at the fixed address Chr(153), resending
        ' until the reply passes the check.
        Dim TimeAlready As Double
        Dim Command_RxdCheck As String = ""
        Dim Message_KW As String
        Dim Command_TX_KW As String

        Try
            gbytEcho = 0
            ' This command uses an echo count of 11, not the 8 used by the read commands.
            If mnuRS232.Checked = True Then gbytEcho = 11

            With lblStatusTuning
                .Text = ">>Downloading ID number. . ."
                .Refresh()
            End With
            ' The ID text is parsed as hex, so "1A" gives Chr(26). The empty string adds nothing,
            ' so this message is two characters long.
            Message_KW = "" & Chr(0) & Chr(CInt(Val("&H" & Me.txtIDNumber.Text)))
            gblnOkCRC = False
            gblnWaiting = True
            ' With the empty strings adding nothing, the command is five characters before its
            ' check.
            Command_TX_KW = Chr(153) & Chr(16) & Chr(240) & "" & Message_KW
            CRC16(Command_TX_KW, Command_RxdCheck)
            If Not srlPort.IsOpen = True Then
                srlPort.Open()
            End If
            With srlPort
                .DiscardInBuffer()
                .DiscardOutBuffer()
            End With
            Do
                srlPort.ReceivedBytesThreshold = 8 + gbytEcho
                srlPort.Write(Command_TX_KW + Command_RxdCheck)
                TimeAlready = DateAndTime.Timer + 0.5
                Do
                    Application.DoEvents()
                    If (Me.gblnWaiting = False) Then
                        Exit Do
                    End If
                Loop Until DateAndTime.Timer > TimeAlready
                WaitOKCRC()
                If Me.srlPort.IsOpen = False Then Exit Sub
            Loop Until gblnOkCRC = True
            If Me.srlPort.IsOpen = True Then Me.srlPort.Close()

            lblStatusTuning.Text = ">>Download successful. . ."
        Catch ex As Exception
            MainError()
        End Try
    End Sub

    '"Autotune" tab
    'Engage scrollbar
    Private Sub chkUseScrollbar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUseScrollbar.Click
        ' Presets both phase bars from the feedback type and the pole count. Setting Value raises
        ' their ValueChanged handlers, which update the hex labels and mark the settings unsaved.
        ' For example, encoder with 8 poles gives "55" and "2B". A value outside a bar's range
        ' throws.
        If Me.optEncoder.Checked = True Then
            Select Case Me.nudPoles.Value
                Case 6
                    Me.hsbPhaseCW.Value = 115
                    Me.hsbPhaseCCW.Value = 6
                Case 8
                    Me.hsbPhaseCW.Value = 85
                    Me.hsbPhaseCCW.Value = 43
                Case Else
                    Me.hsbPhaseCW.Value = 129
                    Me.hsbPhaseCCW.Value = 43
            End Select
        ElseIf Me.optResolver.Checked = True Then
            Select Case Me.nudPoles.Value
                Case 4
                    Me.hsbPhaseCW.Value = 53
                    Me.hsbPhaseCCW.Value = 43
                Case Else
                    Me.hsbPhaseCW.Value = 117
                    Me.hsbPhaseCCW.Value = 0
            End Select
        End If
    End Sub


    '"Positioning/control" tab
    'Toggle mode: No traversing coast/ramp.
    Private Sub chkCoast_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkCoast.CheckedChanged
        ' Keeps the coast and ramp boxes exclusive, with at least one checked. Setting Checked
        ' here raises the other box's handler. For example, checking ramp clears coast, and the
        ' coast handler then finds ramp checked and changes nothing.
        If Me.chkCoast.Checked = False And Me.chkRamp.Checked = False Then
            Me.chkCoast.Checked = True
        End If
        If Me.chkCoast.Checked = True Then
            Me.chkRamp.Checked = False
        End If
    End Sub
    Private Sub chkRamp_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkRamp.CheckedChanged
        If Me.chkCoast.Checked = False And Me.chkRamp.Checked = False Then
            Me.chkRamp.Checked = True
        End If
        If Me.chkRamp.Checked = True Then
            Me.chkCoast.Checked = False
        End If
    End Sub
    'Select control
    Private Sub optTorque_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optTorque.CheckedChanged
        ' Only torque mode enables the coast and ramp boxes, and indexer mode disables them. Other
        ' modes leave them as they are.
        If Me.optTorque.Checked = True Then
            Me.chkCoast.Enabled = True
            Me.chkRamp.Enabled = True
        End If
    End Sub

    Private Sub optIndexer_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optIndexer.CheckedChanged
        If Me.optIndexer.Checked = True Then
            Me.chkCoast.Enabled = False
            Me.chkRamp.Enabled = False
        End If
    End Sub

    'Pulses apply to the encoder only
    Private Sub optEncoder_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optEncoder.CheckedChanged, optResolver.CheckedChanged
        ' Runs for both the encoder and resolver options, so one switch raises it twice. cboPulses
        ' is enabled only while the encoder is selected.
        Me.cboPulses.Enabled = Me.optEncoder.Checked
        gblnSaved = False
    End Sub

    'Transfer focus to distance
    Private Sub optSecond_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optSecond.CheckedChanged
        ' CheckedChanged fires both for the newly checked option and for the one being cleared,
        ' and both calls move focus to txtUnits.
        Me.txtUnits.Focus()
    End Sub

    Private Sub optMinute_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optMinute.CheckedChanged
        Me.txtUnits.Focus()
    End Sub

    Private Sub optHour_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optHour.CheckedChanged
        Me.txtUnits.Focus()
    End Sub
#End Region

#Region "RS-232 communication"
    'Data bits process once received
    Private Sub srlPort_DataReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles srlPort.DataReceived
        ' SerialPort raises this event on a worker thread. It writes gstrRxd, gblnOkCRC and
        ' gblnWaiting, which the wait loops on the UI thread read.
        Dim ByteCount As Integer
        Dim RxdMessage As String = ""
        Dim CRCRxd As String
        Dim Check As String = ""
        If e.EventType = SerialData.Eof Then Exit Sub
        CRCRxd = ""
        If Not Me.srlPort.IsOpen Then Exit Sub
        'Populate a global string with the overall contents of the receive buffer
        gstrRxd = ""
        ' Takes everything that is buffered. The threshold set by the sender decides when this
        ' event fires.
        gstrRxd = Me.srlPort.ReadExisting
        ' Too short to hold the echo and a CRC: left to the wait's timeout.
        If gstrRxd.Length < 2 + gbytEcho Then Exit Sub
        ' The last two characters are the received check. For example, a 15-character RS232 reply
        ' gives ByteCount 13, with the check in characters 13 and 14.
        ByteCount = gstrRxd.Length - 2
        CRCRxd = gstrRxd.Substring(ByteCount, 2)
        RxdMessage = gstrRxd.Substring(0, ByteCount)
        ' ByteCount - (ByteCount - gbytEcho) reduces to gbytEcho, so this skips the echo and keeps
        ' the rest. For ByteCount 13 and an echo of 8, that is Substring(8, 5).
        RxdMessage = RxdMessage.Substring(ByteCount - (ByteCount - gbytEcho), ByteCount - gbytEcho)
        CRC16(RxdMessage, Check)
        ' A mismatch leaves gblnWaiting True, so the sender waits out its timeout and then
        ' resends.
        If CRCRxd <> Check Then
            gblnOkCRC = False
        Else
            gblnOkCRC = True
            gblnWaiting = False
        End If
    End Sub

    'Printout
    Private Sub mnuPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrint.Click
        ' Setting blnFirstPrint tells docPrinter_PrintPage to reset its static page and line
        ' counters before this job. Printing starts only if the dialog returns OK.
        Dim PrintDialog1 As New PrintDialog
        PrintDialog1.UseEXDialog = True
        blnFirstPrint = True
        Try
            PrintDialog1.AllowPrintToFile = False
            PrintDialog1.Document = docPrinter
            If PrintDialog1.ShowDialog() = DialogResult.OK Then
                docPrinter.Print()
            End If
        Catch ex As Exception
            MainError()
        End Try
    End Sub
#End Region

End Class
