' Fills three ChartFX charts from the log rows in gList and keeps the grid, the charts and the
' status bar in step as points are checked or hovered. The load button clears everything, fills
' the grid, then draws the GPS track, the yaw series and up to two data series, each only when its
' combo box has a choice. Row index iIdx is shared by gList, the grid rows and every chart's point
' indices, so all must keep the same order. Grid checkboxes go through DataSelected (Marble
' markers), GPS mouse hover through DataMoveOn (Diamond markers), and the loaded flags gate every
' chart access.
Imports System.IO
Imports ChartFX.WinForms

Partial Public Class FrmSignFlip
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Plots each gList row as one XY point on series 0 of ChartGPS, with longitude as X and
    ''' latitude as Y, then sets both axes' decimal places from the last row's text. Returns True
    ''' only when the outer Try runs to its end; any exception in chart setup is swallowed and
    ''' leaves the result False, while the Finally block still restores the cursor.
    ''' </summary>
    Public Function LoadDataToGPS() As Boolean
        Dim dLongitude As Double
        Dim dLatitude As Double

        Dim fSignFlipData As DataGridViewSignFlipList
        ' Starts at 2 but is overwritten by both axis calculations below; values under 2 are
        ' raised back to 2 before use.
        Dim iDecimal As Integer = 2
        Dim iPoint As Integer = 0

        ' Result stays False for every early exit and swallowed exception; only the end of the Try
        ' sets it True.
        LoadDataToGPS = False

        ' Exits before the wait cursor is set, so no cursor restore is needed for an empty list.
        If gList.Count <= 0 Then
            Exit Function
        End If

        ' loading group data to chart
        Try
            Common.WaitCursor(Me.ChartGPS.Cursor)

            ' Repeated inside the Try, so an exit here does run the Finally and restores the
            ' cursor.
            If gList.Count <= 0 Then
                MsgBox("Data invalid.")
                Exit Function
            End If

            ' disable the 3D effect
            Me.ChartGPS.View3D.Enabled = False

            ' clear old data
            Me.ChartGPS.Data.Clear()
            ' One point per gList row; the loop writes indices 0 to Count-1 on series 0, the same
            ' indices DataSelected and DataMoveOn later use for this chart.
            Me.ChartGPS.Data.Points = gList.Count

            Me.ChartGPS.AxisY.ResetScale()

            ' Primes the variable so it is never unset; after the loop it holds the last row,
            ' whose strings drive the decimal counts below.
            fSignFlipData = gList(0)

            For iPoint = 0 To gList.Count - 1
                ' Per-point Try: a row whose latitude or longitude text CDbl cannot convert is
                ' skipped and the loop moves on, instead of aborting the whole chart.
                Try
                    fSignFlipData = gList(iPoint)

                    dLatitude = CDbl(fSignFlipData.Latitude)
                    dLongitude = CDbl(fSignFlipData.Longitude)

                    Me.ChartGPS.Data.Y(0, iPoint) = dLatitude
                    Me.ChartGPS.Data.X(0, iPoint) = dLongitude
                Catch ex As Exception

                End Try

            Next iPoint

            ' No markers by default; DataSelected and DataMoveOn later give single points Marble
            ' or Diamond shapes, and DataMoveOn tests for None to tell unmarked points apart.
            Me.ChartGPS.Series(0).MarkerShape = MarkerShape.None

            ' Y Vertical Axis
            Me.ChartGPS.AxisY.LabelAngle = 0

            ' X horizontal Axis
            Me.ChartGPS.AxisX.LabelAngle = 90

            ' Y Vertical Axis
            Me.ChartGPS.AxisY.DataFormat.Format = AxisFormat.Number
            Me.ChartGPS.AxisY.LabelsFormat.Format = AxisFormat.Number
            ' Lets the Y scale fit the latitude range instead of stretching down to zero.
            Me.ChartGPS.AxisY.ForceZero = False

            ' calculate the decimal part
            If fSignFlipData.Latitude.Split(System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator).Length < 2 Then
                iDecimal = 0
            Else
                iDecimal = fSignFlipData.Latitude.Split(System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator)(1).Length
            End If

            ' Floor of 2 decimals: 0 or 1 becomes 2, anything larger is kept as is.
            If iDecimal < 2 Then
                Me.ChartGPS.AxisY.DataFormat.Decimals = 2
                Me.ChartGPS.AxisY.LabelsFormat.Decimals = 2
            Else
                Me.ChartGPS.AxisY.DataFormat.Decimals = iDecimal
                Me.ChartGPS.AxisY.LabelsFormat.Decimals = iDecimal
            End If

            ' X Horizontal Axis
            Me.ChartGPS.AxisX.DataFormat.Format = AxisFormat.Number
            Me.ChartGPS.AxisX.LabelsFormat.Format = AxisFormat.Number
            Me.ChartGPS.AxisX.ForceZero = False

            ' calculate the decimal part
            If fSignFlipData.Longitude.Split(System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator).Length < 2 Then
                iDecimal = 0
            Else
                iDecimal = fSignFlipData.Longitude.Split(System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator)(1).Length
            End If

            If iDecimal < 2 Then
                Me.ChartGPS.AxisX.DataFormat.Decimals = 2
                Me.ChartGPS.AxisX.LabelsFormat.Decimals = 2
            Else
                Me.ChartGPS.AxisX.DataFormat.Decimals = iDecimal
                Me.ChartGPS.AxisX.LabelsFormat.Decimals = iDecimal
            End If

            Me.ChartGPS.AxisY.Visible = True
            Me.ChartGPS.AxisX.Visible = True

            Me.ChartGPS.Refresh()
            LoadDataToGPS = True
        Catch ex As Exception

        Finally
            ' Restores the cursor on ChartGPS after normal completion, swallowed errors and the
            ' early exit inside the Try.
            Common.RestoreCursor(Me.ChartGPS.Cursor)
        End Try
    End Function
    ''' <summary>
    ''' Draws the DataYaw text of each gList row as one point of a single ChartYaw series when
    ''' ValueYaw has a choice; with no choice the chart is set up with zero series and no values.
    ''' The return value follows the same rule as LoadDataToGPS: True only when the outer Try
    ''' completes.
    ''' </summary>
    Public Function LoadToYawValue() As Boolean
        Dim dData1 As Double

        Dim fSignFlipData As DataGridViewSignFlipList
        Dim iDecimal As Integer = 2
        Dim iPoint As Integer = 0

        LoadToYawValue = False

        ' loading group data to chart
        Try

            Common.WaitCursor(Me.ChartData.Cursor)

            ' An empty list shows a message and returns False; the Finally block still runs.
            If gList.Count <= 0 Then
                MsgBox("Data not valid.")
                Exit Function
            End If

            ' disable the 3D effect
            Me.ChartData.View3D.Enabled = False

            ' clear old data
            Try
                ' Series count is rebuilt from zero on each load: 0 with no yaw choice, 1 with
                ' one, so series 0 is yaw whenever it exists.
                Me.ChartYaw.Data.Series = 0

                If Me.ValueYaw.SelectedIndex <> -1 Then
                    Me.ChartYaw.Data.Series = Me.ChartYaw.Data.Series + 1

                    ' Temporary title from LabelGraphData2; it is replaced with 'Yaw' once the
                    ' data is in.
                    Me.ChartYaw.Series(0).Text = Me.LabelGraphData2.Text
                End If

                ' set the number of data points
                Me.ChartYaw.Data.Points = gList.Count

                ' clear old data
                Me.ChartYaw.Data.Clear()

                ' Failures anywhere in this setup block are swallowed by its own Try, so the fill
                ' loop and axis formatting below still run.
                Me.ChartYaw.AxisY.ResetScale()

            Catch ex As Exception

            End Try

            fSignFlipData = gList(0)

            ' Each point's conversion has its own Try, so one unconvertible DataYaw string leaves
            ' only that point unset.
            For iPoint = 0 To gList.Count - 1
                fSignFlipData = gList(iPoint)

                ' data1
                Try
                    If Me.ValueYaw.SelectedIndex <> -1 Then

                        dData1 = CDbl(fSignFlipData.DataYaw)

                        ' set element
                        Me.ChartYaw.Data(0, iPoint) = dData1
                    End If
                Catch ex As Exception

                End Try

            Next iPoint

            ' Y Vertical Axis
            Me.ChartYaw.AxisY.LabelAngle = 0

            ' X horizontal Axis
            Me.ChartYaw.AxisX.LabelAngle = 90

            ' Y Vertical Axis
            Me.ChartYaw.AxisY.DataFormat.Format = AxisFormat.Number
            Me.ChartYaw.AxisY.LabelsFormat.Format = AxisFormat.Number
            Me.ChartYaw.AxisY.ForceZero = False

            ' Decimal count comes from the last row's DataYaw text, using the same split as the
            ' GPS axes; with no yaw choice iDecimal keeps its initial 2.
            If Me.ValueYaw.SelectedIndex <> -1 Then
                If fSignFlipData.DataYaw.Split(System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator).Length < 2 Then
                    iDecimal = 0
                Else
                    ' calculate the decimal part
                    iDecimal = fSignFlipData.DataYaw.Split(System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator)(1).Length
                End If
            End If

            If iDecimal < 2 Then
                Me.ChartYaw.AxisY.DataFormat.Decimals = 2
                Me.ChartYaw.AxisY.LabelsFormat.Decimals = 2
            Else
                Me.ChartYaw.AxisY.DataFormat.Decimals = iDecimal
                Me.ChartYaw.AxisY.LabelsFormat.Decimals = iDecimal
            End If

            ' X Horizontal Axis
            Me.ChartYaw.AxisX.DataFormat.Format = AxisFormat.Number
            Me.ChartYaw.AxisX.LabelsFormat.Format = AxisFormat.Number
            ' Only Y values are written, so X follows the point position, and this axis is forced
            ' to include zero, unlike the GPS chart.
            Me.ChartYaw.AxisX.ForceZero = True

            If Me.ValueYaw.SelectedIndex <> -1 Then
                Me.ChartYaw.Series(0).Text = "Yaw"
            End If

            ' Show axis
            Me.ChartYaw.AxisY.Visible = True
            Me.ChartYaw.AxisX.Visible = True

            Me.ChartYaw.Refresh()
            LoadToYawValue = True
        Catch ex As Exception

        Finally
            Common.RestoreCursor(Me.ChartYaw.Cursor)
        End Try
    End Function
    ''' <summary>
    ''' Same pattern as LoadToYawValue for ChartData, but with two optional series driven by
    ''' ValueIP1 and ValueIP2. Series 0 is never filled: Data1 goes to series 1 and Data2 to series
    ''' 2, the indices DataSelected and DataMoveOn use for this chart.
    ''' </summary>
    Public Function LoadDataToDataValue() As Boolean
        Dim dData1 As Double
        Dim dData2 As Double

        Dim fSignFlipData As DataGridViewSignFlipList
        Dim iDecimal As Integer = 2
        Dim iPoint As Integer = 0

        LoadDataToDataValue = False

        ' loading group data to chart
        Try
            Common.WaitCursor(Me.ChartData.Cursor)

            If gList.Count <= 0 Then
                MsgBox("Data not valid.")
                Exit Function
            End If

            ' disable the 3D effect
            Me.ChartData.View3D.Enabled = False

            ' clear old data
            Try
                ' Series count example: IP1 only gives 2 series (0 empty, 1 for Data1); IP2 chosen
                ' gives 3 whether or not IP1 is, since the second check overwrites the first;
                ' neither chosen leaves 0.
                Me.ChartData.Data.Series = 0

                If Me.ValueIP1.SelectedIndex <> -1 Then
                    Me.ChartData.Data.Series = 2

                    ' Placeholder titles from the labels, overwritten with 'Data1' and 'Data2'
                    ' after filling.
                    Me.ChartData.Series(1).Text = Me.LabelGraphData2.Text
                End If

                If Me.ValueIP2.SelectedIndex <> -1 Then
                    Me.ChartData.Data.Series = 3

                    Me.ChartData.Series(2).Text = Me.LabelGraphData3.Text
                End If

                ' set the number of data points
                Me.ChartData.Data.Points = gList.Count

                ' clear old data
                Me.ChartData.Data.Clear()

                Me.ChartData.AxisY.ResetScale()

            Catch ex As Exception

            End Try

            fSignFlipData = gList(0)

            ' Two independent Try blocks per row, so a bad Data1 string does not stop Data2 of the
            ' same row from being drawn.
            For iPoint = 0 To gList.Count - 1
                fSignFlipData = gList(iPoint)

                ' data1
                Try
                    If Me.ValueIP1.SelectedIndex <> -1 Then
                        dData1 = CDbl(fSignFlipData.Data1)

                        ' set element
                        Me.ChartData.Data(1, iPoint) = dData1
                    End If
                Catch ex As Exception

                End Try
                ' data2
                Try
                    If Me.ValueIP2.SelectedIndex <> -1 Then
                        dData2 = CDbl(fSignFlipData.Data2)

                        ' set element
                        Me.ChartData.Data(2, iPoint) = dData2
                    End If
                Catch ex As Exception

                End Try

            Next iPoint

            ' Y Vertical Axis
            Me.ChartData.AxisY.LabelAngle = 0

            ' X horizontal Axis
            Me.ChartData.AxisX.LabelAngle = 90

            ' Y Vertical Axis
            Me.ChartData.AxisY.DataFormat.Format = AxisFormat.Number
            Me.ChartData.AxisY.LabelsFormat.Format = AxisFormat.Number
            Me.ChartData.AxisY.ForceZero = False

            ' Y decimals come from the last row's Data1 when IP1 is chosen, otherwise from its
            ' Data2; both series share this one Y axis. Example: Data1 '3.1' with Data2 '0.0042'
            ' gives 1 digit, shown with 2.
            If Me.ValueIP1.SelectedIndex <> -1 Then
                If fSignFlipData.Data1.Split(System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator).Length < 2 Then
                    iDecimal = 0
                Else
                    ' calculate the decimal part
                    iDecimal = fSignFlipData.Data1.Split(System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator)(1).Length
                End If
            ElseIf Me.ValueIP2.SelectedIndex <> -1 Then
                If fSignFlipData.Data2.Split(System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator).Length < 2 Then
                    iDecimal = 0
                Else
                    ' calculate the decimal part
                    iDecimal = fSignFlipData.Data2.Split(System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator)(1).Length
                End If
            End If

            If iDecimal < 2 Then
                Me.ChartData.AxisY.DataFormat.Decimals = 2
                Me.ChartData.AxisY.LabelsFormat.Decimals = 2
            Else
                Me.ChartData.AxisY.DataFormat.Decimals = iDecimal
                Me.ChartData.AxisY.LabelsFormat.Decimals = iDecimal
            End If

            ' X Horizontal Axis
            Me.ChartData.AxisX.DataFormat.Format = AxisFormat.Number
            Me.ChartData.AxisX.LabelsFormat.Format = AxisFormat.Number
            ' As for yaw, X carries no written values, and the axis is forced to include zero.
            Me.ChartData.AxisX.ForceZero = True

            If Me.ValueIP1.SelectedIndex <> -1 Then
                Me.ChartData.Series(1).Text = "Data1"
            End If

            If Me.ValueIP2.SelectedIndex <> -1 Then
                Me.ChartData.Series(2).Text = "Data2"
            End If

            ' Show axis
            Me.ChartData.AxisY.Visible = True
            Me.ChartData.AxisX.Visible = True

            Me.ChartData.Refresh()
            LoadDataToDataValue = True
        Catch ex As Exception

        Finally
            ' Cursor restore matches the ChartData cursor set at the start.
            Common.RestoreCursor(Me.ChartData.Cursor)
        End Try
    End Function

    ''' <summary>
    ''' Load sequence: the log file must exist and have loaded, at least one data series must be
    ''' chosen, then everything is cleared before reloading. Each chart loads only when its combo
    ''' boxes have a choice, and only after the grid load succeeded.
    ''' </summary>
    Private Sub ButtonLoadToGraph_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonLoadToGraph.Click
        If Not File.Exists(frmLorriVioW.CommonDialog1Open.FileName) Then
            MsgBox("No log file is opened.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "No file opened")
            Exit Sub
        End If

        ' check if log file is loaded successfully
        If Not bFileLoaded Then
            MsgBox("Log file loading failed.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "File loading failed")
            Exit Sub
        End If

        ' check if parameters not null
        If Not ParametersCheck() Then Exit Sub

        ' Empties gList, the grid and all three charts and sets bGridLoaded False, so a failed
        ' grid load leaves no stale rows to draw.
        ClearGraph()

        ' load all the data to the gridview
        bGridLoaded = LoadDataToTextBox()

        ' DrawSelectedByGridView runs last, after every requested chart has its points, so chart
        ' points exist when it marks them.
        If bGridLoaded Then
            ' check if drawing gps is need.
            If Latitude.SelectedIndex <> -1 And Longitude.SelectedIndex <> -1 Then
                ' load all the data to the gps view
                bGPSLoaded = LoadDataToGPS()
            End If

            ' check if drawing yaw is need.
            If ValueYaw.SelectedIndex <> -1 Then
                ' load all the data to the yaw view
                bYawLoaded = LoadToYawValue()
            End If

            ' check if drawing data is need.
            If ValueIP1.SelectedIndex <> -1 Or ValueIP2.SelectedIndex <> -1 Then
                ' load all the data to the data view
                bDataLoaded = LoadDataToDataValue()
            End If

            ' select all points which loading from grid
            DrawSelectedByGridView()
        End If

        ' Set whenever the checks pass, including when the grid load returned False.
        ToolStripStatusLabelProgress.Text = "Graph loaded."
    End Sub
    ''' <summary>
    ''' Only the two data selections are required; GPS and yaw are optional and simply skipped when
    ''' unset. Focus moves to ValueIP1 so the user can pick a value right away.
    ''' </summary>
    Private Function ParametersCheck() As Boolean
        ParametersCheck = False

        If (ValueIP1.SelectedIndex = -1) And (ValueIP2.SelectedIndex = -1) Then
            MsgBox("Please select data that need flip sign.")
            Me.ValueIP1.Focus()
            Exit Function
        End If

        Return True
    End Function

    ''' <summary>
    ''' Also wired to CellContentClick; both routes call DataSelected with the cell's current value.
    ''' RowIndex -1 is the header row and is ignored, as are columns not bound to the Selected
    ''' property.
    ''' </summary>
    Private Sub DataGridViewFilter_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewFilter.CellValueChanged, DataGridViewFilter.CellContentClick
        If e.RowIndex >= 0 AndAlso Me.DataGridViewFilter.Columns(e.ColumnIndex).DataPropertyName = "Selected" Then
            ' CBool reads the checkbox value as Boolean; True marks the row as selected in the
            ' grid and on every loaded chart.
            If CBool(Me.DataGridViewFilter.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) = True Then
                DataSelected(e.RowIndex, True)
            Else
                DataSelected(e.RowIndex, False)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only unchecked rows are touched, so rows already selected keep their markers and are not
    ''' reprocessed.
    ''' </summary>
    Private Sub ToolStripButtonSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonSelectAll.Click
        ' select all
        If bGridLoaded = False Then
            Exit Sub
        End If

        ' reset all grid row selected value to true
        For iRow As Integer = 0 To Me.DataGridViewFilter.RowCount - 1
            If CBool((Me.DataGridViewFilter.Rows(iRow).Cells("Selected").Value)) = False Then
                ' change the source value
                Me.DataGridViewFilter.Rows(iRow).Cells("Selected").Value = True
                DataSelected(iRow, True)
            End If
        Next iRow

    End Sub

    ''' <summary>
    ''' Unchecks every checked row in the grid; returns at once if the grid was never loaded.
    ''' </summary>
    Private Sub ToolStripButtonDeselectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonDeselectAll.Click
        ' deselect all
        If bGridLoaded = False Then
            Exit Sub
        End If

        ' reset all grid row selected value to false
        For iRow As Integer = 0 To Me.DataGridViewFilter.RowCount - 1
            If CBool((Me.DataGridViewFilter.Rows(iRow).Cells("Selected").Value)) = True Then
                ' change the source value
                Me.DataGridViewFilter.Rows(iRow).Cells("Selected").Value = False
            End If
        Next iRow
    End Sub

    ''' <summary>
    ''' Resets the form to its pre-load state: both row lists, the grid's binding, rows and columns,
    ''' all three charts, the progress bar and bGridLoaded. Any exception is swallowed, so a step
    ''' that throws leaves the later steps undone.
    ''' </summary>
    Private Sub ClearGraph()
        Try

            gList.Clear()

            gListAdjust.Clear()

            ' clear all the datas
            Me.DataGridViewFilter.DataSource = Nothing
            ' DataSource is detached first because the rows of a bound DataGridView cannot be
            ' cleared while bound.
            Me.DataGridViewFilter.Rows.Clear()
            Me.DataGridViewFilter.Columns.Clear()

            Me.DataGridViewFilter.Refresh()

            ' clear gps chart data
            ' ChartGPS.Data.Clear will cause the chart still exists in the data view, and will be OK when drawing new point
            Me.ChartGPS.Points.Clear()
            Me.ChartGPS.Data.Clear()

            ' clear Data chart data
            ' ChartData.Data.Clear will cause the chart still exists in the data view, and will be OK when drawing new point
            Me.ChartData.Data.Clear()
            Me.ChartData.Points.Clear()

            ' clear yaw chart data
            Me.ChartYaw.Data.Clear()
            Me.ChartYaw.Points.Clear()

            ' refresh GPS
            Me.ChartGPS.Refresh()
            Me.ChartData.Refresh()
            Me.ChartYaw.Refresh()

            ' Clear progress bar
            InitGenerateProgressBar(0, 0)

            ' Start progress bar
            StartGenerateProgressBar()

            ' set grid not loaded
            Me.bGridLoaded = False
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Double-clicking a point toggles its label on and off; clicks elsewhere, or before the GPS
    ''' chart is loaded, do nothing, and exceptions are swallowed.
    ''' </summary>
    Private Sub ChartGPS_MouseDoubleClick(ByVal sender As Object, ByVal e As ChartFX.WinForms.HitTestEventArgs) Handles ChartGPS.MouseDoubleClick
        Try
            If Me.bGPSLoaded = False Then Exit Sub

            ' check if click in chart point
            If e.HitType = ChartFX.WinForms.HitType.Point And e.Point <> -1 Then
                ' show label
                CType(sender, Chart).Points(e.Series, e.Point).PointLabels.Visible = Not CType(sender, Chart).Points(e.Series, e.Point).PointLabels.Visible
            End If
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Same toggle as the GPS chart, testing the same hit type.
    ''' </summary>
    Private Sub ChartData_MouseDoubleClick(ByVal sender As Object, ByVal e As ChartFX.WinForms.HitTestEventArgs) Handles ChartData.MouseDoubleClick
        Try
            ' Only after LoadDataToDataValue succeeded, so the series and point indices hit below
            ' exist.
            If Me.bDataLoaded = False Then Exit Sub

            ' Point -1 means the hit was not on a data point; labels toggle per series and point,
            ' so each series' label is independent.
            If e.HitType = ChartFX.WinForms.HitType.Point And e.Point <> -1 Then
                ' show label
                CType(sender, Chart).Points(e.Series, e.Point).PointLabels.Visible = Not CType(sender, Chart).Points(e.Series, e.Point).PointLabels.Visible
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Hover highlight for row iIdx, driven by mouse movement over the GPS chart. On hover it
    ''' writes the row's values to the status bar, selects the grid row and gives Diamond markers
    ''' only to points still at None, so checked (Marble) points keep their look. On leave it clears
    ''' the status bar and turns only Diamond markers back to None.
    ''' </summary>
    Private Sub DataMoveOn(ByVal iIdx As Integer, ByVal bSelected As Boolean)
        Dim sValue As String
        Dim fSignFlipData As DataGridViewSignFlipList

        If bSelected Then
            If bGridLoaded Then
                ' get the item
                fSignFlipData = CType(Me.gList.Item(iIdx), DataGridViewSignFlipList)

                ' display point value into status bar
                sValue = "Point: " + (iIdx + 1).ToString + " Lat:" + fSignFlipData.Latitude + " Long:" + fSignFlipData.Longitude

                If ValueYaw.SelectedIndex <> -1 Then
                    ' Status labels are positional: the yaw value is shown as Data1, and the two
                    ' data values as Data2 and Data3.
                    sValue = sValue + " Data1:" + fSignFlipData.DataYaw
                End If

                If ValueIP1.SelectedIndex <> -1 Then
                    sValue = sValue + " Data2:" + fSignFlipData.Data1
                End If

                If ValueIP2.SelectedIndex <> -1 Then
                    sValue = sValue + " Data3:" + fSignFlipData.Data2
                End If

                Me.ToolStripStatusLabelPoint.Text = sValue

                ' select the datagrid row
                Me.DataGridViewFilter.Rows(iIdx).Selected = True
                ' Setting CurrentCell scrolls the grid so the hovered row is in view.
                Me.DataGridViewFilter.CurrentCell = Me.DataGridViewFilter.Rows(iIdx).Cells(0)
            End If
            ' point in gps
            If bGPSLoaded Then
                ' Series 0 is the only GPS series; the None test keeps a Marble marker from being
                ' overwritten.
                If Me.ChartGPS.Points(0, iIdx).MarkerShape = MarkerShape.None Then
                    Me.ChartGPS.Points(0, iIdx).MarkerSize = 2
                    Me.ChartGPS.Points(0, iIdx).MarkerShape = MarkerShape.Diamond
                End If
            End If
            ' point in yaw
            If bYawLoaded Then
                If Me.ValueYaw.SelectedIndex <> -1 Then
                    If Me.ChartYaw.Points(0, iIdx).MarkerShape = MarkerShape.None Then
                        Me.ChartYaw.Points(0, iIdx).MarkerSize = 2
                        Me.ChartYaw.Points(0, iIdx).MarkerShape = MarkerShape.Diamond
                    End If
                End If
            End If
            ' point in data1 and data2
            If bDataLoaded Then
                If Me.ValueIP1.SelectedIndex <> -1 Then
                    ' Series 1 and 2 on ChartData are where LoadDataToDataValue put Data1 and
                    ' Data2.
                    If Me.ChartData.Points(1, iIdx).MarkerShape = MarkerShape.None Then
                        Me.ChartData.Points(1, iIdx).MarkerSize = 2
                        Me.ChartData.Points(1, iIdx).MarkerShape = MarkerShape.Diamond
                    End If
                End If

                If Me.ValueIP2.SelectedIndex <> -1 Then
                    If Me.ChartData.Points(2, iIdx).MarkerShape = MarkerShape.None Then
                        Me.ChartData.Points(2, iIdx).MarkerSize = 2
                        Me.ChartData.Points(2, iIdx).MarkerShape = MarkerShape.Diamond
                    End If
                End If
            End If
        Else
            Me.ToolStripStatusLabelPoint.Text = ""

            ' unselect the datagrid row
            If bGridLoaded Then
                Me.DataGridViewFilter.Rows(iIdx).Selected = False
            End If
            ' select gps
            If bGPSLoaded Then
                If Me.ChartGPS.Points(0, iIdx).MarkerShape = MarkerShape.Diamond Then
                    ' Size goes back to 2 on the GPS chart and to 1 on the yaw and data charts
                    ' below, the same sizes DataSelected uses when unselecting.
                    Me.ChartGPS.Points(0, iIdx).MarkerSize = 2
                    Me.ChartGPS.Points(0, iIdx).MarkerShape = MarkerShape.None
                End If
            End If
            ' select yaw
            If bYawLoaded Then
                If Me.ValueYaw.SelectedIndex <> -1 Then
                    If Me.ChartYaw.Points(0, iIdx).MarkerShape = MarkerShape.Diamond Then
                        Me.ChartYaw.Points(0, iIdx).MarkerSize = 1
                        Me.ChartYaw.Points(0, iIdx).MarkerShape = MarkerShape.None
                    End If
                End If
            End If
            ' select data1 and data2
            If bDataLoaded Then
                If Me.ValueIP1.SelectedIndex <> -1 Then
                    If Me.ChartData.Points(1, iIdx).MarkerShape = MarkerShape.Diamond Then
                        Me.ChartData.Points(1, iIdx).MarkerSize = 1
                        Me.ChartData.Points(1, iIdx).MarkerShape = MarkerShape.None
                    End If
                End If

                If Me.ValueIP2.SelectedIndex <> -1 Then
                    If Me.ChartData.Points(2, iIdx).MarkerShape = MarkerShape.Diamond Then
                        Me.ChartData.Points(2, iIdx).MarkerSize = 1
                        Me.ChartData.Points(2, iIdx).MarkerShape = MarkerShape.None
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Applies a checkbox state for row iIdx everywhere at once: grid row selection and Selected
    ''' cell, plus a Marble marker (selected) or no marker (unselected) on each loaded chart. Unlike
    ''' DataMoveOn it sets the shape without testing it, so it also replaces any Diamond hover
    ''' marker on that point.
    ''' </summary>
    Private Sub DataSelected(ByVal iIdx As Integer, ByVal bSelected As Boolean)
        If bSelected Then
            If bGridLoaded Then
                ' select the datagrid row
                Me.DataGridViewFilter.Rows(iIdx).Selected = True
                Me.DataGridViewFilter.CurrentCell = Me.DataGridViewFilter.Rows(iIdx).Cells(0)

                ' check if value not changed
                If Me.DataGridViewFilter.Rows(iIdx).Cells("Selected").Value <> True Then
                    Me.DataGridViewFilter.Rows(iIdx).Cells("Selected").Value = True
                End If
            End If
            ' select gps
            If bGPSLoaded Then
                ' Marble with a hidden border marks a checked point; DataMoveOn tests for None
                ' before drawing Diamond, so hovering leaves this marker alone.
                Me.ChartGPS.Points(0, iIdx).MarkerSize = 2
                Me.ChartGPS.Points(0, iIdx).MarkerShape = MarkerShape.Marble
                Me.ChartGPS.Points(0, iIdx).Border.Visible = False
            End If
            ' select yaw
            If bYawLoaded Then
                If Me.ValueYaw.SelectedIndex <> -1 Then
                    Me.ChartYaw.Points(0, iIdx).MarkerSize = 2
                    Me.ChartYaw.Points(0, iIdx).MarkerShape = MarkerShape.Marble
                    Me.ChartYaw.Points(0, iIdx).Border.Visible = False
                End If
            End If
            ' select data1 and data2
            If bDataLoaded Then

                If Me.ValueIP1.SelectedIndex <> -1 Then
                    Me.ChartData.Points(1, iIdx).MarkerSize = 2
                    Me.ChartData.Points(1, iIdx).MarkerShape = MarkerShape.Marble
                    Me.ChartData.Points(1, iIdx).Border.Visible = False
                End If

                If Me.ValueIP2.SelectedIndex <> -1 Then
                    Me.ChartData.Points(2, iIdx).MarkerSize = 2
                    Me.ChartData.Points(2, iIdx).MarkerShape = MarkerShape.Marble
                    Me.ChartData.Points(2, iIdx).Border.Visible = False
                End If
            End If
        Else
            If bGridLoaded Then
                ' unselect the datagrid row
                Me.DataGridViewFilter.Rows(iIdx).Selected = False
                ' check if value not changed
                If Me.DataGridViewFilter.Rows(iIdx).Cells("Selected").Value <> False Then
                    Me.DataGridViewFilter.Rows(iIdx).Cells("Selected").Value = False
                End If
            End If

            ' unselect gps
            If bGPSLoaded Then
                ' Shape None returns the point to the unmarked state LoadDataToGPS gives every GPS
                ' point.
                Me.ChartGPS.Points(0, iIdx).MarkerSize = 2
                Me.ChartGPS.Points(0, iIdx).MarkerShape = MarkerShape.None
                Me.ChartGPS.Points(0, iIdx).Border.Visible = False
            End If
            ' unselect yaw
            If bYawLoaded Then
                If Me.ValueYaw.SelectedIndex <> -1 Then
                    Me.ChartYaw.Points(0, iIdx).MarkerSize = 1
                    Me.ChartYaw.Points(0, iIdx).MarkerShape = MarkerShape.None
                    Me.ChartYaw.Points(0, iIdx).Border.Visible = False
                End If
            End If
            ' unselect data1 and data2
            If bDataLoaded Then
                If Me.ValueIP1.SelectedIndex <> -1 Then
                    Me.ChartData.Points(1, iIdx).MarkerSize = 1
                    Me.ChartData.Points(1, iIdx).MarkerShape = MarkerShape.None
                    Me.ChartData.Points(1, iIdx).Border.Visible = False
                End If

                If Me.ValueIP2.SelectedIndex <> -1 Then
                    Me.ChartData.Points(2, iIdx).MarkerSize = 1
                    Me.ChartData.Points(2, iIdx).MarkerShape = MarkerShape.None
                    Me.ChartData.Points(2, iIdx).Border.Visible = False
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Tracks the GPS point under the mouse: the previously hovered row is un-hovered and the new
    ''' one hovered through DataMoveOn, with its index kept in iGPSLastPoint. Positions that hit no
    ''' point fall outside the Select Case and change nothing, so the last hover stays until another
    ''' point is hit.
    ''' </summary>
    Private Sub ChartGPS_MouseMove(ByVal sender As Object, ByVal e As ChartFX.WinForms.HitTestEventArgs) Handles ChartGPS.MouseMove
        Try
            If Me.bGPSLoaded = False Then Exit Sub

            ' The hit test is redone from the event's absolute coordinates and its result replaces
            ' e, so HitType and Point below come from this call.
            e = (CType(sender, Chart)).HitTest(e.AbsoluteLocation.X, e.AbsoluteLocation.Y, True)
            Select Case e.HitType
                Case HitType.Point
                    ' A value of -1 skips the un-hover step; moving within the same point
                    ' un-hovers and re-hovers it with no visible change.
                    If Me.iGPSLastPoint <> -1 Then
                        DataMoveOn(Me.iGPSLastPoint, False)
                    End If

                    DataMoveOn(e.Point, True)

                    iGPSLastPoint = e.Point
            End Select
        Catch ex As Exception

        End Try
    End Sub
End Class
