' Sends data from this form over SerialPort1 of frmLorriVioW in three timer-driven modes. Timer1
' repeats the text box content, Timer2 streams a text file a few lines per tick, and TimerWhole
' pushes a whole file in raw chunks. Each Start handler opens its source, arms its timer and
' disables the other two Start buttons, and each stop path re-enables them, so only one mode runs
' at a time. The text, period and end-of-line choice are loaded from saved settings on Load and
' written back on FormClosed through shared cached properties.
Imports System.IO


Public Class frmSend
    ''' <summary>
    ''' Line ending appended after each text send or file line; Timer1 and Timer2 both use it, and
    ''' each Start handler resets it from its own combo box through EndLineSelect.
    ''' </summary>
    Dim strEndLine As String = vbCrLf
    ''' <summary>
    ''' Reader for line-by-line file mode; it is opened in ButtonSendFile_Click and reopened by
    ''' Timer2_Tick at the start of each repeat pass.
    ''' </summary>
    Dim sr As StreamReader
    ''' <summary>
    ''' Counts completed passes over the line file, compared against NumericUpDown2 to decide
    ''' whether to repeat.
    ''' </summary>
    Dim iSendCount As Integer = 0
    ''' <summary>
    ''' Stream for whole-file mode, opened by ButtonStartWhole_Click and closed when TimerWhole
    ''' reaches the end or the user stops.
    ''' </summary>
    Dim fr As IO.FileStream
    ''' <summary>
    ''' Bytes sent per TimerWhole tick; a 12000-byte file goes out as 5000, 5000 and 2000 bytes, and
    ''' a fourth tick reads 0 and finishes.
    ''' </summary>
    Const READ_LEN As Integer = 5000
    ''' <summary>
    ''' The button caption doubles as the run state: "Start" means idle, and starting takes the
    ''' end-of-line choice and the period in seconds, so 0.5 gives a 500 ms interval.
    ''' </summary>
    Private Sub ButtonStartStop_Click(sender As System.Object, _
    e As System.EventArgs) Handles ButtonStartStop.Click

        If CType(sender, Button).Text = "Start" Then
            strEndLine = EndLineSelect(ComboBoxEndLine.Text)
            Me.Timer1.Interval = 1000 * NumericUpDownPeriodInSec.Value
            Me.Timer1.Enabled = True
            Me.ButtonSendFile.Enabled = False
            Me.ButtonStartWhole.Enabled = False
            CType(sender, Button).Text = "Stop"
        Else
            Me.Timer1.Enabled = False
            Me.ButtonSendFile.Enabled = True
            Me.ButtonStartWhole.Enabled = True
            CType(sender, Button).Text = "Start"
        End If

    End Sub

    ''' <summary>
    ''' Stops Timer1 before closing so no tick fires on a closing form; closing also triggers
    ''' frmSend_FormClosed, which saves the settings.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, _
    e As System.EventArgs) Handles ButtonExit.Click, ButtonExit2.Click

        Me.Timer1.Enabled = False
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each tick sends the text box content once; any exception, from the port or from parsing, is
    ''' caught and that tick sends nothing more.
    ''' </summary>
    Private Sub Timer1_Tick(sender As System.Object, _
    e As System.EventArgs) Handles Timer1.Tick
        Dim bytes() As Byte
        Dim hexValues() As String
        Try
            ' Optional RTS pulse: RTS is raised for NumericUpDownRTSTime milliseconds and lowered
            ' again before the data is written, blocking the UI thread for that time.
            If CheckBoxRTS.Checked Then
                frmLorriVioW.SerialPort1.RtsEnable = True
                System.Threading.Thread.Sleep(NumericUpDownRTSTime.Value)
                frmLorriVioW.SerialPort1.RtsEnable = False
            End If
            ' Hex mode starts when "0x" appears anywhere in the text. The whole text is then split
            ' on spaces, runs of spaces counting as one, and each token is parsed as base 16, so
            ' "0x41 0x42" sends bytes 41h and 42h followed by the end-of-line.
            If TextBoxContent.Text.Contains("0x") Or TextBoxContent.Text.Contains("0X") Then
                hexValues = TextBoxContent.Text.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
                If hexValues.Length > 0 Then
                    Dim i As Integer = 0
                    Array.Resize(bytes, hexValues.Length)
                    ' Convert.ToInt32 with base 16 accepts the "0x" prefix, and tokens without it
                    ' are still read as hex. A value above FFh overflows the Byte, and a non-hex
                    ' token throws; either way nothing is written, because the write comes after
                    ' the loop.
                    For Each hex As String In hexValues
                        If hex <> " " Then
                            bytes(i) = Convert.ToInt32(hex, 16)
                        End If
                        i = i + 1
                    Next
                    frmLorriVioW.SerialPort1.Write(bytes, 0, bytes.Length)
                    frmLorriVioW.SerialPort1.Write(strEndLine)
                End If
            Else
                frmLorriVioW.SerialPort1.Write(TextBoxContent.Text & strEndLine)
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Keeps a running Timer1 in step with edits to the period made while sending.
    ''' </summary>
    Private Sub NumericUpDown1_Validated(sender As Object, _
    e As System.EventArgs) Handles NumericUpDownPeriodInSec.Validated

        Me.Timer1.Interval = 1000 * NumericUpDownPeriodInSec.Value

    End Sub
   
    ''' <summary>
    ''' Maps the combo box text to the control characters to append; any text not listed, including
    ''' an empty box, falls back to CR LF.
    ''' </summary>
    Private Function EndLineSelect(strEndLineSelect As String) As String

        Select Case strEndLineSelect
            Case "0x0D 0x0A"
                EndLineSelect = ControlChars.CrLf
            Case "0x0D"
                EndLineSelect = ControlChars.Cr
            Case "0x0A"
                EndLineSelect = ControlChars.Lf
            Case "None"
                EndLineSelect = ""
            Case Else
                EndLineSelect = ControlChars.CrLf
        End Select
    End Function

    ''' <summary>
    ''' Cache for SendContent; an empty value means the setting has not been read yet.
    ''' </summary>
    Private Shared SendContentValue As String = ""
    ''' <summary>
    ''' The getter reads the stored setting only while the cache is empty, so a saved empty text is
    ''' read again on every access. The setter updates the cache and saves the setting at once.
    ''' </summary>
    Public Shared Property SendContent() As String
        Get
            Try
                If SendContentValue = "" Then
                    SendContentValue = GetSetting(RegProductName, "Defaults", "SendContent", "")
                End If
            Catch ex As Exception
                SendContentValue = ""
            End Try

            Return SendContentValue
        End Get
        Set(value As String)
            Try
                SendContentValue = value
                SaveSetting(RegProductName, "Defaults", "SendContent", SendContentValue)
            Catch ex As Exception

            End Try
        End Set
    End Property

    ''' <summary>
    ''' Cache for PeriodInSec; zero means the setting has not been read yet, and the stored default
    ''' is 0.1 seconds.
    ''' </summary>
    Private Shared PeriodInSecValue As Decimal
    Public Shared Property PeriodInSec() As Decimal
        Get
            Try
                If PeriodInSecValue = 0 Then
                    PeriodInSecValue = Val(GetSetting(RegProductName, "Defaults", "PeriodInSec", 0.1))
                End If
            Catch ex As Exception
                PeriodInSecValue = ""
            End Try

            Return PeriodInSecValue
        End Get
        Set(value As Decimal)
            Try
                PeriodInSecValue = value
                SaveSetting(RegProductName, "Defaults", "PeriodInSec", value)
            Catch ex As Exception

            End Try
        End Set
    End Property

    ''' <summary>
    ''' Cache for EndLine; the stored default "None" maps through EndLineSelect to no line ending.
    ''' </summary>
    Private Shared EndLineValue As String = ""
    Public Shared Property EndLine() As String
        Get
            Try
                If EndLineValue = "" Then
                    EndLineValue = GetSetting(RegProductName, "Defaults", "EndLine", "None")
                End If
            Catch ex As Exception
                EndLineValue = ""
            End Try

            Return EndLineValue
        End Get
        Set(value As String)
            Try
                EndLineValue = value
                SaveSetting(RegProductName, "Defaults", "EndLine", value)
            Catch ex As Exception

            End Try
        End Set
    End Property

    ''' <summary>
    ''' Saves the current text, period and end-of-line choice through the shared properties, which
    ''' write them to the settings store.
    ''' </summary>
    Private Sub frmSend_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        SendContent = TextBoxContent.Text
        PeriodInSec = NumericUpDownPeriodInSec.Value
        EndLine = ComboBoxEndLine.Text

    End Sub

    ''' <summary>
    ''' Restores the saved values into the controls, plus the last whole-file path that
    ''' ButtonStartWhole_Click saved.
    ''' </summary>
    Private Sub frmSend_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        TextBoxContent.Text = SendContent
        NumericUpDownPeriodInSec.Value = PeriodInSec
        ComboBoxEndLine.Text = EndLine
        TextBoxWholeFileName.Text = GetSetting(RegProductName, "Send", "WholeFile", "")

    End Sub

    ''' <summary>
    ''' Starts or stops line-by-line file sending; the progress bar maximum is the file's byte
    ''' length, so progress is measured against bytes, not lines.
    ''' </summary>
    Private Sub ButtonSendFile_Click(sender As System.Object, e As System.EventArgs) Handles ButtonSendFile.Click
        If CType(sender, Button).Text = "Start" Then
            If File.Exists(TextBoxFile.Text) = True Then
                Try

                    sr = New StreamReader(TextBoxFile.Text)

                Catch ex As Exception
                    MsgBox("Cannot read file from disk. Original error: " & ex.Message)
                    Exit Sub
                End Try
                strEndLine = EndLineSelect(ComboBoxEndLine1.Text)
                Me.Timer2.Interval = 1000 * NumericUpDownPeriodInSec1.Value
                Me.Timer2.Enabled = True
                Me.ButtonStartStop.Enabled = False
                Me.ButtonStartWhole.Enabled = False
                ' The pass counter is reset on every start so the repeat limit counts from zero.
                iSendCount = 0
                Me.ProgressBarSendFile.Minimum = 0
                Me.ProgressBarSendFile.Maximum = sr.BaseStream.Length
                CType(sender, Button).Text = "Stop"
            Else
                MsgBox("File selected is not valid")
            End If
        Else
            Try
                sr.Close()
            Catch ex As Exception
            End Try
            Me.Timer2.Enabled = False
            Me.ButtonStartStop.Enabled = True
            Me.ButtonStartWhole.Enabled = True
            CType(sender, Button).Text = "Start"
        End If
    End Sub

    ''' <summary>
    ''' Writes at most NumericUpDownSendLineNum lines per tick, each followed by strEndLine.
    ''' Progress follows the underlying stream position, which runs ahead of the lines already sent
    ''' because StreamReader reads in buffered blocks.
    ''' </summary>
    Private Sub Timer2_Tick(sender As System.Object, e As System.EventArgs) Handles Timer2.Tick
        Try
            Dim count As Integer

            count = 0
            While sr.Peek() >= 0
                If count >= NumericUpDownSendLineNum.Value Then
                    Exit While
                End If
                frmLorriVioW.SerialPort1.Write(sr.ReadLine())
                frmLorriVioW.SerialPort1.Write(strEndLine)
                Me.ProgressBarSendFile.Value = sr.BaseStream.Position
                count = count + 1
            End While

            ' At end of file one pass is done; a repeat limit of 0 means repeat forever, otherwise
            ' the file is reopened from the start until the count reaches the limit.
            If sr.Peek() < 0 Then
                iSendCount += 1
                Me.LabelRepeatedTimes.Text = iSendCount.ToString
                If (iSendCount < NumericUpDown2.Value) Or NumericUpDown2.Value = 0 Then
                    sr.Close()
                    sr = New StreamReader(TextBoxFile.Text)
                Else
                    ' Calling the click handler while the caption reads "Stop" runs its stop
                    ' branch, which closes the reader, disables Timer2 and re-enables the other
                    ' buttons.
                    ButtonSendFile_Click(Me.ButtonSendFile, e)
                End If
            End If
        Catch ex As Exception
        End Try

    End Sub

    Private Sub ButtonFileSelect_Click(sender As System.Object, e As System.EventArgs) Handles ButtonFileSelect.Click
        Dim OpenFileDialog As New OpenFileDialog
        If File.Exists(TextBoxFile.Text) Then
            OpenFileDialog.InitialDirectory = Path.GetDirectoryName(TextBoxFile.Text)
        Else
            OpenFileDialog.InitialDirectory = Application.ExecutablePath
        End If
        OpenFileDialog.Filter = "txt files (*.txt)|*.txt|All files (*.*)|*.*"
        ' Index 2 selects "All files" as the initial filter.
        OpenFileDialog.FilterIndex = 2
        OpenFileDialog.RestoreDirectory = True

        If OpenFileDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Try
                If File.Exists(OpenFileDialog.FileName) Then
                    TextBoxFile.Text = OpenFileDialog.FileName

                End If
            Catch Ex As Exception
                MsgBox("Cannot read file from disk. Original error: " & Ex.Message)
            End Try
        End If
    End Sub

    Private Sub ButtonSelectWhole_Click(sender As System.Object, e As System.EventArgs) Handles ButtonSelectWhole.Click
        Dim OpenFileDialog As New OpenFileDialog
        If File.Exists(TextBoxWholeFileName.Text) Then
            OpenFileDialog.InitialDirectory = Path.GetDirectoryName(TextBoxWholeFileName.Text)
        Else
            OpenFileDialog.InitialDirectory = Application.ExecutablePath
        End If
        OpenFileDialog.Filter = "Binary files (*.bin)|*.bin|txt files (*.txt)|*.txt|All files (*.*)|*.*"
        ' Here index 2 selects the txt filter, the second entry in this list.
        OpenFileDialog.FilterIndex = 2
        OpenFileDialog.RestoreDirectory = True

        If OpenFileDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

            Try

                If File.Exists(OpenFileDialog.FileName) Then
                    TextBoxWholeFileName.Text = OpenFileDialog.FileName

                End If
            Catch Ex As Exception
                MsgBox("Cannot read file from disk. Original error: " & Ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Starts or stops raw whole-file sending; the path is saved before opening so frmSend_Load can
    ''' show it next time, even if the open then fails.
    ''' </summary>
    Private Sub ButtonStartWhole_Click(sender As System.Object, e As System.EventArgs) Handles ButtonStartWhole.Click
        If CType(sender, Button).Text = "Start" Then
            If File.Exists(TextBoxWholeFileName.Text) = True Then
                Try
                    SaveSetting(RegProductName, "Send", "WholeFile", TextBoxWholeFileName.Text)

                    fr = IO.File.OpenRead(TextBoxWholeFileName.Text)
                    If fr.CanSeek = True Then
                        fr.Seek(0, SeekOrigin.Begin)
                    End If


                Catch ex As Exception
                    MsgBox("Cannot read file from disk. Original error: " & ex.Message)
                    Exit Sub
                End Try
                CType(sender, Button).Text = "Stop"
                Me.TimerWhole.Enabled = True
                Me.ButtonStartStop.Enabled = False
                Me.ButtonSendFile.Enabled = False
                Me.ProgressBarSendWhole.Minimum = 0
                Me.ProgressBarSendWhole.Maximum = fr.Length
            Else
                MsgBox("File selected is not valid")
            End If
        Else
            Try
                fr.Close()
            Catch ex As Exception
            End Try
            Me.TimerWhole.Enabled = False
            Me.ButtonStartStop.Enabled = True
            Me.ButtonSendFile.Enabled = True
            CType(sender, Button).Text = "Start"
        End If
    End Sub

    ''' <summary>
    ''' Each tick reads the smaller of READ_LEN and the bytes left and writes them unchanged; a read
    ''' of 0 means end of file, which closes the stream and resets the buttons.
    ''' </summary>
    Private Sub TimerWhole_Tick(sender As System.Object, e As System.EventArgs) Handles TimerWhole.Tick
        Dim iRead As Integer = 0
        ' The array bound is READ_LEN, so it holds READ_LEN + 1 bytes; the read never asks for
        ' more than READ_LEN.
        Dim bSend(READ_LEN) As Byte


        If fr.CanRead = True Then
            iRead = IIf(READ_LEN < fr.Length - fr.Position, READ_LEN, fr.Length - fr.Position)

            iRead = fr.Read(bSend, 0, iRead)
            If iRead > 0 Then
                frmLorriVioW.SerialPort1.Write(bSend, 0, iRead)
                Me.TimerWhole.Enabled = True

                Me.ProgressBarSendWhole.Value = fr.Position
            Else
                Try
                    fr.Close()
                Catch ex As Exception
                End Try
                Me.ProgressBarSendWhole.Value = Me.ProgressBarSendWhole.Maximum
                Me.TimerWhole.Enabled = False
                Me.ButtonStartStop.Enabled = True
                Me.ButtonSendFile.Enabled = True
                Me.ButtonStartWhole.Text = "Start"
            End If
        Else
            fr.Close()
            Me.TimerWhole.Enabled = False
            Me.ButtonStartStop.Enabled = True
            Me.ButtonSendFile.Enabled = True
            Me.ButtonStartWhole.Text = "Start"
        End If
    End Sub

    ''' <summary>
    ''' Stops all three timers before closing, so no send mode can tick during the close.
    ''' </summary>
    Private Sub ButtonExitWhole_Click(sender As System.Object, e As System.EventArgs) Handles ButtonExitWhole.Click
        Me.Timer1.Enabled = False
        Me.TimerWhole.Enabled = False
        Me.Timer2.Enabled = False

        Me.Close()

    End Sub

End Class
