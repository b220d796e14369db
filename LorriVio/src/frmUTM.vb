' Runs a step-by-step wizard that loads a source file of FILE_SIZE bytes into an instrument over
' the serial port MSCommUpgrade1, moving one step forward on each Next click of Command1. Step 1
' opens the port, step 2 has OpenFile pick and open the file, and step 3 reads it into FileBYTE.
' Step 3 then checks it with CompareSoftwareCsum and CheckDateAndSN (which uses ConvertDates and
' ROMAN), does a handshake, sends the bytes in two stages and ends with a closing exchange. Every
' send and wait loop pumps messages with DoEvents and then checks the ABORT and CLOSED_Renamed
' flags, which the Stop button and FormClosed set. PortPoll relays typed keys to the instrument
' until EndPolling is set, then switches the port to 115200 8N1 and calls the click handler again.
' Initialize resets the wizard on load and on Start Again.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports System.Math
Imports System.IO
Friend Class frmUTM
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' 781288 = 512 * 1024 + 257 * 1000, the exact sum of the two send stages in step 3.
	''' </summary>
	Const FILE_SIZE As Long = 781288
	''' <summary>
	''' Current wizard step, 0 after Initialize; Command1_Click adds one per Next, and OpenFile
	''' moves it back from 2 to 1 when the dialog is cancelled.
	''' </summary>
	Dim NEXTstep As Short
	''' <summary>
	''' File number from FreeFile, opened in OpenFile and read with FileGet in step 3.
	''' </summary>
	Dim FileNUM As Short
	Dim FileNAME As String
    ''' <summary>
    ''' Hex string of the 32-bit total of all of FileBYTE.
    ''' </summary>
    Dim FileTotalCSum As Object
    ''' <summary>
    ''' File total less the four stored checksum bytes, left-padded to 8 hex digits so
    ''' CompareSoftwareCsum can compare it as text.
    ''' </summary>
    Dim CalculatedSoftwareCSum As Object
    ''' <summary>
    ''' VB array bounds are inclusive, so this holds the 781288 bytes of FILE_SIZE. FileGet fills
    ''' it all, and the send loops use indexes 0 to 781287.
    ''' </summary>
    Dim FileBYTE(781287) As Byte
    Dim RECVD As String
    Dim cksumByte As String
    Dim TimeOut, I As Object
    Dim Response As String
    ''' <summary>
    ''' Set by the Stop button or by closing the form; each send block and wait checks it.
    ''' </summary>
    Dim ABORT As Boolean
    ''' <summary>
    ''' True only after FormClosed, so loops that wake from DoEvents leave at once instead of
    ''' touching a closed form.
    ''' </summary>
    Dim CLOSED_Renamed As Boolean
    ''' <summary>
    ''' Last key typed on Command1, waiting for PortPoll to send it; PortPoll empties it after
    ''' writing.
    ''' </summary>
    Dim Command_Renamed As String
	''' <summary>
	''' Ends the PortPoll loop; step 2 also uses it to tell a first Next click from a second.
	''' </summary>
	Dim EndPolling As Boolean

    ''' <summary>
    ''' Handles every click of the single wizard button, choosing the action by its caption: Exit,
    ''' Start Again, Stop, or Next, which runs the step in NEXTstep.
    ''' </summary>
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        Dim J As Object
        If Command1.Text = "&Exit" Then
            FileClose()
            Me.Close()
        ElseIf Command1.Text = "&Start Again" Then
            Me.MSCommUpgrade1.Close()
            Call Initialize()
        Else
            ' Stop only raises the flag; the send loop running in an earlier call of this handler
            ' sees it after its next DoEvents.
            If Command1.Text = "&Stop" Then ABORT = True
            If Command1.Text = "&Next" Then
                ' At step 2 with polling still on, Next only sets EndPolling, which ends the
                ' PortPoll loop, and does not advance; a later Next advances.
                If NEXTstep = 2 And EndPolling = False Then
                    EndPolling = True
                Else
                    NEXTstep = NEXTstep + 1
                    ' 1024 bytes, one block of the first stage; the second stage uses only the
                    ' first 1000.
                    Dim DataARRAY(1023) As Byte
                    Dim ckSum As String = ""
                    If NEXTstep = 1 Then
                        ' This handler is armed only in the click that runs step 1, so it covers
                        ' the port Open of that click.
                        On Error GoTo MSCommConfiguration_MSCtrlError_Renamed
                        MSCommUpgrade1.Open()
                        Text1.Text = "The current active serial port is " & MSCommUpgrade1.PortName & "." & vbCrLf & "Make sure the RS232 port of the mag is connected to it." & vbCrLf & "For GSM-19 and GSMP-30 units the rate will be set automatically." & vbCrLf & vbCrLf
                        Text1.Text = Text1.Text & vbCrLf & "Click next to locate and open the source file."
                    ElseIf NEXTstep = 2 Then
                        ' A cancelled or failed dialog leaves the wizard where OpenFile put it, so
                        ' the next Next repeats or ends the step.
                        If OpenFile() = False Then Exit Sub
                        If Check1.CheckState Then
                            Text1.Text = "Send the command ? and make sure you are seeing the main" & vbCrLf
                            Text1.Text = Text1.Text & " menu (with the date and software version at the top)."
                            Text1.Text = Text1.Text & vbCrLf
                            Text1.Text = Text1.Text & "Turn the unit OFF and back ON if necessary."
                            Text1.Text = Text1.Text & vbCrLf & vbCrLf & "When done, click next to proceed with the upgrade."
                        Else
                            ' With the box unchecked there is no polling to end, so the flag is
                            ' set now and the next Next goes straight to step 3.
                            EndPolling = True
                            Check1.Visible = False
                            Text1.Text = "On the mag's keyboard press 1-C to jump to main menu and then press D-test."
                            Text1.Text = Text1.Text & vbCrLf & vbCrLf & "When done, click next to proceed with the upgrade."
                        End If
                    ElseIf NEXTstep = 3 Then
                        If (Check1.CheckState) Then
                        End If
                        ' Cursor changes, disabling the button and DoEvents let the wait message
                        ' show before the long file read and checksum.
                        Text1.Text = "Validating source file. Please wait."
                        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
                        Text1.Cursor = System.Windows.Forms.Cursors.WaitCursor
                        Command1.Enabled = False
                        System.Windows.Forms.Application.DoEvents()
                        'READ NEW FILE
                        FileGet(FileNUM, FileBYTE, 1)
                        'CHECK SUM NEW FILE
                        FileTotalCSum = Checksum32BIT(FileBYTE, "HEXstring")
                        ' As in frmSUopen: the four stored bytes are taken out of the file total,
                        ' and CompareSoftwareCsum matches the rest against them.
                        CalculatedSoftwareCSum = Hex(CInt("&H" & FileTotalCSum) - FileBYTE(524287) - FileBYTE(524286) - FileBYTE(524285) - FileBYTE(524284))
                        ' Hex drops leading zeros, e.g. "1A2B3C" becomes "001A2B3C" after two
                        ' passes.
                        While Len(CalculatedSoftwareCSum) <> 8
                            CalculatedSoftwareCSum = "0" & CalculatedSoftwareCSum
                        End While
                        Me.Cursor = System.Windows.Forms.Cursors.Arrow
                        Text1.Cursor = System.Windows.Forms.Cursors.Arrow
                        Command1.Enabled = True
                        ' The checksum is checked before CheckDateAndSN because both read
                        ' FileBYTE, and only after a good file is the instrument queried.
                        If CompareSoftwareCsum() = False Then Exit Sub
                        If CheckDateAndSN() = False Then Command1.Text = "&Exit" : Exit Sub
                        'INITIALIZE MSCOMM
                        MSCommUpgrade1.DiscardInBuffer()
                        ' Buffers are emptied so leftover menu text is not taken as the reply to
                        ' "T".
                        MSCommUpgrade1.DiscardOutBuffer()
                        MSCommUpgrade1.Write("T")
                        Text1.Text = "Connecting...."
                        ' Timer counts seconds since midnight and restarts at 0 there, so the wait
                        ' also ends when Timer drops below TimeOut.
                        TimeOut = Microsoft.VisualBasic.Timer
                        Do While Microsoft.VisualBasic.Timer - TimeOut <= 10 And Microsoft.VisualBasic.Timer >= TimeOut
                            System.Windows.Forms.Application.DoEvents()
                            If CLOSED_Renamed = True Then Exit Sub
                            Threading.Thread.Sleep(100)
                            ' The loop leaves on the first non-empty read, so RECVD holds whatever
                            ' came in the first 100 ms slice that had data.
                            RECVD = MSCommUpgrade1.ReadExisting()
                            If RECVD <> "" Then Exit Do
                        Loop
                        If RECVD = "" Then
                            Text1.Text = Text1.Text & vbCrLf & vbCrLf & "No response from the magnetometer." & vbCrLf & "Please check the connections and RS232 port to and from the mag."
                            If Check1.CheckState Then
                                Text1.Text = Text1.Text & vbCrLf & "Power unit OFF to reset."
                            Else
                                Text1.Text = Text1.Text & vbCrLf & vbCrLf
                                Text1.Text = Text1.Text & "Press 1C on the unit's keypad to return to main menu."
                            End If
                            Command1.Focus()
                            Command1.Text = "&Exit"
                        Else
                            ' The reply must be exactly "u"; any other text, including "u" with
                            ' more characters read together, ends the wizard.
                            If RECVD <> "u" Then
                                Text1.Text = Text1.Text & vbCrLf & vbCrLf & "Improper response from the magnetometer." & vbCrLf & "Please check the connections and RS232 port to and from the mag."
                                If Check1.CheckState Then
                                    Text1.Text = Text1.Text & vbCrLf & "Power unit OFF to reset."
                                Else
                                    Text1.Text = Text1.Text & vbCrLf & vbCrLf
                                    Text1.Text = Text1.Text & "Press 1C on the unit's keypad to return to main menu."
                                End If
                                Command1.Text = "&Exit"
                                Command1.Focus()
                            Else
                                ' The first stage sends 512 blocks of 1024 bytes, file offsets 0
                                ' to 524287, checking ABORT after each block.
                                Command1.Text = "&Stop"
                                ABORT = False
                                'SEND FILE
                                For I = 0 To 511 Step 1
                                    For J = 0 To 1023 Step 1
                                        DataARRAY(J) = FileBYTE(I * 1024 + J)
                                    Next
                                    ' A closed port is skipped rather than written, and the loop
                                    ' still runs to its end or to ABORT.
                                    If MSCommUpgrade1.IsOpen Then
                                        MSCommUpgrade1.Write(DataARRAY, 0, 1024)
                                    End If
                                    System.Windows.Forms.Application.DoEvents()
                                    If ABORT = True Then
                                        If CLOSED_Renamed = True Then Exit Sub
                                        Text1.Text = "Data transfer has been interrupted." & vbCrLf
                                        If Check1.CheckState Then
                                            Text1.Text = Text1.Text & vbCrLf & "Power unit OFF to reset."
                                        Else
                                            Text1.Text = Text1.Text & vbCrLf & vbCrLf
                                            Text1.Text = Text1.Text & "Press 1C on the unit's keypad to return to main menu."
                                        End If
                                        Command1.Text = "&Exit"
                                        Exit Sub
                                    Else
                                        ' Counts kilobytes sent and a share of 770, e.g. I = 384
                                        ' gives "385 kB." and 384 / 770, shown as "50%".
                                        Text1.Text = "Transferring data. Please wait......" & vbCrLf & VB6.Format(CStr(I + 1), "000") + " kB.   " & VB6.Format(I / 770, "0%")
                                    End If
                                Next
                                ' Cleared so the wait below needs new data after the first stage.
                                RECVD = ""
' Between the two stages any received text from the instrument lets sending go on. Until then, or
' until Stop or closing sets ABORT, this keeps reading and pumping messages.
waitagain:
                                If MSCommUpgrade1.IsOpen Then RECVD = MSCommUpgrade1.ReadExisting()
                                System.Windows.Forms.Application.DoEvents()
                                Do While RECVD = "" AndAlso ABORT = False
                                    GoTo waitagain
                                Loop
                                ' The second stage sends 257 blocks of 1000 bytes from offset
                                ' 524288; the last block ends at 524288 + 256000 + 999 = 781287,
                                ' the last index of FileBYTE.
                                For I = 0 To 256 Step 1
                                    For J = 0 To 999 Step 1
                                        DataARRAY(J) = FileBYTE(512 * 1024 + I * 1000 + J)
                                    Next
                                    ' Unlike the first stage, ABORT is also checked before
                                    ' writing, so a stop seen during the wait sends nothing more.
                                    If MSCommUpgrade1.IsOpen AndAlso ABORT = False Then
                                        MSCommUpgrade1.Write(DataARRAY, 0, 1000)
                                    End If
                                    System.Windows.Forms.Application.DoEvents()
                                    If ABORT = True Then
                                        If CLOSED_Renamed = True Then Exit Sub
                                        Text1.Text = "Data transfer has been interrupted." & vbCrLf
                                        If Check1.CheckState Then
                                            Text1.Text = Text1.Text & vbCrLf & "Power unit OFF to reset."
                                        Else
                                            Text1.Text = Text1.Text & vbCrLf & vbCrLf
                                            Text1.Text = Text1.Text & "Press 1C on the unit's keypad to return to main menu."
                                        End If
                                        Command1.Text = "&Exit"
                                        Exit Sub
                                    Else
                                        Text1.Text = "Transferring data. Please wait......" & vbCrLf & VB6.Format(CStr(512 + I + 1), "000") + " kB.   " & VB6.Format((I + 512) / 770, "0%")
                                    End If
                                Next
                                ' Reached after the loop only when ABORT was set during the last
                                ' block.
                                If ABORT = True Then
                                    If CLOSED_Renamed = True Then Exit Sub
                                    Text1.Text = "Data transfer has been interrupted."
                                    If Check1.CheckState Then
                                        Text1.Text = Text1.Text & vbCrLf & "Power unit OFF to reset."
                                    Else
                                        Text1.Text = Text1.Text & vbCrLf & vbCrLf
                                        Text1.Text = Text1.Text & "Press 1C on the unit's keypad to return to main menu."
                                    End If
                                    Command1.Text = "&Exit"
                                    Exit Sub
                                Else
                                    Me.Cursor = System.Windows.Forms.Cursors.Arrow
                                    Text1.Cursor = System.Windows.Forms.Cursors.Arrow
                                    TimeOut = Microsoft.VisualBasic.Timer
                                    ' Spins for about one second without pumping messages, so the
                                    ' form does not respond during it.
                                    Do While Microsoft.VisualBasic.Timer - TimeOut <= 1 And Microsoft.VisualBasic.Timer >= TimeOut
                                    Loop
                                    Command1.Text = "Waiting"
                                    ckSum = ""
                                    ' First round: four "x" sends, each waiting up to 2 s until
                                    ' exactly one byte is buffered; the byte is not read here.
                                    For I = 0 To 3 Step 1
                                        MSCommUpgrade1.Write("x")
                                        TimeOut = Microsoft.VisualBasic.Timer
                                        Do While Microsoft.VisualBasic.Timer - TimeOut <= 2 And Microsoft.VisualBasic.Timer >= TimeOut
                                            If MSCommUpgrade1.BytesToRead = 1 Then Exit Do
                                            System.Windows.Forms.Application.DoEvents()
                                            If CLOSED_Renamed = True Then Exit Sub
                                        Loop
                                    Next
                                    ' Second round of four "x" sends, now reading each reply byte
                                    ' so the next wait starts from an empty buffer.
                                    For I = 0 To 3 Step 1
                                        MSCommUpgrade1.Write("x")
                                        TimeOut = Microsoft.VisualBasic.Timer
                                        Do While Microsoft.VisualBasic.Timer - TimeOut <= 2 And Microsoft.VisualBasic.Timer >= TimeOut
                                            If MSCommUpgrade1.BytesToRead = 1 Then Exit Do
                                            System.Windows.Forms.Application.DoEvents()
                                            If CLOSED_Renamed = True Then Exit Sub
                                        Loop
                                        ' ReadByte is called only when a byte is buffered, so it
                                        ' does not wait for the read timeout.
                                        If MSCommUpgrade1.BytesToRead > 0 Then MSCommUpgrade1.ReadByte()
                                    Next
                                    ' "U" ends the exchange; no reply to it is read.
                                    MSCommUpgrade1.Write("U")
                                    Text1.Text = Text1.Text & vbCrLf & "UTM table is programmed."
                                    Text1.Text = Text1.Text & vbCrLf & "Press 1-C and D, then 2 to make sure the 8-bit & 16-bit checksums are correct."
                                End If
                                Command1.Text = "&Exit"
                            End If
                        End If
                    End If
                End If
            End If
        End If
        Exit Sub
' Any runtime error after step 1 armed the handler lands here, reports the port and offers Exit.
MSCommConfiguration_MSCtrlError_Renamed:
        Text1.Text = "Connection to COM" & MSCommUpgrade1.PortName & " failed." & vbCrLf & "Verify port settings, connections and repeat upgrade procedure step by step."
        Command1.Text = "&Exit"
        Exit Sub
    End Sub

    ''' <summary>
    ''' Shows the main form's open dialog, opens the chosen file in binary mode under a new FileNUM
    ''' and returns True; cancelling or failing returns False.
    ''' </summary>
    Private Function OpenFile() As Boolean
        OpenFile = False
        ' Cancel is raised as error 32755 so that both cancel and real failures leave through the
        ' same handler.
        On Error GoTo OpenErr
        With frmLorriVioW
            .CommonDialog1Open.Filter = "Source File (Serial Number.src)|*.src|All Files (*.*)|*.*"
            .CommonDialog1Open.CheckFileExists = True
            .CommonDialog1Open.CheckPathExists = True
            .CommonDialog1Open.ShowReadOnly = False
            .CommonDialog1Open.Title = "Locate source file"
            .CommonDialog1Open.FileName = ""
            If .CommonDialog1Open.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Err.Raise(32755)
            FileNAME = .CommonDialog1Open.FileName
            ' FreeFile gives an unused file number, which the step 3 FileGet needs.
            FileNUM = FreeFile()
            FileOpen(FileNUM, FileNAME, OpenMode.Binary, OpenAccess.Default, OpenShare.Default)
        End With
        Command1.Text = "&Next"
        Command1.TabIndex = 0
        Command1.Focus()
        OpenFile = True
        ' Keeps the folder part for the next dialog, e.g. "C:\data\a.src" minus "a.src" gives
        ' "C:\data\".
        frmLorriVioW.CommonDialog1Open.InitialDirectory = VB.Left(frmLorriVioW.CommonDialog1Open.FileName, Len(frmLorriVioW.CommonDialog1Open.FileName) - Len(Path.GetFileName(frmLorriVioW.CommonDialog1Open.FileName)))
        Exit Function
OpenErr:
        ' On cancel at step 2, NEXTstep goes back to 1 so the next Next shows the dialog again.
        If Err.Number = 32755 Then
            If NEXTstep = 2 Then NEXTstep = 1
        Else
            Text1.Text = "ERROR. " & Err.Number & vbCrLf & Err.Description
            ' FileClose without arguments closes every file opened with FileOpen.
            FileClose()
            Command1.Text = "&Exit"
            Command1.Focus()
        End If
        Exit Function
    End Function

    ''' <summary>
    ''' Stores the typed character in Command_Renamed, where the PortPoll loop picks it up and sends
    ''' it.
    ''' </summary>
    Private Sub Command1_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs)
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Command_Renamed = Chr(KeyAscii)
        eventArgs.KeyChar = Chr(KeyAscii)
        ' Character 0 is marked handled so it is not processed further.
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub frmUTM_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Call Initialize()
    End Sub

    ''' <summary>
    ''' Closes the port and sets ABORT and CLOSED_Renamed so that any send or wait loop still
    ''' running in Command1_Click or PortPoll leaves after its next DoEvents.
    ''' </summary>
    Private Sub frmUTM_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        MSCommUpgrade1.Close()
        ABORT = True
        CLOSED_Renamed = True
        FileClose()
    End Sub

    ''' <summary>
    ''' Sends "V" and checks the reply against the file: the serial number stored in the file must
    ''' appear in it, and the reply's date must not be later than the date stored in the file unless
    ''' the user agrees. Returns True to go on.
    ''' </summary>
    Private Function CheckDateAndSN() As Boolean
        Dim LenUTM As Object
        Dim SerialNumber As String = ""
        CheckDateAndSN = False
        On Error GoTo Software_Renamed
        MSCommUpgrade1.DiscardInBuffer()
        MSCommUpgrade1.Write("V")
        System.Windows.Forms.Application.DoEvents()
        TimeOut = Microsoft.VisualBasic.Timer
        ' Waits 0.1 s, pumping messages, for the reply to arrive.
        Do While Microsoft.VisualBasic.Timer - TimeOut <= 0.1 And Microsoft.VisualBasic.Timer >= TimeOut
            System.Windows.Forms.Application.DoEvents()
        Loop
        Response = MSCommUpgrade1.ReadExisting()
        ' With no reply both checks are skipped and the upgrade goes on.
        If Response = "" Then
            CheckDateAndSN = True
            Exit Function
        Else
            'READ SERIAL NUMBER FROM SRF FILE
            For I = 1 To FileBYTE(516080) Step 1
                ' The serial number is length-prefixed: the byte at 516080 is the count, e.g. 5
                ' takes characters from 516081 to 516085.
                SerialNumber = SerialNumber & Chr(FileBYTE(516080 + I))
            Next
            'CHECK IF SERIAL NUMBER MATCHES
            If InStr(1, Response, SerialNumber, CompareMethod.Text) = 0 Then
                ' The match is a case-insensitive search for the serial number anywhere in the
                ' reply.
                Text1.Text = Text1.Text & vbCrLf & vbCrLf & "Serial number miss-match" & vbCrLf & "This source file is not intended to this magnetometer." & vbCrLf & "Contact Fieldline Instruments for assistance."
            Else
                Dim TimeUnit As Integer = ConvertDates(Response)
                ' -1 comes from ConvertDates when the reply has only one piece.
                If TimeUnit = -1 Then
                    Text1.Text = Text1.Text & vbCrLf & vbCrLf & "Calculation error."
                Else
                    'DETERMINE LENGTH OF BUFFER (2 MOST SIGNIFICANT BYTES AT THE END)
                    LenUTM = 516096
                    ' Where the byte at 516096 is 0xFF the base moves to 479232.
                    If (FileBYTE(LenUTM) = &HFF) Then LenUTM = 479232
                    ' Adds a big-endian 16-bit offset, e.g. bytes 0x01 and 0x20 give 288, so the
                    ' string starts at 516096 + 288 = 516384.
                    LenUTM = LenUTM + (FileBYTE(524280) * 256 + FileBYTE(524281))
                    'COMPARE DATES
                    SerialNumber = ""
                    ' Another length-prefixed string, read the same way as the serial number; an
                    ' offset past the end of FileBYTE raises an error that goes to
                    ' Software_Renamed.
                    For I = 1 To FileBYTE(LenUTM) Step 1
                        SerialNumber = SerialNumber & Chr(FileBYTE(LenUTM + I))
                    Next
                    Dim TimeSRF As String = ConvertDates(SerialNumber)
                    If TimeSRF < 0 Then
                        Text1.Text = "Calculation error."
                    ElseIf TimeUnit <= TimeSRF Then
                        CheckDateAndSN = True
                        Exit Function
                    Else
                        ' DefaultButton2 makes No the default answer.
                        If VB.MsgBox("You are trying to upload an older software version." & vbCrLf & "Do you want to continue?.", CType(MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, MsgBoxStyle)) = MsgBoxResult.No Then
                            Text1.Text = "Upgrade terminated."
                        Else
                            CheckDateAndSN = True
                            Exit Function
                        End If
                    End If
                End If
            End If
        End If
        ' Every failed check above falls through to here to add the reset hint.
        If Check1.CheckState Then
            Text1.Text = Text1.Text & vbCrLf & vbCrLf & "Power unit OFF to reset."
        Else
            Text1.Text = Text1.Text & vbCrLf & vbCrLf
            Text1.Text = Text1.Text & "Press 1C on the unit's keypad to return to main menu."
        End If
        Exit Function
