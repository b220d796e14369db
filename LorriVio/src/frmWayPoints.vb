' Drives a step-by-step wizard that turns a text file of up to 1000 UTM way points into an
' 8000-byte binary image and sends it over frmLorriVioW's serial port to the magnetometer. Opening
' a file disables the option controls and runs the first Next step at once, which packs each point
' into FileBYTE through TxtFile2BinaryArray. NEXTstep is shared by the button handler and reset on
' close, and it moves the user from validation to instructions to the transfer. The transfer
' writes eight 1000-byte blocks, sums every byte sent and compares that sum with a four-byte reply
' read into RcvdCS.
Option Strict Off
Option Explicit On
Friend Class frmWayPoints
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Wizard position: 0 validates the file, 1 shows the mag menu instructions, 2 transfers.
	''' </summary>
	Dim NEXTstep As Short
	
	''' <summary>
	''' Handle from FreeFile, opened in CommOPEN_Click and read by TxtFile2BinaryArray.
	''' </summary>
	Dim FileNUM As Short
	Dim FileNAME As String
	Dim CheckSum As Object
	''' <summary>
	''' Image sent to the mag: 1000 points of 8 bytes each, easting then northing, most significant
	''' byte first, with zeros for slots past the end of the file.
	''' </summary>
	Dim FileBYTE(7999) As Byte
	''' <summary>
	''' Per point, the 8-digit hex strings of easting (column 0) and northing (column 1).
	''' </summary>
	Dim TextArray(999, 1) As Object
	''' <summary>
	''' Checksum reply from the mag; bytes 0 to 3 are filled, byte 0 most significant.
	''' </summary>
	Public RcvdCS(4) As Byte
	Dim cksumByte As String
    Dim dummy As Object
	
    ''' <summary>
    ''' The action depends on the button caption. While the caption is "Wait", clicks that arrive
    ''' through DoEvents match neither branch and do nothing.
    ''' </summary>
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        Const STEPBUFFER As Integer = 1000
        Dim BYTECount As Object
        Dim buffer(STEPBUFFER - 1) As Byte
        Dim BYTE0, CICLE, FirstTimer As Object
        Dim step_Renamed As Object


        If Command1.Text = "&Exit" Then
            FileClose()
            Me.Close()
        ElseIf Command1.Text = "&Next" Then

            BYTECount = 0

            If NEXTstep = 0 Then
                Text1.Text = "Validating source file. Please wait."
                System.Windows.Forms.Application.DoEvents()
                Call TxtFile2BinaryArray()
                ' TxtFile2BinaryArray signals failure by putting "Error" in Text1, so the error
                ' text is kept and the caption is already Exit.
                If InStr(1, Text1.Text, "Error") = 0 Then Text1.Text = "The current active serial port is " & frmLorriVioW.SerialPort1.PortName & "." & vbCrLf & "Make sure the RS232 port of the mag is connected to it." & vbCrLf & "Baudrate will be set automatically."
                NEXTstep = NEXTstep + 1
            ElseIf NEXTstep = 1 Then
                Text1.Text = ""
                Text1.Text = Text1.Text & "From the mag's main menu press F-GPS" & vbCrLf & "Make sure GPS is set to YES" & vbCrLf & "Press F-ok and then B-navigation" & vbCrLf & "Make sure Lane guidance rotated grid is set to YES" & vbCrLf & "Press F-ok and then C-RS-232-transfer." & vbCrLf & "(unit will display please wait)" & vbCrLf & vbCrLf & "Click next when done....."
                NEXTstep = NEXTstep + 1
            ElseIf NEXTstep = 2 Then
                NEXTstep = NEXTstep + 1
                'set up port
                On Error GoTo Handler2
                With frmLorriVioW.SerialPort1
                    .BaudRate = 115200
                    .Parity = IO.Ports.Parity.None
                    .DataBits = 8
                    .StopBits = IO.Ports.StopBits.One
                    .DiscardInBuffer()
                    .DiscardOutBuffer()
                    ' A failure setting the threshold only jumps to Handler just below, so the
                    ' transfer still runs.
                    On Error GoTo Handler
                    .ReceivedBytesThreshold = 4
