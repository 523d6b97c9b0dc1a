#Region "Option Statements and NameSpace Imports"
Option Explicit On 
Option Strict On

Imports System
Imports System.IO.Ports
#End Region

Partial Public Class fclsFormMain
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart2()
        '
        'hsbCurrent
        '
        Me.hsbCurrent.Location = New System.Drawing.Point(15, 71)
        Me.hsbCurrent.Maximum = 4104
        Me.hsbCurrent.Name = "hsbCurrent"
        Me.hsbCurrent.Size = New System.Drawing.Size(320, 15)
        Me.hsbCurrent.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.hsbCurrent, "Sets current limit level.")
        Me.hsbCurrent.Value = 822
        '
        'gpbCommIDNum
        '
        Me.gpbCommIDNum.Controls.Add(Me.txtIDNumber)
        Me.gpbCommIDNum.Controls.Add(Me.Label6)
        Me.gpbCommIDNum.Controls.Add(Me.btnReadID)
        Me.gpbCommIDNum.Controls.Add(Me.btnSendID)
        Me.gpbCommIDNum.Controls.Add(Me.Label4)
        Me.gpbCommIDNum.Controls.Add(Me.lblVersion)
        Me.gpbCommIDNum.Enabled = False
        Me.gpbCommIDNum.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gpbCommIDNum.ForeColor = System.Drawing.Color.Navy
        Me.gpbCommIDNum.Location = New System.Drawing.Point(17, 117)
        Me.gpbCommIDNum.Name = "gpbCommIDNum"
        Me.gpbCommIDNum.Size = New System.Drawing.Size(350, 90)
        Me.gpbCommIDNum.TabIndex = 3
        Me.gpbCommIDNum.TabStop = False
        Me.gpbCommIDNum.Text = "Drive ID / Version"
        '
        'txtIDNumber
        '
        Me.txtIDNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIDNumber.Location = New System.Drawing.Point(33, 49)
        Me.txtIDNumber.Name = "txtIDNumber"
        Me.txtIDNumber.Size = New System.Drawing.Size(40, 26)
        Me.txtIDNumber.TabIndex = 8
        Me.txtIDNumber.Text = "99"
        Me.txtIDNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtIDNumber, "Use to display/change the ID number of the drive.")
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(107, 21)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(112, 15)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "Firmware version"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnReadID
        '
        Me.btnReadID.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReadID.ForeColor = System.Drawing.Color.Black
        Me.btnReadID.Location = New System.Drawing.Point(233, 14)
        Me.btnReadID.Name = "btnReadID"
        Me.btnReadID.Size = New System.Drawing.Size(94, 23)
        Me.btnReadID.TabIndex = 6
        Me.btnReadID.Text = "Upload"
        Me.ToolTip1.SetToolTip(Me.btnReadID, "Reads the ID number/firmware version from the drive.")
        '
        'btnSendID
        '
        Me.btnSendID.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSendID.ForeColor = System.Drawing.Color.Black
        Me.btnSendID.Location = New System.Drawing.Point(233, 55)
        Me.btnSendID.Name = "btnSendID"
        Me.btnSendID.Size = New System.Drawing.Size(94, 25)
        Me.btnSendID.TabIndex = 5
        Me.btnSendID.Text = "Download"
        Me.ToolTip1.SetToolTip(Me.btnSendID, "Sends the displayed ID number to the drive.")
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(7, 21)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(110, 15)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Unit ID number"
        '
        'lblVersion
        '
        Me.lblVersion.BackColor = System.Drawing.Color.White
        Me.lblVersion.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblVersion.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.lblVersion.ForeColor = System.Drawing.Color.Black
        Me.lblVersion.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblVersion.Location = New System.Drawing.Point(140, 49)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(40, 27)
        Me.lblVersion.TabIndex = 3
        Me.lblVersion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lblVersion, "Displays the firmware version of the drive.")
        '
        'gpbCommTune
        '
        Me.gpbCommTune.Controls.Add(Me.btnTuneRead)
        Me.gpbCommTune.Controls.Add(Me.btnTuneSend)
        Me.gpbCommTune.Controls.Add(Me.lblComStatTune)
        Me.gpbCommTune.Controls.Add(Me.lblStatusTuning)
        Me.gpbCommTune.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gpbCommTune.ForeColor = System.Drawing.Color.Navy
        Me.gpbCommTune.Location = New System.Drawing.Point(17, 16)
        Me.gpbCommTune.Name = "gpbCommTune"
        Me.gpbCommTune.Size = New System.Drawing.Size(350, 98)
        Me.gpbCommTune.TabIndex = 2
        Me.gpbCommTune.TabStop = False
        Me.gpbCommTune.Text = "Communicate with drive :"
        '
        'btnTuneRead
        '
        Me.btnTuneRead.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTuneRead.ForeColor = System.Drawing.Color.Black
        Me.btnTuneRead.Location = New System.Drawing.Point(200, 68)
        Me.btnTuneRead.Name = "btnTuneRead"
        Me.btnTuneRead.Size = New System.Drawing.Size(112, 23)
        Me.btnTuneRead.TabIndex = 6
        Me.btnTuneRead.Text = "Upload"
        Me.ToolTip1.SetToolTip(Me.btnTuneRead, "Reads values from the drive for " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "this tab and the Input/Output tab.")
        '
        'btnTuneSend
        '
        Me.btnTuneSend.Enabled = False
        Me.btnTuneSend.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTuneSend.ForeColor = System.Drawing.Color.Black
        Me.btnTuneSend.Location = New System.Drawing.Point(40, 68)
        Me.btnTuneSend.Name = "btnTuneSend"
        Me.btnTuneSend.Size = New System.Drawing.Size(112, 23)
        Me.btnTuneSend.TabIndex = 5
        Me.btnTuneSend.Text = "Download"
        Me.ToolTip1.SetToolTip(Me.btnTuneSend, "Send the values on this tab and" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "the Input/Output tab to the drive.")
        '
        'lblComStatTune
        '
        Me.lblComStatTune.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblComStatTune.ForeColor = System.Drawing.Color.Black
        Me.lblComStatTune.Location = New System.Drawing.Point(13, 14)
        Me.lblComStatTune.Name = "lblComStatTune"
        Me.lblComStatTune.Size = New System.Drawing.Size(58, 14)
        Me.lblComStatTune.TabIndex = 4
        Me.lblComStatTune.Text = "Status :"
        '
        'lblStatusTuning
        '
        Me.lblStatusTuning.BackColor = System.Drawing.Color.White
        Me.lblStatusTuning.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStatusTuning.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatusTuning.ForeColor = System.Drawing.Color.Black
        Me.lblStatusTuning.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblStatusTuning.Location = New System.Drawing.Point(13, 29)
        Me.lblStatusTuning.Name = "lblStatusTuning"
        Me.lblStatusTuning.Size = New System.Drawing.Size(324, 32)
        Me.lblStatusTuning.TabIndex = 3
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.Silver
        Me.TabPage2.Controls.Add(Me.gpbAbsMove)
        Me.TabPage2.Controls.Add(Me.gpbCalibrator)
        Me.TabPage2.Controls.Add(Me.gpbHighInertia)
        Me.TabPage2.Controls.Add(Me.gpbInputSetup)
        Me.TabPage2.Controls.Add(Me.gpbControlMode)
        Me.TabPage2.Controls.Add(Me.gpbCommIO)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(757, 527)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Input/Output Setup"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'gpbAbsMove
        '
        Me.gpbAbsMove.Controls.Add(Me.txtAbsLimit)
        Me.gpbAbsMove.Controls.Add(Me.Label21)
        Me.gpbAbsMove.ForeColor = System.Drawing.Color.Navy
        Me.gpbAbsMove.Location = New System.Drawing.Point(17, 308)
        Me.gpbAbsMove.Name = "gpbAbsMove"
        Me.gpbAbsMove.Size = New System.Drawing.Size(350, 76)
        Me.gpbAbsMove.TabIndex = 8
        Me.gpbAbsMove.TabStop = False
        Me.gpbAbsMove.Text = "Absolute move limit"
        '
        'txtAbsLimit
        '
        Me.txtAbsLimit.Location = New System.Drawing.Point(162, 32)
        Me.txtAbsLimit.Name = "txtAbsLimit"
        Me.txtAbsLimit.Size = New System.Drawing.Size(152, 19)
        Me.txtAbsLimit.TabIndex = 29
        Me.txtAbsLimit.Text = "000100.0000"
        Me.txtAbsLimit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtAbsLimit, "Maximum absolute move limit in chosen unit of measure.")
        '
        'Label21
        '
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(36, 32)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(127, 15)
        Me.Label21.TabIndex = 28
        Me.Label21.Text = "Absolute move limit :"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'gpbCalibrator
        '
        Me.gpbCalibrator.Controls.Add(Me.optHour)
        Me.gpbCalibrator.Controls.Add(Me.optMinute)
        Me.gpbCalibrator.Controls.Add(Me.optSecond)
        Me.gpbCalibrator.Controls.Add(Me.txtTolerance)
        Me.gpbCalibrator.Controls.Add(Me.txtCalibrator)
        Me.gpbCalibrator.Controls.Add(Me.txtUnits)
        Me.gpbCalibrator.Controls.Add(Me.Label22)
        Me.gpbCalibrator.Controls.Add(Me.lblCalUnits)
        Me.gpbCalibrator.Controls.Add(Me.Label8)
        Me.gpbCalibrator.ForeColor = System.Drawing.Color.Navy
        Me.gpbCalibrator.Location = New System.Drawing.Point(17, 146)
        Me.gpbCalibrator.Name = "gpbCalibrator"
        Me.gpbCalibrator.Size = New System.Drawing.Size(350, 152)
        Me.gpbCalibrator.TabIndex = 7
        Me.gpbCalibrator.TabStop = False
        Me.gpbCalibrator.Text = "Calibrator Setup"
        '
        'optHour
        '
        Me.optHour.ForeColor = System.Drawing.Color.Black
        Me.optHour.Location = New System.Drawing.Point(247, 55)
        Me.optHour.Name = "optHour"
        Me.optHour.Size = New System.Drawing.Size(61, 17)
        Me.optHour.TabIndex = 33
        Me.optHour.Text = " hour"
        Me.ToolTip1.SetToolTip(Me.optHour, "Selects hours as the units time base.")
        '
        'optMinute
        '
        Me.optMinute.Checked = True
        Me.optMinute.ForeColor = System.Drawing.Color.Black
        Me.optMinute.Location = New System.Drawing.Point(153, 55)
        Me.optMinute.Name = "optMinute"
        Me.optMinute.Size = New System.Drawing.Size(74, 17)
        Me.optMinute.TabIndex = 32
        Me.optMinute.TabStop = True
        Me.optMinute.Text = " minute"
        Me.ToolTip1.SetToolTip(Me.optMinute, "Selects minutes as the units time base.")
        '
        'optSecond
        '
        Me.optSecond.ForeColor = System.Drawing.Color.Black
        Me.optSecond.Location = New System.Drawing.Point(53, 55)
        Me.optSecond.Name = "optSecond"
        Me.optSecond.Size = New System.Drawing.Size(80, 16)
        Me.optSecond.TabIndex = 31
        Me.optSecond.Text = " second"
        Me.ToolTip1.SetToolTip(Me.optSecond, "Selects seconds as the units time base.")
        '
        'txtTolerance
        '
        Me.txtTolerance.Location = New System.Drawing.Point(160, 118)
        Me.txtTolerance.Name = "txtTolerance"
        Me.txtTolerance.Size = New System.Drawing.Size(152, 19)
        Me.txtTolerance.TabIndex = 29
        Me.txtTolerance.Text = "01.000"
        Me.txtTolerance.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtTolerance, "Plus/minus tolerance, in chosen unit of measure," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "before the ""in pos" & _
                "ition"" output occurs." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        '
        'txtCalibrator
        '
        Me.txtCalibrator.Location = New System.Drawing.Point(160, 90)
        Me.txtCalibrator.Name = "txtCalibrator"
        Me.txtCalibrator.Size = New System.Drawing.Size(152, 19)
        Me.txtCalibrator.TabIndex = 28
        Me.txtCalibrator.Text = "002048.0000"
        Me.txtCalibrator.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtCalibrator, "Number of pulses per chosen unit of measure.")
        '
        'txtUnits
        '
        Me.txtUnits.Location = New System.Drawing.Point(159, 24)
        Me.txtUnits.Name = "txtUnits"
        Me.txtUnits.Size = New System.Drawing.Size(153, 19)
        Me.txtUnits.TabIndex = 27
        Me.txtUnits.Text = "revolutions"
        Me.txtUnits.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtUnits, "Any single word to describe the process unit of measure," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(i.e.,revs.,inches,feet,boxes,etc.)" & _
                "")
        '
        'Label22
        '
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(40, 118)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(112, 15)
        Me.Label22.TabIndex = 26
        Me.Label22.Text = "Tolerance (+/-) :"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCalUnits
        '
        Me.lblCalUnits.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCalUnits.ForeColor = System.Drawing.Color.Black
        Me.lblCalUnits.Location = New System.Drawing.Point(7, 90)
        Me.lblCalUnits.Name = "lblCalUnits"
        Me.lblCalUnits.Size = New System.Drawing.Size(146, 16)
        Me.lblCalUnits.TabIndex = 25
        Me.lblCalUnits.Text = "pulses / revolutions :"
        Me.lblCalUnits.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(33, 24)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(114, 16)
        Me.Label8.TabIndex = 24
        Me.Label8.Text = "Unit of measure :"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'gpbHighInertia
        '
        Me.gpbHighInertia.Controls.Add(Me.chkHighInertia)
        Me.gpbHighInertia.Controls.Add(Me.lblIntgThreshold)
        Me.gpbHighInertia.Controls.Add(Me.Label18)
        Me.gpbHighInertia.Controls.Add(Me.hsbIntgThreshold)
        Me.gpbHighInertia.ForeColor = System.Drawing.Color.Navy
        Me.gpbHighInertia.Location = New System.Drawing.Point(17, 395)
        Me.gpbHighInertia.Name = "gpbHighInertia"
        Me.gpbHighInertia.Size = New System.Drawing.Size(350, 118)
        Me.gpbHighInertia.TabIndex = 6
        Me.gpbHighInertia.TabStop = False
        Me.gpbHighInertia.Text = "High Inertia Compensation"
        '
        'chkHighInertia
        '
        Me.chkHighInertia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkHighInertia.ForeColor = System.Drawing.Color.Black
        Me.chkHighInertia.Location = New System.Drawing.Point(58, 26)
        Me.chkHighInertia.Name = "chkHighInertia"
        Me.chkHighInertia.Size = New System.Drawing.Size(234, 23)
        Me.chkHighInertia.TabIndex = 25
        Me.chkHighInertia.Text = " Enable high inertia compensation"
        '
        'lblIntgThreshold
        '
        Me.lblIntgThreshold.BackColor = System.Drawing.Color.White
        Me.lblIntgThreshold.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblIntgThreshold.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIntgThreshold.ForeColor = System.Drawing.Color.Black
        Me.lblIntgThreshold.Location = New System.Drawing.Point(286, 60)
        Me.lblIntgThreshold.Name = "lblIntgThreshold"
        Me.lblIntgThreshold.Size = New System.Drawing.Size(47, 16)
        Me.lblIntgThreshold.TabIndex = 24
        Me.lblIntgThreshold.Text = "30"
        Me.lblIntgThreshold.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(17, 61)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(152, 16)
        Me.Label18.TabIndex = 23
        Me.Label18.Text = "Integral threshold (counts) :"
        '
        'hsbIntgThreshold
        '
        Me.hsbIntgThreshold.Location = New System.Drawing.Point(17, 77)
        Me.hsbIntgThreshold.Maximum = 264
        Me.hsbIntgThreshold.Name = "hsbIntgThreshold"
        Me.hsbIntgThreshold.Size = New System.Drawing.Size(316, 16)
        Me.hsbIntgThreshold.TabIndex = 22
        Me.hsbIntgThreshold.Value = 30
        '
        'gpbInputSetup
        '
        Me.gpbInputSetup.Controls.Add(Me.chkDisablePeak)
        Me.gpbInputSetup.Controls.Add(Me.chkBeginSeq)
        Me.gpbInputSetup.Controls.Add(Me.chkIgnoreOSC)
        Me.gpbInputSetup.Controls.Add(Me.chkResetSequence)
        Me.gpbInputSetup.Controls.Add(Me.chkEnableJog)
        Me.gpbInputSetup.Controls.Add(Me.chkEnableOTLimit)
        Me.gpbInputSetup.Controls.Add(Me.lblDebounce)
        Me.gpbInputSetup.Controls.Add(Me.Label16)
        Me.gpbInputSetup.Controls.Add(Me.hsbDebounce)
        Me.gpbInputSetup.ForeColor = System.Drawing.Color.Navy
        Me.gpbInputSetup.Location = New System.Drawing.Point(390, 292)
        Me.gpbInputSetup.Name = "gpbInputSetup"
        Me.gpbInputSetup.Size = New System.Drawing.Size(350, 222)
        Me.gpbInputSetup.TabIndex = 5
        Me.gpbInputSetup.TabStop = False
        Me.gpbInputSetup.Text = "Input Setup"
        '
        'chkDisablePeak
        '
        Me.chkDisablePeak.ForeColor = System.Drawing.Color.Black
        Me.chkDisablePeak.Location = New System.Drawing.Point(56, 190)
        Me.chkDisablePeak.Name = "chkDisablePeak"
        Me.chkDisablePeak.Size = New System.Drawing.Size(288, 21)
        Me.chkDisablePeak.TabIndex = 30
        Me.chkDisablePeak.Text = " Disable peak current"
        Me.ToolTip1.SetToolTip(Me.chkDisablePeak, "Limits motor current to set level.")
        '
        'chkBeginSeq
        '
        Me.chkBeginSeq.ForeColor = System.Drawing.Color.Black
        Me.chkBeginSeq.Location = New System.Drawing.Point(56, 115)
        Me.chkBeginSeq.Name = "chkBeginSeq"
        Me.chkBeginSeq.Size = New System.Drawing.Size(288, 21)
        Me.chkBeginSeq.TabIndex = 29
        Me.chkBeginSeq.Text = " Begin sequence when drive is enabled"
        Me.ToolTip1.SetToolTip(Me.chkBeginSeq, "Begin execution of segment programming" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "when the drive is enabled.")
        '
        'chkIgnoreOSC
        '
        Me.chkIgnoreOSC.ForeColor = System.Drawing.Color.Black
        Me.chkIgnoreOSC.Location = New System.Drawing.Point(56, 166)
        Me.chkIgnoreOSC.Name = "chkIgnoreOSC"
        Me.chkIgnoreOSC.Size = New System.Drawing.Size(288, 21)
        Me.chkIgnoreOSC.TabIndex = 28
        Me.chkIgnoreOSC.Text = " Ignore ""On Set Current"" during ACCEL"
        Me.ToolTip1.SetToolTip(Me.chkIgnoreOSC, "Prevents ""On Set Curent/Jump To"" " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "segment processing during mot" & _
                "or startup.")
        '
        'chkResetSequence
        '
        Me.chkResetSequence.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkResetSequence.ForeColor = System.Drawing.Color.Black
        Me.chkResetSequence.Location = New System.Drawing.Point(56, 141)
        Me.chkResetSequence.Name = "chkResetSequence"
        Me.chkResetSequence.Size = New System.Drawing.Size(288, 20)
        Me.chkResetSequence.TabIndex = 27
        Me.chkResetSequence.Text = " Reset sequence when disabling drive"
        Me.ToolTip1.SetToolTip(Me.chkResetSequence, "Resets the segment execution to the " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "starting segment when the drive " & _
                "is disabled.")
        '
        'chkEnableJog
        '
        Me.chkEnableJog.ForeColor = System.Drawing.Color.Black
        Me.chkEnableJog.Location = New System.Drawing.Point(56, 90)
        Me.chkEnableJog.Name = "chkEnableJog"
        Me.chkEnableJog.Size = New System.Drawing.Size(288, 20)
        Me.chkEnableJog.TabIndex = 26
        Me.chkEnableJog.Text = " Use inputs 2/3 for jogging"
        Me.ToolTip1.SetToolTip(Me.chkEnableJog, "Configures Input 2 and 3 as ""+/-JOG"" inputs.")
        '
        'chkEnableOTLimit
        '
        Me.chkEnableOTLimit.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEnableOTLimit.ForeColor = System.Drawing.Color.Black
        Me.chkEnableOTLimit.Location = New System.Drawing.Point(56, 64)
        Me.chkEnableOTLimit.Name = "chkEnableOTLimit"
        Me.chkEnableOTLimit.Size = New System.Drawing.Size(288, 21)
        Me.chkEnableOTLimit.TabIndex = 25
        Me.chkEnableOTLimit.Text = " Use inputs 1/8 for overtravel limit switches"
        Me.ToolTip1.SetToolTip(Me.chkEnableOTLimit, "Select Input1 and 8 for use as overtravel limits." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "High input stops motor r" & _
                "otation in the selected direction.")
        '
        'lblDebounce
        '
        Me.lblDebounce.BackColor = System.Drawing.Color.White
        Me.lblDebounce.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDebounce.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDebounce.ForeColor = System.Drawing.Color.Black
        Me.lblDebounce.Location = New System.Drawing.Point(289, 20)
        Me.lblDebounce.Name = "lblDebounce"
        Me.lblDebounce.Size = New System.Drawing.Size(48, 16)
        Me.lblDebounce.TabIndex = 24
        Me.lblDebounce.Text = "30"
        Me.lblDebounce.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(17, 20)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(151, 16)
        Me.Label16.TabIndex = 23
        Me.Label16.Text = "Debounce time (ms) :"
        '
        'hsbDebounce
        '
        Me.hsbDebounce.Location = New System.Drawing.Point(17, 37)
        Me.hsbDebounce.Maximum = 259
        Me.hsbDebounce.Name = "hsbDebounce"
        Me.hsbDebounce.Size = New System.Drawing.Size(320, 16)
        Me.hsbDebounce.TabIndex = 22
        Me.ToolTip1.SetToolTip(Me.hsbDebounce, "Filters switch contact bounce or relay chatter," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "range 0 to 250 ms.")
        Me.hsbDebounce.Value = 30
        '
        'gpbControlMode
        '
        Me.gpbControlMode.Controls.Add(Me.lblDeadBand)
        Me.gpbControlMode.Controls.Add(Me.Label23)
        Me.gpbControlMode.Controls.Add(Me.chkRamp)
        Me.gpbControlMode.Controls.Add(Me.chkCoast)
        Me.gpbControlMode.Controls.Add(Me.txtRatio)
        Me.gpbControlMode.Controls.Add(Me.Label47)
        Me.gpbControlMode.Controls.Add(Me.lblVelDecel)
        Me.gpbControlMode.Controls.Add(Me.Label46)
        Me.gpbControlMode.Controls.Add(Me.Label14)
        Me.gpbControlMode.Controls.Add(Me.Label44)
        Me.gpbControlMode.Controls.Add(Me.hsbVelDecel)
        Me.gpbControlMode.Controls.Add(Me.hsbOffset)
        Me.gpbControlMode.Controls.Add(Me.hsbDeadBand)
        Me.gpbControlMode.Controls.Add(Me.lblVelAccel)
        Me.gpbControlMode.Controls.Add(Me.lblOffset)
        Me.gpbControlMode.Controls.Add(Me.Label17)
        Me.gpbControlMode.Controls.Add(Me.hsbVelAccel)
        Me.gpbControlMode.Controls.Add(Me.lblVelSpeed)
        Me.gpbControlMode.Controls.Add(Me.Label20)
        Me.gpbControlMode.Controls.Add(Me.hsbVelSpeed)
        Me.gpbControlMode.Controls.Add(Me.optRatio)
        Me.gpbControlMode.Controls.Add(Me.optTorque)
        Me.gpbControlMode.Controls.Add(Me.optIndexer)
        Me.gpbControlMode.Controls.Add(Me.optVelocity)
        Me.gpbControlMode.ForeColor = System.Drawing.Color.Navy
        Me.gpbControlMode.Location = New System.Drawing.Point(390, 16)
        Me.gpbControlMode.Name = "gpbControlMode"
        Me.gpbControlMode.Size = New System.Drawing.Size(350, 268)
        Me.gpbControlMode.TabIndex = 4
        Me.gpbControlMode.TabStop = False
        Me.gpbControlMode.Text = "Control Mode"
        '
        'lblDeadBand
        '
        Me.lblDeadBand.BackColor = System.Drawing.Color.White
        Me.lblDeadBand.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDeadBand.Enabled = False
        Me.lblDeadBand.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDeadBand.ForeColor = System.Drawing.Color.Black
        Me.lblDeadBand.Location = New System.Drawing.Point(284, 88)
        Me.lblDeadBand.Name = "lblDeadBand"
        Me.lblDeadBand.Size = New System.Drawing.Size(60, 17)
        Me.lblDeadBand.TabIndex = 38
        Me.lblDeadBand.Text = "0000h"
        Me.lblDeadBand.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label23
        '
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(273, 242)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(34, 16)
        Me.Label23.TabIndex = 31
        Me.Label23.Text = ":1"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkRamp
        '
        Me.chkRamp.Enabled = False
        Me.chkRamp.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkRamp.ForeColor = System.Drawing.Color.Black
        Me.chkRamp.Location = New System.Drawing.Point(37, 156)
        Me.chkRamp.Name = "chkRamp"
        Me.chkRamp.Size = New System.Drawing.Size(105, 19)
        Me.chkRamp.TabIndex = 30
        Me.chkRamp.Text = " Ramp to stop"
        Me.ToolTip1.SetToolTip(Me.chkRamp, "Controlled stop, dictated by ""decel"" setting.")
        '
        'chkCoast
        '
        Me.chkCoast.Checked = True
        Me.chkCoast.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCoast.Enabled = False
        Me.chkCoast.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCoast.ForeColor = System.Drawing.Color.Black
        Me.chkCoast.Location = New System.Drawing.Point(37, 133)
        Me.chkCoast.Name = "chkCoast"
        Me.chkCoast.Size = New System.Drawing.Size(98, 21)
        Me.chkCoast.TabIndex = 29
        Me.chkCoast.Text = " Coast to stop"
        Me.ToolTip1.SetToolTip(Me.chkCoast, "Uncontrolled stop, dictated by system dynamics.")
        '
        'txtRatio
        '
        Me.txtRatio.Enabled = False
        Me.txtRatio.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRatio.Location = New System.Drawing.Point(167, 239)
        Me.txtRatio.Name = "txtRatio"
        Me.txtRatio.Size = New System.Drawing.Size(102, 23)
        Me.txtRatio.TabIndex = 28
        Me.txtRatio.Text = "01.000"
        Me.txtRatio.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtRatio, "Desired ratio,range .001 to 9.999")
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.ForeColor = System.Drawing.Color.Black
        Me.Label47.Location = New System.Drawing.Point(80, 109)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(70, 13)
        Me.Label47.TabIndex = 37
        Me.Label47.Text = "Dead Band"
        '
        'lblVelDecel
        '
        Me.lblVelDecel.BackColor = System.Drawing.Color.White
        Me.lblVelDecel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblVelDecel.Enabled = False
        Me.lblVelDecel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVelDecel.ForeColor = System.Drawing.Color.Black
        Me.lblVelDecel.Location = New System.Drawing.Point(297, 165)
        Me.lblVelDecel.Name = "lblVelDecel"
        Me.lblVelDecel.Size = New System.Drawing.Size(47, 16)
        Me.lblVelDecel.TabIndex = 27
        Me.lblVelDecel.Text = "0.10"
        Me.lblVelDecel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.ForeColor = System.Drawing.Color.Black
        Me.Label46.Location = New System.Drawing.Point(109, 72)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(41, 13)
        Me.Label46.TabIndex = 35
        Me.Label46.Text = "Offset"
        '
        'Label14
        '
        Me.Label14.Enabled = False
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(160, 167)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(87, 16)
        Me.Label14.TabIndex = 26
        Me.Label14.Text = "Decel (sec.)"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.Black
        Me.Label44.Location = New System.Drawing.Point(238, 55)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(33, 12)
        Me.Label44.TabIndex = 33
        Me.Label44.Text = " - 0 + "
        '
        'hsbVelDecel
        '
        Me.hsbVelDecel.Enabled = False
        Me.hsbVelDecel.Location = New System.Drawing.Point(160, 183)
        Me.hsbVelDecel.Maximum = 3008
        Me.hsbVelDecel.Name = "hsbVelDecel"
        Me.hsbVelDecel.Size = New System.Drawing.Size(184, 16)
        Me.hsbVelDecel.TabIndex = 25
        Me.ToolTip1.SetToolTip(Me.hsbVelDecel, "Adjusts the deceration rate " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "for the velocity or torque mode." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(must select ""Ramp to stop"")")
        Me.hsbVelDecel.Value = 10
        '
        'hsbOffset
        '
        Me.hsbOffset.Enabled = False
        Me.hsbOffset.LargeChange = 1000
        Me.hsbOffset.Location = New System.Drawing.Point(160, 69)
        Me.hsbOffset.Maximum = 511000
        Me.hsbOffset.Minimum = -511000
        Me.hsbOffset.Name = "hsbOffset"
        Me.hsbOffset.Size = New System.Drawing.Size(184, 16)
        Me.hsbOffset.SmallChange = 1000
        Me.hsbOffset.TabIndex = 32
        '
        'hsbDeadBand
        '
        Me.hsbDeadBand.Enabled = False
        Me.hsbDeadBand.LargeChange = 1000
        Me.hsbDeadBand.Location = New System.Drawing.Point(160, 106)
        Me.hsbDeadBand.Maximum = 767000
        Me.hsbDeadBand.Name = "hsbDeadBand"
        Me.hsbDeadBand.Size = New System.Drawing.Size(183, 16)
        Me.hsbDeadBand.SmallChange = 1000
        Me.hsbDeadBand.TabIndex = 36
        '
        'lblVelAccel
        '
        Me.lblVelAccel.BackColor = System.Drawing.Color.White
        Me.lblVelAccel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblVelAccel.Enabled = False
        Me.lblVelAccel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVelAccel.ForeColor = System.Drawing.Color.Black
        Me.lblVelAccel.Location = New System.Drawing.Point(297, 126)
        Me.lblVelAccel.Name = "lblVelAccel"
        Me.lblVelAccel.Size = New System.Drawing.Size(47, 16)
        Me.lblVelAccel.TabIndex = 24
        Me.lblVelAccel.Text = "0.10"
        Me.lblVelAccel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblOffset
        '
        Me.lblOffset.BackColor = System.Drawing.Color.White
        Me.lblOffset.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblOffset.Enabled = False
        Me.lblOffset.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOffset.ForeColor = System.Drawing.Color.Black
        Me.lblOffset.Location = New System.Drawing.Point(284, 49)
        Me.lblOffset.Name = "lblOffset"
        Me.lblOffset.Size = New System.Drawing.Size(59, 19)
        Me.lblOffset.TabIndex = 34
        Me.lblOffset.Text = "0000h"
        Me.lblOffset.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label17
        '
        Me.Label17.Enabled = False
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(160, 128)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(87, 16)
        Me.Label17.TabIndex = 23
        Me.Label17.Text = "Accel (sec.)"
        '
        'hsbVelAccel
        '
        Me.hsbVelAccel.Enabled = False
        Me.hsbVelAccel.Location = New System.Drawing.Point(160, 144)
        Me.hsbVelAccel.Maximum = 3008
        Me.hsbVelAccel.Name = "hsbVelAccel"
        Me.hsbVelAccel.Size = New System.Drawing.Size(184, 16)
        Me.hsbVelAccel.TabIndex = 22
        Me.ToolTip1.SetToolTip(Me.hsbVelAccel, "Adjusts acceration rate for velocity or torque mode.")
        Me.hsbVelAccel.Value = 10
        '
        'lblVelSpeed
        '
        Me.lblVelSpeed.BackColor = System.Drawing.Color.White
        Me.lblVelSpeed.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblVelSpeed.Enabled = False
        Me.lblVelSpeed.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVelSpeed.ForeColor = System.Drawing.Color.Black
        Me.lblVelSpeed.Location = New System.Drawing.Point(297, 14)
        Me.lblVelSpeed.Name = "lblVelSpeed"
        Me.lblVelSpeed.Size = New System.Drawing.Size(47, 16)
        Me.lblVelSpeed.TabIndex = 21
        Me.lblVelSpeed.Text = "1000"
        Me.lblVelSpeed.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label20
        '
        Me.Label20.Enabled = False
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(160, 13)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(87, 16)
        Me.Label20.TabIndex = 20
        Me.Label20.Text = "Speed (rpm)"
        '
        'hsbVelSpeed
        '
        Me.hsbVelSpeed.Enabled = False
        Me.hsbVelSpeed.Location = New System.Drawing.Point(160, 31)
        Me.hsbVelSpeed.Maximum = 20009
        Me.hsbVelSpeed.Minimum = 1
        Me.hsbVelSpeed.Name = "hsbVelSpeed"
        Me.hsbVelSpeed.Size = New System.Drawing.Size(184, 16)
        Me.hsbVelSpeed.TabIndex = 19
        Me.ToolTip1.SetToolTip(Me.hsbVelSpeed, "Adjusts maximum speed for velocity or torque mode.")
        Me.hsbVelSpeed.Value = 1000
        '
        'optRatio
        '
        Me.optRatio.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optRatio.ForeColor = System.Drawing.Color.Black
        Me.optRatio.Location = New System.Drawing.Point(13, 236)
        Me.optRatio.Name = "optRatio"
        Me.optRatio.Size = New System.Drawing.Size(154, 25)
        Me.optRatio.TabIndex = 3
        Me.optRatio.Text = " Ratio mode --------->"
        Me.ToolTip1.SetToolTip(Me.optRatio, "Selects the ratio mode, speed determined" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "by external master frequency an" & _
                "d set ratio.")
        '
        'optTorque
        '
        Me.optTorque.ForeColor = System.Drawing.Color.Black
        Me.optTorque.Location = New System.Drawing.Point(13, 182)
        Me.optTorque.Name = "optTorque"
        Me.optTorque.Size = New System.Drawing.Size(112, 21)
        Me.optTorque.TabIndex = 2
        Me.optTorque.Text = " Torque mode"
        Me.ToolTip1.SetToolTip(Me.optTorque, "Selects the torque mode,system control" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "determined largely by current" & _
                " limit setting.")
        '
        'optIndexer
        '
        Me.optIndexer.Checked = True
        Me.optIndexer.ForeColor = System.Drawing.Color.Black
        Me.optIndexer.Location = New System.Drawing.Point(13, 213)
        Me.optIndexer.Name = "optIndexer"
        Me.optIndexer.Size = New System.Drawing.Size(112, 21)
        Me.optIndexer.TabIndex = 1
        Me.optIndexer.TabStop = True
        Me.optIndexer.Text = " Indexer mode"
        Me.ToolTip1.SetToolTip(Me.optIndexer, "Selects indexer mode,system control" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "determined by segment programm" & _
                "ing.")
        '
        'optVelocity
        '
        Me.optVelocity.ForeColor = System.Drawing.Color.Black
        Me.optVelocity.Location = New System.Drawing.Point(13, 21)
        Me.optVelocity.Name = "optVelocity"
        Me.optVelocity.Size = New System.Drawing.Size(147, 24)
        Me.optVelocity.TabIndex = 0
        Me.optVelocity.Text = " Velocity mode ------>"
        Me.ToolTip1.SetToolTip(Me.optVelocity, "Selects the velocity mode, unit responds" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "to an external speed voltag" & _
                "e reference.")
        '
        'gpbCommIO
        '
        Me.gpbCommIO.Controls.Add(Me.btnIORead)
        Me.gpbCommIO.Controls.Add(Me.btnIOSend)
        Me.gpbCommIO.Controls.Add(Me.lblComStatIO)
        Me.gpbCommIO.Controls.Add(Me.lblStatusIO)
        Me.gpbCommIO.ForeColor = System.Drawing.Color.Navy
        Me.gpbCommIO.Location = New System.Drawing.Point(17, 16)
        Me.gpbCommIO.Name = "gpbCommIO"
        Me.gpbCommIO.Size = New System.Drawing.Size(350, 116)
        Me.gpbCommIO.TabIndex = 3
        Me.gpbCommIO.TabStop = False
        Me.gpbCommIO.Text = "Communicate with drive :"
        '
        'btnIORead
        '
        Me.btnIORead.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnIORead.ForeColor = System.Drawing.Color.Black
        Me.btnIORead.Location = New System.Drawing.Point(200, 76)
        Me.btnIORead.Name = "btnIORead"
        Me.btnIORead.Size = New System.Drawing.Size(112, 23)
        Me.btnIORead.TabIndex = 7
        Me.btnIORead.Text = "Upload"
        Me.ToolTip1.SetToolTip(Me.btnIORead, "Reads values from the drive for " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "this tab and the Tuning tab.")
        '
        'btnIOSend
        '
        Me.btnIOSend.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnIOSend.ForeColor = System.Drawing.Color.Black
        Me.btnIOSend.Location = New System.Drawing.Point(40, 76)
        Me.btnIOSend.Name = "btnIOSend"
        Me.btnIOSend.Size = New System.Drawing.Size(112, 23)
        Me.btnIOSend.TabIndex = 5
        Me.btnIOSend.Text = "Download"
        Me.ToolTip1.SetToolTip(Me.btnIOSend, "Send the values on this tab and" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "the Tuning tab to the drive." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        '
        'lblComStatIO
        '
        Me.lblComStatIO.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblComStatIO.ForeColor = System.Drawing.Color.Black
        Me.lblComStatIO.Location = New System.Drawing.Point(13, 14)
        Me.lblComStatIO.Name = "lblComStatIO"
        Me.lblComStatIO.Size = New System.Drawing.Size(60, 15)
        Me.lblComStatIO.TabIndex = 4
        Me.lblComStatIO.Text = "Status :"
        '
        'lblStatusIO
        '
        Me.lblStatusIO.BackColor = System.Drawing.Color.White
        Me.lblStatusIO.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStatusIO.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatusIO.ForeColor = System.Drawing.Color.Black
        Me.lblStatusIO.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblStatusIO.Location = New System.Drawing.Point(13, 35)
        Me.lblStatusIO.Name = "lblStatusIO"
        Me.lblStatusIO.Size = New System.Drawing.Size(324, 32)
        Me.lblStatusIO.TabIndex = 3
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.Silver
        Me.TabPage3.Controls.Add(Me.btnVerify)
        Me.TabPage3.Controls.Add(Me.lblProgVersion)
        Me.TabPage3.Controls.Add(Me.Label37)
        Me.TabPage3.Controls.Add(Me.gpbBatch)
        Me.TabPage3.Controls.Add(Me.lstCommand)
        Me.TabPage3.Controls.Add(Me.gpbProfile)
        Me.TabPage3.Controls.Add(Me.btnDeleteAll)
        Me.TabPage3.Controls.Add(Me.btnReplace)
        Me.TabPage3.Controls.Add(Me.btnDelete)
        Me.TabPage3.Controls.Add(Me.btnInsert)
        Me.TabPage3.Controls.Add(Me.btnAdd)
        Me.TabPage3.Controls.Add(Me.txtGoToSegment)
        Me.TabPage3.Controls.Add(Me.btnGoTo)
        Me.TabPage3.Controls.Add(Me.lblSelSegment)
        Me.TabPage3.Controls.Add(Me.Label24)
        Me.TabPage3.Controls.Add(Me.lstProgram)
        Me.TabPage3.Controls.Add(Me.gpbCommSegment)
        Me.TabPage3.Controls.Add(Me.gpbDoLoop)
        Me.TabPage3.Controls.Add(Me.gpbCommandOnly)
        Me.TabPage3.Controls.Add(Me.gpbCallSub)
        Me.TabPage3.Controls.Add(Me.gpbNoOp)
        Me.TabPage3.Controls.Add(Me.gpbSetCtrlMode)
        Me.TabPage3.Controls.Add(Me.gpbSetCommand)
        Me.TabPage3.Controls.Add(Me.gpbIndexMove)
        Me.TabPage3.Controls.Add(Me.gpbMaster)
        Me.TabPage3.Controls.Add(Me.gpbUnassigned)
        Me.TabPage3.Controls.Add(Me.gpbTimeDelay)
        Me.TabPage3.Controls.Add(Me.gpbOutputs)
        Me.TabPage3.Controls.Add(Me.gpbInputs)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(757, 527)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Segment Programming"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'btnVerify
        '
        Me.btnVerify.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVerify.ForeColor = System.Drawing.Color.Black
        Me.btnVerify.Location = New System.Drawing.Point(153, 491)
        Me.btnVerify.Name = "btnVerify"
        Me.btnVerify.Size = New System.Drawing.Size(80, 24)
        Me.btnVerify.TabIndex = 27
        Me.btnVerify.Text = "&Verify"
        Me.ToolTip1.SetToolTip(Me.btnVerify, "Verify Segment Program with program in memory")
        '
        'lblProgVersion
        '
        Me.lblProgVersion.BackColor = System.Drawing.Color.White
        Me.lblProgVersion.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblProgVersion.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgVersion.Location = New System.Drawing.Point(127, 131)
        Me.lblProgVersion.Name = "lblProgVersion"
        Me.lblProgVersion.Size = New System.Drawing.Size(64, 21)
        Me.lblProgVersion.TabIndex = 26
        Me.lblProgVersion.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.lblProgVersion, "Displays the currently active segment at which ""edit"" actions will occur.")
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(27, 134)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(99, 13)
        Me.Label37.TabIndex = 25
        Me.Label37.Text = "Program Version"
        '
        'gpbBatch
        '
        Me.gpbBatch.Controls.Add(Me.Label9)
        Me.gpbBatch.Controls.Add(Me.txtBatch)
        Me.gpbBatch.ForeColor = System.Drawing.Color.Navy
        Me.gpbBatch.Location = New System.Drawing.Point(390, 173)
        Me.gpbBatch.Name = "gpbBatch"
        Me.gpbBatch.Size = New System.Drawing.Size(350, 201)
        Me.gpbBatch.TabIndex = 24
        Me.gpbBatch.TabStop = False
        Me.gpbBatch.Text = "Batch"
        Me.ToolTip1.SetToolTip(Me.gpbBatch, "Active program command.")
        Me.gpbBatch.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(42, 94)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(61, 20)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "Batch:"
        '
        'txtBatch
        '
        Me.txtBatch.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBatch.Location = New System.Drawing.Point(109, 91)
        Me.txtBatch.MaxLength = 10
        Me.txtBatch.Name = "txtBatch"
        Me.txtBatch.Size = New System.Drawing.Size(126, 26)
        Me.txtBatch.TabIndex = 0
        Me.txtBatch.Text = "0"
        Me.txtBatch.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lstCommand
        '
        Me.lstCommand.ColumnWidth = 160
        Me.lstCommand.HorizontalScrollbar = True
        Me.lstCommand.Location = New System.Drawing.Point(390, 381)
        Me.lstCommand.MultiColumn = True
        Me.lstCommand.Name = "lstCommand"
        Me.lstCommand.ScrollAlwaysVisible = True
        Me.lstCommand.Size = New System.Drawing.Size(350, 134)
        Me.lstCommand.Sorted = True
        Me.lstCommand.TabIndex = 12
        '
        'gpbProfile
        '
        Me.gpbProfile.Controls.Add(Me.chkUseAlways)
        Me.gpbProfile.Controls.Add(Me.lblSpeed)
        Me.gpbProfile.Controls.Add(Me.lblSpeedRate)
        Me.gpbProfile.Controls.Add(Me.hsbSpeed)
        Me.gpbProfile.Controls.Add(Me.lblAccel)
        Me.gpbProfile.Controls.Add(Me.Label32)
        Me.gpbProfile.Controls.Add(Me.hsbAccel)
        Me.gpbProfile.ForeColor = System.Drawing.Color.Navy
        Me.gpbProfile.Location = New System.Drawing.Point(390, 16)
        Me.gpbProfile.Name = "gpbProfile"
        Me.gpbProfile.Size = New System.Drawing.Size(350, 145)
        Me.gpbProfile.TabIndex = 11
        Me.gpbProfile.TabStop = False
        Me.gpbProfile.Text = "Move Profile"
        '
        'chkUseAlways
        '
        Me.chkUseAlways.ForeColor = System.Drawing.Color.Black
        Me.chkUseAlways.Location = New System.Drawing.Point(90, 118)
        Me.chkUseAlways.Name = "chkUseAlways"
        Me.chkUseAlways.Size = New System.Drawing.Size(203, 24)
        Me.chkUseAlways.TabIndex = 34
        Me.chkUseAlways.Text = " Always use these settings"
        '
        'lblSpeed
        '
        Me.lblSpeed.BackColor = System.Drawing.Color.White
    End Sub

#End Region

End Class
