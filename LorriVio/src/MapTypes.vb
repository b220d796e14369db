Imports GMap.NET
Imports GMap.NET.WindowsForms
Imports GMap.NET.WindowsForms.Markers

' A waypoint row: position, passed flag, tag text and its UTM position for the radius check.
Public Class Locationwp
    Public Tag As Integer
    Public ToolsTip As String = ""
    Public pass As Boolean
    Public lat As Double
    Public lng As Double
    Public alt As Double
    Public UTMX As Double
    Public UTMY As Double

    Public Sub New()
    End Sub

    Public Sub New(ByVal tag As Integer, ByVal lat As Double, ByVal lng As Double, ByVal alt As Single, ByVal pass As Boolean, ByVal toolsTip As String)
        Me.Tag = tag
        Me.lat = lat
        Me.lng = lng
        Me.alt = alt
        Me.pass = pass
        Me.ToolsTip = toolsTip
    End Sub

    Public Sub GenerateUTMFromGPS()
        Dim u As New utmpos(New PointLatLngAlt(lat, lng, alt))
        UTMX = u.x
        UTMY = u.y
    End Sub
End Class

' Latitude/longitude in degrees with altitude; distances in metres, bearings in degrees from north.
Public Class PointLatLngAlt
    Public Lat As Double
    Public Lng As Double
    Public Alt As Double
    Public Tag As String

    Public Sub New()
    End Sub

    Public Sub New(ByVal lat As Double, ByVal lng As Double, Optional ByVal alt As Double = 0, Optional ByVal tag As String = "")
        Me.Lat = lat
        Me.Lng = lng
        Me.Alt = alt
        Me.Tag = tag
    End Sub

    Public Shared Widening Operator CType(ByVal p As PointLatLng) As PointLatLngAlt
        Return New PointLatLngAlt(p.Lat, p.Lng)
    End Operator

    ' Haversine on the mean earth radius.
    Public Function GetDistance(ByVal p As PointLatLngAlt) As Double
        Dim r As Double = Math.PI / 180
        Dim h As Double = Math.Sin((p.Lat - Lat) * r / 2) ^ 2 + Math.Cos(Lat * r) * Math.Cos(p.Lat * r) * Math.Sin((p.Lng - Lng) * r / 2) ^ 2
        Return 2 * 6371000 * Math.Asin(Math.Min(1, Math.Sqrt(h)))
    End Function

    ' Initial great-circle bearing towards p, 0 to under 360.
    Public Function GetBearing(ByVal p As PointLatLngAlt) As Double
        Dim r As Double = Math.PI / 180
        Dim dl As Double = (p.Lng - Lng) * r
        Dim b As Double = Math.Atan2(Math.Sin(dl) * Math.Cos(p.Lat * r), Math.Cos(Lat * r) * Math.Sin(p.Lat * r) - Math.Sin(Lat * r) * Math.Cos(p.Lat * r) * Math.Cos(dl)) / r
        Return (b + 360) Mod 360
    End Function
End Class

' A WGS84 UTM position (metres; y has 10000000 added south of the equator) in a zone.
Public Class utmpos
    Public x As Double
    Public y As Double
    Public zone As Integer
    Public Const SemiMajor As Double = 6378137
    Public Const SemiMinor As Double = 6356752.314245

    Public Sub New(ByVal x As Double, ByVal y As Double, ByVal zone As Integer)
        Me.x = x
        Me.y = y
        Me.zone = zone
    End Sub

    Public Sub New(ByVal p As PointLatLngAlt)
        zone = Math.Min(Int((p.Lng + 180) / 6) + 1, 60)
        Geodesy.LatLonToUTMXY(Geodesy.DegToRad(p.Lat), Geodesy.DegToRad(p.Lng), zone, SemiMajor, SemiMinor)
        x = Geodesy.xy(0)
        y = Geodesy.xy(1)
    End Sub

    ' band is the latitude band letter; C to M are south of the equator.
    Public Function ToLLA2(ByVal band As String) As PointLatLngAlt
        Geodesy.UTMXYToLatLon(x, y, zone, UCase(band) Like "[A-M]*", SemiMajor, SemiMinor)
        Return New PointLatLngAlt(Geodesy.RadToDeg(Geodesy.latlon(0)), Geodesy.RadToDeg(Geodesy.latlon(1)))
    End Function
