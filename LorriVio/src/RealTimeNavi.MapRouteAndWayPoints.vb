' Handles the navigation form's map side: it restores the last map position and zoom from saved
' settings, draws a live track with a heading marker, and marks waypoints as passed when the
' current position comes within a radius of them. Waypoint files are read into the shared grid
' list, shown in the Commands grid and drawn as map overlays through WPFileOperation, and each
' redraw clears the overlays first. The mouse handlers share MouseDownStart and isMouseDown, so a
' Ctrl+left drag selects an area and zooms to it on release. Graph text arrives through GraphData
' with the updatePic flag and is shown on a timer tick or when the background worker completes.
Imports GMap.NET
Imports GMap.NET.WindowsForms
Imports GMap.NET.WindowsForms.Markers
Imports System.Drawing.Drawing2D
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.ComponentModel

Partial Public Class RealTimeNavi
    Inherits Form

    ''' <summary>
    ''' Returns the first folder that exists: the given default, then the waypoint default path,
    ''' then My Documents with a trailing separator so a file name can be appended directly.
    ''' </summary>
    Private Function GetPossiblePath(ByVal strDefault As String) As String
        If My.Computer.FileSystem.DirectoryExists(strDefault) Then
            Return strDefault
        ElseIf My.Computer.FileSystem.DirectoryExists(WPFileOperation.WP_Default_Path_Name) Then
            Return WPFileOperation.WP_Default_Path_Name
        Else
            Return My.Computer.FileSystem.SpecialDirectories.MyDocuments + Path.DirectorySeparatorChar
        End If
    End Function

    Private Sub SaveDefaultPosForMap(ByVal currentloc As PointLatLng)
        Try
            ' Invariant culture always writes "." as the decimal mark, so GetDefaultPosForMap can
            ' parse the text back on any locale; any failure while saving is swallowed and the
            ' previous setting stays.
            Dim strCurrentLoc = currentloc.Lat.ToString(System.Globalization.CultureInfo.InvariantCulture) + "," + currentloc.Lng.ToString(System.Globalization.CultureInfo.InvariantCulture)
            SaveSetting(Me.ProductName, "GMap", "LastPos", strCurrentLoc)
        Catch ex As Exception
        End Try
    End Sub

    Private Function GetDefaultPosForMap() As PointLatLng
        ' The setting's fallback text and the two variables below hold the same position, so a
        ' missing setting and an unparsable one give the same start point.
        Dim strCurrentLoc = GetSetting(Me.ProductName, "GMap", "LastPos", "43.856052918, -79.354303877")
        Dim cur_positionLat As Double = 43.856052918
        Dim cur_positionLng As Double = -79.354303877
        ' Text without a comma makes arr(1) throw after the latitude is already parsed, so "12.5"
        ' yields latitude 12.5 with the fallback longitude; leading spaces such as the one after
        ' the comma are accepted by Double.Parse.
        Dim arr() As String = strCurrentLoc.Trim().Split(","c)
        Try
            cur_positionLat = Double.Parse(arr(0), System.Globalization.CultureInfo.InvariantCulture)
            cur_positionLng = Double.Parse(arr(1), System.Globalization.CultureInfo.InvariantCulture)
        Catch ex As Exception
        End Try
        Return New PointLatLng(cur_positionLat, cur_positionLng)
    End Function

    ''' <summary>
    ''' Must run before UpdateRoutePos, ClearRoutePos or any redraw, because it creates the routes
    ''' and markers overlays those methods use; the tile cache sits in a "gmapcache" subfolder of
    ''' the folder that DataFormat.MapCacheDir writes into strDbLocation.
    ''' </summary>
    Private Sub InitGMapcontrol()
        Dim strDbLocation As String = ""
        DataFormat.MapCacheDir(strDbLocation)
        gMapControl.CacheLocation = strDbLocation + Path.DirectorySeparatorChar + "gmapcache" + Path.DirectorySeparatorChar
        gMapControl.Manager.Mode = AccessMode.ServerAndCache
        ' Only the first character of the delimiter text is used, and Substring throws if that
        ' text is empty.
        SPLITTER = ComboBoxDelimiter.Text.Substring(0, 1)

        Dim PosInDefault As PointLatLng = GetDefaultPosForMap()

        gMapControl.Position = PosInDefault

        markersOverlay = New GMapOverlay("markers")
        gMapControl.Overlays.Add(markersOverlay)
        routes = New GMapOverlay("routes")
        gMapControl.Overlays.Add(routes)

        Try
            ' Restores the saved zoom text, then calls the zoom-changed handler directly so the
            ' trackbar matches the map's current zoom.
            ToolStripComboBoxZoom.Text = CStr(GetSetting(Me.ProductName, "GMap", "iZoom", "5"))
        Catch ex As Exception
        End Try
        gMapControl_OnMapZoomChanged()

        ' These names let CheckWP look columns up by name, as in Columns("Passed") and
        ' Columns("Index").
        Index.Name = "Index"
        Tag.Name = "Tag"
        Passed.Name = "Passed"
        Lat.Name = "Lat"
        Lon.Name = "Lng"
        Alt.Name = "Alt"
    End Sub

    ''' <summary>
    ''' Only during a Ctrl+left drag armed in gMap_MouseMove's partner gMap_MouseDown is a selection
    ''' built: the top edge is the larger latitude and the left edge the smaller longitude, so start
    ''' (10, 20) and current (8, 23) give top 10, left 20, width 3, height 2.
    ''' </summary>
    Private Sub gMap_MouseMove(sender As Object, e As MouseEventArgs) Handles gMapControl.MouseMove
        Dim current As PointLatLng = gMapControl.FromLocalToLatLng(e.X, e.Y)

        ' Skips work while the pointer still maps to the press point.
        If MouseDownStart = current Then
            Return
        End If
        If e.Button = Windows.Forms.MouseButtons.Left And isMouseDown AndAlso Control.ModifierKeys = Keys.Control Then
            Dim dif As PointLatLng = PointLatLng.Empty
            dif.Lat = MouseDownStart.Lat - current.Lat
            dif.Lng = MouseDownStart.Lng - current.Lng
            gMapControl.SelectedArea = New RectLatLng(Math.Max(MouseDownStart.Lat, current.Lat), Math.Min(MouseDownStart.Lng, current.Lng), Math.Abs(dif.Lng), Math.Abs(dif.Lat))
        End If
    End Sub

    ''' <summary>
    ''' A click flagged by isMouseClickOffMenu is ignored here and reset on mouse up; otherwise
    ''' Alt+left copies the position into the lat/long boxes, and Ctrl+left arms the drag selection.
    ''' </summary>
    Private Sub gMap_MouseDown(sender As Object, e As MouseEventArgs) Handles gMapControl.MouseDown
        If (Not isMouseClickOffMenu) Then
            Dim pos As PointLatLng = gMapControl.FromLocalToLatLng(e.X, e.Y)
            LabelCoordinates.Text = "Lat:" + pos.Lat.ToString() + " Lng:" + pos.Lng.ToString()
            If e.Button = Windows.Forms.MouseButtons.Left And Control.ModifierKeys = Keys.Alt Then
                ToolStripTextBoxLat.Text = pos.Lat.ToString()
                ToolStripTextBoxLong.Text = pos.Lng.ToString()
            End If

            MouseDownStart = gMapControl.FromLocalToLatLng(e.X, e.Y)
            If e.Button = Windows.Forms.MouseButtons.Left And Control.ModifierKeys = Keys.Control Then
                isMouseDown = True
            ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
            End If
        End If

    End Sub

    ''' <summary>
    ''' BeginInvoke queues the zoom text update onto the form's thread; it is skipped once the form
    ''' is disposed, and errors raised while posting are swallowed.
    ''' </summary>
    Private Sub gMapControl_OnTileLoadComplete(ElapsedMilliseconds As Long) Handles gMapControl.OnTileLoadComplete
        Dim CallupdateZoom As New MethodInvoker(Sub()
                                                    ToolStripComboBoxZoom.Text = gMapControl.Zoom.ToString()
                                                End Sub)

        Try

            If Not IsDisposed Then
                BeginInvoke(CallupdateZoom)
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' A Ctrl+left drag zooms to fit only if its selection has non-zero width; with zero width
    ''' isMouseDown stays set.
    ''' </summary>
    Private Sub gMapControl_MouseUp(sender As Object, e As MouseEventArgs) Handles gMapControl.MouseUp
        If isMouseClickOffMenu Then
            isMouseClickOffMenu = False
            Return
        End If

        MouseDownEnd = gMapControl.FromLocalToLatLng(e.X, e.Y)
        If e.Button = Windows.Forms.MouseButtons.Right Then 'ignore right menu click
        ElseIf e.Button = Windows.Forms.MouseButtons.Left And isMouseDown And gMapControl.SelectedArea.WidthLng > 0 Then
            isMouseDown = False
            gMapControl.SetZoomToFitRect(gMapControl.SelectedArea)
        End If
    End Sub

    ''' <summary>
    ''' Empties the track and the plane marker but keeps the route object, so UpdateRoutePos keeps
    ''' adding to the same route.
    ''' </summary>
    Public Sub ClearRoutePos()
        If route IsNot Nothing Then
            route.Points.Clear()
            routes.Markers.Clear()
        End If
    End Sub

    ''' <param name="Yaw">degree</param>
    Public Sub UpdateRoutePos(ByVal Yaw As Double, ByVal lat As Double, ByVal lng As Double)
        ' The static counter persists across calls, so the map recentres only on every
        ' UPDATE_RATE-th fix; with UPDATE_RATE 5 that is calls 0, 5, 10 and so on.
        Static t As UInteger = 0
        If route Is Nothing Then
            route = New GMapRoute(trackPoints, "track")
            routes.Routes.Add(route)
        End If
        Dim current As New PointLatLng(lat, lng)
        gMapControl.HoldInvalidation = True

        ' Trimming happens before the add, so the track holds at most NUM_tracklength + 1 points:
        ' with a limit of 100 and 103 points, the first 3 are removed and the new point makes 101.
        If route.Points.Count > NUM_tracklength Then
            route.Points.RemoveRange(0, route.Points.Count - NUM_tracklength)
        End If

        route.Points.Add(current)

        If (t Mod UPDATE_RATE = 0) Then
            gMapControl.Position = current
            gMapControl.UpdateRouteLocalPosition(route)
        End If

        t += 1

        ' In head-up mode the map bearing follows the yaw, keeping the direction of travel up.
        If (CheckBoxHeadup.Checked) Then
            Me.gMapControl.Bearing = Yaw

        End If

        Try
            ' The routes overlay holds a single plane marker, replaced on every fix with the new
            ' position, heading and icon index.
            routes.Markers.Clear()
            Dim tmpMarkerNew = New GMapMarkerPlane(current, Yaw, ComboBoxTrackIcon.SelectedIndex)
            routes.Markers.Add(tmpMarkerNew)

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' check if waypoint is past
    ''' </summary>
    Private Sub CheckWP(ByVal lat As Double, ByVal lng As Double, ByVal alt As Double)
        ' Does nothing until a waypoint file has filled grid; otherwise distances are compared in
        ' UTM metres between the current fix and each waypoint's stored UTMX/UTMY.
        Try
            If grid Is Nothing Then
                Return
            End If

            If grid.Count = 0 Then
                Return
            End If

            Dim tempLocationV3 As New PointLatLngAlt(lat, lng, alt)
            Dim tempLocationUtm As New utmpos(tempLocationV3)

            Dim redraw As Boolean = False
            Dim i As Integer = -1
            ' i is used as the Commands row index, which requires the rows to be in the same order
            ' as grid, as CreateWPList builds them.
            For Each temploc As Locationwp In grid
                i = i + 1
                If Not temploc.pass Then
                    ' The altitude test is skipped when the combo's index is 0; otherwise the same
                    ' radius applies vertically, so with radius 10, horizontal distance 6 and
                    ' altitude difference 12 the point passes only at index 0.
                    If Math.Sqrt(Math.Pow(temploc.UTMX - tempLocationUtm.x, 2) + Math.Pow(temploc.UTMY - tempLocationUtm.y, 2)) <= WPFileOperation.GeneralRule.WPRadius AndAlso (ToolStripComboBoxWPCheckAlt.SelectedIndex = 0 Or Math.Abs(alt - temploc.alt) <= WPFileOperation.GeneralRule.WPRadius) Then
                        temploc.pass = True
                        redraw = True
                        TryCast(Commands.Rows(i).Cells(Commands.Columns("Passed").Index), DataGridViewCheckBoxCell).Value = True
                        If CheckBoxReachedWP.Checked Then

                            Dim comCell As DataGridViewTextBoxCell = TryCast(Commands.Rows(i).Cells(Commands.Columns("Index").Index), DataGridViewTextBoxCell)
                            ' The inserted mark text is strComment followed by "WP-" and the
                            ' waypoint's Index cell value.
                            Dim data As String = strComment + "WP-" + CStr(comCell.Value)
                            InsertMarkToData(data)

                        End If
                    End If

                    If redraw Then
                        RedrawKml(WPFileOperation.GeneralRule.WPRadius)
                    End If
                End If

            Next
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Uses the selected area, or offers the visible area when none is selected; one Yes answer
    ''' starts a TilePrefetcher for each zoom level from 1 to MaxZoom over that area.
    ''' </summary>
    Private Sub PrefetchToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles _
        PrefetchToolStripMenuItem.Click, _
        PrefetchToolStripMenuItemPrefetch.Click, _
        ToolStripMenuItemPrefetch.Click
        Dim area As RectLatLng = gMapControl.SelectedArea

        If area.IsEmpty Then
            Dim res As DialogResult = MessageBox.Show("No ripp area defined, ripp displayed on screen?", "Rip", MessageBoxButtons.YesNo)

            If res = Windows.Forms.DialogResult.Yes Then
                area = gMapControl.ViewArea
            End If
        End If

        If Not area.IsEmpty Then
            Dim res As DialogResult = MessageBox.Show("Ready ripp at Zoom = " & gMapControl.Zoom & " ?", "GMap.NET", MessageBoxButtons.YesNo)

            For zoom As Integer = 1 To gMapControl.MaxZoom
                If res = Windows.Forms.DialogResult.Yes Then

                    Dim obj As New TilePrefetcher()
                    obj.ShowCompleteMessage = False
                    obj.Start(area, zoom, gMapControl.MapProvider, 100, 0)

                ElseIf res = Windows.Forms.DialogResult.No Then
                    Continue For

                ElseIf res = Windows.Forms.DialogResult.Cancel Then

                    Exit For
                End If
            Next
        Else
            MessageBox.Show("No selected area for map", "GMap.NET", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub


    ''' <summary>
    ''' The input starts at "0"; text that Single.TryParse rejects under the current culture leaves
    ''' the bearing unchanged.
    ''' </summary>
    Private Sub RotateMapToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles _
        RotateMapToolStripMenuItem.Click, _
        RotateMapToolStripMenuItemRotateMap.Click, _
        ToolStripMenuItem2.Click
        Dim result As String = "0"
        If System.Windows.Forms.DialogResult.Cancel <> InputboxCustom.Show("Rotate map to heading", "Enter new UP heading", result, False) Then

            Dim Bearing As Single = 0
            If Single.TryParse(result, Bearing) Then
                gMapControl.Bearing = Bearing
            End If
        End If
    End Sub

    ''' <summary>
    ''' The saved keywords are geocoded once before the prompt, then the text left in str by the
    ''' input box is geocoded; success sets zoom 15, failure shows the status code.
    ''' </summary>
    Private Sub ZoomToToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles _
        ZoomToToolStripMenuItem.Click, _
        ZoomToToolStripMenuItemZoomTo.Click, _
        ToolStripMenuItem3.Click
        Dim str As String = GetSetting(Me.ProductName, "GMap", "Keywords", "1 Sample Street Anytown")
        gMapControl.SetPositionByKeywords(str)

        If System.Windows.Forms.DialogResult.OK = InputboxCustom.Show("Location", "Enter your location", str, False) Then

            Dim status As GeoCoderStatusCode = gMapControl.SetPositionByKeywords(str)
            If status <> GeoCoderStatusCode.G_GEO_SUCCESS Then
                MessageBox.Show([String].Concat(Convert.ToString("Google Maps Geocoder can't find: '"), str, "', reason: ", status.ToString()), "GMap.NET", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                gMapControl.Zoom = 15
            End If
        End If
    End Sub

    Private Sub ButtonWPNew_Click(sender As Object, e As EventArgs) Handles ToolStripButtonNewWP.Click
        Try
            Dim up As GridUI = New GridUI()
            If (up IsNot Nothing) Then
                up.Show()
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The editor is shown first and then loads the file named in TextBoxWPFile.
    ''' </summary>
    Private Sub ButtonWPEdit_Click(sender As Object, e As EventArgs) Handles ToolStripButtonWayPointsEdit.Click

        Dim up As GridUI = New GridUI()
        up.Show()
        up.LoadFromFile(Me.TextBoxWPFile.Text)
    End Sub


    Private Sub ButtonWPClear_Click(sender As Object, e As EventArgs) Handles ToolStripButtonWayPointsClear.Click
        ClearWayPoints()
    End Sub


    ''' <summary>
    ''' Builds two read-only fill columns, Name and Value; Columns.Add returns the new column's
    ''' index, which is kept in rowIdex.
    ''' </summary>
    Private Sub InitGridView()
        DataGridViewGraph.Columns.Clear()

        Dim NameCol As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
        NameCol.Name = "Name"
        NameCol.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        Dim rowIdex As Integer = DataGridViewGraph.Columns.Add(NameCol)
        DataGridViewGraph.Columns(rowIdex).ReadOnly = True


        Dim ValueCol As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn()
        ValueCol.Name = "Value"
        ValueCol.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        rowIdex = DataGridViewGraph.Columns.Add(ValueCol)
        DataGridViewGraph.Columns(rowIdex).ReadOnly = True
    End Sub
    ''' <summary>
    ''' writeKML reads both toggle buttons' Checked states, so either click simply redraws
    ''' everything with the current radius.
    ''' </summary>
    Private Sub ToolStripButtonShowMarker_CheckStateChanged(sender As Object, e As EventArgs) Handles ToolStripButtonShowMarker.Click
        RedrawKml(WPFileOperation.GeneralRule.WPRadius)
    End Sub
    Private Sub ToolStripButtonShowGrid_CheckStateChanged(sender As Object, e As EventArgs) Handles ToolStripButtonShowGrid.Click
        RedrawKml(WPFileOperation.GeneralRule.WPRadius)
    End Sub
    Private Sub ToolStripButtonSaveProgress_Click(sender As Object, e As EventArgs) Handles ToolStripButtonSaveProgress.Click
        Dim rules As WPFileOperation.GeneralRule = GetWPGeneralRule()
        ' The name keeps only the loaded file's base name and extension, so "route.txt" becomes
        ' "route_" + "prog_" + the yyyy_MM_dd_HH_mm stamp + ".txt", resolved against the current
        ' working directory.
        Dim file As String = Path.GetFileNameWithoutExtension(TextBoxWPFile.Text) + "_prog_" + Format(Now, "yyyy_MM_dd_HH_mm") + Path.GetExtension(TextBoxWPFile.Text)
        If WPFileOperation.savewaypoints(file, Commands, Tag, Passed, Lat, Lon, Alt, rules) Then

            MessageBox.Show("Saved way points  to file " + file + ".")
        End If
    End Sub

    ''' <summary>
    ''' Copies the shared WPFileOperation.GeneralRule values into the toolbar controls.
    ''' </summary>
    Private Sub SetWPGeneralRule(ByRef rules As WPFileOperation.GeneralRule)
        ToolStripTextBoxWPRadius.Text = WPFileOperation.GeneralRule.WPRadius.ToString()
        ToolStripComboBoxAltType.SelectedIndex = WPFileOperation.GeneralRule.AltType
        ToolStripComboBoxWPCheckAlt.SelectedIndex = CInt(WPFileOperation.GeneralRule.WPCheckAlt)
    End Sub

    ''' <summary>
    ''' Writes the toolbar values into the shared GeneralRule members; a non-numeric radius makes
    ''' CDbl throw, so the altitude settings after it are not updated.
    ''' </summary>
    Private Function GetWPGeneralRule() As WPFileOperation.GeneralRule
        Dim rules As WPFileOperation.GeneralRule
        Try
            WPFileOperation.GeneralRule.WPRadius = CDbl(ToolStripTextBoxWPRadius.Text)
            WPFileOperation.GeneralRule.WPCheckAlt = ToolStripComboBoxWPCheckAlt.SelectedIndex
            WPFileOperation.GeneralRule.AltType = CType(ToolStripComboBoxAltType.SelectedIndex, WPFileOperation.eAltType)

        Catch ex As Exception
        End Try
        Return rules
    End Function

    Private Sub ButtonSelectWayPointsFile_Click(sender As Object, e As EventArgs) Handles ToolStripButtonWayPointsLoad.Click, ButtonSelectWayPointsFile.Click
        ' A cancelled dialog yields an empty name, which LoadWayPointsFile reports with a message.
        Dim WP_File_Name As String = WPFileOperation.SelecAndOpentWayPointFile(GetPossiblePath(frmLorriVioW.CommonDialog1Open.InitialDirectory))
        LoadWayPointsFile(WP_File_Name)
    End Sub


    ''' <summary>
    ''' Clears the display only: the text boxes, the Commands rows and the overlays, while the grid
    ''' list itself is emptied by LoadWayPointsFile.
    ''' </summary>
    Public Sub ClearWayPoints()
        TextBoxWPFile.Text = ""
        TextBoxWayPointCount.Text = ""
        Me.Commands.Rows.Clear()

        Me.clearKml()
    End Sub
    ''' <summary>
    ''' Overlays are cleared before writeKML draws grid again, so repeated redraws don't stack
    ''' copies; a radius of 0 passes False for the radius flag.
    ''' </summary>
    Private Sub RedrawKml(sDefaultRadius As Double)
        Try
            Me.clearKml()
            WPFileOperation.writeKML(0, grid, Me.gMapControl, layerpolygons, WPRoute, ToolStripButtonShowMarker.Checked, ToolStripButtonShowGrid.Checked, True, True, sDefaultRadius <> 0, 5.0F)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' grid and the display are reset before reading, so a file with no valid waypoints leaves both
    ''' empty; only a positive count from readwpfile fills the list, redraws, zooms to the waypoints
    ''' and syncs the rule controls with what the file set.
    ''' </summary>
    Public Sub LoadWayPointsFile(strSelectedFile As String)
        If strSelectedFile <> "" Then

            If grid Is Nothing Then
                grid = New List(Of Locationwp)
            Else
                grid.Clear()
            End If
            ClearWayPoints()
            TextBoxWPFile.Text = strSelectedFile
            If WPFileOperation.readwpfile(TextBoxWPFile.Text, grid, WPRules, False) > 0 Then
                Me.Commands.Rows.Clear()
                WPFileOperation.CreateWPList(Commands, grid, False)
                ToolStripTextBoxWPRadius.Text = WPFileOperation.GeneralRule.WPRadius.ToString()
                TextBoxWayPointCount.Text = grid.Count.ToString()

                RedrawKml(WPFileOperation.GeneralRule.WPRadius)
                WPFileOperation.ZoomAndCenterWPPolygon(gMapControl)
                Me.SetWPGeneralRule(WPRules)
            Else
                MessageBox.Show("There is no valid way point in the file: " + TextBoxWPFile.Text + ".")
            End If
        Else
            MessageBox.Show("There is no way point read.")
        End If
    End Sub

    ''' <summary>
    ''' The null checks allow clearing before the waypoint overlays exist.
    ''' </summary>
    Private Sub clearKml()
        If WPRoute IsNot Nothing Then WPRoute.Clear()
        If layerpolygons IsNot Nothing Then
            layerpolygons.Markers.Clear()
            layerpolygons.Polygons.Clear()
            layerpolygons.Routes.Clear()
        End If
    End Sub
    ''' <summary>
    ''' Fits the view to the markers of the overlay whose id is "objects".
    ''' </summary>
    Private Sub ShowWP()
        gMapControl.ZoomAndCenterMarkers("objects")
    End Sub

    Private Sub TrackBar1_Scroll(sender As Object, e As EventArgs) Handles TrackBar1.Scroll


        Try
            FileSystem.Lock(thisLock)
        Catch ex As Exception
            ' The trackbar holds zoom times ten, so a value of 125 maps to zoom 12.5.
            gMapControl.Zoom = (Me.TrackBar1.Value / 10)
        End Try

    End Sub


    ''' <summary>
    ''' The reverse mapping turns zoom 12.5 into 125; zoom 0 or less is skipped, and a value outside
    ''' the trackbar's range throws and is ignored.
    ''' </summary>
    Private Sub gMapControl_OnMapZoomChanged() Handles gMapControl.OnMapZoomChanged
        If gMapControl.Zoom > 0 Then
            Try
                TrackBar1.Value = (CInt(gMapControl.Zoom * 10))
            Catch ex As Exception

            End Try

        End If
    End Sub

    ''' <summary>
    ''' get Yaw in degrees
    ''' </summary>
    Private Function GetYawFromLast2Points(ByVal dPosY As Double, ByVal dPosX As Double) As Double
        ' The statics keep the previous point across calls, so the first call returns 0 and later
        ' calls return the heading from the previous point to this one, with Y north and X east.
        Static dPosYLast As Double = 0
        Static dPosXLast As Double = 0
        Static bFirst As Boolean = False
        Static q As Double = 0

        Try

            If bFirst Then
                ' 90 minus the math angle gives a compass heading: a step north (dy 1, dx 0) gives
                ' 0, east gives 90, west gives -90, and a repeated point gives 90, so results
                ' range from -180 to 270.
                q = 90 - System.Math.Atan2(dPosY - dPosYLast, dPosX - dPosXLast) * 57.29577951308232           ' Convert to degrees
            End If

            dPosYLast = dPosY
            dPosXLast = dPosX
            bFirst = True
        Catch ex As Exception

        End Try


        Return q
    End Function



    ''' <summary>
    ''' Only the setter takes LockGraphData; the getter and UpdateGraph read the field without it.
    ''' </summary>
    Public Property GraphData() As String
        Get
            Return Me.strGraphData
        End Get
        Set(value As String)
            SyncLock Me.LockGraphData
                Me.strGraphData = value
            End SyncLock
        End Set
    End Property

    ''' <summary>
    ''' Set by the producer when new graph text is ready and cleared by whichever update consumes
    ''' it.
    ''' </summary>
    Public Property updatePic() As Boolean
        Get
            Return Me.bUpdatePic
        End Get
        Set(value As Boolean)
            Me.bUpdatePic = value
        End Set
    End Property
    Private Sub PicTimer1_Tick(sender As Object, e As EventArgs) Handles PicTimer1.Tick
        Me.UpdateGraph()
    End Sub

    Private Sub backgroundWorker1_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles backgroundWorker1.RunWorkerCompleted
        Me.UpdateGraphBackground()
    End Sub
    ''' <summary>
    ''' Shows only the latest text, once per time the flag is set, however often the timer ticks.
    ''' </summary>
    Public Sub UpdateGraph()
        If (Me.updatePic) Then
            Dim strTmp = Me.strGraphData
            Me.updatePic = False

            Me.ShowData(strTmp)
        End If
    End Sub
    Public Sub UpdateGraphBackground()

        ' Splits on CR and LF separately and drops empty pieces, so "a" CR LF "b" gives "a" and
        ' "b", each passed to ShowData in order, whether or not the flag was set.
        Dim strs As String() = Me.strGraphData.Split(vbCrLf.ToCharArray(), StringSplitOptions.RemoveEmptyEntries)
        Me.updatePic = False

        For Each s In strs
            Me.ShowData(s)
        Next
    End Sub

    ''' <summary>
    ''' Keeps SPLITTER in step with the delimiter combo after InitGMapcontrol set it first.
    ''' </summary>
    Private Sub ComboBoxDelimiter_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxDelimiter.SelectedIndexChanged
        SPLITTER = ComboBoxDelimiter.Text.Substring(0, 1)
    End Sub

End Class
