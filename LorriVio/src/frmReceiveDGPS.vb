' Runs a step-by-step wizard that receives binary DGPS data from a magnetometer over a serial port
' and saves it to a file the user picks. Each Command1 click advances NEXTstep: it shows
' instructions, then picks and opens the output file and the port, then runs PortPolling.
' PortPolling blocks inside a DoEvents loop, reading 1024-byte blocks, appending them to the file,
' acknowledging each one and keeping a running 32-bit checksum. The loop ends when the user stops
' it or the device stays silent. The flags ABORT, CLOSED_Renamed and LostData are shared by the
' loop, the Stop button, the closing handler and the serial error event.
Option Strict Off
Option Explicit On

Imports System.IO.Ports

Friend Class frmReceiveDGPS
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Wizard step counter from 0 to 3; the Command1 caption also acts as state and decides which
	''' branch a click takes.
	''' </summary>
	Dim NEXTstep As Short
	Dim FileNUM As Short
	Dim FileNAME As String
	''' <summary>
	''' Receive buffer, sized to 1024 bytes in Load to match one block; PortPolling shrinks it to
	''' the length of the final partial block.
	''' </summary>
	Dim FileBYTE() As Byte
	Dim RECVD As Long
	Dim TimeOut As Object
	Dim I As Object
	
	Dim Response As String
	Dim ABORT As Boolean
	''' <summary>
	''' Set when the window is closed during a transfer, so the step 2 branch closes the form once
	''' PortPolling returns.
	''' </summary>
	Dim CLOSED_Renamed As Boolean
	''' <summary>
	''' Set by the serial error event; for one polling round it suppresses the acknowledge byte and
	''' the timeout count.
	''' </summary>
	Dim LostData As Boolean

	Public Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		If Command1.Text = "&Exit" Then
			Command1.Text = "&Next"
			FileClose()
			Me.Close()
			Exit Sub
		End If
		
		If Command1.Text = "&Stop" Then
			ABORT = True
		End If
		
		' A Stop click only sets ABORT and returns here; the PortPolling call still running lower
		' on the stack sees the flag through DoEvents.
		If Command1.Text <> "&Next" And Command1.Text <> "&Close file" Then Exit Sub
		
		If NEXTstep = 0 Then
			Text1.Text = "The current active serial port is " & MSCommDGPS1.PortName & "." & vbCrLf & "Make sure the RS232 port of the mag is connected to it." & vbCrLf & "Baudrate will be set automatically." & vbCrLf & vbCrLf & "Click Next to select the name for the DGPS file."
			NEXTstep = NEXTstep + 1
		ElseIf NEXTstep = 1 Then 
			If OpenFile() = False Then Exit Sub

            ' Only a failure to open the port jumps to PortError, which switches the button to
            ' Exit.
            On Error GoTo PortError
            MSCommDGPS1.Open()
			Text1.Text = "From the mag's main menu press F-GPS" & vbCrLf & "Press   A-send-raw-data and select   A-PC-transfer" & vbCrLf & "NOTE: " & vbCrLf & "B-binary-transfer should only be used when capturing to a binary" & vbCrLf & "file from the file menu  (F5),  but some data may be lost." & vbCrLf & "B-binary-transfer will NOT work with this tool." & vbCrLf
			Text1.Text = Text1.Text & vbCrLf & "When ready, click next to start the transfer."
			NEXTstep = NEXTstep + 1
		
		ElseIf NEXTstep = 2 Then 
			Text1.Text = ""
			Command1.Text = "&Stop"
			NEXTstep = NEXTstep + 1
			' This handler stays inside PortPolling for the whole transfer; message pumping lets
			' Stop clicks and close requests re-enter the form meanwhile.
			PortPolling()
			' A file that received nothing is deleted rather than left empty.
			If LOF(FileNUM) = 0 Then
				FileClose()
				Kill(FileNAME)
				Text1.Text = Text1.Text & vbCrLf & vbCrLf & FileNAME & vbCrLf & "contained 0 bytes and it has been deleted."
			End If
			FileClose()
			Command1.Text = "&Exit"
			' A close requested mid-transfer was cancelled and is carried out here; the caption is
			' now Exit, so FormClosing no longer cancels it.
			If CLOSED_Renamed = True Then Me.Close()
		End If
		Exit Sub
		
