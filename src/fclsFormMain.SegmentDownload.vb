' Turns the text lines of the program list into fixed binary records in gstrSegment: one
' 16-character string per line, plus a trailing version record. SegmentDownload first scans for
' the end-marker line and sizes gstrSegment. It then branches on each line's command code at
' column 36, cuts fields out of fixed column positions and packs them as bytes, most significant
' first, through Hex$ and Val("&H..."). Speed, acceleration and rate bytes come from CalcSpeedFwd,
' CalcAccelFwd and CalcVelAcDcFwd. Scaling reads txtCalibrator, cboPulses and the range options on
' the form, and the caller gets back the index of the version record through intSegments.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class fclsFormMain
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' intSegments is ByRef so the caller learns the final index. If no line up to index 998
	''' carries the Chr(255) marker, it keeps the value passed in before being incremented. Every
	''' list line read must be at least 37 characters long, since column 36 is read without a length
	''' check.
	''' </summary>
	Public Sub SegmentDownload(ByRef intSegments As Integer)
		
		Dim intIndex As Integer
		Dim CalibratorValue As Single
		Dim intMSB As Byte
		Dim intLSB As Byte
		Dim intSegmentNotOK As Byte
		Dim intHighByte As Byte
		Dim TempSingle As Single
		Dim TempDouble As Double
		Dim strTempHex As String
		Dim sngScaleFactor As Single
		'velocity units in counts/second
		'acceleration units in counts/second^2
		Dim intSegAccel As Integer
		Dim lngWaitCounts As Long
		Dim strSegSpeed As String
		Dim strSegAccel As String
		Dim strOpCode As String
		Dim strOpField As String
		Dim strWaitTime As String
		Dim strRepetitions As String
		Dim strSegBeginEnd As String
		Dim intSegTraj As Integer
		Dim strOpDirection As String
		' Scale applied to Velocity_Timer and Output_Velocity_D values; a calibrator entry of 2.5
		' gives 10.
		CalibratorValue = Val(txtCalibrator.Text) * 4
		
		strSegSpeed = ""
		strSegAccel = ""
		strOpCode = ""
		
		' Find end of program
		For intIndex = 0 To 998
			strSegBeginEnd = lstProgram.Items.Item(intIndex).ToString
			' The first line with Chr(255) in column 36 is the end marker. It stays in the output
			' and, through the Chr(255) case below, becomes Chr(0) followed by fifteen Chr(255).
			If strSegBeginEnd.Substring(36, 1) = Chr(255) Then
				intSegments = intIndex
				Exit For
			End If
		Next intIndex
		
		' After this, indices 0 to intSegments-1 hold the program lines including the end marker,
		' and index intSegments holds the version record.
		intSegments = intSegments + 1 ' Make room for program header and version code
		
		' ReDim discards earlier contents and gives intSegments+1 elements.
		ReDim gstrSegment(intSegments)
		For intIndex = 0 To intSegments
			If intIndex = intSegments Then ' End of Program
				If lblProgVersion.Text <> "" Then ' Build return of version number and date code
					gstrSegment(intIndex) = Chr(0) & Chr(239)
					strSegBeginEnd = lblProgVersion.Text
					' A version such as 2.15 is split into whole part 2 and hundredths 15, each
					' sent as one byte; assigning to Byte rounds, so 0.15*100 still yields 15.
					TempDouble = CDbl(lblProgVersion.Text)
					intMSB = Int(TempDouble)
					TempDouble = TempDouble - intMSB
					TempDouble = TempDouble * 100
					intLSB = TempDouble
					gstrSegment(intIndex) = gstrSegment(intIndex) & Chr(intMSB) & Chr(intLSB)
				Else
					gstrSegment(intIndex) = gstrSegment(intIndex) & Chr(255) & Chr(255)
				End If
				gstrSegment(intIndex) = gstrSegment(intIndex).PadRight(16, Chr(255))
				' Exit For skips the common padding at the bottom of the loop, which is why this
				' record pads itself above.
				Exit For
			Else
				gstrSegment(intIndex) = lstProgram.Items.Item(intIndex).ToString
				Select Case gstrSegment(intIndex).Substring(36, 1)
					Case Chr(1) To Chr(3), Chr(14), Chr(31) ' Velocity_Timer commands
						strSegBeginEnd = gstrSegment(intIndex).Substring(36, 1)
						' Column layout of these lines: direction sign at 8, op code value at
						' 9-19, trajectory at 21-25, acceleration time at 27-31, repetitions at
						' 33-34.
						strOpCode = gstrSegment(intIndex).Substring(9, 11)
						strOpField = gstrSegment(intIndex).Substring(21, 5)
						strWaitTime = gstrSegment(intIndex).Substring(27, 5)
						strRepetitions = gstrSegment(intIndex).Substring(33, 2)
						strOpDirection = gstrSegment(intIndex).Substring(8, 1)
						gstrSegment(intIndex) = Chr(0) & strSegBeginEnd
						' Hex$ rounds the scaled value to a whole number, and padded to 8 digits
						' it gives four bytes. intHighByte holds the top byte and intMSB the
						' bottom one, so they are written most significant first: a scaled value
						' of 1000 becomes 00 00 03 E8.
						TempSingle = Val(strOpCode) * CalibratorValue
						strTempHex = Hex$(TempSingle)
						strTempHex = strTempHex.PadLeft(8, "0")
						' Extract op code from hex string
						intMSB = Val("&H" & strTempHex.Substring(6, 2))
						intLSB = Val("&H" & strTempHex.Substring(4, 2))
						intSegmentNotOK = Val("&H" & strTempHex.Substring(2, 2))
						intHighByte = Val("&H" & strTempHex.Substring(0, 2))
						' Put opcode in Segment
						gstrSegment(intIndex) = gstrSegment(intIndex) & Chr(intHighByte) & Chr(intSegmentNotOK) & Chr(intLSB) & Chr(intMSB)
						' Codes 14 and 31 carry no trajectory, so the speed and acceleration
						' fields are filled with Chr(255).
						If strSegBeginEnd = Chr(14) Or strSegBeginEnd = Chr(31) Then ' No trajectory
							strSegSpeed = Chr(255) & Chr(255) & Chr(255) & Chr(255)
						Else
							intSegTraj = Val(strOpField)
							Call CalcSpeedFwd(intSegTraj, strSegSpeed)
							' A minus sign is encoded by adding 128 to the first speed byte,
							' setting its top bit.
							If strOpDirection = "-" Then
								intHighByte = Asc(strSegSpeed.Substring(0, 1)) + 128
								strSegSpeed = Chr(intHighByte) & strSegSpeed.Substring(1, 3)
							End If
						End If
						gstrSegment(intIndex) = gstrSegment(intIndex) & strSegSpeed
						If strSegBeginEnd = Chr(14) Or strSegBeginEnd = Chr(31) Then ' No acceleration
							strSegAccel = Chr(255) & Chr(255) & Chr(255) & Chr(255)
						Else
							' Acceleration time is sent in hundredths, e.g. 1.5 becomes 150;
							' intSegTraj still holds the trajectory parsed for the speed just
							' above.
							intSegAccel = Val(strWaitTime) * 100
							Call CalcAccelFwd(strSegAccel, intSegTraj, intSegAccel)
						End If
						gstrSegment(intIndex) = gstrSegment(intIndex) & strSegAccel
						' The record is now exactly 16 characters: two header bytes, three
						' four-byte fields and the two repetition characters taken verbatim.
						gstrSegment(intIndex) = gstrSegment(intIndex) & strRepetitions
						
					Case Chr(12) ' Position_Point_To_Point command
						strSegBeginEnd = Mid(gstrSegment(intIndex), 37, 1)
						strOpCode = Mid(gstrSegment(intIndex), 11, 3)
						gstrSegment(intIndex) = Chr(0) & strSegBeginEnd
						' Point number n maps to (n-1)*8+128 as two bytes, most significant first;
						' point 3 gives 144, sent as 00 90. Mid is 1-based, so Mid(...,37,1) is
						' column 36 and Mid(...,11,3) is columns 10-12.
						strTempHex = Hex$((Val(strOpCode) - 1) * 8 + 128)
						strTempHex = strTempHex.PadLeft(4, "0")
						intLSB = Val("&H" & strTempHex.Substring(2, 2))
						intMSB = Val("&H" & strTempHex.Substring(0, 2))
						gstrSegment(intIndex) = gstrSegment(intIndex) & Chr(intMSB) & Chr(intLSB)
						
						
					Case Chr(19) To Chr(22), Chr(26) To Chr(29), Chr(36) To Chr(39), Chr(46), Chr(48), Chr(128), Chr(238), Chr(255)
						' Set Output_Position_L Position_Point_H Output_Position_H Input_Get Input_Await Wait_Timer Output_Fill Input__X_Action Input__X_Source
						' Input_Cancel_Condition Output_Fill_C Output_Fill_D Output__X Output__X_C Output__X_D Output_X_Duration No_Operation
						strSegBeginEnd = Mid(gstrSegment(intIndex), 37, 1)
						' These commands carry no parameters, so only the header is kept and the
						' bottom of the loop pads it with Chr(255).
						gstrSegment(intIndex) = Chr(0) & strSegBeginEnd
						If strSegBeginEnd = Chr(255) Then
							gstrSegment(intIndex) = gstrSegment(intIndex).PadRight(16, Chr(255))
						End If
						
					Case Chr(13) ' Position Contouring_C Pattern_C
						strSegBeginEnd = gstrSegment(intIndex).Substring(36, 1)
						' The point number at columns 20-22 is mapped as for
						' Position_Point_To_Point; the value at 11-13 is sent as a plain two-byte
						' number.
						strOpCode = gstrSegment(intIndex).Substring(20, 3)
						strOpField = gstrSegment(intIndex).Substring(11, 3)
						gstrSegment(intIndex) = Chr(0) & strSegBeginEnd
						strTempHex = Hex$((Val(strOpCode) - 1) * 8 + 128)
						strTempHex = strTempHex.PadLeft(4, "0")
						intLSB = Val("&H" & strTempHex.Substring(2, 2))
						intMSB = Val("&H" & strTempHex.Substring(0, 2))
						gstrSegment(intIndex) = gstrSegment(intIndex) & Chr(intMSB) & Chr(intLSB)
						strTempHex = Hex$(Val(strOpField))
						strTempHex = strTempHex.PadLeft(4, "0")
						intLSB = Val("&H" & strTempHex.Substring(2, 2))
						intMSB = Val("&H" & strTempHex.Substring(0, 2))
						gstrSegment(intIndex) = gstrSegment(intIndex) & Chr(intMSB) & Chr(intLSB)
						
					Case Chr(4), Chr(5)
						' Do_A, Do_B
						strSegBeginEnd = gstrSegment(intIndex).Substring(36, 1)
						strOpCode = gstrSegment(intIndex).Substring(31, 1)
						' The single character at column 31 is passed through unchanged as the
						' fourth byte.
						gstrSegment(intIndex) = Chr(0) & strSegBeginEnd & Chr(0) & strOpCode
						
					Case Chr(15), Chr(24), Chr(25) ' Store_Current_Position, Pop_Pause, Resume
						' And Output_Position commands
						strSegBeginEnd = gstrSegment(intIndex).Substring(36, 1)
						strOpCode = gstrSegment(intIndex).Substring(33, 2)
						' If the two-character field begins with Chr(255), every Chr(255) in it
						' becomes Chr(0).
						If strOpCode.Substring(0, 1) = Chr(255) Then
							strOpCode = strOpCode.Replace(Chr(255), Chr(0))
						End If
						gstrSegment(intIndex) = Chr(0) & strSegBeginEnd & Chr(0) & Chr(0) & strOpCode
						
					Case Chr(16), Chr(17), Chr(23), Chr(35), Chr(40) ' Go_to_Position, To_Pause_Position,
						' Go_to_Pause_Pos, Input_Seek, Input_Seek_C
						strSegBeginEnd = gstrSegment(intIndex).Substring(36, 1)
						' Code 35 reads its point number one column earlier than 17, 23 and 40.
						' Code 16 reads none and leaves strOpCode as it was, since its branch
						' below sends FF FF instead.
						Select Case strSegBeginEnd
							Case Chr(17), Chr(40), Chr(23)
								strOpCode = gstrSegment(intIndex).Substring(11, 3)
							Case Chr(35)
								strOpCode = gstrSegment(intIndex).Substring(10, 3)
						End Select
						strOpField = gstrSegment(intIndex).Substring(33, 1)
						gstrSegment(intIndex) = Chr(0) & strSegBeginEnd
						If strSegBeginEnd <> Chr(16) Then
							strTempHex = Hex$(CInt((Val(strOpCode) - 1) * 8 + 128))
							strTempHex = strTempHex.PadLeft(4, "0")
							intLSB = Val("&H" & strTempHex.Substring(2, 2))
							intMSB = Val("&H" & strTempHex.Substring(0, 2))
						Else
							intLSB = 255
							intMSB = 255
						End If
						gstrSegment(intIndex) = gstrSegment(intIndex) & Chr(intMSB) & Chr(intLSB)
						' The character at column 33 is passed through after a zero byte.
						gstrSegment(intIndex) = gstrSegment(intIndex) & Chr(0) & strOpField
						
					Case Chr(18) ' Capture_on_speed
						strSegBeginEnd = gstrSegment(intIndex).Substring(36, 1)
						strOpCode = gstrSegment(intIndex).Substring(19, 3)
						strOpField = gstrSegment(intIndex).Substring(8, 5)
						strWaitTime = gstrSegment(intIndex).Substring(29, 6)
						gstrSegment(intIndex) = Chr(0) & strSegBeginEnd
						
						' Capture_on_speed record: two point bytes, two speed bytes, two zero
						' bytes, then two wait-count bytes.
						strTempHex = Hex$(CInt((Val(strOpCode) - 1) * 8 + 128))
						strTempHex = strTempHex.PadLeft(4, "0")
						intLSB = Val("&H" & strTempHex.Substring(2, 2))
						intMSB = Val("&H" & strTempHex.Substring(0, 2))
						gstrSegment(intIndex) = gstrSegment(intIndex) & Chr(intMSB) & Chr(intLSB)
						' The first checked range option picks the divisor for the speed field.
						Select Case True
							Case optRange5.Checked
								sngScaleFactor = gsngScaleFactor5
							Case optRange8.Checked
								sngScaleFactor = gsngScaleFactor8
							Case optRange15.Checked
								sngScaleFactor = gsngScaleFactor15
							Case optRange20.Checked
								sngScaleFactor = gsngScaleFactor20
							Case optRange35.Checked
								sngScaleFactor = gsngScaleFactor35
						End Select
						' Speed is divided by the range scale and multiplied by 100 before Hex$
						' rounds it to a whole number, of which four hex digits are taken.
						strTempHex = Hex$(Val(strOpField) / sngScaleFactor * 100)
						strTempHex = strTempHex.PadLeft(4, "0")
						intLSB = Val("&H" & strTempHex.Substring(2, 2))
						intMSB = Val("&H" & strTempHex.Substring(0, 2))
						gstrSegment(intIndex) = gstrSegment(intIndex) & Chr(intMSB) & Chr(intLSB)
						' Wait time is converted at 2000 counts per unit, e.g. 0.5 gives 1000,
						' sent as 03 E8.
						lngWaitCounts = CLng(Val(strWaitTime) * 2000)
						strTempHex = Hex$(lngWaitCounts)
						strTempHex = strTempHex.PadLeft(4, "0")
						intLSB = Val("&H" & strTempHex.Substring(2, 2))
						intMSB = Val("&H" & strTempHex.Substring(0, 2))
						gstrSegment(intIndex) = gstrSegment(intIndex) & Chr(0) & Chr(0) & Chr(intMSB) & Chr(intLSB)
						
					Case Chr(30) ' Output_Velocity_Timer command
						strSegBeginEnd = gstrSegment(intIndex).Substring(36, 1)
						strOpCode = gstrSegment(intIndex).Substring(14, 10)
						' Unlike Output_Velocity_D, this value is sent unscaled, as four bytes
						' most significant first.
						TempSingle = Val(strOpCode)
						strTempHex = Hex$(TempSingle)
						strTempHex = strTempHex.PadLeft(8, "0")
						intMSB = Val("&H" & strTempHex.Substring(6, 2))
						intLSB = Val("&H" & strTempHex.Substring(4, 2))
						intSegmentNotOK = Val("&H" & strTempHex.Substring(2, 2))
						intHighByte = Val("&H" & strTempHex.Substring(0, 2))
						gstrSegment(intIndex) = Chr(0) & strSegBeginEnd & Chr(intHighByte) & Chr(intSegmentNotOK) & Chr(intLSB) & Chr(
                          intMSB)
						
					Case Chr(33), Chr(34) ' Output_Velocity, Output_Velocity_D
						strSegBeginEnd = gstrSegment(intIndex).Substring(36, 1)
						strOpCode = gstrSegment(intIndex).Substring(10, 10)
						strOpField = gstrSegment(intIndex).Substring(26, 3)
						strWaitTime = gstrSegment(intIndex).Substring(34, 1)
						gstrSegment(intIndex) = Chr(0) & strSegBeginEnd
						' Code 33 sends the value unscaled, while code 34 multiplies it by
						' CalibratorValue.
						Select Case strSegBeginEnd
							Case Chr(33)
								TempSingle = Val(strOpCode)
							Case Chr(34)
								TempSingle = Val(strOpCode) * CalibratorValue
						End Select
						strTempHex = Hex$(TempSingle)
						strTempHex = strTempHex.PadLeft(8, "0")
						intMSB = Val("&H" & strTempHex.Substring(6, 2))
						intLSB = Val("&H" & strTempHex.Substring(4, 2))
						intSegmentNotOK = Val("&H" & strTempHex.Substring(2, 2))
						intHighByte = Val("&H" & strTempHex.Substring(0, 2))
						gstrSegment(intIndex) = gstrSegment(intIndex) & Chr(intHighByte) & Chr(intSegmentNotOK) & Chr(
						  intLSB) & Chr(intMSB)
						' The point number at columns 26-28 uses the same (n-1)*8+128 mapping.
						strTempHex = Hex$((Val(strOpField) - 1) * 8 + 128)
						strTempHex = strTempHex.PadLeft(4, "0")
						intLSB = Val("&H" & strTempHex.Substring(2, 2))
						intMSB = Val("&H" & strTempHex.Substring(0, 2))
						gstrSegment(intIndex) = gstrSegment(intIndex) & Chr(intMSB) & Chr(intLSB)
						' The single digit at column 34 is sent as one byte after a zero byte.
						intMSB = Val(strWaitTime)
						gstrSegment(intIndex) = gstrSegment(intIndex) & Chr(0) & Chr(intMSB)
						
					Case Chr(41), Chr(42), Chr(43), Chr(44) ' Velocity contouring
						strSegBeginEnd = gstrSegment(intIndex).Substring(36, 1)
						Select Case strSegBeginEnd
							Case Chr(41) ' Velocity Contouring command
								Dim intVelFactor As Byte
								Dim intPulseRate As Integer
								strOpCode = gstrSegment(intIndex).Substring(14, 2)
								intVelFactor = Val(strOpCode)
								intPulseRate = cboPulses.Text
								' Velocity factor times 64000, divided by the pulse count from
								' cboPulses and rounded by CInt; factor 10 with 400 pulses gives
								' 1600, sent as 06 40.
								strTempHex = Hex$(CInt(intVelFactor * 64000 / intPulseRate))
								strTempHex = strTempHex.PadLeft(4, "0")
								intLSB = Val("&H" & strTempHex.Substring(2, 2))
								intMSB = Val("&H" & strTempHex.Substring(0, 2))
								gstrSegment(intIndex) = Chr(0) & strSegBeginEnd & Chr(intMSB) & Chr(intLSB)
							Case Chr(42) To Chr(44)
								' Acceleration_Profile command
								strOpCode = gstrSegment(intIndex).Substring(10, 3)
								' The value at columns 10-12 is sent as one byte, so it must fit
								' in 0-255.
								intMSB = Val(strOpCode)
								gstrSegment(intIndex) = Chr(0) & strSegBeginEnd & Chr(0) & Chr(intMSB)
						End Select
						
					Case Chr(45), Chr(47)
						Dim intSegPeriod As Integer = 0
						Dim strSegOption As String = ""
						strSegBeginEnd = gstrSegment(intIndex).Substring(36, 1)
						intSegPeriod = Val(gstrSegment(intIndex).Substring(15, 5))
						' 60 divided by the period read at columns 15-19 in thousandths, truncated
						' by Int; 500 gives 120, sent as 00 78.
						intSegTraj = Int(60 / (intSegPeriod / 1000))
						strTempHex = Hex$(intSegTraj)
						strTempHex = strTempHex.PadLeft(4, "0")
						intLSB = Val("&H" & strTempHex.Substring(2, 2))
						intMSB = Val("&H" & strTempHex.Substring(0, 2))
						strSegOption = gstrSegment(intIndex).Substring(34, 1)
						gstrSegment(intIndex) = Chr(0) & strSegBeginEnd & Chr(intMSB) & Chr(intLSB) & Chr(0) & strSegOption
						
					Case Chr(49)
						Dim intSegValue As Integer = 0
						Dim sngSegValue As Single = 0
						Dim strSegRate1 As String = ""
						Dim strSegRate2 As String = ""
						strSegBeginEnd = gstrSegment(intIndex).Substring(36, 1)
						sngSegValue = Val(gstrSegment(intIndex).Substring(11, 5))
						' Both values go to CalcVelAcDcFwd in hundredths, e.g. 2.5 becomes 250.
						intSegValue = sngSegValue * 100
						Call CalcVelAcDcFwd(intSegValue, strSegRate1)
						sngSegValue = Val(gstrSegment(intIndex).Substring(20, 5))
						intSegValue = sngSegValue * 100
						Call CalcVelAcDcFwd(intSegValue, strSegRate2)
						gstrSegment(intIndex) = Chr(0) & strSegBeginEnd & strSegRate1 & strSegRate2
						' The raw values are needed again, and gstrSegment was already overwritten
						' above, so they are reread from lstProgram.
						intSegValue = Val(lstProgram.Items.Item(intIndex).ToString.Substring(11, 5)) * 100
						' This splits the line's AC value in hundredths most significant byte
						' first, e.g. 1000 gives 3 and 232.
						intMSB = Int(intSegValue / 256)
						intLSB = intSegValue Mod 256
						gstrSegment(intIndex) = gstrSegment(intIndex) & Chr(intMSB) & Chr(intLSB)
						intSegValue = Val(lstProgram.Items.Item(intIndex).ToString.Substring(20, 5)) * 100
						intMSB = Int(intSegValue / 256)
						intLSB = intSegValue Mod 256
						gstrSegment(intIndex) = gstrSegment(intIndex) & Chr(intMSB) & Chr(intLSB)
						
					Case Chr(50)
						strSegBeginEnd = gstrSegment(intIndex).Substring(36, 1)
						' CInt, unlike Val elsewhere, throws on text that is not a number. The
						' eight hex digits are written in pairs, most significant first: 70000
						' becomes 00 01 11 70.
						intSegTraj = CInt(gstrSegment(intIndex).Substring(11, 10))
						strTempHex = Hex$(intSegTraj)
						strTempHex = strTempHex.PadLeft(8, "0")
						intLSB = Val("&H" & strTempHex.Substring(2, 2))
						intMSB = Val("&H" & strTempHex.Substring(0, 2))
						gstrSegment(intIndex) = Chr(0) & strSegBeginEnd & Chr(intMSB) & Chr(intLSB)
						intLSB = Val("&H" & strTempHex.Substring(6, 2))
						intMSB = Val("&H" & strTempHex.Substring(4, 2))
						gstrSegment(intIndex) = gstrSegment(intIndex) & Chr(intMSB) & Chr(intLSB)
						
					' Unknown codes keep the whole list text, and PadRight never truncates, so
					' such entries stay longer than 16 characters.
					Case Else
						
				End Select
			End If
			' Every record built above is filled out to 16 characters with Chr(255).
			gstrSegment(intIndex) = gstrSegment(intIndex).PadRight(16, Chr(255))
		Next intIndex
		
	End Sub
End Class
