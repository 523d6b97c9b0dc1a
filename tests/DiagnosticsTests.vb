' Diagnostics tab (monitor and graph), printing and exit.
<Collection("Drive")>
Public Class DiagnosticsTests

    ' Runs actJob after each interval on the UI thread, outside the running job's own call.
    Private Shared Function Every(ByVal intMilliseconds As Integer, ByVal actJob As Action(Of Windows.Forms.Timer)) As Windows.Forms.Timer
        Dim tmrJob As New Windows.Forms.Timer With {.Interval = intMilliseconds}
        ' BeginInvoke only queues the job, so the Tick handler returns at once; the timer keeps
        ' ticking every interval until the job stops the timer it is handed.
        AddHandler tmrJob.Tick, Sub() Main.BeginInvoke(New MethodInvoker(Sub() actJob(tmrJob)))
        tmrJob.Start()
        Return tmrJob
    End Function

    <Fact>
    Public Sub MonitorShowsTheMovingDriveUntilStopped()
        Dim lstPositions As New List(Of String)
        NewMain()
        Run(Sub()
                ' The ID is read first because, as the next test shows, the monitor refuses to
                ' start without the drive version.
                Main.btnReadID.PerformClick()
                Main.TabControl1.SelectedTab = Main.TabPage4
                ' Ticks come 700 ms apart: the first only samples, the second also tries to close
                ' the form while the monitor runs, and the third stops the monitor and then the
                ' timer.
                Every(700, Sub(tmrJob)
                               lstPositions.Add(Main.lblActPos.Text)
                               If lstPositions.Count = 2 Then Main.Close()
                               If lstPositions.Count = 3 Then Main.btnMonitorStop.PerformClick()
                               If lstPositions.Count >= 3 Then tmrJob.Stop()
                           End Sub)
                ' The checks below assume this click returns only after the monitor stops, with
                ' the timer jobs run inside it.
                Main.btnMonitorStart.PerformClick()
                Assert.Equal("<<Monitor stopped.", Main.lblStatusDiag.Text)
                Assert.False(Main.srlPort.IsOpen)
                Assert.Equal(3, lstPositions.Distinct().Count())
                Assert.Equal("0.73", Main.lblActCurr.Text)
                Assert.Equal("No fault present", Main.lstPresFault.Items(0))
                ' Leaving the tab stops the monitor too.
                Every(700, Sub(tmrJob)
                               tmrJob.Stop()
                               Main.TabControl1.SelectedTab = Main.TabPage1
                           End Sub)
                Main.btnMonitorStart.PerformClick()
                Assert.True(Main.gblnStopped)
                Assert.False(Main.srlPort.IsOpen)
            End Sub)
        ' The one expected message is the refusal from the second tick, so that close attempt left
        ' the form open.
        Assert.Equal({"'Monitor' must be stopped before 'Exit'"}, Messages)
    End Sub

    <Fact>
    Public Sub MonitorNeedsTheVersionFirst()
        NewMain()
        Run(Sub()
                Main.TabControl1.SelectedTab = Main.TabPage4
                Main.btnMonitorStart.PerformClick()
                Assert.True(Main.gblnStopped)
            End Sub)
        Assert.Equal({"Version required." & vbCrLf & "Return to 'Tuning' tab and upload ID number."}, Messages)
    End Sub

    <Fact>
    Public Sub GraphPlotsTheDriveAndDownloadsItsGains()
        NewMain()
        Run(Sub()
                Main.TabControl1.SelectedTab = Main.TabPage4
                Main.btnShowGraph.PerformClick()
                Assert.False(Main.Enabled)
                Dim frmPlot As EldaNia.frmGraph = EldaNia.My.MyProject.Forms.frmGraph
                ' After 1.5 s the job clicks the button again to end the plot; the click below
                ' starts it and returns only after that.
                Every(1500, Sub(tmrJob)
                                tmrJob.Stop()
                                frmPlot.btnGraphControl.PerformClick()
                            End Sub)
                frmPlot.btnGraphControl.PerformClick()
                ' The version shows although no ID was read, so the graph steps fetched it.
                Assert.Equal("3J", Main.lblVersion.Text)
                Assert.Equal("off", Main.graphstatus)
                Assert.True(Main.xaxistime > 0)
                ' Zeroing the axis time lets the next check show that the second run advanced it
                ' again.
                Main.xaxistime = 0
                frmPlot.numProp.Value = 25
                ' Download while the plot runs: the plot stops, the gains go and the plot runs again.
                Every(1500, Sub(tmrJob)
                                tmrJob.Stop()
                                frmPlot.btnDloadGraph.PerformClick()
                                Every(3000, Sub(tmrStop)
                                                tmrStop.Stop()
                                                frmPlot.btnGraphControl.PerformClick()
                                            End Sub)
                            End Sub)
                frmPlot.btnGraphControl.PerformClick()
                Assert.Equal(25D, Main.nudPGain.Value)
                Assert.True(Main.xaxistime > 0)
                ' Closing the window ends a running plot.
                Every(1500, Sub(tmrJob)
                                tmrJob.Stop()
                                frmPlot.Close()
                            End Sub)
                frmPlot.btnGraphControl.PerformClick()
                Assert.Equal("off", Main.graphstatus)
                Assert.True(Main.Enabled)
                Main.nudPGain.Value = 3
                Main.TabControl1.SelectedTab = Main.TabPage1
                Main.btnTuneRead.PerformClick()
                Assert.Equal(25D, Main.nudPGain.Value)
            End Sub)
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub PrintWritesTheSetupAndListingToThePdfPrinter()
        ' New output is detected by counting .pdf files in the PDF folder of the user profile
        ' before and after printing.
        Dim strFolder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        Directory.CreateDirectory(strFolder)
        Dim intBefore As Integer = Directory.GetFiles(strFolder, "*.pdf").Length
        NewMain()
        Run(Sub() Main.mnuPrint.PerformClick())
        Dim dtmEnd As DateTime = DateTime.Now.AddSeconds(60)
        Do Until Directory.GetFiles(strFolder, "*.pdf").Length > intBefore Or DateTime.Now > dtmEnd
            Threading.Thread.Sleep(500)
        Loop
        Assert.Empty(Messages)
        Assert.True(Directory.GetFiles(strFolder, "*.pdf").Length > intBefore)
        ' A listing that uses all 999 lines takes pages 2 to 18, the last one printed too.
        Dim ctlPreview As New Drawing.Printing.PreviewPrintController
        Run(Sub()
                For intIndex As Integer = 0 To 998
                    ' Assigning by index replaces entries, so the list must already hold 999
                    ' lines; each becomes a numbered No-Op line.
                    Main.lstProgram.Items(intIndex) = (intIndex + 1).ToString("000:") & "No-Op:" & Space(25) & ":" & Chr(128)
                Next
                ' The preview controller renders pages into images instead of printing, so their
                ' count and content can be checked.
                Main.docPrinter.PrintController = ctlPreview
                Main.mnuPrint.PerformClick()
            End Sub)
        Assert.Equal(18, ctlPreview.GetPreviewPageInfo().Length)
        Dim bmpLast As New Drawing.Bitmap(ctlPreview.GetPreviewPageInfo()(17).Image)
        ' Scans a 300 by 40 box from (20, 30) on page 18, pixel index 301 being x 21, y 31; any
        ' pixel darker than brightness 0.5 means the page was drawn on.
        Assert.Contains(Enumerable.Range(0, 300 * 40), Function(intPixel) bmpLast.GetPixel(20 + intPixel Mod 300, 30 + intPixel \ 300).GetBrightness() < 0.5)
    End Sub

    <Fact>
    Public Sub ExitAsksToSaveChangesThenToBeSure()
        Dim strFile As String = Path.Combine(Path.GetTempPath(), "exit.dat")
        ' File.Delete does not throw on a missing file, and clearing it first makes the later
        ' existence check prove this run saved it.
        File.Delete(strFile)
        NewMain()
        Run(Sub()
                Answers.Enqueue("Cancel")
                Main.mnuExit.PerformClick()
                Assert.True(Main.Visible)
                ' The second exit saves to the given file, yet, as the messages below show, the
                ' form stays up without asking whether to exit.
                Answers.Enqueue("Yes")
                Answers.Enqueue(strFile)
                Main.mnuExit.PerformClick()
                Assert.True(Main.Visible)
                Answers.Enqueue("Yes")
                Dim frmClosing As EldaNia.fclsFormMain = Main
                frmClosing.mnuExit.PerformClick()
                Assert.True(frmClosing.IsDisposed)
            End Sub)
        Assert.True(File.Exists(strFile))
        Assert.Equal({"Control values have changed, save before exiting?", "Control values have changed, save before exiting?", "Are you sure?"}, Messages)
    End Sub

End Class
