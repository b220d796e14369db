' Converts coordinates between UTM easting/northing and geographic latitude/longitude on a source
' datum, then carries the position to a target datum and projects it into UTM again. The two datum
' combos copy ellipsoid and shift parameters into shared variables such as sm_a, inv_f, dx and
' their TO counterparts. Each conversion button validates its inputs and calls UTMXYToLatLon (read
' back from latlon) or LatLonToUTMXY (read back from xy). It writes the result into the opposite
' text boxes and then calls MoreConversions for the target datum. Load selects the first entry of
' each combo so the datum parameters are set before the first conversion.
Imports System.Math
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility

Friend Class frmGeoConv
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Results from the last run are cleared first. The inputs are then checked in order (easting,
	''' northing, zone, hemisphere), and the first failure shows a message and stops before any
	''' conversion.
	''' </summary>
	Private Sub btnToGeographic_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnToGeographic.Click
        DeleteAll()
        If VB.IsNumeric(txtX.Text) = False Then
            MsgBox("Please enter a valid easting in the x field.")
            Exit Sub
        End If
        x = CDbl(txtX.Text)
        If x < 100000 Or x > 900000 Then
            MsgBox("EASTING outside of valid range " & Chr(13) & "        (100,000 to 900,000m)  ")
            Exit Sub
        End If
        If VB.IsNumeric(txtY.Text) = False Then
            MsgBox("Please enter a valid northing in the y field.")
            Exit Sub
        End If
        y = CDbl(txtY.Text)
        If y < 0 Or y > 10000000 Then
            MsgBox("NORTHING outside of valid range" & Chr(13) & "      (0 to 10,000,000m)  ")
            Exit Sub
        End If
        ' Val reads only the leading number, so a zone shown as "18-T" by the UTM button parses as
        ' 18. Text that does not start with a number gives 0, which the range check then rejects.
        zone = VB.Val(txtZone.Text)
        zone = CDbl(zone)
        If zone < 1 Or zone > 60 Then
            MsgBox("  Enter UTM zone between 1 and 60  ")
            Exit Sub
        End If
        If rbtnHemisphereS.Checked = False And rbtnHemisphereN.Checked = False Then
            MsgBox("Please specify North or south hemisphere")
            Exit Sub
        End If
        If rbtnHemisphereS.Checked = True Then
            southhemi = True
        Else
            southhemi = False
        End If
        UTMXYToLatLon(x, y, zone, southhemi, sm_a, sm_b)
        ' latlon holds latitude at index 0 and longitude at index 1 in radians, so both are
        ' converted to degrees for display.
        txtLongitude.Text = CStr(RadToDeg(latlon(1)))
        txtLatitude.Text = CStr(RadToDeg(latlon(0)))
        MoreConversions()
    End Sub

    Private Sub btnToUTM_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnToUTM.Click
        ' Any conversion failure in the steps below, such as CDbl on unparsable altitude text, is
        ' caught and reported instead of ending the handler with an unhandled exception.
        Try
            DeleteAll()
            If VB.IsNumeric(txtLongitude.Text) = False Then
                MsgBox("Please enter a valid longitude in the lon field.")
                Exit Sub
            End If
            Lon = CDbl(txtLongitude.Text)
            If Lon < -180 Or Lon > 180 Then
                MsgBox("LONGITUDE outside of valid range " & Chr(13) & "         (-180  to 180 degrees)")
                Exit Sub
            End If
            If VB.IsNumeric(txtLatitude.Text) = False Then
                MsgBox("Please enter a valid latitude in the lat field.")
                Exit Sub
            End If
            Lat = CDbl(txtLatitude.Text)
            If Lat < -80.5 Or Lat > 84.5 Then
                MsgBox("LATITUDE outside of valid range " & Chr(13) & "           (-80.5 to 84.5 degrees)")
                Exit Sub
            End If
            Alt = CDbl(txtAltitude.Text)

            ' Each zone is 6 degrees wide, starting at -180. For example, Lon = -75 gives Int(105
            ' / 6) + 1 = 18, and Lon = 180 gives 61, which is wrapped to 1 below only after the
            ' projection has used it.
            zone = Int((Lon + 180) / 6) + 1
            LatLonToUTMXY(DegToRad(Lat), DegToRad(Lon), zone, sm_a, sm_b)
            'Output
            txtX.Text = CStr(xy(0))
            txtY.Text = CStr(xy(1))
            If zone > 60 Then
                zone = zone - 60
            End If
            ' The label is the zone number, a dash and a latitude band letter, the same form that
            ' Val parses back when converting the other way.
            txtZone.Text = CStr(zone) & "-" & UTMLetterDesignator(Lat)
            If Lat < 0 Then
                rbtnHemisphereS.Checked = True
            Else
                rbtnHemisphereN.Checked = True
            End If
            MoreConversions()
        Catch ex As Exception
            MsgBox("Error for " + ex.Message)
            Return
        End Try
    End Sub

    ''' <summary>
    ''' The custom entries open the datum dialog modally. If it is cancelled, or the chosen datum
    ''' returns zero for any of its first three parameters, the combo falls back to the first entry,
    ''' which raises this handler again for that entry.
    ''' </summary>
    Private Sub comboFROM_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comboFROM.SelectedIndexChanged
        ' Handle user changes starting datum
        Dim datum_parameters As Object
        If comboFROM.Text = "Custom 1" Or comboFROM.Text = "Custom 2" Then
            gCustomDatum = comboFROM.Text
            VB6.Support.ShowForm(frmDefineDatum, VB6.FormShowConstants.Modal, Me)
            If Not gDatumChanged_OK Then
                comboFROM.SelectedIndex = 0
                Exit Sub
            End If
        End If
        ' Indices 0 to 6 go to sm_a, inv_f, sm_b, sm_EccSquared, dx, dy and dz in that order.
        datum_parameters = DatumParameters(comboFROM.Text)
        If datum_parameters(0) = 0 Or datum_parameters(1) = 0 Or datum_parameters(2) = 0 Then
            comboFROM.SelectedIndex = 0
            Exit Sub
        End If
        'Define datum parameters for SOURCE  'from
        sm_a = datum_parameters(0)
        inv_f = datum_parameters(1)
        sm_b = datum_parameters(2)
        sm_EccSquared = datum_parameters(3)
        dx = datum_parameters(4)
        dy = datum_parameters(5)
        dz = datum_parameters(6)
    End Sub
	
	''' <summary>
	''' Works like the source combo handler, but fills the TO set of parameters that MoreConversions
	''' uses as the target datum.
	''' </summary>
	Private Sub ComboTO_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ComboTO.SelectedIndexChanged
        ' Handle user changes of target datum
        Dim datum_parameters As Object
        If ComboTO.Text = "Custom 1" Or ComboTO.Text = "Custom 2" Then
            gCustomDatum = ComboTO.Text
            VB6.Support.ShowForm(frmDefineDatum, VB6.FormShowConstants.Modal, Me)
            If Not gDatumChanged_OK Then
                ComboTO.SelectedIndex = 0
                Exit Sub
            End If
        End If
        datum_parameters = DatumParameters(ComboTO.Text)
        If datum_parameters(0) = 0 Or datum_parameters(1) = 0 Or datum_parameters(2) = 0 Then
            ComboTO.SelectedIndex = 0
            Exit Sub
        End If
        'Define datum parameters for TARGET  'to
        sm_aTO = datum_parameters(0)
        inv_fTO = datum_parameters(1)
        sm_bTO = datum_parameters(2)
        sm_EccSquaredTO = datum_parameters(3)
        dxTO = datum_parameters(4)
        dyTO = datum_parameters(5)
        dzTO = datum_parameters(6)
    End Sub
	
    Private Sub frmGeoConv_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Both picture boxes take the form's colour so that they blend into the background.
        Picture1.BackColor = Me.BackColor
        Picture2.BackColor = Me.BackColor
        'Set default globals
        latlon(1) = 0
        latlon(0) = 0
        Lon = 0
        Lat = 0
        x = 0
        y = 0
        zone = 0
        southhemi = False
        xy(1) = 0
        xy(0) = 0
        ComboTO.SelectedIndex = 0
        comboFROM.SelectedIndex = 0
    End Sub
	
    Private Sub MoreConversions()
        Dim LatLonAlt_to As Object
        ' The source position is read back from the text boxes, so both buttons must fill latitude
        ' and longitude before calling this. A non-numeric altitude gives 0 rather than
        ' failing.
        LatLonAlt_to = Molodensky(CDbl(txtLatitude.Text), CDbl(txtLongitude.Text), If(IsNumeric(txtAltitude.Text), CDbl(txtAltitude.Text), 0), sm_a, 1 / inv_f, sm_EccSquared, sm_aTO - sm_a, 1 / inv_fTO - 1 / inv_f, dx - dxTO, dy - dyTO, dz - dzTO)
        TxtLAT1.Text = CStr(LatLonAlt_to(0))
        TxtLONG1.Text = CStr(LatLonAlt_to(1))
        txtAltitudeTO.Text = CStr(LatLonAlt_to(2))
        ' Same 6-degree zone rule as the UTM button, applied here to the target longitude and
        ' projected on the target ellipsoid.
        zone = Int((LatLonAlt_to(1) + 180) / 6) + 1

        LatLonToUTMXY(DegToRad(LatLonAlt_to(0)), DegToRad(LatLonAlt_to(1)), zone, sm_aTO, sm_bTO)
        TxtEAST1.Text = CStr(xy(0))
        TxtNORTH1.Text = CStr(xy(1))
        If zone > 60 Then
            zone = zone - 60
        End If
        txtZone2.Text = CStr(zone) & "-" & UTMLetterDesignator(LatLonAlt_to(0))
    End Sub
	
	''' <summary>
	''' Only the target-datum outputs are cleared, so the values the user typed stay in place.
	''' </summary>
	Sub DeleteAll()
        ' Clear previous results
        TxtLAT1.Text = ""
        TxtLONG1.Text = ""
        TxtEAST1.Text = ""
        TxtNORTH1.Text = ""
        txtZone2.Text = ""
        txtAltitudeTO.Text = ""
	End Sub
	
End Class
