' Lets the user pick a text file, previews its first lines, and rewrites it line by line into a
' temporary file with every line trimmed, with optional removal of empty lines, optional
' replacement of "/line" with "line", and a chosen line ending. LoadMainMenuFile fills the preview
' from the path in CommonDialog1Open and records it in File2GraphNAME, which CommOK_Click then
' reads. CommOK_Click writes the result to DMYfile in the temp folder, sets bAdjustSucc, and hands
' off to SaveFile. SaveFile moves DMYfile over the original or to a new name, so it needs
' CommOK_Click to have produced output first.
Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Text.RegularExpressions

Public Class frmDataFormatCleanup
    ''' <summary>
    ''' Holds the result of the last LoadMainMenuFile call.
    ''' </summary>
    Private bFileLoaded As Boolean = False
    ''' <summary>
    ''' Path of the loaded file; CommOK_Click reads its input from here, not from the text box.
    ''' </summary>
    Public File2GraphNAME As String = ""
    Public File2GraphNUM As Short
    ''' <summary>
    ''' Path of the cleanup output; stays Nothing until CommOK_Click runs, and SaveFile checks that
    ''' before moving it.
    ''' </summary>
    Private DMYfile As String
    ''' <summary>
    ''' True only after a complete cleanup pass; it gates ButtonSave and the automatic save.
    ''' </summary>
    Private bAdjustSucc As Boolean = False

#Region "Main Menu Function"
    ''' <summary>
    ''' If the dialog path does not exist, only the preview is cleared and the save button hidden.
    ''' </summary>
    Public Function LoadMainMenuFile() As Boolean
        ' Cleared so that output from a previous cleanup cannot be saved against a newly loaded
        ' file.
        bAdjustSucc = False
        ButtonSave.Visible = bAdjustSucc
        RichTextReference.Text = ""


        Try
            If IO.File.Exists(CommonDialog1Open.FileName) Then

                Dim wait As Cursor = Cursor
                Common.WaitCursor(wait)
                Me.Cursor = wait

                File2GraphNAME = CommonDialog1Open.FileName
                File2GraphNUM = FreeFile()
                FileOpen(File2GraphNUM, File2GraphNAME, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
                Seek(File2GraphNUM, 1)

                Dim STRLINE As String
                Dim LineIdx As Integer = 0

                STRLINE = ""
                ' Because LineIdx runs from 0 through 50, up to 51 lines are previewed.
                Do While (LineIdx <= 50) And (EOF(File2GraphNUM) = False)
                    ' LineInput strips the terminator, so the preview always shows CRLF whatever
                    ' the file's own line ending.
                    STRLINE = LineInput(File2GraphNUM) & vbCrLf
                    RichTextReference.AppendText(STRLINE)
                    LineIdx = LineIdx + 1
                Loop
                FileClose(File2GraphNUM)

                txtOrignalfile.Text = File2GraphNAME
                ToolStripStatusLabelResult.Text = "File loaded."
                RichTextReference.WordWrap = WordWrapToolStripMenuItem.Checked

                wait = Me.Cursor
                Common.RestoreCursor(wait)
                Me.Cursor = wait
            End If
        Catch ex As Exception
            FileClose(File2GraphNUM)
            ' The cursor is restored here as well because the normal restore above was skipped.
            Dim waitErr As Cursor = Me.Cursor
            Common.RestoreCursor(waitErr)
            Me.Cursor = waitErr
            ToolStripStatusLabelResult.Text = "File not loaded."
            MsgBox(ex.Message)
            Return False
        End Try

        ' This returns True unless reading the file failed, even when no file was found.
        Return True
    End Function

    ''' <summary>
    ''' Tries the loader at once, so a path already set on the open dialog is previewed when the
    ''' form appears.
    ''' </summary>
    Private Sub FormDataFormatCleanup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        bFileLoaded = LoadMainMenuFile()
    End Sub

    Private Sub OpenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripMenuItem.Click

        CommonDialog1Open.CheckFileExists = True
        CommonDialog1Open.CheckPathExists = True
        CommonDialog1Open.ShowReadOnly = False
        CommonDialog1Open.Title = "Open"
        CommonDialog1Open.Filter = "Text files  (*.txt)|*.txt|All files  (*.*)|*.*"
        ' FilterIndex is 1-based, so 2 selects "All files".
        CommonDialog1Open.FilterIndex = 2

        If CommonDialog1Open.ShowDialog() = DialogResult.Cancel Then
            Exit Sub
        Else

            bFileLoaded = LoadMainMenuFile()
            Me.Show()
            Me.Focus()
        End If

    End Sub

    Private Sub WordWrapToolStripMenuItem_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WordWrapToolStripMenuItem.CheckStateChanged
        RichTextReference.WordWrap = WordWrapToolStripMenuItem.Checked
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub CommCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommCancel.Click
        Me.Close()
    End Sub

    Private Sub CommMOBILEopen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommMOBILEopen.Click
        Call OpenToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Returns True only once DMYfile has been moved to its destination. Because it is a move, the
    ''' temp file is gone afterwards, and a second call makes Move throw; the exception is shown in
    ''' a message box.
    ''' </summary>
    Private Function SaveFile() As Boolean
        Dim bSuccessful As Boolean = False

        Try
            If CheckBoxOverwrite.Checked = True Then
                ' In VB, = Nothing on a string is also true for an empty string, so both mean no
                ' output.
                If DMYfile = Nothing Then
                    Exit Try
                End If
                If IO.File.Exists(txtOrignalfile.Text) Then
                    IO.File.Delete(txtOrignalfile.Text)
                End If
                System.IO.File.Move(DMYfile, txtOrignalfile.Text)
                bSuccessful = True
                ' Reloading shows the rewritten content and hides the save button again.
                bFileLoaded = LoadMainMenuFile()
            Else
                MsgBox("Cleanup is finished, please assign a file name to it.")
                With CommonDialog1DSave

                    .Filter = "All files (*.*)|*.*|Text Files (*.txt)|*.txt"
                    .FilterIndex = 1
                    .Title = "Save"
                    .FileName = "New name"
                    .InitialDirectory = Path.GetDirectoryName(Path.GetFullPath(txtOrignalfile.Text))

                    If DMYfile = Nothing Then
                        Exit Try
                    End If

' The dialog is shown again until the user cancels or picks a name that does not contain the
' default text.
Tryagain:
                    If .ShowDialog() = DialogResult.Cancel Then
                        Exit Try
                    Else
                        ' InStr returns 0 when the text is absent, so a name such as "New
                        ' name.txt" is refused.
                        If InStr(CommonDialog1DSave.FileName, "New name") = 0 Then
                            If IO.File.Exists(.FileName) Then
                                IO.File.Delete(.FileName)
                            End If
                            System.IO.File.Move(DMYfile, .FileName)
                            bSuccessful = True
                        Else
                            MsgBox("Please save as a unique name")
                            GoTo Tryagain
                        End If
                    End If
                End With
            End If
        Catch eks As Exception
            MsgBox(eks.Message)
        End Try

        Return bSuccessful
    End Function

    ''' <summary>
    ''' Does nothing unless a cleanup has finished; after a failed save the button stays visible for
    ''' another try.
    ''' </summary>
    Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSave.Click

        If bAdjustSucc Then
            MsgBox("Adjustment is finished, please assign a file name to it.")

            If SaveFile() Then
                ToolStripStatusLabelResult.Text = "File saved."
            Else
                ToolStripStatusLabelResult.Text = "File not saved."
                ButtonSave.Visible = True
            End If

        End If

    End Sub

    ''' <summary>
    ''' Has the shape of a MatchEvaluator: it upper-cases the first character of the match, e.g.
    ''' "line" becomes "Line". It expects a non-empty match, since Chars(0) is read.
    ''' </summary>
    Public Shared Function CapText(ByVal m As Match) As String
        ' Get the matched string.
        Dim str As String = m.ToString
        ' If the first char is lower case...
        If Char.IsLower(str.Chars(0)) Then
            ' Capitalize it.
            Return CStr(Char.ToUpper(str.Chars(0))) + str.Substring(1, str.Length - 1)
        Else
            ' Return the original string.
            Return str
        End If
    End Function

    ''' <summary>
    ''' Opens the input three times: first to measure the first line, then to sniff the line ending,
    ''' then to rewrite every line into DMYfile.
    ''' </summary>
    Private Sub CommOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommOK.Click
        Dim FileOutput As System.IO.StreamWriter = Nothing
        Dim countPosBeginn As Long = 0
        Dim countPosEnd As Long = 0
        Dim FileInput As System.IO.StreamReader = Nothing
        bAdjustSucc = False

        Try

            ' A fixed name in the temp folder, so each run replaces the previous output.
            DMYfile = My.Computer.FileSystem.SpecialDirectories.Temp & "\"
            DMYfile = DMYfile & "dummy.dmy"

            ' Deleted first because AppendText would otherwise add to the old contents.
            If IO.File.Exists(DMYfile) Then
                IO.File.Delete(DMYfile)
            End If
            FileOutput = System.IO.File.AppendText(DMYfile)

            ToolStripProgressBarResult.Value = 0
            Dim strOutput As String
            FileInput = IO.File.OpenText(File2GraphNAME)
            FileInput.BaseStream.Seek(0, System.IO.SeekOrigin.Begin)
            ' This first pass only learns the first line's length.
            strOutput = FileInput.ReadLine()
            If strOutput Is Nothing Then strOutput = ""
            FileInput.Close()

            FileInput = IO.File.OpenText(File2GraphNAME)
            FileInput.BaseStream.Seek(0, System.IO.SeekOrigin.Begin)
            ' A VB array bound is the upper index, so the buffer holds Length + 3 chars; a first
            ' line "abc" gives 6 chars, enough for the text plus a two-character terminator.
            Dim tmpbuffer(strOutput.Length + 2) As Char
            FileInput.ReadBlock(tmpbuffer, 0, tmpbuffer.Length)
            Dim reads As String = New String(tmpbuffer)

            Dim lineend As String = vbCrLf
            ' CRLF must be tested before CR and LF because a CRLF sample contains both; if no
            ' terminator is found, the default vbCrLf stays.
            If reads.Contains(vbCrLf) Then
                lineend = vbCrLf
            ElseIf reads.Contains(CChar(Microsoft.VisualBasic.vbCr)) Then
                lineend = vbCr
            ElseIf reads.Contains(CChar(Microsoft.VisualBasic.vbLf)) Then
                lineend = vbLf
            End If

            FileInput.Close()

            FileInput = IO.File.OpenText(File2GraphNAME)

            Try
                FileInput.BaseStream.Seek(0, System.IO.SeekOrigin.Begin)
                ' Byte length of the file, used as the progress denominator while countPosBeginn
                ' stays 0.
                countPosEnd = FileInput.BaseStream.Length

                Do
                    strOutput = FileInput.ReadLine()
                    If strOutput Is Nothing Then Exit Do

                    'When the checkbox "Remove empty lines" is checked,
                    'Delete all " " and "" lines
                    strOutput = strOutput.Trim()
                    ' The Trim above removes leading and trailing whitespace from every line,
                    ' whether or not this box is checked.
                    If CheckBoxRemoveEmpty.Checked Then
                        If strOutput Is String.Empty Then
                            Continue Do
                        End If
                    End If

                    'Replace "/line" with "line"
                    If CheckBoxReplaceLine.Checked Then
                        ' IgnoreCase makes "/LINE" match too, and it is always replaced with
                        ' lowercase, e.g. "a/Line b" becomes "aline b".
                        strOutput = System.Text.RegularExpressions.Regex.Replace(strOutput, "/line", "line", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
                    End If

                    'Change end of line character
                    If RadioButtonOriginal.Checked Then
                        ' ReadLine drops CR, LF and CRLF alike, so a terminator must be appended
                        ' here; if no radio button is checked, the lines run together.
                        strOutput = strOutput + lineend
                    ElseIf RadioButtonCRLF.Checked Then
                        strOutput = strOutput + vbCrLf
                    ElseIf RadioButtonCR.Checked Then
                        strOutput = strOutput + vbCr
                    ElseIf RadioButtonLF.Checked Then
                        strOutput = strOutput + vbLf
                    End If

                    FileOutput.Write(strOutput)
                    FileOutput.Flush()

                    ' Position follows the reader's buffered reads, so progress moves in
                    ' buffer-sized steps; with Minimum 0, Maximum 100 and position 2048 of 8192,
                    ' integer division gives 25.
                    ToolStripProgressBarResult.Value = ToolStripProgressBarResult.Minimum + _
                                                    ((FileInput.BaseStream.Position - countPosBeginn) * (ToolStripProgressBarResult.Maximum - ToolStripProgressBarResult.Minimum)) \ (countPosEnd - countPosBeginn)


                Loop While (FileInput.EndOfStream = False)

                ToolStripStatusLabelResult.Text = "cleanup finished."
                FileOutput.Flush()
                ToolStripStatusLabelResult.Text = "Progress finished."
                ' Reached only when the loop ends without an exception.
                bAdjustSucc = True
            Catch es As Exception
                ToolStripStatusLabelResult.Text = "Error happend."
            Finally
                FileInput.Close()
            End Try


        Catch ex As Exception
            ToolStripStatusLabelResult.Text = "Error happend."
        Finally
            ' The output is closed here so that the temp file is released before SaveFile moves
            ' it.
            FileOutput.Close()
            If FileInput IsNot Nothing Then FileInput.Close()
        End Try

        Try
            ' Saving starts on its own after a successful cleanup; ButtonSave is offered again
            ' only when this save fails.
            If bAdjustSucc Then
                If SaveFile() Then
                    ToolStripStatusLabelResult.Text = "File saved."
                Else
                    ToolStripStatusLabelResult.Text = "File not saved."
                    ButtonSave.Visible = True
                End If
            End If
        Catch ex As Exception

        End Try

    End Sub

#End Region
End Class
