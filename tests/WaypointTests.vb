' Waypoints: GridUI planning, RealTimeNavi navigation, through the forms' own handlers and menus.
Imports System.Reflection
Imports GMap.NET
Imports LorriVio
Imports LorriVio.SimpleGrid

Public Class WaypointTests
    ''' <summary>
    ''' Saved files use a culture-independent decimal point, so expected text is built with the
    ''' invariant culture.
    ''' </summary>
    Private Shared ReadOnly Inv As Globalization.CultureInfo = Globalization.CultureInfo.InvariantCulture

    Private Shared Function Main() As frmLorriVioW
        ' The main window's default instance, shared with the other test classes.
        Return LorriVio.My.MyProject.Forms.frmLorriVioW
    End Function

    ' A private control or field of a form.
    Private Shared Function P(ByVal o As Object, ByVal name As String) As Object
        ' Looks for a property first, then a field, public or not; if neither exists, GetField
        ' returns Nothing and the call throws.
        Dim f = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public
        Dim pr = o.GetType().GetProperty(name, f)
        Return If(pr IsNot Nothing, pr.GetValue(o), o.GetType().GetField(name, f).GetValue(o))
    End Function

    ' Mouse on the map: kind is Down, Move or Up.
    Private Shared Sub Mouse(ByVal map As Control, ByVal kind As String, ByVal b As MouseButtons, ByVal x As Integer, ByVal y As Integer)
        ' Calls the control's protected OnMouseDown, OnMouseMove or OnMouseUp directly, with one
        ' click and no wheel delta, so the map's handlers run without a real mouse.
        map.GetType().GetMethod("OnMouse" & kind, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(map, {New MouseEventArgs(b, 1, x, y, 0)})
    End Sub

    Private Shared Sub Click(ByVal map As Control, ByVal x As Integer, ByVal y As Integer)
        Mouse(map, "Down", MouseButtons.Left, x, y)
        Mouse(map, "Up", MouseButtons.Left, x, y)
    End Sub

    Private Shared Function WpFile(ByVal opt As String, ParamArray rows As String()) As String
        ' A waypoint file is the GEM WP 001 header, an Option line, and then the rows as given.
        Return FileToolsTests.LogFile({"GEM WP 001", "Option=" & opt}.Concat(rows).ToArray())
    End Function

    Private Shared Function Plan() As GridUI
        Main().WayPointsPlanToolStripMenuItem.PerformClick()
        Dim g = Main().frmWayPointsPlan
        ' A fixed zoom keeps the pixel-to-lat/lng conversions the same between clicking and
        ' checking.
        g.map.Zoom = 16
        Return g
    End Function

    Private Shared Sub Done(ByVal f As Form)
        ' Closing may ask whether to save; No discards.
        Using d As New ModalDriver(DialogResult.No)
            f.Close()
        End Using
    End Sub

    Private Shared Function Cell(ByVal g As DataGridView, ByVal col As String, ByVal row As Integer) As String
        Return CStr(g.Rows(row).Cells(col).Value)
    End Function

    <Fact>
    Public Sub GemWpFileIsReadAndWrittenBack()
        ' Tab-separated columns: number, tag, passed flag, latitude, longitude and altitude.
        Dim rows = {"1" & vbTab & "A" & vbTab & "False" & vbTab & "43.856000" & vbTab & "-79.354000" & vbTab & "40.000000",
                    "2" & vbTab & "" & vbTab & "True" & vbTab & "43.857250" & vbTab & "-79.352500" & vbTab & "42.500000"}
        ' The first Option field is the waypoint radius the toolbar shows.
        Dim src = WpFile("7.5,40,1,0", rows)
        Dim dst = IO.Path.GetTempFileName() & ".txt"
        Dim g = Plan()
        Using d As New ModalDriver(DialogResult.OK, src)
            g.ToolStripButtonLoad.PerformClick()
        End Using
        Assert.Equal(2, g.Commands.Rows.Count)
        Assert.Equal("7.5", g.ToolStripTextBoxWPRadius.Text)
        Using d As New ModalDriver(DialogResult.OK, dst)
            g.ToolStripButtonSave.PerformClick()
            Assert.Contains(d.Shown, Function(s) s IsNot Nothing AndAlso s.StartsWith("Saved way points"))
        End Using
        Done(g)
        ' Saving what was loaded must give the same file, line for line.
        Assert.Equal(IO.File.ReadAllLines(src), IO.File.ReadAllLines(dst))
    End Sub

    <Fact>
    Public Sub MapClicksAddDragInsertAndDeleteWaypoints()
        Dim g = Plan()
        Dim m = g.map
        ' Each left click on an empty part of the map adds one waypoint at that point.
        Click(m, 300, 200)
        Click(m, 400, 200)
        Click(m, 500, 300)
        Assert.Equal(3, g.Commands.Rows.Count)
        ' The last waypoint can't move down, and stays.
        g.Commands.CurrentCell = g.Commands.Rows(2).Cells(0)
        Using d As New ModalDriver(DialogResult.OK)
            g.ToolStripButtonMoveDown.PerformClick()
        End Using
        Assert.Equal(3, g.Commands.Rows.Count)
        ' Drag waypoint 2 down by 60 pixels.
        Mouse(m, "Move", MouseButtons.None, 400, 200)
        Mouse(m, "Down", MouseButtons.Left, 400, 200)
        Mouse(m, "Move", MouseButtons.Left, 400, 260)
        Mouse(m, "Up", MouseButtons.Left, 400, 260)
        ' The new latitude is computed on the same map at the release point, and the grid must
        ' hold it to seven decimals.
        Dim dragged = m.FromLocalToLatLng(400, 260)
        Assert.Equal(dragged.Lat.ToString("0.0000000"), Cell(g.Commands, "Lat", 1))
        ' Insert after wp#1 at the point pressed before the menu opened.
        Mouse(m, "Down", MouseButtons.Right, 350, 350)
        Mouse(m, "Up", MouseButtons.Right, 350, 350)
        Using a = Typed("1")
            g.InsertWayPointToolStripMenuItem.PerformClick()
        End Using
        ' Delete the marker under the cursor (the last waypoint).
        Mouse(m, "Move", MouseButtons.None, 500, 300)
        g.DeleteWayPointToolStripMenuItem.PerformClick()
        Dim dst = IO.Path.GetTempFileName() & ".txt"
        Using d As New ModalDriver(DialogResult.OK, dst)
            g.ToolStripButtonSave.PerformClick()
        End Using
        Done(g)
        ' Skips the header and Option lines and takes the latitude column.
        Dim lats = IO.File.ReadAllLines(dst).Skip(2).Select(Function(l) l.Split(vbTab(0))(3)).ToArray()
        ' Expected order: the first click, the inserted point, then the dragged waypoint; the
        ' third click's waypoint is gone.
        Dim want = {m.FromLocalToLatLng(300, 200), m.FromLocalToLatLng(350, 350), dragged}
        Assert.Equal(want.Select(Function(q) q.Lat.ToString("0.000000", Inv)).ToArray(), lats)
    End Sub

    <Fact>
    Public Sub PolygonIsDrawnSavedAndLoadedBack()
        Dim g = Plan()
        ' In polygon mode, map clicks add polygon vertices instead of waypoints.
        g.polygongridmode.PerformClick()
        For Each pt In {New Drawing.Point(200, 200), New Drawing.Point(400, 200), New Drawing.Point(400, 400), New Drawing.Point(200, 400)}
            Click(g.map, pt.X, pt.Y)
        Next
        ' drawnpolygon is private, so it is reached by reflection; Clear and Load change this same
        ' object, so poly stays current.
        Dim poly = CType(P(g, "drawnpolygon"), GMap.NET.WindowsForms.GMapPolygon)
        Dim drawn = poly.Points.ToList()
        Assert.Equal(4, drawn.Count)
        Assert.Equal(0, g.Commands.Rows.Count)
        Dim file = IO.Path.GetTempFileName() & ".poly"
        Using d As New ModalDriver(DialogResult.OK, file)
            g.ButtonPolygonSave.PerformClick()
        End Using
        Dim lines = IO.File.ReadAllLines(file)
        Assert.StartsWith("#saved by", lines(0))
        ' The first vertex follows the header line, and the fifth line repeats it, closing the
        ' four-point ring.
        Assert.Equal(lines(1), lines(5))
        g.ButtonPolygonClear.PerformClick()
        Assert.Equal(0, poly.Points.Count)
        Using d As New ModalDriver(DialogResult.OK, file)
            g.ButtonPolygonLoad.PerformClick()
        End Using
        Done(g)
        Assert.Equal(4, poly.Points.Count)
        For i = 0 To 3
            Assert.Equal(drawn(i).Lat, poly.Points(i).Lat, 9)
            Assert.Equal(drawn(i).Lng, poly.Points(i).Lng, 9)
        Next
    End Sub

    ' A 100 m UTM square in zone 17 (x 500000..500100, y 4860000..4860100) as lat/lng.
    Private Shared Function Square() As List(Of PointLatLngAlt)
        ' The corners come out in ring order: (0,0), (100,0), (100,100) and (0,100) metres from
        ' the south-west corner.
        Return {0, 100}.SelectMany(Function(dy) If(dy = 0, {0, 100}, {100, 0}).Select(Function(dx) New utmpos(500000 + dx, 4860000 + dy, 17).ToLLA2("T"))).ToList()
    End Function

    Private Shared Function Utm(ByVal q As PointLatLngAlt) As Double()
        Dim u As New utmpos(q)
        ' Converts back to UTM metres, so grid points can be compared with distances in metres.
        Return {u.x, u.y}
    End Function

    <Fact>
    Public Sub SquarePolygonGivesGridLinesAndAreaAndIsAccepted()
        ' Latitudes and longitudes in round-trip format, so loading gives back exactly these
        ' corners.
        Dim file = FileToolsTests.LogFile(Square().Select(Function(q) q.Lat.ToString("R") & " " & q.Lng.ToString("R")).ToArray())
        Dim g = Plan()
        Using d As New ModalDriver(DialogResult.OK, file)
            g.ButtonPolygonLoad.PerformClick()
        End Using
        ' These controls are private, so they are set by reflection.
        CType(P(g, "NUM_Distance"), NumericUpDown).Value = 25
        CType(P(g, "NUM_angle"), NumericUpDown).Value = 0
        CType(P(g, "CMB_startfrom"), ComboBox).Text = "BottomLeft"
        CType(P(g, "NUM_spacing"), NumericUpDown).Value = 30
        CType(P(g, "CHK_internals"), CheckBox).Checked = True
        g.ButtonGenerateWP.PerformClick()
        Assert.Equal("4", CType(P(g, "lbl_strips"), Label).Text)
        Dim area = Double.Parse(CType(P(g, "lbl_area"), Label).Text.Replace(" m^2", ""))
        ' The polygon's area must come out just under 100 m by 100 m.
        Assert.InRange(area, 9980, 10000)
        g.ButtonAccept.PerformClick()
        Assert.False(g.ButtonAccept.Enabled)
        ' Lines run north at x 12.5, 37.5, 62.5, 87.5 m, alternating, from the south-west corner; three internal
        ' points, tagged "M", every 30 m along each.
        Assert.Equal(12, Enumerable.Range(0, g.Commands.Rows.Count).Count(Function(r) Cell(g.Commands, "Tag", r) = "M"))
        Dim got = Enumerable.Range(0, g.Commands.Rows.Count).Where(Function(r) Cell(g.Commands, "Tag", r) <> "M").Select(Function(r) Utm(New PointLatLngAlt(CDbl(Cell(g.Commands, "Lat", r)), CDbl(Cell(g.Commands, "Lng", r))))).ToList()
        Done(g)
        Assert.Equal(8, got.Count)
        ' The line ends alternate south-north, then north-south, so y runs 0, 100, 100, 0 and so
        ' on, while x steps 25 m every two points: i = 2 and 3 lie on the line at 37.5 m.
        Dim ys = {0, 100, 100, 0, 0, 100, 100, 0}
        For i = 0 To 7
            Assert.InRange(got(i)(0) - 500000, 12.5 + 25 * (i \ 2) - 0.1, 12.5 + 25 * (i \ 2) + 0.1)
            Assert.InRange(got(i)(1) - 4860000, ys(i) - 0.1, ys(i) + 0.1)
        Next
    End Sub

    <Fact>
    Public Sub GridStartsAtTheChosenCorner()
        ' The first point of a grid started from each corner, with no internal points.
        Dim first = Function(s As Grid.StartPosition) Utm(Grid.CreateGrid(Square(), 40, 25, 0, 0, 0, 0, s, False)(0))
        Dim want = {{12.5, 0}, {12.5, 100}, {87.5, 0}, {87.5, 100}}
        ' Each enum value's number picks its row of want, so value 0 is expected to start at the
        ' south-west corner (12.5, 0).
        For Each s As Grid.StartPosition In [Enum].GetValues(GetType(Grid.StartPosition))
            Dim u = first(s)
            Assert.InRange(u(0) - 500000 - want(s, 0), -0.1, 0.1)
            Assert.InRange(u(1) - 4860000 - want(s, 1), -0.1, 0.1)
        Next
        ' Internal points every spacing metres along each line, tagged "M"; overshoot extends the line ends.
        Dim pts = Grid.CreateGrid(Square(), 40, 25, 20, 0, 10, 5, Grid.StartPosition.BottomLeft, True)
        ' Five internal points, each tagged "M", lie between the two ends of the first line.
        Assert.Equal({"", "M", "M", "M", "M", "M", ""}, pts.Take(7).Select(Function(q) q.Tag).ToArray())
        ' The first line begins 10 m south of the square and ends 5 m north of it.
        Assert.InRange(Utm(pts(0))(1) - 4860000, -10.1, -9.9)
        Assert.InRange(Utm(pts(6))(1) - 4860000, 104.9, 105.1)
    End Sub

    <Fact>
    Public Sub UtmExportOpensInTheMainWindow()
        ' The first waypoint sits on the equator at 81° W, the central meridian of zone 17, so its
        ' UTM coordinates are exactly 500000 and 0.
        Dim src = WpFile("5,40,0,1", "1" & vbTab & vbTab & "False" & vbTab & "0.000000" & vbTab & "-81.000000" & vbTab & "0.000000",
                         "2" & vbTab & vbTab & "False" & vbTab & "43.856052918" & vbTab & "-79.354303877" & vbTab & "0.000000")
        Dim dst = IO.Path.GetTempFileName() & ".utm"
        Dim g = Plan()
        Using d As New ModalDriver(DialogResult.OK, src)
            g.ToolStripButtonLoad.PerformClick()
        End Using
        ' Emptied so that its lines afterwards come only from the opened file.
        Main().RichTextBox1.Text = ""
        ' Saves to dst, then answers Yes to opening it.
        Using a As New ModalDriver(DialogResult.Yes, dst)
            g.ToolStripButtonWPWalking.PerformClick()
        End Using
        Done(g)
        ' Worked apart: Krueger series, WGS84, zone 17.
        Dim want = {{500000.0, 0.0}, {632261.56, 4857201.38}}
        Dim lines = Main().RichTextBox1.Lines.Where(Function(l) l <> "").ToArray()
        ' The window must show the file exactly, blank lines aside.
        Assert.Equal(IO.File.ReadAllLines(dst), lines)
        For i = 0 To 1
            ' Each line is an easting and a northing separated by one space, with an invariant
            ' decimal point.
            Dim xy = lines(i).Split(" "c).Select(Function(v) Double.Parse(v, Inv)).ToArray()
            Assert.InRange(xy(0), want(i, 0) - 0.02, want(i, 0) + 0.02)
            Assert.InRange(xy(1), want(i, 1) - 0.02, want(i, 1) + 0.02)
        Next
    End Sub

    ' Two waypoints 111 m apart (radius 10 m); check alt as given.
    Private Shared Function Navi(ByVal checkAlt As String) As RealTimeNavi
        ' Radius 10 m, with the waypoints 0.001° of latitude apart on one meridian.
        Dim src = WpFile("10,40,0," & checkAlt, "1" & vbTab & vbTab & "False" & vbTab & "43.850000" & vbTab & "-79.350000" & vbTab & "40.000000",
                         "2" & vbTab & vbTab & "False" & vbTab & "43.851000" & vbTab & "-79.350000" & vbTab & "40.000000",
                         "3" & vbTab & vbTab & "False" & vbTab & "43.852000" & vbTab & "-79.350000" & vbTab & "40.000000")
        Main().WayPointsNavigationToolStripMenuItem.PerformClick()
        Dim n = Main().frmRealTimeNavi
        n.ComboBoxDelimiter.SelectedIndex = 0
        n.RadioButtonGPS.Checked = True
        ' Data columns count from 1: in the sample lines, time is field 1, then latitude 2,
        ' longitude 3, altitude 4 and the plotted value 5. All the others are cleared first, so no
        ' two settings share a field.
        For Each c In {n.PositionLat, n.PositionLon, n.PositionAlt, n.Data1, n.Data2, n.Yaw, n.Pitch, n.Roll}
            c.Value = 0
        Next
        n.PositionLat.Value = 2
        n.PositionLon.Value = 3
        n.PositionAlt.Value = 4
        n.Data1.Value = 5
        n.CheckBoxReachedWP.Checked = True
        Using d As New ModalDriver(DialogResult.OK, src)
            n.ButtonSelectWayPointsFile.PerformClick()
        End Using
        ' Cleared after loading, so each test sees only the marks it causes.
        Main().strMarkInsert = ""
        Return n
    End Function

    ' Feeds a line as the main window's serial handler does, then runs the display timer's work.
    Private Shared Sub Feed(ByVal n As RealTimeNavi, ByVal line As String)
        ' Sets the fields the main window's serial handler fills, then runs the timer's work at
        ' once instead of waiting for PicTimer1.
        n.GraphData = line
        n.updatePic = True
        n.UpdateGraph()
    End Sub

    Private Shared Function Passed(ByVal n As RealTimeNavi) As Boolean()
        ' One flag per waypoint row, in row order.
        Return Enumerable.Range(0, n.Commands.Rows.Count).Select(Function(r) CBool(n.Commands.Rows(r).Cells("Passed").Value)).ToArray()
    End Function

    <Fact>
    Public Sub LiveLinesMarkWaypointsTrackPlotAndSaveProgress()
        Dim n = Navi("0")
        Using a = Typed("2000")
            n.UpdateIntervalToolStripMenuItem.PerformClick()
        End Using
        Assert.Equal(2000, n.PicTimer1.Interval)
        ' 0.00004° north of waypoint 1, about 4.4 m, inside the 10 m radius.
        Feed(n, "120000.0,43.850040,-79.350000,40.0,48250.5")
        ' Halfway between waypoints 1 and 2, about 55 m from each, so nothing is passed.
        Feed(n, "120001.0,43.850500,-79.350000,41.0,48251.5")
        ' About 5.6 m north and 4 m west of waypoint 3, under 7 m away; waypoint 2 was skipped and
        ' stays unpassed.
        Feed(n, "120002.0,43.852050,-79.350050,42.0,48252.5")
        Assert.Equal({True, False, True}, Passed(n))
        ' Each passed waypoint appends its mark in order.
        Assert.Equal("/WP-1/WP-3", Main().strMarkInsert)
        Dim routes = n.gMapControl.Overlays.First(Function(o) o.Id = "routes")
        ' One route point per line fed, with the plane marker at the last position.
        Assert.Equal(3, routes.Routes(0).Points.Count)
        Assert.IsType(Of GMapMarkerPlane)(routes.Markers.Single())
        Assert.Equal(43.85205, routes.Markers(0).Position.Lat, 6)
        Dim table = Enumerable.Range(0, n.DataGridViewGraph.Rows.Count).Select(Function(r) CStr(n.DataGridViewGraph(1, r).Value)).ToArray()
        ' Column 1 shows the last line's latitude, longitude, altitude and data value.
        Assert.Equal({"43.852050", "-79.350050", "42.0", "48252.5"}, table)
        ' The chart keeps the data column of every line fed.
        Assert.Equal({48250.5, 48251.5, 48252.5}, {0, 1, 2}.Select(Function(i) n.picGraph.Data(0, i)).ToArray())
        n.ButtonInsertMark.PerformClick()
        ' The mark is the box's text followed by the counter's value.
        Assert.EndsWith(n.TextBoxMark.Text & "1", Main().strMarkInsert)
        ' Counting on stops at the highest mark number.
        n.NumericUpDownMark.Value = n.NumericUpDownMark.Maximum
        n.CheckBoxAutoInc.Checked = True
        n.ButtonInsertMark.PerformClick()
        Assert.Equal(n.NumericUpDownMark.Maximum, n.NumericUpDownMark.Value)
        Dim dst = IO.Path.GetTempFileName() & ".txt"
        Using d As New ModalDriver(DialogResult.OK, dst)
            n.ToolStripButtonSaveProgress.PerformClick()
        End Using
        n.Close()
        ' The third column holds each waypoint's passed flag.
        Assert.Equal({"True", "False", "True"}, IO.File.ReadAllLines(dst).Skip(2).Select(Function(l) l.Split(vbTab(0))(2)).ToArray())
    End Sub

    <Fact>
    Public Sub ReplayedLogMarksTheWaypointsPassed()
        Dim n = Navi("0")
        ' The first line starts with / and is not plotted; four positions follow.
        Dim log = FileToolsTests.LogFile("/GSM-19 rover", "120000.0,43.850030,-79.350000,40.0,48250.5", "120001.0,43.851500,-79.350000,40.0,48250.6",
                                         "120002.0,43.852020,-79.350080,40.0,48250.7", "120003.0,43.853000,-79.350000,40.0,48250.8")
        Using d As New ModalDriver(DialogResult.OK, log)
            n.ButtonRead.PerformClick()
        End Using
        Assert.Equal("Close", n.ButtonRead.Text)
        n.NumericUpDownRead.Value = 50
        n.ToolStripButtonPlay.PerformClick()
        Dim t = Date.Now
        ' Plays until the form checks Stop at the end of the log, giving up after 20 seconds.
        Do While Not n.ToolStripButtonStop.Checked AndAlso (Date.Now - t).TotalSeconds < 20
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        ' Read before Close, which disposes the form.
        Dim routes = n.gMapControl.Overlays.First(Function(o) o.Id = "routes")
        Dim pts = routes.Routes(0).Points.Count
        Dim got = Passed(n)
        Dim marks = Main().strMarkInsert
        n.Close()
        Assert.Equal(4, pts)
        ' Positions 3.3 m from waypoint 1 and under 7 m from waypoint 3 mark those two; 43.8515 is
        ' about 55 m from waypoint 2.
        Assert.Equal({True, False, True}, got)
        ' Marks go only into live data.
        Assert.Equal("", marks)
    End Sub

    <Fact>
    Public Sub RadiusAndAltitudeDecideWhenAWaypointIsPassed()
        Dim n = Navi("1")
        ' 0.00011° is about 12 m north of waypoint 1, outside the radius.
        Feed(n, "0,43.850110,-79.350000,40.0,1")
        ' Inside the radius but 15 m above the waypoint's 40 m, which counts while altitude
        ' checking is on.
        Feed(n, "0,43.850050,-79.350000,55.0,1")
        Assert.Equal({False, False, False}, Passed(n))
        ' At 45 m, 5 m off, the waypoint is passed.
        Feed(n, "0,43.850050,-79.350000,45.0,1")
        ' A first field starting with / does not pass waypoint 2, even at its exact position.
        Feed(n, "/WP-9,43.851000,-79.350000,40.0,1")
        Assert.Equal({True, False, False}, Passed(n))
        n.Close()
    End Sub
    <Fact>
    Public Sub ScaleDialogSetsTheChartAxisAndWrapsValues()
        Dim n = Navi("0")
        ' Fills in the scale dialog when it opens and confirms it with OK.
        Using a As New Answer(Of frmScaleSet)(Sub(s)
                                                  s.OptionMod.Checked = True
                                                  s.TextMod.Text = "360"
                                                  s.NumericPoints.Value = 50
                                                  s.TextLegend.Text = "Heading"
                                                  s.CommOK.PerformClick()
                                              End Sub)
            n.ButtonMainScale.PerformClick()
        End Using
        ' 725 wraps modulo 360 to 5, the first point on the chart.
        Feed(n, "0,0,0,0,725")
        Dim ax = n.picGraph.Series(0).AxisY
        ' Captured before Close, which disposes the form.
        Dim got = {ax.Min, ax.Max, n.picGraph.Data.Points, n.picGraph.Data(0, 0)}
        Dim legend = n.picGraph.Series(0).Text
        n.Close()
        ' The axis settings are kept; the other tests start from the defaults.
        DeleteSetting(Main().ProductName, "WayPointsTracking")
        Assert.Equal({0.0, 360.0, 50.0, 5.0}, got)
        Assert.False(ax.AutoScale)
        Assert.Equal("Heading", legend)
    End Sub
End Class
