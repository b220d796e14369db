' Google Earth KML and the polygon cut, driven through each form's own handlers.
Imports System.Reflection
Imports ChartFX.WinForms
Imports LorriVio

''' <summary>
''' Exercises the Google Earth KML export form and the polygon cut form through their own button,
''' grid and chart handlers rather than by calling their logic directly. Each test writes a small
''' comma-separated log, points the main form's open dialog at it, opens the form and picks columns
''' by index into the first data line's fields. It then drives clicks, grid edits and simulated
''' chart mouse events. Modal dialogs are answered inside Answer and ModalDriver scopes, which also
''' record how often a form appeared or which messages were shown. Checks read back the forms'
''' grids, chart data, style objects and the files they write.
''' </summary>
Public Class GoogleEarthPolyTests
    ''' <summary>
    ''' A Google Earth path that does not exist, so the KML form cannot launch it and asks for the
    ''' path through the preference dialog instead; the launch message checked later quotes it.
    ''' </summary>
    Private Const NoGE As String = "/nonexistent/googleearth"

    Private Shared Function Open(ParamArray lines As String()) As String
        ' The separator is a shared global and every log here is comma-separated, so it is set
        ' before any form parses the file.
        Functions1.gSEPARATOR = ","c
        Dim path = FileToolsTests.LogFile(lines)
        ' Forms opened afterwards take their input file from the main form's open dialog, which is
        ' how the log reaches them.
        LorriVio.My.MyProject.Forms.frmLorriVioW.CommonDialog1Open.FileName = path
        Return path
    End Function

    ' A left mouse event at the pixel of value (x, y) on the chart's own axes.
    Private Shared Sub Mouse(ByVal c As Chart, ByVal x As Double, ByVal y As Double, Optional ByVal ev As String = "OnMouseUp")
        ' PixelToValue at pixels 0 and 1 gives the axis value at the origin and the value per
        ' pixel, which assumes a linear axis.
        Dim x0 = c.AxisX.PixelToValue(0), y0 = c.AxisY.PixelToValue(0)
        ' Inverts that mapping, for example with an origin of -75.005 and 0.0001 per pixel, x =
        ' -75.003 lands on pixel 20; the step carries the sign, so an axis running either way
        ' works.
        Dim px = CInt((x - x0) / (c.AxisX.PixelToValue(1) - x0)), py = CInt((y - y0) / (c.AxisY.PixelToValue(1) - y0))
        ' OnMouseUp is protected on Control, so it is reached by reflection; the chart's mouse
        ' handling then runs as for a real left click at that pixel.
        GetType(Control).GetMethod(ev, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {New MouseEventArgs(MouseButtons.Left, 1, px, py, 0)})
    End Sub

    ''' <summary>
    ''' Two header lines starting with '/' and four data lines: Alt climbs 100 to 130, Mag1 runs 100
    ''' to 400, Pitch runs 0.5 to 2.0, and Mag3 jumps to 600 on the last line.
    ''' </summary>
    Private Shared ReadOnly KmlLog As String() = {"/ LorriVio test log", "/Time,Lat,Lon,Alt,Mag1,Mag2,Mag3,Pitch",
        "120000.0,45.0000,-75.0000,100,100,120,140,0.5", "120001.0,45.0010,-75.0010,110,200,220,240,1.0",
        "120002.0,45.0020,-75.0020,120,300,320,340,1.5", "120003.0,45.0030,-75.0030,130,400,420,600,2.0"}

    ' The KML form opened on the log (the missing Google Earth path answered) with the given columns picked.
    Private Shared Function Kml(ByVal ParamArray pick As Integer()) As FrmGoogleEarthKML
        Open(KmlLog)
        ' Set after Open, so showing the form fails to find Google Earth and opens the preference
        ' dialog, which the Answer scope cancels.
        DataFormat.GoogleEarthPathName = NoGE
        Dim f As New FrmGoogleEarthKML()
        Using p As New Answer(Of frmGoogleEarthPreference)(Sub(d) d.ButtonCancel.PerformClick())
            f.Show()
            Assert.Equal(1, p.Count)
        End Using
        ' Column combo entries are the fields of the first data line, so index 1 is Lat and index
        ' 2 is Lon.
        f.Latitude.SelectedIndex = 1
        f.Longitude.SelectedIndex = 2
        ' Picks map by position to Alt, Mag1, Mag2, Mag3 and IMU1, and a 0 leaves that channel
        ' unpicked, so Kml(3, 4, 0, 0, 7) picks Alt, Mag1 and Pitch as IMU1.
        Dim boxes = {f.ValueAlt, f.ValueMag1, f.ValueMag2, f.ValueMag3, f.ValueIMU1}
        For i = 0 To pick.Length - 1
            If pick(i) > 0 Then boxes(i).SelectedIndex = pick(i)
        Next
        Return f
    End Function

    <Fact>
    Public Sub KmlPickingColumnsSetsRangesMarkNamesAndAttachChoices()
        Dim f = Kml(3, 4, 0, 0, 7)
        ' The combos list the first data line's values rather than header names.
        Assert.Equal({"120000.0", "45.0000", "-75.0000", "100", "100", "120", "140", "0.5"}, f.ValueMag3.Items.Cast(Of String)())
        Assert.True(f.CheckBoxALT.Checked And f.CheckBoxMag1.Checked And f.CheckBoxIMU1.Checked And Not f.CheckBoxMag2.Checked)
        ' Mark names come from the header at the picked index, so 4 gives Mag1 and 7 gives Pitch.
        Assert.Equal("Mag1", f.ComboBoxMarkNameMag1.Text)
        Assert.Equal("Pitch", f.ComboBoxMarkNameIMU1.Text)
        Assert.Contains("Alt", f.ComboBoxMarkNameAlt.Items.Cast(Of String)())
        ' A picked channel's range is its column's minimum and maximum over the log: Mag1 runs 100
        ' to 400 and Pitch 0.5 to 2.0.
        Assert.Equal({400.0, 100.0, 0.5, 2.0}, {f.GoogleEarthKMLStyleMag1.Max, f.GoogleEarthKMLStyleMag1.Min, f.GoogleEarthKMLStyleIMU1.Min, f.GoogleEarthKMLStyleIMU1.Max})
        ' Ground and Altitude come first, then one entry per picked value channel, here MAG1 and
        ' IMU1.
        Assert.Equal({"Ground", "Altitude", "MAG1", "IMU1"}, f.ToolStripComboBoxAttachTo.Items.Cast(Of String)())
        f.ComboBoxAlt.SelectedIndex = 1
        Dim a = f.GoogleEarthKMLStyleAlt
        ' Once the second entry is chosen, Alt uses relativeToGround with range 0 to 130 and a map
        ' height equal to the top altitude, 130.
        Assert.Equal("relativeToGround 0 130 130", a.AltitudeMode & " " & a.Min & " " & a.Max & " " & a.MapHeight)
        f.Close()
    End Sub

    <Fact>
    Public Sub KmlStyleDialogShowsTheStyleAndKeepsOnlyWhatIsConfirmed()
        Dim f = Kml(3, 4)
        Dim shown As String = ""
        Using d As New Answer(Of frmGoogleEarthKMLStyle)(
            Sub(s)
                ' Records what the dialog opened with before any edit, to show it is filled from
                ' the stored style.
                shown = s.TextBoxMax.Text & " " & s.TextBoxMin.Text & " " & s.NumericUpDownHeight.Value & " " & s.ComboBoxAltMode.Text
                s.TextBoxMin.Text = "150"
                s.NumericUpDownHeight.Value = 2500
                s.ComboBoxStyle.SelectedIndex = 1
                s.ComboBoxAltMode.Text = "absolute"
                s.ColorStyle.ForeColor = Drawing.Color.FromArgb(255, 0, 128, 255)
                s.NumericUpDownWitdh.Value = 3
                s.NumericUpDownOpacity.Value = 80
                s.CheckBoxExtrude.Checked = True
                s.ButtonOK.PerformClick()
            End Sub)
            f.ButtonDetailMAG1.PerformClick()
        End Using
        ' Mag1 opens with its data range of 400 and 100, a map height of 500 and relativeToGround.
        Assert.Equal("400 100 500 relativeToGround", shown)
        Dim m = f.GoogleEarthKMLStyleMag1
        ' Every edit is kept on OK: the colour (0, 128, 255) is stored as hex 0080FF, and opacity
        ' 80 becomes CC, since 0.8 × 255 = 204 = 0xCC.
        Assert.Equal("400 150 2500 1 absolute 0080FF CC 3 True", String.Join(" ", m.Max, m.Min, m.MapHeight, m.StyleType, m.AltitudeMode, m.strColor, m.strOpacity, m.Width, m.Extrude))
        ' A mode typed into the Alt dialog and then cancelled must not reach the stored style.
        Using d As New Answer(Of frmGoogleEarthKMLStyle)(Sub(s)
                                                              s.ComboBoxAltMode.Text = "absolute"
                                                              s.ButtonCancel.PerformClick()
                                                          End Sub)
            f.ButtonDetailAlt.PerformClick()
            Assert.Equal(1, d.Count)
        End Using
        ' The cancelled edit leaves Alt at relativeToSeaFloor, its mode before the dialog.
        Assert.Equal("relativeToSeaFloor", f.GoogleEarthKMLStyleAlt.AltitudeMode)
        f.Close()
    End Sub

    <Fact>
    Public Sub KmlLoadToGraphFillsTheGridAndTheFourCharts()
        Dim f = Kml(3, 4, 5, 0, 7)
        f.ButtonLoadToGraph.PerformClick()
        Dim g = f.DataGridViewKML
        ' One grid row per data line; row 2 is the third line, its values kept as the log's text.
        Assert.Equal(4, g.Rows.Count)
        Assert.Equal({"45.0020", "-75.0020", "120", "300", "320", "1.5"}, {"Latitude", "Longitude", "Altitude", "Value1", "Value2", "IMU1"}.Select(Function(c) CStr(g.Rows(2).Cells(c).Value)))
        ' The GPS chart plots latitude as Y and longitude as X.
        Assert.Equal({45.002, -75.002}, {f.ChartGPS.Data.Y(0, 2), f.ChartGPS.Data.X(0, 2)})
        ' The magnetics chart carries Mag1 as series 0 and Mag2 as series 1.
        Assert.Equal({120.0, 300.0, 320.0, 1.5}, {f.ChartAlt.Data(0, 2), f.ChartMAG.Data(0, 2), f.ChartMAG.Data(1, 2), f.ChartIMU.Data(0, 2)})
        Assert.Equal(4, f.ChartIMU.Data.Points)
        f.Close()
    End Sub

    <Fact>
    Public Sub KmlPointsAreSelectedFromTheGridAndTheCharts()
        Dim f = Kml(3, 4)
        f.ButtonLoadToGraph.PerformClick()
        ' The grid is bound to this list of DataGridViewList rows named Point 1 onward; the grid
        ' tick, the chart clicks and the toolbar buttons all change their Selected flags.
        Dim l As ArrayList = f.DataGridViewKML.DataSource
        Dim sel = Function() String.Join(",", l.Cast(Of DataGridViewList)().Where(Function(x) x.Selected).Select(Function(x) x.Name))
        ' Ticking the Selected cell marks Point 2, and the GPS chart shows it with a triangle.
        f.DataGridViewKML.Rows(1).Cells("Selected").Value = True
        Assert.Equal("Point 2", sel())
        Assert.Equal(MarkerShape.Triangle, f.ChartGPS.Points(0, 1).MarkerShape)
        ' A click at the fourth data line's position selects Point 4.
        Mouse(f.ChartGPS, -75.003, 45.003)
        ' On the altitude chart X is the point index, so (2, 120) is the third line and selects
        ' Point 3.
        Mouse(f.ChartAlt, 2, 120)
        Assert.Equal("Point 2,Point 3,Point 4", sel())
        ' Clicking a selected point toggles it off, and its marker on the other charts goes back
        ' to none.
        Mouse(f.ChartGPS, -75.003, 45.003)
        Assert.Equal("Point 2,Point 3", sel())
        Assert.Equal(MarkerShape.None, f.ChartAlt.Points(0, 3).MarkerShape)
        f.ToolStripButtonSelectAll.PerformClick()
        Assert.Equal("Point 1,Point 2,Point 3,Point 4", sel())
        f.ToolStripButtonDeselectAll.PerformClick()
        Assert.Equal("", sel())
        f.Close()
    End Sub

    <Fact>
    Public Sub KmlFileHoldsStylesPathsEndsAndMarksOnTheChosenChannel()
        Dim f = Kml(3, 4, 5, 6)
        Dim dst = IO.Path.GetTempFileName() & ".kml"
        f.GoogleEarthKMLStyleMag3.StyleType = GoogleEarthKMLStyle.PolyStyle
        f.ButtonLoadToGraph.PerformClick()
        ' Row 2 is Point 3, the only mark to be written.
        f.DataGridViewKML.Rows(2).Cells("Selected").Value = True
        ' The save dialog is answered with dst, which becomes the KML file that each pass below
        ' rewrites.
        Using d As New ModalDriver(DialogResult.OK, dst)
            f.ButtonKmlFile.PerformClick()
        End Using
        For Each ch In {"MAG1", "MAG2", "MAG3"}
            ' Each pass attaches the marks to another channel; the launch then fails on the
            ' missing path, and the preference dialog is cancelled.
            f.ToolStripComboBoxAttachTo.SelectedItem = ch
            Using d As New ModalDriver(DialogResult.OK), p As New Answer(Of frmGoogleEarthPreference)(Sub(x) x.ButtonCancel.PerformClick())
                f.ButtonKML.PerformClick()
                Assert.Equal({"Google earth application can not be found in " & NoGE & ". Please assign its path."}, d.Shown)
                Assert.Equal(1, p.Count)
            End Using
            ' Carriage returns are stripped so the expected text can use LF alone.
            Dim k = IO.File.ReadAllText(dst).Replace(vbCr, "")
            Dim h = New Dictionary(Of String, String) From {{"MAG1", "200"}, {"MAG2", "220"}, {"MAG3", "240"}}(ch)
            Assert.Contains("<name>Point 3</name>", k)
            Assert.Contains("<coordinates>-75.002,45.002," & h & "</coordinates>", k)
            ' Styles, ends and paths do not depend on the attached channel, so they are checked on
            ' the first pass only.
            If ch <> "MAG1" Then Continue For
            ' Alt and Mag1 keep their default line styles with a 7F alpha, while Mag3's polygon
            ' style appears as its own element.
            Assert.Contains("<Style id=""Alt"">" & vbLf & "<LineStyle>" & vbLf & "<color>7FFFFFFF</color>" & vbLf & "<width>5</width>", k)
            Assert.Contains("<Style id=""Mag1"">" & vbLf & "<LineStyle>" & vbLf & "<color>7F0000FF</color>", k)
            Assert.Contains("<PolyStyle>" & vbLf & " <color>7FFF0000</color>", k)
            ' The start and end marks copy the first and last lines' coordinates as written, four
            ' decimals kept.
            Assert.Contains("<name>Start Point</name>", k)
            Assert.Contains("<coordinates>-75.0000,45.0000,100</coordinates>", k)
            Assert.Contains("<coordinates>-75.0030,45.0030,130</coordinates>", k)
            ' Path coordinates are reparsed numbers, so -75.0000 becomes -75, and heights get two
            ' decimals; the Alt path shows the logged 100 and 110.
            Assert.Contains("<styleUrl>#Alt</styleUrl>" & vbLf & "<LineString>" & vbLf & "<extrude>0</extrude>" & vbLf & "<gx:altitudeMode>relativeToSeaFloor</gx:altitudeMode>" & vbLf & "<coordinates>" & vbLf & "-75,45,100.00" & vbLf & "-75.001,45.001,110.00", k)
            Assert.Contains("<styleUrl>#Mag2</styleUrl>", k)
            ' The last point, where a channel reaches its maximum, sits at the default map height
            ' of 500.
            Assert.Contains("-75.003,45.003,500.00" & vbLf & vbLf & "</coordinates>", k)
        Next
        ' A row with a non-numeric field is passed over, and the path goes on to the end line.
        Dim bad = FileToolsTests.LogFile(KmlLog.Take(3).Concat({"120000.5,45.0005,x,105,0,0,0,0"}).Concat(KmlLog.Skip(3)).ToArray())
        ' The arguments are the file, then the Lon, Lat and value columns, then 130, 100 and
        ' height 30, so 110 gives (110 − 100) / 30 × 30 = 10.00.
        Assert.Equal("-75,45,0.00|-75.001,45.001,10.00|-75.002,45.002,20.00|-75.003,45.003,30.00", f.GetCoordinateValue(bad, 2, 1, 3, 130, 100, 30).Trim().Replace(vbCrLf, "|"))
        f.Close()
    End Sub

    ''' <summary>
    ''' Six locked lines around a small square: three run east along latitude 45.0020, and three
    ''' share longitude -75.0018 at 45.0022, 45.0040 and 45.0000.
    ''' </summary>
    Private Shared ReadOnly PolyLog As String() = {"/ LorriVio airborne log", "/Time,Lat,Lon,Mag,Lock",
        "120000.0,45.0020,-75.0040,48000,1", "120001.0,45.0020,-75.0020,48010,1", "120002.0,45.0020,-75.0000,48020,1",
        "120003.0,45.0022,-75.0018,48030,1", "120004.0,45.0040,-75.0018,48040,1", "120005.0,45.0000,-75.0018,48050,1"}

    ' The cut form opened on the log with Lat, Lon and the data column picked.
    Private Shared Function Poly(ByVal ParamArray lines As String()) As FrmPolyCover
        Open(lines)
        Dim f As New FrmPolyCover()
        f.Show()
        f.Latitude.SelectedIndex = 1
        f.Longitude.SelectedIndex = 2
        f.ValueData1.SelectedIndex = 3
        Return f
    End Function

    Private Shared Function Kept(ByVal f As FrmPolyCover) As IEnumerable(Of String)
        ' WholeString is the kept line's full text, so results compare directly with the log
        ' lines.
        Return DirectCast(f.DataGridViewFilter.DataSource, ArrayList).Cast(Of DataGridViewPolyFilterList)().Select(Function(x) x.WholeString)
    End Function

    ' Lat/Lon of every polygon grid row and of its point on the chart's polygon series, to 1e-4 degrees.
    Private Shared Function Vertices(ByVal f As FrmPolyCover) As String
        Dim g = f.DataGridViewPolyPoint, t = ""
        ' Stops one short of the last grid row, which is not counted as a vertex.
        For r = 0 To g.Rows.Count - 2
            t &= String.Format("({0:0.0000} {1:0.0000}|{2:0.0000} {3:0.0000})", CDbl(g.Rows(r).Cells("Latitude").Value), CDbl(g.Rows(r).Cells("Longitude").Value), f.ChartGPS.Data.Y(1, r), f.ChartGPS.Data.X(1, r))
        Next
        ' A '+' would mean the polygon series holds a value just past the last vertex; the checks
        ' expect NaN there.
        Return t & If(Double.IsNaN(f.ChartGPS.Data.Y(1, g.Rows.Count - 1)), "", "+")
    End Function

    <Fact>
    Public Sub PolyLoadDropsUnlockedLinesAndTheRelockLinesAfterThem()
        Dim f = Poly("/Time,Lat,Lon,Mag,Lock", "1,45.1,-75.1,1,1", "2,45.2,-75.2,2,1", "3,45.3,-75.3,3,0", "4,45.4,-75.4,4,0",
                     "5,45.5,-75.5,5,1", "6,45.6,-75.6,6,1", "7,45.7,-75.7,7,1", "8,45.8,-75.8,8,1")
        f.SignalLock1.SelectedIndex = 4
        f.numericUpDn_RemoveLinesAfterLock.Value = 2
        Using d As New ModalDriver(DialogResult.OK)
            f.ButtonLoadToGraph.PerformClick()
            Assert.Equal({"1 Unlocked blocks detected" & vbCrLf & "2 unlocked lines and" & vbCrLf & "2  locked lines removed due to previous unlocks"}, d.Shown)
        End Using
        Assert.Equal({"1,45.1,-75.1,1,1", "2,45.2,-75.2,2,1", "7,45.7,-75.7,7,1", "8,45.8,-75.8,8,1"}, Kept(f))
        Assert.Equal({45.7, 4}, {f.ChartGPS.Data.Y(0, 2), f.DataGridViewFilter.Rows(3).Cells("Index").Value})
        f.Close()
    End Sub

    <Fact>
    Public Sub PolyLockRulesAnyZeroDropsOtherValuesEndABlockAndATrailingBlockIsNotCounted()
        Dim f = Poly("/T,Lat,Lon,Mag,L1,L2", "1,45,-75,1,1,1", "2,45,-75,2,1,0", "3,45,-75,3,x,1", "4,45,-75,4,1,1",
                     "5,45,-75,5,0,x", "6,45,-75,6,x,x", "7,45,-75,7,0,1", "8,45,-75,8,1,1")
        f.SignalLock1.SelectedIndex = 4
        f.SignalLock2.SelectedIndex = 5
        f.numericUpDn_RemoveLinesAfterLock.Value = 1
        Using d As New ModalDriver(DialogResult.OK)
            f.ButtonLoadToGraph.PerformClick()
            Assert.Equal({"2 Unlocked blocks detected" & vbCrLf & "3 unlocked lines and" & vbCrLf & "2  locked lines removed due to previous unlocks"}, d.Shown)
        End Using
        Assert.Equal({"1,45,-75,1,1,1", "4,45,-75,4,1,1", "6,45,-75,6,x,x"}, Kept(f))
        f.Close()
    End Sub

    <Fact>
    Public Sub PolyVerticesArePickedInsertedDeletedEditedAndCleared()
        Dim f = Poly(PolyLog)
        f.ButtonLoadToGraph.PerformClick()
        ' In pick mode each GPS chart click appends a polygon vertex at the clicked position.
        f.ToolStripButtonPick.PerformClick()
        Mouse(f.ChartGPS, -75.003, 45.001)
        Mouse(f.ChartGPS, -75.001, 45.001)
        Mouse(f.ChartGPS, -75.0018, 45.004)
        Dim g = f.DataGridViewPolyPoint
        ' With row 1 current, Insert puts the next click's vertex before it instead of at the end.
        g.CurrentCell = g.Rows(1).Cells(0)
        f.ToolStripButtonInsert.PerformClick()
        Mouse(f.ChartGPS, -75.003, 45.003)
        ' Each vertex reads the same from the grid and from chart series 1.
        Assert.Equal("(45.0010 -75.0030|45.0010 -75.0030)(45.0030 -75.0030|45.0030 -75.0030)(45.0010 -75.0010|45.0010 -75.0010)(45.0040 -75.0018|45.0040 -75.0018)", Vertices(f))
        g.CurrentCell = g.Rows(2).Cells(0)
        f.ToolStripButtonDelete.PerformClick()
        ' Editing a cell through its editing control moves the vertex on the chart too.
        g.CurrentCell = g.Rows(0).Cells("Latitude")
        g.BeginEdit(True)
        g.EditingControl.Text = "45.0005"
        g.EndEdit()
        Assert.Equal("(45.0005 -75.0030|45.0005 -75.0030)(45.0030 -75.0030|45.0030 -75.0030)(45.0040 -75.0018|45.0040 -75.0018)", Vertices(f))
        ' Clear empties both the grid and the polygon series.
        f.ToolStripLabelClear.PerformClick()
        Assert.Equal("", Vertices(f))
        f.Close()
    End Sub

    <Fact>
    Public Sub PolyCutKeepsTheInsidePointsAndSavesThemUnderTheHeader()
        Dim f = Poly(PolyLog)
        Dim dst = IO.Path.GetTempFileName() & ".txt"
        f.ButtonLoadToGraph.PerformClick()
        f.ToolStripButtonPick.PerformClick()
        ' The four clicks outline latitudes 45.001 to 45.003 and longitudes -75.003 to -75.001.
        Mouse(f.ChartGPS, -75.003, 45.001)
        Mouse(f.ChartGPS, -75.001, 45.001)
        Mouse(f.ChartGPS, -75.001, 45.003)
        Mouse(f.ChartGPS, -75.003, 45.003)
        ' Only (45.002, -75.002) and (45.0022, -75.0018) fall inside, and the GPS chart is redrawn
        ' with just those.
        f.ButtonApplyToGraph.PerformClick()
        Assert.Equal({PolyLog(3), PolyLog(5)}, Kept(f))
        Assert.Equal({45.002, 45.0022}, {f.ChartGPS.Data.Y(0, 0), f.ChartGPS.Data.Y(0, 1)})
        ' The save writes the header lines and then the kept lines, as the final check shows.
        f.TextBoxFilterFile.Text = dst
        f.ButtonSaveToFile.PerformClick()
        ' With every point inside, the cut keeps them all and the grid stays in use.
        f.ButtonApplyToGraph.PerformClick()
        f.DataGridViewFilter.Rows(0).Cells("Selected").Value = True
        ' Removing the ticked first row leaves PolyLog(5); the file saved earlier keeps both
        ' lines.
        f.ToolStripButtonRemoveSelect.PerformClick()
        Assert.Equal({PolyLog(5)}, Kept(f))
        f.Close()
        ' Splits on LF and trims CR so either line ending passes.
        Assert.Equal({PolyLog(0), PolyLog(1), PolyLog(3), PolyLog(5)}, IO.File.ReadAllText(dst).TrimEnd().Split(Chr(10)).Select(Function(l) l.TrimEnd(Chr(13))))
    End Sub

    <Fact>
    Public Sub PolyRemovesThePointsSelectedOnTheChartAndTheGrid()
        Dim f = Poly(PolyLog)
        f.ButtonLoadToGraph.PerformClick()
        ' Clicks on the first data line's point, and row 4 is the fifth data line.
        Mouse(f.ChartGPS, -75.004, 45.002)
        f.DataGridViewFilter.Rows(4).Cells("Selected").Value = True
        f.ToolStripButtonRemoveSelect.PerformClick()
        Assert.Equal({PolyLog(3), PolyLog(4), PolyLog(5), PolyLog(7)}, Kept(f))
        ' Four points stay charted, the third being the fourth data line at 45.0022.
        Assert.Equal({4.0, 45.0022}, {f.ChartGPS.Data.Points, f.ChartGPS.Data.Y(0, 2)})
        f.Close()
    End Sub

    <Fact>
    Public Sub PolyInsideTestCountsSouthAndEastEdgesInsideAndNorthWestOutside()
        Dim f As New FrmPolyCover()
        ' A 10 by 10 square, tested at its centre, at an outside point, at the four edge midpoints
        ' and at two corners.
        Dim sq As New ArrayList From {New DataGridViewPolyLine(0, 0), New DataGridViewPolyLine(10, 0), New DataGridViewPolyLine(10, 10), New DataGridViewPolyLine(0, 10)}
        Dim pts = {{5, 5}, {15, 5}, {0, 5}, {10, 5}, {5, 0}, {5, 10}, {0, 0}, {10, 0}}
        Dim got = Enumerable.Range(0, 8).Select(Function(i) f.CheckPointInPoly(pts(i, 0), pts(i, 1), sq))
        ' Edge points count inside where the first coordinate is 10 or the second is 0, and
        ' outside where the first is 0 or the second is 10; corners follow, so (10, 0) is in and
        ' (0, 0) is out.
        Assert.Equal({True, False, False, True, True, False, False, True}, got)
        ' Two vertices enclose no area, so even (1, 1), lying on their segment, is outside.
        Assert.False(f.CheckPointInPoly(1, 1, New ArrayList From {New DataGridViewPolyLine(0, 0), New DataGridViewPolyLine(10, 10)}))
        f.Dispose()
    End Sub
End Class
