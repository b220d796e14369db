' Filters one numeric column of a delimited text file and writes every input line, with the result
' appended, to a temporary file that the user then renames to a chosen name. The caption of Comm1
' drives the flow: "&Open File" reads the first data line to fill the column list, "&Start" checks
' the inputs and runs Recursive (low or high pass) or ForthDiff, "&Stop" is turned into "GET OUT"
' to break the running loop, and "Save" or "Exit" finish. The fields MyFile, MyLine, DMYfile,
' WEIGHTS and DONE carry state between these steps. DONE marks a finished result not yet renamed,
' so closing the form offers to save it.
Option Strict Off
Option Explicit On

Imports ChartFX.WinForms
Imports ChartFX.WinForms.Adornments
Friend Class frmFilters
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' File number of the input file opened in OpenFile; both filters read it and close it when
    ''' they finish.
    ''' </summary>
    Dim MyFile As Short
    ''' <summary>
    ''' The current data line; each filter writes it out with its computed value appended.
    ''' </summary>
    Dim MyLine As String
    Dim MyLineTEMP As String
    Dim DummyFile As Short
    ''' <summary>
    ''' Path of the temporary output file; SaveAndExit renames it to the name the user picks.
    ''' </summary>
    Dim DMYfile As String
    ''' <summary>
    ''' True only after a filter run ends without being stopped and before the rename succeeds;
    ''' FormClosed reads it to decide whether to prompt.
    ''' </summary>
    Dim DONE As Boolean
    ''' <summary>
    ''' Filter length, 3 or 5, set in Start; Recursive uses (WEIGHTS - 1) / 2 as the centre index,
    ''' e.g. 5 gives 2.
    ''' </summary>
    Dim WEIGHTS As Short

    Private Sub ComboField_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ComboField.TextChanged
        ' Only an empty selection shows the prompt; a chosen column keeps its text.
        If ComboField.SelectedIndex <> -1 Then Exit Sub
        ComboField.Text = "Select Field column"
        ComboField.SelectionStart = 0
        ' Selecting the whole prompt lets the next keystroke replace it.
        ComboField.SelectionLength = Len(ComboField.Text)
    End Sub

    Private Sub ComboWeight_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ComboWeight.TextChanged
        ' Same prompt handling as ComboField, for the weight count.
        If ComboWeight.SelectedIndex <> -1 Then Exit Sub
        ComboWeight.Text = "Number of weights"
        ComboWeight.SelectionStart = 0
        ComboWeight.SelectionLength = Len(ComboWeight.Text)
    End Sub


    ''' <summary>
    ''' While a filter runs, Cancel only changes the caption to "GET OUT", which the loop sees after
    ''' its next DoEvents; otherwise DONE is cleared so FormClosed does not offer to save.
    ''' </summary>
    Private Sub CommCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CommCancel.Click
        If Comm1.Text = "&Stop" Then
            Comm1.Text = "GET OUT"
        Else
            DONE = False
            Me.Close()
        End If
    End Sub


    ''' <summary>
    ''' Dispatches on the exact caption, ampersand included, so any caption change must be matched
    ''' here, in Start and in the filter loops.
    ''' </summary>
    Private Sub Comm1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Comm1.Click
        If Comm1.Text = "&Open File" Then
            OpenFile()
        ElseIf Comm1.Text = "&Start" Then
            Start()
        ElseIf Comm1.Text = "Save" Then
            SaveAndExit()
        ElseIf Comm1.Text = "&Stop" Then
            Comm1.Text = "GET OUT"
        ElseIf Comm1.Text = "Exit" Then
            Me.Close()
        End If
    End Sub


    Private Sub frmFilters_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Comm1.Text = "&Open File"
    End Sub

    ''' <summary>
    ''' Offers to save an unrenamed result and, after a save, can hand the new file to frmLorriVioW.
    ''' </summary>
    Private Sub frmFilters_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        'check for open files on exit
        FileSystem.FileClose()
        frmLorriVioW.BYPASS = ""
        If DONE = True Then 'filters were applied
            On Error GoTo Err_Renaming
            ' SaveAndExit clears DONE only when the rename succeeds, so a cancelled dialog leaves
            ' DONE True and leads to the message below.
            Call SaveAndExit()
            If DONE = True Then 'the file has not been renamed to a new name yet
                If MsgBox(DMYfile & vbCrLf & "has not been renamed yet." & vbCrLf & "Do you still want to exit?. ", vbYesNo + vbDefaultButton2) = vbNo Then
                End If
            Else
                If MsgBox("Do you want to open the file?.", vbYesNo) = vbYes Then
                    ' Hands the saved file's path to frmLorriVioW through BYPASS, which is
                    ' cleared above on every close.
                    frmLorriVioW.BYPASS = CommonDialog1FSave.FileName
                End If
            End If
            ' The main form's open dialog starts in the folder last used here.
            frmLorriVioW.CommonDialog1Open.InitialDirectory = CommonDialog1FOpen.InitialDirectory
            Exit Sub
Err_Renaming:   'can not rename file
            MsgBox("Error while renaming the file. Check path, name and file attributes. " & "  " & Chr(13) & "Your data may still be found in:" & Chr(13) & DMYfile)
            FileSystem.FileClose()
        End If
    End Sub

    ''' <summary>
    ''' Splits the first data line and inserts each field at its own position, so a line with three
    ''' fields gives items 0, 1 and 2, and SelectedIndex is the column index the filters read.
    ''' </summary>
    Private Sub GetEntry(ByVal DataLine As String)
        'get all the elements in reading
        Dim I As Short
        Dim K As Object
        K = SplitLine(DataLine, gSEPARATOR, -1)
        For I = 0 To UBound(K)
            ComboField.Items.Insert(I, K(I))
        Next
    End Sub

    ''' <summary>
    ''' Writes each line with the fourth difference of the selected column taken over it and the
    ''' next four numeric values; lines without a numeric value are copied unchanged.
    ''' </summary>
    Public Sub ForthDiff()
        'this subrutine finds the 4th difference at
        ' a given value and stores the stuff in a dummy file
        Dim DummyFile As Short
        On Error GoTo E_R
        DONE = False
        DummyFile = FreeFile()
        DMYfile = My.Application.Info.DirectoryPath
        If Strings.Right(DMYfile, 1) <> "\" Then DMYfile = DMYfile & "\"
        DMYfile = My.Computer.FileSystem.SpecialDirectories.Temp & "\"
        ' Output always goes to dummy.dmy in the temp folder, so each run overwrites any earlier
        ' unsaved result.
        DMYfile = DMYfile & "dummy.dmy"
        FileOpen(DummyFile, DMYfile, OpenMode.Output, OpenAccess.Write, OpenShare.LockReadWrite, -1)
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Comm1.Cursor = System.Windows.Forms.Cursors.Arrow
        ' Progress is measured in bytes of the input file.
        ProgressBar1.Max = LOF(MyFile)
        ProgressBar1.Value = Seek(MyFile)
        Dim DummyData(4)
        If FindFirst(ComboField.Text, 12, MyFile, DummyFile) = False Then
            MsgBox("Failed to find the selected Field in the file.")
            Exit Sub
        Else
            '************** inflating values *******************
            Dim MARK As Double
            ' Position just after the current line; reading ahead for the next four values is
            ' undone by seeking back here.
            MARK = Seek(MyFile)
            ' The value in MyLine is the first of the five points.
            DummyData(0) = SplitLine(MyLine, gSEPARATOR, -1)(ComboField.SelectedIndex)
            ' From here on, a statement that fails is skipped, and the E_R handler no longer
            ' applies.
            On Error Resume Next
            Do While Not EOF(MyFile) And Comm1.Text = "&Stop"
                Dim myPOINT
                myPOINT = 1
                ' Non-numeric lines are skipped without advancing myPOINT, so only numeric values
                ' fill slots 1 to 4.
                Do While Not EOF(MyFile) And (myPOINT < 5)
                    MyLineTEMP = LineInput(MyFile)
                    If SplitLine(MyLineTEMP, gSEPARATOR, -1)(0) <> "No Delimiter" Then
                        ' The placeholder is set first so that, if the split or index fails and
                        ' the next statement is skipped, a non-numeric value remains and IsNumeric
                        ' rejects the line.
                        DummyData(CInt(myPOINT)) = "XXX"
                        DummyData(CInt(myPOINT)) = SplitLine(MyLineTEMP, gSEPARATOR, -1)(ComboField.SelectedIndex)
                    Else
                        DummyData(CInt(myPOINT)) = "XXX"
                    End If
                    If IsNumeric(DummyData(CInt(myPOINT))) Then
                        DummyData(CInt(myPOINT)) = Val(DummyData(CInt(myPOINT)))
                        myPOINT = myPOINT + 1
                    End If
                Loop
                ' When the file ends with only three values collected after the current line, the
                ' current line and the rest of the file are copied unchanged and the run ends.
                If EOF(MyFile) And (myPOINT = 4) Then     'file ends witout filters (very short file)
                    PrintLine(DummyFile, MyLine)    'original passes to dummy
                    FileSystem.Seek(MyFile, MARK)
                    Do While EOF(MyFile) = False     'up to the end of file
                        MyLine = LineInput(MyFile)  'move original passes to dummy
                        PrintLine(DummyFile, MyLine)
                    Loop
                    Exit Do
                End If
                Dim FourthDiff As Single
                ' Weights 1, -4, 6, -4, 1; for values 1, 2, 4, 8, 16 this gives 1 - 8 + 24 - 32 +
                ' 16 = 1, and any constant, linear, quadratic or cubic run gives 0.
                FourthDiff = DummyData(0) - 4 * DummyData(1) + 6 * DummyData(2) - 4 * DummyData(3) + DummyData(4)
                FileSystem.Seek(MyFile, MARK)
                ' Non-negative results get a leading space so they line up with the minus sign;
                ' Format gives, e.g., 1 as "001.00".
                If FourthDiff <= -0.01 Then
                    PrintLine(DummyFile, MyLine & gSEPARATOR & Format(FourthDiff, "000.00"))
                Else
                    PrintLine(DummyFile, MyLine & gSEPARATOR & " " & Format(FourthDiff, "000.00"))
                End If
                ' Moves to the next numeric line, which becomes the new first point; text lines on
                ' the way are copied as they are.
                Do While Not EOF(MyFile)
                    MyLine = LineInput(MyFile)
                    ProgressBar1.Value = Seek(MyFile)
                    If SplitLine(MyLine, gSEPARATOR, -1)(0) <> "No Delimiter" Then
                        DummyData(0) = "xxx"
                        DummyData(0) = SplitLine(MyLine, gSEPARATOR, -1)(ComboField.SelectedIndex)
                    Else
                        DummyData(0) = "xxx"
                    End If
                    If IsNumeric(DummyData(0)) = False Then
                        PrintLine(DummyFile, MyLine)    'copy the line
                    Else
                        DummyData(0) = Val(DummyData(0))
                        Exit Do
                    End If
                Loop
                MARK = Seek(MyFile)
                ProgressBar1.Value = Seek(MyFile)
                ' DoEvents lets a Stop or Cancel click change the caption that the loop condition
                ' checks.
                System.Windows.Forms.Application.DoEvents()
            Loop
            ' A stopped run leaves DONE False, so nothing is offered for saving.
            If Comm1.Text = "GET OUT" Then
                Comm1.Text = "Exit"
            Else
                DONE = True
                Comm1.Text = "Save"
            End If
            Me.Cursor = System.Windows.Forms.Cursors.Default
            FileSystem.FileClose(MyFile)
            Exit Sub
        End If
E_R:    'if error occurs while filtering
        MsgBox("Error while generating filterd data.")
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Comm1.Text = "OK"
        FileSystem.FileClose()
    End Sub

    ''' <summary>
    ''' Closes all files first so the temporary file can be renamed, then asks for a name until it
    ''' no longer contains "New name"; cancelling leaves DONE True.
    ''' </summary>
    Sub SaveAndExit()
        FileSystem.FileClose()
        On Error GoTo Err_Renaming
        CommonDialog1FSave.Filter = "Text Files (*.txt)|*.txt|All files (*.*)|*.*"
        CommonDialog1FSave.FilterIndex = 1
        CommonDialog1FSave.Title = "Save"
        CommonDialog1FSave.FileName = "New name"
        Do
            If CommonDialog1FSave.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub
        Loop While InStr(CommonDialog1FSave.FileName, "New name") <> 0
        Rename(DMYfile, CommonDialog1FSave.FileName)
        DONE = False
        ' Keeps the folder part of the chosen path, e.g. "C:\data\out.txt" gives "C:\data\", for
        ' the next save dialog.
        CommonDialog1FSave.InitialDirectory = Strings.Left(CommonDialog1FSave.FileName, Len(CommonDialog1FSave.FileName) - Len(System.IO.Path.GetFileName(CommonDialog1FSave.FileName)))
        CommCancel.Text = "&Exit"
        Exit Sub
Err_Renaming:    'can not rename file
        If Err.Number = &H7FFB Then 'rename canceled
        ElseIf Err.Number = &H3A Then 'file already exists
            Dim Resp As Short
            Resp = MsgBox(CommonDialog1FSave.FileName & vbCrLf & "already exists. Do you want to overwite it?.", vbYesNo)
            If Resp = vbYes Then
                ' On Yes the existing file is deleted and the rename repeated, with the same
                ' follow-up as the normal path.
                Kill(CommonDialog1FSave.FileName)
                Rename(DMYfile, CommonDialog1FSave.FileName)
                DONE = False
                CommonDialog1FSave.InitialDirectory = Strings.Left(CommonDialog1FSave.FileName, Len(CommonDialog1FSave.FileName) - Len(System.IO.Path.GetFileName(CommonDialog1FSave.FileName)))
                CommCancel.Text = "&Exit"
            End If
        Else
            MsgBox("Error while renaming the file. Check path, name and file attributes. " & "  " & Chr(13) & "Your data may still be found in:" & Chr(13) & DMYfile)
            FileSystem.FileClose()
        End If
    End Sub


    ''' <summary>
    ''' The fourth difference uses neither a weight count nor a noise column, so both controls are
    ''' disabled.
    ''' </summary>
    Private Sub OptionForthDiff_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptionForthDiff.CheckedChanged
        ' eventSender is read late-bound, which depends on Option Strict Off.
        Dim Checked As Boolean = (eventSender.Checked)
        If Checked And OptionForthDiff.Checked Then
            ComboWeight.Enabled = False
            CheckNOISE.Enabled = False
        End If
    End Sub


    ''' <summary>
    ''' High pass enables the weight count but leaves CheckNOISE as it was.
    ''' </summary>
    Private Sub OptionHighPass_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptionHighPass.CheckedChanged
        Dim Checked As Boolean = (eventSender.Checked)
        If Checked And OptionHighPass.Checked Then
            ComboWeight.Enabled = True
        End If
    End Sub


    Private Sub OptionLowPass_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptionLowPass.CheckedChanged
        Dim Checked As Boolean = (eventSender.Checked)
        If Checked And OptionLowPass.Checked Then
            ComboWeight.Enabled = True
            CheckNOISE.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Slides a window of WEIGHTS values centred on each numeric line, writes the line with the
    ''' filtered value and, if CheckNOISE is set, the centre minus the filtered value.
    ''' </summary>
    Public Sub Recursive()
        'this subrutine filters signals using recursive filtering
        Dim DummyFile As Short
        DONE = False
        DummyFile = FreeFile()
        DMYfile = My.Application.Info.DirectoryPath
        If Strings.Right(DMYfile, 1) <> "\" Then DMYfile = DMYfile & "\"
        DMYfile = My.Computer.FileSystem.SpecialDirectories.Temp & "\"
        DMYfile = DMYfile & "dummy.dmy"
        FileOpen(DummyFile, DMYfile, OpenMode.Output, OpenAccess.Write, OpenShare.LockReadWrite, -1)
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Comm1.Cursor = System.Windows.Forms.Cursors.Arrow
        ProgressBar1.Max = LOF(MyFile)
        ProgressBar1.Value = Seek(MyFile)
        Dim DummyData(4)
        If FindFirst(ComboField.Text, 12345, MyFile, DummyFile) = False Then
            MsgBox("Failed to find the selected Field in the file.")
        Else
            '************** inflating values *******************
            Dim MARK As Double
            Dim NoiseM As Object
            Dim FILTERED As Object
            MARK = Seek(MyFile)
            Dim myPOINT
            myPOINT = 1
            ' Fills the past half of the window with the lines after the first point in reverse
            ' order; for WEIGHTS 5 and values x0, x1, x2 the window starts as x2, x1, x0.
            Do While Not EOF(MyFile) And ((WEIGHTS - 1) / 2 - myPOINT >= 0)
                MyLineTEMP = LineInput(MyFile)
                DummyData(CInt((WEIGHTS - 1) / 2 - myPOINT)) = Val(SplitLine(MyLineTEMP, gSEPARATOR, -1)(ComboField.SelectedIndex))
                myPOINT = myPOINT + 1
            Loop
            ' The value in MyLine becomes the centre point.
            DummyData(CInt((WEIGHTS - 1) / 2)) = Val(SplitLine(MyLine, gSEPARATOR, -1)(ComboField.SelectedIndex))
            ' Rewinds so the lookahead lines are read again as future points.
            Seek(MyFile, MARK)
            Do While Comm1.Text = "&Stop"
                myPOINT = 1
                GoTo Middle
