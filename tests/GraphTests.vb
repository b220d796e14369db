' Graphs: the live strip charts fed line by line as the main window feeds them, and the file graphs
' (contour, gradient, stack, profiler grid) drawn from a small log through each form's own handlers.
Imports System.Reflection
Imports ChartFX.WinForms
Imports LorriVio

''' <summary>
''' Drives the live graph forms and the file graph forms. The live forms are fed by setting a
''' received line and a redraw flag, then pumping messages until each form's own timer has plotted
''' it. The file forms read a small log chosen through the main form's open dialog and are driven
''' through their buttons, with dialogs answered by ModalDriver. Results are read back from ChartFX
''' data arrays, form text fields and, where needed, private fields by reflection.
''' </summary>
Public Class GraphTests
    ''' <summary>
    ''' The main form's default instance: its open dialog supplies the file graphs' input, and its
    ''' strMarkInsert receives live marks.
    ''' </summary>
    Private Shared ReadOnly Property Main As frmLorriVioW
        Get
            Return LorriVio.My.MyProject.Forms.frmLorriVioW
        End Get
    End Property

    ' What frmLorriVioW.HandleSerialData does with a received line, then the form's own timer runs.
    Private Shared Sub Receive(ByVal f As Object, ByVal line As String)
        ' Late-bound, so any live form that has GraphData and updatePic can be passed.
        f.GraphData = line
        f.updatePic = True
        Dim t = Date.Now
        ' Waits for the timer to clear updatePic after plotting; DoEvents lets the timer fire, and
        ' the 5 second limit stops a stalled form from hanging the run.
        While f.updatePic AndAlso (Date.Now - t).TotalSeconds < 5
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
    End Sub

    Private Shared Function Priv(ByVal o As Object, ByVal name As String) As FieldInfo
        ' GetField gives Nothing for an unknown name, so a wrong name shows up as a null reference
        ' at the caller.
        Return o.GetType().GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance)
    End Function

    <Fact>
    Public Sub RealTimeGraphPlotsTheConfiguredColumnsAndInsertsMarks()
        Functions1.gSEPARATOR = ","c
        Dim f As New frmRealTime()
        f.Show()
        Assert.True(f.RealTimeGraphing)
        ' A short interval lets each Receive return quickly.
        f.PicTimer1.Interval = 20
        ' Positions are 1-based field numbers: series 0 to 3 read fields 3, 4, 2 and 1, so the
        ' time in field 1 lands in series 3.
        f.Mag1Position.Value = 3 : f.Mag2Position.Value = 4 : f.Mag3Position.Value = 2 : f.Mag4Position.Value = 1
        Receive(f, "120000.0,48250.31,48260.5,7")
        f.Mag2Position.Value = 0
        Receive(f, "120001.0,48251.42,48262.75,9")
        Dim p = f.picGraph
        Assert.Equal({48260.5, 7, 48250.31, 120000.0}, {p.Data(0, 0), p.Data(1, 0), p.Data(2, 0), p.Data(3, 0)})
        ' Position 0 turns a reading off: it keeps its last value.
        Assert.Equal({48262.75, 7, 48251.42, 120001.0}, {p.Data(0, 1), p.Data(1, 1), p.Data(2, 1), p.Data(3, 1)})
        ' counter3 has advanced once per received line.
        Assert.Equal(2, f.counter3)
        f.TextBoxMarkInsertRealTime.Text = "line 7"
        f.ButtonMarkInsertRealTime.PerformClick()
        ' The typed mark reaches the main form with a // prefix; it is reset so later runs do not
        ' see it.
        Assert.Equal("//line 7", Main.strMarkInsert)
        Main.strMarkInsert = ""
        f.Close()
        Assert.False(f.RealTimeGraphing)
    End Sub

    <Fact>
    Public Sub RealTimeScaleBoxesTakeAutoOrANumber()
        Dim f As New frmRealTime()
        f.Show()
        ' A number turns autoscale off and becomes that axis limit; AUTO turns it back on.
        f.TextBox1.Text = "48200"
        f.TextBox2.Text = "48300"
        Assert.False(f.picGraph.AxisY.AutoScale)
        Assert.Equal(48200.0, f.picGraph.AxisY.Min)
        Assert.Equal(48300.0, f.picGraph.AxisY.Max)
        f.TextBox2.Text = "AUTO"
        Assert.True(f.picGraph.AxisY.AutoScale)
        f.Close()
    End Sub

    <Fact>
    Public Sub ImuGraphPlotsYawPitchRollColumns()
        Functions1.gSEPARATOR = ","c
        Dim f As New FrmImu3D()
        f.Show()
        f.PicTimer1.Interval = 20
        ' Yaw, pitch and roll read fields 2, 3 and 4; setting pitch to 0 below freezes it at
        ' -3.25.
        f.YawPosition.Value = 2 : f.PitchPosition.Value = 3 : f.RollPosition.Value = 4
        Receive(f, "120000.0,12.5,-3.25,-7.125")
        f.PitchPosition.Value = 0
        Receive(f, "120001.0,13.5,-4.5,-8")
        Dim p = f.picGraph
        Assert.Equal({12.5, -3.25, -7.125}, {p.Data(0, 0), p.Data(1, 0), p.Data(2, 0)})
        Assert.Equal({13.5, -3.25, -8.0}, {p.Data(0, 1), p.Data(1, 1), p.Data(2, 1)})
        f.TextBox1.Text = "-90"
        Assert.Equal(-90.0, p.AxisY.Min)
        ' Lower-case auto works as well.
        f.TextBox1.Text = "auto"
        Assert.True(p.AxisY.AutoScale)
        f.Close()
        Assert.False(f.RealTimeGraphing)
    End Sub

    <Fact>
    Public Sub DiffGraphPlotsColumnAMinusBAndSkipsShortLines()
        Functions1.gSEPARATOR = ","c
        Dim f As New frmDiffRealTime()
        f.Show()
        Assert.True(f.RealTimeDiffGraphing)
        f.PicTimer1.Interval = 20
        ' The plotted value is field 3 minus field 2: 48260.56 − 48250.31 = 10.25.
        f.MagAPosition.Value = 3 : f.MagBPosition.Value = 2
        Receive(f, "120000.0,48250.31,48260.56")
        ' This line lacks field 3 and is skipped: the readout keeps 10.2500 and no point is added.
        Receive(f, "120001.0,48251.00")
        Assert.Equal("10.2500", f.mmDiff.Text)
        Receive(f, "120002.0,48252.00,48250.5")
        ' The third line gives 48250.5 − 48252.00 = -1.5 as the second point, leaving the third
        ' empty.
        Assert.Equal(10.25, f.picGraph.Data(0, 0), 6)
        Assert.Equal(-1.5, f.picGraph.Data(0, 1), 6)
        Assert.True(Double.IsNaN(f.picGraph.Data(0, 2)))
        f.Close()
        Assert.False(f.RealTimeDiffGraphing)
    End Sub

    <Fact>
    Public Sub AirborneGradientIsAppendedToASavedCopy()
        Functions1.gSEPARATOR = ","c
        ' The comment line inside the data must be copied through unchanged.
        Dim src = FileToolsTests.LogFile("/GSM-19 gradiometer", "120000.0,48250.31,48248.31", "120001.0,48251.42,48250.42",
                                         "120002.0,48252.53,48251.03", "/ mark", "120003.0,48253.00,48254.00")
        Dim dst = IO.Path.GetTempFileName() & ".txt"
        Main.CommonDialog1Open.FileName = src
        Dim f As New frmAirborneGradCal()
        f.Show()
        f.ComboMagA.SelectedIndex = 1
        f.ComboMagB.SelectedIndex = 2
        ' Each gradient is (field 2 − field 3) / separation: (48250.31 − 48248.31) / 2 = 1.0000,
        ' and the last line gives -0.5000.
        f.TextSeparation.Text = "2"
        Using d As New ModalDriver(DialogResult.OK, dst)
            f.CommSave.PerformClick()
            Assert.Contains("4  gradients written", d.Shown)
        End Using
        f.Close()
        Assert.Equal({"/GSM-19 gradiometer", "120000.0,48250.31,48248.31,1.0000", "120001.0,48251.42,48250.42,0.5000",
                      "120002.0,48252.53,48251.03,0.7500", "/ mark", "120003.0,48253.00,48254.00,-0.5000"}, IO.File.ReadAllLines(dst))
    End Sub

    <Fact>
    Public Sub StackDrawsEachCheckedColumnInItsOwnBand()
        Functions1.gSEPARATOR = ","c
        Main.CommonDialog1Open.FileName = FileToolsTests.LogFile("/ stack", "120000.0,48250.0,10", "120001.0,48260.0,30", "120002.0,48255.0,20")
        Dim f As New frmStack()
        f.Show()
        ' Each entry pairs the field number with that field's first-line value.
        Assert.Equal("2:  48250.0", f.ListColumns.Items(1))
        f.ListColumns.SetItemChecked(1, True)
        f.ListColumns.SetItemChecked(2, True)
        f.CommPlot.PerformClick()
        Dim d = f.Chart1.Data
        ' Each column is scaled to 0–0.9 over its own range and offset by its series index: 48255
        ' sits halfway at 0.45, and column 3's 20 gives 1 + 0.45.
        Assert.Equal({0, 0.9, 0.45, 1, 1.9, 1.45}, {d(0, 0), d(0, 1), d(0, 2), d(1, 0), d(1, 1), d(1, 2)})
        ' The series label gives the field number and the column's range.
        Assert.Equal("2: 48250 to 48260", f.Chart1.Series(0).Text)
        f.Close()
    End Sub

    ' A contour form loaded with the log (time, lon, lat, mag) and gridded at the given resolution.
    Private Shared Function Contour(ByVal range As String, ByVal smooth As Decimal, ByVal ParamArray lines As String()) As frmMagGraph
        Functions1.gSEPARATOR = ","c
        Main.CommonDialog1Open.FileName = FileToolsTests.LogFile(lines)
        Dim f As New frmMagGraph()
        f.Show()
        f.Longitude.SelectedIndex = 1
        f.Latitude.SelectedIndex = 2
        f.Magnetics.SelectedIndex = 3
        ' The range text sets the grid size: "4" gives the four by four grid checked below.
        f.TextBox_Range.Text = range
        f.CheckBoxSmooth.Checked = smooth > 0
        If smooth > 0 Then f.NumericUpDownSmooth.Value = smooth
        Using d As New ModalDriver(DialogResult.OK)
            f.CommOK.PerformClick()
        End Using
        Return f
    End Function

    <Fact>
    Public Sub ContourBinsTheLogIntoGridCellsAsRunningMeans()
        ' The first data line is given twice, so it counts once whether or not it is binned.
        Dim f = Contour("4", 0, "/ contour", "1,0,0,100", "2,0,0,100", "3,1,0,110", "4,1,0,130", "5,2,3,150", "6,4,4,180")
        Dim c = f.Chart1
        Assert.Equal(4, c.Data.Series)
        Assert.Equal(4, c.Data.Points)
        ' Stored minus the smallest reading; cells no reading reaches keep the base value (0), and a reading at
        ' the maximum falls in the last cell.
        Assert.Equal({0.0, 20, 50, 0, 80}, {c.Data(0, 0), c.Data(0, 1), c.Data(3, 2), c.Data(1, 1), c.Data(3, 3)})
        ' Labels step by one cell, since four cells span 0 to 4.
        Assert.Equal("1.00", c.AxisX.Labels(1))
        Assert.Equal(Gallery.Contour, c.Gallery)
        Dim s = CType(c.GalleryAttributes, Galleries.Surface)
        Assert.Equal(78, s.Colors.Length)
        ' The step spreads the stored span of 80 over the 78 colours.
        Assert.Equal(80 / 78, s.Step, 9)
        ' Closes the VB file number the form read the log through.
        FileClose(f.File2GraphNUM)
        f.Close()
    End Sub

    <Fact>
    Public Sub ContourSmoothingSpreadsEachCellOverTheRadiusByInverseDistance()
        Dim log = {"/ smooth", "1,0,0,100", "2,0,0,100", "3,3,3,140", "4,7,7,100"}
        Dim f = Contour("7", 1, log)
        ' With smoothing 1, (2, 2) and (4, 4) hold 40, the stored 140 − 100, while (1, 1) stays 0.
        Assert.Equal({0.0, 40, 40}, {f.Chart1.Data(1, 1), f.Chart1.Data(2, 2), f.Chart1.Data(4, 4)})
        FileClose(f.File2GraphNUM)
        f.Close()
        f = Contour("7", 2, log)
        ' (1,1) got 0 from (0,0) first, then 40 at distance sqrt(8): (0 + 40 / sqrt(8)) / 2.
        Assert.Equal(7.0710678, f.Chart1.Data(1, 1), 6)
        ' By the same rule, (2, 2) averages 0 from (0, 0) with 40 at distance sqrt(2): (0 + 40 /
        ' sqrt(2)) / 2.
        Assert.Equal(14.1421356, f.Chart1.Data(2, 2), 6)
        Assert.Equal(40.0, f.Chart1.Data(3, 5))
        FileClose(f.File2GraphNUM)
        f.Close()
    End Sub

    ' frmPlot is never shown (its Oscilloscope1 is ActiveX); the grid is driven and its state read by reflection.
    <Fact>
    Public Sub ProfilerGridSamplesAColumnAndGivesTheSpanStDev()
        Functions1.gSEPARATOR = ","c
        Functions1.gblAUTOSCALE = False
        Dim f As New frmPlot()
        f.File2PlotNAME = FileToolsTests.LogFile("/ plot", "120000.0,48250.0,1.0", "120001.0,48252.0,2.0", "120002.0,48254.0,3.0",
                                                 "120003.0,48256.0,4.0", "120004.0,48258.0,5.0")
        Assert.True(f.GetGridData())
        ' mText is the grid's private cell store keyed by (column, row); row 1 holds the first
        ' data line, and column 4 is empty because the log has three fields.
        Dim cells = CType(Priv(f.MSFlexGrid1, "mText").GetValue(f.MSFlexGrid1), Dictionary(Of Drawing.Point, String))
        Assert.Equal({"120000.0", "48250.0", "1.0", ""}, {1, 2, 3, 4}.Select(Function(c) cells(New Drawing.Point(c, 1))))
        ' As InitializeForm sets them up (it can't run here: it draws on the plot first).
        f.MSFlexGrid1.Cols = 51
        Assert.ThrowsAny(Of Exception)(Sub() f.Slider1.Value = 10)
        ' Left click on grid column 2; the handler stops at the first use of the ActiveX plot.
        Dim up = GetType(Control).GetMethod("OnMouseUp", BindingFlags.NonPublic Or BindingFlags.Instance)
        ' 64 * 2 + 10 puts the click 10 pixels into the third 64-pixel span, grid column 2.
        Assert.ThrowsAny(Of Exception)(Sub() up.Invoke(f.MSFlexGrid1, {New MouseEventArgs(MouseButtons.Left, 1, 64 * 2 + 10, 2, 0)}))
        ' Sampled from the line after the first data line through the last.
        Assert.Equal({48252.0, 48254.0, 48256.0, 48258.0}, CType(Priv(f, "ScopeArray").GetValue(f), Object()).Cast(Of Double)())
        ' The limits come from the sampled values only, so the first line's 48250 is excluded.
        Assert.Equal(48258.0, f.Y_ArrayMax)
        Assert.Equal(48252.0, f.Y_ArrayMin)
        ' The ends are given in reverse order; any three consecutive samples deviate 2, 0 and 2
        ' from their mean, so the population deviation is sqrt(8 / 3) = 1.632993.
        Priv(f, "ZoomStartPoint").SetValue(f, 3.0)
        Priv(f, "ZoomEndPoint").SetValue(f, 1.0)
        f.GetStDev()
        Assert.Equal("StDev = 1.632993", f.lblStDev.Text)
        ' Closes the VB file number that GetGridData read through.
        FileClose(f.File2PlotNUM)
        f.Dispose()
    End Sub
End Class
