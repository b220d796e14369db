' Pans and zooms the oscilloscope's Y axis, computes a standard deviation over a zoom range, and
' steps the plotted window through the data file one line at a time. Slider1_Change moves
' Ymin/Ymax by sixteenths of the span and redraws through DrawPlot. The key handlers set the
' shared Shifting flag, which chooses panning instead of zooming. FileScroll calls GoFWD or GoBack
' while their flags are set. Each step shifts ScopeArray by one slot, reads one new line using the
' file offsets mdPlotStart/mdPlotEnd, widens Y_ArrayMax/Min, optionally autoscales and redraws.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility

Partial Friend Class frmPlot
    Inherits System.Windows.Forms.Form

	'cannot be called from outside the form in which they are defined: global variables
	'on a form level rather than a module level.)

    Private Sub Slider1_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Slider1.Change
        ' Setting Slider1.Value inside this handler raises Change again, so the static flag makes
        ' that nested call return at once.
        Static al As Boolean
        If al Then
            al = False
            Exit Sub
        End If
        ' Wraps the slider away from its ends so it can keep moving. At 0 it becomes 19 with
        ' OLDsliderValue 20, a one-step decrease; at 20 it becomes 1 with OLDsliderValue 0, a
        ' one-step increase.
        If Slider1.Value = 0 Then
            al = True
            Slider1.Value = 19
            OLDsliderValue = 20
        End If
        If Slider1.Value = 20 Then
            al = True
            Slider1.Value = 1
            OLDsliderValue = 0
        End If
        Dim SCL As Object
        Dim cnt As Object

        SCL = 0
        cnt = 0
        With Oscilloscope1
            ' The step is one sixteenth of the current span and is fixed before the loop. For
            ' example, 0..16 gives SCL 1, and a zero span falls back to 0.1.
            SCL = (.Ymax - .Ymin) / 16
            If SCL = 0 Then SCL = 0.1
            ' OLDsliderValue minus the new value is non-negative when the slider went down or
            ' stayed put, so SCL stays positive; an increase makes it negative.
            If OLDsliderValue - Slider1.Value = System.Math.Abs(OLDsliderValue - Slider1.Value) Then
            Else 'Decreasing Slider1.Value
                SCL = -SCL
            End If
            ' Runs one step per slider position moved.
            Do Until cnt = System.Math.Abs(OLDsliderValue - Slider1.Value)
                ' While Shifting, both bounds move together, which pans the view.
                If Shifting Then
                    .Ymax = .Ymax + SCL
                    .Ymin = .Ymin + SCL
                Else
                    ' Otherwise the span shrinks by 2*SCL, or grows when SCL is negative. For
                    ' example, 0..16 with the slider down one becomes 1..15, and up one becomes
                    ' -1..17.
                    .Ymax = .Ymax - SCL
                    .Ymin = .Ymin + SCL
                    ' If zooming in inverts or collapses the range at six decimals, it is widened
                    ' by |SCL|/5 on each side until Ymax exceeds Ymin again.
                    If Math.Round(.Ymax, 6) <= Math.Round(.Ymin, 6) Then
                        Do While Math.Round(.Ymax, 6) <= Math.Round(.Ymin, 6)
                            .Ymax = .Ymax + System.Math.Abs(SCL) / 5
                            .Ymin = .Ymin - System.Math.Abs(SCL) / 5
                        Loop
                    End If
                End If
                cnt = cnt + 1
            Loop

        End With
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        DrawPlot(True)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        ' Stores the value so the next Change measures its movement from here.
        OLDsliderValue = Slider1.Value
    End Sub

    Private Sub Slider1_KeyDownEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxComctlLib.ISliderEvents_KeyDownEvent) Handles Slider1.KeyDownEvent
        ' Shifting stays set until a KeyUp reports no shift state.
        If eventArgs.shift = 1 Then Shifting = True
    End Sub

    Private Sub Slider1_KeyUpEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxComctlLib.ISliderEvents_KeyUpEvent) Handles Slider1.KeyUpEvent
        If eventArgs.shift = 0 Then Shifting = False
    End Sub

    ''' <summary>
    ''' Pads the data extremes by 10% on each side, then, if a quarter of the span exceeds 0.001,
    ''' rounds Ymax up to Int+1 and Ymin down to Int. For example, data 2.3..7.8 pads to 1.75..8.35
    ''' and ends as 1..9.
    ''' </summary>
    Private Sub AutoScale_Renamed()
        'Purpose: Traverse the ScopeArray and determine values for
        '         the Y max and Y min of our plot.
        'Return: Y-Max and Y-Min
        With Oscilloscope1
            .Ymax = Y_ArrayMax
            .Ymin = Y_ArrayMin
            .Ymax = .Ymax + (0.1 * (Y_ArrayMax - Y_ArrayMin))
            .Ymin = .Ymin - (0.1 * (Y_ArrayMax - Y_ArrayMin))
            If (.Ymax - .Ymin) / 4 > 0.001 Then
                .Ymax = .Ymax + 1 - .Ymax + Int(.Ymax)
                .Ymin = .Ymin - .Ymin + Int(.Ymin)
            End If
            ' Flat data leaves a span below 1e-6. For example, constant 5 gives
            ' 4.999995..5.000005. A zero Ymax uses an absolute margin instead of a relative one.
            If .Ymax = .Ymin Or .Ymax - .Ymin < 0.000001 Then
                If .Ymax = 0 Then
                    .Ymax = Y_ArrayMax + 0.000001
                    .Ymin = Y_ArrayMin - 0.000001
                Else
                    .Ymax = Y_ArrayMax + (0.000001 * System.Math.Abs(Y_ArrayMax))
                    .Ymin = Y_ArrayMin - (0.000001 * System.Math.Abs(Y_ArrayMin))
                End If
            End If
        End With

    End Sub

    ''' <summary>
    ''' Opens a frmAxisScale entry form prefilled with the current Y minimum and maximum.
    ''' </summary>
    Private Sub Y_AxisChange(ByRef track As Short)
        'Purpose: start an entry form for changing the Y-max or Y-min
        Dim Z As New frmAxisScale
        Z.Visible = True
        With Z
            .Activate()
            .Text = " Y Axis Scale"
            .Label1.Text = "Minimum"
            .Label2.Text = "Maximum"
            .Text1.Text = CStr(Oscilloscope1.Ymin)
            .Text2.Text = CStr(Oscilloscope1.Ymax)
            .Show()
            .BringToFront()
            .Activate()
        End With
    End Sub

    ''' <summary>
    ''' Returns True only after a range with MINy below MAXy has been applied and drawn. An equal or
    ''' inverted range, or any error, returns False.
    ''' </summary>
    Function Refresh_Y(ByRef MINy As Double, ByRef MAXy As Double) As Boolean
        'Purpose: Change Y-axis with user's new guidelines.
        'Receives the new Y min and max.
        Refresh_Y = False
        On Error GoTo L0
        With Oscilloscope1
            ' Rejecting before assignment leaves the current axis untouched.
            If MINy >= MAXy Then GoTo L0
            .Ymax = MAXy
            .Ymin = MINy
        End With
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        DrawPlot(True)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Refresh_Y = True
L0:
    End Function

    Sub DrawPlot(ByRef ClearPlot As Boolean)
        'Receives formating information and ScopeArray values
        'which it plots.
        If ClearPlot = True Then Oscilloscope1.Clear()

        'Load ScopeArray values into control's Value property.
        On Error Resume Next
        ' Errors while loading the control are ignored because of On Error Resume Next, and
        ' ScopeLooks still runs.
        With Oscilloscope1
            .Value = ScopeArray
            ' Style 2 draws the data twice, first as points one pen wider and then as lines, and
            ' leaves the control in Lines style at the normal width.
            If DataFormat.Product_Plot2_PlotStyle = 2 Then
                .PlotStyle = Oscilloscope2D.PlotStyleEnum.Points
                .PlotWidth = gvPLOTPEN + 1
                .Value = ScopeArray
                .PlotStyle = Oscilloscope2D.PlotStyleEnum.Lines
                .PlotWidth = gvPLOTPEN
            End If
            .Refresh()
        End With
        ScopeLooks()
    End Sub
    ''' <summary>
    ''' Sends Alt+PrintScreen keystrokes to put an image of the active window on the clipboard. The
    ''' clipboard is cleared first so an old image cannot count as success.
    ''' </summary>
    Private Function AltPrintScreen() As Boolean
        On Error GoTo L0
        My.Computer.Clipboard.Clear()
        Dim iScanCode As Integer = MapVirtualKey(VK_LMENU, 0)
        keybd_event(VK_LMENU, iScanCode, 0, 0)
        MapVirtualKey(VK_SNAPSHOT, 0)
        keybd_event(VK_SNAPSHOT, 1, 0, 0)
        keybd_event(VK_SNAPSHOT, 1, KEYEVENTF_KEYUP, 0)
        keybd_event(VK_LMENU, iScanCode, KEYEVENTF_KEYUP, 0)
        Dim iterC As Integer = 0
        ' Polls 11 times at 100 ms, about 1.1 s, pumping messages so the image can arrive.
        While Not (My.Computer.Clipboard.ContainsImage() Or iterC > 10)
            iterC = iterC + 1
            Threading.Thread.Sleep(100)
            System.Windows.Forms.Application.DoEvents()
        End While
        If My.Computer.Clipboard.ContainsImage() Then Return True
        Return False
