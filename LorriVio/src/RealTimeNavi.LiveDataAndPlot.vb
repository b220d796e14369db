' Turns each incoming delimited text line into a grid display, a map position and two chart
' series, and also handles the chart scale dialogs, mark insertion, the update interval and saving
' of form settings. ShowData splits a line and reads fields by the 1-based column numbers set in
' the numeric controls. It gets latitude and longitude either from GPS columns or by converting
' UTM columns, then calls CheckWP and UpdateRoutePos, and last calls PlotData. PlotData keeps
' picGraph as a rolling window: it fills slots in order using gCounter, then scrolls once the
' window is full. PlotMainAxisMode and PlotSecondAxisMode are shared between the scale dialogs,
' PlotData and SaveDefaultSetting. Load sets bRealTimeNavi and initialises the chart, and
' FormClosed releases the file readers, saves settings and clears the flag.
Imports GMap.NET.MapProviders
Imports GMap.NET
Imports GMap.NET.WindowsForms
Imports GMap.NET.WindowsForms.Markers
Imports GMap.NET.WindowsForms.ToolTips
Imports ChartFX.WinForms
Imports System.Threading
Imports System.IO
Imports ProjNet
Imports GeoAPI.CoordinateSystems
Imports GeoAPI.CoordinateSystems.Transformations
Imports ProjNet.CoordinateSystems
Imports ProjNet.CoordinateSystems.Transformations
Imports ProjNet.Converters


