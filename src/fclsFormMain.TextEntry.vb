' A partial form class that restricts, formats and tracks numeric entry in the main form's text
' boxes, and also switches control groups on and off, confirms exit, and initializes the form on
' load. The key-press and leave handlers both read the last character of gstrCodeline: that
' character decides whether a sign may be typed and which fixed-width format a value gets. Load
' must set gstrCodeline to a non-empty string before either handler runs, because both call
' Substring(Length - 1) on it. Edits and option changes clear gblnSaved, Load sets it last, and
' FormClosing reads it to choose which exit prompt to show.
Partial Public Class fclsFormMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Its last character selects both the keystroke rule in OKKey and the number format in
    ''' DigitTextLeave.
    ''' </summary>
    Private gstrCodeline As String
    ''' <summary>
    ''' Set to False by text changes, option changes and reformatting on Leave, and set to True at
    ''' the end of Load; FormClosing reads it.
    ''' </summary>
    Private gblnSaved As Boolean

    ''' <summary>
    ''' Codes are ASCII: 46 is '.', 8 is backspace, 43 '+', 45 '-', and 48 to 57 the digits. A key
    ''' that no branch accepts falls to the end, and the function returns the default False. For
    ''' example, '-' (45) returns True when gstrCodeline ends in "!" and False when it ends in any
    ''' other character.
    ''' </summary>
    Function OKKey(ByVal intKeyAscii As Integer) As Boolean
        ''for textbox validation - only digit keys, +, -, backspace allowed, for that location
        ''Input the pressed key and its location, get True or False

        ''permit backspace, .
        If intKeyAscii = 46 Or intKeyAscii = 8 Then Return True

        ' Takes only the last character of gstrCodeline, so that character must be set before any
        ' key is typed.
        Select Case gstrCodeline.Substring(gstrCodeline.Length - 1)
            Case Chr(1), Chr(14), Chr(30), "!"
                If intKeyAscii = 43 Or intKeyAscii = 45 Then Return True
                ''permit digits
                If intKeyAscii >= 48 And intKeyAscii <= 57 Then Return True

            Case Else
                ' For every other ending only digits, '.' and backspace pass, so a sign cannot be
                ' typed.
                If intKeyAscii >= 48 And intKeyAscii <= 57 Then Return True

        End Select
    End Function

    ''' <summary>
    ''' Reformatting in DigitTextLeave assigns Text, which raises this event whenever the formatted
    ''' text differs, so leaving a field can also mark values as unsaved.
    ''' </summary>
    Sub DigitTextTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles txtRatio.TextChanged, txtCalibrator.TextChanged, txtTolerance.TextChanged, _
             txtAbsLimit.TextChanged, txtMoveLength.TextChanged, txtJmpToSeg.TextChanged, _
             txtPosCount.TextChanged, txtCntrSegment.TextChanged, txtIDNumber.TextChanged, _
             txtCallSegment.TextChanged, txtDoSegment.TextChanged, txtLoopTimes.TextChanged

        ''flag unsaved values
        gblnSaved = False
    End Sub

    ''' <summary>
    ''' txtUnits and txtGoToSegment are not in this list, so they accept any key.
    ''' </summary>
    Sub DigitTextKeyPress(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.KeyPressEventArgs) _
    Handles txtBatch.KeyPress, txtRatio.KeyPress, txtCalibrator.KeyPress, txtTolerance.KeyPress, _
             txtAbsLimit.KeyPress, txtMoveLength.KeyPress, txtJmpToSeg.KeyPress, _
             txtPosCount.KeyPress, txtCntrSegment.KeyPress, txtIDNumber.KeyPress, _
             txtCallSegment.KeyPress, txtDoSegment.KeyPress, txtLoopTimes.KeyPress

        ''check if key is allowed
        If Not OKKey(Asc(e.KeyChar)) Then
            ' Marking the event handled stops the rejected character from reaching the box.
            e.Handled = True
        End If
    End Sub

    Sub DigitTextLeave(ByVal sender As Object, _
    ByVal e As System.EventArgs) _
    Handles txtRatio.Leave, txtUnits.Leave, txtCalibrator.Leave, txtTolerance.Leave, _
    txtAbsLimit.Leave, txtMoveLength.Leave, txtJmpToSeg.Leave, txtPosCount.Leave, _
    txtCntrSegment.Leave, txtIDNumber.Leave, txtGoToSegment.Leave, txtCallSegment.Leave, txtDoSegment.Leave, txtLoopTimes.Leave

        Dim strInput As String
        strInput = CType(sender, TextBox).Text

        ' A blank field is left blank; the message is shown and no formatting is done. A blank
        ' Units field is reset below.
        If strInput = "" And CType(sender, TextBox).Name <> "txtUnits" Then
            MessageBox.Show("'Length/GoTo' etc. cannot be blank.", "Missing Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ''Define variables for each As In the Select loop below (must be distinct)
        Dim l_intTemp As Integer
        Dim l_dblTemp As Double
        Dim l_iTemp As Integer
        Dim l_sngTemp, l_sngTemp1 As Single
        Dim l_strUnits, l_strEntered As String

        ''Here, value set must be a three-digit numeral
        Select Case CType(sender, TextBox).Name
            Case "txtCallSegment", "txtJmpToSeg", "txtDoSegment", "txtLoopTimes", "txtCntrSegment", _
                "txtGoToSegment"
                ' Val reads the leading number, so text that is not a number gives 0. 7 is shown
                ' as "007".
                l_intTemp = Val(CType(sender, TextBox).Text)
                ' Val returns a Double, and the implicit conversion to Integer rounds it, so
                ' "12.7" becomes 13 and is shown as "013". The format pads the value but never
                ' truncates it, so 1234 stays "1234".
                CType(sender, TextBox).Text = l_intTemp.ToString("000")

            Case "txtMoveLength", "txtAbsLimit", "txtCalibrator", "txtPosCount"
                l_dblTemp = Val(CType(sender, TextBox).Text)

                ' The sign is only written for the Chr(1)/Chr(14) and Chr(30)/"!" endings,
                ' matching the endings where OKKey lets a sign be typed.
                Select Case gstrCodeline.Substring(gstrCodeline.Length - 1)

                    Case Chr(1), Chr(14)
                        If l_dblTemp < 0 Then
                            ' Negatives use a format without '+', because .NET puts its own '-' in
                            ' front of a single-section custom format and a literal '+' would then
                            ' also appear. For example, -12.5 gives "-00012.5000" and 12.5 gives
                            ' "+00012.5000".
                            CType(sender, TextBox).Text = l_dblTemp.ToString("00000.0000")
                        Else
                            CType(sender, TextBox).Text = l_dblTemp.ToString("+00000.0000")
                        End If

                    Case Chr(30), "!"
                        If l_dblTemp < 0 Then
                            ' With no decimal places the value is rounded to a whole number, so
                            ' 1234.4 shows as "+000001234".
                            CType(sender, TextBox).Text = l_dblTemp.ToString("000000000")
                        Else
                            CType(sender, TextBox).Text = l_dblTemp.ToString("+000000000")
                        End If

                    ' The case string is a single double-quote character; values here are
                    ' formatted without a sign.
                    Case """"
                        CType(sender, TextBox).Text = l_dblTemp.ToString("00000.0000")

                    Case Else
                        ' Any other ending, including the one Load sets, gives six integer digits,
                        ' so 3 shows as "000003.0000".
                        CType(sender, TextBox).Text = l_dblTemp.ToString("000000.0000")
                End Select

                ''Here, segment value must be a two-digit numeral
            Case "txtIDNumber"
                l_iTemp = Val(CType(sender, TextBox).Text)
                ' For example, "5" becomes "05".
                CType(sender, TextBox).Text = l_iTemp.ToString("00")
                ''in case it is typed and not scrolled
                StatusBarPanel4.Text = txtIDNumber.Text

            Case "txtRatio"
                l_sngTemp = Val(CType(sender, TextBox).Text)
                ' Values above 9.999 are replaced by the default "01.000" rather than being
                ' formatted.
                If l_sngTemp > 9.999 Then
                    MessageBox.Show("Ratio value cannot exceed 9.999.   ", "Entry Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    txtRatio.Text = "01.000"
                    Exit Sub
                Else
                    ' For example, 2.5 shows as "02.500".
                    CType(sender, TextBox).Text = l_sngTemp.ToString("00.000")
                End If

            Case "txtTolerance"
                l_sngTemp1 = Val(CType(sender, TextBox).Text)
                ' There is no upper bound here, so 123.4 shows as "123.400".
                CType(sender, TextBox).Text = l_sngTemp1.ToString("00.000")

            Case "txtUnits"
                ''change Label values if units are changed
                l_strUnits = ""
                ' The first checked option wins; if none is checked, l_strUnits stays "" and the
                ' labels show an empty time unit.
                Select Case True
                    Case optSecond.Checked
                        l_strUnits = "sec"
                    Case optMinute.Checked
                        l_strUnits = "min"
                    Case optHour.Checked
                        l_strUnits = "hr"
                End Select

                ''change Length label
                l_strEntered = txtUnits.Text
                ' This is reachable only for txtUnits, since the blank check above skips that box;
                ' a blank entry is replaced by the text "Units" and the labels are left unchanged.
                If l_strEntered = "" Then
                    MessageBox.Show("'Units' cannot be blank.", "Missing Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    txtUnits.Text = "Units"
                    Exit Sub
                Else
                    ''Cal. box in change values
                    lblSpeedRate.Text = "Speed (" & l_strEntered & " / " & l_strUnits & ") :"

                    ''Label next to Cal box in Calibrate
                    lblCalUnits.Text = "pulses / " & l_strEntered & " :"

                    ''Label next to Jog Rates (had to remove '&' from the 2nd line)
                    lblJogRatePlus.Text = "Plus jog speed (" & l_strEntered & " / " & l_strUnits & ") :"
                    lblJogRateMinus.Text = "Minus jog speed (" & l_strEntered & " / " & l_strUnits & ") :"

                End If

        End Select

    End Sub

    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Coast and ramp are enabled here but not disabled when velocity is cleared; only
    ''' optRatio_CheckedChanged disables them.
    ''' </summary>
    Private Sub optVelocity_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optVelocity.CheckedChanged
        If Not optVelocity.Checked Then
            Label20.Enabled = False
            lblVelSpeed.Enabled = False
            With hsbVelSpeed
                .Enabled = False
            End With

            Label17.Enabled = False
            lblVelAccel.Enabled = False
            With hsbVelAccel
                .Enabled = False
            End With

            Label14.Enabled = False
            lblVelDecel.Enabled = False
            With hsbVelDecel
                .Enabled = False
            End With

            Label46.Enabled = False
            lblOffset.Enabled = False
            With hsbOffset
                .Enabled = False
            End With

            Label47.Enabled = False
            lblDeadBand.Enabled = False
            With hsbDeadBand
                .Enabled = False
            End With

            optPlusCW.Enabled = False
            optPlusCCW.Enabled = False

        Else
            Label20.Enabled = True
            lblVelSpeed.Enabled = True
            hsbVelSpeed.Enabled = True

            Label17.Enabled = True
            lblVelAccel.Enabled = True
            hsbVelAccel.Enabled = True

            Label14.Enabled = True
            lblVelDecel.Enabled = True
            hsbVelDecel.Enabled = True

            chkCoast.Enabled = True
            chkRamp.Enabled = True

            optPlusCW.Enabled = True
            optPlusCCW.Enabled = True

            Label46.Enabled = True
            lblOffset.Enabled = True
            hsbOffset.Enabled = True

            Label47.Enabled = True
            lblDeadBand.Enabled = True
            hsbDeadBand.Enabled = True

        End If

        ' A change of mode counts as an unsaved change even if no value was edited.
        gblnSaved = False
    End Sub

    Private Sub optRatio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optRatio.CheckedChanged
        If Not optRatio.Checked Then
            txtRatio.Enabled = False
        Else
            txtRatio.Enabled = True
            chkCoast.Enabled = False
            chkRamp.Enabled = False
        End If

        gblnSaved = False
    End Sub

    Private Sub fclsFormMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ''This too, is a clumsy patch to get around FOCUS issue. 'gblnlogoffpending' is an override 
        ''to the prompt to turn off board just before power-shutdown (OS-closing dialogs)

        Dim l_blnlogoffpending As Boolean = True    '<----HARDWIRED, Wish VB.net had Define.

        ''must stop monitoring before exiting
        If Not gblnStopped Then
            MessageBox.Show("'Monitor' must be stopped before 'Exit'", "Monitor mode", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' Cancelling the close keeps the form open until monitoring is stopped.
            e.Cancel = True
            Exit Sub
        End If

        ' The second case compares gblnSaved with l_blnlogoffpending, which is always True, so
        ' saved values lead to the "Are you sure?" prompt and unsaved values lead to the save
        ' prompt.
        Select Case gblnSaved
            Case False
                Select Case MessageBox.Show("Control values have changed, save before exiting?", "Confirm Exit", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                    Case Windows.Forms.DialogResult.Yes
                        ' Choosing Yes runs the save menu handler and then cancels the close, so
                        ' the user has to exit again after saving.
                        mnuSave.PerformClick()
                        e.Cancel = True
                    Case Windows.Forms.DialogResult.No
                        e.Cancel = False
                    Case Windows.Forms.DialogResult.Cancel
                        e.Cancel = True
                End Select

            Case l_blnlogoffpending  '= True
                Select Case MessageBox.Show("Are you sure?", "Confirm Exit", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                    Case Windows.Forms.DialogResult.Yes
                        e.Cancel = False
                    Case Windows.Forms.DialogResult.No
                        e.Cancel = True
                End Select
        End Select

    End Sub

    Private Sub fclsFormMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Show()

        Dim l_strVersion As String = My.Application.Info.Version.ToString
        Me.Text += "Version " + l_strVersion.Substring(0, 5)

        ' With this turned off, WinForms does not raise an exception when a control is accessed
        ' from a thread other than the one that created it.
        Control.CheckForIllegalCrossThreadCalls = False

        MessageBox.Show("Please select correct model before continuing.", "Model Selection", MessageBoxButtons.OK, MessageBoxIcon.Information)

        FillCOMMenu()
        IniRead()

        ListLineNos()
        LoadCommands()
        ' The final Chr(&HEE) matches none of the special cases in OKKey or DigitTextLeave, so
        ' typing is digits only and values get the default formats until gstrCodeline changes.
        gstrCodeline = "No-Op:" & Space(25) & ":" & Chr(&HEE)

        HideFrames()
        gpbNoOp.Visible = True
        cboPulses.SelectedIndex = 3
        lstProgram.SelectedIndex = 0
        lblSelSegment.Text = "001"
        ' Set after the control setup above, so any change handlers raised by that setup cannot
        ' leave the form marked as unsaved.
        gblnSaved = True

        ''read COM Port setting from Preferences
        srlPort.Encoding = System.Text.Encoding.Default
        ' The Mid statement overwrites one character, at position 12, with the port name minus its
        ' first three characters. "COM4" writes "4", and because only one character is replaced,
        ' "COM12" writes just "1".
        Mid(StatusBarPanel2.Text, 12, 1) = srlPort.PortName.Substring(3, srlPort.PortName.Length - 3)


        ''Populate selection box for motor type for particle feeders
        If System.IO.File.Exists(g_AppFolder & "\MotorParameters.xml") Then
            ReadXML(g_AppFolder & "\MotorParameters.xml")
            cmbMotor.SelectedIndex = 0
        End If

    End Sub

End Class
