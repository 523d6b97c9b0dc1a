Option Strict Off
Option Explicit On 
Partial Public Class fclsFormMain
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Builds one display line from a segment whose second character is the opcode; the line ends
	''' in ":" followed by that opcode character. It also ticks the matching input and output check
	''' boxes, only ever setting them True. It may set nudSegVelocity, hsbSegAccel, hsbSegDecel and
	''' lblProgVersion. Unrecognised opcodes return "". Substring throws if the segment is shorter
	''' than the bytes its opcode reads, up to 14 characters for opcode "1".
	''' </summary>
	Public Function f_SegmentUpload(ByVal strSegment As String) As String
		Dim bytMSB As Byte
		Dim bytMM As Byte
		Dim bytLM As Byte
		Dim bytLSB As Byte
		Dim lngPulseCount As Long
		Dim sngTemp As Single
        Dim strRevision As String
		Dim strOutput As String
		Dim strSegmentDisplay As String
		Dim strSplit As String
		Dim fltPosition As Single
		Dim fltFeedback As Single
		Dim sngCalibrator As Single
		Dim intVelocity As Integer
		Dim intAccel As Integer
		Dim strV As String
		Dim strForward As String
		Dim bytACMSB As Byte
		Dim bytACLSB As Byte
		Dim intAC As Integer
		Dim strAC As String
		Dim bytDCMSB As Byte
		Dim bytDCLSB As Byte
		Dim intDC As Integer
		Dim strDC As String
		Dim sngCurrent As Single
        Dim bytPoles As Byte
        Dim strPoles As String
        Dim intPulses As Integer
        Dim fltScale As Single

        'Used for all of the Jump MR commands.
        Dim lngJMRPosition As Long

        'txtCalibrator has to be set before the position
        'can be converted to A/P.
        sngCalibrator = Val(Me.txtCalibrator.Text) * 4
        'We need to initialize the variable here as well.
        strSegmentDisplay = ""
        'Initialize the output.
		strOutput = ""
		' strV is reassigned later for the program number segment, the enable character and the
		' batch string, while strSegment keeps the input.
		strV = strSegment
		
		'Determine the instruction from the second character.
		strSplit = Mid(strV, 2, 1)

        'Group all of the Set:HOMER, Set: Incremental, Set: Absolute,
        'Set:Register, and Set:Ratio numbers together
        Select Case strSplit
			Case Chr(1), Chr(2), Chr(3), Chr(14), Chr(31)
				
				Select Case strSplit
					Case Chr(1)
						strOutput = "HOM:"
					Case Chr(2)
						strOutput = "INC:"
					Case Chr(3)
						strOutput = "ABS:"
					Case Chr(14)
						strOutput = "RSP:"
					Case Chr(31)
						strOutput = "RRP:"
				End Select
				
				' RSP and RRP carry no direction byte; the space keeps the field width.
				If strSplit = Chr(14) Or strSplit = Chr(31) Then
					strOutput = strOutput & " "
				Else
                    'Read the direction byte.
                    'Check to see if the bit is set and set the '-'. Otherwise, '+'
                    bytMSB = Asc(strV.Substring(6, 1))
                    ' The first character of BitSet is tested as the direction flag; "1" gives
                    ' "-".
                    If BitSet(bytMSB).Substring(0, 1) = "1" Then
                        strOutput = strOutput & "-"
                    Else
                        strOutput = strOutput & "+"
                    End If
                End If

                'Get the most significant byte of position
                bytMSB = Asc(strV.Substring(2, 1))
                'Get the most middle byte of position
                bytMM = Asc(strV.Substring(3, 1))
                'Get the middle least significant byte of position
                bytLM = Asc(strV.Substring(4, 1))
                'Get the least significant byte of position
                bytLSB = Asc(strV.Substring(5, 1))
				
				' Only HOM and RSP read the position as a signed 32-bit value. INC and ABS take
				' their sign from the direction byte, and RRP is always unsigned. Example: bytes
				' 255,255,255,254 give 4294967296 - 4294967294 = 2, shown with "-".
				If (strSplit = Chr(1) Or strSplit = Chr(14)) And bytMSB >= 128 Then
					' compute full four byte position, using twos compliment
					lngJMRPosition = (4294967296# - ((CDbl(bytMSB) * 256 * 256 * 256) + (CDbl(bytMM) * 256 * 256) + (bytLM * 256) + bytLSB))
					strForward = "-"
				Else
					' compute full four byte position
					lngJMRPosition = ((CDbl(bytMSB) * 256 * 256 * 256) + (CDbl(bytMM) * 256 * 256) + (bytLM * 256) + bytLSB)
					strForward = "+"
				End If
				'A/P = Encoder Pulses / (Calibrator Pulses * 4)
				fltFeedback = lngJMRPosition / sngCalibrator
                Select Case strSplit
                    Case Chr(1), Chr(14)
                        'Set:Homer and Set:Register use the same action: Display the feedback in A/P.
                        strSegmentDisplay = strForward & fltFeedback.ToString("00000.0000")
                    Case Chr(31)
                        'Set:Ratio Register displays A/P without a +/- in front of the number.
                        strSegmentDisplay = " " & fltFeedback.ToString("00000.0000")
                    Case Chr(2), Chr(3)
                        'Set: Incremental and Absolute displays only the A/P without the direction
                        'on the position number.
                        strSegmentDisplay = fltFeedback.ToString("000000.0000")
                End Select
				strOutput = strOutput & strSegmentDisplay & ":"
				
				' RSP and RRP have no speed, acceleration or trailing bytes. The blanks match the
				' widths of "00000:" (6) and "NN.NN:xx:" (9), so the opcode stays in the same
				' column.
				If strSplit = Chr(14) Or strSplit = Chr(31) Then
					strSegmentDisplay = Space(6)
					strOutput = strOutput & strSegmentDisplay
				Else
					strSegmentDisplay = strV.Substring(6, 4)
					' CalcAccelBwd is passed the velocity decoded here, so the speed must be
					' decoded before the acceleration.
					CalcSpeedBwd(strSegmentDisplay, intVelocity)
					strSegmentDisplay = intVelocity.ToString("00000")
					strOutput = strOutput & strSegmentDisplay & ":"
				End If
				
				If strSplit = Chr(14) Or strSplit = Chr(31) Then
					strSegmentDisplay = Space(5)
				Else
					strSegmentDisplay = strV.Substring(10, 4)
					CalcAccelBwd(strSegmentDisplay, intVelocity, intAccel)
					strSegmentDisplay = intAccel.ToString("0000")
					strSegmentDisplay = strSegmentDisplay.Substring(0, 2) & "." & strSegmentDisplay.Substring(2, 2)
				End If
				
				If strSplit = Chr(14) Or strSplit = Chr(31) Then
					strOutput = strOutput & strSegmentDisplay & Space(3) & ":" & strSplit
				Else
					' The line ends with the last two raw characters of the segment, then the
					' opcode.
					strOutput = strOutput & strSegmentDisplay & ":" & strV.Substring(strV.Length() - 2) & ":" & strSplit
				End If
				
			Case Chr(12)
                strOutput = "JMIMD:"

                bytMSB = Asc(strV.Substring(2, 1))
                bytLSB = Asc(strV.Substring(3, 1))

                ' A jump address becomes a segment number, with segment 1 at address 128 and 8
                ' bytes per segment. Address 144 gives (144 - 128) / 8 + 1 = 3. "/" is floating
                ' division, so an address off that grid is rounded when it is stored in the Long.
                lngPulseCount = (((bytMSB * 256 + bytLSB) - 128) / 8) + 1

                strSegmentDisplay = lngPulseCount.ToString("000")

                strOutput = strOutput & strSegmentDisplay & Space(22) & ":" & strSplit

            Case Chr(4), Chr(5)
                'Only Ouput 7-1 can be turned On/Off with this command.

                Select Case strSplit
                    Case Chr(4)
                        strOutput = "OUTPUTS: ON:"
                    Case Chr(5)
                        strOutput = "OUTPUTS:OFF:"
                End Select

                bytLSB = Asc(strV.Substring(3, 1))
                'Cannot put the two checks together, because you will get the wrong order
                'Example if output 1 and 4 are true, you want 1,4 not 4,1

                'reset the output segment display variable
                strSegmentDisplay = ""

                'Output 1
                If Mid(BitSet(bytLSB), 8, 1) = "1" Then
                    chkOutput1.Checked = True
                    strSegmentDisplay = "1"
                End If
                'Output 2
                If Mid(BitSet(bytLSB), 7, 1) = "1" And Mid(BitSet(bytLSB), 8, 1) = "1" Then
                    chkOutput2.Checked = True
                    strSegmentDisplay = strSegmentDisplay & ",2"
                ElseIf Mid(BitSet(bytLSB), 7, 1) = "1" Then
                    chkOutput2.Checked = True
                    strSegmentDisplay = strSegmentDisplay & "2"
                End If
                'Output 3
                If Mid(BitSet(bytLSB), 6, 1) = "1" And (Mid(BitSet(bytLSB), 8, 1) = "1" Or Mid(BitSet(bytLSB), 7, 1) = "1") Then
                    chkOutput3.Checked = True
                    strSegmentDisplay = strSegmentDisplay & ",3"
                ElseIf Mid(BitSet(bytLSB), 6, 1) = "1" Then
                    chkOutput3.Checked = True
                    strSegmentDisplay = strSegmentDisplay & "3"
                End If
                'Output 4
                If Mid(BitSet(bytLSB), 5, 1) = "1" And (Mid(BitSet(bytLSB), 6, 1) = "1" Or Mid(BitSet(bytLSB), 8, 1) = "1" Or Mid(BitSet(bytLSB), 7, 1) = "1") Then
                    chkOutput4.Checked = True
                    strSegmentDisplay = strSegmentDisplay & ",4"
                ElseIf Mid(BitSet(bytLSB), 5, 1) = "1" Then
                    chkOutput4.Checked = True
                    strSegmentDisplay = strSegmentDisplay & "4"
                End If
                'Output 5
                If Mid(BitSet(bytLSB), 4, 1) = "1" And (Mid(BitSet(bytLSB), 5, 1) = "1" Or Mid(BitSet(bytLSB), 6, 1) = "1" Or Mid(BitSet(bytLSB), 8, 1) = "1" Or Mid(BitSet(bytLSB), 7, 1) = "1") Then
                    chkOutput5.Checked = True
                    strSegmentDisplay = strSegmentDisplay & ",5"
                ElseIf Mid(BitSet(bytLSB), 4, 1) = "1" Then
                    chkOutput5.Checked = True
                    strSegmentDisplay = strSegmentDisplay & "5"
                End If
                'Output 6
                If Mid(BitSet(bytLSB), 3, 1) = "1" And (Mid(BitSet(bytLSB), 4, 1) = "1" Or Mid(BitSet(bytLSB), 5, 1) = "1" Or Mid(BitSet(bytLSB), 6, 1) = "1" Or Mid(BitSet(bytLSB), 8, 1) = "1" Or Mid(BitSet(bytLSB), 7, 1) = "1") Then
                    chkOutput6.Checked = True
                    strSegmentDisplay = strSegmentDisplay & ",6"
                ElseIf Mid(BitSet(bytLSB), 3, 1) = "1" Then
                    chkOutput6.Checked = True
                    strSegmentDisplay = strSegmentDisplay & "6"
                End If
                'No more outputs can be set, so if this one is true you
                'do not have to worry about anything larger.
                If Mid(BitSet(bytLSB), 2, 1) = "1" And (Mid(BitSet(bytLSB), 3, 1) = "1" Or Mid(BitSet(bytLSB), 4, 1) = "1" Or Mid(BitSet(bytLSB), 5, 1) = "1" Or Mid(BitSet(bytLSB), 6, 1) = "1" Or Mid(BitSet(bytLSB), 8, 1) = "1" Or Mid(BitSet(bytLSB), 7, 1) = "1") Then
                    chkOutput7.Checked = True
                    strSegmentDisplay = strSegmentDisplay & ",7"
                ElseIf Mid(BitSet(bytLSB), 2, 1) = "1" Then
                    chkOutput7.Checked = True
                    strSegmentDisplay = strSegmentDisplay & "7"
                End If

                ' The list is padded to 15 characters before the raw byte. The longest list,
                ' "1,2,3,4,5,6,7", is 13 characters, so this Byte subtraction never goes below
                ' zero.
                bytMM = 15 - (strSegmentDisplay.Length())
                strOutput = strOutput & strSegmentDisplay & Space(bytMM) & CStr(Chr(bytLSB)) & Space(3) & ":" & strSplit

            Case Chr(13)
                strOutput = "ON BCD:"

                bytMSB = Asc(strV.Substring(4, 1))
                bytLSB = Asc(strV.Substring(5, 1))

                lngPulseCount = (bytMSB * 256) + bytLSB

                strSegmentDisplay = lngPulseCount.ToString("000")

                strOutput = strOutput & strSegmentDisplay & ":GOTO:"

                bytMSB = Asc(strV.Substring(2, 1))
                bytLSB = Asc(strV.Substring(3, 1))

                'Convert the alternate jump address to a segment number.
                lngPulseCount = (((bytMSB * 256 + bytLSB) - 128) / 8) + 1

                strSegmentDisplay = lngPulseCount.ToString("000")

                strOutput = strOutput & strSegmentDisplay & Space(12) & ":" & strSplit

            Case Chr(15), Chr(24), Chr(25)
                bytMSB = Asc(strV.Substring(4, 1))
                bytLSB = Asc(strV.Substring(5, 1))
                sngTemp = (bytMSB * 256) + bytLSB

                ' This runs after sngTemp is computed, so the value uses the real byte. Only the
                ' echoed raw character changes, which keeps Chr(0) out of the line.
                If bytMSB = 0 Then
                    bytMSB = 255
                End If

                Select Case strSplit
                    Case Chr(15)
                        strOutput = "DELAY:"
                        ' Example: raw 1500 gives 1.5, shown "01.500".
                        sngTemp = sngTemp / 1000
                        strSegmentDisplay = sngTemp.ToString("00.000")
                        strOutput = strOutput & strSegmentDisplay & Space(17) & Chr(bytMSB) & Chr(bytLSB) & ":" & strSplit

                    Case Chr(24)
                        strOutput = "CURRENT:"
                        'Get the scaling factor for the current
                        Select Case True
                            Case optRange5.Checked
                                sngCurrent = gsngScaleFactor5
                            Case optRange8.Checked
                                sngCurrent = gsngScaleFactor8
                            Case optRange15.Checked
                                sngCurrent = gsngScaleFactor15
                            Case optRange20.Checked
                                sngCurrent = gsngScaleFactor20
                            Case optRange35.Checked
                                sngCurrent = gsngScaleFactor35
                        End Select
                        'Multiply the Script by the correct scaling factor
                        'to get the current.
                        sngTemp = sngTemp * sngCurrent / 100
                        strSegmentDisplay = sngTemp.ToString("00.00")
                        strOutput = strOutput & strSegmentDisplay & Space(16) & Chr(bytMSB) & Chr(bytLSB) & ":" & strSplit

                    Case Chr(25)
                        strOutput = "RATIO:"
                        sngTemp = sngTemp / 1000
                        strSegmentDisplay = sngTemp.ToString("00.000")
                        strOutput = strOutput & strSegmentDisplay & Space(17) & Chr(bytMSB) & Chr(bytLSB) & ":" & strSplit
                End Select

            Case Chr(16), Chr(17), Chr(23), "#", "("
                bytMSB = Asc(strV.Substring(2, 1))
                bytLSB = Asc(strV.Substring(3, 1))
                'Alternate Jumps to segment number
                lngPulseCount = (((bytMSB * 256 + bytLSB) - 128) / 8) + 1
                strSegmentDisplay = lngPulseCount.ToString("000") & ":ON:"

                Select Case strSplit
                    Case Chr(16)
                        strOutput = "WAIT       ON:"
                    Case Chr(17), "("
                        strOutput = "JMP TO:" & strSegmentDisplay
                    Case Chr(23)
                        strOutput = "GO  TO:" & strSegmentDisplay
                    Case "#"
                        strOutput = "TEACH:" & strSegmentDisplay
                End Select

                bytLSB = Asc(strV.Substring(5, 1))
                strSegmentDisplay = ""

                'Input 1 is next
                If Mid(BitSet(bytLSB), 1, 1) = "1" Then
                    chkInput1.Checked = True
                    strSegmentDisplay = "1"
                End If
                'Input 2 is next
                If Mid(BitSet(bytLSB), 2, 1) = "1" Then
                    chkInput2.Checked = True
                    strSegmentDisplay = strSegmentDisplay & ",2"
                End If
                'Input 3 is next
                If Mid(BitSet(bytLSB), 3, 1) = "1" Then
                    chkInput3.Checked = True
                    strSegmentDisplay = strSegmentDisplay & ",3"
                End If
                'Input 4 is next
                If Mid(BitSet(bytLSB), 4, 1) = "1" Then
                    chkInput4.Checked = True
                    strSegmentDisplay = strSegmentDisplay & ",4"
                End If
                'Input 5 is next
                If Mid(BitSet(bytLSB), 5, 1) = "1" Then
                    chkInput5.Checked = True
                    strSegmentDisplay = strSegmentDisplay & ",5"
                End If
                'Input 6 is next
                If Mid(BitSet(bytLSB), 6, 1) = "1" Then
                    chkInput6.Checked = True
                    strSegmentDisplay = strSegmentDisplay & ",6"
                End If
                'Input 7 is next
                If Mid(BitSet(bytLSB), 7, 1) = "1" Then
                    chkInput7.Checked = True
                    strSegmentDisplay = strSegmentDisplay & ",7"
                    ' For "(", input 7 replaces everything collected so far with ",ILT", and input
                    ' 8 then puts "FLT" in front. Inputs 7 and 8 together give "FLT,ILT"; input 7
                    ' alone gives ",ILT", which is trimmed to "ILT" below.
                    If strSplit = "(" Then
                        strSegmentDisplay = ",ILT"
                    End If
                End If
                'Input 8 is next
                If Mid(BitSet(bytLSB), 8, 1) = "1" Then
                    chkInput8.Checked = True
                    If strSplit = "(" Then
                        strSegmentDisplay = "FLT" & strSegmentDisplay
                    Else
                        strSegmentDisplay = strSegmentDisplay & ",8"
                    End If
                End If

                ' Needs at least one input bit set. With none, the list is empty and Substring(0,
                ' 1) throws ArgumentOutOfRangeException. Otherwise one leading comma is stripped,
                ' e.g. inputs 2 and 5 give ",2,5", then "2,5".
                If strSegmentDisplay.Substring(0, 1) = "," Then
                    strSegmentDisplay = strSegmentDisplay.Substring(1, strSegmentDisplay.Length() - 1)
                End If

                ' The longest input list, "1,2,3,4,5,6,7,8", is 15 characters, which leaves zero
                ' padding.
                bytMM = 15 - strSegmentDisplay.Length()
                Select Case strSplit
                    Case Chr(16), Chr(17), "(", Chr(23)
                        strOutput = strOutput & strSegmentDisplay & Space(bytMM) & CStr(Chr(bytLSB)) & Space(1) & ":" & strSplit
                    Case "#"
                        ' "TEACH:" is one character shorter than "JMP TO:" and "GO  TO:". The
                        ' extra space keeps the raw byte and opcode in the same column.
                        strOutput = strOutput & strSegmentDisplay & Space(bytMM + 1) & CStr(Chr(bytLSB)) & Space(1) & ":" & strSplit
                End Select

            Case Chr(18)
                strOutput = "ONI:"

                'Get the Analog (scaled) value from the Script
                bytMSB = Asc(strV.Substring(4, 1))
                bytLSB = Asc(strV.Substring(5, 1))

                'Get the scaling factor for the current
                Select Case True
                    Case optRange5.Checked
                        fltScale = gsngScaleFactor5
                    Case optRange8.Checked
                        fltScale = gsngScaleFactor8
                    Case optRange15.Checked
                        fltScale = gsngScaleFactor15
                    Case optRange20.Checked
                        fltScale = gsngScaleFactor20
                    Case optRange35.Checked
                        fltScale = gsngScaleFactor35
                End Select
                'Multiply the Script by the correct scaling factor
                fltScale = (bytMSB * 256 + bytLSB) * fltScale

                'Round to the nearest whole number
                intVelocity = CInt(fltScale)

                'Convert the string to the correct format
                strSegmentDisplay = intVelocity.ToString("0000")
                strSegmentDisplay = strSegmentDisplay.Substring(0, 2) & "." & strSegmentDisplay.Substring(2, 2)
                strOutput = strOutput & strSegmentDisplay & ":GOTO:"

                'Get the Jump MCount from the Script
                bytMSB = Asc(strV.Substring(2, 1))
                bytLSB = Asc(strV.Substring(3, 1))

                'Convert the alternate jump address to a segment number.
                lngPulseCount = (((bytMSB * 256 + bytLSB) - 128) / 8) + 1

                strSegmentDisplay = lngPulseCount.ToString("000")
                strOutput = strOutput & strSegmentDisplay & ":DELAY:"

                'Get the Delay value from the Script
                bytMSB = Asc(strV.Substring(8, 1))
                bytLSB = Asc(strV.Substring(9, 1))

                'Get the value of the delay
                lngPulseCount = (((bytMSB * 256) + bytLSB) / 2)

                'Convert the string to the correct format
                strSegmentDisplay = lngPulseCount.ToString("00000")
                strSegmentDisplay = strSegmentDisplay.Substring(0, 2) & "." & strSegmentDisplay.Substring(2, 3)

                strOutput = strOutput & strSegmentDisplay & ":" & strSplit

            ' Every label in this group is padded to 31 characters before the final ":" and
            ' opcode, e.g. "FAST STOP:" is 10 characters plus 21 spaces. Keep that sum when adding
            ' a label.
            Case Chr(19) To Chr(22), Chr(26) To Chr(29), "$" To "'", ".", "0", Chr(128), Chr(238), Chr(255)

                Select Case Mid(strV, 2, 1)
                    Case Chr(19)
                        strOutput = strOutput & "FAST STOP:" & Space(21) & ":" & strSplit

                    Case Chr(20)
                        strOutput = strOutput & "DECEL STOP:" & Space(20) & ":" & strSplit

                    Case Chr(21)
                        strOutput = strOutput & "JOG:ENABLED" & Space(20) & ":" & strSplit

                    Case Chr(22)
                        strOutput = strOutput & "JOG:DISABLE" & Space(20) & ":" & strSplit

                    Case Chr(26)
                        strOutput = strOutput & "RATIO:ENABLED" & Space(18) & ":" & strSplit

                    Case Chr(27)
                        strOutput = strOutput & "RATIO:DISABLE" & Space(18) & ":" & strSplit

                    Case Chr(28)
                        strOutput = strOutput & "MFI:ENABLED" & Space(20) & ":" & strSplit

                    Case Chr(29)
                        strOutput = strOutput & "MFI:DISABLE" & Space(20) & ":" & strSplit

                    Case "$"
                        strOutput = strOutput & "FAULT:SET" & Space(22) & ":" & strSplit

                    Case "%"
                        strOutput = strOutput & "FAULT:RESET" & Space(20) & ":" & strSplit

                    Case "&"
                        strOutput = strOutput & "INDEXER:ENABLED" & Space(16) & ":" & strSplit

                    Case "'"
                        strOutput = strOutput & "INDEXER:DISABLE" & Space(16) & ":" & strSplit

                    Case "."
                        strOutput = strOutput & "TORQUE:DISABLE" & Space(17) & ":" & strSplit

                    Case "0"
                        strOutput = strOutput & "VELOCITY:DISABLE" & Space(15) & ":" & strSplit

                    Case Chr(128)
                        strOutput = strOutput & "NO-OP:" & Space(25) & ":" & strSplit

                    Case Chr(238)
                        ' Opcode 238 gives a blank 31-character label.
                        strOutput = Space(31) & ":" & strSplit

                    Case Chr(255)
                        strOutput = strOutput & "END OF PROGRAM:" & Space(16) & ":" & strSplit

                        ' When not verifying, the last entry of gstrSegment is taken as the
                        ' program number segment. The label stays blank unless that segment's
                        ' opcode is Chr(239).
                        If blnVerify <> True Then
                            'Read the program revision from the program number segment.
                            strV = gstrSegment((gstrSegment.Length() - 1))
                            strSplit = Mid(strV, 2, 1)

                            lblProgVersion.Text = ""
                            If strSplit = Chr(239) Then
                                'Get the version number, instruction does not need to be checked
                                strRevision = strV.Substring(2, 2)
                                'Get the major revision from the first part.
                                bytLSB = Asc(strRevision.Substring(0, 1))
                                'Get the minor revision from the second part.
                                bytMSB = Asc(strRevision.Substring(1, 1))
                                ' The version is major plus minor / 100, shown to one decimal:
                                ' major 3 and minor 20 give 3.20, displayed "3.2".
                                fltPosition = bytMSB / 100
                                fltPosition = fltPosition + bytLSB
                                lblProgVersion.Text = fltPosition.ToString("0.0")
                            End If
                        End If
                        Return strOutput

                End Select

            Case Chr(30)
                strOutput = "RESET MRC:"
                'Get the most significant byte of position
                bytMSB = Asc(strV.Substring(2, 1))
                'Get the most middle byte of position
                bytMM = Asc(strV.Substring(3, 1))
                'Get the middle least significant byte of position
                bytLM = Asc(strV.Substring(4, 1))
                'Get the least significant byte of position
                bytLSB = Asc(strV.Substring(5, 1))
                ' compute full four byte position, using twos compliment
                If bytMSB >= 128 Then
                    lngJMRPosition = (4294967296# - ((CDbl(bytMSB) * 256 * 256 * 256) + (CDbl(bytMM) * 256 * 256) + (bytLM * 256) + bytLSB))
                    strForward = "-"
                Else
                    lngJMRPosition = ((CDbl(bytMSB) * 256 * 256 * 256) + (CDbl(bytMM) * 256 * 256) + (bytLM * 256) + bytLSB)
                    strForward = "+"
                End If
                ' Unlike ON MC, RESET MRC reads the position as signed and shows the magnitude
                ' with a separate sign.
                strSegmentDisplay = strForward & lngJMRPosition.ToString("000000000")
                strOutput = strOutput & strSegmentDisplay & ":" & Space(10) & ":" & strSplit

            Case "!", """"
                'Get the most significant byte of position
                bytMSB = Asc(strV.Substring(2, 1))
                'Get the most middle byte of position
                bytMM = Asc(strV.Substring(3, 1))
                'Get the middle least significant byte of position
                bytLM = Asc(strV.Substring(4, 1))
                'Get the least significant byte of position
                bytLSB = Asc(strV.Substring(5, 1))

                lngJMRPosition = ((CDbl(bytMSB) * 256 * 256 * 256) + (CDbl(bytMM) * 256 * 256) + (bytLM * 256) + bytLSB)

                ' ON MC and ON AP read the position unsigned. ON MC always shows "+" and ON AP
                ' shows no sign.
                If strSplit = "!" Then
                    strForward = "+"
                    strSegmentDisplay = strForward & lngJMRPosition.ToString("000000000")
                    strOutput = "ON MC:" & strSegmentDisplay & ":GOTO:"

                ElseIf strSplit = """" Then
                    'A/P = Encoder Pulses / (Calibrator Pulses * 4)
                    fltFeedback = lngJMRPosition / sngCalibrator
                    strSegmentDisplay = fltFeedback.ToString("00000.0000")
                    strOutput = "ON AP:" & strSegmentDisplay & ":GOTO:"
                End If

                'Get the Jump MCount from the Script
                bytMSB = Asc(strV.Substring(6, 1))
                bytLSB = Asc(strV.Substring(7, 1))

                'Convert the alternate jump address to a segment number.
                lngPulseCount = (((bytMSB * 256 + bytLSB) - 128) / 8) + 1

                strSegmentDisplay = lngPulseCount.ToString("000")
                ' The counter byte is written as its decimal value with no padding, so this line's
                ' width varies with it.
                strOutput = strOutput & strSegmentDisplay & ":CTR:" & Asc(Mid(strV, 10, 1)) & ":" & strSplit

            Case ")" To ","
                Select Case strSplit
                    Case ")"
                        'First one is always the motor poles
                        intPulses = CInt(cboPulses.Text)

                        'Get the most significant byte of Motor Poles
                        bytMSB = Asc(strV.Substring(2, 1))
                        'Get the least significant byte of Motor Poles
                        bytLSB = Asc(strV.Substring(3, 1))
                        lngPulseCount = CLng(bytMSB) * 256 + bytLSB
                        'Scale by the pulses per revision
                        bytPoles = lngPulseCount * intPulses / 64000

                        strPoles = CStr(bytPoles)
                        'Keep the display always length 2
                        strPoles = strPoles.PadLeft(2, "0"c)
                        strOutput = "MTR POLES:" & strPoles & Space(19) & ":" & strSplit

                    Case "*" To ","
                        bytLSB = Asc(strV.Substring(3, 1))
                        'Get the gain
                        strPoles = CStr(bytLSB)
                        'Keep the gains the same length
                        strPoles = strPoles.PadLeft(3, "0"c)

                        Select Case strSplit
                            Case "*"
                                strOutput = "PGAIN:" & strPoles & Space(22) & ":" & strSplit
                            Case "+"
                                strOutput = "IGAIN:" & strPoles & Space(22) & ":" & strSplit
                            Case ","
                                strOutput = "DGAIN:" & strPoles & Space(22) & ":" & strSplit
                        End Select
                    End Select

            Case "-", "/"
                'Velocity takes up two bytes.
                bytMSB = Asc(strV.Substring(2, 1))
                bytLSB = Asc(strV.Substring(3, 1))
                'Get the value of the velocity
                nudSegVelocity.Value = CInt(60 / ((bytMSB * 256) + bytLSB) * 1000)

                'Get the Torque/Velocity Enable First Char
                strV = strV.Substring(5, 1)

                Select Case strSplit
                    Case "-"
                        strOutput = "TRQ:ENABLE:" & nudSegVelocity.Value.ToString("00000") & Space(14) & strV & ":" & strSplit
                    Case "/"
                        strOutput = "VEL:ENABLE:" & nudSegVelocity.Value.ToString("00000") & Space(14) & strV & ":" & strSplit
                End Select

            Case "1"
                'Get the most significant byte
                bytACMSB = Asc(strV.Substring(10, 1))
                'Get the least significant byte
                bytACLSB = Asc(strV.Substring(11, 1))
                intAC = ((bytACMSB * 256) + bytACLSB)
                'Check when the accel is "off"
                If intAC = 32767 Then
                    intAC = 0
                End If
                hsbSegAccel.Value = intAC

                'Format the value with two decimals
                strAC = (intAC / 100).ToString("00.00")

                'Get the most significant byte
                bytDCMSB = Asc(strV.Substring(12, 1))
                'Get the least significant byte
                bytDCLSB = Asc(strV.Substring(13, 1))
                intDC = ((bytDCMSB * 256) + bytDCLSB)
                'Check when the decel is "off"
                If intDC = 32767 Then
                    intDC = 0
                End If
                hsbSegDecel.Value = intDC

                'Format the value with two decimals
                strDC = (intDC / 100).ToString("00.00")
                strOutput = "SET:AC:" & strAC & ":DC:" & strDC & Space(10) & ":" & strSplit

            Case "2"
                'Get the most significant byte
                bytMSB = Asc(strV.Substring(2, 1))
                'Get the least significant byte
                bytLSB = Asc(strV.Substring(3, 1))

                intVelocity = (bytMSB * 256 + bytLSB)
                ' The batch count is two 16-bit words, high word first. Words 1 and 2 give (1 <<
                ' 16) + 2 = 65538, shown "0000065538". The shift works on a 32-bit Integer, so a
                ' high word of 32768 or more gives a negative count.
                intVelocity = intVelocity << 16
                'Get the most significant byte
                bytMSB = Asc(strV.Substring(4, 1))
                'Get the least significant byte
                bytLSB = Asc(strV.Substring(5, 1))

                intVelocity = intVelocity + bytMSB * 256 + bytLSB
                'Convert the result to a string
                strV = intVelocity.ToString("0000000000")

                strOutput = "BATCH: " & strV & Space(14) & ":" & strSplit

        End Select
        
		Return strOutput
	End Function

End Class
