' Runs the program's forms on one UI thread, as the program does, and answers the modal
' dialogs they open: a message box's text is kept and the queued answer (or its first button)
' is pressed; a file dialog takes the queued file name; a print dialog gets OK.
Public Module Ui
    Public Messages As New List(Of String)
    Public Answers As New Queue(Of String)
    Private ctlInvoker As Control
    Private lstAnswered As New HashSet(Of Form)
    Private lstPressedAgain As New HashSet(Of Form)

    Public Sub Run(ByVal actJob As Action)
        If ctlInvoker Is Nothing Then Start()
        Dim exError As Exception = Nothing
        ctlInvoker.Invoke(New MethodInvoker(Sub()
                                                Try
                                                    actJob()
                                                Catch ex As Exception
                                                    exError = ex
                                                End Try
                                                ' The job's dialogs are closed: a file dialog shown again is new.
                                                lstAnswered.Clear()
                                                lstPressedAgain.Clear()
                                            End Sub))
        If exError IsNot Nothing Then Throw New Exception("On the UI thread: " & exError.Message, exError)
    End Sub

    ' The program's main form, made as Sub Main makes it (its default instance).
    Public ReadOnly Property Main As EldaNia.fclsFormMain
        Get
            Return EldaNia.My.MyProject.Forms.fclsFormMain
        End Get
    End Property

    ' Settings folder of the program (g_AppFolder), here under XDG_CONFIG_HOME.
    Public ReadOnly strAppFolder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Prirerel Design", "SLIM Series")

    ' A new main form, started as the program starts it, with CUSTOMER.INI naming the test drive.
    Public Sub NewMain(Optional ByVal blnChooseModel As Boolean = True, Optional ByVal blnWriteIni As Boolean = True)
        Directory.CreateDirectory(strAppFolder)
        If blnWriteIni Then File.WriteAllText(Path.Combine(strAppFolder, "CUSTOMER.INI"), File.ReadAllText("CUSTOMER.INI").Replace("/dev/ttyUSB0", DriveFixture.strPort))
        Run(Sub()
                EldaNia.My.MyProject.Forms.fclsFormMain = Nothing
                EldaNia.My.MyProject.Forms.frmVerify = Nothing
                EldaNia.My.MyProject.Forms.frmGraph = Nothing
                ' Mono's ListView lays itself out on every added line (999 of them, some seconds).
                EldaNia.My.MyProject.Forms.frmVerify.lstVerify.BeginUpdate()
                EldaNia.My.MyProject.Forms.frmVerify.lstSegmentProgram.BeginUpdate()
                Main.Show()
                If blnChooseModel Then Main.optRange5.Checked = True
            End Sub)
        Messages.Clear()
        Answers.Clear()
    End Sub

    Private Sub Start()
        Dim evtReady As New ManualResetEvent(False)
        Dim thrUi As New Thread(Sub()
                                    ctlInvoker = New Control()
                                    ctlInvoker.CreateControl()
                                    Dim tmrDialogs As New Windows.Forms.Timer With {.Interval = 150}
                                    AddHandler tmrDialogs.Tick, AddressOf AnswerDialogs
                                    tmrDialogs.Start()
                                    evtReady.Set()
                                    Application.Run()
                                End Sub)
        thrUi.SetApartmentState(ApartmentState.STA)
        thrUi.IsBackground = True
        thrUi.Start()
        evtReady.WaitOne()
    End Sub

    Private Sub AnswerDialogs(ByVal sender As Object, ByVal e As EventArgs)
        For Each frmOpen As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            If Not frmOpen.Modal Or Not frmOpen.Visible Then Continue For
            Dim lstButtons = frmOpen.Controls.OfType(Of Button)().ToList()
            If lstAnswered.Contains(frmOpen) Then
                ' A file dialog that went to the typed name's folder takes a second press.
                If frmOpen.GetType().Name = "DialogForm" AndAlso lstPressedAgain.Add(frmOpen) Then frmOpen.BeginInvoke(New MethodInvoker(AddressOf lstButtons.First(Function(btn) btn.Text = "Save" Or btn.Text = "Open").PerformClick))
                Continue For
            End If
            lstAnswered.Add(frmOpen)
            Dim btnPress As Button = lstButtons(0)
            If frmOpen.GetType().Name = "MessageBoxForm" Then
                ' A file dialog's own question (such as "create it?") gets its first button.
                If frmOpen.Owner Is Nothing OrElse frmOpen.Owner.GetType().Name <> "DialogForm" Then
                    Messages.Add(CStr(frmOpen.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(frmOpen)))
                    ' A queued answer that the box does not offer waits for a later box.
                    Dim btnAnswer As Button = lstButtons.FirstOrDefault(Function(btn) Answers.Count > 0 AndAlso btn.Text = Answers.Peek())
                    If Not btnAnswer Is Nothing Then btnPress = btnAnswer : Answers.Dequeue()
                End If
            ElseIf frmOpen.Text = "Print" Then
                btnPress = lstButtons.First(Function(btn) btn.Text = "OK")
            ElseIf Answers.Count = 0 Then
                btnPress = lstButtons.First(Function(btn) btn.Text = "Cancel")
            Else
                frmOpen.Controls.OfType(Of ComboBox)().First(Function(cbo) cbo.DropDownStyle = ComboBoxStyle.DropDown).Text = Answers.Dequeue()
                btnPress = lstButtons.First(Function(btn) btn.Text = "Save" Or btn.Text = "Open")
            End If
            ' Pressed after this tick, so that a dialog the press opens is answered by the next.
            frmOpen.BeginInvoke(New MethodInvoker(AddressOf btnPress.PerformClick))
        Next
    End Sub
End Module
