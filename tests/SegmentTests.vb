' Segment programming: choosing commands, editing the listing, .dat files and the drive.
<Collection("Drive")>
Public Class SegmentTests

    ''' <summary>
    ''' Selects a command by its text; a name missing from the list gives IndexOf -1, which clears
    ''' the selection. The tests rely on this selection change to show the command's frame.
    ''' </summary>
    Private Shared Sub Choose(ByVal strCommand As String)
        Main.lstCommand.SelectedIndex = Main.lstCommand.Items.IndexOf(strCommand)
    End Sub

    ''' <summary>
    ''' Adds the chosen command with whatever values its frame's fields hold at that moment.
    ''' </summary>
    Private Shared Sub AddCommand(ByVal strCommand As String)
        Choose(strCommand)
        Main.btnAdd.PerformClick()
    End Sub

    ''' <summary>
    ''' The index is zero-based, so index 0 is segment 001.
    ''' </summary>
    Private Shared Function Line(ByVal intIndex As Integer) As String
        Return Main.lstProgram.Items(intIndex).ToString()
    End Function

    ''' <summary>
    ''' NewMain here also picks the model; the segment tab is then selected on the UI thread.
    ''' </summary>
    Private Shared Sub OpenSegmentTab()
        NewMain()
        Run(Sub() Main.TabControl1.SelectedTab = Main.TabPage3)
    End Sub

    ' A short program: a move, a delayed jump on current, accel/decel, a batch and its end.
    Private Shared Sub AddProgram()
        ' Must run inside Run, since every step touches the form's controls; the five commands
        ' land on indexes 0 to 4.
        Choose("Incremental move")
        Main.txtMoveLength.Text = "000012.5000"
        Main.btnAdd.PerformClick()
        Choose("On Set Current/Go To")
        Main.txtDoSegment.Text = "001"
        Main.txtLoopTimes.Text = "00.50"
        ' 1255 shows up in the listing as DELAY:01.255.
        Main.hsbGotoDelay.Value = 1255
        Main.btnAdd.PerformClick()
        Choose("Set accel/decel")
        ' 250 is later read back from this line as "02.50" in lblSegAcValue.
        Main.hsbSegAccel.Value = 250
        Main.hsbSegDecel.Value = 300
        Main.btnAdd.PerformClick()
        ' Put back after adding, so a later double-click has to restore 250 from the stored line,
        ' not from the scroll bars.
        Main.hsbSegAccel.Value = 100
        Main.hsbSegDecel.Value = 100
        Choose("Batch")
        Main.txtBatch.Text = "1234567890"
        Main.btnAdd.PerformClick()
        AddCommand("End of program")
    End Sub

    <Fact>
    Public Sub ChoosingACommandShowsItsFrame()
        OpenSegmentTab()
        Run(Sub()
                Dim dicFrames As New Dictionary(Of String, GroupBox) From {
                    {"Incremental move", Main.gpbIndexMove}, {"Jump immediate", Main.gpbCallSub},
                    {"On BCD/Go To", Main.gpbDoLoop}, {"Output on", Main.gpbOutputs},
                    {"Set current", Main.gpbTimeDelay}, {"Wait for input", Main.gpbInputs},
                    {"On Master/Go To", Main.gpbMaster}, {"Set P/gain", Main.gpbSetCommand},
                    {"Velocity enabled", Main.gpbSetCtrlMode}, {"Batch", Main.gpbBatch},
                    {"No-Op", Main.gpbNoOp}, {"Stop/Fast", Main.gpbCommandOnly}}
                ' Each command must show a frame captioned with its own name and hide every other
                ' frame in the table.
                For Each kvpFrame In dicFrames
                    Choose(kvpFrame.Key)
                    Assert.Equal(kvpFrame.Key, kvpFrame.Value.Text)
                    Assert.Equal({kvpFrame.Value}, dicFrames.Values.Distinct().Where(Function(gpb) gpb.Visible))
                Next
                Choose("Set current")
                Main.hsbTimeDelay.Value = 50
                ' The label shows the scroll value in its own format: 50 gives "00.06".
                Assert.Equal("00.06", Main.lblTimeDelay.Text)
                Choose("Reset actual position")
                Assert.False(Main.gpbSequence.Visible)
                Choose("Home")
                Assert.True(Main.gpbSequence.Visible)
                Choose("Set accel/decel")
                Assert.True(Main.gpbSegAcDc.Visible)
                Assert.False(Main.gpbStopMode.Visible)
                Choose("Set motor poles")
                Assert.False(Main.btnSendSegGain.Visible)
            End Sub)
    End Sub

    <Fact>
    Public Sub AddPutsEachCommandOnTheNextEmptyLine()
        OpenSegmentTab()
        Run(Sub()
                AddProgram()
                ' The segment number is padded to three digits and the fields are colon-separated;
                ' a + sign is put before the typed length.
                Assert.StartsWith("001:INC:+000012.5000:", Line(0))
                Assert.EndsWith(":" & Chr(255) & Chr(255) & ":" & Chr(2), Line(0))
                Assert.Equal("002:ONI:00.50:GOTO:001:DELAY:01.255:" & Chr(18), Line(1))
                ' Fields are padded, so END OF PROGRAM is followed by 16 spaces before its last
                ' field.
                Assert.Equal("005:END OF PROGRAM:" & Space(16) & ":" & Chr(255), Line(4))
                ' Index 5 is the first unused line; Chr(238) at position 36 marks an empty line,
                ' as Delete all leaves every line that way.
                Assert.Equal(Chr(238), Line(5).Substring(36))
            End Sub)
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub InsertDeleteReplaceAndDeleteAllEditTheListing()
        OpenSegmentTab()
        Answers.Enqueue("Yes")
        Run(Sub()
                AddCommand("No-Op")
                AddCommand("Stop/Fast")
                AddCommand("End of program")
                Main.lstProgram.SelectedIndex = 1
                Choose("Jog enable")
                Main.btnInsert.PerformClick()
                ' Substring(4, 14) skips the "NNN:" number and takes the command text; the
                ' inserted line pushes the old second and third lines down by one.
                Assert.Equal({"JOG:ENABLED", "FAST STOP:", "END OF PROGRAM"}, {Line(1), Line(2), Line(3)}.Select(Function(str) str.Substring(4, 14).Trim()))
                Main.lstProgram.SelectedIndex = 1
                Main.btnDelete.PerformClick()
                ' Deleting pulls the lines up, and the line left at index 3 is empty, so its
                ' command text trims to "".
                Assert.Equal({"FAST STOP:", "END OF PROGRAM", ""}, {Line(1), Line(2), Line(3)}.Select(Function(str) str.Substring(4, 14).Trim()))
                Main.lstProgram.SelectedIndex = 0
                Choose("Fault set")
                Main.btnReplace.PerformClick()
                Assert.StartsWith("001:FAULT:SET", Line(0))
                Main.lstProgram.SelectedIndex = 2
                ' Delete all clears every line whatever is selected, and the selection goes back
                ' to the first line.
                Main.btnDeleteAll.PerformClick()
                Assert.All(Main.lstProgram.Items.Cast(Of String)(), Sub(str) Assert.Equal(Chr(238), str.Substring(36)))
                Assert.Equal(0, Main.lstProgram.SelectedIndex)
            End Sub)
        Assert.Equal({"Current segment listing will be deleted. . . Continue?"}, Messages)
    End Sub

    <Fact>
    Public Sub GoToClickAndDoubleClickBringALineBack()
        OpenSegmentTab()
        Run(Sub()
                AddProgram()
                ' "4" selects index 3, and the label shows it padded as "004".
                Main.txtGoToSegment.Text = "4"
                Main.btnGoTo.PerformClick()
                Assert.Equal(3, Main.lstProgram.SelectedIndex)
                Assert.Equal("004", Main.lblSelSegment.Text)
                ' Cleared so the double-click has to fill it from the stored line.
                Main.txtBatch.Text = ""
                RaiseDoubleClick()
                Assert.Equal("Batch", Main.lstCommand.Text)
                Assert.Equal("1234567890", Main.txtBatch.Text)
                ' Letters in the box and numbers past the listing select nothing new.
                Main.txtGoToSegment.Text = "ab"
                ' Leave is raised through reflection because the box never has focus; non-numeric
                ' text is reset to "000".
                GetType(Control).GetMethod("OnLeave", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Main.txtGoToSegment, {EventArgs.Empty})
                Assert.Equal("000", Main.txtGoToSegment.Text)
                Main.txtGoToSegment.Text = "1000"
                Main.btnGoTo.PerformClick()
                Assert.Equal(3, Main.lstProgram.SelectedIndex)
                Main.lstProgram.SelectedIndex = -1
                ' With nothing selected the double-click must not throw, since Run rethrows any
                ' exception from the job.
                RaiseDoubleClick()
                Main.lstProgram.SelectedIndex = 2
                ' Click is raised through reflection; it updates lblSelSegment to the selected
                ' line's number.
                Dim mthClick = GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                mthClick.Invoke(Main.lstProgram, {EventArgs.Empty})
                Assert.Equal("003", Main.lblSelSegment.Text)
                RaiseDoubleClick()
                Assert.True(Main.gpbSegAcDc.Visible)
                ' "02.50" comes from the stored line's 250, not from the scroll bars, which
                ' AddProgram set back to 100.
                Assert.Equal("02.50", Main.lblSegAcValue.Text)
            End Sub)
    End Sub

    ''' <summary>
    ''' Raises the list's protected OnDoubleClick directly, since no mouse input reaches the form
    ''' here.
    ''' </summary>
    Private Shared Sub RaiseDoubleClick()
        GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Main.lstProgram, {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub AddWithoutAMoveDistanceIsRefused()
        OpenSegmentTab()
        Run(Sub()
                Choose("Absolute move")
                Main.txtMoveLength.Text = ""
                Main.btnAdd.PerformClick()
                ' The listing stays empty: the first line still holds the Chr(238) mark.
                Assert.Equal(Chr(238), Line(0).Substring(36))
            End Sub)
        ' Both messages come from the one Add, in this order.
        Assert.Equal({"Move distance required.", "Incomplete line segment."}, Messages)
    End Sub

    <Fact>
    Public Sub SaveThenOpenBringsTheListingAndTuningBack()
        Dim strFile As String = Path.Combine(Path.GetTempPath(), "program.dat")
        File.Delete(strFile)
        Dim strLines() As String = Nothing
        OpenSegmentTab()
        ' Answers in order: the save dialog's file name, the delete-all confirmation, then the
        ' open dialog's file name.
        Answers.Enqueue(strFile)
        Answers.Enqueue("Yes")
        Answers.Enqueue(strFile)
        Run(Sub()
                AddProgram()
                strLines = Main.lstProgram.Items.Cast(Of String)().Take(5).ToArray()
                ' Saved as 21 and then changed to 5, so Open must bring back the saved gain.
                Main.nudPGain.Value = 21
                Main.mnuSave.PerformClick()
                Main.btnDeleteAll.PerformClick()
                Main.nudPGain.Value = 5
                Main.mnuOpen.PerformClick()
                Assert.Equal(21D, Main.nudPGain.Value)
            End Sub)
        Assert.True(File.Exists(strFile))
        Run(Sub() Assert.Equal(strLines, Main.lstProgram.Items.Cast(Of String)().Take(5)))
        ' Position 29 of the second line holds the delay, so 01.255 survives the save and open.
        Assert.Equal("01.255", strLines(1).Substring(29, 6))
        Assert.Equal({"Current segment listing will be deleted. . . Continue?"}, Messages)
    End Sub

    <Fact>
    Public Sub OpenTakesTheFieldsOfANewFormatFile()
        Dim strFile As String = Path.Combine(Path.GetTempPath(), "fields.dat")
        Dim strValues() As String = Nothing
        OpenSegmentTab()
        ' One quoted field a line, its value from column 15 on, up to the SEG line.
        Run(Sub() strValues = {"99", "0", CStr(Main.hsbCurrent.Value), "17", CStr(Main.nudIGain.Value), CStr(Main.nudDgain.Value), CStr(Main.nudPoles.Value), "1",
                               Main.cboPulses.Text, "revolutions", "0", "", CStr(Main.hsbJogPlus.Value), "20", CStr(Main.hsbJogMinus.Value), "30", "0"})
        File.WriteAllLines(strFile, strValues.Select(Function(str, intLine) """" & If(intLine = 0, "ID", If(intLine = 16, "SEG", "FIELD")).PadRight(15) & str & """"))
        Answers.Enqueue(strFile)
        Run(Sub()
                Main.mnuOpen.PerformClick()
                Assert.Equal(17D, Main.nudPGain.Value)
                Assert.Equal(20, Main.hsbJogAccPlus.Value)
                Assert.Equal(30, Main.hsbJogAccMinus.Value)
            End Sub)
        ' No message box appeared, so the file's format was accepted as written.
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub SendReadAndVerifyAgainstTheDrive()
        Dim strLines() As String = Nothing
        OpenSegmentTab()
        ' Answers the overwrite confirmation raised when reading from the drive.
        Answers.Enqueue("Yes")
        Run(Sub()
                AddProgram()
                strLines = Main.lstProgram.Items.Cast(Of String)().Take(5).ToArray()
                ' Set before sending and cleared before reading, so "1.6" afterwards must come
                ' back from the drive.
                Main.lblProgVersion.Text = "1.6"
                Main.btnSegmentSend.PerformClick()
                Assert.Equal(">>Download successful. . .", Main.lblStatusSegment.Text)
                Main.lblProgVersion.Text = ""
                Main.btnSegmentRead.PerformClick()
                Assert.Equal(strLines, Main.lstProgram.Items.Cast(Of String)().Take(5))
                Assert.Equal("1.6", Main.lblProgVersion.Text)
                Main.btnVerify.PerformClick()
                Assert.Equal("Verify Successful--  Memory matches Segment Program list", Main.lblStatusSegment.Text)
                Assert.Equal(999, Main.lstProgram.Items.Count)
                ' After a read the No-Op frame's line is whole, so Replace takes it.
                Main.lstProgram.SelectedIndex = 0
                ' Replacing with the No-Op frame's line changes segment 001, so the next verify
                ' must fail.
                Main.btnReplace.PerformClick()
                Assert.StartsWith("001:No-Op:", Line(0))
                Main.btnVerify.PerformClick()
                Assert.Equal("Verify Unsuccessful", Main.lblStatusSegment.Text)
                ' The verify form reports the mismatching segment by its number.
                Assert.StartsWith("001:", EldaNia.My.MyProject.Forms.frmVerify.txtVerifyError.Text)
            End Sub)
        ' Sending asked nothing; only the read's overwrite question appeared.
        Assert.Equal({"Current segment listing will be overwritten. . . Continue?"}, Messages)
    End Sub

End Class
