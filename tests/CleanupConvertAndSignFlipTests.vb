' File tools II: data format cleanup, Geosoft XYZ, sign flip, driven through each form's own handlers.
Imports System.Reflection
Imports LorriVio
Imports ChartFX.WinForms

Public Class CleanupConvertAndSignFlipTests
    ''' <summary>
    ''' Writes text exactly as given, with no line ending added, so each test sets its own endings;
    ''' LogFile in FileToolsTests instead joins lines with CRLF.
    ''' </summary>
    Private Shared Function Raw(text As String) As String
        Dim path As String = IO.Path.GetTempFileName()
        IO.File.WriteAllText(path, text)
        Return path
    End Function

    ' The main window's open log, which the XYZ and sign flip forms read.
    Private Shared Sub OpenInMain(path As String)
        LorriVio.My.MyProject.Forms.frmLorriVioW.CommonDialog1Open.FileName = path
    End Sub

    ''' <summary>
    ''' Opens src through the form's open button and runs setup. It then clicks OK while a second
    ''' driver answers the save dialogs with the saveAs names in order, and returns that driver so
    ''' the caller can read the messages it saw.
    ''' </summary>
    Private Shared Function Cleanup(src As String, setup As Action(Of frmDataFormatCleanup), ParamArray saveAs As String()) As ModalDriver
        Dim f As New frmDataFormatCleanup()
        f.Show()
        Using d As New ModalDriver(DialogResult.OK, src)
            f.CommMOBILEopen.PerformClick()
        End Using
        ' setup runs after the file is loaded and before OK, so the options it sets are the ones
        ' OK uses; Nothing keeps the form's defaults.
        setup?.Invoke(f)
        Dim m As New ModalDriver(DialogResult.OK, saveAs)
        f.CommOK.PerformClick()
        ' Disposed by hand rather than in a Using block, because the driver is also the return
        ' value and its Shown list is read afterwards.
        m.Dispose()
        f.Close()
        Return m
    End Function

    <Fact>
    Public Sub CleanupTrimsDropsEmptyUnslashesLineAndOverwrites()
        Dim src = Raw("  /line 10  " & vbLf & "" & vbLf & "   " & vbLf & " 1 2 3 " & vbLf & "/LINE 20" & vbLf & "4 5 6")
        Cleanup(src, Nothing)
        Assert.Equal("line 10" & vbLf & "1 2 3" & vbLf & "line 20" & vbLf & "4 5 6" & vbLf, IO.File.ReadAllText(src))
    End Sub

    <Fact>
    Public Sub CleanupKeepsTheEndingFoundInTheFirstLine()
        ' The input's own ending is expected back for CR and for CRLF; LF is covered by the test
        ' above.
        For Each eol In {vbCr, vbCrLf}
            Dim src = Raw("a b" & eol & "c d" & eol)
            Cleanup(src, Nothing)
            Assert.Equal("a b" & eol & "c d" & eol, IO.File.ReadAllText(src))
        Next
    End Sub

    <Fact>
    Public Sub CleanupSaveAsRefusesTheDefaultNameAndKeepsOptionsOff()
        Dim src = Raw("/line 1" & vbLf & "" & vbLf & "x y" & vbLf)
        Dim dir = IO.Path.GetDirectoryName(src)
        Dim dst = IO.Path.Combine(dir, IO.Path.GetRandomFileName())
        ' The first save name, 'New name', must be refused with a message, after which the driver
        ' gives dst.
        Dim m = Cleanup(src, Sub(f)
                                 f.CheckBoxOverwrite.Checked = False
                                 f.CheckBoxRemoveEmpty.Checked = False
                                 f.CheckBoxReplaceLine.Checked = False
                                 f.RadioButtonCRLF.Checked = True
                             End Sub, IO.Path.Combine(dir, "New name"), dst)
        Assert.Contains("Please save as a unique name", m.Shown)
        Assert.Equal("/line 1" & vbLf & "" & vbLf & "x y" & vbLf, IO.File.ReadAllText(src))
        Assert.Equal("/line 1" & vbCrLf & vbCrLf & "x y" & vbCrLf, IO.File.ReadAllText(dst))
    End Sub

    ' Answers the next modal form of type T with act.
    Private Shared Function Answer(Of T As Form)(act As Action(Of T)) As Timer
        ' A Windows Forms timer ticks on the UI thread even while a modal dialog runs its own
        ' message loop, which lets act reach a form that is blocking the test's call.
        Dim tm As New Timer With {.Interval = 50}
        AddHandler tm.Tick, Sub()
                                ' ToArray copies the open forms first, because act may close one
                                ' and change Application.OpenForms during the loop.
                                For Each f In Application.OpenForms.OfType(Of T)().ToArray()
                                    If f.Visible AndAlso f.Modal Then
                                        ' Stopped before act so the form is answered only once.
                                        ' The caller disposes the returned timer, which also stops
                                        ' it if no such form ever appears.
                                        tm.Stop()
                                        act(f)
                                    End If
                                Next
                            End Sub
        tm.Start()
        Return tm
    End Function

    <Fact>
    Public Sub ConvertXYZWritesColumnsAndLineMarkersAfterDelimiterMenu()
        ' Starts at ';' so that the comma chosen later through the Delimiter menu can be seen in
        ' gSEPARATOR.
        Functions1.gSEPARATOR = ";"c
        Dim src = FileToolsTests.LogFile("/GSM-19 survey", "/Line 10", "1.0,2.0,30.5", "1.1,2.1,30.6", "1.2,2.2,30.7",
                                         "/Line 20", "/note", "1.5,2.5", "1.3,2.3,30.8", "1.4,2.4,30.9", "/end")
        Dim dst = IO.Path.GetTempFileName() & ".xyz"
        OpenInMain(src)
        Dim f As New frmConvertXYZ()
        Using d As New ModalDriver(DialogResult.OK)
            f.Show()
            ' With ';' as separator each comma row is a single field, so only one column is
            ' offered before the delimiter changes.
            Assert.Equal(1, f.ComboX.Items.Count)
            Using Answer(Of frmDelimiter)(Sub(g)
                                             g.OptionCOMMA.Checked = True
                                             g.CommOK.PerformClick()
                                         End Sub)
                f.DelimiterToolStripMenuItem.PerformClick()
            End Using
        End Using
        Assert.Equal(","c, Functions1.gSEPARATOR)
        ' With comma as separator there are three fields. X takes field 1, Y field 0 and Z field
        ' 2, so row '1.0,2.0,30.5' is written as ' 2.0 1.0 30.5'.
        f.ComboX.SelectedIndex = 1
        f.ComboY.SelectedIndex = 0
        f.ComboZ.SelectedIndex = 2
        Using d As New ModalDriver(DialogResult.OK, dst)
            f.CommOK.PerformClick()
        End Using
        ' An empty marker matches no row: the data rows are still converted.
        Dim unmarked = IO.Path.GetTempFileName()
        f.TextBoxLineMarker.Text = ""
        f.TextBoxConvertedFile.Text = unmarked
        Using d As New ModalDriver(DialogResult.OK)
            f.CommOK.PerformClick()
        End Using
        ' Without a marker, the first marker line gives no line and the second gives an empty one,
        ' like '/note'; the short row '1.5,2.5' keeps a blank Z.
        Assert.Equal({" 2.0 1.0 30.5", " 2.1 1.1 30.6", " 2.2 1.2 30.7", "", "", " 2.5 1.5  ", " 2.3 1.3 30.8", " 2.4 1.4 30.9"}, IO.File.ReadAllLines(unmarked))
        ' Exit is expected to dispose the form, and dst is only read after that.
        f.ExitToolStripMenuItem.PerformClick()
        Assert.True(f.IsDisposed)
        ' The header and '/end' give no line, each marker line is written without its slash, and
        ' '/note' becomes an empty line.
        Assert.Equal({"Line 10", " 2.0 1.0 30.5", " 2.1 1.1 30.6", " 2.2 1.2 30.7", "Line 20", "", " 2.5 1.5  ",
                      " 2.3 1.3 30.8", " 2.4 1.4 30.9"}, IO.File.ReadAllLines(dst))
    End Sub

    ' Sign flip: lat, lon, yaw, mag1, mag2.
    Private Shared Function SignFlip(Optional ip2 As Integer = -1) As FrmSignFlip
        ' Columns of every row are 0 latitude, 1 longitude, 2 yaw, 3 mag1 and 4 mag2. ip2 at its
        ' default of -1 leaves the second channel unselected.
        Functions1.gSEPARATOR = ","c
        OpenInMain(FileToolsTests.LogFile("/GSM-19 airborne", "/line 10", "45.10,-75.20,010.0,50000.10,0012.50",
            "45.11,-75.21,190.0,50001.20,0013.50", "45.12,-75.22,185.0,50002.30,0014.50", "45.13,-75.23,015.0,50003.40,0015.50"))
        Dim f As New FrmSignFlip()
        f.Show()
        f.Latitude.SelectedIndex = 0
        f.Longitude.SelectedIndex = 1
        f.ValueYaw.SelectedIndex = 2
        f.ValueIP1.SelectedIndex = 3
        f.ValueIP2.SelectedIndex = ip2
        f.ButtonLoadToGraph.PerformClick()
        Return f
    End Function

    Private Shared Function Picked(f As FrmSignFlip) As Integer()
        ' Gives the row indexes of the filter grid whose Selected cell is True, in ascending
        ' order.
        Return Enumerable.Range(0, f.DataGridViewFilter.RowCount).Where(Function(i) CBool(f.DataGridViewFilter.Rows(i).Cells("Selected").Value)).ToArray()
    End Function

    Private Shared Function Apply(f As FrmSignFlip) As String()
        ' GetTempFileName creates its own file, so adding '.txt' gives a name that does not exist
        ' yet and no overwrite question comes up, unlike the kept file in the next test.
        Dim dst = IO.Path.GetTempFileName() & ".txt"
        f.TextBoxFilterFile.Text = dst
        Using d As New ModalDriver(DialogResult.OK)
            f.ButtonApplyToGraph.PerformClick()
            Assert.Contains(d.Shown, Function(s) s.StartsWith("File saved to " & dst))
        End Using
        f.Close()
        Return IO.File.ReadAllLines(dst)
    End Function

    <Fact>
    Public Sub SignFlipNegatesYawSelectedPointsIntoNewLastColumn()
        Dim f = SignFlip()
        ' Operator 3 with 180 picks yaw 190 and 185 (rows 1 and 2) and leaves 10 and 15.
        f.ComboBoxOperator1.SelectedIndex = 3
        f.TextBoxYawValue1.Text = "180"
        f.ButtonYawSelect.PerformClick()
        Assert.Equal({1, 2}, Picked(f))
        ' A file the user keeps is not written to: another name is asked for, and Cancel writes nothing.
        Dim kept = IO.Path.GetTempFileName()
        f.TextBoxFilterFile.Text = kept
        ' No answers the question about the existing file. GetTempFileName created that file
        ' empty, and it must still be 0 bytes.
        Using d As New ModalDriver(DialogResult.No)
            f.ButtonApplyToGraph.PerformClick()
        End Using
        Assert.Equal(0L, New IO.FileInfo(kept).Length)
        ' Only mag1 is a channel here, so a single column is appended, negated on the picked rows
        ' 1 and 2 and copied on the others. The trailing empty string means the file ends with an
        ' empty line.
        Assert.Equal({"/GSM-19 airborne", "/line 10",
                      "45.10,-75.20,010.0,50000.10,0012.50,50000.10",
                      "45.11,-75.21,190.0,50001.20,0013.50,-50001.20",
                      "45.12,-75.22,185.0,50002.30,0014.50,-50002.30",
                      "45.13,-75.23,015.0,50003.40,0015.50,50003.40", ""}, Apply(f))
    End Sub

    <Fact>
    Public Sub SignFlipYawAndOrThenBothChannelsAtColumnOne()
        Dim f = SignFlip(ip2:=4)
        ' The first test holds for yaw 190 and 185 and the second for 10, 185 and 15. So And picks
        ' row 2 alone and Or picks all four rows.
        f.ComboBoxOperator1.SelectedIndex = 4
        f.TextBoxYawValue1.Text = "100"
        f.ComboBoxOperator2.SelectedIndex = 5
        f.TextBoxYawValue2.Text = "188"
        f.RadioButtonAnd.PerformClick()
        f.ButtonYawSelect.PerformClick()
        Assert.Equal({2}, Picked(f))
        f.RadioButtonOr.PerformClick()
        f.ButtonYawSelect.PerformClick()
        Assert.Equal({0, 1, 2, 3}, Picked(f))
        ' Clicking the checked Or again clears both And and Or.
        f.RadioButtonOr.PerformClick()
        Assert.False(f.RadioButtonAnd.Checked OrElse f.RadioButtonOr.Checked)
        ' With neither checked, deselection uses the first test alone and clears rows 1 and 2.
        f.ButtonYawDeselect.PerformClick()
        Assert.Equal({0, 3}, Picked(f))
        ' Position 0 puts both flipped channels in front, mag1 then mag2, negated on rows 0 and 3.
        ' The sign is put before the text as written, so '0012.50' becomes '-0012.50'.
        f.InsertPosition.SelectedIndex = 0
        Assert.Equal({"/GSM-19 airborne", "/line 10",
                      "-50000.10,-0012.50,45.10,-75.20,010.0,50000.10,0012.50",
                      "50001.20,0013.50,45.11,-75.21,190.0,50001.20,0013.50",
                      "50002.30,0014.50,45.12,-75.22,185.0,50002.30,0014.50",
                      "-50003.40,-0015.50,45.13,-75.23,015.0,50003.40,0015.50", ""}, Apply(f))
    End Sub

    ' Clicks point p of the first series on its own pixel, as a user clicks its marker.
    Private Shared Sub ClickPoint(c As Chart, p As Integer)
        ' near scans every pixel 0..n-1 of an axis and keeps the one whose value lies closest to
        ' v; point p is taken to sit at x value p.
        Dim near = Function(ax As Axis, v As Double, n As Integer) Enumerable.Range(0, n).OrderBy(Function(i) Math.Abs(ax.PixelToValue(i) - v)).First()
        Dim x = near(c.AxisX, p, c.Width), y = near(c.AxisY, c.Data(0, p), c.Height)
        ' OnMouseUp is protected on Chart, so it is called through reflection, as a left click at
        ' that pixel.
        GetType(Chart).GetMethod("OnMouseUp", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {New MouseEventArgs(MouseButtons.Left, 1, x, y, 0)})
    End Sub

    <Fact>
    Public Sub SignFlipRangeBetweenPicksFlipsAfterEachSourceColumn()
        Dim f = SignFlip(ip2:=2)
        ' End is set first (point 3) and Begin second (point 1), yet the range select is still
        ' expected to pick rows 1 to 3.
        f.RadioButtonEnd.PerformClick()
        ClickPoint(f.ChartYaw, 3)
        f.RadioButtonBegin.PerformClick()
        ClickPoint(f.ChartYaw, 1)
        Using d As New ModalDriver(DialogResult.OK)
            f.ButtonPointRangeSelect.PerformClick()
        End Using
        Assert.Equal({1, 2, 3}, Picked(f))
        ' An End before the Begin deselects the range between them.
        f.RadioButtonEnd.PerformClick()
        ClickPoint(f.ChartYaw, 0)
        ' The range runs from this End (0) to the earlier Begin (1), so rows 0 and 1 are cleared.
        f.ButtonPointRangeDeselect.PerformClick()
        f.RadioButtonEnd.PerformClick()
        Assert.False(f.RadioButtonBegin.Checked OrElse f.RadioButtonEnd.Checked)
        ' With both modes cleared, a click on a point selects it, which brings row 0 back.
        ClickPoint(f.ChartYaw, 0)
        Assert.Equal({0, 2, 3}, Picked(f))
        f.RadioButtonReplaceAt.Checked = True
        ' ip2 = 2 makes yaw the second channel, so yaw and mag1 each get a flipped copy right
        ' after their own column, negated on rows 0, 2 and 3. mag2 stays unchanged at the end.
        Assert.Equal({"/GSM-19 airborne", "/line 10",
                      "45.10,-75.20,010.0,-010.0,50000.10,-50000.10,0012.50",
                      "45.11,-75.21,190.0,190.0,50001.20,50001.20,0013.50",
                      "45.12,-75.22,185.0,-185.0,50002.30,-50002.30,0014.50",
                      "45.13,-75.23,015.0,-015.0,50003.40,-50003.40,0015.50", ""}, Apply(f))
    End Sub
End Class