Handler:
                End With

                FirstTimer = DateAndTime.Timer
                Command1.Text = "Wait"
                BYTECount = 0
                ' Eight blocks of 1000 bytes cover the 8000-byte image. BYTECount is the plain sum
                ' of the bytes, at most 8000 × 255 = 2,040,000.
                For CICLE = 0 To 7
                    For BYTE0 = 0 To STEPBUFFER - 1
                        buffer(BYTE0) = FileBYTE(CICLE * STEPBUFFER + BYTE0)
                        BYTECount = BYTECount + FileBYTE(CICLE * STEPBUFFER + BYTE0)
                    Next

                    frmLorriVioW.SerialPort1.Write(buffer, 0, STEPBUFFER)
                    Text1.Text = "Transferring data. Please do not interrupt the process." & vbCrLf & Microsoft.VisualBasic.Compatibility.VB6.Format(CStr(CICLE + 1), "000") & " kB.   Time elapsed " & Microsoft.VisualBasic.Compatibility.VB6.Format(CStr(DateAndTime.Timer - FirstTimer), "00") & " seconds."
                    System.Windows.Forms.Application.DoEvents()
                Next CICLE

                Text1.Text = "Verifying data transfer. Please wait..... "
                System.Windows.Forms.Application.DoEvents()

                step_Renamed = DateAndTime.Timer

                ' Waits up to 5 seconds for exactly four reply bytes. The second condition ends
                ' the wait if Timer drops back, as it does at midnight.
                Do Until DateAndTime.Timer - step_Renamed > 5 Or DateAndTime.Timer < step_Renamed
                    If frmLorriVioW.SerialPort1.BytesToRead = 4 Then
                        frmLorriVioW.SerialPort1.Read(RcvdCS, 0, 4)
                        GoTo ValidationACK
                    End If
                    System.Windows.Forms.Application.DoEvents()
                Loop
                GoTo UnknownACK

ValidationACK:
                step_Renamed = DateAndTime.Timer
                ' Pauses one second after the reply before comparing.
                Do Until DateAndTime.Timer - step_Renamed > 1 Or DateAndTime.Timer < step_Renamed
                    System.Windows.Forms.Application.DoEvents()
                Loop
                On Error GoTo UnknownACK
                ' Reply bytes are combined big-endian: 00 01 E2 40 gives 65536 + 57920 = 123456,
                ' which must equal BYTECount. An error during the comparison goes to UnknownACK.
                If BYTECount <> (RcvdCS(3) + RcvdCS(2) * 256 + RcvdCS(1) * 2 ^ 16 + RcvdCS(0) * 2 ^ 24) Then
                    Text1.Text = "Error transmitting the Way Points file." & vbCrLf & "Checksum miss-match." & vbCrLf & vbCrLf & "Please verify the data or transmit the file again."
                    Command1.Text = "&Exit"
                    GoTo ExitForm
                End If
                If BYTECount = (RcvdCS(3) + RcvdCS(2) * 256 + RcvdCS(1) * 2 ^ 16 + RcvdCS(0) * 2 ^ 24) Then
                    Text1.Text = "Checksum " & Hex(BYTECount) & " verified." & vbCrLf & "Data succesfully transferred."
                    Command1.Text = "&Exit"
                    GoTo ExitForm
                End If
' Reached on reply timeout or on an error while comparing.
UnknownACK:
                Me.Cursor = System.Windows.Forms.Cursors.Arrow
                Text1.Cursor = System.Windows.Forms.Cursors.Arrow
                Text1.Text = "The data has been transmitted but no confirmation" & vbCrLf & "has been received from the Mag." & vbCrLf & vbCrLf & "You may press B-programable to continue with GPS setup " & vbCrLf & "and verify (at least for the first few Way Points) that the data " & vbCrLf & "has been transferred."
                Command1.Text = "&Exit"
                GoTo ExitForm
Handler2:
                Text1.Text = "Connection to " & frmLorriVioW.SerialPort1.PortName & " failed." & vbCrLf & "Verify port settings, connections and repeat procedure step by step."
                Command1.Text = "&Exit"
            End If
