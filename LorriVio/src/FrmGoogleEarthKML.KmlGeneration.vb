' Builds a Google Earth KML document from a delimited data file and writes it to disk, and loads
' the same file's rows into the form's grid. GenerateKML drives the output. It writes one style
' per checked channel through generateStyle and RGB2BGR, then one path placemark per channel
' through generatePathPlaceMark, whose coordinates GetCoordinateValue reads from File2GraphNAME.
' It can also add start and end point placemarks and point marks taken from the grid. The selected
' region is shared state: FileBasePoint and FileEndPoint bound it in bytes, and BASEDataline and
' ENDDataline hold the text of its first and last lines. LoadDataToTextBox fills gList from that
' region and binds it to DataGridViewKML, and GenerateKML later reads its point marks back from
' that bound list.
Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Xml
Imports System.Text


Partial Public Class FrmGoogleEarthKML
    Inherits System.Windows.Forms.Form

    '<Global Map>
    '<Style id="trackred">
    '  <LineStyle>
    '    <color>ff4000ff</color>
    '    <width>8</width>
    '  </LineStyle>
    '</Style>
    '<styleUrl>#trackred</styleUrl>

    'Color=&hff4000ff
    '	Width=8
    '>	LineString
    'Name=
    'ExtendedToGround=0
    'Tessellate=0
    'Color=&hff4000ff
    'Width=8
    '{
    ' -84.47446067345172, 	34.04868628623976, 1760.02823469614
    ' -84.47446975986118, 	34.04871347629789, 1760.07828857692
    '}

    '===================================================================================  

    '   Note :  For alternging between Altimeter data we need to add <GX : altitudeMode>relativeToSeafloor</gx:altitudeMode>
    '   Altitude mode may be clamptoseafloor, relativeToSeafloor or absolute, add this to placemark!

    '===================================================================================
    '   When open Google earth and add goemetry by drawing polygon in KML toolbar
    '   Create layer should be choose that it will save in right clicking polygon > property> note
    ' Left clicking on KML then right clicking > Save places as
    'It create KMZ ZIP file.  inside it has two file, DOC.kml and file folder

    '<?xml version = "1.0" encoding="UTF-8"?>
    '<kml xmlns="http://www.opengis.net/kml/2.2" 
    '     xmlns:gx="http://www.google.com/kml/ext/2.2" 
    '     xmlns:kml="http://www.opengis.net/kml/2.2" 
    '     xmlns:atom="http://www.w3.org/2005/Atom">
    '<Document>
    '  <name>untitled.kml</name>
    '  <Style id="s_ylw-pushpin">
    '     <IconStyle>
    '        <scale>1.1</scale>
    '        <Icon> ...  </Icon> 
    '         <hotSpot x="20" y="2" xunits="pixels" yunits="pixels"/>
    '     </IconStyle>
    '  </Style>

    '  <Style id="s_ylw-pushpin_hl">
    '     <IconStyle>
    '        <scale>1.3</scale>
    '        <Icon>  ... </Icon>
    '        <hotSpot x="20" y="2" xunits="pixels" yunits="pixels"/>
    '     </IconStyle>
    '  </Style>

    '  <StyleMap id="m_ylw-pushpin">
    '    <Pair><key>normal</key><styleUrl>#s_ylw-pushpin</styleUrl></Pair>
    '    <Pair><key>highlight</key><styleUrl>#s_ylw-pushpin_hl</styleUrl></Pair>
    '  </StyleMap>

    '  <Placemark>
    '    <name>point 1</name>
    '      <gx:balloonVisibility>1</gx:balloonVisibility>
    '      <LookAt>
    '        <longitude>-93.656584092152</longitude>
    '        <latitude>42.024013667943</latitude>
    '        <altitude>0</altitude>
    '        <heading>-0.0002689385475987195</heading>
    '       <tilt>7.436805693776714e-008</tilt>
    '       <range>162.8223942809887</range>
    '       <gx:altitudeMode>relativeToSeaFloor</gx:altitudeMode>
    '      </LookAt>
    '      <styleUrl>#m_ylw-pushpin</styleUrl>
    '      <Point>
    '         <coordinates>-93.656584092152,42.024013667943,0</coordinates>
    '       </Point>
    '   </Placemark>

    '  <Placemark>
    '    <name>path 1</name>
    '      <gx:balloonVisibility>1</gx:balloonVisibility>
    '      <LookAt>
    '       <longitude>-93.657340107611</longitude>
    '       <latitude>42.023976919012</latitude>
    '       <altitude>0</altitude>
    '       <heading>-2.764222967309626e-009</heading>
    '       <tilt>-5.861296737423336e-008</tilt>
    '       <range>75.35173313602211</range>
    '      </LookAt>
    '      <styleUrl>#m_ylw-pushpin5</styleUrl>
    '       <LineString>
    '        <tessellate>1</tessellate>
    '        <gx:altitudeMode>relativeToSeaFloor</gx:altitudeMode>
    '            <coordinates>
    '             -93.65725360785067,42.02402852135066,0 
    '             -93.65725360785067,42.02402852135066,3270 
    '             -93.65755834482493,42.0239863472378,0 
    '            </coordinates>
    '       </LineString>
    '   </Placemark>

    '  <Placemark>
    '    <name>Area 1</name>
    '    <gx:balloonVisibility>1</gx:balloonVisibility>
    '    <LookAt>
    '      <longitude>-93.65687879193736</longitude>
    '      <latitude>42.02407383345736</latitude>
    '      <altitude>0</altitude>
    '      <heading>-5.275929361718371e-010</heading>
    '      <tilt>-6.218065962933188e-008</tilt>
    '      <range>119.7880148769577</range>
    '    </LookAt>
    '    <styleUrl>#m_ylw-pushpin</styleUrl>
    '    <Polygon>
    '      <tessellate>1</tessellate>
    '      <outerBoundaryIs>
    '        <LinearRing>
    '          <coordinates>
    '             -93.65749696022162,42.02386635885608,3330
    '             -93.65754613181212,42.02407755279549,0 
    '              -93.65710302740138,42.02414126430669,0 
    '             -93.65665852061708,42.02420058341434,13245
    '             -93.65661492334038,42.02396041684665,0 
    '             -93.65749696022162,42.02386635885608,563
    '          </coordinates>
    '       </LinearRing>
    '      </outerBoundaryIs>
    '    </Polygon>
    '  </Placemark>
    '</Document>
    '</kml>

    Public Function GenerateKML(ByRef SaveFileName As String) As Boolean
        ' Both are passed to GerGeneralScale and later to GerGeneralScaleIMU. A channel's path
        ' uses them as its height range only on its auto-scale branch, in place of that channel's
        ' own Max and Min.
        Dim fSharedMax As Double, fSharedMin As Double
        ' The whole document is built here and written only at the end. A named target file is
        ' deleted before building starts, so an exception during generation leaves no file at that
        ' path.
        Dim sb As New StringBuilder

        ' Stays False unless the file write is reached. Cancelling the dialog, or any exception
        ' caught below, leaves it False.
        GenerateKML = False

        Const KML_Header As String = "<?xml version=""1.0"" encoding=""UTF-8""?>"
        ' Declares the default KML namespace and the gx extension namespace. The gx prefix is
        ' needed by the gx:altitudeMode elements that the point and path builders emit.
        Const KML_Opening As String =
            "<kml xmlns=""http://www.opengis.net/kml/2.2"" " & vbCrLf &
            "xmlns:gx=""http://www.google.com/kml/ext/2.2"">"

        Const KML_DocumentOpening As String = "<Document>"
        Const KML_DocumentClose As String = "</Document>"

        Const KML_FolderOpening As String = "<Folder>"
        Const KML_FolderClosing As String = "</Folder>"

        ' With <open>1</open> the channel folder starts expanded in Google Earth's places list.
        ' The point-mark subfolder uses <open>0</open>, so it starts collapsed.
        Const KML_Opened As String = "<open>1</open>"
        Const KML_Closed As String = "<open>0</open>"
        Const KML_Closing As String = "</kml>"


        Try

            '----Delete the same file existed
            If File.Exists(SaveFileName) _
                            And SaveFileName <> "" Then
                ' A named target is removed up front. An empty name instead goes through the save
                ' dialog below, and that path is deleted later, just before writing.
                File.Delete(SaveFileName)
            ElseIf SaveFileName = "" Then

                ' CreatePrompt asks before a new file is created, OverwritePrompt asks before an
                ' existing one is replaced, and CheckPathExists rejects folders that do not exist.
                CommonDialog1Save.CreatePrompt = True
                CommonDialog1Save.CheckPathExists = True
                CommonDialog1Save.OverwritePrompt = True
                CommonDialog1Save.Title = "Google earth KML file"
                ' The first filter entry, KML files, is the one selected when the dialog opens.
                CommonDialog1Save.Filter = "Kml files  (*.kml)|*.kml|All files  (*.*)|*.*"
                ' Cancelling returns False at once, before any status text is changed or anything
                ' is written.
                If CommonDialog1Save.ShowDialog() <> DialogResult.OK Then
                    GenerateKML = False
                    Exit Function
                End If

                ' SaveFileName is ByRef, so the path chosen here is also written back into the
                ' caller's variable.
                SaveFileName = CommonDialog1Save.FileName

            End If

            ToolStripStatusLabelProgress.Text = "Progress: Start to generate..."
            ' Refresh repaints the status strip immediately, because the whole generation runs on
            ' the UI thread and the form gets no chance to repaint until it finishes.
            StatusStripProgress.Refresh()

            sb.AppendLine(KML_Header)
            sb.AppendLine(KML_Opening)
            sb.AppendLine(KML_DocumentOpening)

            ' The document's name is the full save path, not just the file name.
            sb.AppendLine("<name>" & SaveFileName & "</name>")

            '----Generate Style for Alternator
            ToolStripStatusLabelProgress.Text = "Progress: Please wait for generating style type..."
            StatusStripProgress.Refresh()

            ' Styles are written before any placemark, and each style id is the channel's
            ' mark-name text. Each path placemark later refers to its style as '#' plus that same
            ' text. A channel whose checkbox is off gets neither a style nor a path.
            If CheckBoxALT.Checked = True Then
                sb.AppendLine(generateStyle(GoogleEarthKMLStyleAlt.StyleType,
                                        ComboBoxMarkNameAlt.Text,
                                        GoogleEarthKMLStyleAlt.strColor,
                                        GoogleEarthKMLStyleAlt.Width,
                                        GoogleEarthKMLStyleAlt.strOpacity))
            End If

            ' Each magnetometer channel follows the same pattern. Its colour, width, opacity and
            ' style type come from its own style object, and its id comes from its own mark-name
            ' combo box.
            If CheckBoxMag1.Checked = True Then
                sb.AppendLine(generateStyle(GoogleEarthKMLStyleMag1.StyleType,
                                        ComboBoxMarkNameMag1.Text,
                                        GoogleEarthKMLStyleMag1.strColor,
                                        GoogleEarthKMLStyleMag1.Width,
                                        GoogleEarthKMLStyleMag1.strOpacity))
            End If

            If CheckBoxMag2.Checked = True Then
                sb.AppendLine(generateStyle(GoogleEarthKMLStyleMag2.StyleType,
                                        ComboBoxMarkNameMag2.Text,
                                        GoogleEarthKMLStyleMag2.strColor,
                                        GoogleEarthKMLStyleMag2.Width,
                                        GoogleEarthKMLStyleMag2.strOpacity))
            End If

            If CheckBoxMag3.Checked = True Then
                sb.AppendLine(generateStyle(GoogleEarthKMLStyleMag3.StyleType,
                                        ComboBoxMarkNameMag3.Text,
                                        GoogleEarthKMLStyleMag3.strColor,
                                        GoogleEarthKMLStyleMag3.Width,
                                        GoogleEarthKMLStyleMag3.strOpacity))
            End If

            ' IMU styles follow the magnetometer styles. Their position in the document does not
            ' affect lookup, because a styleUrl finds a style by its id.
            If CheckBoxIMU1.Checked = True Then
                sb.AppendLine(generateStyle(GoogleEarthKMLStyleIMU1.StyleType,
                                        ComboBoxMarkNameIMU1.Text,
                                        GoogleEarthKMLStyleIMU1.strColor,
                                        GoogleEarthKMLStyleIMU1.Width,
                                        GoogleEarthKMLStyleIMU1.strOpacity))
            End If

            If CheckBoxIMU2.Checked = True Then
                sb.AppendLine(generateStyle(GoogleEarthKMLStyleIMU2.StyleType,
                                        ComboBoxMarkNameIMU2.Text,
                                        GoogleEarthKMLStyleIMU2.strColor,
                                        GoogleEarthKMLStyleIMU2.Width,
                                        GoogleEarthKMLStyleIMU2.strOpacity))
            End If

            If CheckBoxIMU3.Checked = True Then
                sb.AppendLine(generateStyle(GoogleEarthKMLStyleIMU3.StyleType,
                                        ComboBoxMarkNameIMU3.Text,
                                        GoogleEarthKMLStyleIMU3.strColor,
                                        GoogleEarthKMLStyleIMU3.Width,
                                        GoogleEarthKMLStyleIMU3.strOpacity))
            End If

            '== Start Folder = Altitude
            sb.AppendLine(KML_FolderOpening)
            ' The outer folder takes the altitude channel's mark name even when that channel is
            ' unchecked. It encloses every path and the point-mark subfolder, and it is closed
            ' only after the point marks.
            sb.AppendLine("<name>" & ComboBoxMarkNameAlt.Text & "</name>")
            sb.AppendLine(KML_Opened)
            '--- Alternator
            ToolStripStatusLabelProgress.Text = "Progress: Please wait for generating path " & ComboBoxMarkNameAlt.Text
            StatusStripProgress.Refresh()

            ' Start and end point placemarks are written only inside the altitude branch. They use
            ' the altitude channel's value column and altitude mode.
            If CheckBoxALT.Checked = True Then
                ' The start point is built from BASEDataline, the raw text of the region's first
                ' line. Its height is the column value as read, unlike the path, whose heights are
                ' scaled.
                If CheckBoxStart.Checked = True Then
                    '--Each path always begin with point create start point
                    sb.AppendLine(GenerateAltitudePointPlaceMark("Start Point",
                                                             BASEDataline,
                                                             GoogleEarthKMLStyleAlt.AltitudeMode,
                                                             Longitude.SelectedIndex,
                                                             Latitude.SelectedIndex,
                                                             ValueAlt.SelectedIndex))
                End If


                ' The end point comes from ENDDataline, the region's last line. A field that line
                ' does not have is written as empty text, so the placemark is still produced.
                If CheckBoxEnd.Checked = True Then
                    '--End path always end with point create end point
                    sb.AppendLine(GenerateAltitudePointPlaceMark("End Point",
                                                             ENDDataline,
                                                             GoogleEarthKMLStyleAlt.AltitudeMode,
                                                             Longitude.SelectedIndex,
                                                             Latitude.SelectedIndex,
                                                             ValueAlt.SelectedIndex))

                End If


                '---Create Alternator multiple path point
                sb.AppendLine(generatePathPlaceMark(ComboBoxMarkNameAlt.Text,
                                             Longitude.SelectedIndex,
                                             Latitude.SelectedIndex,
                                             ValueAlt.SelectedIndex,
                                             GoogleEarthKMLStyleAlt.Max,
                                             GoogleEarthKMLStyleAlt.Min,
                                             GoogleEarthKMLStyleAlt.MapHeight,
                                             GoogleEarthKMLStyleAlt.AltitudeMode,
                                             GoogleEarthKMLStyleAlt.ExtendToGround()))
            End If

            '--Common Scale
            Dim bSharedScale As Boolean = GerGeneralScale(fSharedMax, fSharedMin)

            '-- Magentometer 1
            Dim MaxUsed As Double, MinUsed As Double
            ' Auto-scale uses fSharedMax and fSharedMin only when bSharedScale is True; otherwise
            ' the channel's own Max and Min apply.
            If CheckBoxMag1.Checked = True Then
                ToolStripStatusLabelProgress.Text = "Progress: Please wait for generating path " & ComboBoxMarkNameMag1.Text
                StatusStripProgress.Refresh()

                ' When the shared range is chosen, readings from different channels map to the
                ' same band of heights. Equal readings then stand at equal heights on every path
                ' that uses it.
                If CheckBoxAutoScaleMag1.Checked = True And bSharedScale Then
                    MaxUsed = fSharedMax
                    MinUsed = fSharedMin
                Else
                    MaxUsed = GoogleEarthKMLStyleMag1.Max
                    MinUsed = GoogleEarthKMLStyleMag1.Min
                End If

                ' The value column comes from ValueMag1, while the longitude and latitude columns
                ' are the same for all channels. MapHeight is the top of the height band in
                ' GetCoordinateValue's linear mapping.
                sb.AppendLine(generatePathPlaceMark(ComboBoxMarkNameMag1.Text,
                                                Longitude.SelectedIndex,
                                                Latitude.SelectedIndex,
                                                ValueMag1.SelectedIndex,
                                                MaxUsed,
                                                MinUsed,
                                                GoogleEarthKMLStyleMag1.MapHeight,
                                                GoogleEarthKMLStyleMag1.AltitudeMode,
                                                GoogleEarthKMLStyleMag1.ExtendToGround()))
            End If

            '-- Magentometer 2
            If CheckBoxMag2.Checked = True Then
                ToolStripStatusLabelProgress.Text = "Progress: Please wait for generating path " & ComboBoxMarkNameMag2.Text
                StatusStripProgress.Refresh()

                If CheckBoxAutoScaleMag1.Checked = True And bSharedScale Then
                    MaxUsed = fSharedMax
                    MinUsed = fSharedMin
                Else
                    MaxUsed = GoogleEarthKMLStyleMag2.Max
                    MinUsed = GoogleEarthKMLStyleMag2.Min
                End If

                ' Every path reads the same file region with the same longitude and latitude
                ' columns. All channels therefore draw over one ground track, each at its own
                ' heights.
                sb.AppendLine(generatePathPlaceMark(ComboBoxMarkNameMag2.Text,
                                                Longitude.SelectedIndex,
                                                Latitude.SelectedIndex,
                                                ValueMag2.SelectedIndex,
                                                MaxUsed,
                                                MinUsed,
                                                GoogleEarthKMLStyleMag2.MapHeight,
                                                GoogleEarthKMLStyleMag2.AltitudeMode,
                                                GoogleEarthKMLStyleMag2.ExtendToGround()))
            End If

            '-- Magentometer 3
            If CheckBoxMag3.Checked = True Then
                ToolStripStatusLabelProgress.Text = "Progress: Please wait for generating path " & ComboBoxMarkNameMag3.Text
                StatusStripProgress.Refresh()

                If CheckBoxAutoScaleMag1.Checked = True And bSharedScale Then
                    MaxUsed = fSharedMax
                    MinUsed = fSharedMin
                Else
                    MaxUsed = GoogleEarthKMLStyleMag3.Max
                    MinUsed = GoogleEarthKMLStyleMag3.Min
                End If

                sb.AppendLine(generatePathPlaceMark(ComboBoxMarkNameMag3.Text,
                                                Longitude.SelectedIndex,
                                                Latitude.SelectedIndex,
                                                ValueMag3.SelectedIndex,
                                                MaxUsed,
                                                MinUsed,
                                                GoogleEarthKMLStyleMag3.MapHeight,
                                                GoogleEarthKMLStyleMag3.AltitudeMode,
                                                GoogleEarthKMLStyleMag3.ExtendToGround()))
            End If

            '-- Generate Common Scale IMU
            GerGeneralScaleIMU(fSharedMax, fSharedMin)

            '-- IMU 1
            If CheckBoxIMU1.Checked = True Then
                ToolStripStatusLabelProgress.Text = "Progress: Please wait for generating path " & ComboBoxMarkNameIMU1.Text
                StatusStripProgress.Refresh()

                If CheckBoxAutoScaleIMU1.Checked = True And bSharedScale Then
                    MaxUsed = fSharedMax
                    MinUsed = fSharedMin
                Else
                    MaxUsed = GoogleEarthKMLStyleIMU1.Max
                    MinUsed = GoogleEarthKMLStyleIMU1.Min
                End If

                ' IMU paths are built exactly like the magnetometer paths. Only the value column,
                ' the range and the style object differ.
                sb.AppendLine(generatePathPlaceMark(ComboBoxMarkNameIMU1.Text,
                                                Longitude.SelectedIndex,
                                                Latitude.SelectedIndex,
                                                ValueIMU1.SelectedIndex,
                                                MaxUsed,
                                                MinUsed,
                                                GoogleEarthKMLStyleIMU1.MapHeight,
                                                GoogleEarthKMLStyleIMU1.AltitudeMode,
                                                GoogleEarthKMLStyleIMU1.ExtendToGround()))
            End If


            '-- IMU 2
            If CheckBoxIMU2.Checked = True Then
                ToolStripStatusLabelProgress.Text = "Progress: Please wait for generating path " & ComboBoxMarkNameIMU2.Text
                StatusStripProgress.Refresh()

                If CheckBoxAutoScaleIMU1.Checked = True And bSharedScale Then
                    MaxUsed = fSharedMax
                    MinUsed = fSharedMin
                Else
                    MaxUsed = GoogleEarthKMLStyleIMU2.Max
                    MinUsed = GoogleEarthKMLStyleIMU2.Min
                End If

                sb.AppendLine(generatePathPlaceMark(ComboBoxMarkNameIMU2.Text,
                                                Longitude.SelectedIndex,
                                                Latitude.SelectedIndex,
                                                ValueIMU2.SelectedIndex,
                                                MaxUsed,
                                                MinUsed,
                                                GoogleEarthKMLStyleIMU2.MapHeight,
                                                GoogleEarthKMLStyleIMU2.AltitudeMode,
                                                GoogleEarthKMLStyleIMU2.ExtendToGround()))
            End If


            '-- IMU 3
            If CheckBoxIMU3.Checked = True Then
                ToolStripStatusLabelProgress.Text = "Progress: Please wait for generating path " & ComboBoxMarkNameIMU3.Text
                StatusStripProgress.Refresh()

                If CheckBoxAutoScaleIMU1.Checked = True And bSharedScale Then
                    MaxUsed = fSharedMax
                    MinUsed = fSharedMin
                Else
                    MaxUsed = GoogleEarthKMLStyleIMU3.Max
                    MinUsed = GoogleEarthKMLStyleIMU3.Min
                End If

                sb.AppendLine(generatePathPlaceMark(ComboBoxMarkNameIMU3.Text,
                                                Longitude.SelectedIndex,
                                                Latitude.SelectedIndex,
                                                ValueIMU3.SelectedIndex,
                                                MaxUsed,
                                                MinUsed,
                                                GoogleEarthKMLStyleIMU3.MapHeight,
                                                GoogleEarthKMLStyleIMU3.AltitudeMode,
                                                GoogleEarthKMLStyleIMU3.ExtendToGround()))
            End If


            ' DataSource is Object, and with Option Strict Off it converts to ArrayList
            ' implicitly. If the bound object is of another type, the conversion throws and the
            ' outer catch reports the error.
            Dim oList As ArrayList = Nothing

            ' Point marks are added only after the grid has been loaded. The subfolder is left out
            ' entirely when the list is empty.
            If bGridLoaded Then
                oList = DataGridViewKML.DataSource

                '--- PointMark
                If oList.Count > 0 Then
                    sb.AppendLine(KML_FolderOpening)
                    sb.AppendLine("<name>Point Mark</name>")
                    sb.AppendLine(KML_Closed)

                    ' getPointMarkFromList receives the whole bound list. Ticks and names the user
                    ' typed into the grid's editable columns reach it through the same row
                    ' objects.
                    sb.AppendLine(getPointMarkFromList(oList))
                    sb.AppendLine(KML_FolderClosing)
                End If
            End If


            '== Completed Folderr = Altitude
            sb.AppendLine(KML_FolderClosing)

            ' Closing follows the order of opening: the outer folder, then Document, then kml.
            sb.AppendLine(KML_DocumentClose)
            sb.AppendLine(KML_Closing)

            '----Delete the same file existed
            If File.Exists(SaveFileName) Then

                ' The file is deleted again because a path picked in the dialog was never removed
                ' earlier. Without this, File.AppendText would add the new document after the old
                ' contents.
                File.Delete(SaveFileName)

            End If

            '--- Writing Content to file
            Using mTextStreamFile As StreamWriter = File.AppendText(SaveFileName)

                ToolStripStatusLabelProgress.Text = "Progress: Please wait for writing to file " & SaveFileName
                StatusStripProgress.Refresh()

                ' WriteLine adds a line break after the closing tag. File.AppendText writes UTF-8,
                ' which matches the encoding the header declares.
                mTextStreamFile.WriteLine(sb.ToString())
                mTextStreamFile.Close()

                ' Success is recorded only once the text has been handed to the writer inside the
                ' Using block.
                GenerateKML = True

            End Using

        Catch ex As Exception
            ' Any failure, including a bad cast or an I/O error, is shown in a message box, and
            ' the function returns False.
            MsgBox(ex.Message)
        End Try

        ' Runs after both success and a caught failure. The status therefore ends at Done every
        ' time, except when the save dialog was cancelled.
        ToolStripStatusLabelProgress.Text = "Progress: Done."
        StatusStripProgress.Refresh()


        Exit Function

    End Function

    ''' <summary>
    ''' Builds a standalone point placemark from one raw data line. The line is split on gSEPARATOR,
    ''' and the longitude, latitude and value fields are picked by index. The value becomes the
    ''' point's height as read, with no scaling, and also appears in the description. The placemark
    ''' has no styleUrl.
    ''' </summary>
    Public Function GenerateAltitudePointPlaceMark(ByVal strName As String,
                                ByVal strBegin As String,
                                ByVal strAltitudeMode As String,
                                ByVal iLongIdx As Integer,
                                ByVal iLatIdx As Integer,
                                ByVal iValIdx As Integer) As String
        Dim sb As New StringBuilder
        ' These locals shadow the form's Longitude and Latitude combo boxes. Inside this function
        ' the two names refer to text fields of the line, not to the controls.
        Dim Latitude As String = ""
        Dim Longitude As String = ""
        Dim Value As String = ""

        ' If anything throws, the result is empty text, and the caller's AppendLine then writes
        ' just a blank line.
        GenerateAltitudePointPlaceMark = ""
        Try

            '--- Remove extra space
            strBegin = RemoveContinueSpace(strBegin)

            ' Fields are taken by position. An index past the field count leaves that field empty:
            ' with iLongIdx 0, iLatIdx 1 and iValIdx 2, a two-field line gives coordinates
            ' 'lon,lat,'. An index of -1, as from a combo box with nothing selected, passes the
            ' length check and then throws, so the function returns empty text.
            Dim Filedata() As String = strBegin.Split(gSEPARATOR)

            If Filedata.Length > iLatIdx Then Latitude = Filedata(iLatIdx)
            If Filedata.Length > iLongIdx Then Longitude = Filedata(iLongIdx)
            If Filedata.Length > iValIdx Then Value = Filedata(iValIdx)

            sb.AppendLine("<Placemark>")
            ' The name is written as given. GenerateKML passes the fixed labels Start Point and
            ' End Point.
            sb.AppendLine("<name>" & strName & "</name>")

            ' The description shows the raw field texts, with the value appended after the two
            ' labelled lines.
            sb.AppendLine("<description>" &
                          " Longtitude =" & Longitude & "<br/> " _
                          & " Latitude = " & Latitude & "<br/> " _
                          & Value & "</description>")

            sb.AppendLine("<Point>")
            ' The altitude mode sits inside Point and uses the gx prefix declared on the kml
            ' element.
            sb.AppendLine("<gx:altitudeMode>" & strAltitudeMode & "</gx:altitudeMode>")
            ' KML orders a coordinate as longitude, latitude, height, with commas and no spaces
            ' inside the triple.
            sb.AppendLine("<coordinates>" &
                          Longitude & "," &
                          Latitude & "," & Value & "</coordinates>")

            sb.AppendLine("</Point>")
            sb.AppendLine("</Placemark>")

            ' Reached only when every step before it succeeded; otherwise the empty default set
            ' above is returned.
            GenerateAltitudePointPlaceMark = sb.ToString()

        Catch ex As Exception

        End Try

        Exit Function

    End Function




    ''' <summary>
    ''' Reverses the byte order of a six-digit hex colour, because KML writes colours as alpha,
    ''' blue, green, red. For example, 'FF8000' becomes '0080FF'. Text shorter than six characters
    ''' is returned unchanged, and characters after the sixth are dropped.
    ''' </summary>
    Public Function RGB2BGR(ByVal strColor As String) As String

        If strColor.Length < 6 Then
            RGB2BGR = strColor
        Else
            RGB2BGR = strColor.Substring(4, 2) & strColor.Substring(2, 2) & strColor.Substring(0, 2)
        End If

    End Function

    ''' <summary>
    ''' Produces a named Style whose id is the mark name that a path placemark refers to. The colour
    ''' is the opacity pair followed by the reordered colour, so 'FF8000' at the default 'cc' gives
    ''' cc0080FF. Style type 0 gives a line style only. Any other value also adds a PolyStyle in the
    ''' same colour, which colours filled areas such as extruded walls.
    ''' </summary>
    Public Function generateStyle(ByVal iStyle As Integer,
                                  ByVal strName As String,
                                  ByVal strColor As String,
                                  Optional ByVal iWidth As Integer = 5,
                                  Optional ByVal iOpacity As String = "cc") As String

        Dim KML_StyleId As String

        '<Style id="trackred">
        '  <LineStyle>
        '    <color>ff4000ff</color>
        '    <width>8</width>
        '  </LineStyle>
        '  <PolyStyle>
        '   <color>7fffffff</color>
        '  </PolyStyle>
        '</Style>

        generateStyle = ""

        ' Both branches write the same LineStyle text; only the nonzero branch adds PolyStyle.
        If iStyle = 0 Then

            ' The mark name is used as the id verbatim, so it must match, character for character,
            ' the text the path placemark puts after '#'.
            KML_StyleId = "<Style id=""" & strName & """>"

            KML_StyleId = KML_StyleId & vbCrLf & "<LineStyle>"
            ' iOpacity supplies the alpha hex pair, which is placed in front of the reordered
            ' colour to complete the eight hex digits.
            KML_StyleId = KML_StyleId & vbCrLf & "<color>" & iOpacity & RGB2BGR(strColor) & "</color>"
            KML_StyleId = KML_StyleId & vbCrLf & "<width>" & iWidth.ToString & "</width>"
            KML_StyleId = KML_StyleId & vbCrLf & "</LineStyle>"

            KML_StyleId = KML_StyleId & vbCrLf & "</Style>"

        Else
            KML_StyleId = "<Style id=""" & strName & """>"
            KML_StyleId = KML_StyleId & vbCrLf & "<LineStyle>"
            KML_StyleId = KML_StyleId & vbCrLf & "<color>" & iOpacity & RGB2BGR(strColor) & "</color>"
            KML_StyleId = KML_StyleId & vbCrLf & "<width>" & iWidth.ToString & "</width>"
            KML_StyleId = KML_StyleId & vbCrLf & "</LineStyle>"
            KML_StyleId = KML_StyleId & vbCrLf & "<PolyStyle>"
            KML_StyleId = KML_StyleId & vbCrLf & " <color>" & iOpacity & RGB2BGR(strColor) & "</color>"
            KML_StyleId = KML_StyleId & vbCrLf & " </PolyStyle>"
            KML_StyleId = KML_StyleId & vbCrLf & "</Style>"

        End If

        generateStyle = KML_StyleId

        Exit Function

    End Function


    ''' <summary>
    ''' Wraps one channel's coordinate list in a LineString placemark. Every channel reads the same
    ''' File2GraphNAME region, from FileBasePoint to FileEndPoint. Only the value column, the height
    ''' range and the display settings differ between channels.
    ''' </summary>
    Public Function generatePathPlaceMark(ByVal strName As String,
                                          ByVal iLongIdx As Integer,
                                          ByVal iLatIdx As Integer,
                                          ByVal iValIdx As Integer,
                                          ByVal fMax As Double,
                                          ByVal fMin As Double,
                                          ByVal iScaleHeight As Double,
                                          ByVal strAltitudeMode As String,
                                          ByVal bExtendToGround As Integer) As String

        Dim KML_StylePlace As String

        '<Placemark>
        '   <name>path 1</name>
        '   <gx:balloonVisibility>1</gx:balloonVisibility>
        '   <LookAt>
        '        <longitude>-93.657340107611</longitude>
        '        <latitude>42.023976919012</latitude>
        '        <altitude>0</altitude>
        '        <heading>-2.764222967309626e-009</heading>
        '        <tilt>-5.861296737423336e-008</tilt>
        '        <range>75.35173313602211</range>
        '    </LookAt>
        '    <styleUrl>#m_ylw-pushpin5</styleUrl>
        '    <LineString>
        '       <tessellate>1</tessellate>
        '       <gx:altitudeMode>relativeToSeaFloor</gx:altitudeMode>
        '       <coordinates>
        '             -93.65725360785067,42.02402852135066,0 
        '             -93.65725360785067,42.02402852135066,3270 
        '             -93.65755834482493,42.0239863472378,0 
        '       </coordinates>
        '   </LineString>
        '  </Placemark>

        KML_StylePlace = "<Placemark>"
        ' strName serves as the name, the description and the style reference at once, so changing
        ' a channel's mark name changes all three.
        KML_StylePlace = KML_StylePlace & vbCrLf & "<name>" & strName & "</name>"
        KML_StylePlace = KML_StylePlace & vbCrLf & "<description>" & strName & "</description>"
        ' Name must be the same as Style Name
        KML_StylePlace = KML_StylePlace & vbCrLf & "<styleUrl>#" & strName & "</styleUrl>"

        KML_StylePlace = KML_StylePlace & vbCrLf & "<LineString>"
        ' bExtendToGround is written as its integer text. A 1 makes Google Earth drop walls from
        ' the path down to the ground, and 0 leaves a bare line.
        KML_StylePlace = KML_StylePlace & vbCrLf & "<extrude>" & bExtendToGround.ToString() & "</extrude>"

        'Alternative Mode
        KML_StylePlace = KML_StylePlace & vbCrLf & "<gx:altitudeMode>" & strAltitudeMode & "</gx:altitudeMode>"

        KML_StylePlace = KML_StylePlace & vbCrLf & "<coordinates>"

        ' Each triple returned already ends with a line break. KML accepts any whitespace between
        ' coordinate triples.
        KML_StylePlace = KML_StylePlace & vbCrLf & GetCoordinateValue(File2GraphNAME,
                                                                      iLongIdx,
                                                                      iLatIdx,
                                                                      iValIdx,
                                                                      fMax,
                                                                      fMin,
                                                                      iScaleHeight,
                                                                       FileBasePoint,
                                                                       FileEndPoint)

        KML_StylePlace = KML_StylePlace & vbCrLf & "</coordinates>"

        KML_StylePlace = KML_StylePlace & vbCrLf & "</LineString>"
        KML_StylePlace = KML_StylePlace & vbCrLf & "</Placemark>"

        generatePathPlaceMark = KML_StylePlace

        Exit Function

    End Function

    ''' <summary>
    ''' Streams the data file from FileBasePointer and looks for the line equal to BASEDataline.
    ''' From that line on, it emits one 'lon,lat,height' line per usable record, up to and including
    ''' the line equal to ENDDataline. It returns empty text when the file does not exist or the
    ''' start line never matches. If the end line never matches, reading continues to the end of the
    ''' file.
    ''' </summary>
    Public Function GetCoordinateValue(ByVal strFileName As String,
                                       ByVal iLongIdx As Integer,
                                       ByVal iLatIdx As Integer,
                                       ByVal iValIdx As Integer,
                                       ByVal fMax As Double,
                                       ByVal fMin As Double,
                                       ByVal iScaleHeight As Double,
                                       Optional ByVal FileBasePointer As Long = 0,
                                        Optional ByVal FileEndPointer As Long = 0) As String

        Dim fNormalValue As Double
        Dim bFound As Boolean = False
        Dim bEndFound As Boolean = False

        GetCoordinateValue = ""

        If File.Exists(strFileName) = False Then
            Exit Function
        End If

        Using fsFast As StreamReader = File.OpenText(strFileName)

            ' The progress bar is set up over the region's byte span before reading starts, and
            ' EndGenerateProgressBar closes it after the loop.
            InitGenerateProgressBar(FileBasePointer, FileEndPointer)

            StartGenerateProgressBar()

            ' Seeking the base stream works here because no read has filled the reader's buffer
            ' yet. lngPos starts at the same offset, is passed to ReadLineCounted with each read,
            ' and is what the end test compares with FileEndPointer.
            fsFast.BaseStream.Position = FileBasePointer
            Dim lngPos As Long = FileBasePointer


            '-- line Input 1 by 1 line till it matched the line
            '-- line contain ',' as delimeter

            Dim strReadLine As String


            Try
                strReadLine = ReadLineCounted(fsFast, lngPos)

                While strReadLine IsNot Nothing

                    '-- Monitoring the File Position

                    '-- Find m_BaseDataline to make sure that the X,Y Data will be searching right with corresondance data line
                    If bFound = False Then
                        ' The start line is matched after trimming both sides, so leading or
                        ' trailing blanks do not prevent a match. On the matching line bFound
                        ' becomes True before the emit step below, so that line's record is
                        ' emitted too. The end check starts only from the next line.
                        If Trim(strReadLine) = Trim(BASEDataline) Then
                            bFound = True
                        End If

                    ElseIf bEndFound = False Then

                        ' With a known end offset, the end text counts only once lngPos has
                        ' reached that offset, so an identical line earlier in the region does not
                        ' cut the path short. With an offset of 0, the first matching line ends
                        ' the path.
                        If FileEndPointer <> 0 Then

                            If lngPos >= FileEndPointer Then

                                If Trim(strReadLine) = Trim(ENDDataline) Then
                                    bEndFound = True
                                End If

                            End If
                        Else

                            If Trim(strReadLine) = Trim(ENDDataline) Then
                                bEndFound = True
                            End If

                        End If
                    End If

                    ' Emitting happens before the end test below, so the end line's record is part
                    ' of the path.
                    If bFound = True Then

                        strReadLine = RemoveContinueSpace(strReadLine)

                        ' The three length checks are evaluated before AndAlso reaches the
                        ' IsNumeric calls, so no field beyond the array is indexed. A negative
                        ' index still throws, and the catch below then ends the loop with the
                        ' triples gathered so far.
                        Dim Filedata() As String = strReadLine.Split(gSEPARATOR)

                        '--Actually data is string number but we save to the double , therefore it will make Fraction to be cutoff
                        ' A short line, or one with a non-numeric field, is skipped like the grid
                        ' load skips it, so the path goes on past it.
                        If Filedata.Length > iLongIdx And
                            Filedata.Length > iLatIdx And
                            Filedata.Length > iValIdx AndAlso IsNumeric(Filedata(iLongIdx)) AndAlso
                            IsNumeric(Filedata(iLatIdx)) AndAlso IsNumeric(Filedata(iValIdx)) Then

                            ' With Option Strict Off the text converts to Double implicitly.
                            fNormalValue = Filedata(iValIdx)
                            ' Maps the reading linearly onto 0..iScaleHeight metres. With fMin
                            ' 40000, fMax 60000 and iScaleHeight 500, a reading of 45000 gives 500
                            ' * 5000 / 20000 = 125. Readings outside fMin..fMax land below 0 or
                            ' above iScaleHeight. When fMax equals fMin, the height is 0.
                            If fMax <> fMin Then
                                fNormalValue = iScaleHeight * (fNormalValue - fMin) / (fMax - fMin)
                            Else
                                fNormalValue = 0
                            End If

                            ' FormatNumber with GroupDigits False keeps thousands separators out
                            ' of the height; otherwise 1234.5 could come out as 1,234.50, and that
                            ' comma would split the triple. The number of decimals follows
                            ' regional settings. Longitude and latitude go through CDbl and back
                            ' to text.
                            GetCoordinateValue = GetCoordinateValue &
                                CDbl(Filedata(iLongIdx)).ToString & "," & CDbl(Filedata(iLatIdx)).ToString & "," _
                                & FormatNumber(fNormalValue, , TriState.UseDefault, TriState.UseDefault, TriState.False) & vbCrLf

                        End If

                    End If

                    ' Leaving the loop after the end line stops the read even if more data follows
                    ' in the file.
                    If bEndFound = True Then
                        Exit While
                    End If

                    ' BaseStream.Position shows how far the reader's buffer has read, which can be
                    ' ahead of the line just returned. The value is therefore capped at
                    ' FileEndPointer before it is shown.
                    SetGenerateProgressBar(Math.Min(fsFast.BaseStream.Position, FileEndPointer))

                    strReadLine = ReadLineCounted(fsFast, lngPos)

                End While

            Catch ex As Exception
                'this exception occur when empty line at the end ot tet
            Finally
                ' The catch above swallows any read or conversion error, so the triples gathered
                ' before the error are still returned.
                fsFast.Close()
            End Try

            ' Runs after the Try block whether or not an error was caught, so the progress bar is
            ' closed in both cases.
            EndGenerateProgressBar()

        End Using


        Exit Function

    End Function

    Private Sub ButtonPathChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    ''' <summary>
    ''' Reuses the main window's open command, then reloads this form's view of the file.
    ''' bFileLoaded records the result, and the grid loading steps check it. Show and Focus bring
    ''' this form back to the front afterwards.
    ''' </summary>
    Private Sub OpenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OpenToolStripMenuItem.Click
        frmLorriVioW.mnuOpen_Click(sender, e)

        bFileLoaded = LoadMainMenuFile()

        Me.Show()
        Me.Focus()

    End Sub

    Private Sub DelimiterToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DelimiterToolStripMenuItem.Click
        ' The delimiter dialog is modal, so the file is reloaded only after it closes.
        frmDelimiter.ShowDialog()
        bFileLoaded = LoadMainMenuFile()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Only records the chosen path in TextBoxKMLFile; nothing is written here. DefaultExt adds
    ''' .kml when the typed name has no extension.
    ''' </summary>
    Private Sub ButtonKmlFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonKmlFile.Click
        SaveFileDialogKMLFile.DefaultExt = ".kml"

        SaveFileDialogKMLFile.Filter =
            "Kml files  (*.kml)|*.kml|All files  (*.*)|*.*"

        SaveFileDialogKMLFile.Title = "Save to KML file"

        If SaveFileDialogKMLFile.ShowDialog() = Windows.Forms.DialogResult.OK Then
            TextBoxKMLFile.Text = SaveFileDialogKMLFile.FileName
        End If
    End Sub

    ''' <summary>
    ''' Declares the grid's columns by hand for a list bound with AutoGenerateColumns off. Each
    ''' DataPropertyName must match a property of the list's row objects, otherwise that column
    ''' stays blank.
    ''' </summary>
    Private Sub addColumnToDataGridView()

        Try
            ' Without a loaded file nothing has been bound, so no columns are added.
            If bFileLoaded = False Then
                Exit Sub
            End If

            '-- Add Checkbox column
            Dim chkColumn As DataGridViewCheckBoxColumn = New DataGridViewCheckBoxColumn()

            ' The Selected checkbox and the Name text are the only editable columns, so the user
            ' can tick rows and label them. Every other column is a read-only view of the parsed
            ' line.
            chkColumn.Name = "Selected"
            chkColumn.DataPropertyName = "Selected"
            Me.DataGridViewKML.Columns.Add(chkColumn)

            Me.DataGridViewKML.Columns("Selected").ReadOnly = False

            Dim txtColumn As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn

            txtColumn.Name = "Index"
            txtColumn.DataPropertyName = "Index"
            Me.DataGridViewKML.Columns.Add(txtColumn)

            Me.DataGridViewKML.Columns("Index").ReadOnly = True

            Dim txtColumn1 As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn
            txtColumn1.Name = "Latitude"
            txtColumn1.DataPropertyName = "Latitude"
            Me.DataGridViewKML.Columns.Add(txtColumn1)
            Me.DataGridViewKML.Columns("Latitude").ReadOnly = True

            Dim txtColumn2 As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn
            txtColumn2.Name = "Longitude"
            txtColumn2.DataPropertyName = "Longitude"

            Me.DataGridViewKML.Columns.Add(txtColumn2)
            Me.DataGridViewKML.Columns("Longitude").ReadOnly = True

            Dim txtColumn6 As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn
            txtColumn6.Name = "Altitude"
            txtColumn6.DataPropertyName = "Altitude"
            Me.DataGridViewKML.Columns.Add(txtColumn6)
            Me.DataGridViewKML.Columns("Altitude").ReadOnly = True

            Dim txtColumn7 As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn
            ' The three magnetometer columns are named Value1 to Value3 but show the MAG1 to MAG3
            ' properties of each row.
            txtColumn7.Name = "Value1"
            txtColumn7.DataPropertyName = "MAG1"
            Me.DataGridViewKML.Columns.Add(txtColumn7)
            Me.DataGridViewKML.Columns("Value1").ReadOnly = True


            Dim txtColumn8 As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn
            txtColumn8.Name = "Value2"
            txtColumn8.DataPropertyName = "MAG2"
            Me.DataGridViewKML.Columns.Add(txtColumn8)
            Me.DataGridViewKML.Columns("Value2").ReadOnly = True


            Dim txtColumn9 As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn

            txtColumn9.Name = "Value3"
            txtColumn9.DataPropertyName = "MAG3"
            Me.DataGridViewKML.Columns.Add(txtColumn9)
            Me.DataGridViewKML.Columns("Value3").ReadOnly = True

            Dim txtColumnIMU1 As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn
            txtColumnIMU1.Name = "IMU1"
            txtColumnIMU1.DataPropertyName = "IMU1"
            Me.DataGridViewKML.Columns.Add(txtColumnIMU1)
            Me.DataGridViewKML.Columns("IMU1").ReadOnly = True

            Dim txtColumnIMU2 As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn
            txtColumnIMU2.Name = "IMU2"
            txtColumnIMU2.DataPropertyName = "IMU2"
            Me.DataGridViewKML.Columns.Add(txtColumnIMU2)
            Me.DataGridViewKML.Columns("IMU2").ReadOnly = True

            Dim txtColumnIMU3 As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn
            txtColumnIMU3.Name = "IMU3"
            txtColumnIMU3.DataPropertyName = "IMU3"
            Me.DataGridViewKML.Columns.Add(txtColumnIMU3)
            Me.DataGridViewKML.Columns("IMU3").ReadOnly = True

            Dim txtColumn11 As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn

            txtColumn11.Name = "Name"
            txtColumn11.DataPropertyName = "Name"
            Me.DataGridViewKML.Columns.Add(txtColumn11)
            Me.DataGridViewKML.Columns("Name").ReadOnly = False


            Dim textColumnFifth As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn

            ' Shows the trimmed source line exactly as it was read from the file.
            textColumnFifth.Name = "Whole String"
            textColumnFifth.DataPropertyName = "WholeString"
            Me.DataGridViewKML.Columns.Add(textColumnFifth)
            Me.DataGridViewKML.Columns("Whole String").ReadOnly = True

        Catch ex As Exception
            ' If any column cannot be added, the grid falls back to generating its columns from
            ' the list's properties.
            DataGridViewKML.AutoGenerateColumns = True
        End Try

    End Sub

    ''' <summary>
    ''' Reads the selected region of File2GraphNAME into gList, adding one DataGridViewList per line
    ''' it can parse, then binds gList to the grid. Only checked channels have their values copied;
    ''' the others get empty text. Returns False when the file is missing, no file is loaded, or
    ''' reading fails, and True once reading finishes.
    ''' </summary>
    Public Function LoadDataToTextBox() As Boolean
        LoadDataToTextBox = False

        '---Mouse cursor waiting
        WaitCursor(Me.Cursor)

        ' RestoreCursor must also run on this early exit, otherwise the wait cursor would stay on.
        If Not File.Exists(File2GraphNAME) OrElse bFileLoaded = False Then

            RestoreCursor(Me.Cursor)
            Exit Function

        End If

        ' Reading starts directly at FileBasePoint, with no search for BASEDataline as
        ' GetCoordinateValue does. The reader is closed in the Finally block.
        Dim fs = File.OpenText(File2GraphNAME)
        fs.BaseStream.Position = FileBasePoint
        Dim lngPos As Long = FileBasePoint


        Try

            '-- which checkbox is checked will load that value only
            Dim bALT As Boolean = CheckBoxALT.Checked
            Dim bMag1 As Boolean = CheckBoxMag1.Checked
            Dim bMag2 As Boolean = CheckBoxMag2.Checked
            Dim bMag3 As Boolean = CheckBoxMag3.Checked

            Dim bIMU1 As Boolean = CheckBoxIMU1.Checked
            Dim bIMU2 As Boolean = CheckBoxIMU2.Checked
            Dim bIMU3 As Boolean = CheckBoxIMU3.Checked


            Dim strLat As String = ""
            Dim strLon As String = ""
            Dim strAlt As String = ""
            Dim strMag1 As String = ""
            Dim strMag2 As String = ""
            Dim strMag3 As String = ""
            Dim strIMU1 As String = ""
            Dim strIMU2 As String = ""
            Dim strIMU3 As String = ""

            DataGridViewKML.Rows.Clear()

            Dim strBuffer As String = ReadLineCounted(fs, lngPos)
            Dim DataArray As String()

            ' Counts only lines that produced a row, starting at 1, so Index values stay
            ' consecutive when lines are skipped.
            Dim iCount As Integer = 1

            While strBuffer IsNot Nothing

                ' A line with fewer fields than a needed index throws here and is caught below, so
                ' it is skipped without a row. A combo box left at -1 makes every line throw the
                ' same way.
                Try
                    DataArray = RemoveContinueSpace(strBuffer).Split(gSEPARATOR)

                    '.Trim() must be test will effect on performance not
                    strLat = DataArray(Latitude.SelectedIndex)
                    strLon = DataArray(Longitude.SelectedIndex)

                    If bALT = True Then
                        strAlt = DataArray(ValueAlt.SelectedIndex)
                    Else
                        strAlt = ""
                    End If

                    If bMag1 = True Then
                        strMag1 = DataArray(ValueMag1.SelectedIndex)
                    Else
                        strMag1 = ""
                    End If

                    If bMag2 = True Then
                        strMag2 = DataArray(ValueMag2.SelectedIndex)
                    Else
                        strMag2 = ""
                    End If

                    If bMag3 = True Then
                        strMag3 = DataArray(ValueMag3.SelectedIndex)
                    Else
                        strMag3 = ""
                    End If


                    If bIMU1 = True Then
                        strIMU1 = DataArray(ValueIMU1.SelectedIndex)
                    Else
                        strIMU1 = ""
                    End If

                    If bIMU2 = True Then
                        strIMU2 = DataArray(ValueIMU2.SelectedIndex)
                    Else
                        strIMU2 = ""
                    End If

                    If bIMU3 = True Then
                        strIMU3 = DataArray(ValueIMU3.SelectedIndex)
                    Else
                        strIMU3 = ""
                    End If

                    ' Each row starts unselected with an empty name and keeps the trimmed original
                    ' line.
                    gList.Add(New DataGridViewList(False, iCount, strLat, strLon, strAlt, strMag1, strMag2, strMag3,
                                                   strIMU1, strIMU2, strIMU3, "", Trim(strBuffer)))

                    iCount += 1

                Catch ex As System.Exception

                End Try

                ' The end test runs after the row is added, so the end line appears in the grid.
                ' With FileEndPoint 0, the first line equal to ENDDataline stops the read.
                If lngPos >= FileEndPoint Then
                    If Trim(strBuffer) = Trim(ENDDataline) Then
                        Exit While
                    End If
                End If

                strBuffer = ReadLineCounted(fs, lngPos)

            End While

            Try
                ' An empty list leaves the grid's DataSource as it was.
                If (gList.Count > 0) Then
                    ' Must be off before binding, so that only the columns declared by
                    ' addColumnToDataGridView appear.
                    DataGridViewKML.AutoGenerateColumns = False

                    CType(BindingContext(gList), CurrencyManager).Refresh() ' drops the row position left from a longer list
                    DataGridViewKML.DataSource = gList
                    ' Columns are added after DataSource is set, so each DataPropertyName binds
                    ' against the list that is now in place.
                    addColumnToDataGridView()

                End If
            Catch ex As Exception
            End Try

            ' Runs whenever reading finishes, even if the binding step above failed and was
            ' swallowed.
            initComboBoxAttachTo()
            LoadDataToTextBox = True
        Catch ex As Exception

            ' Any error outside the per-line and binding catches makes the load report failure.
            LoadDataToTextBox = False

        Finally
            fs.Close()

        End Try

        ' Restores the cursor on both the success path and the failure path.
        RestoreCursor(Me.Cursor)

        Exit Function

    End Function


End Class
