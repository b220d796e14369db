' Loads the log file chosen in the main window, finds its first and last data lines with their
' byte offsets, and fills every column picker from the fields of the first line. The form's load
' event runs this loading, sets default KML style colours, and opens the Google Earth preference
' dialog when no usable executable path is set. Choosing an altitude column scans the file between
' the stored offsets for that column's range and header name. The KML button needs a successful
' load, builds the KML, then opens it in Google Earth. The two scale helpers merge the ranges of
' the auto-scaled magnetometer or IMU channels.
Imports GMap.NET
Imports System.Net.Sockets
Imports GMap.NET.Projections
Imports ProjNet.CoordinateSystems
Imports ProjNet.CoordinateSystems.Transformations
Imports ProjNet.Converters.WellKnownText
Imports GMap.NET.WindowsForms

Partial Public Class FrmGoogleEarthKML
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Third IMU column picker; GetEntry fills it with the same field list as the other pickers.
    ''' </summary>
    Public WithEvents ValueIMU3 As System.Windows.Forms.ComboBox
    Public WithEvents Label16 As System.Windows.Forms.Label

    Private Sub FrmGoogleEarthKML_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        ' ButtonKML_Click reads this flag and refuses to build a KML when loading failed.
        bFileLoaded = LoadMainMenuFile()

        'Check the googleearth path
        If Trim(DataFormat.GoogleEarthPathName) = "" Or Not IO.File.Exists(DataFormat.GoogleEarthPathName) Then
            ' The preference dialog is modal, so the style setup below waits until it closes.
            frmGoogleEarthPreference.ShowDialog()
        End If

        ' Each colour is a packed ARGB integer: alpha byte 0x7F for altitude and magnetometer
        ' styles and 0x70 for IMU styles, so every track is drawn partly transparent.
        GoogleEarthKMLStyleAlt.hColor = Color.FromArgb(&H7FFFFFFF)
        GoogleEarthKMLStyleAlt.StyleType = GoogleEarthKMLStyle.LineStyle
        GoogleEarthKMLStyleAlt.Extrude = False

        GoogleEarthKMLStyleMag1.hColor = Color.FromArgb(&H7FFF0000)
        GoogleEarthKMLStyleMag2.hColor = Color.FromArgb(&H7F00FF00)
        GoogleEarthKMLStyleMag3.hColor = Color.FromArgb(&H7F0000FF)

        GoogleEarthKMLStyleIMU1.hColor = Color.FromArgb(&H70FF0000)
        GoogleEarthKMLStyleIMU2.hColor = Color.FromArgb(&H7000FF00)
        GoogleEarthKMLStyleIMU3.hColor = Color.FromArgb(&H700000FF)

    End Sub
    Public Function LoadMainMenuFile() As Boolean
        Common.WaitCursor(Cursor)
        Try
            ' When the main window's file does not exist, the function returns False without a
            ' message.
            If IO.File.Exists(frmLorriVioW.CommonDialog1Open.FileName) Then

                File2GraphNAME = frmLorriVioW.CommonDialog1Open.FileName

                ' Closes any handle left from an earlier load before File2GraphNUM is reused for a
                ' new handle.
                FileClose(File2GraphNUM)
                'Open File for reading
                File2GraphNUM = FreeFile()
                FileOpen(File2GraphNUM, File2GraphNAME, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
                'Find the base line like with below start
                BASEDataline = FirstDataLine(File2GraphNUM, 0, False)
                If BASEDataline = "NADA" Then
                    MsgBox("Can not find first data line.")
                    BASEDataline = ""
                    LoadMainMenuFile = False
                    Exit Function
                End If
                'This is the first data line and base header
                FileBasePoint = Seek(File2GraphNUM)
                If FileBasePoint >= BASEDataline.Length + 2 Then
                    FileBasePoint = FileBasePoint - BASEDataline.Length - 2
                End If

                ' The base line is passed in so the last line can be matched against the first
                ' data line.
                ENDDataline = LastDataLine(BASEDataline, File2GraphNUM, 0, True)
                If ENDDataline = "NADA" Then
                    MsgBox("Can not find last data line.")
                    ENDDataline = ""
                    LoadMainMenuFile = False
                    Exit Function
                End If
                'This is the last data line
                FileEndPoint = Seek(File2GraphNUM)
                ' The end offset is moved past the last line's text only when the result stays
                ' within the file length that LOF reports.
                If FileEndPoint + ENDDataline.Length <= LOF(File2GraphNUM) Then
                    FileEndPoint = FileEndPoint + ENDDataline.Length

                End If
                ' The pickers are refilled only after both offsets are known, so a column
                ' selection always scans a fully bounded range.
                GetEntry(BASEDataline)
                ClearGraph()
                ToolStripStatusLabelProgress.Text = "Progress: File loaded."
            Else
                LoadMainMenuFile = False
                Exit Function
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            LoadMainMenuFile = False
            Exit Function
        Finally
            Common.RestoreCursor(Cursor)
        End Try
        ' True unless a NADA check, a missing file or a caught exception exited early.
        LoadMainMenuFile = True
    End Function
    ''' <summary>
    ''' Inserting field K at index K in each picker keeps every SelectedIndex equal to that field's
    ''' column number in the data lines, which FindMaxMinValueInFile and FindBaseLineColumnHeader
    ''' are given.
    ''' </summary>
    Private Sub GetEntry(ByVal DataLine As String)
        Dim K As Integer
        Dim dataStrings As String()

        Dim linetxt As String = RemoveContinueSpace(DataLine)
        dataStrings = linetxt.Split(gSEPARATOR)
        ' From here on, any runtime error in a clear or insert is ignored and execution continues
        ' with the next statement.
        On Error Resume Next


        Longitude.Items.Clear()
        Latitude.Items.Clear()
        ValueAlt.Items.Clear()

        ValueMag1.Items.Clear()
        ValueMag2.Items.Clear()
        ValueMag3.Items.Clear()

        ValueIMU1.Items.Clear()
        ValueIMU2.Items.Clear()
        ValueIMU3.Items.Clear()

        ComboBoxMarkNameAlt.Text = ""
        ComboBoxMarkNameMag1.Text = ""
        ComboBoxMarkNameMag2.Text = ""
        ComboBoxMarkNameMag3.Text = ""

        ComboBoxMarkNameIMU1.Text = ""
        ComboBoxMarkNameIMU2.Text = ""
        ComboBoxMarkNameIMU3.Text = ""


        ' K starts at 0 by default, so the first field goes to index 0.
        Do While K <= UBound(dataStrings)
            Longitude.Items.Insert(K, dataStrings(K))
            Latitude.Items.Insert(K, dataStrings(K))
            ValueAlt.Items.Insert(K, dataStrings(K))
            ValueMag1.Items.Insert(K, dataStrings(K))
            ValueMag2.Items.Insert(K, dataStrings(K))
            ValueMag3.Items.Insert(K, dataStrings(K))

            ValueIMU1.Items.Insert(K, dataStrings(K))
            ValueIMU2.Items.Insert(K, dataStrings(K))
            ValueIMU3.Items.Insert(K, dataStrings(K))


            K = K + 1
            ' After 1001 fields the loop stops and shows the delimiter message; the pickers keep
            ' the fields inserted so far.
            If K > 1000 Then
                MsgBox("The line does not contain the current field delimiter." + vbNewLine + "Select the field delimiter from the file menu.")
                Exit Do
            End If
        Loop

    End Sub


    ''' <summary>
    ''' Runs only when a file name is stored and a column is selected. The ByRef fMax and fMin
    ''' receive the column's range between FileBasePoint and FileEndPoint. On success the altitude
    ''' track is enabled, its style gets that range, and the name box gets the header text plus any
    ''' other names returned in SubArrStr.
    ''' </summary>
    Private Sub AltValue_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ValueAlt.SelectedIndexChanged
        Dim fMax As Double
        Dim fMin As Double
        Dim SubArrStr() As String = Nothing

        If File2GraphNAME <> "" And ValueAlt.SelectedIndex <> -1 Then
            If FindMaxMinValueInFile(File2GraphNAME, BASEDataline, ENDDataline, ValueAlt.SelectedIndex, gSEPARATOR, fMax, fMin, FileBasePoint, FileEndPoint) Then
                CheckBoxALT.Checked = True
                GoogleEarthKMLStyleAlt.Min = fMin
                GoogleEarthKMLStyleAlt.Max = fMax
                ComboBoxMarkNameAlt.Text = FindBaseLineColumnHeader(File2GraphNAME, BASEDataline, ValueAlt.SelectedIndex, gSEPARATOR, FileBasePoint, SubArrStr)
                If SubArrStr IsNot Nothing Then
                    ComboBoxMarkNameAlt.Items.Clear()
                    If SubArrStr.Length > 0 Then
                        ComboBoxMarkNameAlt.Items.AddRange(SubArrStr)
                    End If
                End If
            End If

        End If
    End Sub
    Private Sub CheckBoxAutoScale_CheckedChanged(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Any exception thrown while checking, generating or launching ends the click without a
    ''' message; Finally still restores the cursor.
    ''' </summary>
    Private Sub ButtonKML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonKML.Click
        Dim strFileName As String = ""
        Common.WaitCursor(Cursor)

        Try
            If Not IO.File.Exists(frmLorriVioW.CommonDialog1Open.FileName) Then
                MsgBox("No log file is opened.", MsgBoxStyle.Information, "No file opened")
                Exit Sub
            End If

            If Not bFileLoaded Then
                MsgBox("Log file loading failed.", MsgBoxStyle.Information, "File loading failed")
                Exit Sub
            End If
            ' The KML is built and launched only when ParametersCheck accepts the form's settings.
            If ParametersCheck() Then

                strFileName = Trim(TextBoxKMLFile.Text)
                If GenerateKML(strFileName) Then
                    TextBoxKMLFile.Text = strFileName
                    StartApplication(strFileName)
                End If
            End If
        Catch ex As Exception
        Finally
            Common.RestoreCursor(Cursor)
        End Try
    End Sub
    ''' <summary>
    ''' When a process named "googleearth" is already running, the KML is opened through
    ''' Process.Start on its quoted path. Otherwise the configured executable is started minimised
    ''' with the quoted path as its argument.
    ''' </summary>
    Private Sub StartApplication(ByVal strFileName As String)
        Dim pListProcesses() As Process = Nothing

        Try

            If IO.File.Exists(DataFormat.GoogleEarthPathName) Then

                Try
                    pListProcesses = Process.GetProcessesByName("googleearth")
                Catch ex As Exception


                End Try
                If Not pListProcesses Is Nothing And pListProcesses.Length > 0 Then
                    ' Chr(34) wraps the path in quotes so paths with spaces stay one argument.
                    Process.Start(Chr(34) & strFileName & Chr(34))
                Else

                    ProcessGoogleEarth.StartInfo.FileName = DataFormat.GoogleEarthPathName
                    ProcessGoogleEarth.StartInfo.WindowStyle = ProcessWindowStyle.Minimized
                    ProcessGoogleEarth.StartInfo.Arguments = Chr(34) & strFileName & Chr(34)
                    ProcessGoogleEarth.Start()
                    ' Blocks the form for up to 5000 ms; HasExited then tells whether Google Earth
                    ' ended within that window.
                    ProcessGoogleEarth.WaitForExit(5000)
                    If ProcessGoogleEarth.HasExited Then
                        MsgBox("Google earth application terminated quickly!")
                    End If
                End If
            Else
                ' With no executable found, the path dialog is shown and this KML is not opened
                ' until the button is clicked again.
                MsgBox("Google earth application can not be found in " & DataFormat.GoogleEarthPathName & ". Please assign its path.")
                frmGoogleEarthPreference.ShowDialog()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try


    End Sub


    ''' <summary>
    ''' Returns False at once when no magnetometer auto-scale box is checked. Each channel that is
    ''' auto-scaled and enabled appends its style's Max and Min; slot 0 is never filled, so the
    ''' loops start at 1. Example: Mag1 -5..10 and Mag3 -2..30 give fMax 30 and fMin -5. With no
    ''' qualifying channel, the arrays stay one element long, False is returned and fMax and fMin
    ''' keep their values.
    ''' </summary>
    Public Function GerGeneralScale(ByRef fMax As Double, ByRef fMin As Double) As Boolean
        Dim bRes As Boolean = False
        Dim VarMax(0) As Double
        Dim VarMin(0) As Double

        If (Not CheckBoxAutoScaleMag1.Checked) And (Not CheckBoxAutoScaleMag2.Checked) And (Not CheckBoxAutoScaleMag3.Checked) Then
            GerGeneralScale = bRes
            Exit Function
        End If

        If CheckBoxAutoScaleMag1.Checked And CheckBoxMag1.Checked Then
            ' ReDim Preserve to the old length grows the array by one element and keeps earlier
            ' values.
            ReDim Preserve VarMax(VarMax.Length)
            VarMax(VarMax.Length - 1) = GoogleEarthKMLStyleMag1.Max
            ReDim Preserve VarMin(VarMin.Length)
            VarMin(VarMin.Length - 1) = GoogleEarthKMLStyleMag1.Min
        End If

        If CheckBoxAutoScaleMag2.Checked And CheckBoxMag2.Checked Then
            ReDim Preserve VarMax(VarMax.Length)
            VarMax(VarMax.Length - 1) = GoogleEarthKMLStyleMag2.Max
            ReDim Preserve VarMin(VarMin.Length)
            VarMin(VarMin.Length - 1) = GoogleEarthKMLStyleMag2.Min
        End If

        If CheckBoxAutoScaleMag3.Checked And CheckBoxMag3.Checked Then
            ReDim Preserve VarMax(VarMax.Length)
            VarMax(VarMax.Length - 1) = GoogleEarthKMLStyleMag3.Max
            ReDim Preserve VarMin(VarMin.Length)
            VarMin(VarMin.Length - 1) = GoogleEarthKMLStyleMag3.Min
        End If
        If VarMax.Length > 1 Then
            bRes = True
            fMax = VarMax(1)
            For i = 1 To VarMax.Length - 1
                If fMax < VarMax(i) Then
                    fMax = VarMax(i)
                End If
            Next
        End If
        If VarMin.Length > 1 Then
            bRes = True
            fMin = VarMin(1)
            For i = 1 To VarMin.Length - 1
                If fMin > VarMin(i) Then
                    fMin = VarMin(i)
                End If
            Next
        End If
        GerGeneralScale = bRes
    End Function
    ''' <summary>
    ''' Same merging as GerGeneralScale, using the IMU auto-scale boxes, IMU track boxes and IMU
    ''' styles.
    ''' </summary>
    Public Function GerGeneralScaleIMU(ByRef fMax As Double, ByRef fMin As Double) As Boolean
        Dim bRes As Boolean = False
        Dim VarMax(0) As Double
        Dim VarMin(0) As Double

        If (Not CheckBoxAutoScaleIMU1.Checked) And (Not CheckBoxAutoScaleIMU2.Checked) And (Not CheckBoxAutoScaleIMU3.Checked) Then
            GerGeneralScaleIMU = bRes
            Exit Function
        End If

        If CheckBoxAutoScaleIMU1.Checked And CheckBoxIMU1.Checked Then
            ReDim Preserve VarMax(VarMax.Length)
            VarMax(VarMax.Length - 1) = GoogleEarthKMLStyleIMU1.Max
            ReDim Preserve VarMin(VarMin.Length)
            VarMin(VarMin.Length - 1) = GoogleEarthKMLStyleIMU1.Min
        End If

        If CheckBoxAutoScaleIMU2.Checked And CheckBoxIMU2.Checked Then
            ReDim Preserve VarMax(VarMax.Length)
            VarMax(VarMax.Length - 1) = GoogleEarthKMLStyleIMU2.Max
            ReDim Preserve VarMin(VarMin.Length)
            VarMin(VarMin.Length - 1) = GoogleEarthKMLStyleIMU2.Min
        End If

        If CheckBoxAutoScaleIMU3.Checked And CheckBoxIMU3.Checked Then
            ReDim Preserve VarMax(VarMax.Length)
            VarMax(VarMax.Length - 1) = GoogleEarthKMLStyleIMU3.Max
            ReDim Preserve VarMin(VarMin.Length)
            VarMin(VarMin.Length - 1) = GoogleEarthKMLStyleIMU3.Min
        End If
        If VarMax.Length > 1 Then
            bRes = True
            fMax = VarMax(1)
            For i = 1 To VarMax.Length - 1
                If fMax < VarMax(i) Then
                    fMax = VarMax(i)
                End If
            Next
        End If
        If VarMin.Length > 1 Then
            bRes = True
            fMin = VarMin(1)
            For i = 1 To VarMin.Length - 1
                If fMin > VarMin(i) Then
                    fMin = VarMin(i)
                End If
            Next
        End If
        GerGeneralScaleIMU = bRes
    End Function
End Class
