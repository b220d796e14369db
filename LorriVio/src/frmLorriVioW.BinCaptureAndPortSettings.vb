Partial Public Class frmLorriVioW
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Toggles binary capture: when Capture_Renamed is 1 it stops the capture and reports on the
    ''' file; otherwise it asks for a file and starts capturing. Mode "HEX" or "TXT" picks how
    ''' received data is shown; any other value leaves ShowMode as it was.
    ''' </summary>
    Private Sub BINCapture(ByRef Mode)
        Try
            If Capture_Renamed = 1 Then 'user wants to stop capturing
                Capture_Renamed = 0
                RichTextBox1.ReadOnly = True
                If Not BinSaveFile Is Nothing Then BinSaveFile.Close()
                Dim MyFileInfo As New IO.FileInfo(SaveFileName)
                ' An empty capture file is deleted and the title goes back to Untitled.
                If MyFileInfo.Length = 0 Then
                    If Not SaveFileStream Is Nothing Then SaveFileStream.Close()
                    IO.File.Delete(SaveFileName)
                    TextBoxAppend(vbCrLf & " No data has been received " & vbCrLf & filenam & " had 0 bytes and has been deleted." & vbCrLf)
                    filenam = "Untitled"
                    Me.Text = Version & filenam
                Else
                    TextBoxAppend(vbCrLf & CStr(RCVD) & " bytes saved to: " & vbCrLf & SaveFileName & vbCrLf)
                    If Not SaveFileStream Is Nothing Then SaveFileStream.Close()
                    ' With plotting on, frmPlot gets the captured file's name before it is reset.
                    If pPLOTTING = True Then 'PLOT
                        'Send protocol to plot form
                        frmPlot.File2PlotNAME = filenam
                        frmPlot.InitializeForm(False) 'reset
                    End If
                End If
                richtextboxsize = Me.RichTextBox1.TextLength
                pTextChanged = False
                ' Checksums are computed only for a kept file; MyFileInfo keeps the length it read
                ' above, so a deleted file is skipped through File.Exists.
                If IO.File.Exists(SaveFileName) And MyFileInfo.Length > 0 Then
                    Dim SavedFileStream As IO.FileStream = IO.File.Open(SaveFileName, IO.FileMode.Open)
                    Dim count As Integer = 0
                    SavedFileStream.Position = 0
                    BinOpenFile = New IO.BinaryReader(SavedFileStream)
                    ' The file is read in chunks of 524288 bytes into a buffer with two spare
                    ' bytes.
                    Dim Buff(524289) As Byte
                    Dim I As Integer
                    checksum = 0
                    checksum16 = 0
                    Try
                        Do
                            count = BinOpenFile.Read(Buff, 0, 524288)
                            ' A chunk of two bytes or fewer adds to neither sum.
                            If count > 2 Then
                                For I = 0 To count - 1
                                    ' checksum is the plain sum of every byte, e.g. bytes 01 02 03
                                    ' add 6.
                                    checksum = checksum + Buff(I)
                                Next I
                                For I = 0 To (count \ 2) - 1
                                    ' checksum16 sums bytes as big-endian pairs: 01 02 03 adds
                                    ' 0102H = 258, and an odd last byte of a chunk is left out.
                                    checksum16 += CLng(Buff(I * 2)) * 256 + Buff(I * 2 + 1)
                                Next I
                            End If
                        Loop While count > 0 And SavedFileStream.Position < SavedFileStream.Length
                    Catch ex As Exception

                    Finally
                        SavedFileStream.Close()
                        BinOpenFile.Close()
                    End Try
                    TextBoxAppend(" 8 bit checksum = " & Hex(checksum).ToString & "H" & vbCrLf)
                    TextBoxAppend("16 bit checksum = " & Hex(checksum16).ToString & "H" & vbCrLf)
                End If
                ' After normal mode is restored, the stop branch returns without starting
                ' anything.
                RestoreFromCaptureMode()
                Exit Sub
            End If
            If (RichTextBox1.TextLength <> richtextboxsize) Or pTextChanged Then ' if user typed anything since last save should prompt to save first
                Response = MsgBox("Do you want to save your current work?.", MsgBoxStyle.YesNo)
                If Response = MsgBoxResult.Yes Then mnuSave_Click(mnuSave, New System.EventArgs())
            End If
            CommonDialog1Save.CreatePrompt = True 'if the file selected is actually NOT created switch is ON.
            CommonDialog1Save.CheckPathExists = False
            CommonDialog1Save.OverwritePrompt = True
            CommonDialog1Save.Title = "Capture Binary  As"
            CommonDialog1Save.Filter = "Binary files  (*.bin *.hex)|*.bin;*.hex|All files  (*.*)|*.*"
            Dim CaptureStream As IO.FileStream = Nothing

            If CommonDialog1Save.ShowDialog = Windows.Forms.DialogResult.OK Then
                SaveFileName = CommonDialog1Save.FileName
                CaptureStream = CommonDialog1Save.OpenFile 'returns FileStream object
                ' An existing non-empty file is deleted and reopened in Append mode, so the
                ' capture starts from an empty file.
                If Not CaptureStream Is Nothing And Not CaptureStream.Length = 0 Then
                    CaptureStream.Close()
                    IO.File.Delete(SaveFileName)
                    CaptureStream = IO.File.Open(SaveFileName, IO.FileMode.Append)
                End If
            Else
                Exit Sub
            End If
            ' BinSaveFile stays open until the stop branch closes it.
            If Not CaptureStream Is Nothing Then BinSaveFile = New IO.BinaryWriter(CaptureStream) 'create a binary file
            mnuCapTXT.Text = "&Stop capturing"
            mnuCapHEX.Enabled = False
            Capture_Renamed = 1
            filenam = CommonDialog1Save.FileName
            ' The title shows only the part after the last backslash.
            Dim FileNameSplit = SplitLine(filenam, "\")
            Me.Text = Version & FileNameSplit(UBound(FileNameSplit))

            ' The text window and drop count start empty, and richtextboxsize and pTextChanged are
            ' reset so the window counts as unchanged.
            RichTextBox1.Text = ""
            iDropData = 0
            gTextBoxLen = 0
            setProgressBarByRichText()
            richtextboxsize = Me.RichTextBox1.TextLength
            pTextChanged = False
            SetPath()

            ' These menus and the data edit label stay disabled while capturing.
            mnuTools.Enabled = False
            mnuPort.Enabled = False
            mnuNew.Enabled = False
            mnuSave.Enabled = False
            mnuOpen.Enabled = False
            mnuPrint.Enabled = False
            mnuLocked.Enabled = False
            ToolStripStatusLabelDataEdit.Enabled = False
            ' RCVD starts at zero; the stop branch reports it as the bytes saved.
            RCVD = 0
            blO_Flow = False
            UpdateStatusReceived()
            mnuFindText.Enabled = False
            mnuZIPTools.Enabled = False
            ' "HEX" shows received data in binary mode and "TXT" in text mode, with the status
            ' label and menu check set to match.
            If Mode = "HEX" Then
                ToolStripStatusLabelCaptureMode.Text = "Capture mode: Binary"
                HexModeToolStripMenuItem.Checked = True
                ShowMode = HEXMODE
            ElseIf Mode = "TXT" Then
                ToolStripStatusLabelCaptureMode.Text = "Capture mode: Text"
                HexModeToolStripMenuItem.Checked = False
                ShowMode = TEXTMODE
            End If
        Catch ex As Exception
            ' On any failure the capture is marked stopped and normal mode restored; errors while
            ' doing so are ignored.
            Try
                MsgBox(Err.Description, MsgBoxStyle.Critical, "Error in BIN Capture")
                Capture_Renamed = 0
                RestoreFromCaptureMode()
            Catch innerEx As Exception

            End Try
        End Try
    End Sub

    ''' <summary>
    ''' Fills ComboPort and selects the port saved as PortN, or the first port when PortN is not
    ''' among them. With no ports the splash is closed before the message is shown.
    ''' </summary>
    Private Sub PortSearch()
        Try
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            RichTextBox1.Cursor = System.Windows.Forms.Cursors.WaitCursor
            findports() 'search for ports

            Dim PortN As String, s

            PortN = ""

            If ComboPort.Items.Count = 0 Then
                frmSplash.Close()
                MsgBox("There are no serial ports available. ", MsgBoxStyle.Critical + MsgBoxStyle.Question + MsgBoxStyle.MsgBoxSetForeground, "no serial ports available")
                Exit Sub

            End If

            ' PortN is written whenever a port opens and again on exit.
            PortN = GetSetting(Me.ProductName, "Defaults", "PortN", "")
            For Each s In ComboPort.Items

                If PortN = s.ToString Then
                    ComboPort.SelectedItem = s 'Use last setting it'll be selected via ComboPort_SelectedIndexChanged
                    Exit For

                End If
            Next


            If ComboPort.SelectedItem Is Nothing Then ComboPort.SelectedIndex = 0
        Catch ex As Exception
        Finally
            Me.Cursor = Cursors.Default
            ' Cursors are restored in Finally, even after the early exit; the text box gets an
            ' arrow when locked.
            If mnuLocked.Checked Then RichTextBox1.Cursor = Cursors.Arrow
            If Not mnuLocked.Checked Then RichTextBox1.Cursor = Cursors.Default
        End Try

    End Sub

    Private Sub ComboPort_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ComboPort.SelectedIndexChanged
        Try

            ' The old port is closed before the new name is set and opened.
            CloseSerialPort()
            If ComboPort.Text <> "" Then
                SerialPort1.PortName = ComboPort.Text
                ' A threshold of 1 raises DataReceived as soon as one byte is in the buffer.
                SerialPort1.ReceivedBytesThreshold = 1
                SerialPort1.Open()
                ' Bytes already in the receive buffer right after opening are thrown away.
                If SerialPort1.IsOpen Then SerialPort1.DiscardInBuffer()
                ' The port is remembered only once it has actually opened.
                If SerialPort1.IsOpen Then SaveSetting(Me.ProductName, "Defaults", "PortN", SerialPort1.PortName)
            End If

        Catch ex As Exception
            MsgBox("ERROR " & CStr(Err.Number) & vbCrLf & Err.Description)
            ComboPort.Text = ""
            ' Clearing the selection raises this handler again with an empty Text, which only
            ' closes the port.
            ComboPort.SelectedIndex = -1
        Finally
            RichTextBox1.Focus()
        End Try
    End Sub


    Private Sub ComboRate_SelectedIndexChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles ComboRate.SelectedIndexChanged
        On Error GoTo L0

        ' E.g. "9600" gives 9600; a rate the port rejects jumps to L0, which reports the error and
        ' clears the text.
        SerialPort1.BaudRate = Val(ComboRate.Text)
        If SerialPort1.IsOpen Then SerialPort1.DiscardInBuffer()
        On Error Resume Next
        RichTextBox1.Focus()

        Exit Sub
L0:
        MsgBox("ERROR " & CStr(Err.Number) & vbCrLf & Err.Description)
        ComboRate.Text = ""
        On Error Resume Next
        RichTextBox1.Focus()
    End Sub

    Private Sub ZalraLin1_FileStartedDecompressing(ByVal eventSender As System.Object, ByVal eventArgs As AxObreRa._DZalraLinEvents_FileStartedDecompressingEvent) Handles ZalraLin1.FileStartedDecompressing
        'Show the status of decompressing
        ZipProgress(eventArgs.strFileName)
    End Sub

    Private Sub ZalraLin1_ProcessMessages(ByVal eventSender As System.Object, ByVal eventArgs As AxObreRa._DZalraLinEvents_ProcessMessagesEvent) Handles ZalraLin1.ProcessMessages
        ' DoEvents lets the progress window respond during zip work, and its AbortZIP flag is
        ' passed back as pAbort.
        Application.DoEvents()
        eventArgs.pAbort = frmZipProgress.AbortZIP
    End Sub

    Private Sub ZalraLin1_Statistics(ByVal eventSender As System.Object, ByVal eventArgs As AxObreRa._DZalraLinEvents_StatisticsEvent) Handles ZalraLin1.Statistics
        'Update the progress bar with the current progress
        frmZipProgress.ProgressBar1.Value = CShort(eventArgs.totalPercent)
    End Sub

    Private Sub ZalraLin1_FileStartedCompressing(ByVal eventSender As System.Object, ByVal eventArgs As AxObreRa._DZalraLinEvents_FileStartedCompressingEvent) Handles ZalraLin1.FileStartedCompressing
        'Show the status of Compression
        ZipProgress(eventArgs.strFileName)
    End Sub

    ''' <summary>
    ''' Parses Text1 as parity,data bits,stop bits, e.g. "e,7,2" sets Even, 7 and Two, then writes
    ''' the text back with the data bits the port now holds. Letters other than n, e, o and stop
    ''' values other than 1, n, 2, 1.5 leave that setting unchanged.
    ''' </summary>
    Private Sub Text1_TextChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs)
        Select Case CChar(Text1.Text.Split(",")(0))
            Case "n"c
                SerialPort1.Parity = IO.Ports.Parity.None
            Case "e"c
                SerialPort1.Parity = IO.Ports.Parity.Even
            Case "o"c
                SerialPort1.Parity = IO.Ports.Parity.Odd
        End Select
        SerialPort1.DataBits = Val(Text1.Text.Split(",")(1))
        Select Case Text1.Text.Split(",")(2)
            Case "1"
                SerialPort1.StopBits = IO.Ports.StopBits.One
            Case "n"
                SerialPort1.StopBits = IO.Ports.StopBits.None
            Case "2"
                SerialPort1.StopBits = IO.Ports.StopBits.Two
            Case "1.5"
                SerialPort1.StopBits = IO.Ports.StopBits.OnePointFive
        End Select
        Text1.Text = CChar(Text1.Text.Split(",")(0)) & "," & SerialPort1.DataBits.ToString & "," & Text1.Text.Split(",")(2)
        On Error Resume Next
        RichTextBox1.Focus()
    End Sub

    ''' <summary>
    ''' Asks for parity, data bits and stop bits and applies them. The default reply strips the
    ''' leading baud rate and comma from Comm_Setting: "9600,n,8,1" gives Val 9600, then 10 - 4 - 1
    ''' = 5 characters, "n,8,1".
    ''' </summary>
    Private Sub Text1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Click
        ' On Error Resume Next stays in force for the whole method, so a reply with too few fields
        ' skips the failing steps instead of raising.
        On Error Resume Next
        Do
            Err.Clear()
            Response = InputBox("Enter" & vbCrLf & _
               "    PARITY ( n = none  e = even  o = odd )" & vbCrLf & _
               "    DATA BITS ( 8 or 7 )" & vbCrLf & _
               "    STOP BITS (1 or 2 )" & vbCrLf & _
               "separated by commas.", "Port settings", Microsoft.VisualBasic.Right(Comm_Setting, Len(Comm_Setting) - Len(CStr(Val(Comm_Setting))) - 1))
            ' Cancel or an empty reply keeps Comm_Setting, whose current fields are then applied
            ' again.
            If Response = "" Then Exit Do
            ' The setting is rebuilt with the port's current baud rate, so fields 1 to 3 are
            ' parity, data bits and stop bits.
            Comm_Setting = CStr(SerialPort1.BaudRate) & "," & Response
        Loop Until Err.Number = 0

        Select Case Comm_Setting.Split(",")(1)
            Case "n"
                SerialPort1.Parity = IO.Ports.Parity.None
            Case "e"
                SerialPort1.Parity = IO.Ports.Parity.Even
            Case "o"
                SerialPort1.Parity = IO.Ports.Parity.Odd
        End Select
        SerialPort1.DataBits = Val(Comm_Setting.Split(",")(2))
        ' "0" maps to None, and any unknown stop bits value falls back to One.
        Select Case Trim(Comm_Setting.Split(",")(3))
            Case "0"
                SerialPort1.StopBits = IO.Ports.StopBits.None
            Case "1"
                SerialPort1.StopBits = IO.Ports.StopBits.One
            Case "2"
                SerialPort1.StopBits = IO.Ports.StopBits.Two
            Case "1.5"
                SerialPort1.StopBits = IO.Ports.StopBits.OnePointFive
            Case Else
                SerialPort1.StopBits = IO.Ports.StopBits.One
        End Select
        Select Case SerialPort1.StopBits
            Case IO.Ports.StopBits.None
                Comm_Setting.Split(",")(3) = "0"
            Case IO.Ports.StopBits.One
                Comm_Setting.Split(",")(3) = "1"
            Case IO.Ports.StopBits.Two
                Comm_Setting.Split(",")(3) = "2"
            Case IO.Ports.StopBits.OnePointFive
                Comm_Setting.Split(",")(3) = "1.5"
            Case Else
                Comm_Setting.Split(",")(3) = "1"
        End Select

        Comm_Setting.Split(",")(3) = CStr(SerialPort1.StopBits)
        ' The box shows parity, data bits and stop bits as they stand in Comm_Setting.
        Text1.Text = Comm_Setting.Split(",")(1) & "," & Comm_Setting.Split(",")(2) & "," & Comm_Setting.Split(",")(3)
        RichTextBox1.Focus()
    End Sub

    Private Function WayOut() As Boolean
        Try
            If Capture_Renamed = 1 Then
                Dim Dummy As Object
                If MsgBox("You are currently capturing to a file." & vbCrLf & _
                    "Do you want to close the file and exit?.", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Confirm exit") = MsgBoxResult.Yes Then
                    Dummy = "exit"
                    SUBCapture(Dummy)

                Else
                    WayOut = True

                    Exit Function
                End If
            End If
            WayOut = True
            ' iDropData above zero also triggers the save prompt.
            If (RichTextBox1.TextLength <> richtextboxsize) Or pTextChanged Or iDropData > 0 Then ' if user typed anything since last save should prompt to save first
                Select Case MsgBox("Do you want to save your work ?", MsgBoxStyle.YesNoCancel)
                    Case MsgBoxResult.Yes
                        mnuSave_Click(mnuSave, New System.EventArgs())
                    Case MsgBoxResult.Cancel
                        ' Cancel returns with WayOut True.
                        Exit Function
                    Case Else

                End Select
            End If
            Try
                CloseSerialPort()
            Catch ex As Exception

            End Try
            FileClose()
            SaveSetting(Me.ProductName, "Defaults", "PortN", SerialPort1.PortName)
            SaveSetting(Me.ProductName, "Defaults", "BaudRate", SerialPort1.BaudRate)

            SaveSetting(Me.ProductName, "Defaults", "Parity", SerialPort1.Parity)
            SaveSetting(Me.ProductName, "Defaults", "DataBits", SerialPort1.DataBits)
            ' Stop bits are saved as the text 0, 1, 1.5 or 2.
            Select Case SerialPort1.StopBits
                Case IO.Ports.StopBits.None
                    SaveSetting(Me.ProductName, "Defaults", "StopBits", "0")
                Case IO.Ports.StopBits.One
                    SaveSetting(Me.ProductName, "Defaults", "StopBits", "1")
                Case IO.Ports.StopBits.OnePointFive
                    SaveSetting(Me.ProductName, "Defaults", "StopBits", "1.5")
                Case IO.Ports.StopBits.Two
                    SaveSetting(Me.ProductName, "Defaults", "StopBits", "2")
            End Select

            SaveSetting(Me.ProductName, "Defaults", "FlowCtl", FlowControl.SelectedIndex)
            SaveSetting(Me.ProductName, "Defaults", "LastDirectory", CommonDialog1Open.InitialDirectory)
            ' TipHelp is saved as CInt of a Boolean: -1 when checked, 0 when not.
            SaveSetting(Me.ProductName, "Update5", "TipHelp", CStr(CInt(mnuMouseTipHelp.Checked)))
            Dim N As Object
            ' Forms are closed from the last down to index 1, so closing one does not shift those
            ' still to visit; index 0 is not closed here.
            For N = My.Application.OpenForms.Count - 1 To 1 Step -1
                My.Application.OpenForms.Item(N).Close()

            Next
            WayOut = False

        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' One-shot: hides lblSent, turns itself off and gives the focus back to the text box.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick
        On Error GoTo L0

        RichTextBox1.Focus()
        lblSent.Visible = False
        Timer1.Enabled = False

        Exit Sub
L0:
    End Sub

    ''' <summary>
    ''' Sets each dialog's InitialDirectory to the folder part of its last FileName, e.g.
    ''' D:\logs\a.txt gives D:\logs\; errors are skipped by On Error Resume Next.
    ''' </summary>
    Sub SetPath()

        On Error Resume Next
        'exctact path from last file
        'used by 'common dialog file open' to keep in a 'good'
        CommonDialog1Open.InitialDirectory = Microsoft.VisualBasic.Left(CommonDialog1Open.FileName, Len(CommonDialog1Open.FileName) - Len(IO.Path.GetFileName(CommonDialog1Open.FileName)))
        CommonDialog1Save.InitialDirectory = Microsoft.VisualBasic.Left(CommonDialog1Save.FileName, Len(CommonDialog1Save.FileName) - Len(IO.Path.GetFileName(CommonDialog1Save.FileName)))
    End Sub


    ''' <summary>
    ''' Sets the zip component's source folder and file mask from FileNAME. This is a folder when
    ''' IncludeDirectoryEntries is on, else a single path or a folder followed by NUL-separated file
    ''' names.
    ''' </summary>
    Private Sub GetFileAndFolder(ByRef FileNAME As String)
        If ZalraLin1.IncludeDirectoryEntries Then
            ZalraLin1.SourceDirectory = FileNAME
            If Microsoft.VisualBasic.Right(ZalraLin1.SourceDirectory, 1) <> "\" Then ZalraLin1.SourceDirectory = ZalraLin1.SourceDirectory & "\"
            ZalraLin1.IncludeFileMask = "*.*"
        Else
            Dim ss As String, ss1
            Dim sfname As String, j As Short
            ss = ""
            If InStr(1, FileNAME, vbNullChar) = 0 Then
                ' A single path is split at its last backslash: the name, in quotes, becomes the
                ' mask and the rest the folder.
                ss1 = Split(FileNAME, "\")
                ss = ss1(UBound(ss1))
                sfname = Microsoft.VisualBasic.Left(FileNAME, Len(FileNAME) - Len(ss))
                ZalraLin1.IncludeFileMask = """" & ss & """"
                ZalraLin1.SourceDirectory = sfname
            Else
                ' ss1(0) is the folder and each later entry one name, e.g. a folder with a.txt and
                ' b.txt gives the mask "a.txt" "b.txt".
                ss1 = Split(FileNAME, vbNullChar)
                j = 0
                Do
                    j = j + 1
                    ss = ss & """" & ss1(j) & ChrW(34) & " "
                Loop While j < UBound(ss1)
                ss = Microsoft.VisualBasic.Left(ss, Len(ss) - 1) 'remove last space
                ZalraLin1.IncludeFileMask = ss
                ZalraLin1.SourceDirectory = ss1(0) & "\"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the part after the last / or \, e.g. "a/b\c.zip" gives "c.zip"; with neither, F is 1
    ''' and the whole name shows.
    ''' </summary>
    Private Sub ZipProgress(ByRef FileNAME)
        Dim F As Short, b As Short
        F = InStrRev(FileNAME, "/")
        b = InStrRev(FileNAME, "\")
        If b > F Then F = b
        F = F + 1
        frmZipProgress.Label2.Text = "Processing file  " & Mid(FileNAME, F)
    End Sub


    ''' <summary>
    ''' Item states are set when the menu closes, so on its next opening they match the text and
    ''' clipboard as they were at that moment.
    ''' </summary>
    Private Sub AutoVerbMenu_Closed(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripDropDownClosedEventArgs) Handles AutoVerbMenu.Closed
        If RichTextBox1.CanUndo = True Then
            Undo.Enabled = True
        Else
            Undo.Enabled = False
        End If


        If RichTextBox1.SelectedText <> "" Then
            Cut.Enabled = True
            Copy.Enabled = True
            Delete.Enabled = True
        Else
            Cut.Enabled = False
            Copy.Enabled = False
            Delete.Enabled = False
        End If


        ' Paste is enabled only when the clipboard holds text.
        If My.Computer.Clipboard.ContainsText = True Then
            Paste.Enabled = True
        Else
            Paste.Enabled = False
        End If
    End Sub

    Private Sub Undo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Undo.Click
        If RichTextBox1.CanUndo = True Then
            RichTextBox1.Undo()
        End If
    End Sub

End Class
