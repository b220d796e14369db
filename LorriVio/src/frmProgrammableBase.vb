' Guides the user through sending a schedule of up to 30 start/stop time pairs from a text file to
' the magnetometer, using the serial port owned by frmLorriVioW. Opening a file disables the file
' controls and runs step 0 of Command1_Click, which calls TxtFile2BinaryArray to check each line
' and pack its digits into FileBYTE. Later clicks advance NEXTstep: step 1 shows keypad
' instructions, and step 2 sends the buffer and compares the mag's four-byte reply with the byte
' sum. Any failure turns the button into Exit, and closing the form resets the step and the
' controls.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Friend Class frmProgrammableBase
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Position in the Command1_Click wizard: 0 validates the file, 1 shows keypad instructions and
    ''' 2 transmits. It is reset to 0 only when the form closes.
    ''' </summary>
    Dim NEXTstep As Short
    ''' <summary>
    ''' File number from FreeFile. It is opened for input in CommOPEN_Click, then rewound and read
    ''' by TxtFile2BinaryArray.
    ''' </summary>
    Dim FileNUM As Short
    Dim FileNAME As String
    Dim CheckSum As Object
    ''' <summary>
    ''' Packed schedule: 30 lines of 20 digits give 600 digits, and two digits per byte give exactly
    ''' 300 bytes, each from 0 to 99.
    ''' </summary>
    Dim FileBYTE(299) As Byte
    Dim SingleByte, RECVD, cksumByte As String
    Dim dummy As Object
	
    Private Sub Command1_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles Command1.Click
		
        ' Exit is set after success, after any error or after the user rejects the file, so the
        ' next click closes the file and the form.
        If Command1.Text = "&Exit" Then
            FileClose()
            Me.Close()
            Exit Sub
        End If
		
        If Command1.Text = "&Next" Then
            Dim i As Object
            Dim Sum As Object = 0
            Dim RECIVED As String = ""
            ' Step 0 runs straight from CommOPEN_Click once the file is open, not from a user
            ' click.
            If NEXTstep = 0 Then
                Text1.Text = "Validating source file. Please wait."
                System.Windows.Forms.Application.DoEvents()

                TxtFile2BinaryArray()
                ' TxtFile2BinaryArray signals failure by writing a message containing "Error" into
                ' Text1 and setting the button to Exit. The port hint therefore replaces only a
                ' successful result, and although the step still advances, the next click exits.
                If InStr(1, Text1.Text, "Error") = 0 Then Text1.Text = "The current active serial port is COM" & frmLorriVioW.SerialPort1.PortName & "." & Chr(13) & Chr(10) & "Make sure the RS232 port of the mag is connected to it." & Chr(13) & Chr(10) & "Baudrate will be set automatically."
                NEXTstep = NEXTstep + 1
            ElseIf NEXTstep = 1 Then
                Text1.Text = "From the unit's main menu press   A-survey" & Chr(13) & Chr(10)
                Text1.Text = Text1.Text & "Press   C-change and open a Base file." & Chr(13) & Chr(10)
                Text1.Text = Text1.Text & "Press   A-start (the current Base Mode will be diplayed)" & Chr(13) & Chr(10)
                Text1.Text = Text1.Text & "Press   E-new mode and select D-RS-232 " & Chr(13) & Chr(10)
                Text1.Text = Text1.Text & "(mag will display Please wait) " & Chr(13) & Chr(10) & Chr(13) & Chr(10)
                Text1.Text = Text1.Text & "Existing dates and times will be overwritten.  " & Chr(13) & Chr(10)
                Text1.Text = Text1.Text & "Click on Next when done.....  "
                NEXTstep = NEXTstep + 1
            ElseIf NEXTstep = 2 Then
                NEXTstep = NEXTstep + 1
                ' A failure while configuring the port goes to L1, a failure during the transfer
                ' goes to L2, and a failure in the reply check goes to L0.
                On Error GoTo L1
                frmLorriVioW.SerialPort1.BaudRate = 115200
                frmLorriVioW.SerialPort1.Parity = IO.Ports.Parity.None
                frmLorriVioW.SerialPort1.DataBits = 8
                frmLorriVioW.SerialPort1.StopBits = IO.Ports.StopBits.One
                frmLorriVioW.SerialPort1.DiscardInBuffer()
                On Error GoTo 0
				
                On Error GoTo L2
                Command1.Text = "Wait"
                Text1.Text = "Verifying data transfer. Please wait..... " & Chr(13) & Chr(10)
                System.Windows.Forms.Application.DoEvents()
                ' Sum is the plain total of the 300 bytes. Its largest value is 300 × 99 = 29700,
                ' so the matching reply in that case would be the bytes 00 00 74 04.
                For i = 0 To 299
                    Sum = Sum + FileBYTE(i)
                Next
                frmLorriVioW.SerialPort1.DiscardOutBuffer()
                frmLorriVioW.SerialPort1.DiscardInBuffer()
                frmLorriVioW.SerialPort1.Write(FileBYTE, 0, FileBYTE.Length)
                System.Windows.Forms.Application.DoEvents()
                Dim StartTime As Object = Microsoft.VisualBasic.Timer
                ' Polls for up to two seconds. Timer counts seconds since midnight, so the second
                ' test also ends the wait if the clock wraps past midnight.
                Do Until (Microsoft.VisualBasic.Timer - StartTime > 2 Or Microsoft.VisualBasic.Timer < StartTime)
                    ' The loop waits until exactly four bytes are pending, which is the size of
                    ' the mag's checksum reply.
                    If frmLorriVioW.SerialPort1.BytesToRead = 4 Then
                        ' Read as bytes: the port's ASCII encoding would turn a byte above 127 into "?".
                        Dim R(3) As Byte
                        frmLorriVioW.SerialPort1.Read(R, 0, 4)
                        RECIVED = System.Text.Encoding.GetEncoding(28591).GetString(R)
                        Exit Do
                    End If
                Loop
				
                On Error GoTo L0
                ' An empty RECIVED means nothing arrived within the timeout, so control falls
                ' through to the no-confirmation message at L0.
                If RECIVED.Length > 0 Then
                    ' The reply is read big-endian. For example, the bytes 00 00 74 04 give 0×2^24
                    ' + 0×65536 + 116×256 + 4 = 29700.
                    If Sum <> AscW(RECIVED.Chars(3)) + (AscW(RECIVED.Chars(2)) * 256) + (AscW(RECIVED.Chars(1)) * 65536) + (AscW(RECIVED.Chars(0)) * 2 ^ 24) Then
                        MsgBox("Error transmitting the Base Schedule file." & Chr(13) & Chr(10) & "Checksum miss-match." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "Please verify the data or transmit the file again.")
                        Text1.Text = "Error transmitting the Base Schedule file." & Chr(13) & Chr(10) & "Checksum miss-match." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "Please verify the data or transmit the file again."
                        Command1.Text = "&Exit"
                        Exit Sub
                    End If
                    If Sum = AscW(RECIVED.Chars(3)) + (AscW(RECIVED.Chars(2)) * 256) + (AscW(RECIVED.Chars(1)) * 65536) + (AscW(RECIVED.Chars(0)) * 2 ^ 24) Then
                        Text1.Text = "Checksum " & Hex(Sum) & " verified." & Chr(13) & Chr(10) & "Data succesfully transferred."
                        Command1.Text = "&Exit"
                        Exit Sub
                    End If
                End If
