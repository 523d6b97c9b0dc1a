' Moves a motor drive's tuning data over the serial port and handles the form-side setup around
' it: the settings file, the port menu and the motor list. TuningSend and TuningRead each exchange
' two segments as binary frames ending in a CRC16 trailer. Each frame is resent once a second
' until the shared flag gblnOkCRC turns True. Replies are read from the shared gstrRxd buffer,
' skipping gbytEcho echoed bytes when RS-232 is checked. The Calc routines convert between
' on-screen speed and acceleration, scaled by txtCalibrator and the second/minute/hour option, and
' four-byte values holding a 16-bit integer part and a 16-bit fraction in 1/65536 steps. IniWrite
' and IniRead share one fixed field order in CUSTOMER.INI, and IniRead can only check the saved
' port once FillCOMMenu has filled the port menu.
Partial Public Class fclsFormMain

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Turns on the send button, the save and print menus and the setup group boxes; nothing in
    ''' this class turns these particular controls off again.
    ''' </summary>
    Public Sub EnableTabPage1()
        btnTuneSend.Enabled = True
        mnuSave.Enabled = True
        mnuPrint.Enabled = True
        gpbCommIDNum.Enabled = True
        gpbTuningSU.Enabled = True
        gpbMtrFdbkSU.Enabled = True
        gpbJogAccSetup.Enabled = True
    End Sub

    ''' <summary>
    ''' CurrentMotorIndex is 1-based. A value of 0, or one beyond the item count, throws.
    ''' </summary>
    Public ReadOnly Property CurrentMotor() As MotorParameters
        Get
            Return MotorParametersBook.Items(CurrentMotorIndex - 1)
        End Get
    End Property

    ''' <summary>
    ''' Plain backing store with no range check on set, so a bad index only surfaces when
    ''' CurrentMotor is read.
    ''' </summary>
    Public Property CurrentMotorIndex() As Integer
        Get
            Return _currentMotorIndex
        End Get

        Set(ByVal Value As Integer)
            _currentMotorIndex = Value
        End Set
    End Property

    ''' <summary>
    ''' strMotorPoles and strMotorCommutation are filled in the same order as the cmbMotor items, so
    ''' one index serves all three. Errors are swallowed. An empty list throws at SelectedIndex = 0
    ''' after the arrays are resized.
    ''' </summary>
    Public Sub ReadXML(ByVal strFileName As String)
        Dim MotorPara As MotorParameters
        Dim intCount As Integer
        Try
            ' If the load or the cast fails, the catch leaves the previous book, arrays and combo
            ' list untouched, because nothing is replaced before this assignment succeeds.
            MotorParametersBook = CType _
                (SerializableData.Load(strFileName, GetType(MotorParametersBook)),  _
                MotorParametersBook)
            ReDim strMotorPoles(MotorParametersBook.Items.Count - 1)
            ReDim strMotorCommutation(MotorParametersBook.Items.Count - 1)
            cmbMotor.Items.Clear()
            For intCount = 0 To MotorParametersBook.Items.Count - 1
                MotorPara = MotorParametersBook.Items.Item(intCount)
                cmbMotor.Items.Add(MotorPara.MotorNumber)
                strMotorPoles(intCount) = MotorPara.Poles
                strMotorCommutation(intCount) = MotorPara.commutation
            Next
            cmbMotor.SelectedIndex = 0
        Catch exc As Exception
        End Try
    End Sub

    Public Sub FillCOMMenu()
        Dim intMnuCount As Integer
        Dim intCount As Integer
        Dim blnOk As Boolean
        Dim strPorts() As String = IO.Ports.SerialPort.GetPortNames()
        ' Default for the port to re-check, in the same "mnu" + name form the new items get, e.g.
        ' port COM3 gives "mnuCOM3".
        Dim strGetCheckedPort As String = "mnu" + srlPort.PortName
        Dim MenuItem As ToolStripMenuItem
        Try
            ' A checked item in the old menu overrides that default; if several are checked, the
            ' last one in the list wins.
            If mnuPort.DropDownItems.Count > 0 Then
                For intCount = 0 To mnuPort.DropDownItems.Count - 1
                    MenuItem = CType(mnuPort.DropDownItems.Item(intCount), ToolStripMenuItem)
                    If MenuItem.Checked = True Then
                        strGetCheckedPort = mnuPort.DropDownItems.Item(intCount).Name
                    End If
                Next intCount
            End If
            ' Rebuilding from scratch drops ports the system no longer reports; the check mark
            ' survives only through the saved item name.
            mnuPort.DropDownItems.Clear()
            For intCount = 0 To strPorts.Length - 1
                MenuItem = New ToolStripMenuItem
                MenuItem.Name = "mnu" + strPorts(intCount)
                MenuItem.Text = strPorts(intCount)
                blnOk = True
                ' Skips a port whose item name is already in the menu, so a name listed twice by
                ' GetPortNames yields one entry.
                For intMnuCount = 0 To mnuPort.DropDownItems.Count - 1
                    If MenuItem.Name = mnuPort.DropDownItems.Item(intMnuCount).Name Then
                        blnOk = False
                    End If
                Next
                If blnOk Then
                    mnuPort.DropDownItems.Add(MenuItem)
                    If Not strGetCheckedPort = "" Then
                        If MenuItem.Name = strGetCheckedPort Then
                            MenuItem.Checked = True
                        End If
                    End If
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    Public Sub IniRead()
        Dim strPort As String = ""
        Dim StringLine As String = ""
        Dim strBaud As String = ""
        Dim strLineType As String = ""
        Dim strOption1 As String = ""
        Dim intCount As Integer
        Dim IniMenuItem As ToolStripMenuItem
        Try
            ' Reads nine fields in the order IniWrite writes them; Input takes one quoted field
            ' per call, as WriteLine produced it, without the quotes.
            FileOpen(1, g_AppFolder & "\CUSTOMER.INI", OpenMode.Input)
            ' Read data from the file.
            Input(1, StringLine)
            ' Store the line of data into variable.
            Input(1, strPort)
            ' Store the line of data into variable.
            Input(1, strBaud)
            ' Store the line of data into variable.
            Input(1, strLineType)
            ' Store the line of data into variable.
            Input(1, g_Option)
            ' This is the option description field, "Graph" or "None" as IniWrite saves it; the
            ' baud field read earlier is never used, because the rate is fixed below.
            Input(1, strOption1)
            ' Store the line of data into variable.
            Input(1, g_Commutation(0))
            ' Store the line of data into variable.
            Input(1, g_Commutation(1))
            ' Store the line of data into variable.
            Input(1, g_Commutation(2))
            ' Store the line of data into variable.
            FileClose(1)
            ' Close file.
            strPort = strPort.Substring(8)
            ' Each Substring strips the key IniWrite wrote: "COMPORT=" is 8 characters,
            ' "LINETYPE=" 9 and "COMMUTATIONn=" 13, so "LINETYPE=RS485" becomes "RS485"; a field
            ' shorter than its key throws and ends in MainError.
            strLineType = strLineType.Substring(9)
            g_Commutation(0) = g_Commutation(0).Substring(13)
            g_Commutation(1) = g_Commutation(1).Substring(13)
            g_Commutation(2) = g_Commutation(2).Substring(13)
            ' * - Set Highlighted Ports * '
            For intCount = 0 To mnuPort.DropDownItems.Count - 1
                ' Only the first item whose text equals the saved port is checked; other items
                ' keep whatever state FillCOMMenu gave them.
                IniMenuItem = mnuPort.DropDownItems.Item(intCount)
                If IniMenuItem.Text = strPort Then
                    IniMenuItem.Checked = True
                    srlPort.PortName = strPort
                    Exit For
                End If
            Next
            ' * - Set Option Graph Button * '
            If strOption1 = "Graph" Then
                btnShowGraph.Enabled = True
                btnShowGraph.Visible = True
            Else
                btnShowGraph.Visible = False
                btnShowGraph.Enabled = False
            End If

            ' * - Set Port Data * '
            srlPort.PortName = strPort
            ' The rate is always 19200 whatever the file holds, which matches the BAUD=19200 that
            ' IniWrite always writes.
            srlPort.BaudRate = 19200

            ' * - Set RS-232/485 Data * '
            Select Case strLineType
                ' A line type other than RS232 or RS485 leaves both menu checks as they were.
                Case "RS232"
                    mnuRS232.Checked = True
                Case "RS485"
                    mnuRS485.Checked = True
            End Select

            ' Example: RS232 on COM1 shows " RS232, COM1:19200,N,8,1 ".
            StatusBarPanel2.Text = " " & strLineType & ", " & strPort & ":19200,N,8,1 "

        Catch ex As Exception

            Call MainError()
            ' MainError closes the serial port and reports; FileClose(1) then releases the file
            ' number even after a read failed midway, so a later IniRead can open it again.
            FileClose(1)

        End Try

    End Sub

    ''' <summary>
    ''' Writes both segments to the drive whose address is txtIDNumber read as hex ("1A" gives byte
    ''' 26): segment 1 filled by TuningDownload, segment 2 by ScPadDownload. Each frame is resent
    ''' with a fresh one-second wait until gblnOkCRC is True, with no retry count limit. When
    ''' graphing is True the tab control stays enabled during the transfer.
    ''' </summary>
    Public Sub TuningSend(ByVal graphing As Boolean)
        Dim strRCString() As String = {"", ""}
        Dim strSendString() As String = {"", ""}
        Dim strCRC As String = ""
        Dim strMotorAddress As String = Chr(Val("&H" & txtIDNumber.Text))
        Dim dblWaitTimer As Double
        Dim intSegment As Byte
        Dim strDownloadOK As String = ">>Download successful. . ."

        Dim TuningTransmitting As String = ">>Downloading tuning values. . ."

        Try

            If graphing = False Then
                TabControl1.Enabled = False
            End If

            ' Stays zero for RS-485; it is recomputed per segment only when RS-232 is checked.
            gbytEcho = 0
            With lblStatusTuning
                .Text = TuningTransmitting
                .Refresh()
            End With
            With lblStatusIO
                .Text = TuningTransmitting
                .Refresh()
            End With


            gblnOkCRC = False

            gblnWaiting = True

            intSegment = 1

            While intSegment <= 2

                gblnOkCRC = False
                gblnWaiting = True

                Select Case intSegment
                    Case 1
                        Call TuningDownload(strRCString(0))
                        ' In Modbus RTU layout this is function 16 (write registers) at start
                        ' address 0x3000 for 52 registers, and "h" is character 104, the byte
                        ' count, twice the register count.
                        strSendString(0) = strMotorAddress + Chr(16) + Chr(48) + Chr(0) + Chr(0) + Chr(52) + "h" + strRCString(0)
                    Case 2
                        strRCString(1) = ""
                        Call ScPadDownload(strRCString(1))
                        ' Same layout for 10 registers at 0x2800 with byte count 20, matching the
                        ' 20 bytes ScPadDownload builds when txtUnits holds at most 16 characters.
                        strSendString(0) = strMotorAddress + Chr(16) + Chr(40) + Chr(0) + Chr(0) + Chr(10) + Chr(20) + strRCString(1)
                End Select

                ' * - Create Checksum * '
                If mnuRS232.Checked = True Then
                    ' On RS-232 the port receives its own transmission back, so the frame plus its
                    ' two CRC bytes counts as echo; e.g. a 27-character frame gives 29 and a
                    ' receive threshold of 37.
                    gbytEcho = CByte(strSendString(0).Length + 2)
                End If

                ' strCRC gets the two CRC bytes, low byte first, and the same pair is appended on
                ' every resend of this segment.
                Call CRC16(strSendString(0), strCRC)

                If srlPort.IsOpen = False Then
                    srlPort.Open()
                End If
                With srlPort
                    ' Clearing both buffers drops bytes left from an earlier exchange, so the
                    ' threshold counts only this reply.
                    .DiscardInBuffer()
                    .DiscardOutBuffer()
                End With

                ' * - Wait For CRC ok OR 1 seconds max before trying again * '
                Do
                    ' The write reply is 8 bytes: address and function (1 each), start address and
                    ' register count (2 each) and CRC (2).
                    srlPort.ReceivedBytesThreshold = 8 + gbytEcho
                    srlPort.Write(strSendString(0) & strCRC)
                    ' DateAndTime.Timer counts seconds since midnight, so this allows one second;
                    ' DoEvents lets other handlers run, and the wait ends early once gblnWaiting
                    ' is cleared.
                    dblWaitTimer = DateAndTime.Timer + 1
                    Do
                        Application.DoEvents()
                        If gblnWaiting = False Then
                            Exit Do
                        End If
                    Loop Until DateAndTime.Timer > dblWaitTimer

                    ' The resend condition is read right after WaitOKCRC returns: if gblnOkCRC is
                    ' still False, the same frame is written again with a new one-second window.
                    Call WaitOKCRC()

                    ' A port closed during the wait, e.g. by MainError, ends the whole send
                    ' without showing the success text.
                    If srlPort.IsOpen = False Then
                        TabControl1.Enabled = True
                        Exit Sub
                    End If

                Loop While gblnOkCRC = False

                intSegment += 1

            End While

            ' The port stays open between the two segments and is closed only after both have been
            ' accepted.
            If srlPort.IsOpen = True Then
                srlPort.Close()
            End If
            TabControl1.Enabled = True
            ' * - Tuning values download OK. * '
            lblStatusTuning.Text = strDownloadOK
            lblStatusIO.Text = strDownloadOK

        Catch ex As Exception

            Call MainError()
            TabControl1.Enabled = True

        End Try

    End Sub

    ''' <summary>
    ''' Reads the same two register blocks back with function 3 requests and passes the data part of
    ''' each reply to TuningUpload or ScPadUpload. It never disables the tab control, but it
    ''' re-enables it on the closed-port and error exits.
    ''' </summary>
    Public Sub TuningRead()
        Dim strRCString As String = ""
        Dim strSendString As String = ""
        Dim strCRC As String = ""
        Dim strMotorAddress As String
        Dim dblWaitTimer As Double
        Dim intSegment As Byte
        Dim strReadingDone As String = "<<Upload successful. . ."


        Dim strTuningReading As String = "<<Uploading tuning values. . ."

        Try

            gbytEcho = 0
            If mnuRS232.Checked = True Then
                ' The echo is the request itself: six header bytes plus two CRC bytes.
                gbytEcho = 8
            End If

            With lblStatusTuning
                .Text = strTuningReading
                .Refresh()
            End With
            With lblStatusIO
                .Text = strTuningReading
                .Refresh()
            End With

            With lblStatusSegment
                .Text = strTuningReading
                .Refresh()
            End With

            strMotorAddress = Chr(Val("&H" & txtIDNumber.Text))

            intSegment = 1

            While intSegment <= 2

                gblnOkCRC = False

                gblnWaiting = True

                Select Case intSegment
                    Case 1
                        ' Requests 52 registers from 0x3000, the block TuningSend writes as
                        ' segment 1; segment 2 asks for the 10 registers at 0x2800.
                        strSendString = strMotorAddress & Chr(3) & Chr(48) & Chr(0) & Chr(0) & Chr(52)
                    Case 2
                        strSendString = strMotorAddress & Chr(3) & Chr(40) & Chr(0) & Chr(0) & Chr(10)
                End Select

                Call CRC16(strSendString, strCRC)

                ' * - Send information once and wait for OKCRC for 1 second maximum-- * '

                If srlPort.IsOpen = False Then
                    srlPort.Open()
                End If
                With srlPort
                    .DiscardInBuffer()
                    .DiscardOutBuffer()
                End With

                Do

                    Select Case intSegment
                        Case 1
                            ' Reply size is address, function and byte count (3), the data, and
                            ' CRC (2): 3 + 104 + 2 = 109, written as 105 + 4; segment 2 gives 3 +
                            ' 20 + 2 = 25.
                            srlPort.ReceivedBytesThreshold = 105 + 4 + gbytEcho
                        Case 2
                            srlPort.ReceivedBytesThreshold = 21 + 4 + gbytEcho
                    End Select

                    srlPort.Write(strSendString & strCRC)
                    dblWaitTimer = DateAndTime.Timer + 1
                    Do
                        Application.DoEvents()
                        If gblnWaiting = False Then
                            Exit Do
                        End If
                    Loop Until DateAndTime.Timer > dblWaitTimer

                    Call WaitOKCRC()


                    If srlPort.IsOpen = False Then
                        TabControl1.Enabled = True
                        Exit Sub
                    End If

                Loop While gblnOkCRC = False

                ' Unlike TuningSend, the port is closed after each segment and reopened for the
                ' next.
                If srlPort.IsOpen = True Then
                    srlPort.Close()
                End If

                Select Case intSegment
                    Case 1
                        ' Mid is 1-based: position 4 skips address, function and byte count, and
                        ' gbytEcho skips the echoed request, so on RS-232 the data starts at
                        ' position 12.
                        strRCString = Mid(gstrRxd, 4 + gbytEcho, 104)
                        Call TuningUpload(strRCString)
                    Case 2
                        strRCString = Mid(gstrRxd, 4 + gbytEcho, 20)
                        Call ScPadUpload(strRCString)
                End Select

                intSegment += 1

            End While

            With lblStatusTuning
                .Text = strReadingDone
            End With
            With lblStatusIO
                .Text = strReadingDone
            End With

            lblStatusSegment.Text = strReadingDone

        Catch ex As Exception

            Call MainError()
            TabControl1.Enabled = True

        End Try

    End Sub

    ''' <summary>
    ''' Returns the byte as eight "0"/"1" characters, most significant bit first, by testing and
    ''' subtracting place values 128, 64, ... 1 in turn; e.g. 5 gives "00000101".
    ''' </summary>
    Public Function BitSet(ByVal bytDecByte As Byte) As String
        Dim intCounter As Byte
        Dim bytBitPlace As Byte = 2 ^ 7
        Dim bytLeftOver As Byte = bytDecByte
        Dim strByteData As String = "00000000"

        For intCounter = 1 To 8
            If bytLeftOver >= bytBitPlace Then
                Mid(strByteData, intCounter, 1) = "1"
                bytLeftOver -= bytBitPlace
            End If
            bytBitPlace = bytBitPlace / 2
        Next
        BitSet = strByteData
    End Function

    ''' <summary>
    ''' Inverse of CalcAccelFwd: rebuilds the stored value from four bytes (integer high and low,
    ''' then fraction high and low in 1/65536 steps), divides device speed by it to get the
    ''' acceleration, and returns it in hundredths of accel × 0.0005.
    ''' </summary>
    Public Sub CalcAccelBwd(ByVal strHexData As String, ByVal intSpeed As Integer, ByRef intAccValue As Integer)

        'Get Existing Values from EPROM!
        Dim intMult As Integer
        Dim bytLSB_V As Byte
        Dim bytLSB_F As Byte
        Dim lngMSB_V As Long
        Dim lngMSB_F As Long
        Dim sngVel_X As Single
        Dim sngFrac_X As Single
        Dim sngSpeed As Single
        Dim sngAccel As Single
        Dim sngDummy As Single
        Dim sngCalibValue As Single

        sngCalibValue = Val(txtCalibrator.Text) * 4

        Select Case True
            Case optSecond.Checked
                intMult = 1
            Case optMinute.Checked
                intMult = 60
            Case optHour.Checked
                intMult = 3600
        End Select


        ' Device speed is on-screen speed × calibrator × 4 ÷ time-unit factor × 0.0005; e.g.
        ' calibrator 1, per second, speed 1000 gives 2.
        sngSpeed = intSpeed * sngCalibValue / intMult * 0.0005
        lngMSB_V = Asc(strHexData.Substring(0, 1))
        bytLSB_V = CByte(Asc(strHexData.Substring(1, 1)))
        sngVel_X = lngMSB_V * 256 + bytLSB_V
        lngMSB_F = Asc(strHexData.Substring(2, 1))
        bytLSB_F = Asc(strHexData.Substring(3, 1))
        sngFrac_X = (lngMSB_F * 256 + bytLSB_F) / 65536
        sngDummy = sngVel_X + sngFrac_X
        sngAccel = sngSpeed / sngDummy
        ' Every branch multiplies by 100, so the result is in hundredths. Round trip: speed 1000
        ' and accel 100 store fraction 66 in CalcAccelFwd; here 2 ÷ (66/65536) ≈ 1985.9, and ×
        ' 0.0005 × 100 ≈ 99.3 gives 99.
        If sngAccel * 0.0005 < 1 Then
            sngDummy = CInt(sngAccel * 0.0005 * 100)
        ElseIf sngAccel * 0.0005 >= 1 And sngAccel * 0.0005 < 15 Then
            sngDummy = CInt(sngAccel * 0.0005 * 10 * 10)
        ElseIf sngAccel * 0.0005 >= 10 Then
            sngDummy = CInt(sngAccel * 0.0005 * 100)
        End If
        intAccValue = Int(sngDummy)

    End Sub

    ''' <summary>
    ''' Encodes an acceleration for the drive. The on-screen value is taken as hundredths and
    ''' divided by 0.0005, and device speed (as in CalcAccelBwd) is divided by that. The quotient is
    ''' split into a 16-bit integer part and a 16-bit fraction counted in 1/65536 steps.
    ''' </summary>
    Public Sub CalcAccelFwd(ByRef strAccelVal As String, ByVal intSpeed As Integer, ByVal intAccel As Integer)
        Dim intDivide11 As Integer
        Dim intMult As Integer
        Dim bytMSB_V As Byte
        Dim bytLSB_V As Byte
        Dim bytMSB_F As Byte
        Dim bytLSB_F As Byte
        Dim lngLSB_F As Long
        Dim sngVel_X As Single
        Dim sngSpeed As Single
        Dim sngAccel As Single
        Dim sngCalibValue As Single
        Dim strTempHexDataVel As String
        Dim strTempHexDataFrac As String

        sngCalibValue = Val(txtCalibrator.Text) * 4

        Select Case True
            Case optSecond.Checked
                intMult = 1
            Case optMinute.Checked
                intMult = 60
            Case optHour.Checked
                intMult = 3600
        End Select

        'This was new code based on defined discretization 
        sngAccel = (intAccel * 0.01) / 0.0005

        sngSpeed = intSpeed * sngCalibValue / intMult * 0.0005

        ' Example: speed 1000, accel 100, calibrator 1, per second: 2 ÷ 2000 = 0.001, integer part
        ' 0, fraction 0.001 × 65536 = 65.536, rounded by CLng to 66 (hex 0042).
        sngVel_X = sngSpeed / sngAccel
        intDivide11 = Int(sngVel_X)
        lngLSB_F = CLng((sngVel_X - intDivide11) * 65536)

        strTempHexDataVel = Hex(intDivide11)
        strTempHexDataVel = strTempHexDataVel.PadLeft(4, Chr(48))
        strTempHexDataFrac = Hex(lngLSB_F)
        strTempHexDataFrac = strTempHexDataFrac.PadLeft(4, Chr(48))

        'Collect bytes
        bytLSB_V = Val("&H" & strTempHexDataFrac.Substring(2, 2))
        ' The byte variable names are crossed, but the string comes out as integer high, integer
        ' low, fraction high, fraction low, the order CalcAccelBwd reads; the example yields bytes
        ' 00 00 00 42.
        bytMSB_V = Val("&H" & strTempHexDataFrac.Substring(0, 2))
        bytLSB_F = Val("&H" & strTempHexDataVel.Substring(2, 2))
        bytMSB_F = Val("&H" & strTempHexDataVel.Substring(0, 2))

        'Convert 
        strAccelVal = Chr(bytMSB_F) & Chr(bytLSB_F) & Chr(bytMSB_V) & Chr(bytLSB_V)

    End Sub

    ''' <summary>
    ''' Encodes 51.2 ÷ (bar ÷ 6), i.e. 307.2 ÷ bar, as integer bytes followed by fraction bytes. The
    ''' fraction is taken in whole thousandths times 65, a little under 65536 ÷ 1000. The ByVal
    ''' parameter is reused as scratch without affecting the caller.
    ''' </summary>
    Public Sub CalcVelAcDcFwd(ByVal intBarvalue As Integer, ByRef strNewAcDc As String)


        Dim lngLSB_F As Long
        Dim bytMSB_V As Byte
        Dim bytLSB_V As Byte
        Dim bytMSB_F As Byte
        Dim bytLSB_F As Byte

        Dim sngAccDec As Single
        Dim strTempHexData As String
        Dim strTempLSB_V As String
        Dim strTempMSB_V As String
        Dim strTempLSB_F As String
        Dim strTempMSB_F As String
        sngAccDec = intBarvalue / 6
        intBarvalue = Int(51.2 / sngAccDec)

        strTempHexData = Hex(intBarvalue)
        strTempHexData = strTempHexData.PadLeft(4, Chr(48))
        strTempMSB_V = strTempHexData.Substring(0, 2)
        strTempLSB_V = strTempHexData.Substring(2, 2)

        bytMSB_V = Val("&H" & strTempMSB_V)
        bytLSB_V = Val("&H" & strTempLSB_V)
        ' Example: bar 6 gives 51.2, integer 51 (0033) and fraction 200 thousandths × 65 = 13000
        ' (32C8), so bytes 00 33 32 C8; a bar of 0 makes the quotient infinite and the Integer
        ' assignment above throws an overflow.
        lngLSB_F = CLng((Int((51.2 / sngAccDec - intBarvalue) * 1000)) * 65)
        strTempHexData = Hex(lngLSB_F)
        strTempHexData = strTempHexData.PadLeft(4, Chr(48))

        strTempMSB_F = strTempHexData.Substring(0, 2)
        strTempLSB_F = strTempHexData.Substring(2, 2)

        bytMSB_F = Val("&H" & strTempMSB_F)
        bytLSB_F = Val("&H" & strTempLSB_F)

        strNewAcDc = Chr(bytMSB_V) & Chr(bytLSB_V) & Chr(bytMSB_F) & Chr(bytLSB_F)

    End Sub

    ''' <summary>
    ''' Inverse of CalcSpeedFwd: rebuilds the stored integer-plus-fraction value and converts it
    ''' with ÷ 0.0005 × time factor ÷ (calibrator × 4), rounding to the nearest whole speed.
    ''' </summary>
    Public Sub CalcSpeedBwd(ByVal strHexData As String, ByRef intSpeed As Integer)

        'Get Existing Values from EPROM!
        Dim intMult As Integer
        Dim bytLSB_F As Byte
        Dim lngMSB_V As Long
        Dim lngMSB_F As Long
        Dim sngVel_X As Single
        Dim sngFrac_X As Single
        Dim sngDummy As Single
        Dim sngCalibValue As Single

        sngCalibValue = Val(txtCalibrator.Text) * 4

        Select Case True
            Case optSecond.Checked
                intMult = 1
            Case optMinute.Checked
                intMult = 60
            Case optHour.Checked
                intMult = 3600
        End Select

        lngMSB_V = Asc(Mid(strHexData, 1, 1))
        ' The top bit of the first byte is cleared, so only 15 bits of integer part count; a first
        ' byte of 82 reads as 2.
        If lngMSB_V >= 128 Then
            lngMSB_V -= 128
        End If
        bytLSB_F = Asc(strHexData.Substring(1, 1))
        sngVel_X = lngMSB_V * 256 + bytLSB_F
        lngMSB_F = Asc(strHexData.Substring(2, 1))
        bytLSB_F = Asc(strHexData.Substring(3, 1))
        sngFrac_X = (lngMSB_F * 256 + bytLSB_F) / 65536
        sngDummy = sngVel_X + sngFrac_X

        ' Example: bytes 00 02 00 00, calibrator 1, per second: 2 ÷ 0.0005 × 1 ÷ 4 = 1000.
        intSpeed = CInt(sngDummy / 0.0005 * intMult / sngCalibValue)


    End Sub

    ''' <summary>
    ''' Encodes an on-screen speed in device units (speed × calibrator × 4 ÷ time factor × 0.0005),
    ''' split into an integer part and a 1/65536 fraction; unlike CalcAccelFwd, the fraction is
    ''' truncated rather than rounded.
    ''' </summary>
    Public Sub CalcSpeedFwd(ByVal intSpeedVal As Integer, ByRef strSpeedVal As String)

        Dim intDivide11 As Integer
        Dim intMult As Integer
        Dim bytMSB_V As Byte
        Dim bytLSB_V As Byte
        Dim bytMSB_F As Byte
        Dim bytLSB_F As Byte
        Dim lngLSB_F As Long
        Dim sngTemp As Single
        Dim sngCalibValue As Single
        Dim strTempHexDataVel As String
        Dim strTempHexDataFrac As String

        sngCalibValue = Val(txtCalibrator.Text) * 4

        Select Case True
            Case optSecond.Checked
                intMult = 1
            Case optMinute.Checked
                intMult = 60
            Case optHour.Checked
                intMult = 3600
        End Select

        sngTemp = intSpeedVal * sngCalibValue / intMult * 0.0005

        intDivide11 = Int(sngTemp)
        ' Example with calibrator 1, per second: speed 1500 gives 3.0, bytes 00 03 00 00; speed
        ' 1250 gives 2.5, fraction 32768 (8000), bytes 00 02 80 00.
        lngLSB_F = CInt(Int((sngTemp - intDivide11) * 65536))

        strTempHexDataVel = Hex(intDivide11)
        strTempHexDataVel = strTempHexDataVel.PadLeft(4, Chr(48))
        strTempHexDataFrac = Hex(lngLSB_F)
        strTempHexDataFrac = strTempHexDataFrac.PadLeft(4, Chr(48))

        'Collect bytes
        bytLSB_V = Val("&H" & strTempHexDataFrac.Substring(2, 2))
        bytMSB_V = Val("&H" & strTempHexDataFrac.Substring(0, 2))
        bytLSB_F = Val("&H" & strTempHexDataVel.Substring(2, 2))
        ' As in CalcAccelFwd the names are crossed, but the output order is integer high, integer
        ' low, fraction high, fraction low, which CalcSpeedBwd reads back.
        bytMSB_F = Val("&H" & strTempHexDataVel.Substring(0, 2))

        'Convert 
        strSpeedVal = Chr(bytMSB_F) & Chr(bytLSB_F) & Chr(bytMSB_V) & Chr(bytLSB_V)

    End Sub

    ''' <summary>
    ''' Bitwise CRC-16 over the frame characters, in the form Modbus RTU uses. The register starts
    ''' at FFFF, each character is XORed into the low byte, then eight right shifts follow, each
    ''' XORing in A001 when the shifted-out bit is 1. The result is returned low byte first, the
    ''' order the frames carry it.
    ''' </summary>
    Public Sub CRC16(ByVal strHexData As String, ByRef strCRCCode As String)

        Dim ftime As Boolean
        Dim intcounter As Byte
        Dim inputdata As Byte
        Dim work(2) As Byte
        Dim generator(2) As Byte
        Dim bytMaxBytes As Byte
        Dim i As Byte
        Dim j As Byte

        ' The counter is a Byte, so an empty string (Length - 1 = -1) or one longer than 256
        ' characters makes CByte throw an overflow.
        bytMaxBytes = CByte(strHexData.Length - 1)

        ' * - Set Work and Generator Values for this Bit Stream * '
        For i = 1 To 2
            work(i) = &HFF ' to init work()
        Next
        ' Element 0 of work and generator is never used; index 1 holds the high byte and index 2
        ' the low byte.
        generator(1) = &HA0 ' 16 bit polynomial & feed back factor
        generator(2) = &H1

        ' * - Loop through number of bytes to calculate * '

        For intcounter = 0 To bytMaxBytes

            ' * - Obtain Byte to be used for Calculation * '
            inputdata = CByte(Asc(strHexData.Substring(intcounter, 1)))

            ' * - Exclusive Or First Input Byte and First Work value * '
            work(2) = inputdata Xor work(2)

            ' * - Do investigation of every work bit - 8 times * '
            For i = 1 To 8

                ' * - Loop Through Work and Generator Values * '
                For j = 1 To 2
                    ' * - Rotate Right Work and Generator Values * '
                    work(j) = CByte(ShiftRight(work(j), ftime))
                Next

                ' * - Was 'shifted-out' bit equal to 1? * '
                ' * - Yes, Xor Work and Generator Value * '
                If ftime = True Then
                    For j = 1 To 2
                        work(j) = generator(j) Xor work(j)
                    Next
                End If

                ' Cleared after each bit step so the next shift starts with ftime False.
                ftime = False

            Next

        Next  'Loop through number of bytes to calculate

        ' * - Return Calculated CRC values to Calling routine * '
        strCRCCode = Chr(work(2)) & Chr(work(1))

    End Sub

    ''' <summary>
    ''' Saves the settings to CUSTOMER.INI in the nine-field order IniRead expects, one WriteLine
    ''' per field. Any failure goes to MainError, which also closes the serial port.
    ''' </summary>
    Public Sub IniWrite()

        Dim strCom As String = "BAUD=19200"
        Dim strVersion As String
        Dim strLineType As String = ""
        Dim strOption1 As String
        Dim strPort As String

        Try
            ' The first field is the active form's title; IniRead reads it into a variable it
            ' never uses.
            strVersion = ActiveForm.Text
            strPort = "COMPORT=" & srlPort.PortName

            ' If neither line type is checked, the LINETYPE field is written as an empty string.
            Select Case True
                    ' * - Save Current RS-232/485 Information * '
                Case mnuRS232.Checked = True
                    strLineType = "LINETYPE=RS232"
                Case mnuRS485.Checked = True
                    strLineType = "LINETYPE=RS485"

            End Select

            ' Mirrors whether the graph button is enabled; IniRead uses this field to show or hide
            ' it.
            If btnShowGraph.Enabled Then
                strOption1 = "Graph"
            Else
                strOption1 = "None"
            End If

            ' * - Create CUSTOMER.INI file and place in App Folder * '
            FileOpen(2, g_AppFolder & "\CUSTOMER.INI", OpenMode.Output)
            WriteLine(2, strVersion)            ' * - Version * '
            WriteLine(2, strPort)               ' * - COM Port * '
            WriteLine(2, strCom)                ' * - Baud * '
            WriteLine(2, strLineType)           ' * - LineType * '
            WriteLine(2, g_Option)     ' * - Option * '
            WriteLine(2, strOption1)           ' * - Option Desc * '
            ' Each key with its "=" is 13 characters, matching IniRead's Substring(13).
            WriteLine(2, "COMMUTATION6=" & g_Commutation(0))
            WriteLine(2, "COMMUTATION8=" & g_Commutation(1))
            WriteLine(2, "COMMUTATION0=" & g_Commutation(2))
            FileClose(2)

        Catch ex As Exception

            Call MainError()
        End Try
    End Sub

    ''' <summary>
    ''' Shared error path for the catch blocks here. It closes the serial port first, so the next
    ''' transfer starts by reopening it, then shows Err's number and description in a warning box.
    ''' </summary>
    Public Sub MainError()
        Dim strError As String
        If srlPort.IsOpen = True Then
            srlPort.Close()
        End If
        strError = "Error #" & Str(Err.Number) & Chr(13)
        strError += Err.Description
        If Err.Number = 8006 Or Err.Number = 8010 Then
            strError = Chr(13) & strError & ". Change comport and retry."
        End If
        MessageBox.Show(strError, "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
    End Sub

    ''' <summary>
    ''' Builds the 20-byte segment 2 payload: the txtUnits characters padded with character 255 to
    ''' 16, then the accel and decel scroll values as two big-endian bytes each. E.g. units "mm" and
    ''' accel 300 give "mm", fourteen Chr(255), then Chr(1) and Chr(44).
    ''' </summary>
    Public Sub ScPadDownload(ByRef strDataSet As String)

        Dim bytAsc As Byte
        Dim bytMsb As Integer
        Dim bytLsb As Byte
        Dim intCounter As Integer
        Dim intTemp As Integer
        Dim strUnits As String = txtUnits.Text
        strDataSet = ""
        For intCounter = 1 To strUnits.Length
            bytAsc = Asc(Mid(strUnits, intCounter, 1))
            strDataSet += Chr(bytAsc)

        Next
        ' PadRight only lengthens, so more than 16 unit characters make the payload longer than
        ' 20.
        strDataSet = strDataSet.PadRight(16, Chr(255))
        intTemp = hsbVelAccel.Value
        ' Int of the division gives the high byte, e.g. 300 / 256 = 1.17 gives 1, and Mod 256
        ' gives the low byte 44.
        bytMsb = Int(intTemp / 256)
        bytLsb = CByte(intTemp Mod 256)
        strDataSet = strDataSet & Chr(bytMsb) & Chr(bytLsb)
        intTemp = hsbVelDecel.Value
        bytMsb = Int(intTemp / 256)
        bytLsb = CByte(intTemp Mod 256)
        strDataSet = strDataSet & Chr(bytMsb) & Chr(bytLsb)
    End Sub

    ''' <summary>
    ''' Inverse of ScPadDownload: reads up to 16 unit characters, stopping at the first character
    ''' 255, then two big-endian 16-bit values for the accel and decel scroll bars.
    ''' </summary>
    Public Sub ScPadUpload(ByVal strHexData As String)
        Dim chrBytes As Byte
        Dim chrMsb As Byte
        Dim chrLsb As Byte
        Dim strUnits As String
        Dim intVelAccel As Integer
        Dim intVelDecel As Integer
        Dim intCounter As Byte
        strUnits = ""
        For intCounter = 0 To 15
            chrBytes = Asc(strHexData.Substring(intCounter, 1))
            If chrBytes = 255 Then Exit For
            strUnits = strUnits + Chr(chrBytes)
        Next
        txtUnits.Text = strUnits

        ' strHexData needs at least 20 characters, since Substring up to index 19 throws on a
        ' shorter string.
        chrMsb = Asc(strHexData.Substring(16, 1))
        chrLsb = Asc(strHexData.Substring(17, 1))
        intVelAccel = chrMsb * 256 + chrLsb
        ' A stored 32767 (bytes 7F FF) is shown as 0 instead of being set on the scroll bar; other
        ' values, e.g. 01 2C = 300, are used as they are.
        If intVelAccel = 32767 Then
            hsbVelAccel.Value = 0
        Else
            hsbVelAccel.Value = intVelAccel
        End If
        chrMsb = Asc(strHexData.Substring(18, 1))
        chrLsb = Asc(strHexData.Substring(19, 1))
        intVelDecel = chrMsb * 256 + chrLsb
        If intVelDecel = 32767 Then
            hsbVelDecel.Value = 0
        Else
            hsbVelDecel.Value = intVelDecel
        End If

    End Sub

End Class
