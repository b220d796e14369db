' Runs a step-by-step firmware upgrade wizard over a serial port. Each click of Command1 advances
' NEXTstep, which in turn opens the port, picks a 524288-byte .bin file, optionally relays typed
' keys to the device, and then validates and sends the file. Validation checks the checksum stored
' in the file's last four bytes, then asks the device with "V" and compares the serial number and
' software date held in the image. The transfer handshakes with "U"/"u", sends 512 blocks of 1024
' bytes, reads back a four-byte total checksum and waits for "!" while the device reprograms. The
' form-level flags ABORT, CLOSED_Renamed and EndPolling let the Stop button, closing the form and
' the next click break out of loops that yield through DoEvents.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports System
Imports System.IO
Imports System.IO.Ports


Friend Class frmSUopen
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Wizard step: 0 after Initialize, 1 once the port is open, 2 after the file is chosen, 3 for
    ''' validation and transfer. OpenFile may send 2 back to 1.
    ''' </summary>
    Dim NEXTstep As Short
    Dim FileNUM As Short
    Dim FileNAME As String
    ''' <summary>
    ''' Hex string from Checksum32BIT over the whole image. It is compared at the end with the four
    ''' bytes the device sends back.
    ''' </summary>
    Dim FileTotalCSum As Object
    ''' <summary>
    ''' Starts as a number (the file total less the values of its last four bytes) and ends as an
    ''' 8-digit hex string that CompareSoftwareCsum checks against those four bytes.
    ''' </summary>
    Dim CalculatedSoftwareCSum As Object
    ''' <summary>
    ''' Holds the full image at indices 0 to 524287, the exact length OpenFile demands of the chosen
    ''' file.
    ''' </summary>
    Dim FileBYTE(524287) As Byte
    Dim RECVD As String
    Dim cksumByte As String
    ''' <summary>
    ''' Start value of VB.Timer (seconds since midnight) for the wait loops. Each loop also stops if
    ''' Timer falls below it, as happens when Timer wraps at midnight.
    ''' </summary>
    Dim TimeOut As Object
    ''' <summary>
    ''' Loop counter kept as a field and used by Command1_Click, CheckDateAndSN, CompareSoftwareCsum
    ''' and ConvertDates. None of them may call another of these while partway through a loop over
    ''' I.
    ''' </summary>
    Dim I As Object
    Dim Response As String
    ''' <summary>
    ''' Set by the Stop button and by FormClosed. The transfer loop reads it after each 1024-byte
    ''' block.
    ''' </summary>
    Private ABORT As Boolean
    ''' <summary>
    ''' Set only in FormClosed and cleared by Initialize. Loops that yield through DoEvents return
    ''' at once when it is True, without writing to the form.
    ''' </summary>
    Private CLOSED_Renamed As Boolean
    ''' <summary>
    ''' Last character typed while Command1 has focus. PortPoll sends it to the port and then clears
    ''' it.
    ''' </summary>
    Dim Command_Renamed As String
    ''' <summary>
    ''' Ends the PortPoll loop. It is also set directly when Check1 is unchecked, so step 2 does not
    ''' wait for a click to stop polling.
    ''' </summary>
    Private EndPolling As Boolean

    Public Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        Dim t As Object
        Dim TotalCSum As String

        If Command1.Text = "&Exit" Then
            ' FileClose with no argument closes every file opened through FileOpen, including
            ' FileNUM.
            FileClose()
            Me.Close()
            Exit Sub

        ElseIf Command1.Text = "&Start Again" Then
            ' The port is closed here because Initialize resets NEXTstep to 0, and the next click
            ' reopens it in step 1.
            MSCommUpgrade1.Close()
            Initialize()
            Exit Sub

        ElseIf Command1.Text = "&Stop" Then
            ' Only raises the flag; the transfer loop notices it at the DoEvents after the block
            ' being sent.
            ABORT = True
            Exit Sub
        End If

        If Command1.Text = "&Next" Then
            ' While PortPoll is looping in step 2, a click only ends polling. PortPoll then calls
            ' this handler itself to run step 3. Advancing here as well would start step 3 while
            ' the poll loop is still running.
            If NEXTstep = 2 And EndPolling = False Then
                EndPolling = True
                Exit Sub
            End If
            NEXTstep = NEXTstep + 1
            Dim MyData(1023) As Byte
            TotalCSum = ""
            If NEXTstep = 1 Then
                ' This handler is set only in the call that runs step 1. A failed Open jumps to
                ' OPENposERR, which sets the button to Exit.
                On Error GoTo OPENposERR
                MSCommUpgrade1.Open()

                Text1.Text = "The current active serial port is COM" & MSCommUpgrade1.PortName & "." & vbCrLf & "Make sure the RS232 port of the mag is connected to it." & vbCrLf & "For GSM-19 and GSMP-30 units the rate will be set automatically." & vbCrLf & vbCrLf
                Text1.Text = Text1.Text & "For GSM-90 units, you must check the GSM-90 option and set"
                Text1.Text = Text1.Text & vbCrLf & "the baudrate. Close this utility if you need to change the rate."
                Text1.Text = Text1.Text & vbCrLf
                Text1.Text = Text1.Text & vbCrLf & "Click next to locate and open the source file."
                Check1.Visible = True
                Exit Sub
            ElseIf NEXTstep = 2 Then
                'Here we Open and check the source file
                If OpenFile() = False Then Exit Sub
                ' With Check1 checked, PortPoll runs a simple terminal inside this click until the
                ' next Next. Otherwise EndPolling is set now, so the next click goes straight to
                ' step 3.
                If Check1.CheckState <> System.Windows.Forms.CheckState.Unchecked Then
                    Text1.Text = "Send the command ? and make sure you are seeing the main" & vbCrLf
                    Text1.Text = Text1.Text & " menu (with the date and software version at the top)."
                    Text1.Text = Text1.Text & vbCrLf
                    Text1.Text = Text1.Text & "Turn the unit OFF and back ON if necessary."
                    Text1.Text = Text1.Text & vbCrLf & vbCrLf & "When done, click next to proceed with the upgrade."
                    ' PortPoll does not return until polling ends and it has re-entered this
                    ' handler for step 3.
                    PortPoll()
                    Exit Sub
                Else
                    EndPolling = True
                    Check1.Visible = False
                    Text1.Text = "On the mag's keyboard press 1-C to jump to main menu and then press D-test."
                    Text1.Text = Text1.Text & vbCrLf & vbCrLf & "When done, click next to proceed with the upgrade."
                    Exit Sub
                End If

            ElseIf NEXTstep = 3 Then
                ' With Check1 checked, GSM90 moves the port to 115200 8N1 before any validation
                ' traffic.
                If Check1.CheckState <> System.Windows.Forms.CheckState.Unchecked Then GSM90()
                Text1.Text = "Validating source file. Please wait."
                Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
                Text1.Cursor = System.Windows.Forms.Cursors.WaitCursor
                Command1.Enabled = False
                ' Lets the message and wait cursor repaint before the whole file is read.
                System.Windows.Forms.Application.DoEvents()
                'Calculate Bin file Total Checksum
                FileGet(FileNUM, FileBYTE, 1)
                FileTotalCSum = Checksum32BIT(FileBYTE, "HEXstring")
                ' The last four bytes are subtracted one by one as values. Example: a total of
                ' "0001A32A" less bytes 00 01 A1 C4 (sum 0x166) gives 0x1A1C4, which matches the
                ' stored bytes.
                CalculatedSoftwareCSum = CInt("&H" & FileTotalCSum) - FileBYTE(524287)
                CalculatedSoftwareCSum = CalculatedSoftwareCSum - FileBYTE(524286)
                CalculatedSoftwareCSum = CalculatedSoftwareCSum - FileBYTE(524285)
                CalculatedSoftwareCSum = CalculatedSoftwareCSum - FileBYTE(524284)
                CalculatedSoftwareCSum = Hex(CalculatedSoftwareCSum)
                ' Hex drops leading zeros, so 0x1A1C4 becomes "1A1C4" and is padded to "0001A1C4"
                ' to match the 8-digit string built from the bytes.
                While Len(CalculatedSoftwareCSum) <> 8
                    CalculatedSoftwareCSum = "0" & CalculatedSoftwareCSum
                End While
                'Here we compare softwawre CSums, serial numbers and date
                If CompareSoftwareCsum() = False Then Exit Sub
                If CheckDateAndSN() = False Then
                    Me.Cursor = System.Windows.Forms.Cursors.Arrow
                    Text1.Cursor = System.Windows.Forms.Cursors.Arrow
                    Command1.Enabled = True
                    Command1.Focus()
                    Command1.Text = "&Exit"
                    Exit Sub
                End If
                Me.Cursor = System.Windows.Forms.Cursors.Arrow
                Text1.Cursor = System.Windows.Forms.Cursors.Arrow
                Command1.Enabled = True
                ' Handshake: the device must answer with the single character "u" within about one
                ' second.
                MSCommUpgrade1.Write("U")
                Text1.Text = "Connecting...."
                TimeOut = VB.Timer
                While VB.Timer - TimeOut <= 1 And VB.Timer >= TimeOut
                    System.Windows.Forms.Application.DoEvents()
                    ' The wait ends early only when exactly one byte is buffered. If more arrive,
                    ' ReadExisting below returns more than "u" and the reply is rejected.
                    If MSCommUpgrade1.BytesToRead = 1 Then
                        Exit While
                    End If
                End While
                If MSCommUpgrade1.BytesToRead = 0 Then
                    Text1.Text = Text1.Text & vbCrLf & vbCrLf & "No response from the magnetometer." & vbCrLf & "Please check the connections and RS232 port to and from the mag."
                    If Check1.CheckState <> System.Windows.Forms.CheckState.Unchecked Then
                        Text1.Text = Text1.Text & vbCrLf & "Power unit OFF to reset."
                    Else
                        Text1.Text = Text1.Text & vbCrLf & vbCrLf
                        Text1.Text = Text1.Text & "Press 1C on the unit's keypad to return to main menu."
                    End If
                    Command1.Focus()
                    Command1.Text = "&Exit"
                    Exit Sub
                End If
                RECVD = MSCommUpgrade1.ReadExisting()
                If RECVD <> "u" Then
                    Text1.Text = Text1.Text & vbCrLf & vbCrLf & "Improper response from the magnetometer." & vbCrLf & "Please check the connections and RS232 port to and from the mag."
                    If Check1.CheckState <> System.Windows.Forms.CheckState.Unchecked Then
                        Text1.Text = Text1.Text & vbCrLf & "Power unit OFF to reset."
                    Else
                        Text1.Text = Text1.Text & vbCrLf & vbCrLf
                        Text1.Text = Text1.Text & "Press 1C on the unit's keypad to return to main menu."
                    End If
                    Command1.Text = "&Exit"
                    Command1.Focus()
                    Exit Sub
                End If

                Command1.Text = "&Stop"
                ABORT = False
                For I = 0 To 511
                    For t = 0 To 1023
                        MyData(t) = FileBYTE(I * 1024 + t)
                    Next t
                    If MSCommUpgrade1.IsOpen Then MSCommUpgrade1.Write(MyData, 0, 1024)
                    System.Windows.Forms.Application.DoEvents()
                    If ABORT = True Then
                        ' After the form has closed, return without touching its controls.
                        If CLOSED_Renamed = True Then Exit Sub
                        Text1.Text = "Data transfer has been interrupted." & vbCrLf
                        If Check1.CheckState <> System.Windows.Forms.CheckState.Unchecked Then
                            Text1.Text = Text1.Text & vbCrLf & "Power unit OFF to reset."
                        Else
                            Text1.Text = Text1.Text & vbCrLf & vbCrLf
                            Text1.Text = Text1.Text & "Press 1C on the unit's keypad to return to main menu."
                        End If
                        Command1.Text = "&Exit"
                        Exit Sub
                    End If
                    ' Shows the count of blocks sent, e.g. "010 kB" after block I = 9.
                    Text1.Text = "Transferring data. Please wait......" & vbCrLf & VB6.Format(CStr(I + 1), "000") & " kB.   " & VB6.Format(I / 513, "0%")
                Next I

                If ABORT = True Then
                    If CLOSED_Renamed = True Then Exit Sub
                    Text1.Text = "Data transfer has been interrupted."
                    If Check1.CheckState <> System.Windows.Forms.CheckState.Unchecked Then
                        Text1.Text = Text1.Text & vbCrLf & "Power unit OFF to reset."
                    Else
                        Text1.Text = Text1.Text & vbCrLf & vbCrLf
                        Text1.Text = Text1.Text & "Press 1C on the unit's keypad to return to main menu."
                    End If
                    Command1.Text = "&Exit"
                    Exit Sub
                End If

                Me.Cursor = System.Windows.Forms.Cursors.Arrow
                Text1.Cursor = System.Windows.Forms.Cursors.Arrow
                'PRINT TOTAL CHECKSUM
                TimeOut = VB.Timer
' Spins for just over one second without yielding before the checksum is requested. The button
' text becomes "Waiting" once the delay ends.
Repeat1B:       If VB.Timer - TimeOut > 1 Or VB.Timer < TimeOut Then
                    Command1.Text = "Waiting"

                Else : GoTo Repeat1B
                End If

                'Request total checksum
                For I = 1 To 4
                    ' Stale input is dropped before each "U", so the byte read below is the reply
                    ' to that request.
                    MSCommUpgrade1.DiscardInBuffer()
                    MSCommUpgrade1.Write("U")
                    TimeOut = VB.Timer
                    While VB.Timer - TimeOut <= 2 And VB.Timer >= TimeOut
                        System.Windows.Forms.Application.DoEvents()
                        If MSCommUpgrade1.BytesToRead = 1 Then
                            Exit While
                        End If
                    End While
                    If MSCommUpgrade1.BytesToRead = 0 Then
                        Text1.Text = "No response from the magnetometer." & vbCrLf & "Please check the connections and RS232 port to and from the mag."
                        If Check1.CheckState <> System.Windows.Forms.CheckState.Unchecked Then
                            Text1.Text = Text1.Text & vbCrLf & "Power unit OFF to reset."
                        Else
                            Text1.Text = Text1.Text & vbCrLf & vbCrLf
                            Text1.Text = Text1.Text & "Press 1C on the unit's keypad to return to main menu."
                        End If
                        Command1.Text = "&Exit"
                        Command1.Focus()
                        Exit Sub
                    End If
                    ' ReadByte returns the byte as an integer. Hex turns it back into digits, e.g.
                    ' 10 becomes "A" and is padded to "0A". The four replies are concatenated
                    ' first to last into 8 hex digits.
                    RECVD = MSCommUpgrade1.ReadByte()
                    cksumByte = Hex(RECVD)
                    If Len(cksumByte) < 2 Then cksumByte = "0" & cksumByte
                    TotalCSum = TotalCSum & cksumByte
                Next I

                ' Compared as strings against the file's total from Checksum32BIT. On a mismatch,
                ' no final "U" is sent.
                If FileTotalCSum <> TotalCSum Then
                    Text1.Text = "Error during transfer." & vbCrLf & FileTotalCSum & " and  " & TotalCSum & "Total checksums are not the same." & vbCrLf
                    If Check1.CheckState <> System.Windows.Forms.CheckState.Unchecked Then
                        Text1.Text = Text1.Text & vbCrLf & "Power unit OFF to reset. Repeat upgrade procedure."
                    Else
                        Text1.Text = Text1.Text & vbCrLf & vbCrLf
                        Text1.Text = Text1.Text & "Press 1C on the unit's keypad to return to main menu."
                        Text1.Text = Text1.Text & vbCrLf & "Repeat upgrade procedure."
                    End If
                    Command1.Focus()
                    Command1.Text = "&Exit"
                    Exit Sub
                End If

                'Jump into UPGRADE mode
                MSCommUpgrade1.Write("U")
                ' The loop below runs while the elapsed time is at most 29 s; for example, at 29.5
                ' s, 30 - 29.5 = 0.5 is below 1. A read of exactly "!" ends it sooner. The
                ' countdown shows 30 - Int(elapsed).
                TimeOut = VB.Timer
                ' Wait up to 30 seconds while the GSM90 reprograms the FLASH ROM.
                While 30 - VB.Timer + TimeOut >= 1 And VB.Timer >= TimeOut
                    Text1.Text = "Total Checksum: " & FileTotalCSum & " = " & TotalCSum & vbCrLf & vbCrLf & "Data transfer completed." & vbCrLf & vbCrLf & "Wait until the flash is reprogrammed... " & CStr(30 - Int(VB.Timer - TimeOut))
                    If MSCommUpgrade1.BytesToRead Then
                        RECVD = MSCommUpgrade1.ReadExisting()
                        ' The "!" must arrive on its own in one ReadExisting; a longer string does
                        ' not match, and the loop runs on to its time limit.
                        If RECVD = "!" Then
                            Exit While
                        End If
                    End If
                    System.Windows.Forms.Application.DoEvents()
                    If CLOSED_Renamed = True Then Exit Sub
                End While
                Text1.Text = "Total Checksum: " & FileTotalCSum & " = " & TotalCSum & vbCrLf & vbCrLf & "Data transfer completed." & vbCrLf & vbCrLf
                If Check1.CheckState = System.Windows.Forms.CheckState.Unchecked Then
                    Text1.Text = Text1.Text & "Press 1C to reboot."
                Else
                    Text1.Text = Text1.Text & "Turn GSM-90 OFF and back ON to reboot."
                End If

                Command1.Text = "&Exit"
                Command1.Focus()
                ' The port is closed only on this success path and by Start Again.
                MSCommUpgrade1.Close()
                Exit Sub

' Reached only through the On Error set in step 1, when MSCommUpgrade1.Open fails.
OPENposERR:     'Communication Port Open failed
                Text1.Text = "Connection to COM" & MSCommUpgrade1.PortName & " failed." & vbCrLf & "Verify port settings, connections and repeat upgrade procedure step by step."
                Command1.Text = "&Exit"

            End If
        End If

    End Sub

    ''' <summary>
    ''' Returns True only when a file of exactly 524288 bytes is open as FileNUM. The file is left
    ''' open for step 3's FileGet and is closed by Exit or form close.
    ''' </summary>
    Private Function OpenFile() As Boolean

        OpenFile = False
        On Error GoTo Open1Err

        With My.Forms.frmLorriVioW
            .CommonDialog1Open.Filter = "Source File (Serial Number.bin)|*.bin|All Files (*.*)|*.*"
            .CommonDialog1Open.CheckFileExists = True
            .CommonDialog1Open.CheckPathExists = True
            .CommonDialog1Open.ShowReadOnly = False
            .CommonDialog1Open.Title = "Locate source file"
            .CommonDialog1Open.FileName = ""
            ' Cancel is raised as error 32755 so that Open1Err can send NEXTstep from 2 back to 1.
            ' The next click then runs step 2 again and shows the dialog again. The dialog used
            ' belongs to frmLorriVioW.
            If .CommonDialog1Open.ShowDialog() = System.Windows.Forms.DialogResult.Cancel Then Err.Raise(32755)

            FileNAME = .CommonDialog1Open.FileName
            ' FreeFile supplies an unused file number for the FileGet and FileClose calls that
            ' follow.
            FileNUM = FreeFile()
            FileOpen(FileNUM, FileNAME, OpenMode.Binary)
            ' Check if we hava a bin file
            If LOF(FileNUM) <> 524288 Then
                Text1.Text = "Invalid file." & vbCrLf & "Please verify this is the correct source file."
                FileClose(FileNUM)
                ' Start Again closes the port and returns to step 0, so the whole sequence is
                ' repeated.
                Command1.Text = "&Start Again"
                Exit Function
            End If

            Command1.Text = "&Next"
            Command1.TabIndex = 0
            Command1.Focus()
            OpenFile = True
            ' The main form's dialog will open in this file's folder next time.
            .CommonDialog1Open.InitialDirectory = Path.GetDirectoryName(.CommonDialog1Open.FileName)
        End With
        Exit Function

Open1Err:    'Canceled Open

        If Err.Number = 32755 Then
            'Cancel button was pressed
            If NEXTstep = 2 Then NEXTstep = 1
        Else
            'Some other kind of Read Err
            Text1.Text = "ERROR. " & CStr(Err.Number) & vbCrLf & Err.Description
            ' Closes all FileOpen files, in case the error came after FileOpen.
            FileClose()
            Command1.Text = "&Exit"
            Command1.Focus()
        End If

    End Function


    ''' <summary>
    ''' Records each typed character for PortPoll to send. The key itself passes through unchanged
    ''' unless its code is 0.
    ''' </summary>
    Private Sub Command1_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Command1.KeyPress

        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        Command_Renamed = Chr(KeyAscii)

        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub

    ''' <summary>
    ''' Every visit to the form starts at step 0 with the welcome text.
    ''' </summary>
    Private Sub frmSUopen_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Call Initialize()
    End Sub

    Private Sub frmSUopen_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Both flags are set so the transfer, flash-wait and PortPoll loops stop at their next
        ' check.
        ABORT = True
        CLOSED_Renamed = True
        FileClose()
    End Sub


    ''' <summary>
    ''' Returns True when the device reply passes the serial and date checks, or when those checks
    ''' are skipped. Any run-time error, including a read outside FileBYTE, goes to ALERT1 and
    ''' returns False.
    ''' </summary>
    Private Function CheckDateAndSN() As Boolean
        Dim SerialNUMinBIN As String
        Dim MAGsoftwareTime As Long
        Dim BINSoftwareTime As Long

        'Assume the worst
        CheckDateAndSN = False
        SerialNUMinBIN = ""

        On Error GoTo ALERT1
        'Check Date and Serial Number
        MSCommUpgrade1.DiscardInBuffer()
        ' Sends "V", waits 0.1 s while yielding, and then takes whatever has arrived as the
        ' device's reply.
        MSCommUpgrade1.Write("V")
        System.Windows.Forms.Application.DoEvents()
        TimeOut = VB.Timer
        While VB.Timer - TimeOut <= 0.1 And VB.Timer >= TimeOut
            System.Windows.Forms.Application.DoEvents()
        End While
        Response = MSCommUpgrade1.ReadExisting()
        If Response = "" Then
            ' An empty reply skips the serial and date checks and lets the upgrade go on.
            CheckDateAndSN = True
            Exit Function
        End If

        ' A reply containing this fixed text passes without any further checks.
        If InStr(1, Response, "3113018", CompareMethod.Text) > 0 Then
            CheckDateAndSN = True
            Exit Function
        End If

        ' The serial number is a length-prefixed string. The byte at 516080 gives the count, e.g.
        ' 5 means characters are taken from 516081 to 516085.
        For I = 1 To FileBYTE(516080)
            SerialNUMinBIN = SerialNUMinBIN & Chr(FileBYTE(516080 + I))
        Next I

        ' This exact serial string in the file skips the comparison with the device.
        If SerialNUMinBIN.ToString = "P-35A 510358" Then
            CheckDateAndSN = True
            Exit Function
        End If


        ' The test is only that the file's serial appears somewhere in the reply, ignoring case.
        If InStr(1, Response, SerialNUMinBIN, CompareMethod.Text) = 0 Then
            'Serialnumbers are not the same.
            Text1.Text = Text1.Text & vbCrLf & vbCrLf & "Serial number miss-match: " & SerialNUMinBIN & "(bin) vs " & Response & "(mag)" & vbCrLf & "This source file is not intended to this magnetometer." & vbCrLf & "Contact Contoso Instruments for assistance."

        Else
            'Serialnumbers are the same, compare date
            MAGsoftwareTime = ConvertDates(Response)
            ' ConvertDates returns -1 when the reply has no space-separated parts.
            If MAGsoftwareTime = -1 Then
                Text1.Text = Text1.Text & vbCrLf & vbCrLf & "Calculation error."
            Else
                SerialNUMinBIN = ""
                Dim K1 As Object = 516096
                ' The base for the date string is 516096, or 479232 when the byte at 516096 is
                ' 0xFF.
                If FileBYTE(K1) = &HFFS Then K1 = 479232

                ' A big-endian 16-bit offset from bytes 524280 and 524281 is added to the base.
                ' Example: bytes 0x01 and 0x20 give 288, so J1 = 516096 + 288 = 516384.
                Dim J1 As Object = K1 + FileBYTE(524280) * 256 + FileBYTE(524281)

                ' The byte at J1 is the length of the date string that follows it.
                For I = 1 To FileBYTE(J1)
                    SerialNUMinBIN = SerialNUMinBIN & Chr(FileBYTE(J1 + I))
                Next I
                BINSoftwareTime = ConvertDates(CStr(SerialNUMinBIN))
                If BINSoftwareTime < 0 Then
                    Text1.Text = "Calculation error."
                Else
                    ' A larger value means the date on the device is later than the file's, since
                    ' ConvertDates puts the year in the high bits.
                    If MAGsoftwareTime > BINSoftwareTime Then
                        ' DefaultButton2 makes No the default answer.
                        If (MsgBox("You are trying to upload an older software version." & vbCrLf & "Do you want to continue?.", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2)) = MsgBoxResult.No Then
                            Text1.Text = "Upgrade terminated."
                        Else
                            CheckDateAndSN = True
                            Exit Function
                        End If
                    Else
                        'Software dates check out
                        CheckDateAndSN = True
                        Exit Function
                    End If
                End If
            End If
        End If

        ' Reached after a serial mismatch, a date conversion error, or a No to the older-version
        ' prompt. It adds the reset instruction and returns False.
        If Check1.CheckState <> System.Windows.Forms.CheckState.Unchecked Then
            Text1.Text = Text1.Text & vbCrLf & vbCrLf & "Power unit OFF to reset."
        Else
            Text1.Text = Text1.Text & vbCrLf & vbCrLf
            Text1.Text = Text1.Text & "Press 1C on the unit's keypad to return to main menu."
        End If
        Exit Function

ALERT1: 'An Error Ocured. ie: Connection cable not yet conncted
        ' The function's value is still False here, so step 3 shows Exit.
        Text1.Text = "ERROR " & CStr(Err.Number) & ".  Software upgrade interrupted. "
        If Check1.CheckState <> System.Windows.Forms.CheckState.Unchecked Then
            Text1.Text = Text1.Text & vbCrLf & vbCrLf & "Power unit OFF to reset."
        Else
            Text1.Text = Text1.Text & vbCrLf & vbCrLf
            Text1.Text = Text1.Text & "Press 1C on the unit's keypad to return to main menu."
        End If
        Exit Function
    End Function


    Private Function ROMAN(ByVal RomanNumber As String) As Short
        Select Case RomanNumber
            Case "I"
                ROMAN = 1
            Case "II"
                ROMAN = 2
            Case "III"
                ROMAN = 3
            Case "IV"
                ROMAN = 4
            Case "V"
                ROMAN = 5
            Case "VI"
                ROMAN = 6
            Case "VII"
                ROMAN = 7
            Case "VIII"
                ROMAN = 8
            Case "IX"
                ROMAN = 9
            Case "X"
                ROMAN = 10
            Case "XI"
                ROMAN = 11
            Case "XII"
                ROMAN = 12
            Case Else
                ROMAN = 0

        End Select
    End Function


    ''' <summary>
    ''' Encodes the date as year*65536 + month*256 + day, so whole dates can be compared as plain
    ''' numbers. Example: the tokens "5 II 9" give 9*65536 + 2*256 + 5 = 590341.
    ''' </summary>
    Private Function ConvertDates(ByVal MyDate As String) As Long

        Dim MonthDayYear As Object

        MonthDayYear = SplitLine(MyDate, " ", -1)
        ' UBound of 0 means there was no space to split on.
        If UBound(MonthDayYear) = 0 Then
            ConvertDates = -1
            Exit Function
        End If
        I = 0
        ' Searches back from the last token, up to 51 steps, for the first numeric one; that token
        ' is the year. The month numeral and the day are then taken from the one and two tokens
        ' before it.
        Do While I <= 50
            If IsNumeric(MonthDayYear(UBound(MonthDayYear) - I)) = True Then Exit Do
            I = I + 1
        Loop
        'Add Year*65536 + (month + date)
        ConvertDates = Val(MonthDayYear(UBound(MonthDayYear) - I)) * 65536 + ROMAN(MonthDayYear(UBound(MonthDayYear) - I - 1)) * 256 + Val(MonthDayYear(UBound(MonthDayYear) - I - 2))
    End Function


    Public Sub mnuHTMLHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHTMLHelp.Click
        ' If GetHTMLHelp returns False, the user is offered the text file shown by
        ' mnuReadme_Click.
        If GetHTMLHelp() = False Then
            If MsgBox("Failed to open HTML Help. " & Chr(13) & "Do you want to open the Readme.txt file instead ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then Call mnuReadme_Click(mnuReadme, New System.EventArgs())
        End If
    End Sub

    Public Sub mnuReadme_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReadme.Click
        GetHelp("Upgrade.txt")
    End Sub

    ''' <summary>
    ''' Sends "u" using 9600 baud and the main form's parity, data bits and stop bits. After 0.1 s
    ''' it switches to 115200 8N1, the settings the validation and transfer use.
    ''' </summary>
    Private Sub GSM90()

        'JUMP TO A NEW BAUD RATE
        MSCommUpgrade1.BaudRate = 9600
        MSCommUpgrade1.Parity = frmLorriVioW.SerialPort1.Parity
        MSCommUpgrade1.DataBits = frmLorriVioW.SerialPort1.DataBits
        MSCommUpgrade1.StopBits = frmLorriVioW.SerialPort1.StopBits
        MSCommUpgrade1.Write("u")
        TimeOut = VB.Timer
        Do
            System.Windows.Forms.Application.DoEvents()
        Loop While VB.Timer - TimeOut < 0.1 And VB.Timer >= TimeOut
        MSCommUpgrade1.BaudRate = 115200
        MSCommUpgrade1.Parity = Parity.None
        MSCommUpgrade1.DataBits = 8
        MSCommUpgrade1.StopBits = StopBits.One

    End Sub

    ''' <summary>
    ''' Runs a terminal on the main form's port settings until EndPolling or close: typed keys are
    ''' sent, and replies are appended to Text1. Afterwards it restores 115200 8N1 and re-enters
    ''' Command1_Click to run step 3.
    ''' </summary>
    Private Sub PortPoll()
        'Poll incomming serial port data
        MSCommUpgrade1.BaudRate = frmLorriVioW.SerialPort1.BaudRate
        MSCommUpgrade1.Parity = frmLorriVioW.SerialPort1.Parity
        MSCommUpgrade1.DataBits = frmLorriVioW.SerialPort1.DataBits
        MSCommUpgrade1.StopBits = frmLorriVioW.SerialPort1.StopBits
        lblCommand.Visible = True
        lblCommand.Text = ""


        Do

            If CLOSED_Renamed = True Then Exit Sub

            ' Focus is returned to Command1 on every pass so that typed keys reach
            ' Command1_KeyPress.
            Command1.Focus()

            System.Windows.Forms.Application.DoEvents()

            If Command_Renamed <> "" Then
                lblCommand.Text = "   Sent command   " & Command_Renamed
                Text1.Text = ""
                ' Text1 is cleared before each command, so only the reply to the latest command is
                ' shown.
                MSCommUpgrade1.Write(Command_Renamed)
                Command_Renamed = ""
            End If

            System.Windows.Forms.Application.DoEvents()

            ' Under Option Strict Off, a nonzero byte count converts to True.
            If (MSCommUpgrade1.BytesToRead()) Then Text1.Text = Text1.Text & MSCommUpgrade1.ReadExisting() ' Read All outstanding data

            System.Windows.Forms.Application.DoEvents()

        Loop While EndPolling = False And CLOSED_Renamed = False

        lblCommand.Text = ""
        lblCommand.Visible = False
        MSCommUpgrade1.BaudRate = 115200
        MSCommUpgrade1.Parity = Parity.None
        MSCommUpgrade1.DataBits = 8
        MSCommUpgrade1.StopBits = StopBits.One
        ' NEXTstep is still 2 here and EndPolling is True, so this call advances to step 3.
        Command1_Click(Command1, New System.EventArgs())

    End Sub

    ''' <summary>
    ''' Builds an 8-digit hex string from bytes 524284 to 524287 in order and compares it with
    ''' CalculatedSoftwareCSum. On a mismatch it shows the error and restores the cursor and button
    ''' itself.
    ''' </summary>
    Private Function CompareSoftwareCsum() As Boolean

        CompareSoftwareCsum = False
        Dim CalculatedSoftwareCSum1 As Object = ""

        For I = 0 To 3
            cksumByte = Hex(FileBYTE(524284 + I))
            ' Each byte is padded to two digits, e.g. 0x1 becomes "01", so bytes 00 01 A1 C4 give
            ' "0001A1C4".
            If Len(cksumByte) < 2 Then cksumByte = "0" & cksumByte
            CalculatedSoftwareCSum1 = CalculatedSoftwareCSum1 & cksumByte
        Next I
        If CalculatedSoftwareCSum <> CalculatedSoftwareCSum1 Then
            MsgBox("Corrupted source file." & vbCrLf & "Software upgrade cannot continue." & vbCrLf & "Contact Contoso Instruments for assistance.", MsgBoxStyle.Critical)
            If Check1.CheckState <> System.Windows.Forms.CheckState.Unchecked Then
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
    ''' Resets the wizard to step 0 and copies the folder and port name from the main form. Check1
    ''' stays hidden until step 1.
    ''' </summary>
    Private Sub Initialize()

        Me.Text = "Contoso Instruments software upgrade "
        Command1.Text = "&Next"
        NEXTstep = 0

        'Initial messaging
        Text1.Text = "Welcome to the Contoso Instruments software upgrade utility for" & vbCrLf & "VERSION 6   GSM-19,   GSM-90  and  GSMP-30 magnetometers." & vbCrLf & vbCrLf & "Please follow the step by step instructions provided in this window. " & vbCrLf & vbCrLf & "Press 'Next' to continue."

        'Copy information from Main screen
        CommonDialog1Open.InitialDirectory = frmLorriVioW.CommonDialog1Open.InitialDirectory
        ' The port name comes from the main form. Other settings change later through GSM90 or
        ' PortPoll.
        MSCommUpgrade1.PortName = frmLorriVioW.SerialPort1.PortName
        MSCommUpgrade1.BaudRate = 115200
        ' Clearing both flags lets Start Again run a new session after an earlier one stopped
        ' polling.
        CLOSED_Renamed = False
        Check1.Visible = False
        EndPolling = False
    End Sub
End Class
