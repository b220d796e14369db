' Replays a recorded text data file line by line into the navigation display and restores the
' form's saved settings at startup. OpenFileRead opens a file and builds _sortedListFilePosition,
' which maps each 1-based line number to the character offset where that line starts.
' trackBarFilePosition selects a line through that map, and its handler moves StreamReaderTest
' there. On each TimerTest tick one line is read, passed to ShowData, and the trackbar is
' advanced. CloseFileRead must run before a new file is indexed, because it clears the map and
' releases both streams; it also runs when the form closes.
Imports System.IO
Imports LorriVio.Configuration
Imports System.Reflection

Partial Public Class RealTimeNavi
    Inherits System.Windows.Forms.Form

    ' data file input test stream

    ' file position of each line

    ' the last file folder the user use to read or save file

    '  read default setting
    Private Sub LoadDefaultSetting()
        ' Each setting falls back to the control's current value. The stored string is converted
        ' implicitly to the property's type, and an exception on any line jumps to the empty
        ' Catch, so every setting after that line keeps its current value.
        Try
            ' The delimiter defaults to the first entry of the combo box, not its current text.
            ComboBoxDelimiter.Text = GetSetting(ProductName, S_SECTION_NAME, "ComboBoxDelimiter", ComboBoxDelimiter.Items(0).ToString)
            RadioButtonGPS.Checked = GetSetting(ProductName, S_SECTION_NAME, "RadioButtonGPS", RadioButtonGPS.Checked.ToString)
            PositionLat.Value = GetSetting(ProductName, S_SECTION_NAME, "PositionLat", PositionLat.Value.ToString)
            PositionLon.Value = GetSetting(ProductName, S_SECTION_NAME, "PositionLon", PositionLon.Value.ToString)
            PositionAlt.Value = GetSetting(ProductName, S_SECTION_NAME, "PositionAlt", PositionAlt.Value.ToString)

            RadioButtonUTM.Checked = GetSetting(ProductName, S_SECTION_NAME, "RadioButtonUTM", RadioButtonUTM.Checked.ToString)
            UTMZone.Value = GetSetting(ProductName, S_SECTION_NAME, "UTMZone", UTMZone.Value.ToString)
            PositionY.Value = GetSetting(ProductName, S_SECTION_NAME, "PositionY", PositionY.Value.ToString)
            PositionX.Value = GetSetting(ProductName, S_SECTION_NAME, "PositionX", PositionX.Value.ToString)
            PositionUTMAlt.Value = GetSetting(ProductName, S_SECTION_NAME, "PositionUTMAlt", PositionUTMAlt.Value.ToString)

            Data1.Value = GetSetting(ProductName, S_SECTION_NAME, "Data1", Data1.Value.ToString)
            Data2.Value = GetSetting(ProductName, S_SECTION_NAME, "Data2", Data2.Value.ToString)

            ComboBoxAxisY1.Text = GetSetting(ProductName, S_SECTION_NAME, "ComboBoxAxisY1", ComboBoxAxisY1.Text)
            ComboBoxAxisY2.Text = GetSetting(ProductName, S_SECTION_NAME, "ComboBoxAxisY2", ComboBoxAxisY2.Text)
            CheckBoxHeadup.Checked = GetSetting(ProductName, S_SECTION_NAME, "CheckBoxHeadup", CheckBoxHeadup.Checked.ToString)
            Yaw.Value = GetSetting(ProductName, S_SECTION_NAME, "Yaw", Yaw.Value.ToString)
            Pitch.Value = GetSetting(ProductName, S_SECTION_NAME, "Pitch", Pitch.Value.ToString)
            Roll.Value = GetSetting(ProductName, S_SECTION_NAME, "Roll", Roll.Value.ToString)

            PlotMainAxisMode.mode = GetSetting(ProductName, S_SECTION_NAME, "PlotMainAxisMode.mode", PlotMainAxisMode.mode.ToString)
            PlotMainAxisMode.fMin = GetSetting(ProductName, S_SECTION_NAME, "PlotMainAxisMode.fMin", PlotMainAxisMode.fMin.ToString)
            PlotMainAxisMode.fMax = GetSetting(ProductName, S_SECTION_NAME, "PlotMainAxisMode.fMax", PlotMainAxisMode.fMax.ToString)
            PlotMainAxisMode.FMod = GetSetting(ProductName, S_SECTION_NAME, "PlotMainAxisMode.FMod", PlotMainAxisMode.FMod.ToString)
            PlotMainAxisMode.iXScalePointCount = GetSetting(ProductName, S_SECTION_NAME, "PlotMainAxisMode.iXScalePointCount", PlotMainAxisMode.iXScalePointCount.ToString)
            ' Legends fall back to the literal names "Data1" and "Data2" rather than to the
            ' current legend.
            PlotMainAxisMode.strLegend = GetSetting(ProductName, S_SECTION_NAME, "PlotMainAxisMode.strLegend", "Data1")

            PlotSecondAxisMode.mode = GetSetting(ProductName, S_SECTION_NAME, "PlotSecondAxisMode.mode", PlotSecondAxisMode.mode.ToString)
            PlotSecondAxisMode.fMin = GetSetting(ProductName, S_SECTION_NAME, "PlotSecondAxisMode.fMin", PlotSecondAxisMode.fMin.ToString)
            PlotSecondAxisMode.fMax = GetSetting(ProductName, S_SECTION_NAME, "PlotSecondAxisMode.fMax", PlotSecondAxisMode.fMax.ToString)
            PlotSecondAxisMode.FMod = GetSetting(ProductName, S_SECTION_NAME, "PlotSecondAxisMode.FMod", PlotSecondAxisMode.FMod.ToString)
            PlotSecondAxisMode.iXScalePointCount = GetSetting(ProductName, S_SECTION_NAME, "PlotSecondAxisMode.iXScalePointCount", PlotSecondAxisMode.iXScalePointCount.ToString)
            PlotSecondAxisMode.strLegend = GetSetting(ProductName, S_SECTION_NAME, "PlotSecondAxisMode.strLegend", "Data2")

            ' The stored key is "IconType", not the control's name.
            ComboBoxTrackIcon.SelectedIndex = GetSetting(ProductName, S_SECTION_NAME, "IconType", ComboBoxTrackIcon.SelectedIndex.ToString)
            TextBoxWPFile.Text = GetSetting(ProductName, S_SECTION_NAME, "WPFile", "")

            ' The waypoint file is loaded only when a path was stored and the file still exists on
            ' disk.
            If TextBoxWPFile.Text <> "" And File.Exists(TextBoxWPFile.Text) Then
                LoadWayPointsFile(TextBoxWPFile.Text)
            End If

            NumericUpDownRead.Value = GetSetting(ProductName, S_SECTION_NAME, "NumericUpDownRead", NumericUpDownRead.Value.ToString)
            ComboBoxUTMBand.Text = GetSetting(ProductName, S_SECTION_NAME, "ComboBoxUTMBand", ComboBoxUTMBand.Text)
            NumericUpDownDisplayFontSize.Value = GetSetting(ProductName, S_SECTION_NAME, "NumericUpDownDisplayFontSize", NumericUpDownDisplayFontSize.Value.ToString)
            ' Defaults to empty; OpenFileRead replaces a folder that no longer exists before
            ' showing the dialog.
            _sPlayFileFolder = GetSetting(ProductName, S_SECTION_NAME, "PlayFileFolder", String.Empty)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The button's caption doubles as the replay state: "Replay" means no file is open, and any
    ''' other caption closes the open file.
    ''' </summary>
    Private Sub ButtonRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripMenuItem.Click, ButtonRead.Click
        If (ButtonRead.Text = "Replay") Then
            OpenFileRead()
        Else
            CloseFileRead()
        End If
    End Sub

    Private Sub OpenFileRead()
        Dim ofd As New OpenFileDialog
        ' Closing first clears the line map, so line keys restart at 1; SortedList.Add would throw
        ' on a key already present.
        CloseFileRead()
        If Not Directory.Exists(_sPlayFileFolder) Then _sPlayFileFolder = frmLorriVioW.CommonDialog1Open.InitialDirectory
        ofd.InitialDirectory = GetPossiblePath(_sPlayFileFolder)

        ofd.Filter = "txt files (*.txt)|*.txt|All files (*.*)|*.*"
        ' Index 2 preselects the "All files" filter.
        ofd.FilterIndex = 2
        ofd.RestoreDirectory = True

        If (ofd.ShowDialog() = DialogResult.OK) Then
            'Open the selected file to read.
            FileStreamTest = ofd.OpenFile()
            Try
                If (FileStreamTest IsNot Nothing) And FileStreamTest.Length > 0 Then
                    txtFileName.Text = ofd.FileName
                    StreamReaderTest = New IO.StreamReader(FileStreamTest)
                    Dim iLine As Integer = 0

                    ' reset the position to beginning
                    FileStreamTest.Position = 0
                    While (StreamReaderTest.EndOfStream = False)
                        iLine += 1
                        _sortedListFilePosition.Add(iLine, GetStreamReaderCharpos(StreamReaderTest))
                        StreamReaderTest.ReadLine()
                    End While

                    FileStreamTest.Position = 0

                    If _sortedListFilePosition.Count > 0 Then

                        trackBarFilePosition.Enabled = True
                        trackBarFilePosition.Minimum = 1
                        trackBarFilePosition.Maximum = _sortedListFilePosition.Count
                        trackBarFilePosition.Value = trackBarFilePosition.Minimum
                        ' The handler is called directly because assigning a Value that has not
                        ' changed raises no ValueChanged event; the call positions the reader and
                        ' shows index 1.
                        trackBarFilePosition_ValueChanged(trackBarFilePosition, Nothing)

                        ToolStripButtonPlay.Checked = False
                        ToolStripButtonStop.Checked = True
                        GroupBoxMark.Enabled = False

                        ButtonRead.Text = "Close"
                        OpenToolStripMenuItem.Text = ButtonRead.Text
                        ' bReadFromFile gates the Play and Stop buttons; the timer stays off until
                        ' Play is checked.
                        bReadFromFile = True
                        TimerTest.Enabled = False
                        ' Remembers the folder so the next open dialog starts there.
                        _sPlayFileFolder = System.IO.Path.GetDirectoryName(ofd.FileName)
                    Else
                        MsgBox("File content is empty!")
                        Return
                    End If
                Else
                    MsgBox("File is not available or its content is empty!")
                End If
            Catch Ex As Exception ' Catch the error if reading the file produces one.
                MessageBox.Show("Cannot read file from disk. Original error: " & Ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Returns the form to its idle state. It works when no file is open because each stream is
    ''' checked for Nothing, which is why OpenFileRead and FormClosing call it unconditionally.
    ''' </summary>
    Private Sub CloseFileRead()
        TimerTest.Enabled = False
        GroupBoxMark.Enabled = True

        bReadFromFile = False

        ButtonRead.Text = "Replay"
        OpenToolStripMenuItem.Text = ButtonRead.Text
        txtFileName.Text = ""
        txtFileName.Text = ""
        ToolStripTextBoxIndex.Text = ""
        ' The map is cleared before the trackbar is reset. Any ValueChanged raised by the lines
        ' below then finds no key, and the handler only blanks the index box.
        _sortedListFilePosition.Clear()
        trackBarFilePosition.Minimum = 0
        trackBarFilePosition.Maximum = 0
        trackBarFilePosition.Value = 0
        trackBarFilePosition.Enabled = False
        ToolStripButtonPlay.Checked = False
        ToolStripButtonStop.Checked = True
        ' Closing the StreamReader also closes its base stream; the second Close on FileStreamTest
        ' has no further effect.
        If StreamReaderTest IsNot Nothing Then
            StreamReaderTest.Close()
            StreamReaderTest = Nothing
        End If
        If FileStreamTest IsNot Nothing Then
            FileStreamTest.Close()
            FileStreamTest = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Acts on the button's Checked state after the click. When checked, it starts the timer with
    ''' the NumericUpDownRead value as the interval in milliseconds; when unchecked, it stops the
    ''' timer.
    ''' </summary>
    Private Sub ToolStripButtonPlay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonPlay.Click
        If (bReadFromFile) Then
            If (ToolStripButtonPlay.Checked) Then
                TimerTest.Interval = Convert.ToInt32(NumericUpDownRead.Value)
                TimerTest.Start()
                ToolStripButtonStop.Checked = False
            Else
                TimerTest.Stop()
                ToolStripButtonStop.Checked = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Stop acts only when its button ends up checked, and then it unchecks Play.
    ''' </summary>
    Private Sub ToolStripButtonStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonStop.Click
        If (bReadFromFile) Then
            If (ToolStripButtonStop.Checked) Then
                TimerTest.Stop()
                ToolStripButtonPlay.Checked = False

            End If
        End If
    End Sub

    ''' <summary>
    ''' The timer is stopped while one line is read and shown, then restarted with the configured
    ''' pace minus the time this tick took, so the replay keeps to the recorded spacing.
    ''' </summary>
    Private Sub TimerTest_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerTest.Tick
        Dim dtStarTime As Date = Date.Now
        Dim iMiliSec2Wait As Integer
        TimerTest.Stop()
        If StreamReaderTest IsNot Nothing Then
            If (StreamReaderTest.EndOfStream = False) Then
                ' A line is read even when the trackbar is already at its last position, so the
                ' final line is still shown.
                dataOnce = StreamReaderTest.ReadLine()
                ' ignore empty string
                If Len(dataOnce) > 0 Then
                    ShowData(dataOnce)
                End If
                ' Advancing the trackbar raises ValueChanged. After a ReadLine, the reader's
                ' position already equals the next line's indexed offset, so no seek happens and
                ' reading continues from the buffer.
                If trackBarFilePosition.Value < trackBarFilePosition.Maximum Then
                    trackBarFilePosition.Value = trackBarFilePosition.Value + 1
                    iMiliSec2Wait = Convert.ToInt32(NumericUpDownRead.Value)
                End If

            End If
        End If
        ' If iMiliSec2Wait is still 0, the stream had ended or the last line was reached. Example:
        ' with an interval of 200 and a 30 ms tick, the next wait is 170; a 250 ms tick gives -50,
        ' which is raised to 1.
        If iMiliSec2Wait > 0 Then
            ' adjust the real time interval due to sampling interval
            iMiliSec2Wait -= CInt((Date.Now - dtStarTime).TotalMilliseconds)
            ' waite 1 ms if sampling interval is too short
            If iMiliSec2Wait <= 0 Then iMiliSec2Wait = 1
            TimerTest.Interval = iMiliSec2Wait
            TimerTest.Start()
        Else
            ' End of playback is handed to the Stop button's click handling instead of being
            ' stopped here.
            ToolStripButtonStop.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' A value of 0 disables the timer, since a zero interval cannot be set. Otherwise the step is
    ''' 50 at the minimum and 100 above it.
    ''' </summary>
    Private Sub NumericUpDownRead_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDownRead.ValueChanged
        If (NumericUpDownRead.Value <> 0) Then
            If (NumericUpDownRead.Value = NumericUpDownRead.Minimum) Then
                NumericUpDownRead.Increment = 50
            Else
                NumericUpDownRead.Increment = 100
            End If
            ' The timer is disabled while its interval changes and then restored to its previous
            ' state, so a running replay continues at the new pace and a stopped one stays
            ' stopped.
            Dim bEnable = TimerTest.Enabled
            TimerTest.Enabled = False
            TimerTest.Interval = Convert.ToInt32(NumericUpDownRead.Value)
            TimerTest.Enabled = bEnable
        Else
            TimerTest.Enabled = False
        End If
    End Sub

    Private Sub NumericUpDownDisplayFontSize_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDownDisplayFontSize.ValueChanged
        ' Rebuilds the grid font at the chosen point size; the NumericUpDown value is a Decimal,
        ' so it is converted to Single first.
        DataGridViewGraph.DefaultCellStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", Convert.ToSingle(NumericUpDownDisplayFontSize.Value))
    End Sub

    ''' <summary>
    ''' The map position is saved first; then the replay file is released.
    ''' </summary>
    Private Sub RealTimeNavi_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' save the default position
        SaveDefaultPosForMap(gMapControl.Position)

        CloseFileRead()
    End Sub

    Private Sub trackBarFilePosition_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trackBarFilePosition.ValueChanged
        Dim iFilePos As Long
        ' The index box is blanked when no file is open or the trackbar value has no entry in the
        ' map, for example 0 after CloseFileRead.
        If (_sortedListFilePosition.TryGetValue(trackBarFilePosition.Value, iFilePos) And (StreamReaderTest IsNot Nothing)) Then
            ' reset the file position
            If (StreamReaderTest.BaseStream.CanSeek And (GetStreamReaderCharpos(StreamReaderTest) <> iFilePos)) Then
                ' Discard the value in StreamReader's buffer to clear the underlying Stream's current position
                StreamReaderTest.DiscardBufferedData()
                ' The buffer must be discarded first, or the next ReadLine would return characters
                ' already decoded from the old position. The stored character offset is used here
                ' as a byte offset.
                StreamReaderTest.BaseStream.Seek(iFilePos, SeekOrigin.Begin)
            End If
            ' show the index
            ToolStripTextBoxIndex.Text = Str(trackBarFilePosition.Value)

        Else
            ToolStripTextBoxIndex.Text = String.Empty
        End If
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        ' Close raises FormClosing, which saves the map position and releases the replay file.
        Close()
    End Sub
    ''' <summary>
    ''' Reads the private charPos and charLen fields of StreamReader by reflection (_charPos and
    ''' _charLen on Mono). The result is the offset of the
    ''' next unread character: BaseStream.Position minus the decoded characters in the buffer plus
    ''' those already consumed. For example, Position 1024, charLen 1024 and charPos 10 give 10.
    ''' This matches a byte offset only while each character took one byte.
    ''' </summary>
    Private Function GetStreamReaderCharpos(ByVal s As StreamReader) As Long
        ' Retrieve the StreamReader's private charPos field value
        Dim iCharPos As Integer = DirectCast(s.[GetType]().InvokeMember(If(Type.GetType("Mono.Runtime") Is Nothing, "charPos", "_charPos"), BindingFlags.DeclaredOnly Or BindingFlags.Instance Or BindingFlags.[Public] _
             Or BindingFlags.NonPublic Or BindingFlags.GetField, Nothing, s, Nothing), Integer)

        ' Retrieve the private charLen field
        Dim iCharLen As Integer = DirectCast(s.[GetType]().InvokeMember(If(Type.GetType("Mono.Runtime") Is Nothing, "charLen", "_charLen"), BindingFlags.DeclaredOnly Or BindingFlags.Instance Or BindingFlags.[Public] Or _
                  BindingFlags.NonPublic Or BindingFlags.GetField, Nothing, s, Nothing), Integer)
        ' Return the true value
        Return (s.BaseStream.Position - iCharLen + iCharPos)
    End Function

End Class 'RealTimeNavi
