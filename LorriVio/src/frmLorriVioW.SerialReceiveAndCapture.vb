' Handles the ZIP menu, incoming serial data and capture-to-file sessions. Serial DataReceived
' events run HandleSerialData, which reads either a block of bytes (hex display or binary capture)
' or text lines. It writes that data to the open capture stream while Capture_Renamed is 1 and
' passes it on to the window or to the real-time graph forms. SUBCapture toggles capture: on one
' call it picks and prepares a file, opens SaveFileStream and disables menus; on the next it
' closes the stream and calls RestoreFromCaptureMode to re-enable the interface. Key handlers send
' typed characters to the open port and cycle the port and rate lists.
Option Strict Off
Option Explicit On
Imports System.Math
Imports System.IO

Partial Public Class frmLorriVioW
    Inherits System.Windows.Forms.Form

	''' <summary>
	''' Offers to save unsaved edits (text length differs from richtextboxsize, or pTextChanged is
	''' set), then asks for a zip file and for the folders or files to add. It runs ZalraLin1.Add
	''' behind a progress form and finally puts back the two multi-disk settings it read on entry.
	''' </summary>
	Public Sub mnuZIPFiles_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuZipFiles.Click
		On Error GoTo ZIP_Error
		
		Dim btn As MsgBoxResult
		
		If (RichTextBox1.TextLength <> richtextboxsize) Or pTextChanged Then
			btn = MsgBox("Do you want to save your current work first ?.", MsgBoxStyle.YesNo)
			If btn = MsgBoxResult.Yes Then
				mnuSave_Click(mnuSave, New System.EventArgs())
			End If
		End If
		
		' The current multi-disk settings are kept here so both the normal exit and the error
		' handler can restore them after a floppy target changes them.
		Dim ok As Boolean = ZalraLin1.MultiDiskCreate
		Dim ode As Boolean = ZalraLin1.MultiDiskEraseDisks
		
		Dim i As Object
		
		' Read and set file names using the common dialog.
		' Add CancelError in case we abort and use system variable Err.Number.
		CommonDialog1Open.CheckPathExists = True
		CommonDialog1Open.CheckFileExists = False
		CommonDialog1Open.ShowReadOnly = False
		CommonDialog1Open.Title = "Open existing or new ZIP file"
		CommonDialog1Open.Filter = "ZIP files  (*.zip)|*.zip|All files  (*.*)|*.*"
		CommonDialog1Open.FileName = ""
		' Cancelling here returns before any zip setting has changed, so nothing needs restoring.
		If CommonDialog1Open.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub
		
		ZalraLin1.ZipFileName = CommonDialog1Open.FileName
		CommonDialog1Open.FileName = ""
		
		' Only a zip path on drive A: turns on multi-disk creation; e.g. "A:\backup.zip" sets it
		' and asks about erasing, while "C:\backup.zip" keeps the saved settings.
		If Microsoft.VisualBasic.Left(ZalraLin1.ZipFileName, 3) = "A:\" Then
			ZalraLin1.MultiDiskCreate = True
			
			btn = MsgBox("Do you want to erase the disks before writing the zip file ?", MsgBoxStyle.YesNo)
			If btn = MsgBoxResult.Yes Then
				ZalraLin1.MultiDiskEraseDisks = True
			Else
				ZalraLin1.MultiDiskEraseDisks = False
			End If
			
		End If
		
		' IncludeDirectoryEntries chooses a folder browser instead of the multi-select file
		' dialog; either way the chosen path ends up in CommonDialog1Save.FileName for
		' GetFileAndFolder.
		If ZalraLin1.IncludeDirectoryEntries Then
			
			'''''' Select Folders to ZIP
TRY_AGAIN: 
			CommonDialog1Save.FileName = ZalraLin1.BrowseForFolder(Me.Handle.ToInt32(), "Select folder(s) to zip")
			' An empty folder choice raises 32755, which the error handler recognises and ends on
			' silently, with no message.
			If CommonDialog1Save.FileName = "" Then
				Err.Raise(32755)
			End If
			
		Else
			
			'''''' Select File(s) to ZIP
			CommonDialog1Open.CheckFileExists = True
			CommonDialog1Open.CheckPathExists = True
			CommonDialog1Open.ShowReadOnly = False
			CommonDialog1Open.Multiselect = True
			CommonDialog1Open.Title = "Select file(s) to ZIP"
			CommonDialog1Open.Filter = "All files  (*.*)|*.*"
			If CommonDialog1Open.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub
			CommonDialog1Save.FileName = CommonDialog1Open.FileName
			
		End If
		
		GetFileAndFolder(CommonDialog1Save.FileName)
		ZalraLin1.Action = ObreRa.saxAction.zalraLin_ADD
		System.Windows.Forms.Application.DoEvents()
		frmZipProgress.Show()
		System.Windows.Forms.Application.DoEvents()
		frmZipProgress.ProgressBar1.Max = 100
		' Add returns a non-zero code on failure, which GetZipErrorDescription turns into text.
		i = ZalraLin1.Add
		If i <> 0 Then
			MsgBox("ZIP process:               " & vbCrLf & ZalraLin1.GetZipErrorDescription(CInt(i)))
		End If
		' Calling the progress form's button handler finishes with that form before the settings
		' are restored.
		frmZipProgress.Command1_Click(Nothing, New System.EventArgs())
		ZalraLin1.MultiDiskCreate = ok
		ZalraLin1.MultiDiskEraseDisks = ode
		SetPath()
		CommonDialog1Open.FileName = ""
		CommonDialog1Save.FileName = ""
		Exit Sub
		
ZIP_Error: 
		ZalraLin1.MultiDiskCreate = ok
		ZalraLin1.MultiDiskEraseDisks = ode
		
		' Errors 321 and 7 get their own messages; any other number also closes open VB file
		' handles through FileClose.
		If Err.Number <> 32755 Then
			If Err.Number = 321 Then
				MsgBox("          Invalid file format.         ")
			ElseIf Err.Number = 7 Then 
				MsgBox("Out of Memory. Save long files in smaller sections.")
			Else
				MsgBox("Error " & Err.Number & " when opening file. Check drive, file path and name.")
				FileClose()
			End If
		End If
	End Sub
	
	Public Sub mnuZipOptions_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuZipOptions.Click
		frmZipOptions.ShowDialog()
	End Sub
	
	''' <summary>
	''' Runs on the serial port's event thread. Each of the four listed error kinds shows a status
	''' text and sets blO_Flow, which a new capture and RestoreFromCaptureMode clear. Exceptions are
	''' swallowed so a failed status update cannot escape the event.
	''' </summary>
	Private Sub SerialPort1_ErrorReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialErrorReceivedEventArgs) Handles SerialPort1.ErrorReceived
        Try
            If e.EventType = System.IO.Ports.SerialError.RXOver Then
                ToolStripStatusLabelDataEdit.Text = " RX OVERFLOW "
                blO_Flow = True
            ElseIf e.EventType = System.IO.Ports.SerialError.Overrun Then
                ToolStripStatusLabelDataEdit.Text = " OVER RUN "
                blO_Flow = True
            ElseIf e.EventType = System.IO.Ports.SerialError.RXParity Then
                ToolStripStatusLabelDataEdit.Text = " RX Parity Err "
                blO_Flow = True
            ElseIf e.EventType = System.IO.Ports.SerialError.TXFull Then
                ToolStripStatusLabelDataEdit.Text = " TX Full "
                blO_Flow = True
            End If
        Catch ex As Exception
        End Try
    End Sub
	
	''' <summary>
	''' Reads one batch of pending serial data. Hex display or binary capture (CapMode 2) takes the
	''' byte path and returns early. Otherwise text is read into Data, written to the text capture
	''' stream, counted in RCVD and handed to HandleHighSpeedTransfer. PortListening stays True
	''' until the Finally block runs.
	''' </summary>
	Private Sub HandleSerialData()
		Dim s As String = ""
		Dim ptr_cnt As Integer = 0
		Dim holdPtr As Integer = 0
		Try
            PortListening = True
            gHealthyCount += 1
            If ShowMode = HEXMODE Or CapMode = 2 Then
                'Binary capture
                Dim binarydata(2048) As Byte
                Dim ReadSize As Integer
                ReadSize = SerialPort1.BytesToRead
                ' The buffer holds 2049 bytes (index 0 to 2048), so each read is capped at 2048
                ' and anything left stays queued for the next DataReceived event.
                If ReadSize > 2048 Then ReadSize = 2048
                holdPtr = SerialPort1.Read(binarydata, 0, ReadSize)
                ' A zero-byte read returns before RCVD or any output changes.
                If holdPtr <= 0 Then
                    Exit Sub
                End If
                RCVD += holdPtr
                UpdateStatusReceived()
                Try
                    ' Bytes go to the binary file only while capture is active in binary mode;
                    ' flushing after each block keeps the file current at some cost in speed.
                    If Capture_Renamed = 1 And CapMode = 2 Then
                        If (Not BinSaveFile Is Nothing) Then
                            BinSaveFile.Write(binarydata, 0, holdPtr)
                            BinSaveFile.Flush()
                        End If
                    End If
                Catch ex As Exception
                End Try
            Try
                    If TextON Then
                        If ShowMode = HEXMODE Then
                            ' BitConverter gives "41-42-0D"; replacing the dashes and adding a
                            ' trailing space gives "41 42 0D ", so successive blocks stay
                            ' separated.
                            Data = BitConverter.ToString(binarydata, 0, holdPtr).Replace("-", " ") + " "
                            TextBoxAppend(Data)
                        Else
                            'Here is the code to convert from byte array to character, unicode
                            Data = enc.GetString(binarydata, 0, holdPtr)
                            TextBoxAppend(Data)
                        End If
                    End If
                Catch ex As Exception
                End Try
				Exit Sub
			End If
			
			' TEXT Mode data
			Try
                ' While any real-time graph form is active, data is read line by line so each
                ' complete line can go to the graphs; otherwise everything buffered is taken in
                ' one ReadExisting call.
                If frmRealTime.RealTimeGraphing Or frmDiffRealTime.RealTimeDiffGraphing Or FrmImu3D.RealTimeGraphing Or (frmRealTimeNavi.bv = True) Then
                    Data = ""
                    Try
                        Do
                            s = SerialPort1.ReadLine()
                            ' ReadLine strips the newline, so the configured DOS or Unix line
                            ' ending is added back for display and capture.
                            Data = Data + s & IIf(DataFormat.Product_Default_DosEndLine, vbCrLf, vbLf)
                            ptr_cnt += 1
                            If frmRealTime.RealTimeGraphing Then
                                frmRealTime.GraphData = s
                                frmRealTime.updatePic = True
                            End If
                            If frmDiffRealTime.RealTimeDiffGraphing Then
                                frmDiffRealTime.GraphData = s
                                frmDiffRealTime.updatePic = True
                            End If
                            If FrmImu3D.RealTimeGraphing Then
                                FrmImu3D.GraphData = s
                                FrmImu3D.updatePic = True
                            End If
                            If (frmRealTimeNavi.bv = True) Then
                                frmRealTimeNavi.GraphData = s
                                frmRealTimeNavi.updatePic = True
                            End If
                            ' A pending mark request inserts strMarkInsertRealTime once, after the
                            ' current line, and then clears the request.
                            If strMarkInsert <> "" Then
                                Data = Data + strMarkInsertRealTime & IIf(DataFormat.Product_Default_DosEndLine, vbCrLf, vbLf)
                                strMarkInsert = ""
                            End If
                        Loop While (SerialPort1.BytesToRead > s.Length)
                        ' The receive threshold follows the last line length, so the next event
                        ' fires about one line later; an empty line sets it to 1, since the
                        ' threshold cannot be zero.
                        If SerialPort1.ReceivedBytesThreshold <> s.Length Then
                            If s.Length() = 0 Then
                                SerialPort1.ReceivedBytesThreshold = 1
                            Else
                                SerialPort1.ReceivedBytesThreshold = s.Length
                            End If
                         End If
                     Catch Excpt As TimeoutException
                        s = SerialPort1.ReadExisting()
                        Data += s
                    End Try
                Else
                    Data = SerialPort1.ReadExisting()
                End If
            Catch ex As Exception
            End Try
            Try
				' The static counter survives between calls, so the stream is flushed once every
				' gMaxHealthyCount writes instead of on each event; e.g. with a count of 10 it
				' flushes on the 10th, 20th and later writes.
				Static counter As Integer = 0
				If Capture_Renamed = 1 AndAlso (Not SaveFileStream Is Nothing) Then
					SaveFileStream.Write(Data)
					' do not write every time to allow for file buffering and improvement in speed
					' Flush() if counter < count may eliminate intermitent loss in data
                    Counter = Counter + 1
					If counter >= gMaxHealthyCount Then
						SaveFileStream.Flush()
                        Counter = 0
					End If
				End If
			Catch exp As Exception
				MsgBox(exp.Message)
			End Try
			
			Try
                ' Here RCVD counts characters of Data, while the binary path counts bytes.
                RCVD = RCVD + Data.Length
                If ShowMode = TEXTMODE Then
                    ' Any trailing carriage returns are removed only for display; the capture file
                    ' was already written with them.
                    If Data.EndsWith(vbCr) Then Data = Data.TrimEnd(vbCr)
                End If
                ' HandleHighSpeedTransfer receives False while a graph form is taking the data and
                ' True otherwise.
                If frmRealTime.RealTimeGraphing Or frmDiffRealTime.RealTimeDiffGraphing Or FrmImu3D.RealTimeGraphing Or (frmRealTimeNavi.bv = True) Then
                    HandleHighSpeedTransfer(Data, False)
                Else
                    HandleHighSpeedTransfer(Data, True)
                End If
            Catch exp As Exception
                MsgBox(exp.Message)
            End Try

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            PortListening = False
        End Try
    End Sub
	
	''' <summary>
	''' ClosingPort stops new reads while the port is being closed; any exception from
	''' HandleSerialData is shown in a message box instead of leaving the event.
	''' </summary>
	Private Sub SerialPort1_datareceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles SerialPort1.DataReceived
        If ClosingPort Then
            Exit Sub
        End If
        Try
            HandleSerialData()
        Catch exp As Exception
            MsgBox(exp.Message)
        End Try
    End Sub
	
	''' <summary>
	''' Converts each character's code to uppercase hex, padded to two digits and followed by a
	''' space; e.g. "AB" gives "41 42 ".
	''' </summary>
	Public Function hex2ascii(ByVal hextext As String) As String
		Dim s As String
        Dim piece As String
        s = ""
        Dim textLength As Double = Len(hextext)
        For y = 1 To textLength
            piece = Mid(hextext, y, 1)
            s = s + Hex(Asc(piece)).PadLeft(2, "0") + " "
        Next y
        hex2ascii = s
	End Function
	
	Private Sub RichTextBox1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown, RichTextBox1.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		
		' F7 and F8 step through the port and baud-rate lists, wrapping from the last entry back
		' to the first.
		If KeyCode = System.Windows.Forms.Keys.F7 Then
			If (ComboPort.SelectedIndex = (ComboPort.Items.Count - 1)) Then
                ComboPort.SelectedIndex = 0
            Else
                ComboPort.SelectedIndex = (ComboPort.SelectedIndex + 1)
            End If
		ElseIf KeyCode = System.Windows.Forms.Keys.F8 Then
            If (ComboRate.SelectedIndex = (ComboRate.Items.Count - 1)) Then
                ComboRate.SelectedIndex = 0
            Else
                ComboRate.SelectedIndex = (ComboRate.SelectedIndex + 1)
            End If
        End If
		
	End Sub
	
	''' <summary>
	''' Sends each typed character straight to the open port, with Enter sent as CR LF; a write
	''' failure returns before the label update. The character and its decimal and hex values are
	''' then shown in lblSent.
	''' </summary>
	Private Sub RichTextBox1_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress, RichTextBox1.KeyPress
		Dim keyascii As Short = Asc(eventArgs.KeyChar)
        Dim s As String

        If SerialPort1.IsOpen Then
            Try
                If keyascii = System.Windows.Forms.Keys.Return Then
                    SerialPort1.Write(vbCrLf)
                Else
                    SerialPort1.Write(Chr(keyascii).ToString)
                End If
            Catch ex As Exception
                Exit Sub
            End Try
        End If
        If Not mnuLocked.Checked Then
            pTextChanged = True
        End If
        ' Hex gives a single digit for codes below 16, so a leading zero is added; e.g. 10 gives
        ' "A", then "0A".
        s = Hex(keyascii)
        If Len(s) = 1 Then
            s = "0" & s
        End If
        If keyascii = 13 Then 'CR
            lblSent.Text = "Sent: CR " & " " & Str(keyascii) & "d " & " " & s & "h"
        ElseIf keyascii = 10 Then  'LF
            lblSent.Text = "Sent: LF " & " " & Str(keyascii) & "d " & " " & s & "h"
        Else
            lblSent.Text = "Sent: " & Chr(keyascii) & " " & " " & Str(keyascii) & "d " & " " & s & "h"
		End If
		lblSent.Visible = True
		' Disabling and then enabling Timer1 restarts its interval from this key press.
		Timer1.Enabled = False
		Timer1.Enabled = True
		
		eventArgs.KeyChar = Chr(keyascii)
		' A NUL character is marked handled, so the box does not insert it.
		If keyascii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	''' <summary>
	''' Toggles capture. When Capture_Renamed is 1 it stops: unless Mode is "CANCEL" it closes the
	''' stream, deletes a zero-length file whose name lacks ".bin" and reports the byte count, then
	''' resets the checksums and the interface. Otherwise it offers to save, repeats a save dialog
	''' until the overwrite prompt is not answered Cancel, opens SaveFileStream for appending and
	''' locks the menus. Mode "HEX" or "TXT" chooses the dialog filter and the status text.
	''' </summary>
	Private Sub SUBCapture(ByRef Mode As Object)
        Dim b_arr As Object
		
		On Error GoTo ERRORS
		
		Dim ans As MsgBoxResult
		
		If Capture_Renamed = 1 Then
			gAccumulateStat = False
			Capture_Renamed = 0
            RichTextBox1.ReadOnly = True
			If Mode <> "CANCEL" Then
				Dim finfo As New FileInfo(SaveFileName)
				' A text capture that received nothing is removed; files whose name contains
				' ".bin" are kept even when empty.
				If finfo.Length = 0 And Not (SaveFileName.Contains(".bin")) Then
					If (Not SaveFileStream Is Nothing) Then SaveFileStream.Close()
                    File.Delete(SaveFileName)
                    TextBoxAppend(vbCrLf & " No data has been received " & vbCrLf & filenam & " had 0 bytes and has been deleted." & vbCrLf)
					filenam = "Untitled"
					Me.Text = Version & filenam
				Else
                    If Not (SaveFileName.Contains(".bin")) Then
                        TextBoxAppend(vbCrLf & CStr(RCVD) & " bytes saved to: " & vbCrLf & SaveFileName & vbCrLf)
                    End If
                    If (Not SaveFileStream Is Nothing) Then SaveFileStream.Close()
                    ' With plotting enabled, the finished capture file name is handed to the plot
                    ' form.
                    If pPLOTTING Then
                        frmPlot.File2PlotNAME = filenam
                        frmPlot.InitializeForm(False)
                    End If
                End If
				SaveFileName = ""
                ' Storing the current length in richtextboxsize marks the window as saved, so
                ' later checks do not prompt.
                richtextboxsize = RichTextBox1.TextLength
				pTextChanged = False
			End If
			
			checksum = 0
            checksum16 = 0
            counter = 0
			
			RestoreFromCaptureMode()

            Exit Sub
		Else
			
            If (RichTextBox1.TextLength <> richtextboxsize) Or pTextChanged Then
                ans = MsgBox("Do you want to save your current work?.", MsgBoxStyle.YesNo)
                If ans = MsgBoxResult.Yes Then
                    mnuSave_Click(mnuSave, New System.EventArgs())
                End If
            End If
		End If
		
		Do 
			CommonDialog1Save.CreatePrompt = True
			CommonDialog1Save.CheckPathExists = False
			CommonDialog1Save.OverwritePrompt = False
			If Mode = "HEX" Then
				CommonDialog1Save.Title = "Capture Binary  As"
				CommonDialog1Save.Filter = "Binary files  (*.bin *.hex)|*.bin;*.hex|All files  (*.*)|*.*"
			End If
			
			If Mode = "TXT" Then
				CommonDialog1Save.Title = "Capture Text  As"
				CommonDialog1Save.Filter = "Text files  (*.txt)|*.txt|All files  (*.*)|*.*"
			End If
			
			If CommonDialog1Save.ShowDialog() = Windows.Forms.DialogResult.OK Then
				SaveFileName = CommonDialog1Save.FileName
                ' Creating an empty file first lets FileInfo report a length; a new file has
                ' length 0 and takes the append branch.
                If Not IO.File.Exists(SaveFileName) Then
                    IO.File.Create(SaveFileName).Close()
                End If
					Dim info As New FileInfo(SaveFileName)
				
				If Not info Is Nothing Then
					If info.Length > 0 Then
						' An existing non-empty text file gets a three-way prompt: Yes replaces it
						' with a header line, No appends a header, and Cancel shows the dialog
						' again. A non-empty binary file is deleted without asking and is created
						' empty again when the stream opens below.
						If Mode <> "HEX" Then
                            ans = MsgBox("File already exists. " & vbCrLf & "Click YES to overwrite, " & vbCrLf & "Click NO to continue adding data at the end of the file, or " & vbCrLf & "Click CANCEL to choose a different file name.", MsgBoxStyle.YesNoCancel, "Capture to file")
                            Select Case ans
								Case MsgBoxResult.Cancel
									' try again
								Case MsgBoxResult.Yes
									'open text file for output
                                    File.Delete(SaveFileName)
                                    SaveFileStream = File.AppendText(SaveFileName)
                                    If Mode <> "HEX" Then
                                        SaveFileStream.WriteLine("Overwrite with new capture")
                                    End If
                                    SaveFileStream.Close()
                                Case MsgBoxResult.No
                                    SaveFileStream = File.AppendText(SaveFileName)
                                    If Mode <> "HEX" Then
                                        SaveFileStream.WriteLine(vbCrLf & "Append with new capture")
									End If
                                    SaveFileStream.Close()
                            End Select
						Else
                            File.Delete(SaveFileName)
                        End If
					Else
                        ' An empty or new file gets an append header in text mode, and setting ans
                        ' to No ends the loop.
                        SaveFileStream = File.AppendText(SaveFileName)
                        If Mode <> "HEX" Then
                            SaveFileStream.WriteLine(vbCrLf & "Append with new capture")
                        End If
                        SaveFileStream.Close()
                        ans = MsgBoxResult.No
					End If
				Else
					MsgBox("File " & SaveFileName & " can not be found!")
					' Jumping to ERRORS reports the failure and restores the non-capture
					' interface.
					GoTo ERRORS
				End If
			Else
				SaveFileName = ""
                Exit Sub
			End If
		Loop Until ans <> MsgBoxResult.Cancel
		
		mnuCapTXT.Text = "&Stop capturing"
		mnuCapHEX.Enabled = False
		Capture_Renamed = 1
		filenam = CommonDialog1Save.FileName
        ' Only the last path segment returned by SplitLine is shown in the title, after Version.
        b_arr = Functions1.SplitLine(filenam, "\", -1)
        Me.Text = Version & b_arr(UBound(b_arr))
		
        SaveFileStream = File.AppendText(SaveFileName)
		If (Not SaveFileStream Is Nothing) Then
            ' With AutoFlush off the writer buffers its output; HandleSerialData flushes it
            ' periodically, and closing the stream writes the rest.
            SaveFileStream.AutoFlush = False
        End If
		
        ' Clearing the window and resetting richtextboxsize and pTextChanged starts the capture
        ' with no pending edits; menus that could edit, save or reopen stay disabled until
        ' RestoreFromCaptureMode.
        RichTextBox1.Text = ""
        iDropData = 0
		gTextBoxLen = 0
		setProgressBarByRichText()
        richtextboxsize = RichTextBox1.TextLength
		pTextChanged = False
		SetPath()
		mnuTools.Enabled = False
		mnuPort.Enabled = False
		mnuNew.Enabled = False
		mnuSave.Enabled = False
		mnuOpen.Enabled = False
		mnuPrint.Enabled = False
		mnuLocked.Enabled = False
		ToolStripStatusLabelDataEdit.Enabled = False
		RCVD = 0
        blO_Flow = False
        UpdateStatusReceived()
        mnuFindText.Enabled = False
        mnuZIPTools.Enabled = False

        If Mode = "HEX" Then
            ToolStripStatusLabelCaptureMode.Text = "Capture mode: Binary"
        ElseIf Mode = "TXT" Then
            ToolStripStatusLabelCaptureMode.Text = "Capture mode: Text"
        End If
        
		Exit Sub
		
ERRORS: 
		MsgBox(Err.Description, MsgBoxStyle.Critical, "Error in Text Capture")
		
		Capture_Renamed = 0
		SaveFileName = ""
		
		RestoreFromCaptureMode()
	End Sub
	
	''' <summary>
	''' Returns the form to its non-capture state: CapMode 0, text display, counters cleared and
	''' menus enabled again. The text box stays read-only only when mnuLocked is checked.
	''' </summary>
	Private Sub RestoreFromCaptureMode()
        CapMode = 0
        Me.Text = Version
		mnuTools.Enabled = True
		mnuPort.Enabled = True
		mnuNew.Enabled = True
		mnuSave.Enabled = True
		mnuOpen.Enabled = True
		mnuPrint.Enabled = True
		mnuLocked.Enabled = True
		mnuText.Enabled = True
		mnuCapTXT.Text = "&Text"
		mnuCapHEX.Enabled = True
		mnuFindText.Enabled = True
		mnuZIPTools.Enabled = True
		RCVD = 0
		blO_Flow = False
		ToolStripStatusLabelDataEdit.Enabled = True
		ToolStripStatusLabelTextWindow.Enabled = True
		ToolStripStatusLabelCaptureMode.Text = "Capture mode: OFF"
		HexModeToolStripMenuItem.Checked = False
		ShowMode = TEXTMODE
		If (mnuLocked.Checked = True) Then
            RichTextBox1.ReadOnly = True
        Else
            RichTextBox1.ReadOnly = False
        End If
    End Sub
End Class
