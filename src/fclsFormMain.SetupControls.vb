' Declares the main form's controls as Friend WithEvents fields, and also repeats that the class
' inherits from Form. The fields cover tab pages, group boxes, buttons, status and caption labels,
' scroll bars paired with value labels, check boxes, radio buttons, a combo box and a text box.
' The declarations hold no logic and no event handlers. Because the class is Partial, other parts
' of fclsFormMain can reach these fields directly. Handles clauses can attach to them because they
' are declared WithEvents.
#Region " Prirerel SLIM-Series Software "

#Region " Imports"

Imports System
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Math
Imports System.Threading.Thread

#End Region

#Region " SLIM Communication "

Partial Public Class fclsFormMain
   Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' With WithEvents, assigning a new control to one of these fields detaches any Handles-bound
  ''' handlers from the old instance and attaches them to the new one. Replace a control by
  ''' assignment, not by swapping it inside its container alone.
  ''' </summary>
  Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
  Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
  ''' <summary>
  ''' Group boxes are only containers and raise no command events of their own. The buttons declared
  ''' beside them are the controls that can take Click handlers.
  ''' </summary>
  Friend WithEvents gpbCommTune As System.Windows.Forms.GroupBox
  Friend WithEvents btnTuneSend As System.Windows.Forms.Button
  Friend WithEvents gpbCommIO As System.Windows.Forms.GroupBox
  Friend WithEvents btnIOSend As System.Windows.Forms.Button
  Friend WithEvents gpbCommSegment As System.Windows.Forms.GroupBox
  Friend WithEvents lblStatusSegment As System.Windows.Forms.Label
  Friend WithEvents btnSegmentSend As System.Windows.Forms.Button
  Friend WithEvents btnSegmentRead As System.Windows.Forms.Button
  Friend WithEvents gpbCommDiag As System.Windows.Forms.GroupBox
  Friend WithEvents lblStatusDiag As System.Windows.Forms.Label
  Friend WithEvents Label4 As System.Windows.Forms.Label
  Friend WithEvents btnReadID As System.Windows.Forms.Button
  Friend WithEvents btnSendID As System.Windows.Forms.Button
  Friend WithEvents lblVersion As System.Windows.Forms.Label
  Friend WithEvents Label6 As System.Windows.Forms.Label
  Friend WithEvents gpbCommIDNum As System.Windows.Forms.GroupBox
  Friend WithEvents Label7 As System.Windows.Forms.Label
  ''' <summary>
  ''' Under user interaction, an HScrollBar's Value only reaches Maximum minus LargeChange plus one,
  ''' not Maximum itself. Keep this in mind when setting the range for hsbCurrent and the other
  ''' scroll bars declared below.
  ''' </summary>
  Friend WithEvents hsbCurrent As System.Windows.Forms.HScrollBar
  Friend WithEvents Label10 As System.Windows.Forms.Label
  Friend WithEvents Label11 As System.Windows.Forms.Label
  Friend WithEvents Label12 As System.Windows.Forms.Label
  ''' <summary>
  ''' A CheckBox raises CheckedChanged both when the user clicks it and when code sets Checked.
  ''' Setting this box from code therefore fires any attached handler too.
  ''' </summary>
  Friend WithEvents chk4xGain As System.Windows.Forms.CheckBox
  Friend WithEvents gpbMtrFdbkSU As System.Windows.Forms.GroupBox
  Friend WithEvents gpbTuningSU As System.Windows.Forms.GroupBox
  Friend WithEvents Label13 As System.Windows.Forms.Label
  Friend WithEvents gpbMotorDir As System.Windows.Forms.GroupBox
  ''' <summary>
  ''' When one radio button in a container becomes checked, its sibling raises CheckedChanged as it
  ''' clears. A handler on either button therefore runs for both the old and the new choice.
  ''' </summary>
  Friend WithEvents optPlusCW As System.Windows.Forms.RadioButton
  Friend WithEvents optPlusCCW As System.Windows.Forms.RadioButton
  Friend WithEvents lblJogAccMinus As System.Windows.Forms.Label
  Friend WithEvents Label15 As System.Windows.Forms.Label
  Friend WithEvents hsbJogAccMinus As System.Windows.Forms.HScrollBar
  Friend WithEvents lblJogMinus As System.Windows.Forms.Label
  Friend WithEvents hsbJogMinus As System.Windows.Forms.HScrollBar
  Friend WithEvents lblJogAccPlus As System.Windows.Forms.Label
  Friend WithEvents Label19 As System.Windows.Forms.Label
  Friend WithEvents hsbJogAccPlus As System.Windows.Forms.HScrollBar
  Friend WithEvents hsbJogPlus As System.Windows.Forms.HScrollBar
  Friend WithEvents lblJogPlus As System.Windows.Forms.Label
  ''' <summary>
  ''' A ComboBox's Text can differ from SelectedItem when the list allows typing. Reading one
  ''' instead of the other can give different results.
  ''' </summary>
  Friend WithEvents cboPulses As System.Windows.Forms.ComboBox
  Friend WithEvents optEncoder As System.Windows.Forms.RadioButton
  Friend WithEvents optResolver As System.Windows.Forms.RadioButton
  Friend WithEvents lblCurrent As System.Windows.Forms.Label
  Friend WithEvents lblJogRatePlus As System.Windows.Forms.Label
  Friend WithEvents lblJogRateMinus As System.Windows.Forms.Label
  Friend WithEvents gpbControlMode As System.Windows.Forms.GroupBox
  Friend WithEvents optVelocity As System.Windows.Forms.RadioButton
  Friend WithEvents optIndexer As System.Windows.Forms.RadioButton
  Friend WithEvents optTorque As System.Windows.Forms.RadioButton
  Friend WithEvents optRatio As System.Windows.Forms.RadioButton
  Friend WithEvents Label14 As System.Windows.Forms.Label
  Friend WithEvents Label17 As System.Windows.Forms.Label
  Friend WithEvents Label20 As System.Windows.Forms.Label
  Friend WithEvents lblVelDecel As System.Windows.Forms.Label
  Friend WithEvents hsbVelDecel As System.Windows.Forms.HScrollBar
  Friend WithEvents lblVelAccel As System.Windows.Forms.Label
  Friend WithEvents hsbVelAccel As System.Windows.Forms.HScrollBar
  Friend WithEvents lblVelSpeed As System.Windows.Forms.Label
  Friend WithEvents hsbVelSpeed As System.Windows.Forms.HScrollBar
  ''' <summary>
  ''' Unlike the scroll bars, a TextBox holds free text with no built-in numeric range. Its content
  ''' is not bounded the way the slider values are.
  ''' </summary>
  Friend WithEvents txtRatio As System.Windows.Forms.TextBox
  Friend WithEvents gpbInputSetup As System.Windows.Forms.GroupBox
  Friend WithEvents lblDebounce As System.Windows.Forms.Label
  Friend WithEvents Label16 As System.Windows.Forms.Label
  Friend WithEvents hsbDebounce As System.Windows.Forms.HScrollBar
  Friend WithEvents chkEnableOTLimit As System.Windows.Forms.CheckBox
  Friend WithEvents chkEnableJog As System.Windows.Forms.CheckBox
  Friend WithEvents chkResetSequence As System.Windows.Forms.CheckBox
  Friend WithEvents chkIgnoreOSC As System.Windows.Forms.CheckBox
  Friend WithEvents chkHighInertia As System.Windows.Forms.CheckBox
  Friend WithEvents lblIntgThreshold As System.Windows.Forms.Label
  Friend WithEvents Label18 As System.Windows.Forms.Label
  Friend WithEvents hsbIntgThreshold As System.Windows.Forms.HScrollBar
  Friend WithEvents gpbCalibrator As System.Windows.Forms.GroupBox
  Friend WithEvents Label8 As System.Windows.Forms.Label
  Friend WithEvents Label22 As System.Windows.Forms.Label
  ''' <summary>
  ''' lblCalUnits is the last control declared in this part of the class.
  ''' </summary>
  Friend WithEvents lblCalUnits As System.Windows.Forms.Label
End Class

#End Region

#End Region
