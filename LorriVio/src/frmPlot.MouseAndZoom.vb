' Handles the plot form's mouse, keyboard, zoom, save and print events. A click on a grid column
' header turns that column's values between the plot's first and last file offsets into ScopeArray
' and draws it. Shift-drag on the oscilloscope picks a point range that ZoomPlot turns back into
' file offsets; Ctrl+Alt-drag picks a range for a standard deviation instead. Zoom out restores
' the full data offsets. Saving and printing both take their image from the clipboard, so the
' capture must be on the clipboard first.
Imports System.Drawing.Imaging
Imports System.Windows.Forms
Imports System.Math
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Partial Friend Class frmPlot
	Inherits System.Windows.Forms.Form
	Private Sub PrintDocument1_BeginPrint(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint
		' Resets the print flag each time a print job starts, before any page is rendered.
		checkPrint = 0
	End Sub
	Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
		' Prints whatever image is on the clipboard at that moment, drawn at the top-left of the
		' page.
		imaHiddenImage.Image = My.Computer.Clipboard.GetImage()
		e.Graphics.DrawImage(imaHiddenImage.Image, 1, 1)
	End Sub
	Public Sub mnuFieldDelimiter_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFieldDelimiter.Click
		frmDelimiter.ShowDialog()
		' Re-initialises the form after the modal delimiter dialog closes, so a new delimiter
		' takes effect.
		InitializeForm(False)
	End Sub
	Public Sub mnuReadme_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReadme.Click
		GetHelp("Plot.txt")
	End Sub

	Public Sub mnuSavePlot_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSavePlot.Click
		' Static, so the number survives between calls and suggests "Profile 1", "Profile 2" and
		' so on; it rises only after a successful save.
		Static saveCount As Short
		' The capture puts the screen image on the clipboard, and the hidden image box reads it
		' from there.
		If AltPrintScreen() = False Then
			MsgBox("No image captured!")
			Exit Sub
		End If

		imaHiddenImage.Width = Me.Width
		imaHiddenImage.Height = Me.Height
		imaHiddenImage.Image = My.Computer.Clipboard.GetImage()

		With frmLorriVioW
			On Error GoTo ErrorHandler

			.CommonDialog1Save.OverwritePrompt = True
			.CommonDialog1Save.Filter = "Bitmap Files (*.bmp)|*.bmp"
			.CommonDialog1Save.FileName = "Profile " & CStr(saveCount + 1)
			.CommonDialog1Save.Title = "Save profile as bitmap"
			If .CommonDialog1Save.ShowDialog() <> DialogResult.OK Then Exit Sub
			imaHiddenImage.Image.Save(.CommonDialog1Save.FileName, ImageFormat.Bmp)
			.SetPath()
			saveCount += CShort(1)
			Exit Sub
		End With

ErrorHandler: 
		' Error 32755 is passed over silently; any other error is shown with its number.
		If Err.Number <> 32755 Then
			MsgBox("ERROR " & CStr(Err.Number) & vbCrLf & Err.Description)
			Exit Sub
		End If
	End Sub

	Public Sub mnuYMinMax_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuYMinMax.Click, YMin_Max.Click
		Y_AxisChange(0S)
	End Sub


	Public Sub mnuZoomOut_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuZoomOut.Click, Zoom_Out.Click
		On Error GoTo ErrorHandler

		If File2PlotNUM = 0 Then
			Exit Sub
		End If

		lblZoomedPlot.Text = ""

		' Restores the grid to the data's first line and widens the plot back to the whole data
		' range before rebuilding the array for the current column.
		WriteToGrid(msFirstLine)
		mdPlotStart = mdStartOfData
		mdPlotEnd = mdEndOfData

		ScopeArray = MakeArray(File2PlotNUM, CurrentColumn, mdPlotStart, mdPlotEnd, True)
		Slider1.Value = 10

		Cursor = System.Windows.Forms.Cursors.WaitCursor
		DrawPlot(True)
		Cursor = System.Windows.Forms.Cursors.Default

		Exit Sub
ErrorHandler: 
	End Sub

	Private Sub MSFlexGrid1_KeyDownEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxMSFlexGridLib.DMSFlexGridEvents_KeyDownEvent) Handles MSFlexGrid1.KeyDownEvent
		' Key code 17 with shift state 3 sets the Fix_StInt flag. F and B (70, 66) and the other
		' listed codes choose forward or backward file scrolling. Any unlisted key clears both
		' scroll flags, so only the last key pressed counts.
		If eventArgs.keyCode = 17 And eventArgs.shift = 3 Then
			Fix_StInt = True
		ElseIf eventArgs.keyCode = 102 Or eventArgs.keyCode = 70 Or eventArgs.keyCode = 190 Or eventArgs.keyCode = 102 Then
			mbFileScrollFwd = True
			mbFileScrollBack = False
		ElseIf eventArgs.keyCode = 98 Or eventArgs.keyCode = 66 Or eventArgs.keyCode = 188 Or eventArgs.keyCode = 100 Then
			mbFileScrollBack = True
			mbFileScrollFwd = False
		ElseIf eventArgs.keyCode = 82 Or eventArgs.keyCode = 114 Then
			PlotOption = 1
		Else
			mbFileScrollBack = False
			mbFileScrollFwd = False
		End If
	End Sub
	Private Sub MSFlexGrid1_MouseDownEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxMSFlexGridLib.DMSFlexGridEvents_MouseDownEvent) Handles MSFlexGrid1.MouseDownEvent

		' Column 0 holds row labels, so only data columns get the vertical-resize pointer.
		If MSFlexGrid1.MouseCol <> 0 Then
			MSFlexGrid1.MousePointer = MSFlexGridLib.MousePointerSettings.flexSizeNS
		End If
		Exit Sub
	End Sub
	Private Sub MSFlexGrid1_MouseMoveEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxMSFlexGridLib.DMSFlexGridEvents_MouseMoveEvent) Handles MSFlexGrid1.MouseMoveEvent
		Try
			If frmArrows.Visible = True Then
				frmArrows.Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(Top) + VB6.PixelsToTwipsY(Height) - VB6.PixelsToTwipsY(frmArrows.Height) - 100)
				frmArrows.Left = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(Left) + VB6.PixelsToTwipsX(Slider1.Width) + 150)
			End If

			' Only row 1 of column 0 gets a tooltip; other rows of column 0 clear it, and data
			' columns leave it as it was.
			If (MSFlexGrid1.MouseCol = 0 And MSFlexGrid1.MouseRow = 1) Then
				ToolTip1.SetToolTip(MSFlexGrid1, "Click to find first line of plot in the text window.")
			ElseIf MSFlexGrid1.MouseCol = 0 Then
				ToolTip1.SetToolTip(MSFlexGrid1, "")
			End If
		Catch ex As Exception

		End Try
	End Sub
	Private Sub MSFlexGrid1_MouseUpEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxMSFlexGridLib.DMSFlexGridEvents_MouseUpEvent) Handles MSFlexGrid1.MouseUpEvent
		MSFlexGrid1.MousePointer = MSFlexGridLib.MousePointerSettings.flexDefault
		' The form keeps this caption when no data has been plotted, and then a click does
		' nothing.
		If Text = "LorriVio Profiler" Then
			Exit Sub
		End If
		If (MSFlexGrid1.MouseCol = 0 And MSFlexGrid1.MouseRow = 1) Then
			FindLineInFile(0)
			Exit Sub
		ElseIf mdPlotStart = mdPlotEnd Then
			MsgBox("Unable to plot. " & vbCrLf & "First and last lines markers are the same. ")
			Exit Sub
		End If
		Cursor = System.Windows.Forms.Cursors.WaitCursor

		Dim x As Object
		Dim i As Object
		x = 0

		' A left click starts a fresh plot: it resets the colour index, clears the scope and row
		' 2's colours. Any other button overlays the column in the next colour, and PlotNum cycles
		' 0 to 8.
		If eventArgs.button = 1 Then
			Slider1.Value = 10
			PlotNum = 0
			ScopeArray = DBNull.Value
			On Error Resume Next
			Oscilloscope1.Value = x
			Oscilloscope1.Clear()
			On Error GoTo 0

			With MSFlexGrid1
				.Row = 2
				For i = 1 To .Cols - 1
					.Col = i
					.CellBackColor = ColorTranslator.FromOle(WinBckgndColor)
				Next i
			End With
		Else
			PlotNum = PlotNum + 1
			If PlotNum > 8 Then
				PlotNum = 0
			End If
		End If
		MSFlexGrid1.Row = 2
		MSFlexGrid1.RowSel = 2
		MSFlexGrid1.Col = MSFlexGrid1.MouseCol
		MSFlexGrid1.ColSel = MSFlexGrid1.MouseCol
		' Grid column 1 is data column 0, because column 0 holds the labels.
		CurrentColumn = MSFlexGrid1.MouseCol - 1
		' When a scroll direction is set, PrepareScroll prepares the array, and FileScroll runs
		' after the first draw.
		If mbFileScrollFwd Or mbFileScrollBack Then
			PrepareScroll()
		Else
			ScopeArray = MakeArray(File2PlotNUM, CurrentColumn, mdPlotStart, mdPlotEnd, True)
		End If

		PlotColor(0) = PlotColorsArray(PlotNum)
		Oscilloscope1.PlotColors = VB6.CopyArray(PlotColor)
		' Colours the clicked header cell in the same colour as its trace, so the cell shows which
		' trace it is.
		MSFlexGrid1.CellBackColor = ColorTranslator.FromOle(PlotColorsArray(PlotNum))

		Cursor = System.Windows.Forms.Cursors.WaitCursor
		DrawPlot(False)
		Cursor = System.Windows.Forms.Cursors.Default
		If mbFileScrollFwd Or mbFileScrollBack Then
			FileScroll()
		End If
		Exit Sub
	End Sub
	Private Sub Oscilloscope1_MouseDownEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxOscilloscope2D.__Oscilloscope_MouseDownEvent) Handles Oscilloscope1.MouseDownEvent
		If eventArgs.button = 1 Then
			If eventArgs.shift = 0 Then
				' A plain left click while scrolling stops the scroll and does nothing else.
				If File2PlotNUM <> 0 And (mbFileScrollFwd Or mbFileScrollBack) Then
					mbFileScrollFwd = False
					mbFileScrollBack = False
					Exit Sub
				End If
			ElseIf eventArgs.shift = 1 Then
				'Start Zoom
				ZoomStartPoint = Oscilloscope1.CurrentPoint
			ElseIf eventArgs.shift = 6 Then
				'Start stdev range
				ZoomStartPoint = Oscilloscope1.CurrentPoint
				' Keeps the range start as a twip x position offset from the scope's left edge,
				' while ZoomStartPoint holds the point index.
				StDevRange_Start = VB6.PixelsToTwipsX(Oscilloscope1.Left) + 70 + eventArgs.x
			End If
		ElseIf eventArgs.button = 2 Then
			If eventArgs.shift = 0 Then
				mnuPlot.Enabled = True
				Exit Sub
			ElseIf eventArgs.shift = 1 Then
				FindLineInFile(Oscilloscope1.CurrentPoint)
				Exit Sub
			End If
		End If

		' The flag lets MouseMove update the readouts only while a button is held.
		mbScopeMouseDown = True
		Application.DoEvents()
		On Error GoTo ErrorHandler

		' Converts a point index to a 1-based data line: point 25 with X_LastInc 4 gives 101. A
		' CurrentPoint of -1 means no point, so the value readout is skipped.
		lblCurrentPoint.Text = "Current point " & CStr(CStr(Oscilloscope1.CurrentPoint * X_LastInc) + 1)
		If Not Oscilloscope1.CurrentPoint = -1 Then
			lblValue.Text = "Curr. value " & Round(ScopeArray(Oscilloscope1.CurrentPoint), 2)
		End If