L0:
        Return False
    End Function

    Public Sub GetStDev()
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Dim Points As Long 'number of points to include in calculation
        Dim i As Long
        Dim StDev As Double
        Dim SUM As Double 'sum of difference squares
        Dim MEAN As Double 'average of data
        ' Points is the gap between the zoom ends; equal ends skip the calculation.
        Points = System.Math.Abs(ZoomEndPoint - ZoomStartPoint)
        If Points = 0 Then GoTo L0
        ' Swaps reversed ends so the loops run upward. For example, start 7 and end 4 give Points
        ' 3, so start becomes 4 and end becomes 7.
        If ZoomEndPoint < ZoomStartPoint Then
            ZoomStartPoint = ZoomEndPoint
            ZoomEndPoint = ZoomStartPoint + Points
        End If
        ' The range is inclusive, so 3..5 covers 3 points.
        Points = Points + 1
        SUM = 0
        MEAN = 0
        'Calculate the Mean first
        For i = ZoomStartPoint To ZoomEndPoint
            MEAN = MEAN + ScopeArray(i)
        Next i
        MEAN = MEAN / Points
        'Calculate StDev
        For i = ZoomStartPoint To ZoomEndPoint
            SUM = SUM + ((ScopeArray(i) - MEAN) ^ 2)
        Next i
        ' Divides by N, not N-1, which gives the population deviation.
        SUM = SUM / Points
        StDev = Math.Sqrt(SUM)
        lblStDev.Visible = True
        lblStDev.Text = "StDev = " & CStr(Math.Round(StDev, 6))
        With lblStDevRange
            ' The range bar starts at the smaller of the two twip positions, is as wide as their
            ' difference converted to pixels, and takes the first plot colour.
            If StDevRange_Start < StDevRange_End Then
                .Left = VB6.TwipsToPixelsX(StDevRange_Start)
            Else
                .Left = VB6.TwipsToPixelsX(StDevRange_End)
            End If
            .Width = (VB6.TwipsToPixelsX(Math.Abs(StDevRange_End - StDevRange_Start)))
            .BackColor = System.Drawing.ColorTranslator.FromOle(PlotColor(0))
            .Visible = True
        End With