PortError: 
		Text1.Text = "Connection to " & MSCommDGPS1.PortName & " failed." & vbCrLf & "Verify port settings, connections and repeat procedure step by step."
		Command1.Text = "&Exit"
	End Sub
	
	''' <summary>
	''' Repeats the save dialog until the user accepts the file or declines no overwrite; returns
	''' False on Cancel or error, True with FileNUM open.
	''' </summary>
	Private Function OpenFile() As Boolean
        Dim io As LorriVio.frmLorriVioW

		OpenFile = False
		
		On Error GoTo NoFile
		io = frmLorriVioW
		Do 
			Response = MsgBoxResult.Yes
			io.CommonDialog1Open.Filter = "Binary files  (*.bin )|*.bin|All files  (*.*)|*.*"
			io.CommonDialog1Open.ShowReadOnly = False
			io.CommonDialog1Open.CheckFileExists = False
			io.CommonDialog1Open.CheckPathExists = False
			io.CommonDialog1Open.Title = "Save DGPS binary As"
			io.CommonDialog1Open.FileName = ""
			If io.CommonDialog1Open.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Function
			
			FileNUM = FreeFile()
			FileNAME = io.CommonDialog1Open.FileName
			FileOpen(FileNUM, io.CommonDialog1Open.FileName, OpenMode.Binary)
			' A non-zero length means the file already holds data; an existing empty file is
			' reused without asking. Declining loops back to the dialog.
			If LOF(FileNUM) Then
				Response = MsgBox("File already exists. Is it Ok to overwrite ?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2)
				FileClose(FileNUM)
				If Response = CStr(MsgBoxResult.Yes) Then
					Kill(io.CommonDialog1Open.FileName)
					FileNUM = FreeFile()
					FileOpen(FileNUM, io.CommonDialog1Open.FileName, OpenMode.Binary)
				End If
			End If
		Loop Until Response <> CStr(MsgBoxResult.No)
		
		Call io.SetPath()
		Command1.Text = "&Next"
		Command1.TabIndex = 0
		Command1.Focus()
		OpenFile = True
		' Keeps the folder with its trailing separator for the next dialog, e.g. C:\data\run.bin
		' gives C:\data\.
		io.CommonDialog1Open.InitialDirectory = Strings.Left(io.CommonDialog1Open.FileName, Len(io.CommonDialog1Open.FileName) - Len(System.IO.Path.GetFileName(io.CommonDialog1Open.FileName)))
		Exit Function
		
NoFile: 
		' Error 32755 leaves the form unchanged; any other error is reported and the wizard
		' switches to Exit.
		If Err.Number <> 32755 Then
			Text1.Text = "ERROR. " & Err.Number & vbCrLf & Err.Description
			FileClose()
			Command1.Text = "&Exit"
			Command1.Focus()
		End If
	End Function
	
	Private Sub frmReceiveDGPS_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		Text = "DGPS Binary data transfer"
		
		NEXTstep = 0
		Text1.Text = "Use this utility to transfer binary DGPS data to a computer file.  " & vbCrLf & vbCrLf & "NOTE: " & vbCrLf & "Your magnetometer must have DGPS post-processing option" & vbCrLf & "and software  14/March/2002 (14 III 2002)  or newer. " & vbCrLf & "Contact Northwind Instruments if you need a software upgrade." & vbCrLf & vbCrLf & "Press 'Next' to continue...."
		
		' Only the port name comes from the main form; the line settings are fixed at 115200 baud,
		' 8N1.
		MSCommDGPS1.PortName = frmLorriVioW.SerialPort1.PortName
		MSCommDGPS1.BaudRate = 115200
		MSCommDGPS1.Parity = Parity.None
		MSCommDGPS1.DataBits = 8
		MSCommDGPS1.StopBits = StopBits.One
		MSCommDGPS1.ReceivedBytesThreshold = 1
		LostData = False
		RECVD = 0
		CLOSED_Renamed = False
		
		ReDim Preserve FileBYTE(1023)
		ABORT = False
	End Sub
	
	Private Sub frmReceiveDGPS_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		' While the transfer runs, the polling loop is stopped first and the form closes after it ends.
		If Command1.Text = "&Stop" Then
			ABORT = True
			CLOSED_Renamed = True
			eventArgs.Cancel = True
		End If
	End Sub
	
	Private Sub frmReceiveDGPS_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		MSCommDGPS1.Close()
		FileClose()
		' Iterates downward so that closing a form does not shift the indexes still to be visited;
		' index 0 is not closed here.
		For I = My.Application.OpenForms.Count - 1 To 1 Step -1
			My.Application.OpenForms.Item(I).Close()
		Next 	
	End Sub
	Public Sub mnuHTMLHelp_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuHTMLHelp.Click
		If Not (GetHTMLHelp()) Then
			If MsgBox("Failed to open HTML Help. " & Chr(13) & "Do you want to open the Readme.txt file instead ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
				mnuReadme_Click(mnuReadme, New System.EventArgs())
			End If
		End If
	End Sub
	
	Public Sub mnuReadme_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuReadme.Click
		Call GetHelp("DGPS.txt")
	End Sub
	
	Sub PortPolling()
		Dim outbyt As Byte()
		Dim inpbyt As Byte()
		Dim TimeoutCount, I As Short
		Dim CheckSum As Object
		Dim OK As Boolean
		
		ReDim outbyt(0)
		outbyt(0) = 1
		ReDim inpbyt(0)
		inpbyt(0) = 0
		TimeoutCount = 0
		CheckSum = 0
		MSCommDGPS1.DiscardOutBuffer()
		MSCommDGPS1.DiscardInBuffer()
		
		' The request byte 1 is sent twice, with message pumping in between, to start the
		' transfer.
		MSCommDGPS1.Write(outbyt, 0, outbyt.Length)
		System.Windows.Forms.Application.DoEvents()
		MSCommDGPS1.Write(outbyt, 0, outbyt.Length)
		Do 
			OK = False
			TimeOut = DateAndTime.Timer
			' More than 1025 pending bytes cannot be one clean block, so the whole input is
			' dropped to resynchronise.
			If MSCommDGPS1.BytesToRead > 1025 Then MSCommDGPS1.DiscardInBuffer()
			Do 
				' A block is taken only when exactly 1024 bytes are pending; any other count waits
				' until the 0.2 s gap expires.
				If MSCommDGPS1.BytesToRead = 1024 Then
					MSCommDGPS1.Read(FileBYTE, 0, 1024)
					RECVD = RECVD + 1024
					FilePut(FileNUM, FileBYTE)
					CheckSum = CheckSum + Checksum32BIT(FileBYTE, "decimal")
					' Wraps the sum into the signed 32-bit range, e.g. 3000000000 becomes
					' -1294967296.
					If CheckSum > 2147483647# Then CheckSum = CheckSum - 4294967296#
					OK = True
					If LostData = False Then MSCommDGPS1.Write(outbyt, 0, outbyt.Length)
					TimeoutCount = 0
					Exit Do
				End If
				System.Windows.Forms.Application.DoEvents()
			Loop Until DateAndTime.Timer - TimeOut >= 0.2 Or DateAndTime.Timer < TimeOut
			If OK = False Then
				' Gaps right after a serial error are not counted; on each counted gap up to 10, a
				' 0 byte is sent and LostData is cleared.
				If LostData = False Then TimeoutCount = TimeoutCount + 1
				If TimeoutCount <= 10 Then
					MSCommDGPS1.DiscardInBuffer()
					MSCommDGPS1.Write(inpbyt, 0, inpbyt.Length)
					LostData = False
				End If
			End If
			
			Text1.Text = "Bytes Received    " & RECVD
			System.Windows.Forms.Application.DoEvents()
		Loop Until ABORT = True Or TimeoutCount > 10
		If ABORT = True Then
			Text1.Text = Text1.Text & vbCrLf & "Data transfer interrupted."
			Exit Sub
		End If
		
		If TimeoutCount > 10 Then
			' Whatever is pending after the 11th silent gap is treated as the final partial block;
			' with nothing pending, the buffer becomes empty.
			I = MSCommDGPS1.BytesToRead
			If I > 0 Then MSCommDGPS1.Read(FileBYTE, 0, I)
			ReDim Preserve FileBYTE(I - 1)
			RECVD = RECVD + UBound(FileBYTE) + 1
			FilePut(FileNUM, FileBYTE)
			CheckSum = CheckSum + Checksum32BIT(FileBYTE, "decimal")
			If CheckSum > 2147483647# Then CheckSum = CheckSum - 4294967296#
			
			
			CheckSum = CInt(CheckSum)
			' Hex of a negative Integer gives its two's-complement form, e.g. -1 gives FFFFFFFF,
			' and 255 is padded to 000000FF.
			CheckSum = Hex(CheckSum)
			Do Until Len(CheckSum) = 8
				CheckSum = "0" & CheckSum
			Loop 
			If RECVD <> 0 Then
				Text1.Text = "Bytes Received    " & RECVD & vbCrLf
				Text1.Text = Text1.Text & "Checksum            " & CheckSum
				Text1.Text = Text1.Text & vbCrLf & vbCrLf & "Transfer complete." & vbCrLf
				If LostData = False Then
					Text1.Text = Text1.Text & "Compare number of transmitted/received bytes and checksums."
				Else
					Text1.Text = Text1.Text & "Port overflow detected. Check data integrity."
				End If
			Else
				Text1.Text = "No data has been received" & vbCrLf & "Check connections and repeat process step by step."
			End If
		End If
		
	End Sub
	
	''' <summary>
	''' Only raises a flag; the polling loop reads it on its next pass.
	''' </summary>
	Private Sub MSCommDGPS1_ErrorReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialErrorReceivedEventArgs) Handles MSCommDGPS1.ErrorReceived
		LostData = True
	End Sub
End Class
