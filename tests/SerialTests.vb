' The instrument jobs over the serial port from the main window's menus, against the instrument
' stand-in on /dev/ttyUSB9, started for this class: Dgps is the file it sends, Out holds what it receives.
Imports LorriVio

''' <summary>
''' xUnit builds one Restore before this class's first test and disposes it after the last one. The
''' device process and the DGPS file therefore last through every test, while the main window's
''' default instance carries its port and settings from one test to the next.
''' </summary>
Public Class SerialTests
    Implements IClassFixture(Of SerialTests.Restore)
    ''' <summary>
    ''' Name of the port file the device process creates; the fixture waits for it to appear and
    ''' deletes it at the end.
    ''' </summary>
    Const Port = "/dev/ttyUSB9"
    ''' <summary>
    ''' Directory passed to the process with --out; Got reads each received file from here by name.
    ''' </summary>
    Private Shared ReadOnly Out As String = IO.Path.Combine(IO.Path.GetTempPath(), "device")
    Private Shared ReadOnly Dgps As String = IO.Path.Combine(IO.Path.GetTempPath(), "dgps.bin")
    ''' <summary>
    ''' The port text the main window showed before Main first switched it, put back by
    ''' Restore.Dispose; it stays Nothing when the window already showed Port.
    ''' </summary>
    Private Shared before As String

    ' Starts the instrument for the class; after it the main window goes back to the port it had and closes, and the
    ' instrument stops, so later tests start as before.
    Public Class Restore
        Implements IDisposable
        Private ReadOnly device As Diagnostics.Process

        Public Sub New()
            ' An upper bound of 5452 gives 5453 bytes, and the fixed seed makes them the same on
            ' every run, so the DGPS test can compare byte count and sum against the file itself.
            Dim b(5452) As Byte
            Call New Random(5453).NextBytes(b)
            IO.File.WriteAllBytes(Dgps, b)
            ' The script path is resolved from the test binaries' folder, four levels up;
            ' UseShellExecute False starts python3 directly so the Process object can be killed
            ' later.
            device = Diagnostics.Process.Start(New Diagnostics.ProcessStartInfo("python3", IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../stubs/device/device.py") & " --mode quiet --dgps " & Dgps & " --out " & Out) With {.UseShellExecute = False})
            ' Waits up to 10 seconds for the process to create the port file before any test opens
            ' it.
            Until(Function() IO.File.Exists(Port), 10)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            ' The earlier selection is restored before closing, so the window's next session
            ' starts on its former port.
            If before IsNot Nothing Then MainWindowTests.Win.ComboPort.SelectedItem = before
            ' Closing may raise a question; the driver answers No to it.
            Using d As New ModalDriver(DialogResult.No)
                MainWindowTests.Win.Close()
            End Using
            ' The kill comes after the window has closed its end of the port, and WaitForExit
            ' makes sure the process is gone before the port file is removed.
            device.Kill()
            device.WaitForExit()
            IO.File.Delete(Port)
        End Sub
    End Class

    ' The main window with the instrument's port chosen in ComboPort, as a user would.
    Private Shared Function Main() As frmLorriVioW
        ' Always the single default instance, so every test shares one window and its open port.
        Dim w = LorriVio.My.MyProject.Forms.frmLorriVioW
        If Not w.Visible Then
            Using d As New ModalDriver(DialogResult.No)
                w.Show()
            End Using
        End If
        ' Ports are switched only when needed; the first switch records the earlier choice in
        ' before.
        If w.ComboPort.Text <> Port Then
            before = w.ComboPort.Text
            ' Setting SelectedItem only selects an entry already among the combo's items, so the
            ' window's drop-down handler runs first.
            MainWindowTests.Raise(w.ComboPort, "OnDropDown", EventArgs.Empty)
            w.ComboPort.SelectedItem = Port
        End If
        If w.Text1.Text <> "n,8,1" Then
            ' The click runs inside the Typed scope with n,8,1, and is skipped once Text1 already
            ' reads so.
            Using r = Typed("n,8,1")
                MainWindowTests.Raise(w.Text1, "OnClick", EventArgs.Empty)
            End Using
        End If
        ' Setting the index alone doesn't fire SelectionChangeCommitted, which WinForms raises
        ' only for a user's pick, so the event is raised by hand to run the window's handler.
        w.FlowControl.SelectedIndex = 0
        MainWindowTests.Raise(w.FlowControl, "OnSelectionChangeCommitted", EventArgs.Empty)
        ' Fails here if any step above left the port closed or on another device.
        Assert.True(w.SerialPort1.IsOpen AndAlso w.SerialPort1.PortName = Port, "the instrument's port is open")
        Return w
    End Function

    ''' <summary>
    ''' Polls done every 20 ms while pumping the message loop, so timers, serial events and modal
    ''' wizards on this thread keep running. After the deadline it calls done() once more, so
    ''' callers can assert the result; Until(Function() False, s) is a plain wait of s seconds that
    ''' still pumps messages.
    ''' </summary>
    Private Shared Function Until(ByVal done As Func(Of Boolean), Optional ByVal seconds As Double = 5) As Boolean
        Dim t = DateTime.Now.AddSeconds(seconds)
        Do Until done() OrElse DateTime.Now > t
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Return done()
    End Function

    ' What the instrument received into a file of Out.
    Private Shared Function Got(ByVal name As String) As Byte()
        Dim p = IO.Path.Combine(Out, name)
        ' A missing file reads as no bytes, which lets Assert.Empty prove that nothing was
        ' received.
        Return If(IO.File.Exists(p), IO.File.ReadAllBytes(p), New Byte() {})
    End Function

    Private Shared Function Sum(ByVal b As IEnumerable(Of Byte)) As UInteger
        ' Each byte is widened to Long before adding, and the total is masked to its low 32 bits,
        ' so the sum wraps like a 32-bit counter: bytes {255, 1} give 256, and a total of 2^32 + 5
        ' gives 5.
        Return CUInt(b.Sum(Function(x) CLng(x)) And &HFFFFFFFFL)
    End Function

    Private Shared Function Save(ByVal b As Byte(), ByVal ext As String) As String
        ' GetTempFileName creates an empty file; appending ext names a separate file beside it,
        ' and that file gets the bytes.
        Dim p = IO.Path.GetTempFileName() & ext
        IO.File.WriteAllBytes(p, b)
        Return p
    End Function

    ' An upgrade image for a serial number, dated 5 VI 2005 (newer than the instrument's 14 III 2002) unless another
    ' date is given, whose bytes 524284..524287 hold the sum of all the other bytes plus extra.
    Private Shared Function Image(ByVal size As Integer, ByVal serial As String, ByVal extra As Integer, Optional ByVal dated As String = "5 VI 2005") As Byte()
        ' The size doubles as the random seed, so two images of one size start from the same
        ' bytes; sizes below 524288 throw on the fixed indexes below.
        Dim b(size - 1) As Byte
        Dim r As New Random(size)
        r.NextBytes(b)
        ' One length byte, then the serial's ASCII text; the date is stored the same way at
        ' 516384.
        b(516080) = serial.Length
        Text.Encoding.ASCII.GetBytes(serial).CopyTo(b, 516081)
        b(516096) = 0 : b(524280) = 1 : b(524281) = &H20
        b(516384) = dated.Length
        Text.Encoding.ASCII.GetBytes(dated).CopyTo(b, 516385)
        ' The checksum field is zeroed first so that it adds nothing to Sum; the stored value then
        ' equals the sum of every other byte plus extra.
        Array.Clear(b, 524284, 4)
        Dim s = BitConverter.GetBytes(Sum(b) + CUInt(extra))
        ' BitConverter follows the host's byte order, so on a little-endian host the reversal
        ' stores the sum most significant byte first: &H0123ABCD lands as 01 23 AB CD. An extra of
        ' 1 makes the stored value one more than the real sum.
        Array.Reverse(s)
        s.CopyTo(b, 524284)
        Return b
    End Function

    ' Steps the wizard a menu item opens: clicks its start button once, then Next whenever it is ready; at the
    ' end (Exit, Start Again) keeps Text1 and leaves. Message boxes and file dialogs go to Modal.
    Private Class Wizard
        Implements IDisposable
        ''' <summary>
        ''' Text1's contents on the wizard's last page; stays Nothing until the wizard reaches Exit
        ''' or Start Again.
        ''' </summary>
        Public Text As String
        Public ReadOnly Modal As ModalDriver
        Private ReadOnly start As String
        ''' <summary>
        ''' started switches the target from the start button to Command1 after the first click.
        ''' busy blocks re-entry when a click runs its own message loop and the timer fires inside
        ''' it.
        ''' </summary>
        Private started, busy As Boolean
        ''' <summary>
        ''' A WinForms timer fires on this thread only while a message loop runs, such as the modal
        ''' loop of the wizard that the menu click opened.
        ''' </summary>
        Private WithEvents tick As New Timer With {.Interval = 100}

        Sub New(ByVal start As String, ByVal answer As DialogResult, ByVal ParamArray files As String())
            Me.start = start
            Modal = New ModalDriver(answer, files)
            tick.Start()
        End Sub

        Private Sub Tick_Tick(ByVal s As Object, ByVal e As EventArgs) Handles tick.Tick
            ' The last visible modal form is taken as the wizard's current page; message boxes are
            ' left to Modal.
            Dim f = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(x) x.Visible AndAlso x.Modal)
            ' Forms without Command1 are not wizard pages and are ignored.
            If busy OrElse f Is Nothing OrElse f.Controls.Find("Command1", True).Length = 0 Then Return
            Dim b = CType(f.Controls.Find(If(started, "Command1", start), True)(0), Button)
            busy = True
            Try
                If Not started Then
                    started = True
                    b.PerformClick()
                ElseIf b.Text = "&Exit" OrElse b.Text = "&Start Again" Then
                    Text = f.Controls.Find("Text1", True)(0).Text
                    If b.Text = "&Exit" Then b.PerformClick() Else f.Close()
                ElseIf b.Text = "&Next" AndAlso b.Enabled Then
                    b.PerformClick()
                End If
            Finally
                busy = False
            End Try
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            ' The timer stops first, so no tick clicks into a form while the driver is being
            ' released.
            tick.Dispose()
            Modal.Dispose()
        End Sub
    End Class

    <Fact>
    Public Sub DgpsFileIsReceivedWithItsByteCountAndSum()
        Dim w = Main()
        Dim sent = IO.File.ReadAllBytes(Dgps)
        Dim path = IO.Path.GetTempFileName() & ".bin"
        ' The wizard answers Yes and gives path to the file dialog for the received data. z.Text
        ' is read only after the menu click has returned.
        Using z As New Wizard("Command1", DialogResult.Yes, path)
            w.mnuRcvDGPS.PerformClick()
            ' Bytes Received is 5453 for the file Restore wrote, and the checksum is its Sum as
            ' eight hex digits.
            Assert.StartsWith("Bytes Received    " & sent.Length & vbCrLf & "Checksum            " & Sum(sent).ToString("X8") & vbCrLf & vbCrLf & "Transfer complete.", z.Text)
        End Using
        ' The saved file must match the sent bytes one for one.
        Assert.Equal(sent, IO.File.ReadAllBytes(path))
        Assert.True(w.SerialPort1.IsOpen)
        ' The instrument ends a DGPS transfer after a second of silence.
        Until(Function() False, 1.5)
    End Sub

    <Fact>
    Public Sub BaseScheduleRefusesABadMonthAndAStopBeforeItsStart()
        Dim w = Main()
        ' gSEPARATOR is shared across Functions1, so each test that reads a schedule sets it
        ' itself.
        Functions1.gSEPARATOR = " "c
        ' The second line has month 13, which must be refused with its line number named.
        Using z As New Wizard("CommOPEN", DialogResult.No, FileToolsTests.LogFile("2412010800 2412010830", "2413011200 2412011300"))
            w.mnuProgBasePC2C.PerformClick()
            Assert.Contains(z.Modal.Shown, Function(s) s.StartsWith("Invalid entry for the MONTH in line 2"))
            Assert.StartsWith("Error: Ilegal file format." & vbCrLf & "Line 2 :", z.Text)
        End Using
        ' A stop at 1200 before a start at 1300 on the same day; answering No to the warning
        ' rejects the program.
        Using z As New Wizard("CommOPEN", DialogResult.No, FileToolsTests.LogFile("2412021300 2412021200"))
            w.mnuProgBasePC2C.PerformClick()
            Assert.Contains(z.Modal.Shown, Function(s) s.StartsWith("STOP TIME is set to be BEFORE the START TIME"))
            Assert.StartsWith("Error : Program rejected by user.", z.Text)
        End Using
    End Sub

    <Fact>
    Public Sub FirmwareIsUpgradedAndACorruptOrShortImageRefused()
        Dim w = Main()
        ' 524288 bytes with a correct stored sum; the wizard shows the computed and the stored
        ' totals side by side, so both equal s.
        Dim fw = Image(524288, "4061234", 0)
        Dim s = Sum(fw).ToString("X8")
        Using z As New Wizard("Command1", DialogResult.Yes, Save(fw, ".bin"))
            w.mnuSoftwareUpgrade.PerformClick()
            Assert.StartsWith("Total Checksum: " & s & " = " & s & vbCrLf & vbCrLf & "Data transfer completed.", z.Text)
        End Using
        Assert.Equal(fw, Got("firmware.bin"))
        ' Removed so the checks below show that neither refused image reached the device.
        IO.File.Delete(IO.Path.Combine(Out, "firmware.bin"))
        ' extra = 1 stores a sum one above the real one.
        Using z As New Wizard("Command1", DialogResult.OK, Save(Image(524288, "4061234", 1), ".bin"))
            w.mnuSoftwareUpgrade.PerformClick()
            Assert.Contains(z.Modal.Shown, Function(m) m.StartsWith("Corrupted source file."))
        End Using
        ' One byte short of 524288.
        Using z As New Wizard("Command1", DialogResult.OK, Save(fw.Take(524287).ToArray(), ".bin"))
            w.mnuSoftwareUpgrade.PerformClick()
            Assert.StartsWith("Invalid file.", z.Text)
        End Using
        Assert.Empty(Got("firmware.bin"))
        Assert.True(w.SerialPort1.IsOpen)
    End Sub

    <Fact>
    Public Sub UtmTableIsUpgradedOnlyForTheInstrumentsSerialNumberAndNoOlderDateUnasked()
        Dim w = Main()
        ' 781288 bytes for serial 4061234, dated 5 VI 2005, later than the device's own date.
        Dim table = Image(781288, "4061234", 0)
        Using z As New Wizard("Command1", DialogResult.Yes, Save(table, ".src"))
            w.UTMTableUpgradeToolStripMenuItem.PerformClick()
            Assert.Contains("UTM table is programmed.", z.Text)
        End Using
        Assert.Equal(table, Got("utm.src"))
        IO.File.Delete(IO.Path.Combine(Out, "utm.src"))
        ' Dated 1 I 2001, before the device's 14 III 2002; answering No to the warning ends the
        ' upgrade.
        Using z As New Wizard("Command1", DialogResult.No, Save(Image(781288, "4061234", 0, "1 I 2001"), ".src"))
            w.UTMTableUpgradeToolStripMenuItem.PerformClick()
            Assert.Contains(z.Modal.Shown, Function(m) m.StartsWith("You are trying to upload an older software version."))
            Assert.StartsWith("Upgrade terminated.", z.Text)
        End Using
        ' A correct image for serial 4069999, which is not the device's serial.
        Using z As New Wizard("Command1", DialogResult.Yes, Save(Image(781288, "4069999", 0), ".src"))
            w.UTMTableUpgradeToolStripMenuItem.PerformClick()
            Assert.Contains("Serial number miss-match", z.Text)
        End Using
        Using z As New Wizard("Command1", DialogResult.OK, Save(Image(781288, "4061234", 1), ".src"))
            w.UTMTableUpgradeToolStripMenuItem.PerformClick()
            Assert.Contains(z.Modal.Shown, Function(m) m.StartsWith("Corrupted source file."))
        End Using
        ' None of the three refused tables may have reached the device.
        Assert.Empty(Got("utm.src"))
        Assert.True(w.SerialPort1.IsOpen)
    End Sub

    <Fact>
    Public Sub WaypointsGoToTheConsoleAndTheirSumIsConfirmed()
        Dim w = Main()
        Functions1.gSEPARATOR = " "c
        Using z As New Wizard("CommOPEN", DialogResult.Yes, FileToolsTests.LogFile("500000.00 5000000.00", "500010.50 5000003.25"))
            w.mnuWpntPC2Console.PerformClick()
            Dim b = Got("waypoints.bin")
            ' Only the first 16 bytes are compared; the file is padded out to 8000 bytes, and the
            ' wizard reports the Sum of all of them in hex.
            Assert.Equal(New Byte() {2, &HFA, &HF0, &H80, &H1D, &HCD, &H65, 0, 2, &HFA, &HF4, &H9A, &H1D, &HCD, &H66, &H45}, b.Take(16))
            Assert.Equal(8000, b.Length)
            Assert.StartsWith("Checksum " & Hex(Sum(b)) & " verified.", z.Text)
        End Using
        ' The wizard leaves the port at 115200 8N1; the terminal's rate and settings come back.
        Assert.Equal({CInt(Val(w.ComboRate.Text)), 1}, {w.SerialPort1.BaudRate, w.SerialPort1.ReceivedBytesThreshold})
    End Sub

    <Fact>
    Public Sub BaseScheduleIsSentAndItsSumConfirmed()
        Dim w = Main()
        Functions1.gSEPARATOR = " "c
        Using z As New Wizard("CommOPEN", DialogResult.Yes, FileToolsTests.LogFile("2412010800 2412010830", "901011200 901011300"))
            w.mnuProgBasePC2C.PerformClick()
            ' The 20 data bytes checked below add up to 167, which is A7 in hex; the zero padding
            ' adds nothing.
            Assert.StartsWith("Checksum A7 verified.", z.Text)
        End Using
        Dim b = Got("base.bin")
        Assert.Equal(New Byte() {24, 12, 1, 8, 0, 24, 12, 1, 8, 30, 9, 1, 1, 12, 0, 9, 1, 1, 13, 0}, b.Take(20))
        ' The schedule is padded with zeros to 300 bytes.
        Assert.Equal(300, b.Length)
        Assert.All(b.Skip(20), Sub(x) Assert.Equal(0, x))
    End Sub

    <Fact>
    Public Sub SendRepeatsAStringLinesOfAFileAndAWholeFile()
        Dim w = Main()
        ' Starts from an empty capture, so sent() holds only this test's bytes.
        IO.File.Delete(IO.Path.Combine(Out, "received.bin"))
        w.SendPeriodlyToolStripMenuItem.PerformClick()
        Dim f = LorriVio.My.MyProject.Forms.frmSend
        Dim sent = Function() Text.Encoding.ASCII.GetString(Got("received.bin"))
        f.TextBoxContent.Text = "HELLO"
        f.NumericUpDownPeriodInSec.Value = 0.5D ' longer than the 0.3 s pause that ends a message at the instrument
        f.ComboBoxEndLine.Text = "0x0D"
        f.ButtonStartStop.PerformClick()
        ' HELLO plus CR is 6 bytes, so 18 bytes means at least three messages arrived.
        Assert.True(Until(Function() sent().Length >= 18))
        f.ButtonStartStop.PerformClick()
        ' Lets the last message finish before the whole capture is matched.
        Until(Function() False, 0.8)
        Assert.Matches("^(HELLO\r){3,}$", sent())
        Dim before = sent().Length
        f.TextBoxFile.Text = FileToolsTests.LogFile("line one", "line two", "line three")
        f.NumericUpDownSendLineNum.Value = 2
        f.NumericUpDown2.Value = 2
        f.NumericUpDownPeriodInSec1.Value = 0.2D
        f.ComboBoxEndLine1.Text = "0x0A"
        f.TabControlSend.SelectedTab = f.TabPageSendFileByLine
        f.ButtonSendFile.PerformClick()
        ' Each pass is "line one" (9 bytes with its LF), "line two" (9) and "line three" (11),
        ' which makes 29; two passes make 58.
        Assert.True(Until(Function() sent().Length - before >= 58))
        Assert.Equal(String.Concat(Enumerable.Repeat("line one" & vbLf & "line two" & vbLf & "line three" & vbLf, 2)), sent().Substring(before))
        ' The button goes back to Start by itself once the repeats are done.
        Assert.Equal("Start", f.ButtonSendFile.Text)
        Assert.Equal("2", f.LabelRepeatedTimes.Text)
        ' 12000 bytes cycling through the values 0 to 250.
        Dim whole = Enumerable.Range(0, 12000).Select(Function(i) CByte(i Mod 251)).ToArray()
        before = Got("received.bin").Length
        f.TextBoxWholeFileName.Text = Save(whole, ".bin")
        f.TabControlSend.SelectedTab = f.TabPageSendFileWhole
        f.ButtonStartWhole.PerformClick()
        Assert.True(Until(Function() Got("received.bin").Length - before >= whole.Length))
        Assert.Equal(whole, Got("received.bin").Skip(before))
        ' A file that can't be opened is reported, and neither file mode starts.
        Assert.True(Until(Function() f.ButtonStartWhole.Text = "Start"))
        ' FileShare.None keeps the form from opening the file; both attempts fall inside the lock,
        ' and each must report the failure once.
        Using lock As New IO.FileStream(f.TextBoxWholeFileName.Text, IO.FileMode.Open, IO.FileAccess.ReadWrite, IO.FileShare.None), d As New ModalDriver(DialogResult.OK)
            f.ButtonStartWhole.PerformClick()
            f.TextBoxFile.Text = f.TextBoxWholeFileName.Text
            f.TabControlSend.SelectedTab = f.TabPageSendFileByLine
            f.ButtonSendFile.PerformClick()
            ' Entries of Shown may be Nothing, so they are filtered out before StartsWith.
            Assert.Equal(2, d.Shown.Where(Function(m) m IsNot Nothing AndAlso m.StartsWith("Cannot read file from disk.")).Count())
        End Using
        Assert.Equal({"Start", "Start"}, {f.ButtonStartWhole.Text, f.ButtonSendFile.Text})
        ' Hex tokens may stand apart by more than one space.
        before = Got("received.bin").Length
        ' The tokens 0x41 and 0x42 go out as those bytes, followed by the 0x0D end-of-line chosen
        ' earlier.
        f.TextBoxContent.Text = "0x41  0x42 "
        f.TabControlSend.SelectedTab = f.TabPageSendString
        f.ButtonStartStop.PerformClick()
        Assert.True(Until(Function() Got("received.bin").Length - before >= 3))
        f.ButtonStartStop.PerformClick()
        Assert.Equal(New Byte() {&H41, &H42, 13}, Got("received.bin").Skip(before).Take(3))
        f.TabControlSend.SelectedTab = f.TabPageSendFileWhole
        ' Closes the send form through its Exit button on the whole-file page.
        f.ButtonExitWhole.PerformClick()
    End Sub

    <Fact>
    Public Sub TypedKeysGoToTheInstrumentAndItsReplyReachesTheTextBox()
        Dim w = Main()
        IO.File.Delete(IO.Path.Combine(Out, "received.bin"))
        w.RichTextBox1.Clear()
        ' Each key goes through the text box's own key handler, as if it were typed.
        For Each c In "ok" & vbCr
            MainWindowTests.Raise(w.RichTextBox1, "OnKeyPress", New KeyPressEventArgs(c))
        Next
        Assert.True(Until(Function() Got("received.bin").Length >= 4))
        ' The CR key reaches the device as CR LF, hence four bytes.
        Assert.Equal("ok" & vbCrLf, Text.Encoding.ASCII.GetString(Got("received.bin")))
        MainWindowTests.Raise(w.RichTextBox1, "OnKeyPress", New KeyPressEventArgs("V"c))
        ' The device's identification reply must show up in the text box; the assertion message
        ' shows what arrived instead.
        Assert.True(Until(Function() w.RichTextBox1.Text.Contains("GSM-19 4061234 14 III 2002")), w.RichTextBox1.Text)
    End Sub

    <Fact>
    Public Sub BinaryCaptureKeepsTheBytesAndShowsTheirChecksums()
        Dim w = Main()
        Dim path = IO.Path.GetTempFileName() & ".bin"
        Dim reply = Text.Encoding.ASCII.GetBytes("GSM-19 4061234 14 III 2002" & vbCrLf)
        Using d As New ModalDriver(DialogResult.No)
            ' Starts a new session, answering No to any question it asks.
            w.mnuNew.PerformClick()
        End Using
        Using d As New ModalDriver(DialogResult.Yes, path)
            ' Binary capture into path, confirmed with Yes.
            w.mnuCapHEX.PerformClick()
        End Using
        Assert.Equal("Capture mode: Binary", w.ToolStripStatusLabelCaptureMode.Text)
        MainWindowTests.Raise(w.RichTextBox1, "OnKeyPress", New KeyPressEventArgs("V"c))
        ' Waits until the device's full reply is in the capture file.
        Assert.True(Until(Function() New IO.FileInfo(path).Length >= reply.Length))
        Using d As New ModalDriver(DialogResult.No)
            ' Switching to text capture ends binary capture and prints its checksums.
            w.mnuCapTXT.PerformClick()
        End Using
        Assert.Equal(reply, IO.File.ReadAllBytes(path))
        ' A 16-bit sum of big-endian byte pairs: the 28-byte reply gives 14 words, the first of
        ' which, "GS", is 71*256+83. An odd length would leave its last byte out of this sum.
        Dim words = Enumerable.Range(0, reply.Length \ 2).Sum(Function(i) reply(2 * i) * 256L + reply(2 * i + 1))
        ' CRs are removed so the end of the box compares against LF line breaks only.
        Assert.EndsWith(" 8 bit checksum = " & Hex(Sum(reply)) & "H" & vbLf & "16 bit checksum = " & Hex(words) & "H" & vbLf, w.RichTextBox1.Text.Replace(vbCr, ""))
        Assert.Equal("Capture mode: OFF", w.ToolStripStatusLabelCaptureMode.Text)
    End Sub

End Class
