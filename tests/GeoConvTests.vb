' Coordinates: the calculator, the whole-file conversion and the custom datum, through the forms.
' Reference values: Krueger series UTM and an exact geocentric 3-parameter shift, computed apart from Geodesy.
Imports LorriVio

Public Class GeoConvTests
    Private Shared Function Calc() As frmGeoConv
        Dim f As New frmGeoConv()
        f.Show()
        Return f
    End Function

    Private Shared Sub ToUTM(ByVal f As frmGeoConv, ByVal lat As String, ByVal lon As String, Optional ByVal alt As String = "0")
        f.txtLatitude.Text = lat
        f.txtLongitude.Text = lon
        f.txtAltitude.Text = alt
        f.btnToUTM.PerformClick()
    End Sub

    <Fact>
    Public Sub CalculatorConvertsAPointToUTMAndASouthernPointBack()
        Dim f = Calc()
        ' Longitude -73.6 lies in zone floor((-73.6 + 180) / 6) + 1 = 18, and 45.5 N is in band T
        ' (40 to 48 N).
        ToUTM(f, "45.5", "-73.6")
        Assert.Equal(609377.347, CDbl(f.txtX.Text), 2)
        Assert.Equal(5039449.713, CDbl(f.txtY.Text), 2)
        Assert.Equal("18-T", f.txtZone.Text)
        Assert.True(f.rbtnHemisphereN.Checked)
        ' Converting back: 151.2 E is in zone 56 and -33.9 in band H, and the hemisphere must be S
        ' for the northing to be read as southern.
        f.txtX.Text = "333568.941"
        f.txtY.Text = "6247473.337"
        f.txtZone.Text = "56-H"
        f.rbtnHemisphereS.Checked = True
        f.btnToGeographic.PerformClick()
        Assert.Equal(-33.9, CDbl(f.txtLatitude.Text), 7)
        Assert.Equal(151.2, CDbl(f.txtLongitude.Text), 7)
        Assert.Equal("56-H", f.txtZone2.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub CalculatorShiftsNad27ToWgs84WithinCentimetres()
        Dim f = Calc()
        ' Converting from NAD27MeanConus puts the WGS84 point in TxtLAT1 and TxtLONG1, and the 100
        ' m height becomes about 64.93 m, checked to 5 cm.
        f.comboFROM.Text = "NAD27MeanConus"
        ToUTM(f, "45.5", "-73.6", "100")
        Assert.Equal(45.499969021, CDbl(f.TxtLAT1.Text), 7)
        Assert.Equal(-73.599520207, CDbl(f.TxtLONG1.Text), 7)
        Assert.Equal(64.934, CDbl(f.txtAltitudeTO.Text), 0.05)
        f.Close()
    End Sub

    <Fact>
    Public Sub ZoneAndLetterFollowTheEdges()
        Dim f = Calc()
        ' Edge cases: longitude 180 wraps into zone 1, 72 and 84.5 N are both band X, and below
        ' -80 is band C. -174.0001 is still zone 1, 0 N at 6 E is the first point of zone 32 in
        ' band N, and a point just south of the equator falls in band M of zone 31.
        For Each c In {({"84.5", "180", "1-X"}), ({"72", "-180", "1-X"}), ({"-80.5", "-174.0001", "1-C"}), ({"0", "6", "32-N"}), ({"-0.0001", "5.9999", "31-M"})}
            ToUTM(f, c(0), c(1))
            Assert.Equal(c(2), f.txtZone.Text)
        Next
        ' Set by the last, southern case: 0.0001 degree is about 11 m, so its northing sits just
        ' under the 10,000,000 m southern origin.
        Assert.True(f.rbtnHemisphereS.Checked)
        Assert.InRange(CDbl(f.txtY.Text), 9999988, 9999990)
        f.Close()
    End Sub

    <Fact>
    Public Sub CalculatorRefusesValuesOutOfRange()
        Dim f = Calc()
        ' Each input out of range must show one message and convert nothing, in this order:
        ' latitude 84.6, longitude 180.1, easting 99999, northing 10000001, zone 61.
        f.rbtnHemisphereN.Checked = True
        Using d As New ModalDriver(DialogResult.OK)
            ToUTM(f, "84.6", "10")
            ToUTM(f, "10", "180.1")
            For Each c In {({"99999", "5000000", "18"}), ({"500000", "10000001", "18"}), ({"500000", "5000000", "61"})}
                f.txtX.Text = c(0) : f.txtY.Text = c(1) : f.txtZone.Text = c(2)
                f.btnToGeographic.PerformClick()
            Next
            Assert.Equal(5, d.Shown.Count)
            Assert.StartsWith("LATITUDE outside", d.Shown(0))
            Assert.StartsWith("LONGITUDE outside", d.Shown(1))
            Assert.StartsWith("EASTING outside", d.Shown(2))
            Assert.StartsWith("NORTHING outside", d.Shown(3))
            Assert.Contains("zone between 1 and 60", d.Shown(4))
        End Using
        ' Stays empty because none of the conversions got through.
        Assert.Equal("", f.TxtLAT1.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub CustomDatumIsDefinedThenUsedByTheCalculator()
        Dim f = Calc()
        ' Choosing 'Custom 2' is expected to open frmDefineDatum modally, and the answer fills in
        ' the ellipsoid and shift, then presses OK.
        Using a As New Answer(Of frmDefineDatum)(Sub(d)
                                                     d.txtSemiMajor.Text = "6378206.4" : d.txtInvFlat.Text = "294.9786982"
                                                     d.txt_dx.Text = "-8" : d.txt_dy.Text = "160" : d.txt_dz.Text = "176"
                                                     d.CommOK.PerformClick()
                                                 End Sub)
            f.comboFROM.Text = "Custom 2"
        End Using
        Assert.Equal("Custom 2", f.comboFROM.Text)
        ToUTM(f, "45.5", "-73.6", "100")
        ' The expected figures are the same as in the NAD27MeanConus test, so a custom datum with
        ' these parameters must give the same result.
        Assert.Equal(45.499969021, CDbl(f.TxtLAT1.Text), 7)
        Assert.Equal(-73.599520207, CDbl(f.TxtLONG1.Text), 7)
        f.Close()
    End Sub

    <Fact>
    Public Sub CustomDatumRefusesBadFlatteningAndClosingWithoutOkFallsBack()
        Dim d As New frmDefineDatum()
        gCustomDatum = "Custom 1"
        d.Show()
        ' An inverse flattening of 200 must be refused with one message, leaving the dialog open
        ' and gDatumChanged_OK False.
        d.txtSemiMajor.Text = "6378137" : d.txtInvFlat.Text = "200"
        d.txt_dx.Text = "0" : d.txt_dy.Text = "0" : d.txt_dz.Text = "0"
        Using m As New ModalDriver(DialogResult.OK)
            d.CommOK.PerformClick()
            Assert.StartsWith("Inverse flattening outside", m.Shown.Single())
        End Using
        Assert.True(d.Visible)
        Assert.False(gDatumChanged_OK)
        d.Close()
        Dim f = Calc()
        ' Closing the dialog without OK is expected to set the target combo back to WGS84.
        Using a As New Answer(Of frmDefineDatum)(Sub(x) x.Close())
            f.ComboTO.Text = "Custom 1"
        End Using
        Assert.Equal("WGS84", f.ComboTO.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub FileOfThreeLinesConvertsLatLonToUTMColumns()
        Functions1.gSEPARATOR = ","c
        ' Rows 1 and 3 hold the same point as the calculator test and row 2 the southern one;
        ' fields 1 and 2 are the latitude and longitude columns chosen below.
        Dim src = FileToolsTests.LogFile("/survey", "1,45.5,-73.6", "2,-33.9,151.2", "3,45.5,-73.6")
        Dim dst = IO.Path.GetTempFileName() & ".txt"
        Dim f As New frmFileGeoConv()
        f.Show()
        Using d As New ModalDriver(DialogResult.OK, src)
            f.CommMopen.PerformClick()
        End Using
        f.ComboLatEast.SelectedIndex = 1
        f.ComboLonNorth.SelectedIndex = 2
        f.OptLL2UTM.Checked = True
        f.optionAuto.Checked = True
        f.OptAppend.Checked = True
        f.CommOK.PerformClick()
        f.comConvert.PerformClick()
        ' On closing, the driver gives dst as the save name and Yes to the question that follows.
        Using d As New ModalDriver(DialogResult.Yes, dst)
            f.Close()
        End Using
        ' Yes to opening it hands the saved file, not the source, to the main window.
        Assert.Equal(dst, LorriVio.My.MyProject.Forms.frmLorriVioW.BYPASS)
        ' Cleared so that the shared main window does not carry this path into later tests.
        LorriVio.My.MyProject.Forms.frmLorriVioW.BYPASS = ""
        Dim got = IO.File.ReadAllLines(dst)
        Assert.Equal(4, got.Length)
        Assert.Equal("/survey", got(0))
        Dim exp = {({609377.347, 5039449.713}), ({333568.941, 6247473.337}), ({609377.347, 5039449.713})}
        For i = 1 To 3
            Dim p = got(i).Split(","c)
            Assert.Equal(IO.File.ReadAllLines(src)(i), String.Join(",", p.Take(3)))
            ' The appended easting has seven digits and four decimals, and the zone field holds
            ' zone, hemisphere letter and band, as in '18N-T' or '56S-H'.
            Assert.Matches("^\d{7}\.\d{4}$", p(3))
            Assert.Equal(exp(i - 1)(0), CDbl(p(3)), 0.005)
            Assert.Equal(exp(i - 1)(1), CDbl(p(4)), 0.005)
            Assert.Equal(If(i = 2, "56S-H", "18N-T"), p(5))
        Next
    End Sub
End Class