Error_Line:
                MyLineTEMP = LineInput(MyFile)
                On Error Resume Next
                If SplitLine(MyLineTEMP, gSEPARATOR, -1)(0) <> "No Delimiter" Then
                    DummyData((WEIGHTS - 1) / 2 + myPOINT) = "xxx"
                    DummyData((WEIGHTS - 1) / 2 + myPOINT) = SplitLine(MyLineTEMP, gSEPARATOR, -1)(ComboField.SelectedIndex)
                Else
                    DummyData((WEIGHTS - 1) / 2 + myPOINT) = "xxx"
                End If
                If IsNumeric(DummyData((WEIGHTS - 1) / 2 + myPOINT)) Then
                    DummyData((WEIGHTS - 1) / 2 + myPOINT) = Val(DummyData((WEIGHTS - 1) / 2 + myPOINT))
                Else
                    If Not EOF(MyFile) Then GoTo Error_Line
                End If
                myPOINT = myPOINT + 1
Middle:
                ' Reads future points into slots centre+1 to WEIGHTS-1; a non-numeric line is
                ' retried from the next line without advancing myPOINT.
                If Not EOF(MyFile) And (myPOINT + (WEIGHTS - 1) / 2 < WEIGHTS) Then GoTo Error_Line
                'next data point
                FILTERED = Filter_Renamed(DummyData, OptionLowPass.Checked, WEIGHTS)
                ' Noise is the centre value minus the filtered value.
                NoiseM = DummyData((WEIGHTS - 1) / 2) - FILTERED
                ' Values between -0.01 and 0 become 0 so they print with a space rather than a
                ' minus sign.
                If (NoiseM > -0.01) And (NoiseM < 0) Then NoiseM = 0
                If NoiseM >= 0 Then
                    NoiseM = " " & Format(NoiseM, "000.00")
                Else
                    NoiseM = Format(NoiseM, "000.00")
                End If
                If (FILTERED > -0.01) And (FILTERED < 0) Then FILTERED = 0
                ' Low-pass weights sum to 1, so the output keeps the data's size and gets five
                ' integer digits, e.g. 1234.5 as " 01234.50"; high-pass weights sum to 0, so three
                ' digits are used.
                If (FILTERED >= 0) And (OptionLowPass.Checked = True) Then
                    FILTERED = " " & Format(FILTERED, "00000.00")
                ElseIf (FILTERED >= 0) And (OptionLowPass.Checked = False) Then
                    FILTERED = " " & Format(FILTERED, "000.00")
                ElseIf (FILTERED < 0) And (OptionLowPass.Checked = True) Then
                    FILTERED = Format(FILTERED, "00000.00")
                ElseIf (FILTERED < 0) And (OptionLowPass.Checked = False) Then
                    FILTERED = Format(FILTERED, "000.00")
                End If
                If CheckNOISE.CheckState = System.Windows.Forms.CheckState.Checked Then
                    PrintLine(DummyFile, MyLine & gSEPARATOR & FILTERED & gSEPARATOR & NoiseM)    'original and filtered
                Else
                    PrintLine(DummyFile, MyLine & gSEPARATOR & FILTERED)    'original and filtered
                End If
                ' Shifts the past half down one slot; for WEIGHTS 5, a, b, c, d, e becomes b, c,
                ' c, d, e before the centre and future slots are refilled.
                myPOINT = 0
                Do While myPOINT < (WEIGHTS - 1) / 2
                    DummyData(CInt(myPOINT)) = DummyData(CInt(myPOINT + 1))
                    myPOINT = myPOINT + 1
                Loop
                ' Returns to just after the line written, so future points are read again for the
                ' next centre.
                Seek(MyFile, MARK)      'back to correct point to read data
                If EOF(MyFile) Then Exit Do
                Do While Not EOF(MyFile)
                    MyLine = LineInput(MyFile)
                    ProgressBar1.Value = Seek(MyFile)
                    On Error Resume Next
                    If SplitLine(MyLine, gSEPARATOR, -1)(0) <> "No Delimiter" Then
                        DummyData((WEIGHTS - 1) / 2) = "xxx"
                        DummyData((WEIGHTS - 1) / 2) = SplitLine(MyLine, gSEPARATOR, -1)(ComboField.SelectedIndex)
                    Else
                        DummyData((WEIGHTS - 1) / 2) = "xxx"
                    End If
                    If Not IsNumeric(DummyData((WEIGHTS - 1) / 2)) Then 'this is text
                        PrintLine(DummyFile, MyLine)
                    Else 'it is numeric
                        DummyData((WEIGHTS - 1) / 2) = Val(DummyData((WEIGHTS - 1) / 2))
                        Exit Do
                    End If
                Loop
                ' If only text lines remained, the centre slot still holds text and the run ends.
                If Not IsNumeric(DummyData((WEIGHTS - 1) / 2)) Then Exit Do
                MARK = Seek(MyFile)
                ProgressBar1.Value = Seek(MyFile)
                System.Windows.Forms.Application.DoEvents()
            Loop
            If Comm1.Text = "GET OUT" Then
                Comm1.Text = "Exit"
            Else
                DONE = True
                Comm1.Text = "Save"
            End If
            Me.Cursor = System.Windows.Forms.Cursors.Default
            FileSystem.FileClose(MyFile)        'close original file
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Checks the inputs in order and starts the chosen filter with WEIGHTS 3 for the first weight
    ''' item and 5 for the second.
    ''' </summary>
    Private Sub Start()
        If Comm1.Text = "&Stop" Then
            Comm1.Text = "GET OUT"
        ElseIf Comm1.Text = "Save" Or Comm1.Text = "Exit" Then
            Me.Close()
        ElseIf ComboField.Text = "" Or ComboField.Text = "Select Field column" Then
            MsgBox("Please select the column for the Field and number of weights.")
        ElseIf (ComboWeight.Enabled = True) And (ComboWeight.Text = "" Or ComboWeight.Text = "Number of weights") Then
            MsgBox("Please select the column for the Field and number of weights.")
        ElseIf Not IsNumeric(ComboField.Text) Then
            MsgBox("Magnetic Field and weights must be numeric expressions." & vbCrLf & "Please re-enter.")
        Else
            If ComboWeight.SelectedIndex = 0 Then WEIGHTS = 3
            If ComboWeight.SelectedIndex = 1 Then WEIGHTS = 5
            ' The caption is set before the run because both filter loops continue only while it
            ' reads "&Stop".
            Comm1.Text = "&Stop"
            If OptionLowPass.Checked = True Then 'recursive filter
                Call Recursive()
            ElseIf OptionHighPass.Checked = True Then 'recursive filter
                Call Recursive()
            ElseIf OptionForthDiff.Checked = True Then
                Call ForthDiff()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the chosen file, shares its folder with the main form and fills the column list from
    ''' the first data line.
    ''' </summary>
    Private Sub OpenFile()
        'This routine will open a text file and prepare the
        'form for displaying the information contained in that file.
        On Error GoTo Err_Handler
        CommonDialog1FOpen.ShowReadOnly = False
        CommonDialog1FOpen.Filter = "Text files (*.txt)|*.txt|All files (*.*)|*.*"
        CommonDialog1FOpen.Title = "Open ROVER file"
        If CommonDialog1FOpen.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub
        MyFile = CShort(FreeFile())
        FileOpen(CInt(MyFile), CommonDialog1FOpen.FileName, OpenMode.Input, OpenAccess.Read)
        CommonDialog1FOpen.InitialDirectory = Strings.Left(CommonDialog1FOpen.FileName, Len(CommonDialog1FOpen.FileName) - Len(System.IO.Path.GetFileName(CommonDialog1FOpen.FileName)))
        frmLorriVioW.CommonDialog1Open.InitialDirectory = CommonDialog1FOpen.InitialDirectory
        MyLine = FirstDataLine(MyFile, 0, False)
        ' "NADA" from FirstDataLine means no data line was found, so the file is closed and the
        ' form stays at "&Open File".
        If MyLine = "NADA" Then FileSystem.FileClose(MyFile) : Exit Sub
        GetEntry(MyLine)
        ' Rewinds to the start so the filters scan the file from its first line.
        Seek(MyFile, 1)
        Comm1.Text = "&Start"
