' Keeps the waypoint grid `Commands` and the map markers in step with each other. Mouse releases
' on the map add waypoints, move single markers or groups of markers, or select markers with a
' Ctrl-drag rectangle. Toolbar and menu handlers insert, delete, reorder and flag rows. After each
' change, `RedrawKml` re-reads the grid through `GetWayPointsListFromGridView` and redraws the
' route. `groupmarkers`, `CurentRectMarker`, `currentMarker`, `MouseDownStart` and `MouseDownEnd`
' are shared between the mouse handlers and the delete handler. The map position, zoom and cache
' folder are stored as user settings between sessions.
Imports System.Linq
Imports System.IO
Imports GMap.NET
Imports GMap.NET.MapProviders
Imports GMap.NET.WindowsForms
Imports GMap.NET.WindowsForms.Markers
Imports GMap.NET.WindowsForms.ToolTips
Imports System.Runtime.InteropServices
Imports GeoUtility.GeoSystem

Partial Public Class GridUI
    Inherits System.Windows.Forms.Form

    Private Sub map_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles map.MouseUp
        ' A release that only closed a menu is consumed once and does nothing else.
        If isMouseClickOffMenu Then
            isMouseClickOffMenu = False
            Return
        End If
        ' event is raised before click, so its position is the one before center changed to clicked point 
        MouseDownEnd = map.FromLocalToLatLng(e.X, e.Y)
        ' A right release stops after recording `MouseDownEnd` and leaves `isMouseDraging` as it
        ' was.
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            Return
        End If

        If isMouseDown Then ' mouse down on some marker
            If e.Button = System.Windows.Forms.MouseButtons.Left Then
                isMouseDown = False
            End If

            ' A Ctrl-drag selects markers instead of moving them. The four corners come from the
            ' press and release points, so the rectangle works whichever way the drag went.
            If Control.ModifierKeys = Keys.Control Then

                Dim area As New GMapPolygon(New List(Of PointLatLng), "temp")
                area.Points.Add(MouseDownStart)
                area.Points.Add(New PointLatLng(MouseDownStart.Lat, MouseDownEnd.Lng))
                area.Points.Add(MouseDownEnd)
                area.Points.Add(New PointLatLng(MouseDownEnd.Lat, MouseDownStart.Lng))

                For Each it In layerpolygons.Markers
                    ' Only markers that have a tag can join the group, so untagged markers inside
                    ' the rectangle are skipped.
                    If area.IsInside(it.Position) Then
                        Try
                            If it.Tag IsNot Nothing Then
                                groupmarkeradd(it)
                            End If
                        Catch ex As Exception
                        End Try
                    End If
                Next
                isMouseDraging = False
            Else
                ' A press and release with no drag and no marker under the cursor adds a new
                ' waypoint at the cursor marker's position, using the default altitude.
                If Not isMouseDraging Then
                    If CurentRectMarker Is Nothing Then ' mouse down on empty marker
                        AddWPToMapFromMap(currentMarker.Position.Lat, currentMarker.Position.Lng, sDefaultAlt, Commands)
                    End If
                Else ' mouse down on some marker

                    ' A group move first collects one position per tag from the current marker
                    ' positions. The dictionary keeps a tag only once even if it appears twice in
                    ' the group. Each collected position is then written back to its row.
                    If groupmarkers.Count > 0 Then

                        Dim objListChecked = New Dictionary(Of String, PointLatLng)
                        For Each item In groupmarkers
                            For i = 0 To layerpolygons.Markers.Count - 1

                                Dim obj = layerpolygons.Markers.Item(i)
                                If obj.Tag IsNot Nothing AndAlso obj.Tag.ToString = item.ToString Then
                                    objListChecked(obj.Tag.ToString) = obj.Position
                                    Exit For

                                End If
                            Next
                        Next

                        For Each item In objListChecked

                            With item.Value
                                callMeDrag(item.Key, .Lat, .Lng, sDefaultAlt)
                            End With
                        Next

                        ' The selection, the group and the hovered marker are all reset after a
                        ' group move, so the following single-marker branch does nothing.
                        map.SelectedArea = GMap.NET.RectLatLng.Empty
                        groupmarkers.Clear()
                        RedrawKml()
                        CurentRectMarker = Nothing
                    End If

                    If CurentRectMarker IsNot Nothing Then
                        ' A polygon corner is tagged "grid" plus its 1-based number. For example,
                        ' "grid3" moves `drawnpolygon.Points(2)` to the release point. A tag that
                        ' does not parse throws, and the catch leaves the polygon unchanged.
                        If CurentRectMarker.InnerMarker.Tag.ToString.Contains("grid") Then
                            Try
                                drawnpolygon.Points.Item(Integer.Parse(CurentRectMarker.InnerMarker.Tag.ToString.Replace("grid", "")) - 1) = New PointLatLng(MouseDownEnd.Lat, MouseDownEnd.Lng)
                                map.UpdatePolygonLocalPosition(drawnpolygon)
                                map.Invalidate()
                            Catch
                            End Try
                        Else
                            ' A waypoint marker's tag is its 1-based row number, and the row takes
                            ' the cursor marker's position.
                            callMeDrag(CurentRectMarker.InnerMarker.Tag.ToString, currentMarker.Position.Lat, currentMarker.Position.Lng, sDefaultAlt)
                        End If
                        CurentRectMarker = Nothing
                    End If

                End If
            End If
        End If
        isMouseDraging = False
    End Sub

    ''' <summary>
    ''' Writes a new latitude and longitude into the row whose 1-based number is `pointno`. The
    ''' row's existing Tag, Passed and Alt values are kept, so the `alt` argument does not change
    ''' the stored altitude.
    ''' </summary>
    Sub callMeDrag(pointno As String, lat As Double, lng As Double, alt As Integer)
        If pointno = "" Then
            Return
        End If
        Dim wpno As Integer = 0
        Try
            wpno = Integer.Parse(pointno) - 1
            ' Making column 1 of the row current selects that waypoint in the grid. A non-numeric
            ' or out-of-range number throws here, and the method returns without changing
            ' anything.
            Commands.CurrentCell = Commands(1, wpno)
            wpno = Integer.Parse(pointno) - 1
        Catch
            Return
        End Try
        Dim tag As String = CStr(Commands.Rows(wpno).Cells(Commands.Columns("Tag").Index).Value)
        Dim pass As Boolean = CBool(Commands.Rows(wpno).Cells(Commands.Columns("Passed").Index).Value)
        Dim alt1 As Single = CSng(Commands.Rows(wpno).Cells(Commands.Columns("Alt").Index).Value)

        ChangeCellValue(wpno, tag, lat, lng, alt1, pass, Commands)

    End Sub

    ''' <summary>
    ''' Rebuilds `WayPoints` from the grid rows and returns the list's count. The list is created if
    ''' it is Nothing and cleared otherwise, so a caller's list is reused. A row whose cells cannot
    ''' be cast or converted is skipped by the catch and left out of the count.
    ''' </summary>
    Public Function GetWayPointsListFromGridView(ByRef WayPoints As List(Of Locationwp), ByRef CommandsGridView As DataGridView) As Integer
        Dim export_count As Integer = 0
        If WayPoints Is Nothing Then
            WayPoints = New List(Of Locationwp)
        Else
            WayPoints.Clear()
        End If
        If CommandsGridView.Rows.Count > 0 Then

            For export_count = 0 To CommandsGridView.Rows.Count
                Dim temp As New Locationwp
                Try
                    temp.Tag = CType(CommandsGridView.Rows(export_count).Cells(CommandsGridView.Columns("Index").Index), DataGridViewTextBoxCell).Value
                    temp.pass = CType(CommandsGridView.Rows(export_count).Cells(CommandsGridView.Columns("Passed").Index), DataGridViewCheckBoxCell).Value
                    temp.lat = CType(CommandsGridView.Rows(export_count).Cells(CommandsGridView.Columns("Lat").Index), DataGridViewTextBoxCell).Value
                    temp.lng = CType(CommandsGridView.Rows(export_count).Cells(CommandsGridView.Columns("Lng").Index), DataGridViewTextBoxCell).Value
                    temp.alt = CType(CommandsGridView.Rows(export_count).Cells(CommandsGridView.Columns("Alt").Index), DataGridViewTextBoxCell).Value
                    temp.ToolsTip = ""

                    ' The UTM coordinates are derived from the latitude and longitude that were
                    ' just read, so they must be set before this call.
                    temp.GenerateUTMFromGPS()

                    WayPoints.Add(temp)

                Catch ex As Exception

                End Try

            Next
        End If
        Return WayPoints.Count
    End Function

    ''' <summary>
    ''' The two radio buttons are kept mutually exclusive by hand: clicking one checks it and
    ''' unchecks the other.
    ''' </summary>
    Private Sub RadioButtonAppendWP_Click(sender As Object, e As EventArgs) Handles RadioButtonAppendWP.Click
        RadioButtonAppendWP.Checked = True
        RadioButtonRegenerateWP.Checked = Not RadioButtonAppendWP.Checked
    End Sub

    Private Sub RadioButtonRegenerateWP_Click(sender As Object, e As EventArgs) Handles RadioButtonRegenerateWP.Click
        RadioButtonRegenerateWP.Checked = True
        RadioButtonAppendWP.Checked = Not RadioButtonRegenerateWP.Checked
    End Sub

    ''' <summary>
    ''' The cache folder is always saved. The user is asked about saving waypoints only while
    ''' `bSavedToFile` is False.
    ''' </summary>
    Private Sub GridUI_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        SaveSetting(Me.ProductName, "Defaults", "MapCache", ToolStripTextBoxMapCacheDir.Text)
        If Not bSavedToFile Then
            If MessageBox.Show("Do you want save changed way points file?", "Saved way points", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                ToolStripButtonSave_Click(sender, e)
            End If
        End If
    End Sub

    Private Sub ButtonAccept_Click(sender As Object, e As EventArgs) Handles ButtonAccept.Click
        Try

            If NewGeneratedWayPoints Is Nothing Or NewGeneratedWayPoints.Count <= 0 Then
                Return

            End If

            ' When Append is not selected, the grid is emptied and the generated points replace
            ' the existing rows.
            If Not RadioButtonAppendWP.Checked Then
                Commands.Rows.Clear()
            End If

            For Each item In NewGeneratedWayPoints
                Dim i As Integer = Commands.Rows.Add()
                ' The generated point's `ToolsTip` becomes the row tag, and the row starts
                ' unpassed.
                ChangeCellValue(i, item.ToolsTip, item.lat, item.lng, item.alt, False, Commands)

            Next
            'redraw grid 
            Commands.Update()
            RedrawKml()
            ' Clearing the list and disabling the button stops the same batch from being added
            ' twice.
            NewGeneratedWayPoints.Clear()
            ButtonAccept.Enabled = False


        Catch ex As Exception

        End Try

    End Sub

    Private Sub TrackBar1_Scroll(sender As Object, e As EventArgs) Handles TrackBar1.Scroll
        Try

            SyncLock thisLock
                ' The track bar holds zoom times ten. For example, a value of 125 gives zoom 12.5.
                map.Zoom = TrackBar1.Value / 10
            End SyncLock
        Catch ex As Exception
        End Try
    End Sub

    Private Sub map_OnMapZoomChanged() Handles map.OnMapZoomChanged
        If map.Zoom > 0 Then
            Try
                ' This is the reverse of the track bar handler: zoom 12.5 becomes 125. A value
                ' outside the track bar's range throws and is ignored.
                TrackBar1.Value = CInt(map.Zoom * 10)
            Catch ex As Exception
            End Try
        End If
    End Sub

    Private Sub SaveDefaultPosForMap(currentloc As PointLatLng)
        Try

            ' Invariant culture keeps the decimal point a dot, so it cannot clash with the comma
            ' that separates latitude from longitude.
            Dim setting = currentloc.Lat.ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & currentloc.Lng.ToString(System.Globalization.CultureInfo.InvariantCulture)
            SaveSetting(Me.ProductName, "GMap", "LastPos", setting)
        Catch ex As Exception
        End Try
    End Sub

    Private Function GetDefaultPosForMap() As PointLatLng
        ' If the stored text does not split into two numbers that parse, the fallback coordinates
        ' set just below are kept.
        Dim setting As String = GetSetting(Me.ProductName, "GMap", "LastPos", "43.856052918, -79.354303877")
        Dim lat As Double = 43.856052918
        Dim lng As Double = -79.354303877
        Dim positions As String() = setting.Trim.Split(",")
        Try
            lat = Double.Parse(positions(0), System.Globalization.CultureInfo.InvariantCulture)
            lng = Double.Parse(positions(1), System.Globalization.CultureInfo.InvariantCulture)
        Catch ex As Exception
        End Try

        Return New PointLatLng(lat, lng)
    End Function

    Private Sub InitGMapcontrol()
        ' Tiles are fetched only from the server, while the cache location below is still set.
        map.Manager.Mode = AccessMode.ServerOnly ' server=only online ,cache=only cache
        DataFormat.MapCacheDir(ToolStripTextBoxMapCacheDir.Text)

        ' The tile cache lives in a "gmapcache" subfolder of the chosen directory, with a trailing
        ' separator.
        map.CacheLocation = ToolStripTextBoxMapCacheDir.Text & Path.DirectorySeparatorChar & "gmapcache" & Path.DirectorySeparatorChar
        GMap.NET.GMaps.Instance.OptimizeMapDb(Nothing)

        'set first postion 
        map.Position = GetDefaultPosForMap()

        Try
            ToolStripComboBoxZoom.Text = GetSetting(Me.ProductName, "GMap", "iZoom", "5")
        Catch ex As Exception
        End Try
        ' Called once by hand so the track bar matches the zoom that was just restored.
        map_OnMapZoomChanged()
    End Sub

    Private Sub map_OnTileLoadComplete(ByVal ElapsedMilliseconds As Long) Handles map.OnTileLoadComplete
        ' The zoom text box is updated through `BeginInvoke` so the control is changed on the
        ' form's thread. The call is skipped once the form is disposed, and the catch covers
        ' disposal that happens between the check and the call.
        Dim informer As New Windows.Forms.MethodInvoker(Sub() Me.ToolStripComboBoxZoom.Text = map.Zoom.ToString)
        Try
            If Not Me.IsDisposed Then
                Me.BeginInvoke(informer)
            End If
        Catch
        End Try
    End Sub

    Private Sub Commands_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles Commands.CellEndEdit
        RedrawKml()
        ' Any finished cell edit marks the waypoints as unsaved, which makes closing the form
        ' prompt to save.
        bSavedToFile = False
    End Sub

    ''' <summary>
    ''' Redraws the route from the grid. Any failure is swallowed, so a bad row never stops editing.
    ''' </summary>
    Private Sub RedrawKml()
        Try

            Dim WayPoints = New List(Of Locationwp)
            ' `ResortIndex` runs before the grid is read, so the export sees the grid after it has
            ' acted.
            ResortIndex(Commands)
            Dim wpCount As Integer = GetWayPointsListFromGridView(WayPoints, Commands)
            If wpCount > 0 Then
                writeKML(0, WayPoints, map, layerpolygons, WPRoute, chk_markers.Checked, chk_grid.Checked, CHK_internals.Checked, False, False, sDefaultRadius)
            Else
                ' An empty grid clears the drawing, so markers from deleted rows do not stay on
                ' the map.
                clearKml()
            End If
        Catch ex As Exception
        End Try

    End Sub

    Private Sub ToolStripTextBoxWPRadius_TextChanged(sender As Object, e As EventArgs) Handles ToolStripTextBoxWPRadius.TextChanged
        ' `TryParse` already stores the parsed radius. Text that does not parse falls back to
        ' `DEFAULT_WP_RADIUS`. The route is redrawn because the radius is passed to `writeKML`.
        If Not Single.TryParse(ToolStripTextBoxWPRadius.Text, sDefaultRadius) Then
            sDefaultRadius = DEFAULT_WP_RADIUS
        Else
            sDefaultRadius = Convert.ToSingle(ToolStripTextBoxWPRadius.Text)

        End If
        RedrawKml()
    End Sub
    Private Sub ToolStripTextBoxDefaultAlt_TextChanged(sender As Object, e As EventArgs) Handles ToolStripTextBoxDefaultAlt.TextChanged
        ' This check runs on every keystroke, so clearing the box shows the warning. There is no
        ' redraw because the default altitude only applies to points added later.
        If Not Single.TryParse(ToolStripTextBoxDefaultAlt.Text, sDefaultAlt) Then
            MessageBox.Show("Default altitude is not valid data.")
            sDefaultAlt = DEFAULT_WP_ALT
        End If
    End Sub

    Private Sub ToolStripButtonAddBelow_Click(sender As Object, e As EventArgs) Handles ToolStripButtonAddBelow.Click
        Dim currentrow As Integer = 0
        If Commands.CurrentRow Is Nothing Then
            currentrow = 0
        Else
            currentrow = Commands.CurrentRow.Index
        End If

        ' With at most one row, a plain row is added without default values. When the current row
        ' is the last one, a row is appended. Otherwise the new row is inserted just after the
        ' current one. In both of the last two cases the new row gets coordinates 0,0 and the
        ' default altitude.
        If Commands.RowCount <= 1 Then
            currentrow = Commands.Rows.Add()
        ElseIf Commands.RowCount = currentrow + 1 Then
            Dim item = Commands.Rows(currentrow)
            currentrow = Commands.Rows.Add()
            ChangeCellValue(currentrow, "", 0, 0, sDefaultAlt, False, Commands)
        Else
            Commands.Rows.Insert(currentrow + 1, 1)
            ChangeCellValue(currentrow + 1, "", 0, 0, sDefaultAlt, False, Commands)
        End If
        RedrawKml()
    End Sub

    Private Sub Commands_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs)


    End Sub

    Private Sub InsertWayPointToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InsertWayPointToolStripMenuItem.Click
        Dim currentrow As Integer = 0
        If Commands.CurrentRow Is Nothing Then
            currentrow = 0
        Else
            currentrow = Commands.CurrentRow.Index
        End If
        ' The prompt offers the current waypoint's 1-based number. Used as a 0-based insert index,
        ' that number places the new row just after it. For example, with row index 2 (waypoint 3)
        ' current, the input "3" inserts at index 3, which becomes waypoint 4.
        Dim inputvalue As String = (currentrow + 1).ToString("0")
        inputvalue = InputBox("Insert WP", "Insert WP after wp#", inputvalue)
        ' A cancelled prompt returns an empty string and stops the insert.
        If inputvalue Is String.Empty Then
            Return
        End If
        Try
            Commands.Rows.Insert(Integer.Parse(inputvalue), 1)
        Catch ex As Exception
            MessageBox.Show("Invalid insert position for " + ex.Message)
            Return
        End Try
        currentrow = Integer.Parse(inputvalue)
        ' The new waypoint takes the last mouse-down position on the map.
        ChangeCellValue(currentrow, "", MouseDownStart.Lat, MouseDownStart.Lng, sDefaultAlt, False, Commands)
        RedrawKml()
    End Sub

    Private Sub DeleteWayPointToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteWayPointToolStripMenuItem.Click

        Dim wpno As Integer = 1
        ' delete marker not a point.
        If CurentRectMarker IsNot Nothing Then

            ' A numeric tag is a 1-based waypoint row. A tag of the form "gridN" is a polygon
            ' corner.
            If Integer.TryParse(CurentRectMarker.InnerMarker.Tag.ToString, wpno) Then
                Try
                    Commands.Rows.RemoveAt(wpno - 1)

                Catch ex As Exception
                    MessageBox.Show("error selecting wp, please try again.")
                End Try
            ElseIf Integer.TryParse(CurentRectMarker.InnerMarker.Tag.ToString.Replace("grid", ""), wpno) Then
                Try
                    drawnpolygon.Points.RemoveAt(wpno - 1)
                    ' After a corner is removed, all corner markers are rebuilt and renumbered
                    ' from 1, so each tag again matches its index in `drawnpolygon.Points`.
                    drawnpolygonsoverlay.Markers.Clear()

                    Dim i As Integer = 1
                    For Each point As PointLatLng In drawnpolygon.Points
                        addpolygonmarkergrid(i.ToString, point.Lng, point.Lat, 0)
                        i += 1
                    Next
                    map.UpdatePolygonLocalPosition(drawnpolygon)
                    map.Invalidate()

                Catch ex As Exception
                    MessageBox.Show("Remove point Failed. Please try again.")
                End Try
            End If
        ElseIf groupmarkers.Count > 0 Then
            ' Rows are walked from last to first so that each removal does not shift the rows
            ' still to be checked. `groupmarkers` holds 1-based numbers, so with the group {2,4}
            ' row index 3 is removed before row index 1.
            For i As Integer = Commands.Rows.Count To 1 Step -1
                Try
                    If groupmarkers.Contains(i) Then

                        Commands.Rows.RemoveAt(i - 1)
                    End If
                Catch ex As Exception
                    MessageBox.Show("error selecting wp, please try again.")
                End Try

            Next
            groupmarkers.Clear()
        End If
        If currentMarker IsNot Nothing Then
            CurentRectMarker = Nothing

        End If
        RedrawKml()
    End Sub

    Private Sub ClearAllWayPointToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ClearAllWayPointToolStripMenuItem.Click, ToolStripButtonClearAll.Click
        Commands.CurrentCell = Nothing
        Commands.Rows.Clear()
        RedrawKml()
    End Sub

    Private Sub ToolStripButtonDelCurr_Click(sender As Object, e As EventArgs) Handles ToolStripButtonDelCurr.Click

        Try
            Dim wpno As Integer = 0
            If Commands.CurrentRow Is Nothing Then
                wpno = -1
            Else
                wpno = Commands.CurrentRow.Index
            End If

            ' `wpno` is -1 when no row is current, and that case shows a message instead of
            ' removing a row.
            If wpno >= 0 Then
                Commands.Rows.RemoveAt(wpno)
                RedrawKml()
            Else
                MessageBox.Show("Please make sure select valid way point from list")
            End If
        Catch ex As Exception
            MessageBox.Show("error selecting wp, please try again. " & ex.Message)
        End Try
    End Sub

    Private Sub ToolStripButtonUp_Click(sender As Object, e As EventArgs) Handles ToolStripButtonUp.Click
        ' Grid.CurrentCell is current cell selected in the grid.
        'Grid.CurrentRow.Index = current row
        ' Grid.Rows.Remove(r as datagridviewrow) = remove and row from Grid
        Try

            Dim rowindex As Integer = 0
            If Commands.CurrentRow Is Nothing Then
                rowindex = 0
            Else
                rowindex = Commands.CurrentRow.Index
            End If
            ' The first row cannot move up. With no current row, `rowindex` stays 0, so the
            ' message is shown.
            If rowindex > 0 Then
                rowindex = Commands.CurrentRow.Index
                Dim copy As DataGridViewRow = Commands.CurrentRow
                Commands.Rows.Remove(copy)
                ' The row object is removed and reinserted one place higher. For example, a row at
                ' index 3 moves to index 2.
                Commands.Rows.Insert(rowindex - 1, copy)

                rowindex = rowindex - 1
                RedrawKml()
            Else
                MessageBox.Show("Please select way point from list firstly")
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ToolStripButtonMoveDown_Click(sender As Object, e As EventArgs) Handles ToolStripButtonMoveDown.Click
        ' Grid.CurrentCell is current cell selected in the grid.
        'Grid.CurrentRow.Index = current row
        ' Grid.Rows.Remove(r as datagridviewrow) = remove and row from Grid
        Try

            Dim rowindex As Integer = 0
            If Commands.CurrentRow Is Nothing Then
                rowindex = -1
            Else
                rowindex = Commands.CurrentRow.Index
            End If
            ' Both no selection (-1) and the last row are refused, so the reinsert at `rowindex +
            ' 1` stays within the grid.
            If rowindex >= 0 AndAlso rowindex < Commands.Rows.Count - 1 Then
                rowindex = Commands.CurrentRow.Index
                Dim copy As DataGridViewRow = Commands.CurrentRow
                Commands.Rows.Remove(copy)
                Commands.Rows.Insert(rowindex + 1, copy)
                rowindex = rowindex + 1
                RedrawKml()
            Else
                MessageBox.Show("Please select way point from list firstly")
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub ToolStripButtonCheckAllPassed_Click(sender As Object, e As EventArgs) Handles ToolStripButtonCheckAllPassed.Click
        Try
            For i As Integer = 0 To Commands.Rows.Count - 1
                ' Every row's Passed box is set, and the route is redrawn because the Passed flag
                ' is read into each waypoint.
                CType(Commands.Rows(i).Cells(Commands.Columns("Passed").Index), DataGridViewCheckBoxCell).Value = True
            Next
            RedrawKml()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ToolStripButtonUncheckAllPassed_Click(sender As Object, e As EventArgs) Handles ToolStripButtonUncheckAllPassed.Click
        Try
            For i As Integer = 0 To Commands.Rows.Count - 1
                ' Clears the Passed box on every row, then redraws the route.
                CType(Commands.Rows(i).Cells(Commands.Columns("Passed").Index), DataGridViewCheckBoxCell).Value = False
            Next
            RedrawKml()
        Catch ex As Exception
        End Try
    End Sub

End Class
