' Builds one program line for a motion controller from the form's controls. The command code is
' the last character of the shared gstrCodeline. A fixed set of codes returns at once; any other
' code first cuts gstrCodeline down to its last two characters. The code's required controls are
' then checked, and on success gstrCodeline is rewritten as a readable text prefix, packed value
' bytes and that two-character tail. Callers must set gstrCodeline before the call and read it
' after: a failed check leaves only the tail, and a rejected batch number empties it.
Option Strict Off
Option Explicit On

Partial Public Class fclsFormMain
  Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' Each branch writes its result into gstrCodeline and nothing is returned; every validation
  ''' failure shows a message box and exits.
  ''' </summary>
  Public Sub MakeSegment()
    Dim bytCfType As Byte
    Dim bytCAddr As Byte
    Dim bytCLength As Byte
    Dim intValue1 As Integer
    Dim lngValue1 As Long
    Dim strMoveLength As String
    Dim strCfTypeCode As String     'First 2 bytes of Moxa 20 ports serial data RS-232 card
    Dim strHexTimeDelay As String
    Dim strWordValue As String
    Dim strValue1 As String
    Dim strValue2 As String
    Dim strVariable As String
    Dim strField1 As String
    Dim strField2 As String
    Dim strTitle As String

    ' The empty Catch swallows every exception, such as CLng on non-numeric batch text, so the
    ' method just returns and gstrCodeline keeps whatever value it had at that moment.
    Try
      ' intValue1 and strVariable are accumulators for the output and input bitmask branches, so
      ' they must start at zero and empty.
      intValue1 = 0
      strVariable = ""
      strTitle = "Missing Information"

      'Check for the command code
      strCfTypeCode = gstrCodeline.Substring(gstrCodeline.Length - 1)
      ' These codes return before the truncation below, so gstrCodeline reaches the caller exactly
      ' as it came in.
      Select Case strCfTypeCode
        Case Is = Chr(19), Chr(20), Chr(21), Chr(22)      '13,14,15,16 H,H,H,H
          Exit Sub
        Case Is = Chr(26), Chr(27), Chr(28), Chr(29)      '1A,1B,1C,1D #,$,%,&
          Exit Sub
        Case Is = Chr(36), Chr(37), Chr(38), Chr(39)      '24,25,26,27  $,%,&,'
          Exit Sub
        Case Is = Chr(46)                                 '2E
          Exit Sub
        Case Is = Chr(48)                                 '30
          Exit Sub
        Case Is = Chr(128)                                '80
          Exit Sub
        Case Is = Chr(238)                                'EE
          Exit Sub
        Case Is = Chr(255)                                'FF
          Exit Sub
        Case Else
          ' Keeps the last two characters, e.g. "XYZab" becomes "ab"; a line of two or fewer
          ' characters is kept whole. The last character is still the command code, so each branch
          ' below appends it at the end.
          If (gstrCodeline.Length > 2) Then
            gstrCodeline = gstrCodeline.Substring(gstrCodeline.Length - 2)
          End If
      End Select

      ' A code that matches no case here leaves gstrCodeline as just the two-character tail.
      Select Case strCfTypeCode
        Case Is = Chr(1), Chr(2), Chr(3), Chr(14), Chr(31)
          strMoveLength = txtMoveLength.Text
          If strMoveLength = "" Then
            MessageBox.Show("Move distance required.", strTitle, MessageBoxButtons.OK, _
            MessageBoxIcon.Asterisk)
            Exit Sub
          Else
            ' After the truncation, Substring(1) is the command code itself, so only incremental
            ' moves reject a zero distance. Val also yields 0 for text with no leading number.
            If Val(strMoveLength) = 0 And (gstrCodeline.Substring(1) = Chr(2)) Then
              MessageBox.Show("Incremental move cannot be zero.", "Entry Error", _
              MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
              Exit Sub
            End If
          End If
          ' The sign chosen here is written directly in front of the move distance.
          If optMovePlus.Checked = True Then
            strValue2 = "+"
          Else
            strValue2 = "-"
          End If

          'Convert the value to a 5 digit string
          strValue1 = lblSpeed.Text.PadLeft(5, "0")

          'setup the delay byte
          bytCfType = 255     '1 byte

          'setup the outputs byte
          bytCAddr = 255      '1 byte
          ' bytCAddr starts with all bits set, and each checked option clears one bit: 1 for
          ' immediate, 2 for frequency, 4 for registration. For example, immediate plus
          ' registration gives 255 - 1 - 4 = 250.
          If optSeqImmed.Checked = True Then          'OUTPUT: ACT/SEQ vs ACT/IMM
            bytCAddr = bytCAddr - 1
          End If

          If optSpdFreq.Checked = True Then           'SIGNAL: SPEED vs FREQUENCY
            bytCAddr = bytCAddr - 2
          End If

          If chkRegistration.Checked = True Then      'REG: ON vs OFF
            bytCAddr = bytCAddr - 4
          End If
          'The inputs byte is not used 
          'check for the move command & make the move segment string
          Select Case strCfTypeCode
            ' ABS, INC and HOM share one layout: label, signed distance, 5-digit speed, accel
            ' text, then the 255 delay byte, the outputs byte and the tail.
            Case Is = Chr(3)         'move to an absolute position
              gstrCodeline = "ABS:" & strValue2 & strMoveLength & ":" & strValue1 & ":" & lblAccel.Text & _
              ":" & Chr(bytCfType) & Chr(bytCAddr) & gstrCodeline       '25 bytes
            Case Is = Chr(2)         'move an incremental distance
              gstrCodeline = "INC:" & strValue2 & strMoveLength & ":" & strValue1 & ":" & lblAccel.Text & _
              ":" & Chr(bytCfType) & Chr(bytCAddr) & gstrCodeline       '25 bytes
            Case Is = Chr(1)         'move "Home"
              gstrCodeline = "HOM:" & strValue2 & strMoveLength & ":" & strValue1 & ":" & lblAccel.Text & _
              ":" & Chr(bytCfType) & Chr(bytCAddr) & gstrCodeline       '25 bytes
            ' RSP and RRP carry an unsigned distance and blank out the speed area. They write two
            ' 255 bytes, so the option buttons and the bytes built above do not affect them.
            Case Is = Chr(14)        'RSP - move registration capture position
              gstrCodeline = "RSP: " & strMoveLength & ":" & Space(11) & _
              ":" & Chr(255) & Chr(255) & gstrCodeline  '25 bytes
            Case Is = Chr(31)        'RRP - move registration release position
              gstrCodeline = "RRP: " & strMoveLength & ":" & Space(11) & _
              ":" & Chr(255) & Chr(255) & gstrCodeline  '25 bytes
          End Select

        ' The inner Select has a single case, so every code reaching it produces a JMIMD line.
        Case Is = Chr(12)             'GOTO segment
          If txtCallSegment.Text = "" Then     'Get segment name
            MessageBox.Show("Segment number required.", strTitle, MessageBoxButtons.OK, _
            MessageBoxIcon.Asterisk)
            Exit Sub
          End If
          Select Case strCfTypeCode
            Case Is = Chr(12)                       'GOTO a segment
              gstrCodeline = "JMIMD:" & txtCallSegment.Text & Space(22) _
              & gstrCodeline  '32 bytes
          End Select

        ' txtDoSegment supplies the BCD value and txtLoopTimes supplies the target segment, as the
        ' two messages show.
        Case Is = Chr(13)                           'ON BCD goto a segment
          If txtDoSegment.Text = "" Then           'Get the group value to place ON
            MessageBox.Show("BCD value required.", strTitle, MessageBoxButtons.OK, _
            MessageBoxIcon.Asterisk)
            Exit Sub
          End If
          If txtLoopTimes.Text = "" Then           'Get the number of loops
            MessageBox.Show("GOTO segment required.", strTitle, MessageBoxButtons.OK, _
            MessageBoxIcon.Asterisk)
            Exit Sub
          End If
          gstrCodeline = "ON BCD:" & txtDoSegment.Text & ":" & "GOTO:" & _
          txtLoopTimes.Text & Space(12) & gstrCodeline       '32 bytes

        ' Output n adds 2^(n-1) to the mask, so output 1 is bit 0 and output 7 is bit 6. The
        ' matching number is added to a comma-separated list.
        Case Is = Chr(4), Chr(5)             'chkboxs are checked ON or OFF
          If chkOutput1.Checked = True Then
            intValue1 = intValue1 + 1
            strVariable = "1"
          End If
          If chkOutput2.Checked = True Then
            intValue1 = intValue1 + 2
            strVariable = strVariable & "," & "2"
          End If
          If chkOutput3.Checked = True Then
            intValue1 = intValue1 + 4
            strVariable = strVariable & "," & "3"
          End If
          If chkOutput4.Checked = True Then
            intValue1 = intValue1 + 8
            strVariable = strVariable & "," & "4"
          End If
          If chkOutput5.Checked = True Then
            intValue1 = intValue1 + 16
            strVariable = strVariable & "," & "5"
          End If
          If chkOutput6.Checked = True Then
            intValue1 = intValue1 + 32
            strVariable = strVariable & "," & "6"
          End If
          If chkOutput7.Checked = True Then
            intValue1 = intValue1 + 64
            strVariable = strVariable & "," & "7"
          End If

          If intValue1 = 0 Then
            MessageBox.Show("No 'Output' selected to turn 'ON/OFF'.", strTitle, _
            MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Exit Sub
          End If
          ' A leading comma appears whenever output 1 is unchecked. For example, outputs 2 and 5
          ' give ",2,5", which becomes "2,5", with mask 2 + 16 = 18.
          If strVariable.Substring(0, 1) = "," Then
            strVariable = strVariable.Substring(1)
          End If

          ' Pads the list to a 15-character field. For "2,5" this gives 12 spaces, and the mask
          ' byte follows the field.
          bytCLength = 15 - strVariable.Length

          Select Case strCfTypeCode
            Case Chr(4)                 'Turn ON Output(s)
              gstrCodeline = "OUTPUTS: ON:" & strVariable & Space(bytCLength) & _
              Chr(intValue1) & Space(3) & _
              gstrCodeline
              '32 bytes
            Case Chr(5)                 'Turn OFF Output(s)
              gstrCodeline = "OUTPUTS:OFF:" & strVariable & Space(bytCLength) & _
              Chr(intValue1) & Space(3) & _
              gstrCodeline
              '32 bytes
          End Select

        ' DELAY, CURRENT and RATIO all encode hsbTimeDelay.Value as two bytes. The label text
        ' gives the readable form.
        Case Is = Chr(15), Chr(24), Chr(25)         'delay?
          strHexTimeDelay = Hex(hsbTimeDelay.Value)
          strHexTimeDelay = strHexTimeDelay.PadLeft(4, "0")
          ' The value is split into two bytes. For example, 300 gives "012C", so bytCAddr = &H2C =
          ' 44 and bytCfType = 1. The line then writes the high byte before the low byte.
          bytCAddr = Val("&H" & strHexTimeDelay.Substring(2, 2)) 'back wards for machine
          bytCfType = Val("&H" & strHexTimeDelay.Substring(0, 2))
          'now make it empty if necessary
          If bytCfType = 0 Then bytCfType = 255

          Select Case strCfTypeCode
            Case Is = Chr(15)               'DELAY
              gstrCodeline = "DELAY:" & lblTimeDelay.Text & Space(17) & _
              Chr(bytCfType) & Chr(bytCAddr) & gstrCodeline       '25 bytes
            Case Is = Chr(24)               'TQ levels
              gstrCodeline = "CURRENT:" & lblTimeDelay.Text & Space(16) & _
              Chr(bytCfType) & Chr(bytCAddr) & gstrCodeline       '25 bytes
            Case Is = Chr(25)               'RATIO (group of drives)
              gstrCodeline = "RATIO:" & lblTimeDelay.Text & Space(17) & _
              Chr(bytCfType) & Chr(bytCAddr) & gstrCodeline       '25 bytes
          End Select
        Case Is = Chr(16), Chr(17), Chr(23), Chr(35), Chr(40)
          ' WAIT FOR (code 16) is the only code in this group that needs no segment number.
          If strCfTypeCode <> Chr(16) And txtJmpToSeg.Text = "" Then     'Get segment name
            MessageBox.Show("Segment number required.", strTitle, MessageBoxButtons.OK, _
            MessageBoxIcon.Asterisk)
            Exit Sub
          End If
          ' Input weights run in the opposite direction to outputs: input 1 is 128 (bit 7) and
          ' input 8 is 1 (bit 0).
          If chkInput1.Checked = True Then
            intValue1 = intValue1 + 128
            strVariable = "1"
          End If
          If chkInput2.Checked = True Then
            intValue1 = intValue1 + 64
            strVariable = strVariable & "," & "2"
          End If
          If chkInput3.Checked = True Then
            intValue1 = intValue1 + 32
            strVariable = strVariable & "," & "3"
          End If
          If chkInput4.Checked = True Then
            intValue1 = intValue1 + 16
            strVariable = strVariable & "," & "4"
          End If
          If chkInput5.Checked = True Then
            intValue1 = intValue1 + 8
            strVariable = strVariable & "," & "5"
          End If
          If chkInput6.Checked = True Then
            intValue1 = intValue1 + 4
            strVariable = strVariable & "," & "6"
          End If
          If chkInput7.Checked = True Then
            intValue1 = intValue1 + 2
            strVariable = strVariable & "," & "7"
            ' For code 40, input 7 replaces the whole text list with ",ILT" but keeps the bits
            ' already added for earlier inputs.
            If strCfTypeCode = Chr(40) Then         '(
              strVariable = ",ILT"
            End If
          End If
          If chkInput8.Checked = True Then
            intValue1 = intValue1 + 1
            ' For code 40, input 8 prefixes "FLT", so inputs 7 and 8 give "FLT,ILT" with mask 2 +
            ' 1 = 3.
            If strCfTypeCode = Chr(40) Then         '(
              strVariable = "FLT" & strVariable
            Else
              strVariable = strVariable & "," & "8"
            End If
          End If

          If intValue1 = 0 Then
            MessageBox.Show("No 'Input' selected.", strTitle, _
            MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Exit Sub
          End If
          If strVariable.Substring(0, 1) = "," Then
            strVariable = strVariable.Substring(1)
          End If
          ' The longest list, "1,2,3,4,5,6,7,8", is exactly 15 characters, which leaves zero
          ' padding.
          bytCLength = 15 - strVariable.Length

          Select Case strCfTypeCode
            ' Code 40 builds the same JMP TO text as code 17. The two lines differ only in the
            ' ILT/FLT labels and in the trailing code character.
            Case Chr(17), Chr(40)             'Jump TO Segment
              gstrCodeline = "JMP TO:" & txtJmpToSeg.Text & ":ON:" & _
              strVariable & Space(bytCLength) & Chr(intValue1) & Space(1) _
              & gstrCodeline      '32 bytes

            Case Chr(23)             'GOTO segment number
              gstrCodeline = "GO  TO:" & txtJmpToSeg.Text & ":ON:" & _
              strVariable & Space(bytCLength) & Chr(intValue1) & Space(1) _
              & gstrCodeline      '32 bytes

            Case Chr(16)        'WAIT FOR
              gstrCodeline = "WAIT" & Space(6) & "FOR:" & strVariable & _
              Space(bytCLength) & Chr(intValue1) & Space(1) & gstrCodeline      '32 bytes
            Case Chr(35)             'TEACH segment if possible
              ' TEACH places an extra space before the mask byte. The mask therefore sits one
              ' column later than in JMP TO, GO TO and WAIT FOR.
              gstrCodeline = "TEACH:" & txtJmpToSeg.Text & ":ON:" & _
              strVariable & Space(bytCLength) & Space(1) & Chr(intValue1) _
              & Space(1) & gstrCodeline      '32 bytes
          End Select
        Case Is = Chr(18)             'ON integer GOTO
          If txtDoSegment.Text = "" Then           'Get segment name
            MessageBox.Show("Segment number required.", strTitle, MessageBoxButtons.OK, _
            MessageBoxIcon.Asterisk)
            Exit Sub
          End If
          ' Only txtDoSegment is checked. txtLoopTimes and lblGotoDelay are copied as they stand,
          ' even when empty.
          gstrCodeline = "ONI:" & txtLoopTimes.Text & ":GOTO:" & _
          txtDoSegment.Text & ":DELAY:" & lblGotoDelay.Text & _
            gstrCodeline      '32 bytes
        Case Is = Chr(30), Chr(33), Chr(34)   'ON Pos Count GOTO or RESET MCR 

          ' The last character of gstrCodeline equals strCfTypeCode here, so only RESET (code 30)
          ' can proceed without a segment.
          If txtCntrSegment.Text = "" And Not (gstrCodeline.Substring(gstrCodeline.Length - 1) _
          = Chr(30)) Then     'Get segment name
            MessageBox.Show("Segment number required.", strTitle, MessageBoxButtons.OK, _
            MessageBoxIcon.Asterisk)
            Exit Sub
          End If

          Select Case strCfTypeCode
            Case Is = Chr(30)           'RESET MRC count
              ' RESET uses only the position count; the segment and counter fields are ignored.
              gstrCodeline = "RESET MRC:" & txtPosCount.Text & ":" & _
              Space(10) & gstrCodeline    '32 bytes
            Case Is = Chr(33)           'ON MRC = nnnn GOTO segment name
              gstrCodeline = "ON MC:" & txtPosCount.Text & ":" & _
              "GOTO:" & txtCntrSegment.Text & ":CTR:" & nudCounters.Text & _
              gstrCodeline    '32 bytes
            Case Is = Chr(34)           'ON MRE = nnnn GOTO segment name
              gstrCodeline = "ON AP:" & txtPosCount.Text & ":" & _
              "GOTO:" & txtCntrSegment.Text & ":CTR:" & nudCounters.Text & _
              gstrCodeline    '32 bytes
          End Select

        Case Is = Chr(41), Chr(42), Chr(43), Chr(44)  ' ),*,+,,
          'Set Servo Drive - Proportional Gain
          strWordValue = (nudSetCommand.Value).ToString
          Select Case strCfTypeCode
            Case Is = Chr(41)                           ')
              strWordValue = strWordValue.PadLeft(2, "0")
              gstrCodeline = "MTR POLES:" & strWordValue & _
                Space(19) & gstrCodeline
            Case Is = Chr(42)                           '*
              strWordValue = strWordValue.PadLeft(3, "0")
              gstrCodeline = "PGAIN:" & strWordValue & Space(22) & _
              gstrCodeline
            Case Is = Chr(43)                           '+
              strWordValue = strWordValue.PadLeft(3, "0")
              gstrCodeline = "IGAIN:" & strWordValue & Space(22) & _
              gstrCodeline
            Case Is = Chr(44)                           ',
              strWordValue = strWordValue.PadLeft(3, "0")
              gstrCodeline = "DGAIN:" & strWordValue & Space(22) & _
              gstrCodeline
          End Select

        Case Is = Chr(45)                                '-  torque mode
          ' The mode byte is 128, with bit 0 set (129) when ramping is selected. It is placed just
          ' before the tail.
          intValue1 = 128         'ENABLE/DISABLE Torque Command Mode
          If optRamp.Checked = True Then  'Ramp YES
            intValue1 = 129
          End If
          ' The format gives five digits, e.g. 250 becomes "00250". The velocity and torque lines
          ' share this layout.
          strValue1 = (nudSegVelocity.Value).ToString("00000")

          gstrCodeline = "TRQ:ENABLE:" & strValue1 & Space(14) & Chr(intValue1) _
          & gstrCodeline '32 bytes

        Case Is = Chr(47)                                '/  velocity mode
          intValue1 = 128         'ENABLE/DISABLE Velocity Command Mode
          If optRamp.Checked = True Then  'Ramp YES
            intValue1 = 129
          End If
          strValue1 = (nudSegVelocity.Value).ToString("00000")

          gstrCodeline = "VEL:ENABLE:" & strValue1 & Space(14) & Chr(intValue1) _
          & gstrCodeline '32 bytes

        Case Is = Chr(49)    '1
          ' The AC and DC label texts are copied unformatted, so their lengths set the line's
          ' length.
          strField1 = lblSegAcValue.Text
          strField2 = lblSegDcValue.Text
          gstrCodeline = "SET:AC:" & strField1 & ":DC:" & strField2 & Space(10) & gstrCodeline '32 bytes

        Case Is = Chr(50)                 '2 add the batch ID to codeline and move new number to gui
          ' Non-numeric text makes CLng throw. The empty Catch then exits, leaving gstrCodeline as
          ' the two-character tail.
          lngValue1 = CLng(txtBatch.Text)
          ' A value at or above 2^32 - 1, or below 0, is rejected, and gstrCodeline is cleared so
          ' the caller receives an empty line.
          If lngValue1 >= 4294967295 Or lngValue1 < 0 Then
            MessageBox.Show("Batch cannot exceed 4,294,967,295", "Invalad Batch", _
            MessageBoxButtons.OK)
            gstrCodeline = ""
            Exit Sub
          End If

          ' Zero-pads to ten digits, e.g. 42 becomes "0000000042". Any accepted value fits,
          ' because the check above limits it to ten digits.
          strValue1 = lngValue1.ToString("0000000000") 'Convert to a 10 digit string

          gstrCodeline = "BATCH: " & strValue1 & Space(14) & gstrCodeline '32 bytes

      End Select
    Catch ex As Exception
    End Try
  End Sub

End Class