ErrorHandler: 
	End Sub

	Private Sub Oscilloscope1_MouseMoveEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxOscilloscope2D.__Oscilloscope_MouseMoveEvent) Handles Oscilloscope1.MouseMoveEvent
		If mbScopeMouseDown Then
			On Error GoTo ErrorHandler

			lblCurrentPoint.Text = "Current point " & CStr(CStr(Oscilloscope1.CurrentPoint * X_LastInc) + 1)
			If Not Oscilloscope1.CurrentPoint = -1 Then
				lblValue.Text = "Curr. value " & Strings.Left(CStr(ScopeArray(Oscilloscope1.CurrentPoint)), 12)
			End If
		End If

		' Keeps the arrows window pinned near the form's bottom-left, just right of the slider, as
		' the mouse moves.
		If frmArrows.Visible = True Then
			frmArrows.Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(Top) + VB6.PixelsToTwipsY(Height) - VB6.PixelsToTwipsY(frmArrows.Height) - 100)
			frmArrows.Left = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(Left) + VB6.PixelsToTwipsX(Slider1.Width) + 150)
		End If

ErrorHandler: 
	End Sub
	Private Sub Oscilloscope1_MouseUpEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxOscilloscope2D.__Oscilloscope_MouseUpEvent) Handles Oscilloscope1.MouseUpEvent
		On Error GoTo ErrorHandler
		mbScopeMouseDown = False
		lblCurrentPoint.Text = "Current point " & CStr(CStr(Oscilloscope1.CurrentPoint * X_LastInc) + 1)
		If Not Oscilloscope1.CurrentPoint = -1 Then
			lblValue.Text = "Curr. value " & Strings.Left(CStr(ScopeArray(Oscilloscope1.CurrentPoint)), 12)
		End If
		' The Shift (1) or Ctrl+Alt (6) state must match the one pressed on mouse down, or the
		' stored start point is not used.
		If eventArgs.button = 1 Then
			If eventArgs.shift = 1 Then
				ZoomEndPoint = Oscilloscope1.CurrentPoint
				ZoomPlot()
			ElseIf eventArgs.shift = 6 Then
				'End stdev range
				ZoomEndPoint = Oscilloscope1.CurrentPoint
				StDevRange_End = VB6.PixelsToTwipsX(Oscilloscope1.Left) + 70 + eventArgs.x
				GetStDev()
			End If
		ElseIf eventArgs.button = 2 Then
			AutoVerbMenu.Show(System.Windows.Forms.Cursor.Position)
		End If
