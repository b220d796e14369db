' Handles the File, Tools and Help menu commands of the main terminal form: opening, saving and
' clearing the data text box, launching tools, and reconfiguring the serial port around the
' port-based wizards. The form-level string BYPASS links tools to mnuOpen_Click. A handler clears
' it and shows a tool, and if the tool leaves a path in it, mnuOpen_Click loads that file without
' a dialog and then clears it. Handlers for the file tools and serial wizards first disable
' Timer1, and most close the port. They restore it afterwards through
' ComboPort_SelectedIndexChanged, PortSearch, SerialPort1.Open or the rate and format handlers.
' Unsaved work is detected by comparing the text length with richtextboxsize or by the
' pTextChanged flag, and both are reset after each successful load, save or clear.
Option Strict Off
Option Explicit On
Imports BSE.Windows.Forms
Imports System.ComponentModel
Imports System.Math
Imports System.IO.Ports
Imports Microsoft.VisualBasic.Compatibility

Partial Public Class frmLorriVioW
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The port is closed while the filters dialog is modal. Afterwards the port is restored before
    ''' any file is reopened, which is the reverse of the order used by the GeoConv and Merge
    ''' handlers. An empty ComboPort triggers a fresh port search instead of reselecting the current
    ''' port.
    ''' </summary>
    Public Sub mnuFilters_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFilters.Click
        Timer1.Enabled = False
        CloseSerialPort()
        ' BYPASS is cleared first, so a non-empty value after the dialog can only have been set
        ' while frmFilters was open.
        BYPASS = ""
        frmFilters.ShowDialog()

        If ComboPort.Text = "" Then
            PortSearch()
        Else
            ComboPort_SelectedIndexChanged(ComboPort, New System.EventArgs())
        End If

        ' mnuOpen_Click sees BYPASS set, skips the Open dialog and loads that path, then clears
        ' BYPASS itself. ActiveTool is not set here, so frmPlot is not reinitialised for this
        ' reload.
        If BYPASS <> "" Then
            mnuOpen_Click(mnuOpen, New System.EventArgs())
        End If
    End Sub

    Public Sub mnuFindText_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFindText.Click
        frmSearch.Show()
    End Sub

    Public Sub mnuGeoConv_File_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuGeoConv_File.Click
        'Shows the GEOCONV Tool
        Timer1.Enabled = False
        CloseSerialPort()

        BYPASS = ""
        ' ActiveTool stays True through the reopen below, so mnuOpen_Click reinitialises frmPlot
        ' even though BYPASS holds a path.
        ActiveTool = True

        frmFileGeoConv.ShowDialog()

        '**************************REOPEN FILE ON RETURN FROM TOOL*****************************
        If BYPASS <> "" Then
            mnuOpen_Click(mnuOpen, New System.EventArgs())
        End If

        '*************************Check to see if port is active*************************************
        If ComboPort.Text = "" Then
            PortSearch()
        Else
            ComboPort_SelectedIndexChanged(ComboPort, New System.EventArgs())
        End If

        '*************************Reset MouseHelp*************************************
        EnableMouseTipHelp((mnuMouseTipHelp.Checked), "Main", False)

        ' Both flags are cleared even when no file was reopened or the reopen was cancelled, so
        ' later mnuOpen_Click calls fall back to the Open dialog.
        BYPASS = ""
        ActiveTool = False
    End Sub

    Public Sub mnuLocked_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuLocked.Click

        ' Checked means locked, and each click toggles the state. Locking makes the box read-only,
        ' switches to the darker background and disables AutoVerbMenu. Unlocking reverses each of
        ' these, and the status bar text follows.
        If mnuLocked.Checked Then
            RichTextBox1.ReadOnly = False
            RichTextBox1.Cursor = Cursors.Default
            mnuLocked.Checked = False
            ToolStripStatusLabelDataEdit.Text = "Data edit: Not Locked"
            RichTextBox1.BackColor = ColorTranslator.FromOle(&HFFFFFF)
            AutoVerbMenu.Enabled = True
        Else
            RichTextBox1.ReadOnly = True
            RichTextBox1.Cursor = Cursors.Arrow
            mnuLocked.Checked = True
            ToolStripStatusLabelDataEdit.Text = "Data edit: Locked"
            RichTextBox1.BackColor = ColorTranslator.FromOle(&HD0D0D0)
            AutoVerbMenu.Enabled = False
        End If
    End Sub

    Public Sub mnuMerge_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuMerge.Click
        'Shows the MERGE Tool
        Timer1.Enabled = False
        CloseSerialPort()

        BYPASS = ""
        ' Follows the same sequence as the GeoConv handler: the tool is shown modally with the
        ' port closed, the file is reopened if the tool set BYPASS, then the port is restored and
        ' mouse tips are reapplied.
        ActiveTool = True

        frmMerge.ShowDialog()

        '**************************REOPEN FILE ON RETURN FROM TOOL*****************************
        If BYPASS <> "" Then
            mnuOpen_Click(mnuOpen, New System.EventArgs())

        End If

        '*************************Check to see if port is active*************************************
        If ComboPort.Text = "" Then
            PortSearch()
        Else
            ComboPort_SelectedIndexChanged(ComboPort, New System.EventArgs())

        End If

        '*************************Reset MouseHelp*************************************
        EnableMouseTipHelp((mnuMouseTipHelp.Checked), "Main", False)

        BYPASS = ""
        ActiveTool = False
    End Sub

    Public Sub mnuMouseTipHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuMouseTipHelp.Click

        ' Passing the inverse of the current check state turns tips on when they are off and off
        ' when they are on, for the main form.
        EnableMouseTipHelp(Not mnuMouseTipHelp.Checked, "Main", False)
    End Sub

    Public Sub mnuOpen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOpen.Click
        Dim Response As MsgBoxResult
        ' When the text box holds exactly this marker text, the handler only reveals the Filters
        ' menu and loads nothing.
        If RichTextBox1.Text = "Alex Sample" Then
            mnuFilters.Visible = True
            Exit Sub
        End If
        Try
            Activate()
            Dim Temp As Object
            '*************************Check to see if the file has been modified*****************

            If (RichTextBox1.TextLength <> richtextboxsize) Or (pTextChanged) Then
                ' Cancel also clears BYPASS, so a pending tool reload is dropped. Yes saves first
                ' through mnuSave_Click, and No discards the changes.
                Response = MsgBox("Do you want to save your current work first ?.", MsgBoxStyle.YesNoCancel)
                If Response = MsgBoxResult.Cancel Then
                    BYPASS = ""
                    Exit Sub
                ElseIf Response = MsgBoxResult.Yes Then
                    mnuSave_Click(mnuSave, New System.EventArgs())
                Else
                End If
            End If
            '**************************GET FILE PATH AND NAME*****************************
            If BYPASS = "" Then
                ' With no BYPASS path the user picks a file, and the chosen name is copied to the
                ' Save dialog so a later save defaults to it. Cancelling the dialog returns
                ' without touching any state.
                CommonDialog1Open.CheckFileExists = True
                CommonDialog1Open.CheckPathExists = True
                CommonDialog1Open.ShowReadOnly = False

                CommonDialog1Open.Title = "Open"
                CommonDialog1Open.Filter = "Text files  (*.txt)|*.txt|All files  (*.*)|*.*"
                'Open dialog as text files
                If CommonDialog1Open.ShowDialog() = System.Windows.Forms.DialogResult.Cancel Then Exit Sub
                CommonDialog1Save.FileName = CommonDialog1Open.FileName
            Else
                ' A tool-supplied path replaces the dialog and becomes the name used below for the
                ' caption and for plotting.
                CommonDialog1Open.FileName = BYPASS
            End If

            '************************Load file into RTF----------this blacks out the screen**************************
            RichTextBoxLoadFile(CommonDialog1Open.FileName, RichTextBox1)

            ' gTextBoxLen records the loaded length. iDropData, the count of bytes dropped from
            ' the buffer, restarts at zero; mnuSave_Click warns whenever it is above zero.
            gTextBoxLen = RichTextBox1.TextLength
            iDropData = 0

            filenam = CommonDialog1Open.FileName
            ' The path is split on backslashes and the last piece goes after Version in the
            ' caption. For example, a path ending in \logs\run1.txt gives Version & "run1.txt".
            Temp = SplitLine(filenam, "\", -1)
            Me.Text = Version & Temp(UBound(Temp))

            ' When plotting, frmPlot is repointed at the new file. It is reinitialised if the file
            ' came from the dialog or a tool is active. BYPASS is tested here, before the wrap-up
            ' clears it.
            If (pPLOTTING = True) Then

                frmPlot.File2PlotNAME = filenam

                If (BYPASS = "") Then frmPlot.InitializeForm(False)

                If (ActiveTool = True) Then frmPlot.InitializeForm(False)

            End If

            '****************************WRAP UP*****************************************************************
            richtextboxsize = RichTextBox1.TextLength
            ' The loaded length becomes the new baseline for the unsaved-changes test, the
            ' received counter restarts at zero, and blO_Flow is cleared before
            ' UpdateStatusReceived runs.
            pTextChanged = False
            BYPASS = ""
            RCVD = 0
            blO_Flow = False     'Force update
            UpdateStatusReceived()
            SetPath()
        Catch Exc As System.OutOfMemoryException
            ' Both memory-type failures get the same buffer-size advice, and any other exception
            ' shows its own message. BYPASS is left as it was on these paths.
            MsgBox("Out of Memory for operation. Please set textbox buffer smaller.", MsgBoxStyle.Critical)
        Catch Exc As System.AccessViolationException
            MsgBox("Out of Memory for operation. Please set textbox buffer smaller.", MsgBoxStyle.Critical)
        Catch Exc As Exception
            ' Display the exception's message.
            MsgBox(Exc.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    Public Sub mnuNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuNew.Click
        Dim Response As Object
        '**********************Has the text in the RTF box changed***********************************
        If (RichTextBox1.TextLength <> richtextboxsize) Or (pTextChanged = True) Then
            'Ask and save changed text
            Response = MsgBox("Do you want to save your current work ?", MsgBoxStyle.YesNoCancel)
            ' Uses the same unsaved-work test as mnuOpen_Click. Cancel aborts the clear, and Yes
            ' saves before clearing.
            If Response = MsgBoxResult.Cancel Then Exit Sub
            If Response = MsgBoxResult.Yes Then mnuSave_Click(mnuSave, New System.EventArgs())
        End If

        '*********************Ready to make new Data Screen***************************************
        RichTextBox1.Text = ""
        ' The drop count and length are reset, then the progress bar is set from the now-empty
        ' box, so no buffer state carries over.
        iDropData = 0
        gTextBoxLen = 0

        setProgressBarByRichText()

        richtextboxsize = RichTextBox1.TextLength
        pTextChanged = False
        ' "Untitled" is the name mnuSave_Click checks when deciding whether to prefill the Save
        ' dialog with the current file name.
        filenam = "Untitled"
        Me.Text = Version & filenam
        CommonDialog1Open.FileName = ""
        RCVD = 0
        blO_Flow = False  'Force Update
        UpdateStatusReceived()

        If pPLOTTING = True Then
            frmPlot.File2PlotNAME = "Untitled"
            ' The plot's file number is closed before reinitialising, and the oscilloscope trace
            ' and slider return to their starting values.
            FileClose(frmPlot.File2PlotNUM)
            frmPlot.InitializeForm(False)
            frmPlot.Oscilloscope1.Clear()
            frmPlot.Slider1.Value = 10
        End If
    End Sub

    Public Sub mnuPBlock_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPBlock.Click

        ' If the executable cannot be started, Shell raises an error that lands on the handler
        ' below. A non-zero return is the id of the started process.
        On Error GoTo Error_Renamed

        '************************ RUN PBLOCKR.EXE ******************************

        If Shell(My.Application.Info.DirectoryPath & "\pBlock.exe", vbNormalFocus) <> 0 Then
            Exit Sub
        Else
            ' Reached only when Shell returns zero.
            MsgBox("Error while opening Block modeling application.")
        End If
        Exit Sub

Error_Renamed:
        MsgBox("Block modeling application not found." & Chr(13) & Chr(10) & "pBlock.exe and LorriViow must reside in the same folder.")
    End Sub

    Public Sub mnuPDyke_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPDyke.Click

        ' Uses the same launch pattern as the pBlock handler, here for pDyke.exe in the
        ' application folder.
        On Error GoTo Error_Renamed

        '************************ RUN PDYKER.EXE ******************************

        If Shell(My.Application.Info.DirectoryPath & "\pDyke.exe", vbNormalFocus) <> 0 Then
            Exit Sub
        Else
            MsgBox("Error while opening Dyke modeling application.")
        End If
        Exit Sub

Error_Renamed:
        MsgBox("Dyke modeling application not found." & Chr(13) & Chr(10) & "pDyke.exe and LorriViow must reside in the same folder.")
    End Sub

    Private Sub mnuGraphProfile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuGraphProfile.Click
        Try


            ' The polling timer is stopped before the plot is shown and is not restarted here. The
            ' plot is pointed at the current file name, brought forward, and restored if it was
            ' minimised.
            Timer1.Enabled = False
            frmPlot.File2PlotNAME = filenam
            frmPlot.Show()
            frmPlot.BringToFront()
            frmPlot.Activate()
            If frmPlot.WindowState = System.Windows.Forms.FormWindowState.Minimized Then frmPlot.WindowState = System.Windows.Forms.FormWindowState.Normal
        Catch ex As Exception

            MsgBox(ex.Message)

        End Try
    End Sub

    ''' <summary>
    ''' Repeats mnuGraphProfile_Click step for step, but carries no Handles clause.
    ''' </summary>
    Public Sub mnuProfile_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Try


            Timer1.Enabled = False
            frmPlot.File2PlotNAME = filenam
            frmPlot.Show()
            frmPlot.BringToFront()
            frmPlot.Activate()
            If frmPlot.WindowState = System.Windows.Forms.FormWindowState.Minimized Then frmPlot.WindowState = System.Windows.Forms.FormWindowState.Normal
        Catch ex As Exception
            MsgBox(ex.Message)


        End Try

    End Sub

    Public Sub mnuProgBasePC2C_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuProgBasePC2C.Click

        ' An open port is required. Unlike the DGPS handler, the port stays open while the base
        ' dialog runs, and only the rate and line format are reapplied afterwards.
        If Not SerialPort1.IsOpen Then
            MsgBox("No serial port currently open. " & Chr(13) & Chr(10) & "Before proceeding you must set LorriVioW to an active serial port.")
            Exit Sub
        End If

        Timer1.Enabled = False

        frmProgrammableBase.ShowDialog()
        ComboRate_SelectedIndexChanged(ComboRate, New System.EventArgs())

        'sets the parity, data and stopbites for this port
        Dim tempval As Char = Text1.Text.Split(",")(0)
        ' Text1 holds the line format as a parity letter, data bits and stop bits separated by
        ' commas. For example, "e,7,1" gives Even parity, 7 data bits and one stop bit. A field
        ' matching no case leaves that setting unchanged, and fewer than three fields makes the
        ' indexing throw.
        Select Case tempval
            Case "n"
                SerialPort1.Parity = IO.Ports.Parity.None
            Case "e"
                SerialPort1.Parity = IO.Ports.Parity.Even
            Case "o"
                SerialPort1.Parity = IO.Ports.Parity.Odd
        End Select

        ' Val reads the leading number of the second field, so "8" gives 8 data bits.
        SerialPort1.DataBits = Val(Text1.Text.Split(",")(1))
        Dim tempstop As String = Text1.Text.Split(",")(2)

        Select Case tempstop
            Case "1"
                SerialPort1.StopBits = IO.Ports.StopBits.One
            Case "n"
                SerialPort1.StopBits = IO.Ports.StopBits.None
            Case "2"
                SerialPort1.StopBits = IO.Ports.StopBits.Two
            Case "1.5"
                SerialPort1.StopBits = IO.Ports.StopBits.OnePointFive
        End Select

        ' A threshold of 1 raises DataReceived for each byte received, and polling then resumes.
        SerialPort1.ReceivedBytesThreshold = 1

        Timer1.Enabled = True

    End Sub

    Public Sub mnuRcvDGPS_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuRcvDGPS.Click

        If Not SerialPort1.IsOpen Then
            MsgBox("No serial port currently open. " & Chr(13) & Chr(10) & "Before proceeding you must set LorriVioW to an active serial port.")
            Exit Sub
        End If

        Timer1.Enabled = False
        ' The open-port check only confirms that a port was chosen. The port is closed while
        ' frmReceiveDGPS is modal and reopened with the same object afterwards.
        CloseSerialPort()
        frmReceiveDGPS.ShowDialog()

        SerialPort1.Open()
        Timer1.Enabled = True

    End Sub

    Public Sub mnuUnZIP_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuUnZIP.Click

        On Error GoTo UnZipError

        ' The current extraction flags are saved here and restored only on the error path below.
        Dim OldIncludeDirectoryEntries As Object = ZalraLin1.IncludeDirectoryEntries
        Dim OldStorePaths As Object = ZalraLin1.StorePaths

        CommonDialog1Open.CheckFileExists = True
        CommonDialog1Open.CheckPathExists = True
        CommonDialog1Open.ShowReadOnly = False
        CommonDialog1Open.Title = "Select ZIP file"
        CommonDialog1Open.Filter = "ZIP files  (*.zip)|*.zip|All files  (*.*)|*.*"
        If CommonDialog1Open.ShowDialog() = System.Windows.Forms.DialogResult.Cancel Then Exit Sub

        ' Extraction takes every entry of the chosen archive into a folder picked with the
        ' component's folder browser. An empty folder result means the user backed out.
        ZalraLin1.Action = ObreRa.saxAction.saxUnZip_EXTRACT
        ZalraLin1.IncludeFileMask = "*.*"
        ZalraLin1.ZipFileName = CommonDialog1Open.FileName
        ZalraLin1.ExtractDirectory = ZalraLin1.BrowseForFolder(Me.Handle.ToInt32(), "Select destination folder")
        If ZalraLin1.ExtractDirectory = "" Then Exit Sub

        ' DoEvents before and after showing the progress form lets both forms repaint before the
        ' blocking Extract call.
        System.Windows.Forms.Application.DoEvents()
        frmZipProgress.Show()
        System.Windows.Forms.Application.DoEvents()

        Dim ZipResult As Object
        ' Extract is retried in a loop. A result of 0 is success, 82 is the password case, and
        ' anything else ends with the component's error text. For 82 the user can open
        ' frmZipOptions on the tab at index 4, and the loop retries only when a non-empty password
        ' is set and enabled.
        Do
            ZipResult = ZalraLin1.Extract()
            If ZipResult = 0 Then
                If ZalraLin1.ExtractDirectory <> "" Then
                    ' After a successful extraction, the extract folder becomes the starting
                    ' folder for later Open and Save dialogs.
                    CommonDialog1Open.InitialDirectory = ZalraLin1.ExtractDirectory
                    CommonDialog1Save.InitialDirectory = ZalraLin1.ExtractDirectory
                End If
                Exit Do
            ElseIf ZipResult = 82 Then
                frmZipProgress.Visible = False
                Response = MsgBox("This zip file has been password protected." & vbCr & "Do you want to set up the pssword ?", MsgBoxStyle.YesNo)
                If Not Response = MsgBoxResult.Yes Then Exit Do
                Dim ZipOptions As New frmZipOptions
                ZipOptions.Activate()
                ZipOptions.TabStrip1.Tabs.Item(4).Selected = True
                ZipOptions.ShowDialog()
                If Not (ZalraLin1.Password <> "" And ZalraLin1.UsePassword) Then
                    MsgBox("Password not set")
                    Exit Do
                End If
                frmZipProgress.Visible = True
            Else
                MsgBox("ZIP process:               " & vbCrLf & ZalraLin1.GetUnzipErrorDescription(CInt(ZipResult)))
                Exit Do
            End If
        Loop

        ' Each exit from the loop ends here by calling the progress form's button handler.
        frmZipProgress.Command1_Click(Nothing, New System.EventArgs())
        Exit Sub

UnZipError:
        ZalraLin1.IncludeDirectoryEntries = OldIncludeDirectoryEntries
        ZalraLin1.StorePaths = OldStorePaths
    End Sub

    Public Sub mnuCoordCalculator_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCoordCalculator.Click
        VB6.ShowForm(frmGeoConv, VB6.FormShowConstants.Modal, Me)
    End Sub

    Public Sub mnuWpntPC2Console_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuWpntPC2Console.Click
        ' frmWayPoints is re-enabled before the port check, so this happens even when the check
        ' fails.
        frmWayPoints.Enabled = True

        If Not SerialPort1.IsOpen Then
            MsgBox("No serial port currently open. " & Chr(13) & Chr(10) & "Before proceeding you must set LorriVioW to an active serial port.")
            Exit Sub
        End If

        Timer1.Enabled = False

        ' The wizard closes with Cancel however it ends, and it leaves the port at 115200 8N1, so
        ' the terminal's settings (parity letter, data bits, stop bits in Text1) always come back.
        frmWayPoints.ShowDialog()
        ComboRate_SelectedIndexChanged(ComboRate, New System.EventArgs())
        ' The baud rate is also set directly from the ComboRate text, so "9600" gives 9600.
        SerialPort1.BaudRate = CInt(Val(ComboRate.Text))
        Text1_TextChanged(Text1, New System.EventArgs())
        SerialPort1.ReceivedBytesThreshold = 1
        Timer1.Enabled = True
    End Sub

    Public Sub mnuPort_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPort.Click
        PortSearch()
    End Sub

    Public Sub mnuReadme_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReadme.Click
        GetHelp("Readme.txt")
    End Sub

    Public Sub mnuHTMLHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHtmlHelp.Click
        ' If HTML help cannot be opened, the user may fall back to the plain Readme through
        ' mnuReadme_Click.
        If GetHTMLHelp() = False Then
            If MsgBox("Failed to open HTML Help. " & Chr(13) & "Do you want to open the Readme.txt file instead ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then mnuReadme_Click(mnuReadme, New System.EventArgs())
        Else
        End If
    End Sub

    Public Sub mnuSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSave.Click
        On Error GoTo SaveWRONG
        CommonDialog1Save.Tag = 2097152 'Set the default file attribute to normal
        CommonDialog1Save.OverwritePrompt = True
        ' A named file prefills the dialog with its name, unless bytes were dropped from the
        ' buffer. In that case a new name without the directory is suggested, made by inserting a
        ' yyMMdd_HHmmss timestamp between the base name and the extension, so "run.txt" becomes
        ' "run", then the stamp, then ".txt".
        If filenam <> "Untitled" Then
            If iDropData > 0 Then
                MsgBox("Textbox cache buffer droped " & iDropData & " bytes. System recommands you save to other file." & vbCrLf & "Press 'F6' can change the buffer size.")
                CommonDialog1Save.FileName = System.IO.Path.GetFileNameWithoutExtension(filenam) & Format(Now, "yyMMdd_HHmmss") & System.IO.Path.GetExtension(filenam)
            Else
                CommonDialog1Save.FileName = filenam
            End If
        Else
            ' An untitled buffer gets no suggested name. The warning shows the buffer limit in MB
            ' with three decimals, so 8388608 bytes shows as 8.000.
            If iDropData > 0 Then
                MsgBox("Due to Textbox cache buffer limitation, system droped " & iDropData & " bytes ahead." & vbCrLf & "Press 'F6' can change the buffer size. Current buffer is " & FormatNumber(gTextBoxMaxBuffer / 2 ^ 20, 3) & " MB.")
            End If
        End If
        CommonDialog1Save.Title = "Save As"
        CommonDialog1Save.Filter = "Text files  (*.txt)|*.txt|All files  (*.*)|*.*"

        'Save dialog using text files
        If CommonDialog1Save.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub

        ' The chosen name is mirrored to the Open dialog so both dialogs point at the same file.
        CommonDialog1Open.FileName = CommonDialog1Save.FileName

        ' While plotting, all VB file numbers are closed before the box is written out as plain
        ' text.
        If pPLOTTING Then FileClose()
        RichTextBox1.SaveFile(CommonDialog1Save.FileName, RichTextBoxStreamType.PlainText)
        filenam = CommonDialog1Save.FileName

        Dim Temp As Object = SplitLine(filenam, "\", -1)
        Me.Text = Version & Temp(UBound(Temp))

        ' Counters and the unsaved-changes baseline are reset as after a load, and a plotting view
        ' is reinitialised on the saved file.
        RCVD = 0
        blO_Flow = False 'Force Update
        UpdateStatusReceived()
        richtextboxsize = RichTextBox1.TextLength
        pTextChanged = False

        If pPLOTTING Then

            frmPlot.File2PlotNAME = filenam
            frmPlot.InitializeForm(False)
        End If

        SetPath()
        Exit Sub

SaveWRONG:

        ' Error 32755 ends silently, and error 7 gets the out-of-memory advice. Any other error
        ' gets the generic file message.
        If Err.Number = 32755 Then

        ElseIf Err.Number = 7 Then
            MsgBox("Out of Memory. Save long files in smaller sections.")
        Else
            MsgBox("Error when saving file. Check drive, file path and name.")
        End If
    End Sub

    Public Sub mnuSoftwareUpgrade_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSoftwareUpgrade.Click
        ' The port must be open first, yet it is closed for the modal upgrade form and reopened
        ' afterwards only if that form left it closed.
        If Not SerialPort1.IsOpen Then
            MsgBox("No serial port currently open. " & Chr(13) & Chr(10) & "Before proceeding with software upgrade you must set LorriVioW to an active serial port.")
            Exit Sub
        End If
        CloseSerialPort()
        Timer1.Enabled = False
        VB6.ShowForm(frmSUopen, VB6.FormShowConstants.Modal, Me)
        frmSUopen.Close()
        If Not SerialPort1.IsOpen Then SerialPort1.Open()
        Timer1.Enabled = True
    End Sub

    Public Sub mnuText_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuText.Click
        ' TextON mirrors the menu check, and the status bar label reports the new state.
        If mnuText.Checked Then
            'Turns text window off if on already
            mnuText.Checked = False
            ToolStripStatusLabelTextWindow.Text = "Text window: Not Active"
            TextON = False
        ElseIf Not mnuText.Checked Then
            'Turns text window on if window not active already
            mnuText.Checked = True
            ToolStripStatusLabelTextWindow.Text = "Text window: Active"
            TextON = True
        End If
    End Sub

End Class
