' Merges a magnetometer log with a DGPS log by time stamp, writing each magnetometer row to a
' temporary file with GPS coordinates appended or written over its own. That file is renamed to a
' user-chosen name when the form closes. The two open handlers only check that a file holds data
' and keep its full path, then close it again. The merge handler reopens both files, checks that
' their time ranges overlap, rewinds them, and walks the magnetometer rows against a sliding pair
' of consecutive valid GPS records (the GPStime/GPSCoord fields and the ...AFTER fields).
' Form-level fields carry lines, times and coordinates between the helper methods, so NextMAGline,
' NextGPSLine and the window shifts must run in the order the main loop uses. Output-format,
' overwrite and interpolation settings are loaded from the registry on load and saved back on
' close.
Option Strict Off
Option Explicit On


Friend Class frmMerge
	Inherits System.Windows.Forms.Form
	Public MAGfileNum As Short 'file number for the magnetometer data
	Public GPSfileNum As Short 'file number for the DGPSdata
	''' <summary>
	''' Full path of the temporary merge output; it stays empty until a merge runs, and SaveFile
	''' offers nothing while it is empty.
	''' </summary>
	Dim DMYfile As String
	Dim DummyFile As Short 'file number for the temporaty Dummy file containing the merge
	Public MAGDataline As String 'items of data from each file
	Public GPSDataline As String
	Public MAGtime As String 'time from MAGDataline
	Public GPStime As String 'time from GPSDataline
	Public MAGCoord1 As String
	Public MAGCoord2 As String
	Public GPSCoord1 As String
	Public GPSCoord2 As String
	Public IndexMAGTime As Short 'index of time within MAGDataline
	Public IndexGPSTime As Short 'index of time within GPSDataline
	Public IndexMAGCoord1 As Short 'index of coordinates within MAGDataline
	Public IndexMAGCoord2 As Short
	Public IndexGPSCoord1 As Short 'index of coordinates within GPSDataline
	Public IndexGPSCoord2 As Short
	Dim Overwrite As Boolean 'Overwrite the original coordinates?
	Dim StopMerging As Boolean 'Follows the progress of the mergig function
	''' <summary>
	''' Set by NextMAGline only when a usable row is left in the MAG fields; ReachedEnd uses it so
	''' the last row of the file is still merged after EOF becomes true.
	''' </summary>
	Dim Pending As Boolean 'a valid MAG reading is read but not yet merged
	Dim DONE As Boolean 'DONE=TRUE after a succesful save
	Dim InterpolationActive As Boolean 'if TRUE will attempt to insert the missing GPS coordinates if interpolation is possible.
	Dim PrevGPS As String 'when it loops back for interpolation, it will restore PrevGPS to the latest GPSDataline
	Dim PrevMAG As String 'when it loops back for interpolation it will restore PrevMAG to the latest MAGDataline
	''' <summary>
	''' The ...AFTER fields hold the valid GPS record that follows the current one, so every MAG
	''' time is judged against the pair GPStime..GPStimeAFTER.
	''' </summary>
	Public GPStimeAFTER As String
	Public GPSCoord1AFTER As String
	Public GPSCoord2AFTER As String
	Dim LastGPS As String 'Used to verify that the times of the files DO overlap before attempting to find the first magnetometer time within the dgps file.
	Dim FirstGPS As String
	Dim LastMAG As String
	Dim FirstMAG As String
	''' <summary>
	''' NM, MI and MD are declared as Object, so += 1 works through late binding under Option Strict
	''' Off.
	''' </summary>
	Dim NM As Object 'count of records not merged
	Dim MI As Object 'count of records merged with interpolation
	Dim MD As Object 'count of records merged directly
	Dim SummaryText As String 'just a tiny string to summarize the count of merged/notmerged records
	
	Private Sub CheckInterpolate_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckInterpolate.CheckStateChanged
		' This flag only chooses the wording of the summary; the merge loop reads
		' CheckInterpolate.CheckState directly.
		InterpolationActive = (CheckInterpolate.CheckState <> System.Windows.Forms.CheckState.Unchecked)
	End Sub
	
	
	Private Sub CheckPadded_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckPadded.CheckStateChanged
        ' Val gives 0 for a blank or non-numeric combo text, so the format is then rebuilt with 0
        ' digits or decimals.
        GenerateFormat(Val(ComboDigits.Text), Val(ComboDecimal.Text), CheckPadded.CheckState)
    End Sub
	
	
	Private Sub ComboDecimal_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ComboDecimal.SelectedIndexChanged
		
		GenerateFormat(Val(ComboDigits.Text), Val(ComboDecimal.Text), CheckPadded.CheckState)
		
	End Sub
	
	
	Private Sub ComboDigits_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ComboDigits.SelectedIndexChanged
		
		GenerateFormat(Val(ComboDigits.Text), Val(ComboDecimal.Text), CheckPadded.CheckState)
		
	End Sub
	
	
	Private Sub CommExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CommExit.Click
		
		' The same button acts as Stop during a merge and as Exit otherwise, with its caption as
		' the only state. Stop works mid-merge only because the merge loops call DoEvents, which
		' lets this click be handled.
		If CommExit.Text = "&Stop" Then
			StopMerging = True
			
		End If
		
		If CommExit.Text = "&Exit" Then
			Me.Close()
		End If
		
	End Sub
	
	
	Private Sub CommGopen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CommGopen.Click
		Dim backslashPos As Short
		Dim reply As Short
		FileClose(GPSfileNum)
		txtGPSfile.Text = ""
		
		ProgressBar2.Value = 0
		ProgressBar1.Value = 0
		
		'ERROR HANDLER
		On Error GoTo errhand
		
		'OPENFILE DIALOG
		CommonDialog1MOpen.ShowReadOnly = False
		CommonDialog1MOpen.Filter = "Text files (*.txt)|*.txt|All files (*.*)|*.*"
		CommonDialog1MOpen.Title = "Open GPS file"
		
		reply = CommonDialog1MOpen.ShowDialog
		If reply = Windows.Forms.DialogResult.Cancel Then Exit Sub
		
		backslashPos = CommonDialog1MOpen.FileName.LastIndexOf("\")
		
		' Only the bare file names are compared, so two files with the same name in different
		' folders are also refused.
		If CommonDialog1MOpen.FileName.Substring(backslashPos + 1) = (txtMAGfile.Text) And txtMAGfile.Text <> "" Then
			MsgBox("Please select different files for GPS and magetometer.  ")
			Exit Sub
		End If
		'OPEN FILE
		GPSfileNum = FreeFile
		
		' The file is opened here only to check that it has usable data and to size the progress
		' bar. It is closed again below and reopened by commMerge2_Click.
		FileOpen(GPSfileNum, CommonDialog1MOpen.FileName, OpenMode.Input, OpenAccess.Read)
		' The folder is the full path minus the file name, keeping the trailing backslash.
		' Example: "C:\data\gps.txt" minus "gps.txt" gives "C:\data\", which is shared with the
		' main form's dialog.
		CommonDialog1MOpen.InitialDirectory = Microsoft.VisualBasic.Left(CommonDialog1MOpen.FileName, Len(CommonDialog1MOpen.FileName) - Len(System.IO.Path.GetFileName(CommonDialog1MOpen.FileName)))
		frmLorriVioW.CommonDialog1Open.InitialDirectory = CommonDialog1MOpen.InitialDirectory
		
		
		
		' FirstDataLine returns "NADA" when it finds no data line; clearing the box makes the
		' merge handler refuse to start.
		GPSDataline = FirstDataLine(GPSfileNum, 0, False)
        If GPSDataline = "NADA" Then
            'No valid data found
            'close the file if open
            FileClose(GPSfileNum)
            'going back to the beginning
            txtGPSfile.Text = ""
            Exit Sub
        End If
		
		'Load Setup window
		Dim newfrmMergeSetup As New frmMergeSetup
		newfrmMergeSetup.Visible = True
		newfrmMergeSetup.Activate()
        EnableMouseTipHelp((frmLorriVioW.mnuMouseTipHelp.Checked), "Merge", True)
		
		' The box shows the bare name, while its Name property keeps the full path that
		' commMerge2_Click passes to FileOpen.
		txtGPSfile.Text = CommonDialog1MOpen.FileName.Substring(backslashPos + 1)
		txtGPSfile.Name = CommonDialog1MOpen.FileName
		
		
		' Seek returns the next byte position, which reaches LOF+1 at end of file, so a maximum of
		' LOF+2 keeps every progress value in range, even for an empty file.
		ProgressBar2.Max = 2 + LOF(GPSfileNum)
		ProgressBar2.Value = 0
		
        mnuSeparator.Enabled = False

		CommonDialog1MOpen.InitialDirectory = Microsoft.VisualBasic.Left(CommonDialog1MOpen.FileName, Len(CommonDialog1MOpen.FileName) - Len(System.IO.Path.GetFileName(CommonDialog1MOpen.FileName)))
		FileClose(GPSfileNum)
		Exit Sub
errhand: 
		' Error 32755 is passed over silently and leaves the box as it is; any other error closes
		' the file and clears the box.
		If Err.Number <> 32755 Then
			
			MsgBox("Error while opening the file. Check path, file name and attributes, proper data format and delimiter.   ")
			FileClose(GPSfileNum)
			txtGPSfile.Text = ""
		End If
	End Sub
	
	
	''' <summary>
	''' Runs the whole merge on the UI thread. A normal end or a user stop goes through bye, which
	''' writes a summary or stop marker as the last output line. A failed check goes through
	''' cleanup, which resets the form without writing anything more.
	''' </summary>
	Private Sub commMerge2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles commMerge2.Click
		
		On Error GoTo mainerrhand
        If txtMAGfile.Text = "" Then
            MsgBox("Please open the file with the magnetometer's raw data.")
            Exit Sub
        End If
        If txtGPSfile.Text = "" Then
            MsgBox("Please open the file with the DGPS corrected data. ")
            Exit Sub
        End If
		
		' FileClose with no argument closes every file opened with the VB file functions,
		' including a dummy file left from an earlier run, before FreeFile hands out new numbers.
		FileClose()
		MAGfileNum = FreeFile
        FileOpen(MAGfileNum, txtMAGfile.Name, OpenMode.Input, OpenAccess.Read)
        GPSfileNum = FreeFile
        FileOpen(GPSfileNum, txtGPSfile.Name, OpenMode.Input, OpenAccess.Read)
        ' The overlap check reads each file to its last line, which is why all files are rewound
        ' with Seek below.
        If MAG_GPStimeOverlap() = False Then GoTo cleanup
        DummyFile = FreeFile
		
		'determine where the dummy file is to be created
		DMYfile = My.Application.Info.DirectoryPath
		If Microsoft.VisualBasic.Right(DMYfile, 1) <> "\" Then DMYfile = DMYfile & "\"
		DMYfile = My.Computer.FileSystem.SpecialDirectories.Temp & "\"
		' Output always goes to dummy.dmy in the temp folder; OpenMode.Output truncates it, so
		' each merge replaces the previous one unless it was saved.
		DMYfile = DMYfile & "dummy.dmy"
		
		FileOpen(DummyFile, DMYfile, OpenMode.Output, OpenAccess.Write, OpenShare.LockReadWrite) 'LockReadWrite
		
		Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
		
		' Exit becomes Stop, and every control that could open a file or start another merge stays
		' disabled until bye or cleanup reverses it.
		CommExit.Text = "&Stop"
		commMerge2.Enabled = False
		CommGopen.Enabled = False
		CommMopen.Enabled = False
		mnuOpenGps.Enabled = False
		mnuOpenMag.Enabled = False
		mnuExit.Enabled = False
		mnuStart.Enabled = False
        DONE = False

        ProgressBar1.Max = 2 + LOF(MAGfileNum)
        ProgressBar1.Value = 0

		ProgressBar2.Max = 2 + LOF(GPSfileNum)
		ProgressBar2.Value = 0
		
		StopMerging = False
		' Starts True so the row found by FindFirst counts as waiting to be merged if it is
		' already valid and NextMAGline is never called.
		Pending = True
		MD = 0 'number of records merged directly
		MI = 0 'number of records merged interpolating the MIDDLE coordinates
		NM = 0 'number of records NOT merged
		gINVALIDtime = 0 'counts time stamps with invalid format (missing hour / minutes / seconds)
		' Position 1 is the first byte in VB file numbering.
		Seek(DummyFile, 1)
		Seek(MAGfileNum, 1)
		Seek(GPSfileNum, 1)
		
		' A False result aborts through cleanup, leaving no summary in the output.
		If FindFirst(MAGtime, Len(MAGDataline), MAGfileNum, DummyFile) = False Then
			MsgBox("   Failed to find selected time in the MAGNETOMETER file.   ")
            GoTo cleanup
        End If

		ProgressBar1.Value = (Seek(MAGfileNum))
		MAGtime = TimeConv(MAGtime)
        MAGCoord1 = GetValue(MAGDataline, IndexMAGCoord1, "Mag File")
        MAGCoord2 = GetValue(MAGDataline, IndexMAGCoord2, "Mag File")
		
		' Steps forward until a MAG row has a usable time and both coordinates. NextMAGline writes
		' each skipped row to the output, marked. On EOF or a stop, control jumps to skip so
		' ReachedEnd decides what happens.
		Do Until (MAGtime <> "-1" And (MAGCoord1 <> "NoValue") And (MAGCoord2 <> "NoValue"))
            Call NextMAGline()
            If EOF(MAGfileNum) Or StopMerging Then GoTo skip
		Loop 
        GPSDataline = FirstDataLine(GPSfileNum, 0, False)
        ProgressBar2.Value = Seek(GPSfileNum)
        GPStime = GetValue(GPSDataline, IndexGPSTime, "GPS File")
		GPStime = TimeConv(GPStime)
        GPSCoord1 = GetValue(GPSDataline, IndexGPSCoord1, "GPS File")
        GPSCoord2 = GetValue(GPSDataline, IndexGPSCoord2, "GPS File")
		
		' NextGPSLine fills only the ...AFTER fields, so they are copied into the current fields
		' after each call.
		Do Until (GPStime <> "-1") And (GPSCoord1 <> "NoValue") And (GPSCoord2 <> "NoValue")
            Call NextGPSLine()
            If StopMerging Or EOF(GPSfileNum) Then GoTo skip
            GPStime = GPStimeAFTER
            GPSCoord1 = GPSCoord1AFTER
            GPSCoord2 = GPSCoord2AFTER
        Loop 
        ' Loads the following valid record into the ...AFTER fields, which sets up the window.
        ' Example: GPS rows at 100 and 110 give GPStime 100 and GPStimeAFTER 110.
        Call NextGPSLine()
        If EOF(GPSfileNum) Then GoTo skip
		
		While StopMerging = False
			
			' With GPStime 100 and GPStimeAFTER 110: MAG 95 is not merged, 100 takes the current
			' coordinates, and 110 takes the AFTER record's coordinates and slides the window. A
			' MAG time of 105 is interpolated, or left unmerged when the box is unchecked. A MAG
			' time of 120 slides the window without using up the MAG row.
			If Val(MAGtime) < Val(GPStime) Then
				
				Call NoMerge()
				
			ElseIf Val(MAGtime) = Val(GPStime) Then 
				
				Call MergeAndContinue()
				
			ElseIf Val(MAGtime) = Val(GPStimeAFTER) Then 
				
				Call MergeAndAdvance()
				
			ElseIf Val(MAGtime) < Val(GPStimeAFTER) Then 
				
				If CheckInterpolate.CheckState Then
					Call InterpolateAndMerge()
				Else
					Call NoMerge()
				End If
				
			Else
				' GoTo skip bypasses NextMAGline, so the same MAG row is compared again against
				' the new window; the window keeps sliding until it reaches the MAG time or the
				' GPS file runs out.
				GPStime = GPStimeAFTER
				GPSCoord1 = GPSCoord1AFTER
				GPSCoord2 = GPSCoord2AFTER
				Call NextGPSLine()
				GoTo skip
				
			End If
            Call NextMAGline()
skip: 
            If ReachedEnd() Then GoTo bye
            ' Keeps the form responsive and lets a Stop click set StopMerging, which ends the
            ' While and falls through to bye.
            System.Windows.Forms.Application.DoEvents()
        End While 

bye: 
        If StopMerging Then
            ' The summary keeps its "/" prefixes in the file; only the message box strips them.
            PrintLine(DummyFile, "<< Merging Stopped by user >>")
        Else
            PrintLine(DummyFile, SummaryText)
        End If
		
		CommExit.Text = "&Exit"
		commMerge2.Enabled = True
		CommGopen.Enabled = True
		CommMopen.Enabled = True
		mnuOpenGps.Enabled = True
		mnuOpenMag.Enabled = True
		mnuExit.Enabled = True
		mnuStart.Enabled = True
		mnuSeparator.Enabled = True
		
        ' Closing the dummy file releases it so SaveFile can rename it when the form closes; until
        ' then the merged data stays in the temp folder.
        FileClose()

        txtMAGfile.Text = ""
        txtGPSfile.Text = ""
		NM = 0
		MI = 0
		MD = 0
		gINVALIDtime = 0
		Me.Cursor = System.Windows.Forms.Cursors.Default
		DONE = True
		Exit Sub
		
mainerrhand: 
		' After a user stop, errors are passed over without a message. The message names the dummy
		' file because rows written before the error remain in it.
		If StopMerging = False Then
			MsgBox("Error while merging the data: CODE:" & Err.Number & "  " & Err.Description & Chr(13) & "Partially merged data may be available in : " & vbCr & vbCr & DMYfile)
		End If
' Also reached directly when the overlap check or FindFirst fails; unlike bye it writes nothing to
' the output and leaves DONE False.
cleanup: 
        FileClose()
        ProgressBar1.Value = 0
        ProgressBar2.Value = 0
		NM = 0
		MI = 0
		MD = 0
		gINVALIDtime = 0
		Me.Cursor = System.Windows.Forms.Cursors.Default
		txtMAGfile.Text = ""
		txtGPSfile.Text = ""
		CommExit.Text = "&Exit"
		commMerge2.Enabled = True
		CommGopen.Enabled = True
		CommMopen.Enabled = True
		mnuOpenGps.Enabled = True
        mnuOpenMag.Enabled = True
        mnuExit.Enabled = True
		mnuStart.Enabled = True
		mnuSeparator.Enabled = True
		DONE = False
	End Sub
	
	
	''' <summary>
	''' Works like CommGopen_Click for the magnetometer file, keeping the full path in
	''' txtMAGfile.Name and closing the file after the check.
	''' </summary>
	Private Sub CommMopen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CommMopen.Click
		Dim backslashPos As Short
		Dim reply As Short
        FileClose(MAGfileNum)
        txtMAGfile.Text = ""
        ProgressBar1.Value = 0
        ProgressBar2.Value = 0
		
		'ERROR HANDLER
		On Error GoTo errhand
		
		'OPENFILE DIALOG
		CommonDialog1MOpen.ShowReadOnly = False
		CommonDialog1MOpen.Filter = "Text files (*.txt)|*.txt|All files (*.*)|*.*"
		CommonDialog1MOpen.Title = "Open MAG file"
		
		reply = CommonDialog1MOpen.ShowDialog
		If reply = Windows.Forms.DialogResult.Cancel Then Exit Sub
		
		backslashPos = CommonDialog1MOpen.FileName.LastIndexOf("\")
		
        ' The duplicate check runs only when a GPS file is already chosen, and it compares bare
        ' names.
        If Not txtGPSfile.Text = "" Then
            If CommonDialog1MOpen.FileName.Substring(backslashPos + 1) = txtGPSfile.Text Then
                MsgBox("Please select different files for GPS and magetometer.  ")
                Exit Sub
            End If
        End If
		
		
		'OPEN FILE
		MAGfileNum = FreeFile
		
		FileOpen(MAGfileNum, CommonDialog1MOpen.FileName, OpenMode.Input, OpenAccess.Read)
		CommonDialog1MOpen.InitialDirectory = Microsoft.VisualBasic.Left(CommonDialog1MOpen.FileName, Len(CommonDialog1MOpen.FileName) - Len(System.IO.Path.GetFileName(CommonDialog1MOpen.FileName)))
		frmLorriVioW.CommonDialog1Open.InitialDirectory = CommonDialog1MOpen.InitialDirectory
		
		
		
		MAGDataline = FirstDataLine(MAGfileNum, 0, False)
        If MAGDataline = "NADA" Then
            'No valid data found
            'close the file if open
            FileClose(MAGfileNum)
            'going back to the beginning
            txtMAGfile.Text = ""
            Exit Sub
        End If
		
		'Load Setup window
		Dim newfrmMergeSetup As New frmMergeSetup
		newfrmMergeSetup.Visible = True
		newfrmMergeSetup.Activate()
        EnableMouseTipHelp((frmLorriVioW.mnuMouseTipHelp.Checked), "Merge", True)
		
		txtMAGfile.Text = CommonDialog1MOpen.FileName.Substring(backslashPos + 1)
		txtMAGfile.Name = CommonDialog1MOpen.FileName
        ProgressBar1.Max = 2 + LOF(MAGfileNum)
        ProgressBar1.Value = 0
        mnuSeparator.Enabled = False
		CommonDialog1MOpen.InitialDirectory = Microsoft.VisualBasic.Left(CommonDialog1MOpen.FileName, Len(CommonDialog1MOpen.FileName) - Len(System.IO.Path.GetFileName(CommonDialog1MOpen.FileName)))
		FileClose(MAGfileNum)
		Exit Sub
errhand: 
		If Err.Number <> 32755 Then
			
			MsgBox("Error while opening the file. Check path, file name and attributes, proper data format and delimiter.   ")
			FileClose(MAGfileNum)
			txtMAGfile.Text = ""
		End If
	End Sub
	
	
	Private Sub frmMerge_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
        EnableMouseTipHelp((frmLorriVioW.mnuMouseTipHelp.Checked), "Merge", False)
		
		' GetSetting reads the registry values saved in frmMerge_FormClosed, and returns the last
		' argument when no value is stored.
		ComboDigits.Text = GetSetting(Me.ProductName, "Output", "MSD", "7")
		ComboDecimal.Text = GetSetting(Me.ProductName, "Output", "Decimal", "3")
		' Flags are stored as CInt(Checked), so True is "-1" and False is "0". Setting Checked
		' here raises the CheckedChanged handlers below, which set Overwrite and gOUTPUTFormat.
		CheckPadded.Checked = CInt(GetSetting(Me.ProductName, "Update5", "Padding", "-1"))
		OptOverwrite.Checked = CInt(GetSetting(Me.ProductName, "Update5", "OverWrite", 0))
		' Append is set as the opposite of Overwrite, so one of the two options ends up checked.
		OptAppend.Checked = Not OptOverwrite.Checked
		CheckInterpolate.Checked = CInt(GetSetting(Me.ProductName, "Update5", "InterpolationActive", "-1"))
		InterpolationActive = CheckInterpolate.Checked
		optionCopy.Checked = CInt(GetSetting(Me.ProductName, "Update5", "Copy", "0"))
		OptionAsIs.Checked = CInt(GetSetting(Me.ProductName, "Update5", "AsIs", "-1"))
		optionUser.Checked = CInt(GetSetting(Me.ProductName, "Update5", "User", "0"))
		DONE = False
		
		CommonDialog1MOpen.InitialDirectory = frmLorriVioW.CommonDialog1Open.InitialDirectory
		CommonDialog1MSave.InitialDirectory = frmLorriVioW.CommonDialog1Open.InitialDirectory
	End Sub
	
	
	Private Sub frmMerge_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		FileClose()
		' Set so that a merge loop still running ends at its next check.
		StopMerging = True
        ProgressBar1.Value = 0
        ProgressBar2.Value = 0
		frmLorriVioW.BYPASS = ""
		Try
			' SaveFile asks where to keep the last merge; any exception is swallowed so closing
			' never fails, and the settings below are saved either way.
			SaveFile()
		Catch exception As System.Exception
		End Try
		
		frmLorriVioW.CommonDialog1Open.InitialDirectory = CommonDialog1MOpen.InitialDirectory
		
		' Save Merge settimgs:
		Try
			SaveSetting(Me.ProductName, "Update5", "Copy", CInt(optionCopy.Checked))
			SaveSetting(Me.ProductName, "Update5", "AsIs", CInt(OptionAsIs.Checked))
			SaveSetting(Me.ProductName, "Update5", "User", CInt(optionUser.Checked))
			SaveSetting(Me.ProductName, "Output", "MSD", ComboDigits.Text)
			SaveSetting(Me.ProductName, "Output", "Decimal", ComboDecimal.Text)
			SaveSetting(Me.ProductName, "Update5", "Padding", CInt(CheckPadded.Checked))
			SaveSetting(Me.ProductName, "Update5", "OverWrite", CInt(OptOverwrite.Checked))
			SaveSetting(Me.ProductName, "Update5", "InterpolationActive", CInt(CheckInterpolate.Checked))
		Catch exception1 As System.Exception
		End Try
		
	End Sub
	Public Sub mnuExit_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuExit.Click
		' Goes through CommExit_Click, so it closes the form only while the caption reads "&Exit".
		CommExit_Click(CommExit, New System.EventArgs())
	End Sub
	
	Public Sub mnuHTMLHelp_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuHTMLHelp.Click
        If Not GetHTMLHelp() Then
            If MsgBox("Failed to open HTML Help. " & vbCr & "Do you want to open the Readme.txt file instead ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                mnuReadme_Click(mnuReadme, New System.EventArgs())
            End If
        End If
    End Sub
	
	Public Sub mnuMouseTipHelp_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuMouseTipHelp.Click
        EnableMouseTipHelp(Not mnuMouseTipHelp.Checked, "Merge", False)
    End Sub
	
	Public Sub mnuOpenGps_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuOpenGps.Click
		CommGopen_Click(CommGopen, New System.EventArgs())
	End Sub
	
	Public Sub mnuOpenMag_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuOpenMag.Click
		CommMopen_Click(CommMopen, New System.EventArgs())
	End Sub
	
	Public Sub mnuReadme_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuReadme.Click
        GetHelp("merge.txt")
	End Sub
	
	''' <summary>
	''' Moves the temporary merge file to a name the user picks. The "New name" placeholder makes
	''' the user type a real name before the dialog is accepted.
	''' </summary>
	Private Sub SaveFile()
		
		Dim reply As Short
        FileClose()
		On Error GoTo ErrorHandler
		CommonDialog1MSave.Filter = "Text Files (*.txt)|*.txt|All files (*.*)|*.*"
		CommonDialog1MSave.FilterIndex = 1
		CommonDialog1MSave.Title = "Save"
		CommonDialog1MSave.FileName = "New name"
		
		' Empty when no merge ran since the form opened, or after a failed rename cleared it.
		If DMYfile = vbNullString Then Exit Sub
SaveAgain: 
        reply = CommonDialog1MSave.ShowDialog
        ' On Cancel the merged data stays only in the temp file, which the next merge overwrites.
        If reply = Windows.Forms.DialogResult.Cancel Then Exit Sub
		If InStr(CommonDialog1MSave.FileName, "New name") = 0 Then
			' Rename moves the file, so the temp copy no longer exists after it succeeds.
			Rename(DMYfile, CommonDialog1MSave.FileName)
			DONE = False
		Else
			MsgBox("Please save as a unique name")
			GoTo SaveAgain
		End If
		Exit Sub
		
ErrorHandler: 
        If Err.Number <> 32755 Then
            ' Error 58 is the existing-target case: after confirmation, with No as the default
            ' button, the old file is deleted and the rename is tried again.
            If Err.Number = 58 Then
                reply = MsgBox((CommonDialog1MSave.FileName) & vbCrLf & "already exists. Do you want to overwite it?.", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo)
                If reply = MsgBoxResult.Yes Then
                    Kill(CommonDialog1MSave.FileName)
                    Rename(DMYfile, CommonDialog1MSave.FileName)
                    DONE = False
                    CommonDialog1MSave.InitialDirectory = Microsoft.VisualBasic.Left(CommonDialog1MSave.FileName, Len(CommonDialog1MSave.FileName) - Len(System.IO.Path.GetFileName(CommonDialog1MSave.FileName)))
                End If
            Else
                MsgBox(" Error while renaming the file. Check path, name and file attributes.   " & Chr(13) & "Your data may still be found in:" & Chr(13) & DMYfile)
                FileClose()
                ' Cleared so the same temp path is not offered again.
                DMYfile = vbNullString
            End If
        End If

    End Sub
	
	Public Sub mnuSeparator_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuSeparator.Click
		frmDelimiter.ShowDialog()
	End Sub
	
	Public Sub mnuStart_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuStart.Click
		
		commMerge2_Click(commMerge2, New System.EventArgs())
		
	End Sub
	
	Private Sub OptAppend_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptAppend.CheckedChanged
		
		' Radio buttons also raise this event when they are unchecked; the guard acts only on the
		' checked one. Overwrite copies OptOverwrite.Checked, which is False whenever Append is
		' the checked button.
		If eventSender.Checked Then
			If OptOverwrite.Checked Then
				Overwrite = True
			Else
				Overwrite = False
			End If
		End If
	End Sub
	
	
	Private Sub OptionAsIs_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptionAsIs.CheckedChanged
		
		If eventSender.Checked Then
			If OptionAsIs.Checked = True Then
				ComboDigits.Enabled = False
				ComboDecimal.Enabled = False
				CheckPadded.Enabled = False
				' The shared gOUTPUTFormat setting is "" for as-is output and "COPY" for the copy
				' option below; both turn off the user-format controls.
				gOUTPUTFormat = ""
			End If
		End If
	End Sub
	
	
	Private Sub optionCopy_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionCopy.CheckedChanged
		
		If eventSender.Checked Then
			If optionCopy.Checked = True Then
				ComboDigits.Enabled = False
				ComboDecimal.Enabled = False
				CheckPadded.Enabled = False
				gOUTPUTFormat = "COPY"
			End If
		End If
	End Sub
	
	
	Private Sub optionUser_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionUser.CheckedChanged
		
		If eventSender.Checked Then
			If optionUser.Checked = True Then
				ComboDigits.Enabled = True
				ComboDecimal.Enabled = True
				CheckPadded.Enabled = True
                ' The user format is rebuilt at once from the current combo values.
                GenerateFormat(Val(ComboDigits.Text), Val(ComboDecimal.Text), CheckPadded.CheckState)
            End If
        End If
    End Sub
	
	Private Sub OptOverwrite_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptOverwrite.CheckedChanged
		
		If eventSender.Checked Then
			If OptOverwrite.Checked Then
				Overwrite = True
			Else
				Overwrite = False
			End If
		End If
		
	End Sub
	
    ''' <summary>
    ''' Compares the first and last times of both files after TimeConv. Example: a MAG file starting
    ''' at 500 against a GPS file ending at 400 is refused, as is a MAG file ending at 90 against a
    ''' GPS file starting at 100; any partial overlap passes. It moves both file positions, so
    ''' callers must rewind.
    ''' </summary>
    Private Function MAG_GPStimeOverlap() As Boolean
        MAG_GPStimeOverlap = True 'initialize function

        MAGDataline = FirstDataLine(MAGfileNum, 0, False)
        If MAGDataline = "NADA" Then
            MsgBox(" Unable to find the first line of the file    ")
            MAG_GPStimeOverlap = False
            Exit Function
        End If

        Dim LastMAGDataline As String
        LastMAGDataline = LastDataLine(MAGDataline, MAGfileNum, 0, True)
        If LastMAGDataline = "NADA" Then
            MAG_GPStimeOverlap = False
            Exit Function
        End If

        GPSDataline = FirstDataLine(GPSfileNum, 0, False)
        If GPSDataline = "NADA" Then
            MAG_GPStimeOverlap = False
            Exit Function
        End If

        Dim LastGPSDataline As String
        LastGPSDataline = LastDataLine(GPSDataline, GPSfileNum, 0, True)
        If LastGPSDataline = "NADA" Then
            MAG_GPStimeOverlap = False
            Exit Function
        End If


        FirstMAG = GetValue(MAGDataline, IndexMAGTime, "MAG File")
        LastGPS = GetValue(LastGPSDataline, IndexGPSTime, "GPS File")
        ' The test uses converted times, but the message shows the raw stamps as they appear in
        ' the files.
        If Val(TimeConv(FirstMAG)) > Val(TimeConv(LastGPS)) Then
            MsgBox("Times of DGPS and MAGNETOMETER files do not overlap." & vbCrLf & vbCrLf & _
            "DGPS ends at    " & LastGPS & vbCrLf & _
            "MAGNETOMETER starts at  " & FirstMAG & _
            vbCrLf & vbCrLf & "Files cannot be merged.")
            MAG_GPStimeOverlap = False
            Exit Function
        End If

        LastMAG = GetValue(LastMAGDataline, IndexMAGTime, "MAG File")
        FirstGPS = GetValue(GPSDataline, IndexGPSTime, "GPS File")
        If Val(TimeConv(LastMAG)) < Val(TimeConv(FirstGPS)) Then
            MsgBox("Times of DGPS and MAGNETOMETER files do not overlap." & vbCrLf & vbCrLf & _
            "MAGNETOMETER ends at  " & LastMAG & vbCrLf & _
            "DGPS starts at  " & FirstGPS & vbCrLf & vbCrLf & _
            "Files cannot be merged.")
            MAG_GPStimeOverlap = False
            Exit Function
        End If

    End Function

    ''' <summary>
    ''' Reads forward to the next GPS line with a usable time and both coordinates. The raw line is
    ''' left in GPSDataline and the parsed values in the ...AFTER fields, while the current fields
    ''' are untouched. Unusable lines are skipped without output. If the file ends first, the
    ''' ...AFTER fields hold whatever the last line gave, so callers check EOF.
    ''' </summary>
    Private Sub NextGPSLine()
        Do While EOF(GPSfileNum) = 0 And StopMerging = False
            GPSDataline = LineInput(GPSfileNum)
            ProgressBar2.Value = (Seek(GPSfileNum))
            GPStimeAFTER = GetValue(GPSDataline, IndexGPSTime, "GPS File")
            GPStimeAFTER = TimeConv(GPStimeAFTER)
            If GPStimeAFTER <> "-1" And GPStimeAFTER <> "-111" Then
                GPSCoord1AFTER = GetValue(GPSDataline, IndexGPSCoord1, "GPS File")
                ' The second coordinate is read only when the first is valid; otherwise the test
                ' below fails anyway.
                If GPSCoord1AFTER <> "NoValue" Then
                    GPSCoord2AFTER = GetValue(GPSDataline, IndexGPSCoord2, "GPS File")
                End If
                If (GPSCoord1AFTER <> "NoValue" And GPSCoord2AFTER <> "NoValue") Then Exit Do
            End If
            System.Windows.Forms.Application.DoEvents()
        Loop
    End Sub

    ''' <summary>
    ''' Unlike NextGPSLine, every MAG line passed over is still written, so the output keeps all
    ''' rows. A time of "-1" gets a "****" field, "-111" is copied unchanged, and a missing
    ''' coordinate gets "Error".
    ''' </summary>
    Private Sub NextMAGline()
        Pending = False
        Do While EOF(MAGfileNum) = 0 And StopMerging = False
            MAGDataline = LineInput(MAGfileNum)
            ' An empty line ends the scan with Pending False, and nothing is written for it.
            If MAGDataline = "" Then Exit Do
            ProgressBar1.Value = (Seek(MAGfileNum))
            MAGtime = GetValue(MAGDataline, IndexMAGTime, "MAG File")
            MAGtime = TimeConv(MAGtime)
            If MAGtime = "-1" Then
                PrintLine(DummyFile, MAGDataline & gSEPARATOR & "****")
            ElseIf MAGtime = "-111" Then
                PrintLine(DummyFile, MAGDataline)
            Else
                MAGCoord1 = GetValue(MAGDataline, IndexMAGCoord1, "Mag File")
                If MAGCoord1 <> "NoValue" Then
                    MAGCoord2 = GetValue(MAGDataline, IndexMAGCoord2, "Mag File")
                End If
                If (MAGCoord1 <> "NoValue" And MAGCoord2 <> "NoValue") Then
                    Pending = True
                    Exit Do
                Else
                    PrintLine(DummyFile, MAGDataline & gSEPARATOR & "Error")
                End If
            End If
            System.Windows.Forms.Application.DoEvents()
        Loop
    End Sub

    Private Sub MergeAndContinue()

        ' The current coordinates are packed into a two-field line so that MergeLines takes them
        ' as fields 0 and 1.
        MAGDataline = MergeLines(MAGDataline, GPSCoord1 & gSEPARATOR & GPSCoord2, IndexMAGCoord1, 0, IndexMAGCoord2, 1, Overwrite, gSEPARATOR)
        If CheckInterpolate.CheckState Then
            ' With interpolation on, direct merges also get one extra tag field, like the "i"
            ' field on interpolated rows.
            MAGDataline = MAGDataline & gSEPARATOR & "i---"
        End If

        PrintLine(DummyFile, MAGDataline)
        MD += 1
    End Sub

    Private Sub MergeAndAdvance()
        ' GPSDataline still holds the raw AFTER record from the last NextGPSLine, so its fields
        ' are taken with the GPS indexes; the window then slides forward by one record.
        MAGDataline = MergeLines(MAGDataline, GPSDataline, IndexMAGCoord1, IndexGPSCoord1, IndexMAGCoord2, IndexGPSCoord2, Overwrite, gSEPARATOR)
        If CheckInterpolate.CheckState Then MAGDataline = MAGDataline & gSEPARATOR & "i---"
        PrintLine(DummyFile, MAGDataline)
        GPStime = GPStimeAFTER
        GPSCoord1 = GPSCoord1AFTER
        GPSCoord2 = GPSCoord2AFTER
        Call NextGPSLine()
        MD += 1
    End Sub

    Private Sub InterpolateAndMerge()
        Dim dgpsInterpolated As String
        ' Each coordinate is interpolated from the MAG time between the two GPS times and values,
        ' and the pair is merged as fields 0 and 1.
        dgpsInterpolated = Interpolated(MAGtime, GPStimeAFTER, GPStime, GPSCoord1AFTER, GPSCoord1)
        dgpsInterpolated = dgpsInterpolated & gSEPARATOR & Interpolated(MAGtime, GPStimeAFTER, GPStime, GPSCoord2AFTER, GPSCoord2)
        MAGDataline = MergeLines(MAGDataline, dgpsInterpolated, IndexMAGCoord1, 0, IndexMAGCoord2, 1, Overwrite, gSEPARATOR)
        Dim ppdt As Object

        ' A tenth of the GPS gap, formatted for the tag. Example: a gap of 5 gives 0.5 and "i0.5",
        ' a gap of 20 gives 2 and "i002", and a gap of exactly 10 gives 1, which neither branch
        ' formats, so the tag is "i1". Above 9990 the tag is "i+++".
        ppdt = (Val(GPStimeAFTER) - Val(GPStime)) / 10
        If ppdt > 999 Then
            ppdt = "+++"
        Else
            If ppdt < 1 Then ppdt = Format(ppdt, "0.0")
            If ppdt > 1 Then ppdt = Format(ppdt, "000")
        End If
        MAGDataline = MAGDataline & gSEPARATOR & "i" & ppdt
        PrintLine(DummyFile, MAGDataline)
        MI += 1
    End Sub

    Private Sub NoMerge()
        ' Raw writes the row without GPS data, following the Overwrite choice.
        Raw(Overwrite, DummyFile, MAGDataline, MAGCoord1, MAGCoord2)
        NM += 1
    End Sub

    Private Function ReachedEnd() As Boolean
        ReachedEnd = False
        ' First end case: the MAG file is exhausted and no usable row is still waiting.
        If EOF(MAGfileNum) And Not Pending Then
            ProgressBar1.Value = ProgressBar1.Max
            ' The "/" prefixes stay in the copy that bye writes to the output and are removed for
            ' the message box.
            SummaryText = "/" & MD & "  readings merged directly" & vbCrLf & "/" & MI & "  readings merged with interpolation" & vbCrLf
            If InterpolationActive = True Then
                SummaryText &= "/" & NM & "  readings could not be merged (interpolation active)."
            End If
            If InterpolationActive = False Then
                SummaryText &= "/" & NM & "  readings could not be merged (interpolation not active)."
            End If
            If gINVALIDtime <> 0 Then
                SummaryText &= vbCrLf & "/" & gINVALIDtime & " Time stamps with invalid HH, MM or SS"
            End If
            MsgBox(SummaryText.Replace("/", ""), MsgBoxStyle.OkOnly, "Merge completed")
            ReachedEnd = True
        ElseIf EOF(GPSfileNum) And Val(MAGtime) > Val(GPStimeAFTER) Then
            ProgressBar2.Value = ProgressBar2.Max
            Raw(Overwrite, DummyFile, MAGDataline, MAGCoord1, MAGCoord2)
            NM += 1
            While EOF(MAGfileNum) = 0
                MAGDataline = LineInput(MAGfileNum)
                Raw(Overwrite, DummyFile, MAGDataline, MAGCoord1, MAGCoord2)
                ProgressBar1.Value = (Seek(MAGfileNum))
                NM += 1
            End While
            SummaryText = "/" & MD & "  readings merged directly" & vbCrLf & "/" & MI & "  readings merged with interpolation" & vbCrLf
            If InterpolationActive = True Then
                SummaryText &= "/" & NM & "  readings could not be merged (interpolation active)."
            End If
            If InterpolationActive = False Then
                SummaryText &= "/" & NM & "  readings could not be merged (interpolation not active)."
            End If
            If gINVALIDtime <> 0 Then
                SummaryText &= vbCrLf & "/" & gINVALIDtime & " Time stamps with invalid HH, MM or SS"
            End If
            MsgBox(SummaryText.Replace("/", ""), MsgBoxStyle.OkOnly, "Merger completed")
            ReachedEnd = True
        End If
    End Function
End Class
