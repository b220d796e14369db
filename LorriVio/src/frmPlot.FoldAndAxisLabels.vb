' Scrolls and zooms a plot of a text data file and labels its axes. The plotted range is held as
' byte offsets mdPlotStart and mdPlotEnd into the open file File2PlotNUM. Scrolling and zooming
' move those offsets, then MakeArray turns the range into ScopeArray for the oscilloscope. The
' scroll menu handlers set the direction flags and then call PrepareScroll before FileScroll, so
' the new window and array are ready before scrolling runs. DrawScale turns the offsets back into
' row numbers by dividing by the first line's length plus 2.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class frmPlot
    Inherits System.Windows.Forms.Form

#Region "Constants"
#End Region

#Region "Class Variables"
#End Region

    ''' <summary>
    ''' Moves the window one scroll step in the flagged direction, then rebuilds ScopeArray. Forward
    ''' clamps the start to mdStartOfData and places the end gintXSCROLL ahead of the start. Back
    ''' clamps the end to mdEndOfData and places the start gintXSCROLL behind the end. With neither
    ''' flag set, nothing changes.
    ''' </summary>
    Private Sub PrepareScroll()

        If mbFileScrollBack Or mbFileScrollFwd Then
            If mbFileScrollFwd Then
                If mdPlotStart <= mdStartOfData Then
                    mdPlotStart = mdStartOfData
                    mdPlotEnd = AdvanceByX(File2PlotNUM, mdPlotStart, gintXSCROLL)
                Else
                    mdPlotEnd = AdvanceByX(File2PlotNUM, mdPlotStart, gintXSCROLL)
                End If
            ElseIf mbFileScrollBack Then
                If mdPlotEnd >= mdEndOfData Then
                    mdPlotEnd = mdEndOfData
                    mdPlotStart = BackByX(File2PlotNUM, mdPlotEnd, gintXSCROLL)
                Else
                    mdPlotStart = BackByX(File2PlotNUM, mdPlotEnd, gintXSCROLL)
                End If
            End If

            'Build data array to send to the oscilloscope
            ScopeArray = System.DBNull.Value
            ScopeArray = MakeArray(File2PlotNUM, CurrentColumn, mdPlotStart, mdPlotEnd, False)
        End If

    End Sub

    ''' <summary>
    ''' Keeps frmArrows 100 twips above the form's bottom edge and 150 twips right of the slider's
    ''' width. The positions are converted to twips because the offsets are given in twips.
    ''' </summary>
    Private Sub Slider1_MouseMoveEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxComctlLib.ISliderEvents_MouseMoveEvent) Handles Slider1.MouseMoveEvent
        If frmArrows.Visible Then
            frmArrows.Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(Me.Top) + VB6.PixelsToTwipsY(Me.Height) - VB6.PixelsToTwipsY(frmArrows.Height) - 100)
            frmArrows.Left = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(Me.Left) + VB6.PixelsToTwipsX(Slider1.Width) + 150)
        End If
    End Sub

    ''' <summary>
    ''' Sets forward and clears back so PrepareScroll takes its forward branch; the guard is always
    ''' true here.
    ''' </summary>
    Private Sub ForwadToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ForwadToolStripMenuItem.Click
        mbFileScrollFwd = True
        mbFileScrollBack = False
        If mbFileScrollFwd Or mbFileScrollBack Then
            PrepareScroll()
            FileScroll()
        End If
    End Sub

    ''' <summary>
    ''' Mirror of the forward handler, so PrepareScroll takes its back branch instead.
    ''' </summary>
    Private Sub BackToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BackToolStripMenuItem.Click
        mbFileScrollFwd = False
        mbFileScrollBack = True
        If mbFileScrollFwd Or mbFileScrollBack Then
            PrepareScroll()
            FileScroll()
        End If
    End Sub
	
    ''' <summary>
    ''' Zooms to the points from ZoomStartPoint to ZoomEndPoint. Each point becomes a byte offset of
    ''' point * X_increment * (Len(msFirstLine) + 2) plus the current start, which treats every line
    ''' as the first line's length plus 2. Example: X_increment 1, a 20-character first line, point
    ''' 5 and a current start of 1000 give 5 * 22 + 1000 = 1110.
    ''' </summary>
    Public Sub FoldPlot()

        On Error GoTo ErrHandler 
        Dim mlDiff As Object
        Dim mlFile2PlotStart As Double
        Dim mlFile2PlotEnd As Double

        Dim sTemp As String
        Dim lOriginalStart As Double
        Dim lOriginalEnd As Double

        ' A zero-width selection returns with nothing changed, and reversed endpoints are swapped
        ' so the start is below the end.
        mlDiff = System.Math.Abs(ZoomEndPoint - ZoomStartPoint)
        If mlDiff = 0 Then
            Exit Sub
        Else
            If ZoomEndPoint < ZoomStartPoint Then
                ZoomStartPoint = ZoomEndPoint
                ZoomEndPoint = ZoomStartPoint + mlDiff
            End If
        End If

        ' Keeps the current range so both failure exits can restore it.
        mlFile2PlotStart = mdPlotStart
        lOriginalStart = mdPlotStart
        lOriginalEnd = mdPlotEnd

        mdPlotStart = ZoomStartPoint * X_increment
        mdPlotStart = mdPlotStart * (Len(msFirstLine) + 2)
        mdPlotStart = mdPlotStart + mlFile2PlotStart

        sTemp = LastDataLine(msFirstLine, File2PlotNUM, mdPlotStart, True)
        ' LastDataLine signals failure with "NADA"; the cursor and the previous range are then
        ' restored.
        If sTemp = "NADA" Then
            Me.Cursor = System.Windows.Forms.Cursors.Default
            MsgBox("Failed zooming plot. ")
            mdPlotStart = lOriginalStart
            mdPlotEnd = lOriginalEnd
            Exit Sub
        End If

        ' The file's current position after LastDataLine becomes the new start.
        mdPlotStart = Seek(File2PlotNUM)
        WriteToGrid(sTemp)
        ' The end is also measured from the original start (mlFile2PlotStart), not the new one, so
        ' both zoom points stay relative to the range that was on screen.
        mdPlotEnd = ZoomEndPoint * X_increment
        mdPlotEnd = mdPlotEnd * (Len(msFirstLine) + 2)
        mdPlotEnd = mdPlotEnd + mlFile2PlotStart

        sTemp = LastDataLine(sTemp, File2PlotNUM, mdPlotEnd, True)
        If sTemp = "NADA" Then
            Me.Cursor = System.Windows.Forms.Cursors.Default
            MsgBox("Failed zooming plot. ")
            mdPlotStart = lOriginalStart
            mdPlotEnd = lOriginalEnd
            Exit Sub
        End If

        mdPlotEnd = Seek(File2PlotNUM)

        'Build data array to send to the oscilloscope
        ScopeArray = MakeArray(File2PlotNUM, CurrentColumn, mdPlotStart, mdPlotEnd, True)

        If gblAUTOSCALE Then AutoScale_Renamed()

        ' Resets the slider to 10 before redrawing the zoomed range.
        Slider1.Value = 10
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        DrawPlot(True)
        Me.Cursor = System.Windows.Forms.Cursors.Default

        Exit Sub

' Calls frmZipProgress's Command1_Click unless AbortZIP is already set, then restores only the
' cursor.
ErrHandler: 
        If Not frmZipProgress.AbortZIP Then
            frmZipProgress.Command1_Click(Nothing, New System.EventArgs())
        End If
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Copies Product_Plot2_PlotStyle onto both menu sets: 0 is line, 1 is points, and 2 or any
    ''' other value is combined.
    ''' </summary>
    Private Sub setMenuByPlotType()
        Select Case DataFormat.Product_Plot2_PlotStyle
            Case 0 'Line
                Me.mnuPlotCombined.Checked = False
                Me.mnuPlotLine.Checked = True
                Me.mnuPlotpoints.Checked = False
                '' in the the oscilloscope menu
                Me.Combine_Line_and_Points.Checked = False
                Me.Line.Checked = True
                Me.Points.Checked = False
            Case 1 'Points
                Me.mnuPlotCombined.Checked = False
                Me.mnuPlotLine.Checked = False
                Me.mnuPlotpoints.Checked = True
                '' in the the oscilloscope menu
                Me.Combine_Line_and_Points.Checked = False
                Me.Line.Checked = False
                Me.Points.Checked = True
            Case 2 'Combined
                Me.mnuPlotCombined.Checked = True
                Me.mnuPlotLine.Checked = False
                Me.mnuPlotpoints.Checked = False
                '' in the the oscilloscope menu
                Me.Combine_Line_and_Points.Checked = True
                Me.Line.Checked = False
                Me.Points.Checked = False
            Case Else 'Combined
                Me.mnuPlotCombined.Checked = True
                Me.mnuPlotLine.Checked = False
                Me.mnuPlotpoints.Checked = False
                '' in the the oscilloscope menu
                Me.Combine_Line_and_Points.Checked = True
                Me.Line.Checked = False
                Me.Points.Checked = False
        End Select
    End Sub

    ''' <summary>
    ''' Clears both flags, so the guarded block never runs and any later PrepareScroll call does
    ''' nothing.
    ''' </summary>
    Private Sub GridStopToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridStopToolStripMenuItem.Click
        mbFileScrollFwd = False
        mbFileScrollBack = False
        If mbFileScrollFwd Or mbFileScrollBack Then
            PrepareScroll()
            FileScroll()
        End If
    End Sub

	Private Sub Stack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Stack.Click
	End Sub
	
	Private Sub AutoVerbMenu_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles AutoVerbMenu.Opening
	End Sub
	
	Private Sub MainMenu1_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles MainMenu1.ItemClicked
	End Sub
	
	''' <summary>
	''' Draws the sender's text in 40-unit Times New Roman at (150,150), rotated 90 degrees about
	''' that point, after clearing with the form's back colour. Under Option Strict Off, sender.text
	''' is resolved at run time.
	''' </summary>
	Protected Sub Rotate(ByRef sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)

        Dim myPath As New System.Drawing.Drawing2D.GraphicsPath(System.Drawing.Drawing2D.FillMode.Winding)
        With myPath
            .AddString(sender.text, _
                       New System.Drawing.FontFamily("Times New Roman"), _
                 System.Drawing.FontStyle.Regular, 40, _
                 New Point(150, 150), StringFormat.GenericDefault)
        End With

        Dim ang As Integer = 90
        Dim myMatrix As New System.Drawing.Drawing2D.Matrix()

        myMatrix.RotateAt(ang, New PointF(150, 150))
        myPath.Transform(myMatrix)
        Dim gr As Graphics = e.Graphics

        gr.Clear(Me.BackColor)

        gr.FillPath(Brushes.Black, myPath)
	End Sub

    Private Sub LabelY1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles LabelY1.Paint, LabelY2.Paint, LabelY3.Paint, LabelY4.Paint, LabelY5.Paint
    End Sub

    ''' <summary>
    ''' The Y labels step from Ymax down to Ymin in quarters, so Ymax 10 and Ymin 2 give 10, 8, 6,
    ''' 4, 2. The X labels split the row span into fifths, so rows 100 to 600 give 100, 200, 300,
    ''' 400, 500, 600.
    ''' </summary>
    Private Sub DrawScale()
        LabelY1.Text = CStr(System.Math.Round(Oscilloscope1.Ymax, 2))
        LabelY2.Text = CStr(System.Math.Round(Oscilloscope1.Ymax - (Oscilloscope1.Ymax - Oscilloscope1.Ymin) / 4, 2))
        LabelY3.Text = CStr(System.Math.Round(Oscilloscope1.Ymax - 2 * (Oscilloscope1.Ymax - Oscilloscope1.Ymin) / 4, 2))
        LabelY4.Text = CStr(System.Math.Round(Oscilloscope1.Ymax - 3 * (Oscilloscope1.Ymax - Oscilloscope1.Ymin) / 4, 2))
        LabelY5.Text = CStr(System.Math.Round(Oscilloscope1.Ymin, 2))

        Dim lRow As Long
        Dim lRowEnd As Long

        ' Byte offsets become row numbers using the same line length as FoldPlot. CLng rounds to
        ' the nearest row.
        lRow = CLng(mdPlotStart / (Len(msFirstLine) + 2))
        lRowEnd = CLng(mdPlotEnd / (Len(msFirstLine) + 2))
        LabelX1.Text = lRow
        LabelX2.Text = CStr(System.Math.Round((lRowEnd - lRow) / 5, 0) + lRow)
        LabelX3.Text = CStr(System.Math.Round((2 * (lRowEnd - lRow)) / 5, 0) + lRow)
        LabelX4.Text = CStr(System.Math.Round((3 * (lRowEnd - lRow)) / 5, 0) + lRow)
        LabelX5.Text = CStr(System.Math.Round((4 * (lRowEnd - lRow)) / 5, 0) + lRow)
        LabelX6.Text = CStr(lRowEnd)
        ' The controls are laid out left to right: slider, Y label panel, oscilloscope, then the X
        ' panel. Each Left depends on the one set before it, so the order matters.
        Slider1.Height = Oscilloscope1.Height - LabelYZoomIn.Height
        Slider1.Top = Oscilloscope1.Top
        TableLayoutPanelY.Top = Oscilloscope1.Top
        TableLayoutPanelY.Left = Slider1.Left + Slider1.Width
        Oscilloscope1.Left = TableLayoutPanelY.Left + TableLayoutPanelY.Width

        TableLayoutPanelX.Left = Oscilloscope1.Left
        LabelYZoomIn.Top = Oscilloscope1.Top + Oscilloscope1.Height - LabelYZoomIn.Height
    End Sub

End Class
