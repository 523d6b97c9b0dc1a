Partial Public Class fclsFormMain
    Inherits System.Windows.Forms.Form

    Private Sub lstProgram_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstProgram.DoubleClick
    'DESCRIPTION:   Display the highlighted command in the edit line
    '               allowing the user to modify it
    '
    'ARGUMENTS:     none
    'RETURNS:       nothing

        Dim strDisplayCommand As String
        Dim bytBitByte As Byte
        Dim intSegmentAddress As Integer
        Dim sngSegDelay As Single
        Dim bytEndOfLoop As Byte
        Dim bytStartOfLoop As Byte
        Dim bytBitStep As Byte
        Dim bytCharPos As Byte
        Dim bytByte1 As Byte
        Dim bytByte2 As Byte
        Dim sngThreshold As Single
        Dim dblValue As Double

        ' With no line selected there is nothing to display.
        If lstProgram.SelectedIndex = -1 Then Exit Sub
        strDisplayCommand = lstProgram.Items(lstProgram.SelectedIndex).ToString

        ' Each program line is a fixed-width string whose command code sits at position 36.
        ' Substring(36) takes everything from there to the end, so it matches a case only when the
        ' line is exactly 37 characters long. A code not listed below leaves the editor unchanged.
        Select Case strDisplayCommand.Substring(36)
            Case Chr(1) To Chr(3), Chr(14), Chr(31) 'Single axis move commands
            Select Case strDisplayCommand.Substring(36)
                Case Chr(1)
                    ' gbytCommandIndex maps a command code to that command's position in
                    ' lstCommand, so the list order can differ from the code values.
                    lstCommand.SelectedIndex = gbytCommandIndex(1) 'Move Relative
                Case Chr(2)
                    lstCommand.SelectedIndex = gbytCommandIndex(2) 'Move Constant Velocity
                Case Chr(3)
                    lstCommand.SelectedIndex = gbytCommandIndex(3) 'Move Absolute
                Case Chr(14)
                    lstCommand.SelectedIndex = gbytCommandIndex(14) 'Move Registration
                Case Chr(31)
                    lstCommand.SelectedIndex = gbytCommandIndex(31) 'Move Encoder
            End Select

            'Extract the necessary data from the listbox selection and select the
            'appropriate buttons on the interface based on the selected program
            'line.
            Select Case strDisplayCommand.Substring(36)
                Case Chr(1) To Chr(3)
                    With txtMoveLength
                        .Text = strDisplayCommand.Substring(9, 11)
                        .Visible = True
                    End With
                    ' The flag byte at position 34 drives three options through the BitSet string.
                    ' Position 7 selects wait or immediate sequencing, and position 6 selects
                    ' programmed speed or frequency.
                    bytBitByte = Asc(strDisplayCommand.Substring(34, 1))
                    If BitSet(bytBitByte).Substring(7) = "1" Then
                        optSeqWait.Checked = True
                    Else
                        optSeqImmed.Checked = True
                    End If

                    If BitSet(bytBitByte).Substring(6, 1) = "1" Then
                        optSpdProg.Checked = True
                    Else
                        optSpdFreq.Checked = True
                    End If
                    chkRegistration.Visible = True
                    ' This flag is inverted: a "1" clears the registration box and a "0" checks
                    ' it.
                    If BitSet(bytBitByte).Substring(5, 1) = "1" Then
                        chkRegistration.Checked = False
                    Else
                        chkRegistration.Checked = True
                    End If
                Case Chr(14)
                    txtMoveLength.Text = strDisplayCommand.Substring(9, 11)
                    ' Codes 14 and 31 hide the sequence group and direction buttons, but the sign
                    ' at position 8 is still read below, so the hidden buttons hold the direction.
                    gpbSequence.Visible = False
                    optMoveMinus.Visible = False
                    optMovePlus.Visible = False
                Case Chr(31)
                    txtMoveLength.Text = strDisplayCommand.Substring(9, 11)
                    gpbSequence.Visible = False
                    optMoveMinus.Visible = False
                    optMovePlus.Visible = False
            End Select
            If strDisplayCommand.Substring(8, 1) = "+" Then
                optMovePlus.Checked = True
            Else
                optMoveMinus.Checked = True
            End If
            ' Only codes 1 to 3 carry speed and acceleration fields. Both slider assignments throw
            ' if the parsed value falls outside the slider's Minimum to Maximum.
            If strDisplayCommand.Substring(36) <> Chr(14) And strDisplayCommand.Substring(36) <> Chr(31) Then
                hsbSpeed.Value = CInt(Val(strDisplayCommand.Substring(21, 5)))
                ' Acceleration is stored with two decimals, and the slider holds it times 100. For
                ' example, "01.50" gives 150. CInt rounds a half to the nearest even number.
                hsbAccel.Value = CInt(Val(strDisplayCommand.Substring(27, 5)) * 100)
            End If
            Case Chr(12) 'Goto Segment Command
            'Extract the necessary data from the listbox selection and select the
            'appropriate buttons on the interface based on the selected program
            'line.
            If strDisplayCommand.Substring(36) = Chr(12) Then lstCommand.SelectedIndex = gbytCommandIndex(12) 'Goto Segment
            txtCallSegment.Text = strDisplayCommand.Substring(10, 3)
            Case Chr(19) To Chr(22), Chr(26) To Chr(29), Chr(36) To Chr(39), _
            Chr(46), Chr(48), Chr(128), Chr(255) 'All other commands with strings
            Select Case strDisplayCommand.Substring(36)
                Case Chr(19)
                    lstCommand.SelectedIndex = gbytCommandIndex(19) 'No event
                Case Chr(20)
                    lstCommand.SelectedIndex = gbytCommandIndex(20) 'Begin loop
                Case Chr(21)
                    lstCommand.SelectedIndex = gbytCommandIndex(21) 'End loop
                Case Chr(22)
                    lstCommand.SelectedIndex = gbytCommandIndex(22) 'Stop program execution
                Case Chr(26)
                    lstCommand.SelectedIndex = gbytCommandIndex(26) 'External trigger to start
                Case Chr(27)
                    lstCommand.SelectedIndex = gbytCommandIndex(27) 'External trigger to resume
                Case Chr(28)
                    lstCommand.SelectedIndex = gbytCommandIndex(28) 'External trigger to halt
                Case Chr(29)
                    lstCommand.SelectedIndex = gbytCommandIndex(29) 'External trigger to abort
                Case Chr(36)
                    lstCommand.SelectedIndex = gbytCommandIndex(36) 'Goto if input
                Case Chr(37)
                    lstCommand.SelectedIndex = gbytCommandIndex(37) 'Goto if not input
                Case Chr(38)
                    lstCommand.SelectedIndex = gbytCommandIndex(38) 'Goto if highlimit
                Case Chr(39)
                    lstCommand.SelectedIndex = gbytCommandIndex(39) 'Goto if lowlimit
                Case Chr(46)
                    lstCommand.SelectedIndex = gbytCommandIndex(46) 'Hardstart
                Case Chr(48)
                    lstCommand.SelectedIndex = gbytCommandIndex(48) 'Halt program
                Case Chr(128)
                    lstCommand.SelectedIndex = gbytCommandIndex(128) '"No event"
                Case Chr(255)
                    lstCommand.SelectedIndex = gbytCommandIndex(255) '"No command"
            End Select
            Case Chr(13) 'Outer loop command
            'Extract the necessary data from the listbox selection and select the 
            'appropriate buttons on the interface based on the selected program 
            'line.
            lstCommand.SelectedIndex = gbytCommandIndex(13) 'Outer loop segment
            txtDoSegment.Text = strDisplayCommand.Substring(11, 3)
            txtLoopTimes.Text = strDisplayCommand.Substring(20, 3)
            Case Chr(4), Chr(5) 'Set output port commands
            'Extract the necessary data from the listbox selection and select the 
            'appropriate buttons on the interface based on the selected program 
            'line.
            Select Case strDisplayCommand.Substring(36)
                Case Chr(4)
                    lstCommand.SelectedIndex = gbytCommandIndex(4)  'Reset all outputs
                Case Chr(5)
                    lstCommand.SelectedIndex = gbytCommandIndex(5) 'Set specified outputs
            End Select
            ' All boxes are cleared first so that outputs not listed on this line end up
            ' unchecked.
            chkOutput1.Checked = False
            chkOutput2.Checked = False
            chkOutput3.Checked = False
            chkOutput4.Checked = False
            chkOutput5.Checked = False
            chkOutput6.Checked = False
            chkOutput7.Checked = False
            ' Output numbers are single digits in every second column, from 16 to 28, which gives
            ' seven slots. The loop stops at the first column that is not 1 to 7, so the listed
            ' outputs must be packed from column 16 with no gaps.
            For bytCharPos = 16 To 28 Step 2
                Select Case strDisplayCommand.Substring(bytCharPos, 1)
                    Case "1"
                        chkOutput1.Checked = True
                    Case "2"
                        chkOutput2.Checked = True
                    Case "3"
                        chkOutput3.Checked = True
                    Case "4"
                        chkOutput4.Checked = True
                    Case "5"
                        chkOutput5.Checked = True
                    Case "6"
                        chkOutput6.Checked = True
                    Case "7"
                        chkOutput7.Checked = True
                    Case Else
                        Exit For
                End Select
            Next
            Case Chr(15), Chr(24), Chr(25) 'Set time delay and bridge time
            'Extract the necessary data from the listbox selection
            bytByte1 = Asc(strDisplayCommand.Substring(34, 1))
            bytByte2 = Asc(strDisplayCommand.Substring(33, 1))
            ' A high byte of 255 is read as 0. For example, 255 and 44 give 44, while 1 and 244
            ' give 1 * 256 + 244 = 500. The result ranges from 0 to 65279.
            If bytByte2 = 255 Then bytByte2 = 0 'change ff to 00
            intSegmentAddress = bytByte2 * 256 + bytByte1
            Select Case strDisplayCommand.Substring(36)
            'This is to filter the multi-axis command
            'so the value of the command field is extracted correctly
                Case Chr(15) 'Set time delay in msec
                    lstCommand.SelectedIndex = gbytCommandIndex(15)
                    ' Setting the slider raises hsbTimeDelay_ValueChanged, which rewrites
                    ' lblTimeDelay and clears gblnSaved. The explicit label write that follows
                    ' runs afterwards, so its text is what the user sees.
                    hsbTimeDelay.Value = intSegmentAddress
                    ' A raw value of 500 shows as 00.500.
                    sngSegDelay = intSegmentAddress / 1000
                    lblTimeDelay.Text = sngSegDelay.ToString("00.000")
                Case Chr(24) 'Set current, time delay based on % of current range
                    lstCommand.SelectedIndex = gbytCommandIndex(24)
                    ' The first checked range option wins. If none is checked, sngThreshold stays
                    ' 0 and the displayed value is 0.
                    Select Case True
                        Case optRange5.Checked
                            sngThreshold = gsngScaleFactor5
                        Case optRange8.Checked
                            sngThreshold = gsngScaleFactor8
                        Case optRange15.Checked
                            sngThreshold = gsngScaleFactor15
                        Case optRange20.Checked
                            sngThreshold = gsngScaleFactor20
                        Case optRange35.Checked
                            sngThreshold = gsngScaleFactor35
                    End Select
                    hsbTimeDelay.Value = intSegmentAddress
                    ' The raw value is a percentage of the selected range's scale factor. For
                    ' example, a factor of 5 with a raw value of 40 gives 5 * 40 / 100 = 2.00.
                    sngSegDelay = sngThreshold * intSegmentAddress / 100
                    lblTimeDelay.Text = sngSegDelay.ToString("00.00")
                Case Chr(25) 'Set time delay in seconds
                    lstCommand.SelectedIndex = gbytCommandIndex(25)
                    hsbTimeDelay.Value = intSegmentAddress
                    ' Code 25 uses the same division by 1000 as code 15.
                    sngSegDelay = intSegmentAddress / 1000
                    lblTimeDelay.Text = sngSegDelay.ToString("00.000")
            End Select
            Case Chr(16), Chr(17), Chr(23), Chr(35), Chr(40) 'Multi-axis move comands
            ' Most multi-axis codes list input digits in every second column, from 18 to 32, which
            ' gives eight slots. Code 35 shifts this one column left, to 17 to 31. Code 40 instead
            ' stores three-letter tags at columns 18 and 22.
            bytBitStep = 2
            Select Case strDisplayCommand.Substring(36)
            'This is to filter the multi-axis command
            'so the value of the command field is extracted correctly
                Case Chr(16)
                    lstCommand.SelectedIndex = gbytCommandIndex(16)
                    bytStartOfLoop = 18
                    bytEndOfLoop = 32
                Case Chr(17)
                    lstCommand.SelectedIndex = gbytCommandIndex(17)
                    bytStartOfLoop = 18
                    bytEndOfLoop = 32
                Case Chr(23)
                    lstCommand.SelectedIndex = gbytCommandIndex(23)
                    bytStartOfLoop = 18
                    bytEndOfLoop = 32
                Case Chr(35) 'Multi-axis registration
                    lstCommand.SelectedIndex = gbytCommandIndex(35)
                    bytStartOfLoop = 17
                    bytEndOfLoop = 31
                Case Chr(40) 'Goto if input channel 7 or 8 is in limit
                    lstCommand.SelectedIndex = gbytCommandIndex(40)
                    bytStartOfLoop = 18
                    bytEndOfLoop = 22
                    bytBitStep = 4
            End Select
            ' All inputs are cleared before parsing so that inputs missing from the line end up
            ' unchecked.
            chkInput1.Checked = False
            chkInput2.Checked = False
            chkInput3.Checked = False
            chkInput4.Checked = False
            chkInput5.Checked = False
            chkInput6.Checked = False
            chkInput7.Checked = False
            chkInput8.Checked = False
            For bytCharPos = bytStartOfLoop To bytEndOfLoop Step bytBitStep
                'Extract the necessary data from the listbox selection and select the
                'appropriate buttons on the interface based on the selected program
                'line.
                If strDisplayCommand.Substring(36) <> Chr(40) Then 'Not "Goto if Input 7 or 8 is in limit command"
                    Select Case strDisplayCommand.Substring(bytCharPos, 1)
                        Case "1"
                            chkInput1.Checked = True
                        Case "2"
                            chkInput2.Checked = True
                        Case "3"
                            chkInput3.Checked = True
                        Case "4"
                            chkInput4.Checked = True
                        Case "5"
                            chkInput5.Checked = True
                        Case "6"
                            chkInput6.Checked = True
                        Case "7"
                            chkInput7.Checked = True
                        Case "8"
                            chkInput8.Checked = True
                        Case Else
                            ' Parsing stops at the first column that is not a digit from 1 to 8,
                            ' so the input list must have no gaps.
                            Exit For
                    End Select
                Else
                    ' In code 40, ILT stands for input 7 and FLT for input 8. Any other text ends
                    ' the scan.
                    Select Case strDisplayCommand.Substring(bytCharPos, 3)
                        Case "ILT"
                            chkInput7.Checked = True
                        Case "FLT"
                            chkInput8.Checked = True
                        Case Else
                            Exit For
                    End Select
                End If
            Next
            ' The jump segment starts at column 11 for codes 17, 23 and 40, and at column 10 for
            ' code 35. Code 16 carries no jump segment, so txtJmpToSeg keeps its previous text.
            Select Case strDisplayCommand.Substring(36) 'Goto if input xx is in limit
                Case Chr(17), Chr(40)
                    txtJmpToSeg.Text = strDisplayCommand.Substring(11, 3)
                Case Chr(23)
                    txtJmpToSeg.Text = strDisplayCommand.Substring(11, 3)
                Case Chr(35)
                    txtJmpToSeg.Text = strDisplayCommand.Substring(10, 3)
            End Select
            Case Chr(18) 'Current move command
            'Extract the necessary data from the listbox selection and select the
            'appropriate buttons on the interface based on the selected program 
            'line.
            lstCommand.SelectedIndex = gbytCommandIndex(18)
            Select Case True
                Case optRange5.Checked
                    sngThreshold = gsngScaleFactor5
                Case optRange8.Checked
                    sngThreshold = gsngScaleFactor8
                Case optRange15.Checked
                    sngThreshold = gsngScaleFactor15
                Case optRange20.Checked
                    sngThreshold = gsngScaleFactor20
                Case optRange35.Checked
                    sngThreshold = gsngScaleFactor35
            End Select
            ' The current move reuses txtDoSegment and txtLoopTimes. Here they hold the target
            ' segment at column 19 and the current threshold at column 8.
            txtDoSegment.Text = strDisplayCommand.Substring(19, 3)
            txtLoopTimes.Text = strDisplayCommand.Substring(8, 5)
            dblValue = Val(txtLoopTimes.Text)
            ' This is the inverse of hsbCurrThreshold_ValueChanged. For example, a threshold of
            ' 2.00 with a factor of 5 gives 2 / 5 * 100 = 40. If the value changes, the handler
            ' reformats txtLoopTimes as "00.00" and clears gblnSaved.
            hsbCurrThreshold.Value = CInt(dblValue / sngThreshold * 100)
            lblGotoDelay.Text = strDisplayCommand.Substring(29, 6)
            dblValue = Val(lblGotoDelay.Text)
            ' The delay is read in seconds, and the slider holds milliseconds. For example,
            ' "01.250" gives 1250. The handler then rewrites the label as "00.000".
            hsbGotoDelay.Value = CInt(dblValue * 1000)
        Case Chr(30) 'Set position to constant value
            'Extract the necessary data from the listbox selection and select the
            'appropriate buttons on the interface based on the selected program 
            'line.
            lstCommand.SelectedIndex = gbytCommandIndex(30)
            txtPosCount.Text = strDisplayCommand.Substring(14, 10)
        Case Chr(33), Chr(34) 'Goto if position is greater than, or equal to constant
            'Extract the necessary data from the listbox selection and select the
            'appropriate buttons on the interface based on the selected program 
            'line.
            Select Case strDisplayCommand.Substring(36)
                Case Chr(33) 'Goto if position is greater than
                    lstCommand.SelectedIndex = gbytCommandIndex(33)
                Case Chr(34) 'Goto if position is greater than or equal to
                    lstCommand.SelectedIndex = gbytCommandIndex(34)
            End Select
            txtPosCount.Text = strDisplayCommand.Substring(10, 10)
            txtCntrSegment.Text = strDisplayCommand.Substring(26, 3)
            ' The counter number is a single digit at column 34.
            nudCounters.Value = CInt(Val(strDisplayCommand.Substring(34, 1)))
        Case Chr(41) To Chr(44) 'Set RS232, set MODBUS, set command parameter, set encoder
            'Extract the necessary data from the listbox selection and select the
            'appropriate buttons on the interface based on the selected program 
            'line.
            Select Case strDisplayCommand.Substring(36)
                Case Chr(41) 'Set RS232 command
                    lstCommand.SelectedIndex = gbytCommandIndex(41)
                    nudSetCommand.Value = CInt(Val(strDisplayCommand.Substring(14, 2)))
                Case Chr(42) 'Set MODBUS command
                    lstCommand.SelectedIndex = gbytCommandIndex(42)
                    nudSetCommand.Value = CInt(Val(strDisplayCommand.Substring(10, 3)))
                Case Chr(43) 'Set command parameter
                    lstCommand.SelectedIndex = gbytCommandIndex(43)
                    nudSetCommand.Value = CInt(Val(strDisplayCommand.Substring(10, 3)))
                Case Chr(44) 'Set current segment as encoder home position
                    lstCommand.SelectedIndex = gbytCommandIndex(44)
                    nudSetCommand.Value = CInt(Val(strDisplayCommand.Substring(10, 3)))
            End Select
        Case Chr(45), Chr(47) 'Linear move command
           'Extract the necessary data from the listbox selection and select the
           'appropriate buttons on the interface based on the selected program 
           'line.
            Select Case strDisplayCommand.Substring(36)
                Case Chr(45) 'Linear relative move
                    lstCommand.SelectedIndex = gbytCommandIndex(45)
                Case Chr(47) 'Linear absolute move
                    lstCommand.SelectedIndex = gbytCommandIndex(47)
            End Select
            ' Character 129 at column 34 selects ramp. Any other value selects coast.
            If strDisplayCommand.Substring(34, 1) = Chr(129) Then
                optRamp.Checked = True
            Else
                optCoast.Checked = True
            End If
            ' The value must lie within the control's Minimum to Maximum, otherwise the assignment
            ' throws.
            nudSegVelocity.Value = Val(strDisplayCommand.Substring(15, 5))
        Case Chr(49) 'Set dynamic acceleration and deceleration parameters
            'Extract the necessary data from the listbox selection and select 
            'the appropriate buttons on the interface based on the selected 
            'program line.
            lstCommand.SelectedIndex = gbytCommandIndex(49)
            ' Acceleration and deceleration are stored with two decimals. For example, "02.25"
            ' gives a slider value of 225.
            hsbSegAccel.Value = CInt(Val(strDisplayCommand.Substring(11, 5)) * 100)
            hsbSegDecel.Value = CInt(Val(strDisplayCommand.Substring(20, 5)) * 100)
            Case Chr(50) 'Batchnum
            'Extract the necessary data from the listbox selection and select the 
            'appropriate buttons on the interface based on the selected program 
            'line.            
            lstCommand.SelectedIndex = gbytCommandIndex(50)
            txtBatch.Text = strDisplayCommand.Substring(11, 10)
        End Select
    End Sub

    Private Sub hsbCurrThreshold_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hsbCurrThreshold.ValueChanged
    'DESCRIPTION:   Update the threshold text box with new scroll bar value
    '               based on selected current threshold range from option buttons
    '
    'ARGUMENTS:     none
    'RETURNS:       nothing

        Dim sngThreshold As Single
        Dim intScrollStep As Integer

        intScrollStep = hsbCurrThreshold.Value

        ' The first checked range option supplies the scale factor. If no option is checked, the
        ' factor stays 0.
        Select Case True
            Case optRange5.Checked
                sngThreshold = gsngScaleFactor5
            Case optRange8.Checked
                sngThreshold = gsngScaleFactor8
            Case optRange15.Checked
                sngThreshold = gsngScaleFactor15
            Case optRange20.Checked
                sngThreshold = gsngScaleFactor20
            Case optRange35.Checked
                sngThreshold = gsngScaleFactor35
        End Select

        ' The slider position is a percentage of the scale factor. For example, a factor of 8 at
        ' position 25 gives 8 * 25 / 100 = 2.00, which is shown as "02.00".
        sngThreshold = (sngThreshold * intScrollStep) / 100
        txtLoopTimes.Text = sngThreshold.ToString("00.00")
        ' Any move of this slider, including one set in code while a line is loading, marks the
        ' program as unsaved.
        gblnSaved = False

    End Sub

    Private Sub hsbGotoDelay_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hsbGotoDelay.ValueChanged
    'DESCRIPTION:   Update the goto delay text box with new scroll bar value
    '
    'ARGUMENTS:     none
    'RETURNS:       nothing

        Dim intScrollStep As Integer
        Dim sngDelay As Single

        intScrollStep = hsbGotoDelay.Value

        ' The slider holds milliseconds. For example, 1500 is shown as "01.500".
        sngDelay = intScrollStep / 1000
        lblGotoDelay.Text = sngDelay.ToString("00.000")

        gblnSaved = False
    End Sub

    Private Sub hsbTimeDelay_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hsbTimeDelay.ValueChanged
        'DESCRIPTION:    Update the time delay text box with new scroll bar value
        '               based on selected current threshold range from option buttons
        '
        'ARGUMENTS:     none
        'RETURNS:       nothing

        Dim intScrollStep As Integer
        Dim sngDelay As Single
        Dim sngThreshold As Single

        intScrollStep = hsbTimeDelay.Value

        ' The branch depends on the group box caption matching "Set current" exactly. Any other
        ' caption treats the slider as a delay in milliseconds.
        If gpbTimeDelay.Text = "Set current" Then
            Select Case True
                Case optRange5.Checked
                    sngThreshold = gsngScaleFactor5
                Case optRange8.Checked
                    sngThreshold = gsngScaleFactor8
                Case optRange15.Checked
                    sngThreshold = gsngScaleFactor15
                Case optRange20.Checked
                    sngThreshold = gsngScaleFactor20
                Case optRange35.Checked
                    sngThreshold = gsngScaleFactor35
            End Select
            ' This uses the same percentage-of-range conversion as hsbCurrThreshold_ValueChanged,
            ' with the result shown to two decimals.
            sngThreshold = sngThreshold * intScrollStep / 100
            lblTimeDelay.Text = sngThreshold.ToString("00.00")
        Else
            sngDelay = intScrollStep / 1000
            lblTimeDelay.Text = sngDelay.ToString("00.000")
        End If
        gblnSaved = False
    End Sub

    Private Sub chkEnableOTLimit_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEnableOTLimit.CheckedChanged
        'Save program if over temperature limit has been changed
        gblnSaved = False
    End Sub
    
    Private Sub chkEnableJog_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEnableJog.CheckedChanged
        'Save program if jog has been changed
        gblnSaved = False
    End Sub

    Private Sub chkResetSequence_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkResetSequence.CheckedChanged
    'Save program if reset sequence has been changed
    gblnSaved = False
    End Sub

    Private Sub chkIgnoreOSC_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkIgnoreOSC.CheckedChanged
    'Save program if ignore OSC has been changed
    gblnSaved = False
    End Sub

End Class