ExitForm:
        End If
    End Sub
    ''' <summary>
    ''' Returns each character's code as two hex digits followed by a space, so "AB" gives "41 42 ".
    ''' </summary>
    Function hex2ascii(ByVal hextext As String) As String
        Const UPP As Integer = 1
        Dim hexchr As String
        Dim ascicode As String = ""
        Dim hexLen As Double

        hexLen = Len(hextext)

        For y = UPP To hexLen
            hexchr = Mid(hextext, y, 1)
            ascicode = ascicode & Hex(Asc(hexchr)).PadLeft(2, "0"c) & " "
        Next y
        hex2ascii = ascicode
    End Function

    ''' <summary>
    ''' Opens the chosen file for input, locks the settings and starts validation at once.
    ''' </summary>
    Private Sub CommOPEN_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CommOPEN.Click


        On Error GoTo CancelPressed
        frmLorriVioW.CommonDialog1Open.Filter = "Text files  (*.txt)|*.txt|All files  (*.*)|*.*"
        frmLorriVioW.CommonDialog1Open.CheckFileExists = True
        frmLorriVioW.CommonDialog1Open.CheckPathExists = True
        frmLorriVioW.CommonDialog1Open.ShowReadOnly = False
        frmLorriVioW.CommonDialog1Open.Title = "Open Way Points text file"

        If frmLorriVioW.CommonDialog1Open.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub
        FileNAME = frmLorriVioW.CommonDialog1Open.FileName

        FileNUM = FreeFile()
        FileOpen(FileNUM, FileNAME, OpenMode.Input)
        frmLorriVioW.SetPath()

        Command1.Text = "&Next"
        Command1.TabIndex = 0
        ' Locks the delimiter and unit choices so they cannot change after the file has been
        ' validated with them.
        CommOPEN.Enabled = False
        mnuOpen.Enabled = False
        mnuDelimiter.Enabled = False
        optUTM.Enabled = False
        optLatLong.Enabled = False
        ' Runs step 0, so validation starts without a further click.
        Call Command1_Click(Command1, New System.EventArgs())
        Command1.Focus()
        Exit Sub
