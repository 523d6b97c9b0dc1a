' Declares the main window's controls, its entry point and the form-wide state that other code
' reads and writes through the form. Main starts the message loop on the My.Forms default
' instance. The constructor builds the controls, and Dispose releases the component container.
' Every control field is declared WithEvents, so handlers written with Handles attach
' automatically. Beyond the controls, the form holds Public values (scale factors, graph state,
' print flags, the motor book and the application folder) plus two private serial error counters.
Imports System.IO.Ports

Partial Public Class fclsFormMain
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Holds the components that must be disposed with the form; it stays Nothing unless something
    ''' is added to it, which is why Dispose checks it first.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Windows Forms needs a single-threaded apartment on the UI thread for dialogs, the clipboard
    ''' and drag-and-drop, so this attribute must stay on the entry point.
    ''' </summary>
    <STAThread()> _
    Public Shared Sub Main()
        ' Runs the message loop on the My.Forms default instance, so code that reaches the form
        ' through My.Forms.fclsFormMain works on the same window the user sees; the loop ends when
        ' this form closes.
        System.Windows.Forms.Application.Run(My.Forms.fclsFormMain)
    End Sub

    ''' <summary>
    ''' Field initializers run before this body, so values such as g_AppFolder and the scale factors
    ''' are already set when the controls are built.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose; on the finalizer path
        ' (disposing False) they may already be finalized and must not be touched.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base call comes last so the form's own handle and controls are released after its
        ' components.
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' WithEvents lets event handlers declared with Handles attach automatically whenever one of
    ''' these fields is assigned.
    ''' </summary>
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCommunication As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPort As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLine As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRS232 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRS485 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' SerialPort raises DataReceived on a worker thread, not the UI thread, so any handler for it
    ''' must marshal back before touching controls.
    ''' </summary>
    Friend WithEvents srlPort As System.IO.Ports.SerialPort
    Friend WithEvents docPrinter As System.Drawing.Printing.PrintDocument
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents gpbSetCommand As System.Windows.Forms.GroupBox
    Friend WithEvents nudSetCommand As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblSetCommand As System.Windows.Forms.Label
    Friend WithEvents btnSendSegGain As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents gpbSetCtrlMode As System.Windows.Forms.GroupBox
    Friend WithEvents gpbStopMode As System.Windows.Forms.GroupBox
    Friend WithEvents optRamp As System.Windows.Forms.RadioButton
    Friend WithEvents optCoast As System.Windows.Forms.RadioButton
    Friend WithEvents gpbSegAcDc As System.Windows.Forms.GroupBox
    Friend WithEvents nudSegVelocity As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents hsbSegDecel As System.Windows.Forms.HScrollBar
    Friend WithEvents hsbSegAccel As System.Windows.Forms.HScrollBar
    Friend WithEvents lblSegAcValue As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents lblSegDcValue As System.Windows.Forms.Label
    Friend WithEvents nudPGain As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudDgain As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudIGain As System.Windows.Forms.NumericUpDown
    Friend WithEvents gpbModel As System.Windows.Forms.GroupBox
    Friend WithEvents optRange35 As System.Windows.Forms.RadioButton
    Friend WithEvents optRange15 As System.Windows.Forms.RadioButton
    Friend WithEvents optRange5 As System.Windows.Forms.RadioButton
    Friend WithEvents optRange20 As System.Windows.Forms.RadioButton
    Friend WithEvents optRange8 As System.Windows.Forms.RadioButton
    Friend WithEvents optIFault As System.Windows.Forms.RadioButton
    Friend WithEvents optIFoldback As System.Windows.Forms.RadioButton
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents StatusBarPanel3 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanel4 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents hsbOffset As System.Windows.Forms.HScrollBar
    Friend WithEvents hsbDeadBand As System.Windows.Forms.HScrollBar
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents lblOffset As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents lblDeadBand As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents btnShowGraph As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbMotor As System.Windows.Forms.ComboBox
    Friend WithEvents rdoPartNumber As System.Windows.Forms.RadioButton
    Friend WithEvents rdoPoles As System.Windows.Forms.RadioButton
    Friend WithEvents nudPoles As System.Windows.Forms.NumericUpDown
    Friend WithEvents gpbBatch As System.Windows.Forms.GroupBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtBatch As System.Windows.Forms.TextBox
    Friend WithEvents lblProgVersion As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents btnVerify As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtPartNumber As System.Windows.Forms.TextBox
    Friend WithEvents Label39 As System.Windows.Forms.Label

    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage

#End Region

    'Serial port variables
    Public gbytCommandIndex() As Byte = New Byte(255) {}

    ''' <summary>
    ''' Fixed Single values exposed as Public fields, so any code holding the form can change them;
    ''' nothing in this file does.
    ''' </summary>
    Public gsngScaleFactor5 As Single = 0.1221
    Public gsngScaleFactor8 As Single = 0.1954
    Public gsngScaleFactor15 As Single = 0.3663

    Public gsngScaleFactor20 As Single = 0.4884

    Public gsngScaleFactor35 As Single = 0.8547

    'Command only variables
    Public gblnStopped As Boolean = True

    'Diagnostics tab variables
    Public graphstatus As String = "off"
    ''' <summary>
    ''' These numeric fields start at zero, the default for fields without an initializer.
    ''' </summary>
    Public previousgraphscale As Single
    Public sngpreviousvalue As Single
    Public xaxistime As Integer


    ''' <summary>
    ''' Set to 0 explicitly, which matches the default a Long field would get anyway.
    ''' </summary>
    Public lngpreviousvalue As Long = 0

    ' DDP remote mode
    Public blnVerify As Boolean = False

    'Print variables
    Public blnFirstPrint As Boolean = True
    ''' <summary>
    ''' New String(3) creates four slots, indices 0 to 3, each Nothing until assigned, so a slot
    ''' must be checked before string members are called on it.
    ''' </summary>
    Public g_Commutation() As String = New String(3) {}
    ''' <summary>
    ''' Starts as an empty string rather than Nothing, so string calls on it do not fail before it
    ''' is first set.
    ''' </summary>
    Public g_Option As String = ""

    'Communication status counters
    Private intTOCounter As Integer
    ''' <summary>
    ''' Both counters start at zero and, being Private, can only be read or reset from inside this
    ''' class.
    ''' </summary>
    Private intCRCCounter As Integer

    'Motor list
    Public MotorParametersBook As MotorParametersBook
    ''' <summary>
    ''' Starts at zero by default, while MotorParametersBook on the line above starts as Nothing and
    ''' must be assigned before use.
    ''' </summary>
    Private _currentMotorIndex As Integer

    ''' <summary>
    ''' Built once when the form is created, from the current user's roaming ApplicationData folder
    ''' plus a fixed subpath joined with a literal backslash; the folder is not created here, so
    ''' code that writes to it must create it first.
    ''' </summary>
    Public g_AppFolder As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Prirerel Design\SLIM Series"

End Class
