Imports System.Drawing.Printing
Imports System.Text

Partial Public Class fclsFormMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds one hex text entry per cmbMotor item, in the same order.
    ''' </summary>
    Public strMotorPoles() As String
    Public strMotorCommutation() As String

    'Menu item control

    '-- PrintPage event for the docPrinter control.
    Private Sub docPrinter_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles docPrinter.PrintPage

        ' Static locals keep their values between PrintPage calls, which is how one handler steps
        ' through several pages. They also survive from one print job to the next, so
        ' blnFirstPrint must be True before each job starts.
        Static intPage As Integer = 1
        Dim lngIndex1 As Integer                'loop counter
        Dim blnEndOfProg As Boolean             'end of program marker
        Dim p_strNewLine As String              'new line char.
        Dim p_strPrintLine0 As String           'one line of printed data
        Dim p_fntPrintFont As Font              'Font to use for printing
        Dim p_strPrintData As String            'all the data to print
        Static intLinesPerPage As Integer = 1   'Lines printed per page
        Dim strProgLine As String               'Current program line to print
        Static intStartCR As Integer = 0        'Start line
        Dim strTemp(24) As String               'strings to format return values

        p_fntPrintFont = New Font("Courier New", 10, FontStyle.Regular) 'Fixed font for dump to printer
        p_strPrintData = ""
        p_strPrintLine0 = ""
        p_strNewLine = Chr(13) & Chr(10)        'Vbcrlf used for screen display only

        blnEndOfProg = True

        'Set to first page and line
        If blnFirstPrint = True Then
            intPage = 1
            intLinesPerPage = 1
            intStartCR = 0
            blnFirstPrint = False
        End If

        'Find end of program
        strProgLine = lstProgram.Items(0).ToString              'All headers are the same, so just take the first one

        ' Items 0 to 998 must all exist and each must be at least 36 characters long, or this
        ' throws. The ElseIf is reached only when all 999 lines hold Chr(238) from column 36 on,
        ' and then item 0 is overwritten with an END line.
        For lngIndex1 = 0 To 998
            If lstProgram.Items(lngIndex1).ToString.Substring(36) <> Chr(238) Then
                blnEndOfProg = False
                Exit For
            ElseIf lngIndex1 = 998 Then                  'If the 999th line is not an END command, then add one as the end of program
                ' The built line is 4 + 15 + 16 + 1 = 36 characters long, so Chr(255) falls at
                ' index 36. That is the same position the listing loop tests when deciding where
                ' to stop.
                lstProgram.Items(0) = strProgLine.Substring(0, 4) & "END OF PROGRAM:" & Space(16) & ":" & Chr(255)
                Exit For
            End If
        Next

        'Format strings to display motor / feedback, tuning values
        Select Case True
            ' Select Case True takes the first checked option. If none is checked, the string
            ' stays Nothing and prints as empty.
            Case optPlusCCW.Checked
                strTemp(0) = "CCW with plus reference."
            Case optPlusCW.Checked
                strTemp(0) = "CW with plus reference."
        End Select

        Select Case True
            Case optResolver.Checked
                strTemp(1) = "Resolver"
                strTemp(2) = "(DNA)"
            Case optEncoder.Checked
                strTemp(1) = "Encoder"
                ' With the encoder selected, cboPulses must have a selection, or this throws.
                strTemp(2) = cboPulses.SelectedItem.ToString
        End Select

        Select Case True
            Case optRange5.Checked
                strTemp(3) = "SLIM - 05"
            Case optRange8.Checked
                strTemp(3) = "SLIM - 08"
            Case optRange15.Checked
                strTemp(3) = "SLIM - 15"
            Case optRange20.Checked
                strTemp(3) = "SLIM - 20"
            Case optRange35.Checked
                strTemp(3) = "SLIM - 35"
        End Select

        Select Case True
            Case optIFoldback.Checked
                strTemp(4) = "Foldback after 1 sec."
            Case optIFault.Checked
                strTemp(4) = "Fault after 1 sec."
        End Select

        Select Case True
            Case chk4xGain.Checked
                strTemp(5) = "Gain settings multiplied x4"
            Case Else
                strTemp(5) = "Gain settings not multiplied x4"
        End Select

        ' Text past the first 15 characters of lblJogRatePlus is appended as the units to both jog
        ' speeds. The label must be at least 15 characters long, or this throws.
        strTemp(6) = lblJogPlus.Text & lblJogRatePlus.Text.Substring(15)
        strTemp(7) = lblJogAccPlus.Text & " sec."
        strTemp(8) = lblJogMinus.Text & lblJogRatePlus.Text.Substring(15)
        strTemp(9) = lblJogAccMinus.Text & " sec."

        Select Case True
            Case optHour.Checked
                strTemp(10) = "hours"
            Case optMinute.Checked
                strTemp(10) = "minutes"
            Case optSecond.Checked
                strTemp(10) = "seconds"
        End Select

        Select Case True
            Case chkHighInertia.Checked
                strTemp(11) = "Enabled"
            Case Else
                strTemp(11) = "Disabled"
        End Select

        ' Offset and dead band default to "(DNA)" here; only velocity mode replaces them below.
        strTemp(23) = "(DNA)"       'Offset not used in tuning page
        strTemp(24) = "(DNA)"       'DeadBand not used in tuning page

        Select Case True
            Case optVelocity.Checked
                strTemp(12) = "Velocity"
                strTemp(13) = lblVelSpeed.Text
                strTemp(14) = lblVelAccel.Text
                strTemp(15) = lblVelDecel.Text
                strTemp(16) = "(DNA)"       'Ratio not used in velocity mode
                strTemp(23) = lblOffset.Text
                strTemp(24) = lblDeadBand.Text
            Case optTorque.Checked
                strTemp(12) = "Torque"
                strTemp(13) = "(DNA)"       'Speed not used in torque mode
                strTemp(14) = "(DNA)"       'Accel not used in torque mode
                strTemp(15) = "(DNA)"       'Decel not used in torque mode
                strTemp(16) = "(DNA)"       'Ratio not used in torque mode
            Case optIndexer.Checked
                strTemp(12) = "Indexer"
                strTemp(13) = "(DNA)"       'Speed not used in indexer mode
                strTemp(14) = "(DNA)"       'Accel not used in indexer mode
                strTemp(15) = "(DNA)"       'Decel not used in indexer mode
                strTemp(16) = "(DNA)"       'Ratio not used in indexer mode
            Case optRatio.Checked
                strTemp(12) = "Ratio"
                strTemp(13) = "(DNA)"       'Speed not used in ratio mode
                strTemp(14) = "(DNA)"       'Accel not used in ratio mode
                strTemp(15) = "(DNA)"       'Decel not used in ratio mode
                strTemp(16) = "Ratio : " & txtRatio.Text
        End Select

        'Format strings to display logic values
        If chkEnableOTLimit.Checked = True Then
            strTemp(17) = "YES"
        Else
            strTemp(17) = "NO"
        End If

        If chkEnableJog.Checked = True Then
            strTemp(18) = "YES"
        Else
            strTemp(18) = "NO"
        End If

        If chkBeginSeq.Checked = True Then
            strTemp(19) = "YES"
        Else
            strTemp(19) = "NO"
        End If

        If chkResetSequence.Checked = True Then
            strTemp(20) = "YES"
        Else
            strTemp(20) = "NO"
        End If

        If chkIgnoreOSC.Checked = True Then
            strTemp(21) = "YES"
        Else
            strTemp(21) = "NO"
        End If

        If chkDisablePeak.Checked = True Then
            strTemp(22) = "YES"
        Else
            strTemp(22) = "NO"
        End If

        'Page to print.
        Select Case intPage

            Case 1      'Setup, Mode, Logic pages
                'Return values tab 1
                p_strPrintLine0 = "<- Drive ID / Firmware version ->" & p_strNewLine
                p_strPrintLine0 = p_strPrintLine0 & " Drive ID            : " & txtIDNumber.Text & p_strNewLine
                p_strPrintLine0 = p_strPrintLine0 & " Firmware version    : " & lblVersion.Text & p_strNewLine
                p_strPrintLine0 = p_strPrintLine0 & p_strNewLine

                p_strPrintLine0 = p_strPrintLine0 & "<- Part Number      ->" & p_strNewLine
                p_strPrintLine0 = p_strPrintLine0 & " Part Number         : " & txtPartNumber.Text & p_strNewLine
                p_strPrintLine0 = p_strPrintLine0 & p_strNewLine

                p_strPrintLine0 = p_strPrintLine0 & "<- Motor / Feedback ->" & p_strNewLine
                p_strPrintLine0 = p_strPrintLine0 & " Motor poles         : " & nudPoles.Value.ToString & p_strNewLine
                p_strPrintLine0 = p_strPrintLine0 & " Motor direction     : " & strTemp(0) & p_strNewLine
                p_strPrintLine0 = p_strPrintLine0 & " Feedback device     : " & strTemp(1) & p_strNewLine
                p_strPrintLine0 = p_strPrintLine0 & " PPR                 : " & strTemp(2) & p_strNewLine
                p_strPrintLine0 = p_strPrintLine0 & p_strNewLine

                p_strPrintLine0 = p_strPrintLine0 & "<- Tuning Setup ->" & p_strNewLine
                p_strPrintLine0 = p_strPrintLine0 & " Model               : " & strTemp(3) & p_strNewLine
                p_strPrintLine0 = p_strPrintLine0 & " Current limit       : " & lblCurrent.Text & " amps." & p_strNewLine
                p_strPrintLine0 = p_strPrintLine0 & " Overload response   : " & strTemp(4) & p_strNewLine
                p_strPrintLine0 = p_strPrintLine0 & " Prop. gain          : " & nudPGain.Value.ToString & p_strNewLine
                p_strPrintLine0 = p_strPrintLine0 & " Intg. gain          : " & nudIGain.Value.ToString & p_strNewLine
                p_strPrintLine0 = p_strPrintLine0 & " Derv. gain          : " & nudDgain.Value.ToString & p_strNewLine
                p_strPrintLine0 = p_strPrintLine0 & " Gain response (x4)  : " & strTemp(5) & p_strNewLine
                p_strPrintLine0 = p_strPrintLine0 & p_strNewLine

                p_strPrintLine0 = p_strPrintLine0 & "<- Jog speed, Accel/Decel Setup ->" & p_strNewLine
                p_strPrintLine0 = p_strPrintLine0 & " Plus jog speed      : " & strTemp(6) & p_strNewLine
                p_strPrintLine0 = p_strPrintLine0 & " Plus accel/decel    : " & strTemp(7) & p_strNewLine
                p_strPrintLine0 = p_strPrintLine0 & " Minus jog speed     : " & strTemp(8) & p_strNewLine
                p_strPrintLine0 = p_strPrintLine0 & " Minus accel/decel   : " & strTemp(9) & p_strNewLine
                p_strPrintLine0 = p_strPrintLine0 & p_strNewLine

                p_strPrintLine0 = p_strPrintLine0 & "<- Calibrator Setup ->" & p_strNewLine
                p_strPrintLine0 = p_strPrintLine0 & " Unit of measure     : " & txtUnits.Text & p_strNewLine
                p_strPrintLine0 = p_strPrintLine0 & " Time base           : " & strTemp(10) & p_strNewLine
                p_strPrintLine0 = p_strPrintLine0 & " Pulses / unit       : " & txtCalibrator.Text & p_strNewLine
                p_strPrintLine0 = p_strPrintLine0 & " Tolerance (+/-)     : " & txtTolerance.Text & p_strNewLine
                p_strPrintLine0 = p_strPrintLine0 & p_strNewLine
                p_strPrintLine0 = p_strPrintLine0 & " Absolute move limit : " & txtAbsLimit.Text & p_strNewLine
                p_strPrintLine0 = p_strPrintLine0 & p_strNewLine
                p_strPrintLine0 = p_strPrintLine0 & " High inertia comp.  : " & strTemp(11) & p_strNewLine
                p_strPrintLine0 = p_strPrintLine0 & " Integral threshold  : " & lblIntgThreshold.Text & p_strNewLine
                p_strPrintLine0 = p_strPrintLine0 & p_strNewLine

                p_strPrintLine0 = p_strPrintLine0 & "<- Control mode ->" & p_strNewLine
                p_strPrintLine0 = p_strPrintLine0 & " Control mode        : " & strTemp(12) & p_strNewLine
                p_strPrintLine0 = p_strPrintLine0 & " Speed               : " & strTemp(13) & p_strNewLine
                p_strPrintLine0 = p_strPrintLine0 & " Offset              : " & strTemp(23) & p_strNewLine
                p_strPrintLine0 = p_strPrintLine0 & " Dead band           : " & strTemp(24) & p_strNewLine
                p_strPrintLine0 = p_strPrintLine0 & " Accel               : " & strTemp(14) & p_strNewLine
                p_strPrintLine0 = p_strPrintLine0 & " Decel               : " & strTemp(15) & p_strNewLine
                p_strPrintLine0 = p_strPrintLine0 & " Ratio               : " & strTemp(16) & p_strNewLine
                p_strPrintLine0 = p_strPrintLine0 & p_strNewLine

                p_strPrintLine0 = p_strPrintLine0 & "<- Input Setup ->" & p_strNewLine
                p_strPrintLine0 = p_strPrintLine0 & " Debounce time (ms)  : " & lblDebounce.Text & p_strNewLine
                p_strPrintLine0 = p_strPrintLine0 & " Use inputs 1/8 for O/T limit switches : " & strTemp(17) & p_strNewLine
                p_strPrintLine0 = p_strPrintLine0 & " Use inputs 2/3 for jog switches       : " & strTemp(18) & p_strNewLine
                p_strPrintLine0 = p_strPrintLine0 & " Begin sequence when drive is enabled  : " & strTemp(19) & p_strNewLine
                p_strPrintLine0 = p_strPrintLine0 & " Reset sequence when disabling drive   : " & strTemp(20) & p_strNewLine
                p_strPrintLine0 = p_strPrintLine0 & " Ignore 'On Set Current' during ACCEL  : " & strTemp(21) & p_strNewLine
                p_strPrintLine0 = p_strPrintLine0 & " Disable peak current                  : " & strTemp(22) & p_strNewLine

                'set string to data that is going to be printed.
                e.Graphics.DrawString(p_strPrintLine0, p_fntPrintFont, Brushes.Black, 20, 30)

                'Set flag to indicate that there was more data to print.
                e.HasMorePages = True
                ' Page 1 always asks for another page, so the program listing always follows the
                ' settings page.
                intPage += 1

            ' Pages 2 to 18 hold program lines, 60 per page.
            Case 2 To 18      'Dump program to printable ASCII

                p_strPrintLine0 = "<- Program listing ->" & p_strNewLine

                'Go to current program item
                For lngIndex1 = intStartCR To 998
                    ' Each line needs at least 37 characters for the end test below. The line is
                    ' appended before that test, so the END line itself is printed.
                    strProgLine = lstProgram.Items(lngIndex1).ToString
                    p_strPrintLine0 = p_strPrintLine0 & strProgLine & p_strNewLine

                    'Skip to next line if current scan code is end
                    If strProgLine.Substring(36, 1) = Chr(255) Then Exit For

                    'Print up to 60 lines per page
                    intLinesPerPage += 1
                    ' intLinesPerPage starts at 1 and is raised after each line, so it reaches 61
                    ' after the 60th program line. The header line is not counted.
                    If intLinesPerPage = 61 Then                                'Print 60 lines per page
                        e.Graphics.DrawString(p_strPrintLine0, p_fntPrintFont, Brushes.Black, 20, 30)
                        e.HasMorePages = True
                        intPage += 1
                        ' The next page resumes at the line after the last one drawn. Exit Select
                        ' skips the closing DrawString, so this page is drawn only once and
                        ' HasMorePages stays True.
                        intStartCR = lngIndex1 + 1                              'Start at next line
                        intLinesPerPage = 1                                     'Reset counter
                        Exit Select                                             'New page
                    End If
                Next
                ' Reached after an END line or after item 998; either way the listing is finished.
                e.Graphics.DrawString(p_strPrintLine0, p_fntPrintFont, Brushes.Black, 20, 30)
                e.HasMorePages = False
        End Select
    End Sub

    '   SEGMENT ACCEL GAIN buttons
    Private Sub btnSendSegGain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSendSegGain.Click

        Dim strCaption As String
        Dim blnQuiet As Boolean
        strCaption = gpbSetCommand.Text
        blnQuiet = False

        ' The group box caption picks the gain. A caption matching none of these strings changes
        ' no gain, but TuningSend still runs.
        Select Case strCaption
            Case "Set P/gain"
                ' CInt rounds halves to even. A value outside the control's Minimum and Maximum
                ' throws.
                nudPGain.Value = CInt(nudSetCommand.Value) 'gain range is 1-16, nudPGain value range is 1-32
            Case "Set I/gain"
                nudIGain.Value = CInt(nudSetCommand.Value)
            Case "Set D/gain"
                nudDgain.Value = CInt(nudSetCommand.Value)
        End Select

        TuningSend(blnQuiet)

    End Sub

    'hsb_VALUE HAS CHANGED
    'segment deceleration scroll bar
    Private Sub hsbSegDecel_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hsbSegDecel.ValueChanged

        Dim intValue As Integer
        Dim sngResult As Single
        intValue = hsbSegDecel.Value
        ' The bar value is in hundredths: 250 shows as "02.50". Any change marks the program
        ' unsaved.
        sngResult = intValue / 100
        lblSegDcValue.Text = sngResult.ToString("00.00")
        gblnSaved = False
    End Sub

    'segment acceleration scroll bar
    Private Sub hsbSegAccel_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hsbSegAccel.ValueChanged

        Dim intValue As Integer
        Dim sngResult As Single
        intValue = hsbSegAccel.Value
        ' Same scaling as the decel bar: 250 shows as "02.50".
        sngResult = intValue / 100
        lblSegAcValue.Text = sngResult.ToString("00.00")
        gblnSaved = False
    End Sub

    Private Sub optRange8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optRange8.CheckedChanged

        Dim intValue As Integer
        Dim sngResult As Single

        ' CheckedChanged also fires when the option is cleared. Only the newly checked option
        ' updates the current label.
        If optRange8.Checked = True Then
            ' The box color doubles as a flag: EnableTabPage1 runs only on the change away from
            ' white.
            If gpbModel.BackColor = Color.White Then
                gpbModel.BackColor = Color.Silver
                EnableTabPage1()
            End If

            intValue = hsbCurrent.Value
            ' The bar value is a percentage of the scale factor: at 50 the label shows half of
            ' gsngScaleFactor8.
            sngResult = gsngScaleFactor8 * intValue / 100
            lblCurrent.Text = sngResult.ToString("0.00")
            gblnSaved = False
        End If

    End Sub

    Private Sub optRange20_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optRange20.CheckedChanged

        Dim intValue As Integer
        Dim sngResult As Single

        If optRange20.Checked = True Then
            If gpbModel.BackColor = Color.White Then
                gpbModel.BackColor = Color.Silver
                EnableTabPage1()
            End If

            intValue = hsbCurrent.Value
            ' At a bar value of 50 the label shows half of gsngScaleFactor20.
            sngResult = gsngScaleFactor20 * intValue / 100
            lblCurrent.Text = sngResult.ToString("0.00")
            gblnSaved = False
        End If

    End Sub

    Private Sub hsbOffset_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hsbOffset.ValueChanged

        Dim strTemp As String
        Dim currentoffset As Integer

        'dividing the offset by 1000 is necessary
        'converting decimal to hex

        currentoffset = CType(hsbOffset.Value / 1000, Integer)
        ' The division gives a Double, and CType rounds it to the nearest integer with halves
        ' going to even: 2500 gives 2, 3500 gives 4.
        strTemp = Hex$(currentoffset)
        If currentoffset < 0 Then
            ' Hex$ of a negative Integer gives eight digits in two's complement, e.g. -1 gives
            ' "FFFFFFFF". Keeping the last four gives "FFFF".
            strTemp = strTemp.Substring(4, 4)
        End If

        ' Positive values are padded with zeros to four digits: 26000 gives 26, then "1A", then
        ' "001A".
        strTemp = strTemp.PadLeft(4, ChrW(48))
        lblOffset.Text = strTemp & "h"

    End Sub
    Private Sub hsbDeadBand_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hsbDeadBand.ValueChanged

        Dim strTemp As String
        Dim currentdb As Integer

        'dividing the offset by 1000 is necessary
        'converting decimal to hex

        currentdb = CType(hsbDeadBand.Value / 1000, Integer)
        ' Same conversion and rounding as the offset bar: divide by 1000, round, keep the low four
        ' hex digits when negative, then pad to four.
        strTemp = Hex$(currentdb)
        If currentdb < 0 Then
            strTemp = strTemp.Substring(4, 4)
        End If

        strTemp = strTemp.PadLeft(4, ChrW(48))
        lblDeadBand.Text = strTemp & "h"

    End Sub

    Private Sub btnShowGraph_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowGraph.Click

        'I added a frmGraph form to the project and the following code
        'opens it, fclsFormMain must be set to startup form for this to work

        frmGraph.Show()
        ' The main form is disabled while the graph form is shown; nothing here enables it again.
        Me.Enabled = False

    End Sub

    'make the partnumber combobox available or not based on radio button state
    Private Sub rdoPartNumber_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoPartNumber.CheckedChanged

        Try
            If rdoPartNumber.Checked Then
                cmbMotor.Enabled = True
                ' strMotorPoles entries are read as hex text, indexed by cmbMotor, so "0C" gives
                ' 12 poles. No selection, an unset array, a value over 255 or one outside
                ' nudPoles' range all throw, and the empty Catch leaves nudPoles unchanged.
                nudPoles.Value = CByte(Val("&H" & strMotorPoles(cmbMotor.SelectedIndex)))

            Else
                cmbMotor.Enabled = False
            End If
        Catch ex As System.Exception
        End Try
    End Sub

    'should be a 1 to 1 ratio based on radio button state
    Private Sub rdoPoles_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoPoles.CheckedChanged

        ' nudPoles can be edited only while pole entry is chosen.
        If rdoPoles.Checked Then
            nudPoles.Enabled = True
        Else
            nudPoles.Enabled = False
        End If
    End Sub

    Private Sub mnuPort_DropDownItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles mnuPort.DropDownItemClicked

        'Change menu to match port selected from dialog, set com port

        Try
            Dim mi As ToolStripMenuItem
            Dim SelectedItem As Integer
            Dim intItem As Integer

            Dim strCOMPort As String

            SelectedItem = 0

            strCOMPort = StatusBarPanel2.Text

            'Code to make only the selected item checked
            'Set the checked property of each menu item to False.
            '------------------------------------------------------------------------------------------------
            For intItem = 0 To mnuPort.DropDownItems.Count - 1
                ' Selected is the item highlighted at click time. If no item reports it, index 0
                ' is the one checked.
                If mnuPort.DropDownItems(intItem).Selected() = True Then
                    SelectedItem = intItem
                End If

                ' Every drop-down item must be a ToolStripMenuItem. Any other item type throws
                ' here, and the empty Catch then drops the whole change.
                mi = mnuPort.DropDownItems(intItem)
                mi.Checked = False
            Next
            '------------------------------------------------------------------------------------------------
            'Set the checked property of the selected menu item to True.
            mi = mnuPort.DropDownItems(SelectedItem)
            ' PortName is set from this item's text next. Setting it while the port is open
            ' throws, and then the save and the status update are skipped.
            mi.Checked = True
            '------------------------------------------------------------------------------------------------

            'Make active serial port match menu selection
            srlPort.PortName() = mi.Text

            'Save selection
            IniWrite()

            ' Writes over the one character at position 12 (1-based) of the status text with what
            ' follows the first three characters of the port name, e.g. "3" for COM3. Only one
            ' character is replaced, so for COM12 only "1" is written. The status text must be at
            ' least 12 characters long.
            Mid(strCOMPort, 12, 1) = srlPort.PortName.Substring(3, srlPort.PortName.Length - 3)
            StatusBarPanel2.Text = strCOMPort

        Catch ex As System.Exception
        End Try

    End Sub

    'Check the chosen line, show it and save it
    Private Sub mnuRS232_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRS232.Click, mnuRS485.Click
        Dim strLineType As String = "RS485"

        Try
            mnuRS232.Checked = sender Is mnuRS232
            mnuRS485.Checked = sender Is mnuRS485
            If mnuRS232.Checked Then strLineType = "RS232"
            StatusBarPanel2.Text = " " & strLineType & ", " & srlPort.PortName & ":19200,N,8,1 "
            IniWrite()
        Catch ex As System.Exception
            MainError()
        End Try
    End Sub

    ''' <summary>
    ''' The port list is rebuilt each time the menu opens.
    ''' </summary>
    Private Sub mnuPort_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPort.DropDownOpening

        'Can't update menu until after file is loaded
        FillCOMMenu()
    End Sub

End Class
