' Stand-in for GMap.NET 1.7 (GMap.NET.Core and GMap.NET.WindowsForms), offline: no tiles, no geocoder, no cache.
' GMapControl draws its overlays' polygons, routes and markers on a blank canvas by Web Mercator.
' Only the members LorriVio uses, plus what marker subclasses need (LocalPosition, Offset, Size, OnRender).
Imports System.Drawing.Drawing2D
Imports System.Linq
Imports GMap.NET.MapProviders
Imports GMap.NET.Projections
Imports GMap.NET.WindowsForms.ToolTips

Namespace GMap.NET
    Public Structure PointLatLng
        Public Shared ReadOnly Empty As PointLatLng
        Public Property Lat As Double
        Public Property Lng As Double

        Public Sub New(lat As Double, lng As Double)
            Me.Lat = lat
            Me.Lng = lng
        End Sub

        Public Shared Operator =(a As PointLatLng, b As PointLatLng) As Boolean
            Return a.Lat = b.Lat AndAlso a.Lng = b.Lng
        End Operator

        Public Shared Operator <>(a As PointLatLng, b As PointLatLng) As Boolean
            Return Not a = b
        End Operator
    End Structure

    ' Lat/Lng is the north-west corner.
    Public Structure RectLatLng
        Public Shared ReadOnly Empty As RectLatLng
        Public Property Lat As Double
        Public Property Lng As Double
        Public Property WidthLng As Double
        Public Property HeightLat As Double

        Public Sub New(lat As Double, lng As Double, widthLng As Double, heightLat As Double)
            Me.Lat = lat
            Me.Lng = lng
            Me.WidthLng = widthLng
            Me.HeightLat = heightLat
        End Sub

        Public ReadOnly Property IsEmpty As Boolean
            Get
                Return WidthLng <= 0 OrElse HeightLat <= 0
            End Get
        End Property
    End Structure

    Public Enum AccessMode
        ServerOnly
        ServerAndCache
    End Enum

    Public Enum GeoCoderStatusCode
        G_GEO_SUCCESS = 200
        G_GEO_UNKNOWN_ADDRESS = 602
    End Enum

    Public Class GMaps
        Public Shared ReadOnly Instance As New GMaps
        ''' <summary>
        ''' Only stored here: nothing in this stub reads Mode, because nothing is fetched or cached.
        ''' In GMap.NET the mode decides whether tiles come from the server, the cache or both.
        ''' </summary>
        Public Property Mode As AccessMode

        ' No tile database here.
        Public Sub OptimizeMapDb(file As String)
        End Sub
    End Class

    ' There are no tiles to fetch offline: Start does nothing.
    Public Class TilePrefetcher
        Public Property ShowCompleteMessage As Boolean

        Public Sub Start(area As RectLatLng, zoom As Integer, provider As GMapProvider, sleep As Integer, retry As Integer)
        End Sub
    End Class
End Namespace

Namespace GMap.NET.Projections
    ' Spherical Web Mercator: the world is 256 * 2^zoom pixels square.
    Public NotInheritable Class MercatorProjection
        Public Shared Sub ToPixel(p As PointLatLng, zoom As Double, ByRef x As Double, ByRef y As Double)
            Dim size = 256 * 2 ^ zoom
            Dim s = Math.Sin(Math.Max(-85.05112878, Math.Min(85.05112878, p.Lat)) * Math.PI / 180)
            x = (p.Lng + 180) / 360 * size
            y = (0.5 - Math.Log((1 + s) / (1 - s)) / (4 * Math.PI)) * size
        End Sub

        Public Shared Function FromPixel(x As Double, y As Double, zoom As Double) As PointLatLng
            Dim size = 256 * 2 ^ zoom
            Return New PointLatLng(90 - 360 * Math.Atan(Math.Exp((y / size - 0.5) * 2 * Math.PI)) / Math.PI, x / size * 360 - 180)
        End Function

        ' Great-circle distance in km (haversine, WGS84 equatorial radius).
        Public Shared Function GetDistance(a As PointLatLng, b As PointLatLng) As Double
            Dim r = Math.PI / 180
            Dim h = Math.Sin((b.Lat - a.Lat) * r / 2) ^ 2 + Math.Cos(a.Lat * r) * Math.Cos(b.Lat * r) * Math.Sin((b.Lng - a.Lng) * r / 2) ^ 2
            Return 2 * 6378.137 * Math.Asin(Math.Min(1, Math.Sqrt(h)))
        End Function
    End Class
