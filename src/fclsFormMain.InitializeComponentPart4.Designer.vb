Partial Class fclsFormMain
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fclsFormMain))
        chkInput6.Text = " Input 6 (TB5 - 8)"
        chkInput5.ForeColor = System.Drawing.Color.Black
        Me.chkInput5.Location = New System.Drawing.Point(200, 69)
        Me.chkInput5.Name = "chkInput5"
        Me.chkInput5.Size = New System.Drawing.Size(133, 25)
        Me.chkInput5.TabIndex = 10
        Me.chkInput5.Text = " Input 5 (TB5 - 9)"
        Me.txtJmpToSeg.Location = New System.Drawing.Point(224, 24)
        Me.txtJmpToSeg.MaxLength = 3
        Me.txtJmpToSeg.Name = "txtJmpToSeg"
        Me.txtJmpToSeg.Size = New System.Drawing.Size(48, 19)
        Me.txtJmpToSeg.TabIndex = 5
        Me.txtJmpToSeg.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.lblJmpToSeg.ForeColor = System.Drawing.Color.Black
        Me.lblJmpToSeg.Location = New System.Drawing.Point(77, 24)
        Me.lblJmpToSeg.Name = "lblJmpToSeg"
        Me.lblJmpToSeg.Size = New System.Drawing.Size(144, 16)
        Me.lblJmpToSeg.TabIndex = 4
        Me.lblJmpToSeg.Text = "Jump to segment no. :"
        Me.lblJmpToSeg.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TabPage4.BackColor = System.Drawing.Color.Silver
        Me.TabPage4.Controls.Add(Me.btnShowGraph)
        Me.TabPage4.Controls.Add(Me.Label36)
        Me.TabPage4.Controls.Add(Me.Label35)
        Me.TabPage4.Controls.Add(Me.Label34)
        Me.TabPage4.Controls.Add(Me.Label33)
        Me.TabPage4.Controls.Add(Me.Label27)
        Me.TabPage4.Controls.Add(Me.lblOutput00)
        Me.TabPage4.Controls.Add(Me.lblOutput01)
        Me.TabPage4.Controls.Add(Me.lblOutput02)
        Me.TabPage4.Controls.Add(Me.lblOutput03)
        Me.TabPage4.Controls.Add(Me.lblOutput04)
        Me.TabPage4.Controls.Add(Me.lblOutput05)
        Me.TabPage4.Controls.Add(Me.lblOutput06)
        Me.TabPage4.Controls.Add(Me.lblOutput07)
        Me.TabPage4.Controls.Add(Me.lblInput08)
        Me.TabPage4.Controls.Add(Me.lblInput09)
        Me.TabPage4.Controls.Add(Me.lblInput10)
        Me.TabPage4.Controls.Add(Me.lblInput11)
        Me.TabPage4.Controls.Add(Me.lblInput12)
        Me.TabPage4.Controls.Add(Me.lblInput13)
        Me.TabPage4.Controls.Add(Me.lblInput14)
        Me.TabPage4.Controls.Add(Me.lblInput15)
        Me.TabPage4.Controls.Add(Me.lstPrevFault)
        Me.TabPage4.Controls.Add(Me.lstPresFault)
        Me.TabPage4.Controls.Add(Me.lblMonFaultPrev)
        Me.TabPage4.Controls.Add(Me.lblMonFaultPres)
        Me.TabPage4.Controls.Add(Me.lblMonOutputs)
        Me.TabPage4.Controls.Add(Me.lblMonInputs)
        Me.TabPage4.Controls.Add(Me.lblMasPos)
        Me.TabPage4.Controls.Add(Me.lblActPos)
        Me.TabPage4.Controls.Add(Me.lblCurrLimit)
        Me.TabPage4.Controls.Add(Me.lblActCurr)
        Me.TabPage4.Controls.Add(Me.lblDiagSegment)
        Me.TabPage4.Controls.Add(Me.Label25)
        Me.TabPage4.Controls.Add(Me.lstSegmentDiag)
        Me.TabPage4.Controls.Add(Me.gpbCommDiag)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(757, 527)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Diagnostics"
        Me.TabPage4.UseVisualStyleBackColor = True
        Me.btnShowGraph.BackgroundImage = CType(resources.GetObject("btnShowGraph.BackgroundImage"), System.Drawing.Image)
        Me.btnShowGraph.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnShowGraph.Enabled = False
        Me.btnShowGraph.ForeColor = System.Drawing.Color.White
        Me.btnShowGraph.Location = New System.Drawing.Point(433, 440)
        Me.btnShowGraph.Name = "btnShowGraph"
        Me.btnShowGraph.Size = New System.Drawing.Size(274, 67)
        Me.btnShowGraph.TabIndex = 39
        Me.btnShowGraph.Text = "Graphing Function"
        Me.ToolTip1.SetToolTip(Me.btnShowGraph, "Graphing Function")
        Me.btnShowGraph.UseVisualStyleBackColor = True
        Me.btnShowGraph.Visible = False
        Me.Label36.Location = New System.Drawing.Point(433, 76)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(167, 14)
        Me.Label36.TabIndex = 38
        Me.Label36.Text = "(C01A) Master position :"
        Me.Label35.Location = New System.Drawing.Point(433, 55)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(167, 14)
        Me.Label35.TabIndex = 37
        Me.Label35.Text = "(C033) Current limit :"
        Me.Label34.Location = New System.Drawing.Point(433, 35)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(154, 14)
        Me.Label34.TabIndex = 36
        Me.Label34.Text = "(C094) Actual position :"
        Me.Label33.Location = New System.Drawing.Point(433, 14)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(147, 14)
        Me.Label33.TabIndex = 35
        Me.Label33.Text = "(C027) Actual current :"
        Me.Label27.BackColor = System.Drawing.Color.Green
        Me.Label27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label27.Font = New System.Drawing.Font("Courier New", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.White
        Me.Label27.Location = New System.Drawing.Point(527, 284)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(83, 14)
        Me.Label27.TabIndex = 34
        Me.Label27.Text = "(active)"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblOutput00.BackColor = System.Drawing.Color.White
        Me.lblOutput00.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblOutput00.Font = New System.Drawing.Font("Courier New", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOutput00.Location = New System.Drawing.Point(580, 270)
        Me.lblOutput00.Name = "lblOutput00"
        Me.lblOutput00.Size = New System.Drawing.Size(127, 14)
        Me.lblOutput00.TabIndex = 33
        Me.lblOutput00.Text = "00 - Output 1"
        Me.lblOutput00.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblOutput01.BackColor = System.Drawing.Color.White
        Me.lblOutput01.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblOutput01.Font = New System.Drawing.Font("Courier New", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOutput01.Location = New System.Drawing.Point(580, 257)
        Me.lblOutput01.Name = "lblOutput01"
        Me.lblOutput01.Size = New System.Drawing.Size(127, 13)
        Me.lblOutput01.TabIndex = 32
        Me.lblOutput01.Text = "01 - Output 2"
        Me.lblOutput01.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblOutput02.BackColor = System.Drawing.Color.White
        Me.lblOutput02.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblOutput02.Font = New System.Drawing.Font("Courier New", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOutput02.Location = New System.Drawing.Point(580, 243)
        Me.lblOutput02.Name = "lblOutput02"
        Me.lblOutput02.Size = New System.Drawing.Size(127, 14)
        Me.lblOutput02.TabIndex = 31
        Me.lblOutput02.Text = "02 - Output 3"
        Me.lblOutput02.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblOutput03.BackColor = System.Drawing.Color.White
        Me.lblOutput03.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblOutput03.Font = New System.Drawing.Font("Courier New", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOutput03.Location = New System.Drawing.Point(580, 229)
        Me.lblOutput03.Name = "lblOutput03"
        Me.lblOutput03.Size = New System.Drawing.Size(127, 14)
        Me.lblOutput03.TabIndex = 30
        Me.lblOutput03.Text = "03 - Output 4"
        Me.lblOutput03.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblOutput04.BackColor = System.Drawing.Color.White
        Me.lblOutput04.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblOutput04.Font = New System.Drawing.Font("Courier New", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOutput04.Location = New System.Drawing.Point(580, 215)
        Me.lblOutput04.Name = "lblOutput04"
        Me.lblOutput04.Size = New System.Drawing.Size(127, 14)
        Me.lblOutput04.TabIndex = 29
        Me.lblOutput04.Text = "04 - (unassigned)"
        Me.lblOutput04.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblOutput05.BackColor = System.Drawing.Color.White
        Me.lblOutput05.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblOutput05.Font = New System.Drawing.Font("Courier New", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOutput05.Location = New System.Drawing.Point(580, 201)
        Me.lblOutput05.Name = "lblOutput05"
        Me.lblOutput05.Size = New System.Drawing.Size(127, 14)
        Me.lblOutput05.TabIndex = 28
        Me.lblOutput05.Text = "05 - (unassigned)"
        Me.lblOutput05.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblOutput06.BackColor = System.Drawing.Color.White
        Me.lblOutput06.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblOutput06.Font = New System.Drawing.Font("Courier New", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOutput06.Location = New System.Drawing.Point(580, 187)
        Me.lblOutput06.Name = "lblOutput06"
        Me.lblOutput06.Size = New System.Drawing.Size(127, 14)
        Me.lblOutput06.TabIndex = 27
        Me.lblOutput06.Text = "06 - (unassigned)"
        Me.lblOutput06.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblOutput07.BackColor = System.Drawing.Color.White
        Me.lblOutput07.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblOutput07.Font = New System.Drawing.Font("Courier New", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOutput07.Location = New System.Drawing.Point(580, 173)
        Me.lblOutput07.Name = "lblOutput07"
        Me.lblOutput07.Size = New System.Drawing.Size(127, 14)
        Me.lblOutput07.TabIndex = 26
        Me.lblOutput07.Text = "07 - (unassigned)"
        Me.lblOutput07.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblInput08.BackColor = System.Drawing.Color.White
        Me.lblInput08.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblInput08.Font = New System.Drawing.Font("Courier New", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInput08.Location = New System.Drawing.Point(433, 215)
        Me.lblInput08.Name = "lblInput08"
        Me.lblInput08.Size = New System.Drawing.Size(127, 14)
        Me.lblInput08.TabIndex = 25
        Me.lblInput08.Text = "(TB5-10) Input 4"
        Me.lblInput08.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblInput09.BackColor = System.Drawing.Color.White
        Me.lblInput09.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblInput09.Font = New System.Drawing.Font("Courier New", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInput09.Location = New System.Drawing.Point(433, 201)
        Me.lblInput09.Name = "lblInput09"
        Me.lblInput09.Size = New System.Drawing.Size(127, 14)
        Me.lblInput09.TabIndex = 24
        Me.lblInput09.Text = "(TB5-11) Input 3"
        Me.lblInput09.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblInput10.BackColor = System.Drawing.Color.White
        Me.lblInput10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblInput10.Font = New System.Drawing.Font("Courier New", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInput10.Location = New System.Drawing.Point(433, 187)
        Me.lblInput10.Name = "lblInput10"
        Me.lblInput10.Size = New System.Drawing.Size(127, 14)
        Me.lblInput10.TabIndex = 23
        Me.lblInput10.Text = "(TB5-12) Input 2"
        Me.lblInput10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblInput11.BackColor = System.Drawing.Color.White
        Me.lblInput11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblInput11.Font = New System.Drawing.Font("Courier New", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInput11.Location = New System.Drawing.Point(433, 173)
        Me.lblInput11.Name = "lblInput11"
        Me.lblInput11.Size = New System.Drawing.Size(127, 14)
        Me.lblInput11.TabIndex = 22
        Me.lblInput11.Text = "(TB5-13) Input 1"
        Me.lblInput11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblInput12.BackColor = System.Drawing.Color.White
        Me.lblInput12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblInput12.Font = New System.Drawing.Font("Courier New", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInput12.Location = New System.Drawing.Point(433, 270)
        Me.lblInput12.Name = "lblInput12"
        Me.lblInput12.Size = New System.Drawing.Size(127, 14)
        Me.lblInput12.TabIndex = 21
        Me.lblInput12.Text = "(TB5-6)  Input 8"
        Me.lblInput12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblInput13.BackColor = System.Drawing.Color.White
        Me.lblInput13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblInput13.Font = New System.Drawing.Font("Courier New", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInput13.Location = New System.Drawing.Point(433, 257)
        Me.lblInput13.Name = "lblInput13"
        Me.lblInput13.Size = New System.Drawing.Size(127, 13)
        Me.lblInput13.TabIndex = 20
        Me.lblInput13.Text = "(TB5-7)  Input 7"
        Me.lblInput13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblInput14.BackColor = System.Drawing.Color.White
        Me.lblInput14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblInput14.Font = New System.Drawing.Font("Courier New", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInput14.Location = New System.Drawing.Point(433, 243)
        Me.lblInput14.Name = "lblInput14"
        Me.lblInput14.Size = New System.Drawing.Size(127, 14)
        Me.lblInput14.TabIndex = 19
        Me.lblInput14.Text = "(TB5-8)  Input 6"
        Me.lblInput14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblInput15.BackColor = System.Drawing.Color.White
        Me.lblInput15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblInput15.Font = New System.Drawing.Font("Courier New", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInput15.Location = New System.Drawing.Point(433, 229)
        Me.lblInput15.Name = "lblInput15"
        Me.lblInput15.Size = New System.Drawing.Size(127, 14)
        Me.lblInput15.TabIndex = 18
        Me.lblInput15.Text = "(TB5-9)  Input 5"
        Me.lblInput15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lstPrevFault.Location = New System.Drawing.Point(433, 395)
        Me.lstPrevFault.Name = "lstPrevFault"
        Me.lstPrevFault.SelectionMode = System.Windows.Forms.SelectionMode.None
        Me.lstPrevFault.Size = New System.Drawing.Size(274, 30)
        Me.lstPrevFault.TabIndex = 17
        Me.lstPresFault.Location = New System.Drawing.Point(433, 333)
        Me.lstPresFault.Name = "lstPresFault"
        Me.lstPresFault.SelectionMode = System.Windows.Forms.SelectionMode.None
        Me.lstPresFault.Size = New System.Drawing.Size(274, 30)
        Me.lstPresFault.TabIndex = 16
        Me.lblMonFaultPrev.BackColor = System.Drawing.Color.Silver
        Me.lblMonFaultPrev.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMonFaultPrev.Location = New System.Drawing.Point(433, 381)
        Me.lblMonFaultPrev.Name = "lblMonFaultPrev"
        Me.lblMonFaultPrev.Size = New System.Drawing.Size(114, 14)
        Me.lblMonFaultPrev.TabIndex = 15
        Me.lblMonFaultPrev.Text = "Previous fault :"
        Me.lblMonFaultPrev.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblMonFaultPres.BackColor = System.Drawing.Color.Silver
        Me.lblMonFaultPres.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMonFaultPres.Location = New System.Drawing.Point(433, 319)
        Me.lblMonFaultPres.Name = "lblMonFaultPres"
        Me.lblMonFaultPres.Size = New System.Drawing.Size(114, 14)
        Me.lblMonFaultPres.TabIndex = 14
        Me.lblMonFaultPres.Text = "Present fault :"
        Me.lblMonFaultPres.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblMonOutputs.BackColor = System.Drawing.Color.Silver
        Me.lblMonOutputs.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMonOutputs.Location = New System.Drawing.Point(610, 159)
        Me.lblMonOutputs.Name = "lblMonOutputs"
        Me.lblMonOutputs.Size = New System.Drawing.Size(67, 14)
        Me.lblMonOutputs.TabIndex = 13
        Me.lblMonOutputs.Text = "Outputs"
        Me.lblMonOutputs.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblMonInputs.BackColor = System.Drawing.Color.Silver
        Me.lblMonInputs.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMonInputs.Location = New System.Drawing.Point(468, 159)
        Me.lblMonInputs.Name = "lblMonInputs"
        Me.lblMonInputs.Size = New System.Drawing.Size(57, 14)
        Me.lblMonInputs.TabIndex = 12
        Me.lblMonInputs.Text = "Inputs"
        Me.lblMonInputs.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblMasPos.BackColor = System.Drawing.Color.White
        Me.lblMasPos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMasPos.Font = New System.Drawing.Font("Courier New", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMasPos.Location = New System.Drawing.Point(607, 76)
        Me.lblMasPos.Name = "lblMasPos"
        Me.lblMasPos.Size = New System.Drawing.Size(100, 21)
        Me.lblMasPos.TabIndex = 10
        Me.lblMasPos.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblActPos.BackColor = System.Drawing.Color.White
        Me.lblActPos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblActPos.Font = New System.Drawing.Font("Courier New", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblActPos.Location = New System.Drawing.Point(607, 35)
        Me.lblActPos.Name = "lblActPos"
        Me.lblActPos.Size = New System.Drawing.Size(100, 20)
        Me.lblActPos.TabIndex = 9
        Me.lblActPos.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblCurrLimit.BackColor = System.Drawing.Color.White
        Me.lblCurrLimit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCurrLimit.Font = New System.Drawing.Font("Courier New", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurrLimit.Location = New System.Drawing.Point(607, 55)
        Me.lblCurrLimit.Name = "lblCurrLimit"
        Me.lblCurrLimit.Size = New System.Drawing.Size(100, 21)
        Me.lblCurrLimit.TabIndex = 8
        Me.lblCurrLimit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblActCurr.BackColor = System.Drawing.Color.White
        Me.lblActCurr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblActCurr.Font = New System.Drawing.Font("Courier New", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblActCurr.Location = New System.Drawing.Point(607, 14)
        Me.lblActCurr.Name = "lblActCurr"
        Me.lblActCurr.Size = New System.Drawing.Size(100, 21)
        Me.lblActCurr.TabIndex = 7
        Me.lblActCurr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblDiagSegment.BackColor = System.Drawing.Color.White
        Me.lblDiagSegment.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDiagSegment.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDiagSegment.Location = New System.Drawing.Point(127, 159)
        Me.lblDiagSegment.Name = "lblDiagSegment"
        Me.lblDiagSegment.Size = New System.Drawing.Size(64, 17)
        Me.lblDiagSegment.TabIndex = 5
        Me.lblDiagSegment.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label25.Location = New System.Drawing.Point(16, 159)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(111, 18)
        Me.Label25.TabIndex = 4
        Me.Label25.Text = "Current segment ->"
        Me.lstSegmentDiag.Font = New System.Drawing.Font("Courier New", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstSegmentDiag.ItemHeight = 17
        Me.lstSegmentDiag.Location = New System.Drawing.Point(17, 180)
        Me.lstSegmentDiag.Name = "lstSegmentDiag"
        Me.lstSegmentDiag.Size = New System.Drawing.Size(350, 327)
        Me.lstSegmentDiag.TabIndex = 2
        Me.gpbCommDiag.Controls.Add(Me.btnMonitorStop)
        Me.gpbCommDiag.Controls.Add(Me.btnMonitorStart)
        Me.gpbCommDiag.Controls.Add(Me.lblStatusDiag)
        Me.gpbCommDiag.Controls.Add(Me.lblComStatDiag)
        Me.gpbCommDiag.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gpbCommDiag.ForeColor = System.Drawing.Color.Navy
        Me.gpbCommDiag.Location = New System.Drawing.Point(17, 16)
        Me.gpbCommDiag.Name = "gpbCommDiag"
        Me.gpbCommDiag.Size = New System.Drawing.Size(350, 124)
        Me.gpbCommDiag.TabIndex = 1
        Me.gpbCommDiag.TabStop = False
        Me.gpbCommDiag.Text = "Communicate with drive :"
        Me.btnMonitorStop.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMonitorStop.ForeColor = System.Drawing.Color.Black
        Me.btnMonitorStop.Location = New System.Drawing.Point(200, 76)
        Me.btnMonitorStop.Name = "btnMonitorStop"
        Me.btnMonitorStop.Size = New System.Drawing.Size(112, 23)
        Me.btnMonitorStop.TabIndex = 3
        Me.btnMonitorStop.Text = "Stop"
        Me.btnMonitorStart.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMonitorStart.ForeColor = System.Drawing.Color.Black
        Me.btnMonitorStart.Location = New System.Drawing.Point(40, 76)
        Me.btnMonitorStart.Name = "btnMonitorStart"
        Me.btnMonitorStart.Size = New System.Drawing.Size(112, 23)
        Me.btnMonitorStart.TabIndex = 2
        Me.btnMonitorStart.Text = "Monitor"
        Me.lblStatusDiag.BackColor = System.Drawing.Color.White
        Me.lblStatusDiag.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStatusDiag.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatusDiag.ForeColor = System.Drawing.Color.Black
        Me.lblStatusDiag.Location = New System.Drawing.Point(13, 35)
        Me.lblStatusDiag.Name = "lblStatusDiag"
        Me.lblStatusDiag.Size = New System.Drawing.Size(324, 32)
        Me.lblStatusDiag.TabIndex = 1
        Me.lblComStatDiag.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblComStatDiag.ForeColor = System.Drawing.Color.Black
        Me.lblComStatDiag.Location = New System.Drawing.Point(13, 14)
        Me.lblComStatDiag.Name = "lblComStatDiag"
        Me.lblComStatDiag.Size = New System.Drawing.Size(60, 15)
        Me.lblComStatDiag.TabIndex = 0
        Me.lblComStatDiag.Text = "Status :"
        Me.TabPage5.Controls.Add(Me.gpbDevelopement)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(757, 527)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.UseVisualStyleBackColor = True
        Me.gpbDevelopement.Controls.Add(Me.chkBit7LSB)
        Me.gpbDevelopement.Controls.Add(Me.chkBit7MSB)
        Me.gpbDevelopement.Controls.Add(Me.chkBit6LSB)
        Me.gpbDevelopement.Controls.Add(Me.chkBit5LSB)
        Me.gpbDevelopement.Controls.Add(Me.chkBit4LSB)
        Me.gpbDevelopement.Controls.Add(Me.chkBit0LSB)
        Me.gpbDevelopement.Controls.Add(Me.chkBit3LSB)
        Me.gpbDevelopement.Controls.Add(Me.chkBit2LSB)
        Me.gpbDevelopement.Controls.Add(Me.chkBit6MSB)
        Me.gpbDevelopement.Controls.Add(Me.chkBit5MSB)
        Me.gpbDevelopement.Controls.Add(Me.chkBit4MSB)
        Me.gpbDevelopement.Controls.Add(Me.chkBit0MSB)
        Me.gpbDevelopement.Controls.Add(Me.chkUseScrollbar)
        Me.gpbDevelopement.Controls.Add(Me.lblPhaseCCW)
        Me.gpbDevelopement.Controls.Add(Me.lblPhaseCW)
        Me.gpbDevelopement.Controls.Add(Me.Label26)
        Me.gpbDevelopement.Controls.Add(Me.Label5)
        Me.gpbDevelopement.Controls.Add(Me.Label1)
        Me.gpbDevelopement.Controls.Add(Me.hsbPhaseCCW)
        Me.gpbDevelopement.Controls.Add(Me.hsbPhaseCW)
        Me.gpbDevelopement.Controls.Add(Me.chkBit3MSB)
        Me.gpbDevelopement.Controls.Add(Me.chkBit2MSB)
        Me.gpbDevelopement.Controls.Add(Me.chkBit1MSB)
        Me.gpbDevelopement.Enabled = False
        Me.gpbDevelopement.Location = New System.Drawing.Point(24, 40)
        Me.gpbDevelopement.Name = "gpbDevelopement"
        Me.gpbDevelopement.Size = New System.Drawing.Size(400, 452)
        Me.gpbDevelopement.TabIndex = 0
        Me.gpbDevelopement.TabStop = False
        Me.gpbDevelopement.Text = "Developement"
        Me.gpbDevelopement.Visible = False
        Me.chkBit7LSB.Location = New System.Drawing.Point(216, 268)
        Me.chkBit7LSB.Name = "chkBit7LSB"
        Me.chkBit7LSB.Size = New System.Drawing.Size(104, 23)
        Me.chkBit7LSB.TabIndex = 42
        Me.chkBit7LSB.Text = " Bit 7 LSB"
        Me.chkBit7MSB.Location = New System.Drawing.Point(56, 268)
        Me.chkBit7MSB.Name = "chkBit7MSB"
        Me.chkBit7MSB.Size = New System.Drawing.Size(104, 23)
        Me.chkBit7MSB.TabIndex = 41
        Me.chkBit7MSB.Text = " Bit 7 MSB"
        Me.chkBit6LSB.Location = New System.Drawing.Point(216, 237)
        Me.chkBit6LSB.Name = "chkBit6LSB"
        Me.chkBit6LSB.Size = New System.Drawing.Size(104, 23)
        Me.chkBit6LSB.TabIndex = 40
        Me.chkBit6LSB.Text = " Bit 6 LSB"
        Me.chkBit5LSB.Location = New System.Drawing.Point(216, 205)
        Me.chkBit5LSB.Name = "chkBit5LSB"
        Me.chkBit5LSB.Size = New System.Drawing.Size(104, 24)
        Me.chkBit5LSB.TabIndex = 39
        Me.chkBit5LSB.Text = " Bit 5 LSB"
        Me.chkBit4LSB.Location = New System.Drawing.Point(216, 180)
        Me.chkBit4LSB.Name = "chkBit4LSB"
        Me.chkBit4LSB.Size = New System.Drawing.Size(104, 18)
        Me.chkBit4LSB.TabIndex = 38
        Me.chkBit4LSB.Text = " Bit 4 LSB"
        Me.chkBit0LSB.Location = New System.Drawing.Point(216, 55)
        Me.chkBit0LSB.Name = "chkBit0LSB"
        Me.chkBit0LSB.Size = New System.Drawing.Size(104, 24)
        Me.chkBit0LSB.TabIndex = 37
        Me.chkBit0LSB.Text = " Bit 0 LSB"
        Me.chkBit3LSB.Location = New System.Drawing.Point(216, 149)
        Me.chkBit3LSB.Name = "chkBit3LSB"
        Me.chkBit3LSB.Size = New System.Drawing.Size(96, 23)
        Me.chkBit3LSB.TabIndex = 36
        Me.chkBit3LSB.Text = " Bit 3 LSB"
        Me.chkBit2LSB.Location = New System.Drawing.Point(216, 118)
        Me.chkBit2LSB.Name = "chkBit2LSB"
        Me.chkBit2LSB.Size = New System.Drawing.Size(96, 23)
        Me.chkBit2LSB.TabIndex = 35
        Me.chkBit2LSB.Text = " Bit 2 LSB"
        Me.chkBit6MSB.Location = New System.Drawing.Point(56, 237)
        Me.chkBit6MSB.Name = "chkBit6MSB"
        Me.chkBit6MSB.Size = New System.Drawing.Size(104, 23)
        Me.chkBit6MSB.TabIndex = 33
        Me.chkBit6MSB.Text = " Bit 6 MSB"
        Me.chkBit5MSB.Location = New System.Drawing.Point(56, 205)
        Me.chkBit5MSB.Name = "chkBit5MSB"
        Me.chkBit5MSB.Size = New System.Drawing.Size(104, 24)
        Me.chkBit5MSB.TabIndex = 32
        Me.chkBit5MSB.Text = " Bit 5 MSB"
        Me.chkBit4MSB.Location = New System.Drawing.Point(56, 180)
        Me.chkBit4MSB.Name = "chkBit4MSB"
        Me.chkBit4MSB.Size = New System.Drawing.Size(104, 18)
        Me.chkBit4MSB.TabIndex = 31
        Me.chkBit4MSB.Text = " Bit 4 MSB"
        Me.chkBit0MSB.Location = New System.Drawing.Point(56, 55)
        Me.chkBit0MSB.Name = "chkBit0MSB"
        Me.chkBit0MSB.Size = New System.Drawing.Size(104, 24)
        Me.chkBit0MSB.TabIndex = 30
        Me.chkBit0MSB.Text = " Bit 0 MSB"
        Me.chkUseScrollbar.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkUseScrollbar.ForeColor = System.Drawing.Color.Black
        Me.chkUseScrollbar.Location = New System.Drawing.Point(27, 298)
        Me.chkUseScrollbar.Name = "chkUseScrollbar"
        Me.chkUseScrollbar.Size = New System.Drawing.Size(146, 21)
        Me.chkUseScrollbar.TabIndex = 29
        Me.chkUseScrollbar.Text = "Use these scrollbars"
        Me.lblPhaseCCW.BackColor = System.Drawing.Color.White
        Me.lblPhaseCCW.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPhaseCCW.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPhaseCCW.ForeColor = System.Drawing.Color.Black
        Me.lblPhaseCCW.Location = New System.Drawing.Point(300, 381)
        Me.lblPhaseCCW.Name = "lblPhaseCCW"
        Me.lblPhaseCCW.Size = New System.Drawing.Size(48, 16)
        Me.lblPhaseCCW.TabIndex = 28
        Me.lblPhaseCCW.Text = "2B"
        Me.lblPhaseCCW.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblPhaseCW.BackColor = System.Drawing.Color.White
        Me.lblPhaseCW.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPhaseCW.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPhaseCW.ForeColor = System.Drawing.Color.Black
        Me.lblPhaseCW.Location = New System.Drawing.Point(300, 333)
        Me.lblPhaseCW.Name = "lblPhaseCW"
        Me.lblPhaseCW.Size = New System.Drawing.Size(48, 16)
        Me.lblPhaseCW.TabIndex = 27
        Me.lblPhaseCW.Text = "55"
        Me.lblPhaseCW.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Black
        Me.Label26.Location = New System.Drawing.Point(7, 28)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(151, 21)
        Me.Label26.TabIndex = 26
        Me.Label26.Text = "Register 0005 "
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(27, 374)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(120, 16)
        Me.Label5.TabIndex = 25
        Me.Label5.Text = "Phase CCW (00-FF)"
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(27, 326)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(111, 16)
        Me.Label1.TabIndex = 24
        Me.Label1.Text = "Phase CW (00-FF)"
        Me.hsbPhaseCCW.Location = New System.Drawing.Point(28, 395)
        Me.hsbPhaseCCW.Maximum = 264
        Me.hsbPhaseCCW.Name = "hsbPhaseCCW"
        Me.hsbPhaseCCW.Size = New System.Drawing.Size(320, 17)
        Me.hsbPhaseCCW.TabIndex = 4
        Me.hsbPhaseCCW.Value = 43
        Me.hsbPhaseCW.Location = New System.Drawing.Point(27, 347)
        Me.hsbPhaseCW.Maximum = 264
        Me.hsbPhaseCW.Name = "hsbPhaseCW"
        Me.hsbPhaseCW.Size = New System.Drawing.Size(320, 15)
        Me.hsbPhaseCW.TabIndex = 3
        Me.hsbPhaseCW.Value = 85
        Me.chkBit3MSB.Location = New System.Drawing.Point(56, 149)
        Me.chkBit3MSB.Name = "chkBit3MSB"
        Me.chkBit3MSB.Size = New System.Drawing.Size(96, 23)
        Me.chkBit3MSB.TabIndex = 2
        Me.chkBit3MSB.Text = " Bit 3 MSB"
        Me.chkBit2MSB.Location = New System.Drawing.Point(56, 118)
        Me.chkBit2MSB.Name = "chkBit2MSB"
        Me.chkBit2MSB.Size = New System.Drawing.Size(96, 23)
        Me.chkBit2MSB.TabIndex = 1
        Me.chkBit2MSB.Text = " Bit 2 MSB"
        Me.chkBit1MSB.Location = New System.Drawing.Point(56, 87)
        Me.chkBit1MSB.Name = "chkBit1MSB"
        Me.chkBit1MSB.Size = New System.Drawing.Size(104, 23)
        Me.chkBit1MSB.TabIndex = 0
        Me.chkBit1MSB.Text = " Bit 1 MSB"
        Me.StatusBar1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusBar1.Location = New System.Drawing.Point(0, 576)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.StatusBarPanel1, Me.StatusBarPanel2, Me.StatusBarPanel3, Me.StatusBarPanel4})
        Me.StatusBar1.ShowPanels = True
        Me.StatusBar1.Size = New System.Drawing.Size(765, 17)
        Me.StatusBar1.TabIndex = 1
        Me.StatusBarPanel1.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.StatusBarPanel1.MinWidth = 5
        Me.StatusBarPanel1.Name = "StatusBarPanel1"
        Me.StatusBarPanel1.Text = "Comm Setting :"
        Me.StatusBarPanel1.Width = 120
        Me.StatusBarPanel2.Name = "StatusBarPanel2"
        Me.StatusBarPanel2.Text = " RS232, COM1:19200,N,8,1 "
        Me.StatusBarPanel2.Width = 220
        Me.StatusBarPanel3.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.StatusBarPanel3.Name = "StatusBarPanel3"
        Me.StatusBarPanel3.Text = "Current ID number :"
        Me.StatusBarPanel3.Width = 160
        Me.StatusBarPanel4.Name = "StatusBarPanel4"
        Me.StatusBarPanel4.Text = "99"
        Me.StatusBarPanel4.Width = 30
        Me.dlgSaveFile.CreatePrompt = True
        Me.dlgSaveFile.DefaultExt = "dat"
        Me.dlgSaveFile.FileName = "Default1.dat"
        Me.dlgSaveFile.Filter = "(*.dat)|*.dat"
        Me.dlgSaveFile.InitialDirectory = "c:\indexdata"
        Me.dlgSaveFile.RestoreDirectory = True
        Me.dlgSaveFile.Title = "Save Setup"
        Me.dlgOpenFile.DefaultExt = "dat"
        Me.dlgOpenFile.Filter = "Data files(*.dat)|*.dat"
        Me.dlgOpenFile.InitialDirectory = "c:\archives"
        Me.dlgOpenFile.Title = "Load Setup"
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuCommunication})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(765, 24)
        Me.MenuStrip1.TabIndex = 2
        Me.MenuStrip1.Text = "MenuStrip1"
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuOpen, Me.mnuSave, Me.mnuPrint, Me.ToolStripMenuItem1, Me.mnuExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(37, 20)
        Me.mnuFile.Text = "&File"
        Me.mnuOpen.Name = "mnuOpen"
        Me.mnuOpen.Size = New System.Drawing.Size(129, 22)
        Me.mnuOpen.Text = "&Open. . ."
        Me.mnuSave.Enabled = False
        Me.mnuSave.Name = "mnuSave"
        Me.mnuSave.Size = New System.Drawing.Size(129, 22)
        Me.mnuSave.Text = "&Save As. . ."
        Me.mnuPrint.Enabled = False
        Me.mnuPrint.Name = "mnuPrint"
        Me.mnuPrint.Size = New System.Drawing.Size(129, 22)
        Me.mnuPrint.Text = "&Print. . ."
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(126, 6)
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.Size = New System.Drawing.Size(129, 22)
        Me.mnuExit.Text = "E&xit"
        Me.mnuCommunication.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPort, Me.mnuLine})
        Me.mnuCommunication.Name = "mnuCommunication"
        Me.mnuCommunication.Size = New System.Drawing.Size(106, 20)
        Me.mnuCommunication.Text = "&Communication"
        Me.mnuPort.Name = "mnuPort"
        Me.mnuPort.Size = New System.Drawing.Size(142, 22)
        Me.mnuPort.Text = "&Serial port. . ."
        Me.mnuLine.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuRS232, Me.mnuRS485})
        Me.mnuLine.Name = "mnuLine"
        Me.mnuLine.Size = New System.Drawing.Size(142, 22)
        Me.mnuLine.Text = "&Line type. . ."
        Me.mnuRS232.Name = "mnuRS232"
        Me.mnuRS232.Size = New System.Drawing.Size(105, 22)
        Me.mnuRS232.Text = "RS&232"
        Me.mnuRS485.Name = "mnuRS485"
        Me.mnuRS485.Size = New System.Drawing.Size(105, 22)
        Me.mnuRS485.Text = "RS&485"
        Me.srlPort.BaudRate = 19200
        Me.srlPort.DtrEnable = True
        Me.srlPort.ReadBufferSize = 256
        Me.srlPort.ReceivedBytesThreshold = 256
        Me.srlPort.RtsEnable = True
        Me.srlPort.WriteBufferSize = 256
        Me.ToolTip1.UseAnimation = False
        Me.ToolTip1.UseFading = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(765, 593)
        Me.Controls.Add(Me.StatusBar1)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "fclsFormMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Prirerel Design SLIM Series Programmer - "
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.gpbModel.ResumeLayout(False)
        Me.gpbJogAccSetup.ResumeLayout(False)
        Me.gpbMtrFdbkSU.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nudPoles, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gpbMotorDir.ResumeLayout(False)
        Me.gpbTuningSU.ResumeLayout(False)
        Me.gpbTuningSU.PerformLayout()
        CType(Me.nudDgain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudIGain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPGain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gpbCommIDNum.ResumeLayout(False)
        Me.gpbCommIDNum.PerformLayout()
        Me.gpbCommTune.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.gpbAbsMove.ResumeLayout(False)
        Me.gpbAbsMove.PerformLayout()
        Me.gpbCalibrator.ResumeLayout(False)
        Me.gpbCalibrator.PerformLayout()
        Me.gpbHighInertia.ResumeLayout(False)
        Me.gpbInputSetup.ResumeLayout(False)
        Me.gpbControlMode.ResumeLayout(False)
        Me.gpbControlMode.PerformLayout()
        Me.gpbCommIO.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.gpbBatch.ResumeLayout(False)
        Me.gpbBatch.PerformLayout()
        Me.gpbProfile.ResumeLayout(False)
        Me.gpbCommSegment.ResumeLayout(False)
        Me.gpbDoLoop.ResumeLayout(False)
        Me.gpbDoLoop.PerformLayout()
        Me.gpbCallSub.ResumeLayout(False)
        Me.gpbCallSub.PerformLayout()
        Me.gpbSetCtrlMode.ResumeLayout(False)
        Me.gpbSegAcDc.ResumeLayout(False)
        Me.gpbSegAcDc.PerformLayout()
        Me.gpbStopMode.ResumeLayout(False)
        Me.gpbStopMode.PerformLayout()
        CType(Me.nudSegVelocity, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gpbSetCommand.ResumeLayout(False)
        CType(Me.nudSetCommand, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gpbIndexMove.ResumeLayout(False)
        Me.gpbIndexMove.PerformLayout()
        Me.gpbSpeedSource.ResumeLayout(False)
        Me.gpbSequence.ResumeLayout(False)
        Me.gpbMaster.ResumeLayout(False)
        Me.gpbMaster.PerformLayout()
        CType(Me.nudCounters, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gpbTimeDelay.ResumeLayout(False)
        Me.gpbOutputs.ResumeLayout(False)
        Me.gpbInputs.ResumeLayout(False)
        Me.gpbInputs.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.gpbCommDiag.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.gpbDevelopement.ResumeLayout(False)
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class