End Class

' The box that takes the mouse over a waypoint or polygon vertex, with the waypoint radius drawn as a circle.
Public Class GMapMarkerRect
    Inherits GMapMarker
    Public InnerMarker As GMapMarker
    Public wprad As Single
    Public Pen As New Pen(Color.Blue, 1)
    Private _color As Color = Color.Blue

    Public Sub New(ByVal p As PointLatLng)
        MyBase.New(p)
        Size = New Size(20, 20)
        Offset = New Point(-10, -10)
    End Sub

    Public Property Color As Color
        Get
            Return _color
        End Get
        Set(ByVal value As Color)
            _color = value
            Pen.Color = value
        End Set
    End Property

    Public Sub ResetColor()
        Pen.Color = _color
    End Sub

    Public Overrides Sub OnRender(ByVal g As Graphics)
        g.DrawRectangle(Pen, LocalArea)
        If wprad > 0 AndAlso Overlay IsNot Nothing AndAlso Overlay.Control IsNot Nothing Then
            ' Web Mercator metres per pixel at this latitude and zoom.
            Dim r As Single = CSng(wprad / (156543.034 * Math.Cos(Position.Lat * Math.PI / 180) / 2 ^ Overlay.Control.Zoom))
            g.DrawEllipse(Pen, LocalPosition.X - Offset.X - r, LocalPosition.Y - Offset.Y - r, 2 * r, 2 * r)
        End If
    End Sub
End Class

' A waypoint pin; a selected one (of a Ctrl group) is ringed.
Public Class GMapMarkerWP
    Inherits GMarkerGoogle
    Public selected As Boolean

    Public Sub New(ByVal p As PointLatLng, ByVal tag As Object, ByVal type As GMarkerGoogleType)
        MyBase.New(p, type)
        Me.Tag = tag
    End Sub

    Public Overrides Sub OnRender(ByVal g As Graphics)
        MyBase.OnRender(g)
        If selected Then g.DrawEllipse(Pens.Blue, LocalPosition.X - 3, LocalPosition.Y - 3, Size.Width + 6, Size.Width + 6)
    End Sub
End Class

' The tracked position, turned to heading (degrees); icon 1 is an arrow, anything else a plane.
Public Class GMapMarkerPlane
    Inherits GMapMarker
    Private ReadOnly heading As Single
    Private ReadOnly icon As Integer

    Public Sub New(ByVal p As PointLatLng, ByVal heading As Double, ByVal icon As Integer)
        MyBase.New(p)
        Me.heading = CSng(heading)
        Me.icon = icon
        Size = New Size(30, 30)
        Offset = New Point(-15, -15)
    End Sub

    Public Overrides Sub OnRender(ByVal g As Graphics)
        Dim s = g.Save()
        g.TranslateTransform(LocalPosition.X + 15, LocalPosition.Y + 15)
        g.RotateTransform(heading)
        Dim pts As Point() = If(icon = 1, {New Point(0, -14), New Point(9, 12), New Point(0, 6), New Point(-9, 12)},
            {New Point(0, -14), New Point(2, -5), New Point(13, 2), New Point(13, 5), New Point(2, 3), New Point(2, 9), New Point(6, 13),
             New Point(-6, 13), New Point(-2, 9), New Point(-2, 3), New Point(-13, 5), New Point(-13, 2), New Point(-2, -5)})
        g.FillPolygon(Brushes.OrangeRed, pts)
        g.DrawPolygon(Pens.Black, pts)
        g.Restore(s)
    End Sub
End Class
