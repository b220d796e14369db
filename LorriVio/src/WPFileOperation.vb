' Reads and writes waypoint text files, and shows waypoints both as rows in a DataGridView and as
' markers, a polygon or a route on a GMap overlay. readwpfile turns a file into a Locationwp list
' and loads its "Option=" line into the shared GeneralRule fields. writeKML then filters that list
' and draws it, calling addpolygonmarker for each point and RegenerateWPPolygon for the route.
' CreateWPList fills the grid through ChangeCellValue, and savewaypoints and SaveWaypointsUMT
' write the grid back out. The grid columns must be named with the Header constants, and option
' values pass through the shared GeneralRule fields rather than through the GeneralSet arguments.
Imports GMap.NET.WindowsForms
Imports GMap.NET.WindowsForms.Markers
Imports GMap.NET
Imports System.IO
Public Class WPFileOperation
#Region "Waypoint rule"
    ''' <summary>
    ''' Saved as the third field of the Option line: savewaypoints writes it with CInt and
    ''' readwpfile reads it back with Integer.Parse and CType, so 0 means Relative and 1 means GPS.
    ''' </summary>
    Public Enum eAltType
        Relative = 0
        GPS = 1
    End Enum
    Public Enum eVerifyAlt
        VerifyAlt = 0
        NotVerifyAlt = 1
    End Enum
    ''' <summary>
    ''' Every setting is Shared, so an instance holds only Reserved; readers and writers go straight
    ''' to the shared fields, and all callers see one set of values.
    ''' </summary>
    Structure GeneralRule
        ''' <summary>
        ''' First field of the Option line, and it is replaced whenever a file with that field is
        ''' read.
        ''' </summary>
        Public Shared WPRadius As Double = 5
        Public Shared DefaultAlt As Double = 90
        Public Shared AltType As eAltType = eAltType.Relative
        ''' <summary>
        ''' Fourth field of the Option line; it is Single, so it is parsed back with Single.Parse.
        ''' </summary>
        Public Shared WPCheckAlt As Single = 1
        Private Reserved As Integer
    End Structure
#End Region
    ''' <summary>
    ''' ChangeCellValue finds columns by these names, so the grid's column names must match them
    ''' exactly, including "Lng" for longitude.
    ''' </summary>
    Public Const HeaderIndex As String = "Index"
    Public Const HeaderTag As String = "Tag"
    Public Const HeaderPassed As String = "Passed"
    Public Const HeaderLat As String = "Lat"
    Public Const HeaderLon As String = "Lng"
    Public Const HeaderAlt As String = "Alt"


    ''' <summary>
    ''' The dialog result is not checked: a cancel leaves FileName empty, File.Exists is then False
    ''' and "" is returned, so the caller only gets back a path that exists.
    ''' </summary>
    Public Shared Function SelecAndOpentWayPointFile(ByVal strDir As String) As String
        Using fd As New OpenFileDialog()
            fd.InitialDirectory = strDir
            fd.Filter = "All Supported Types|*.txt;"
            Dim result = fd.ShowDialog()
            Dim file = fd.FileName

            If System.IO.File.Exists(file) Then
                Return file
            Else
                Return ""
            End If
        End Using
    End Function

    ''' <summary>
    ''' Cache behind WP_Default_Path_Name; Nothing and "" both mean "not loaded yet".
    ''' </summary>
    Private Shared WP_Path_Name_value As String = Nothing
    Public Shared Property WP_Default_Path_Name As String
        Get
            ' A single space is not a directory, so a missing registry value falls through to the
            ' Documents fallback; after a failed MkDir the cache holds " ", which is neither
            ' Nothing nor "", so later reads return it without retrying.
            If WP_Path_Name_value = Nothing Or WP_Path_Name_value = "" Then
                WP_Path_Name_value = GetSetting(DataFormat.RegProductName, "Defaults", "WP_Default_Path", " ")
                If Not My.Computer.FileSystem.DirectoryExists(WP_Path_Name_value) Then
                    'my documents
                    WP_Path_Name_value = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\ClosedFile"
                    Try
                        If Not IO.Directory.Exists(WP_Path_Name_value) Then
                            MkDir(WP_Path_Name_value)
                        End If
                    Catch ex As Exception
                        WP_Path_Name_value = " "
                    End Try

                End If
            End If
            Return WP_Path_Name_value
        End Get
        Set(value As String)
            ' Persists at once under the same product, section and key that the getter reads, so
            ' the value survives restarts.
            WP_Path_Name_value = value
            SaveSetting(DataFormat.RegProductName, "Defaults", "WP_Default_Path", WP_Path_Name_value)
        End Set
    End Property
    ''' <summary>
    ''' Writes the grid in the format readwpfile accepts: a "GEM WP 001" line, an Option line, then
    ''' one tab-separated row per grid row. Each row holds a 1-based index, tag, passed flag, and
    ''' lat, lon and alt with six decimals. Returns True only when the file was written; a cancel or
    ''' an exception returns False.
    ''' </summary>
    Public Shared Function savewaypoints(ByRef wpfilename As String, ByRef commands As DataGridView,
                                         ByRef Tag As DataGridViewTextBoxColumn,
                                         ByRef Passed As DataGridViewCheckBoxColumn,
                                         ByRef Lat As DataGridViewTextBoxColumn,
                                         ByRef Lon As DataGridViewTextBoxColumn,
                                         ByRef Alt As DataGridViewTextBoxColumn,
                                         ByRef GeneralSet As WPFileOperation.GeneralRule) As Boolean
        Using Savewpfiledialog As New SaveFileDialog
            Savewpfiledialog.Filter = "Way Points|*.txt"
            Savewpfiledialog.DefaultExt = ".txt"
            Savewpfiledialog.FileName = wpfilename
            Dim result = Savewpfiledialog.ShowDialog()
            Dim file = Savewpfiledialog.FileName
            ' Cancel or an empty name skips writing and falls through to Return False.
            If (result = DialogResult.OK And file <> "") Then
                Try
                    ' False overwrites any existing file. With default settings the Option line is
                    ' "Option=5,90,0,1", and a row reads e.g.
                    ' "1\tA\tTrue\t32.100000\t35.200000\t90.000000".
                    Using writer As New StreamWriter(file, False)
                    'Write head
                    '000 Mark flag timestamp
                    'GEM WP 001
                    '# Home File Rev 1        <commnet, in the case of home>
                    'Option=percent, default alt, relative, hor chk, ver chk
                    writer.WriteLine("GEM WP 001")
                    'NO UTM - only GPS
                    writer.WriteLine("Option=" & WPFileOperation.GeneralRule.WPRadius.ToString(System.Globalization.CultureInfo.InvariantCulture) & "," &
                                     WPFileOperation.GeneralRule.DefaultAlt.ToString(System.Globalization.CultureInfo.InvariantCulture) & "," &
                                     CInt(WPFileOperation.GeneralRule.AltType).ToString & "," &
                                     WPFileOperation.GeneralRule.WPCheckAlt.ToString(System.Globalization.CultureInfo.InvariantCulture))
                    'Write body
                    For index = 0 To commands.Rows.Count - 1
                        'Write index
                        writer.Write(index + 1)
                        'Write tag
                        writer.Write(vbTab + commands.Rows(index).Cells.Item(Tag.Index).Value.ToString())
                        'Write passed
                        writer.Write(vbTab + commands.Rows(index).Cells.Item(Passed.Index).Value.ToString())
                        'Write Lat
                        writer.Write(vbTab + Double.Parse(commands.Rows(index).Cells.Item(Lat.Index).Value.ToString()).ToString("0.000000", New System.Globalization.CultureInfo("en-US")))
                        'Write Lon
                        writer.Write(vbTab + Double.Parse(commands.Rows(index).Cells.Item(Lon.Index).Value.ToString()).ToString("0.000000", New System.Globalization.CultureInfo("en-US")))
                        'Write Alt
                        writer.Write(vbTab + Double.Parse(commands.Rows(index).Cells.Item(Alt.Index).Value.ToString()).ToString("0.000000", New System.Globalization.CultureInfo("en-US")))
                        ' Lat and lon cells hold seven decimals from ChangeCellValue but are
                        ' parsed in the current culture and rewritten with six, so "32.1234567" is
                        ' saved as "32.123457".
                        writer.WriteLine("")
                    Next
                    ' Rows written before a failing cell stay in the file, because the writer is
                    ' closed as the exception leaves the Using.
                    writer.Close()
                    End Using
                    ' Only reached after every row was written, so the caller's ByRef name changes
                    ' only on success.
                    wpfilename = file

                Catch ex As Exception
                    MsgBox(ex.Message)
                    Return False
                End Try
                Return True
            End If
            Return False
        End Using
    End Function
    ''' <summary>
    ''' Returns how many points were added. The list is cleared only when append is False and only
    ''' after the header passes, so a rejected file leaves it untouched. Lines starting with "#" are
    ''' skipped, lines with "=" set options, and other lines become points. A saved row
    ''' "1\tA\tTrue\t32.100000\t35.200000\t90.000000" gives Tag 1, ToolsTip "A", pass True, lat
    ''' 32.1, lng 35.2, alt 90.
    ''' </summary>
    Public Shared Function readwpfile(ByVal file As String, ByRef ListOfPoint As List(Of Locationwp), ByRef GeneralSet As WPFileOperation.GeneralRule, Optional append As Boolean = False) As Integer
        Dim iPointsAdded As Integer = 0
        Dim endoffile As Boolean = False
        Dim inputline As String
        Try
            Using sr As New StreamReader(file)

            ' An empty file is rejected before any read, so nothing is cleared.
            If sr.EndOfStream Then
                MsgBox("Invalid Waypoint file")
                Return iPointsAdded
            End If
            '// read file reply
            inputline = sr.ReadLine()
            ' The first line only has to contain "GEM WP" somewhere, so later revision numbers are
            ' also accepted.
            If inputline Is Nothing Or Not inputline.Contains("GEM WP") Then
                MsgBox("Invalid Waypoint file")
                Return iPointsAdded
            End If
            If Not append Then
                ListOfPoint.Clear()
            End If

            ' Reads until the stream ends; only exceptions leave the loop early.
            While Not endoffile And Not sr.EndOfStream
                'Read the file
                inputline = sr.ReadLine()
                If Not inputline.StartsWith("#") Then
                    If inputline.Contains("=") Then
                        ' "Option=5,90,0,1" splits into "Option" and "5,90,0,1". The options are
                        ' then split on tab or comma and taken by position, so a shorter list
                        ' changes only the leading settings and keeps the rest.
                        Dim cmd() = inputline.Split(New String() {"="}, StringSplitOptions.RemoveEmptyEntries)
                        Dim options() = cmd(1).Split(New String() {vbTab, ","}, StringSplitOptions.RemoveEmptyEntries)
                        ' A bad option value is not caught per line: it jumps to the outer
                        ' handler, reading stops, and the points already added stay in the list.
                        If options.Length > 0 Then
                            ' Option values are written and parsed with the invariant culture,
                            ' like the coordinates.
                            WPFileOperation.GeneralRule.WPRadius = Double.Parse(options(0), System.Globalization.CultureInfo.InvariantCulture)
                        End If
                        If options.Length > 1 Then
                            ' Parsed as Double but narrowed through CSng before it is stored.
                            WPFileOperation.GeneralRule.DefaultAlt = CSng(Double.Parse(options(1), System.Globalization.CultureInfo.InvariantCulture))
                        End If
                        If options.Length > 2 Then
                            ' The integer is cast without checking it against eAltType, so any
                            ' number is stored as it stands.
                            WPFileOperation.GeneralRule.AltType = CType(Integer.Parse(options(2)), eAltType)
                        End If
                        If options.Length > 3 Then
                            WPFileOperation.GeneralRule.WPCheckAlt = Single.Parse(options(3), System.Globalization.CultureInfo.InvariantCulture)
                        End If
                    Else
                        ' StringSplitOptions.None keeps empty fields, so an empty tag does not
                        ' shift lat, lng and alt into the wrong positions.
                        Dim cmd() = inputline.Split(New String() {vbTab, ","}, StringSplitOptions.None)
                        If cmd.Length >= 5 Then
                            ' Per-line handler: a malformed point line is reported and skipped,
                            ' and reading goes on with the next line.
                            Try
                                Dim temp As New Locationwp
                                ' The first field is the 1-based row number written by
                                ' savewaypoints, so Tag reflects the file position.
                                temp.Tag = Integer.Parse(cmd(0))
                                temp.ToolsTip = cmd(1)
                                temp.pass = Boolean.Parse(cmd(2))
                                temp.lat = Double.Parse(cmd(3), New System.Globalization.CultureInfo("en-US"))
                                temp.lng = Double.Parse(cmd(4), New System.Globalization.CultureInfo("en-US"))
                                temp.alt = Double.Parse(cmd(5), New System.Globalization.CultureInfo("en-US"))
                                temp.GenerateUTMFromGPS()
                                ListOfPoint.Add(temp)
                                iPointsAdded += 1
                            Catch ex As Exception
                                MsgBox("Line invalid" & vbLf & _
                                       inputline & " for " & ex.Message)
                            End Try
                        End If
                    End If
                End If
            End While

            ' The outer handler below covers open failures and option parse errors; either way the
            ' count added so far is returned.
            sr.Close()
            End Using

        Catch ex As Exception

            MsgBox("Can't open file! " & ex.Message)
        End Try
        Return iPointsAdded
    End Function
    ''' <summary>
    ''' Adds two markers per call: a GMapMarkerWP carrying the index and icon, and a GMapMarkerRect
    ''' that wraps it through InnerMarker with the same Tag and radius. Note the order lng, lat in
    ''' the parameters but lat, lng in PointLatLng. Any exception is swallowed, so that waypoint
    ''' just gets no markers.
    ''' </summary>
    Public Shared Sub addpolygonmarker(ByRef layerpolygons As GMapOverlay, ByVal tooltip As String, ByVal Index As Object,
                                       ByVal lng As Double, ByVal lat As Double, ByVal alt As Single,
                                       ByVal point_color As Nullable(Of System.Drawing.Color), ByVal WPRad As Single,
                                       ByVal ToolTipMode As GMap.NET.WindowsForms.MarkerTooltipMode)
        Try
            Dim point = New PointLatLng(lat, lng)
            Dim temp As GMapMarker
            Dim type As GMarkerGoogleType = GMarkerGoogleType.green
            ' Only Red selects red_small; any other colour, and a Nothing colour whose lifted
            ' comparison is not True, gives the green icon.
            If point_color = System.Drawing.Color.Red Then
                type = GMarkerGoogleType.red_small
            Else
                type = GMarkerGoogleType.green
            End If
            temp = New GMapMarkerWP(point, Index, type)
            temp.ToolTipMode = ToolTipMode
            temp.ToolTipText = tooltip
            temp.Tag = Index
            'These area are grid marker (wide one)
            Dim temp2 As New GMapMarkerRect(point)

            temp2.InnerMarker = temp
            temp2.Tag = Index
            temp2.wprad = WPRad

            ' With no colour the rectangle keeps its own default colour.
            If point_color IsNot Nothing Then
                temp2.Color = point_color
            End If

            layerpolygons.Markers.Add(temp)
            ' Both markers go into the same overlay, so its marker count is twice the waypoint
            ' count.
            layerpolygons.Markers.Add(temp2)

        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Draws cmds as markers plus an optional closed polygon, then replaces cmds in place with the
    ''' points it kept. Points whose ToolsTip is "M" are dropped unless bAddInternal is True. The
    ''' return value counts only non-"M" points: for tips "A","M","B" with bAddInternal True it
    ''' returns 2 while markers are numbered iStartIdx+1 to iStartIdx+3. In bExperiment mode markers
    ''' use each point's Tag and always show tooltips.
    ''' </summary>
    Public Shared Function writeKML(ByVal iStartIdx As Integer, ByRef cmds As List(Of Locationwp),
                                     ByRef gMap As GMapControl, ByRef layerpolygons As GMapOverlay,
                                     ByRef wppoly As GMapPolygon,
                                     ByVal bShowMarker As Boolean, bShowGrid As Boolean, bAddInternal As Boolean,
                                     Optional bExperiment As Boolean = False, Optional bAppend As Boolean = False,
                                     Optional DefaultWPRadius As Single = 5) As Integer
        Dim iLastMissionWP As Integer = 0
        Dim wppolygon As New List(Of PointLatLng)

        ' An empty or missing list returns 0 without touching the overlay or the map.
        If cmds Is Nothing OrElse cmds.Count = 0 Then
            Return iLastMissionWP
        End If

        ' The overlay is created once under the id "WPPolygons" and handed back through ByRef;
        ' later calls clear its polygons and markers unless bAppend is set, while routes stay.
        If layerpolygons Is Nothing Then
            layerpolygons = New GMapOverlay("WPPolygons")
            gMap.Overlays.Add(layerpolygons)
        ElseIf Not bAppend Then
            layerpolygons.Polygons.Clear()
            layerpolygons.Markers.Clear()
        End If
        ' Holds redraws while markers are added; it is released and the map invalidated once at
        ' the end.
        gMap.HoldInvalidation = True

        Dim colour As System.Drawing.Color = Drawing.Color.Green
        Dim i As Integer = iStartIdx

        'Overlay polygon
        Dim templist = New List(Of Locationwp)
        For Each temp In cmds

            If temp.ToolsTip = "M" And bAddInternal = False Then
                Continue For
            End If
            templist.Add(temp)

            wppolygon.Add(New PointLatLng(temp.lat, temp.lng))

            If (temp.ToolsTip <> "M") Then
                iLastMissionWP += 1
            End If

            'Normal
            i += 1
            If (bShowMarker) Then


                ' colour is only updated when markers are shown, so the polygon takes the last
                ' kept point's colour, or stays green when bShowMarker is False.
                If temp.pass Then
                    colour = Drawing.Color.Green
                Else
                    colour = Drawing.Color.Red
                End If

                If bExperiment Then
                    addpolygonmarker(layerpolygons, temp.ToolsTip, temp.Tag, temp.lng, temp.lat, temp.alt, colour, DefaultWPRadius, MarkerTooltipMode.Always)
                Else
                    addpolygonmarker(layerpolygons, temp.ToolsTip, i, temp.lng, temp.lat, temp.alt, colour, DefaultWPRadius, MarkerTooltipMode.OnMouseOver)
                End If

            End If

        Next

        'add polygons
        If bShowGrid Then
            ' The stroke colour and width are set only when the polygon is first created; a reused
            ' polygon keeps its old colour. The Contains check keeps it from being added twice.
            If wppoly Is Nothing Then
                wppoly = New GMapPolygon(wppolygon, "Grid")
                wppoly.Stroke.Color = colour
                wppoly.Fill = Brushes.Transparent
                wppoly.Stroke.Width = 2
                layerpolygons.Polygons.Add(wppoly)
            Else
                If Not bAppend Then wppoly.Clear()
                For Each wp In wppolygon
                    wppoly.Points.Add(wp)
                Next
                If Not layerpolygons.Polygons.Contains(wppoly) Then layerpolygons.Polygons.Add(wppoly)
            End If
        End If
        ' cmds is the caller's list object, so the caller sees the filtered points afterwards.
        cmds.Clear()
        cmds.AddRange(templist)

        gMap.HoldInvalidation = False
        gMap.Invalidate()

        Return iLastMissionWP
    End Function

    ''' <summary>
    ''' Appends wproute to the route, creating it when it is Nothing and emptying it first unless
    ''' bAppend is set. The pen is rebuilt each call with width 2 in PointColor. The line is dashed
    ''' only when the route's last point from before this call has a GetDistance below 5000 to both
    ''' the first and the last new point; otherwise it is solid. Any exception is swallowed.
    ''' </summary>
    Public Shared Sub RegenerateWPPolygon(ByRef layerpolygons As GMapOverlay, ByRef route As GMapRoute, ByRef wproute As List(Of PointLatLng), PointColor As System.Drawing.Color, Optional bAppend As Boolean = False)
        Try
            Dim count As Integer = wproute.Count

            Dim pointIndex As Integer = 0

            Dim homeloc As New PointLatLngAlt()
            Dim firstpnt As New PointLatLngAlt()
            Dim lastpnt As New PointLatLngAlt()

            ' Add Home Position
            If (route Is Nothing) Then
                route = New GMapRoute("WP Route")
            Else
                If (Not bAppend) Then
                    ' Clear segments marked as seperated
                    route.Clear()
                    route.Points.Clear()
                End If
            End If


            ' Read after the possible clear, so homeloc only comes from earlier points in append
            ' mode; otherwise it keeps its default-constructed value.
            If route.Points.Count > 0 Then
                homeloc = route.Points(route.Points.Count - 1)
            End If

            pointIndex = 0

            For Each fpoint In wproute
                If pointIndex = 0 Then
                    firstpnt = fpoint
                End If

                ' With an empty wproute neither firstpnt nor lastpnt is set, and no points are
                ' added.
                If pointIndex = (count - 1) Then
                    lastpnt = fpoint
                End If

                route.Points.Add(fpoint)
                pointIndex += 1
            Next

            route.Stroke = New System.Drawing.Pen(PointColor, 2)
            route.Stroke.DashStyle = Drawing2D.DashStyle.Solid

            If route.Points.Count > 0 Then
                If homeloc.GetDistance(lastpnt) < 5000 AndAlso homeloc.GetDistance(firstpnt) < 5000 Then
                    route.Stroke.DashStyle = Drawing2D.DashStyle.Dash
                End If
            End If

            ' The route is added to the overlay only once, so repeated calls keep a single route
            ' entry.
            If Not layerpolygons.Routes.Contains(route) Then layerpolygons.Routes.Add(route)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Same filtering, numbering, return value and in-place replacement of cmds as the polygon
    ''' writeKML, but it draws a route through RegenerateWPPolygon. colour is computed for every
    ''' kept point, whether or not markers are shown. allwpspassed becomes False if any kept point
    ''' has pass False, which turns the whole route red.
    ''' </summary>
    Public Shared Function writeKML(ByVal iStartIdx As Integer, ByRef cmds As List(Of Locationwp),
                                    ByRef gMap As GMapControl, ByRef layerpolygons As GMapOverlay,
                                    ByRef route As GMapRoute, ByVal bShowMarker As Boolean, bShowGrid As Boolean, bAddInternal As Boolean, Optional bExperiment As Boolean = False, Optional bAppend As Boolean = False, Optional DefaultWPRadius As Single = 5) As Integer
        Dim iLastMissionWP As Integer = 0
        Dim wppolygon As New List(Of PointLatLng)
        Dim allwpspassed As Boolean = True

        If cmds Is Nothing OrElse cmds.Count = 0 Then
            Return iLastMissionWP
        End If

        ' Only polygons and markers are cleared here; the route is cleared or appended by
        ' RegenerateWPPolygon according to bAppend.
        If layerpolygons Is Nothing Then
            layerpolygons = New GMapOverlay("WPPolygons")
            gMap.Overlays.Add(layerpolygons)
        ElseIf Not bAppend Then
            layerpolygons.Polygons.Clear()
            layerpolygons.Markers.Clear()
        End If

        gMap.HoldInvalidation = True

        Dim colour As System.Drawing.Color = Drawing.Color.Green
        Dim i As Integer = iStartIdx

        'Overlay polygon
        Dim templist = New List(Of Locationwp)
        For Each temp In cmds

            If temp.ToolsTip = "M" And bAddInternal = False Then
                Continue For
            End If
            templist.Add(temp)

            wppolygon.Add(New PointLatLng(temp.lat, temp.lng))

            If (temp.ToolsTip <> "M") Then
                iLastMissionWP += 1
            End If

            'Normal
            i += 1
            If (temp.pass) Then
                colour = Drawing.Color.Green
            Else
                colour = Drawing.Color.Red
                allwpspassed = False
            End If


            If (bShowMarker) Then
                If bExperiment Then
                    addpolygonmarker(layerpolygons, temp.ToolsTip, temp.Tag, temp.lng, temp.lat, temp.alt, colour, DefaultWPRadius, MarkerTooltipMode.Always)
                Else
                    addpolygonmarker(layerpolygons, temp.ToolsTip, i, temp.lng, temp.lat, temp.alt, colour, DefaultWPRadius, MarkerTooltipMode.OnMouseOver)
                End If

            End If

        Next

        'Modify route
        If bShowGrid Then
            ' With passed flags True, False, True, allwpspassed is False and the route is drawn
            ' red; IIf returns Object, which is converted to Color here.
            RegenerateWPPolygon(layerpolygons, route, wppolygon, IIf(allwpspassed, Drawing.Color.Green, Drawing.Color.Red), bAppend)
        ElseIf route IsNot Nothing Then
            route.Clear()
            route.Points.Clear()
        End If

        cmds.Clear()
        cmds.AddRange(templist)

        gMap.HoldInvalidation = False
        gMap.Invalidate()

        Return iLastMissionWP
    End Function
    ''' <summary>
    ''' Fills the grid from cmds, after clearing it unless append is set. val starts one below the
    ''' row count and each Rows.Add raises the count by one, so the check is True on every pass.
    ''' Each point therefore gets a newly added row, and the index returned by Rows.Add is the row
    ''' that gets filled.
    ''' </summary>
    Public Shared Sub CreateWPList(ByRef CommandsGridView As DataGridView, ByRef cmds As List(Of Locationwp), Optional append As Boolean = False)
        ' Clears the current cell before rows are removed, so no removed row is left as the
        ' current cell.
        CommandsGridView.CurrentCell = Nothing

        If Not append Then CommandsGridView.Rows.Clear()

        ' An empty list still clears the grid when append is False, and it returns before
        ' SuspendLayout, so no suspend is left open.
        If cmds.Count = 0 Then
            Return
        End If

        Dim i As Integer
        CommandsGridView.SuspendLayout()
        ' The grid is disabled and its layout suspended while rows are added, and both are
        ' restored after the loop.
        CommandsGridView.Enabled = False
        Dim val As Integer = CommandsGridView.Rows.Count - 1
        For Each temp As Locationwp In cmds
            val = val + 1
            i = val

            If (val + 1) >= CommandsGridView.Rows.Count Then
                i = CommandsGridView.Rows.Add()
            End If

            WPFileOperation.ChangeCellValue(i, temp.ToolsTip, temp.lat, temp.lng, temp.alt, temp.pass, CommandsGridView)
        Next
        CommandsGridView.Enabled = True
        CommandsGridView.ResumeLayout()
    End Sub
    ''' <summary>
    ''' Writes one row: the Index column gets iRow+1, so row 0 shows 1. Lat and lng are formatted
    ''' with seven decimals and alt with two, in the current culture (lat 32.1 becomes
    ''' "32.1000000"). savewaypoints and SaveWaypointsUMT parse them back in that same culture. A
    ''' failure part-way leaves the earlier cells set and is swallowed.
    ''' </summary>
    Public Shared Sub ChangeCellValue(ByVal iRow As Integer, ByVal strTag As String, ByVal lat As Double, ByVal lng As Double, ByVal alt As Single, ByVal pass As Boolean, ByRef CommandsGridView As DataGridView)
        Try
            CType(CommandsGridView.Rows(iRow).Cells.Item(CommandsGridView.Columns(HeaderIndex).Index), DataGridViewTextBoxCell).Value = iRow + 1
            CType(CommandsGridView.Rows(iRow).Cells.Item(CommandsGridView.Columns(HeaderTag).Index), DataGridViewTextBoxCell).Value = strTag
            ' TryCast yields Nothing when the Passed cell is not a checkbox cell; the resulting
            ' exception is caught below.
            TryCast(CommandsGridView.Rows(iRow).Cells.Item(CommandsGridView.Columns(HeaderPassed).Index), DataGridViewCheckBoxCell).Value = pass
            CType(CommandsGridView.Rows(iRow).Cells.Item(CommandsGridView.Columns(HeaderLat).Index), DataGridViewTextBoxCell).Value = lat.ToString("0.0000000")
            CType(CommandsGridView.Rows(iRow).Cells.Item(CommandsGridView.Columns(HeaderLon).Index), DataGridViewTextBoxCell).Value = lng.ToString("0.0000000")
            CType(CommandsGridView.Rows(iRow).Cells.Item(CommandsGridView.Columns(HeaderAlt).Index), DataGridViewTextBoxCell).Value = alt.ToString("0.00")
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Uses the overlay id "WPPolygons" that writeKML gives the overlay when it creates it.
    ''' </summary>
    Public Shared Sub ZoomAndCenterWPPolygon(ByRef GMapControl As GMapControl)
        GMapControl.ZoomAndCenterMarkers("WPPolygons")
    End Sub

#Region "Mission Planner Functions"
    ''' <summary>
    ''' Writes one "x y" line per grid row, each with two decimals and separated by a space, taken
    ''' from the utmpos built from the row's lat, lon and alt. UTMFielName is emptied first and set
    ''' only on success. The dialog opens in WPFilename's folder when that file exists, else in the
    ''' local app-data path. A cancel leaves FileName empty and returns False.
    ''' </summary>
    Public Shared Function SaveWaypointsUMT(ByRef UTMFielName As String, ByVal WPFilename As String,
                                         ByRef commands As DataGridView,
                                         ByRef Tag As DataGridViewTextBoxColumn,
                                         ByRef Passed As DataGridViewCheckBoxColumn,
                                         ByRef Lat As DataGridViewTextBoxColumn,
                                         ByRef Lon As DataGridViewTextBoxColumn,
                                         ByRef Alt As DataGridViewTextBoxColumn) As Boolean
        Try
            Using Savewpfiledialog As New SaveFileDialog
                UTMFielName = ""
                Savewpfiledialog.Filter = "Way Points in UMT|*.utm"
                Savewpfiledialog.DefaultExt = ".utm"
                If System.IO.File.Exists(WPFilename) Then
                    Savewpfiledialog.InitialDirectory = System.IO.Path.GetDirectoryName(System.IO.Path.GetFullPath(WPFilename))
                Else
                    Savewpfiledialog.InitialDirectory = Application.LocalUserAppDataPath
                End If
                Dim result = (Savewpfiledialog.ShowDialog())
                Dim file = Savewpfiledialog.FileName
                If (file <> "") Then
                    Try
                        Using writer As New System.IO.StreamWriter(file, False)

                        For index = 0 To commands.Rows.Count - 1
                            ' Cell values are parsed in the current culture, matching how
                            ' ChangeCellValue formatted them.
                            Dim temppos As New PointLatLngAlt(Double.Parse(commands.Rows(index).Cells(Lat.Index).Value),
                                                              Double.Parse(commands.Rows(index).Cells(Lon.Index).Value),
                                                              Double.Parse(commands.Rows(index).Cells(Alt.Index).Value))

                            Dim temputmpos As New utmpos(temppos)

                            Dim line As String = temputmpos.x.ToString("0.00") & " " & temputmpos.y.ToString("0.00")

                            writer.Write(line)

                            writer.WriteLine("")
                        Next

                        writer.Close()
                        End Using
                    Catch ex As Exception
                        ' A write failure is reported and returns False; an exception outside this
                        ' block is swallowed, and the function then returns its default False.
                        MsgBox(ex.Message)
                        Return False
                    End Try
                    UTMFielName = file
                    Return True
                End If

                Return False
            End Using
        Catch ex As Exception
        End Try
    End Function
#End Region

End Class
