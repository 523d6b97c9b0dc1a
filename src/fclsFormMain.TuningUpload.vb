Option Strict Off
Option Explicit On
Partial Public Class fclsFormMain
	Inherits System.Windows.Forms.Form
	
	#Region "Serial Receive - Load Data"
	''' <summary>
	''' strHexData holds one byte per character, read with Asc. It must have at least 104
	''' characters, because the part number runs to index 103. Two-byte fields are big-endian: the
	''' lower index holds the high byte.
	''' </summary>
	Sub TuningUpload(ByVal strHexData As String)
		'This procedure parses the data for the Tuning View
		
		'===Declare Variables
		Dim bytData As Byte			'Byte of raw hex data
		Dim bytDataLowByte As Byte
		Dim bytDataHighByte As Byte
		Dim intValue As Integer		'Integer component of above variables
		Dim lngValue As Long		'Long component
		Dim sngValue As Single		'Single component
		Dim strValue As String
		Dim strValue2 As String
		
		Dim strPartNumber As String
		Dim strSpeed As String
		Dim strAccel As String
		Dim bytCounter As Byte
        Dim objError As Exception
		
		'===Part Number
		strPartNumber = ""
		' Only the part number, dead band and offset are inside this Try. A short string, or a
		' value below a scroll bar's Minimum, silently skips the rest of this block. After the
		' Try, the same conditions raise to the caller and leave the later controls unchanged.
		Try   'To Load Part Number
            For bytCounter = 0 To 15
                bytData = Asc(strHexData.Substring(88 + bytCounter, 1))
                strPartNumber = strPartNumber & Chr(bytData)
            Next bytCounter
            txtPartNumber.Text = strPartNumber
			
			'===Dead Band
			bytData = Asc(strHexData.Substring(87, 1))
			bytDataHighByte = Asc(strHexData.Substring(86, 1))
			
            bytData = Asc(strHexData.Substring(85, 1))
            bytDataHighByte = Asc(strHexData.Substring(84, 1))
            bytData = Asc(strHexData.Substring(83, 1))
            bytDataHighByte = Asc(strHexData.Substring(82, 1))

            ' The dead band is the word at offsets 82 (high) and 83 (low), scaled by 1000 for the
            ' scroll bar, so 3 becomes 3000.
            intValue = bytDataHighByte * 256 + bytData
			intValue = intValue * 1000

            'verify it is within the scroll bar limits and if it is, set the scroll bar
            If (intValue <= Me.hsbDeadBand.Maximum) Then Me.hsbDeadBand.Value = intValue

			'===Tuning Offset
			bytData = Asc(strHexData.Substring(81, 1))
			bytDataHighByte = Asc(strHexData.Substring(80, 1))
			
            'multiply high byte * 256, then add the low byte
            intValue = bytDataHighByte * 256 + bytData

			' The two bytes form a 16-bit two's-complement value, and a high byte of 128 or more
			' means it is negative. For example, FF FE gives 65534, and (65535 - 65534 + 1) * -1 =
			' -2, which becomes -2000 after scaling.
			If bytDataHighByte >= 128 Then 'Less than zero
				'Convert the sign bit
				intValue = (65535 - intValue + 1) * (-1)
			End If

            intValue = intValue * 1000
            'verify it is within the scroll bar limits and if it is, set the scroll bar
            If (intValue <= Me.hsbOffset.Maximum) Then Me.hsbOffset.Value = intValue

        Catch objError
            'disregard error

        End Try

        '===Encoder Resolution
        bytData = Asc(strHexData.Substring(79, 1))
		' With Select Case "1", only the first position holding "1" is applied, so the order of
		' the Cases sets the precedence. If no position holds "1", the current option is left as
		' it was.
		Select Case "1"
            Case BitSet(bytData).Substring(7, 1) : optRange5.Checked = True
            Case BitSet(bytData).Substring(6, 1) : optRange15.Checked = True
            Case BitSet(bytData).Substring(5, 1) : optRange35.Checked = True
            Case BitSet(bytData).Substring(1, 1) : optRange8.Checked = True
            Case BitSet(bytData).Substring(0, 1) : optRange20.Checked = True
		End Select
		
		'Jog, 15uS intervals and ant-tie-down updates
		Select Case "1"
            ' The same precedence rule applies here, to the same byte read at offset 79.
            Case BitSet(bytData).Substring(4, 1) : optHour.Checked = True
            Case BitSet(bytData).Substring(3, 1) : optMinute.Checked = True
            Case BitSet(bytData).Substring(2, 1) : optSecond.Checked = True
		End Select
		
		'===Current Calibrator
		bytCounter = Asc(strHexData.Substring(64, 1))
		bytDataLowByte = Asc(strHexData.Substring(65, 1))
		bytDataHighByte = Asc(strHexData.Substring(66, 1))
		bytData = Asc(strHexData.Substring(67, 1))
		
        sngValue = bytCounter * 16777216.0 + bytDataLowByte * 65536.0 + bytDataHighByte * 256 + bytData
		strValue = sngValue.ToString
		
		bytDataHighByte = Asc(strHexData.Substring(68, 1))
		bytData = Asc(strHexData.Substring(69, 1))
		
		'multiply high byte * 256, then add the low byte
		sngValue = (bytDataHighByte * 256 + bytData)
		txtCalibrator.Text = strValue & "." & sngValue.ToString("0000")
		
		'Sets maxdigits
		sngValue = Val(txtCalibrator.Text)
		txtCalibrator.Text = Val(txtCalibrator.Text).ToString("000000.0000")
		
		'Sets the conversion gain
		sngValue = Val(txtCalibrator.Text) * 4
		
		'===P-gain
		bytData = Asc(strHexData.Substring(1, 1))
		bytDataHighByte = Asc(strHexData.Substring(0, 1))
		' NumericUpDown and scroll bar Value setters raise an exception for values outside Minimum
		' to Maximum. These assignments are outside the Try.
		nudPGain.Value = bytDataHighByte * 256 + bytData
		
		'===I-gain
		bytData = Asc(strHexData.Substring(3, 1))
		bytDataHighByte = Asc(strHexData.Substring(2, 1))
		nudIGain.Value = bytDataHighByte * 256 + bytData
		
		'===D-gain
		bytData = Asc(strHexData.Substring(5, 1))
		bytDataHighByte = Asc(strHexData.Substring(4, 1))
		nudDgain.Value = bytDataHighByte * 256 + bytData
		
		'===Current
		bytDataHighByte = Asc(strHexData.Substring(6, 1))
		bytData = Asc(strHexData.Substring(7, 1))
        hsbCurrent.Value = bytDataHighByte * 256 + bytData
		
		'---Configuration
		'Rotation direction
		bytData = Asc(strHexData.Substring(9, 1))
        If BitSet(bytData).Substring(7, 1) = "1" Then
            optPlusCCW.Checked = True
        Else
            optPlusCW.Checked = True
        End If

        'Feedback
        If BitSet(bytData).Substring(6, 1) = "1" Then
            optEncoder.Checked = True
        Else
			optResolver.Checked = True
		End If
		
		'Inertia
		If BitSet(bytData).Substring(5, 1) = "1" Then
			chkHighInertia.Checked = True
        Else
            chkHighInertia.Checked = False
        End If
		
		'Selector control
		If BitSet(bytData).Substring(4, 1) = "1" Then optIndexer.Checked = True
		If BitSet(bytData).Substring(3, 1) = "1" Then optVelocity.Checked = True
		If BitSet(bytData).Substring(2, 1) = "1" Then optTorque.Checked = True
		
		'4x
		If BitSet(bytData).Substring(1, 1) = "1" Then
			chk4xGain.Checked = True
        Else
            chk4xGain.Checked = False
        End If
		
		'Enable OT
		If BitSet(bytData).Substring(0, 1) = "1" Then
			' This bit is inverted: "1" leaves the check box cleared. Jog and Ignore OSC below
			' follow the same inverted rule.
			chkEnableOTLimit.Checked = False
        Else
            chkEnableOTLimit.Checked = True
        End If
		
		'Jog
		bytData = Asc(strHexData.Substring(8, 1))
		If BitSet(bytData).Substring(7, 1) = "1" Then
			chkEnableJog.Checked = False
        Else
            chkEnableJog.Checked = True
        End If
		
		'Reset Sequence
		If BitSet(bytData).Substring(6, 1) = "1" Then
			chkResetSequence.Checked = True
        Else
            chkResetSequence.Checked = False
        End If
		
		'Ignore OSC
		If BitSet(bytData).Substring(5, 1) = "1" Then
			chkIgnoreOSC.Checked = False
        Else
            chkIgnoreOSC.Checked = True
        End If
		
		'Input function
		If BitSet(bytData).Substring(4, 1) = "1" Then optRatio.Checked = True
		
		'Ramp to current
		If BitSet(bytData).Substring(3, 1) = "1" Then
			chkRamp.Checked = True
        Else
            chkRamp.Checked = False
        End If
		
		'Begin seg 0
		If BitSet(bytData).Substring(2, 1) = "1" Then
			chkBeginSeq.Checked = True
        Else
            chkBeginSeq.Checked = False
        End If
		
		'I Fault/foldback
		If BitSet(bytData).Substring(0, 1) = "1" Then
			optIFault.Checked = True
        Else
            optIFoldback.Checked = True
        End If
		
		'---Fault Status Mask, Low Byte
		bytData = Asc(strHexData.Substring(11, 1))
		
		'Bit 0
		If BitSet(bytData).Substring(7, 1) = "1" Then
			' The mask's low byte is at offset 11 and its high byte at offset 10, matching the
			' big-endian order of the other fields.
			chkBit0LSB.Checked = True
        Else
            chkBit0LSB.Checked = False
        End If
		
		'Bit 1
        If BitSet(bytData).Substring(6, 1) = "1" Then
            chkDisablePeak.Checked = True
        Else
            chkDisablePeak.Checked = False
        End If
		
		'Bit 2
		If BitSet(bytData).Substring(5, 1) = "1" Then
			chkBit2LSB.Checked = True
        Else
            chkBit2LSB.Checked = False
        End If
		
		'Bit 3
		If BitSet(bytData).Substring(4, 1) = "1" Then
			chkBit3LSB.Checked = True
        Else
            chkBit3LSB.Checked = False
        End If
		
		'Bit 4
		If BitSet(bytData).Substring(3, 1) = "1" Then
			chkBit4LSB.Checked = True
        Else
            chkBit4LSB.Checked = False
        End If

        'Bit 5
        If BitSet(bytData).Substring(2, 1) = "1" Then
            chkBit5LSB.Checked = True
        Else
            chkBit5LSB.Checked = False
        End If
		
		'Bit 6
		If BitSet(bytData).Substring(1, 1) = "1" Then
			chkBit6LSB.Checked = True
        Else
            chkBit6LSB.Checked = False
        End If
		
		'Bit 7
		If BitSet(bytData).Substring(0, 1) = "1" Then
			chkBit7LSB.Checked = True
        Else
            chkBit7LSB.Checked = False
        End If
		
		'---Fault Status Mask, High Byte
		bytData = Asc(strHexData.Substring(10, 1))
		
		'Bit 8
		If BitSet(bytData).Substring(7, 1) = "1" Then
			chkBit0MSB.Checked = True
        Else
            chkBit0MSB.Checked = False
        End If
		
		'Bit 9
		If BitSet(bytData).Substring(6, 1) = "1" Then
			chkBit1MSB.Checked = True
        Else
            chkBit1MSB.Checked = False
        End If
		
		'Bit 10
		If BitSet(bytData).Substring(5, 1) = "1" Then
			chkBit2MSB.Checked = True
        Else
            chkBit2MSB.Checked = False
        End If
		
		'Bit 11
		If BitSet(bytData).Substring(4, 1) = "1" Then
			chkBit3MSB.Checked = True
        Else
            chkBit3MSB.Checked = False
        End If
		
		'Bit 12
		If BitSet(bytData).Substring(3, 1) = "1" Then
			chkBit4MSB.Checked = True
        Else
            chkBit4MSB.Checked = False
        End If

        'Bit 13
        If BitSet(bytData).Substring(2, 1) = "1" Then
            chkBit5MSB.Checked = True
        Else
            chkBit5MSB.Checked = False
        End If
		
		'Bit 14
		If BitSet(bytData).Substring(1, 1) = "1" Then
			chkBit6MSB.Checked = True
        Else
            chkBit6MSB.Checked = False
        End If
		
		'Bit 15
		If BitSet(bytData).Substring(0, 1) = "1" Then
			chkBit7MSB.Checked = True
        Else
            chkBit7MSB.Checked = False
        End If
		
		'===Jog Values
		'Jog minus speed
		strSpeed = strHexData.Substring(12, 4)
		' lngValue and intValue are shared by all four jog fields, so each scroll bar takes
		' whatever the call just before it leaves there.
		CalcSpeedBwd(strSpeed, lngValue)
		Me.hsbJogMinus.Value = lngValue
		
		'Jog minus acceleration
		strAccel = strHexData.Substring(16, 4)
		CalcAccelBwd(strAccel, lngValue, intValue)
		Me.hsbJogAccMinus.Value = intValue
		
		'Jog plus speed
		strSpeed = strHexData.Substring(20, 4)
		CalcSpeedBwd(strSpeed, lngValue)
		Me.hsbJogPlus.Value = lngValue
		
		'Jog plus acceleration
		strAccel = strHexData.Substring(24, 4)
		CalcAccelBwd(strAccel, lngValue, intValue)
		Me.hsbJogAccPlus.Value = intValue
		
		'===Debounce
		bytData = Asc(strHexData.Substring(37, 1))
		Me.hsbDebounce.Value = bytData
		
		'===Ratio
		lngValue = Asc(strHexData.Substring(42, 1)) * 100
		' The ratio bytes combine in base 100, not 256. For example, 12 and 34 give 1234, shown as
		' "01.234".
		bytData = Asc(strHexData.Substring(43, 1))
		txtRatio.Text = ((lngValue + bytData) / 1000).ToString("00.000")
		
		'===Velocity Sercoset 1x, in ELS/sec
		bytDataHighByte = Asc(strHexData.Substring(44, 1))
		bytData = Asc(strHexData.Substring(45, 1))
		' The speed is 60 divided by the 16-bit word, then times 1000, so a word of 600 gives 100.
		' A word of zero has no speed and leaves the scroll bar as it is.
		If bytDataHighByte * 256 + bytData <> 0 Then Me.hsbVelSpeed.Value = CInt(60 / ((bytDataHighByte * 256) + bytData) * 1000)
		
        'ID Number and Slave addess
        Me.txtIDNumber.Text = Hex(Asc(strHexData.Substring(49, 1)))
        Me.StatusBarPanel4.Text = txtIDNumber.Text
		
		'===Integrator Threshold
		bytData = Asc(strHexData.Substring(55, 1))
		hsbIntgThreshold.Value = bytData
		
		'===Current Tolerance
		bytDataHighByte = Asc(strHexData.Substring(70, 1))
		bytData = Asc(strHexData.Substring(71, 1))
		' Tolerance joins two words as text, so 5 and 7 give "05.007".
		intValue = bytDataHighByte * 256 + bytData
		strValue2 = intValue.ToString("00")
		
		bytDataHighByte = Asc(strHexData.Substring(72, 1))
		bytData = Asc(strHexData.Substring(73, 1))
		
		'multiply high byte * 256, then add the low byte
		intValue = bytDataHighByte * 256 + bytData
		txtTolerance.Text = strValue2 & "." & intValue.ToString("000")
		
		'===Number of poles, pulses
        nudPoles.Value = Asc(strHexData.Substring(75, 1))

        'pulses is a two-byte value in Sercoset, to get it we have to concatenate the two separate bytes to form a complete value
        bytDataHighByte = Asc(strHexData.Substring(76, 1))
        bytData = Asc(strHexData.Substring(77, 1))
        'concatenate high byte * 256 plus the low byte to get the complete pulses
        cboPulses.Text = bytDataHighByte * 256 + bytData

	End Sub
	#End Region
	
	#Region "Wait For OK/CRC Command"
	'This routine is used to wait for OK (CRC 93.46) after a Receive command
	Sub WaitOKCRC()
		Const strTOMsg As String = "<<Timeout. . ."
		Const strTOFailure As String = "<<Timeout failure. . ."
		Const strCRCMsg As String = "<<CRC checksum failure. . ."
		Const strCRCFailure As String = "<<Checksum failure. . ."
		
		If gblnWaiting = True Then
			' Each call that finds gblnWaiting still True counts as one timeout. The counter goes
			' from 0 to 5 over five calls, each showing "Timeout". The sixth call shows the
			' failure, closes the port and starts the count again.
			If intTOCounter = 5 Then
				MessageBox.Show("Unit has stopped reponding.", "Communication Status", MessageBoxButtons.OK, MessageBoxIcon.Information)
				Me.lblStatusTuning.Text = strTOFailure
				Me.lblStatusIO.Text = strTOFailure
				Me.lblStatusSegment.Text = strTOFailure
				Me.lblStatusDiag.Text = strTOFailure
				If srlPort.IsOpen Then
					srlPort.Close()
				End If
				intTOCounter = 0
			Else
				intTOCounter = intTOCounter + 1
				Me.lblStatusTuning.Text = strTOMsg
				Me.lblStatusIO.Text = strTOMsg
				Me.lblStatusSegment.Text = strTOMsg
				Me.lblStatusDiag.Text = strTOMsg
			End If
		Else
			' The wait is armed again before the checksum is judged. The next call therefore
			' counts as a timeout unless gblnWaiting is cleared in between.
			gblnWaiting = True
			intTOCounter = 0
			If gblnOkCRC = False Then
				' Checksum failures are counted the same way: five retries show the "CRC" status,
				' then the sixth closes the port. A good checksum resets the count, so only
				' consecutive failures add up.
				If intCRCCounter = 5 Then
					MessageBox.Show("CRC checksum failure.", "Communication Status", MessageBoxButtons.OK, MessageBoxIcon.Information)
					Me.lblStatusTuning.Text = strCRCFailure
					Me.lblStatusIO.Text = strCRCFailure
					Me.lblStatusSegment.Text = strCRCFailure
					Me.lblStatusDiag.Text = strCRCFailure
					If srlPort.IsOpen Then
						srlPort.Close()
					End If
					intCRCCounter = 0
				Else
					intCRCCounter = intCRCCounter + 1
					Me.lblStatusTuning.Text = strCRCMsg
					Me.lblStatusIO.Text = strCRCMsg
					Me.lblStatusSegment.Text = strCRCMsg
					Me.lblStatusDiag.Text = strCRCMsg
				End If
			Else
				intCRCCounter = 0
			End If
		End If
	End Sub
	#End Region
	
	#Region "List Line Numbers"
	'This procedure lists line numbers into the selected listboxes
	Sub ListLineNos()
		
		Dim intCounter As Integer
		Dim strLineNumber As String
		
		' The same 999 strings go to all three lists, so in each one the item index is the line
		' number minus one. Items are appended, so a second call doubles the lists. Chr(238) is
		' mapped through the system ANSI code page.
		For intCounter = 1 To 999
			' For example, 7 gives "007:", then 31 spaces, then ":" and Chr(238).
			strLineNumber = intCounter.ToString("000:") & Space(31) & ":" & Chr(238)
			Me.lstProgram.Items.Add(strLineNumber)
			frmVerify.lstVerify.Items.Add(strLineNumber)
			Me.lstSegmentDiag.Items.Add(strLineNumber)
		Next intCounter
		
	End Sub
	#End Region
	
	#Region "Load Commands"
	'This procedure populates the listbox on the progeramming screen with
	'Commands as found in the file PROGCMDS.TXT
	Sub LoadCommands()
		Dim intCounter As Integer
		Dim strNext As String
        Dim objError As Exception

        strNext = ""

        Try
            'open the file containing the list of programming commands for SLIMSeries drives
            FileOpen(1, "progcmds.txt", OpenMode.Input, OpenAccess.Read)
            'Load commands, pulled out of order for neatness
            Do
                ' Input reads one field, delimited by a comma or a line end, so a command
                ' containing a comma becomes two items. The loop body runs before EOF is tested,
                ' so an empty file raises an error here and goes to MainError.
                Input(1, strNext)   'retrieve the next command from the file and assign it to a temp variable
                lstCommand.Items.Add(strNext)    'add it to the command listbox on the form
            Loop Until EOF(1)   'stopping at end of file

            FileClose(1)    'close the file with the commands
            Me.lstCommand.Refresh() 'refresh the listbox

            'now we'll load the indexes of the various commands into an arrary which will allow us to easily find them
            'by simply referring to the Sercoset command number

            For intCounter = 0 To (Me.lstCommand.Items.Count - 1)   'loop for the number of commands total
                strNext = Me.lstCommand.Items(intCounter).ToString  'grab the next command from the commands listbox
                Select Case strNext 'an array of indexes by commnd name is built, by finding each command in the commands list
                    Case "Absolute move" : gbytCommandIndex(3) = intCounter
                    Case "End of program" : gbytCommandIndex(255) = intCounter
                    Case "Home" : gbytCommandIndex(1) = intCounter
                    Case "Incremental move" : gbytCommandIndex(2) = intCounter
                    Case "Jump immediate" : gbytCommandIndex(12) = intCounter
                    Case "Jump on input" : gbytCommandIndex(17) = intCounter
                    Case "No-Op" : gbytCommandIndex(128) = intCounter
                    Case "On BCD/Go To" : gbytCommandIndex(13) = intCounter
                    Case "On Set Current/Go To" : gbytCommandIndex(18) = intCounter
                    Case "Output off" : gbytCommandIndex(5) = intCounter
                    Case "Output on" : gbytCommandIndex(4) = intCounter
                    Case "Reset actual position" : gbytCommandIndex(14) = intCounter
                    Case "Time delay" : gbytCommandIndex(15) = intCounter
                    Case "Wait for input" : gbytCommandIndex(16) = intCounter
                    Case "Stop/Fast" : gbytCommandIndex(19) = intCounter
                    Case "Stop w/Decel" : gbytCommandIndex(20) = intCounter
                    Case "Jog disable" : gbytCommandIndex(22) = intCounter
                    Case "Jog enable" : gbytCommandIndex(21) = intCounter
                    Case "On Input/Go To" : gbytCommandIndex(23) = intCounter
                    Case "Set current" : gbytCommandIndex(24) = intCounter
                    Case "Set ratio" : gbytCommandIndex(25) = intCounter
                    Case "Ratio enabled" : gbytCommandIndex(26) = intCounter
                    Case "Ratio disable" : gbytCommandIndex(27) = intCounter
                    Case "Master enabled" : gbytCommandIndex(28) = intCounter
                    Case "Master disable" : gbytCommandIndex(29) = intCounter
                    Case "Reset/preset MRC" : gbytCommandIndex(30) = intCounter
                    Case "Repeat pattern move" : gbytCommandIndex(31) = intCounter
                    Case "On Master/Go To" : gbytCommandIndex(33) = intCounter
                    Case "On Position/Go To" : gbytCommandIndex(34) = intCounter
                    Case "Teach/On" : gbytCommandIndex(35) = intCounter
                    Case "Fault set" : gbytCommandIndex(36) = intCounter
                    Case "Fault reset" : gbytCommandIndex(37) = intCounter
                    Case "Indexer enabled" : gbytCommandIndex(38) = intCounter
                    Case "Indexer disable" : gbytCommandIndex(39) = intCounter
                    Case "Jump on FLT/ILT" : gbytCommandIndex(40) = intCounter
                    Case "Set motor poles" : gbytCommandIndex(41) = intCounter
                    Case "Set P/gain" : gbytCommandIndex(42) = intCounter
                    Case "Set I/gain" : gbytCommandIndex(43) = intCounter
                    Case "Set D/gain" : gbytCommandIndex(44) = intCounter
                    Case "Torque enabled" : gbytCommandIndex(45) = intCounter
                    Case "Torque disable" : gbytCommandIndex(46) = intCounter
                    Case "Velocity enabled" : gbytCommandIndex(47) = intCounter
                    Case "Velocity disable" : gbytCommandIndex(48) = intCounter
                    Case "Set accel/decel" : gbytCommandIndex(49) = intCounter
                    Case "Batch" : gbytCommandIndex(50) = intCounter
                End Select
            Next intCounter

        Catch objError
            MainError()
            FileClose(1)

        End Try

    End Sub
    #End Region
	
	#Region "Hide Frames"
	'This routine simply hides all the visible frames, that way only
	'one frame is shown at any given time.
	Sub HideFrames()
		' This hides every command frame; call it before making one frame visible.
		gpbNoOp.Visible = False
		gpbIndexMove.Visible = False
		gpbCallSub.Visible = False
		gpbCommandOnly.Visible = False
		gpbDoLoop.Visible = False
		gpbInputs.Visible = False
		gpbOutputs.Visible = False
		gpbTimeDelay.Visible = False
		gpbUnassigned.Visible = False
		gpbMaster.Visible = False
		gpbSetCommand.Visible = False
		gpbSetCtrlMode.Visible = False
		gpbBatch.Visible = False
	End Sub
	#End Region
	
	#Region "Misc Resets"
	Sub MiscResets()
		Me.lblMoveLength.Visible = True
		Me.txtMoveLength.Visible = True
	End Sub
	#End Region
End Class