Err_Handler:
    End Sub

    ''' <summary>
    ''' Binomial weights: low pass 1/4, 1/2, 1/4 or 1/16, 4/16, 6/16, 4/16, 1/16; high pass is the
    ''' 3-point centre minus the low pass, and the 5-point form is the fourth difference divided by
    ''' 16. For 2, 4, 6 the 3-point low pass gives 4 and the high pass 0. Any other count returns 0.
    ''' </summary>
    Public Function Filter_Renamed(ByVal DATA As Object, ByVal LOWPASS As Boolean, ByVal items As Object) As Double
        'DATA: must contain the values to filter. it has to be passed to the function
        'LOWPASS = True for Low pass. False for High pass filters
        'items = the number of items in the filter
        'this subrutine filters signals
        If LOWPASS Then     'low pass
            If items = 3 Then Return (0.25 * DATA(0) + 0.5 * DATA(1) + 0.25 * DATA(2))
            If items = 5 Then Return (0.0625 * DATA(0) + 0.25 * DATA(1) + 0.375 * DATA(2) + 0.25 * DATA(3) + 0.0625 * DATA(4))
        Else     'high pass
            If items = 3 Then Return (-DATA(0) * 0.25 + DATA(1) * 0.5 - DATA(2) * 0.25)
            If items = 5 Then Return (0.0625 * DATA(0) - 0.25 * DATA(1) + 0.375 * DATA(2) - 0.25 * DATA(3) + 0.0625 * DATA(4))
        End If
    End Function
End Class