L0:
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub


    ''' <summary>
    ''' Estimates a byte offset for a plotted point and shows the matching line in the text window,
    ''' opening the plotted file there first if the user agrees.
    ''' </summary>
    Private Sub FindLineInFile(ByVal PointValue As Object)
        Application.DoEvents()
        Application.DoEvents() 'To allow the Cursor change effect.
        Dim FileName As Object
        Dim CurrentLine As String
        Dim FoundString As Integer
        Dim CharsToSearchBack As Double
        ' The last backslash-separated segment is the file name, compared against the end of the
        ' text window's title.
        FileName = SplitLine(File2PlotNAME, "\", -1)
        FileName = FileName(UBound(FileName))
        If Microsoft.VisualBasic.Right(frmLorriVioW.Text, Len(FileName)) <> FileName Then
            If MsgBox("The files on the text and profile windows are not the same. " & Chr(13) & Chr(10) & "Do you want to open the text file and locate the selected point of the profile in it ?", MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then GoTo L0
            ' BYPASS holds the path only during the open-menu call and is cleared afterwards.
            frmLorriVioW.BYPASS = File2PlotNAME
            frmLorriVioW.mnuOpen_Click(Nothing, New System.EventArgs())
            frmLorriVioW.BYPASS = ""
        End If
        CharsToSearchBack = PointValue * X_increment
        ' The offset estimate assumes every line is as long as msFirstLine plus two bytes for CR
        ' LF. For example, point 10 with increment 1 and 30-character lines gives 320 bytes past
        ' mdPlotStart.
        CharsToSearchBack = CharsToSearchBack * (Len(msFirstLine) + 2) 'The length of the line plus chr(13) and chr(10)
        CharsToSearchBack = CharsToSearchBack + mdPlotStart
        CurrentLine = LastDataLine(msFirstLine, File2PlotNUM, CharsToSearchBack, True)
        ' LastDataLine signals failure with the string "NADA".
        If CurrentLine = "NADA" Then
            Me.Cursor = System.Windows.Forms.Cursors.Default
            MsgBox("  Unable to find data line  . ")
            GoTo L0
        End If
        FoundString = frmLorriVioW.RichTextBox1.Find(CurrentLine, RichTextBoxFinds.None)
        If FoundString < 0 Then
            MsgBox("         Text not found         ")
            GoTo L0
        End If
        frmLorriVioW.Activate()
L0:
    End Sub
    Private Sub FileScroll()
        On Error GoTo L0
        ' Keeps the arrow form shown and scrolls until both direction flags are clear. On exit or
        ' error the flags are reset and the form is closed.
        Do
            VB6.ShowForm(frmArrows, VB6.FormShowConstants.Modeless, Me)
            If mbFileScrollFwd = True Then GoFWD()
            If mbFileScrollBack = True Then GoBack()
        Loop Until mbFileScrollFwd = False And mbFileScrollBack = False
        'Come here when click on X
L0:
        mbFileScrollFwd = False
        mbFileScrollBack = False
        frmArrows.Close()
    End Sub
    ''' <summary>
    ''' Fills grid row 1, columns 1 to 50, with the line's fields. Fields past 50 are dropped after
    ''' a warning.
    ''' </summary>
    Private Sub WriteToGrid(ByVal CurrentLine As String)
        Dim i As Short
        Dim CurrentPoint As Object
        On Error GoTo L2
        If CurrentLine = "" Then GoTo L2
        CurrentPoint = SplitLine(CurrentLine, gSEPARATOR, -1)
        If UBound(CurrentPoint) > 49 Then
            MsgBox("The current line " & Chr(13) & Chr(10) & Microsoft.VisualBasic.Left(CurrentLine, 60) & " ...." & Chr(13) & Chr(10) & "contains more than 50 columns." & Chr(13) & Chr(10) & "Columns in excess of 50 will be discarded.")
        End If
        For i = 0 To 49
            If i <= UBound(CurrentPoint) Then
                MSFlexGrid1.set_TextMatrix(1, i + 1, CurrentPoint(i))
            Else
                MSFlexGrid1.set_TextMatrix(1, i + 1, "")
            End If
        Next i
        Exit Sub
' An empty line or an error blanks the columns from the current i onward, so an empty line clears
' all 50.
L2:
        Do While i <= 49
            MSFlexGrid1.set_TextMatrix(1, i + 1, "")
            i = i + 1
        Loop
    End Sub

    Private Sub GoFWD()
        Dim BACKstartData As String
        Dim StepStart As Object
        Dim PointsArray() As Object
        Dim i As Object
        ' Each pass drops the oldest point and appends one new line's value.
        Do While mbFileScrollFwd
            StepStart = Microsoft.VisualBasic.DateAndTime.Timer
            ReDim PointsArray(UBound(ScopeArray))
            ' After this loop i equals UBound, so the new value lands in the last slot.
            For i = 0 To UBound(ScopeArray) - 1
                PointsArray(i) = ScopeArray(i + 1)
            Next i
            If mdPlotEnd <= mdEndOfData Then
                ' Reading the line at mdPlotStart moves the window start past it. That dropped
                ' line is the one shown in the grid.
                Seek(File2PlotNUM, mdPlotStart)
                BACKstartData = LineInput(File2PlotNUM)
                mdPlotStart = Seek(File2PlotNUM)
                WriteToGrid(BACKstartData)
                ' The line at mdPlotEnd supplies the new point, and mdPlotEnd moves past it.
                Seek(File2PlotNUM, mdPlotEnd)
                BACKstartData = LineInput(File2PlotNUM)
                mdPlotEnd = Seek(File2PlotNUM)
                PointsArray(i) = GetValue(BACKstartData, CurrentColumn, "PLOT")
                If PointsArray(i) = "NoValue" Then
                    PointsArray(i) = 0
                Else
                    PointsArray(i) = Val(PointsArray(i))
                End If
                ' The extremes only widen; values that scroll out never shrink them.
                If Y_ArrayMax < PointsArray(i) Then Y_ArrayMax = PointsArray(i)
                If Y_ArrayMin > PointsArray(i) Then Y_ArrayMin = PointsArray(i)
                ScopeArray = VB6.CopyArray(PointsArray)
                If gblAUTOSCALE Then AutoScale_Renamed()
                Slider1.Value = 10
                DrawPlot(True)
                Application.DoEvents()
                ' Busy-waits at least 0.01 s per step. The second test ends the wait if Timer
                ' wraps at midnight.
                Do
                Loop While Microsoft.VisualBasic.DateAndTime.Timer - StepStart < 0.01 And Microsoft.VisualBasic.DateAndTime.Timer >= StepStart
            Else
                mdPlotEnd = mdEndOfData
                MsgBox("   Reached the end of the file    ")
                mbFileScrollFwd = False
            End If
        Loop
    End Sub

    ''' <summary>
    ''' Reads x+1 lines from From and returns the position after them, capped at mdEndOfData; an
    ''' error also returns mdEndOfData.
    ''' </summary>
    Private Function AdvanceByX(ByVal FILE As Short, ByVal From As Double, ByVal x As Object) As Double
        Dim Lcnt As Object
        Lcnt = 0
        Seek(FILE, From)
        On Error GoTo L0
        Do
            LineInput(FILE)
            Lcnt = Lcnt + 1
            AdvanceByX = Seek(FILE)
            If AdvanceByX >= mdEndOfData Then Exit Function
        Loop Until Lcnt = x + 1
        Exit Function
L0:
        AdvanceByX = mdEndOfData
    End Function
    ''' <summary>
    ''' Steps back x+1 data lines with LastDataLine, taking the file position after each step. It
    ''' stops early at mdStartOfData or on "NADA", keeping the last position reached.
    ''' </summary>
    Private Function BackByX(ByVal FILE As Short, ByVal From As Double, ByVal x As Short) As Double
        Dim Lcnt As Object
        Lcnt = 0
        On Error GoTo L0
        BackByX = From
        Do
            If LastDataLine(msFirstLine, FILE, BackByX - 1, False) = "NADA" Then Exit Function
            Lcnt = Lcnt + 1
            BackByX = Seek(FILE)
            If BackByX <= mdStartOfData Then
                Exit Function
            End If
        Loop Until Lcnt > x
        Exit Function
L0:
        BackByX = mdStartOfData
    End Function
    Private Sub GoBack()
        Dim BACKstartData As String
        Dim StepStart As Object
        Dim PointsArray() As Object
        Dim i As Object
        If mdPlotStart = mdStartOfData Then
            MsgBox("   Reached the beginning of the file    ")
            mbFileScrollBack = False
            Exit Sub
        End If
        Do While mbFileScrollBack
            StepStart = Microsoft.VisualBasic.DateAndTime.Timer
            ReDim PointsArray(UBound(ScopeArray))
            ' After this loop i is 0, so the new value is written into the first slot.
            For i = UBound(ScopeArray) To 1 Step -1
                PointsArray(i) = ScopeArray(i - 1)
            Next i
            If mdPlotStart > mdStartOfData Then
                ' Moves both window ends back one line. The file is left at the new start, so
                ' LineInput reads the entering line, which is also the line shown in the grid.
                mdPlotStart = BackByX(File2PlotNUM, mdPlotStart, 0)
                BACKstartData = LineInput(File2PlotNUM)
                mdPlotEnd = BackByX(File2PlotNUM, mdPlotEnd, 0)
                PointsArray(i) = GetValue(BACKstartData, CurrentColumn, "PLOT")
                If PointsArray(i) = "NoValue" Then PointsArray(i) = 0 Else PointsArray(i) = Val(PointsArray(i))
                If Y_ArrayMax < PointsArray(i) Then Y_ArrayMax = PointsArray(i)
                If Y_ArrayMin > PointsArray(i) Then Y_ArrayMin = PointsArray(i)
                ScopeArray = VB6.CopyArray(PointsArray)
                If gblAUTOSCALE Then AutoScale_Renamed()
                Slider1.Value = 10
                DrawPlot(True)
                WriteToGrid(BACKstartData)
                Application.DoEvents()
                ' Unlike GoFWD, this wait pumps messages while it runs.
                Do While Microsoft.VisualBasic.DateAndTime.Timer - StepStart < 0.01 And Microsoft.VisualBasic.DateAndTime.Timer >= StepStart
                    Application.DoEvents()
                Loop
            Else
                mdPlotStart = mdStartOfData
                MsgBox("   Reached the beginning of the file    ")
                mbFileScrollBack = False
                Exit Sub
            End If
        Loop
    End Sub
End Class
