' Reads and writes the drawn polygon boundary as .poly text or KML files, runs map toolbar actions
' (address search, coordinate locate and mark, zoom, map provider, tile prefetch, rotation) and
' handles mouse interaction for highlighting, selecting and dragging markers. Search keywords,
' zoom and map source are stored with SaveSetting and read back with GetSetting, so the map keeps
' its state between sessions. Dragging depends on a set order of events: MouseDown records
' MouseDownStart and sets isMouseDown, OnMarkerEnter stores the hovered rectangle marker in
' CurentRectMarker, and MouseMove uses both to move a polygon vertex, a route point or a Ctrl-drag
' selection box. Waypoint rows live in the Commands grid, and marker tags hold the 1-based row
' numbers that link markers to those rows.
Imports GMap.NET

Partial Public Class GridUI
    Inherits System.Windows.Forms.Form

    Private Sub ButtonPolygonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPolygonSave.Click, SavePolygonToolStripMenuItem.Click
        ' Saving an empty polygon does nothing, and no dialog is shown.
        If drawnpolygon.Points.Count > 0 Then
            Using sf As New SaveFileDialog
                sf.Filter = "Polygon (*.poly)|*.poly"
                sf.ShowDialog()
                ' The dialog result is ignored. If the user cancels, FileName stays empty, so
                ' nothing is written.
                If sf.FileName <> "" Then
                    Try
                        Using writer As New System.IO.StreamWriter(sf.OpenFile())
                        ' The header line starts with "#", which the loader skips.
                        writer.WriteLine("#saved by airborne way points for polygon " & Application.ProductVersion)

                        If drawnpolygon.Points.Count > 0 Then
                            For Each point As PointLatLng In drawnpolygon.Points
                                ' Each vertex is written as "lat lng" in the current culture's
                                ' number format. The loader parses with the current culture too,
                                ' so files round-trip on the same machine.
                                writer.WriteLine(point.Lat.ToString & " " & point.Lng.ToString)
                            Next
                            ' The first vertex is written again to close the ring. After loading,
                            ' the duplicate is removed again by the check that compares the last
                            ' point with the first.
                            Dim loopPoint As PointLatLng = drawnpolygon.Points.Item(0)
                            writer.WriteLine(loopPoint.Lat.ToString & " " & loopPoint.Lng.ToString)
                        End If

                        writer.Close()
                        End Using
                    Catch ex As Exception
                        MessageBox.Show("Failed to write polygon file for " & ex.Message)
                    End Try
                End If
            End Using
        End If
    End Sub

    Private Sub ButtonPolygonLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPolygonLoad.Click, LoadPolygonFromFileToolStripMenuItem.Click
        Try
            Using ofd As New OpenFileDialog
                ofd.Filter = "Polygon (*.poly)|*.poly|Kml(*.kml)|*.kml"
                ofd.ShowDialog()

                ' A cancelled dialog leaves FileName empty, File.Exists fails, and the current
                ' polygon is kept unchanged.
                If IO.File.Exists(ofd.FileName) Then
                    drawnpolygonsoverlay.Markers.Clear()
                    drawnpolygonsoverlay.Polygons.Clear()
                    ' Markers, polygons and points are all cleared before parsing, so the marker
                    ' count later counts only markers made by this load.
                    drawnpolygon.Points.Clear()
                    If System.IO.Path.GetExtension(ofd.FileName) = ".kml" Then
                        Dim reader As New IO.StreamReader(ofd.OpenFile())

                        Try
                            Dim kmlDoc = New System.Xml.XmlDocument()
                            ' With no resolver, the XML loader does not fetch external DTDs or
                            ' entities named in the file.
                            kmlDoc.XmlResolver = Nothing

                            kmlDoc.Load(reader)

                            Dim nodes = kmlDoc.DocumentElement.GetElementsByTagName("Polygon")


                            If nodes.Count > 0 Then

                                ' Reads only the first Polygon. It takes the Polygon's
                                ' outerBoundaryIs (else its last child), that child's last child
                                ' must be LinearRing, and the ring's last child must be coordinates.
                                Dim ko = If(nodes(0)("outerBoundaryIs"), nodes(0).LastChild)
                                If ko.LastChild.Name = "LinearRing" Then
                                    If ko.LastChild.LastChild.Name = "coordinates" Then
                                        ' Splitting the whole boundary text on whitespace gives
                                        ' one "lng,lat[,alt]" tuple per entry, in KML order.
                                        Dim coordsplit = ko.InnerText.Split(New [Char]() {" "c, Chr(9), Chr(10)}, StringSplitOptions.RemoveEmptyEntries)
                                        For Each coords In coordsplit
                                            Dim pointssplit = coords.Split(New [Char]() {","c, Chr(9), Chr(10)}, StringSplitOptions.RemoveEmptyEntries)
                                            ' KML lists longitude first, so index 1 becomes the
                                            ' latitude and index 0 the longitude. For example,
                                            ' "8.5,47.3,0" gives Lat 47.3, Lng 8.5.
                                            drawnpolygon.Points.Add(New PointLatLng(Double.Parse(pointssplit(1), Globalization.CultureInfo.InvariantCulture), Double.Parse(pointssplit(0), Globalization.CultureInfo.InvariantCulture)))
                                            ' The marker label is the new 1-based point count.
                                            ' Both loaders pass longitude before latitude to
                                            ' addpolygonmarkergrid.
                                            addpolygonmarkergrid(drawnpolygon.Points.Count.ToString, Double.Parse(pointssplit(0), Globalization.CultureInfo.InvariantCulture), Double.Parse(pointssplit(1), Globalization.CultureInfo.InvariantCulture), 0)
                                        Next
                                    Else
                                        MessageBox.Show("Can not find coordinates in kml file: " & ofd.FileName)
                                    End If
                                Else
                                    MessageBox.Show("Can not find LinearRing in kml file: " & ofd.FileName)
                                End If


                            Else
                                MessageBox.Show("Can not find polygon in kml file: " & ofd.FileName)
                            End If

                        Catch ex As Exception
                            ' If parsing fails partway, the points read so far stay in place.
                            ' Execution still reaches the closing-point check and the redraw
                            ' below.
                            MessageBox.Show("Can not load polygon points from kml file: " & ex.Message)
                        Finally
                            reader.Close()
                        End Try
                    Else


                        Dim reader As New IO.StreamReader(ofd.OpenFile())

                        Try
                            Dim linecount As Integer = 0
                            While (reader.EndOfStream = False)
                                Dim line = reader.ReadLine()
                                ' Comment lines starting with "#" and blank lines are skipped, so
                                ' the save header never becomes a point.
                                If line.StartsWith("#") = False AndAlso line.Trim() <> "" Then
                                    Dim items As String() = line.Split(New [Char]() {" "c, Chr(9)}, StringSplitOptions.RemoveEmptyEntries)
                                    ' The .poly order is "lat lng", which is the opposite of KML's
                                    ' order.
                                    drawnpolygon.Points.Add(New PointLatLng(Double.Parse(items(0)), Double.Parse(items(1))))
                                    addpolygonmarkergrid(drawnpolygon.Points.Count.ToString, Double.Parse(items(1)), Double.Parse(items(0)), 0)
                                    linecount = linecount + 1
                                End If
                            End While

                        Catch ex As Exception
                            MessageBox.Show("Can not load polygon points from file: " & ex.Message)
                        Finally
                            reader.Close()
                        End Try
                    End If

                    'remove last point if same as first
                    If drawnpolygon.Points.Count > 1 AndAlso drawnpolygon.Points(0) = drawnpolygon.Points(drawnpolygon.Points.Count - 1) Then
                        ' This finds how many markers each point added, assuming every point added
                        ' the same number. For example, 5 points with 10 markers gives 2, so the
                        ' last 2 markers, which belong to the duplicate closing point, are removed
                        ' with it.
                        Dim markersPerPoint As Integer = drawnpolygonsoverlay.Markers.Count \ drawnpolygon.Points.Count
                        drawnpolygon.Points.RemoveAt(drawnpolygon.Points.Count - 1)
                        For m As Integer = 1 To markersPerPoint
                            drawnpolygonsoverlay.Markers.RemoveAt(drawnpolygonsoverlay.Markers.Count - 1)
                        Next
                    End If

                    ' The polygon object was removed from the overlay by Polygons.Clear above and
                    ' is added back here holding the new points.
                    drawnpolygonsoverlay.Polygons.Add(drawnpolygon)
                    ' Screen positions are recomputed from the new lat/lng points before the
                    ' repaint. Without this, the polygon would draw at stale positions.
                    map.UpdatePolygonLocalPosition(drawnpolygon)
                    map.Invalidate()

                    ' The view is fitted to the markers of the polygon overlay, so the loaded
                    ' shape comes into view.
                    map.ZoomAndCenterMarkers(drawnpolygonsoverlay.Id)
                End If
            End Using
        Catch ex As Exception
            MessageBox.Show("Can not load polygon points from file")
        End Try
    End Sub
    ' UI
    Private Sub WayPointsMode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WayPointsMode.Click
        ' The two mode items act as a radio pair: clicking either one checks it and unchecks the
        ' other. AddWPToMapFromMap reads polygongridmode to decide what a map click adds.
        WayPointsMode.Checked = True
        polygongridmode.Checked = Not WayPointsMode.Checked
    End Sub
    Private Sub polygongridmode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles polygongridmode.Click
        polygongridmode.Checked = True
        WayPointsMode.Checked = Not polygongridmode.Checked
    End Sub

    Private Sub WayPointsMode_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles polygongridmode.CheckedChanged, WayPointsMode.CheckedChanged


        If WayPointsMode.Checked = False Then
            If polygongridmode.Checked = True Then
                Exit Sub
            End If

        End If

    End Sub

    Private Sub ToolStripButtonFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonFind.Click
        ' The map geocodes the text and moves there. The returned status says whether a place was
        ' found.
        Dim state As GMap.NET.GeoCoderStatusCode = map.SetPositionByKeywords(ToolStripTextBoxAddress.Text)

        If state = GMap.NET.GeoCoderStatusCode.G_GEO_SUCCESS Then

            ' Keywords are saved only after a successful search.
            ' ZoomToToolStripMenuItemZoomTo_Click reads them back as its default.
            SaveSetting(Me.ProductName, "GMap", "Keywords", ToolStripTextBoxAddress.Text)

        End If
    End Sub

    Private Sub ToolStripButtonLocate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonLocate.Click
        Dim point As New PointLatLng

        ' The position changes only when both text boxes parse. The coordinates are not
        ' range-checked.
        If getInputLatlng(point) Then
            map.Position = point
        End If
    End Sub

    Private Sub ToolStripButtonMark_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonMark.Click
        Dim point As New PointLatLng

        If getInputLatlng(point) Then
            ' Marked points go to markersOverlay and not to the polygon or route overlays, so they
            ' do not affect the waypoints.
            Dim m2 As New GMap.NET.WindowsForms.Markers.GMarkerGoogle(point, GMap.NET.WindowsForms.Markers.GMarkerGoogleType.red_small)
            markersOverlay.Markers.Add(m2)
        End If
    End Sub

    ''' <summary>
    ''' Fills pos through ByRef and returns True only when both boxes parse. If either fails, a
    ''' message is shown, False is returned and pos is left untouched.
    ''' </summary>
    Private Function getInputLatlng(ByRef pos As PointLatLng) As Boolean
        Dim lat As Double
        Dim lng As Double

        Try
            lat = Convert.ToDouble(ToolStripTextBoxLat.Text)
        Catch e As FormatException
            MessageBox.Show(String.Format("Unable to convert '{0}' to a Double.", ToolStripTextBoxLat.Text))
            Return False
        Catch e As OverflowException
            MessageBox.Show(String.Format("'{0}' is outside the range of a Double.", ToolStripTextBoxLat.Text))
            Return False
        End Try
        Try
            lng = Convert.ToDouble(ToolStripTextBoxLong.Text)
        Catch e As FormatException
            MessageBox.Show(String.Format("Unable to convert '{0}' to a Double.", ToolStripTextBoxLong.Text))
            Return False
        Catch e As OverflowException
            MessageBox.Show(String.Format("'{0}' is outside the range of a Double.", ToolStripTextBoxLong.Text))
            Return False
        End Try

        pos.Lat = lat
        pos.Lng = lng

        Return True
    End Function

    Private Sub ToolStripTextBoxAddress_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ToolStripTextBoxAddress.KeyDown
        If e.KeyCode = Keys.Return Then
            ' Pressing Enter in the address box runs the same search as the Find button. The
            ' KeyEventArgs is passed on as plain EventArgs.
            ToolStripButtonFind_Click(sender, e)
        End If
    End Sub

    Private Sub ToolStripComboBoxZoom_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripComboBoxZoom.SelectedIndexChanged
        ' The initial 5 is always replaced by the parsed value, or the handler exits first.
        Dim zoom As Integer = 5
        Try
            zoom = Convert.ToInt32(ToolStripComboBoxZoom.Text)
        Catch e2 As FormatException
            MessageBox.Show(String.Format("Unable to convert '{0}' to an Integer.", ToolStripComboBoxZoom.Text))
            Exit Sub
        Catch e2 As OverflowException
            MessageBox.Show(String.Format("'{0}' is outside the range of an Integer.", ToolStripComboBoxZoom.Text))
            Exit Sub
        End Try
        ' An out-of-range value only triggers a warning. The assignment below is still attempted,
        ' and any error it raises is caught and shown.
        If (zoom < 0 OrElse zoom > 20) Then
            MessageBox.Show(String.Format("'{0}' is outside the range of 0-20.", ToolStripComboBoxZoom.Text))
        End If
        Try
            map.Zoom = CDbl(zoom)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        ' map.Zoom is read back after the attempt, so the value actually in effect is saved, even
        ' if setting it failed.
        SaveSetting(Me.ProductName, "GMap", "iZoom", CStr(map.Zoom))
    End Sub

    Private Sub InitMapSource()
        comboBoxMapType.Items.Clear()
        ' Every provider known to GMap.NET is listed. Each one shows as its ToString text.
        comboBoxMapType.Items.AddRange(GMap.NET.MapProviders.GMapProviders.List.ToArray)

        Try
            ' The saved provider name, or Google Hybrid by default, is written into the combo
            ' text. When it matches an item, the combo selects it, and SelectedIndexChanged then
            ' applies the provider. Errors are ignored.
            comboBoxMapType.Text = GetSetting(Me.ProductName, "GMap", "Mapsource", GMap.NET.MapProviders.GoogleHybridMapProvider.Instance.ToString())
        Catch ex As Exception

        End Try
    End Sub

    Private Sub comboBoxMapType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles comboBoxMapType.SelectedIndexChanged
        Try
            Try
                ' Any failure switching provider is reported with a hint to zoom out. The setting
                ' below is still saved.
                map.MapProvider = DirectCast(Me.comboBoxMapType.SelectedItem, GMap.NET.MapProviders.GMapProvider)
            Catch
                MessageBox.Show("Map change failed. try zooming out first.")
            End Try


            Try
                ' The saved text is the value InitMapSource restores at the next start.
                SaveSetting(Me.ProductName, "GMap", "Mapsource", comboBoxMapType.Text)
            Catch ex As Exception

            End Try

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try


    End Sub

    Private Sub PrefetchToolStripMenuItemPrefetch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrefetchToolStripMenuItemPrefetch.Click


        ' SelectedArea is set by the Ctrl-drag in map_MouseMove. When it is empty, the user is
        ' offered the visible area instead.
        Dim area As RectLatLng = map.SelectedArea
        If area.IsEmpty Then
            Dim res = MessageBox.Show("No ripp area defined, ripp displayed on screen?", "Rip", MessageBoxButtons.YesNo)

            If res = Windows.Forms.DialogResult.Yes Then
                area = map.ViewArea
            End If
        End If

        If Not area.IsEmpty Then
            ' The prefetch covers only the current zoom, the one the prompt shows.
            Dim res = MessageBox.Show("Ready ripp at Zoom = " & CStr(map.Zoom) & " ?", "GMap.NET", MessageBoxButtons.YesNo)

            If res = Windows.Forms.DialogResult.Yes Then
                ' The prefetcher downloads the tiles of the chosen area for the current provider.
                ' Its completion message is turned off.
                Dim pf As New GMap.NET.TilePrefetcher()
                pf.ShowCompleteMessage = False
                pf.Start(area, CInt(map.Zoom), map.MapProvider, 100, 0)
            End If
        Else
            MessageBox.Show("No selected area for map", "GMap.NET", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If


    End Sub

    Private Sub RotateMapToolStripMenuItemRotateMap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RotateMapToolStripMenuItemRotateMap.Click

        Dim bearing As String = "0"

        ' The prompt starts at "0". Text that does not parse as a Single leaves the bearing
        ' unchanged.
        bearing = InputBox("Rotate map to heading", "Enter new UP heading", bearing)

        If bearing IsNot String.Empty Then
            Dim f As Single = 0
            If Single.TryParse(bearing, f) Then
                map.Bearing = f
            End If
        End If
    End Sub

    Private Sub ZoomToToolStripMenuItemZoomTo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZoomToToolStripMenuItemZoomTo.Click


        ' The map first centres on the last successful search, or on a placeholder address, before
        ' the prompt opens.
        Dim keywords As String = GetSetting(Me.ProductName, "GMap", "Keywords", "1 Example Street Springfield")
        map.SetPositionByKeywords(keywords)


        keywords = InputBox("Location", "Enter your location", keywords)

        If keywords IsNot String.Empty Then
            Dim state As GMap.NET.GeoCoderStatusCode = map.SetPositionByKeywords(keywords)

            If (state <> GMap.NET.GeoCoderStatusCode.G_GEO_SUCCESS) Then
                MessageBox.Show(Convert.ToString("Google Maps Geocoder can't find: '") + keywords + "', reason: " + state.ToString(), "GMap.NET", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                ' A successful lookup zooms in to level 15. A failed one keeps the current zoom
                ' and shows the geocoder status.
                map.Zoom = 15
            End If
        End If
    End Sub

    Private Sub map_OnMarkerEnter(ByVal item As GMap.NET.WindowsForms.GMapMarker) Handles map.OnMarkerEnter
        Try
            ' Hover effects are skipped while the button is held, so a marker being dragged keeps
            ' its highlight and stays in CurentRectMarker.
            If Not isMouseDown Then
                If TypeOf item Is GMapMarkerRect Then
                    Dim m As GMapMarkerRect = TryCast(item, GMapMarkerRect)
                    m.Pen.Color = Color.Red
                    map.Invalidate(False)

                    Dim idx As Integer = 0
                    ' The row number comes from the inner marker's tag. Tags such as "grid3" fail
                    ' TryParse, so polygon markers get neither a row selection nor a tooltip.
                    If item.Tag IsNot Nothing AndAlso m.InnerMarker IsNot Nothing AndAlso Int32.TryParse(m.InnerMarker.Tag.ToString(), idx) Then
                        Try
                            ' Tags are 1-based row numbers, so tag 3 selects grid row index 2. A
                            ' tag with no matching row throws, and the empty Catch swallows it.
                            Commands.CurrentCell = Commands.Item(0, idx - 1)
                            item.ToolTipText = "Lat:" + Commands.Item(Lat.Index, idx - 1).Value + " Lng:" + Commands.Item(Lon.Index, idx - 1).Value + " Alt: " + Commands.Item(Alt.Index, idx - 1).Value
                            item.ToolTipMode = GMap.NET.WindowsForms.MarkerTooltipMode.OnMouseOver
                        Catch
                        End Try
                    End If

                    ' map_MouseMove reads this field to decide which marker a drag moves.
                    CurentRectMarker = m
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub map_OnMarkerLeave(ByVal item As GMap.NET.WindowsForms.GMapMarker) Handles map.OnMarkerLeave
        If Not isMouseDown Then
            If TypeOf item Is GMapMarkerRect Then
                ' The stored marker is cleared only when the button is up, so a drag keeps moving
                ' the same marker even after the cursor leaves it.
                CurentRectMarker = Nothing

                Dim m As GMapMarkerRect = TryCast(item, GMapMarkerRect)
                m.ResetColor()
                map.Invalidate(False)
            End If
        End If
    End Sub

    Private Sub map_OnMarkerClick(ByVal item As GMap.NET.WindowsForms.GMapMarker, ByVal e As System.Windows.Forms.MouseEventArgs) Handles map.OnMarkerClick
        Try
            If item.Tag Is Nothing Then
                Exit Sub
            End If
            ' Ctrl+click adds the marker to the group selection. Numeric tags parse; others throw
            ' inside groupmarkeradd, and the empty Catch ignores that.
            If Control.ModifierKeys = Keys.Control Then
                Try
                    groupmarkeradd(item)
                Catch
                End Try
            End If
            Dim idx As Integer = 0
            If Int32.TryParse(item.Tag.ToString(), idx) Then
                ' A plain click selects the marker's waypoint row, using the same 1-based tag as
                ' the hover handler.
                Commands.CurrentCell = Commands(0, idx - 1)
            End If
        Catch

        End Try
    End Sub

    Private Sub groupmarkeradd(ByVal marker As GMap.NET.WindowsForms.GMapMarker)
        ' Int32.Parse throws for non-numeric tags such as polygon "grid" tags, so only waypoint
        ' markers join the group.
        groupmarkers.add(Int32.Parse(marker.Tag.ToString))


        If TypeOf marker Is GMapMarkerWP Then
            CType(marker, GMapMarkerWP).selected = True
        End If
        If TypeOf marker Is GMapMarkerRect Then
            ' For a rectangle marker the selection flag is set on its inner marker, which the cast
            ' requires to be a GMapMarkerWP.
            CType(CType(marker, GMapMarkerRect).InnerMarker, GMapMarkerWP).selected = True
        End If

    End Sub

    Private Sub map_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles map.MouseDown

        If Not isMouseClickOffMenu Then


            ' The press location is kept so MouseMove can detect real movement and anchor the
            ' selection box.
            MouseDownStart = map.FromLocalToLatLng(e.X, e.Y)

            ' A left press arms dragging when there is a group selection or Ctrl is held.
            ' Alt-presses are not armed.
            If e.Button = Windows.Forms.MouseButtons.Left AndAlso (groupmarkers.count > 0 OrElse Control.ModifierKeys = Keys.Control) Then ' ok add WP
                isMouseDown = True
                isMouseDraging = False

            ElseIf e.Button = Windows.Forms.MouseButtons.Left AndAlso Control.ModifierKeys <> Keys.Alt AndAlso Control.ModifierKeys <> Keys.Control Then
                isMouseDown = True
                isMouseDraging = False
                ' A plain left press also moves the visible current-position marker to the pressed
                ' point.
                If currentMarker.IsVisible Then
                    currentMarker.Position = map.FromLocalToLatLng(e.X, e.Y)
                End If
            End If
        End If
    End Sub

    Private Sub map_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles map.MouseMove
        Dim fromcoord As PointLatLng = map.FromLocalToLatLng(e.X, e.Y)


        ' Events where the cursor is still on the press coordinate are ignored.
        If Not MouseDownStart = fromcoord Then

            currentMarker.Position = fromcoord

            If e.Button = Windows.Forms.MouseButtons.Left AndAlso isMouseDown Then
                Dim point As PointLatLng = map.FromLocalToLatLng(e.X, e.Y)
                ' ok we can now drag things
                isMouseDraging = True

                ' With markers grouped, nothing is dragged.
                If Not (groupmarkers.count > 0) Then
                    If CurentRectMarker IsNot Nothing Then
                        Try
                            If CurentRectMarker.InnerMarker.Tag.ToString.Contains("grid") Then
                                ' Polygon marker tags look like "grid" plus a 1-based vertex
                                ' number. For example, "grid3" moves drawnpolygon.Points(2) to the
                                ' cursor, and the polygon is then redrawn.
                                drawnpolygon.Points(Integer.Parse(CurentRectMarker.InnerMarker.Tag.ToString.Replace("grid", "")) - 1) = New PointLatLng(fromcoord.Lat, fromcoord.Lng)
                                map.UpdatePolygonLocalPosition(drawnpolygon)
                                map.Invalidate()
                            ElseIf TypeOf CurentRectMarker.InnerMarker.Tag Is Integer Then

                                Dim tag = CType(CurentRectMarker.Tag, Integer?)
                                ' The route point is moved only when the tag is within the route's
                                ' point count.
                                If tag <= CType(WPRoute.Points.Count, Integer?) Then
                                    WPRoute.Points(tag - 1) = point
                                    map.UpdateRouteLocalPosition(WPRoute)
                                    map.Invalidate()
                                End If
                            End If

                        Catch
                        End Try
                        If currentMarker.IsVisible Then
                            currentMarker.Position = point
                        End If

                        ' The rectangle marker and its inner marker move together, so the
                        ' highlight box stays on the waypoint.
                        CurentRectMarker.Position = point
                        If CurentRectMarker.InnerMarker IsNot Nothing Then
                            CurentRectMarker.InnerMarker.Position = point
                        End If

                    ElseIf Control.ModifierKeys = Keys.Control Then
                        Dim latDif As Double = MouseDownStart.Lat - fromcoord.Lat
                        Dim lngDif As Double = MouseDownStart.Lng - fromcoord.Lng
                        ' The box is built as top latitude, left longitude, width, height. For
                        ' example, a start at (10, 20) and a cursor at (9, 22) give top 10, left
                        ' 20, width 2 and height 1.
                        map.SelectedArea = New RectLatLng(Math.Max(MouseDownStart.Lat, fromcoord.Lat), Math.Min(MouseDownStart.Lng, fromcoord.Lng), Math.Abs(lngDif), Math.Abs(latDif))
                    End If
                End If
            End If
        End If
    End Sub

    Public Sub AddWPToMapFromMap(ByVal lat As Double, ByVal lng As Double, ByVal alt As Single, ByRef CommandsGridView As DataGridView)
        ' In polygon mode the click is handed to the add-polygon-point handler. The lat, lng and
        ' alt arguments are not passed on in that case.
        If polygongridmode.Checked Then
            AddPPolygonPointToolStripMenuItem_Click(Nothing, Nothing)
        Else
            Dim rowIndex As Integer = 0

            ' A new grid row is added, and its index also serves as the waypoint number given to
            ' Locationwp and writeKML.
            rowIndex = CommandsGridView.Rows.Add()

            WPFileOperation.ChangeCellValue(rowIndex, "", lat, lng, alt, False, CommandsGridView)
            Dim templist As Object = New List(Of Locationwp)
            Dim wp As Object = New Locationwp(rowIndex, lat, lng, alt, False, "")
            templist.add(wp)
            ' The new waypoint is drawn by passing a one-element list, plus the overlays and the
            ' display check boxes, to writeKML.
            WPFileOperation.writeKML(rowIndex, templist, map, layerpolygons, WPRoute, chk_markers.Checked, chk_grid.Checked, CHK_internals.Checked, False, True, sDefaultRadius)
        End If
    End Sub
End Class
