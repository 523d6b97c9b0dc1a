<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGraph
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGraph))
        Me.pnlGraph = New System.Windows.Forms.Panel
        Me.Label43 = New System.Windows.Forms.Label
        Me.lblyaxis2 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.txtclipping = New System.Windows.Forms.TextBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.lblyaxis = New System.Windows.Forms.Label
        Me.chk4xGainGraph = New System.Windows.Forms.CheckBox
        Me.btnDloadGraph = New System.Windows.Forms.Button
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.numDerv = New System.Windows.Forms.NumericUpDown
        Me.numIntg = New System.Windows.Forms.NumericUpDown
        Me.numProp = New System.Windows.Forms.NumericUpDown
        Me.grpYscaling = New System.Windows.Forms.GroupBox
        Me.rdo6000rpm = New System.Windows.Forms.RadioButton
        Me.rdo4000rpm = New System.Windows.Forms.RadioButton
        Me.rdo2000rpm = New System.Windows.Forms.RadioButton
        Me.rdo1000rpm = New System.Windows.Forms.RadioButton
        Me.btnGraphControl = New System.Windows.Forms.Button
        Me.lblgraphdownloading = New System.Windows.Forms.Label
        Me.pnlGraph.SuspendLayout()
        CType(Me.numDerv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numIntg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numProp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpYscaling.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlGraph
        '
        Me.pnlGraph.BackColor = System.Drawing.Color.Black
        Me.pnlGraph.BackgroundImage = CType(resources.GetObject("pnlGraph.BackgroundImage"), System.Drawing.Image)
        Me.pnlGraph.Controls.Add(Me.Label43)
        Me.pnlGraph.Controls.Add(Me.lblyaxis2)
        Me.pnlGraph.Controls.Add(Me.Label37)
        Me.pnlGraph.Controls.Add(Me.txtclipping)
        Me.pnlGraph.Controls.Add(Me.Label39)
        Me.pnlGraph.Controls.Add(Me.Label38)
        Me.pnlGraph.Controls.Add(Me.lblyaxis)
        Me.pnlGraph.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.pnlGraph.Location = New System.Drawing.Point(12, 12)
        Me.pnlGraph.Name = "pnlGraph"
        Me.pnlGraph.Size = New System.Drawing.Size(761, 400)
        Me.pnlGraph.TabIndex = 21
        '
        'Label43
        '
        Me.Label43.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.Label43.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label43.AutoSize = True
        Me.Label43.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.Label43.Font = New System.Drawing.Font("Verdana", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.Color.White
        Me.Label43.Location = New System.Drawing.Point(20, 235)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(32, 10)
        Me.Label43.TabIndex = 9
        Me.Label43.Text = "200 %"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblyaxis2
        '
        Me.lblyaxis2.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.lblyaxis2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblyaxis2.AutoSize = True
        Me.lblyaxis2.Font = New System.Drawing.Font("Verdana", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblyaxis2.ForeColor = System.Drawing.Color.White
        Me.lblyaxis2.Location = New System.Drawing.Point(23, 205)
        Me.lblyaxis2.Name = "lblyaxis2"
        Me.lblyaxis2.Size = New System.Drawing.Size(25, 10)
        Me.lblyaxis2.TabIndex = 8
        Me.lblyaxis2.Text = "6000"
        Me.lblyaxis2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label37
        '
        Me.Label37.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.Label37.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label37.AutoSize = True
        Me.Label37.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.Label37.Font = New System.Drawing.Font("Verdana", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.White
        Me.Label37.Location = New System.Drawing.Point(23, 310)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(32, 10)
        Me.Label37.TabIndex = 7
        Me.Label37.Text = "100 %"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtclipping
        '
        Me.txtclipping.BackColor = System.Drawing.Color.Yellow
        Me.txtclipping.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtclipping.Location = New System.Drawing.Point(670, 6)
        Me.txtclipping.Name = "txtclipping"
        Me.txtclipping.Size = New System.Drawing.Size(80, 21)
        Me.txtclipping.TabIndex = 6
        Me.txtclipping.Text = "Clipping"
        Me.txtclipping.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtclipping.Visible = False
        '
        'Label39
        '
        Me.Label39.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label39.AutoSize = True
        Me.Label39.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.Label39.Font = New System.Drawing.Font("Verdana", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.White
        Me.Label39.Location = New System.Drawing.Point(38, 365)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(10, 10)
        Me.Label39.TabIndex = 2
        Me.Label39.Text = "0"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label38
        '
        Me.Label38.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Verdana", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.White
        Me.Label38.Location = New System.Drawing.Point(38, 106)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(10, 10)
        Me.Label38.TabIndex = 1
        Me.Label38.Text = "0"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblyaxis
        '
        Me.lblyaxis.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.lblyaxis.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblyaxis.AutoSize = True
        Me.lblyaxis.Font = New System.Drawing.Font("Verdana", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblyaxis.ForeColor = System.Drawing.Color.White
        Me.lblyaxis.Location = New System.Drawing.Point(23, 6)
        Me.lblyaxis.Name = "lblyaxis"
        Me.lblyaxis.Size = New System.Drawing.Size(25, 10)
        Me.lblyaxis.TabIndex = 0
        Me.lblyaxis.Text = "6000"
        Me.lblyaxis.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chk4xGainGraph
        '
        Me.chk4xGainGraph.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk4xGainGraph.ForeColor = System.Drawing.Color.Black
        Me.chk4xGainGraph.Location = New System.Drawing.Point(452, 494)
        Me.chk4xGainGraph.Name = "chk4xGainGraph"
        Me.chk4xGainGraph.Size = New System.Drawing.Size(152, 21)
        Me.chk4xGainGraph.TabIndex = 32
        Me.chk4xGainGraph.Text = " Multiply gain settings 4x"
        '
        'btnDloadGraph
        '
        Me.btnDloadGraph.Location = New System.Drawing.Point(353, 495)
        Me.btnDloadGraph.Name = "btnDloadGraph"
        Me.btnDloadGraph.Size = New System.Drawing.Size(75, 23)
        Me.btnDloadGraph.TabIndex = 31
        Me.btnDloadGraph.Text = "Download"
        Me.btnDloadGraph.UseVisualStyleBackColor = True
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(437, 431)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(69, 13)
        Me.Label42.TabIndex = 30
        Me.Label42.Text = "Derv. Gain %"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(331, 431)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(64, 13)
        Me.Label41.TabIndex = 29
        Me.Label41.Text = "Intg. Gain %"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(231, 431)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(68, 13)
        Me.Label40.TabIndex = 28
        Me.Label40.Text = "Prop. Gain %"
        '
        'numDerv
        '
        Me.numDerv.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.numDerv.Location = New System.Drawing.Point(440, 452)
        Me.numDerv.Maximum = New Decimal(New Integer() {2048, 0, 0, 0})
        Me.numDerv.Name = "numDerv"
        Me.numDerv.Size = New System.Drawing.Size(73, 26)
        Me.numDerv.TabIndex = 27
        Me.numDerv.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numDerv.Value = New Decimal(New Integer() {40, 0, 0, 0})
        '
        'numIntg
        '
        Me.numIntg.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.numIntg.Location = New System.Drawing.Point(334, 452)
        Me.numIntg.Maximum = New Decimal(New Integer() {2048, 0, 0, 0})
        Me.numIntg.Name = "numIntg"
        Me.numIntg.Size = New System.Drawing.Size(73, 26)
        Me.numIntg.TabIndex = 26
        Me.numIntg.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numIntg.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'numProp
        '
        Me.numProp.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.numProp.Location = New System.Drawing.Point(234, 452)
        Me.numProp.Maximum = New Decimal(New Integer() {2048, 0, 0, 0})
        Me.numProp.Name = "numProp"
        Me.numProp.Size = New System.Drawing.Size(73, 26)
        Me.numProp.TabIndex = 25
        Me.numProp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numProp.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'grpYscaling
        '
        Me.grpYscaling.Controls.Add(Me.rdo6000rpm)
        Me.grpYscaling.Controls.Add(Me.rdo4000rpm)
        Me.grpYscaling.Controls.Add(Me.rdo2000rpm)
        Me.grpYscaling.Controls.Add(Me.rdo1000rpm)
        Me.grpYscaling.Location = New System.Drawing.Point(628, 418)
        Me.grpYscaling.Name = "grpYscaling"
        Me.grpYscaling.Size = New System.Drawing.Size(134, 103)
        Me.grpYscaling.TabIndex = 23
        Me.grpYscaling.TabStop = False
        Me.grpYscaling.Text = "Velocity Scaling"
        '
        'rdo6000rpm
        '
        Me.rdo6000rpm.AutoSize = True
        Me.rdo6000rpm.Location = New System.Drawing.Point(29, 80)
        Me.rdo6000rpm.Name = "rdo6000rpm"
        Me.rdo6000rpm.Size = New System.Drawing.Size(69, 17)
        Me.rdo6000rpm.TabIndex = 3
        Me.rdo6000rpm.Text = "6000 rpm"
        Me.rdo6000rpm.UseVisualStyleBackColor = True
        '
        'rdo4000rpm
        '
        Me.rdo4000rpm.AutoSize = True
        Me.rdo4000rpm.Location = New System.Drawing.Point(29, 59)
        Me.rdo4000rpm.Name = "rdo4000rpm"
        Me.rdo4000rpm.Size = New System.Drawing.Size(69, 17)
        Me.rdo4000rpm.TabIndex = 2
        Me.rdo4000rpm.Text = "4000 rpm"
        Me.rdo4000rpm.UseVisualStyleBackColor = True
        '
        'rdo2000rpm
        '
        Me.rdo2000rpm.AutoSize = True
        Me.rdo2000rpm.Checked = True
        Me.rdo2000rpm.Location = New System.Drawing.Point(29, 38)
        Me.rdo2000rpm.Name = "rdo2000rpm"
        Me.rdo2000rpm.Size = New System.Drawing.Size(69, 17)
        Me.rdo2000rpm.TabIndex = 1
        Me.rdo2000rpm.TabStop = True
        Me.rdo2000rpm.Text = "2000 rpm"
        Me.rdo2000rpm.UseVisualStyleBackColor = True
        '
        'rdo1000rpm
        '
        Me.rdo1000rpm.AutoSize = True
        Me.rdo1000rpm.Location = New System.Drawing.Point(29, 17)
        Me.rdo1000rpm.Name = "rdo1000rpm"
        Me.rdo1000rpm.Size = New System.Drawing.Size(69, 17)
        Me.rdo1000rpm.TabIndex = 0
        Me.rdo1000rpm.Text = "1000 rpm"
        Me.rdo1000rpm.UseVisualStyleBackColor = True
        '
        'btnGraphControl
        '
        Me.btnGraphControl.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGraphControl.Location = New System.Drawing.Point(37, 450)
        Me.btnGraphControl.Name = "btnGraphControl"
        Me.btnGraphControl.Size = New System.Drawing.Size(110, 34)
        Me.btnGraphControl.TabIndex = 22
        Me.btnGraphControl.Text = "Start/Stop"
        Me.btnGraphControl.UseVisualStyleBackColor = True
        '
        'lblgraphdownloading
        '
        Me.lblgraphdownloading.AutoSize = True
        Me.lblgraphdownloading.BackColor = System.Drawing.Color.White
        Me.lblgraphdownloading.Font = New System.Drawing.Font("Microsoft Sans Serif", 25.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblgraphdownloading.Location = New System.Drawing.Point(246, 445)
        Me.lblgraphdownloading.Name = "lblgraphdownloading"
        Me.lblgraphdownloading.Size = New System.Drawing.Size(267, 39)
        Me.lblgraphdownloading.TabIndex = 24
        Me.lblgraphdownloading.Text = "Downloading ..."
        Me.lblgraphdownloading.Visible = False
        '
        'frmGraph
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(785, 527)
        Me.Controls.Add(Me.pnlGraph)
        Me.Controls.Add(Me.chk4xGainGraph)
        Me.Controls.Add(Me.btnDloadGraph)
        Me.Controls.Add(Me.Label42)
        Me.Controls.Add(Me.Label41)
        Me.Controls.Add(Me.Label40)
        Me.Controls.Add(Me.numDerv)
        Me.Controls.Add(Me.numIntg)
        Me.Controls.Add(Me.numProp)
        Me.Controls.Add(Me.grpYscaling)
        Me.Controls.Add(Me.btnGraphControl)
        Me.Controls.Add(Me.lblgraphdownloading)
        Me.Name = "frmGraph"
        Me.Text = "frmGraph"
        Me.pnlGraph.ResumeLayout(False)
        Me.pnlGraph.PerformLayout()
        CType(Me.numDerv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numIntg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numProp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpYscaling.ResumeLayout(False)
        Me.grpYscaling.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlGraph As System.Windows.Forms.Panel
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents lblyaxis2 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents txtclipping As System.Windows.Forms.TextBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents lblyaxis As System.Windows.Forms.Label
    Friend WithEvents chk4xGainGraph As System.Windows.Forms.CheckBox
    Friend WithEvents btnDloadGraph As System.Windows.Forms.Button
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents numDerv As System.Windows.Forms.NumericUpDown
    Friend WithEvents numIntg As System.Windows.Forms.NumericUpDown
    Friend WithEvents numProp As System.Windows.Forms.NumericUpDown
    Friend WithEvents grpYscaling As System.Windows.Forms.GroupBox
    Friend WithEvents rdo6000rpm As System.Windows.Forms.RadioButton
    Friend WithEvents rdo4000rpm As System.Windows.Forms.RadioButton
    Friend WithEvents rdo2000rpm As System.Windows.Forms.RadioButton
    Friend WithEvents rdo1000rpm As System.Windows.Forms.RadioButton
    Friend WithEvents btnGraphControl As System.Windows.Forms.Button
    Friend WithEvents lblgraphdownloading As System.Windows.Forms.Label
End Class
