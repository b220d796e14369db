' Converts a delimited text file into a file of three space-led columns picked by the user.
' LoadMainMenuFile reads the file chosen in the main window's open dialog, finds the first and
' last data lines and their offsets, fills the three column combos from the first data line and
' shows a short preview. CommOK_Click then copies marker rows found before the base offset, seeks
' to that offset and passes each row from the first to the last data line through doXYZConverter.
' File2GraphNAME, BASEDataline, ENDDataline, FileBasePoint and FileEndPoint are set by the load
' and read by the conversion, so a load must run before OK is pressed.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Public Class frmConvertXYZ
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Holds the result of LoadMainMenuFile, which is False only on its two "NADA" exits and True
    ''' otherwise, even when no file was found.
    ''' </summary>
    Dim bFileLoaded As Boolean = False
    ''' <summary>
    ''' Cleared at the start of each load and set only after the conversion loop ends without an
    ''' exception.
    ''' </summary>
    Dim bConvertSucc As Boolean = False

    Public File2GraphNAME As String = ""
    ''' <summary>
    ''' VB file number for the source file; each load closes it and opens the file again under a
    ''' fresh number.
    ''' </summary>
    Public File2GraphNUM As Short
    ''' <summary>
    ''' Rows are compared with these two lines after Trim, so leading and trailing spaces do not
    ''' block a match.
    ''' </summary>
    Public BASEDataline As String = ""
    Public ENDDataline As String = ""
    ''' <summary>
    ''' Character offset where the first data line starts; the conversion seeks the stream straight
    ''' to it.
    ''' </summary>
    Public FileBasePoint As Long = 0
    ''' <summary>
    ''' Offset just past the last data line; 0 means unknown, and then the end line stops output at
    ''' its first match.
    ''' </summary>
    Public FileEndPoint As Long = 0

    ''' <summary>
    ''' Path of the converted file; SaveFile moves this file to the name picked in its dialog.
    ''' </summary>
    Dim DMYfile As String
    ''' <summary>
    ''' Set to True once CommOK_Click gets past the writing stage, even if the conversion failed;
    ''' the early Exit Sub returns leave it unchanged.
    ''' </summary>
    Public OK As Boolean
    Private Sub CommCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CommCancel.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Returns True only after the move succeeds; an existing target file is deleted first, and any
    ''' exception shows a message and returns False.
    ''' </summary>
    Private Function SaveFile() As Boolean
        Dim boolTemp As Boolean
        boolTemp = False
        Try
            CommonDialog1DSave.Filter = "Text Files (*.txt)|*.txt|All files (*.*)|*.*"
            CommonDialog1DSave.FilterIndex = 1
            CommonDialog1DSave.Title = "Save"
            CommonDialog1DSave.FileName = "New name"
            ' With no converted file yet, it returns False without showing the dialog.
            If DMYfile = Nothing Then
                Exit Function
            End If
SAVEAS:
            If CommonDialog1DSave.ShowDialog() = System.Windows.Forms.DialogResult.Cancel Then
                Exit Function
            End If
            ' InStr gives 0 when the text is absent, so any name that still holds the default text
            ' sends the user back to the dialog.
            If InStr(CommonDialog1DSave.FileName, "New name") = 0 Then
                If System.IO.File.Exists(CommonDialog1DSave.FileName) Then
                    System.IO.File.Delete(CommonDialog1DSave.FileName)
                End If
                System.IO.File.Move(DMYfile, CommonDialog1DSave.FileName)

                boolTemp = True
            Else
                MsgBox("Please save as a unique name")
                GoTo SAVEAS
            End If
        Catch excep As Exception
            MsgBox(excep.Message)
        End Try
        SaveFile = boolTemp
    End Function
    ''' <summary>
    ''' Picks the fields at zero-based positions iX, iY and iZ from the SplitLine result and puts
    ''' strOutputSplitter before each one. If SplitLine gives a, b, c, d, then with indices 2, 0, 3
    ''' and splitter " " the result is " c a d". An exception is swallowed and returns whatever
    ''' strTemp holds, usually "".
    ''' </summary>
    Public Function doXYZConverter(ByVal strData As String, ByVal strSplitter As String, ByVal strOutputSplitter As String, ByVal iX As Integer, ByVal iY As Integer, ByVal iZ As Integer) As String
        Dim strTemp As String = ""
        Dim strX, strY, strZ As String
        Try
            ' Marker rows are matched case-insensitively and copied whole with "/" removed; an
            ' empty marker matches none. Other rows that contain "/" come back as an empty string
            ' and are written as blank lines.
            If TextBoxLineMarker.Text <> "" AndAlso strData.ToLower.Contains(TextBoxLineMarker.Text.ToLower) Then
                strTemp = strData.Replace("/", "")
            ElseIf Not strData.Contains("/") Then
                Dim ArrData As Object = SplitLine(strData, strSplitter, -1)
                ' A missing field becomes one space, so every output row still has three columns.
                If ArrData.Length > iX Then
                    strX = ArrData(iX)
                Else
                    strX = " "
                End If
                If ArrData.Length > iY Then
                    strY = ArrData(iY)
                Else
                    strY = " "
                End If
                If ArrData.Length > iZ Then
                    strZ = ArrData(iZ)
                Else
                    strZ = " "
                End If

                strTemp = strOutputSplitter & strX & strOutputSplitter & strY & strOutputSplitter & strZ
            End If
        Catch ex As Exception

        End Try

        doXYZConverter = strTemp
    End Function

    ''' <summary>
    ''' Checks that all three columns and an output name are set, writes into a fresh output file,
    ''' and reports the result in the status bar.
    ''' </summary>
    Private Sub CommOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CommOK.Click
        Dim strTemp As String
        Dim bTopSkiped As Boolean
        Dim bBottomSkiped As Boolean
        Dim lngCount As Long

        Try

            If ComboX.SelectedIndex = -1 Then
                MsgBox("Please select X column.")
                ComboX.Focus()
                Exit Sub
            End If
            If ComboY.SelectedIndex = -1 Then
                MsgBox("Please select Y column.")
                ComboY.Focus()
                Exit Sub
            End If
            If ComboZ.SelectedIndex = -1 Then
                MsgBox("Please select Z column.")
                ComboZ.Focus()
                Exit Sub
            End If
            ' If no name is set, the picker opens once; cancelling it leaves the box empty and the
            ' next check exits.
            If TextBoxConvertedFile.Text = "" Then
                Me.ButtonConvertedFile_Click(eventSender, eventArgs)
            End If
            If TextBoxConvertedFile.Text = "" Then
                MsgBox("Please assign a file name for converted file.")
                TextBoxConvertedFile.Focus()
                Exit Sub
            End If
        Catch ex As Exception

        End Try
        Dim swResult As System.IO.StreamWriter = Nothing
        Try
            DMYfile = TextBoxConvertedFile.Text

            ' The old file is deleted so that AppendText starts with an empty file.
            If System.IO.File.Exists(DMYfile) Then
                System.IO.File.Delete(DMYfile)
            End If

            Try
                swResult = System.IO.File.AppendText(DMYfile)
            Catch exc As Exception
                MsgBox(exc.Message, vbExclamation)
                Exit Sub
            End Try


            bTopSkiped = False
            bBottomSkiped = False
            ToolStripProgressBarResult.Value = 0
            ' The first pass adds up line lengths without line breaks until the total reaches
            ' FileBasePoint, copying only marker rows.
            Using SR As IO.StreamReader = IO.File.OpenText(File2GraphNAME)
                SR.BaseStream.Seek(0, System.IO.SeekOrigin.Begin)
                strTemp = SR.ReadLine
                lngCount = strTemp.Length
                While Not strTemp Is Nothing And lngCount < FileBasePoint
                    If TextBoxLineMarker.Text <> "" AndAlso strTemp.ToLower.Contains(TextBoxLineMarker.Text.ToLower) Then
                        swResult.WriteLine(strTemp.Replace("/", ""))
                    End If
                    strTemp = SR.ReadLine
                    lngCount = lngCount + Len(strTemp)
                End While
                ' The reader has already buffered text past the lines it returned, so the buffer
                ' must be dropped before moving the stream, or ReadLine would return the old text.
                SR.DiscardBufferedData()
                SR.BaseStream.Position = FileBasePoint
                lngCount = FileBasePoint
                Try
                    strTemp = SR.ReadLine


                    While Not strTemp Is Nothing
                        lngCount = lngCount + strTemp.Length + 2
                        ' Rows are skipped until one matches BASEDataline; that row sets the flag
                        ' first, so it is written as well.
                        If Not bTopSkiped Then
                            If Trim(strTemp) = Trim(BASEDataline) Then
                                bTopSkiped = True
                            End If
                        Else
                            If Not bBottomSkiped Then
                                ' With a known end offset, a row only counts as the last data line
                                ' once the running character count reaches that offset, so an
                                ' identical row earlier in the file does not stop output. The
                                ' count adds a two-character CR LF per line.
                                If FileEndPoint <> 0 Then
                                    If lngCount >= FileEndPoint Then
                                        If Trim(strTemp) = Trim(ENDDataline) Then bBottomSkiped = True
                                    End If
                                Else
                                    If Trim(strTemp) = Trim(ENDDataline) Then bBottomSkiped = True
                                End If
                            End If
                        End If
                        If bTopSkiped Then
                            ' The combo indices are the field indices because GetEntry inserts the
                            ' fields in order at matching positions.
                            swResult.WriteLine(doXYZConverter(strTemp, gSEPARATOR, " ", ComboX.SelectedIndex, ComboY.SelectedIndex, ComboZ.SelectedIndex))
                            swResult.Flush()
                        End If
                        ' The matching end row has already been written, so the loop stops right
                        ' after it.
                        If bBottomSkiped Then Exit While
                        strTemp = SR.ReadLine
                        ' Scales the bytes read since the base point onto the bar range with
                        ' integer division. Example: Minimum 0, Maximum 100, base 200, end 1200,
                        ' position 700 gives 500 * 100 \ 1000 = 50.
                        ' The reader runs ahead of the line, so the value is capped at Maximum.
                        ToolStripProgressBarResult.Value = Math.Min(ToolStripProgressBarResult.Maximum, ToolStripProgressBarResult.Minimum + (SR.BaseStream.Position - FileBasePoint) * (ToolStripProgressBarResult.Maximum - ToolStripProgressBarResult.Minimum) \ (FileEndPoint - FileBasePoint))
                    End While
                    ' Reached both when the end row stops the loop and when the file runs out
                    ' first.
                    ToolStripStatusLabelResult.Text = "Convertion is finished."
                    bConvertSucc = True
                    MsgBox("Convertion is finished, please check the file " & DMYfile & ".")
                Catch ex As Exception
                    ToolStripStatusLabelResult.Text = "Error happend."
                Finally
                    SR.Close()
                End Try
            End Using
        Catch excep As Exception
            ToolStripStatusLabelResult.Text = "Error happend."
        Finally
            ' The writer is closed on every path once it has been created, including after a
            ' failed conversion.
            If swResult IsNot Nothing Then
                swResult.Close()
            End If
        End Try

        OK = True

    End Sub

    Private Sub frmConvertXYZ_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Try
            bFileLoaded = LoadMainMenuFile()
        Catch excep As Exception
        End Try
    End Sub
    Private Sub frmConvertXYZ_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
    End Sub
    ''' <summary>
    ''' Puts field i of the line at position i in all three combos, so a selected index maps
    ''' straight to a column number.
    ''' </summary>
    Private Sub GetEntry(ByVal DataLine As String)
        Dim i As Short
        Dim tempWord As Object
        tempWord = SplitLine(DataLine, gSEPARATOR, -1)
        ' An error in any later statement skips on to the next one instead of leaving the method.
        On Error Resume Next
        i = 0
        Do While i <= UBound(tempWord)
            ComboX.Items.Insert(i, tempWord(i))
            ComboY.Items.Insert(i, tempWord(i))
            ComboZ.Items.Insert(i, tempWord(i))
            i = i + 1
            ' Stops after 1001 fields, which the message treats as a line the current delimiter
            ' did not split.
            If i > 1000 Then
                MsgBox("The line does not contain the current field delimiter." & Chr(13) & Chr(10) & "Select the field delimiter from the file menu.")
                Exit Sub
            End If
        Loop
    End Sub

    ''' <summary>
    ''' The combos and preview are cleared first, so a missing or failed file leaves them empty.
    ''' </summary>
    Function LoadMainMenuFile() As Boolean
        Dim LineCount As Integer
        Dim DataLine As String
        bConvertSucc = False

        Me.RichTextReference.Text = ""
        Me.ComboX.Items.Clear()
        Me.ComboY.Items.Clear()
        Me.ComboZ.Items.Clear()
        Try
            If System.IO.File.Exists(frmLorriVioW.CommonDialog1Open.FileName) Then
                Common.WaitCursor(Me.Cursor)

                File2GraphNAME = frmLorriVioW.CommonDialog1Open.FileName

                FileClose(File2GraphNUM)
                File2GraphNUM = FreeFile()
                FileOpen(File2GraphNUM, File2GraphNAME, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
                BASEDataline = FirstDataLine(File2GraphNUM, 0, True)
                ' "NADA" is the failure value of the line search; the method then clears the line
                ' and returns False.
                If BASEDataline = "NADA" Then
                    MsgBox("Can not find first data line.")
                    BASEDataline = ""
                    LoadMainMenuFile = False
                    Common.RestoreCursor(Me.Cursor)
                    Exit Function
                End If
                ' Seek gives the position after the line just read; taking off the line length
                ' plus two for CR LF points back at its start. Example: position 120 after a
                ' 40-character line gives 78.
                FileBasePoint = Seek(File2GraphNUM)
                If FileBasePoint >= (BASEDataline.Length + 2) Then FileBasePoint = FileBasePoint - BASEDataline.Length - 2
                ENDDataline = LastDataLine(BASEDataline, File2GraphNUM, 0, True)
                If ENDDataline = "NADA" Then
                    MsgBox("Can not find last data line.")
                    ENDDataline = ""
                    LoadMainMenuFile = False
                    Common.RestoreCursor(Me.Cursor)
                    Exit Function
                End If
                FileEndPoint = Seek(File2GraphNUM)
                ' Moves the end offset past the end line's text unless that would go beyond the
                ' file length. Example: position 900, a 30-character line and a length of 1000
                ' give 930.
                If FileEndPoint + ENDDataline.Length <= LOF(File2GraphNUM) Then FileEndPoint = FileEndPoint + ENDDataline.Length
                Call GetEntry(BASEDataline)
                ' Rewinds to the start so the preview shows the top of the file.
                Seek(File2GraphNUM, 1)
                LineCount = 0
                DataLine = ""

                ' LineCount runs from 0 to 50, so the preview holds at most 51 lines.
                Do While LineCount <= 50 And Not EOF(File2GraphNUM)
                    DataLine = LineInput(File2GraphNUM) & Chr(13) & Chr(10)
                    Me.RichTextReference.AppendText(DataLine)
                    LineCount = LineCount + 1
                Loop

                ToolStripStatusLabelResult.Text = "File loaded."
                Me.RichTextReference.WordWrap = WordWrapToolStripMenuItem.Checked

                Common.RestoreCursor(Me.Cursor)
            End If
        Catch excep As Exception
            Common.RestoreCursor(Me.Cursor)
            MsgBox(excep.Message)
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Runs the main window's open handler, which sets the dialog file name that LoadMainMenuFile
    ''' reads, then reloads.
    ''' </summary>
    Private Sub OpenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripMenuItem.Click
        frmLorriVioW.mnuOpen_Click(sender, e)
        bFileLoaded = LoadMainMenuFile()

        Me.Show()
        Me.Focus()
    End Sub

    ''' <summary>
    ''' Reloads after the delimiter dialog so the combos are filled again from the first data line,
    ''' split with gSEPARATOR.
    ''' </summary>
    Private Sub DelimiterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DelimiterToolStripMenuItem.Click
        frmDelimiter.ShowDialog()
        bFileLoaded = LoadMainMenuFile()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub WordWrapToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WordWrapToolStripMenuItem.Click
        Me.RichTextReference.WordWrap = WordWrapToolStripMenuItem.Checked
    End Sub

    Private Sub ButtonConvertedFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonConvertedFile.Click
        ' An existing path is offered as the starting name; cancelling the dialog leaves the text
        ' box as it was.
        If System.IO.File.Exists(TextBoxConvertedFile.Text) Then CommonDialog1DSave.FileName = TextBoxConvertedFile.Text
        CommonDialog1DSave.DefaultExt = ".xyz"
        CommonDialog1DSave.Filter = "geosoft xyz files  (*.xyz)|*.xyz|All files  (*.*)|*.*"
        CommonDialog1DSave.Title = "Save to geosoft xyz file"

        If CommonDialog1DSave.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            TextBoxConvertedFile.Text = CommonDialog1DSave.FileName
        End If
    End Sub
End Class
