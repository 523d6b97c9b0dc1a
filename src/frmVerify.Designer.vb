<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVerify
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
        Me.lstVerify = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.lstSegmentProgram = New System.Windows.Forms.ListView
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.txtVerifyError = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lstVerify
        '
        Me.lstVerify.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.lstVerify.Font = New System.Drawing.Font("Courier New", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstVerify.HideSelection = False
        Me.lstVerify.Location = New System.Drawing.Point(4, 3)
        Me.lstVerify.Name = "lstVerify"
        Me.lstVerify.Size = New System.Drawing.Size(350, 462)
        Me.lstVerify.TabIndex = 3
        Me.lstVerify.UseCompatibleStateImageBehavior = False
        Me.lstVerify.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Uploaded from memory"
        Me.ColumnHeader1.Width = 350
        '
        'lstSegmentProgram
        '
        Me.lstSegmentProgram.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader2})
        Me.lstSegmentProgram.Font = New System.Drawing.Font("Courier New", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstSegmentProgram.HideSelection = False
        Me.lstSegmentProgram.Location = New System.Drawing.Point(360, 3)
        Me.lstSegmentProgram.Name = "lstSegmentProgram"
        Me.lstSegmentProgram.Size = New System.Drawing.Size(350, 462)
        Me.lstSegmentProgram.TabIndex = 6
        Me.lstSegmentProgram.UseCompatibleStateImageBehavior = False
        Me.lstSegmentProgram.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Segment Program List"
        Me.ColumnHeader2.Width = 350
        '
        'txtVerifyError
        '
        Me.txtVerifyError.Location = New System.Drawing.Point(4, 481)
        Me.txtVerifyError.Multiline = True
        Me.txtVerifyError.Name = "txtVerifyError"
        Me.txtVerifyError.ReadOnly = True
        Me.txtVerifyError.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtVerifyError.Size = New System.Drawing.Size(706, 111)
        Me.txtVerifyError.TabIndex = 7
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(1, 465)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 13)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Error List:"
        '
        'frmVerify
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(713, 591)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtVerifyError)
        Me.Controls.Add(Me.lstSegmentProgram)
        Me.Controls.Add(Me.lstVerify)
        Me.Name = "frmVerify"
        Me.ShowIcon = False
        Me.Text = "Verify Program Memory"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lstVerify As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstSegmentProgram As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtVerifyError As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
