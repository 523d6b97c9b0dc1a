' Builds the byte-per-character strings that go to the drive, using form controls and shared
' tables. SegmentUpload walks gstrSegment, formats each entry through f_SegmentUpload, and writes
' the result into either the program and diagnostic lists or the verify form's list, depending on
' blnVerify. TuningDownload reads the tuning controls and appends fixed fields, mostly two- or
' four-byte words with the high byte first, into one string that it returns by reference. The
' motor and commutation tables it reads (strMotorCommutation, strMotorPoles, g_Commutation) must
' already be filled. ShiftRight is a standalone one-bit shift with carry.
Option Strict Off
Option Explicit On
Imports System.IO.Ports
Partial Public Class fclsFormMain
	Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' The row at each index up to the last one reached must already exist in the target list(s)
    ''' and be at least four characters long, because only its first four characters are kept.
    ''' </summary>
    Public Sub SegmentUpload()
        'This routine takes the setup data from gstrData and creates a string for each of the 999 segments
        '48 bytes of step data, 4 bytes of address. These strings are stored in gstrSegment
        Dim intLoop As Integer          'control variable in for loop
        Dim strSegmentWord As String    'holds segment in string form
        strSegmentWord = ""
        'Loop through all 999 segments
        For intLoop = 0 To 998
            'Create one of 999 segments
            strSegmentWord = f_SegmentUpload(gstrSegment(intLoop))
            ' When blnVerify is False, both lstProgram and lstSegmentDiag are updated. When it is
            ' True, only frmVerify's list is updated.
            If blnVerify = False Then
                'Change run mode indicator in lstProgram
                lstProgram.Items.Item(intLoop) = lstProgram.Items.Item(intLoop).ToString.Substring(0, 4) & strSegmentWord
                lstSegmentDiag.Items.Item(intLoop) = lstSegmentDiag.Items.Item(intLoop).ToString.Substring(0, 4) & strSegmentWord
            Else
                frmVerify.lstVerify.Items(intLoop).SubItems(0).Text = frmVerify.lstVerify.Items(intLoop).SubItems(0).Text.Substring(0, 4) & strSegmentWord
            End If

            ' The test runs after the row is updated, so the segment carrying the end marker
            ' (Chr(255) as its second character, since Mid is 1-based) is still shown before the
            ' loop stops. With no marker, all 999 rows are rewritten.
            If Mid(gstrSegment(intLoop), 2, 1) = Chr(255) Then
                'End of data
                Exit Sub
            End If
            'Clear strings
            strSegmentWord = ""
            'Try again
        Next
    End Sub
	
	''' <summary>
	''' Halves the byte with Int(x / 2) and adds 128 when the incoming carry is set. Example: 6 with
	''' carry True gives 3 + 128 = 131. The outgoing carry comes from the eighth character of
	''' BitSet's text for the original byte and is handed back through blnCarry.
	''' </summary>
	Public Function ShiftRight(ByVal bytHexByte As Byte, ByRef blnCarry As Boolean) As Integer
        Dim bytValue As Byte
		bytValue = Int(bytHexByte / 2)
		If blnCarry Then bytValue = bytValue + 128
		
		If BitSet(bytHexByte).Substring(7, 1) = "1" Then
			blnCarry = True
		Else
			blnCarry = False
		End If
		
		ShiftRight = bytValue
	End Function
	
    ''' <summary>
    ''' Field order and width matter: every field is appended in a fixed sequence, so a missing or
    ''' extra byte shifts every later field.
    ''' </summary>
    Public Sub TuningDownload(ByRef strDataSet As String)
        'This routine builds the tuning data string from the setup controls
        'and returns it in strDataSet
        Dim bytInput(0 To 3) As Byte
        Dim intAccel As Integer
        Dim intPulses As Integer
        Dim intLoop As Integer
        Dim sngAnswer As Single   'stores a long number while it's converted to hex
        Dim lngAnswer As Long   'stores a long number while it's converted to hex
        Dim intFCurrent As Integer 'FCurrent after making sure no hextrans error
        Dim intPGain As Integer  'Value of proportional gain
        Dim intIGain As Integer  'value of integral gain
        Dim intDGain As Integer  'Value of differential gain
        Dim sngRatio As Single   'ratio in travel per revolution
        Dim sngLinkCalibrator As Single 'Link calibrator value times 4 is used
        Dim sngTolerance As Single
        Dim strVelRamp As String
        Dim strSpeed As String
        Dim strTemp As String
        Dim strTempAccel As String
        Dim intTemp As Integer
        Dim dblRev As Double
        Dim intPhaseTemp As Integer
        Dim bytValue() As Byte
        Dim strThisRev As String

        ' The calibrator text is scaled by 4 here and used only for the tolerance and travel-limit
        ' words. The same text is also sliced by position further down.
        sngLinkCalibrator = Val(txtCalibrator.Text) * 4 'Multiply by 4
        strSpeed = ""
        strTempAccel = ""
        strThisRev = ""
        strVelRamp = ""
        'start building 16 byte common string
        intPGain = Convert.ToInt32(nudPGain.Value)
        intIGain = Convert.ToInt32(nudIGain.Value)
        intDGain = Convert.ToInt32(nudDgain.Value)
        dblRev = 0

        ' Both branches emit three words (six characters). A gain of exactly 255 takes this
        ' branch, but it yields the same 00 FF bytes. Example: PGain 300 gives "012C", so the
        ' characters are 1 and 44.
        If intPGain >= 255 Or intIGain >= 255 Or intDGain >= 255 Then
            intPGain = Convert.ToInt32(nudPGain.Value)

            strTemp = Hex(intPGain)
            strTemp = strTemp.PadLeft(4, "0")
            ' Val with the "&H" prefix parses the two hex digits back into a byte value.
            bytInput(1) = Val("&H" & strTemp.Substring(0, 2))
            bytInput(0) = Val("&H" & strTemp.Substring(2, 2))
            strThisRev = Chr(bytInput(1)) & Chr(bytInput(0))

            intIGain = Convert.ToInt32(nudIGain.Value)
            strTemp = Hex(intIGain)
            strTemp = strTemp.PadLeft(4, "0")
            bytInput(1) = Val("&H" & strTemp.Substring(0, 2))
            bytInput(0) = Val("&H" & strTemp.Substring(2, 2))
            strThisRev = strThisRev & Chr(bytInput(1)) & Chr(bytInput(0))

            intDGain = Convert.ToInt32(nudDgain.Value)
            strTemp = Hex(intDGain)
            strTemp = strTemp.PadLeft(4, "0")
            bytInput(1) = Val("&H" & strTemp.Substring(0, 2))
            bytInput(0) = Val("&H" & strTemp.Substring(2, 2))
            strThisRev = strThisRev & Chr(bytInput(1)) & Chr(bytInput(0))
            ''REV 2.0
        ElseIf intPGain <= 255 And intIGain <= 255 And intDGain <= 255 Then
            bytInput(0) = Convert.ToByte(nudPGain.Value)
            strThisRev = vbNullChar & Chr(bytInput(0))
            bytInput(0) = Convert.ToByte(nudIGain.Value)
            strThisRev = strThisRev & vbNullChar & Chr(bytInput(0))
            bytInput(0) = Convert.ToByte(nudDgain.Value)
            strThisRev = strThisRev & vbNullChar & Chr(bytInput(0))
        End If

        ' The current scrollbar value is written as a 16-bit word, high byte first.
        intFCurrent = hsbCurrent.Value
        strTemp = Hex(intFCurrent)
        strTemp = strTemp.PadLeft(4, "0")
        bytInput(1) = Val("&H" & strTemp.Substring(0, 2))
        bytInput(0) = Val("&H" & strTemp.Substring(2, 2))
        strThisRev = strThisRev & Chr(bytInput(1)) & Chr(bytInput(0))

        'THIS IS THE FUNCTION BYTE
        bytInput(0) = 0
        bytInput(1) = 0
        ' Function word: bytInput(0) collects the low-byte flags, and bytInput(1) the high-byte
        ' flags that are emitted first.
        If optPlusCCW.Checked Then bytInput(0) = bytInput(0) + &H1
        If optEncoder.Checked Then bytInput(0) = bytInput(0) + &H2
        If chkHighInertia.Checked Then bytInput(0) = bytInput(0) + &H4
        If optIndexer.Checked Then bytInput(0) = bytInput(0) + &H8

        If optVelocity.Checked Then bytInput(0) = bytInput(0) + &H10
        If optTorque.Checked Then bytInput(0) = bytInput(0) + &H20
        If chk4xGain.Checked Then bytInput(0) = bytInput(0) + &H40
        ' The bits at this line and at 139 and 142 are set when their checkbox is unchecked.
        If Not chkEnableOTLimit.Checked Then bytInput(0) = bytInput(0) + &H80
        'This is left to be compatiable with version 1.00    
        If Not chkEnableJog.Checked Then bytInput(1) = bytInput(1) + &H1
        If chkResetSequence.Checked Then bytInput(1) = bytInput(1) + &H2

        If Not chkIgnoreOSC.Checked Then bytInput(1) = bytInput(1) + &H4
        ' optRatio sets both 0x08 and 0x40 in the high byte.
        If optRatio.Checked Then bytInput(1) = bytInput(1) + &H8
        If chkRamp.Checked Then bytInput(1) = bytInput(1) + &H10
        If chkBeginSeq.Checked Then bytInput(1) = bytInput(1) + &H20
        If optRatio.Checked Then bytInput(1) = bytInput(1) + &H40
        If optIFault.Checked Then bytInput(1) = bytInput(1) + &H80
        strThisRev = strThisRev & Chr(bytInput(1)) & Chr(bytInput(0))

        'THIS IS THE FAULT BYTE
        bytInput(0) = 0
        bytInput(1) = 0
        ' Fault word: each of the 16 checkboxes maps to one bit, the LSB group in the low byte and
        ' the MSB group in the high byte.
        If chkBit0LSB.Checked Then bytInput(0) = bytInput(0) + &H1
        If chkDisablePeak.Checked Then bytInput(0) = bytInput(0) + &H2
        If chkBit2LSB.Checked Then bytInput(0) = bytInput(0) + &H4
        If chkBit3LSB.Checked Then bytInput(0) = bytInput(0) + &H8
        If chkBit4LSB.Checked Then bytInput(0) = bytInput(0) + &H10
        If chkBit5LSB.Checked Then bytInput(0) = bytInput(0) + &H20
        If chkBit6LSB.Checked Then bytInput(0) = bytInput(0) + &H40
        If chkBit7LSB.Checked Then bytInput(0) = bytInput(0) + &H80

        If chkBit0MSB.Checked Then bytInput(1) = bytInput(1) + &H1
        If chkBit1MSB.Checked Then bytInput(1) = bytInput(1) + &H2
        If chkBit2MSB.Checked Then bytInput(1) = bytInput(1) + &H4
        If chkBit3MSB.Checked Then bytInput(1) = bytInput(1) + &H8
        If chkBit4MSB.Checked Then bytInput(1) = bytInput(1) + &H10
        If chkBit5MSB.Checked Then bytInput(1) = bytInput(1) + &H20
        If chkBit6MSB.Checked Then bytInput(1) = bytInput(1) + &H40
        If chkBit7MSB.Checked Then bytInput(1) = bytInput(1) + &H80
        strThisRev = strThisRev & Chr(bytInput(1)) & Chr(bytInput(0))

        'MINUS JOG BYTES
        intTemp = hsbJogMinus.Value
        ' CalcSpeedFwd fills strSpeed by reference. The same intTemp speed is then passed to
        ' CalcAccelFwd, so each speed must be loaded before its acceleration is encoded.
        CalcSpeedFwd(intTemp, strSpeed)
        strThisRev = strThisRev & strSpeed
        'now calculate accel
        intAccel = hsbJogAccMinus.Value
        CalcAccelFwd(strTempAccel, intTemp, intAccel)
        strThisRev = strThisRev & strTempAccel

        'Now calc PLUS jog
        intTemp = hsbJogPlus.Value
        CalcSpeedFwd(intTemp, strSpeed)
        strThisRev = strThisRev & strSpeed
        'now calculate accel
        intAccel = hsbJogAccPlus.Value
        CalcAccelFwd(strTempAccel, intTemp, intAccel)
        strThisRev = strThisRev & strTempAccel
        'calculate tolerance and put it in the code
        sngTolerance = Val(txtTolerance.Text)
        ' CLng rounds to a 32-bit count, written as four bytes, most significant first. Example:
        ' tolerance 0.5 with calibrator 1000 gives 0.5 × 4000 = 2000, which is "000007D0", so the
        ' bytes are 00 00 07 D0.
        lngAnswer = CLng(sngTolerance * sngLinkCalibrator)

        'bit pattern
        strTemp = Hex(lngAnswer)           'convert to hex and put in data
        strTemp = strTemp.PadLeft(8, "0")
        bytInput(0) = Val("&H" & strTemp.Substring(6, 2))
        bytInput(1) = Val("&H" & strTemp.Substring(4, 2))
        bytInput(2) = Val("&H" & strTemp.Substring(2, 2))
        bytInput(3) = Val("&H" & strTemp.Substring(0, 2))
        strThisRev = strThisRev & Chr(bytInput(3)) & Chr(bytInput(2)) & Chr(bytInput(1)) & Chr(bytInput(0))
        'calculate travel limit
        sngAnswer = Val(txtAbsLimit.Text)    'Convert value in textbox into long
        lngAnswer = CLng(sngAnswer * sngLinkCalibrator) 'cast value into a long and add
        strTemp = Hex(lngAnswer)
        'bit pattern
        strTemp = strTemp.PadLeft(8, "0")
        bytInput(0) = Val("&H" & strTemp.Substring(6, 2))
        bytInput(1) = Val("&H" & strTemp.Substring(4, 2))
        bytInput(2) = Val("&H" & strTemp.Substring(2, 2))
        bytInput(3) = Val("&H" & strTemp.Substring(0, 2))
        strThisRev = strThisRev & Chr(bytInput(3)) & Chr(bytInput(2)) & Chr(bytInput(1)) & Chr(bytInput(0))

        'calculate debounce word
        bytInput(0) = hsbDebounce.Value
        ' The debounce value goes into a Byte, so the scrollbar must stay within 0–255 or the
        ' assignment overflows.
        strThisRev = strThisRev & vbNullChar & Chr(bytInput(0))

        'Calculate pulses/step word
        bytInput(1) = Convert.ToByte(nudPoles.Value)
        intPulses = cboPulses.Text
        ' Pulses per step is poles × 64000 / pulses. Example: 8 poles and 2048 pulses give 512000
        ' / 2048 = 250, which is "00FA". cboPulses must hold a nonzero number.
        strTemp = Hex(CInt((bytInput(1) * 64000) / intPulses))
        strTemp = strTemp.PadLeft(4, "0")
        bytInput(0) = Val("&H" & strTemp.Substring(2, 2))
        bytInput(1) = Val("&H" & strTemp.Substring(0, 2))
        strThisRev = strThisRev & Chr(bytInput(1)) & Chr(bytInput(0))

        'put ratio in
        sngRatio = Val(txtRatio.Text)
        sngAnswer = sngRatio * 1000
        ' The digits are parsed as decimal, not hex, so each byte holds two decimal digits.
        ' Example: ratio 1.5 gives 1500, which becomes bytes 15 and 0, placed after two null
        ' padding bytes.
        strTemp = sngAnswer.ToString("0000")
        bytInput(0) = Val(strTemp.Substring(2, 2))
        bytInput(1) = Val(strTemp.Substring(0, 2))
        strThisRev = strThisRev & vbNullChar & vbNullChar & Chr(bytInput(1)) & Chr(bytInput(0))

        'Sct word
        lngAnswer = Int(60 / (hsbVelSpeed.Value / 1000))
        strTemp = Hex(lngAnswer)
        strTemp = strTemp.PadLeft(4, "0")
        bytInput(0) = Val("&H" & strTemp.Substring(2, 2))
        bytInput(1) = Val("&H" & strTemp.Substring(0, 2))
        strThisRev = strThisRev & Chr(bytInput(1)) & Chr(bytInput(0))
        strThisRev = strThisRev & vbNullChar & vbNullChar

        ' The ID text is read as hex into a single byte.
        bytInput(0) = Val("&H" & txtIDNumber.Text)
        strThisRev = strThisRev & vbNullChar & Chr(bytInput(0))
        strThisRev = strThisRev & vbNullChar & vbNullChar

        ' Commutation word, chosen in priority order: manual scrollbars (only if their checkbox is
        ' visible and checked), then the part-number table, then the encoder table by pole count,
        ' then fixed resolver bytes. If none applies, no bytes are added here.
        If chkUseScrollbar.Visible = True And chkUseScrollbar.Checked = True Then
            bytInput(1) = hsbPhaseCW.Value
            bytInput(0) = hsbPhaseCCW.Value
            strThisRev = strThisRev & Chr(bytInput(1)) & Chr(bytInput(0))
        ElseIf rdoPartNumber.Checked Then
            ' The table entry is hex text. On little-endian hosts BitConverter puts the low byte
            ' at index 0, so emitting index 1 first keeps the high-byte-first order.
            intPhaseTemp = Integer.Parse(strMotorCommutation(cmbMotor.SelectedIndex), System.Globalization.NumberStyles.HexNumber)
            bytValue = System.BitConverter.GetBytes(intPhaseTemp)
            strThisRev = strThisRev & Chr(bytValue(1)) & Chr(bytValue(0))
        ElseIf optEncoder.Checked Then
            ' g_Commutation entry 0 serves 6 poles, entry 1 serves 8, and entry 2 serves any other
            ' count. The first two hex digits become the high byte.
            Select Case nudPoles.Value
                Case 6
                    strThisRev = strThisRev & Chr(Val("&H" & g_Commutation(0).Substring(0, 2))) & Chr(Val("&H" & g_Commutation(0).Substring(2, 2)))
                Case 8
                    strThisRev = strThisRev & Chr(Val("&H" & g_Commutation(1).Substring(0, 2))) & Chr(Val("&H" & g_Commutation(1).Substring(2, 2)))
                Case Else
                    strThisRev = strThisRev & Chr(Val("&H" & g_Commutation(2).Substring(0, 2))) & Chr(Val("&H" & g_Commutation(2).Substring(2, 2)))
            End Select
        ElseIf optResolver.Checked Then
            Select Case nudPoles.Value
                Case 4
                    strThisRev = strThisRev & "5+"
                Case Else
                    strThisRev = strThisRev & "u" & vbNullChar
            End Select
        End If
        bytInput(0) = hsbIntgThreshold.Value
        strThisRev = strThisRev & vbNullChar & Chr(bytInput(0))

        intTemp = hsbVelAccel.Value
        ' A zero ramp skips CalcVelAcDcFwd and writes the fixed bytes 07 FF FF FF instead. The
        ' same rule applies to the decel ramp below.
        If intTemp <> 0 Then
            CalcVelAcDcFwd(intTemp, strVelRamp)
            strThisRev = strThisRev & strVelRamp
        Else
            strThisRev = strThisRev & Chr(&H7) & Chr(&HFF) & Chr(&HFF) & Chr(&HFF)
        End If

        intTemp = hsbVelDecel.Value
        If intTemp <> 0 Then
            CalcVelAcDcFwd(intTemp, strVelRamp)
            strThisRev = strThisRev & strVelRamp
        Else
            strThisRev = strThisRev & Chr(&H7) & Chr(&HFF) & Chr(&HFF) & Chr(&HFF)
        End If
        'Calculate settling time control control word
        lngAnswer = Val(txtCalibrator.Text.Substring(0, 6)) 'Convert value in textbox into a number
        'convert to hex with 8 digits
        strTemp = Hex(lngAnswer)
        strTemp = strTemp.PadLeft(8, "0")
        bytInput(0) = Val("&H" & strTemp.Substring(6, 2))
        bytInput(1) = Val("&H" & strTemp.Substring(4, 2))
        bytInput(2) = Val("&H" & strTemp.Substring(2, 2))
        bytInput(3) = Val("&H" & strTemp.Substring(0, 2))
        strThisRev = strThisRev & Chr(bytInput(3)) & Chr(bytInput(2)) & Chr(bytInput(1)) & Chr(bytInput(0))

        'put in program run time
        lngAnswer = Val(txtCalibrator.Text.Substring(7, 4))
        strTemp = Hex(lngAnswer)
        strTemp = strTemp.PadLeft(4, "0")
        bytInput(0) = Val("&H" & strTemp.Substring(2, 2))
        bytInput(1) = Val("&H" & strTemp.Substring(0, 2))
        strThisRev = strThisRev & Chr(bytInput(1)) & Chr(bytInput(0))

        'put in "complete" tolerance used to have small tolerance
        lngAnswer = Val(txtTolerance.Text.Substring(0, 2))
        strTemp = Hex(lngAnswer)
        strTemp = strTemp.PadLeft(4, "0")
        bytInput(0) = Val("&H" & strTemp.Substring(2, 2))
        bytInput(1) = Val("&H" & strTemp.Substring(0, 2))
        strThisRev = strThisRev & Chr(bytInput(1)) & Chr(bytInput(0))
        lngAnswer = Val(txtTolerance.Text.Substring(3, 3))
        strTemp = Hex(lngAnswer)
        strTemp = strTemp.PadLeft(4, "0")
        bytInput(0) = Val("&H" & strTemp.Substring(2, 2))
        bytInput(1) = Val("&H" & strTemp.Substring(0, 2))
        strThisRev = strThisRev & Chr(bytInput(1)) & Chr(bytInput(0))
        'put in the number of poles if different motor part numbers exist
        If rdoPartNumber.Checked Then
            bytInput(0) = Val("&H" & strMotorPoles(cmbMotor.SelectedIndex))
            bytInput(1) = 0  'this is a kludge in since the tuning word is only one byte in this program

        Else
            bytInput(0) = Convert.ToByte(nudPoles.Value)
            bytInput(1) = 0   'this is a kludge in since the tuning word is only one byte in this program
        End If
        strThisRev = strThisRev & Chr(bytInput(1)) & Chr(bytInput(0))
        'put in cable size
        lngAnswer = Val(cboPulses.Text)
        strTemp = Hex(lngAnswer)
        strTemp = strTemp.PadLeft(4, "0")
        bytInput(0) = Val("&H" & strTemp.Substring(2, 2))
        bytInput(1) = Val("&H" & strTemp.Substring(0, 2))
        strThisRev = strThisRev & Chr(bytInput(1)) & Chr(bytInput(0))

        bytInput(0) = 0
        ' Select Case True takes only the first checked range option. The time-unit bits below are
        ' added to the same byte. Example: optRange15 with optMinute gives 0x02 + 0x10 = 0x12.
        Select Case True
            Case optRange5.Checked
                bytInput(0) = bytInput(0) + &H1
            Case optRange15.Checked
                bytInput(0) = bytInput(0) + &H2
            Case optRange35.Checked
                bytInput(0) = bytInput(0) + &H4
            Case optRange8.Checked
                bytInput(0) = bytInput(0) + &H40
            Case optRange20.Checked
                bytInput(0) = bytInput(0) + &H80
        End Select

        Select Case True
            Case optHour.Checked
                bytInput(0) = bytInput(0) + &H8
            Case optMinute.Checked
                bytInput(0) = bytInput(0) + &H10
            Case optSecond.Checked
                bytInput(0) = bytInput(0) + &H20
        End Select
        strThisRev = strThisRev & vbNullChar & Chr(bytInput(0))

        ' Dividing by 1000 and assigning to Integer rounds. For a negative value Hex gives eight
        ' digits, and the last four are kept as the 16-bit two's complement. Example: −2000
        ' becomes −2, then "FFFFFFFE", then "FFFE".
        intTemp = hsbOffset.Value / 1000
        strTemp = Hex(intTemp)
        If intTemp < 0 Then
            strTemp = strTemp.Substring(4, 4)
        End If
        strTemp = strTemp.PadLeft(4, "0")
        bytInput(0) = Val("&H" & strTemp.Substring(2, 2))
        bytInput(1) = Val("&H" & strTemp.Substring(0, 2))
        strThisRev = strThisRev & Chr(bytInput(1)) & Chr(bytInput(0))

        'dead band word
        intTemp = hsbDeadBand.Value / 1000
        strTemp = Hex(intTemp)
        If intTemp < 0 Then
            strTemp = strTemp.Substring(4, 4)
        End If
        strTemp = strTemp.PadLeft(4, "0")
        bytInput(0) = Val("&H" & strTemp.Substring(2, 2))
        bytInput(1) = Val("&H" & strTemp.Substring(0, 2))
        strThisRev = strThisRev & Chr(bytInput(1)) & Chr(bytInput(0))

        ' The selected motor index is stored with the top bit of its high byte set as a flag.
        ' Without a part number, the word is zero.
        If rdoPartNumber.Checked Then
            strTemp = Hex(cmbMotor.SelectedIndex)
            strTemp = strTemp.PadLeft(4, "0")
            bytInput(0) = Val("&h" & strTemp.Substring(2, 2))
            bytInput(1) = Val("&h" & strTemp.Substring(0, 2))
            bytInput(1) = bytInput(1) Or &H80 'turn on msb to so that upload can check for a motor index 
        Else
            bytInput(0) = 0
            bytInput(1) = 0
        End If
        strThisRev = strThisRev & Chr(bytInput(1)) & Chr(bytInput(0))

        'put in the software version
        dblRev = My.Application.Info.Version.ToString.Substring(0, 3)
        dblRev = dblRev * 10
        dblRev = dblRev + My.Application.Info.Version.ToString.Substring(3, 2)

        dblRev = dblRev * 10
        strTemp = Hex(dblRev)
        strTemp = strTemp.PadLeft(4, "0")
        bytInput(0) = Val("&h" & strTemp.Substring(2, 2))
        bytInput(1) = Val("&h" & strTemp.Substring(0, 2))
        strThisRev = strThisRev & Chr(bytInput(1)) & Chr(bytInput(0))
        ' put in the part number/motor type )
        strTemp = txtPartNumber.Text.PadRight(16, Chr(255))
        bytValue = System.Text.Encoding.Default.GetBytes(strTemp)
        For intLoop = 0 To 15
            strThisRev = strThisRev & Chr(bytValue(intLoop))
        Next
        'Return the string used to download the tuning variables
        strDataSet = strThisRev
    End Sub
End Class
