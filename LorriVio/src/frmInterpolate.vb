' Adds interpolated position values to the rows of a text data file, using four separate
' procedures behind four buttons. FileOpen_Click has to run first: it picks the file, shows its
' first lines in RichTextReference and fills the four column combo boxes from the first data line
' through GetEntry. Every processing handler then reopens the file from CommOK_Click's shared
' source, CommonDialog1Open.FileName. CommOK_Click, Button2_Click and Button3_Click read blocks
' that end in a position marker line, and write evenly spaced positions in front of each data
' line. Button1_Click instead takes every samples-th valid row as a reference and interpolates the
' chosen columns between references. Each procedure writes to a file in the temp folder, asks for
' a name and renames that file, sharing fileNum, TmpString and the x..w start and x1..w1 end
' values as state.
Option Strict Off
Option Explicit On

Public Class frmInterpolate
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Read by the FormClosed handler: while it is False, closing this form clears frmDiurnal's
	''' file selection.
	''' </summary>
	Public OK As Boolean
	''' <summary>
	''' Input file handle shared by all handlers; each one takes a new number from FreeFile before
	''' it opens the file.
	''' </summary>
	Private fileNum As Short
	Private fileName As String = ""
	Private fileName2 As String = ""
	Private Dataline As String
	Private PosLine As String = ""
	''' <summary>
	''' Buffer for one block of lines in the marker-based handlers, with indexes 0 to 50.
	''' </summary>
	Private TmpString(50) As String
	''' <summary>
	''' Start values of the current block (x and y, plus z and w in Button1_Click); x1 to w1 hold
	''' the end values, and each end value is copied into the start once a block is written.
	''' </summary>
	Private x, y, z, w As Double
	Private x1, y1, z1, w1 As Double
	''' <summary>
	''' Direction text written after each interpolated coordinate. Only Button2_Click fills it, from
	''' the block's end marker; the others leave it empty, so two spaces follow each number.
	''' </summary>
	Private dirx, diry As String
	Private Const Mul As Integer = 100
	Private Sub CommCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CommCancel.Click
		Me.Close()
	End Sub
    Private Sub frmInterpolate_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        RichTextReference.Clear()
    End Sub
    Private Sub frmInterpolate_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Runs whenever the form closes, whether through Cancel, either Exit item or the Me.Close
        ' after a save. When frmDiurnal's dialog is in its Open File state and OK is still False,
        ' its MOBtime and file box are cleared.
        If frmDiurnal.CommonDialog1DOpen.Title = "Open File" And OK = False Then
            frmDiurnal.MOBtime = ""
            frmDiurnal.txtMOBfile.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Fills the four column combo boxes with the fields of one data line. Each field is inserted
    ''' at its own index, so a combo's SelectedIndex later equals the column number Button1_Click
    ''' splits on; e.g. "1.0,2.0,3.0" with a comma separator gives items 0 to 2.
    ''' </summary>
    Private Sub GetEntry(ByVal DataLine As String)
        Dim tmpData As Object

        Dim I As Short
        tmpData = SplitLine(DataLine, gSEPARATOR, -1)
        ' From here a failed insert is skipped and the loop goes on with the next field.
        On Error Resume Next
        Do While I <= UBound(tmpData)
            ComboBox1.Items.Insert(I, tmpData(I))
            ComboBox2.Items.Insert(I, tmpData(I))
            ComboBox3.Items.Insert(I, tmpData(I))
            ComboBox4.Items.Insert(I, tmpData(I))
            I = I + 1
            ' More than 1000 fields (indexes 0 to 1000 already inserted) is taken as a wrong
            ' delimiter, so the message is shown and the remaining fields are dropped.
            If (I > 1000) Then
                MsgBox("The line does not contain the current field delimiter." & Chr(13) & Chr(10) & "Select the field delimiter from the file menu.")
                Exit Do
            End If
        Loop
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Lets the user choose the data file and prepares the form for it; the processing handlers
    ''' later reopen whatever name this dialog holds.
    ''' </summary>
    Private Sub FileOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileOpen.Click
        Dim VarDataline As Object
        Dim Count As Object

        txtMOBfile.Text = ""
        On Error GoTo L0


        CommonDialog1Open.ShowReadOnly = False
        CommonDialog1Open.Filter = "Text files (*.txt)|*.txt|All files (*.*)|*.*"
        CommonDialog1Open.Title = "Open File"
        ' Display the Open dialog box 

        If CommonDialog1Open.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub

        fileNum = FreeFile()
        FileSystem.FileOpen(fileNum, CommonDialog1Open.FileName, OpenMode.Input, OpenAccess.Read)

        ' Directory part of the chosen path, found by cutting the file name's length off the end;
        ' e.g. folder\run.txt minus run.txt gives folder\.
        CommonDialog1Open.InitialDirectory = Microsoft.VisualBasic.Left(CommonDialog1Open.FileName, Len(CommonDialog1Open.FileName) - Len(System.IO.Path.GetFileName(CommonDialog1Open.FileName)))

        'save initial dir for Open file dialog from last imported file
        frmLorriVioW.CommonDialog1Open.InitialDirectory = CommonDialog1Open.InitialDirectory

        ' FirstDataLine returns "NADA" when no data line is found; otherwise its fields fill the
        ' combos below.
        Dataline = FirstDataLine(fileNum, 0, False)

        If Dataline = "NADA" Then
            FileClose(fileNum)
            txtMOBfile.Text = ""
            Exit Sub
        End If

        Count = 0
        RichTextReference.Clear()
        ' Rewinds to the first byte, so the preview shows the file from its top, header lines
        ' included, whatever FirstDataLine has read.
        Seek(fileNum, 1)
        ' Count runs from 0 to 50, so at most 51 lines go into the preview; CRLF is added back
        ' because LineInput strips it.
        Do While Not Count > 50 And Not EOF(fileNum)
            VarDataline = LineInput(fileNum)
            VarDataline &= Chr(13) & Chr(10)
            RichTextReference.SelectedText = CStr(VarDataline)
            Count = Count + 1
        Loop

        Call GetEntry(Dataline)

        EnableMouseTipHelp(frmLorriVioW.mnuMouseTipHelp.Checked, "Diurnal", True)

        Dim LastIndex As Short
        LastIndex = CommonDialog1Open.FileName.LastIndexOf("\")
        txtMOBfile.Text = CommonDialog1Open.FileName.Substring(LastIndex + 1)
        ' The box shows only the part after the last backslash, while its Name property holds the
        ' full path.
        txtMOBfile.Name = CommonDialog1Open.FileName
        CommonDialog1Open.InitialDirectory = Microsoft.VisualBasic.Left(CommonDialog1Open.FileName, Len(CommonDialog1Open.FileName) - Len(System.IO.Path.GetFileName(CommonDialog1Open.FileName)))
        FileClose(fileNum)
        Exit Sub
L0:
        ' An error numbered 32755 closes nothing and shows no message; any other error is
        ' reported, the file is closed and the name box emptied.
        If Err.Number <> 32755 Then
            MsgBox("Error while opening the file. Check path, file name and attributes, proper data format and delimiter.   ")
            FileClose(fileNum)
            txtMOBfile.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Interpolates marker-delimited blocks whose marker lines start with "/ " and carry x in field
    ''' 1 and y in field 3 of gSEPARATOR; the first marker starts with "/ 0". Positions are scaled
    ''' by 100 and written in front of each data line.
    ''' </summary>
    Private Sub CommOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CommOK.Click
        Dim FileNum2 As Short
        Dim j As Integer
        Dim FileName2 As String
        Dim newline, line As String
        newline = ""
        FileNum2 = FreeFile()
        FileName2 = My.Computer.FileSystem.SpecialDirectories.Temp & "\"
        FileName2 = FileName2 + "dummy.dmy"

        ' Output goes to dummy.dmy in the temp folder, opened with a read and write lock; it only
        ' reaches its real name through the rename after the save dialog.
        FileSystem.FileOpen(FileNum2, FileName2, OpenMode.Output, OpenAccess.Write, OpenShare.LockReadWrite)
        fileNum = FreeFile()
        fileName = CommonDialog1Open.FileName
        FileSystem.FileOpen(fileNum, CommonDialog1Open.FileName, OpenMode.Input, OpenAccess.Read)
        ' A block longer than TmpString, a short marker line or any other error jumps to ExitLoop,
        ' which reports it, closes the files and offers to save.
        On Error GoTo ExitLoop

        j = 0
        Do While Not EOF(fileNum)
            ' Each pass writes the line read on the pass before, so header lines are copied, while
            ' the "/ 0" line that stops the loop is not written and only gives the start position.
            PrintLine(FileNum2, TmpString(0))
            TmpString(0) = LineInput(fileNum)
            If TmpString(0).StartsWith("/ 0") Then
                Exit Do
            End If
        Loop

        line = TmpString(0)
        ' Val reads the leading number of the field and the factor 100 scales it; e.g. "12.34"
        ' gives x = 1234, and a field with no leading number gives 0.
        x = 100 * Val(line.Split(gSEPARATOR)(1))
        y = 100 * Val(line.Split(gSEPARATOR)(3))
        Do While Not EOF(fileNum)
            j = 0
            newline = ""
            ' Gathers the non-blank lines up to and including the next line that starts with "/ ";
            ' that marker ends in TmpString(j - 1) and holds the block's end position.
            Do While Not newline.StartsWith("/ ") And Not EOF(fileNum)
                newline = LineInput(fileNum)
                If newline <> "" Then
                    TmpString(j) = newline
                    j = j + 1
                End If
            Loop
            ' Lines after the last marker have no end position, so they are copied unchanged.
            If Not newline.StartsWith("/ ") Then
                For k As Integer = 0 To j - 1
                    PrintLine(FileNum2, TmpString(k))
                Next
                Exit Do
            End If
            ' The end marker supplies only x1 and y1. The loop below stops at j - 2, so the marker
            ' line is never written and becomes the next block's start.
            line = TmpString(j - 1)
            x1 = 100 * Val(line.Split(gSEPARATOR)(1))
            y1 = 100 * Val(line.Split(gSEPARATOR)(3))
            dirx = ""
            diry = ""
            Dim i As Integer
            Dim newstr As String = ""
            For i = 0 To j - 2
                ' Line i lies i/(j-1) of the way from start to end. With x = 1000, x1 = 1400 and j
                ' = 5 (four data lines plus the marker), the lines get 1000, 1100, 1200 and 1300,
                ' written as 01000 to 01300. The zero patterns round to whole numbers and pad with
                ' zeros.
                newstr = Format(x + i * (x1 - x) / (j - 1), "00000").ToString & " " & dirx & " " & Format(y + i * (y1 - y) / (j - 1), "0000000").ToString & " " & diry & " " & TmpString(i)
                PrintLine(FileNum2, newstr)
            Next
            'end interpolate
            x = x1
            y = y1
        Loop
ExitLoop:
        If Err.Number <> 0 Then MsgBox("Interpolation stopped: " & Err.Description & vbCrLf & "The output holds only the lines before the error.")
        FileClose(fileNum)
        FileClose(FileNum2)

        CommonDialog1Save.Filter = "Text Files (*.txt)|*.txt|All files (*.*)|*.*"
        CommonDialog1Save.FilterIndex = 1
        CommonDialog1Save.Title = "Save"
        CommonDialog1Save.FileName = "New name"
        If FileName2 = Nothing Then GoTo ExitSaveAs
        ' The dialog is preset with "New name", and any name still containing that text is refused
        ' and the dialog shown again. Cancel leaves the output in the temp file and keeps the form
        ' open.
        Do
            If CommonDialog1Save.ShowDialog = Windows.Forms.DialogResult.Cancel Then GoTo ExitSaveAs
            If InStr(CommonDialog1Save.FileName, "New name") = 0 Then
                ' An existing target is deleted first because Rename fails when the target exists;
                ' the temp file is then moved to the chosen name.
                IO.File.Delete(CommonDialog1Save.FileName)
                Rename(FileName2, CommonDialog1Save.FileName)
                Exit Do
            Else
                MsgBox("Please save as a unique name")
            End If
        Loop
        ' The form closes only after a successful rename, which also runs the FormClosed handler.
        Me.Close()
ExitSaveAs:
    End Sub

    ''' <summary>
    ''' Same block interpolation as CommOK_Click, for a fixed-column layout. A marker line is any
    ''' line exactly 19 characters long, with x in characters 1 to 5, y in characters 9 to 15 and
    ''' single direction characters at positions 6 and 17, counted from zero.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim FileNum2 As Short
        Dim j As Integer
        Dim FileName2 As String
        Dim newline, line As String
        newline = ""
        FileNum2 = FreeFile()
        FileName2 = My.Computer.FileSystem.SpecialDirectories.Temp & "\"
        FileName2 = FileName2 + "dummy.dmy"

        FileSystem.FileOpen(FileNum2, FileName2, OpenMode.Output, OpenAccess.Write, OpenShare.LockReadWrite)
        fileNum = FreeFile()
        fileName = CommonDialog1Open.FileName
        FileSystem.FileOpen(fileNum, CommonDialog1Open.FileName, OpenMode.Input, OpenAccess.Read)
        ' A block longer than TmpString, a short marker line or any other error jumps to ExitLoop,
        ' which reports it, closes the files and offers to save.
        On Error GoTo ExitLoop

        j = 0
        Do While Not EOF(fileNum)
            PrintLine(FileNum2, TmpString(0))
            TmpString(0) = LineInput(fileNum)
            ' Only the length is tested, so the first 19-character line counts as the start
            ' marker.
            If TmpString(0).Length = 19 Then
                Exit Do
            End If
        Loop

        line = TmpString(0)
        ' Both coordinates are cut by character position rather than by separator, then scaled by
        ' 100 as in the other handlers.
        x = 100 * Val(line.Substring(1, 5))
        y = 100 * Val(line.Substring(9, 7))
        Do While Not EOF(fileNum)
            j = 0
            newline = ""
            Do While newline.Length <> 19 And Not EOF(fileNum)
                newline = LineInput(fileNum)
                If newline <> "" Then
                    TmpString(j) = newline
                    j = j + 1
                End If
            Loop
            ' Lines after the last marker have no end position, so they are copied unchanged.
            If newline.Length <> 19 Then
                For k As Integer = 0 To j - 1
                    PrintLine(FileNum2, TmpString(k))
                Next
                Exit Do
            End If
            line = TmpString(j - 1)
            x1 = 100 * Val(line.Substring(1, 5))
            y1 = 100 * Val(line.Substring(9, 7))
            ' The direction characters come from the block's end marker and are written on every
            ' line of the block; the first marker's characters are never read.
            dirx = line.Substring(6, 1)
            diry = line.Substring(17, 1)
            Dim i As Integer
            Dim newstr As String = ""
            For i = 0 To j - 2
                newstr = Format(x + i * (x1 - x) / (j - 1), "00000").ToString & " " & dirx & " " & Format(y + i * (y1 - y) / (j - 1), "0000000").ToString & " " & diry & " " & TmpString(i)
                PrintLine(FileNum2, newstr)
            Next
            'end interpolate
            x = x1
            y = y1
        Loop
ExitLoop:
        If Err.Number <> 0 Then MsgBox("Interpolation stopped: " & Err.Description & vbCrLf & "The output holds only the lines before the error.")
        FileClose(fileNum)
        FileClose(FileNum2)

        CommonDialog1Save.Filter = "Text Files (*.txt)|*.txt|All files (*.*)|*.*"
        CommonDialog1Save.FilterIndex = 1
        CommonDialog1Save.Title = "Save"
        CommonDialog1Save.FileName = "New name"
        If FileName2 = Nothing Then GoTo ExitSaveAs
        Do
            If CommonDialog1Save.ShowDialog = Windows.Forms.DialogResult.Cancel Then GoTo ExitSaveAs
            If InStr(CommonDialog1Save.FileName, "New name") = 0 Then
                IO.File.Delete(CommonDialog1Save.FileName)
                Rename(FileName2, CommonDialog1Save.FileName)
                Exit Do
            Else
                MsgBox("Please save as a unique name")
            End If
        Loop
        Me.Close()
ExitSaveAs:
    End Sub

    ''' <summary>
    ''' Block interpolation for a third layout. The start marker is the first line exactly 4
    ''' characters long, x and y come from fields 0 and 1, and a block ends at a line starting with
    ''' a space or a minus sign.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim FileNum2, j As Short
        Dim FileName2 As String
        Dim newline, line As String
        newline = ""
        FileNum2 = FreeFile()
        FileName2 = My.Computer.FileSystem.SpecialDirectories.Temp & "\"
        FileName2 = FileName2 + "dummy.dmy"

        FileSystem.FileOpen(FileNum2, FileName2, OpenMode.Output, OpenAccess.Write, OpenShare.LockReadWrite)

        fileNum = FreeFile()
        fileName = CommonDialog1Open.FileName
        FileSystem.FileOpen(fileNum, CommonDialog1Open.FileName, OpenMode.Input, OpenAccess.Read)
        ' A block longer than TmpString, a short marker line or any other error jumps to ExitLoop,
        ' which reports it, closes the files and offers to save.
        On Error GoTo ExitLoop

        j = 0
        Do While Not EOF(fileNum)
            PrintLine(FileNum2, TmpString(0))
            TmpString(0) = LineInput(fileNum)
            If TmpString(0).Length = 4 Then
                Exit Do
            End If
        Loop

        line = TmpString(0)
        x = 100 * Val(line.Split(gSEPARATOR)(0))
        y = 100 * Val(line.Split(gSEPARATOR)(1))
        Do While Not EOF(fileNum)
            j = 0
            line = ""
            ' This handler has no separate tail step: at end of file, the last non-blank line read
            ' ends the block and supplies the end position.
            Do While Not line.StartsWith(" ") And Not line.StartsWith("-") And Not EOF(fileNum)
                line = LineInput(fileNum)
                If line <> "" Then
                    TmpString(j) = line
                    j = j + 1
                End If
            Loop
            ' If only blank lines remain, j stays 0 and this index is -1, which raises an error
            ' and goes to ExitLoop.
            line = TmpString(j - 1)
            x1 = 100 * Val(line.Split(gSEPARATOR)(0))
            y1 = 100 * Val(line.Split(gSEPARATOR)(1))
            dirx = ""
            diry = ""
            Dim i As Short
            Dim newstr As String = ""
            For i = 0 To j - 2
                newstr = Format(x + i * (x1 - x) / (j - 1), "00000").ToString & " " & dirx & " " & Format(y + i * (y1 - y) / (j - 1), "0000000").ToString & " " & diry & " " & TmpString(i)
                PrintLine(FileNum2, newstr)
            Next
            'end interpolate
            x = x1
            y = y1
        Loop
ExitLoop:
        If Err.Number <> 0 Then MsgBox("Interpolation stopped: " & Err.Description & vbCrLf & "The output holds only the lines before the error.")
        FileClose(fileNum)
        FileClose(FileNum2)

        CommonDialog1Save.Filter = "Text Files (*.txt)|*.txt|All files (*.*)|*.*"
        CommonDialog1Save.FilterIndex = 1
        CommonDialog1Save.Title = "Save"
        CommonDialog1Save.FileName = "New name"
        If FileName2 = Nothing Then GoTo ExitSaveAs
        Do
            If CommonDialog1Save.ShowDialog = Windows.Forms.DialogResult.Cancel Then GoTo ExitSaveAs
            If InStr(CommonDialog1Save.FileName, "New name") = 0 Then
                IO.File.Delete(CommonDialog1Save.FileName)
                Rename(FileName2, CommonDialog1Save.FileName)
                Exit Do
            Else
                MsgBox("Please save as a unique name")
            End If
        Loop
        Me.Close()
ExitSaveAs:

    End Sub

    Private Sub DelimiterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DelimiterToolStripMenuItem.Click
        frmDelimiter.ShowDialog()
    End Sub

    Private Sub ExitToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Collapses runs of spaces. It splits on single spaces, drops the empty pieces and joins the
    ''' rest with one trailing space each; e.g. "  1.5   2.0" gives "1.5 2.0 ", and an empty or
    ''' all-space input gives "".
    ''' </summary>
    Private Function DelSpace(ByVal input As String) As String
        Dim i As Short = 0
        Dim output As String = ""
        Dim temp As String() = input.Split(" ")
        For i = 0 To temp.Length - 1
            If temp(i) <> "" Then
                output = output + temp(i) + " "
            End If
        Next
        Return output
    End Function

    ''' <summary>
    ''' General interpolation: every samples-th valid row is a reference, and up to four selected
    ''' columns are interpolated linearly between consecutive references. Each output row is the
    ''' interpolated values followed by the original row with its spaces collapsed.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim FileNum2 As Short
        Dim FileName2 As String
        Dim Dataline(51) As String
        Dim linedata As String = ""
        Dim firstline As String = ""
        Dim firstpos As String = ""
        Dim secondpos As String = ""
        Dim dataz As String = ""
        Dim dataw As String = ""
        Dim firstposFormat As String = ""
        Dim secondposFormat As String = ""
        Dim datazFormat As String = ""
        Dim datawFormat As String = ""
        Dim cols As Integer = 0
        ProgressBar1.Value = 0
        FileNum2 = FreeFile()

        FileName2 = My.Application.Info.DirectoryPath
        If Microsoft.VisualBasic.Right(FileName2, 1) <> "\" Then
            FileName2 = FileName2 + "\"
        End If
        FileName2 = My.Computer.FileSystem.SpecialDirectories.Temp & "\"

        FileName2 = FileName2 + "dummy.txt"

        ' Output goes to dummy.txt in the temp folder, locked while it is written.
        FileSystem.FileOpen(FileNum2, FileName2, OpenMode.Output, OpenAccess.Write, OpenShare.LockReadWrite)
        fileNum = FreeFile()
        fileName = CommonDialog1Open.FileName
        FileSystem.FileOpen(fileNum, CommonDialog1Open.FileName, OpenMode.Input, OpenAccess.Read)

        'get number of items
        Dim samples As Short = -1
        Try
            ' ComboBox5 must hold a whole number. Empty or non-numeric text throws and lands in
            ' the Catch, and so does a value above 32767, which does not fit in samples.
            samples = Convert.ToInt32(ComboBox5.Text)
            If samples = -1 Then
                MsgBox("Select the frequency of Interpolation")
                FileClose(FileNum2)
                FileClose(fileNum)
                Exit Sub

            End If
        Catch ex As Exception
            MsgBox("Select the frequency of Interpolation")
            FileClose(FileNum2)
            FileClose(fileNum)
            Exit Sub
        End Try
        Dim loc(3) As Short
        'get -1 == if combobox is disable in checkbox
        loc(0) = -1
        loc(1) = -1
        loc(2) = -1
        loc(3) = -1
        'get which columns need to interpolate
        Try
            If ComboBox1.Enabled Then
                ' A disabled combo keeps -1, and so does an enabled combo with nothing selected,
                ' since SelectedIndex is then -1; either way that column is not interpolated.
                loc(0) = ComboBox1.SelectedIndex
            End If
            If ComboBox2.Enabled Then
                loc(1) = ComboBox2.SelectedIndex
            End If
            If ComboBox3.Enabled Then
                loc(2) = ComboBox3.SelectedIndex
            End If
            If ComboBox4.Enabled Then
                loc(3) = ComboBox4.SelectedIndex
            End If
        Catch ex As Exception
            MsgBox("Column selection has error")
            FileClose(FileNum2)
            FileClose(fileNum)
            Exit Sub
        End Try

        Try
            Dim i As Short = 0
            'Get first data line 
            firstline = FirstDataLine(fileNum, 0, False)
            ' cols is the field count of the first data line; later rows with fewer than cols - 1
            ' fields are not used as data.
            cols = firstline.Trim.Split(gSEPARATOR).Length
            Dataline(0) = DelSpace(firstline)
            If loc(0) <> -1 Then
                ' Each column's number format is taken once from its value in the first data row
                ' through getNumberFormat, and reused for every output row.
                firstposFormat = getNumberFormat(Dataline(0).Split(gSEPARATOR)(loc(0)))
            End If
            If loc(1) <> -1 Then
                secondposFormat = getNumberFormat(Dataline(0).Split(gSEPARATOR)(loc(1)))
            End If
            If loc(2) <> -1 Then
                datazFormat = getNumberFormat(Dataline(0).Split(gSEPARATOR)(loc(2)))
            End If
            If loc(3) <> -1 Then
                datawFormat = getNumberFormat(Dataline(0).Split(gSEPARATOR)(loc(3)))
            End If

            Do While Not EOF(fileNum)
                dirx = ""
                diry = ""
                Dim newstr As String = ""
                ' Fills Dataline(1) to Dataline(samples) with the next valid rows, while
                ' Dataline(0) holds the reference carried over from the last block. Dataline has
                ' 52 slots, so samples above 51 raise an error that ends in the outer Catch.
                For i = 1 To samples
                    If Not EOF(fileNum) Then
                        Do While Not EOF(fileNum)
                            linedata = DelSpace(LineInput(fileNum))
                            ' Empty rows and rows with too few fields are written straight to the
                            ' output and skipped. When gSEPARATOR is a space, DelSpace's trailing
                            ' space adds one empty field to the count.
                            If Not (linedata = "" Or linedata.Split(gSEPARATOR).Length < cols - 1) Then Exit Do
                            PrintLine(FileNum2, linedata)
                        Loop
                        Dataline(i) = linedata
                    Else
                        ' The reference row carried from the block before is written with its own
                        ' values. This Exit Do leaves the outer block loop, so the lines gathered
                        ' after it for this incomplete block are not written; only this note is.
                        Dim own As String() = Dataline(0).Split(gSEPARATOR)
                        If loc(0) <> -1 Then Print(FileNum2, Format(Val(own(loc(0))), firstposFormat).ToString + " ")
                        If loc(1) <> -1 Then Print(FileNum2, Format(Val(own(loc(1))), secondposFormat).ToString + " ")
                        If loc(2) <> -1 Then Print(FileNum2, Format(Val(own(loc(2))), datazFormat).ToString + " ")
                        If loc(3) <> -1 Then Print(FileNum2, Format(Val(own(loc(3))), datawFormat).ToString + " ")
                        PrintLine(FileNum2, Dataline(0))
                        linedata = "/Can not find next valid data to do interpolation, " + (i - 1).ToString + " items ignored"
                        PrintLine(FileNum2, linedata)
                        Exit Do
                    End If
                Next
                ' Start values come from the carried reference row, and end values come from
                ' Dataline(samples), the next reference.
                If loc(0) <> -1 Then
                    x = Val(Dataline(0).Split(gSEPARATOR)(loc(0)))
                End If
                If loc(1) <> -1 Then
                    y = Val(Dataline(0).Split(gSEPARATOR)(loc(1)))
                End If
                If loc(2) <> -1 Then
                    z = Val(Dataline(0).Split(gSEPARATOR)(loc(2)))
                End If
                If loc(3) <> -1 Then
                    w = Val(Dataline(0).Split(gSEPARATOR)(loc(3)))
                End If
                If loc(0) <> -1 Then
                    x1 = Val(Dataline(samples).Split(gSEPARATOR)(loc(0)))
                End If
                If loc(1) <> -1 Then
                    y1 = Val(Dataline(samples).Split(gSEPARATOR)(loc(1)))
                End If
                If loc(2) <> -1 Then
                    z1 = Val(Dataline(samples).Split(gSEPARATOR)(loc(2)))
                End If
                If loc(3) <> -1 Then
                    w1 = Val(Dataline(samples).Split(gSEPARATOR)(loc(3)))
                End If
                'Do interpolate and write to the file
                For i = 0 To If(EOF(fileNum), samples, samples - 1)
                    newstr = Dataline(i)
                    If loc(0) <> -1 Then
                        ' At i = 0 the reference row gets its own value back, so only the rows
                        ' between references change.
                        firstpos = Format(x + i * (x1 - x) / samples, firstposFormat).ToString
                    End If
                    If loc(1) <> -1 Then
                        secondpos = Format(y + i * (y1 - y) / samples, secondposFormat).ToString
                    End If
                    If loc(2) <> -1 Then
                        dataz = Format(z + i * (z1 - z) / samples, datazFormat).ToString()
                    End If
                    If loc(3) <> -1 Then
                        dataw = Format(w + i * (w1 - w) / samples, datawFormat).ToString()
                    End If
                    If loc(0) <> -1 Then
                        Print(FileNum2, firstpos + " ")
                    End If
                    If loc(1) <> -1 Then
                        Print(FileNum2, secondpos + " ")
                    End If
                    If loc(2) <> -1 Then
                        Print(FileNum2, dataz + " ")
                    End If
                    If loc(3) <> -1 Then
                        Print(FileNum2, dataw + " ")
                    End If

                    ' The original row follows the interpolated values, so each selected column
                    ' appears twice: interpolated in front and as read.
                    PrintLine(FileNum2, newstr)
                Next
                ' The end reference becomes the start of the next block.
                Dataline(0) = Dataline(samples)
            Loop
        Catch ex As Exception
            MsgBox("Interpolation stopped: " & ex.Message & vbCrLf & "The output holds only the lines before the error.")
        Finally
            ' Both files are closed and the save offered even after an error, so the rows written
            ' so far can still be kept.
            Try
                FileClose(FileNum2)
                FileClose(fileNum)
                'CommonDialog1Save
                CommonDialog1Save.Filter = "Text Files (*.txt)|*.txt|All files (*.*)|*.*"
                CommonDialog1Save.FilterIndex = 1
                CommonDialog1Save.Title = "Save"
                CommonDialog1Save.FileName = "New name"
                If FileName2 <> Nothing Then
                    Do
                        If CommonDialog1Save.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
                            If InStr(CommonDialog1Save.FileName, "New name") = 0 Then
                                ' The dialog has asked before an existing file is replaced. A
                                ' failed rename is reported below and the form stays open.
                                IO.File.Delete(CommonDialog1Save.FileName)
                                Rename(FileName2, CommonDialog1Save.FileName)
                                Exit Do
                            Else
                                MsgBox("Please save as a unique name")
                            End If
                        End If
                    Loop
                    Me.Close()
                End If
            Catch ex As Exception
                MsgBox("Error while renaming the file. Check path, name and file attributes." & vbCr & "Your data may still be found in:" & vbCr & FileName2)
            End Try
        End Try
    End Sub

    ''' <summary>
    ''' Each checkbox enables its combo, and a disabled combo makes Button1_Click skip that column.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        ComboBox1.Enabled = CheckBox1.Checked
    End Sub

    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        ComboBox2.Enabled = CheckBox2.Checked
    End Sub

    Private Sub CheckBox3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox3.CheckedChanged
        ComboBox3.Enabled = CheckBox3.Checked
    End Sub

    Private Sub CheckBox4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox4.CheckedChanged
        ComboBox4.Enabled = CheckBox4.Checked
    End Sub
End Class
