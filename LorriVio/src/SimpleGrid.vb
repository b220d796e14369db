Namespace SimpleGrid
    ' Lawn-mower survey pattern over a polygon.
    Public Class Grid
        ' Looking along the lines: Bottom starts the first line at its rear end, Left starts with the leftmost line.
        Public Enum StartPosition
            BottomLeft
            TopLeft
            BottomRight
            TopRight
        End Enum

        ' Lines on bearing angle (degrees), distance metres apart, clipped to the polygon and joined end to end
        ' from startpos. Each line is extended by overshoot1 where it is entered and overshoot2 where it is left.
        ' With internals, points every spacing metres inside the polygon are added, tagged "M".
        Public Shared Function CreateGrid(ByVal polygon As List(Of PointLatLngAlt), ByVal altitude As Double, ByVal distance As Double, ByVal spacing As Double, ByVal angle As Double,
                                          ByVal overshoot1 As Double, ByVal overshoot2 As Double, ByVal startpos As StartPosition, ByVal internals As Boolean) As List(Of PointLatLngAlt)
            Dim result As New List(Of PointLatLngAlt)
            Dim n As Integer = polygon.Count
            If n < 3 OrElse distance <= 0 Then Return result
            ' UTM in the first vertex's zone; u runs along the lines, v across them to the right.
            Dim zone As Integer = Math.Min(Int((polygon(0).Lng + 180) / 6) + 1, 60)
            Dim south As Boolean = polygon(0).Lat < 0
            ' angle is from true north; grid north differs from it by the meridian convergence.
            Dim p0 As Double() = ToUTM(polygon(0).Lat, polygon(0).Lng, zone), p1 As Double() = ToUTM(polygon(0).Lat + 0.01, polygon(0).Lng, zone)
            Dim a As Double = angle * Math.PI / 180 + Math.Atan2(p1(0) - p0(0), p1(1) - p0(1))
            Dim dx As Double = Math.Sin(a), dy As Double = Math.Cos(a)
            Dim u(n), v(n) As Double
            For i As Integer = 0 To n
                Dim p As Double() = ToUTM(polygon(i Mod n).Lat, polygon(i Mod n).Lng, zone)
                u(i) = p(0) * dx + p(1) * dy
                v(i) = p(0) * dy - p(1) * dx
            Next

            ' Each line: its v and the sorted u where it crosses the polygon's edges.
            Dim lines As New List(Of KeyValuePair(Of Double, List(Of Double)))
            Dim c As Double = v.Min + Math.Min(distance, v.Max - v.Min) / 2
            Do While c < v.Max
                Dim xs As New List(Of Double)
                For i As Integer = 0 To n - 1
                    If (v(i) <= c) <> (v(i + 1) <= c) Then xs.Add(u(i) + (c - v(i)) / (v(i + 1) - v(i)) * (u(i + 1) - u(i)))
                Next
                xs.Sort()
                If xs.Count > 1 Then lines.Add(New KeyValuePair(Of Double, List(Of Double))(c, xs))
                c += distance
            Loop
            If startpos = StartPosition.BottomRight OrElse startpos = StartPosition.TopRight Then lines.Reverse()

            Dim dir As Integer = If(startpos = StartPosition.BottomLeft OrElse startpos = StartPosition.BottomRight, 1, -1)
            For Each line In lines
                Dim xs As List(Of Double) = line.Value
                If dir < 0 Then xs.Reverse()
                xs(0) -= dir * overshoot1
                xs(xs.Count - 1) += dir * overshoot2
                For j As Integer = 0 To xs.Count - 1
                    result.Add(ToLatLng(xs(j), line.Key, dx, dy, zone, south, altitude, ""))
                    If internals AndAlso spacing > 0 AndAlso j Mod 2 = 0 Then
                        Dim s As Double = xs(j) + dir * spacing
                        Do While (xs(j + 1) - s) * dir > 0
                            result.Add(ToLatLng(s, line.Key, dx, dy, zone, south, altitude, "M"))
                            s += dir * spacing
                        Loop
                    End If
                Next
                dir = -dir
            Next
            Return result
        End Function

        Private Shared Function ToUTM(ByVal lat As Double, ByVal lng As Double, ByVal zone As Integer) As Double()
            Geodesy.LatLonToUTMXY(Geodesy.DegToRad(lat), Geodesy.DegToRad(lng), zone, utmpos.SemiMajor, utmpos.SemiMinor)
            Return New Double() {Geodesy.xy(0), Geodesy.xy(1)}
        End Function

        Private Shared Function ToLatLng(ByVal u As Double, ByVal v As Double, ByVal dx As Double, ByVal dy As Double, ByVal zone As Integer, ByVal south As Boolean, ByVal alt As Double, ByVal tag As String) As PointLatLngAlt
            Geodesy.UTMXYToLatLon(u * dx + v * dy, u * dy - v * dx, zone, south, utmpos.SemiMajor, utmpos.SemiMinor)
            Return New PointLatLngAlt(Geodesy.RadToDeg(Geodesy.latlon(0)), Geodesy.RadToDeg(Geodesy.latlon(1)), alt, tag)
        End Function
    End Class
End Namespace