' Reached by falling through after a timeout, or through On Error when the reply comparison fails.
' Either way the data may have been sent, so the user is asked to check the mag.
L0: 
                Me.Cursor = Windows.Forms.Cursors.Arrow
                Text1.Cursor = Windows.Forms.Cursors.Arrow
                Text1.Text = "The data has been transmitted but no confirmation" & Chr(13) & Chr(10) & "has been received from the Mag." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "If the transfer was succesfull the Mag. should be" & Chr(13) & Chr(10) & "displaying the schedule.  Please verify the dates and times."
                Command1.Text = "&Exit"
                Exit Sub
L1: 
                Text1.Text = "Connection to COM" & frmLorriVioW.SerialPort1.PortName & " failed." & Chr(13) & Chr(10) & "Verify port settings, connections and repeat procedure step by step."
                Command1.Text = "&Exit"
                Exit Sub
' Shows Err.Number so the user can tell which failure stopped the write or the polling.
L2: 
                Text1.Text = "ERROR " & CStr(Err.Number) & ".  Data transfer incomplete. " & Chr(13) & Chr(10) & "Please press 1C on the mag's keyboard and repeat procedure."
                Command1.Text = "&Exit"
                Exit Sub
            End If
        End If
    End Sub
	
    Private Sub CommOPEN_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles CommOPEN.Click
        ' Cancelling the dialog raises 32755, which the handler below ignores, so a cancel leaves
        ' the form unchanged.
        On Error GoTo L0
        frmLorriVioW.CommonDialog1Open.Filter = "Text files  (*.txt)|*.txt|All files  (*.*)|*.*"
        frmLorriVioW.CommonDialog1Open.CheckFileExists = True
        frmLorriVioW.CommonDialog1Open.CheckPathExists = True
        frmLorriVioW.CommonDialog1Open.ShowReadOnly = False
        frmLorriVioW.CommonDialog1Open.Title = "Open Base Schedule text file"
        If frmLorriVioW.CommonDialog1Open.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Err.Raise(32755)
        FileNAME = frmLorriVioW.CommonDialog1Open.FileName
        FileNUM = FreeFile()
        ' The file stays open until Exit or form close, and TxtFile2BinaryArray depends on FileNUM
        ' being open.
        FileOpen(FileNUM, FileNAME, OpenMode.Input)

        frmLorriVioW.SetPath()

        Command1.Text = "&Next"

        Command1.TabIndex = 0

        ' The open and delimiter controls stay disabled until FormClosed, so neither the file nor
        ' gSEPARATOR can change during the wizard.
        CommOPEN.Enabled = False
        mnuOpen.Enabled = False

        mnuDelimiter.Enabled = False

        ' Runs step 0 at once, so the file is validated as soon as it is chosen.
        Call Command1_Click(Command1, New System.EventArgs())
        Command1.Focus()

        Exit Sub
