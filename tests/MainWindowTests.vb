' The main window, driven through its own menus and handlers. Received data enters through
' HandleHighSpeedTransfer (Mono's SerialPort cannot open a pty, so no live data); capture needs an open port.
Imports System.Reflection
Imports LorriVio

''' <summary>
''' A single window, the program's default frmLorriVioW, serves every test in turn, so its settings,
''' buffer size, lock and display modes carry from one test to the next. xUnit builds one Closer for
''' the class and disposes it after the last test, which closes that window.
''' </summary>
Public Class MainWindowTests
    Implements IClassFixture(Of MainWindowTests.Closer)

    Public Class Closer
        Implements IDisposable
        ''' <summary>
        ''' Closing the window can raise a save question, and the driver answers it No so that
        ''' Dispose does not wait on a box.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
            Using d As New ModalDriver(DialogResult.No)
                Win.Close()
            End Using
        End Sub
    End Class

    Friend Shared ReadOnly Property Win As frmLorriVioW
        Get
            ' My.Forms hands out a new instance once the previous one is disposed, so after
            ' mnuExit the next read of Win gives a fresh window that loads its settings again.
            Return LorriVio.My.MyProject.Forms.frmLorriVioW
        End Get
    End Property

    ' The main window as the program starts it, its boxes answered (no ports: OK; save prompts: No).
    Private Shared Function Main() As frmLorriVioW
        Dim w = Win
        ' Show runs the form's load, and the driver answers the boxes that come up during it; a
        ' window that is already visible is reused as it stands.
        If Not w.Visible Then
            Using d As New ModalDriver(DialogResult.No)
                w.Show()
            End Using
        End If
        Return w
    End Function

    Friend Shared Function Raise(ByVal o As Object, ByVal name As String, ByVal ParamArray args As Object()) As Object
        ' Calls a non-public instance method, usually a control's protected On… raiser, so the
        ' handlers run as they would for a user. An unknown name makes GetMethod return Nothing,
        ' and the call then throws NullReferenceException.
        Return o.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(o, args)
    End Function

    Private Shared Property Field(ByVal name As String) As Object
        Get
            ' Reads a private field of whatever window Win currently gives, not of a window the
            ' caller holds.
            Return GetType(frmLorriVioW).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Win)
        End Get
        Set(ByVal value As Object)
            GetType(frmLorriVioW).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(Win, value)
        End Set
    End Property

    ' Data as HandleSerialData hands it on after reading the port.
    Private Shared Sub Receive(ByVal s As String)
        Raise(Win, "HandleHighSpeedTransfer", s, False)
    End Sub

    ' Closes the modal forms ModalDriver does not know, keeping their type names.
    Private Shared Function Closing(ByVal seen As List(Of String)) As Answer(Of Form)
        Return New Answer(Of Form)(Sub(f)
                                       ' The type name is recorded before closing, so a test can
                                       ' check which forms, and only those, came up.
                                       seen.Add(f.GetType().Name)
                                       f.Close()
                                   End Sub)
    End Function

    Private Shared Function Lines(ByVal n As Integer) As String
        ' Each line is "120000.0,48250.31" with the first number counting up, 17 characters long,
        ' and the lines are joined by LF with none after the last. Lines(3) is therefore 3 × 18 −
        ' 1 = 53 characters.
        Return String.Join(vbLf, Enumerable.Range(0, n).Select(Function(i) (120000 + i).ToString() & ".0,48250.31"))
    End Function

    <Fact>
    Public Sub StartsUntitledOnTheSavedPortWithItsSettings()
        ' Once with no rate saved, as at the first start: 115200.
        If Win.Visible Then
            Using d As New ModalDriver(DialogResult.No)
                Win.Close()
            End Using
        End If
        ' GetSetting gives "" for a missing key, and this guard keeps DeleteSetting, which fails
        ' on a missing key, from being called.
        If GetSetting(Win.ProductName, "Defaults", "BaudRate") <> "" Then DeleteSetting(Win.ProductName, "Defaults", "BaudRate")
        Dim w = Main()
        Assert.Equal(115200, w.SerialPort1.BaudRate)
        Assert.Equal(frmLorriVioW.Version & "Untitled", w.Text)
        Assert.True(w.SerialPort1.IsOpen, "a port that opens is chosen at start")
        Assert.Equal(w.SerialPort1.PortName, w.ComboPort.Text)
        Assert.Equal(CStr(w.SerialPort1.BaudRate), w.ComboRate.Text)
    End Sub

    <Fact>
    Public Sub PortRateFlowAndSettingsAreKeptForTheNextRun()
        Dim w = Main()
        ' Picks whichever of 9600 and 19200 differs from the current rate, so the change shows
        ' even if an earlier run saved one of them.
        Dim rate = If(w.ComboRate.Text = "9600", "19200", "9600")
        ' The next flow index, cycling 0→1→2→0; index i corresponds to handshakes(i) below.
        Dim flow = (w.FlowControl.SelectedIndex + 1) Mod 3
        w.ComboPort.SelectedItem = w.SerialPort1.PortName
        w.ComboRate.SelectedItem = rate
        w.FlowControl.SelectedIndex = flow
        ' Setting SelectedIndex from code does not raise SelectionChangeCommitted, so the event is
        ' raised here to run the handler.
        Raise(w.FlowControl, "OnSelectionChangeCommitted", EventArgs.Empty)
        Dim handshakes = {IO.Ports.Handshake.None, IO.Ports.Handshake.XOnXOff, IO.Ports.Handshake.RequestToSend}
        Assert.Equal(handshakes(flow), w.SerialPort1.Handshake)
        ' Clicking Text1 opens an input box, and Typed fills it with "e,7,2": parity, data bits
        ' and stop bits, as the asserts show.
        Using r = Typed("e,7,2")
            Raise(w.Text1, "OnClick", EventArgs.Empty)
        End Using
        Assert.Equal("e,7,2", w.Text1.Text)
        Assert.Equal(IO.Ports.Parity.Even, w.SerialPort1.Parity)
        Assert.Equal(7, w.SerialPort1.DataBits)
        Assert.Equal(IO.Ports.StopBits.Two, w.SerialPort1.StopBits)
        Using d As New ModalDriver(DialogResult.No)
            ' Exit closes and disposes the window (asserted next), and that is where the settings
            ' get kept.
            w.mnuExit.PerformClick()
        End Using
        Assert.True(w.IsDisposed)
        w = Main()
        Assert.Equal(CInt(rate), w.SerialPort1.BaudRate)
        Assert.Equal(rate, w.ComboRate.Text)
        Assert.Equal(handshakes(flow), w.SerialPort1.Handshake)
        Assert.Equal("e,7,2", w.Text1.Text)
        ' These are stored values the load cannot use; after the reload, the line shows the
        ' default "n,8,1" instead.
        SaveSetting(w.ProductName, "Defaults", "DataBits", "9")
        SaveSetting(w.ProductName, "Defaults", "StopBits", "x")
        SaveSetting(w.ProductName, "Defaults", "Parity", "0")
        Using d As New ModalDriver(DialogResult.No)
            Raise(w, "OnLoad", EventArgs.Empty)
        End Using
        Assert.Equal("n,8,1", w.Text1.Text)
    End Sub

    <Fact>
    Public Sub ReceivedDataShowsAsTextOrHexAndTextDisplayCanBeOff()
        Dim w = Main()
        w.RichTextBox1.Clear()
        Field("gTextBoxLen") = 0
        Receive("120000.0,48250.31" & vbCrLf)
        ' CRs are dropped before comparing, so the check holds whether the box keeps CRLF or LF.
        Assert.Equal("120000.0,48250.31" & vbLf, w.RichTextBox1.Text.Replace(vbCr, ""))
        w.HexModeToolStripMenuItem.PerformClick()
        ' In hex mode each byte shows as two hex digits and a space. "é" arrives as its two UTF-8
        ' bytes, giving 41 42 0D C3 A9.
        Receive("AB" & vbCr & "é")
        w.HexModeToolStripMenuItem.PerformClick()
        Assert.EndsWith("41 42 0D C3 A9 ", w.RichTextBox1.Text)
        ' With the text window off, received data does not reach the box; the second click turns
        ' it back on for later tests.
        w.mnuText.PerformClick()
        Assert.Equal("Text window: Not Active", w.ToolStripStatusLabelTextWindow.Text)
        Receive("hidden")
        w.mnuText.PerformClick()
        Assert.DoesNotContain("hidden", w.RichTextBox1.Text)
    End Sub

    <Fact>
    Public Sub WordWrapToggles()
        Dim w = Main()
        ' Two clicks return wrap to on, the state the later tests expect.
        w.WordWrapToolStripMenuItem.PerformClick()
        Assert.False(w.RichTextBox1.WordWrap)
        Assert.Equal("Word Wrap: OFF", w.ToolStripStatusWordWrap.Text)
        w.WordWrapToolStripMenuItem.PerformClick()
        Assert.True(w.RichTextBox1.WordWrap)
        Assert.Equal("Word Wrap: ON", w.ToolStripStatusWordWrap.Text)
        w.RichTextBox1.Clear()
        Receive("wrapped")
        Assert.Equal("wrapped", w.RichTextBox1.Text)
    End Sub

    <Fact>
    Public Sub ReceivingBufferSizeTrimsTheOldestTextPastIt()
        Dim w = Main()
        Try
            ' The first click takes "0.002" and the second takes "500". The driver's OK closes the
            ' "too big" box, and the buffer keeps the first value.
            Using r = Typed("0.002", "500")
                w.ReceivingBufferToolStripMenuItem.PerformClick()
                Using d As New ModalDriver(DialogResult.OK)
                    w.ReceivingBufferToolStripMenuItem.PerformClick()
                    Assert.Contains(d.Shown, Function(s) s.StartsWith("Textbox buffer setting is too big"))
                End Using
            End Using
            ' 0.002 × 1024 × 1024 = 2097.152, which is kept as 2097.
            Assert.Equal(2097L, Field("gTextBoxMaxBuffer"))
            Using d As New ModalDriver(DialogResult.No)
                w.mnuNew.PerformClick()
            End Using
            ' 150 lines of 18 characters, less the final LF, make 2699 characters, past the 2097
            ' limit. The box loses its first 105 characters, and iDropData records that count.
            Dim text = Lines(150)
            Receive(text)
            Assert.Equal(CLng(text.Length - 105), w.RichTextBox1.TextLength)
            Assert.Equal(text.Substring(105), w.RichTextBox1.Text)
            Assert.Equal(105L, Field("iDropData"))
        Finally
            ' Both values are restored, even on failure, so later tests on the shared window are
            ' not trimmed: 10, and 10 × 1024 × 1024 = 10485760.
            DataFormat.Product_Default_TextMaxBuff = 10
            Field("gTextBoxMaxBuffer") = 10L * 1024 * 1024
        End Try
    End Sub

    <Fact>
    Public Sub TypingSendsEachKeyAndShowsIt()
        Dim w = Main()
        ' Raising KeyPress on the box sends the key. lblSent shows the character with its decimal
        ' and hex codes, and names 13 as CR.
        Raise(w.RichTextBox1, "OnKeyPress", New KeyPressEventArgs("A"c))
        Assert.Equal("Sent: A   65d  41h", w.lblSent.Text)
        Raise(w.RichTextBox1, "OnKeyPress", New KeyPressEventArgs(ChrW(13)))
        Assert.Equal("Sent: CR   13d  0Dh", w.lblSent.Text)
        Assert.True(w.lblSent.Visible)
    End Sub

    <Fact>
    Public Sub TextCaptureWritesWhatArrivesToTheFile()
        Dim w = Main()
        ' GetTempFileName creates the file, so capture opens on an existing file. With the boxes
        ' answered No it appends, writing the "Append with new capture" marker first, as the last
        ' assert shows.
        Dim path = IO.Path.GetTempFileName()
        Using d As New ModalDriver(DialogResult.No, path)
            w.mnuCapTXT.PerformClick()
        End Using
        Assert.Equal("&Stop capturing", w.mnuCapTXT.Text)
        Assert.Equal("Capture mode: Text", w.ToolStripStatusLabelCaptureMode.Text)
        ' No data can arrive from the port, so the line is written straight into the capture's
        ' open StreamWriter.
        CType(Field("SaveFileStream"), IO.StreamWriter).Write("120000.0,48250.31" & vbCrLf)
        ' Stopping the capture closes the writer, so the file can be read below.
        w.mnuCapTXT.PerformClick()
        Assert.Equal("&Text", w.mnuCapTXT.Text)
        Assert.Equal(vbLf & "Append with new capture" & vbLf & "120000.0,48250.31" & vbLf, IO.File.ReadAllText(path).Replace(vbCr, ""))
    End Sub

    <Fact>
    Public Sub NewSaveAndOpenRoundTheTextThroughAFile()
        Dim w = Main()
        ' No file with the ".txt" name exists yet, so Save writes a new file.
        Dim path = IO.Path.GetTempFileName() & ".txt"
        w.RichTextBox1.Text = Lines(3)
        Using d As New ModalDriver(DialogResult.No, path)
            w.mnuSave.PerformClick()
        End Using
        Assert.Equal(Lines(3), IO.File.ReadAllText(path).Replace(vbCr, ""))
        Assert.Equal(frmLorriVioW.Version & path, w.Text)
        Using d As New ModalDriver(DialogResult.No)
            ' The text is unchanged since the save, so New asks nothing.
            w.mnuNew.PerformClick()
            Assert.Empty(d.Shown)
        End Using
        w.RichTextBox1.Text = "typed"
        ' After an edit, New asks to save, and the answer No discards the text.
        Using d As New ModalDriver(DialogResult.No)
            w.mnuNew.PerformClick()
            Assert.Contains("Do you want to save your current work ?", d.Shown)
        End Using
        Assert.Equal("", w.RichTextBox1.Text)
        Assert.Equal(frmLorriVioW.Version & "Untitled", w.Text)
        Using d As New ModalDriver(DialogResult.No, path)
            ' Open takes the path from the driver's queue and loads the saved text back.
            w.mnuOpen.PerformClick()
        End Using
        Assert.Equal(Lines(3), w.RichTextBox1.Text)
    End Sub

    <Fact>
    Public Sub OpenLoadsAFileLargerThanTheBufferInPieces()
        Dim w = Main()
        ' 300 lines, from 120000.0 to 120299.0.
        Dim path = FileToolsTests.LogFile(Lines(300).Split(ChrW(10)))
        ' A 2048-character buffer forces the file to load in fragments.
        Field("gTextBoxMaxBuffer") = 2048L
        Try
            Using d As New ModalDriver(DialogResult.No)
                w.mnuNew.PerformClick()
            End Using
            ' BYPASS names the file to open. The driver has no path queued, so any file dialog
            ' would be cancelled, and the file can only come from BYPASS.
            w.BYPASS = path
            Using d As New ModalDriver(DialogResult.Yes)
                ' Yes accepts each fragment question, and the box ends up holding only the file's
                ' tail, 120242.0 to 120299.0.
                w.mnuOpen.PerformClick()
                Assert.StartsWith("File will be loaded in fragments", d.Shown(0))
                Assert.Equal(2, d.Shown.Where(Function(s) s.StartsWith("File is loaded from position")).Count())
                Assert.StartsWith("Read to the end of file", d.Shown.Last())
            End Using
            Assert.StartsWith("120242.0,48250.31", w.RichTextBox1.Text)
            Assert.EndsWith("120299.0,48250.31" & vbLf, w.RichTextBox1.Text)
            Assert.DoesNotContain("120000.0", w.RichTextBox1.Text)
        Finally
            ' Restores the 10 MB buffer for later tests.
            Field("gTextBoxMaxBuffer") = 10L * 1024 * 1024
        End Try
    End Sub

    Private Shared Function PrintedPages() As Integer
        Dim doc = Win.PrintDocument1
        ' Pages are drawn to a Bitmap's Graphics instead of a printer, and the 750×300 margin box
        ' keeps each page short, so many pages are needed.
        Using bmp As New Drawing.Bitmap(850, 1100), g = Drawing.Graphics.FromImage(bmp)
            Raise(doc, "OnBeginPrint", New Drawing.Printing.PrintEventArgs())
            Dim e As New Drawing.Printing.PrintPageEventArgs(g, New Drawing.Rectangle(50, 50, 750, 300), New Drawing.Rectangle(0, 0, 850, 1100), Nothing)
            ' Pages are counted in the function's own return variable, which starts at 0. The same
            ' args are passed again for as long as the handler sets HasMorePages, and the cap of
            ' 100 ends the loop even if the handler never clears it.
            Do
                PrintedPages += 1
                Raise(doc, "OnPrintPage", e)
            Loop While e.HasMorePages And PrintedPages < 100
        End Using
    End Function

    <Fact>
    Public Sub PrintGoesThroughEveryPageOfTheTextOrTheSelection()
        Dim w = Main()
        w.RichTextBox1.Text = Lines(300)
        ' No selection, so the whole text prints.
        w.RichTextBox1.Select(0, 0)
        Dim all = PrintedPages()
        Assert.InRange(all, 5, 99)
        ' Selects 60 lines of 18 characters starting at 120200.0, one fifth of the 300 lines, so
        ' about a fifth of the pages should print; for example, all = 15 allows 2 to 4.
        w.RichTextBox1.Select(w.RichTextBox1.Text.IndexOf("120200.0"), 18 * 60)
        Assert.InRange(PrintedPages(), Math.Max(2, all \ 5 - 1), all \ 5 + 1)
        Dim seen As New List(Of String)
        ' Closing shuts the preview form. The driver records the print dialog's title "Print" and,
        ' with no path queued, cancels it.
        Using r = Closing(seen), d As New ModalDriver(DialogResult.Cancel)
            w.PageSetupToolStripMenuItem.PerformClick()
            w.PagePreviewToolStripMenuItem.PerformClick()
            w.PrintToolStripMenuItem.PerformClick()
            Assert.Equal({"PrintPreviewDialog"}, seen)
            Assert.Contains("Print", d.Shown)
        End Using
    End Sub

    <Fact>
    Public Sub LockFindAndTheEditMenuWorkOnTheText()
        Dim w = Main()
        ' The lock may still be on from an earlier test, so it is cleared first.
        If w.mnuLocked.Checked Then w.mnuLocked.PerformClick()
        Assert.False(w.RichTextBox1.ReadOnly)
        Assert.Equal("Data edit: Not Locked", w.ToolStripStatusLabelDataEdit.Text)
        w.RichTextBox1.Text = "alpha beta gamma"
        w.mnuFindText.PerformClick()
        Dim f = LorriVio.My.MyProject.Forms.frmSearch
        ' Uppercase search text still finds "beta", so the search ignores case.
        f.txtFind.Text = "BETA"
        f.cmdNext.PerformClick()
        f.Close()
        Assert.Equal("beta", w.RichTextBox1.SelectedText)
        ' Copy and then Cut leave "beta" on the clipboard for Paste to put back.
        w.Copy.PerformClick()
        w.Cut.PerformClick()
        Assert.Equal("alpha  gamma", w.RichTextBox1.Text.TrimEnd())
        w.Paste.PerformClick()
        Assert.Equal("alpha beta gamma", w.RichTextBox1.Text.TrimEnd())
        ' Selects "alpha " together with its space.
        w.RichTextBox1.Select(0, 6)
        w.Delete.PerformClick()
        Assert.Equal("beta gamma", w.RichTextBox1.Text.TrimEnd())
        w.Undo.PerformClick()
        Assert.StartsWith("alpha", w.RichTextBox1.Text)
        ' Locking makes the box read-only and disables AutoVerbMenu.
        w.mnuLocked.PerformClick()
        Assert.True(w.RichTextBox1.ReadOnly)
        Assert.True(w.mnuLocked.Checked)
        Assert.False(w.AutoVerbMenu.Enabled)
    End Sub

    <Fact>
    Public Sub HelpAboutShowsTheVersion()
        Dim w = Main()
        Dim seen As New List(Of String)
        ' frmAbout is modal, so Closing closes it to let the click return; its label stays
        ' readable on the default instance.
        Using r = Closing(seen)
            w.mnuAbout.PerformClick()
            Assert.Equal({"frmAbout"}, seen)
        End Using
        Assert.Equal("Version V5.4", LorriVio.My.MyProject.Forms.frmAbout.lblVersion.Text)
    End Sub
End Class
