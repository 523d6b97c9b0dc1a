' Form code that edits, reads, sends and checks a program of up to 999 segments and a set of
' tuning values for a controller on a serial port. The scroll bar handlers show each value in its
' label, and every edit clears gblnSaved. The program listing holds 999 fixed-width lines: a
' four-character "NNN:" number, a 31-character body, ":" and a marker character, where Chr(&HEE)
' marks an empty slot and Chr(&HFF) marks END OF PROGRAM. SegmentRead and btnSegmentSend_Click
' move one 16-byte segment per request, at addresses from &H80 in steps of 8, with a CRC on each
' frame and a retry until WaitOKCRC accepts the reply. They share gbytEcho, gblnWaiting, gblnOkCRC
' and gstrRxd, and they hand segments to SegmentUpload and SegmentDownload through gstrSegment.
Partial Public Class fclsFormMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Number of echoed bytes that come back ahead of a reply. It is added to the receive threshold
    ''' and to the offset where reply data is read, and it is 0 when no echo is expected.
    ''' </summary>
    Public gbytEcho As Byte

    'declares for this form
    Public gstrRxd As String
    ''' <summary>
    ''' The reply wait loops stop early once this is False.
    ''' </summary>
    Public gblnWaiting As Boolean
    ''' <summary>
    ''' The send and read loops repeat a frame until this is True after WaitOKCRC.
    ''' </summary>
    Public gblnOkCRC As Boolean

    Private Sub optRange5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optRange5.CheckedChanged
        ' CheckedChanged fires on the button being unchecked as well as the one being checked, so
        ' only the newly checked button recalculates.
        If optRange5.Checked = False Then Exit Sub
        ' A white model frame means no range was chosen yet; the first choice greys it and enables
        ' the first tab page.
        If gpbModel.BackColor = Color.White Then
            gpbModel.BackColor = Color.Silver
            EnableTabPage1()
        End If
        Dim intCurrent As Integer = hsbCurrent.Value
        ' The scroll value is in hundredths of the range's scale factor; for example, a factor of
        ' 5.0 with the bar at 50 gives 5.0 * 50 / 100 = 2.50.
        Dim sngResult As Single = gsngScaleFactor5 * intCurrent / 100
        lblCurrent.Text = sngResult.ToString("0.00")
        gblnSaved = False
    End Sub
    Private Sub optRange35_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optRange35.CheckedChanged
        If optRange35.Checked = False Then Exit Sub
        If gpbModel.BackColor = Color.White Then
            gpbModel.BackColor = Color.Silver
            EnableTabPage1()
        End If
        Dim intCurrent As Integer = hsbCurrent.Value
        Dim sngResult As Single = gsngScaleFactor35 * intCurrent / 100
        lblCurrent.Text = sngResult.ToString("0.00")
        gblnSaved = False
    End Sub
    Private Sub optRange15_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optRange15.CheckedChanged
        If optRange15.Checked = False Then Exit Sub
        If gpbModel.BackColor = Color.White Then
            gpbModel.BackColor = Color.Silver
            EnableTabPage1()
        End If
        Dim intCurrent As Integer = hsbCurrent.Value
        Dim sngResult As Single = gsngScaleFactor15 * intCurrent / 100
        lblCurrent.Text = sngResult.ToString("0.00")
        gblnSaved = False
    End Sub
    Private Sub hsbCurrent_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hsbCurrent.ValueChanged
        Dim intOrdinate As Integer = hsbCurrent.Value
        Dim sngResult As Single
        ' The first checked range button picks the scale factor. If none is checked, sngResult
        ' stays 0 and the label shows "0.00".
        Select Case True
            Case optRange5.Checked
                sngResult = gsngScaleFactor5 * intOrdinate / 100
            Case optRange8.Checked
                sngResult = gsngScaleFactor8 * intOrdinate / 100
            Case optRange15.Checked
                sngResult = gsngScaleFactor15 * intOrdinate / 100
            Case optRange20.Checked
                sngResult = gsngScaleFactor20 * intOrdinate / 100
            Case optRange35.Checked
                sngResult = gsngScaleFactor35 * intOrdinate / 100
        End Select
        lblCurrent.Text = sngResult.ToString("0.00")
        gblnSaved = False
    End Sub
    'jog section
    Private Sub hsbJogPlus_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hsbJogPlus.ValueChanged
        lblJogPlus.Text = hsbJogPlus.Value.ToString
        gblnSaved = False
    End Sub
    Private Sub hsbJogAccPlus_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hsbJogAccPlus.ValueChanged
        Dim intAcceleration As Integer = hsbJogAccPlus.Value
        ' The bar holds hundredths, so a value of 250 shows as "2.50".
        Dim sngAcceleration As Single = intAcceleration / 100
        lblJogAccPlus.Text = sngAcceleration.ToString("0.00")
        gblnSaved = False
    End Sub
    Private Sub hsbJogAccMinus_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hsbJogAccMinus.ValueChanged
        Dim intAcceleration As Integer = hsbJogAccMinus.Value
        Dim sngAcceleration As Single = intAcceleration / 100
        lblJogAccMinus.Text = sngAcceleration.ToString("0.00")
        gblnSaved = False
    End Sub
    Private Sub hsbJogMinus_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hsbJogMinus.ValueChanged
        lblJogMinus.Text = hsbJogMinus.Value.ToString
        gblnSaved = False
    End Sub
    'vel move section
    Private Sub hsbVelSpeed_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hsbVelSpeed.ValueChanged
        Dim intSpeed As Integer = hsbVelSpeed.Value
        ' The speed is padded to four digits, so 75 shows as "0075".
        lblVelSpeed.Text = intSpeed.ToString("0000")
        gblnSaved = False
    End Sub
    Private Sub hsbVelAccel_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hsbVelAccel.ValueChanged
        Dim intAcceleration As Integer = hsbVelAccel.Value
        Dim sngAcceleration As Single = intAcceleration / 100
        lblVelAccel.Text = sngAcceleration.ToString("0.00")
        gblnSaved = False
    End Sub
    Private Sub hsbVelDecel_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hsbVelDecel.ValueChanged
        Dim intDeceleration As Integer = hsbVelDecel.Value
        Dim sngDeceleration As Single = intDeceleration / 100
        lblVelDecel.Text = sngDeceleration.ToString("0.00")
        gblnSaved = False
    End Sub
    Private Sub hsbDebounce_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hsbDebounce.ValueChanged
        lblDebounce.Text = hsbDebounce.Value.ToString
        gblnSaved = False
    End Sub
    Private Sub hsbAccel_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hsbAccel.ValueChanged
        Dim intAcceleration As Integer = hsbAccel.Value
        Dim sngAcceleration As Single = intAcceleration / 100
        ' The two-digit integer part keeps the label width fixed, so 250 shows as "02.50".
        lblAccel.Text = sngAcceleration.ToString("00.00")
        gblnSaved = False
    End Sub
    Private Sub hsbSpeed_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hsbSpeed.ValueChanged
        lblSpeed.Text = hsbSpeed.Value.ToString
        gblnSaved = False
    End Sub
    Private Sub hsbIntgThreshold_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles hsbIntgThreshold.ValueChanged
        lblIntgThreshold.Text = hsbIntgThreshold.Value.ToString
        gblnSaved = False
    End Sub
    ''' <summary>
    ''' Reads segment records from the device into an array, one element per record, until the
    ''' record after the END OF PROGRAM marker or record 999. It uses gbytEcho as its caller last
    ''' set it. If the port is closed during a retry, it returns the records read so far.
    ''' </summary>
    Public Function SegmentRead() As String()
        ' read all segments
        Dim strTxD As String
        Dim dblWait As Double
        Dim bytSegLo, bytSegHi As Byte
        Dim strResult, strSegmentIDNumber As String
        Dim strCRC As String = ""
        Dim blnEndOfProgram As Boolean
        ' The ID box holds hex text, so "1A" becomes the single character Chr(26) at the head of
        ' each frame.
        strSegmentIDNumber = Chr(Val("&H" & txtIDNumber.Text))
        ' enable receive to read the response
        blnEndOfProgram = False
        ' The array grows with ReDim Preserve as records arrive, so its length is the number of
        ' records stored.
        Dim strSegment(0) As String
        lblStatusSegment.Text = "<<Uploading segments. . .-> "
        lblStatusSegment.Refresh()
        gblnOkCRC = False
        gblnWaiting = True
        If srlPort.IsOpen = False Then
            srlPort.Open()
        End If
        With srlPort
            .DiscardInBuffer()
            .DiscardOutBuffer()
        End With
        ' Record addresses start at &H80 and step by 8 per record.
        Dim intTeach As Integer = &H80
        Dim intRecord As Integer
        For intRecord = 0 To 998
            lblStatusSegment.Text = "<<Uploading segments. . .-> " & intRecord.ToString("000")
            lblStatusSegment.Refresh()
            ReDim Preserve strSegment(intRecord)
            ' Pads the address to four hex digits and splits it into high and low bytes. Record 31
            ' is &H80 + 248 = &H178, which becomes "0178", giving a high byte of &H01 and a low
            ' byte of &H78.
            strResult = Hex(intTeach)
            strResult = strResult.PadLeft(4, "0")
            bytSegLo = Val("&H" & strResult.Substring(2, 2))
            bytSegHi = Val("&H" & strResult.Substring(0, 2))
            ' to create a response
            strResult = Chr(bytSegHi) & Chr(bytSegLo)
            ' Request frame: ID, &H03, the address high byte then low byte, and &H00 &H08,
            ' followed by the CRC. With its two CRC bytes this frame is 8 bytes long, which is the
            ' echo count btnSegmentRead_Click sets for RS232.
            strTxD = strSegmentIDNumber & Chr(&H3) & strResult & Chr(&H0) & Chr(&H8)
            CRC16(strTxD, strCRC)
            gblnOkCRC = False
            Do
                ' The reply data is read from character 4 after the echo, so three bytes come
                ' before the 16 data bytes; with two CRC bytes that makes 21, plus any echoed
                ' bytes.
                srlPort.ReceivedBytesThreshold = 21 + gbytEcho
                ' Sends the frame, spins until the output buffer is empty, pauses 0.1 s, then
                ' waits up to 0.5 s with DoEvents so other form events can run.
                srlPort.Write(strTxD & strCRC)
                ' allow transmission to finish
                Do
                Loop Until srlPort.BytesToWrite = 0
                dblWait = Microsoft.VisualBasic.Timer() + 0.1
                ' allow time for mico to respond
                Do
                Loop Until Microsoft.VisualBasic.Timer() > dblWait
                dblWait = Microsoft.VisualBasic.Timer() + 0.5
                Do
                    Application.DoEvents()
                    If gblnWaiting = False Then Exit Do
                Loop Until Microsoft.VisualBasic.Timer() > dblWait
                ' WaitOKCRC decides gblnOkCRC; a False result sends the same frame again.
                WaitOKCRC()
                ' A closed port ends the read. The tabs are re-enabled here because the caller
                ' disabled them.
                If srlPort.IsOpen = False Then
                    TabControl1.Enabled = True
                    Return strSegment
                End If
            Loop Until gblnOkCRC = True
            ' Keeps the 16 data characters of the reply and skips the echo and the three leading
            ' bytes.
            strSegment(intRecord) = Mid(gstrRxd, 4 + gbytEcho, 16)
            ' The flag is tested before it is set, so the record after the one carrying Chr(&HFF)
            ' is also fetched and stored. VerifyMemory reads the program version from that last
            ' element.
            If blnEndOfProgram = True Then Exit For
            If Mid(strSegment(intRecord), 2, 1) = Chr(&HFF) Then
                blnEndOfProgram = True
            End If
            intTeach += 8
        Next

        Return strSegment

    End Function

    Private Sub btnSegmentRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSegmentRead.Click
        Dim intIndex As Integer
        Dim strResponse As String = ""

        Try
            ' An RS232 link echoes the 8-byte read request, so 8 bytes are skipped before each
            ' reply.
            gbytEcho = &H0
            If mnuRS232.Checked = True Then gbytEcho = &H8
            For intIndex = 0 To 998
                ' Character 36 is the slot marker; any slot that is not empty triggers the
                ' overwrite prompt once.
                If lstProgram.Items(intIndex).ToString.Substring(36) <> Chr(&HEE) Then
                    If MessageBox.Show("Current segment listing will be overwritten. . . Continue?", "Upload segment listing", _
                                    MessageBoxButtons.YesNo, MessageBoxIcon.Information) = DialogResult.No Then Exit Sub
                    lstProgram.Items.Clear()
                    frmVerify.lstVerify.Items.Clear()
                    lstSegmentDiag.Items.Clear()
                    ' Refills the cleared listing with numbered empty lines and selects a No-Op
                    ' codeline to start editing from.
                    ListLineNos()
                    gstrCodeline = "No-Op:" & Space(25) & ":" & Chr(&H80)
                    gpbNoOp.Visible = True
                    lstProgram.SelectedIndex = 0
                    lstSegmentDiag.SelectedIndex = 0
                    Exit For
                End If
            Next intIndex
            ' The tabs stay disabled while TuningRead, SegmentRead and SegmentUpload run.
            TabControl1.Enabled = False
            TuningRead()

            gstrSegment = SegmentRead()
            ' SegmentUpload runs with blnVerify False here, while VerifyMemory runs it with
            ' blnVerify True.
            blnVerify = False
            SegmentUpload()
            TabControl1.Enabled = True
            lstProgram.SelectedIndex = 0
            lblSelSegment.Text = ""

            lblStatusSegment.Text = "<<Upload successsful."
            gblnSaved = False
        Catch Ex As Exception
            MainError()
            TabControl1.Enabled = True

            If srlPort.IsOpen = True Then
                srlPort.Close()
            End If
        End Try

    End Sub
    ''' <summary>
    ''' Reads device memory, compares it segment by segment with the program listing, and fills
    ''' frmVerify with both lists, the mismatches and the two program versions. The form is shown
    ''' only on a mismatch or an exception.
    ''' </summary>
    Public Sub VerifyMemory()
        Dim blnOkay As Boolean = True
        Dim bytLo, bytHi As Byte
        Dim strResponse, strSeg, strRx As String
        Dim strData() As String

        Dim blnErrorStatus As Boolean
        Dim intTemp As Integer
        Dim intIndex As Integer
        Dim sngVersion, sngFWver As Single
        strSeg = ""
        strRx = ""
        blnErrorStatus = False

        Try
            frmVerify.Close()
            frmVerify.lstVerify.Items.Clear()
            frmVerify.lstSegmentProgram.Items.Clear()
            ' Only the verify list was emptied, so only it is numbered again; ListLineNos would
            ' append a second 999 lines to the program listing.
            For intIndex = 1 To 999
                frmVerify.lstVerify.Items.Add(intIndex.ToString("000:") & Space(31) & ":" & Chr(238))
            Next
            frmVerify.txtVerifyError.Text = ""
            ' strData and gstrSegment are the same array until SegmentDownload runs, so mismatches
            ' can only appear if that call gives gstrSegment new contents.
            strData = SegmentRead()
            gstrSegment = strData
            blnVerify = True
            SegmentUpload()
            SegmentDownload(intTemp)
            For intIndex = 0 To lstProgram.Items.Count - 1
                frmVerify.lstSegmentProgram.Items.Add(lstProgram.Items(intIndex).ToString())
            Next
            ' Stops one short of the last element, which is the trailing record read after END OF
            ' PROGRAM and is compared below as a version.
            For intIndex = 0 To strData.Length - 2
                lblStatusSegment.Text = "Verifying Segment: " & intIndex.ToString("000")
                lblStatusSegment.Refresh()
                ' The rows are colored by the same index before the version lines are inserted at
                ' row 0, so list rows and segment indexes still line up here.
                If strData(intIndex) <> gstrSegment(intIndex) Then
                    blnOkay = False
                    strRx = f_SegmentUpload(strData(intIndex))
                    strSeg = strSeg & (intIndex + 1).ToString("000") & ":" _
                        & "   MEMORY: " & strRx.Substring(0, 28) & " "
                    strRx = f_SegmentUpload(gstrSegment(intIndex))
                    strSeg = strSeg & "     SEGMENT: " & strRx.Substring(0, 28) & Environment.NewLine
                    frmVerify.lstVerify.Items(intIndex).BackColor = Color.LightBlue
                    frmVerify.lstSegmentProgram.Items(intIndex).BackColor = Color.LightBlue
                End If
            Next
            '
            strRx = "0.0"
            ' A second character of Chr(&HEF) marks a version record; its third and fourth
            ' characters are the whole and hundredths parts.
            If Mid(gstrSegment(gstrSegment.Length - 1), 2, 1) = Chr(&HEF) Then
                strResponse = gstrSegment(gstrSegment.Length - 1).Substring(2, 2)
                bytHi = Asc(strResponse.Substring(0, 1))
                bytLo = Asc(strResponse.Substring(1, 1))
                ' For example, a high byte of 2 and a low byte of 10 give 2 + 10 / 100 = 2.1,
                ' shown as "2.1". Without the marker the text stays "0.0".
                sngVersion = bytLo / 100
                sngVersion = sngVersion + bytHi
                strRx = sngVersion.ToString("0.0")
            End If
            frmVerify.lstSegmentProgram.Items.Insert(0, "Program Version: " & strRx)
            '
            sngFWver = 0.0
            ' Same decoding for the version read from the device; without the marker it stays 0.0.
            If Mid(strData(strData.Length - 1), 2, 1) = Chr(&HEF) Then
                strResponse = strData(strData.Length - 1).Substring(2, 2)
                bytHi = Asc(strResponse.Substring(0, 1))
                bytLo = Asc(strResponse.Substring(1, 1))
                sngVersion = bytLo / 100
                sngVersion = sngVersion + bytHi
                sngFWver = sngVersion
            End If
            frmVerify.lstVerify.Items.Insert(0, "Program Version: " & sngFWver.ToString("0.0"))
            ' The versions are compared as one-decimal text, so values that round to the same text
            ' count as equal. A mismatch colors the newly inserted row 0 in both lists.
            If strRx <> sngFWver.ToString("0.0") Then
                blnOkay = False
                strSeg = strSeg & "000 Program Version: " & strRx & " Segment Version: " & sngFWver.ToString("0.0")
                frmVerify.lstVerify.Items(0).BackColor = Color.LightBlue
                frmVerify.lstSegmentProgram.Items(0).BackColor = Color.LightBlue
            End If

        Catch Ex As Exception
            blnErrorStatus = True
            blnOkay = False
        Finally
            ' An exception also sets blnOkay to False, so it shows the verify form with whatever
            ' mismatch text was collected; the port is closed either way.
            If blnOkay = False Then
                lblStatusSegment.Text = "Verify Unsuccessful"
                frmVerify.txtVerifyError.Text = strSeg
                frmVerify.Show()
            Else
                lblStatusSegment.Text = "Verify Successful--  Memory matches Segment Program list"
            End If
            If srlPort.IsOpen = True Then
                srlPort.Close()
            End If
        End Try
    End Sub
    Private Sub btnVerify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVerify.Click
        VerifyMemory()
    End Sub
    Private Sub btnSegmentSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSegmentSend.Click
        ' download all segments
        Dim bytTxD(4) As Byte
        Dim dblWait As Double
        Dim strCRC As String = ""
        Dim intRecord, intRecNo As Integer
        Dim strSegmentIDNumber As String
        Dim strResult, strTxD, strText As String
        strSegmentIDNumber = Chr(Val("&H" & txtIDNumber.Text))
        strText = ">>Downloading segments. . .> "

        Try
            gbytEcho = &H0
            ' Searches the 999 slots for the END OF PROGRAM marker. The exit at 999 keeps the
            ' index off the nonexistent item 999 and leaves 999 as the "not found" value.
            For intRecord = 0 To 999
                If intRecord = 999 Then Exit For
                If lstProgram.Items(intRecord).ToString.Substring(36) = Chr(&HFF) Then
                    Exit For
                End If
            Next
            If intRecord = 999 Then
                MessageBox.Show("'END OF PROGRAM' required.", "Send segments", _
                           MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            TabControl1.Enabled = False

            lblStatusSegment.Text = strText
            lblStatusSegment.Refresh()
            gblnOkCRC = False
            gblnWaiting = True
            ' SegmentDownload fills intRecNo, the last record index that the loop below sends.
            SegmentDownload(intRecNo)
            If srlPort.IsOpen = False Then
                srlPort.Open()
            End If
            With srlPort
                .DiscardInBuffer()
                .DiscardOutBuffer()
            End With

            ' Uses the same address scheme as SegmentRead: &H80, then &H88, and so on.
            Dim intTeach As Integer = &H80
            For intRecord = 0 To intRecNo
                lblStatusSegment.Text = strText & intRecord.ToString("000")
                lblStatusSegment.Refresh()
                strResult = Hex(intTeach)
                strResult = strResult.PadLeft(4, "0")
                bytTxD(1) = Val("&H" & strResult.Substring(2, 2))
                bytTxD(2) = Val("&H" & strResult.Substring(0, 2))
                strResult = Chr(bytTxD(2)) & Chr(bytTxD(1))
                ' Write frame: ID, &H10, the address high and low bytes, &H00 &H08, a byte count
                ' of &H10, then the segment data.
                strTxD = strSegmentIDNumber & Chr(&H10) & _
                    strResult & Chr(&H0) & Chr(&H8) & Chr(&H10) & gstrSegment(intRecord)
                ' On RS232 the whole frame plus its two CRC bytes comes back as an echo; a
                ' 16-character segment gives 23 + 2 = 25.
                If mnuRS232.Checked = True Then gbytEcho = CByte(strTxD.Length + 2)
                CRC16(strTxD, strCRC)
                gblnOkCRC = False
                Do
                    ' The reply itself is 8 bytes, so the threshold is 8 plus the echo, for
                    ' example 33 on RS232.
                    srlPort.ReceivedBytesThreshold = 8 + gbytEcho
                    srlPort.Write(strTxD & strCRC)
                    ' allow time for mico to respond
                    dblWait = Microsoft.VisualBasic.Timer() + 0.5
                    Do
                        Application.DoEvents()
                        If gblnWaiting = False Then Exit Do
                    Loop Until Microsoft.VisualBasic.Timer() > dblWait
                    WaitOKCRC()
                    If srlPort.IsOpen = False Then
                        TabControl1.Enabled = True
                        Exit Sub
                    End If
                Loop Until gblnOkCRC = True
                ' Re-armed for each record, so the next wait is not cut short by the previous
                ' reply.
                gblnWaiting = True
                intTeach = intTeach + 8
            Next

            If srlPort.IsOpen = True Then
                srlPort.Close()
            End If
            ' After a full send, the diagnostic list mirrors the listing that was sent.
            For intRecord = 0 To 998
                lstSegmentDiag.Items(intRecord) = lstProgram.Items(intRecord)
            Next intRecord
            TabControl1.Enabled = True
            lblStatusSegment.Text = ">>Download successful. . ."

        Catch Ex As Exception
            MainError()
            TabControl1.Enabled = True
        End Try

    End Sub

    ''' <summary>
    ''' Both read buttons run the same TuningRead, with the tabs disabled until it returns.
    ''' </summary>
    Private Sub btnTuneRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTuneRead.Click, btnIORead.Click
        TabControl1.Enabled = False
        TuningRead()
        TabControl1.Enabled = True
    End Sub
    ' Both send buttons download the tuning and I/O values together.
    Private Sub btnTuneSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTuneSend.Click, btnIOSend.Click
        TuningSend(False)
    End Sub
    ''' <summary>
    ''' Puts the built codeline at the selected slot and moves the lines below it down one, up to
    ''' the first empty slot.
    ''' </summary>
    Private Sub btnInsert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInsert.Click
        Dim intIndex, intEndOfProgram As Integer
        Dim strPreserved As String
        If lstProgram.SelectedIndex = -1 Then
            MessageBox.Show("No insertion point selected.", "Insert segment", _
                           MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        MakeSegment()
        ' A codeline shorter than 33 characters cannot fill the body, colon and marker that follow
        ' the "NNN:" prefix.
        If Len(gstrCodeline) < 33 Then
            intIndex = gstrCodeline.Length
            MessageBox.Show("Incomplete line segment.", "Insert segment", _
                          MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        intIndex = lstProgram.SelectedIndex
        ' If the loop finds no empty slot, it finishes with the counter at 999, which is the
        ' full-list case tested next.
        For intEndOfProgram = intIndex To 998
            If lstProgram.Items(intEndOfProgram).ToString.Substring(36) = Chr(&HEE) Then
                Exit For
            End If
        Next
        If intEndOfProgram = 999 Then
            MessageBox.Show("Cannot insert, segment list is full.", "Insert segment", _
                  MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' An empty selected slot carries an empty body down in place of a line.
        If lstProgram.Items(intIndex).ToString.Substring(36) <> Chr(&HEE) Then
            strPreserved = lstProgram.Items(intIndex).ToString.Substring(4, 33)
        Else
            strPreserved = Space(31) & ":" & Chr(&HEE)
        End If
        lstProgram.Items(intIndex) = lstProgram.Items(intIndex).ToString.Substring(0, 4) & gstrCodeline
        ' Ripple: for example, with slots 5 to 7 full and slot 8 empty, inserting at 5 moves the
        ' old 5 to 6, the old 6 to 7 and the old 7 to 8.
        Do
            intIndex += 1
            If lstProgram.Items(intIndex).ToString.Substring(36) = Chr(&HEE) Then
                lstProgram.Items(intIndex) = lstProgram.Items(intIndex).ToString.Substring(0, 4) & strPreserved
                Exit Do
            End If
            ' Swaps the carried body with this slot's body so the displaced line moves on to the
            ' next slot.
            Dim strNow As String = strPreserved
            strPreserved = lstProgram.Items(intIndex).ToString.Substring(4, 33)
            lstProgram.Items(intIndex) = lstProgram.Items(intIndex).ToString.Substring(0, 4) & strNow
        Loop
        gblnSaved = False
    End Sub
    Private Sub btnReplace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReplace.Click
        Dim intIndex As Integer
        If lstProgram.SelectedIndex = -1 Then
            MessageBox.Show("Nothing selected to replace.", "Replace segment", _
                           MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        MakeSegment()
        If Len(gstrCodeline) < 33 Then
            intIndex = gstrCodeline.Length
            MessageBox.Show("Incomplete line segment.", "Replace segment", _
                          MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        intIndex = lstProgram.SelectedIndex
        ' Keeps the four-character "NNN:" number and replaces the rest of the line.
        lstProgram.Items(intIndex) = lstProgram.Items(intIndex).ToString.Substring(0, 4) & gstrCodeline
        gblnSaved = False
    End Sub
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Dim intIndex As Integer
        MakeSegment()
        If Len(gstrCodeline) < 33 Then
            MessageBox.Show("Incomplete line segment.", "Add segment", _
                          MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' The first empty slot from the highlighted segment on takes the new line.
        For intIndex = Math.Max(lstProgram.SelectedIndex, 0) To 998
            If lstProgram.Items(intIndex).ToString.Substring(36) = Chr(&HEE) Then
                lstProgram.Items(intIndex) = lstProgram.Items(intIndex).ToString.Substring(0, 4) & gstrCodeline
                gblnSaved = False
                Exit Sub
            End If
        Next
        MessageBox.Show("Cannot insert, segment list is full.", "Add segment", _
              MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim intIndex As Integer
        If lstProgram.SelectedIndex = -1 Then
            MessageBox.Show("Nothing selected to delete.", "Delete segment", _
                           MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' The lines after it move up one, up to the next empty slot, and the freed slot is emptied.
        intIndex = lstProgram.SelectedIndex
        ' Stops at 998 so intIndex + 1 never passes the last slot. For example, deleting 3 with 4
        ' and 5 full and 6 empty copies 4 to 3 and 5 to 4, then empties 5.
        Do While intIndex < 998
            If lstProgram.Items(intIndex + 1).ToString.Substring(36) = Chr(&HEE) Then Exit Do
            lstProgram.Items(intIndex) = lstProgram.Items(intIndex).ToString.Substring(0, 4) & lstProgram.Items(intIndex + 1).ToString.Substring(4, 33)
            intIndex += 1
        Loop
        ' The slot reached last, whether the selected slot or the last one moved up, gets the
        ' empty body and marker.
        lstProgram.Items(intIndex) = lstProgram.Items(intIndex).ToString.Substring(0, 4) & Space(31) & ":" & Chr(&HEE)
        gblnSaved = False
    End Sub
    Private Sub btnDeleteAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteAll.Click
        Dim intIndex As Integer
        If MessageBox.Show("Current segment listing will be deleted. . . Continue?", "Delete all segments", _
                        MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.No Then Exit Sub
        ' Empties every body but keeps each line's number.
        For intIndex = 0 To 998
            lstProgram.Items(intIndex) = lstProgram.Items(intIndex).ToString.Substring(0, 4) & Space(31) & ":" & Chr(&HEE)
        Next
        lstProgram.SelectedIndex = 0
        lblSelSegment.Text = "001"
        gblnSaved = False
    End Sub
    ' Shows the frame of the chosen command and starts its codeline.
    Private Sub lstCommand_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstCommand.SelectedIndexChanged
        Dim gpbFrame As GroupBox
        Dim intCode As Integer = -1
        ' The codes LoadCommands indexes; unused entries of gbytCommandIndex stay 0.
        For Each intCommand As Integer In New Integer() {1, 2, 3, 4, 5, 12, 13, 14, 15, 16, 17, 18, 19, 20, 21, 22, 23, 24, 25, 26, 27, 28, 29, 30, _
                                                         31, 33, 34, 35, 36, 37, 38, 39, 40, 41, 42, 43, 44, 45, 46, 47, 48, 49, 50, 128, 255}
            ' Finds the command code whose stored list index matches the selection; if several
            ' codes share that index, the one later in the array wins.
            If gbytCommandIndex(intCommand) = lstCommand.SelectedIndex Then intCode = intCommand
        Next
        If intCode = -1 Then Exit Sub
        HideFrames()
        MiscResets()
        Select Case intCode
            ' Index-move commands share one frame; the sequence and direction controls apply only
            ' to codes 1 to 3.
            Case 1 To 3, 14, 31
                gpbFrame = gpbIndexMove
                gpbSequence.Visible = intCode <= 3
                optMovePlus.Visible = intCode <= 3
                optMoveMinus.Visible = intCode <= 3
            Case 12
                gpbFrame = gpbCallSub
            Case 13, 18
                gpbFrame = gpbDoLoop
            Case 4, 5
                gpbFrame = gpbOutputs
            Case 15, 24, 25
                gpbFrame = gpbTimeDelay
            Case 16, 17, 23, 35, 40
                gpbFrame = gpbInputs
            Case 30, 33, 34
                gpbFrame = gpbMaster
            Case 41 To 44
                gpbFrame = gpbSetCommand
                ' The gain send button appears only for codes 42 to 44, and codes 49 shows the
                ' accel and decel group in place of the stop mode group.
                btnSendSegGain.Visible = intCode >= 42
            Case 45, 47, 49
                gpbFrame = gpbSetCtrlMode
                gpbStopMode.Visible = intCode <> 49
                gpbSegAcDc.Visible = intCode = 49
            Case 50
                gpbFrame = gpbBatch
            Case 128
                gpbFrame = gpbNoOp
            Case Else
                gpbFrame = gpbCommandOnly
        End Select
        gpbFrame.Text = lstCommand.Text
        gpbFrame.Visible = True
        ' MakeSegment builds on the code's last two characters; command-only codes keep the
        ' whole line as the listing spells it.
        Select Case intCode
            Case 255
                gstrCodeline = "END OF PROGRAM:" & Space(16) & ":" & Chr(255)
            ' These codes take their whole listing text from f_SegmentUpload applied to a zero
            ' byte followed by the code.
            Case 19 To 22, 26 To 29, 36 To 39, 46, 48, 128
                gstrCodeline = f_SegmentUpload(Chr(0) & Chr(intCode))
            Case Else
                gstrCodeline = ":" & Chr(intCode)
        End Select
    End Sub
    Private Sub btnGoTo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGoTo.Click
        Dim intIndex As Integer
        If txtGoToSegment.Text = "" Then Exit Sub
        intIndex = Val(txtGoToSegment.Text)
        ' The listing has 999 items, so 1 to 999 select indexes 0 to 998. An entry of 0 passes the
        ' check and sets SelectedIndex to -1, which clears the selection.
        If intIndex < 0 Or intIndex > lstProgram.Items.Count Then Exit Sub
        lstProgram.SelectedIndex = intIndex - 1
        txtGoToSegment.Text = ""
        lblSelSegment.Text = intIndex.ToString("000")
    End Sub
    Private Sub lstProgram_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstProgram.Click
        Dim intIndex As Integer
        ' Shows the 1-based slot number; with nothing selected, -1 + 1 gives "000".
        intIndex = lstProgram.SelectedIndex + 1
        lblSelSegment.Text = intIndex.ToString("000")
    End Sub
End Class