ErrorHandler: 
		' Reached on every exit, so the wait cursor is always cleared.
		Cursor = System.Windows.Forms.Cursors.Default
	End Sub

	Private Sub ScopeLooks()
		' The Y readout spreads the span over 4 divisions and X over 5; a span that rounds to 0
		' shows asterisks.
		If Not Round((Oscilloscope1.Ymax - Oscilloscope1.Ymin) / 4, 2) = 0 Then
			lblYScale.Text = "Y scale " & CStr(Round((Oscilloscope1.Ymax - Oscilloscope1.Ymin) / 4, 2)) & " units/div"
		Else
			lblYScale.Text = "Y scale  *** units/div"
		End If

		' Keeps about 12 characters: Ymax 1234.5 has 4 integer digits, giving 8 decimals. The Y
		' min label uses Ymax's digit count as well.
		lblYMax.Text = "Y max   " & CStr(Round(Oscilloscope1.Ymax, 12 - Len(CStr(Int(Oscilloscope1.Ymax)))))
		lblYmin.Text = "Y  min   " & CStr(Round(Oscilloscope1.Ymin, 12 - Len(CStr(Int(Oscilloscope1.Ymax)))))
		lblXScale.Text = "X scale " & CStr(Int(UBound(ScopeArray) * X_LastInc / 5)) & " points/div"
		lblXstep.Text = "X step    1 of " & CStr(X_increment) & " points"
		lblCurrentPlotColor.BackColor = ColorTranslator.FromOle(Oscilloscope1.PlotColors(0))
		lblCurrentPlotColor.Visible = True
		lblCurrentPoint.Text = "Current point 1"
		lblValue.Text = "Curr. value " & CStr(ScopeArray(0))
		lblValMax.Text = "Max value " & Strings.Left(CStr(Y_ArrayMax), 12)
		lblValMin.Text = "Min value  " & Strings.Left(CStr(Y_ArrayMin), 12)
		lblStDev.Visible = False
		lblStDevRange.Visible = False
		' Any start offset past the data start means a zoomed plot, so the label marks it as
		' partial.
		If mdPlotStart <> mdStartOfData Then
			lblZoomedPlot.Text = "Partial Plot"
		End If

		DrawScale()
	End Sub

	Private Function Scale_X(ByVal Range As Double, ByVal MyLine As String) As Double
		Dim tempFunction As Double
		' Estimates the line count as the range divided by the first line's length plus 2. Counts
		' of 32767 or more give a step: 100000 lines gives Int(3.05)+1 = 4. Smaller counts give 1.
		tempFunction = Range / (Len(MyLine) + 2)
		If tempFunction >= 32767 Then
			tempFunction = Int(tempFunction / 32767) + 1
		Else
			tempFunction = 1
		End If

		Scale_X = tempFunction
	End Function


	Public Sub ZoomPlot()
		Dim NewPlotStart As Double
		Dim DeltaPoints As Object
		Dim tempString As String
		Dim OldStart As Double
		Dim OldEnd As Double
		Dim StartLine As String
		On Error GoTo ErrorHandler

		' Equal points mean no range, so nothing changes. A right-to-left drag is swapped so start
		' is below end.
		DeltaPoints = Abs(ZoomEndPoint - ZoomStartPoint)
		If DeltaPoints = 0 Then Exit Sub

		If ZoomEndPoint < ZoomStartPoint Then
			ZoomStartPoint = ZoomEndPoint
			ZoomEndPoint = ZoomStartPoint + DeltaPoints
		End If
		NewPlotStart = mdPlotStart
		OldStart = mdPlotStart
		OldEnd = mdPlotEnd

		' Turns a point index into a byte offset from the old plot start, treating each line as
		' the first line's length plus 2. Point 10 with X_increment 4 and a 48-character line
		' gives 10*4*50 = 2000.
		mdPlotStart = ZoomStartPoint * X_increment
		mdPlotStart = mdPlotStart * (Len(msFirstLine) + 2)
		mdPlotStart += NewPlotStart
		tempString = LastDataLine(msFirstLine, File2PlotNUM, mdPlotStart, True)
		' LastDataLine returns "NADA" on failure; then both offsets are restored, so the current
		' plot stays valid.
		If tempString = "NADA" Then
			Cursor = System.Windows.Forms.Cursors.Default
			MsgBox("Failed zooming plot. ")
			mdPlotStart = OldStart
			mdPlotEnd = OldEnd
			Exit Sub
		End If

		' Uses the file's actual position after the line search instead of the estimate, so the
		' offsets fall on line boundaries.
		mdPlotStart = Seek(File2PlotNUM)
		StartLine = tempString

		mdPlotEnd = ZoomEndPoint * X_increment
		mdPlotEnd = mdPlotEnd * (Len(msFirstLine) + 2)
		mdPlotEnd += NewPlotStart
		tempString = LastDataLine(tempString, File2PlotNUM, mdPlotEnd, True)
		If tempString = "NADA" Then
			Cursor = System.Windows.Forms.Cursors.Default
			MsgBox("Failed zooming plot. ")
			mdPlotStart = OldStart
			mdPlotEnd = OldEnd
			Exit Sub
		End If

		mdPlotEnd = Seek(File2PlotNUM)
		WriteToGrid(StartLine)
		ScopeArray = MakeArray(File2PlotNUM, CurrentColumn, mdPlotStart, mdPlotEnd, True)

		If gblAUTOSCALE Then
			AutoScale_Renamed()
		End If
		Slider1.Value = 10
		Cursor = System.Windows.Forms.Cursors.WaitCursor
		DrawPlot(True)
		Cursor = System.Windows.Forms.Cursors.Default
' Reached after a normal zoom as well as after an error. If the progress form's abort flag is not
' set, its Command1_Click is invoked.
ErrorHandler: 
		If Not frmZipProgress.AbortZIP Then
			frmZipProgress.Command1_Click(Nothing, New System.EventArgs())
		End If
		Cursor = System.Windows.Forms.Cursors.Default
	End Sub


End Class