End Namespace

Namespace GMap.NET.MapProviders
    Public Class GMapProvider
        Public ReadOnly Property Name As String

        Protected Sub New(name As String)
            Me.Name = name
        End Sub

        Public Overrides Function ToString() As String
            Return Name
        End Function
    End Class

    Public Class GoogleHybridMapProvider
        Inherits GMapProvider
        Public Shared ReadOnly Instance As New GoogleHybridMapProvider

        Private Sub New()
            MyBase.New("GoogleHybridMap")
        End Sub
    End Class

    Public Class GMapProviders
        ''' <summary>
        ''' Holds a single provider here, whereas GMap.NET's list holds every built-in provider.
        ''' </summary>
        Public Shared ReadOnly List As New List(Of GMapProvider) From {GoogleHybridMapProvider.Instance}
    End Class
End Namespace

Namespace GMap.NET.WindowsForms.ToolTips
    ' A marker's tooltip: its text in a framed box.
    Public Class GMapToolTip
        Friend Shared Sub Draw(g As Graphics, font As Font, text As String, at As Point)
            Dim s = g.MeasureString(text, font)
            g.FillRectangle(Brushes.LightYellow, at.X, at.Y, s.Width + 4, s.Height + 2)
            g.DrawRectangle(Pens.Gray, at.X, at.Y, s.Width + 4, s.Height + 2)
            g.DrawString(text, font, Brushes.Black, at.X + 2, at.Y + 1)
        End Sub
    End Class
End Namespace

Namespace GMap.NET.WindowsForms
    Public Enum MarkerTooltipMode
        OnMouseOver
        Never
        Always
    End Enum

    ' A list that reports every item added (or Nothing on removal) to its owner.
    Public Class OverlayItems(Of T)
        Inherits System.Collections.ObjectModel.Collection(Of T)
        Private ReadOnly changed As Action(Of T)

        Friend Sub New(changed As Action(Of T))
            Me.changed = changed
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As T)
            MyBase.InsertItem(index, item)
            changed(item)
        End Sub

        Protected Overrides Sub SetItem(index As Integer, item As T)
            MyBase.SetItem(index, item)
            changed(item)
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            changed(Nothing)
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            changed(Nothing)
        End Sub
    End Class

    Public Class GMapOverlay
        Public ReadOnly Property Id As String
        Public Property Control As GMapControl
        Public ReadOnly Property Markers As OverlayItems(Of GMapMarker)
        Public ReadOnly Property Polygons As OverlayItems(Of GMapPolygon)
        Public ReadOnly Property Routes As OverlayItems(Of GMapRoute)

        Public Sub New(id As String)
            Me.Id = id
            Markers = New OverlayItems(Of GMapMarker)(Sub(m)
                                                          If m IsNot Nothing Then m.Overlay = Me
                                                          Changed()
                                                      End Sub)
            Polygons = New OverlayItems(Of GMapPolygon)(Sub(p) Changed())
            Routes = New OverlayItems(Of GMapRoute)(Sub(r) Changed())
        End Sub

        ' Repaints the map unless it holds invalidation.
        Friend Sub Changed()
            If Control IsNot Nothing AndAlso Not Control.HoldInvalidation Then Control.Invalidate()
        End Sub
    End Class

    ' LocalPosition is the top-left of the marker's area (its point on the map plus Offset) in map-local pixels,
    ' set by the control before OnRender and before mouse hit tests; Size is the area that takes the mouse.
    Public MustInherit Class GMapMarker
        Private _position As PointLatLng
        Public Property LocalPosition As Point
        Public Property Offset As Point
        Public Property Size As Size
        Public Property ToolTipText As String
        Public Property ToolTipMode As MarkerTooltipMode = MarkerTooltipMode.OnMouseOver
        Public Property Tag As Object
        Public Property IsVisible As Boolean = True
        Public Property IsMouseOver As Boolean
        Public Property Overlay As GMapOverlay

        Public Sub New(pos As PointLatLng)
            _position = pos
        End Sub

        Public Property Position As PointLatLng
            Get
                Return _position
            End Get
            Set(value As PointLatLng)
                _position = value
                If Overlay IsNot Nothing Then Overlay.Changed()
            End Set
        End Property

        Public ReadOnly Property LocalArea As Rectangle
            Get
                Return New Rectangle(LocalPosition, Size)
            End Get
        End Property

        Public Overridable Sub OnRender(g As Graphics)
        End Sub
    End Class

    Public Class GMapPolygon
        Public ReadOnly Property Name As String
        Public ReadOnly Property Points As List(Of PointLatLng)
        Public Property Fill As Brush = New SolidBrush(Color.FromArgb(50, Color.MidnightBlue))
        Public Property Stroke As Pen = New Pen(Color.MidnightBlue, 2)

        Public Sub New(points As List(Of PointLatLng), name As String)
            Me.Points = New List(Of PointLatLng)(points)
            Me.Name = name
        End Sub

        Public Sub Clear()
            Points.Clear()
        End Sub

        ' Ray casting in degrees; the ring may be open or closed.
        Public Function IsInside(p As PointLatLng) As Boolean
            Dim inside = False
            Dim j = Points.Count - 1
            For i = 0 To Points.Count - 1
                Dim a = Points(i), b = Points(j)
                If (a.Lat > p.Lat) <> (b.Lat > p.Lat) AndAlso p.Lng < (b.Lng - a.Lng) * (p.Lat - a.Lat) / (b.Lat - a.Lat) + a.Lng Then inside = Not inside
                j = i
            Next
            Return inside
        End Function
    End Class

    Public Class GMapRoute
        Public ReadOnly Property Name As String
        Public ReadOnly Property Points As New List(Of PointLatLng)
        Public Property Stroke As Pen = New Pen(Color.FromArgb(144, Color.MidnightBlue), 3)

        Public Sub New(name As String)
            Me.Name = name
        End Sub

        Public Sub New(points As List(Of PointLatLng), name As String)
            Me.New(name)
            Me.Points.AddRange(points)
        End Sub

        Public Sub Clear()
            Points.Clear()
        End Sub

        ' Length in km.
        Public ReadOnly Property Distance As Double
            Get
                Dim d = 0.0
                For i = 1 To Points.Count - 1
                    d += MercatorProjection.GetDistance(Points(i - 1), Points(i))
                Next
                Return d
            End Get
        End Property
    End Class

    ' The map view: Position at the centre, Zoom (fractional allowed), Bearing turns the view so that heading is up.
    ' Map-local pixels are those before the turn; the control draws through a rotated Graphics.
    ' A left drag that starts off every marker with no modifier key pans the map; the wheel zooms.
    Public Class GMapControl
        Inherits UserControl
        Private _position As PointLatLng
        Private _zoom As Double = 5
        Private _bearing As Single
        Private _selectedArea As RectLatLng
        Private viewChanged, dragging, panned As Boolean
        Private dragFrom As Point
        Private dragX, dragY As Double

        Public Event OnMarkerEnter(item As GMapMarker)
        Public Event OnMarkerLeave(item As GMapMarker)
        Public Event OnMarkerClick(item As GMapMarker, e As MouseEventArgs)
        Public Event OnMapZoomChanged()
        Public Event OnTileLoadComplete(ElapsedMilliseconds As Long)

        Public Property MinZoom As Integer = 1
        Public Property MaxZoom As Integer = 20
        Public Property MapProvider As GMapProvider = GoogleHybridMapProvider.Instance
        ''' <summary>
        ''' Only stored here: nothing in this stub reads it. In GMap.NET it sets the folder of the
        ''' tile cache.
        ''' </summary>
        Public Property CacheLocation As String
        ' While True, overlay and marker changes do not repaint; Invalidate and view changes still do.
        Public Property HoldInvalidation As Boolean
        Public ReadOnly Property Overlays As OverlayItems(Of GMapOverlay)

        Public Sub New()
            DoubleBuffered = True
            ResizeRedraw = True
            BackColor = Color.WhiteSmoke
            Overlays = New OverlayItems(Of GMapOverlay)(Sub(o)
                                                            If o IsNot Nothing Then o.Control = Me
                                                            Invalidate()
                                                        End Sub)
        End Sub

        Public ReadOnly Property Manager As GMaps
            Get
                Return GMaps.Instance
            End Get
        End Property

        Public Property Position As PointLatLng
            Get
                Return _position
            End Get
            Set(value As PointLatLng)
                _position = value
                viewChanged = True
                Invalidate()
            End Set
        End Property

        Public Property Zoom As Double
            Get
                Return _zoom
            End Get
            Set(value As Double)
                value = Math.Max(MinZoom, Math.Min(MaxZoom, value))
                If value <> _zoom Then
                    _zoom = value
                    viewChanged = True
                    Invalidate()
                    RaiseEvent OnMapZoomChanged()
                End If
            End Set
        End Property

        Public Property Bearing As Single
            Get
                Return _bearing
            End Get
            Set(value As Single)
                _bearing = value
                Invalidate()
            End Set
        End Property

        Public Property SelectedArea As RectLatLng
            Get
                Return _selectedArea
            End Get
            Set(value As RectLatLng)
                _selectedArea = value
                Invalidate()
            End Set
        End Property

        Public ReadOnly Property ViewArea As RectLatLng
            Get
                Dim a = LocalToLatLng(0, 0), b = LocalToLatLng(Width, Height)
                Return New RectLatLng(a.Lat, a.Lng, b.Lng - a.Lng, a.Lat - b.Lat)
            End Get
        End Property

        ' Map-local (unturned) pixel of p.
        Public Function FromLatLngToLocal(p As PointLatLng) As Point
            Return Point.Round(ToLocalF(p))
        End Function

        ' Screen pixel (as the mouse gives it) to latitude/longitude.
        Public Function FromLocalToLatLng(x As Integer, y As Integer) As PointLatLng
            Dim p = Unturn(x, y)
            Return LocalToLatLng(p.X, p.Y)
        End Function

        Private Function ToLocalF(p As PointLatLng) As PointF
            Dim cx, cy, x, y As Double
            MercatorProjection.ToPixel(_position, _zoom, cx, cy)
            MercatorProjection.ToPixel(p, _zoom, x, y)
            Return New PointF(CSng(x - cx + Width / 2), CSng(y - cy + Height / 2))
        End Function

        Private Function LocalToLatLng(x As Double, y As Double) As PointLatLng
            Dim cx, cy As Double
            MercatorProjection.ToPixel(_position, _zoom, cx, cy)
            Return MercatorProjection.FromPixel(cx + x - Width / 2, cy + y - Height / 2, _zoom)
        End Function

        ' Undoes the Bearing turn about the centre: screen pixel to map-local pixel.
        Private Function Unturn(x As Double, y As Double) As PointF
            Dim a = _bearing * Math.PI / 180, dx = x - Width / 2, dy = y - Height / 2
            Return New PointF(CSng(Width / 2 + dx * Math.Cos(a) - dy * Math.Sin(a)), CSng(Height / 2 + dx * Math.Sin(a) + dy * Math.Cos(a)))
        End Function

        ' Largest whole zoom that shows rect, centred on it.
        Public Function SetZoomToFitRect(rect As RectLatLng) As Boolean
            Dim z = MaxZoom
            Do While z > MinZoom
                Dim x1, y1, x2, y2 As Double
                MercatorProjection.ToPixel(New PointLatLng(rect.Lat, rect.Lng), z, x1, y1)
                MercatorProjection.ToPixel(New PointLatLng(rect.Lat - rect.HeightLat, rect.Lng + rect.WidthLng), z, x2, y2)
                If x2 - x1 <= Width AndAlso y2 - y1 <= Height Then Exit Do
                z -= 1
            Loop
            Position = New PointLatLng(rect.Lat - rect.HeightLat / 2, rect.Lng + rect.WidthLng / 2)
            Zoom = z
            Return True
        End Function

        ' Fits the visible markers of the overlay with that Id (all overlays for Nothing); False if there are none.
        Public Function ZoomAndCenterMarkers(overlayId As String) As Boolean
            Dim ps = (From o In Overlays Where overlayId Is Nothing OrElse o.Id = overlayId
                      From m In o.Markers Where m.IsVisible Select m.Position).ToList()
            If ps.Count = 0 Then Return False
            Dim north = ps.Max(Function(p) p.Lat), west = ps.Min(Function(p) p.Lng)
            Return SetZoomToFitRect(New RectLatLng(north, west, ps.Max(Function(p) p.Lng) - west, north - ps.Min(Function(p) p.Lat)))
        End Function

        ' No geocoder offline.
        Public Function SetPositionByKeywords(keys As String) As GeoCoderStatusCode
            ' GMap.NET looks the keywords up through a geocoder and on success moves Position;
            ' this stub never moves the map and never reports G_GEO_SUCCESS.
            Return GeoCoderStatusCode.G_GEO_UNKNOWN_ADDRESS
        End Function

        ' Local positions are computed at each paint, so these have nothing to do.
        Public Sub UpdatePolygonLocalPosition(polygon As GMapPolygon)
        End Sub

        Public Sub UpdateRouteLocalPosition(route As GMapRoute)
        End Sub

        ' Visible markers of all overlays, with LocalPosition brought up to date.
        Private Function VisibleMarkers() As List(Of GMapMarker)
            Dim ms = (From o In Overlays From m In o.Markers Where m.IsVisible Select m).ToList()
            For Each m In ms
                Dim p = FromLatLngToLocal(m.Position)
                m.LocalPosition = New Point(p.X + m.Offset.X, p.Y + m.Offset.Y)
            Next
            Return ms
        End Function

        Private Function MarkerAt(x As Integer, y As Integer) As GMapMarker
            Dim p = Point.Round(Unturn(x, y))
            Return VisibleMarkers().FirstOrDefault(Function(m) m.LocalArea.Contains(p))
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g = e.Graphics
            g.SmoothingMode = SmoothingMode.AntiAlias
            g.TranslateTransform(Width / 2.0F, Height / 2.0F)
            g.RotateTransform(-_bearing)
            g.TranslateTransform(-Width / 2.0F, -Height / 2.0F)
            Dim ms = VisibleMarkers()
            For Each o In Overlays.ToList()
                For Each p In o.Polygons.ToList()
                    Dim pts = p.Points.Select(AddressOf ToLocalF).ToArray()
                    If pts.Length > 2 AndAlso p.Fill IsNot Nothing Then g.FillPolygon(p.Fill, pts)
                    If pts.Length > 1 AndAlso p.Stroke IsNot Nothing Then g.DrawPolygon(p.Stroke, pts)
                Next
                For Each r In o.Routes.ToList()
                    Dim pts = r.Points.Select(AddressOf ToLocalF).ToArray()
                    If pts.Length > 1 AndAlso r.Stroke IsNot Nothing Then g.DrawLines(r.Stroke, pts)
                Next
                For Each m In o.Markers.ToList()
                    If m.IsVisible Then m.OnRender(g)
                Next
            Next
            For Each m In ms
                If m.ToolTipText <> "" AndAlso (m.ToolTipMode = MarkerTooltipMode.Always OrElse m.ToolTipMode = MarkerTooltipMode.OnMouseOver AndAlso m.IsMouseOver) Then
                    GMapToolTip.Draw(g, Font, m.ToolTipText, New Point(m.LocalArea.Right + 2, m.LocalArea.Top))
                End If
            Next
            If Not _selectedArea.IsEmpty Then
                Dim a = ToLocalF(New PointLatLng(_selectedArea.Lat, _selectedArea.Lng))
                Dim b = ToLocalF(New PointLatLng(_selectedArea.Lat - _selectedArea.HeightLat, _selectedArea.Lng + _selectedArea.WidthLng))
                Using br As New SolidBrush(Color.FromArgb(40, Color.Navy))
                    g.FillRectangle(br, a.X, a.Y, b.X - a.X, b.Y - a.Y)
                End Using
                g.DrawRectangle(Pens.Navy, a.X, a.Y, b.X - a.X, b.Y - a.Y)
            End If
            ' The view of a new place or zoom is complete (there are no tiles to wait for).
            If viewChanged Then
                viewChanged = False
                ' ElapsedMilliseconds is always 0 here. GMap.NET reports how long the tiles of the
                ' new view took to load.
                RaiseEvent OnTileLoadComplete(0)
            End If
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            Focus()
            dragging = e.Button = MouseButtons.Left AndAlso ModifierKeys = Keys.None AndAlso MarkerAt(e.X, e.Y) Is Nothing
            panned = False
            dragFrom = e.Location
            MercatorProjection.ToPixel(_position, _zoom, dragX, dragY)
            MyBase.OnMouseDown(e)
        End Sub

        ' Handlers see the move before the map pans under it.
        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            If dragging AndAlso e.Button = MouseButtons.Left Then
                If e.Location <> dragFrom Then panned = True
                Dim a = _bearing * Math.PI / 180, dx = e.X - dragFrom.X, dy = e.Y - dragFrom.Y
                Position = MercatorProjection.FromPixel(dragX - (dx * Math.Cos(a) - dy * Math.Sin(a)), dragY - (dx * Math.Sin(a) + dy * Math.Cos(a)), _zoom)
                Return
            End If
            Dim p = Point.Round(Unturn(e.X, e.Y))
            For Each m In VisibleMarkers()
                Dim over = m.LocalArea.Contains(p)
                If over <> m.IsMouseOver Then
                    m.IsMouseOver = over
                    If over Then RaiseEvent OnMarkerEnter(m) Else RaiseEvent OnMarkerLeave(m)
                    Invalidate()
                End If
            Next
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            dragging = False
        End Sub

        Protected Overrides Sub OnMouseClick(e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            If panned Then Return
            Dim m = MarkerAt(e.X, e.Y)
            If m IsNot Nothing Then RaiseEvent OnMarkerClick(m, e)
        End Sub

        Protected Overrides Sub OnMouseWheel(e As MouseEventArgs)
            MyBase.OnMouseWheel(e)
            ' Zooms about the centre and leaves Position as it is. GMap.NET by default also moves
            ' the view toward the point under the mouse.
            Zoom = Math.Round(_zoom) + Math.Sign(e.Delta)
        End Sub
    End Class
End Namespace

Namespace GMap.NET.WindowsForms.Markers
    Public Enum GMarkerGoogleType
        green
        red_small
        yellow
    End Enum

    ' A coloured pin whose tip is at Position.
    Public Class GMarkerGoogle
        Inherits GMapMarker
        Private ReadOnly kind As GMarkerGoogleType

        Public Sub New(p As PointLatLng, type As GMarkerGoogleType)
            MyBase.New(p)
            kind = type
            Size = If(type = GMarkerGoogleType.red_small, New Size(12, 20), New Size(18, 30))
            Offset = New Point(-Size.Width \ 2, -Size.Height)
        End Sub

        Public Overrides Sub OnRender(g As Graphics)
            Dim d = Size.Width, x = LocalPosition.X, y = LocalPosition.Y
            Dim c = If(kind = GMarkerGoogleType.green, Color.LimeGreen, If(kind = GMarkerGoogleType.yellow, Color.Gold, Color.Red))
            g.DrawLine(Pens.Black, x + d / 2.0F, y + d, x + d / 2.0F, y + Size.Height)
            Using b As New SolidBrush(c)
                g.FillEllipse(b, x, y, d, d)
            End Using
            g.DrawEllipse(Pens.Black, x, y, d, d)
        End Sub
    End Class
End Namespace
