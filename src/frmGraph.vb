''' <summary>
''' A Windows form that polls a servo drive over the main form's serial port and plots live rate
''' (red) and current (yellow) traces on pnlGraph. GraphicDisplay loops until the main form's
''' graphstatus becomes "off". On each pass it sends two commands, rebuilds numeric values from
''' fixed byte positions in the replies and draws one pixel-wide segment per trace. The buttons and
''' FormClosing stop that loop only by setting graphstatus; Application.DoEvents inside the loop
''' lets those handlers run while it is still going. A download clicked mid-plot is deferred through
''' blnDloadPending and runs after the loop exits.
''' </summary>
Public Class frmGraph
    ''' <summary>
    ''' Set by btnDloadGraph_Click when it has to stop a running plot first; GraphicDisplay checks
    ''' it after its loop ends and replays the download.
    ''' </summary>
    Private blnDloadPending As Boolean                      'download clicked while the plot ran

    ''' <summary>
    ''' blnfirsttime True makes the first sample only seed the previous-point values and x position,
    ''' so the first drawn segment starts from a real reading.
    ''' </summary>
    Public Sub GraphicDisplay(ByVal blnfirsttime As Boolean)
        ' Multiplies the current trace so it fills more of its band.
        Const snglegibilityfactor As Double = 1.5
        Dim bytlsbyte, bytmsbyte, byt3byte, byt4byte As Byte
        Dim lngposition As Long
        Dim cmdRTV(2) As String
        Dim output As String
        Dim strCRC As String = ""
        Dim datasample() As Double
        Dim sngACIsample As Single
        Dim sngRateSample As Double
        Dim lngptx As Integer
        Dim blnclipping As Boolean
        Dim gpos As Integer
        Dim inputvalues() As String
        Dim strIDNumber As String
        Dim xaxisincrement As Integer

        Dim gpoint() As Point                           'creates point location
        Dim NextSec As Double                           'next
        Dim nextscan As Double

        Dim lngOverflow As Integer

        Dim intRateScaling As Integer                   'sngrateguage  'raterange
        Dim fltencodercounts As Single
        Dim output1 As Single


        Dim blnHPFM As Boolean
        Dim sngACIcalibrator As Single                      '/6000   version alters calibrator

        Dim gracefacterate As Double
        Dim sngencodercountspertick As Single

        Dim sngCalScale As Double
        Dim GraphSpeed As Double

        sngCalScale = CDbl(fclsFormMain.txtCalibrator.Text)
        ReDim inputvalues(2)

        ReDim datasample(5)
        lngptx = 0
        blnclipping = False

        ReDim gpoint(4)                                             'redim location
        xaxisincrement = 1                                          'xaxis increments(1)(diameter in pixel)(distance each pic moves)

        ' The rate divisor is read once here, which is why btnGraphControl_Click disables
        ' grpYscaling while plotting; with the 1000 option a rate of 1000 maps to 1000 / 100 * 10
        ' = 100 pixels.
        If rdo1000rpm.Checked = True Then
            lblyaxis.Text = "1000"
            lblyaxis2.Text = "1000"
            intRateScaling = 100
        ElseIf rdo2000rpm.Checked = True Then
            lblyaxis.Text = "2000"
            lblyaxis2.Text = "2000"
            intRateScaling = 200
        ElseIf rdo4000rpm.Checked = True Then
            lblyaxis.Text = "4000"
            lblyaxis2.Text = "4000"
            intRateScaling = 400
        ElseIf rdo6000rpm.Checked = True Then
            lblyaxis.Text = "6000"
            lblyaxis2.Text = "6000"
            intRateScaling = 600
        End If

        Dim version As String = fclsFormMain.lblVersion.Text.Substring(1)

        Select Case version                                 '/ and 'vBarecase scaling
            Case Is = "H"
                blnHPFM = True
                ' Select Case on True matches the first range option whose Checked equals True; if
                ' none is checked, sngACIcalibrator stays 0 and the current trace stays at zero.
                Select Case blnHPFM
                    Case Is = fclsFormMain.optRange5.Checked
                        sngACIcalibrator = 0.079
                    Case Is = fclsFormMain.optRange8.Checked
                        sngACIcalibrator = 0.063
                    Case Is = fclsFormMain.optRange15.Checked
                        sngACIcalibrator = 0.118
                    Case Is = fclsFormMain.optRange20.Checked
                        sngACIcalibrator = 0.157
                    Case Is = fclsFormMain.optRange35.Checked
                        sngACIcalibrator = 0.276
                End Select
            Case Else
                ' Non-"H" versions use calibrators close to one sixteenth of the "H" ones for the
                ' same range.
                Dim blnHPFMnew As Boolean = True
                Select Case blnHPFMnew
                    Case Is = fclsFormMain.optRange5.Checked
                        sngACIcalibrator = 0.00489                          '/6000   version increased cal
                    Case Is = fclsFormMain.optRange8.Checked
                        sngACIcalibrator = 0.00391
                    Case Is = fclsFormMain.optRange15.Checked
                        sngACIcalibrator = 0.00733
                    Case Is = fclsFormMain.optRange20.Checked
                        sngACIcalibrator = 0.00977
                    Case Is = fclsFormMain.optRange35.Checked
                        sngACIcalibrator = 0.0171
                End Select
        End Select
        cmdRTV(1) = Chr(192) & Chr(39) & vbNullChar & ChrW(1)                           'command for current limit at address position
        cmdRTV(0) = Chr(192) & Chr(148) & vbNullChar & ChrW(2)                          'command for encoder count at address position

        '---------------------Serial Port (RPC)

        fclsFormMain.gbytEcho = 0                                        'ensures that there is no echo on the RS232 port
        ' gbytEcho shifts every reply byte position and both receive thresholds by 8 when the
        ' RS232 menu item is checked.
        If fclsFormMain.mnuRS232.Checked = True Then fclsFormMain.gbytEcho = 8
        fclsFormMain.gblnWaiting = True

        ' Both buffers are cleared so stale bytes cannot be read as the first reply.
        If fclsFormMain.srlPort.IsOpen = False Then fclsFormMain.srlPort.Open()         'open serial port if closed
        With fclsFormMain.srlPort                                        'clear buffers
            .DiscardInBuffer()
            .DiscardOutBuffer()
        End With
        ' txtIDNumber holds hex text; Val("&H" & ...) turns it into one byte, which becomes the
        ' first character of every frame.
        strIDNumber = Chr(Val("&H" & fclsFormMain.txtIDNumber.Text))                    'intel translation idnumber(drive type)
        ' Timestamp of the latest rate request; it is refreshed inside the loop before each rate
        ' command.
        Dim PreviousSec As Double = DateAndTime.Timer                                   'timing method

        '-------------serial port ends


        Do While fclsFormMain.graphstatus <> "off"                                      'graphdownload status(cmdVelocity)
            '{timing method section which gives processing time for accurate graphing
            '---------------------------------------------------------
            Dim cycletime As Double = DateAndTime.Timer + 0.009                         'determines how much time(in seconds) must pass before sampling data
            ' Busy-waits about 9 ms before each pair of requests, which sets a minimum time
            ' between samples.
            Do While cycletime > DateAndTime.Timer                                      'sampling data
            Loop
            '-------------------------------------------------------


            For c As Byte = 0 To 1                                                      'retrieve data from serial port

                ' Frame is ID byte, Chr(3), then the command; CRC16 then fills strCRC, which is
                ' sent after the frame.
                output = strIDNumber & Chr(3) & (cmdRTV(c))                             'drive type(idnumber)&ETXchar & command for ptx or current
                fclsFormMain.CRC16(output, strCRC)                                      'CRC error check(optional)
                fclsFormMain.gblnOkCRC = False
                ' The same frame is resent until the main form reports a good CRC, so a corrupt
                ' reply costs another full round trip rather than a bad point.
                Do
                    Select Case c
                        Case Is = 1
                            ' The two replies differ in length (7 and 9 bytes before the echo
                            ' offset), matching the rate reply's 4 data bytes against the current
                            ' reply's 2.
                            fclsFormMain.srlPort.ReceivedBytesThreshold = 7 + fclsFormMain.gbytEcho
                        Case Is = 0
                            fclsFormMain.srlPort.ReceivedBytesThreshold = 9 + fclsFormMain.gbytEcho
                            ' Taken just before the rate request, so the gap between rate samples
                            ' is measured close to when the drive is read.
                            PreviousSec = DateAndTime.Timer                             'sampling time
                    End Select
                    '---------------------------------------------------------------------------------------------------------
                    fclsFormMain.srlPort.Write(output & strCRC)                         'sends output(retrieve ptx,current)

                    NextSec = DateAndTime.Timer + 0.5                                   'timing method
                    ' Waits up to 0.5 s for gblnWaiting to clear while pumping events, so the form
                    ' stays responsive and the stop buttons can act.
                    Do                                                                  'sampling
                        Application.DoEvents()

                        If fclsFormMain.gblnWaiting = False Then Exit Do
                    Loop While fclsFormMain.gblnWaiting And DateAndTime.Timer < NextSec

                    fclsFormMain.WaitOKCRC()

                    ' If the port or this form has closed during the wait, the sub returns without
                    ' drawing.
                    If fclsFormMain.srlPort.IsOpen = False Or IsDisposed Then

                        Exit Sub
                    End If

                    ' Leftover bytes are dropped before a retry or the next command.
                    fclsFormMain.srlPort.DiscardInBuffer()                              'clears buffer

                Loop Until fclsFormMain.gblnOkCRC = True

                ' Index 0 keeps the rate reply and index 1 the current reply.
                inputvalues(c) = fclsFormMain.gstrRxd                                   'recieve data from the serial port after initial

            Next

            'Graceloadrate
            '-----------------------------------------calculation method------------------------


            byt3byte = Asc(Mid(inputvalues(1), 5 + fclsFormMain.gbytEcho, 1))          'ptx lsb       data manipulation
            ' Current is a 16-bit value, high byte first. For example, bytes 1 and 44 give 300;
            ' with calibrator 0.00489 that is 1.467, then ×100 = 146.7, ÷ lblCurrent (say 10) =
            ' 14.67, ×1.5 ≈ 22 pixels above the yellow baseline.
            bytmsbyte = Asc(Mid(inputvalues(1), 4 + fclsFormMain.gbytEcho, 1))         '(ptx)       'amps     

            '--------------------------------------------------------------------
            lngOverflow = bytmsbyte * 256 + byt3byte

            '-----------------calculate ptx
            fltencodercounts = lngOverflow * sngACIcalibrator
            fltencodercounts = fltencodercounts * 100

            ' lblCurrent.Text is converted implicitly to a number here.
            fltencodercounts = fltencodercounts / (fclsFormMain.lblCurrent.Text)
            fltencodercounts = fltencodercounts * snglegibilityfactor
            '-----------------

            '-----------------calculate rate
            byt4byte = Asc(Mid(inputvalues(0), 5 + fclsFormMain.gbytEcho, 1))          'RATE lsb
            bytlsbyte = Asc(Mid(inputvalues(0), 4 + fclsFormMain.gbytEcho, 1))         'rate 
            byt3byte = Asc(Mid(inputvalues(0), 7 + fclsFormMain.gbytEcho, 1))          'RATE msb
            ' Bytes at offsets 4 to 7 form a big-endian 32-bit count. When the top byte is 128 or
            ' more, 2^32 is subtracted, so 255,255,255,254 gives 4294967294 − 4294967296 = −2.
            bytmsbyte = Asc(Mid(inputvalues(0), 6 + fclsFormMain.gbytEcho, 1))         'rate rate 

            '--------------------------------------------------------------------

            lngposition = bytlsbyte * 16777216.0 + byt4byte * 65536.0 + bytmsbyte * 256 + byt3byte   'rate operation

            '----------------------Calc rate


            '-----------------------Calculate rate(counts?)
            If bytlsbyte >= 128 Then lngposition = lngposition - 4294967296                 'rate

            ' Counts per revolution are taken as four times the calibrator value, e.g. 500 gives
            ' 2000.
            sngencodercountspertick = Val(fclsFormMain.txtCalibrator.Text) * 4


            ' Rate is the count change since the previous sample divided by counts per revolution,
            ' times 60, divided by elapsed seconds. For example, 200 counts with 2000 per
            ' revolution over 0.1 s gives 0.1 × 60 / 0.1 = 60.
            gracefacterate = ((lngposition - fclsFormMain.lngpreviousvalue) / sngencodercountspertick)       'replace with SngCalScale when calibration adjustments made        'rate ptx

            gracefacterate = gracefacterate * 60                                                'encoder counts pertick


            ' Kept on the main form so the next sample, or the next plot run, measures its change
            ' from this position.
            fclsFormMain.lngpreviousvalue = lngposition
            ''-----------------------------------------------------------------

            GraphSpeed = PreviousSec - nextscan

            ' GraphSpeed is seconds between the two latest rate requests; nextscan starts at 0 on
            ' each call.
            gracefacterate = gracefacterate / GraphSpeed
            nextscan = PreviousSec
            sngRateSample = gracefacterate
            sngACIsample = fltencodercounts
            ' Scales rate to pixels: 60 with the 1000 option gives 60 / 100 * 10 = 6.
            output1 = CSng(sngRateSample / intRateScaling)
            output1 = output1 * 10

            If blnfirsttime = True Then
                blnfirsttime = False
                ' The first pass draws nothing and starts x at the left edge, 57.
                fclsFormMain.previousgraphscale = CInt(output1)
                fclsFormMain.sngpreviousvalue = 0
                fclsFormMain.xaxistime = 57
            Else
                fclsFormMain.xaxistime = fclsFormMain.xaxistime + xaxisincrement
                Using grfx As Graphics = pnlGraph.CreateGraphics
                    ' The rate trace is centred on y = 110, with screen y growing downward, so
                    ' positive rates plot upward.
                    gpos = 110                          'set 0 position
                    ' Points beyond ±110 pixels are not drawn, and previousgraphscale keeps the
                    ' last in-range value, so the next drawn segment joins to that value.
                    If output1 <= 110 And output1 >= -110 Then
                        txtclipping.Visible = False
                        gpoint(1).X = fclsFormMain.xaxistime
                        gpoint(1).Y = gpos - output1
                        gpoint(0).X = fclsFormMain.xaxistime - xaxisincrement
                        gpoint(0).Y = gpos - fclsFormMain.previousgraphscale
                        fclsFormMain.previousgraphscale = output1
                        grfx.DrawLine(Pens.Red, gpoint(0).X, gpoint(0).Y, gpoint(1).X, gpoint(1).Y)
                    Else
                        txtclipping.Visible = True
                    End If

                    ' The current trace uses y = 390 as its zero line and skips values of 151 or
                    ' more.
                    gpos = 390
                    If sngACIsample < 151 Then                              'clipping levels+ off scale adjustment

                        gpoint(3).X = fclsFormMain.xaxistime
                        gpoint(3).Y = gpos - sngACIsample
                        gpoint(2).X = fclsFormMain.xaxistime - xaxisincrement
                        gpoint(2).Y = gpos - fclsFormMain.sngpreviousvalue
                        fclsFormMain.sngpreviousvalue = sngACIsample
                        grfx.DrawLine(Pens.Yellow, gpoint(2).X, gpoint(2).Y, gpoint(3).X, gpoint(3).Y)
                    End If

                    ' After x passes 750 the plot wraps to 57 and Refresh clears the panel,
                    ' because lines from CreateGraphics are not redrawn by the panel.
                    If fclsFormMain.xaxistime > 750 Then
                        fclsFormMain.xaxistime = 57
                        pnlGraph.Refresh()
                    End If
                End Using
            End If
        Loop

        ' Runs the download deferred by btnDloadGraph_Click now that the polling loop has stopped.
        If blnDloadPending Then
            blnDloadPending = False
            btnDloadGraph_Click(btnDloadGraph, EventArgs.Empty)
        End If
    End Sub

    ''' <summary>
    ''' Toggles plotting; a start clears the panel, reads tuning and ID from the drive, then blocks
    ''' inside GraphicDisplay until a later click sets graphstatus to "off".
    ''' </summary>
    Private Sub btnGraphControl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGraphControl.Click
        If fclsFormMain.graphstatus = "off" Then
            pnlGraph.Refresh()

            Dim blnfirsttime As Boolean                             'first time scan
            blnfirsttime = True

            fclsFormMain.graphstatus = "on"

            grpYscaling.Enabled = False
            fclsFormMain.TuningRead()
            fclsFormMain.readID()
            ' Returns only after the loop stops, because this call holds the handler until
            ' graphstatus changes.
            GraphicDisplay(blnfirsttime)
        ElseIf fclsFormMain.graphstatus = "on" Then
            fclsFormMain.graphstatus = "off"
            grpYscaling.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Copies the gain settings from this form onto the main form, sends them with TuningSend while
    ''' a downloading label is shown, then restarts plotting.
    ''' </summary>
    Private Sub btnDloadGraph_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDloadGraph.Click
        ' A running plot is stopped first; its loop comes back here once it has ended.
        If fclsFormMain.graphstatus = "on" Then
            ' Setting "off" lets the running loop finish its current pass; the loop then calls
            ' back here with blnDloadPending set.
            fclsFormMain.graphstatus = "off"
            blnDloadPending = True
            Exit Sub
        End If

        fclsFormMain.nudPGain.Value = numProp.Value
        fclsFormMain.nudIGain.Value = numIntg.Value
        fclsFormMain.nudDgain.Value = numDerv.Value
        If chk4xGainGraph.Checked = True Then
            fclsFormMain.chk4xGain.Checked = True
        Else
            fclsFormMain.chk4xGain.Checked = False
        End If
        ' Marks plotting as on before sending, so GraphicDisplay's loop runs once the download
        ' finishes.
        fclsFormMain.graphstatus = "on"                 'downloading graph status initialize
        Dim blndownloadclick As Boolean                 'prevent button from being pressed
        blndownloadclick = True
        lblgraphdownloading.Visible = True              'display downloading symbol
        lblgraphdownloading.BringToFront()

        '-------------------------------------------------------------------


        fclsFormMain.TuningSend(blndownloadclick)       'tuning <---

        ' Hidden again after TuningSend returns, so the label is visible only for the length of
        ' that call.
        lblgraphdownloading.Visible = False             'stop displaying downloading symbol
        lblgraphdownloading.SendToBack()
        Dim blnfirsttime As Boolean
        blnfirsttime = False
        ' Called with False, so the first sample after a download is drawn straight away.
        GraphicDisplay(blnfirsttime)                    'subroutine recall
    End Sub

    ''' <summary>
    ''' Setting graphstatus to "off" ends a running loop; the IsDisposed check inside the loop stops
    ''' drawing on a closed form.
    ''' </summary>
    Private Sub frmGraph_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        fclsFormMain.Enabled = True
        fclsFormMain.graphstatus = "off"
    End Sub
End Class
