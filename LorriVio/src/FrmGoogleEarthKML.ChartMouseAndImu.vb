' Links the form's GPS, altitude, MAG and IMU ChartFX charts with the KML data grid, so that a
' point hovered or clicked in any chart is shown at the same index everywhere. Mouse-move and
' mouse-leave handlers drive DataMoveOn, which adds a temporary diamond marker and a status-bar
' readout. Each chart remembers its last hovered index in its own field, which holds -1 when
' nothing is highlighted. A left mouse-up toggles DataSelected, which draws a red triangle that
' stays in place and also sets the grid's Selected cell. Every access is gated by the
' bGridLoaded/bGPSLoaded/bAltLoaded/bMagLoaded/bIMULoaded flags, and MAG/IMU series 0 to 2 are
' touched only while the matching checkbox is checked. The remaining handlers mirror the crosshair
' button, drive the generate progress bar, and copy a chosen IMU column's min/max from the data
' file into that channel's KML style.
Imports System.Math
Imports System.Convert
Imports ChartFX.WinForms

Partial Public Class FrmGoogleEarthKML
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Adds or removes the hover highlight for point iIdx in the grid and in every loaded chart.
    ''' The same zero-based iIdx indexes gList, the grid rows and each chart's points, so all of
    ''' them must hold that index.
    ''' </summary>
    Private Sub DataMoveOn(ByVal iIdx As Integer, ByVal bSelected As Boolean)
        If bSelected Then

            ' The readout is built only when the grid is loaded, because gList supplies the
            ' values. The index is shown one-based, so iIdx 4 appears as "Point: 5". One field is
            ' appended per checked MAG/IMU box; with only MAG2 checked, the text ends in " MAG2:"
            ' followed by that row's value.
            If (bGridLoaded) Then
                Dim oGridLine As DataGridViewList = gList(iIdx)
                Dim sline = "Point: " & (iIdx + 1).ToString & " Lat:" & oGridLine.Latitude &
                            " Long:" & oGridLine.Longitude & " Alt:" & oGridLine.Altitude
                If (CheckBoxMag1.Checked) Then
                    sline = sline & " MAG1:" & oGridLine.MAG1
                End If
                If (CheckBoxMag2.Checked) Then
                    sline = sline & " MAG2:" & oGridLine.MAG2
                End If
                If (CheckBoxMag3.Checked) Then
                    sline = sline & " MAG3:" & oGridLine.MAG3
                End If
                If (CheckBoxIMU1.Checked) Then
                    sline = sline & " IMU1:" & oGridLine.IMU1
                End If
                If (CheckBoxIMU2.Checked) Then
                    sline = sline & " IMU2:" & oGridLine.IMU2
                End If
                If (CheckBoxIMU3.Checked) Then
                    sline = sline & " IMU3:" & oGridLine.IMU3
                End If
                ToolStripStatusLabelPoint.Text = sline

                ' Setting CurrentCell as well as Selected makes the point's row the grid's current
                ' row, and the DataGridView scrolls that row into view.
                DataGridViewKML.Rows(iIdx).Selected = True
                DataGridViewKML.CurrentCell = DataGridViewKML.Rows(iIdx).Cells(0)
            End If
            If (bGPSLoaded) Then
                ' Only a point with no marker gets the diamond. A point already carrying
                ' DataSelected's triangle keeps it, so hovering never hides a selection.
                If (ChartGPS.Points(0, iIdx).MarkerShape = MarkerShape.None) Then

                    ' Size 2 with a diamond is the hover look; size 1 with no marker, set in the
                    ' un-hover branch, is the resting look.
                    ChartGPS.Points(0, iIdx).MarkerSize = 2
                    ChartGPS.Points(0, iIdx).MarkerShape = MarkerShape.Diamond

                End If
            End If
            If (bAltLoaded) Then
                If (ChartAlt.Points(0, iIdx).MarkerShape = MarkerShape.None) Then

                    ChartAlt.Points(0, iIdx).MarkerSize = 2
                    ChartAlt.Points(0, iIdx).MarkerShape = MarkerShape.Diamond

                End If
            End If
            If (bMagLoaded) Then
                ' ChartMAG series 0, 1 and 2 correspond to CheckBoxMag1, 2 and 3. Series whose box
                ' is unchecked are left exactly as they are.
                If (CheckBoxMag1.Checked) Then
                    If (ChartMAG.Points(0, iIdx).MarkerShape = MarkerShape.None) Then

                        ChartMAG.Points(0, iIdx).MarkerSize = 2
                        ChartMAG.Points(0, iIdx).MarkerShape = MarkerShape.Diamond

                    End If
                End If
                If (CheckBoxMag2.Checked) Then
                    If (ChartMAG.Points(1, iIdx).MarkerShape = MarkerShape.None) Then

                        ChartMAG.Points(1, iIdx).MarkerSize = 2
                        ChartMAG.Points(1, iIdx).MarkerShape = MarkerShape.Diamond

                    End If
                End If
                If (CheckBoxMag3.Checked) Then
                    If (ChartMAG.Points(2, iIdx).MarkerShape = MarkerShape.None) Then

                        ChartMAG.Points(2, iIdx).MarkerSize = 2
                        ChartMAG.Points(2, iIdx).MarkerShape = MarkerShape.Diamond

                    End If

                End If
            End If
            ' IMU series use the same mapping as MAG: CheckBoxIMU1 to 3 select ChartIMU series 0
            ' to 2.
            If (bIMULoaded) Then
                If (CheckBoxIMU1.Checked) Then
                    If (ChartIMU.Points(0, iIdx).MarkerShape = MarkerShape.None) Then

                        ChartIMU.Points(0, iIdx).MarkerSize = 2
                        ChartIMU.Points(0, iIdx).MarkerShape = MarkerShape.Diamond

                    End If
                End If
                If (CheckBoxIMU2.Checked) Then
                    If (ChartIMU.Points(1, iIdx).MarkerShape = MarkerShape.None) Then

                        ChartIMU.Points(1, iIdx).MarkerSize = 2
                        ChartIMU.Points(1, iIdx).MarkerShape = MarkerShape.Diamond

                    End If
                End If
                If (CheckBoxIMU3.Checked) Then
                    If (ChartIMU.Points(2, iIdx).MarkerShape = MarkerShape.None) Then

                        ChartIMU.Points(2, iIdx).MarkerSize = 2
                        ChartIMU.Points(2, iIdx).MarkerShape = MarkerShape.Diamond

                    End If

                End If
            End If

        Else
            ' Un-hover clears the readout and the row highlight but leaves the grid's Selected
            ' cell alone; that cell is written only by DataSelected.
            ToolStripStatusLabelPoint.Text = ""

            If (bGridLoaded) Then
                DataGridViewKML.Rows(iIdx).Selected = False
            End If

            If (bGPSLoaded) Then
                ' Only a diamond is reverted. A point the user selected while hovering it now
                ' carries a triangle, so it keeps its selection mark after the cursor moves on.
                If (ChartGPS.Points(0, iIdx).MarkerShape = MarkerShape.Diamond) Then

                    ChartGPS.Points(0, iIdx).MarkerSize = 1
                    ChartGPS.Points(0, iIdx).MarkerShape = MarkerShape.None

                End If
            End If
            If (bAltLoaded) Then
                If (ChartAlt.Points(0, iIdx).MarkerShape = MarkerShape.Diamond) Then

                    ChartAlt.Points(0, iIdx).MarkerSize = 1
                    ChartAlt.Points(0, iIdx).MarkerShape = MarkerShape.None

                End If
            End If
            If (bMagLoaded) Then
                If (CheckBoxMag1.Checked) Then
                    If (ChartMAG.Points(0, iIdx).MarkerShape = MarkerShape.Diamond) Then

                        ChartMAG.Points(0, iIdx).MarkerSize = 1
                        ChartMAG.Points(0, iIdx).MarkerShape = MarkerShape.None

                    End If
                End If
                If (CheckBoxMag2.Checked) Then
                    If (ChartMAG.Points(1, iIdx).MarkerShape = MarkerShape.Diamond) Then

                        ChartMAG.Points(1, iIdx).MarkerSize = 1
                        ChartMAG.Points(1, iIdx).MarkerShape = MarkerShape.None

                    End If
                End If
                If (CheckBoxMag3.Checked) Then
                    If (ChartMAG.Points(2, iIdx).MarkerShape = MarkerShape.Diamond) Then

                        ChartMAG.Points(2, iIdx).MarkerSize = 1
                        ChartMAG.Points(2, iIdx).MarkerShape = MarkerShape.None

                    End If

                End If
            End If
            If (bIMULoaded) Then
                If (CheckBoxIMU1.Checked) Then
                    If (ChartIMU.Points(0, iIdx).MarkerShape = MarkerShape.Diamond) Then

                        ChartIMU.Points(0, iIdx).MarkerSize = 1
                        ChartIMU.Points(0, iIdx).MarkerShape = MarkerShape.None

                    End If
                End If
                If (CheckBoxIMU2.Checked) Then
                    If (ChartIMU.Points(1, iIdx).MarkerShape = MarkerShape.Diamond) Then

                        ChartIMU.Points(1, iIdx).MarkerSize = 1
                        ChartIMU.Points(1, iIdx).MarkerShape = MarkerShape.None

                    End If
                End If
                If (CheckBoxIMU3.Checked) Then
                    If (ChartIMU.Points(2, iIdx).MarkerShape = MarkerShape.Diamond) Then

                        ChartIMU.Points(2, iIdx).MarkerSize = 1
                        ChartIMU.Points(2, iIdx).MarkerShape = MarkerShape.None

                    End If

                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Marks or unmarks point iIdx as persistently selected in the grid and every loaded chart.
    ''' Unlike DataMoveOn, it writes the marker unconditionally, so a selection replaces any hover
    ''' diamond, and it recolours the point as well as changing its shape.
    ''' </summary>
    Private Sub DataSelected(ByVal iIdx As Integer, ByVal bSelected As Boolean)
        If bSelected Then


            If (bGridLoaded) Then
                DataGridViewKML.Rows(iIdx).Selected = True
                DataGridViewKML.CurrentCell = DataGridViewKML.Rows(iIdx).Cells(0)

                ' The Selected cell is written only when its value differs. A cell still holding
                ' Nothing compares as False here, so it gets set to True.
                If (DataGridViewKML.Rows(iIdx).Cells("Selected").Value <> True) Then
                    DataGridViewKML.Rows(iIdx).Cells("Selected").Value = True

                End If
            End If
            If (bGPSLoaded) Then

                ChartGPS.Points(0, iIdx).MarkerSize = 2
                ' A selection shows as a red, borderless triangle of size 2; the unselect branch
                ' below returns the point to size 1 with no marker.
                ChartGPS.Points(0, iIdx).MarkerShape = MarkerShape.Triangle
                ChartGPS.Points(0, iIdx).Color = Color.Red
                ChartGPS.Points(0, iIdx).Border.Visible = False

            End If
            If (bAltLoaded) Then

                ChartAlt.Points(0, iIdx).MarkerSize = 2
                ChartAlt.Points(0, iIdx).MarkerShape = MarkerShape.Triangle
                ChartAlt.Points(0, iIdx).Color = Color.Red
                ChartAlt.Points(0, iIdx).Border.Visible = False

            End If
            If (bMagLoaded) Then


                ' Only checked MAG series are marked. A series whose box is unchecked at click
                ' time keeps whatever look it already had.
                If (CheckBoxMag1.Checked) Then
                    ChartMAG.Points(0, iIdx).MarkerSize = 2
                    ChartMAG.Points(0, iIdx).MarkerShape = MarkerShape.Triangle
                    ChartMAG.Points(0, iIdx).Color = Color.Red
                    ChartMAG.Points(0, iIdx).Border.Visible = False

                End If
                If (CheckBoxMag2.Checked) Then
                    ChartMAG.Points(1, iIdx).MarkerSize = 2
                    ChartMAG.Points(1, iIdx).MarkerShape = MarkerShape.Triangle
                    ChartMAG.Points(1, iIdx).Color = Color.Red
                    ChartMAG.Points(1, iIdx).Border.Visible = False

                End If
                If (CheckBoxMag3.Checked) Then
                    ChartMAG.Points(2, iIdx).MarkerSize = 2
                    ChartMAG.Points(2, iIdx).MarkerShape = MarkerShape.Triangle
                    ChartMAG.Points(2, iIdx).Color = Color.Red
                    ChartMAG.Points(2, iIdx).Border.Visible = False

                End If
            End If
            If (bIMULoaded) Then
                If (CheckBoxIMU1.Checked) Then
                    ChartIMU.Points(0, iIdx).MarkerSize = 2
                    ChartIMU.Points(0, iIdx).MarkerShape = MarkerShape.Triangle
                    ChartIMU.Points(0, iIdx).Color = Color.Red
                    ChartIMU.Points(0, iIdx).Border.Visible = False

                End If
                If (CheckBoxIMU2.Checked) Then
                    ChartIMU.Points(1, iIdx).MarkerSize = 2
                    ChartIMU.Points(1, iIdx).MarkerShape = MarkerShape.Triangle
                    ChartIMU.Points(1, iIdx).Color = Color.Red
                    ChartIMU.Points(1, iIdx).Border.Visible = False

                End If
                If (CheckBoxIMU3.Checked) Then
                    ChartIMU.Points(2, iIdx).MarkerSize = 2
                    ChartIMU.Points(2, iIdx).MarkerShape = MarkerShape.Triangle
                    ChartIMU.Points(2, iIdx).Color = Color.Red
                    ChartIMU.Points(2, iIdx).Border.Visible = False

                End If
            End If

        Else
            If (bGridLoaded) Then
                DataGridViewKML.Rows(iIdx).Selected = False
                ' As in the select branch, the cell is written only when it is not already False.
                If (DataGridViewKML.Rows(iIdx).Cells("Selected").Value <> False) Then
                    DataGridViewKML.Rows(iIdx).Cells("Selected").Value = False
                End If

            End If
            If (bGPSLoaded) Then

                ' Returning to MarkerShape.None also lets a later hover add its diamond again,
                ' since DataMoveOn only marks points that have no marker.
                ChartGPS.Points(0, iIdx).MarkerSize = 1
                ChartGPS.Points(0, iIdx).MarkerShape = MarkerShape.None
                ' The colour is read back from the series rather than stored per point, so the
                ' point takes the series colour as it is at the moment of unselecting.
                ChartGPS.Points(0, iIdx).Color = ChartGPS.Series(0).Color
                ChartGPS.Points(0, iIdx).Border.Visible = False

            End If
            If (bAltLoaded) Then

                ChartAlt.Points(0, iIdx).MarkerSize = 1
                ChartAlt.Points(0, iIdx).MarkerShape = MarkerShape.None
                ChartAlt.Points(0, iIdx).Color = ChartAlt.Series(0).Color
                ChartAlt.Points(0, iIdx).Border.Visible = False

            End If
            If (bMagLoaded) Then
                If (CheckBoxMag1.Checked) Then
                    ChartMAG.Points(0, iIdx).MarkerSize = 1
                    ChartMAG.Points(0, iIdx).MarkerShape = MarkerShape.None
                    ChartMAG.Points(0, iIdx).Color = ChartMAG.Series(0).Color
                    ChartMAG.Points(0, iIdx).Border.Visible = False

                End If
                If (CheckBoxMag2.Checked) Then
                    ChartMAG.Points(1, iIdx).MarkerSize = 1
                    ChartMAG.Points(1, iIdx).MarkerShape = MarkerShape.None
                    ChartMAG.Points(1, iIdx).Color = ChartMAG.Series(1).Color
                    ChartMAG.Points(1, iIdx).Border.Visible = False

                End If
                If (CheckBoxMag3.Checked) Then
                    ChartMAG.Points(2, iIdx).MarkerSize = 1
                    ChartMAG.Points(2, iIdx).MarkerShape = MarkerShape.None
                    ChartMAG.Points(2, iIdx).Color = ChartMAG.Series(2).Color
                    ChartMAG.Points(2, iIdx).Border.Visible = False

                End If
            End If
            If (bIMULoaded) Then
                If (CheckBoxIMU1.Checked) Then
                    ChartIMU.Points(0, iIdx).MarkerSize = 1
                    ChartIMU.Points(0, iIdx).MarkerShape = MarkerShape.None
                    ChartIMU.Points(0, iIdx).Color = ChartIMU.Series(0).Color
                    ChartIMU.Points(0, iIdx).Border.Visible = False

                End If
                If (CheckBoxIMU2.Checked) Then
                    ChartIMU.Points(1, iIdx).MarkerSize = 1
                    ChartIMU.Points(1, iIdx).MarkerShape = MarkerShape.None
                    ChartIMU.Points(1, iIdx).Color = ChartIMU.Series(1).Color
                    ChartIMU.Points(1, iIdx).Border.Visible = False

                End If
                If (CheckBoxIMU3.Checked) Then
                    ChartIMU.Points(2, iIdx).MarkerSize = 1
                    ChartIMU.Points(2, iIdx).MarkerShape = MarkerShape.None
                    ChartIMU.Points(2, iIdx).Color = ChartIMU.Series(2).Color
                    ChartIMU.Points(2, iIdx).Border.Visible = False

                End If

            End If

        End If
    End Sub

    ''' <summary>
    ''' Hover tracking for the MAG chart. On a data point, the previously hovered index
    ''' (iMAGLastPoint, -1 for none) is un-highlighted first, then the new index is highlighted and
    ''' remembered.
    ''' </summary>
    Private Sub ChartMAG_MouseMove(ByVal sender As Object, ByVal e As HitTestEventArgs) Handles ChartMAG.MouseMove
        ' Any exception raised while highlighting is discarded. The display may then be left
        ' partly updated, but the mouse event never reports an error.
        Try
            If Not (bMagLoaded) Then Exit Sub
            ' e is replaced by the result of a fresh HitTest at the absolute cursor position, and
            ' HitType and Point below are read from that result.
            e = CType(sender, Chart).HitTest(e.AbsoluteLocation.X, e.AbsoluteLocation.Y, True)
            Select Case e.HitType
                Case HitType.DataPoint
                    If (iMAGLastPoint <> -1) Then
                        DataMoveOn(iMAGLastPoint, False)
                    End If

                    ' Moving within the same point runs un-hover and then hover on one index,
                    ' which leaves the same state because DataMoveOn's None/Diamond checks make
                    ' both steps repeatable. Positions off any data point change nothing, so the
                    ' last highlight stays until another point is reached or the cursor leaves the
                    ' chart.
                    DataMoveOn(e.Point, True)
                    iMAGLastPoint = e.Point


            End Select
        Catch ex As Exception
        End Try

    End Sub


    ''' <summary>
    ''' Same hover pattern as the MAG chart, tracked in iGPSLastPoint. Each chart's tracker only
    ''' undoes highlights it set itself, even though DataMoveOn marks all charts.
    ''' </summary>
    Private Sub ChartGPS_MouseMove(ByVal sender As Object, ByVal e As HitTestEventArgs) Handles ChartGPS.MouseMove
        Try
            If Not (bGPSLoaded) Then Exit Sub
            e = CType(sender, Chart).HitTest(e.AbsoluteLocation.X, e.AbsoluteLocation.Y, True)
            Select Case e.HitType
                Case HitType.DataPoint
                    If (iGPSLastPoint <> -1) Then
                        DataMoveOn(iGPSLastPoint, False)
                    End If

                    DataMoveOn(e.Point, True)
                    iGPSLastPoint = e.Point

            End Select
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Same hover pattern for the altitude chart, tracked in iAltLastPoint.
    ''' </summary>
    Private Sub ChartAlt_MouseMove(ByVal sender As Object, ByVal e As HitTestEventArgs) Handles ChartAlt.MouseMove
        Try
            If Not (bAltLoaded) Then Exit Sub
            e = CType(sender, Chart).HitTest(e.AbsoluteLocation.X, e.AbsoluteLocation.Y, True)
            Select Case e.HitType
                Case HitType.DataPoint
                    If (iAltLastPoint <> -1) Then
                        DataMoveOn(iAltLastPoint, False)
                    End If

                    DataMoveOn(e.Point, True)
                    iAltLastPoint = e.Point

            End Select
        Catch ex As Exception
        End Try

    End Sub


    ''' <summary>
    ''' Releasing the left button toggles the persistent selection of the point under the cursor.
    ''' The current state is read from gList's Selected flag for that index, not from the chart's
    ''' marker.
    ''' </summary>
    Private Sub ChartMAG_MouseUp(ByVal sender As Object, ByVal e As HitTestEventArgs) Handles ChartMAG.MouseUp
        Try

            If Not (bMagLoaded) Then Exit Sub
            e = CType(sender, Chart).HitTest(e.AbsoluteLocation.X, e.AbsoluteLocation.Y, True)
            ' e is a HitTestEventArgs, and the button is read through a cast to MouseEventArgs.
            ' Unlike MouseMove, the hit type is not checked, so a click off a data point passes
            ' e.Point straight to gList, and any exception this raises ends the handler silently.
            If CType(e, System.Windows.Forms.MouseEventArgs).Button = Windows.Forms.MouseButtons.Left Then
                If (CType(gList(e.Point), DataGridViewList).Selected) Then
                    DataSelected(e.Point, False)
                Else
                    DataSelected(e.Point, True)
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same toggle as the MAG chart's mouse-up, gated on bAltLoaded.
    ''' </summary>
    Private Sub ChartAlt_MouseUp(ByVal sender As Object, ByVal e As HitTestEventArgs) Handles ChartAlt.MouseUp
        Try

            If Not (bAltLoaded) Then Exit Sub
            e = CType(sender, Chart).HitTest(e.AbsoluteLocation.X, e.AbsoluteLocation.Y, True)
            If CType(e, System.Windows.Forms.MouseEventArgs).Button = Windows.Forms.MouseButtons.Left Then
                If (CType(gList(e.Point), DataGridViewList).Selected) Then
                    DataSelected(e.Point, False)
                Else
                    DataSelected(e.Point, True)
                End If
            End If
        Catch ex As Exception
        End Try

    End Sub


    ''' <summary>
    ''' Same toggle as the MAG chart's mouse-up, gated on bGPSLoaded.
    ''' </summary>
    Private Sub ChartGPS_MouseUp(ByVal sender As Object, ByVal e As HitTestEventArgs) Handles ChartGPS.MouseUp
        Try
            If Not (bGPSLoaded) Then Exit Sub
            e = CType(sender, Chart).HitTest(e.AbsoluteLocation.X, e.AbsoluteLocation.Y, True)
            If CType(e, System.Windows.Forms.MouseEventArgs).Button = Windows.Forms.MouseButtons.Left Then
                If (CType(gList(e.Point), DataGridViewList).Selected) Then
                    DataSelected(e.Point, False)
                Else
                    DataSelected(e.Point, True)
                End If
            End If
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Copies the button's Checked state to all four charts, so crosshairs turn on or off together.
    ''' </summary>
    Private Sub ToolStripButtonCorssHair_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButtonCorssHair.Click

        ChartGPS.Crosshairs = ToolStripButtonCorssHair.Checked
        ChartAlt.Crosshairs = ToolStripButtonCorssHair.Checked
        ChartMAG.Crosshairs = ToolStripButtonCorssHair.Checked
        ChartIMU.Crosshairs = ToolStripButtonCorssHair.Checked


    End Sub

    ''' <summary>
    ''' Removes this chart's hover highlight and resets iMAGLastPoint to -1, so the next MouseMove
    ''' does not try to un-highlight a stale index.
    ''' </summary>
    Private Sub ChartMAG_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChartMAG.MouseLeave
        Try
            If Not (bMagLoaded) Then Exit Sub
            If (iMAGLastPoint <> -1) Then
                DataMoveOn(iMAGLastPoint, False)
            End If
            iMAGLastPoint = -1
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Same as the MAG leave handler, for iGPSLastPoint.
    ''' </summary>
    Private Sub ChartGPS_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChartGPS.MouseLeave
        Try
            If Not (bGPSLoaded) Then Exit Sub
            If (iGPSLastPoint <> -1) Then
                DataMoveOn(iGPSLastPoint, False)
            End If
            iGPSLastPoint = -1
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Same as the MAG leave handler, for iAltLastPoint.
    ''' </summary>
    Private Sub ChartAlt_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChartAlt.MouseLeave
        Try
            If Not (bAltLoaded) Then Exit Sub
            If (iAltLastPoint <> -1) Then
                DataMoveOn(iAltLastPoint, False)
            End If
            iAltLastPoint = -1
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Calls the form's Load handler directly with this click's sender and args, so a reload runs
    ''' the same code as the first load.
    ''' </summary>
    Private Sub ToolStripMenuItemReload_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemReload.Click
        FrmGoogleEarthKML_Load(sender, e)
    End Sub

    ''' <summary>
    ''' Sets the generate progress bar's range. Call this before SetGenerateProgressBar, because
    ''' assigning a Value outside Minimum..Maximum raises ArgumentOutOfRangeException; for example,
    ''' with a range of 0 to 200, a val of 250 throws.
    ''' </summary>
    Private Sub InitGenerateProgressBar(ByVal min As Integer, ByVal max As Integer)
        ToolStripProgressBarGenerate.Minimum = min
        ToolStripProgressBarGenerate.Maximum = max
    End Sub
    Private Sub SetGenerateProgressBar(ByVal val As Integer)
        ToolStripProgressBarGenerate.Value = val
    End Sub
    ''' <summary>
    ''' Moves the bar to the start of the current range, for example 0 after
    ''' InitGenerateProgressBar(0, 200).
    ''' </summary>
    Private Sub StartGenerateProgressBar()
        ToolStripProgressBarGenerate.Value = ToolStripProgressBarGenerate.Minimum
    End Sub

    ''' <summary>
    ''' Moves the bar to the end of the current range, for example 200 after
    ''' InitGenerateProgressBar(0, 200).
    ''' </summary>
    Private Sub EndGenerateProgressBar()
        ToolStripProgressBarGenerate.Value = ToolStripProgressBarGenerate.Maximum
    End Sub
    Private Sub CheckBox5_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ComboBoxMarkNameIMU2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxMarkNameIMU2.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' When a value is picked for IMU channel 1, the combo's SelectedIndex is used as the column
    ''' index into the data file. The column's range between the base and end data lines is read,
    ''' the channel is enabled, its KML style receives that min and max, and the mark-name box is
    ''' filled from the file's header line.
    ''' </summary>
    Private Sub ValueIMU1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ValueIMU1.SelectedIndexChanged
        Dim dMax As Double
        Dim dMin As Double
        Dim aOtherFields() As String = Nothing

        ' Nothing happens without a file name or when SelectedIndex is -1 because the selection
        ' was cleared. And evaluates both sides, which does no harm here since both are plain
        ' property reads.
        If (File2GraphNAME <> "") And (CType(sender, ComboBox).SelectedIndex <> -1) Then
            ' dMax and dMin are used only after the call reports success; on False, every control
            ' keeps its earlier value.
            If (FindMaxMinValueInFile(File2GraphNAME, BASEDataline, ENDDataline, CType(sender, ComboBox).SelectedIndex, gSEPARATOR, dMax, dMin, FileBasePoint, FileEndPoint) = True) Then

                ' Checking the box raises CheckedChanged only if it was unchecked; that runs
                ' initComboBoxAttachTo before Min and Max are assigned below.
                CheckBoxIMU1.Checked = True
                GoogleEarthKMLStyleIMU1.Min = dMin
                GoogleEarthKMLStyleIMU1.Max = dMax
                ComboBoxMarkNameIMU1.Text = FindBaseLineColumnHeader(File2GraphNAME, BASEDataline, CType(sender, ComboBox).SelectedIndex, gSEPARATOR, FileBasePoint, aOtherFields)
                ' If aOtherFields is still Nothing, the existing mark-name items stay. An empty
                ' array clears them, and a non-empty one replaces them.
                If Not (aOtherFields Is Nothing) Then
                    ComboBoxMarkNameIMU1.Items.Clear()
                    If (aOtherFields.Length > 0) Then
                        ComboBoxMarkNameIMU1.Items.AddRange(aOtherFields)
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same as ValueIMU1 for channel 2, writing to CheckBoxIMU2, GoogleEarthKMLStyleIMU2 and
    ''' ComboBoxMarkNameIMU2.
    ''' </summary>
    Private Sub ValueIMU2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ValueIMU2.SelectedIndexChanged
        Dim dMax As Double
        Dim dMin As Double
        Dim aOtherFields() As String = Nothing

        If (File2GraphNAME <> "") And (CType(sender, ComboBox).SelectedIndex <> -1) Then
            If (FindMaxMinValueInFile(File2GraphNAME, BASEDataline, ENDDataline, CType(sender, ComboBox).SelectedIndex, gSEPARATOR, dMax, dMin, FileBasePoint, FileEndPoint) = True) Then

                CheckBoxIMU2.Checked = True
                GoogleEarthKMLStyleIMU2.Min = dMin
                GoogleEarthKMLStyleIMU2.Max = dMax
                ComboBoxMarkNameIMU2.Text = FindBaseLineColumnHeader(File2GraphNAME, BASEDataline, CType(sender, ComboBox).SelectedIndex, gSEPARATOR, FileBasePoint, aOtherFields)
                If Not (aOtherFields Is Nothing) Then
                    ComboBoxMarkNameIMU2.Items.Clear()
                    If (aOtherFields.Length > 0) Then
                        ComboBoxMarkNameIMU2.Items.AddRange(aOtherFields)
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same as ValueIMU1 for channel 3, writing to CheckBoxIMU3, GoogleEarthKMLStyleIMU3 and
    ''' ComboBoxMarkNameIMU3.
    ''' </summary>
    Private Sub ValueIMU3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ValueIMU3.SelectedIndexChanged
        Dim dMax As Double
        Dim dMin As Double
        Dim aOtherFields() As String = Nothing

        If (File2GraphNAME <> "") And (CType(sender, ComboBox).SelectedIndex <> -1) Then
            If (FindMaxMinValueInFile(File2GraphNAME, BASEDataline, ENDDataline, CType(sender, ComboBox).SelectedIndex, gSEPARATOR, dMax, dMin, FileBasePoint, FileEndPoint) = True) Then

                CheckBoxIMU3.Checked = True
                GoogleEarthKMLStyleIMU3.Min = dMin
                GoogleEarthKMLStyleIMU3.Max = dMax
                ComboBoxMarkNameIMU3.Text = FindBaseLineColumnHeader(File2GraphNAME, BASEDataline, CType(sender, ComboBox).SelectedIndex, gSEPARATOR, FileBasePoint, aOtherFields)
                If Not (aOtherFields Is Nothing) Then
                    ComboBoxMarkNameIMU3.Items.Clear()
                    If (aOtherFields.Length > 0) Then
                        ComboBoxMarkNameIMU3.Items.AddRange(aOtherFields)
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the dialog of channel 1's style object, the same object whose Min and Max are filled
    ''' by ValueIMU1's handler.
    ''' </summary>
    Private Sub ButtonDetailIMU1_Click(sender As Object, e As EventArgs) Handles ButtonDetailIMU1.Click
        GoogleEarthKMLStyleIMU1.GetFromDialog()
    End Sub

    Private Sub ButtonDetailIMU2_Click(sender As Object, e As EventArgs) Handles ButtonDetailIMU2.Click
        GoogleEarthKMLStyleIMU2.GetFromDialog()
    End Sub

    Private Sub ButtonDetailIMU3_Click(sender As Object, e As EventArgs) Handles ButtonDetailIMU3.Click
        GoogleEarthKMLStyleIMU3.GetFromDialog()
    End Sub

    ''' <summary>
    ''' Every change to this checkbox, whether made by the user or by the ValueIMU1 handler, re-runs
    ''' initComboBoxAttachTo.
    ''' </summary>
    Private Sub CheckBoxIMU1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxIMU1.CheckedChanged
        initComboBoxAttachTo()
    End Sub

    Private Sub CheckBoxIMU2_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxIMU2.CheckedChanged
        initComboBoxAttachTo()

    End Sub

    Private Sub CheckBoxIMU3_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxIMU3.CheckedChanged
        initComboBoxAttachTo()

    End Sub
    ''' <summary>
    ''' Double-clicking an IMU point toggles the label of that single series point. It uses the
    ''' event's own hit data rather than a fresh HitTest, and a Point of -1 means no point was hit.
    ''' </summary>
    Private Sub ChartIMU_MouseDoubleClick(sender As Object, e As HitTestEventArgs) Handles ChartIMU.MouseDoubleClick
        Try
            If Not (bIMULoaded) Then Exit Sub
            If e.HitType = HitType.DataPoint And e.Point <> -1 Then
                CType(sender, Chart).Points(e.Series, e.Point).PointLabels.Visible = Not CType(sender, Chart).Points(e.Series, e.Point).PointLabels.Visible
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Same hover pattern as the other charts, tracked in iIMULastPoint and gated on bIMULoaded.
    ''' </summary>
    Private Sub ChartIMU_MouseMove(ByVal sender As Object, ByVal e As HitTestEventArgs) Handles ChartIMU.MouseMove
        Try
            If Not (bIMULoaded) Then Exit Sub
            e = CType(sender, Chart).HitTest(e.AbsoluteLocation.X, e.AbsoluteLocation.Y, True)
            Select Case e.HitType
                Case HitType.DataPoint
                    If (iIMULastPoint <> -1) Then
                        DataMoveOn(iIMULastPoint, False)
                    End If

                    DataMoveOn(e.Point, True)
                    iIMULastPoint = e.Point


            End Select
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same left-button selection toggle as the other charts' mouse-up handlers.
    ''' </summary>
    Private Sub ChartIMU_MouseUp(ByVal sender As Object, ByVal e As HitTestEventArgs) Handles ChartIMU.MouseUp
        Try

            If Not (bIMULoaded) Then Exit Sub
            e = CType(sender, Chart).HitTest(e.AbsoluteLocation.X, e.AbsoluteLocation.Y, True)
            If CType(e, System.Windows.Forms.MouseEventArgs).Button = Windows.Forms.MouseButtons.Left Then
                If (CType(gList(e.Point), DataGridViewList).Selected) Then
                    DataSelected(e.Point, False)
                Else
                    DataSelected(e.Point, True)
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Removes the IMU chart's hover highlight and resets iIMULastPoint to -1, as the other leave
    ''' handlers do.
    ''' </summary>
    Private Sub ChartIMU_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChartIMU.MouseLeave
        Try
            If Not (bIMULoaded) Then Exit Sub
            If (iIMULastPoint <> -1) Then
                DataMoveOn(iIMULastPoint, False)
            End If
            iIMULastPoint = -1
        Catch ex As Exception
        End Try
    End Sub


End Class