CancelPressed:
        ' Any error other than number 32755 is shown, closes the file and offers Exit. Error 32755
        ' leaves the form unchanged.
        If Err.Number <> 32755 Then
            Text1.Text = "ERROR. " & Err.Number & vbCrLf & Err.Description
            FileClose()
            Command1.Text = "&Exit"
        End If
    End Sub
    Private Sub frmWayPoints_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Me.Text = "Way Points Transfer Utility"
        Text1.Text = "This utility transfers the navigation Way Points from a PC text file to" & vbCrLf & "VERSION 6 GSM-19 and GSMP-30 magnetometers equipped with full GPS firmware." & vbCrLf & "Please follow the step by step instructions provided in this window. " & vbCrLf & vbCrLf & "Select the Field Delimiter (file menu), the Coordinate Units and " & vbCrLf & "open the file containing the Way Points."
        ' Leaves UTM as the only coordinate option that can be chosen.
        optLatLong.Enabled = False
    End Sub
	''' <summary>
	''' Fills FileBYTE from the open file. Each field is read, validated and turned into eight hex
	''' digits; the whole hex string is then converted two digits per byte. Any runtime error, such
	''' as a line with fewer than two fields, jumps to InvalidFile.
	''' </summary>
	Sub TxtFile2BinaryArray()
		
		Dim utmCoord() As Integer
		
		Dim CURRENTline As String
		Dim STRsplit As Object
		Dim stringBUFFER As String
		Dim pointNumber As Object
		Dim FILECount As Object
        Dim step_Renamed As Short
		Dim ValidatedData As Object
		Dim temp0 As Object
		
		CheckSum = 0
		FILECount = 0
        ReDim utmCoord(1)
        stringBUFFER = ""
		Seek(FileNUM, 1) 'Starts reading the Way points file from the very beggining
		On Error GoTo InvalidFile
		Do Until FILECount = 1000 'Transfering 1000 points each time
			' Blank lines are skipped without counting, so FILECount and the reported line number
			' count only non-blank lines. After EOF, each remaining slot up to 1000 gets 16 zero
			' digits.
			If Not EOF(FileNUM) Then
				CURRENTline = LineInput(FileNUM)
				CURRENTline = RemoveContinueSpace(CURRENTline).Trim()
				If CURRENTline = "" Then Continue Do
				STRsplit = SplitLine(CURRENTline, gSEPARATOR, 2)
				'Filling fields.
				If UTMMeter.Checked = True Then
					' With UTMMeter checked, 1000 becomes 100000, hex 186A0, padded to 000186A0.
					' Values above about 21.4 million overflow Integer, and that error is reported
					' as an invalid line.
					utmCoord(0) = Val(STRsplit(0)) * 100
					utmCoord(1) = Val(STRsplit(1)) * 100
				Else
					utmCoord(0) = Val(STRsplit(0))
					utmCoord(1) = Val(STRsplit(1))
				End If

				If optUTM.Checked = True Then
					' Checks the already scaled values. On failure the user sees ValidateUTM's
					' message and then InvalidFile's.
					ValidatedData = ValidateUTM(utmCoord(0), utmCoord(1), FILECount)
					If ValidatedData = False Then GoTo InvalidFile
					TextArray(FILECount, 0) = Hex(utmCoord(0))
					' Pads to eight hex digits, four bytes. The validated maximum of 999999999
					' fits in eight digits.
					Do Until Len(TextArray(FILECount, 0)) = 8
						TextArray(FILECount, 0) = "0" & TextArray(FILECount, 0)
					Loop
					TextArray(FILECount, 1) = Hex(utmCoord(1))
					Do Until Len(TextArray(FILECount, 1)) = 8
						TextArray(FILECount, 1) = "0" & TextArray(FILECount, 1)
					Loop
					stringBUFFER = stringBUFFER & TextArray(FILECount, 0) & TextArray(FILECount, 1)
				ElseIf optLatLong.Checked = False Then
					GoTo SkipThis
				End If
			Else
				If EOF(FileNUM) Then
					stringBUFFER = stringBUFFER & "0000000000000000"
				End If
			End If
SkipThis: 
			
			FILECount = FILECount + 1
		Loop 
		pointNumber = 0
		' Each pair of hex digits becomes one byte, so 16000 digits fill FileBYTE(0) to
		' FileBYTE(7999). A Short counter holds 16000.
		For step_Renamed = 1 To Len(stringBUFFER) - 1 Step 2
			temp0 = Mid(stringBUFFER, step_Renamed, 2)
			temp0 = "&H" & temp0
			FileBYTE(pointNumber) = CByte(temp0)
			pointNumber = pointNumber + 1
		Next 
		Exit Sub
' Sets the Exit caption and puts "Error" in Text1, which Command1_Click checks after this returns.
InvalidFile: 
		
		MsgBox("Line " & FILECount + 1 & " : Invalid entry or it does not contain the current field delimiter.")
		Command1.Text = "&Exit"
		Text1.Text = "Error: Ilegal file format." & vbCrLf & "Line " & FILECount + 1 & " : Invalid entry or it does not contain the current field delimiter." & vbCrLf & "Press 1C on the mag and start process again." & vbCrLf & "See the Readme file (F1) for details."
	End Sub
	Private Sub frmWayPoints_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		
		' Closes every file opened with FileOpen. NEXTstep is reset so the next time the form is
		' shown it starts at validation.
		FileClose()
		CommOPEN.Enabled = True
		
		NEXTstep = 0
	End Sub
	Public Sub mnuDelimiter_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDelimiter.Click
		frmDelimiter.ShowDialog()
	End Sub
	Public Sub mnuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExit.Click
		
		Me.Close()
		
	End Sub
	Public Sub mnuHTMLHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHTMLHelp.Click
		' If HTML help cannot be opened, the user is offered the plain Readme instead.
		If GetHTMLHelp = False Then
			If MsgBox("Failed to open HTML Help. " & vbCr & "Do you want to open the Readme.txt file instead ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
				mnuReadme_Click(mnuReadme, New System.EventArgs())
			End If
		End If
	End Sub
	Public Sub mnuOpen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOpen.Click
		CommOPEN_Click(CommOPEN, New System.EventArgs())
	End Sub
	Public Sub mnuReadme_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReadme.Click
        GetHelp("Waypoint.txt")
		
	End Sub
	
	''' <summary>
	''' Tests in order and stops at the first failure, which it reports with LINE + 1. The function
	''' returns False then. Both values must lie from 0 to 999999999.
	''' </summary>
	Private Function ValidateUTM(ByRef EASTING As Object, ByRef NORTHING As Object, ByRef LINE As Object) As Boolean
		ValidateUTM = True

        If Not IsNumeric(EASTING) Or Val(EASTING) < 0 Then
            MsgBox("Line " & LINE + 1 & " Invalid or negative Easting value.")
            ValidateUTM = False
        ElseIf Not IsNumeric(EASTING) Or Val(EASTING) > 999999999 Then
            MsgBox("Line " & LINE + 1 & " Invalid entry or Easting value > 999999999")
            ValidateUTM = False
        ElseIf Not IsNumeric(NORTHING) Or Val(NORTHING) < 0 Then
            MsgBox("Line " & LINE + 1 & " Invalid or negative Northing value.")
            ValidateUTM = False
        ElseIf Not IsNumeric(NORTHING) Or Val(NORTHING) > 999999999 Then
            MsgBox("Line " & LINE + 1 & " Invalid entry or Northing value > 999999999")
            ValidateUTM = False
        End If
    End Function
	
	
	''' <summary>
	''' Blocks the UI thread for whole seconds without processing events.
	''' </summary>
	Public Sub wait(ByVal cuanto As Integer)
		System.Threading.Thread.Sleep(cuanto * 1000)
	End Sub
End Class
