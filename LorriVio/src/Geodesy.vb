Option Strict Off
Imports System.Math

' Geodesy for frmGeoConv, frmFileGeoConv and frmDefineDatum: UTM (transverse Mercator series) and the
' standard Molodensky datum shift. Datum shifts are local to WGS84 in metres.
Public Module Geodesy
    Public x, y, Lat, Lon, Alt As Double
    ' frmFileGeoConv also stores the zone box's text here, which may be empty.
    Public zone As Object
    Public southhemi As Boolean
    Public latlon(1), xy(1) As Double
    Public sm_a, sm_b, inv_f, sm_EccSquared, dx, dy, dz As Double
    Public sm_aTO, sm_bTO, inv_fTO, sm_EccSquaredTO, dxTO, dyTO, dzTO As Double
    Public gCustomDatum As String
    Public gDatumChanged_OK As Boolean
    Private Const k0 As Double = 0.9996

    Public Function DegToRad(ByVal deg As Double) As Double
        Return deg / 180 * PI
    End Function

    Public Function RadToDeg(ByVal rad As Double) As Double
        Return rad / PI * 180
    End Function

    ' Letter of the 8 degree band; X covers 72 to 84.5, C down to -80.5.
    Public Function UTMLetterDesignator(ByVal latDeg As Double) As String
        If latDeg < -80.5 Or latDeg > 84.5 Then Return "Z"
        Return Mid("CDEFGHJKLMNPQRSTUVWX", Min(Max(Int((latDeg + 80) / 8), 0), 19) + 1, 1)
    End Function

    ' Meridian arc from the equator to latitude phi.
    Private Function ArcLength(ByVal phi As Double, ByVal a As Double, ByVal e2 As Double) As Double
        Return a * ((1 - e2 / 4 - 3 * e2 ^ 2 / 64 - 5 * e2 ^ 3 / 256) * phi - (3 * e2 / 8 + 3 * e2 ^ 2 / 32 + 45 * e2 ^ 3 / 1024) * Sin(2 * phi) _
            + (15 * e2 ^ 2 / 256 + 45 * e2 ^ 3 / 1024) * Sin(4 * phi) - 35 * e2 ^ 3 / 3072 * Sin(6 * phi))
    End Function

    ' Radians in; xy(0) = easting, xy(1) = northing (plus 10000000 south of the equator).
    Public Sub LatLonToUTMXY(ByVal phi As Double, ByVal lambda As Double, ByVal zn As Double, ByVal a As Double, ByVal b As Double)
        Dim e2 As Double = 1 - (b / a) ^ 2, ep2 As Double = e2 / (1 - e2)
        Dim n As Double = a / Sqrt(1 - e2 * Sin(phi) ^ 2), t As Double = Tan(phi) ^ 2, c As Double = ep2 * Cos(phi) ^ 2
        Dim l As Double = (lambda - DegToRad(zn * 6 - 183)) * Cos(phi)
        xy(0) = 500000 + k0 * n * (l + (1 - t + c) * l ^ 3 / 6 + (5 - 18 * t + t * t + 72 * c - 58 * ep2) * l ^ 5 / 120)
        xy(1) = k0 * (ArcLength(phi, a, e2) + n * Tan(phi) * (l ^ 2 / 2 + (5 - t + 9 * c + 4 * c * c) * l ^ 4 / 24 _
            + (61 - 58 * t + t * t + 600 * c - 330 * ep2) * l ^ 6 / 720))
        If phi < 0 Then xy(1) = xy(1) + 10000000
    End Sub

    ' latlon(0) = latitude, latlon(1) = longitude, in radians.
    Public Sub UTMXYToLatLon(ByVal east As Double, ByVal north As Double, ByVal zn As Double, ByVal south As Boolean, ByVal a As Double, ByVal b As Double)
        Dim e2 As Double = 1 - (b / a) ^ 2, ep2 As Double = e2 / (1 - e2), e1 As Double = (1 - b / a) / (1 + b / a)
        If south Then north = north - 10000000
        Dim mu As Double = north / k0 / (a * (1 - e2 / 4 - 3 * e2 ^ 2 / 64 - 5 * e2 ^ 3 / 256))
        ' footpoint latitude
        Dim p As Double = mu + (3 * e1 / 2 - 27 * e1 ^ 3 / 32) * Sin(2 * mu) + (21 * e1 ^ 2 / 16 - 55 * e1 ^ 4 / 32) * Sin(4 * mu) _
            + 151 * e1 ^ 3 / 96 * Sin(6 * mu) + 1097 * e1 ^ 4 / 512 * Sin(8 * mu)
        Dim w As Double = 1 - e2 * Sin(p) ^ 2, c As Double = ep2 * Cos(p) ^ 2, t As Double = Tan(p) ^ 2
        Dim n As Double = a / Sqrt(w), r As Double = a * (1 - e2) / w ^ 1.5, d As Double = (east - 500000) / (n * k0)
        latlon(0) = p - n * Tan(p) / r * (d ^ 2 / 2 - (5 + 3 * t + 10 * c - 4 * c * c - 9 * ep2) * d ^ 4 / 24 _
            + (61 + 90 * t + 298 * c + 45 * t * t - 252 * ep2 - 3 * c * c) * d ^ 6 / 720)
        latlon(1) = DegToRad(zn * 6 - 183) + (d - (1 + 2 * t + c) * d ^ 3 / 6 _
            + (5 - 2 * c + 28 * t - 3 * c * c + 8 * ep2 + 24 * t * t) * d ^ 5 / 120) / Cos(p)
    End Sub

    ' {a, 1/f, b, e^2, dx, dy, dz}; all zero for an unknown name.
    Public Function DatumParameters(ByVal name As String) As Double()
        Dim a, rf, sx, sy, sz As Double
        Select Case name
            Case "WGS84" : a = 6378137 : rf = 298.257223563
            Case "NAD27MeanConus" : a = 6378206.4 : rf = 294.9786982 : sx = -8 : sy = 160 : sz = 176
            Case "SAD69Brazil" : a = 6378160 : rf = 298.25 : sx = -60 : sy = -2 : sz = -41
            Case "Custom 1", "Custom 2"
                Dim k As String = "Datum" & Right(name, 1)
                a = RegNum(k, "SemiMajor") : rf = RegNum(k, "1/f")
                sx = RegNum(k, "dx") : sy = RegNum(k, "dy") : sz = RegNum(k, "dz")
        End Select
        Dim b As Double = a * (1 - 1 / rf)
        Return New Double() {a, rf, b, (a * a - b * b) / (a * a), sx, sy, sz}
    End Function

    ' Gives the same ProductName as frmDefineDatum, which saves under Me.ProductName.
    Private Class NameProbe
        Inherits Control
    End Class

    Private Function RegNum(ByVal section As String, ByVal key As String) As Double
        Dim s As String = GetSetting(New NameProbe().ProductName, section, key, "")
        If IsNumeric(s) Then Return CDbl(s)
        Return 0
    End Function

    ' Degrees in and out; da, df and the shifts go from the source datum to the target.
    Public Function Molodensky(ByVal latDeg As Double, ByVal lonDeg As Double, ByVal h As Double, ByVal a As Double, ByVal f As Double, ByVal e2 As Double, _
                               ByVal da As Double, ByVal df As Double, ByVal tx As Double, ByVal ty As Double, ByVal tz As Double) As Double()
        Dim phi As Double = DegToRad(latDeg), lam As Double = DegToRad(lonDeg)
        Dim sp As Double = Sin(phi), cp As Double = Cos(phi), sl As Double = Sin(lam), cl As Double = Cos(lam)
        Dim w As Double = 1 - e2 * sp * sp, rn As Double = a / Sqrt(w), rm As Double = a * (1 - e2) / w ^ 1.5
        Dim dphi As Double = (-tx * sp * cl - ty * sp * sl + tz * cp + da * rn * e2 * sp * cp / a _
            + df * (rm / (1 - f) + rn * (1 - f)) * sp * cp) / (rm + h)
        Dim dlam As Double = (-tx * sl + ty * cl) / ((rn + h) * cp)
        Dim dh As Double = tx * cp * cl + ty * cp * sl + tz * sp - da * a / rn + df * (1 - f) * rn * sp * sp
        Return New Double() {latDeg + RadToDeg(dphi), lonDeg + RadToDeg(dlam), h + dh}
    End Function
End Module
