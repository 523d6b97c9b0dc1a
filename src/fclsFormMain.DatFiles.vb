' Saves and loads the form's tuning data, scratch-pad data and segment program through the Save
' and Open menu handlers. Save checks that the program in lstProgram has an end marker, then
' writes the tuning string, the scratch-pad string and each entry of gstrSegment as hex text, one
' quoted line each. Open reads a .xml file through ReadXML, or a .dat file in one of two layouts.
' The first layout holds labelled settings plus the segment lines. The second is the hex layout
' that Save writes.
Option Strict Off
Option Explicit On
Imports System.IO

Partial Public Class fclsFormMain
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Segment records of 16 characters each. Save reads entries 0 to intSegEnd after
	''' SegmentDownload returns, and Open refills the array from the hex layout before it calls
	''' SegmentUpload.
	''' </summary>
	Dim gstrSegment() As String


Private Sub mnuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSave.Click
	
	Dim blnTermCode As Boolean
	Dim bytIndex As Byte
	  
	Dim intLine As Integer
	Dim intSegEnd As Integer
	Dim vntASCIIHex As String
	
	Dim strTuningHex As String
	Dim strScPadHex As String
	Dim strDownload As String
	
	Dim strTitleBar As String
	Dim strString As String
	Dim strFileName As String
	
	blnTermCode = True
	strTuningHex = ""
	strScPadHex = ""
	strDownload = ""
	
	strTitleBar = " File save successful."
	' Kept so that its first four characters can be reused if item 0 is rewritten as the end
	' marker below.
	strString = lstProgram.Items(0).ToString
	
	Try
		'Can't write to file segment list s that are not NOPs or END OF PROGs
		For intLine = 0 To 998
			' The character at index 36 marks the line type, and comparing the whole remainder
			' with one character means the item must end there. If all 999 items carry Chr(238),
			' item 0 is replaced: 4 kept characters, the 15-character label, 16 spaces and a colon
			' make 36, so Chr(255) lands at index 36.
			If lstProgram.Items(intLine).ToString.Substring(36) <> Chr(238) Then
				blnTermCode = False
				Exit For
			Else
				If intLine = 998 Then
					lstProgram.Items(0) = strString.Substring(0, 4) & "END OF PROGRAM:" & Space(16) & ":" & Chr(255)
					Exit For
				End If
			End If
		Next 
		If blnTermCode = False Then
			'Need an END OF PROGRAM code
			For intLine = 0 To 998
				If intLine = 998 Then
					Exit For
				End If
				If lstProgram.Items(intLine).ToString.Substring(36) = Chr(255) Then
					Exit For
				End If
			Next 
		End If
		If blnTermCode = False And intLine = 998 Then
			System.Windows.Forms.MessageBox.Show("'END OF PROGRAM' required.", "Save segments", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
			Exit Sub
		End If
		
		' The loop encodes whatever strTuningHex holds after the call, two hex digits per
		' character. For example Chr(10) gives Hex "A", which is padded to "0A".
		TuningDownload(strTuningHex)
		For bytIndex = 0 To strTuningHex.Length - 1
			vntASCIIHex = Hex(Asc(strTuningHex.Substring(bytIndex, 1)))
			vntASCIIHex = vntASCIIHex.PadLeft(2, "0")
			strDownload = strDownload & vntASCIIHex
		Next 
		strTuningHex = strDownload
		strDownload = ""
		
		ScPadDownload(strScPadHex)
		For bytIndex = 0 To strScPadHex.Length - 1
			vntASCIIHex = Hex(Asc(strScPadHex.Substring(bytIndex, 1)))
			vntASCIIHex = vntASCIIHex.PadLeft(2, "0")
			strDownload = strDownload & vntASCIIHex
		Next 
		strScPadHex = strDownload
		strDownload = ""
		
		' intSegEnd comes back from this call and sets the last gstrSegment index written below.
		SegmentDownload(intSegEnd)
		
		If dlgSaveFile.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
			strFileName = dlgSaveFile.FileName
			FileOpen(1, strFileName, OpenMode.Output)
			WriteLine(1, strTuningHex)
			WriteLine(1, strScPadHex)
			For intLine = 0 To intSegEnd
				For bytIndex = 0 To 15
					' Each segment contributes exactly its first 16 characters, so every segment
					' line is 32 hex digits, matching the 0-to-30 step-2 decode in mnuOpen_Click.
					vntASCIIHex = Hex(Asc(gstrSegment(intLine).Substring(bytIndex, 1)))
					vntASCIIHex = vntASCIIHex.PadLeft(2, "0")
					strDownload = strDownload & vntASCIIHex
				Next 
				WriteLine(1, strDownload)
				strDownload = ""
			Next 
			FileClose(1)
			' Reached only when the dialog returns OK. A cancelled dialog leaves gblnSaved and the
			' status labels unchanged.
			gblnSaved = True
			lblStatusTuning.Text = strFileName & strTitleBar
			lblStatusIO.Text = strFileName & strTitleBar
		End If
		
	Catch excError As Exception
		MainError()
	End Try
	
End Sub


Private Sub mnuOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpen.Click
	
	Dim bytIndex As Byte
	Dim bytHexValue As Byte
	
	Dim intSegEnd As Integer
	Dim intLine As Integer
	Dim intLineCount As Integer
	Dim intCharCount As Integer
	Dim strLines(29) As String
	Dim strTemp As String
	Dim strSegment As String
	Dim strASCII As String
	Dim strString As String
	Dim vntASCIIHex As Double
	Dim strFileName As String
	
	strTemp = ""
	strSegment = ""
	strASCII = ""
	vntASCIIHex = 0
	strFileName = ""
	
	Try
		dlgOpenFile.Filter = "(*.dat, *.xml)|*.dat;*.xml"
		
		If dlgOpenFile.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
			strString = dlgOpenFile.FileName
			strFileName = dlgOpenFile.SafeFileName
			'Added for XML support
			If (Path.GetExtension(strString) = ".xml") Then
				ReadXML(strString)
				'Put it on application folder, unless it is the file already there
				If Path.GetFullPath(strString) <> Path.GetFullPath(g_AppFolder + "\MotorParameters.xml") Then
					If System.IO.File.Exists(g_AppFolder + "\MotorParameters.xml") = True Then
						System.IO.File.Delete(g_AppFolder + "\MotorParameters.xml")
					End If
					System.IO.File.Copy(strString, g_AppFolder + "\MotorParameters.xml")
				End If
				ReadXML(g_AppFolder + "\MotorParameters.xml")
			Else
			
				For intSegEnd = 0 To 998
					' Any item that lacks Chr(238) at index 36 counts as existing content. The
					' user must confirm before the list is cleared and rebuilt with ListLineNos.
					If Me.lstProgram.Items(intSegEnd).ToString.Substring(36) <> Chr(238) Then
						If System.Windows.Forms.MessageBox.Show("Current segment listing will be deleted. . . Continue?", "Upload segment listing", System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Warning) = System.Windows.Forms.DialogResult.No Then
							Exit Sub
						End If
						
						lstProgram.Items.Clear()
						ListLineNos()
						gstrCodeline = "No-Op:" & Space(25) & ":" & Chr(128)
						gpbNoOp.Visible = True
						lstProgram.SelectedIndex = 0
						Exit For
					End If
				Next 
				
				FileOpen(1, strString, OpenMode.Input, OpenAccess.Read)
				Input(1, strSegment)
				' A first field starting with "ID" selects the labelled layout. Any other first
				' field is treated as the hex layout.
				If strSegment.Substring(0, 2) = "ID" Then
					'new file format
					strLines(1) = strSegment
					For intLineCount = 2 To 29
						Input(1, strLines(intLineCount))
						'get segment limit
						If strLines(intLineCount).Substring(0, 3) = "SEG" Then
							strTemp = strLines(intLineCount)
							Exit For
						End If
					Next 
					'read in segment program
					intSegEnd = Val(strTemp.Substring(15))
					If intSegEnd <> 0 Then
						For intLine = 0 To intSegEnd - 1
							Input(1, strSegment)
							Me.lstProgram.Items.Item(intLine) = strSegment
						Next 
					End If
					FileClose(1)
					'Place data in form
					For intLine = 1 To intLineCount - 1
						With Me
							Select Case intLine
								Case 1
									.txtIDNumber.Text = strLines(1).Substring(15)
									.StatusBarPanel4.Text = .txtIDNumber.Text
								Case 2
									' A value outside the listed codes leaves these option buttons
									' unchanged. The same holds for the other Select blocks.
									Select Case strLines(2).Substring(15)
										Case "0"
											Me.optRange5.Checked = True
										Case "1"
											Me.optRange15.Checked = True
										Case "2"
											Me.optRange35.Checked = True
									End Select
								Case 3
									.hsbCurrent.Value = Val(strLines(3).Substring(15))
								Case 4
									.nudPGain.Value = CByte(Val(strLines(4).Substring(15)))
								Case 5
									.nudIGain.Value = CByte(Val(strLines(5).Substring(15)))
								Case 6
									.nudDgain.Value = CByte(Val(strLines(6).Substring(15)))
								Case 7
									.nudPoles.Value = CByte(Val(strLines(7).Substring(15)))
								Case 8
									Select Case strLines(8).Substring(15)
										Case "0"
											Me.optResolver.Checked = True
										Case "1"
											Me.optEncoder.Checked = True
									End Select
								Case 9
									.cboPulses.Text = strLines(9).Substring(15)
								Case 10
									.txtUnits.Text = strLines(10).Substring(15)
								Case 11
									Select Case strLines(11).Substring(15)
										Case "0"
											Me.optSecond.Checked = True
										Case "1"
											Me.optMinute.Checked = True
										Case "2"
											Me.optHour.Checked = True
									End Select
								Case 12
									'manual control
								Case 13
									.hsbJogPlus.Value = Val(strLines(13).Substring(15))
								Case 14
									.hsbJogAccPlus.Value = Val(strLines(14).Substring(15))
								Case 15
									.hsbJogMinus.Value = Val(strLines(15).Substring(15))
								Case 16
									.hsbJogAccMinus.Value = Val(strLines(16).Substring(15))
								Case 17
									.txtCalibrator.Text = strLines(17).Substring(15)
								Case 18
									.txtTolerance.Text = strLines(18).Substring(15)
								Case 19
									.txtAbsLimit.Text = strLines(19).Substring(15)
								Case 20
									.hsbDebounce.Value = CByte(Val(strLines(20).Substring(15)))
								Case 21
									If strLines(21).Substring(15) = "1" Then
										Me.chkHighInertia.Checked = True
									Else
										Me.chkHighInertia.Checked = False
									End If
								Case 22
									.hsbIntgThreshold.Value = CByte(Val(strLines(22).Substring(15)))
								Case 23
									Select Case strLines(23).Substring(15)
										Case "0"
											Me.optIndexer.Checked = True
										Case "1"
											Me.optVelocity.Checked = True
										Case "2"
											Me.optTorque.Checked = True
									End Select
								Case 24
									' Two flags share one code: 1 sets the OT limit, 2 sets jog,
									' and 3 sets both.
									Select Case strLines(24).Substring(15)
										Case "0"
											Me.chkEnableOTLimit.Checked = False
											Me.chkEnableJog.Checked = False
										Case "1"
											Me.chkEnableOTLimit.Checked = True
											Me.chkEnableJog.Checked = False
										Case "2"
											Me.chkEnableOTLimit.Checked = False
											Me.chkEnableJog.Checked = True
										Case "3"
											Me.chkEnableOTLimit.Checked = True
											Me.chkEnableJog.Checked = True
									End Select
								Case 25
									If strLines(25).Substring(15) = "1" Then
										Me.chk4xGain.Checked = True
									Else
										Me.chk4xGain.Checked = False
									End If
								Case 26
									If strLines(26).Substring(15) = "1" Then
										Me.chkResetSequence.Checked = True
									Else
										Me.chkResetSequence.Checked = False
									End If
								Case 27
									' This mapping is inverted: "1" clears chkIgnoreOSC, and any
									' other value sets it.
									If strLines(27).Substring(15) = "1" Then
										Me.chkIgnoreOSC.Checked = False
									Else
										Me.chkIgnoreOSC.Checked = True
									End If
							End Select
						End With
					Next 
					
				Else
					
					'original file format
					intCharCount = strSegment.Length
					strLines(1) = strSegment
					For bytIndex = 0 To strLines(1).Length - 1 Step 2
						bytHexValue = Val("&H" & strLines(1).Substring(bytIndex, 2))
						strASCII = strASCII & Chr(bytHexValue)
					Next 
					' 174 hex digits decode to 87 characters. A shorter record gets 8 Chr(0)
					' appended, so for example 158 digits become 79 characters and then 87.
					If intCharCount >= 174 Then
						strLines(1) = strASCII
					Else
						strLines(1) = strASCII
						For intCharCount = 0 To 7
							strLines(1) = strLines(1) & Chr(0)
						Next 
					End If
					strASCII = ""
					
					'Scratch Pad Upload
					Input(1, strLines(2))
					For bytIndex = 0 To strLines(2).Length - 1 Step 2
						bytHexValue = Val("&H" & strLines(2).Substring(bytIndex, 2))
						strASCII = strASCII & Chr(bytHexValue)
					Next 
					strLines(2) = strASCII
					strASCII = ""
					
					' The body runs before EOF is tested, so at least one segment line must follow
					' the scratch-pad line. intLine starts at 0 here because this branch never
					' assigns it earlier.
					Do
						ReDim Preserve gstrSegment(intLine)
						Input(1, strSegment)
						For bytIndex = 0 To 30 Step 2
							bytHexValue = Val("&H" & strSegment.Substring(bytIndex, 2))
							strASCII = strASCII & Chr(bytHexValue)
						Next 
						gstrSegment(intLine) = strASCII
						strASCII = ""
						intLine = intLine + 1
					Loop Until EOF(1) = True
					FileClose(1)
					
					blnVerify = False
					' The extra parentheses pass each string as an expression, so the upload
					' routines cannot write back into strLines.
					TuningUpload((strLines(1)))
					ScPadUpload((strLines(2)))
					SegmentUpload()
				End If
				
				strFileName = "Displaying:   " & strFileName
				lblStatusTuning.Text = strFileName
				lblStatusIO.Text = strFileName
				lblStatusSegment.Text = strFileName
				lblStatusDiag.Text = strFileName
			End If
		End If
		' This runs on every non-exception exit past the dialog, including a cancelled dialog and
		' the XML branch.
		gblnSaved = True
	Catch excError As Exception
		' File number 1 may still be open when Input or a Substring call throws partway through
		' reading.
		FileClose(1)
		MainError()
	End Try
	
End Sub
End Class
