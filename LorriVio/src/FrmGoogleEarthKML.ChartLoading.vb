' Fills four charts from the rows in gList: a latitude/longitude track, an altitude line, up to
' three MAG channels and up to three IMU channels. It also keeps the attach-to drop-down in step
' with the checked channels. Each LoadDataTo* function follows the same order: set a wait cursor,
' reject an empty gList with a message, size and clear the chart, and write one point per row. It
' then formats the axes with a decimal count taken from the last row's text, refreshes and returns
' True; any exception returns False. The MAG and IMU loaders share ComboBoxAxisY1–3 to place each
' enabled channel on the main or secondary Y axis, and the altitude drop-down and button events
' hand off to GoogleEarthKMLStyleAlt.
Partial Public Class FrmGoogleEarthKML
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the list from scratch so that unchecked channels drop out. "Ground" is always item
    ''' 0 and the others follow in the fixed order ALT, MAG1–3, IMU1–3; e.g. with only CheckBoxMag2
    ''' and CheckBoxIMU1 checked, the items are Ground, MAG2, IMU1.
    ''' </summary>
    Private Sub initComboBoxAttachTo()
        ToolStripComboBoxAttachTo.Items.Clear()
        ToolStripComboBoxAttachTo.Items.Add("Ground")
        If CheckBoxALT.Checked Then
            ToolStripComboBoxAttachTo.Items.Add("Altitude")
        End If

        If CheckBoxMag1.Checked Then
            ToolStripComboBoxAttachTo.Items.Add("MAG1")
        End If

        If CheckBoxMag2.Checked Then
            ToolStripComboBoxAttachTo.Items.Add("MAG2")
        End If

        If CheckBoxMag3.Checked Then
            ToolStripComboBoxAttachTo.Items.Add("MAG3")
        End If

        If CheckBoxIMU1.Checked Then
            ToolStripComboBoxAttachTo.Items.Add("IMU1")
        End If

        If CheckBoxIMU2.Checked Then
            ToolStripComboBoxAttachTo.Items.Add("IMU2")
        End If

        If CheckBoxIMU3.Checked Then
            ToolStripComboBoxAttachTo.Items.Add("IMU3")
        End If

        ' Index 0 is always valid because "Ground" is always added, but every rebuild therefore
        ' reselects "Ground" and discards whatever the user had picked.
        ToolStripComboBoxAttachTo.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Plots latitude against longitude as an XY track in series 0 of ChartGPS, one point per gList
    ''' row. Returns True only when the whole setup reaches the end; an empty list or any exception
    ''' that escapes the row loop leaves it False.
    ''' </summary>
    Public Function LoadDataToGPS() As Boolean
        Dim X As Double
        Dim Y As Double
        Dim nGPS As DataGridViewList
        Dim nDigits As Integer = 2
        Dim nRow As Integer = 0

        LoadDataToGPS = False

        Try
            With ChartGPS
                ' Paired with Common.RestoreCursor in Finally, which runs on every exit, including
                ' the empty-list Exit Function and swallowed exceptions.
                Common.WaitCursor(.Cursor)

                ' This check comes after the wait cursor is set, so its Exit Function still passes
                ' through Finally and the cursor is restored.
                If gList.Count <= 0 Then
                    MsgBox("No data found.")
                    Exit Function
                End If

                ChartGPS.View3D.Enabled = False


                ' The point count equals the row count, so row index nRow maps directly to point
                ' index nRow in the loop below.
                ChartGPS.Data.Points = gList.Count

                'reset the plotting chart
                .Data.Clear()

                .AxisY.ResetScale()


                ' Seeded so that nGPS is set before the loop. After the loop it holds the last row
                ' read, which is the row the decimal-count logic below inspects.
                nGPS = gList(0)

                For nRow = 0 To gList.Count - 1
                    ' Per-row Try: if a Latitude or Longitude value cannot be converted to Double,
                    ' that point is skipped and plotting continues with the next row instead of
                    ' failing the whole load.
                    Try
                        nGPS = gList(nRow)

                        Y = nGPS.Latitude
                        X = nGPS.Longitude

                        ' Both X and Y are written, so the chart plots real coordinates rather
                        ' than spacing points evenly by index.
                        ChartGPS.Data.Y(0, nRow) = Y
                        ChartGPS.Data.X(0, nRow) = X
                    Catch ex As Exception

                    End Try
                Next nRow

                ChartGPS.AxisY.LabelAngle = 0
                ChartGPS.AxisX.LabelAngle = 90

                ChartGPS.AxisY.DataFormat.Format = ChartFX.WinForms.AxisFormat.Number
                ChartGPS.AxisY.LabelsFormat.Format = ChartFX.WinForms.AxisFormat.Number
                ' With ForceZero off, the Y scale fits the latitude range instead of stretching
                ' down to 0, which would flatten a small track.
                ChartGPS.AxisY.ForceZero = False

                ' Decimal places come from the text of the last row's Latitude, split on the first
                ' character of the current culture's decimal separator. E.g. "48.137154" with "."
                ' gives the parts "48" and "137154", so 6 decimals, while "48" gives one part and
                ' 0 digits.
                If nGPS.Latitude.Split(Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator(0)).Length < 2 Then
                    nDigits = 0
                Else
                    nDigits = nGPS.Latitude.Split(Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator(0))(1).Length
                End If

                ' Two decimals is the floor, so an integer or a one-decimal value still shows 2
                ' places; only longer fractions raise the count.
                If nDigits < 2 Then
                    ChartGPS.AxisY.DataFormat.Decimals = 2
                    ChartGPS.AxisY.LabelsFormat.Decimals = 2
                Else
                    ChartGPS.AxisY.DataFormat.Decimals = nDigits
                    ChartGPS.AxisY.LabelsFormat.Decimals = nDigits
                End If

                ChartGPS.AxisX.DataFormat.Format = ChartFX.WinForms.AxisFormat.Number
                ChartGPS.AxisX.LabelsFormat.Format = ChartFX.WinForms.AxisFormat.Number
                ' Longitude also keeps its own range instead of being pulled to 0.
                ChartGPS.AxisX.ForceZero = False

                ' The X axis uses the same digit rule, applied to the last row's Longitude text.
                If nGPS.Longitude.Split(Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator(0)).Length < 2 Then
                    nDigits = 0
                Else
                    nDigits = nGPS.Longitude.Split(Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator(0))(1).Length
                End If
                If nDigits < 2 Then
                    ChartGPS.AxisX.DataFormat.Decimals = 2
                    ChartGPS.AxisX.LabelsFormat.Decimals = 2
                Else
                    ChartGPS.AxisX.DataFormat.Decimals = nDigits
                    ChartGPS.AxisX.LabelsFormat.Decimals = nDigits
                End If

                ChartGPS.AxisY.Visible = True
                ChartGPS.AxisX.Visible = True

                'refresh chart plot
                ChartGPS.Refresh()

                ' Reached only if no exception escaped the chart and axis setup above.
                LoadDataToGPS = True
            End With
        Catch ex As Exception
        Finally
            With ChartGPS
                Common.RestoreCursor(.Cursor)
            End With
        End Try
    End Function

    ''' <summary>
    ''' Plots altitude as a single series against point index, one point per gList row. No X values
    ''' are written. The True/False result and cursor handling match LoadDataToGPS.
    ''' </summary>
    Public Function LoadDataToAltitude() As Boolean
        Dim Alt As Double
        Dim nGPS As DataGridViewList
        Dim nDigits As Integer = 2
        Dim nRow As Integer = 0

        LoadDataToAltitude = False

        Try
            With ChartAlt
                Common.WaitCursor(.Cursor)

                If gList.Count <= 0 Then
                    MsgBox("No data found.")
                    Exit Function
                End If

                ChartAlt.View3D.Enabled = False

                ChartAlt.Data.Points = gList.Count

                'reset the plotting chart
                .Data.Clear()
                .AxisY.ResetScale()

                ' The chart title follows the mark name in ComboBoxMarkNameAlt and falls back to
                ' "Altitude" when that is empty. Titles(0) must already exist; otherwise the
                ' exception ends the load with False.
                If Not ComboBoxMarkNameAlt.Text = "" Then
                    DirectCast(ChartAlt.Titles(0), ChartFX.WinForms.Title).Text = ComboBoxMarkNameAlt.Text
                Else
                    DirectCast(ChartAlt.Titles(0), ChartFX.WinForms.Title).Text = "Altitude"
                End If


                nGPS = gList(0)

                For nRow = 0 To gList.Count - 1
                    Try
                        nGPS = gList(nRow)

                        Alt = nGPS.Altitude

                        ' Data(0, nRow) sets only the Y value of series 0, so the X axis shows
                        ' point indices 0 to Count - 1.
                        ChartAlt.Data(0, nRow) = Alt
                    Catch ex As Exception
                    End Try
                Next nRow

                ChartAlt.AxisY.LabelAngle = 0
                ChartAlt.AxisX.LabelAngle = 90

                ChartAlt.AxisY.DataFormat.Format = ChartFX.WinForms.AxisFormat.Number
                ChartAlt.AxisY.LabelsFormat.Format = ChartFX.WinForms.AxisFormat.Number
                ChartAlt.AxisY.ForceZero = False

                ' The decimal count comes from the last row's Altitude text, with a minimum of 2
                ' as in LoadDataToGPS; e.g. "512.5" gives 1 digit, which is raised to 2.
                If nGPS.Altitude.Split(Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator(0)).Length < 2 Then
                    nDigits = 0
                Else
                    nDigits = nGPS.Altitude.Split(Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator(0))(1).Length
                End If

                If nDigits < 2 Then
                    ChartAlt.AxisY.DataFormat.Decimals = 2
                    ChartAlt.AxisY.LabelsFormat.Decimals = 2
                Else
                    ChartAlt.AxisY.DataFormat.Decimals = nDigits
                    ChartAlt.AxisY.LabelsFormat.Decimals = nDigits
                End If

                ChartAlt.AxisX.DataFormat.Format = ChartFX.WinForms.AxisFormat.Number
                ChartAlt.AxisX.LabelsFormat.Format = ChartFX.WinForms.AxisFormat.Number
                ' Here the X axis counts points, so forcing zero makes it start at the first row.
                ChartAlt.AxisX.ForceZero = True

                ChartAlt.AxisY.Visible = True
                ChartAlt.AxisX.Visible = True

                'refresh chart plot
                ChartAlt.Refresh()

                LoadDataToAltitude = True
            End With
        Catch ex As Exception
        Finally
            With ChartAlt
                Common.RestoreCursor(.Cursor)
            End With
        End Try
    End Function

    ''' <summary>
    ''' Plots up to three MAG channels from gList as separate series of ChartMAG, with each flag
    ''' enabling one channel. Series indices are packed in MAG1, MAG2, MAG3 order: with bMAG1 False
    ''' and bMAG2 and bMAG3 True, MAG2 becomes series 0 and MAG3 series 1.
    ''' </summary>
    Public Function LoadDataToMag(ByVal bMAG1 As Boolean, ByVal bMAG2 As Boolean, ByVal bMAG3 As Boolean) As Boolean
        Dim Mag1 As Double
        Dim Mag2 As Double
        Dim Mag3 As Double
        Dim nMAG As DataGridViewList
        Dim nDigits As Integer = 4
        Dim nRow As Integer = 0
        Dim nSeries As Int32

        LoadDataToMag = False


        Try
            With ChartMAG
                Common.WaitCursor(.Cursor)

                If gList.Count <= 0 Then
                    MsgBox("No data found.")
                    Exit Function
                End If

                ChartMAG.View3D.Enabled = False

                ChartMAG.Data.Points = gList.Count

                'reset the plotting chart
                .Data.Clear()
                .AxisY.ResetScale()


                nMAG = gList(0)

                ' The series count is rebuilt from zero and grows by one for each enabled flag, so
                ' the newest series is always at Data.Series - 1. With all three flags False, no
                ' series is created and the row loop writes nothing.
                ChartMAG.Data.Series = 0

                If bMAG1 Then
                    ChartMAG.Data.Series = ChartMAG.Data.Series + 1
                    If Not ComboBoxMarkNameMag1.Text = "" Then
                        ' The legend text uses the mark name if one is given, otherwise the
                        ' checkbox caption.
                        ChartMAG.Series(ChartMAG.Data.Series - 1).Text = ComboBoxMarkNameMag1.Text
                    Else
                        ChartMAG.Series(ChartMAG.Data.Series - 1).Text = CheckBoxMag1.Text
                    End If

                    ' ComboBoxAxisY1 picks the axis for MAG1. The trimmed text "Main" puts it on
                    ' the primary Y axis; anything else, including an empty box, puts it on
                    ' AxisY2. The same three combo boxes also drive LoadDataToIMU.
                    If Trim(ComboBoxAxisY1.Text) = "Main" Then
                        If ChartMAG.Series.Count > 0 Then
                            ChartMAG.Series(ChartMAG.Data.Series - 1).AxisY = ChartMAG.AxisY
                            ' Axes are only ever made visible here, never hidden, so an axis shown
                            ' by an earlier call stays visible even if no series uses it now.
                            ChartMAG.AxisY.Visible = True
                        End If
                    Else
                        If ChartMAG.Series.Count > 0 Then
                            ChartMAG.Series(ChartMAG.Data.Series - 1).AxisY = ChartMAG.AxisY2
                            ChartMAG.AxisY2.Visible = True
                        End If
                    End If
                End If

                If bMAG2 Then
                    ChartMAG.Data.Series = ChartMAG.Data.Series + 1
                    If Not ComboBoxMarkNameMag2.Text = "" Then
                        ChartMAG.Series(ChartMAG.Data.Series - 1).Text = ComboBoxMarkNameMag2.Text
                    Else
                        ChartMAG.Series(ChartMAG.Data.Series - 1).Text = CheckBoxMag2.Text
                    End If

                    If Trim(ComboBoxAxisY2.Text) = "Main" Then
                        If ChartMAG.Series.Count > 0 Then
                            ChartMAG.Series(ChartMAG.Data.Series - 1).AxisY = ChartMAG.AxisY
                            ChartMAG.AxisY.Visible = True
                        End If
                    Else
                        If ChartMAG.Series.Count > 0 Then
                            ChartMAG.Series(ChartMAG.Data.Series - 1).AxisY = ChartMAG.AxisY2
                            ChartMAG.AxisY2.Visible = True
                        End If
                    End If
                End If

                If bMAG3 Then
                    ChartMAG.Data.Series = ChartMAG.Data.Series + 1
                    If Not ComboBoxMarkNameMag3.Text = "" Then
                        ChartMAG.Series(ChartMAG.Data.Series - 1).Text = ComboBoxMarkNameMag3.Text
                    Else
                        ChartMAG.Series(ChartMAG.Data.Series - 1).Text = CheckBoxMag3.Text
                    End If
                    If Trim(ComboBoxAxisY3.Text) = "Main" Then
                        If ChartMAG.Series.Count > 0 Then
                            ChartMAG.Series(ChartMAG.Data.Series - 1).AxisY = ChartMAG.AxisY
                            ChartMAG.AxisY.Visible = True
                        End If
                    Else
                        If ChartMAG.Series.Count > 0 Then
                            ChartMAG.Series(ChartMAG.Data.Series - 1).AxisY = ChartMAG.AxisY2
                            ChartMAG.AxisY2.Visible = True
                        End If
                    End If
                End If

                For nRow = 0 To gList.Count - 1
                    ' One Try covers every channel of the row. If MAG1 fails to convert, MAG2 and
                    ' MAG3 for that row are not written either, which leaves a gap at that point
                    ' in each enabled series.
                    Try
                        ' nSeries restarts at 0 on each row and advances in the same flag order
                        ' used to create the series, so each value lands in the series whose title
                        ' and axis were set for it.
                        nSeries = 0
                        nMAG = gList(nRow)

                        If bMAG1 Then
                            Mag1 = nMAG.MAG1
                            ChartMAG.Data(nSeries, nRow) = Mag1
                            nSeries = nSeries + 1
                        End If

                        If bMAG2 Then
                            Mag2 = nMAG.MAG2
                            ChartMAG.Data(nSeries, nRow) = Mag2
                            nSeries = nSeries + 1
                        End If

                        If bMAG3 Then
                            Mag3 = nMAG.MAG3
                            ChartMAG.Data(nSeries, nRow) = Mag3
                            nSeries = nSeries + 1
                        End If

                    Catch ex As Exception
                    End Try
                Next nRow

                ChartMAG.AxisY.LabelAngle = 0
                ' AxisY2 gets a label angle and number format here, but its decimal count is never
                ' set in this function, so it keeps whatever the chart already had.
                ChartMAG.AxisY2.LabelAngle = 0
                ChartMAG.AxisX.LabelAngle = 90

                ChartMAG.AxisY.DataFormat.Format = ChartFX.WinForms.AxisFormat.Number
                ChartMAG.AxisY.LabelsFormat.Format = ChartFX.WinForms.AxisFormat.Number
                ChartMAG.AxisY.ForceZero = False

                ChartMAG.AxisY2.DataFormat.Format = ChartFX.WinForms.AxisFormat.Number
                ChartMAG.AxisY2.LabelsFormat.Format = ChartFX.WinForms.AxisFormat.Number
                ChartMAG.AxisY2.ForceZero = False

                ' Decimals come from the last row's MAG1 text even when bMAG1 is False, with a
                ' floor of 4; e.g. "0.123456" gives 6, while "0.12" gives 2 and is raised to 4.
                If nMAG.MAG1.Split(Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator(0)).Length < 2 Then
                    nDigits = 0
                Else
                    nDigits = nMAG.MAG1.Split(Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator(0))(1).Length
                End If

                If nDigits < 4 Then
                    ChartMAG.AxisY.DataFormat.Decimals = 4
                    ChartMAG.AxisY.LabelsFormat.Decimals = 4
                Else
                    ChartMAG.AxisY.DataFormat.Decimals = nDigits
                    ChartMAG.AxisY.LabelsFormat.Decimals = nDigits
                End If

                ChartMAG.AxisX.DataFormat.Format = ChartFX.WinForms.AxisFormat.Number
                ChartMAG.AxisX.LabelsFormat.Format = ChartFX.WinForms.AxisFormat.Number
                ' The X axis holds point indices, so it is anchored at 0.
                ChartMAG.AxisX.ForceZero = True

                ChartMAG.AxisX.Visible = True

                'refresh chart plot
                ChartMAG.Refresh()

                LoadDataToMag = True
            End With
        Catch ex As Exception
        Finally
            With ChartMAG
                Common.RestoreCursor(.Cursor)
            End With
        End Try
    End Function

    ''' <summary>
    ''' Mirrors LoadDataToMag for the IMU1–IMU3 fields and ChartIMU. It uses the same packed series
    ''' order, the same axis choice from ComboBoxAxisY1–3, the same per-row Try, and a 4-decimal
    ''' floor taken from the last row's IMU1 text.
    ''' </summary>
    Public Function LoadDataToIMU(ByVal bIMU1 As Boolean, ByVal bIMU2 As Boolean, ByVal bIMU3 As Boolean) As Boolean
        Dim IMU1 As Double
        Dim IMU2 As Double
        Dim IMU3 As Double
        Dim nIMU As DataGridViewList
        Dim nDigits As Integer = 4
        Dim nRow As Integer = 0
        Dim nSeries As Int32

        LoadDataToIMU = False

        Try
            With ChartIMU
                Common.WaitCursor(.Cursor)

                If gList.Count <= 0 Then
                    MsgBox("No data found.")
                    Exit Function
                End If

                ChartIMU.View3D.Enabled = False

                ChartIMU.Data.Points = gList.Count

                'reset the plotting chart
                .Data.Clear()
                .AxisY.ResetScale()


                nIMU = gList(0)

                ' Starts from zero series so that repeated calls with fewer flags shrink the
                ' series count instead of keeping old ones.
                ChartIMU.Data.Series = 0

                If bIMU1 Then
                    ChartIMU.Data.Series = ChartIMU.Data.Series + 1
                    If Not ComboBoxMarkNameIMU1.Text = "" Then
                        ChartIMU.Series(ChartIMU.Data.Series - 1).Text = ComboBoxMarkNameIMU1.Text
                    Else
                        ChartIMU.Series(ChartIMU.Data.Series - 1).Text = CheckBoxIMU1.Text
                    End If

                    ' The axis choice reads ComboBoxAxisY1, the same box that places MAG1 in
                    ' LoadDataToMag, so the two charts cannot put their first channels on
                    ' different axes.
                    If Trim(ComboBoxAxisY1.Text) = "Main" Then
                        If ChartIMU.Series.Count > 0 Then
                            ChartIMU.Series(ChartIMU.Data.Series - 1).AxisY = ChartIMU.AxisY
                            ChartIMU.AxisY.Visible = True
                        End If
                    Else
                        If ChartIMU.Series.Count > 0 Then
                            ChartIMU.Series(ChartIMU.Data.Series - 1).AxisY = ChartIMU.AxisY2
                            ChartIMU.AxisY2.Visible = True
                        End If
                    End If
                End If

                If bIMU2 Then
                    ChartIMU.Data.Series = ChartIMU.Data.Series + 1
                    If Not ComboBoxMarkNameIMU2.Text = "" Then
                        ChartIMU.Series(ChartIMU.Data.Series - 1).Text = ComboBoxMarkNameIMU2.Text
                    Else
                        ChartIMU.Series(ChartIMU.Data.Series - 1).Text = CheckBoxIMU2.Text
                    End If

                    If Trim(ComboBoxAxisY2.Text) = "Main" Then
                        If ChartIMU.Series.Count > 0 Then
                            ChartIMU.Series(ChartIMU.Data.Series - 1).AxisY = ChartIMU.AxisY
                            ChartIMU.AxisY.Visible = True
                        End If
                    Else
                        If ChartIMU.Series.Count > 0 Then
                            ChartIMU.Series(ChartIMU.Data.Series - 1).AxisY = ChartIMU.AxisY2
                            ChartIMU.AxisY2.Visible = True
                        End If
                    End If

                End If

                If bIMU3 Then
                    ChartIMU.Data.Series = ChartIMU.Data.Series + 1
                    If Not ComboBoxMarkNameIMU3.Text = "" Then
                        ChartIMU.Series(ChartIMU.Data.Series - 1).Text = ComboBoxMarkNameIMU3.Text
                    Else
                        ChartIMU.Series(ChartIMU.Data.Series - 1).Text = CheckBoxIMU3.Text
                    End If
                    If Trim(ComboBoxAxisY3.Text) = "Main" Then
                        If ChartIMU.Series.Count > 0 Then
                            ChartIMU.Series(ChartIMU.Data.Series - 1).AxisY = ChartIMU.AxisY
                            ChartIMU.AxisY.Visible = True
                        End If
                    Else
                        If ChartIMU.Series.Count > 0 Then
                            ChartIMU.Series(ChartIMU.Data.Series - 1).AxisY = ChartIMU.AxisY2
                            ChartIMU.AxisY2.Visible = True
                        End If
                    End If
                End If

                For nRow = 0 To gList.Count - 1
                    Try
                        ' Reset on each row so that each enabled channel writes to the series
                        ' created for it above, e.g. IMU3 goes to series 0 when it is the only
                        ' flag set.
                        nSeries = 0
                        nIMU = gList(nRow)

                        If bIMU1 Then
                            IMU1 = nIMU.IMU1
                            ChartIMU.Data(nSeries, nRow) = IMU1
                            nSeries = nSeries + 1
                        End If

                        If bIMU2 Then
                            IMU2 = nIMU.IMU2
                            ChartIMU.Data(nSeries, nRow) = IMU2
                            nSeries = nSeries + 1
                        End If

                        If bIMU3 Then
                            IMU3 = nIMU.IMU3
                            ChartIMU.Data(nSeries, nRow) = IMU3
                            nSeries = nSeries + 1
                        End If

                    Catch ex As Exception
                    End Try
                Next nRow

                ChartIMU.AxisY.LabelAngle = 0
                ChartIMU.AxisY2.LabelAngle = 0
                ChartIMU.AxisX.LabelAngle = 90

                ChartIMU.AxisY.DataFormat.Format = ChartFX.WinForms.AxisFormat.Number
                ChartIMU.AxisY.LabelsFormat.Format = ChartFX.WinForms.AxisFormat.Number
                ChartIMU.AxisY.ForceZero = False

                ChartIMU.AxisY2.DataFormat.Format = ChartFX.WinForms.AxisFormat.Number
                ChartIMU.AxisY2.LabelsFormat.Format = ChartFX.WinForms.AxisFormat.Number
                ChartIMU.AxisY2.ForceZero = False

                ' The digit count is taken from IMU1 of the last row even when bIMU1 is False; a
                ' value without a separator counts as 0 digits and is raised to 4.
                If nIMU.IMU1.Split(Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator(0)).Length < 2 Then
                    nDigits = 0
                Else
                    nDigits = nIMU.IMU1.Split(Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator(0))(1).Length
                End If

                If nDigits < 4 Then
                    ChartIMU.AxisY.DataFormat.Decimals = 4
                    ChartIMU.AxisY.LabelsFormat.Decimals = 4
                Else
                    ChartIMU.AxisY.DataFormat.Decimals = nDigits
                    ChartIMU.AxisY.LabelsFormat.Decimals = nDigits
                End If

                ChartIMU.AxisX.DataFormat.Format = ChartFX.WinForms.AxisFormat.Number
                ChartIMU.AxisX.LabelsFormat.Format = ChartFX.WinForms.AxisFormat.Number
                ChartIMU.AxisX.ForceZero = True

                ChartIMU.AxisX.Visible = True

                'refresh chart plot
                ChartIMU.Refresh()

                LoadDataToIMU = True
            End With
        Catch ex As Exception
        Finally
            With ChartIMU
                Common.RestoreCursor(.Cursor)
            End With
        End Try
    End Function

    Private Sub RichTextBoxKML_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Ticking or clearing the altitude channel rebuilds the attach-to list, which also resets its
    ''' selection to "Ground".
    ''' </summary>
    Private Sub CheckBoxALT_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxALT.CheckedChanged
        initComboBoxAttachTo()
    End Sub

    Private Sub ComboBoxAlt_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxAlt.SelectedIndexChanged
        ' SelectedIndex is zero-based, so the first entry passes 1; when the selection is cleared,
        ' SelectedIndex is -1 and 0 is passed.
        GoogleEarthKMLStyleAlt.SetALTType(ComboBoxAlt.SelectedIndex + 1)
    End Sub

    Private Sub ButtonDetailAlt_Click(sender As Object, e As EventArgs) Handles ButtonDetailAlt.Click
        ' Only forwards the click; this handler reads nothing back from GoogleEarthKMLStyleAlt.
        GoogleEarthKMLStyleAlt.GetFromDialog()
    End Sub
End Class
