Partial Class fclsFormMain
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        '
        'lblSpeed
        '
        lblSpeed.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        lblSpeed.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblSpeed.ForeColor = System.Drawing.Color.Black
        lblSpeed.Location = New System.Drawing.Point(273, 26)
        lblSpeed.Name = "lblSpeed"
        lblSpeed.Size = New System.Drawing.Size(57, 16)
        lblSpeed.TabIndex = 33
        lblSpeed.Text = "01000"
        lblSpeed.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSpeedRate
        '
        lblSpeedRate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblSpeedRate.ForeColor = System.Drawing.Color.Black
        lblSpeedRate.Location = New System.Drawing.Point(10, 26)
        lblSpeedRate.Name = "lblSpeedRate"
        lblSpeedRate.Size = New System.Drawing.Size(257, 16)
        lblSpeedRate.TabIndex = 32
        lblSpeedRate.Text = "Speed (revolutions / min) :"
        '
        'hsbSpeed
        '
        hsbSpeed.Location = New System.Drawing.Point(10, 42)
        hsbSpeed.Maximum = 10009
        hsbSpeed.Name = "hsbSpeed"
        hsbSpeed.Size = New System.Drawing.Size(320, 16)
        hsbSpeed.TabIndex = 31
        ToolTip1.SetToolTip(Me.hsbSpeed, "Set the speed for the displayed ""move"" program command.")
        hsbSpeed.Value = 1000
        '
        'lblAccel
        '
        lblAccel.BackColor = System.Drawing.Color.White
        lblAccel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        lblAccel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblAccel.ForeColor = System.Drawing.Color.Black
        lblAccel.Location = New System.Drawing.Point(273, 75)
        lblAccel.Name = "lblAccel"
        lblAccel.Size = New System.Drawing.Size(57, 15)
        lblAccel.TabIndex = 24
        lblAccel.Text = "00.10"
        lblAccel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label32
        '
        Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label32.ForeColor = System.Drawing.Color.Black
        Label32.Location = New System.Drawing.Point(10, 75)
        Label32.Name = "Label32"
        Label32.Size = New System.Drawing.Size(162, 15)
        Label32.TabIndex = 23
        Label32.Text = "Accel / Decel (sec.) :"
        '
        'hsbAccel
        '
        hsbAccel.Location = New System.Drawing.Point(10, 90)
        hsbAccel.Maximum = 10008
        hsbAccel.Minimum = 1
        hsbAccel.Name = "hsbAccel"
        hsbAccel.Size = New System.Drawing.Size(320, 16)
        hsbAccel.TabIndex = 22
        ToolTip1.SetToolTip(Me.hsbAccel, "Sets the accel/decel value for the displayed ""move"" program command.")
        hsbAccel.Value = 10
        '
        'btnDeleteAll
        '
        btnDeleteAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        btnDeleteAll.ForeColor = System.Drawing.Color.Black
        btnDeleteAll.Location = New System.Drawing.Point(273, 492)
        btnDeleteAll.Name = "btnDeleteAll"
        btnDeleteAll.Size = New System.Drawing.Size(80, 24)
        btnDeleteAll.TabIndex = 10
        btnDeleteAll.Text = "De&lete All"
        ToolTip1.SetToolTip(Me.btnDeleteAll, "Deletes all program segments.")
        '
        'btnReplace
        '
        btnReplace.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        btnReplace.ForeColor = System.Drawing.Color.Black
        btnReplace.Location = New System.Drawing.Point(33, 492)
        btnReplace.Name = "btnReplace"
        btnReplace.Size = New System.Drawing.Size(80, 24)
        btnReplace.TabIndex = 9
        btnReplace.Text = "&Replace"
        ToolTip1.SetToolTip(Me.btnReplace, "Replaces the highlighted command segment with the program command displayed.")
        '
        'btnDelete
        '
        btnDelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        btnDelete.ForeColor = System.Drawing.Color.Black
        btnDelete.Location = New System.Drawing.Point(273, 451)
        btnDelete.Name = "btnDelete"
        btnDelete.Size = New System.Drawing.Size(80, 24)
        btnDelete.TabIndex = 8
        btnDelete.Text = "&Delete"
        ToolTip1.SetToolTip(Me.btnDelete, "Deletes the highlighted segment.")
        '
        'btnInsert
        '
        btnInsert.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        btnInsert.ForeColor = System.Drawing.Color.Black
        btnInsert.Location = New System.Drawing.Point(153, 451)
        btnInsert.Name = "btnInsert"
        btnInsert.Size = New System.Drawing.Size(80, 24)
        btnInsert.TabIndex = 7
        btnInsert.Text = "&Insert"
        ToolTip1.SetToolTip(Me.btnInsert, "Inserts the displayed program command at the highlighted segment.")
        '
        'btnAdd
        '
        btnAdd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        btnAdd.ForeColor = System.Drawing.Color.Black
        btnAdd.Location = New System.Drawing.Point(33, 451)
        btnAdd.Name = "btnAdd"
        btnAdd.Size = New System.Drawing.Size(80, 24)
        btnAdd.TabIndex = 6
        btnAdd.Text = "&Add"
        ToolTip1.SetToolTip(Me.btnAdd, "Adds the displayed program command to the program listing " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "in the next blank line after the highlighted segment.")
        '
        'txtGoToSegment
        '
        txtGoToSegment.Location = New System.Drawing.Point(307, 159)
        txtGoToSegment.Name = "txtGoToSegment"
        txtGoToSegment.Size = New System.Drawing.Size(55, 19)
        txtGoToSegment.TabIndex = 5
        txtGoToSegment.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        ToolTip1.SetToolTip(Me.txtGoToSegment, "Desired ""Go to"" segment for editing.")
        '
        'btnGoTo
        '
        btnGoTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        btnGoTo.ForeColor = System.Drawing.Color.Black
        btnGoTo.Location = New System.Drawing.Point(227, 159)
        btnGoTo.Name = "btnGoTo"
        btnGoTo.Size = New System.Drawing.Size(71, 21)
        btnGoTo.TabIndex = 4
        btnGoTo.Text = "Go To ->"
        ToolTip1.SetToolTip(Me.btnGoTo, "Highlights the program segment indicated, for editing.")
        '
        'lblSelSegment
        '
        lblSelSegment.BackColor = System.Drawing.Color.White
        lblSelSegment.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        lblSelSegment.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblSelSegment.Location = New System.Drawing.Point(127, 159)
        lblSelSegment.Name = "lblSelSegment"
        lblSelSegment.Size = New System.Drawing.Size(64, 21)
        lblSelSegment.TabIndex = 3
        lblSelSegment.TextAlign = System.Drawing.ContentAlignment.TopCenter
        ToolTip1.SetToolTip(Me.lblSelSegment, "Displays the currently active segment at which ""edit"" actions will occur.")
        '
        'Label24
        '
        Label24.Location = New System.Drawing.Point(20, 166)
        Label24.Name = "Label24"
        Label24.Size = New System.Drawing.Size(111, 14)
        Label24.TabIndex = 2
        Label24.Text = "Current segment ->"
        Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lstProgram
        '
        lstProgram.Font = New System.Drawing.Font("Courier New", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lstProgram.ItemHeight = 17
        lstProgram.Location = New System.Drawing.Point(17, 187)
        lstProgram.Name = "lstProgram"
        lstProgram.Size = New System.Drawing.Size(350, 225)
        lstProgram.TabIndex = 1
        '
        'gpbCommSegment
        '
        gpbCommSegment.Controls.Add(btnSegmentRead)
        gpbCommSegment.Controls.Add(btnSegmentSend)
        gpbCommSegment.Controls.Add(lblStatusSegment)
        gpbCommSegment.Controls.Add(lblComStatSeg)
        gpbCommSegment.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        gpbCommSegment.ForeColor = System.Drawing.Color.Navy
        gpbCommSegment.Location = New System.Drawing.Point(17, 16)
        gpbCommSegment.Name = "gpbCommSegment"
        gpbCommSegment.Size = New System.Drawing.Size(350, 106)
        gpbCommSegment.TabIndex = 0
        gpbCommSegment.TabStop = False
        gpbCommSegment.Text = "Communicate with drive :"
        '
        'btnSegmentRead
        '
        btnSegmentRead.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        btnSegmentRead.ForeColor = System.Drawing.Color.Black
        btnSegmentRead.Location = New System.Drawing.Point(200, 76)
        btnSegmentRead.Name = "btnSegmentRead"
        btnSegmentRead.Size = New System.Drawing.Size(112, 23)
        btnSegmentRead.TabIndex = 3
        btnSegmentRead.Text = "Upload"
        ToolTip1.SetToolTip(Me.btnSegmentRead, "Reads program segments from the drive.")
        '
        'btnSegmentSend
        '
        btnSegmentSend.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        btnSegmentSend.ForeColor = System.Drawing.Color.Black
        btnSegmentSend.Location = New System.Drawing.Point(40, 76)
        btnSegmentSend.Name = "btnSegmentSend"
        btnSegmentSend.Size = New System.Drawing.Size(112, 23)
        btnSegmentSend.TabIndex = 2
        btnSegmentSend.Text = "Download"
        ToolTip1.SetToolTip(Me.btnSegmentSend, "Sends program segments to the drive.")
        '
        'lblStatusSegment
        '
        lblStatusSegment.BackColor = System.Drawing.Color.White
        lblStatusSegment.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        lblStatusSegment.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblStatusSegment.ForeColor = System.Drawing.Color.Black
        lblStatusSegment.Location = New System.Drawing.Point(13, 35)
        lblStatusSegment.Name = "lblStatusSegment"
        lblStatusSegment.Size = New System.Drawing.Size(324, 32)
        lblStatusSegment.TabIndex = 1
        ToolTip1.SetToolTip(Me.lblStatusSegment, "Displays communication status and file actions.")
        '
        'lblComStatSeg
        '
        lblComStatSeg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblComStatSeg.ForeColor = System.Drawing.Color.Black
        lblComStatSeg.Location = New System.Drawing.Point(13, 14)
        lblComStatSeg.Name = "lblComStatSeg"
        lblComStatSeg.Size = New System.Drawing.Size(60, 15)
        lblComStatSeg.TabIndex = 0
        lblComStatSeg.Text = "Status :"
        '
        'gpbDoLoop
        '
        gpbDoLoop.Controls.Add(lblGotoDelay)
        gpbDoLoop.Controls.Add(lblDelayID)
        gpbDoLoop.Controls.Add(hsbGotoDelay)
        gpbDoLoop.Controls.Add(hsbCurrThreshold)
        gpbDoLoop.Controls.Add(txtLoopTimes)
        gpbDoLoop.Controls.Add(txtDoSegment)
        gpbDoLoop.Controls.Add(lblDoLoop2)
        gpbDoLoop.Controls.Add(lblDoLoop1)
        gpbDoLoop.ForeColor = System.Drawing.Color.Navy
        gpbDoLoop.Location = New System.Drawing.Point(390, 173)
        gpbDoLoop.Name = "gpbDoLoop"
        gpbDoLoop.Size = New System.Drawing.Size(350, 201)
        gpbDoLoop.TabIndex = 16
        gpbDoLoop.TabStop = False
        gpbDoLoop.Text = "Do / Loop"
        ToolTip1.SetToolTip(Me.gpbDoLoop, "Active program command.")
        gpbDoLoop.Visible = False
        '
        'lblGotoDelay
        '
        lblGotoDelay.BackColor = System.Drawing.Color.White
        lblGotoDelay.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        lblGotoDelay.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblGotoDelay.ForeColor = System.Drawing.Color.Black
        lblGotoDelay.Location = New System.Drawing.Point(275, 136)
        lblGotoDelay.Name = "lblGotoDelay"
        lblGotoDelay.Size = New System.Drawing.Size(57, 16)
        lblGotoDelay.TabIndex = 27
        lblGotoDelay.Text = "00.000"
        lblGotoDelay.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDelayID
        '
        lblDelayID.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblDelayID.ForeColor = System.Drawing.Color.Black
        lblDelayID.Location = New System.Drawing.Point(18, 136)
        lblDelayID.Name = "lblDelayID"
        lblDelayID.Size = New System.Drawing.Size(236, 16)
        lblDelayID.TabIndex = 26
        lblDelayID.Text = "Delay before GOTO :"
        '
        'hsbGotoDelay
        '
        hsbGotoDelay.Location = New System.Drawing.Point(18, 152)
        hsbGotoDelay.Maximum = 30009
        hsbGotoDelay.Name = "hsbGotoDelay"
        hsbGotoDelay.Size = New System.Drawing.Size(314, 16)
        hsbGotoDelay.TabIndex = 25
        '
        'hsbCurrThreshold
        '
        hsbCurrThreshold.Location = New System.Drawing.Point(18, 92)
        hsbCurrThreshold.Maximum = 4104
        hsbCurrThreshold.Name = "hsbCurrThreshold"
        hsbCurrThreshold.Size = New System.Drawing.Size(314, 16)
        hsbCurrThreshold.TabIndex = 23
        '
        'txtLoopTimes
        '
        txtLoopTimes.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtLoopTimes.Location = New System.Drawing.Point(218, 64)
        txtLoopTimes.MaxLength = 3
        txtLoopTimes.Name = "txtLoopTimes"
        txtLoopTimes.Size = New System.Drawing.Size(57, 23)
        txtLoopTimes.TabIndex = 7
        txtLoopTimes.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDoSegment
        '
        txtDoSegment.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtDoSegment.Location = New System.Drawing.Point(218, 32)
        txtDoSegment.Name = "txtDoSegment"
        txtDoSegment.Size = New System.Drawing.Size(57, 23)
        txtDoSegment.TabIndex = 6
        txtDoSegment.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblDoLoop2
        '
        lblDoLoop2.ForeColor = System.Drawing.Color.Black
        lblDoLoop2.Location = New System.Drawing.Point(38, 64)
        lblDoLoop2.Name = "lblDoLoop2"
        lblDoLoop2.Size = New System.Drawing.Size(176, 16)
        lblDoLoop2.TabIndex = 5
        lblDoLoop2.Text = "Number of times :"
        lblDoLoop2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDoLoop1
        '
        lblDoLoop1.ForeColor = System.Drawing.Color.Black
        lblDoLoop1.Location = New System.Drawing.Point(38, 32)
        lblDoLoop1.Name = "lblDoLoop1"
        lblDoLoop1.Size = New System.Drawing.Size(176, 16)
        lblDoLoop1.TabIndex = 4
        lblDoLoop1.Text = "Loop to segment number :"
        lblDoLoop1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'gpbCommandOnly
        '
        gpbCommandOnly.ForeColor = System.Drawing.Color.Navy
        gpbCommandOnly.Location = New System.Drawing.Point(390, 173)
        gpbCommandOnly.Name = "gpbCommandOnly"
        gpbCommandOnly.Size = New System.Drawing.Size(350, 201)
        gpbCommandOnly.TabIndex = 15
        gpbCommandOnly.TabStop = False
        gpbCommandOnly.Text = "End of Program"
        ToolTip1.SetToolTip(Me.gpbCommandOnly, "Active program command.")
        gpbCommandOnly.Visible = False
        '
        'gpbCallSub
        '
        gpbCallSub.Controls.Add(txtCallSegment)
        gpbCallSub.Controls.Add(lblCallSegment)
        gpbCallSub.ForeColor = System.Drawing.Color.Navy
        gpbCallSub.Location = New System.Drawing.Point(390, 173)
        gpbCallSub.Name = "gpbCallSub"
        gpbCallSub.Size = New System.Drawing.Size(350, 201)
        gpbCallSub.TabIndex = 14
        gpbCallSub.TabStop = False
        gpbCallSub.Text = "Call Sub-Routine"
        ToolTip1.SetToolTip(Me.gpbCallSub, "Active program command.")
        gpbCallSub.Visible = False
        '
        'txtCallSegment
        '
        txtCallSegment.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtCallSegment.Location = New System.Drawing.Point(241, 88)
        txtCallSegment.Name = "txtCallSegment"
        txtCallSegment.Size = New System.Drawing.Size(56, 26)
        txtCallSegment.TabIndex = 6
        txtCallSegment.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblCallSegment
        '
        lblCallSegment.ForeColor = System.Drawing.Color.Black
        lblCallSegment.Location = New System.Drawing.Point(54, 92)
        lblCallSegment.Name = "lblCallSegment"
        lblCallSegment.Size = New System.Drawing.Size(187, 16)
        lblCallSegment.TabIndex = 4
        lblCallSegment.Text = "Call sub-routine at segment :"
        lblCallSegment.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'gpbNoOp
        '
        gpbNoOp.ForeColor = System.Drawing.Color.Navy
        gpbNoOp.Location = New System.Drawing.Point(390, 173)
        gpbNoOp.Name = "gpbNoOp"
        gpbNoOp.Size = New System.Drawing.Size(350, 201)
        gpbNoOp.TabIndex = 13
        gpbNoOp.TabStop = False
        gpbNoOp.Text = "No-Op"
        ToolTip1.SetToolTip(Me.gpbNoOp, "Active program command")
        gpbNoOp.Visible = False
        '
        'gpbSetCtrlMode
        '
        gpbSetCtrlMode.Controls.Add(gpbSegAcDc)
        gpbSetCtrlMode.Controls.Add(gpbStopMode)
        gpbSetCtrlMode.ForeColor = System.Drawing.Color.Navy
        gpbSetCtrlMode.Location = New System.Drawing.Point(390, 173)
        gpbSetCtrlMode.Name = "gpbSetCtrlMode"
        gpbSetCtrlMode.Size = New System.Drawing.Size(350, 201)
        gpbSetCtrlMode.TabIndex = 23
        gpbSetCtrlMode.TabStop = False
        ToolTip1.SetToolTip(Me.gpbSetCtrlMode, "Active program command.")
        '
        'gpbSegAcDc
        '
        gpbSegAcDc.Controls.Add(lblSegDcValue)
        gpbSegAcDc.Controls.Add(lblSegAcValue)
        gpbSegAcDc.Controls.Add(Label30)
        gpbSegAcDc.Controls.Add(Label29)
        gpbSegAcDc.Controls.Add(hsbSegDecel)
        gpbSegAcDc.Controls.Add(hsbSegAccel)
        gpbSegAcDc.ForeColor = System.Drawing.Color.Navy
        gpbSegAcDc.Location = New System.Drawing.Point(32, 49)
        gpbSegAcDc.Name = "gpbSegAcDc"
        gpbSegAcDc.Size = New System.Drawing.Size(286, 138)
        gpbSegAcDc.TabIndex = 41
        gpbSegAcDc.TabStop = False
        gpbSegAcDc.Text = "Set accel / decel"
        gpbSegAcDc.Visible = False
        '
        'lblSegDcValue
        '
        lblSegDcValue.BackColor = System.Drawing.Color.White
        lblSegDcValue.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        lblSegDcValue.ForeColor = System.Drawing.Color.Black
        lblSegDcValue.Location = New System.Drawing.Point(212, 83)
        lblSegDcValue.Name = "lblSegDcValue"
        lblSegDcValue.Size = New System.Drawing.Size(46, 15)
        lblSegDcValue.TabIndex = 5
        lblSegDcValue.Text = "00.10"
        lblSegDcValue.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSegAcValue
        '
        lblSegAcValue.BackColor = System.Drawing.Color.White
        lblSegAcValue.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        lblSegAcValue.ForeColor = System.Drawing.Color.Black
        lblSegAcValue.Location = New System.Drawing.Point(212, 35)
        lblSegAcValue.Name = "lblSegAcValue"
        lblSegAcValue.Size = New System.Drawing.Size(46, 14)
        lblSegAcValue.TabIndex = 4
        lblSegAcValue.Text = "00.10"
        lblSegAcValue.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label30
        '
        Label30.AutoSize = True
        Label30.ForeColor = System.Drawing.Color.Black
        Label30.Location = New System.Drawing.Point(28, 80)
        Label30.Name = "Label30"
        Label30.Size = New System.Drawing.Size(84, 13)
        Label30.TabIndex = 3
        Label30.Text = "Decel (sec.) :"
        Label30.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label29
        '
        Label29.AutoSize = True
        Label29.ForeColor = System.Drawing.Color.Black
        Label29.Location = New System.Drawing.Point(28, 31)
        Label29.Name = "Label29"
        Label29.Size = New System.Drawing.Size(83, 13)
        Label29.TabIndex = 2
        Label29.Text = "Accel (sec.) :"
        Label29.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'hsbSegDecel
        '
        hsbSegDecel.Location = New System.Drawing.Point(28, 97)
        hsbSegDecel.Maximum = 3008
        hsbSegDecel.Name = "hsbSegDecel"
        hsbSegDecel.Size = New System.Drawing.Size(230, 14)
        hsbSegDecel.TabIndex = 1
        hsbSegDecel.Value = 10
        '
        'hsbSegAccel
        '
        hsbSegAccel.Location = New System.Drawing.Point(28, 49)
        hsbSegAccel.Maximum = 3008
        hsbSegAccel.Name = "hsbSegAccel"
        hsbSegAccel.Size = New System.Drawing.Size(230, 13)
        hsbSegAccel.TabIndex = 0
        hsbSegAccel.Value = 10
        '
        'gpbStopMode
        '
        gpbStopMode.Controls.Add(nudSegVelocity)
        gpbStopMode.Controls.Add(Label31)
        gpbStopMode.Controls.Add(optRamp)
        gpbStopMode.Controls.Add(optCoast)
        gpbStopMode.Location = New System.Drawing.Point(32, 49)
        gpbStopMode.Name = "gpbStopMode"
        gpbStopMode.Size = New System.Drawing.Size(286, 138)
        gpbStopMode.TabIndex = 40
        gpbStopMode.TabStop = False
        gpbStopMode.Text = "Speed/Stop mode"
        gpbStopMode.Visible = False
        '
        'nudSegVelocity
        '
        nudSegVelocity.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        nudSegVelocity.Location = New System.Drawing.Point(170, 28)
        nudSegVelocity.Maximum = New Decimal(New Integer() {20000, 0, 0, 0})
        nudSegVelocity.Name = "nudSegVelocity"
        nudSegVelocity.Size = New System.Drawing.Size(67, 23)
        nudSegVelocity.TabIndex = 52
        nudSegVelocity.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        nudSegVelocity.Value = New Decimal(New Integer() {1000, 0, 0, 0})
        '
        'Label31
        '
        Label31.AutoSize = True
        Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label31.ForeColor = System.Drawing.Color.Black
        Label31.Location = New System.Drawing.Point(50, 28)
        Label31.Name = "Label31"
        Label31.Size = New System.Drawing.Size(112, 13)
        Label31.TabIndex = 51
        Label31.Text = "Max. speed (rpm) :"
        '
        'optRamp
        '
        optRamp.AutoSize = True
        optRamp.ForeColor = System.Drawing.Color.Black
        optRamp.Location = New System.Drawing.Point(91, 104)
        optRamp.Name = "optRamp"
        optRamp.Size = New System.Drawing.Size(104, 17)
        optRamp.TabIndex = 50
        optRamp.Text = " Ramp to stop"
        optRamp.UseVisualStyleBackColor = True
        '
        'optCoast
        '
        optCoast.AutoSize = True
        optCoast.Checked = True
        optCoast.ForeColor = System.Drawing.Color.Black
        optCoast.Location = New System.Drawing.Point(91, 69)
        optCoast.Name = "optCoast"
        optCoast.Size = New System.Drawing.Size(104, 17)
        optCoast.TabIndex = 49
        optCoast.TabStop = True
        optCoast.Text = " Coast to stop"
        optCoast.UseVisualStyleBackColor = True
        '
        'gpbSetCommand
        '
        gpbSetCommand.Controls.Add(btnSendSegGain)
        gpbSetCommand.Controls.Add(nudSetCommand)
        gpbSetCommand.Controls.Add(lblSetCommand)
        gpbSetCommand.ForeColor = System.Drawing.Color.Navy
        gpbSetCommand.Location = New System.Drawing.Point(390, 173)
        gpbSetCommand.Name = "gpbSetCommand"
        gpbSetCommand.Size = New System.Drawing.Size(350, 201)
        gpbSetCommand.TabIndex = 22
        gpbSetCommand.TabStop = False
        gpbSetCommand.Text = "Set"
        ToolTip1.SetToolTip(Me.gpbSetCommand, "Active program command.")
        gpbSetCommand.Visible = False
        '
        'btnSendSegGain
        '
        btnSendSegGain.ForeColor = System.Drawing.Color.Black
        btnSendSegGain.Location = New System.Drawing.Point(102, 132)
        btnSendSegGain.Name = "btnSendSegGain"
        btnSendSegGain.Size = New System.Drawing.Size(146, 20)
        btnSendSegGain.TabIndex = 2
        btnSendSegGain.Text = "Send this value. . ."
        btnSendSegGain.UseVisualStyleBackColor = True
        btnSendSegGain.Visible = False
        '
        'nudSetCommand
        '
        nudSetCommand.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        nudSetCommand.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        nudSetCommand.Location = New System.Drawing.Point(145, 83)
        nudSetCommand.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        nudSetCommand.Name = "nudSetCommand"
        nudSetCommand.Size = New System.Drawing.Size(60, 26)
        nudSetCommand.TabIndex = 1
        nudSetCommand.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSetCommand
        '
        lblSetCommand.ForeColor = System.Drawing.Color.Black
        lblSetCommand.Location = New System.Drawing.Point(109, 62)
        lblSetCommand.Name = "lblSetCommand"
        lblSetCommand.Size = New System.Drawing.Size(133, 15)
        lblSetCommand.TabIndex = 0
        lblSetCommand.Text = "Motor poles :"
        lblSetCommand.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'gpbIndexMove
        '
        gpbIndexMove.Controls.Add(gpbSpeedSource)
        gpbIndexMove.Controls.Add(chkRegistration)
        gpbIndexMove.Controls.Add(txtMoveLength)
        gpbIndexMove.Controls.Add(optMoveMinus)
        gpbIndexMove.Controls.Add(optMovePlus)
        gpbIndexMove.Controls.Add(gpbSequence)
        gpbIndexMove.Controls.Add(lblMoveLength)
        gpbIndexMove.ForeColor = System.Drawing.Color.Navy
        gpbIndexMove.Location = New System.Drawing.Point(390, 173)
        gpbIndexMove.Name = "gpbIndexMove"
        gpbIndexMove.Size = New System.Drawing.Size(350, 201)
        gpbIndexMove.TabIndex = 21
        gpbIndexMove.TabStop = False
        gpbIndexMove.Text = "Absolute Index"
        ToolTip1.SetToolTip(Me.gpbIndexMove, "Active program command.")
        gpbIndexMove.Visible = False
        '
        'gpbSpeedSource
        '
        gpbSpeedSource.Controls.Add(optSpdFreq)
        gpbSpeedSource.Controls.Add(optSpdProg)
        gpbSpeedSource.ForeColor = System.Drawing.Color.Black
        gpbSpeedSource.Location = New System.Drawing.Point(20, 104)
        gpbSpeedSource.Name = "gpbSpeedSource"
        gpbSpeedSource.Size = New System.Drawing.Size(151, 88)
        gpbSpeedSource.TabIndex = 5
        gpbSpeedSource.TabStop = False
        gpbSpeedSource.Text = "Speed source"
        '
        'optSpdFreq
        '
        optSpdFreq.ForeColor = System.Drawing.Color.Black
        optSpdFreq.Location = New System.Drawing.Point(12, 56)
        optSpdFreq.Name = "optSpdFreq"
        optSpdFreq.Size = New System.Drawing.Size(128, 24)
        optSpdFreq.TabIndex = 3
        optSpdFreq.Text = " Ext. frequency input"
        '
        'optSpdProg
        '
        optSpdProg.Checked = True
        optSpdProg.ForeColor = System.Drawing.Color.Black
        optSpdProg.Location = New System.Drawing.Point(12, 24)
        optSpdProg.Name = "optSpdProg"
        optSpdProg.Size = New System.Drawing.Size(128, 22)
        optSpdProg.TabIndex = 2
        optSpdProg.TabStop = True
        optSpdProg.Text = " Programmed speed"
        '
        'chkRegistration
        '
        chkRegistration.ForeColor = System.Drawing.Color.Black
        chkRegistration.Location = New System.Drawing.Point(167, 72)
        chkRegistration.Name = "chkRegistration"
        chkRegistration.Size = New System.Drawing.Size(135, 24)
        chkRegistration.TabIndex = 4
        chkRegistration.Text = " registration move"
        '
        'txtMoveLength
        '
        txtMoveLength.Location = New System.Drawing.Point(180, 42)
        txtMoveLength.MaxLength = 11
        txtMoveLength.Name = "txtMoveLength"
        txtMoveLength.Size = New System.Drawing.Size(104, 19)
        txtMoveLength.TabIndex = 2
        txtMoveLength.Text = "000000.0000"
        txtMoveLength.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'optMoveMinus
        '
        optMoveMinus.ForeColor = System.Drawing.Color.Black
        optMoveMinus.Location = New System.Drawing.Point(72, 56)
        optMoveMinus.Name = "optMoveMinus"
        optMoveMinus.Size = New System.Drawing.Size(88, 16)
        optMoveMinus.TabIndex = 1
        optMoveMinus.Text = " (-) Minus"
        '
        'optMovePlus
        '
        optMovePlus.Checked = True
        optMovePlus.ForeColor = System.Drawing.Color.Black
        optMovePlus.Location = New System.Drawing.Point(72, 32)
        optMovePlus.Name = "optMovePlus"
        optMovePlus.Size = New System.Drawing.Size(80, 16)
        optMovePlus.TabIndex = 0
        optMovePlus.TabStop = True
        optMovePlus.Text = " (+) Plus"
        '
        'gpbSequence
        '
        gpbSequence.Controls.Add(optSeqImmed)
        gpbSequence.Controls.Add(optSeqWait)
        gpbSequence.ForeColor = System.Drawing.Color.Black
        gpbSequence.Location = New System.Drawing.Point(184, 104)
        gpbSequence.Name = "gpbSequence"
        gpbSequence.Size = New System.Drawing.Size(147, 88)
        gpbSequence.TabIndex = 6
        gpbSequence.TabStop = False
        gpbSequence.Text = "Sequence mode"
        '
        'optSeqImmed
        '
        optSeqImmed.ForeColor = System.Drawing.Color.Black
        optSeqImmed.Location = New System.Drawing.Point(27, 48)
        optSeqImmed.Name = "optSeqImmed"
        optSeqImmed.Size = New System.Drawing.Size(106, 32)
        optSeqImmed.TabIndex = 5
        optSeqImmed.Text = " Immediate"
        '
        'optSeqWait
        '
        optSeqWait.Checked = True
        optSeqWait.ForeColor = System.Drawing.Color.Black
        optSeqWait.Location = New System.Drawing.Point(27, 24)
        optSeqWait.Name = "optSeqWait"
        optSeqWait.Size = New System.Drawing.Size(113, 16)
        optSeqWait.TabIndex = 4
        optSeqWait.TabStop = True
        optSeqWait.Text = " Wait for input"
        '
        'lblMoveLength
        '
        lblMoveLength.ForeColor = System.Drawing.Color.Black
        lblMoveLength.Location = New System.Drawing.Point(160, 21)
        lblMoveLength.Name = "lblMoveLength"
        lblMoveLength.Size = New System.Drawing.Size(144, 16)
        lblMoveLength.TabIndex = 3
        lblMoveLength.Text = "Absolute distance :"
        lblMoveLength.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'gpbMaster
        '
        gpbMaster.Controls.Add(nudCounters)
        gpbMaster.Controls.Add(Label3)
        gpbMaster.Controls.Add(Label2)
        gpbMaster.Controls.Add(lblPosCounts)
        gpbMaster.Controls.Add(lblPolarity)
        gpbMaster.Controls.Add(txtCntrSegment)
        gpbMaster.Controls.Add(txtPosCount)
        gpbMaster.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        gpbMaster.ForeColor = System.Drawing.Color.Navy
        gpbMaster.Location = New System.Drawing.Point(390, 173)
        gpbMaster.Name = "gpbMaster"
        gpbMaster.Size = New System.Drawing.Size(350, 201)
        gpbMaster.TabIndex = 2
        gpbMaster.TabStop = False
        gpbMaster.Text = "Reset / preset master reference counter (MRC)"
        ToolTip1.SetToolTip(Me.gpbMaster, "Active program command.")
        gpbMaster.Visible = False
        '
        'nudCounters
        '
        nudCounters.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        nudCounters.Location = New System.Drawing.Point(76, 118)
        nudCounters.Maximum = New Decimal(New Integer() {6, 0, 0, 0})
        nudCounters.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        nudCounters.Name = "nudCounters"
        nudCounters.Size = New System.Drawing.Size(56, 31)
        nudCounters.TabIndex = 10
        nudCounters.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        nudCounters.UpDownAlign = System.Windows.Forms.LeftRightAlignment.Left
        nudCounters.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label3
        '
        Label3.ForeColor = System.Drawing.Color.Black
        Label3.Location = New System.Drawing.Point(43, 90)
        Label3.Name = "Label3"
        Label3.Size = New System.Drawing.Size(120, 16)
        Label3.TabIndex = 8
        Label3.Text = "Set counter no :"
        Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Label2.ForeColor = System.Drawing.Color.Black
        Label2.Location = New System.Drawing.Point(193, 88)
        Label2.Name = "Label2"
        Label2.Size = New System.Drawing.Size(114, 16)
        Label2.TabIndex = 7
        Label2.Text = "Go to segment :"
        Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPosCounts
        '
        lblPosCounts.ForeColor = System.Drawing.Color.Black
        lblPosCounts.Location = New System.Drawing.Point(227, 40)
        lblPosCounts.Name = "lblPosCounts"
        lblPosCounts.Size = New System.Drawing.Size(64, 16)
        lblPosCounts.TabIndex = 6
        lblPosCounts.Text = "counts"
        lblPosCounts.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'lblPolarity
        '
        lblPolarity.ForeColor = System.Drawing.Color.Black
        lblPolarity.Location = New System.Drawing.Point(73, 40)
        lblPolarity.Name = "lblPolarity"
        lblPolarity.Size = New System.Drawing.Size(40, 16)
        lblPolarity.TabIndex = 5
        lblPolarity.Text = "+ / -"
        lblPolarity.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCntrSegment
        '
        txtCntrSegment.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtCntrSegment.Location = New System.Drawing.Point(222, 120)
        txtCntrSegment.Name = "txtCntrSegment"
        txtCntrSegment.Size = New System.Drawing.Size(56, 26)
        txtCntrSegment.TabIndex = 4
        txtCntrSegment.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtPosCount
        '
        txtPosCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtPosCount.Location = New System.Drawing.Point(118, 40)
        txtPosCount.Name = "txtPosCount"
        txtPosCount.Size = New System.Drawing.Size(104, 22)
        txtPosCount.TabIndex = 3
        txtPosCount.Text = "+000000000"
        txtPosCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'gpbUnassigned
        '
        gpbUnassigned.ForeColor = System.Drawing.Color.Navy
        gpbUnassigned.Location = New System.Drawing.Point(400, 173)
        gpbUnassigned.Name = "gpbUnassigned"
        gpbUnassigned.Size = New System.Drawing.Size(340, 201)
        gpbUnassigned.TabIndex = 20
        gpbUnassigned.TabStop = False
        gpbUnassigned.Text = "Unassigned"
        ToolTip1.SetToolTip(Me.gpbUnassigned, "Active progam command.")
        gpbUnassigned.Visible = False
        '
        'gpbTimeDelay
        '
        gpbTimeDelay.Controls.Add(Label28)
        gpbTimeDelay.Controls.Add(hsbTimeDelay)
        gpbTimeDelay.Controls.Add(lblTimeDelay)
        gpbTimeDelay.ForeColor = System.Drawing.Color.Navy
        gpbTimeDelay.Location = New System.Drawing.Point(390, 173)
        gpbTimeDelay.Name = "gpbTimeDelay"
        gpbTimeDelay.Size = New System.Drawing.Size(350, 201)
        gpbTimeDelay.TabIndex = 19
        gpbTimeDelay.TabStop = False
        gpbTimeDelay.Text = "Time Delay"
        ToolTip1.SetToolTip(Me.gpbTimeDelay, "Active program command.")
        gpbTimeDelay.Visible = False
        '
        'Label28
        '
        Label28.ForeColor = System.Drawing.Color.Black
        Label28.Location = New System.Drawing.Point(112, 35)
        Label28.Name = "Label28"
        Label28.Size = New System.Drawing.Size(126, 14)
        Label28.TabIndex = 6
        Label28.Text = "Time delay (sec.)"
        Label28.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'hsbTimeDelay
        '
        hsbTimeDelay.Location = New System.Drawing.Point(18, 92)
        hsbTimeDelay.Maximum = 30009
        hsbTimeDelay.Name = "hsbTimeDelay"
        hsbTimeDelay.Size = New System.Drawing.Size(314, 16)
        hsbTimeDelay.TabIndex = 5
        '
        'lblTimeDelay
        '
        lblTimeDelay.BackColor = System.Drawing.Color.White
        lblTimeDelay.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        lblTimeDelay.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblTimeDelay.ForeColor = System.Drawing.Color.Black
        lblTimeDelay.Location = New System.Drawing.Point(137, 55)
        lblTimeDelay.Name = "lblTimeDelay"
        lblTimeDelay.Size = New System.Drawing.Size(76, 20)
        lblTimeDelay.TabIndex = 4
        lblTimeDelay.Text = "00.000"
        lblTimeDelay.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'gpbOutputs
        '
        gpbOutputs.Controls.Add(chkOutput4)
        gpbOutputs.Controls.Add(chkOutput7)
        gpbOutputs.Controls.Add(chkOutput3)
        gpbOutputs.Controls.Add(chkOutput6)
        gpbOutputs.Controls.Add(chkOutput2)
        gpbOutputs.Controls.Add(chkOutput5)
        gpbOutputs.Controls.Add(chkOutput1)
        gpbOutputs.Controls.Add(lblOutputs)
        gpbOutputs.ForeColor = System.Drawing.Color.Navy
        gpbOutputs.Location = New System.Drawing.Point(390, 173)
        gpbOutputs.Name = "gpbOutputs"
        gpbOutputs.Size = New System.Drawing.Size(350, 201)
        gpbOutputs.TabIndex = 18
        gpbOutputs.TabStop = False
        gpbOutputs.Text = "Output(s) off"
        ToolTip1.SetToolTip(Me.gpbOutputs, "Active program command.")
        gpbOutputs.Visible = False
        '
        'chkOutput4
        '
        chkOutput4.ForeColor = System.Drawing.Color.Black
        chkOutput4.Location = New System.Drawing.Point(19, 160)
        chkOutput4.Name = "chkOutput4"
        chkOutput4.Size = New System.Drawing.Size(138, 24)
        chkOutput4.TabIndex = 11
        chkOutput4.Text = " Output 4 (TB5 - 2)"
        '
        'chkOutput7
        '
        chkOutput7.ForeColor = System.Drawing.Color.Black
        chkOutput7.Location = New System.Drawing.Point(192, 128)
        chkOutput7.Name = "chkOutput7"
        chkOutput7.Size = New System.Drawing.Size(139, 24)
        chkOutput7.TabIndex = 10
        chkOutput7.Text = " Output 7 (TB6 - 4)"
        '
        'chkOutput3
        '
        chkOutput3.ForeColor = System.Drawing.Color.Black
        chkOutput3.Location = New System.Drawing.Point(19, 128)
        chkOutput3.Name = "chkOutput3"
        chkOutput3.Size = New System.Drawing.Size(138, 24)
        chkOutput3.TabIndex = 9
        chkOutput3.Text = " Output 3 (TB5 - 3)"
        '
        'chkOutput6
        '
        chkOutput6.ForeColor = System.Drawing.Color.Black
        chkOutput6.Location = New System.Drawing.Point(192, 96)
        chkOutput6.Name = "chkOutput6"
        chkOutput6.Size = New System.Drawing.Size(139, 24)
        chkOutput6.TabIndex = 8
        chkOutput6.Text = " Output 6 (TB6 - 3)"
        '
        'chkOutput2
        '
        chkOutput2.ForeColor = System.Drawing.Color.Black
        chkOutput2.Location = New System.Drawing.Point(19, 96)
        chkOutput2.Name = "chkOutput2"
        chkOutput2.Size = New System.Drawing.Size(138, 24)
        chkOutput2.TabIndex = 7
        chkOutput2.Text = " Output 2 (TB5 - 4)"
        '
        'chkOutput5
        '
        chkOutput5.ForeColor = System.Drawing.Color.Black
        chkOutput5.Location = New System.Drawing.Point(192, 64)
        chkOutput5.Name = "chkOutput5"
        chkOutput5.Size = New System.Drawing.Size(139, 24)
        chkOutput5.TabIndex = 6
        chkOutput5.Text = " Output 5 (TB6 - 2)"
        '
        'chkOutput1
        '
        chkOutput1.ForeColor = System.Drawing.Color.Black
        chkOutput1.Location = New System.Drawing.Point(19, 64)
        chkOutput1.Name = "chkOutput1"
        chkOutput1.Size = New System.Drawing.Size(138, 24)
        chkOutput1.TabIndex = 5
        chkOutput1.Text = " Output 1 (TB5 - 5)"
        '
        'lblOutputs
        '
        lblOutputs.ForeColor = System.Drawing.Color.Black
        lblOutputs.Location = New System.Drawing.Point(83, 32)
        lblOutputs.Name = "lblOutputs"
        lblOutputs.Size = New System.Drawing.Size(184, 16)
        lblOutputs.TabIndex = 4
        lblOutputs.Text = "Select output(s) to turn off :"
        lblOutputs.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'gpbInputs
        '
        gpbInputs.Controls.Add(lblJmpInput)
        gpbInputs.Controls.Add(chkInput4)
        gpbInputs.Controls.Add(chkInput3)
        gpbInputs.Controls.Add(chkInput2)
        gpbInputs.Controls.Add(chkInput1)
        gpbInputs.Controls.Add(chkInput8)
        gpbInputs.Controls.Add(chkInput7)
        gpbInputs.Controls.Add(chkInput6)
        gpbInputs.Controls.Add(chkInput5)
        gpbInputs.Controls.Add(txtJmpToSeg)
        gpbInputs.Controls.Add(lblJmpToSeg)
        gpbInputs.ForeColor = System.Drawing.Color.Navy
        gpbInputs.Location = New System.Drawing.Point(390, 173)
        gpbInputs.Name = "gpbInputs"
        gpbInputs.Size = New System.Drawing.Size(350, 201)
        gpbInputs.TabIndex = 17
        gpbInputs.TabStop = False
        ToolTip1.SetToolTip(Me.gpbInputs, "Active program command.")
        gpbInputs.Visible = False
        '
        'lblJmpInput
        '
        lblJmpInput.ForeColor = System.Drawing.Color.Black
        lblJmpInput.Location = New System.Drawing.Point(142, 48)
        lblJmpInput.Name = "lblJmpInput"
        lblJmpInput.Size = New System.Drawing.Size(66, 16)
        lblJmpInput.TabIndex = 18
        lblJmpInput.Text = "on input :"
        lblJmpInput.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkInput4
        '
        chkInput4.ForeColor = System.Drawing.Color.Black
        chkInput4.Location = New System.Drawing.Point(27, 168)
        chkInput4.Name = "chkInput4"
        chkInput4.Size = New System.Drawing.Size(140, 24)
        chkInput4.TabIndex = 17
        chkInput4.Text = " Input 4 (TB5 - 10)"
        '
        'chkInput3
        '
        chkInput3.ForeColor = System.Drawing.Color.Black
        chkInput3.Location = New System.Drawing.Point(27, 136)
        chkInput3.Name = "chkInput3"
        chkInput3.Size = New System.Drawing.Size(140, 24)
        chkInput3.TabIndex = 16
        chkInput3.Text = " Input 3 (TB5 - 11)"
        '
        'chkInput2
        '
        chkInput2.ForeColor = System.Drawing.Color.Black
        chkInput2.Location = New System.Drawing.Point(27, 104)
        chkInput2.Name = "chkInput2"
        chkInput2.Size = New System.Drawing.Size(140, 24)
        chkInput2.TabIndex = 15
        chkInput2.Text = " Input 2 (TB5 - 12)"
        '
        'chkInput1
        '
        chkInput1.ForeColor = System.Drawing.Color.Black
        chkInput1.Location = New System.Drawing.Point(27, 69)
        chkInput1.Name = "chkInput1"
        chkInput1.Size = New System.Drawing.Size(140, 25)
        chkInput1.TabIndex = 14
        chkInput1.Text = " Input 1 (TB5 - 13)"
        '
        'chkInput8
        '
        chkInput8.ForeColor = System.Drawing.Color.Black
        chkInput8.Location = New System.Drawing.Point(200, 168)
        chkInput8.Name = "chkInput8"
        chkInput8.Size = New System.Drawing.Size(133, 24)
        chkInput8.TabIndex = 13
        chkInput8.Text = " Input 8 (TB5 - 6)"
        '
        'chkInput7
        '
        chkInput7.ForeColor = System.Drawing.Color.Black
        chkInput7.Location = New System.Drawing.Point(200, 136)
        chkInput7.Name = "chkInput7"
        chkInput7.Size = New System.Drawing.Size(133, 24)
        chkInput7.TabIndex = 12
        chkInput7.Text = " Input 7 (TB5 - 7)"
        '
        'chkInput6
        '
        chkInput6.ForeColor = System.Drawing.Color.Black
        chkInput6.Location = New System.Drawing.Point(200, 104)
        chkInput6.Name = "chkInput6"
        chkInput6.Size = New System.Drawing.Size(133, 24)
        chkInput6.TabIndex = 11
    End Sub

End Class