' Any runtime error, such as a port write failure or an index past FileBYTE, ends here with False.
Software_Renamed:
        Text1.Text = "ERROR " & Err.Number & ".  Software upgrade interrupted. "
        If Check1.CheckState Then
            Text1.Text = Text1.Text & vbCrLf & vbCrLf & "Power unit OFF to reset."
        Else
            Text1.Text = Text1.Text & vbCrLf & vbCrLf
            Text1.Text = Text1.Text & "Press 1C on the unit's keypad to return to main menu."
        End If
        Exit Function
    End Function

    Private Function ROMAN(ByVal RomanNumber As String) As Short
        Select Case RomanNumber
            Case "I" : ROMAN = 1
            Case "II" : ROMAN = 2
            Case "III" : ROMAN = 3
            Case "IV" : ROMAN = 4
            Case "V" : ROMAN = 5
            Case "VI" : ROMAN = 6
            Case "VII" : ROMAN = 7
            Case "VIII" : ROMAN = 8
            Case "IX" : ROMAN = 9
            Case "X" : ROMAN = 10
            Case "XI" : ROMAN = 11
            Case "XII" : ROMAN = 12
            Case Else : ROMAN = 0
        End Select
    End Function

    ''' <summary>
    ''' Turns the last date in a text into one number, year * 65536 + month * 256 + day, so later
    ''' dates give larger values.
    ''' </summary>
    Private Function ConvertDates(ByVal MyDate As String) As Integer
        ' TMP is used as an array of the pieces that SplitLine returns for a space separator.
        Dim TMP As Object = SplitLine(MyDate, " ", -1)
        If UBound(TMP) = 0 Then
            ConvertDates = -1
        Else
            ' Searches back from the last piece, up to 51 pieces, for the first numeric one, which
            ' is taken as the year.
            For I = 0 To 50 Step 1
                If IsNumeric(TMP(UBound(TMP) - I)) Then
                    Exit For
                End If
            Next
            ' The piece before the year is a Roman month and the one before that the day, e.g. 15,
            ' VI, 20 gives 20 * 65536 + 6 * 256 + 15 = 1312271.
            ConvertDates = Val(TMP(UBound(TMP) - I)) * &H10000 + ROMAN(TMP(UBound(TMP) - I - 1)) * 256 + Val(TMP(UBound(TMP) - I - 2))
        End If
    End Function

    Public Sub mnuHTMLHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
    End Sub

    Public Sub mnuReadme_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Call GetHelp("Upgrade.txt")
    End Sub

    ''' <summary>
    ''' Gives the user a terminal to the instrument at the main port's settings: typed keys are sent
    ''' and received text is appended to Text1 until EndPolling or closing.
    ''' </summary>
    Private Sub PortPoll()
        MSCommUpgrade1.BaudRate = frmLorriVioW.SerialPort1.BaudRate
        MSCommUpgrade1.Parity = frmLorriVioW.SerialPort1.Parity
        MSCommUpgrade1.DataBits = frmLorriVioW.SerialPort1.DataBits
        MSCommUpgrade1.StopBits = frmLorriVioW.SerialPort1.StopBits
        lblCommand.Visible = True
        lblCommand.Text = ""
        ' Each pass sends at most one pending key and reads whatever is buffered, pumping messages
        ' in between so clicks and keys reach their handlers.
        Do
            If CLOSED_Renamed Then Exit Sub
            ' Focus stays on Command1 so typed keys reach Command1_KeyPress.
            Command1.Focus()
            System.Windows.Forms.Application.DoEvents()
            If Command_Renamed <> "" Then
                lblCommand.Text = "   Sent command   " & Command_Renamed
                Text1.Text = ""
                MSCommUpgrade1.Write(Command_Renamed)
                Command_Renamed = ""
            End If
            System.Windows.Forms.Application.DoEvents()
            If MSCommUpgrade1.BytesToRead <> 0 Then
                Text1.Text = Text1.Text & MSCommUpgrade1.ReadExisting()
            End If
            System.Windows.Forms.Application.DoEvents()
        Loop While Not EndPolling And Not CLOSED_Renamed
        lblCommand.Text = ""
        lblCommand.Visible = False
        ' Closes, switches to 115200 8N1 with a 200 ms read timeout and reopens for the transfer.
        MSCommUpgrade1.Close()
        MSCommUpgrade1.BaudRate = 115200
        MSCommUpgrade1.Parity = System.IO.Ports.Parity.None
        MSCommUpgrade1.DataBits = 8
        MSCommUpgrade1.StopBits = System.IO.Ports.StopBits.One
        MSCommUpgrade1.ReadTimeout = 200
        MSCommUpgrade1.NewLine = vbCrLf
        MSCommUpgrade1.Handshake = System.IO.Ports.Handshake.None
        MSCommUpgrade1.Open()
        ' Calls the click handler again; with EndPolling now set, it advances the wizard.
        Call Command1_Click(Command1, New System.EventArgs())
        Exit Sub
    End Sub

    ''' <summary>
    ''' Sends "u" at 9600 baud with the main port's framing, waits 0.1 s, then sets the port to
    ''' 115200 8N1.
    ''' </summary>
    Private Sub GSM90()
        'THIS PROCEDURE IS USED WITH THE GSM-90 MAG. CHANGE BAUD RATE
        MSCommUpgrade1.BaudRate = 9600
        MSCommUpgrade1.Parity = frmLorriVioW.SerialPort1.Parity
        MSCommUpgrade1.DataBits = frmLorriVioW.SerialPort1.DataBits
        MSCommUpgrade1.StopBits = frmLorriVioW.SerialPort1.StopBits
        MSCommUpgrade1.Write("u")
        TimeOut = VB.Timer()
        Do
            System.Windows.Forms.Application.DoEvents()
        Loop While VB.Timer - TimeOut < 0.1
        MSCommUpgrade1.BaudRate = 115200
        MSCommUpgrade1.Parity = System.IO.Ports.Parity.None
        MSCommUpgrade1.DataBits = 8
        MSCommUpgrade1.StopBits = System.IO.Ports.StopBits.One
    End Sub

    ''' <summary>
    ''' Builds the stored checksum from bytes 524284 to 524287 as 8 hex digits and compares it with
    ''' CalculatedSoftwareCsum; on a mismatch it reports and turns the button into Exit.
    ''' </summary>
    Private Function CompareSoftwareCsum() As Boolean
        Dim StoredCSum As String
        CompareSoftwareCsum = False
        StoredCSum = ""
        ' The first byte goes first, so bytes 0x01, 0x0A, 0xFF, 0x00 give "010AFF00".
        For I = 0 To 3 Step 1
            cksumByte = Hex(FileBYTE(524284 + I))
            ' Pads one-digit bytes, e.g. 0x0A is "A" and becomes "0A", so every byte adds exactly
            ' two characters.
            If Len(cksumByte) < 2 Then cksumByte = "0" & cksumByte
            StoredCSum = StoredCSum & cksumByte
        Next
        ' Hex gives upper-case digits on both sides, so the text comparison matches equal values.
        If CalculatedSoftwareCSum <> StoredCSum Then
            VB.MsgBox("Corrupted source file." & vbCrLf & "Software upgrade cannot continue." & vbCrLf & "Contact Fieldline Instruments for assistance.", CType(MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, MsgBoxStyle))
            If Check1.CheckState Then
                Text1.Text = vbCrLf & "Power unit OFF to reset."
            Else
                Text1.Text = vbCrLf & "Press 1C on the unit's keypad to return to main menu."
            End If
            Me.Cursor = System.Windows.Forms.Cursors.Arrow
            Text1.Cursor = System.Windows.Forms.Cursors.Arrow
            Command1.Enabled = True
            Command1.Text = "&Exit"
            Command1.Focus()
        Else
            CompareSoftwareCsum = True
        End If
    End Function

    ''' <summary>
    ''' Returns the wizard to step 0 with the welcome text, the main form's port name and folder, a
    ''' 115200 8N1 port and all flags cleared; runs on load and on Start Again.
    ''' </summary>
    Private Sub Initialize()
        Me.Text = "Fieldline Instruments GPS UTM table upgrade "
        Command1.Text = "&Next"
        NEXTstep = 0
        Text1.Text = "Welcome to the Fieldline Instruments' GPS UTM table upgrade utility for" & vbCrLf & "VERSION 7   GSM-19 and GSMP-30 magnetometers." & vbCrLf & vbCrLf & "Please follow the step by step instructions provided in this window. " & vbCrLf & vbCrLf & "Press 'Next' to continue."
        CommonDialog1Open.InitialDirectory = frmLorriVioW.CommonDialog1Open.InitialDirectory
        MSCommUpgrade1.PortName = frmLorriVioW.SerialPort1.PortName
        MSCommUpgrade1.BaudRate = 115200
        MSCommUpgrade1.Parity = System.IO.Ports.Parity.None
        MSCommUpgrade1.DataBits = 8
        MSCommUpgrade1.StopBits = System.IO.Ports.StopBits.One
        MSCommUpgrade1.NewLine = vbCrLf
        ' Cleared so loops run again after Start Again.
        CLOSED_Renamed = False
        Check1.Visible = False
        EndPolling = False
    End Sub
End Class