L0:
        If Err.Number <> 32755 Then
            Text1.Text = "ERROR. " & CStr(Err.Number) & Chr(13) & Chr(10) & Err.Description
            FileClose()
            Command1.Text = "&Exit"
        End If
    End Sub
	
    Private Sub frmProgrammableBase_Load(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles MyBase.Load
        Me.Text = "Programmable Base Schedule transfer"

        Text1.Text = "This utility transfers the Base Station Schedule from a PC text file to" & Chr(13) & Chr(10) & "VERSION 6 GSM-19 and GSMP-30 magnetometers equipped Programmable Base firmware." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "Please follow the step by step instructions provided in this window. " & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "If needed, select the Field Delimiter from the file menu and " & Chr(13) & Chr(10) & "open the file containing the Schedule."
    End Sub
	
    ''' <summary>
    ''' Reads up to 30 lines. Each line is split at gSEPARATOR into a start and a stop field, and
    ''' each field is padded to the ten digits YYMMDDhhmm and validated. The 20 digits of every line
    ''' are then joined and packed two digits per byte into FileBYTE. Failures end at L4, which
    ''' writes an Error message to Text1 and sets the button to Exit.
    ''' </summary>
    Sub TxtFile2BinaryArray()
        Dim i, LineStr As Object
        Dim Fields As Object

        CheckSum = 0
        Dim TEXTline As String = ""

        ' Rewinds to the first record so the whole file is read from the start.
        Seek(FileNUM, 1)
        On Error GoTo L4
        i = 0
        While i < 30
            If Not EOF(FileNUM) Then
                LineStr = LineInput(FileNUM)
                LineStr = Trim(LineStr)
                Fields = SplitLine(CType(LineStr, String), gSEPARATOR, 2)
                ' Formatting pads short numbers, so 401151030 becomes 0401151030. The checks below
                ' reject any field that is not exactly ten digits after this.
                Fields(0) = VB6.Format(Fields(0), "0000000000")
                Fields(1) = VB6.Format(Fields(1), "0000000000")
                If Not (Fields(0) Like "##########") OrElse Not (Fields(1) Like "##########") _
                 OrElse Not IsNumeric(Fields(0)) Or Not IsNumeric(Fields(1)) Then GoTo L4
                LineStr = Fields(0) & Fields(1)
                If Len(LineStr) <> 20 Then GoTo L4
				
                If Not ValidYYMMDDhhmm(Fields(0)) Or Not ValidYYMMDDhhmm(Fields(1)) Then
                    MsgBox("Invalid entry for the MONTH in line " & i + 1 & Chr(13) & Chr(10) & "from  " & VB6.Format(Fields(0), "00/00/00 00:00") & "  to  " & VB6.Format(Fields(1), "00/00/00 00:00"))
                    GoTo L4
                End If
                ' Both fields are YYMMDDhhmm numbers, so numeric order matches time order within
                ' one century. The user may still accept a reversed pair.
                If Val(Fields(0)) > Val(Fields(1)) Then
                    If MsgBox("STOP TIME is set to be BEFORE the START TIME" & Chr(13) & Chr(10) & "                  YY/MM/DD hh:mm " & Chr(13) & Chr(10) & "Line " & i + 1 & ":  from  " & VB6.Format(Fields(0), "00/00/00 00:00") & "  to  " & VB6.Format(Fields(1), "00/00/00 00:00") & Chr(13) & Chr(10) & "Do you want to proceed ?.", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                        Text1.Text = "Error : Program rejected by user." & Chr(13) & Chr(10) & "Line " & i + 1 & ":  from  " & VB6.Format(Fields(0), "00/00/00 00:00") & "  to  " & VB6.Format(Fields(1), "00/00/00 00:00") & Chr(13) & Chr(10) & "STOP TIME set to be BEFORE the START TIME   " & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "Press 1C on the mag and after editing the file start process again."
                        Command1.Text = "&Exit"
                        Exit Sub
                    End If
                End If
            Else
                ' Entries past the end of the file are padded with twenty zeros, so all 30 entries
                ' always fill the 300 bytes.
                LineStr = "00000000000000000000"
            End If
L1:
            TEXTline = TEXTline & LineStr
            i = i + 1
        End While
		
        Dim StartCh_Renamed As Short
		Dim k As Object
        StartCh_Renamed = 1
        k = 0
        ' Each two-digit pair becomes one byte by its decimal value. For example, "2401151030"
        ' gives the bytes 24, 1, 15, 10 and 30.
        While StartCh_Renamed <= Len(TEXTline) - 1
            FileBYTE(k) = CByte(Mid(TEXTline, StartCh_Renamed, 2))
            StartCh_Renamed = StartCh_Renamed + 2
            k = k + 1
        End While
		
        Exit Sub
L4:
        ' From the third line on, an empty or separator-only line ends the schedule. It becomes
        ' zeros, and seeking past the end makes EOF true, so every remaining entry is also
        ' zero-filled.
        If (LineStr = "" Or LineStr = gSEPARATOR) And i > 1 Then
            LineStr = "00000000000000000000"
            Seek(FileNUM, LOF(FileNUM) + 1)
            GoTo L1
        End If
		
        MsgBox("Line " & i + 1 & " : Invalid format, entry or it does not contain the current field delimiter.")
        Command1.Text = "&Exit"
		
        Text1.Text = "Error: Ilegal file format." & Chr(13) & Chr(10) & "Line " & i + 1 & " : Invalid format, entry or it does not contain the current field delimiter." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "Press 1C on the mag and start process again." & Chr(13) & Chr(10) & "See the Readme file (F1) for details."
    End Sub
	
    ''' <summary>
    ''' Closes the file and returns the wizard to step 0. It also re-enables the controls that
    ''' CommOPEN_Click disabled.
    ''' </summary>
    Private Sub frmProgrammableBase_FormClosed(ByVal eventSender As Object, ByVal eventArgs As FormClosedEventArgs) Handles Me.FormClosed
        FileClose()
        NEXTstep = 0
        CommOPEN.Enabled = True
        mnuOpen.Enabled = True
        mnuDelimiter.Enabled = True
    End Sub
	
    Sub mnuDelimiter_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuDelimiter.Click
        frmDelimiter.ShowDialog()
    End Sub
	
    Sub mnuExit_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuExit.Click
        Me.Close()
    End Sub
	
    Sub mnuHTMLHelp_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuHTMLHelp.Click
        ' If HTML help cannot be opened, the user is offered the plain-text readme through
        ' mnuReadme_Click.
        If GetHTMLHelp() = False Then If MsgBox("Failed to open HTML Help. " & Chr(13) & "Do you want to open the Readme.txt file instead ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then Call mnuReadme_Click(mnuReadme, New System.EventArgs())
    End Sub
	
    Sub mnuOpen_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuOpen.Click
        Call CommOPEN_Click(CommOPEN, New System.EventArgs())
    End Sub

    Sub mnuReadme_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuReadme.Click
        GetHelp("ProgBase.txt")
    End Sub
End Class
