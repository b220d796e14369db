' Lets the user pick the log columns to plot, checks those choices, loads the grid and charts, and
' turns ticked grid rows into KML Placemark text. Picking a column in a value combo box reads that
' column's range from the log file into the matching style's Min and Max. It also offers the
' header fields as mark names and ticks the channel, and the tick rebuilds the attach-to list. The
' load button validates the file and selections, clears everything, loads the grid, and loads the
' GPS, altitude, MAG and IMU series only if the grid loaded. Form-level flags such as bGridLoaded,
' bGPSLoaded and bMagLoaded then gate the select-all buttons and the chart double-click handlers.
Imports System.IO
Imports System.Text

Partial Public Class FrmGoogleEarthKML
    Inherits System.Windows.Forms.Form

#Region "Variables"

#End Region

    ''' <summary>
    ''' Runs when a column is picked for channel 1. The column index is passed to
    ''' FindMaxMinValueInFile together with the data line and file-position bounds, and the kMin and
    ''' kMax it yields become the style's range for height scaling. Ticking CheckBoxMag1 here raises
    ''' its CheckedChanged event when the box was clear, and that rebuilds the attach-to list.
    ''' </summary>
    Private Sub ValueMag1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ValueMag1.SelectedIndexChanged
        Dim kMax As Double, kMin As Double, kFields() As String = Nothing
        ' VB's And evaluates both sides, so the sender cast runs even when no file name is set. A
        ' SelectedIndex of -1 means the box was cleared, and then nothing is done.
        If File2GraphNAME <> "" And CType(sender, ComboBox).SelectedIndex <> -1 Then
            If FindMaxMinValueInFile(File2GraphNAME, BASEDataline, ENDDataline, CType(sender, ComboBox).SelectedIndex, gSEPARATOR, kMax, kMin, FileBasePoint, FileEndPoint) Then '找到最大最小值
                Me.CheckBoxMag1.Checked = True
                Me.GoogleEarthKMLStyleMag1.Min = kMin
                Me.GoogleEarthKMLStyleMag1.Max = kMax
                ' The returned header becomes the default mark name, and kFields holds the
                ' candidate names. The item list is replaced only when kFields comes back
                ' non-Nothing, so an earlier list survives a call that yields none.
                Me.ComboBoxMarkNameMag1.Text = FindBaseLineColumnHeader(File2GraphNAME, BASEDataline, CType(sender, ComboBox).SelectedIndex, gSEPARATOR, FileBasePoint, kFields)
                If Not kFields Is Nothing Then
                    Me.ComboBoxMarkNameMag1.Items.Clear()

                    If kFields.Length > 0 Then
                        Me.ComboBoxMarkNameMag1.Items.AddRange(kFields)
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same flow as channel 1, writing into GoogleEarthKMLStyleMag2, CheckBoxMag2 and
    ''' ComboBoxMarkNameMag2.
    ''' </summary>
    Private Sub ValueMag2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ValueMag2.SelectedIndexChanged
        Dim kMax As Double, kMin As Double, kFields() As String = Nothing
        If File2GraphNAME <> "" And CType(sender, ComboBox).SelectedIndex <> -1 Then
            If FindMaxMinValueInFile(File2GraphNAME, BASEDataline, ENDDataline, CType(sender, ComboBox).SelectedIndex, gSEPARATOR, kMax, kMin, FileBasePoint, FileEndPoint) Then '找到最大最小值
                Me.CheckBoxMag2.Checked = True
                Me.GoogleEarthKMLStyleMag2.Min = kMin
                Me.GoogleEarthKMLStyleMag2.Max = kMax
                Me.ComboBoxMarkNameMag2.Text = FindBaseLineColumnHeader(File2GraphNAME, BASEDataline, CType(sender, ComboBox).SelectedIndex, gSEPARATOR, FileBasePoint, kFields)
                If Not kFields Is Nothing Then
                    Me.ComboBoxMarkNameMag2.Items.Clear()

                    If kFields.Length > 0 Then
                        Me.ComboBoxMarkNameMag2.Items.AddRange(kFields)
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same flow as channel 1, writing into GoogleEarthKMLStyleMag3, CheckBoxMag3 and
    ''' ComboBoxMarkNameMag3.
    ''' </summary>
    Private Sub ValueMag3_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ValueMag3.SelectedIndexChanged
        Dim kMax As Double, kMin As Double, kFields() As String = Nothing
        If File2GraphNAME <> "" And CType(sender, ComboBox).SelectedIndex <> -1 Then
            If FindMaxMinValueInFile(File2GraphNAME, BASEDataline, ENDDataline, CType(sender, ComboBox).SelectedIndex, gSEPARATOR, kMax, kMin, FileBasePoint, FileEndPoint) Then '找到最大最小值
                Me.CheckBoxMag3.Checked = True
                Me.GoogleEarthKMLStyleMag3.Min = kMin
                Me.GoogleEarthKMLStyleMag3.Max = kMax
                Me.ComboBoxMarkNameMag3.Text = FindBaseLineColumnHeader(File2GraphNAME, BASEDataline, CType(sender, ComboBox).SelectedIndex, gSEPARATOR, FileBasePoint, kFields)
                If Not kFields Is Nothing Then
                    Me.ComboBoxMarkNameMag3.Items.Clear()

                    If kFields.Length > 0 Then
                        Me.ComboBoxMarkNameMag3.Items.AddRange(kFields)
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the style's own dialog, where the user edits the altitude mode, range and map height
    ''' read later by GetPointMarkGeneralByName.
    ''' </summary>
    Private Sub ButtonDetailMAG1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDetailMAG1.Click
        GoogleEarthKMLStyleMag1.GetFromDialog()
    End Sub

    Private Sub ButtonDetailMAG2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDetailMAG2.Click
        GoogleEarthKMLStyleMag2.GetFromDialog()
    End Sub


    Private Sub ButtonDetailMAG3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDetailMAG3.Click
        GoogleEarthKMLStyleMag3.GetFromDialog()
    End Sub

    Private Sub GoogleEarthPathToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GoogleEarthPathToolStripMenuItem.Click
        My.Forms.frmGoogleEarthPreference.ShowDialog()
    End Sub

    ''' <summary>
    ''' The steps must run in this order: file present, file loaded, selections valid, old graph
    ''' cleared, then new data loaded. ClearGraph sets bGridLoaded to False, so a failed reload
    ''' leaves the grid-dependent features switched off.
    ''' </summary>
    Private Sub ButtonLoadToGraph_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonLoadToGraph.Click
        If File.Exists(My.Forms.frmLorriVioW.CommonDialog1Open.FileName) = False Then
            MsgBox("No log file is opened.", MsgBoxStyle.Information, "No file opened")
            Exit Sub
        End If

        If bFileLoaded = False Then
            MsgBox("Log file loading failed.", MsgBoxStyle.Information, "File loading failed")
            Exit Sub
        End If

        If ParametersCheck() = False Then Exit Sub
        '清除原有对象
        ClearGraph()

        ' The grid is loaded first and the chart loads depend on it. When it fails, no series is
        ' loaded, yet the status text below is still set.
        bGridLoaded = LoadDataToTextBox()
        If bGridLoaded Then
            bGPSLoaded = LoadDataToGPS()
            If Me.CheckBoxALT.Checked And Me.ValueAlt.SelectedIndex <> -1 Then
                bAltLoaded = LoadDataToAltitude()
            End If
            If (Me.CheckBoxMag1.Checked And Me.ValueMag1.SelectedIndex <> -1) _
                    Or (Me.CheckBoxMag2.Checked And Me.ValueMag2.SelectedIndex <> -1) _
                    Or (Me.CheckBoxMag3.Checked And Me.ValueMag3.SelectedIndex <> -1) Then
                ' Each argument tells LoadDataToMag whether one channel is both ticked and has a
                ' column picked. For example, channel 1 ticked with a column and channel 2 ticked
                ' without one passes True, False, False.
                bMagLoaded = LoadDataToMag(Me.CheckBoxMag1.Checked And Me.ValueMag1.SelectedIndex <> -1, Me.CheckBoxMag2.Checked And Me.ValueMag2.SelectedIndex <> -1, Me.CheckBoxMag3.Checked And Me.ValueMag3.SelectedIndex <> -1)
            End If
            If (Me.CheckBoxIMU1.Checked And Me.ValueIMU1.SelectedIndex <> -1) _
                    Or (Me.CheckBoxIMU2.Checked And Me.ValueIMU2.SelectedIndex <> -1) _
                    Or (Me.CheckBoxIMU3.Checked And Me.ValueIMU3.SelectedIndex <> -1) Then
                bIMULoaded = LoadDataToIMU(Me.CheckBoxIMU1.Checked And Me.ValueIMU1.SelectedIndex <> -1, Me.CheckBoxIMU2.Checked And Me.ValueIMU2.SelectedIndex <> -1, Me.CheckBoxIMU3.Checked And Me.ValueIMU3.SelectedIndex <> -1)
            End If
        End If
        ToolStripStatusLabelProgress.Text = "Graph loaded."
    End Sub

    ''' <summary>
    ''' Reports only the first problem it finds and focuses that control. Column selections are
    ''' checked first, then mark names, in the order latitude, longitude, altitude, MAG1 to MAG3,
    ''' IMU1 to IMU3. Every branch except the final Else leaves bResult False, including the two
    ''' without an early Return.
    ''' </summary>
    Private Function ParametersCheck() As Boolean
        Dim bResult As Boolean = False

        If Me.Latitude.SelectedIndex = -1 Then
            MsgBox("Please select Latitude.")
            Me.Latitude.Focus()
            Return bResult
        ElseIf Me.Longitude.SelectedIndex = -1 Then
            MsgBox("Please select Longitude.")
            Me.Longitude.Focus()
        ElseIf Me.CheckBoxALT.Checked And Me.ValueAlt.SelectedIndex = -1 Then
            MsgBox("Please select Altitude.")
            Me.ValueAlt.Focus()
            Return bResult
        ElseIf Me.CheckBoxMag1.Checked And Me.ValueMag1.SelectedIndex = -1 Then
            MsgBox("Please select Value1 Value.")
            Me.ValueMag1.Focus()
            Return bResult
        ElseIf Me.CheckBoxMag2.Checked And Me.ValueMag2.SelectedIndex = -1 Then
            MsgBox("Please select Value2 Value.")
            Me.ValueMag2.Focus()
            Return bResult
        ElseIf Me.CheckBoxMag3.Checked And Me.ValueMag3.SelectedIndex = -1 Then
            MsgBox("Please select Value3 Value.")
            Me.ValueMag3.Focus()
            Return bResult
        ElseIf Me.CheckBoxIMU1.Checked And Me.ValueIMU1.SelectedIndex = -1 Then
            MsgBox("Please select Value1 Value.")
            Me.ValueIMU1.Focus()
            Return bResult
        ElseIf Me.CheckBoxIMU2.Checked And Me.ValueIMU2.SelectedIndex = -1 Then
            MsgBox("Please select Value2 Value.")
            Me.ValueIMU2.Focus()
            Return bResult
        ElseIf Me.CheckBoxIMU3.Checked And Me.ValueIMU3.SelectedIndex = -1 Then
            MsgBox("Please select Value3 Value.")
            Me.ValueIMU3.Focus()
            Return bResult
        ElseIf Me.CheckBoxALT.Checked And Me.ComboBoxMarkNameAlt.Text = "" Then
            MsgBox("Please input Altitude mark name.")
            Me.ComboBoxMarkNameAlt.Focus()
        ElseIf Me.CheckBoxMag1.Checked And Me.ComboBoxMarkNameMag1.Text = "" Then
            MsgBox("Please input Value1 mark name.")
            Me.ComboBoxMarkNameMag1.Focus()
            Return bResult
        ElseIf Me.CheckBoxMag2.Checked And Me.ComboBoxMarkNameMag2.Text = "" Then
            MsgBox("Please input Value2 mark name.")
            Me.ComboBoxMarkNameMag2.Focus()
            Return bResult
        ElseIf Me.CheckBoxMag3.Checked And Me.ComboBoxMarkNameMag3.Text = "" Then
            MsgBox("Please input Value3 mark name.")
            Me.ComboBoxMarkNameMag3.Focus()
            Return bResult
        ElseIf Me.CheckBoxIMU1.Checked And Me.ComboBoxMarkNameIMU1.Text = "" Then
            MsgBox("Please input Value1 mark name.")
            Me.ComboBoxMarkNameIMU1.Focus()
            Return bResult
        ElseIf Me.CheckBoxIMU2.Checked And Me.ComboBoxMarkNameIMU2.Text = "" Then
            MsgBox("Please input Value2 mark name.")
            Me.ComboBoxMarkNameIMU2.Focus()
            Return bResult
        ElseIf Me.CheckBoxIMU3.Checked And Me.ComboBoxMarkNameIMU3.Text = "" Then
            MsgBox("Please input Value3 mark name.")
            Me.ComboBoxMarkNameIMU3.Focus()
            Return bResult
        Else
            bResult = True
        End If
        Return bResult
    End Function

    ''' <summary>
    ''' Reacts only to the bound "Selected" column. Ticking a row whose Name is empty fills it with
    ''' "Point " plus the row's Index, so index 7 becomes "Point 7". Both ticking and unticking are
    ''' passed on to DataSelected with the row index.
    ''' </summary>
    Private Sub DataGridViewKML_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewKML.CellValueChanged
        If DataGridViewKML.Columns(e.ColumnIndex).DataPropertyName = "Selected" Then
            If CBool(DataGridViewKML.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) Then
                If CStr(DataGridViewKML.Rows(e.RowIndex).Cells("Name").Value) = "" Then
                    DataGridViewKML.Rows(e.RowIndex).Cells("Name").Value = "Point " & DataGridViewKML.Rows(e.RowIndex).Cells("Index").Value.ToString
                End If
                DataSelected(e.RowIndex, True)
            Else
                DataSelected(e.RowIndex, False)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes only to rows not yet ticked. Each write raises CellValueChanged, so every newly
    ''' ticked row is named and passed to DataSelected exactly once. Does nothing before a grid load
    ''' has succeeded.
    ''' </summary>
    Private Sub ToolStripButtonSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonSelectAll.Click
        Dim i As Integer
        If bGridLoaded Then
            For i = 0 To DataGridViewKML.RowCount - 1
                If Not CBool(DataGridViewKML.Rows(i).Cells("Selected").Value) Then
                    DataGridViewKML.Rows(i).Cells("Selected").Value = True
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Mirror of select-all: only ticked rows are written, so DataSelected(row, False) runs once
    ''' per row that changes.
    ''' </summary>
    Private Sub ToolStripButtonDeselectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonDeselectAll.Click
        Dim i As Integer
        If bGridLoaded Then
            For i = 0 To DataGridViewKML.RowCount - 1
                If CBool(DataGridViewKML.Rows(i).Cells("Selected").Value) Then
                    DataGridViewKML.Rows(i).Cells("Selected").Value = False
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Empties every view that ButtonLoadToGraph refills: the attach-to list, gList, the grid and
    ''' the four charts. It then resets the progress bar and marks the grid as not loaded. An
    ''' exception at any step ends the clearing quietly, and the steps after it, including the flag
    ''' reset, do not run.
    ''' </summary>
    Private Sub ClearGraph()
        Try
            ToolStripComboBoxAttachTo.Items.Clear()
            gList.Clear()

            ' The binding must be dropped first, because a DataGridView refuses Rows.Clear while
            ' it is data-bound.
            DataGridViewKML.DataSource = Nothing
            DataGridViewKML.Rows.Clear()
            DataGridViewKML.Columns.Clear()
            DataGridViewKML.Refresh()

            ChartGPS.Points.Clear()
            ChartGPS.Data.Clear()

            ChartAlt.Data.Clear()
            ChartAlt.Points.Clear()

            ChartMAG.Data.Clear()

            ChartIMU.Data.Clear()

            ChartMAG.Points.Clear()

            ChartGPS.Refresh()
            ChartAlt.Refresh()
            ChartMAG.Refresh()
            ChartIMU.Refresh()


            InitGenerateProgressBar(0, 0)
            StartGenerateProgressBar()

            bGridLoaded = False
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Builds one KML Placemark whose height is the value scaled linearly from the fMin..fMax range
    ''' onto 0..fMapToHeight. If a string fails CDbl, the exception is caught and the result is an
    ''' empty string.
    ''' </summary>
    Public Function GeneratePointPlaceMark(ByVal strName As String, ByVal strAltitudeMode As String, ByVal strStartLong As String, ByVal strStartLat As String, ByVal strStartVal As String, ByVal fMax As Double, ByVal fMin As Double, ByVal fMapToHeight As Double) As String
        Dim sbContent As New StringBuilder

        GeneratePointPlaceMark = ""
        Try
            sbContent.AppendLine("<Placemark>")
            'Place name including
            sbContent.AppendLine("<name>" & strName & "</name>")
            sbContent.AppendLine("<description> Longtitude =" & strStartLong & "<br/>  Latitude = " & strStartLat & "<br/> " & strStartVal & "</description>")
            'Koordinaten hinzufügen
            sbContent.AppendLine("<Point>")
            sbContent.AppendLine("<gx:altitudeMode>" & strAltitudeMode & "</gx:altitudeMode>")
            '转换为高度信息
            Dim fHeight As Double = CDbl(strStartVal)
            If fMax <> fMin Then
                ' Worked example: fMin 20, fMax 100, fMapToHeight 500 and value 60 give 500 * (60
                ' - 20) / 80 = 250. Values outside the range map below 0 or above fMapToHeight.
                fHeight = fMapToHeight * (fHeight - fMin) / (fMax - fMin)
            Else
                ' A zero-width range would divide by zero, so the point is placed at height 0
                ' instead.
                fHeight = 0
            End If

            ' KML coordinates are ordered longitude, latitude, height, which differs from the
            ' latitude-first order of the parameters shown in the description.
            sbContent.AppendLine("<coordinates>" & CDbl(strStartLong).ToString & "," & CDbl(strStartLat).ToString & "," & fHeight.ToString & "</coordinates>")
            sbContent.AppendLine("</Point>")

            sbContent.AppendLine("</Placemark>")
            GeneratePointPlaceMark = sbContent.ToString
        Catch ex As Exception

        End Try
        Return GeneratePointPlaceMark
    End Function


    ''' <summary>
    ''' Resolves an attach-to name ("Ground", "Altitude", "MAG1" to "MAG3", "IMU1" to "IMU3") into
    ''' altitude mode, range and map height. Any other name returns False and leaves the ByRef
    ''' values unchanged. For a channel whose check box is clear, only the altitude mode is written,
    ''' and the range and height keep whatever the caller passed in.
    ''' </summary>
    Public Function GetPointMarkGeneralByName(ByVal strName As String, ByRef strAltitudeMode As String, ByRef fMax As Double, ByRef fMin As Double, ByRef fMapToHeight As Double) As Boolean
        Dim fTmpMAX As Double
        Dim fTmpMin As Double
        Dim fTmpIMUMAX As Double
        Dim fTmpIMUMin As Double

        GetPointMarkGeneralByName = False
        Select Case strName
            Case "Ground"
                ' Ground pins points to the terrain, and the map height of 0 keeps every scaled
                ' height at 0.
                strAltitudeMode = "clampToGround"
                fMax = 1
                fMin = 0
                fMapToHeight = 0
                GetPointMarkGeneralByName = True
            Case "Altitude"
                strAltitudeMode = GoogleEarthKMLStyleAlt.AltitudeMode
                fMax = GoogleEarthKMLStyleAlt.Max
                fMin = GoogleEarthKMLStyleAlt.Min
                fMapToHeight = GoogleEarthKMLStyleAlt.MapHeight
                GetPointMarkGeneralByName = True
            Case "MAG1"
                strAltitudeMode = GoogleEarthKMLStyleMag1.AltitudeMode
                If CheckBoxMag1.Checked Then
                    ' Because And does not short-circuit, GerGeneralScale runs and fills the
                    ' temporaries even when auto-scale is off. Its range is used only when the
                    ' auto-scale box is ticked and the call returns True; otherwise the style's
                    ' own Min and Max apply.
                    If (CheckBoxAutoScaleMag1.Checked And GerGeneralScale(fTmpMAX, fTmpMin)) Then
                        fMax = fTmpMAX
                        fMin = fTmpMin
                    Else
                        fMax = GoogleEarthKMLStyleMag1.Max
                        fMin = GoogleEarthKMLStyleMag1.Min
                    End If
                    fMapToHeight = GoogleEarthKMLStyleMag1.MapHeight
                End If
                GetPointMarkGeneralByName = True
            Case "MAG2"
                strAltitudeMode = GoogleEarthKMLStyleMag2.AltitudeMode
                If CheckBoxMag2.Checked Then
                    If (CheckBoxAutoScaleMag2.Checked And GerGeneralScale(fTmpMAX, fTmpMin)) Then
                        fMax = fTmpMAX
                        fMin = fTmpMin
                    Else
                        fMax = GoogleEarthKMLStyleMag2.Max
                        fMin = GoogleEarthKMLStyleMag2.Min
                    End If
                    fMapToHeight = GoogleEarthKMLStyleMag2.MapHeight
                End If
                GetPointMarkGeneralByName = True
            Case "MAG3"
                strAltitudeMode = GoogleEarthKMLStyleMag3.AltitudeMode
                If CheckBoxMag3.Checked Then
                    If (CheckBoxAutoScaleMag3.Checked And GerGeneralScale(fTmpMAX, fTmpMin)) Then
                        fMax = fTmpMAX
                        fMin = fTmpMin
                    Else
                        fMax = GoogleEarthKMLStyleMag3.Max
                        fMin = GoogleEarthKMLStyleMag3.Min
                    End If
                    fMapToHeight = GoogleEarthKMLStyleMag3.MapHeight
                End If
                GetPointMarkGeneralByName = True
            Case "IMU1"
                strAltitudeMode = GoogleEarthKMLStyleIMU1.AltitudeMode
                If CheckBoxIMU1.Checked Then
                    ' The IMU cases share one pair of temporary variables. Each call to
                    ' GerGeneralScaleIMU overwrites them before they are read.
                    If (CheckBoxAutoScaleIMU1.Checked And GerGeneralScaleIMU(fTmpIMUMAX, fTmpIMUMin)) Then
                        fMax = fTmpIMUMAX
                        fMin = fTmpIMUMin
                    Else
                        fMax = GoogleEarthKMLStyleIMU1.Max
                        fMin = GoogleEarthKMLStyleIMU1.Min
                    End If
                    fMapToHeight = GoogleEarthKMLStyleIMU1.MapHeight
                End If
                GetPointMarkGeneralByName = True
            Case "IMU2"
                strAltitudeMode = GoogleEarthKMLStyleIMU2.AltitudeMode
                If CheckBoxIMU2.Checked Then
                    If (CheckBoxAutoScaleIMU2.Checked And GerGeneralScaleIMU(fTmpIMUMAX, fTmpIMUMin)) Then
                        fMax = fTmpIMUMAX
                        fMin = fTmpIMUMin
                    Else
                        fMax = GoogleEarthKMLStyleIMU2.Max
                        fMin = GoogleEarthKMLStyleIMU2.Min
                    End If
                    fMapToHeight = GoogleEarthKMLStyleIMU2.MapHeight
                End If
                GetPointMarkGeneralByName = True
            Case "IMU3"
                strAltitudeMode = GoogleEarthKMLStyleIMU3.AltitudeMode
                If CheckBoxIMU3.Checked Then
                    If (CheckBoxAutoScaleIMU3.Checked And GerGeneralScaleIMU(fTmpIMUMAX, fTmpIMUMin)) Then
                        fMax = fTmpIMUMAX
                        fMin = fTmpIMUMin
                    Else
                        fMax = GoogleEarthKMLStyleIMU3.Max
                        fMin = GoogleEarthKMLStyleIMU3.Min
                    End If
                    fMapToHeight = GoogleEarthKMLStyleIMU3.MapHeight
                End If
                GetPointMarkGeneralByName = True
            Case Else
                GetPointMarkGeneralByName = False
        End Select
        Return GetPointMarkGeneralByName
    End Function

    ''' <summary>
    ''' Produces the KML text for every selected item in pArrayList, attached to the channel named
    ''' in ToolStripComboBoxAttachTo. It returns an empty string for a Nothing list or an unknown
    ''' channel name, and it returns the text built so far if an exception is raised mid-loop. The
    ''' defaults set here are what a ticked-off channel falls back to, through
    ''' GetPointMarkGeneralByName's ByRef parameters.
    ''' </summary>
    Private Function getPointMarkFromList(ByRef pArrayList As ArrayList) As String
        Dim strAltitudemode As String = "clampToGround"
        Dim fMax As Double = 1
        Dim fMin As Double = 0
        Dim fMApToHeight As Double = 0

        Dim sbContent As New StringBuilder

        getPointMarkFromList = ""
        Try
            If pArrayList Is Nothing Then Exit Function

            If Me.GetPointMarkGeneralByName(ToolStripComboBoxAttachTo.Text, strAltitudemode, fMax, fMin, fMApToHeight) Then
                Dim i As Integer, MyList As DataGridViewList
                For i = 0 To pArrayList.Count - 1
                    ' Each item's value for the placemark is looked up by the same attach-to name,
                    ' so all placemarks in one call share one channel and one scale. AppendLine
                    ' adds a line break after each placemark's own trailing one.
                    MyList = pArrayList.Item(i)
                    If MyList.Selected Then
                        sbContent.AppendLine(GeneratePointPlaceMark(MyList.Name, strAltitudemode, MyList.Longitude, MyList.Latitude, MyList.GetValueByName(ToolStripComboBoxAttachTo.Text), fMax, fMin, fMApToHeight))
                    End If
                Next
                getPointMarkFromList = sbContent.ToString
            Else
                Exit Function
            End If
        Catch ex As Exception

        End Try
        Return getPointMarkFromList
    End Function

    ''' <summary>
    ''' Any change to a channel tick rebuilds the attach-to choices, so the list only offers
    ''' channels that are currently usable.
    ''' </summary>
    Private Sub CheckBoxMag1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxMag1.CheckedChanged
        initComboBoxAttachTo()
    End Sub

    Private Sub CheckBoxMag2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxMag2.CheckedChanged
        initComboBoxAttachTo()
    End Sub

    Private Sub CheckBoxMag3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxMag3.CheckedChanged
        initComboBoxAttachTo()
    End Sub

    ''' <summary>
    ''' Stores the latitude column's range in the form-level MaxLatitude and MinLatitude. It warns
    ''' when FindMaxMinValueInFile reports failure, and an empty selection is ignored.
    ''' </summary>
    Private Sub Latitude_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Latitude.SelectedIndexChanged
        If File2GraphNAME <> "" And Me.Latitude.SelectedIndex <> -1 Then
            If FindMaxMinValueInFile(File2GraphNAME, BASEDataline, ENDDataline, Me.Latitude.SelectedIndex, gSEPARATOR, MaxLatitude, MinLatitude, FileBasePoint, FileEndPoint) Then '找到最大最小值

            Else
                MsgBox("Can not find value range for Latitude.")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Longitude counterpart of the latitude handler, filling MaxLongitude and MinLongitude.
    ''' </summary>
    Private Sub Longitude_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Longitude.SelectedIndexChanged
        If File2GraphNAME <> "" And Me.Longitude.SelectedIndex <> -1 Then
            If FindMaxMinValueInFile(File2GraphNAME, BASEDataline, ENDDataline, Me.Longitude.SelectedIndex, gSEPARATOR, MaxLongitude, MinLongitude, FileBasePoint, FileEndPoint) Then '找到最大最小值

            Else
                MsgBox("Can not find value range for Longitude.")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Double-clicking a GPS data point toggles that point's label. Clicks before the GPS load
    ''' succeeds, and clicks that hit no point (Point of -1), are ignored. Any chart exception is
    ''' swallowed.
    ''' </summary>
    Private Sub ChartGPS_MouseDoubleClick(ByVal sender As Object, ByVal e As ChartFX.WinForms.HitTestEventArgs) Handles ChartGPS.MouseDoubleClick
        Try
            If Not bGPSLoaded Then Exit Sub
            If e.HitType = ChartFX.WinForms.HitType.DataPoint And e.Point <> -1 Then
                CType(sender, ChartFX.WinForms.Chart).Points(e.Series, e.Point).PointLabels.Visible = Not CType(sender, ChartFX.WinForms.Chart).Points(e.Series, e.Point).PointLabels.Visible
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Ignored until LoadDataToMag has succeeded.
    ''' </summary>
    Private Sub ChartMAG_MouseDoubleClick(ByVal sender As Object, ByVal e As ChartFX.WinForms.HitTestEventArgs) Handles ChartMAG.MouseDoubleClick
        Try
            If Not bMagLoaded Then Exit Sub
            ' Toggles the label of the magnetometer point that was clicked.
            If e.HitType = ChartFX.WinForms.HitType.DataPoint And e.Point <> -1 Then
                CType(sender, ChartFX.WinForms.Chart).Points(e.Series, e.Point).PointLabels.Visible = Not CType(sender, ChartFX.WinForms.Chart).Points(e.Series, e.Point).PointLabels.Visible
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same label toggle for the altitude chart, gated by bAltLoaded.
    ''' </summary>
    Private Sub ChartAlt_MouseDoubleClick(ByVal sender As Object, ByVal e As ChartFX.WinForms.HitTestEventArgs) Handles ChartAlt.MouseDoubleClick
        Try
            If Not bAltLoaded Then Exit Sub
            If e.HitType = ChartFX.WinForms.HitType.DataPoint And e.Point <> -1 Then
                CType(sender, ChartFX.WinForms.Chart).Points(e.Series, e.Point).PointLabels.Visible = Not CType(sender, ChartFX.WinForms.Chart).Points(e.Series, e.Point).PointLabels.Visible
            End If
        Catch ex As Exception

        End Try
    End Sub
End Class
