' Connects the form's map toolbar to a GMap.NET control, letting the user pick a map provider,
' search by keywords, centre on or mark typed coordinates, and set the zoom. Choices that take
' effect are stored with SaveSetting under the "GMap" section keyed by the product name.
' InitMapSource reads the provider back with GetSetting. The Locate and Mark handlers share
' getInputLatlng, which reports bad input itself, so callers act only when it returns True.
Option Explicit On
Imports System.Threading
Imports System.Drawing.Imaging
Imports System.Threading.Thread
Imports System.Runtime.InteropServices

Imports GMap.NET
Imports GMap.NET.MapProviders
Imports GMap.NET.WindowsForms
Imports GMap.NET.WindowsForms.ToolTips
Imports GMap.NET.WindowsForms.Markers

Partial Public Class RealTimeNavi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Invoked from comboBoxMapType_SelectedIndexChanged; its own Catch swallows a failed cast or
    ''' provider switch, so the caller still saves the combo text afterwards.
    ''' </summary>
    Private Sub comboBoxMapType_SelectedValueChanged(sender As Object, e As EventArgs)
        Try
            gMapControl.MapProvider = CType(comboBoxMapType.SelectedItem, GMapProvider)
        Catch
            MessageBox.Show("Map change failed. try zooming out first.")
        End Try
    End Sub

    Private Sub InitMapSource()

        comboBoxMapType.Items.Clear()
        ' The items are provider objects, so the list shows each one's ToString text, which is
        ' also the value persisted as "Mapsource".
        comboBoxMapType.Items.AddRange(GMapProviders.List.ToArray())

        Try
            ' Falls back to the Google hybrid provider's name when nothing is stored; any failure
            ' is ignored so startup continues.
            comboBoxMapType.Text = GetSetting(Me.ProductName, "GMap", "Mapsource", GoogleHybridMapProvider.Instance.ToString())
        Catch ex As Exception
        End Try

    End Sub

    Private Sub ToolStripTextBoxAddress_KeyDown(sender As Object, e As KeyEventArgs) Handles ToolStripTextBoxAddress.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter reuses the Find button logic, so both paths geocode and save the same way.
            ToolStripButtonFind_Click(sender, e)
        End If
    End Sub

    Private Sub ToolStripButtonFind_Click(sender As Object, e As EventArgs) Handles ToolStripButtonFind.Click
        ' The keywords are stored only when geocoding returns G_GEO_SUCCESS.
        If gMapControl.SetPositionByKeywords(ToolStripTextBoxAddress.Text) = GeoCoderStatusCode.G_GEO_SUCCESS Then
            ' update last entered address
            SaveSetting(Me.ProductName, "GMap", "Keywords", ToolStripTextBoxAddress.Text)
        End If

    End Sub

    ''' <summary>
    ''' PointLatLng is a structure, so ByRef is what lets the caller's variable receive the parsed
    ''' values. Latitude is parsed first, and a bad latitude returns before longitude is read.
    ''' </summary>
    Private Function getInputLatlng(ByRef pos As PointLatLng) As Boolean
        Dim Lat As Double
        Try
            Lat = Convert.ToDouble(ToolStripTextBoxLat.Text)
        Catch ex1 As FormatException
            MessageBox.Show(String.Format("Unable to convert '{0}' to a Double.", ToolStripTextBoxLat.Text))
            Return False
        Catch ex2 As OverflowException
            MessageBox.Show(String.Format("'{0}' is outside the range of a Double.", ToolStripTextBoxLat.Text))
            Return False
        End Try
        Dim Lng As Double
        Try
            Lng = Convert.ToDouble(ToolStripTextBoxLong.Text)
        Catch ex1 As FormatException
            MessageBox.Show(String.Format("Unable to convert '{0}' to a Double.", ToolStripTextBoxLong.Text))
            Return False
        Catch ex2 As OverflowException
            MessageBox.Show(String.Format("'{0}' is outside the range of a Double.", ToolStripTextBoxLong.Text))
            Return False
        End Try
        ' Both fields are written only after both parses succeed, so on False the caller's pos is
        ' left unchanged.
        pos.Lat = Lat
        pos.Lng = Lng
        Return True
    End Function

    Private Sub ToolStripButtonLocate_Click(sender As Object, e As EventArgs) Handles ToolStripButtonLocate.Click
        Dim pos As New PointLatLng
        If getInputLatlng(pos) Then
            gMapControl.Position = pos
        End If
    End Sub

    Private Sub ToolStripButtonMark_Click(sender As Object, e As EventArgs) Handles ToolStripButtonMark.Click
        Dim pos As New PointLatLng
        If getInputLatlng(pos) Then
            Dim marker As GMarkerGoogle = New GMarkerGoogle(pos, GMarkerGoogleType.yellow)
            markersOverlay.Markers.Add(marker)
        End If
    End Sub

    Private Sub ToolStripComboBoxZoom_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ToolStripComboBoxZoom.SelectedIndexChanged
        Dim iZoom As Int32 = 5
        Try
            iZoom = Convert.ToInt32(ToolStripComboBoxZoom.Text)
        Catch ex1 As FormatException
            MessageBox.Show(String.Format("Unable to convert '{0}' to a Double.", ToolStripComboBoxZoom.Text))
            Exit Sub
        Catch ex2 As OverflowException
            MessageBox.Show(String.Format("'{0}' is outside the range of a Double.", ToolStripComboBoxZoom.Text))
            Exit Sub
        End Try
        ' An out-of-range value only triggers a warning; it is still passed to the control below.
        If iZoom < 0 OrElse iZoom > 20 Then
            MessageBox.Show(String.Format("'{0}' is outside the range of a 0-20.", ToolStripComboBoxZoom.Text))
        End If

        Try
            gMapControl.Zoom = iZoom
        Catch e1 As Exception
            MessageBox.Show(e1.Message)
        End Try

        ' Reads the control's Zoom back rather than the typed text, so the stored value is
        ' whatever the control actually accepted.
        SaveSetting(Me.ProductName, "GMap", "iZoom", CStr(gMapControl.Zoom))

    End Sub

    Private Sub comboBoxMapType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles comboBoxMapType.SelectedIndexChanged
        Try
            comboBoxMapType_SelectedValueChanged(sender, e)
            Try
                ' Nested so that a failed save stays silent instead of reaching the outer message
                ' box.
                SaveSetting(Me.ProductName, "GMap", "Mapsource", comboBoxMapType.Text)
            Catch ex As Exception
            End Try
        Catch eMap As Exception
            MessageBox.Show(eMap.Message)
        End Try
    End Sub

End Class
