' File tools I: delimiter, merge, diurnal, interpolation, filters, GPS correction.
Imports LorriVio
Imports LorriVio.My

''' <summary>
''' Drives the file-tool forms end to end on small temp files. gSEPARATOR is shared state, so each
''' test that depends on it sets it first; the GPS test uses a space.
''' </summary>
Public Class MergeAndCorrectionTests
    Private Shared Function Out() As String
        ' GetTempFileName creates an empty file, and the added ".txt" names a file that does not
        ' exist yet.
        Return IO.Path.GetTempFileName() & ".txt"
    End Function

    <Fact>
    Public Sub DelimiterSetsTheSeparatorAndKeepsItInTheRegistry()
        ' Starting from a comma makes the form open with the comma option checked.
        Functions1.gSEPARATOR = ","c
        Dim f As New frmDelimiter()
        f.Show()
        Assert.True(f.OptionCOMMA.Checked)
        f.OptionOTHER.Checked = True
        ' Two characters are refused with a box, and the separator stays a comma.
        f.Text1.Text = "|;"
        Using d As New ModalDriver(DialogResult.OK)
            f.CommOK.PerformClick()
            Assert.Contains(d.Shown, Function(s) s.StartsWith("Please enter one character"))
        End Using
        Assert.Equal(","c, Functions1.gSEPARATOR)
        f.Text1.Text = "|"
        f.CommOK.PerformClick()
        Assert.Equal("|"c, Functions1.gSEPARATOR)
        ' The accepted delimiter is also written to the registry under Setting/Delimiter.
        Assert.Equal("|", GetSetting(DataFormat.RegProductName, "Setting", "Delimiter", ""))
        f.Close()
        ' Restored for later tests.
        Functions1.gSEPARATOR = ","c
    End Sub

    Private Shared Sub OpenForMerge(ByVal m As frmMerge, ByVal btn As Button, ByVal file As String, ByVal t As Integer, ByVal c1 As Integer, ByVal c2 As Integer)
        ' The driver answers the file dialog with the path. The setup window is still open after
        ' the click returns, and the newest one is taken.
        Using d As New ModalDriver(DialogResult.OK, file)
            btn.PerformClick()
        End Using
        Dim s = Application.OpenForms.OfType(Of frmMergeSetup)().Last()
        ' Sets time column t and data columns c1 and c2, then OK accepts the file.
        s.ComboTime.SelectedIndex = t
        s.Combo1.SelectedIndex = c1
        s.Combo2.SelectedIndex = c2
        s.CommOK.PerformClick()
    End Sub

    Private Shared Sub Merge(ByVal mag As String, ByVal gps As String, ByVal dst As String, ByRef shown As List(Of String), Optional ByVal user As Boolean = False)
        ' frmMerge's default instance is shared by the merge tests, so every option is set again
        ' on each call.
        Dim m = MyProject.Forms.frmMerge
        m.Show()
        ' Copy puts the GPS coordinates into columns 1 and 2 of the magnetometer line, as the
        ' expected lines show. Overwrite and Append are always set opposite to each other.
        m.optionCopy.Checked = True
        m.OptOverwrite.Checked = Not user
        m.OptAppend.Checked = user
        m.CheckInterpolate.Checked = True
        ' The user format has 3 integer digits and 1 decimal, zero-padded, so 45.1000 becomes
        ' "045.1".
        If user Then
            m.ComboDigits.Text = "3"
            m.ComboDecimal.Text = "1"
            m.CheckPadded.Checked = True
            m.optionUser.Checked = True
        End If
        ' Both files use column 0 for time and columns 1 and 2 for the data.
        OpenForMerge(m, m.CommMopen, mag, 0, 1, 2)
        OpenForMerge(m, m.CommGopen, gps, 0, 1, 2)
        ' Yes answers the merge's questions, and dst goes to its save dialog. Shown is copied out
        ' before the driver is disposed.
        Using d As New ModalDriver(DialogResult.Yes, dst)
            m.commMerge2.PerformClick()
            m.Close()
            shown = d.Shown
        End Using
    End Sub

    <Fact>
    Public Sub MergeGivesDirectInterpolatedAndRawLinesAndSaves()
        Functions1.gSEPARATOR = ","c
        ' 126000.0 has 60 minutes, an invalid time, so its line is tagged "****" and counted on
        ' the last summary line.
        Dim mag = FileToolsTests.LogFile("/mag", "115959.0,00.0000,00.0000,48250.10", "120000.0,00.0000,00.0000,48250.20", "120001.0,00.0000,00.0000,48250.30",
                                         "120002.0,00.0000,00.0000,48250.40", "120004.0,00.0000,00.0000,48250.50", "126000.0,00.0000,00.0000,48250.55", "120005.0,00.0000,00.0000,48250.60")
        Dim gps = FileToolsTests.LogFile("/gps", "120000.0,45.1000,75.2000", "120002.0,45.1020,75.2040", "120004.0,45.1060,75.2060")
        Dim dst = Out(), shown As List(Of String) = Nothing
        ' 120001 gets 45.1000 + (45.1020 − 45.1000)/2 = 45.1010 and 75.2000 + 0.0040/2 = 75.2020.
        ' The three readings at fix times get i--- and are counted as direct. 115959.0 and
        ' 120005.0 fall before and after all fixes, so they stay -RAW and make the 2 not merged.
        Merge(mag, gps, dst, shown)
        ' 120001.0 lies halfway between the fixes 2 s apart (tag i002); 115959.0 and 120005.0 lie outside them.
        Assert.Equal({"/mag", "115959.0,00.0000,00.0000,48250.10,-RAW", "120000.0,45.1000,75.2000,48250.20,,i---",
                      "120001.0,45.1010,75.2020,48250.30,,i002", "120002.0,45.1020,75.2040,48250.40,,i---",
                      "120004.0,45.1060,75.2060,48250.50,,i---", "126000.0,00.0000,00.0000,48250.55,****", "120005.0,00.0000,00.0000,48250.60,-RAW",
                      "/3  readings merged directly", "/1  readings merged with interpolation",
                      "/2  readings could not be merged (interpolation active).", "/1 Time stamps with invalid HH, MM or SS"}, IO.File.ReadAllLines(dst))
        ' The message box shows the same summary as the file's trailing lines.
        Assert.Contains(shown, Function(s) s IsNot Nothing AndAlso s.StartsWith("3  readings merged directly"))
    End Sub

    <Fact>
    Public Sub MergeAppendsCoordinatesInTheUserFormat()
        Functions1.gSEPARATOR = ","c
        ' These lines have no header, and append mode onto a fresh dst leaves only this run's
        ' lines in the file.
        Dim mag = FileToolsTests.LogFile("120000.0,0,0,1", "120001.0,0,0,2", "120002.0,0,0,3")
        Dim gps = FileToolsTests.LogFile("120000.0,45.1000,75.2000", "120002.0,45.1020,75.2040", "120004.0,45.1060,75.2060")
        Dim dst = Out(), shown As List(Of String) = Nothing
        Merge(mag, gps, dst, shown, True)
        ' 3 digits and 1 decimal, padded: "000.0".
        Assert.Equal({"120000.0,0,0,1,045.1,075.2,i---", "120001.0,0,0,2,045.1,075.2,i002", "120002.0,0,0,3,045.1,075.2,i---",
                      "/2  readings merged directly", "/1  readings merged with interpolation",
                      "/0  readings could not be merged (interpolation active)."}, IO.File.ReadAllLines(dst))
    End Sub

    <Fact>
    Public Sub MergeRefusesFilesWhoseTimesDoNotOverlap()
        Functions1.gSEPARATOR = ","c
        ' Magnetometer times 13:00:00–13:00:02 against GPS times 12:00:00–12:00:04.
        Dim mag = FileToolsTests.LogFile("130000.0,00.0000,00.0000,1", "130001.0,00.0000,00.0000,2", "130002.0,00.0000,00.0000,3")
        Dim gps = FileToolsTests.LogFile("120000.0,45.1,75.2", "120002.0,45.1,75.2", "120004.0,45.1,75.2")
        Dim dst = Out(), shown As List(Of String) = Nothing
        Merge(mag, gps, dst, shown)
        Assert.Contains(shown, Function(s) s IsNot Nothing AndAlso s.StartsWith("Times of DGPS and MAGNETOMETER files do not overlap."))
        ' A refused merge writes no output.
        Assert.False(IO.File.Exists(dst))
    End Sub

    ' Opens the rover or base file on frmDiurnal, picking time column 0, field column 1 and the datum.
    Private Shared Function OpenForDiurnal(ByVal btn As Button, ByVal file As String, ByVal datum As String) As List(Of String)
        ' The setup window is modal here, so Answer fills it. A refused setup stays open with OK
        ' false and is closed so that the click can return.
        Using a As New Answer(Of frmDiurnalSetup)(Sub(s)
                                                       s.ComboTime.SelectedIndex = 0
                                                       s.Combo1.SelectedIndex = 1
                                                       s.TextDatum.Text = datum
                                                       s.CommOK.PerformClick()
                                                       If Not s.OK Then s.Close()
                                                   End Sub),
              d As New ModalDriver(DialogResult.OK, file)
            btn.PerformClick()
            ' Returns the boxes shown while opening, such as a refused datum.
            Return d.Shown
        End Using
    End Function

    Private Shared Function Diurnal(ByVal include As Boolean, ByVal rover As String, ByVal base As String, ByVal dst As String) As List(Of String)
        Dim f = MyProject.Forms.frmDiurnal
        f.Show()
        ' Both files use datum 50000, so each correction is reading − base + 50000.
        OpenForDiurnal(f.CommMOBILEopen, rover, "50000")
        OpenForDiurnal(f.CommBASEopen, base, "50000")
        ' Include keeps readings outside the base times; Discard drops them.
        f.optInclude.Checked = include
        f.optDiscard.Checked = Not include
        ' dst goes to the save dialog, and OK answers the boxes.
        Using d As New ModalDriver(DialogResult.OK, dst)
            f.CommCorrect.PerformClick()
            f.Close()
            Return d.Shown
        End Using
    End Function

    ''' <summary>
    ''' Starts with a header. 115959.0 lies before the base times, 120025.0 after them, and 126000.0
    ''' is not a valid time, so only 120004.0 and 120015.0 can be corrected.
    ''' </summary>
    Private Shared ReadOnly Rover As String() = {"/rover", "115959.0,48000.0", "120004.0,48100.0", "126000.0,48150.0", "120015.0,48200.0", "120025.0,48300.0"}

    <Fact>
    Public Sub DiurnalCorrectsByTheInterpolatedBaseAndKeepsOutsideReadings()
        Functions1.gSEPARATOR = ","c
        Dim base = FileToolsTests.LogFile("/base", "120000.0,50000.0", "120010.0,50010.0", "120020.0,50030.0")
        Dim dst = Out()
        ' Cleared so that the assert below shows the correction set BYPASS to its output.
        MyProject.Forms.frmLorriVioW.BYPASS = ""
        ' Base at 120004: 50000 + 4/10 × (50010 − 50000) = 50004.0. Base at 120015: 50010 + 5/10 ×
        ' (50030 − 50010) = 50020.0.
        Dim shown = Diurnal(True, FileToolsTests.LogFile(Rover), base, dst)
        ' 120004: base 50004.0, 48100 - 50004 + 50000; 120015: base 50020.0, 48200 - 50020 + 50000.
        Assert.Equal({"/rover", "115959.0,48000.0", "120004.0, 48096.0", "126000.0,48150.0", "120015.0, 48180.0", "120025.0,48300.0"}, IO.File.ReadAllLines(dst))
        Assert.Contains(shown, Function(s) s IsNot Nothing AndAlso s.StartsWith("2  readings corrected" & vbCrLf & "3  readings outside"))
        Assert.Equal(dst, MyProject.Forms.frmLorriVioW.BYPASS)
        Using d As New ModalDriver(DialogResult.No)
            ' With no path queued, the open reads the file named in BYPASS.
            MyProject.Forms.frmLorriVioW.mnuOpen_Click(Nothing, EventArgs.Empty)
        End Using
        Assert.Contains("120015.0, 48180.0", MyProject.Forms.frmLorriVioW.RichTextBox1.Text)
    End Sub

    <Fact>
    Public Sub DiurnalDiscardsOutsideReadingsAndNeedsTwoBaseReadings()
        Functions1.gSEPARATOR = ","c
        Dim dst = Out()
        Dim base = FileToolsTests.LogFile("/base", "120000.0,50000.0", "120010.0,50010.0", "120020.0,50030.0")
        Diurnal(False, FileToolsTests.LogFile(Rover), base, dst)
        ' Discard keeps only the header and the two corrected lines.
        Assert.Equal({"/rover", "120004.0, 48096.0", "120015.0, 48180.0"}, IO.File.ReadAllLines(dst))
        ' "12h000" is not a time and 126000.0 has 60 minutes, which leaves one valid base reading.
        Dim one = FileToolsTests.LogFile("/base", "120000.0,50000.0", "12h000,50010.0", "126000.0,50030.0")
        Dim shown = Diurnal(False, FileToolsTests.LogFile(Rover), one, Out())
        Assert.Contains(shown, Function(s) s IsNot Nothing AndAlso s.StartsWith("The base file needs at least two readings"))
    End Sub

    <Fact>
    Public Sub InterpolateFillsTheChosenColumnsBetweenEveryNthLine()
        Functions1.gSEPARATOR = ","c
        ' Rows 0, 2, 4 and 6 are references, and rows 1, 3 and 5 get interpolated values. Row 1
        ' gets X = (10.0 + 14.0)/2 = 12.0 and Y = (100 + 120)/2 = 110, printed before the original
        ' line.
        Dim rows = {"0,10.0,100", "1,99.0,999", "2,14.0,120", "3,99.0,999", "4,18.0,140", "5,99.0,999", "6,22.0,160"}
        Assert.Equal({"10.0 100 0,10.0,100 ", "12.0 110 1,99.0,999 ", "14.0 120 2,14.0,120 ", "16.0 130 3,99.0,999 ",
                      "18.0 140 4,18.0,140 ", "20.0 150 5,99.0,999 ", "22.0 160 6,22.0,160 "}, Interpolate(rows))
        ' A last block too short to close keeps its reference row and notes the rest.
        Assert.Equal({"22.0 160 6,22.0,160 ", "/Can not find next valid data to do interpolation, 1 items ignored"},
                     Interpolate(rows.Concat({"7,99.0,999"}).ToArray()).Skip(6))
        ' An error (here a trailing blank line read as the end row) is reported.
        Dim shown As List(Of String) = Nothing
        ' Six rows and a blank one: the blank is taken as the row that closes the last block.
        Interpolate(rows.Take(6).Concat({""}).ToArray(), shown)
        Assert.Contains(shown, Function(m) m IsNot Nothing AndAlso m.StartsWith("Interpolation stopped"))
    End Sub

    ' Runs frmInterpolate on "/hdr" and rows, X in column 1 and Y in column 2 every 2nd line; gives the lines saved over
    ' an existing file, the dialog's overwrite question answered Yes.
    Private Shared Function Interpolate(ByVal rows As String(), Optional ByRef shown As List(Of String) = Nothing) As String()
        Dim dst = Out()
        ' The file exists, so saving asks to overwrite, and the driver answers Yes.
        IO.File.WriteAllText(dst, "old")
        Dim f As New frmInterpolate()
        f.Show()
        Using d As New ModalDriver(DialogResult.OK, FileToolsTests.LogFile({"/hdr"}.Concat(rows).ToArray()))
            ' The file dialog gets a temp file holding "/hdr" followed by the rows.
            f.FileOpen.PerformClick()
        End Using
        ' Every 2nd line is a reference, with X in column 1 and Y in column 2.
        f.ComboBox5.SelectedItem = "2"
        f.ComboBox1.SelectedIndex = 1
        f.ComboBox2.SelectedIndex = 2
        f.CheckBox3.Checked = False
        f.CheckBox4.Checked = False
        Using d As New ModalDriver(DialogResult.Yes, dst)
            f.Button1.PerformClick()
            shown = d.Shown
        End Using
        f.Close()
        ' Blank lines are dropped before returning.
        Return IO.File.ReadAllLines(dst).Where(Function(l) l <> "").ToArray()
    End Function

    ' Runs frmFilters on a flat field with one 4 nT spike; weight index 0 is 3 weights. Closed unsaved, the form offers
    ' the save, and Yes to opening the file hands the saved file to the main window.
    Private Shared Function Filter(ByVal opt As Func(Of frmFilters, RadioButton), ByVal noise As Boolean, Optional ByRef progress As Single() = Nothing, Optional ByVal closeUnsaved As Boolean = False) As String()
        Functions1.gSEPARATOR = ","c
        Dim src = FileToolsTests.LogFile("/hdr", "0,48000.0", "1,48000.0", "2,48000.0", "3,48004.0", "4,48000.0", "5,48000.0", "6,48000.0")
        Dim dst = Out()
        Dim f As New frmFilters()
        f.Show()
        Using d As New ModalDriver(DialogResult.OK, src)
            ' Comm1 does three jobs in turn: this first click opens the file, the next runs the
            ' filter, and the third saves the result.
            f.Comm1.PerformClick()
        End Using
        f.ComboField.SelectedIndex = 1
        opt(f).Checked = True
        ' Set only when the chosen filter enables the weight combo.
        If f.ComboWeight.Enabled Then f.ComboWeight.SelectedIndex = 0
        ' With noise on, the reading minus the filtered value is added as another column.
        f.CheckNOISE.Checked = noise
        f.Comm1.PerformClick()
        If closeUnsaved Then
            ' Closing unsaved asks to save. Yes saves to dst and opens it, which puts dst in
            ' BYPASS; it is cleared afterwards for later tests.
            Using d As New ModalDriver(DialogResult.Yes, dst)
                f.Close()
            End Using
            Assert.Equal(dst, MyProject.Forms.frmLorriVioW.BYPASS)
            MyProject.Forms.frmLorriVioW.BYPASS = ""
        Else
            Using d As New ModalDriver(DialogResult.OK, dst)
                f.Comm1.PerformClick()
            End Using
        End If
        ' Read before Close.
        progress = {f.ProgressBar1.Value, f.ProgressBar1.Max}
        f.Close()
        Return IO.File.ReadAllLines(dst)
    End Function

    <Fact>
    Public Sub LowPassFilterSmoothsTheFieldAndGivesTheNoise()
        ' Row 2: (48000 + 2×48000 + 48004)/4 = 48001. Row 3: (48000 + 2×48004 + 48000)/4 = 48002,
        ' with noise 48004 − 48002 = 2.
        Dim progress As Single() = Nothing
        ' [1,2,1]/4 around each reading; noise is the reading minus the filtered value.
        Assert.Equal({"/hdr", "0,48000.0, 48000.00, 000.00", "1,48000.0, 48000.00, 000.00", "2,48000.0, 48001.00,-001.00",
                      "3,48004.0, 48002.00, 002.00", "4,48000.0, 48001.00,-001.00", "5,48000.0, 48000.00, 000.00",
                      "6,48000.0, 48000.00, 000.00"}, Filter(Function(f) f.OptionLowPass, True, progress))
        ' The progress bar runs over the file's 83 bytes and stands at the last line read (byte 73).
        Assert.Equal({73.0F, 83.0F}, progress)
    End Sub

    ''' <summary>
    ''' High-pass at row 2: (−48000 + 2×48000 − 48004)/4 = −1. Fourth difference at row 0: 48000 −
    ''' 4×48000 + 6×48000 − 4×48004 + 48000 = −16. At row 1 the spike takes weight 6, giving +24.
    ''' </summary>
    <Fact>
    Public Sub HighPassAndFourthDifferenceFilters()
        ' [-1,2,-1]/4 around each reading.
        Assert.Equal({"/hdr", "0,48000.0, 000.00", "1,48000.0, 000.00", "2,48000.0,-001.00", "3,48004.0, 002.00",
                      "4,48000.0,-001.00", "5,48000.0, 000.00", "6,48000.0, 000.00"}, Filter(Function(f) f.OptionHighPass, False, closeUnsaved:=True))
        ' d0-4d1+6d2-4d3+d4 from each reading on; the last four readings have no difference.
        Assert.Equal({"/hdr", "0,48000.0,-016.00", "1,48000.0, 024.00", "2,48000.0,-016.00", "3,48004.0",
                      "4,48000.0", "5,48000.0", "6,48000.0"}, Filter(Function(f) f.OptionForthDiff, False))
    End Sub

    <Fact>
    Public Sub GpsCorrectionShiftsPositionsBackAlongTheHeading()
        Functions1.gSEPARATOR = " "c
        ' Space-separated rows, with UTM X in column 1 and UTM Y in column 2.
        Dim src = FileToolsTests.LogFile("/hdr", "1  1000.00 2000.00", "2  1003.00 2004.00", "3  1003.00 2004.00", "4  1003.00 2014.00")
        Dim dst = Out()
        ' The file exists, so saving asks to overwrite, and the driver answers Yes.
        IO.File.WriteAllText(dst, "old")
        Dim f As New frmGPScorrect()
        f.Show()
        Using d As New ModalDriver(DialogResult.OK, src)
            f.FileOpen.PerformClick()
        End Using
        f.ComboUTMX.SelectedIndex = 1
        f.ComboUTMY.SelectedIndex = 2
        f.dist.Text = "5"
        Using d As New ModalDriver(DialogResult.Yes, dst)
            ' Row 2 moved (3,4), length 5, so the unit heading (0.6,0.8) × 5 takes it back to
            ' (1000,2000). Row 4 moved (0,10), so (0,1) × 5 gives (1003,2009). Row 1 has no
            ' heading and is left unchanged.
            f.Button1.PerformClick()
        End Using
        ' Heading (3,4) moves 2 back by (3,4); 3 has not moved and keeps it; heading (0,10) moves 4 back by (0,5).
        Assert.Equal({"/hdr", "1  1000.00 2000.00", "2  1003.00 2004.00  1000.00  2000.00", "3  1003.00 2004.00  1000.00  2000.00",
                      "4  1003.00 2014.00  1003.00  2009.00"}, IO.File.ReadAllLines(dst).SkipWhile(Function(l) l = ""))
        ' A short line stops the run with a message.
        f = New frmGPScorrect()
        f.Show()
        ' The last line has no Y value.
        Using d As New ModalDriver(DialogResult.OK, FileToolsTests.LogFile("/hdr", "1  1000.00 2000.00", "2  1003.00 2004.00", "3  1003.00 2004.00", "4  1003.00"))
            f.FileOpen.PerformClick()
        End Using
        f.ComboUTMX.SelectedIndex = 1
        f.ComboUTMY.SelectedIndex = 2
        Using d As New ModalDriver(DialogResult.OK)
            f.Button1.PerformClick()
            Assert.Contains(d.Shown, Function(m) m IsNot Nothing AndAlso m.StartsWith("Correction stopped"))
        End Using
        f.Close()
    End Sub

    <Fact>
    Public Sub SetupWindowsRejectABadTimeColumnOrDatum()
        Functions1.gSEPARATOR = ","c
        Dim m = MyProject.Forms.frmMerge
        m.Show()
        ' Column 0 holds the time, columns 1 and 2 the position, and column 3 a reading.
        Using d As New ModalDriver(DialogResult.OK, FileToolsTests.LogFile("120000.0,45.1,75.2,1", "120001.0,45.1,75.2,2", "120002.0,45.1,75.2,3"))
            m.CommMopen.PerformClick()
            Dim s = Application.OpenForms.OfType(Of frmMergeSetup)().Last()
            ' Column 1 holds 45.1, which is not a time, so the setup refuses it with a box.
            s.ComboTime.SelectedIndex = 1
            s.Combo1.SelectedIndex = 2
            s.Combo2.SelectedIndex = 3
            s.CommOK.PerformClick()
            ' The refused setup stays open and is closed here.
            s.Close()
            Assert.Contains(d.Shown, Function(x) x.StartsWith("The entry selected as TIME does not have the correct format."))
        End Using
        ' Nothing was taken as the magnetometer file.
        Assert.Equal("", m.txtMAGfile.Text)
        m.Close()
        Dim f = MyProject.Forms.frmDiurnal
        f.Show()
        ' 100001 is one past the allowed ±100000.
        Assert.Contains("DATUM must be +/- 100000.", OpenForDiurnal(f.CommMOBILEopen, FileToolsTests.LogFile(Rover), "100001"))
        Assert.Equal("", f.txtMOBfile.Text)
        f.Close()
    End Sub
End Class
