Option Strict Off
Option Explicit On
Imports System.ComponentModel.Container
Imports System.IO.File
Imports System.IO.Ports
Imports System.Drawing.Printing
Partial Public Class fclsFormMain
	Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtPartNumber = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.gpbModel = New System.Windows.Forms.GroupBox()
        Me.optRange20 = New System.Windows.Forms.RadioButton()
        Me.optRange8 = New System.Windows.Forms.RadioButton()
        Me.optRange35 = New System.Windows.Forms.RadioButton()
        Me.optRange15 = New System.Windows.Forms.RadioButton()
        Me.optRange5 = New System.Windows.Forms.RadioButton()
        Me.gpbJogAccSetup = New System.Windows.Forms.GroupBox()
        Me.lblJogPlus = New System.Windows.Forms.Label()
        Me.lblJogRatePlus = New System.Windows.Forms.Label()
        Me.hsbJogPlus = New System.Windows.Forms.HScrollBar()
        Me.lblJogAccMinus = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.hsbJogAccMinus = New System.Windows.Forms.HScrollBar()
        Me.lblJogMinus = New System.Windows.Forms.Label()
        Me.lblJogRateMinus = New System.Windows.Forms.Label()
        Me.hsbJogMinus = New System.Windows.Forms.HScrollBar()
        Me.lblJogAccPlus = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.hsbJogAccPlus = New System.Windows.Forms.HScrollBar()
        Me.gpbMtrFdbkSU = New System.Windows.Forms.GroupBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmbMotor = New System.Windows.Forms.ComboBox()
        Me.rdoPartNumber = New System.Windows.Forms.RadioButton()
        Me.rdoPoles = New System.Windows.Forms.RadioButton()
        Me.nudPoles = New System.Windows.Forms.NumericUpDown()
        Me.gpbMotorDir = New System.Windows.Forms.GroupBox()
        Me.optPlusCCW = New System.Windows.Forms.RadioButton()
        Me.optPlusCW = New System.Windows.Forms.RadioButton()
        Me.cboPulses = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.optEncoder = New System.Windows.Forms.RadioButton()
        Me.optResolver = New System.Windows.Forms.RadioButton()
        Me.gpbTuningSU = New System.Windows.Forms.GroupBox()
        Me.optIFault = New System.Windows.Forms.RadioButton()
        Me.optIFoldback = New System.Windows.Forms.RadioButton()
        Me.nudDgain = New System.Windows.Forms.NumericUpDown()
        Me.nudIGain = New System.Windows.Forms.NumericUpDown()
        Me.nudPGain = New System.Windows.Forms.NumericUpDown()
        Me.chk4xGain = New System.Windows.Forms.CheckBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblCurrent = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.hsbCurrent = New System.Windows.Forms.HScrollBar()
        Me.gpbCommIDNum = New System.Windows.Forms.GroupBox()
        Me.txtIDNumber = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btnReadID = New System.Windows.Forms.Button()
        Me.btnSendID = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.gpbCommTune = New System.Windows.Forms.GroupBox()
        Me.btnTuneRead = New System.Windows.Forms.Button()
        Me.btnTuneSend = New System.Windows.Forms.Button()
        Me.lblComStatTune = New System.Windows.Forms.Label()
        Me.lblStatusTuning = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.gpbAbsMove = New System.Windows.Forms.GroupBox()
        Me.txtAbsLimit = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.gpbCalibrator = New System.Windows.Forms.GroupBox()
        Me.optHour = New System.Windows.Forms.RadioButton()
        Me.optMinute = New System.Windows.Forms.RadioButton()
        Me.optSecond = New System.Windows.Forms.RadioButton()
        Me.txtTolerance = New System.Windows.Forms.TextBox()
        Me.txtCalibrator = New System.Windows.Forms.TextBox()
        Me.txtUnits = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.lblCalUnits = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.gpbHighInertia = New System.Windows.Forms.GroupBox()
        Me.chkHighInertia = New System.Windows.Forms.CheckBox()
        Me.lblIntgThreshold = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.hsbIntgThreshold = New System.Windows.Forms.HScrollBar()
        Me.gpbInputSetup = New System.Windows.Forms.GroupBox()
        Me.chkDisablePeak = New System.Windows.Forms.CheckBox()
        Me.chkBeginSeq = New System.Windows.Forms.CheckBox()
        Me.chkIgnoreOSC = New System.Windows.Forms.CheckBox()
        Me.chkResetSequence = New System.Windows.Forms.CheckBox()
        Me.chkEnableJog = New System.Windows.Forms.CheckBox()
        Me.chkEnableOTLimit = New System.Windows.Forms.CheckBox()
        Me.lblDebounce = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.hsbDebounce = New System.Windows.Forms.HScrollBar()
        Me.gpbControlMode = New System.Windows.Forms.GroupBox()
        Me.lblDeadBand = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.chkRamp = New System.Windows.Forms.CheckBox()
        Me.chkCoast = New System.Windows.Forms.CheckBox()
        Me.txtRatio = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.lblVelDecel = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.hsbVelDecel = New System.Windows.Forms.HScrollBar()
        Me.hsbOffset = New System.Windows.Forms.HScrollBar()
        Me.hsbDeadBand = New System.Windows.Forms.HScrollBar()
        Me.lblVelAccel = New System.Windows.Forms.Label()
        Me.lblOffset = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.hsbVelAccel = New System.Windows.Forms.HScrollBar()
        Me.lblVelSpeed = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.hsbVelSpeed = New System.Windows.Forms.HScrollBar()
        Me.optRatio = New System.Windows.Forms.RadioButton()
        Me.optTorque = New System.Windows.Forms.RadioButton()
        Me.optIndexer = New System.Windows.Forms.RadioButton()
        Me.optVelocity = New System.Windows.Forms.RadioButton()
        Me.gpbCommIO = New System.Windows.Forms.GroupBox()
        Me.btnIORead = New System.Windows.Forms.Button()
        Me.btnIOSend = New System.Windows.Forms.Button()
        Me.lblComStatIO = New System.Windows.Forms.Label()
        Me.lblStatusIO = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.btnVerify = New System.Windows.Forms.Button()
        Me.lblProgVersion = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.gpbBatch = New System.Windows.Forms.GroupBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtBatch = New System.Windows.Forms.TextBox()
        Me.lstCommand = New System.Windows.Forms.ListBox()
        Me.gpbProfile = New System.Windows.Forms.GroupBox()
        Me.chkUseAlways = New System.Windows.Forms.CheckBox()
        Me.lblSpeed = New System.Windows.Forms.Label()
        Me.lblSpeedRate = New System.Windows.Forms.Label()
        Me.hsbSpeed = New System.Windows.Forms.HScrollBar()
        Me.lblAccel = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.hsbAccel = New System.Windows.Forms.HScrollBar()
        Me.btnDeleteAll = New System.Windows.Forms.Button()
        Me.btnReplace = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnInsert = New System.Windows.Forms.Button()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.txtGoToSegment = New System.Windows.Forms.TextBox()
        Me.btnGoTo = New System.Windows.Forms.Button()
        Me.lblSelSegment = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.lstProgram = New System.Windows.Forms.ListBox()
        Me.gpbCommSegment = New System.Windows.Forms.GroupBox()
        Me.btnSegmentRead = New System.Windows.Forms.Button()
        Me.btnSegmentSend = New System.Windows.Forms.Button()
        Me.lblStatusSegment = New System.Windows.Forms.Label()
        Me.lblComStatSeg = New System.Windows.Forms.Label()
        Me.gpbDoLoop = New System.Windows.Forms.GroupBox()
        Me.lblGotoDelay = New System.Windows.Forms.Label()
        Me.lblDelayID = New System.Windows.Forms.Label()
        Me.hsbGotoDelay = New System.Windows.Forms.HScrollBar()
        Me.hsbCurrThreshold = New System.Windows.Forms.HScrollBar()
        Me.txtLoopTimes = New System.Windows.Forms.TextBox()
        Me.txtDoSegment = New System.Windows.Forms.TextBox()
        Me.lblDoLoop2 = New System.Windows.Forms.Label()
        Me.lblDoLoop1 = New System.Windows.Forms.Label()
        Me.gpbCommandOnly = New System.Windows.Forms.GroupBox()
        Me.gpbCallSub = New System.Windows.Forms.GroupBox()
        Me.txtCallSegment = New System.Windows.Forms.TextBox()
        Me.lblCallSegment = New System.Windows.Forms.Label()
        Me.gpbNoOp = New System.Windows.Forms.GroupBox()
        Me.gpbSetCtrlMode = New System.Windows.Forms.GroupBox()
        Me.gpbSegAcDc = New System.Windows.Forms.GroupBox()
        Me.lblSegDcValue = New System.Windows.Forms.Label()
        Me.lblSegAcValue = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.hsbSegDecel = New System.Windows.Forms.HScrollBar()
        Me.hsbSegAccel = New System.Windows.Forms.HScrollBar()
        Me.gpbStopMode = New System.Windows.Forms.GroupBox()
        Me.nudSegVelocity = New System.Windows.Forms.NumericUpDown()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.optRamp = New System.Windows.Forms.RadioButton()
        Me.optCoast = New System.Windows.Forms.RadioButton()
        Me.gpbSetCommand = New System.Windows.Forms.GroupBox()
        Me.btnSendSegGain = New System.Windows.Forms.Button()
        Me.nudSetCommand = New System.Windows.Forms.NumericUpDown()
        Me.lblSetCommand = New System.Windows.Forms.Label()
        Me.gpbIndexMove = New System.Windows.Forms.GroupBox()
        Me.gpbSpeedSource = New System.Windows.Forms.GroupBox()
        Me.optSpdFreq = New System.Windows.Forms.RadioButton()
        Me.optSpdProg = New System.Windows.Forms.RadioButton()
        Me.chkRegistration = New System.Windows.Forms.CheckBox()
        Me.txtMoveLength = New System.Windows.Forms.TextBox()
        Me.optMoveMinus = New System.Windows.Forms.RadioButton()
        Me.optMovePlus = New System.Windows.Forms.RadioButton()
        Me.gpbSequence = New System.Windows.Forms.GroupBox()
        Me.optSeqImmed = New System.Windows.Forms.RadioButton()
        Me.optSeqWait = New System.Windows.Forms.RadioButton()
        Me.lblMoveLength = New System.Windows.Forms.Label()
        Me.gpbMaster = New System.Windows.Forms.GroupBox()
        Me.nudCounters = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblPosCounts = New System.Windows.Forms.Label()
        Me.lblPolarity = New System.Windows.Forms.Label()
        Me.txtCntrSegment = New System.Windows.Forms.TextBox()
        Me.txtPosCount = New System.Windows.Forms.TextBox()
        Me.gpbUnassigned = New System.Windows.Forms.GroupBox()
        Me.gpbTimeDelay = New System.Windows.Forms.GroupBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.hsbTimeDelay = New System.Windows.Forms.HScrollBar()
        Me.lblTimeDelay = New System.Windows.Forms.Label()
        Me.gpbOutputs = New System.Windows.Forms.GroupBox()
        Me.chkOutput4 = New System.Windows.Forms.CheckBox()
        Me.chkOutput7 = New System.Windows.Forms.CheckBox()
        Me.chkOutput3 = New System.Windows.Forms.CheckBox()
        Me.chkOutput6 = New System.Windows.Forms.CheckBox()
        Me.chkOutput2 = New System.Windows.Forms.CheckBox()
        Me.chkOutput5 = New System.Windows.Forms.CheckBox()
        Me.chkOutput1 = New System.Windows.Forms.CheckBox()
        Me.lblOutputs = New System.Windows.Forms.Label()
        Me.gpbInputs = New System.Windows.Forms.GroupBox()
        Me.lblJmpInput = New System.Windows.Forms.Label()
        Me.chkInput4 = New System.Windows.Forms.CheckBox()
        Me.chkInput3 = New System.Windows.Forms.CheckBox()
        Me.chkInput2 = New System.Windows.Forms.CheckBox()
        Me.chkInput1 = New System.Windows.Forms.CheckBox()
        Me.chkInput8 = New System.Windows.Forms.CheckBox()
        Me.chkInput7 = New System.Windows.Forms.CheckBox()
        Me.chkInput6 = New System.Windows.Forms.CheckBox()
        Me.chkInput5 = New System.Windows.Forms.CheckBox()
        Me.txtJmpToSeg = New System.Windows.Forms.TextBox()
        Me.lblJmpToSeg = New System.Windows.Forms.Label()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.btnShowGraph = New System.Windows.Forms.Button()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.lblOutput00 = New System.Windows.Forms.Label()
        Me.lblOutput01 = New System.Windows.Forms.Label()
        Me.lblOutput02 = New System.Windows.Forms.Label()
        Me.lblOutput03 = New System.Windows.Forms.Label()
        Me.lblOutput04 = New System.Windows.Forms.Label()
        Me.lblOutput05 = New System.Windows.Forms.Label()
        Me.lblOutput06 = New System.Windows.Forms.Label()
        Me.lblOutput07 = New System.Windows.Forms.Label()
        Me.lblInput08 = New System.Windows.Forms.Label()
        Me.lblInput09 = New System.Windows.Forms.Label()
        Me.lblInput10 = New System.Windows.Forms.Label()
        Me.lblInput11 = New System.Windows.Forms.Label()
        Me.lblInput12 = New System.Windows.Forms.Label()
        Me.lblInput13 = New System.Windows.Forms.Label()
        Me.lblInput14 = New System.Windows.Forms.Label()
        Me.lblInput15 = New System.Windows.Forms.Label()
        Me.lstPrevFault = New System.Windows.Forms.ListBox()
        Me.lstPresFault = New System.Windows.Forms.ListBox()
        Me.lblMonFaultPrev = New System.Windows.Forms.Label()
        Me.lblMonFaultPres = New System.Windows.Forms.Label()
        Me.lblMonOutputs = New System.Windows.Forms.Label()
        Me.lblMonInputs = New System.Windows.Forms.Label()
        Me.lblMasPos = New System.Windows.Forms.Label()
        Me.lblActPos = New System.Windows.Forms.Label()
        Me.lblCurrLimit = New System.Windows.Forms.Label()
        Me.lblActCurr = New System.Windows.Forms.Label()
        Me.lblDiagSegment = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.lstSegmentDiag = New System.Windows.Forms.ListBox()
        Me.gpbCommDiag = New System.Windows.Forms.GroupBox()
        Me.btnMonitorStop = New System.Windows.Forms.Button()
        Me.btnMonitorStart = New System.Windows.Forms.Button()
        Me.lblStatusDiag = New System.Windows.Forms.Label()
        Me.lblComStatDiag = New System.Windows.Forms.Label()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.gpbDevelopement = New System.Windows.Forms.GroupBox()
        Me.chkBit7LSB = New System.Windows.Forms.CheckBox()
        Me.chkBit7MSB = New System.Windows.Forms.CheckBox()
        Me.chkBit6LSB = New System.Windows.Forms.CheckBox()
        Me.chkBit5LSB = New System.Windows.Forms.CheckBox()
        Me.chkBit4LSB = New System.Windows.Forms.CheckBox()
        Me.chkBit0LSB = New System.Windows.Forms.CheckBox()
        Me.chkBit3LSB = New System.Windows.Forms.CheckBox()
        Me.chkBit2LSB = New System.Windows.Forms.CheckBox()
        Me.chkBit6MSB = New System.Windows.Forms.CheckBox()
        Me.chkBit5MSB = New System.Windows.Forms.CheckBox()
        Me.chkBit4MSB = New System.Windows.Forms.CheckBox()
        Me.chkBit0MSB = New System.Windows.Forms.CheckBox()
        Me.chkUseScrollbar = New System.Windows.Forms.CheckBox()
        Me.lblPhaseCCW = New System.Windows.Forms.Label()
        Me.lblPhaseCW = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.hsbPhaseCCW = New System.Windows.Forms.HScrollBar()
        Me.hsbPhaseCW = New System.Windows.Forms.HScrollBar()
        Me.chkBit3MSB = New System.Windows.Forms.CheckBox()
        Me.chkBit2MSB = New System.Windows.Forms.CheckBox()
        Me.chkBit1MSB = New System.Windows.Forms.CheckBox()
        Me.StatusBar1 = New System.Windows.Forms.StatusBar()
        Me.StatusBarPanel1 = New System.Windows.Forms.StatusBarPanel()
        Me.StatusBarPanel2 = New System.Windows.Forms.StatusBarPanel()
        Me.StatusBarPanel3 = New System.Windows.Forms.StatusBarPanel()
        Me.StatusBarPanel4 = New System.Windows.Forms.StatusBarPanel()
        Me.dlgSaveFile = New System.Windows.Forms.SaveFileDialog()
        Me.dlgOpenFile = New System.Windows.Forms.OpenFileDialog()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCommunication = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPort = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLine = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRS232 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRS485 = New System.Windows.Forms.ToolStripMenuItem()
        Me.srlPort = New System.IO.Ports.SerialPort(Me.components)
        Me.docPrinter = New System.Drawing.Printing.PrintDocument()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.gpbModel.SuspendLayout()
        Me.gpbJogAccSetup.SuspendLayout()
        Me.gpbMtrFdbkSU.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.nudPoles, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gpbMotorDir.SuspendLayout()
        Me.gpbTuningSU.SuspendLayout()
        CType(Me.nudDgain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudIGain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPGain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gpbCommIDNum.SuspendLayout()
        Me.gpbCommTune.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.gpbAbsMove.SuspendLayout()
        Me.gpbCalibrator.SuspendLayout()
        Me.gpbHighInertia.SuspendLayout()
        Me.gpbInputSetup.SuspendLayout()
        Me.gpbControlMode.SuspendLayout()
        Me.gpbCommIO.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.gpbBatch.SuspendLayout()
        Me.gpbProfile.SuspendLayout()
        Me.gpbCommSegment.SuspendLayout()
        Me.gpbDoLoop.SuspendLayout()
        Me.gpbCallSub.SuspendLayout()
        Me.gpbSetCtrlMode.SuspendLayout()
        Me.gpbSegAcDc.SuspendLayout()
        Me.gpbStopMode.SuspendLayout()
        CType(Me.nudSegVelocity, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gpbSetCommand.SuspendLayout()
        CType(Me.nudSetCommand, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gpbIndexMove.SuspendLayout()
        Me.gpbSpeedSource.SuspendLayout()
        Me.gpbSequence.SuspendLayout()
        Me.gpbMaster.SuspendLayout()
        CType(Me.nudCounters, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gpbTimeDelay.SuspendLayout()
        Me.gpbOutputs.SuspendLayout()
        Me.gpbInputs.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.gpbCommDiag.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.gpbDevelopement.SuspendLayout()
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.HotTrack = True
        Me.TabControl1.Location = New System.Drawing.Point(0, 24)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(765, 553)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.Silver
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Controls.Add(Me.gpbModel)
        Me.TabPage1.Controls.Add(Me.gpbJogAccSetup)
        Me.TabPage1.Controls.Add(Me.gpbMtrFdbkSU)
        Me.TabPage1.Controls.Add(Me.gpbTuningSU)
        Me.TabPage1.Controls.Add(Me.gpbCommIDNum)
        Me.TabPage1.Controls.Add(Me.gpbCommTune)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(757, 527)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Tuning Setup"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtPartNumber)
        Me.GroupBox2.Controls.Add(Me.Label39)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox2.Location = New System.Drawing.Point(17, 209)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(350, 52)
        Me.GroupBox2.TabIndex = 8
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Part Number"
        '
        'txtPartNumber
        '
        Me.txtPartNumber.Location = New System.Drawing.Point(140, 18)
        Me.txtPartNumber.MaxLength = 16
        Me.txtPartNumber.Name = "txtPartNumber"
        Me.txtPartNumber.Size = New System.Drawing.Size(155, 19)
        Me.txtPartNumber.TabIndex = 5
        Me.txtPartNumber.WordWrap = False
        '
        'Label39
        '
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.Black
        Me.Label39.Location = New System.Drawing.Point(51, 21)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(110, 15)
        Me.Label39.TabIndex = 4
        Me.Label39.Text = "Part Number: "
        '
        'gpbModel
        '
        Me.gpbModel.BackColor = System.Drawing.Color.White
        Me.gpbModel.Controls.Add(Me.optRange20)
        Me.gpbModel.Controls.Add(Me.optRange8)
        Me.gpbModel.Controls.Add(Me.optRange35)
        Me.gpbModel.Controls.Add(Me.optRange15)
        Me.gpbModel.Controls.Add(Me.optRange5)
        Me.gpbModel.ForeColor = System.Drawing.Color.Navy
        Me.gpbModel.Location = New System.Drawing.Point(17, 261)
        Me.gpbModel.Name = "gpbModel"
        Me.gpbModel.Size = New System.Drawing.Size(350, 97)
        Me.gpbModel.TabIndex = 7
        Me.gpbModel.TabStop = False
        Me.gpbModel.Text = "Model select"
        Me.ToolTip1.SetToolTip(Me.gpbModel, "Selects the proper model for " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "the drive bein" & _
                "g tuned.")
        '
        'optRange20
        '
        Me.optRange20.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optRange20.ForeColor = System.Drawing.Color.Black
        Me.optRange20.Location = New System.Drawing.Point(198, 16)
        Me.optRange20.Name = "optRange20"
        Me.optRange20.Size = New System.Drawing.Size(80, 23)
        Me.optRange20.TabIndex = 7
        Me.optRange20.Text = "SLIM - 20"
        Me.ToolTip1.SetToolTip(Me.optRange20, "Model SLIM-20, max.current 20A.")
        '
        'optRange8
        '
        Me.optRange8.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optRange8.ForeColor = System.Drawing.Color.Black
        Me.optRange8.Location = New System.Drawing.Point(72, 43)
        Me.optRange8.Name = "optRange8"
        Me.optRange8.Size = New System.Drawing.Size(80, 23)
        Me.optRange8.TabIndex = 6
        Me.optRange8.Text = "SLIM - 08"
        Me.ToolTip1.SetToolTip(Me.optRange8, "Model SLIM-08, max.current 8A.")
        '
        'optRange35
        '
        Me.optRange35.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optRange35.ForeColor = System.Drawing.Color.Black
        Me.optRange35.Location = New System.Drawing.Point(198, 43)
        Me.optRange35.Name = "optRange35"
        Me.optRange35.Size = New System.Drawing.Size(87, 23)
        Me.optRange35.TabIndex = 5
        Me.optRange35.Text = "SLIM - 35"
        Me.ToolTip1.SetToolTip(Me.optRange35, "Model SLIM-35, max.current 35A.")
        '
        'optRange15
        '
        Me.optRange15.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optRange15.ForeColor = System.Drawing.Color.Black
        Me.optRange15.Location = New System.Drawing.Point(72, 70)
        Me.optRange15.Name = "optRange15"
        Me.optRange15.Size = New System.Drawing.Size(85, 24)
        Me.optRange15.TabIndex = 4
        Me.optRange15.Text = "SLIM - 15"
        Me.ToolTip1.SetToolTip(Me.optRange15, "Model SLIM-15, max.current 15A.")
        '
        'optRange5
        '
        Me.optRange5.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optRange5.ForeColor = System.Drawing.Color.Black
        Me.optRange5.Location = New System.Drawing.Point(72, 16)
        Me.optRange5.Name = "optRange5"
        Me.optRange5.Size = New System.Drawing.Size(80, 23)
        Me.optRange5.TabIndex = 3
        Me.optRange5.Text = "SLIM - 05"
        Me.ToolTip1.SetToolTip(Me.optRange5, "Model SLIM-05, max.current 5A.")
        '
        'gpbJogAccSetup
        '
        Me.gpbJogAccSetup.Controls.Add(Me.lblJogPlus)
        Me.gpbJogAccSetup.Controls.Add(Me.lblJogRatePlus)
        Me.gpbJogAccSetup.Controls.Add(Me.hsbJogPlus)
        Me.gpbJogAccSetup.Controls.Add(Me.lblJogAccMinus)
        Me.gpbJogAccSetup.Controls.Add(Me.Label15)
        Me.gpbJogAccSetup.Controls.Add(Me.hsbJogAccMinus)
        Me.gpbJogAccSetup.Controls.Add(Me.lblJogMinus)
        Me.gpbJogAccSetup.Controls.Add(Me.lblJogRateMinus)
        Me.gpbJogAccSetup.Controls.Add(Me.hsbJogMinus)
        Me.gpbJogAccSetup.Controls.Add(Me.lblJogAccPlus)
        Me.gpbJogAccSetup.Controls.Add(Me.Label19)
        Me.gpbJogAccSetup.Controls.Add(Me.hsbJogAccPlus)
        Me.gpbJogAccSetup.Enabled = False
        Me.gpbJogAccSetup.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gpbJogAccSetup.ForeColor = System.Drawing.Color.Navy
        Me.gpbJogAccSetup.Location = New System.Drawing.Point(390, 299)
        Me.gpbJogAccSetup.Name = "gpbJogAccSetup"
        Me.gpbJogAccSetup.Size = New System.Drawing.Size(350, 221)
        Me.gpbJogAccSetup.TabIndex = 6
        Me.gpbJogAccSetup.TabStop = False
        Me.gpbJogAccSetup.Text = "Jog / Accel Setup"
        '
        'lblJogPlus
        '
        Me.lblJogPlus.BackColor = System.Drawing.Color.White
        Me.lblJogPlus.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblJogPlus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblJogPlus.ForeColor = System.Drawing.Color.Black
        Me.lblJogPlus.Location = New System.Drawing.Point(282, 29)
        Me.lblJogPlus.Name = "lblJogPlus"
        Me.lblJogPlus.Size = New System.Drawing.Size(48, 17)
        Me.lblJogPlus.TabIndex = 33
        Me.lblJogPlus.Text = "100"
        Me.lblJogPlus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblJogRatePlus
        '
        Me.lblJogRatePlus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblJogRatePlus.ForeColor = System.Drawing.Color.Black
        Me.lblJogRatePlus.Location = New System.Drawing.Point(17, 27)
        Me.lblJogRatePlus.Name = "lblJogRatePlus"
        Me.lblJogRatePlus.Size = New System.Drawing.Size(263, 16)
        Me.lblJogRatePlus.TabIndex = 32
        Me.lblJogRatePlus.Text = "Plus jog speed (revolutions / min) :"
        '
        'hsbJogPlus
        '
        Me.hsbJogPlus.Location = New System.Drawing.Point(17, 46)
        Me.hsbJogPlus.Maximum = 10009
        Me.hsbJogPlus.Name = "hsbJogPlus"
        Me.hsbJogPlus.Size = New System.Drawing.Size(313, 15)
        Me.hsbJogPlus.TabIndex = 31
        Me.ToolTip1.SetToolTip(Me.hsbJogPlus, "Adjusts the jog speed for the ""plus"" direction.")
        Me.hsbJogPlus.Value = 100
        '
        'lblJogAccMinus
        '
        Me.lblJogAccMinus.BackColor = System.Drawing.Color.White
        Me.lblJogAccMinus.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblJogAccMinus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblJogAccMinus.ForeColor = System.Drawing.Color.Black
        Me.lblJogAccMinus.Location = New System.Drawing.Point(282, 173)
        Me.lblJogAccMinus.Name = "lblJogAccMinus"
        Me.lblJogAccMinus.Size = New System.Drawing.Size(48, 16)
        Me.lblJogAccMinus.TabIndex = 30
        Me.lblJogAccMinus.Text = "0.10"
        Me.lblJogAccMinus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(17, 172)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(263, 16)
        Me.Label15.TabIndex = 29
        Me.Label15.Text = "Minus accel / decel (sec.)"
        '
        'hsbJogAccMinus
        '
        Me.hsbJogAccMinus.Location = New System.Drawing.Point(17, 189)
        Me.hsbJogAccMinus.Maximum = 3009
        Me.hsbJogAccMinus.Minimum = 1
        Me.hsbJogAccMinus.Name = "hsbJogAccMinus"
        Me.hsbJogAccMinus.Size = New System.Drawing.Size(313, 16)
        Me.hsbJogAccMinus.TabIndex = 28
        Me.ToolTip1.SetToolTip(Me.hsbJogAccMinus, "Adjusts the accel/decel ramp for the ""minus"" direction.")
        Me.hsbJogAccMinus.Value = 10
        '
        'lblJogMinus
        '
        Me.lblJogMinus.BackColor = System.Drawing.Color.White
        Me.lblJogMinus.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblJogMinus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblJogMinus.ForeColor = System.Drawing.Color.Black
        Me.lblJogMinus.Location = New System.Drawing.Point(282, 125)
        Me.lblJogMinus.Name = "lblJogMinus"
        Me.lblJogMinus.Size = New System.Drawing.Size(48, 17)
        Me.lblJogMinus.TabIndex = 27
        Me.lblJogMinus.Text = "100"
        Me.lblJogMinus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblJogRateMinus
        '
        Me.lblJogRateMinus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblJogRateMinus.ForeColor = System.Drawing.Color.Black
        Me.lblJogRateMinus.Location = New System.Drawing.Point(17, 124)
        Me.lblJogRateMinus.Name = "lblJogRateMinus"
        Me.lblJogRateMinus.Size = New System.Drawing.Size(263, 16)
        Me.lblJogRateMinus.TabIndex = 26
        Me.lblJogRateMinus.Text = "Minus jog speed (revolutions / min) :"
        '
        'hsbJogMinus
        '
        Me.hsbJogMinus.Location = New System.Drawing.Point(17, 142)
        Me.hsbJogMinus.Maximum = 10009
        Me.hsbJogMinus.Name = "hsbJogMinus"
        Me.hsbJogMinus.Size = New System.Drawing.Size(313, 16)
        Me.hsbJogMinus.TabIndex = 25
        Me.ToolTip1.SetToolTip(Me.hsbJogMinus, "Adjusts the jog speed for the ""minus"" direction.")
        Me.hsbJogMinus.Value = 100
        '
        'lblJogAccPlus
        '
        Me.lblJogAccPlus.BackColor = System.Drawing.Color.White
        Me.lblJogAccPlus.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblJogAccPlus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblJogAccPlus.ForeColor = System.Drawing.Color.Black
        Me.lblJogAccPlus.Location = New System.Drawing.Point(282, 77)
        Me.lblJogAccPlus.Name = "lblJogAccPlus"
        Me.lblJogAccPlus.Size = New System.Drawing.Size(48, 16)
        Me.lblJogAccPlus.TabIndex = 24
        Me.lblJogAccPlus.Text = "0.10"
        Me.lblJogAccPlus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(17, 75)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(263, 16)
        Me.Label19.TabIndex = 23
        Me.Label19.Text = "Plus accel / decel (sec.) :"
        '
        'hsbJogAccPlus
        '
        Me.hsbJogAccPlus.Location = New System.Drawing.Point(17, 93)
        Me.hsbJogAccPlus.Maximum = 3009
        Me.hsbJogAccPlus.Minimum = 1
        Me.hsbJogAccPlus.Name = "hsbJogAccPlus"
        Me.hsbJogAccPlus.Size = New System.Drawing.Size(313, 16)
        Me.hsbJogAccPlus.TabIndex = 22
        Me.ToolTip1.SetToolTip(Me.hsbJogAccPlus, "Adjusts the accel/decel ramp for the ""plus"" direction.")
        Me.hsbJogAccPlus.Value = 10
        '
        'gpbMtrFdbkSU
        '
        Me.gpbMtrFdbkSU.Controls.Add(Me.GroupBox1)
        Me.gpbMtrFdbkSU.Controls.Add(Me.gpbMotorDir)
        Me.gpbMtrFdbkSU.Controls.Add(Me.cboPulses)
        Me.gpbMtrFdbkSU.Controls.Add(Me.Label13)
        Me.gpbMtrFdbkSU.Controls.Add(Me.optEncoder)
        Me.gpbMtrFdbkSU.Controls.Add(Me.optResolver)
        Me.gpbMtrFdbkSU.Enabled = False
        Me.gpbMtrFdbkSU.ForeColor = System.Drawing.Color.Navy
        Me.gpbMtrFdbkSU.Location = New System.Drawing.Point(390, 16)
        Me.gpbMtrFdbkSU.Name = "gpbMtrFdbkSU"
        Me.gpbMtrFdbkSU.Size = New System.Drawing.Size(350, 277)
        Me.gpbMtrFdbkSU.TabIndex = 5
        Me.gpbMtrFdbkSU.TabStop = False
        Me.gpbMtrFdbkSU.Text = "Motor / Feedback Setup"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmbMotor)
        Me.GroupBox1.Controls.Add(Me.rdoPartNumber)
        Me.GroupBox1.Controls.Add(Me.rdoPoles)
        Me.GroupBox1.Controls.Add(Me.nudPoles)
        Me.GroupBox1.ForeColor = System.Drawing.Color.Black
        Me.GroupBox1.Location = New System.Drawing.Point(22, 25)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(300, 81)
        Me.GroupBox1.TabIndex = 15
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Motor Selection"
        '
        'cmbMotor
        '
        Me.cmbMotor.Enabled = False
        Me.cmbMotor.FormattingEnabled = True
        Me.cmbMotor.Items.AddRange(New Object() {"Option 1"})
        Me.cmbMotor.Location = New System.Drawing.Point(167, 52)
        Me.cmbMotor.Name = "cmbMotor"
        Me.cmbMotor.Size = New System.Drawing.Size(117, 21)
        Me.cmbMotor.TabIndex = 11
        Me.cmbMotor.Text = "--Select motor--"
        '
        'rdoPartNumber
        '
        Me.rdoPartNumber.AutoSize = True
        Me.rdoPartNumber.ForeColor = System.Drawing.Color.Black
        Me.rdoPartNumber.Location = New System.Drawing.Point(46, 53)
        Me.rdoPartNumber.Name = "rdoPartNumber"
        Me.rdoPartNumber.Size = New System.Drawing.Size(100, 17)
        Me.rdoPartNumber.TabIndex = 10
        Me.rdoPartNumber.Text = "Motor Part #:"
        Me.rdoPartNumber.UseVisualStyleBackColor = True
        '
        'rdoPoles
        '
        Me.rdoPoles.AutoSize = True
        Me.rdoPoles.Checked = True
        Me.rdoPoles.ForeColor = System.Drawing.Color.Black
        Me.rdoPoles.Location = New System.Drawing.Point(46, 19)
        Me.rdoPoles.Name = "rdoPoles"
        Me.rdoPoles.Size = New System.Drawing.Size(95, 17)
        Me.rdoPoles.TabIndex = 9
        Me.rdoPoles.TabStop = True
        Me.rdoPoles.Text = "Motor poles:"
        Me.rdoPoles.UseVisualStyleBackColor = True
        '
        'nudPoles
        '
        Me.nudPoles.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudPoles.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudPoles.Location = New System.Drawing.Point(167, 14)
        Me.nudPoles.Maximum = New Decimal(New Integer() {40, 0, 0, 0})
        Me.nudPoles.Minimum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nudPoles.Name = "nudPoles"
        Me.nudPoles.Size = New System.Drawing.Size(56, 26)
        Me.nudPoles.TabIndex = 0
        Me.nudPoles.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.nudPoles, "Sets the number of motor poles.")
        Me.nudPoles.Value = New Decimal(New Integer() {6, 0, 0, 0})
        '
        'gpbMotorDir
        '
        Me.gpbMotorDir.Controls.Add(Me.optPlusCCW)
        Me.gpbMotorDir.Controls.Add(Me.optPlusCW)
        Me.gpbMotorDir.ForeColor = System.Drawing.Color.Black
        Me.gpbMotorDir.Location = New System.Drawing.Point(22, 109)
        Me.gpbMotorDir.Name = "gpbMotorDir"
        Me.gpbMotorDir.Size = New System.Drawing.Size(302, 77)
        Me.gpbMotorDir.TabIndex = 13
        Me.gpbMotorDir.TabStop = False
        Me.gpbMotorDir.Text = "Motor direction"
        Me.ToolTip1.SetToolTip(Me.gpbMotorDir, "Selects the motor direction based on a positive reference voltage." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(Active only when v" & _
                "elocity mode is selected.)")
        '
        'optPlusCCW
        '
        Me.optPlusCCW.Enabled = False
        Me.optPlusCCW.ForeColor = System.Drawing.Color.Black
        Me.optPlusCCW.Location = New System.Drawing.Point(44, 49)
        Me.optPlusCCW.Name = "optPlusCCW"
        Me.optPlusCCW.Size = New System.Drawing.Size(256, 20)
        Me.optPlusCCW.TabIndex = 11
        Me.optPlusCCW.Text = "plus reference = CCW motor rotation"
        Me.ToolTip1.SetToolTip(Me.optPlusCCW, "Selects the motor direction based on a positive reference voltage.")
        '
        'optPlusCW
        '
        Me.optPlusCW.Checked = True
        Me.optPlusCW.Enabled = False
        Me.optPlusCW.ForeColor = System.Drawing.Color.Black
        Me.optPlusCW.Location = New System.Drawing.Point(44, 21)
        Me.optPlusCW.Name = "optPlusCW"
        Me.optPlusCW.Size = New System.Drawing.Size(249, 23)
        Me.optPlusCW.TabIndex = 10
        Me.optPlusCW.TabStop = True
        Me.optPlusCW.Text = "plus reference = CW motor rotation"
        Me.ToolTip1.SetToolTip(Me.optPlusCW, "Selects the motor direction based on a positive reference voltage.")
        '
        'cboPulses
        '
        Me.cboPulses.Enabled = False
        Me.cboPulses.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPulses.Items.AddRange(New Object() {"250", "500", "512", "1000", "1024", "2000", "2048", "4000", "4096", "5000"})
        Me.cboPulses.Location = New System.Drawing.Point(185, 238)
        Me.cboPulses.Name = "cboPulses"
        Me.cboPulses.Size = New System.Drawing.Size(121, 25)
        Me.cboPulses.TabIndex = 12
        Me.cboPulses.Text = "1000"
        Me.ToolTip1.SetToolTip(Me.cboPulses, "Selects the encoders pulse per revolution.")
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(50, 186)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(247, 23)
        Me.Label13.TabIndex = 11
        Me.Label13.Text = "------------ Feedback device ------------"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'optEncoder
        '
        Me.optEncoder.ForeColor = System.Drawing.Color.Black
        Me.optEncoder.Location = New System.Drawing.Point(42, 242)
        Me.optEncoder.Name = "optEncoder"
        Me.optEncoder.Size = New System.Drawing.Size(159, 16)
        Me.optEncoder.TabIndex = 10
        Me.optEncoder.Text = " Encoder ----> PPR :"
        Me.ToolTip1.SetToolTip(Me.optEncoder, "Selects an encoder as a feedback device.")
        '
        'optResolver
        '
        Me.optResolver.Checked = True
        Me.optResolver.ForeColor = System.Drawing.Color.Black
        Me.optResolver.Location = New System.Drawing.Point(42, 214)
        Me.optResolver.Name = "optResolver"
        Me.optResolver.Size = New System.Drawing.Size(88, 17)
        Me.optResolver.TabIndex = 9
        Me.optResolver.TabStop = True
        Me.optResolver.Text = " Resolver"
        Me.ToolTip1.SetToolTip(Me.optResolver, "Selects resolver as a feedback device.")
        '
        'gpbTuningSU
        '
        Me.gpbTuningSU.BackColor = System.Drawing.Color.Silver
        Me.gpbTuningSU.Controls.Add(Me.optIFault)
        Me.gpbTuningSU.Controls.Add(Me.optIFoldback)
        Me.gpbTuningSU.Controls.Add(Me.nudDgain)
        Me.gpbTuningSU.Controls.Add(Me.nudIGain)
        Me.gpbTuningSU.Controls.Add(Me.nudPGain)
        Me.gpbTuningSU.Controls.Add(Me.chk4xGain)
        Me.gpbTuningSU.Controls.Add(Me.Label12)
        Me.gpbTuningSU.Controls.Add(Me.Label11)
        Me.gpbTuningSU.Controls.Add(Me.Label10)
        Me.gpbTuningSU.Controls.Add(Me.lblCurrent)
        Me.gpbTuningSU.Controls.Add(Me.Label7)
        Me.gpbTuningSU.Controls.Add(Me.hsbCurrent)
        Me.gpbTuningSU.Enabled = False
        Me.gpbTuningSU.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gpbTuningSU.ForeColor = System.Drawing.Color.Navy
        Me.gpbTuningSU.Location = New System.Drawing.Point(17, 362)
        Me.gpbTuningSU.Name = "gpbTuningSU"
        Me.gpbTuningSU.Size = New System.Drawing.Size(350, 158)
        Me.gpbTuningSU.TabIndex = 4
        Me.gpbTuningSU.TabStop = False
        Me.gpbTuningSU.Text = "Tuning Setup"
        '
        'optIFault
        '
        Me.optIFault.AutoSize = True
        Me.optIFault.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optIFault.ForeColor = System.Drawing.Color.Black
        Me.optIFault.Location = New System.Drawing.Point(96, 11)
        Me.optIFault.Name = "optIFault"
        Me.optIFault.Size = New System.Drawing.Size(148, 17)
        Me.optIFault.TabIndex = 27
        Me.optIFault.Text = "Fault after 1 sec. overload"
        Me.ToolTip1.SetToolTip(Me.optIFault, "Drive will fault after 1 sec. in overload" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(overload=twice the set current l" & _
                "imit).")
        Me.optIFault.UseVisualStyleBackColor = True
        '
        'optIFoldback
        '
        Me.optIFoldback.AutoSize = True
        Me.optIFoldback.Checked = True
        Me.optIFoldback.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optIFoldback.ForeColor = System.Drawing.Color.Black
        Me.optIFoldback.Location = New System.Drawing.Point(96, 32)
        Me.optIFoldback.Name = "optIFoldback"
        Me.optIFoldback.Size = New System.Drawing.Size(169, 17)
        Me.optIFoldback.TabIndex = 26
        Me.optIFoldback.TabStop = True
        Me.optIFoldback.Text = "Foldback after 1 sec. overload"
        Me.ToolTip1.SetToolTip(Me.optIFoldback, "Current foldsback to set current limit after 1 sec. in overload." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(overload=twice s" & _
                "et current limit)")
        Me.optIFoldback.UseVisualStyleBackColor = True
        '
        'nudDgain
        '
        Me.nudDgain.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudDgain.Location = New System.Drawing.Point(249, 109)
        Me.nudDgain.Maximum = New Decimal(New Integer() {2048, 0, 0, 0})
        Me.nudDgain.Name = "nudDgain"
        Me.nudDgain.Size = New System.Drawing.Size(78, 26)
        Me.nudDgain.TabIndex = 25
        Me.nudDgain.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.nudDgain, "Sets the drives derivative gain." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Higher D gain will help to pr" & _
                "event overshoot." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Range 0 to 255." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        Me.nudDgain.Value = New Decimal(New Integer() {40, 0, 0, 0})
        '
        'nudIGain
        '
        Me.nudIGain.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudIGain.Location = New System.Drawing.Point(135, 109)
        Me.nudIGain.Maximum = New Decimal(New Integer() {2048, 0, 0, 0})
        Me.nudIGain.Name = "nudIGain"
        Me.nudIGain.Size = New System.Drawing.Size(80, 26)
        Me.nudIGain.TabIndex = 24
        Me.nudIGain.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.nudIGain, "Sets the drives integral gain." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Excessive I gain will produce system " & _
                "instability." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Range 0 to 255." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        Me.nudIGain.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'nudPGain
        '
        Me.nudPGain.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudPGain.Location = New System.Drawing.Point(22, 109)
        Me.nudPGain.Maximum = New Decimal(New Integer() {2048, 0, 0, 0})
        Me.nudPGain.Name = "nudPGain"
        Me.nudPGain.Size = New System.Drawing.Size(80, 26)
        Me.nudPGain.TabIndex = 23
        Me.nudPGain.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.nudPGain, "Sets the drives proportional gain." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "A larger P gain will reduce follow" & _
                "ing error." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Range 0 to 255.")
        Me.nudPGain.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'chk4xGain
        '
        Me.chk4xGain.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk4xGain.ForeColor = System.Drawing.Color.Black
        Me.chk4xGain.Location = New System.Drawing.Point(99, 138)
        Me.chk4xGain.Name = "chk4xGain"
        Me.chk4xGain.Size = New System.Drawing.Size(152, 21)
        Me.chk4xGain.TabIndex = 19
        Me.chk4xGain.Text = " Multiply gain settings 4x"
        Me.ToolTip1.SetToolTip(Me.chk4xGain, "Multiplies the gain settings by 4.")
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(246, 91)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(82, 15)
        Me.Label12.TabIndex = 17
        Me.Label12.Text = "Derv. gain (%)"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(132, 91)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(83, 16)
        Me.Label11.TabIndex = 14
        Me.Label11.Text = "Intg. gain (%)"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(19, 91)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(83, 15)
        Me.Label10.TabIndex = 11
        Me.Label10.Text = "Prop. gain (%)"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCurrent
        '
        Me.lblCurrent.BackColor = System.Drawing.Color.White
        Me.lblCurrent.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCurrent.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurrent.ForeColor = System.Drawing.Color.Black
        Me.lblCurrent.Location = New System.Drawing.Point(288, 52)
        Me.lblCurrent.Name = "lblCurrent"
        Me.lblCurrent.Size = New System.Drawing.Size(47, 18)
        Me.lblCurrent.TabIndex = 9
        Me.lblCurrent.Text = "1.00"
        Me.lblCurrent.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(15, 53)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(135, 18)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "Current limit (amps.):"
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
    End Sub
#End Region
End Class
