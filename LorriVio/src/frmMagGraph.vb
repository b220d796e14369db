' Plots a magnetic survey, read from a delimited text file, as a contour or surface chart. Loading
' opens the file chosen on the main form and fills three combo boxes with the fields of its first
' data line, so each box's selected index is a column number. On OK the file is read twice through
' the shared file number. The first pass finds the longitude, latitude and magnetic ranges and
' counts lines. The second averages each reading into a Range by Range grid, optionally spreading
' and filling values, before the grid and axis labels go to the chart. The palette in Argbs is
' rebuilt whenever the color controls change, and load, OK and the chart all use it.
Imports ChartFX.WinForms
Imports System.ComponentModel
Imports ChartFX.WinForms.Galleries

Public Class frmMagGraph

    Private I As Integer = 0

    ''' <summary>
    ''' Step between neighbouring color shades; each of the six ramps in InitGalleryColor holds 255
    ''' \ interval + 1 shades.
    ''' </summary>
    Public vColorInterval As Integer = 20
    ''' <summary>
    ''' Number of color ramps InitGalleryColor builds, one loop per ramp.
    ''' </summary>
    Const COLOR_SCHEM = 6
    Const COLOR_MAX_VAL = 255
    Public Property iColorInterval() As Integer
        Get
            Return vColorInterval
        End Get
        Set(ByVal value As Integer)
            vColorInterval = value
        End Set
    End Property


    ''' <summary>
    ''' Sized from the interval when the form is created: 255 \ 20 + 1 = 13 shades per ramp, times
    ''' 6, gives upper bound 78. InitGalleryColor reallocates it before use.
    ''' </summary>
    Private Argbs(0 To (COLOR_MAX_VAL \ iColorInterval + 1) * COLOR_SCHEM) As Color
    Private colors() As Color
    Public IndexLongitude As Short
    Public IndexLatitude As Short
    Public IndexMagnetics As Short
    Public GraphfileNum As Short
    Public GraphDataline As String
    Public txtGraphfile As String
    Public File2GraphNAME As String
    ''' <summary>
    ''' File number opened by the load and reused, after Seek to position 1, by the OK and delimiter
    ''' handlers.
    ''' </summary>
    Public File2GraphNUM As Short
    Public OK As Boolean


    Public BASEDataline As String
    ''' <summary>
    ''' Ranges found by the first pass of CommOK_Click; they map readings onto grid cells and set
    ''' the X axis labels and the contour step.
    ''' </summary>
    Public MaxLongitude As Double
    Public MaxLatitude As Double
    Public MaxMagnetics As Double
    Public MinLongitude As Double
    Public MinLatitude As Double
    Public MinMagnetics As Double
    ''' <summary>
    ''' Grid size per side, read from TextBox_Range on each OK; the chart gets Range series of Range
    ''' points.
    ''' </summary>
    Public Range As Integer = 10

    ''' <summary>
    ''' Builds the palette as six ramps: blue to cyan, cyan to green, green to yellow, yellow to
    ''' red, red to magenta, and magenta toward white. Each ramp changes one channel by
    ''' iColorInterval per shade while the other two stay at 0 or 255. Every color takes its alpha
    ''' from NumericUpDownColorOpaque. With interval 20 each ramp holds 13 shades (0, 20, ... 240),
    ''' 78 in all.
    ''' </summary>
    Public Sub InitGalleryColor()
        ' Reallocated for the current interval, since the field initializer used the starting
        ' value.
        ReDim Argbs(0 To (COLOR_MAX_VAL \ iColorInterval + 1) * COLOR_SCHEM)
        Dim iColorRed As Integer
        Dim iColorGreen As Integer
        Dim iColorBlue As Integer
        Dim iColorNumber As Integer = 0
        Dim iColorIndex As Integer = 0
        Try
            For iColorNumber = 0 To COLOR_MAX_VAL \ iColorInterval
                iColorRed = 0
                iColorGreen = iColorNumber * iColorInterval
                iColorBlue = COLOR_MAX_VAL
                Argbs(iColorIndex) = Color.FromArgb(Convert.ToInt32(NumericUpDownColorOpaque.Value), iColorRed, iColorGreen, iColorBlue)
                iColorIndex += 1
            Next iColorNumber
            iColorNumber += 1
            For iColorNumber = 0 To COLOR_MAX_VAL \ iColorInterval
                iColorRed = 0
                iColorGreen = COLOR_MAX_VAL
                iColorBlue = COLOR_MAX_VAL - iColorNumber * iColorInterval
                Argbs(iColorIndex) = Color.FromArgb(Convert.ToInt32(NumericUpDownColorOpaque.Value), iColorRed, iColorGreen, iColorBlue)
                iColorIndex += 1
            Next iColorNumber
            iColorNumber += 1
            For iColorNumber = 0 To COLOR_MAX_VAL \ iColorInterval
                iColorRed = iColorNumber * iColorInterval
                iColorGreen = COLOR_MAX_VAL
                iColorBlue = 0
                Argbs(iColorIndex) = Color.FromArgb(Convert.ToInt32(NumericUpDownColorOpaque.Value), iColorRed, iColorGreen, iColorBlue)
                iColorIndex += 1
            Next iColorNumber
            iColorNumber += 1
            For iColorNumber = 0 To COLOR_MAX_VAL \ iColorInterval
                iColorRed = COLOR_MAX_VAL
                iColorGreen = COLOR_MAX_VAL - iColorNumber * iColorInterval
                iColorBlue = 0
                Argbs(iColorIndex) = Color.FromArgb(Convert.ToInt32(NumericUpDownColorOpaque.Value), iColorRed, iColorGreen, iColorBlue)
                iColorIndex += 1
            Next iColorNumber
            iColorNumber += 1
            For iColorNumber = 0 To COLOR_MAX_VAL \ iColorInterval
                iColorRed = COLOR_MAX_VAL
                iColorGreen = 0
                iColorBlue = iColorNumber * iColorInterval
                Argbs(iColorIndex) = Color.FromArgb(Convert.ToInt32(NumericUpDownColorOpaque.Value), iColorRed, iColorGreen, iColorBlue)
                iColorIndex += 1
            Next iColorNumber
            iColorNumber += 1
            For iColorNumber = 0 To COLOR_MAX_VAL \ iColorInterval
                iColorRed = COLOR_MAX_VAL
                iColorGreen = iColorNumber * iColorInterval
                iColorBlue = COLOR_MAX_VAL
                Argbs(iColorIndex) = Color.FromArgb(Convert.ToInt32(NumericUpDownColorOpaque.Value), iColorRed, iColorGreen, iColorBlue)
                iColorIndex += 1
            Next iColorNumber
            iColorNumber += 1

            ' The loops fill indices 0 to iColorIndex - 1, so this drops the spare last slot
            ' before the whole array becomes the surface colors.
            ReDim Preserve Argbs(iColorIndex - 1)
            CType(Chart1.GalleryAttributes, Galleries.Surface).Colors = Argbs
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Sets the chart type from the gallery combo, then opens the file picked in the main form's
    ''' open dialog and lists the fields of its first data line. Any failure reports a read error
    ''' and closes the form, which OpenToolStripMenuItem_Click checks afterwards.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InitGalleryColor()
        Chart1.Cursor = Cursors.Default
        ' Contour is drawn flat, a surface in rotated 3D.
        If "Contour" = Trim(ComboBoxGalleryType.Text) Then
            Chart1.Gallery = Gallery.Contour
            Chart1.View3D.Enabled = False
            Chart1.View3D.Rotated = False
        Else
            Chart1.Gallery = Gallery.Surface
            Dim oSurface As Galleries.Surface = Chart1.GalleryAttributes
            Chart1.View3D.Enabled = True
            Chart1.View3D.Rotated = True
        End If
        Chart1.LegendBox.Visible = True

        Chart1.Data.Clear()
        Chart1.Data.InterpolateHidden = True
        Try
            File2GraphNAME = frmLorriVioW.CommonDialog1Open.FileName
            ''open graphic file and take first line of data off
            FileClose(File2GraphNUM)
            File2GraphNUM = FreeFile()
            ' Opened shared for reading; later passes rewind it with Seek instead of reopening.
            FileOpen(File2GraphNUM, File2GraphNAME, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
            BASEDataline = FirstDataLine(File2GraphNUM, 0, 0)
            GetEntry(BASEDataline)
            ProgressBar1.Value = 0
        Catch ex As Exception
            MsgBox("Error when reading file")
            Me.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Keeps a running weighted mean in a grid cell, updating fOrigValue and the count
    ''' iSetTimesBefore in place. The first value is stored as is and fRatio is ignored; later ones
    ''' give (old * n + value * ratio) / (n + 1). Example: a cell at 10 after one set, given 20 with
    ''' ratio 1, becomes 15 and n becomes 2; with ratio 0.5 it becomes (10 + 10) / 2 = 10.
    ''' </summary>
    Private Function PointCal(ByRef fOrigValue As Double, ByVal fSetValue As Double, ByRef iSetTimesBefore As Integer, ByVal fRatio As Double) As Double
        Dim NewValue As Double
        Try
            If iSetTimesBefore = 0 Then
                NewValue = fSetValue
            Else
                NewValue = (fOrigValue * iSetTimesBefore + fSetValue * fRatio) / (iSetTimesBefore + 1)
            End If
            iSetTimesBefore += 1
            fOrigValue = NewValue
            Return NewValue
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Validates the field choices, then builds the grid from two passes over the file and hands it
    ''' to the chart. Cells start at the base value with a zero count, so a cell no reading reaches
    ''' keeps the base value unless the fill step changes it.
    ''' </summary>
    Private Sub CommOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CommOK.Click
        Dim DataLine As String

        Dim oSurface As Galleries.Surface = Chart1.GalleryAttributes
        Dim oldValue(1, 1) As Double
        Dim PointChanged(1, 1) As Integer


        Dim XDbl As Double
        Dim YDbl As Double
        Dim ZDbl As Double
        Dim tmpArray As Object
        Dim CurrLine As String
        Dim J As Long
        Dim CurrRow As Integer
        Dim CurrCol As Integer
        Dim I As Integer
        Dim Point_Value As Double
        Try
            If Not IsNumeric(TextBoxBaseValue.Text) Then
                MsgBox("Base value should be numberic!")
                Exit Sub
            Else
                Dim BaseValue As Double
                BaseValue = CDbl(TextBoxBaseValue.Text)
                ' The combos hold values from the first data line, so the numeric checks below
                ' test that the chosen columns hold numbers.
                If Longitude.Text = "" Then
                    MsgBox("Please select the Longitude field.")
                    Exit Sub
                ElseIf Latitude.Text = "" Then
                    MsgBox("Please select the Lantitude field.")
                    Exit Sub
                ElseIf Magnetics.Text = "" Then
                    MsgBox("Please select the Magnetic field.")
                    Exit Sub
                ElseIf Latitude.SelectedIndex = Longitude.SelectedIndex Then
                    MsgBox("The entry selected as Longitude has been repeated as the Latitude. ")
                    Exit Sub
                ElseIf Not IsNumeric(Latitude.Text) Then
                    MsgBox("The selection for the Latitude field is not a numeric expression." & vbCrLf & "Please re-enter.")
                    Exit Sub
                ElseIf Not IsNumeric(Longitude.Text) Then
                    MsgBox("The selection for the Longitude field is not a numeric expression." & vbCrLf & "Please re-enter.")
                    Exit Sub
                ElseIf Not IsNumeric(Magnetics.Text) Then
                    MsgBox("The selection for the Magnetics field is not a numeric expression." & vbCrLf & "Please re-enter.")
                    Exit Sub
                End If
                Me.Cursor = Cursors.WaitCursor
                If "Contour" = Trim(ComboBoxGalleryType.Text) Then
                    Chart1.Gallery = Gallery.Contour
                Else
                    Chart1.Gallery = Gallery.Surface
                End If
                If CheckBox1.Checked Then
                    oSurface.ShowContourLines = True
                Else
                    oSurface.ShowContourLines = False
                End If
                If CheckBox2.Checked Then
                    oSurface.ShowGridLines = True
                Else
                    oSurface.ShowGridLines = False
                End If
                ' Reapplies the palette, which the color controls may have rebuilt since load.
                oSurface.Colors = Argbs

                Range = CInt(TextBox_Range.Text)


                ' Both arrays are indexed (row, column): the row comes from latitude, the column
                ' from longitude.
                ReDim oldValue(0 To Range - 1, 0 To Range - 1)
                ReDim PointChanged(0 To Range - 1, 0 To Range - 1)
                ' The 3D view stays off while data are loaded and is turned back on at the end for
                ' surfaces.
                Chart1.View3D.Enabled = False
                Chart1.Data.Series = Range
                Chart1.Data.Points = Range
                Chart1.AxisX.Visible = True
                Chart1.AxisX.ResetScale()

                Chart1.Data.Clear()
                Chart1.Cursor = Cursors.WaitCursor
                IndexLongitude = CShort(Longitude.SelectedIndex)
                IndexLatitude = CShort(Latitude.SelectedIndex)
                IndexMagnetics = CShort(Magnetics.SelectedIndex)
                ''check max and min value; one time loop
                I = 0
                J = 0

                Dim NumberOfData = 0
                MaxLongitude = 0
                MaxLatitude = 0
                MaxMagnetics = 0

                MinLongitude = 0
                MinLatitude = 0
                MinMagnetics = 0
                ' Rewinds to the start. FirstDataLine then returns the first data line, whose
                ' values seed the maxima and minima, and the loop scans the lines after it.
                Seek(File2GraphNUM, 1)
                CurrLine = FirstDataLine(File2GraphNUM, 0, 0)
                tmpArray = SplitLine(CurrLine, gSEPARATOR)
                MaxLongitude = Val(tmpArray(Longitude.SelectedIndex))
                MinLongitude = Val(tmpArray(Longitude.SelectedIndex))
                MaxLatitude = Val(tmpArray(Latitude.SelectedIndex))
                MinLatitude = Val(tmpArray(Latitude.SelectedIndex))
                MaxMagnetics = Val(tmpArray(Magnetics.SelectedIndex))
                MinMagnetics = Val(tmpArray(Magnetics.SelectedIndex))

                Do While Not EOF(File2GraphNUM)
                    Try

                        CurrLine = LineInput(File2GraphNUM)
                        ' Lines starting with a slash, or empty, are skipped in both passes; a
                        ' line whose fields can't be read is passed over by the inner Catch.
                        If Not CurrLine.StartsWith("/") And CurrLine <> vbNullString Then
                            tmpArray = SplitLine(CurrLine, gSEPARATOR)
                            XDbl = Val(tmpArray(Longitude.SelectedIndex))
                            YDbl = Val(tmpArray(Latitude.SelectedIndex))
                            ZDbl = Val(tmpArray(Magnetics.SelectedIndex))

                            If XDbl > MaxLongitude Then MaxLongitude = XDbl
                            If YDbl > MaxLatitude Then MaxLatitude = YDbl
                            If ZDbl > MaxMagnetics Then MaxMagnetics = ZDbl

                            If XDbl < MinLongitude Then MinLongitude = XDbl
                            If YDbl < MinLatitude Then MinLatitude = YDbl
                            If ZDbl < MinMagnetics Then MinMagnetics = ZDbl
                            ' Counts scanned lines so the second pass can size the progress bar.
                            NumberOfData += 1
                        End If
                    Catch ex As Exception

                    End Try
                Loop
                ' The contour step spreads the magnetic span over the palette, one color per step.
                ' Example: readings 100 to 880 with 78 colors give a step of 10.
                oSurface.Step = (MaxMagnetics - MinMagnetics) / Argbs.Length
                J = 0
                'initial value
                For CurrRow = 0 To Range - 1
                    For CurrCol = 0 To Range - 1
                        ' A zero count means the first reading landing here replaces the base
                        ' value outright in PointCal.
                        oldValue(CurrRow, CurrCol) = BaseValue
                        PointChanged(CurrRow, CurrCol) = 0
                    Next
                Next
                ''Process the total data in the
                Seek(File2GraphNUM, 1)
                ' The first data line is read past here; the loop averages each following line
                ' into the grid.
                CurrLine = FirstDataLine(File2GraphNUM, 0, 0)
                J = 0
                ProgressBar1.Maximum = NumberOfData
                ProgressBar1.Value = 0
                LabelProcess.Text = "Interpolatation..."
                LabelProcess.Refresh()

                Do While Not EOF(File2GraphNUM)
                    Try

                        DataLine = LineInput(File2GraphNUM)
                        If Not DataLine.StartsWith("/") And DataLine <> vbNullString Then
                            tmpArray = SplitLine(DataLine, gSEPARATOR)

                            ' Maps a coordinate onto a grid cell, with the result rounded by the
                            ' Integer conversion. Example: Range 200, min 0, max 10, x 2.5 gives
                            ' column 50. An index of Range, reached at or near the maximum, is
                            ' kept in the last cell, Range - 1.
                            CurrCol = Range * (Math.Abs(Val(tmpArray(Longitude.SelectedIndex)) - MinLongitude)) / (MaxLongitude - MinLongitude)
                            If CurrCol > Range - 1 Then CurrCol = Range - 1

                            CurrRow = Range * (Math.Abs(Val(tmpArray(Latitude.SelectedIndex)) - MinLatitude)) / (MaxLatitude - MinLatitude)
                            ' Rows come from latitude the same way, clamped to Range - 1.
                            If CurrRow > Range - 1 Then CurrRow = Range - 1
                            ' Readings are stored as offsets above MinMagnetics: with minimum 100,
                            ' a reading of 130 enters its cell as 30.
                            Point_Value = Val(tmpArray(Magnetics.SelectedIndex))


                            ''Point Value Calculation
                            PointCal(oldValue(CurrRow, CurrCol), Val((Point_Value)) - MinMagnetics, PointChanged(CurrRow, CurrCol), 1)
                            ' Spreads the cell's new value to neighbours within the
                            ' NumericUpDownSmooth radius, weighted by 1 / distance. With radius 1
                            ' a side neighbour takes weight 1 and a diagonal about 0.707.
                            ' Interval_X shifts the row and Interval_Y the column.
                            If CheckBoxSmooth.Checked Then
                                For Interval_X As Integer = -1 * (NumericUpDownSmooth.Value) To NumericUpDownSmooth.Value
                                    For Interval_Y As Integer = -1 * NumericUpDownSmooth.Value To NumericUpDownSmooth.Value
                                        If Not (Interval_X = 0 And Interval_Y = 0) Then
                                            ' Only targets strictly inside the grid, rows and
                                            ' columns 1 to Range - 2, are touched. A target with
                                            ' count 0 takes the centre value whole, since PointCal
                                            ' ignores the ratio on a first set, and its count
                                            ' rises so later readings average with it.
                                            If (CurrRow + Interval_X) > 0 And (CurrRow + Interval_X) < Range - 1 And (CurrCol + Interval_Y) > 0 And (CurrCol + Interval_Y) < Range - 1 Then
                                                PointCal(oldValue(CurrRow + Interval_X, CurrCol + Interval_Y), oldValue(CurrRow, CurrCol), PointChanged(CurrRow + Interval_X, CurrCol + Interval_Y), (1 / Math.Sqrt(Interval_X * Interval_X + Interval_Y * Interval_Y)))
                                            End If
                                        End If
                                    Next
                                Next
                            End If
                            J += 1

                            ' J counts only processed lines, matching NumberOfData.
                            ProgressBar1.Value = CInt(J)
                        End If

                    Catch ex As Exception

                    End Try

                Loop
                ' Fills interior cells that no reading or spread reached with the mean of their
                ' eight neighbours. The sweep goes row by row, so a cell filled earlier feeds the
                ' cells after it; border cells keep their values.
                If CheckBoxSmooth.Checked Then
                    LabelProcess.Text = "Smooth data..."
                    LabelProcess.Refresh()
                    ProgressBar1.Value = 0
                    ' The sweep visits (Range - 2) squared cells, fewer than this maximum, so the
                    ' bar is set to the maximum once it ends.
                    ProgressBar1.Maximum = (Range - 1) * (Range - 1)
                    J = 0
                    For CurrRow = 1 To Range - 2
                        For CurrCol = 1 To Range - 2
                            If PointChanged(CurrRow, CurrCol) = 0 Then
                                oldValue(CurrRow, CurrCol) = (oldValue(CurrRow - 1, CurrCol) + oldValue(CurrRow - 1, CurrCol - 1) _
                                                                + oldValue(CurrRow - 1, CurrCol + 1) + oldValue(CurrRow + 1, CurrCol) _
                                                                + oldValue(CurrRow + 1, CurrCol - 1) + oldValue(CurrRow + 1, CurrCol + 1) _
                                                                + oldValue(CurrRow, CurrCol - 1) + oldValue(CurrRow, CurrCol + 1)) / 8.0
                                PointChanged(CurrRow, CurrCol) += 1
                            End If
                            J += 1

                        Next
                        ProgressBar1.Value = CInt(J)
                    Next
                    ProgressBar1.Value = (Range - 1) * (Range - 1)
                End If
                J = 0
                ProgressBar1.Value = 0
                LabelProcess.Text = "Set label..."
                LabelProcess.Refresh()

                For CurrRow = 0 To Range - 1
                    For CurrCol = 0 To Range - 1
                        ' The series index is the grid row and the point index the column.
                        Chart1.Data(CurrRow, CurrCol) = oldValue(CurrRow, CurrCol)
                    Next
                Next


                ' Labels each X point with its longitude: the minimum plus I / Range of the span.
                ' Example: Range 10 and longitudes 100 to 200 give labels 100.00, 110.00, up to
                ' 190.00.
                I = 0
                Chart1.AxisX.LabelAngle = 90
                ProgressBar1.Maximum = Chart1.Data.Points
                While I < Chart1.Data.Points

                    Chart1.AxisX.Labels(I) = Format((MinLongitude + (MaxLongitude - MinLongitude) * I / Range), "#######.00").ToString

                    I += 1
                    J += 1
                    ProgressBar1.Value = CInt(J)
                End While
                Chart1.AxisX.Visible = True
                ProgressBar1.Value = Chart1.Data.Points
                ' Surface charts return to rotated 3D; contour stays flat.
                If "Contour" <> Trim(ComboBoxGalleryType.Text) Then
                    Chart1.View3D.Enabled = True
                    Chart1.View3D.Rotated = True
                End If
                LabelProcess.Text = "Please be patient and wait for graph updating..."
                LabelProcess.Refresh()

                Chart1.Refresh()
                Chart1.Cursor = Cursors.Default
                LabelProcess.Text = "Done"

            End If
        Catch ex As Exception
            MsgBox("Error when drawing graph." & vbCrLf & ex.Message)
        Finally
            ' Cursors are restored whether drawing finished, stopped at a validation message, or
            ' failed.
            Me.Cursor = Cursors.Default
            Chart1.Cursor = Cursors.Default
            LabelProcess.Refresh()
        End Try
    End Sub

    ''' <summary>
    ''' Inserts each field of the line at its own position in all three combos, so SelectedIndex
    ''' later picks the same field from SplitLine's result. A line of more than 1001 fields stops
    ''' the fill with a prompt to choose another delimiter. On Error Resume Next passes over errors
    ''' on a field.
    ''' </summary>
    Private Sub GetEntry(ByVal DataLine As String)
        Dim I As Integer
        Dim DataArray As Array
        DataArray = SplitLine(DataLine, gSEPARATOR)
        I = 0
        On Error Resume Next
        Do While I <= UBound(DataArray)
            '''''fill in field names in combo boxes
            Longitude.Items.Insert(I, DataArray(I))
            Latitude.Items.Insert(I, DataArray(I))
            Magnetics.Items.Insert(I, DataArray(I))

            I = I + 1
            If I > 1000 Then
                MsgBox("The line does not contain the current field delimiter." & vbCrLf & "Select the field delimiter from the file menu.")
                Exit Do
            End If

        Loop
    End Sub

    ''' <summary>
    ''' After the delimiter dialog closes, rewinds the file and rebuilds the three field lists from
    ''' the first data line, split by gSEPARATOR as it then stands. A read error closes the form.
    ''' </summary>
    Private Sub DelimiterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DelimiterToolStripMenuItem.Click
        On Error GoTo DataError
        frmDelimiter.ShowDialog()
        Seek(File2GraphNUM, 1)
        Longitude.Items.Clear()
        Latitude.Items.Clear()
        Magnetics.Items.Clear()
        BASEDataline = FirstDataLine(File2GraphNUM, 0, 0)
        GetEntry(BASEDataline)
        Exit Sub
DataError:
        MsgBox("Error when reading file")
        Me.Close()
    End Sub

    Private Sub CommCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Me.Close()
    End Sub
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub TextBox_Range_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_Range.TextChanged, TextBoxBaseValue.TextChanged

    End Sub

    ''' <summary>
    ''' Checks the resolution text whenever either box is validated; cancelling keeps focus in the
    ''' box. The limit is the chart area width less 65, so a 465-wide area allows at most 400.
    ''' Values above 200 that pass this limit need a Yes to go on.
    ''' </summary>
    Private Sub TextBox_Range_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles TextBox_Range.Validating, TextBoxBaseValue.Validating
        Dim Temp As Integer
        If Not IsNumeric(TextBox_Range.Text) Then
            MsgBox("Graph resolution should be numeric!")
            e.Cancel = True
            Exit Sub
        End If
        Temp = CInt(TextBox_Range.Text)
        If Temp > Chart1.ChartAreaRectangle.Width - 65 Then
            MsgBox("Graph resolution is greater than the width of picture area." & vbCrLf & "Please fill less than " & Chart1.ChartAreaRectangle.Width - 65 & ".", MsgBoxStyle.MsgBoxSetForeground, "Graph resolution check")
            e.Cancel = True
        ElseIf Temp > 200 Then
            If MsgBox("High graph resolution will lead to time-consuming processing." & vbCrLf & "Do you want to continue?", MsgBoxStyle.MsgBoxSetForeground Or MsgBoxStyle.YesNo, "Note") <> MsgBoxResult.Yes Then
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Lets the main form choose and open a file, then reruns the load from its dialog. The load
    ''' closes the form on a read error, hence the IsDisposed check before showing it.
    ''' </summary>
    Private Sub OpenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripMenuItem.Click

        frmLorriVioW.mnuOpen_Click(sender, e)
        Form1_Load(sender, e)
        If Me.IsDisposed Then Exit Sub
        Me.Show()
        Me.Focus()

    End Sub

    ''' <summary>
    ''' Reruns the load: the chart data are cleared, the file is reopened and the field lists are
    ''' filled again.
    ''' </summary>
    Private Sub ReloadToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReloadToolStripMenuItem.Click
        Form1_Load(sender, e)

    End Sub

    ''' <summary>
    ''' Runs for the color, opacity and smoothing controls alike and rebuilds the palette each time.
    ''' The interval is 255 minus the color value, held at least 1. A value of 235 gives 20, so 13
    ''' shades per ramp; 255 or more gives 1, so 256 per ramp and 1536 colors.
    ''' </summary>
    Private Sub NumericUpDownColor_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumericUpDownColor.ValueChanged, NumericUpDownColorOpaque.ValueChanged, NumericUpDownSmooth.ValueChanged
        iColorInterval = 255 - NumericUpDownColor.Value
        If iColorInterval < 1 Then iColorInterval = 1
        InitGalleryColor()
    End Sub
End Class
