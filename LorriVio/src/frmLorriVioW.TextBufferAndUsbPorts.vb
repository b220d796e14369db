' Handles the main form's text-buffer, printing, serial-port and USB hot-plug work. Received
' chunks go through HandleHighSpeedTransfer, which either holds them in gStringbuilder or flushes
' them, as text or hex, through TextBoxAppend into RichTextBox1. ChangeTextSizeTextBox then trims
' the oldest text once gTextBoxLen passes gTextBoxMaxBuffer. TimerHealthCheck_Tick uses the count
' gathered in gHealthyCount since the last tick to switch accumulation on or off, flushes
' leftovers and reads the port when no events arrived. Port enumeration, reads and CloseSerialPort
' coordinate through the ClosingPort and PortListening flags, and WndProc reacts when the selected
' USB serial port is plugged in or unplugged.
Imports System.Windows.Forms
Imports System.IO
Imports System.IO.Ports
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic

Partial Public Class frmLorriVioW
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Acts only on a non-empty selection; gTextBoxLen is not adjusted here, so the buffer gauge
    ''' catches up when TimerHealthCheck_Tick resyncs it from TextLength while accumulation is off.
    ''' </summary>
    Private Sub Cut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cut.Click
        If RichTextBox1.SelectedText <> "" Then RichTextBox1.Cut()
    End Sub

    ''' <summary>
    ''' After pasting, gTextBoxLen is resynced to the box's real length so the gauge and the
    ''' trimming in ChangeTextSizeTextBox count the pasted text.
    ''' </summary>
    Private Sub Paste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Paste.Click
        If My.Computer.Clipboard.ContainsText = True Then
            RichTextBox1.Paste()
            gTextBoxLen = RichTextBox1.TextLength
        End If
    End Sub

    Private Sub Copy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Copy.Click
        If RichTextBox1.SelectedText <> "" Then RichTextBox1.Copy()
    End Sub

    Private Sub Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Delete.Click
        ' Deleting replaces the selection with an empty string, so the clipboard is left
        ' untouched.
        If RichTextBox1.SelectedText <> "" Then RichTextBox1.SelectedText = ""
    End Sub

    ''' <summary>
    ''' Maps the combo text to a Handshake value, where "Hardware" means RTS/CTS; any other text
    ''' leaves the current handshake unchanged.
    ''' </summary>
    Private Sub FlowControl_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FlowControl.SelectionChangeCommitted
        If FlowControl.Text = "None" Then
            SerialPort1.Handshake = Handshake.None
        ElseIf FlowControl.Text = "Xon/Xoff" Then
            SerialPort1.Handshake = Handshake.XOnXOff
        ElseIf FlowControl.Text = "Hardware" Then
            SerialPort1.Handshake = Handshake.RequestToSend
        End If
    End Sub

    ''' <summary>
    ''' Resets print state before the first page: checkPrint holds the character index where the
    ''' next page starts, so a selection starts printing at SelectionStart and otherwise at 0.
    ''' </summary>
    Private Sub PrintDocument1_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint
        checkPrint = 0
        Length = 0
        If RichTextBox1.SelectedText <> "" Then
            checkPrint = RichTextBox1.SelectionStart
        End If
    End Sub


    ''' <summary>
    ''' Each page prints from checkPrint up to the end of the selection, or of all text, and the
    ''' value returned by RichTextBox1.Print becomes the next page's start.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        If RichTextBox1.SelectedText <> "" Then
            checkPrint = RichTextBox1.Print(checkPrint, RichTextBox1.SelectionStart + RichTextBox1.SelectedText.Length, e)
            Length = RichTextBox1.SelectionStart + RichTextBox1.SelectedText.Length
        Else
            checkPrint = RichTextBox1.Print(checkPrint, RichTextBox1.TextLength, e)
            Length = RichTextBox1.TextLength
        End If

        ' Pages continue while the returned index is below Length; for example, with 5000
        ' characters and 3200 returned after page one, HasMorePages is True and page two starts at
        ' 3200.
        If checkPrint < Length Then
            e.HasMorePages = True
        Else
            e.HasMorePages = False
        End If
    End Sub

    Private Sub btnPageSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PageSetupToolStripMenuItem.Click
        PageSetupDialog1.ShowDialog()
    End Sub
    ''' <summary>
    ''' Printing runs only when the print dialog is confirmed; BeginPrint and PrintPage then drive
    ''' the pages.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintToolStripMenuItem.Click
        If PrintDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            PrintDocument1.Print()
        End If
    End Sub
    Private Sub btnPrintPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PagePreviewToolStripMenuItem.Click
        PrintPreviewDialog1.ShowDialog()
    End Sub


    ''' <summary>
    ''' Timer1 is switched off before the graph form is shown and is not re-enabled here; a
    ''' minimized graph window is restored so it becomes visible.
    ''' </summary>
    Private Sub mnuContourGraph_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuContourGraph.Click
        Timer1.Enabled = False
        frmMagGraph.Show()
        frmMagGraph.BringToFront()
        frmMagGraph.Activate()
        If (frmMagGraph.WindowState = FormWindowState.Minimized) Then
            frmMagGraph.WindowState = FormWindowState.Normal
        End If
    End Sub


    ''' <summary>
    ''' Opens a help PDF from the help folder under the application directory through the shell; any
    ''' failure shows a message naming the directory that was searched.
    ''' </summary>
    Private Sub mnuDeclaination_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDeclaination.Click

        Try      ' Will only open if Acrobat Reader is installed and in proper directory
            System.Diagnostics.Process.Start(My.Application.Info.DirectoryPath + "\help\WMM2010_D_MERC.pdf")
        Catch ex As Exception
            MsgBox("Failed to find file or Acrobat Reader is Needed." + vbCr + My.Application.Info.DirectoryPath)
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as mnuDeclaination_Click, opening a different map file.
    ''' </summary>
    Private Sub mnuTotalIntensity_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTotalIntensity.Click
        Try
            System.Diagnostics.Process.Start(My.Application.Info.DirectoryPath + "\help\WMM2010_F_MERC.pdf")
        Catch ex As Exception
            MsgBox("Failed to find file or Acrobat Reader is Needed." + vbCr + My.Application.Info.DirectoryPath)
        End Try
    End Sub

    Private Sub mnuHorizonalIntensity_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHorizonalIntensity.Click
        Try
            System.Diagnostics.Process.Start(My.Application.Info.DirectoryPath + "\help\WMM2010_H_MERC.pdf")
        Catch ex As Exception
            MsgBox("Failed to find file or Acrobat Reader is Needed." + vbCr + My.Application.Info.DirectoryPath)
        End Try
    End Sub

    Private Sub mnuInclinationIntensity_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuInclinationIntensity.Click
        Try
            System.Diagnostics.Process.Start(My.Application.Info.DirectoryPath + "\help\WMM2010_I_MERC.pdf")
        Catch ex As Exception
            MsgBox("Failed to find file or Acrobat Reader is Needed." + vbCr + My.Application.Info.DirectoryPath)
        End Try
    End Sub

    Private Sub mnuVerticalIntensity_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuVerticalIntensity.Click
        Try
            System.Diagnostics.Process.Start(My.Application.Info.DirectoryPath + "\help\WMM2010_Z_MERC.pdf")
        Catch ex As Exception
            MsgBox("Failed to find file or Acrobat Reader is Needed." + vbCr + My.Application.Info.DirectoryPath)
        End Try
    End Sub

    Private Sub RealTimeGraphToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RealTimeGraphToolStripMenuItem.Click

    End Sub

    ''' <summary>
    ''' Any error while showing frmInterpolate is reported with its message instead of propagating.
    ''' </summary>
    Private Sub mnuInterpolation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuInterpolation.Click
        Try
            frmInterpolate.Show()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub StackGraphToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StackGraphToolStripMenuItem.Click
        frmStack.Show()
    End Sub
    Private Sub SendPeriodlyToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SendPeriodlyToolStripMenuItem.Click
        frmSend.Show()
    End Sub
    Private Sub GPSCorrectionToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GPSCorrectionToolStripMenuItem.Click
        frmGPScorrect.Show()
    End Sub
    ''' <summary>
    ''' Toggles between text and hex display; ShowMode is read by HandleHighSpeedTransfer on the
    ''' next flush, so text already shown keeps its format.
    ''' </summary>
    Private Sub HexModeToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles HexModeToolStripMenuItem.Click
        If (HexModeToolStripMenuItem.Checked = True) Then
            HexModeToolStripMenuItem.Checked = False
            ToolStripStatusLabelCaptureMode.Text = "Capture Mode: Text"
            ShowMode = TEXTMODE
        ElseIf (HexModeToolStripMenuItem.Checked = False) Then
            HexModeToolStripMenuItem.Checked = True
            ToolStripStatusLabelCaptureMode.Text = "Capture Mode: Binary"
            ShowMode = HEXMODE
        End If
    End Sub

    ''' <summary>
    ''' Requires an open port. The port is closed and Timer1 stopped while frmUTM runs modally; the
    ''' modal call blocks until that form closes, then the port is reopened under its current
    ''' PortName only if it is still closed, and Timer1 restarts.
    ''' </summary>
    Private Sub UTMTableUpgradeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UTMTableUpgradeToolStripMenuItem.Click
        If (SerialPort1.IsOpen = False) Then
            MsgBox("No serial port currently open. " & vbNewLine & "Before proceeding with software upgrade you must set LorriVioW to an active serial port.")
        Else
            CloseSerialPort()
            Timer1.Enabled = False
            Microsoft.VisualBasic.Compatibility.VB6.Support.ShowForm(frmUTM, Microsoft.VisualBasic.Compatibility.VB6.FormShowConstants.Modal, Me)
            If (SerialPort1.IsOpen = False) Then SerialPort1.Open()
            Timer1.Enabled = True
        End If
    End Sub

    Private Sub ReceivingBufferToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ReceivingBufferToolStripMenuItem.Click
        Try

            Dim tempString As String
            ' The prompt shows the current size in MB with three decimals; a cancelled or
            ' non-numeric entry leaves the setting unchanged.
            tempString = InputBox("Please input Textbox maximum buffer size in MB:", "Textbox buffer setting", FormatNumber(gTextBoxMaxBuffer / (1024 * 1024), 3))
            If tempString <> "" And (IsNumeric(tempString)) Then
                Dim tempMaxBuffer As Long
                ' Converts MB to bytes; for example 2.5 gives Floor(2.5 * 1048576) = 2621440.
                tempMaxBuffer = Math.Floor(Val(tempString) * 1024 * 1024)
                If (tempMaxBuffer < 1048) Then
                    MsgBox("Textbox buffer setting is too small.The range is from 0.1MB-80MB. New value is not set.")
                ElseIf (tempMaxBuffer > 200 * 1024 * 1024) Then
                    MsgBox("Textbox buffer setting is too big. The range is from 0.1MB-80MB. New value is not set.")
                Else
                    ' An accepted value is also stored in MB in
                    ' DataFormat.Product_Default_TextMaxBuff, and the gauge is redrawn against the
                    ' new maximum.
                    gTextBoxMaxBuffer = tempMaxBuffer
                    DataFormat.Product_Default_TextMaxBuff = gTextBoxMaxBuffer / (1024 * 1024)
                    Call setProgressBarByRichText()
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Status panels are dispatched by index: 0 received count, 1 buffer size, 2 lock, 3 text
    ''' capture, 4 capture file, 5 word wrap; reordering the strip items changes which action fires.
    ''' </summary>
    Private Sub StatusStripMain_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles StatusStripMain.ItemClicked
        If e.ClickedItem.Equals(Me.StatusStripMain.Items(0)) Then 'Clear Received data computation
            ' Resets the received counter and clears blO_Flow, then shows the zero immediately.
            RCVD = 0
            blO_Flow = False
            e.ClickedItem.Text = "Rcvd: " & RCVD
        ElseIf e.ClickedItem.Equals(Me.StatusStripMain.Items(3)) Then 'Text Capture pause/resume
            If (mnuText.Enabled = True) Then
                Me.mnuText_Click(mnuText, New System.EventArgs())
            End If
        ElseIf e.ClickedItem.Equals(Me.StatusStripMain.Items(2)) Then 'LockBox( disable screen change)
            If (mnuLocked.Enabled = True) Then
                mnuLocked_Click(mnuLocked, New System.EventArgs())
            End If
        ElseIf e.ClickedItem.Equals(Me.StatusStripMain.Items(4)) Then
            ' The capture-file panel reacts only while Capture_Renamed is 1.
            If (Capture_Renamed = 1) Then
                mnuCapTXT_Click(mnuCapTXT, New System.EventArgs())
            End If
        ElseIf e.ClickedItem.Equals(Me.StatusStripMain.Items(5)) Then 'Wordwrap mode of Textbox
            WordWrapToolStripMenuItem_Click(WordWrapToolStripMenuItem, New System.EventArgs())

        ElseIf e.ClickedItem.Equals(StatusStripMain.Items(1)) Then 'Modify the text buffer size
            ReceivingBufferToolStripMenuItem_Click(ReceivingBufferToolStripMenuItem, New System.EventArgs())
        End If
        ' Focus goes back to the text box after any panel click.
        RichTextBox1.Focus()
    End Sub

    Private Sub setProgressBarByRichText()
        Try
            Dim tempValue As Integer
            ' The gauge is the filled share of the buffer scaled to iProgressBarLen; for example
            ' 100 * 524288 / 1048576 = 50, clamped to the bar's Maximum, and any exception leaves
            ' the bar unchanged.
            tempValue = iProgressBarLen * gTextBoxLen / gTextBoxMaxBuffer
            ToolStripProgressBarBuffer.Value = IIf(tempValue < ToolStripProgressBarBuffer.Maximum, tempValue, ToolStripProgressBarBuffer.Maximum)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Public entry point for appending data; exceptions from the append are swallowed.
    ''' </summary>
    Public Sub UpdateRichTextBoxByData(ByVal strData As String)
        Try
            Call TextBoxAppend(strData)
        Catch ex As Exception

        End Try

    End Sub

    Public Sub ChangeTextSizeTextBox(ByRef TextBoxObj As RichTextBox, ByVal strAdd As String)
        Try
            ' Off the UI thread, the call re-enters itself on the UI thread through the
            ' ChangeSizeRichTextBox delegate, and Invoke waits for it to finish.
            If TextBoxObj.InvokeRequired Then
                TextBoxObj.Invoke(ChangeSizeRichTextBox, TextBoxObj, strAdd)
            Else
                Try
                    Dim iSize As Integer = strAdd.Length
                    gTextBoxLen += iSize
                    Dim iShortSize As Integer
                    ' The trim step is 5% of the maximum; with 1048576 bytes, 52428.8 rounds to
                    ' 52429 on conversion to Integer.
                    iShortSize = gTextBoxMaxBuffer * 0.05 ' move back 5% of max

                    ' Only one step is removed per call, so a single append larger than the step
                    ' can leave gTextBoxLen above the maximum until later calls. If the box holds
                    ' fewer characters than the step, Remove throws, and the inner Catch keeps the
                    ' added length.
                    If gTextBoxLen > gTextBoxMaxBuffer Then
                        TextBoxObj.Text = TextBoxObj.Text.Remove(0, iShortSize)
                        ' Trimmed characters are tallied in iDropData.
                        iDropData += iShortSize
                        gTextBoxLen -= iShortSize
                    End If

                Catch ex As Exception
                End Try
            End If
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' The text goes to ScrollFixForTextBox first; the length bookkeeping and trimming in
    ''' ChangeTextSizeTextBox follow.
    ''' </summary>
    Private Sub TextBoxAppend(ByVal strTotal As String)
        ScrollFixForTextBox(RichTextBox1, strTotal)
        ChangeTextSizeTextBox(RichTextBox1, strTotal)
    End Sub
    Private Sub HandleHighSpeedTransfer(ByVal strAdd As String, Optional bSerialOperate As Boolean = True)
        Try
            'Accumulation to StringBuilder object
            gAccumulateCount += 1
            ' Each call counts one chunk. While accumulating, chunks are buffered until
            ' gMaxHealthyCount is reached; otherwise the buffered text plus strAdd is flushed at
            ' once. Scount keeps the number of chunks in this flush.
            If gAccumulateStat = False Or (gAccumulateStat = True And gAccumulateCount >= gMaxHealthyCount) Then
                Dim strTotal As String = gStringbuilder.ToString + strAdd
                gStringbuilder.Length = 0
                Dim Scount As Integer
                Scount = gAccumulateCount
                gAccumulateCount = 0

                Try
                    UpdateStatusReceived()

                    '.............. update serial data into textbox
                    If TextON Then
                        If (ShowMode = HEXMODE) Then
                            Dim encoding_data As Integer = 0
                            ' In hex mode the text is re-encoded through enc, and BitConverter
                            ' output such as "41-42" becomes "41 42 ", with a trailing space so
                            ' consecutive flushes stay separated.
                            Dim tmp_data() As Byte = New Byte(strTotal.Length) {}
                            encoding_data = enc.GetBytes(strTotal, 0, strTotal.Length, tmp_data, 0)
                            Dim tmp_string As String = System.BitConverter.ToString(tmp_data, 0, encoding_data).Replace("-", " ") & " "
                            TextBoxAppend(tmp_string)

                        Else
                            TextBoxAppend(strTotal)
                        End If
                    End If
                    If gAccumulateStat Then
                        ' Tunes the receive threshold only while the port still fires per byte and
                        ' this flush carried more than twice Product_Default_BulkThreshold chunks.
                        If SerialPort1.ReceivedBytesThreshold = 1 And Scount > 2 * Product_Default_BulkThreshold Then
                            Dim lines() As String = strTotal.Split(vbLf)

                            Dim bAllAvailable As Boolean = True
                            Dim iSample As Integer = 0
                            If lines.Length > 4 Then
                                iSample = lines(1).Trim.Length
                                For i = 2 To lines.Length - 2
                                    If iSample <> lines(i).Trim.Length Then
                                        bAllAvailable = False
                                    End If
                                Next
                            Else
                                bAllAvailable = False
                            End If

                            If bAllAvailable And iSample > 0 And bSerialOperate Then
                                ' The threshold is set to that line length times the number of
                                ' double-bulk groups; for example a length of 20, Scount 90 and
                                ' bulk 20 give 90 \ 40 = 2, so the threshold becomes 40. When
                                ' bSerialOperate is False, the port is not touched.
                                SerialPort1.ReceivedBytesThreshold = iSample * ((Scount) \ (2 * Product_Default_BulkThreshold))
                            End If
                        End If
                    Else
                        ' Without accumulation, the threshold goes back to 1 so that each received
                        ' byte raises an event again.
                        If SerialPort1.ReceivedBytesThreshold <> 1 And bSerialOperate Then
                            SerialPort1.ReceivedBytesThreshold = 1
                        End If
                    End If
                Catch ex As Exception

                End Try
            Else
                gStringbuilder.Append(strAdd)
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub ToolStripProgressBarBuffer_Click(sender As Object, e As EventArgs) Handles ToolStripProgressBarBuffer.Click
        ReceivingBufferToolStripMenuItem_Click(ReceivingBufferToolStripMenuItem, New System.EventArgs())
    End Sub

    Private Sub findports()
        ' Under gCOMLock, lists only the ports that can actually be opened. Each name is tried
        ' with SerialPort1 and closed again, ports that fail to open are skipped, and SerialPort1
        ' ends up closed with PortName set to the last name tried.
        SyncLock gCOMLock
            Try
                ComboPort.Items.Clear()
                CloseSerialPort()

                For Each sp As String In My.Computer.Ports.SerialPortNames
                    SerialPort1.PortName = sp
                    Try
                        SerialPort1.Open()
                        If SerialPort1.IsOpen Then
                            If Not ComboPort.Items.Contains(sp) Then
                                ComboPort.Items.Add(sp)
                            End If
                        End If
                        CloseSerialPort()
                    Catch ex As Exception
                    End Try
                Next

            Catch ex As Exception

            End Try
        End SyncLock
    End Sub

    Private Sub ComboPort_DropDown(sender As Object, e As EventArgs) Handles ComboPort.DropDown
        ' Ports are re-enumerated on every drop-down, which also closes the port that is currently
        ' open.
        findports()
    End Sub

    Private Sub ComboPort_DropDownClosed(sender As Object, e As EventArgs) Handles ComboPort.DropDownClosed
        ' If nothing was chosen from the list, PortSearch is called.
        If ComboPort.SelectedItem Is Nothing Then
            Call PortSearch()
        End If
    End Sub

    Private Sub DumpFileFromRS232ToolStripMenuItem_Click(sender As Object, e As EventArgs)


    End Sub

    Private Sub TimerHealthCheck_Tick(sender As Object, e As EventArgs) Handles TimerHealthCheck.Tick
        Try
            'check last interval received count
            If gHealthyCount > Product_Default_BulkThreshold Then
                gAccumulateStat = True
                gMaxHealthyCount = gHealthyCount
            Else
                ' With accumulation off, gMaxHealthyCount is kept at least at the bulk threshold,
                ' and gTextBoxLen is resynced from the box.
                gAccumulateStat = False
                gMaxHealthyCount = CInt(IIf(Product_Default_BulkThreshold > gMaxHealthyCount, Product_Default_BulkThreshold, gMaxHealthyCount))
                gTextBoxLen = RichTextBox1.TextLength
            End If

            ' Leftover buffered chunks are flushed once accumulation stops; False keeps this timer
            ' path from changing the port's threshold.
            If gAccumulateStat = False And gAccumulateCount > 0 And gStringbuilder.Length > 0 Then
                Call HandleHighSpeedTransfer("", False)
            End If
            Try
                ' With no events during the interval (a raised threshold, or a runtime that never raises
                ' DataReceived), waiting bytes are read here, but not while a read is already running.
                If SerialPort1.IsOpen AndAlso (gHealthyCount = 0 And SerialPort1.BytesToRead > 0 And Not PortListening) Then
                    Try
                        ' ClosingPort is raised around this timer-driven read and cleared in
                        ' Finally even when HandleSerialData throws.
                        ClosingPort = True
                        HandleSerialData()
                    Catch ex As Exception

                    Finally
                        ClosingPort = False 'when finish then initial it back.
                    End Try
                End If
            Catch ex As Exception

            End Try

            ' The counter restarts for the next interval, and the gauge is refreshed on every
            ' tick.
            gHealthyCount = 0
            setProgressBarByRichText()

        Catch ex As Exception

        End Try
    End Sub

    Private Sub WordWrapToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles WordWrapToolStripMenuItem.Click
        ' Checked state, the box's WordWrap and the status text are switched together so they
        ' always agree.
        If (WordWrapToolStripMenuItem.Checked = True) Then
            WordWrapToolStripMenuItem.Checked = False
            RichTextBox1.WordWrap = WordWrapToolStripMenuItem.Checked
            ToolStripStatusWordWrap.Text = "Word Wrap: OFF"
        Else
            WordWrapToolStripMenuItem.Checked = True
            RichTextBox1.WordWrap = WordWrapToolStripMenuItem.Checked
            ToolStripStatusWordWrap.Text = "Word Wrap: ON"
        End If
    End Sub

    Private Sub handleUSBPortRemoved(ByVal strPort As String)
        Try
            ' Matching either the open port or the combo text is enough; the selection is cleared
            ' in Finally even if closing throws.
            If SerialPort1.PortName = strPort Or strPort = ComboPort.Text Then
                MsgBox("USB Serial converter " & strPort & " is unplugged!", MsgBoxStyle.Information, strPort & " unplugged")
                Try
                    Call CloseSerialPort()
                Catch ex As Exception

                Finally
                    ComboPort.Text = ""
                    ComboPort.SelectedIndex = -1
                End Try
            End If
        Catch ex As Exception

        End Try
    End Sub


    Private Sub handleUSBPortConnected(ByVal strPort As String)
        Try

            ' Reopens only when both the port name and the combo text match the arriving port, and
            ' discards stale input after opening; any open failure is swallowed.
            If SerialPort1.PortName = strPort And strPort = ComboPort.Text Then
                'after close then determine whether it is available.
                Try
                    Call CloseSerialPort()
                Catch ex As Exception

                End Try

                SerialPort1.PortName = ComboPort.Text
                SerialPort1.Open()
                If SerialPort1.IsOpen Then
                    Call SerialPort1.DiscardInBuffer()
                End If

            ElseIf (ComboPort.Text = "") Then
                findports()
            End If
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Mirrors the four-Integer header of the device broadcast port record; the port name's UTF-16
    ''' characters follow these 16 bytes, which is why WndProc reads the string at LParam plus
    ''' SizeOf.
    ''' </summary>
    <System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, CharSet:=System.Runtime.InteropServices.CharSet.Unicode)> _
    Private Structure DEV_BROADCAST_PORT
        Public dbcp_size As Integer
        Public lDevicetype As Integer
        Public lReserved As Integer
        Public lType As Integer
        ' TCHAR dbcv_name[1];
    End Structure

    ''' <summary>
    ''' Device type codes found in the header's lDevicetype field.
    ''' </summary>
    Enum DeviceType
        DBT_DEVTYP_OEM = &H0 'oem-defined device type
        DBT_DEVTYP_DEVNODE = &H1 'devnode number 
        DBT_DEVTYP_VOLUME = &H2 ' logical volume 
        DBT_DEVTYP_PORT = &H3 'serial, parallel 
        DBT_DEVTYP_NET = &H4 ' network resource 
    End Enum

    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        Dim sPort As String
        Dim my_Structure As DEV_BROADCAST_PORT
        Try
            ' Only device arrival and removal messages are handled, and only for port-type
            ' devices, whose name is read as a null-terminated Unicode string after the header.
            If m.Msg = WM_DEVICECHANGE Then
                Select Case m.WParam
                    Case DBT_DEVICEARRIVAL
                        my_Structure = CType(Marshal.PtrToStructure(m.LParam, GetType(DEV_BROADCAST_PORT)), DEV_BROADCAST_PORT)
                        If my_Structure.lDevicetype = DeviceType.DBT_DEVTYP_PORT Then
                            sPort = Marshal.PtrToStringUni(CType((m.LParam.ToInt32 + Marshal.SizeOf(GetType(DEV_BROADCAST_PORT))), IntPtr))
                            handleUSBPortConnected(sPort)
                        End If
                    Case DBT_DEVICEREMOVECOMPLETE
                        my_Structure = CType(Marshal.PtrToStructure(m.LParam, GetType(DEV_BROADCAST_PORT)), DEV_BROADCAST_PORT)
                        If my_Structure.lDevicetype = DeviceType.DBT_DEVTYP_PORT Then
                            sPort = Marshal.PtrToStringUni(CType((m.LParam.ToInt32 + Marshal.SizeOf(GetType(DEV_BROADCAST_PORT))), IntPtr))
                            handleUSBPortRemoved(sPort)
                        End If
                End Select
            End If

        Catch ex As Exception
            MsgBox("WndProc" & ex.Message)
        Finally
            ' The base WndProc runs in Finally so every message still gets default processing even
            ' when the handlers above throw.
            Try
                MyBase.WndProc(m)
            Catch ex As Exception
                MsgBox("WndProc" & ex.Message)
            End Try
        End Try
    End Sub

    Private Sub UpdateStatusReceived()
        ' Shows RCVD with thousands separators and no decimals in panel 0.
        Call SetStatusBarValue("Rcvd: " & FormatNumber(RCVD, 0), 0)
    End Sub

    Public Sub SetStatusBarValue(ByVal text As String, ByVal panel As Integer)
        Try


            ' Off the UI thread, the update is marshalled through
            ' DelegateSetStatusBarStatusCallback; panel is an index into the strip's Items.
            If StatusStripMain.InvokeRequired Then
                StatusStripMain.Invoke(DelegateSetStatusBarStatusCallback, text, panel)
            Else
                StatusStripMain.Items.Item(panel).Text = text
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub CloseSerialPort()
        Try
            ' ClosingPort signals readers that a close is under way.
            ClosingPort = True
            If SerialPort1.IsOpen Then
                ' Pumping messages while a read is running lets a reader that is waiting on Invoke
                ' back to the UI thread finish before Close.
                While PortListening
                    Call Application.DoEvents()
                End While
                Call SerialPort1.Close()
                ' A 200 ms pause follows the close; ClosingPort is always reset in Finally, even
                ' when Close throws.
                Call Threading.Thread.Sleep(200)
            End If

        Catch ex As Exception

        Finally
            ClosingPort = False
        End Try


    End Sub


    Private Sub DifferenceGraphToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

End Class
