' Builds survey waypoints from a polygon the user draws on the map, and loads and saves waypoint
' files for the form. Each vertex added by the user updates the default grid angle. Any change to
' the grid controls rebuilds the waypoints through Grid.CreateGrid and draws them with
' WPFileOperation.writeKML. File loading and saving move rows between the Commands grid, a list of
' Locationwp and the map overlays, and the toolbar holds the general rule values. loadsettings
' must run first, because it creates the overlays that the drawing methods use.
Imports GMap.NET

Imports GMap.NET.WindowsForms
Imports GMap.NET.WindowsForms.Markers
Imports LorriVio.SimpleGrid
Partial Public Class GridUI
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the bearing of the longest edge, normalised to 0 to 360 degrees. last starts at the
    ''' final vertex, so the closing edge from the last vertex back to the first is checked too. An
    ''' empty list throws on the first index, and a single point gives 0.
    ''' </summary>
    Private Function getAngleOfLongestSide(ByVal list As List(Of PointLatLngAlt)) As Double
        Dim angle As Double = 0.0
        Dim maxdist As Double = 0
        Dim last As PointLatLngAlt = list((list.Count - 1))
        For Each loc As Object In list
            ' The bearing is taken from the current vertex toward the previous one, so the angle
            ' runs backward along the drawing order.
            If loc.GetDistance(last) > maxdist Then
                angle = loc.GetBearing(last)
                maxdist = loc.GetDistance(last)
            End If
            last = loc
        Next
        Return (angle + 360.0) Mod 360
    End Function

    ''' <summary>
    ''' With bAdd false only the polygon is removed and the vertex markers stay. Any exception is
    ''' swallowed.
    ''' </summary>
    Private Sub AddDrawPolygon(ByVal bAdd As Boolean)
        Try
            If bAdd Then
                drawnpolygonsoverlay.Polygons.Add(drawnpolygon)
                ' Item(0) is styled, which is drawnpolygon only when it is the first polygon in
                ' the overlay.
                drawnpolygonsoverlay.Polygons.Item(0).Fill = Brushes.Transparent
                For Each cord As Object In drawnpolygon.Points
                    drawnpolygonsoverlay.Markers.Add(New GMarkerGoogle(CType(cord, PointLatLng), GMarkerGoogleType.red_small))
                Next
            Else
                drawnpolygonsoverlay.Polygons.Clear()
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Wired to the Click of every grid parameter control as well as the button, so changing any
    ''' value regenerates the grid straight away.
    ''' </summary>
    Private Sub ButtonGenerateWPClick(sender As System.Object, e As System.EventArgs) Handles ButtonGenerateWP.Click, NUM_spacing.Click, NUM_angle.Click, NUM_altitude.Click, NUM_Distance.Click, NUM_overshoot.Click, NUM_overshoot2.Click, CMB_startfrom.Click, CHK_internals.Click, chk_grid.Click, chk_markers.Click, chk_boundary.Click
        Dim poly As List(Of PointLatLngAlt) = New List(Of PointLatLngAlt)()
        drawnpolygon.Points.ForEach(Sub(x) poly.Add(New PointLatLngAlt(x.Lat, x.Lng, , )))
        Dim points As List(Of PointLatLngAlt)
        Try
            ' Enum.Parse throws if the combo text is not a StartPosition name, and that failure
            ' lands in the same warning as an empty result. On either path the previous waypoints
            ' are left as they were.
            points = Grid.CreateGrid(poly, Convert.ToDouble(NUM_altitude.Value), Convert.ToDouble(NUM_Distance.Value), Convert.ToDouble(NUM_spacing.Value), Convert.ToDouble(NUM_angle.Value), Convert.ToDouble(NUM_overshoot.Value), _
                                      Convert.ToDouble(NUM_overshoot2.Value), CType([Enum].Parse(GetType(Grid.StartPosition), CMB_startfrom.Text), Grid.StartPosition), _
                                      CHK_internals.Checked)

            If points.Count <= 0 Then
                MessageBox.Show("Can not generate valid way points from polygon.", "Warnning", MessageBoxButtons.OK)
                Return
            End If
        Catch ex As Exception
            MessageBox.Show("Can not generate valid way points from polygon.", "Warnning", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End Try

        ' The list is emptied only after a grid was generated, so a failed attempt never clears
        ' it.
        If NewGeneratedWayPoints Is Nothing Then
            NewGeneratedWayPoints = New List(Of Locationwp)
        End If
        NewGeneratedWayPoints.Clear()
        Dim index1 As Integer = 0
        points.ForEach(Sub(x As PointLatLngAlt)
                           NewGeneratedWayPoints.Add(New Locationwp() With {.Lat = (x.Lat), .Lng = (x.Lng), .Alt = (x.Alt), .ToolsTip = x.Tag})
                           index1 = index1 + 1
                       End Sub)
        ' writeKML draws the waypoints on the map and returns a count that the label below halves.
        Dim strips As Integer = WPFileOperation.writeKML(Commands.RowCount, NewGeneratedWayPoints, map, layerpolygons, WPRoute, chk_markers.Checked, chk_grid.Checked, CHK_internals.Checked, True, False, sDefaultRadius)

        AddDrawPolygon(chk_boundary.Checked)

        lbl_area.Text = calcpolygonarea(drawnpolygon.Points).ToString("#") + " m^2"
        lbl_distance.Text = WPRoute.Distance.ToString("0.##") + " km"

        ' CInt rounds halves to even, so 5 gives 2.5 and shows 2, while 7 gives 3.5 and shows 4.
        lbl_strips.Text = CInt(strips / 2).ToString()
        lbl_distbetweenlines.Text = NUM_Distance.Value.ToString("0.##") + " m"

        ' Re-enables map redrawing before zooming, so the new overlays are painted.
        map.HoldInvalidation = False
        map.ZoomAndCenterMarkers("polygons")

        If NewGeneratedWayPoints.Count > 0 Then
            ButtonAccept.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Computes the area in square metres by projecting each vertex to UTM and applying the
    ''' shoelace formula. The caller's list is changed in place while this runs.
    ''' </summary>
    Private Function calcpolygonarea(polygon As List(Of PointLatLng)) As Double

        If polygon.Count = 0 Then
            MessageBox.Show("Please define a polygon!")
            Return 0
        End If

        ' Temporarily closes the ring so that the loop also covers the last-to-first edge.
        If polygon(0) <> polygon(polygon.Count - 1) Then
            polygon.Add(polygon(0))
        End If

        Dim ctfac As ProjNet.CoordinateSystems.Transformations.CoordinateTransformationFactory = New ProjNet.CoordinateSystems.Transformations.CoordinateTransformationFactory()

        Dim wgs84 As ProjNet.CoordinateSystems.GeographicCoordinateSystem = ProjNet.CoordinateSystems.GeographicCoordinateSystem.WGS84

        ' Zone is taken from the first vertex only, e.g. longitude 151 gives 337 / 6 ≈ 56.2, so
        ' zone 56. Latitude 0 or above selects the northern variant.
        Dim utm As ProjNet.CoordinateSystems.ProjectedCoordinateSystem = ProjNet.CoordinateSystems.ProjectedCoordinateSystem.WGS84_UTM(Int(((polygon(0).Lng - -186) / 6)), If(polygon(0).Lat < 0, False, True))

        Dim trans As ProjNet.CoordinateSystems.Transformations.ICoordinateTransformation = ctfac.CreateFromCoordinateSystems(wgs84, utm)

        Dim prjarea As Double = 0
        Dim prjareax1 As Double = 0
        Dim prjareay1 As Double = 0

        For a = 0 To polygon.Count - 1 - 1 Step 1
            ' ProjNet expects x, y order, so longitude goes first.
            Dim p1 As Double() = New Double() {polygon(a).Lng, polygon(a).Lat}
            Dim p2 As Double() = New Double() {polygon(a + 1).Lng, polygon(a + 1).Lat}
            Dim p1p = trans.MathTransform.Transform(p1)
            Dim p2p = trans.MathTransform.Transform(p2)
            ' Shoelace sums over projected metres. For the square (0,0),(1,0),(1,1),(0,1),(0,0)
            ' the first sum is 2 and the second is 0, giving an area of 1.
            prjareax1 += p1p(0) * p2p(1)
            prjareay1 += p1p(1) * p2p(0)
        Next

        prjarea = (prjareax1 - prjareay1)
        prjarea = prjarea / 2
        'return result as positive area
        If polygon(0) = polygon(polygon.Count - 1) Then
            polygon.RemoveAt(polygon.Count - 1)
        End If
        ' The sign depends on winding direction, so the absolute value is returned.
        Return Math.Abs(prjarea)
    End Function


    Private Sub GridUI_Resize(sender As System.Object, e As System.EventArgs) Handles Me.Resize
        map.ZoomAndCenterMarkers("polygons")
    End Sub

    Private Sub loadsettings()

        ' The combo lists exactly the enum names, and index 0 is selected, so the Enum.Parse in
        ' grid generation has a valid name to parse.
        CMB_startfrom.DataSource = System.Enum.GetNames(GetType(Grid.StartPosition))
        CMB_startfrom.SelectedIndex = 0

        Dim wpPolyList As List(Of PointLatLngAlt) = New List(Of PointLatLngAlt)()
        ' The three overlays are created here and used by the drawing, clearing and generation
        ' methods, so those need this method to have run.
        layerpolygons = New GMapOverlay("WPPolygons")
        map.Overlays.Add(layerpolygons)

        drawnpolygonsoverlay = New GMapOverlay("drawnpolygons")
        map.Overlays.Add(drawnpolygonsoverlay)

        markersOverlay = New GMapOverlay("marker_locate")
        map.Overlays.Add(markersOverlay)
        currentMarker = New GMap.NET.WindowsForms.Markers.GMarkerGoogle(map.Position,
            GMarkerGoogleType.red_small)

        Index.Name = "Index"
        Tag.Name = "Tag"
        Passed.Name = "Passed"
        Lat.Name = "Lat"
        Lon.Name = "Lng"
        Alt.Name = "Alt"

        bSavedToFile = True 'save file while just enter the system

        Commands.Rows.Clear()

        ' The cache directory is set before the map control and its source are initialised.
        DataFormat.MapCacheDir(ToolStripTextBoxMapCacheDir.Text)
        'Initial Google Map setting
        InitGMapcontrol()
        'Initial Google source
        InitMapSource()
    End Sub

    Private Sub GridUI_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        loadsettings()
    End Sub

    Public Sub LoadFromFile(ByVal strFileName As String)

        Dim bAppend As Boolean = False
        Dim templist As List(Of Locationwp) = New List(Of Locationwp)()
        Dim rules As WPFileOperation.GeneralRule

        ' An empty path or a missing file only shows the message and changes nothing.
        If Not strFileName = "" And IO.File.Exists(strFileName) Then
            Dim nCount As Integer = GetWayPointsListFromGridView(templist, Commands)

            'There are valid way points existed.
            If nCount > 0 Then
                ' Yes keeps the current rows in templist so the file is appended to them. No
                ' empties templist. Cancel leaves the grid unchanged and blanks the path and
                ' caption.
                Dim resultsave As Object = MessageBox.Show("There are way points existed, do you want to append the new way points to the end? Click Yes to append, click No to clear existed way points, click Cancel to quit load new way points file.", "Load new way points", MessageBoxButtons.YesNoCancel)

                If resultsave = Windows.Forms.DialogResult.Cancel Then
                    TextBoxWPFile.Text = ""
                    Me.Text = STR_CAPTION + TextBoxWPFile.Text
                    Return
                ElseIf resultsave = Windows.Forms.DialogResult.No Then
                    bAppend = False
                    templist.Clear()
                Else
                    bAppend = True
                End If
            End If

            Dim way As Integer = WPFileOperation.readwpfile(strFileName, templist, rules, bAppend)

            ' The grid and map layers are cleared only when the file gave waypoints and the user
            ' did not choose to append.
            If way > 0 Then
                If Not bAppend Then
                    Commands.Rows.Clear()
                    clearKml()
                End If

                WPFileOperation.CreateWPList(Commands, templist, False)
                SetWPGeneralRule(rules)
                RedrawKml()
                WPFileOperation.ZoomAndCenterWPPolygon(map)
            Else
                MessageBox.Show("There is no valid way point in the file: " & TextBoxWPFile.Text & ".")
            End If

            ' The path and caption are updated even when the file held no valid waypoint.
            TextBoxWPFile.Text = strFileName
            Me.Text = STR_CAPTION & TextBoxWPFile.Text

        Else
            MessageBox.Show("There is no way point read.")
        End If
    End Sub


    Private Sub ToolStripButtonLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonLoad.Click
        ' If the load is cancelled, LoadFromFile blanks the path, so the caption set here then
        ' shows no file name.
        TextBoxWPFile.Text = WPFileOperation.SelecAndOpentWayPointFile(frmLorriVioW.CommonDialog1Open.InitialDirectory)
        LoadFromFile(TextBoxWPFile.Text)
        Me.Text = STR_CAPTION + TextBoxWPFile.Text
    End Sub

    Private Sub SetWPGeneralRule(ByVal rules As WPFileOperation.GeneralRule)

        ' Values are read through the GeneralRule type name. ComboBox.SelectedIndex throws if an
        ' index is outside the item range.
        ToolStripTextBoxWPRadius.Text = WPFileOperation.GeneralRule.WPRadius.ToString()
        ToolStripTextBoxDefaultAlt.Text = WPFileOperation.GeneralRule.DefaultAlt.ToString()
        ToolStripComboBoxWPCheckAlt.SelectedIndex = WPFileOperation.GeneralRule.WPCheckAlt
        ToolStripComboBoxAltType.SelectedIndex = WPFileOperation.GeneralRule.AltType

    End Sub

    Private Function GetWPGeneralRule() As WPFileOperation.GeneralRule
        Dim rules As WPFileOperation.GeneralRule

        Try
            ' Non-numeric text makes CDbl throw. The exception is swallowed, so the fields after
            ' the failing one are not assigned, and the rule is still returned.
            rules.WPRadius = CDbl(ToolStripTextBoxWPRadius.Text)
            rules.DefaultAlt = CDbl(ToolStripTextBoxDefaultAlt.Text)
            rules.WPCheckAlt = ToolStripComboBoxWPCheckAlt.SelectedIndex
            rules.AltType = ToolStripComboBoxAltType.SelectedIndex
        Catch ex As Exception

        End Try

        Return rules
    End Function

    ''' <summary>
    ''' Each member is checked for Nothing so this can run before all of them exist. Only the
    ''' waypoint layer is emptied; the drawn polygon overlay is untouched.
    ''' </summary>
    Private Sub clearKml()
        If Not wppoly Is Nothing Then
            wppoly.Clear()
        End If

        If Not WPRoute Is Nothing Then
            WPRoute.Clear()
        End If

        If Not layerpolygons Is Nothing Then
            layerpolygons.Markers.Clear()
            layerpolygons.Polygons.Clear()
            layerpolygons.Routes.Clear()
        End If
    End Sub

    Private Sub ToolStripButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonSave.Click
        Dim rules As WPFileOperation.GeneralRule = GetWPGeneralRule()
        ' On failure nothing is shown here, and bSavedToFile and the caption stay as they were.
        Dim bSaved As Boolean = WPFileOperation.savewaypoints(TextBoxWPFile.Text, Commands, Tag, Passed, Lat, Lon, Alt, rules)

        If bSaved Then
            MessageBox.Show("Saved way points  to file " & TextBoxWPFile.Text & ".")
            bSavedToFile = True
            Me.Text = STR_CAPTION + TextBoxWPFile.Text
        End If
    End Sub

    ''' <summary>
    ''' Adds a green vertex marker whose tooltip is always shown and reads "grid" plus the tag. A
    ''' GMapMarkerRect wrapping it is added beside it. Errors are swallowed.
    ''' </summary>
    Private Sub addpolygonmarkergrid(ByVal markerTag As String, ByVal lng As Double, ByVal latitude As Double, ByVal altitude As Integer)
        Try
            Dim point = New PointLatLng(latitude, lng)
            Dim temppoint As GMarkerGoogle = New GMarkerGoogle(point, GMarkerGoogleType.green)

            temppoint.ToolTipMode = MarkerTooltipMode.Always
            temppoint.ToolTipText = Convert.ToString("grid") + markerTag
            temppoint.Tag = Convert.ToString("grid") + markerTag

            Dim pointo As GMapMarkerRect = New GMapMarkerRect(point)
            pointo.InnerMarker = temppoint
            drawnpolygonsoverlay.Markers.Add(temppoint)

            drawnpolygonsoverlay.Markers.Add(pointo)
        Catch
        End Try
    End Sub

    Private Sub AddPPolygonPointToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AddPolygonPointToolStripMenuItem.Click
        ' Switches polygon mode on if it is off, then still adds the point.
        If Not polygongridmode.Checked Then
            polygongridmode.Checked = True
            MessageBox.Show("Only in polygon mode you can add polygon point")
        End If

        ' Puts drawnpolygon back into the overlay after AddDrawPolygon(False) has cleared it. An
        ' existing but empty polygon left by the clear button is reused as it is.
        If drawnpolygonsoverlay.Polygons.Count = 0 Then
            drawnpolygon.Points.Clear()
            drawnpolygonsoverlay.Polygons.Add(drawnpolygon)
        End If

        drawnpolygon.Fill = Brushes.Transparent

        If drawnpolygon.Points.Count > 1 Then
            ' Removes a closing duplicate so the new vertex goes after the real last vertex
            ' instead of after the repeated first point.
            If drawnpolygon.Points(0) = drawnpolygon.Points(drawnpolygon.Points.Count - 1) Then
                drawnpolygon.Points.RemoveAt(drawnpolygon.Points.Count - 1)
            End If
        End If

        drawnpolygon.Points.Add(New PointLatLng(MouseDownStart.Lat, MouseDownStart.Lng))
        ' The tag is the new vertex count, so the third vertex is labelled "grid3".
        addpolygonmarkergrid(drawnpolygon.Points.Count.ToString(), MouseDownStart.Lng, MouseDownStart.Lat, 0)

        ' Recomputes the polygon's screen coordinates; without this the new vertex would not be
        ' drawn in place.
        map.UpdatePolygonLocalPosition(drawnpolygon)
        map.Invalidate()

        Dim list As List(Of PointLatLngAlt) = New List(Of PointLatLngAlt)()
        drawnpolygon.Points.ForEach(Sub(x) list.Add(New PointLatLngAlt(x.Lat, x.Lng, , )))
        ' Each new vertex resets the grid angle to the bearing of the current longest side.
        NUM_angle.Value = CType(((getAngleOfLongestSide(list) + 360) Mod 360), Decimal)
    End Sub


    Private Sub ButtonPolygonClear_Click(sender As System.Object, e As System.EventArgs) Handles ButtonPolygonClear.Click, ClearPolygonPointToolStripMenuItem.Click
        ' Clears only the points and markers. The polygon object stays in the overlay, so the next
        ' added point reuses it.
        If drawnpolygon Is Nothing Then
        Else
            Me.drawnpolygon.Points.Clear()
            Me.drawnpolygonsoverlay.Markers.Clear()

            map.UpdatePolygonLocalPosition(drawnpolygon)

            RedrawKml()
            map.Invalidate()
        End If
    End Sub
End Class
