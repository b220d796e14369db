' Runs the main window's startup, layout, shutdown and a few menu commands around one serial port.
' On load it reads tooltip, window geometry and port settings from the saved settings, replaces
' out-of-range values with 115200 baud, 8 data bits and one stop bit, shows the result as a short
' format string, scans for ports and clears the receive accumulators. Resize enforces a minimum
' size and lays out the text box and frame. Closing stores geometry and lets WayOut cancel the
' exit. The capture and diurnal items need or reconfigure the port and then restore normal
' operation.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.IO
Imports System.IO.Ports
Imports Microsoft.VisualBasic.Compatibility.VB6


Partial Public Class frmLorriVioW
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
	Public WithEvents SerialPort1 As MonoPorts.SerialPort
#End Region

    ''' <summary>
    ''' Writes are serialised on LockMarkInsert so concurrent setters cannot interleave, but reads
    ''' return the backing field without taking the lock.
    ''' </summary>
    Public Property strMarkInsert() As String
        Get
            Return strMarkInsertRealTime
        End Get
        Set(ByVal value As String)
            SyncLock LockMarkInsert
                strMarkInsertRealTime = value
            End SyncLock
        End Set
    End Property
	
    Private Sub ComboPort_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ComboPort.Enter
        ' Switching the timer off and back on restarts its interval from zero each time this list
        ' gains focus.
        Timer1.Enabled = False
        Timer1.Enabled = True 'Will re-setup the data format on the format form
    End Sub

    Private Sub ComboRate_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ComboRate.Enter
        Timer1.Enabled = False
        Timer1.Enabled = True 'Will re-setup the data format on the format form
    End Sub

    Private Sub frmLorriVioW_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim BCount As Short
        Dim DataBitsSetting As Integer
        Dim Parity As Char
        Dim StopB As Char
        Try
            ' True makes any control access from a thread other than the creating one throw, so
            ' serial-thread code must marshal to the UI thread.
            System.Windows.Forms.Control.CheckForIllegalCrossThreadCalls = True

            SetCultureToInvariant()

            RegProductName = Me.ProductName

            Try
                ' Any non-zero stored value turns tooltips on; a non-numeric value makes CInt
                ' throw and the Catch leaves the menu unchecked.
                If CInt(GetSetting(Me.ProductName, "Update5", "TipHelp", "0")) <> 0 Then
                    mnuMouseTipHelp.Checked = True
                    EnableMouseTipHelp(mnuMouseTipHelp.Checked, "Main", True)
                Else
                    mnuMouseTipHelp.Checked = False
                    EnableMouseTipHelp(mnuMouseTipHelp.Checked, "Main", True)
                End If

            Catch ex As Exception
                mnuMouseTipHelp.Checked = False
            End Try

            Try
                'Open the last used defaults
                DefaultDir = GetSetting(Me.ProductName, "Defaults", "LastDirectory", "")
                ' Val stops at the first non-numeric character and returns 0 rather than throwing,
                ' so a damaged entry gives a zero size instead of an exception.
                Me.Width = Val(GetSetting(Me.ProductName, "Defaults", "Width", ""))
                Me.Height = Val(GetSetting(Me.ProductName, "Defaults", "Height", ""))
                Me.Left = Val(GetSetting(Me.ProductName, "Defaults", "Left", ""))
                Me.Top = Val(GetSetting(Me.ProductName, "Defaults", "Top", ""))
                ' Negative saved positions are clamped so the window never starts above or left of
                ' the screen origin.
                If Me.Left < 0 Then Me.Left = 0
                If Me.Top < 0 Then Me.Top = 0
                gblAUTOSCALE = True
                gvPLOTPEN = 1
            Catch ex As Exception
            End Try

            Try
                'Default buffer threshold is 1 byte

                Try
                    SerialPort1.ReceivedBytesThreshold = 1

                    ' Zero or negative stored rates, e.g. "abc" which Val reads as 0, fall back to
                    ' 115200; a positive rate the port rejects throws into the empty Catch and the
                    ' previous rate stays.
                    If CInt(Val(GetSetting(Me.ProductName, "Defaults", "BaudRate", "115200"))) <= 0 Then
                        SerialPort1.BaudRate = 115200
                    Else
                        SerialPort1.BaudRate = CInt(Val(GetSetting(Me.ProductName, "Defaults", "BaudRate", "115200")))
                    End If

                Catch ex As Exception
                End Try
                Try
                    ' Parity is stored as the enum's integer, so 0 is None, 1 Odd and 2 Even.
                    SerialPort1.Parity = CInt(Val(GetSetting(Me.ProductName, "Defaults", "Parity", "0")))
                Catch ex As Exception
                End Try
                ' Only None, Odd and Even get a letter; any other parity leaves the Char at its
                ' default value in the format text.
                Select Case SerialPort1.Parity
                    Case System.IO.Ports.Parity.None
                        Parity = "n"
                    Case System.IO.Ports.Parity.Odd
                        Parity = "o"
                    Case System.IO.Ports.Parity.Even
                        Parity = "e"
                End Select
                Try
                    ' Values 5 to 8 are kept and anything else becomes 8, e.g. 7 stays 7 and 9
                    ' becomes 8.
                    DataBitsSetting = CInt(Val(GetSetting(Me.ProductName, "defaults", "DataBits", "8")))
                    If DataBitsSetting < 5 Or DataBitsSetting > 8 Then
                        'Set the default value to a value supported by the current hardware
                        SerialPort1.DataBits = 8
                    Else
                        SerialPort1.DataBits = CInt(Val(GetSetting(Me.ProductName, "defaults", "DataBits", "8")))
                    End If
                Catch ex As Exception
                End Try
                Try
                    ' Stop bits are stored as text; "1.5" maps to OnePointFive and any
                    ' unrecognised string to One.
                    Select Case GetSetting(Me.ProductName, "defaults", "StopBits", "1")
                        Case "0"
                            SerialPort1.StopBits = StopBits.None
                        Case "1"
                            SerialPort1.StopBits = StopBits.One
                        Case "2"
                            SerialPort1.StopBits = StopBits.Two
                        Case "1.5"
                            SerialPort1.StopBits = StopBits.OnePointFive
                        Case Else
                            SerialPort1.StopBits = StopBits.One
                    End Select
                Catch ex As Exception
                End Try

                ' StopB is a single Char, so 1.5 stop bits cannot be shown in full and appears as
                ' "1".
                Select Case SerialPort1.StopBits
                    Case System.IO.Ports.StopBits.One
                        StopB = "1"
                    Case System.IO.Ports.StopBits.None
                        StopB = "0"
                    Case System.IO.Ports.StopBits.OnePointFive
                        StopB = "1"
                    Case System.IO.Ports.StopBits.Two
                        StopB = "2"
                End Select

                ' Closing first means the newline, timeout and buffer sizes below are applied to a
                ' closed port.
                CloseSerialPort()
                Try
                    'Set the SerialPort Newline property to carriage return line feed
                    'This is the standard for textual communications on the internet
                    SerialPort1.NewLine = vbCrLf
                    ' Synchronous reads give up after 200 ms when no data arrives.
                    SerialPort1.ReadTimeout = 200
                    SerialPort1.ReadBufferSize = 40960
                    SerialPort1.WriteBufferSize = 512
                Catch ex As Exception
                End Try

                ' E.g. no parity, 8 data bits and one stop bit gives "n,8,1".
                Text1.Text = CStr(Parity) & "," & SerialPort1.DataBits.ToString & "," & CStr(StopB)

                Try
                    ' Indexes 0, 1 and 2 map to None, XOnXOff and RequestToSend; an index outside
                    ' the list throws and the Catch leaves the handshake as it was.
                    FlowControl.SelectedIndex = CInt(Val(GetSetting(Me.ProductName, "Defaults", "FlowCtl", "0")))
                    Select Case FlowControl.SelectedIndex
                        Case 0
                            SerialPort1.Handshake = System.IO.Ports.Handshake.None
                        Case 1
                            SerialPort1.Handshake = System.IO.Ports.Handshake.XOnXOff
                        Case 2
                            SerialPort1.Handshake = System.IO.Ports.Handshake.RequestToSend
                    End Select
                Catch ex As Exception
                End Try

            Catch ex As Exception
                'Set the default value to a value supported by the current hardware
                SerialPort1.BaudRate = 115200
                ' Reached only when a step outside the inner Try blocks fails, such as
                ' CloseSerialPort or the Select statements.
                SerialPort1.DataBits = 8
                SerialPort1.StopBits = System.IO.Ports.StopBits.One
                SerialPort1.Parity = System.IO.Ports.Parity.None
            End Try

            ' Selects the first rate entry whose text equals the port's baud rate; with no match
            ' the selection is left unchanged.
            For BCount = 0 To ComboRate.Items.Count - 1
                'UPGRADE_WARNING: Couldn't resolve default property of object ComboRate.List(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                If GetItemString(ComboRate, BCount) = CStr(SerialPort1.BaudRate) Then
                    ComboRate.SelectedIndex = BCount
                    Exit For
                End If
            Next BCount
            ComboPort.Text = ""
            PortSearch()
            CommonDialog1Open.InitialDirectory = DefaultDir
            CommonDialog1Save.InitialDirectory = DefaultDir
            CommonDialog1Open.Filter = "All Files  (*.*)|*.*"
            CommonDialog1Save.Filter = "All Files  (*.*)|*.*"

            TextON = True

            filenam = "Untitled"
            Text = Version & filenam

            UpdateStatusReceived()

            RichTextBox1.ReadOnly = True
            RichTextBox1.Cursor = System.Windows.Forms.Cursors.Arrow
            Me.Show()

            Me.BringToFront()
            Activate()

            ' Converts the megabyte setting to bytes, e.g. 2 gives 2 × 1048576 = 2097152.
            gTextBoxMaxBuffer = Math.Floor(Product_Default_TextMaxBuff * (1024.0# * 1024.0#))

            ' The bar's span, e.g. 0 to 100 gives 100.
            iProgressBarLen = ToolStripProgressBarBuffer.Maximum - ToolStripProgressBarBuffer.Minimum

            RichTextBox1.Focus()

            ' Received data starts from empty accumulators and zeroed counters.
            Data = ""
            gStringbuilder.Length = 0
            gHealthyCount = 0
            gAccumulateStat = False
            gAccumulateCount = 0

            gMaxHealthyCount = Product_Default_BulkThreshold

        Catch ex As Exception
            ' Err reflects the caught exception; the trailing spaces widen the message box.
            MsgBox("Error #" & Err.Number & vbCrLf & Err.Description & "                             ")
        End Try
    End Sub
    Private Sub frmLorriVioW_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Resize

        ' Layout is skipped while the designer is still building the form.
        If IsInitializing Then Exit Sub
        If Me.WindowState <> System.Windows.Forms.FormWindowState.Minimized Then
            ' Minimum is 10020 by 2500 twips, at 15 twips per pixel about 668 by 167 pixels.
            If PixelsToTwipsX(Me.Width) < 10020 Then Me.Width = TwipsToPixelsX(10020)
            If PixelsToTwipsY(Me.Height) < 2500 Then Me.Height = TwipsToPixelsY(2500)

            RichTextBox1.Width = Me.ClientRectangle.Width
            ' Leaves 650 twips plus 40 pixels below the text box, e.g. a 600-pixel client area
            ' (9000 twips) gives 8350 twips, about 557 pixels, minus 40 = 517.
            RichTextBox1.Height = CInt(TwipsToPixelsY(PixelsToTwipsY(Me.ClientRectangle.Height) - 650) - 40)
            ' Places the frame three quarters of the way across the free width, e.g. client 800,
            ' frame 200 gives left (800 − 200) × 3/4 = 450 pixels.
            Frame1.Left = TwipsToPixelsX((PixelsToTwipsX(Me.ClientRectangle.Width) - PixelsToTwipsX(Frame1.Width)) * 3 / 4)
        End If
    End Sub
    Private Sub frmLorriVioW_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            SaveSetting(Me.ProductName, "Defaults", "Top", CStr(Me.Top))
            SaveSetting(Me.ProductName, "Defaults", "Left", CStr(Me.Left))
            SaveSetting(Me.ProductName, "Defaults", "Width", CStr(Me.Width))
            SaveSetting(Me.ProductName, "Defaults", "Height", CStr(Me.Height))
            ' Reverses the load-time conversion, e.g. 2097152 bytes back to 2 megabytes.
            Product_Default_TextMaxBuff = gTextBoxMaxBuffer / (1024.0# * 1024.0#)

            ' Geometry is already saved at this point, so even a cancelled close records the
            ' window's position and size.
            If WayOut() Then ' if -1 .. do not allow user to exit.. waiting for user decision on operation currently being done
                e.Cancel = True
                Exit Sub
            Else
                e.Cancel = False
            End If

        Catch ex As Exception
        End Try
        

    End Sub
    Public Sub mnuAbout_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuAbout.Click
        frmAbout.ShowDialog()
    End Sub

    Public Sub mnuCapHEX_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCapHEX.Click

        If SerialPort1.IsOpen = False Then

            MsgBox("Please open a serial port first.")
            Exit Sub

        End If

        ' CapMode 2 marks a hex capture; the text menu item reads it to pick the capture routine
        ' while a capture is running.
        CapMode = 2

        BINCapture("HEX")

    End Sub
    Public Sub mnuCapTXT_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCapTXT.Click

        If SerialPort1.IsOpen = False Then

            MsgBox("Please open a serial port first.")
            Exit Sub

        End If

        ' With no capture running a text capture starts; otherwise the routine for the current
        ' mode is called, so a hex capture still goes to BINCapture.
        If Capture_Renamed = 0 Then
            CapMode = 0

            SUBCapture("TXT")

        Else
            If CapMode = 0 Then
                SUBCapture("TXT")
            Else
                BINCapture("HEX")
            End If
        End If
    End Sub

    Public Sub mnuDiurnal_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDiurnal.Click

        ' The timer is stopped and the port closed before the modal dialog opens, so neither acts
        ' on the main form while the dialog runs.
        Timer1.Enabled = False
        CloseSerialPort()
        BYPASS = ""
        ActiveTool = True
        frmDiurnal.ShowDialog()
        ' The dialog signals a file to load by leaving BYPASS non-empty, which is handled through
        ' the normal Open command.
        If BYPASS <> "" Then  'download data from data file
            mnuOpen_Click(mnuOpen, New System.EventArgs())
        End If
        'restart normal mode of operation. 
        If ComboPort.Text = "" Then
            PortSearch() 'should now close the port
        Else
            ' With a port still named, its selection handler is run again to bring normal
            ' operation back on that port.
            ComboPort_SelectedIndexChanged(ComboPort, New System.EventArgs())
        End If

        ' Re-applies the tooltip choice to this form after the dialog, passing False where the
        ' load passes True.
        EnableMouseTipHelp(CBool(mnuMouseTipHelp.Checked), "Main", False)
        BYPASS = ""
        ' ActiveTool is cleared only after the port and tooltips are restored.
        ActiveTool = False

    End Sub

    Public Sub mnuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExit.Click

        ' Close raises FormClosing, so leaving from the menu also saves geometry and goes through
        ' the WayOut check.
        Close()

    End Sub

End Class
