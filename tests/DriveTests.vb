' Tuning, I/O, ID, line and port jobs against the drive stand-in.
<Collection("Drive")>
Public Class DriveTests

    ''' <summary>
    ''' The settings checks below read this INI file from the application folder.
    ''' </summary>
    Private ReadOnly strIniFile As String = Path.Combine(strAppFolder, "CUSTOMER.INI")

    <Fact>
    Public Sub TuneSendThenReadBringsTheValuesBack()
        NewMain()
        Run(Sub()
                Main.nudPGain.Value = 17
                Main.txtCalibrator.Text = "000001.0250"
                Main.txtPartNumber.Text = "M-100"
                ' The travel limit leaves scaled by the calibrator: 100 * 1.025 * 4 = 410.
                Dim strBlock As String = ""
                ' TuningDownload writes the tuning block into strBlock; bytes 32 to 35 hold the
                ' limit high byte first, 0x019A = 256 + 154 = 410.
                Main.TuningDownload(strBlock)
                Assert.Equal(Chr(0) & Chr(0) & Chr(1) & Chr(&H9A), strBlock.Substring(32, 4))
                Main.btnTuneSend.PerformClick()
                Main.nudPGain.Value = 3
                Main.txtCalibrator.Text = "000002.0000"
                ' Both fields are changed before the read, so getting 17 and 1.025 back proves
                ' they came from the drive.
                Main.btnTuneRead.PerformClick()
                Assert.Equal(17D, Main.nudPGain.Value)
                Assert.Equal("000001.0250", Main.txtCalibrator.Text)
                ' The part number returns as a 16-character field: the 5 characters sent and 11 of
                ' Chr(255).
                Assert.Equal("M-100" & New String(Chr(255), 11), Main.txtPartNumber.Text)
                Assert.Equal("<<Upload successful. . .", Main.lblStatusTuning.Text)
                ' A velocity word of zero leaves the speed as it is and the rest is read.
                Main.txtIDNumber.Text = ""
                Main.TuningUpload(strBlock.Substring(0, 44) & Chr(0) & Chr(0) & strBlock.Substring(46))
                Assert.Equal(Hex(Asc(strBlock(49))), Main.txtIDNumber.Text)
            End Sub)
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub IOSendThenReadBringsTheValuesBack()
        NewMain()
        Run(Sub()
                Main.TabControl1.SelectedTab = Main.TabPage2
                Main.hsbDebounce.Value = 7
                Main.btnIOSend.PerformClick()
                ' The slider is moved off 7 before the read, so 7 can only come back from the
                ' drive.
                Main.hsbDebounce.Value = 1
                Main.btnIORead.PerformClick()
                Assert.Empty(Messages)
                Assert.Equal(7, Main.hsbDebounce.Value)
                Assert.Equal("<<Upload successful. . .", Main.lblStatusIO.Text)
            End Sub)
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub ReadIdShowsTheIdAndVersion()
        NewMain()
        Run(Sub()
                Main.txtIDNumber.Text = "01"
                Main.btnReadID.PerformClick()
                Assert.Equal("99", Main.txtIDNumber.Text)
                Assert.Equal("99", Main.StatusBarPanel4.Text)
                Assert.Equal("3J", Main.lblVersion.Text)
            End Sub)
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub SendIdThenReadIdGivesTheNewId()
        NewMain()
        Run(Sub()
                Main.txtIDNumber.Text = "5"
                Main.btnSendID.PerformClick()
                Main.txtIDNumber.Text = "01"
                Main.btnReadID.PerformClick()
                Assert.Equal("5", Main.txtIDNumber.Text)
                Assert.Equal("3J", Main.lblVersion.Text)
                Main.txtIDNumber.Text = "99"
                Main.btnSendID.PerformClick()
            End Sub)
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub RS232LineIsSavedAndReadsThroughTheEcho()
        NewMain()
        Run(Sub()
                Main.mnuRS232.PerformClick()
                Assert.True(Main.mnuRS232.Checked)
                Assert.False(Main.mnuRS485.Checked)
                Assert.Equal(" RS232, " & DriveFixture.strPort & ":19200,N,8,1 ", Main.StatusBarPanel2.Text)
                ' The echo port repeats each request before its reply, so getting 99 shows the
                ' program skips its own echoed frame.
                Main.srlPort.PortName = DriveFixture.strEchoPort
                Main.txtIDNumber.Text = "01"
                Main.btnReadID.PerformClick()
                Assert.Equal("99", Main.txtIDNumber.Text)
            End Sub)
        Assert.Empty(Messages)
        Assert.Contains("""LINETYPE=RS232""", File.ReadAllText(strIniFile))
    End Sub

    <Fact>
    Public Sub PortChosenIsSavedAndReadAtTheNextStart()
        NewMain()
        Run(Sub()
                ' The item must be present after ShowDropDown, since First throws if no item has
                ' the echo port's name.
                Main.mnuPort.ShowDropDown()
                Dim mnuChosen As ToolStripItem = Main.mnuPort.DropDownItems.Cast(Of ToolStripItem)().First(Function(mnu) mnu.Text = DriveFixture.strEchoPort)
                mnuChosen.Select()
                mnuChosen.PerformClick()
            End Sub)
        Assert.Empty(Messages)
        Assert.Contains("""COMPORT=" & DriveFixture.strEchoPort & """", File.ReadAllText(strIniFile))
        ' A fresh form must take the saved port from the INI file.
        NewMain(True, False)
        Run(Sub() Assert.Equal(DriveFixture.strEchoPort, Main.srlPort.PortName))
    End Sub

    <Fact>
    Public Sub Slim15UnlocksTheTabs()
        NewMain(False)
        Run(Sub()
                Assert.False(Main.btnTuneSend.Enabled)
                ' Checking the 15 range enables the tuning controls that were off at start, and
                ' the change to tab index 2 is then kept.
                Main.optRange15.Checked = True
                Assert.True(Main.btnTuneSend.Enabled)
                Assert.True(Main.gpbTuningSU.Enabled)
                Main.TabControl1.SelectedIndex = 2
                Assert.Equal(2, Main.TabControl1.SelectedIndex)
            End Sub)
    End Sub

    <Fact>
    Public Sub EncoderAloneTakesPulses()
        NewMain()
        Run(Sub()
                Main.optEncoder.Checked = True
                Assert.True(Main.cboPulses.Enabled)
                Main.optResolver.Checked = True
                Assert.False(Main.cboPulses.Enabled)
            End Sub)
    End Sub

    <Fact>
    Public Sub OpenedMotorListFillsThePartNumbers()
        Dim strList As String = Path.Combine(Path.GetTempPath(), "motors.xml")
        ' Poles is given as hex text: 0C is 12, which is what the pole count shows once the part
        ' number is chosen.
        Dim bokMotors As New EldaNia.MotorParametersBook
        With bokMotors.AddMotor()
            .MotorNumber = "M-100"
            .Poles = "0C"
            .commutation = "7306"
        End With
        bokMotors.Save(strList)
        NewMain()
        Answers.Enqueue(strList)
        Run(Sub()
                Main.mnuOpen.PerformClick()
                Assert.Equal("M-100", Main.cmbMotor.Items(0))
                Main.rdoPartNumber.Checked = True
                Assert.Equal(12D, Main.nudPoles.Value)
            End Sub)
        ' Opening a list from elsewhere leaves a MotorParameters.xml copy in the application
        ' folder.
        Assert.True(File.Exists(Path.Combine(strAppFolder, "MotorParameters.xml")))
        ' The copy in the settings folder opens too, and stays.
        Answers.Enqueue(Path.Combine(strAppFolder, "MotorParameters.xml"))
        Run(Sub()
                Main.mnuOpen.PerformClick()
                Assert.Equal("M-100", Main.cmbMotor.Items(0))
            End Sub)
        Assert.Empty(Messages)
        Assert.True(File.Exists(Path.Combine(strAppFolder, "MotorParameters.xml")))
    End Sub

    <Fact>
    Public Sub ReadWithABlankIdStopsWhenTheUnitDoesNotRespond()
        NewMain()
        Run(Sub()
                Main.txtIDNumber.Text = ""
                Main.btnTuneRead.PerformClick()
                Assert.Equal("<<Timeout failure. . .", Main.lblStatusTuning.Text)
                Assert.True(Main.TabControl1.Enabled)
            End Sub)
        Assert.Equal({"Unit has stopped reponding."}, Messages)
    End Sub

End Class