Partial Public Class RealTimeNavi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Asks for the chart timer interval in milliseconds, prefilled with the current value without
    ''' digit grouping. A value too large for CInt raises an error, and the empty Catch then leaves
    ''' every setting unchanged and shows no message.
    ''' </summary>
    Private Sub UpdateIntervalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdateIntervalToolStripMenuItem.Click
        Try
            Dim sTemp As String = InputBox("Please input graph update interval in ms:", "Update interval in ms", _
                                           FormatNumber(CInt(gRealGraphInterval), 0, , , False))

            ' AndAlso short-circuits, so CInt runs only for non-blank numeric text; zero, negative
            ' and other input reach the message below.
            If (sTemp <> "" AndAlso IsNumeric(sTemp) AndAlso CInt(sTemp) > 0) Then
                gRealGraphInterval = CInt(sTemp)
                PicTimer1.Interval = CInt(gRealGraphInterval)
                ' This gives updates per second, floored: 200 ms gives 5, 300 ms gives 3, and
                ' anything over 1000 ms gives 1.
                UPDATE_RATE = Math.Max(1, Math.Floor(1000 / gRealGraphInterval))
                ' A stopped timer is left stopped; only a running one is restarted so the new
                ' interval applies from now.
                If PicTimer1.Enabled = True Then
                    PicTimer1.Stop()
                    PicTimer1.Start()
                End If
                ' Reads the value back from the timer so gRealGraphInterval matches the interval
                ' the timer actually uses.
                gRealGraphInterval = PicTimer1.Interval
            Else
                MsgBox("Interval set error.")
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Empty lines and lines containing strComment are ignored. Because the parameter is ByRef, the
    ''' caller's string is replaced by the trimmed text after RemoveContinueSpace. Every column
    ''' control is 1-based and 0 turns it off, so a line split into 4 fields with PositionLat = 3
    ''' shows ss(2), while PositionLat = 5 is skipped.
    ''' </summary>
    Private Sub ShowData(ByRef StringTemp As String)
        If Len(StringTemp) > 0 And Not StringTemp.Contains(strComment) Then
            StringTemp = RemoveContinueSpace(StringTemp.Trim)
            Dim ss As String() = StringTemp.Split(SPLITTER)
            Dim row As Integer
            ' The grid is rebuilt for every accepted line, so it only ever shows the fields of the
            ' current line.
            DataGridViewGraph.Rows.Clear()
            Dim Lat As Double = 0, Lon As Double = 0, Alt As Double = 0
            Dim fRawData1 As Double = 0, fRawData2 As Double = 0
            Dim bPlotData1 As Boolean = False, bPlotData2 As Boolean = False
            Dim bPlotWP As Boolean = False
            If ss.Length > 0 Then
                Try
                    'check lat lon 1st
                    If RadioButtonGPS.Checked Then      'lat lon
                        If (PositionLat.Value > 0 And PositionLat.Value <= ss.Length) Then
                            row = DataGridViewGraph.Rows.Add()
                            DataGridViewGraph.Rows.Item(row).Cells(0).Value = "Lat"
                            DataGridViewGraph.Rows.Item(row).Cells(0).Style.BackColor = Color.Gray
                            DataGridViewGraph.Rows.Item(row).Cells(1).Value = ss(CInt(PositionLat.Value) - 1)
                        End If
                        If (PositionLon.Value > 0 And PositionLon.Value <= ss.Length) Then
                            row = DataGridViewGraph.Rows.Add()
                            DataGridViewGraph.Rows.Item(row).Cells(0).Value = "Lon"
                            DataGridViewGraph.Rows.Item(row).Cells(0).Style.BackColor = Color.Gray
                            DataGridViewGraph.Rows.Item(row).Cells(1).Value = ss(CInt(PositionLon.Value) - 1)
                        End If
                        If (PositionAlt.Value > 0 And PositionAlt.Value <= ss.Length) Then
                            row = DataGridViewGraph.Rows.Add()
                            DataGridViewGraph.Rows.Item(row).Cells(0).Value = "Alt"
                            DataGridViewGraph.Rows.Item(row).Cells(0).Style.BackColor = Color.Gray
                            DataGridViewGraph.Rows.Item(row).Cells(1).Value = ss(CInt(PositionAlt.Value) - 1)
                            ' A field that CDbl cannot convert throws to the outer Catch. That
                            ' skips the later rows, the map update and the plot for this line, but
                            ' rows already added stay visible.
                            Alt = CDbl(ss(CInt(PositionAlt.Value) - 1))
                        End If
                        ' A position is used only when both latitude and longitude columns are
                        ' valid; altitude is optional and stays 0 if its column is off.
                        If (PositionLat.Value > 0 And PositionLat.Value <= ss.Length And PositionLon.Value > 0 And PositionLon.Value <= ss.Length) Then

                            Lat = CDbl(ss(CInt(PositionLat.Value) - 1))
                            Lon = CDbl(ss(CInt(PositionLon.Value) - 1))
                            bPlotWP = True
                        End If
                    End If

                    'check UTM
                    If RadioButtonUTM.Checked Then
                        If (PositionY.Value > 0 And PositionY.Value <= ss.Length) Then
                            row = DataGridViewGraph.Rows.Add()
                            DataGridViewGraph.Rows.Item(row).Cells(0).Value = "UTMY"
                            DataGridViewGraph.Rows.Item(row).Cells(0).Style.BackColor = Color.Gray
                            DataGridViewGraph.Rows.Item(row).Cells(1).Value = ss(CInt(PositionY.Value) - 1)
                        End If
                        If (PositionX.Value > 0 And PositionX.Value <= ss.Length) Then
                            row = DataGridViewGraph.Rows.Add()
                            DataGridViewGraph.Rows.Item(row).Cells(0).Value = "UTMX"
                            DataGridViewGraph.Rows.Item(row).Cells(0).Style.BackColor = Color.Gray
                            DataGridViewGraph.Rows.Item(row).Cells(1).Value = ss(CInt(PositionX.Value) - 1)
                        End If
                        If (PositionUTMAlt.Value > 0 And PositionUTMAlt.Value <= ss.Length) Then
                            row = DataGridViewGraph.Rows.Add()
                            DataGridViewGraph.Rows.Item(row).Cells(0).Value = "Alt"
                            DataGridViewGraph.Rows.Item(row).Cells(0).Style.BackColor = Color.Gray
                            DataGridViewGraph.Rows.Item(row).Cells(1).Value = ss(CInt(PositionUTMAlt.Value) - 1)
                            Alt = CDbl(ss(CInt(PositionUTMAlt.Value) - 1))
                        End If
                        ' This inner Try means a bad UTM field or a failed conversion only leaves
                        ' bPlotWP False, and the data columns below are still shown and plotted.
                        Try
                            If (PositionY.Value > 0 And PositionY.Value <= ss.Length And PositionX.Value > 0 And PositionX.Value <= ss.Length) Then
                                ' Builds a utmpos from the X column, the Y column and the zone
                                ' control, and converts it with ToLLA2 using the band text from
                                ' ComboBoxUTMBand.
                                Dim temp As PointLatLngAlt = New utmpos(CDbl(ss(CInt(PositionX.Value) - 1)), CDbl(ss(CInt(PositionY.Value) - 1)), CInt(UTMZone.Value)).ToLLA2(ComboBoxUTMBand.Text)
                                Lat = temp.Lat
                                Lon = temp.Lng
                                bPlotWP = True
                            End If
                        Catch ex As Exception
                        End Try
                    End If

                    'check 1st value
                    If (Data1.Value > 0 And Data1.Value <= ss.Length) Then
                        row = DataGridViewGraph.Rows.Add()
                        DataGridViewGraph.Rows.Item(row).Cells(0).Value = PlotMainAxisMode.strLegend
                        DataGridViewGraph.Rows.Item(row).Cells(0).Style.BackColor = Color.Gray
                        DataGridViewGraph.Rows.Item(row).Cells(1).Value = ss(CInt(Data1.Value) - 1)
                        bPlotData1 = True
                        fRawData1 = CDbl(ss(CInt(Data1.Value) - 1))
                    End If

                    'check 2nd value
                    If (Data2.Value > 0 And Data2.Value <= ss.Length) Then
                        row = DataGridViewGraph.Rows.Add()
                        DataGridViewGraph.Rows.Item(row).Cells(0).Value = PlotSecondAxisMode.strLegend
                        DataGridViewGraph.Rows.Item(row).Cells(0).Style.BackColor = Color.Gray
                        DataGridViewGraph.Rows.Item(row).Cells(1).Value = ss(CInt(Data2.Value) - 1)
                        bPlotData2 = True
                        fRawData2 = CDbl(ss(CInt(Data2.Value) - 1))
                    End If

                    'check Yaw
                    If (Yaw.Value > 0 And Yaw.Value <= ss.Length) Then
                        row = DataGridViewGraph.Rows.Add()
                        DataGridViewGraph.Rows.Item(row).Cells(0).Value = "Yaw"
                        DataGridViewGraph.Rows.Item(row).Cells(0).Style.BackColor = Color.Gray
                        DataGridViewGraph.Rows.Item(row).Cells(1).Value = ss(CInt(Yaw.Value) - 1)
                    End If
                    'check Pitch
                    If (Pitch.Value > 0 And Pitch.Value <= ss.Length) Then
                        row = DataGridViewGraph.Rows.Add()
                        DataGridViewGraph.Rows.Item(row).Cells(0).Value = "Pitch"
                        DataGridViewGraph.Rows.Item(row).Cells(0).Style.BackColor = Color.Gray
                        DataGridViewGraph.Rows.Item(row).Cells(1).Value = ss(CInt(Pitch.Value) - 1)
                    End If
                    'check Roll
                    If (Roll.Value > 0 And Roll.Value <= ss.Length) Then
                        row = DataGridViewGraph.Rows.Add()
                        DataGridViewGraph.Rows.Item(row).Cells(0).Value = "Roll"
                        DataGridViewGraph.Rows.Item(row).Cells(0).Style.BackColor = Color.Gray
                        DataGridViewGraph.Rows.Item(row).Cells(1).Value = ss(CInt(Roll.Value) - 1)
                    End If

                    'update gps position
                    If bPlotWP Then
                        CheckWP(Lat, Lon, Alt)
                        If (Yaw.Value > 0 And Yaw.Value <= ss.Length) Then
                            Dim yawTemp As Double = CDbl(ss(CInt(Yaw.Value) - 1))
                            UpdateRoutePos(yawTemp, Lat, Lon)
                        Else
                            Dim yawTemp As Double = GetYawFromLast2Points(Lat, Lon)
                            UpdateRoutePos(yawTemp, Lat, Lon)
                        End If
                    End If

                    'plot graph
                    PlotData(bPlotData1, fRawData1, bPlotData2, fRawData2)

                Catch ex As Exception
                End Try

            End If
        End If
    End Sub


    ''' <summary>
    ''' In mode 2 each value is wrapped into the range 0 to FMod. VB Mod keeps the sign of the
    ''' dividend, so the negative case adds FMod once: with FMod 360, 725 becomes 5, and -30 becomes
    ''' -30 and then 330.
    ''' </summary>
    Private Sub PlotData(ByVal bData1 As Boolean, ByVal fData1 As Double, ByVal bData2 As Boolean, ByVal fData2 As Double)
        Try

            If bData1 And PlotMainAxisMode.mode = 2 Then
                fData1 = fData1 Mod PlotMainAxisMode.FMod
                If fData1 < 0 Then fData1 += PlotMainAxisMode.FMod
            End If
            If bData2 And PlotSecondAxisMode.mode = 2 Then
                fData2 = fData2 Mod PlotSecondAxisMode.FMod
                If fData2 < 0 Then fData2 += PlotSecondAxisMode.FMod
            End If

            ' Fill phase: values go into slot gCounter until the window set by Data.Points is
            ' full. gCounter is not reset here, so if Points later grows, filling resumes at
            ' gCounter, and if it shrinks below gCounter, scrolling starts at once.
            If (gCounter < picGraph.Data.Points) Then
                If bData1 Then picGraph.Data(0, gCounter) = fData1
                If bData2 Then picGraph.Data(1, gCounter) = fData2
                gCounter += 1
            Else
                ' Scroll phase: with 5 points, the sixth line copies slots 1 to 4 into 0 to 3 and
                ' writes at slot 4. A series with no value on this line is neither shifted nor
                ' written.
                For j As Integer = 0 To picGraph.Data.Points - 2
                    If bData1 Then picGraph.Data(0, j) = picGraph.Data(0, j + 1)
                    If bData2 Then picGraph.Data(1, j) = picGraph.Data(1, j + 1)
                Next

                If bData1 Then picGraph.Data(0, picGraph.Data.Points - 1) = fData1
                If bData2 Then picGraph.Data(1, picGraph.Data.Points - 1) = fData2
            End If
            ' Redraws the chart after every call so the new point is visible at once.
            picGraph.Show()
            picGraph.Refresh()
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Opens frmScaleSet with the current settings and applies them only on OK. Mode 0 autoscales,
    ''' mode 1 fixes fMin to fMax, and any other mode fixes 0 to FMod to match the wrapping done in
    ''' PlotData.
    ''' </summary>
    Private Sub ButtonMainScale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles ButtonMainScale.Click
        If frmScaleSet.ShowDialog(PlotMainAxisMode) = Windows.Forms.DialogResult.OK Then
            Try
                PlotMainAxisMode = frmScaleSet.AxisModeSet
                If PlotMainAxisMode.mode = 0 Then
                    picGraph.Series(0).AxisY.AutoScale = True
                    picGraph.Series(0).AxisY.AdjustScale()
                ElseIf PlotMainAxisMode.mode = 1 Then

                    picGraph.Series(0).AxisY.AutoScale = False
                    picGraph.Series(0).AxisY.Max = PlotMainAxisMode.fMax
                    picGraph.Series(0).AxisY.Min = PlotMainAxisMode.fMin

                Else
                    picGraph.Series(0).AxisY.AutoScale = False
                    picGraph.Series(0).AxisY.Max = PlotMainAxisMode.FMod
                    picGraph.Series(0).AxisY.Min = 0

                End If
                picGraph.Series(0).Text = PlotMainAxisMode.strLegend
                ' Data.Points is shared by both series, so the point count from whichever scale
                ' dialog was confirmed last sets the window length for both.
                picGraph.Data.Points = PlotMainAxisMode.iXScalePointCount
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Same as the main scale handler but for series 1. Its point count also overwrites the shared
    ''' Data.Points.
    ''' </summary>
    Private Sub ButtonSecondScale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles ButtonSecondScale.Click
        If frmScaleSet.ShowDialog(PlotSecondAxisMode) = Windows.Forms.DialogResult.OK Then
            Try
                PlotSecondAxisMode = frmScaleSet.AxisModeSet
                If PlotSecondAxisMode.mode = 0 Then
                    picGraph.Series(1).AxisY.AutoScale = True
                    picGraph.Series(1).AxisY.AdjustScale()
                ElseIf PlotSecondAxisMode.mode = 1 Then
                    picGraph.Series(1).AxisY.AutoScale = False
                    picGraph.Series(1).AxisY.Max = PlotSecondAxisMode.fMax
                    picGraph.Series(1).AxisY.Min = PlotSecondAxisMode.fMin
                Else
                    picGraph.Series(1).AxisY.AutoScale = False
                    picGraph.Series(1).AxisY.Max = PlotSecondAxisMode.FMod
                    picGraph.Series(1).AxisY.Min = 0
                End If

                picGraph.Series(1).Text = PlotSecondAxisMode.strLegend
                picGraph.Data.Points = PlotSecondAxisMode.iXScalePointCount
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Any text other than "Main" (after trimming) moves series 0 to the secondary Y axis. The
    ''' count check avoids indexing a series that is not there.
    ''' </summary>
    Private Sub ComboBoxAxisY1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles ComboBoxAxisY1.SelectedIndexChanged
        Try
            If Trim(ComboBoxAxisY1.Text) = "Main" Then
                If picGraph.Series.Count > 0 Then
                    picGraph.Series(0).AxisY = picGraph.AxisY
                End If
            Else
                If picGraph.Series.Count > 0 Then
                    picGraph.Series(0).AxisY = picGraph.AxisY2
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same rule for series 1, which needs at least two series to exist.
    ''' </summary>
    Private Sub ComboBoxAxisY2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles ComboBoxAxisY2.SelectedIndexChanged
        Try
            If Trim(ComboBoxAxisY2.Text) = "Main" Then
                If picGraph.Series.Count > 1 Then
                    picGraph.Series(1).AxisY = picGraph.AxisY
                End If
            Else
                If picGraph.Series.Count > 1 Then
                    picGraph.Series(1).AxisY = picGraph.AxisY2
                End If

            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Appends a mark to frmLorriVioW.strMarkInsert, except during file playback (bReadFromFile) or
    ''' when the text is empty. The ByRef argument is not changed.
    ''' </summary>
    Private Sub InsertMarkToData(ByRef strInserted As String)
        Try
            If bReadFromFile Then Exit Sub
            If strInserted <> "" Then
                frmLorriVioW.strMarkInsert &= strInserted
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub ButtonInsertMark_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles ButtonInsertMark.Click
        ' The mark is the text box contents followed by the number, so "P" with 3 gives "P3".
        Dim strTemp As String = TextBoxMark.Text & NumericUpDownMark.Value
        InsertMarkToData(strTemp)
        ' The number is increased after the mark is inserted, so the next click inserts the next
        ' number.
        If CheckBoxAutoInc.Checked Then
            ' The value stops at the control's Maximum.
            NumericUpDownMark.Value = Math.Min(NumericUpDownMark.Value + NumericUpDownMark.Increment, NumericUpDownMark.Maximum)
        End If
    End Sub

    ''' <summary>
    ''' Exposes bRealTimeNavi, which Load sets to True and FormClosed sets to False.
    ''' </summary>
    Public Property bv() As Boolean
        Get
            Return bRealTimeNavi
        End Get
        Set(ByVal bValue As Boolean)
            bRealTimeNavi = bValue
        End Set
    End Property

    Private Sub RealTimeNavi_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' The reader is closed before the file stream under it. Both are set to Nothing so later
        ' checks see them as released.
        If StreamReaderTest IsNot Nothing Then
            StreamReaderTest.Close()
            StreamReaderTest = Nothing
        End If
        If FileStreamTest IsNot Nothing Then
            FileStreamTest.Close()
            FileStreamTest = Nothing
        End If

        ' Settings are saved before the flag is cleared, while the controls still hold their final
        ' values.
        Me.SaveDefaultSetting()
        bRealTimeNavi = False
    End Sub

    ''' <summary>
    ''' Sets up two line series with 4-decimal number labels on both Y axes, no markers and no
    ''' legend. The buffer length comes from PlotMainAxisMode.iXScalePointCount and every slot
    ''' starts at 0.
    ''' </summary>
    Private Sub InitPlot()
        picGraph.ToolBar.Visible = True
        picGraph.AxisY.LabelsFormat.Decimals = 4
        picGraph.AxisY.LabelsFormat.Format = AxisFormat.Number
        picGraph.AxisY.ResetScale()
        picGraph.LegendBox.Visible = False
        picGraph.AxisY2.LabelsFormat.Decimals = 4
        picGraph.AxisY2.LabelsFormat.Format = AxisFormat.Number
        picGraph.AxisY2.ResetScale()
        picGraph.Gallery = Gallery.Lines
        picGraph.AllSeries.Line.Width = 1
        picGraph.AllSeries.MarkerShape = MarkerShape.None
        ' The series count is set before the point count so the zero loop below can write to both
        ' series at each index.
        picGraph.Data.Series = 2
        picGraph.Data.Points = PlotMainAxisMode.iXScalePointCount
        picGraph.Series.Clear()
        For i As Integer = 0 To picGraph.Data.Points - 1
            picGraph.Data(0, i) = 0
            picGraph.Data(1, i) = 0
        Next
    End Sub

    ''' <summary>
    ''' InitPlot runs before LoadDefaultSetting, so the chart buffer length uses PlotMainAxisMode as
    ''' it stands before any saved settings are loaded.
    ''' </summary>
    Private Sub RealTimeNavi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        bRealTimeNavi = True
        Me.InitGridView()
        Me.InitMapSource()
        Me.InitGMapcontrol()
        InitPlot()
        Me.LoadDefaultSetting()
    End Sub

    ''' <summary>
    ''' Only unchecking does anything here: it sets the map bearing back to 0, north up.
    ''' </summary>
    Private Sub CheckBoxHeadup_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxHeadup.CheckedChanged
        If Not CheckBoxHeadup.Checked Then
            gMapControl.Bearing = 0
        End If
    End Sub

    ''' <summary>
    ''' Stores each value as a string with VB SaveSetting, under the product name, section
    ''' S_SECTION_NAME and one key per control or axis field. Booleans become "True" or "False",
    ''' numbers use ToString in the current culture, and the icon is saved as its SelectedIndex,
    ''' which is -1 when nothing is selected. If one write fails, the empty Catch silently skips all
    ''' the writes after it.
    ''' </summary>
    Private Sub SaveDefaultSetting()
        Try
            SaveSetting(Me.ProductName, S_SECTION_NAME, "ComboBoxDelimiter", Me.ComboBoxDelimiter.Text)

            SaveSetting(Me.ProductName, S_SECTION_NAME, "RadioButtonGPS", Me.RadioButtonGPS.Checked.ToString)
            SaveSetting(Me.ProductName, S_SECTION_NAME, "PositionLat", Me.PositionLat.Value.ToString)
            SaveSetting(Me.ProductName, S_SECTION_NAME, "PositionLon", Me.PositionLon.Value.ToString)
            SaveSetting(Me.ProductName, S_SECTION_NAME, "PositionAlt", Me.PositionAlt.Value.ToString)
            SaveSetting(Me.ProductName, S_SECTION_NAME, "RadioButtonUTM", Me.RadioButtonUTM.Checked.ToString)

            SaveSetting(Me.ProductName, S_SECTION_NAME, "UTMZone", Me.UTMZone.Value.ToString)
            SaveSetting(Me.ProductName, S_SECTION_NAME, "PositionY", Me.PositionY.Value.ToString)
            SaveSetting(Me.ProductName, S_SECTION_NAME, "PositionX", Me.PositionX.Value.ToString)
            SaveSetting(Me.ProductName, S_SECTION_NAME, "PositionUTMAlt", Me.PositionUTMAlt.Value.ToString)

            SaveSetting(Me.ProductName, S_SECTION_NAME, "Data1", Me.Data1.Value.ToString)
            SaveSetting(Me.ProductName, S_SECTION_NAME, "Data2", Me.Data2.Value.ToString)

            SaveSetting(Me.ProductName, S_SECTION_NAME, "ComboBoxAxisY1", Me.ComboBoxAxisY1.Text)
            SaveSetting(Me.ProductName, S_SECTION_NAME, "ComboBoxAxisY2", Me.ComboBoxAxisY2.Text)


            SaveSetting(Me.ProductName, S_SECTION_NAME, "CheckBoxHeadup", Me.CheckBoxHeadup.Checked.ToString)

            SaveSetting(Me.ProductName, S_SECTION_NAME, "Yaw", Me.Yaw.Value.ToString)
            SaveSetting(Me.ProductName, S_SECTION_NAME, "Pitch", Me.Pitch.Value.ToString)
            SaveSetting(Me.ProductName, S_SECTION_NAME, "Roll", Me.Roll.Value.ToString)

            SaveSetting(Me.ProductName, S_SECTION_NAME, "PlotMainAxisMode.mode", PlotMainAxisMode.mode.ToString)
            SaveSetting(Me.ProductName, S_SECTION_NAME, "PlotMainAxisMode.fMin", PlotMainAxisMode.fMin.ToString)
            SaveSetting(Me.ProductName, S_SECTION_NAME, "PlotMainAxisMode.fMax", PlotMainAxisMode.fMax.ToString)
            SaveSetting(Me.ProductName, S_SECTION_NAME, "PlotMainAxisMode.FMod", PlotMainAxisMode.FMod.ToString)
            SaveSetting(Me.ProductName, S_SECTION_NAME, "PlotMainAxisMode.iXScalePointCount", PlotMainAxisMode.iXScalePointCount.ToString)
            SaveSetting(Me.ProductName, S_SECTION_NAME, "PlotMainAxisMode.strLegend", PlotMainAxisMode.strLegend)

            SaveSetting(Me.ProductName, S_SECTION_NAME, "PlotSecondAxisMode.mode", PlotSecondAxisMode.mode.ToString)
            SaveSetting(Me.ProductName, S_SECTION_NAME, "PlotSecondAxisMode.fMin", PlotSecondAxisMode.fMin.ToString)
            SaveSetting(Me.ProductName, S_SECTION_NAME, "PlotSecondAxisMode.fMax", PlotSecondAxisMode.fMax.ToString)
            SaveSetting(Me.ProductName, S_SECTION_NAME, "PlotSecondAxisMode.FMod", PlotSecondAxisMode.FMod.ToString)
            SaveSetting(Me.ProductName, S_SECTION_NAME, "PlotSecondAxisMode.iXScalePointCount", PlotSecondAxisMode.iXScalePointCount.ToString)
            SaveSetting(Me.ProductName, S_SECTION_NAME, "PlotSecondAxisMode.strLegend", PlotSecondAxisMode.strLegend)

            SaveSetting(Me.ProductName, S_SECTION_NAME, "IconType", ComboBoxTrackIcon.SelectedIndex.ToString)
            SaveSetting(Me.ProductName, S_SECTION_NAME, "WPFile", TextBoxWPFile.Text)
            SaveSetting(Me.ProductName, S_SECTION_NAME, "NumericUpDownRead", NumericUpDownRead.Value.ToString)
            SaveSetting(Me.ProductName, S_SECTION_NAME, "ComboBoxUTMBand", ComboBoxUTMBand.Text)

            SaveSetting(Me.ProductName, S_SECTION_NAME, "NumericUpDownDisplayFontSize", NumericUpDownDisplayFontSize.Value.ToString)

            SaveSetting(Me.ProductName, S_SECTION_NAME, "PlayFileFolder", _sPlayFileFolder)

        Catch ex As Exception
        End Try

    End Sub


End Class
