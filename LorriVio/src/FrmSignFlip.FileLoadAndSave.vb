' Loads a delimited text data file chosen in the main window and marks the byte range between its
' first and last data lines. It then fills the field-picker combo boxes from the first line's
' fields and reads the lines in that range into a bound grid list. It also writes the adjusted
' list back out as a new text file after a header. LoadMainMenuFile sets the shared state
' (File2GraphNAME, FileBasePoint, FileEndPoint, BASEDataline, ENDDataline) that LoadDataToTextBox
' later reads. Its result is kept in bFileLoaded, which gates both LoadDataToTextBox and
' addColumnToDataGridView, so a successful load must come first.
Imports System.IO

Partial Public Class FrmSignFlip
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Both operator combos get the same OperString entries before the file is loaded, so they are
    ''' filled even when loading fails.
    ''' </summary>
    Private Sub FrmSignFlip_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ComboBoxOperator1.Items.Clear()
        ComboBoxOperator1.Items.AddRange(OperString)
        ComboBoxOperator2.Items.Clear()
        ComboBoxOperator2.Items.AddRange(OperString)
        bFileLoaded = LoadMainMenuFile()
    End Sub

    Public Function LoadMainMenuFile() As Boolean
        LoadMainMenuFile = False
        Try
            ' The name comes from the main window's open dialog; when that file does not exist the
            ' function returns False without any message.
            If File.Exists(frmLorriVioW.CommonDialog1Open.FileName) = True Then
                WaitCursor(Me.Cursor)
                File2GraphNAME = frmLorriVioW.CommonDialog1Open.FileName
                ' Closes whatever handle File2GraphNUM held before taking a new free number, so
                ' each reload from the menus starts from a fresh handle.
                FileClose(File2GraphNUM)
                File2GraphNUM = FreeFile()
                FileOpen(File2GraphNUM, File2GraphNAME, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
                ' FirstDataLine returns the text "NADA" when it finds nothing, which is the case
                ' tested next.
                BASEDataline = FirstDataLine(File2GraphNUM, 0, False)
                If BASEDataline = "NADA" Then
                    MsgBox("Can not find first data line.")
                    BASEDataline = ""
                    LoadMainMenuFile = False
                    RestoreCursor(Me.Cursor)
                    Exit Function
                End If
                FileBasePoint = Seek(File2GraphNUM)
                ' Backs up by the line's length plus two for a CR LF pair, so FileBasePoint marks
                ' the start of the first data line instead of the byte after it. For example, Seek
                ' 122 with a 20-character line gives 100. The guard keeps the result from going
                ' below zero.
                If FileBasePoint >= BASEDataline.Length + 2 Then FileBasePoint = FileBasePoint - BASEDataline.Length - 2
                ENDDataline = LastDataLine(BASEDataline, File2GraphNUM, 0, True)
                If ENDDataline = "NADA" Then
                    MsgBox("Can not find last data line.")
                    ENDDataline = ""
                    LoadMainMenuFile = False
                    RestoreCursor(Me.Cursor)
                    Exit Function
                End If
                FileEndPoint = Seek(File2GraphNUM)
                ' Moves FileEndPoint forward by the last line's length only when that stays within
                ' the file length. With Seek 500 and a 30-character line, LOF 530 gives 530, but
                ' LOF 520 leaves 500. LoadDataToTextBox compares its read position with this value
                ' to find where to stop.
                If FileEndPoint + ENDDataline.Length <= LOF(File2GraphNUM) Then FileEndPoint = FileEndPoint + ENDDataline.Length
                ' Field pickers are rebuilt from the first data line before the graph and grid
                ' view are reset.
                GetEntry(BASEDataline)
                ClearGraph()
                InitPolyGridView()
                ToolStripStatusLabelProgress.Text = "Progress: File loaded."
                RestoreCursor(Me.Cursor)
                LoadMainMenuFile = True
            End If
        Catch ex As Exception
            RestoreCursor(Me.Cursor)
            MsgBox(ex.Message)
            LoadMainMenuFile = False
        End Try
        ' The result stays False when the file does not exist or an exception was caught.
    End Function

    ''' <summary>
    ''' Puts every field of the line into five combo boxes at the same index. A picker's
    ''' SelectedIndex is therefore the field's position in any split row, which LoadDataToTextBox
    ''' relies on. On Error Resume Next lets a failing insert skip to the next statement.
    ''' </summary>
    Private Sub GetEntry(ByVal DataLine As String)
        Dim I As Integer
        Dim BaseSplit() As String
        Dim n As Integer
        BaseSplit = DataLine.Split(gSEPARATOR)
        On Error Resume Next
        Longitude.Items.Clear()
        Latitude.Items.Clear()
        ValueYaw.Items.Clear()
        ValueIP1.Items.Clear()
        ValueIP2.Items.Clear()
        Do
            Longitude.Items.Insert(I, BaseSplit(I))
            Latitude.Items.Insert(I, BaseSplit(I))
            ValueYaw.Items.Insert(I, BaseSplit(I))
            ValueIP1.Items.Insert(I, BaseSplit(I))
            ValueIP2.Items.Insert(I, BaseSplit(I))
            I = I + 1
            If I > 1000 Then
                MsgBox("The line does not contain the current field delimiter." & vbNewLine & "Select the field delimiter from the file menu.")
                Exit Do
            End If
        Loop While I <= UBound(BaseSplit)
        InsertPosition.Items.Clear()
        n = BaseSplit.Length
        ' Offers positions 1 to n+1 and selects the last one. Three fields give "1" to "4" with
        ' "4" selected, meaning after the last field.
        For I = 1 To n + 1
            InsertPosition.Items.Add(I.ToString)
        Next
        If InsertPosition.Items.Count > 0 Then InsertPosition.SelectedIndex = InsertPosition.Items.Count - 1
    End Sub

    Private Sub ButtonSaveToFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim sFileName As String = ""
        WaitCursor(Me.Cursor)
        Try
            ' An empty box opens the save dialog first. A missing directory ends the save, and
            ' Finally still restores the cursor.
            If TextBoxFilterFile.Text = "" Then
                ButtonFilterFile_Click(sender, e)
            ElseIf Not Directory.Exists(Path.GetDirectoryName(TextBoxFilterFile.Text)) Then
                MsgBox("Log file directory not exist!", MsgBoxStyle.Information, "File assignment failed")
                Exit Sub
            End If
            ' If the dialog was cancelled the name stays empty and nothing is written; any
            ' exception ends the save without a message.
            sFileName = Trim(TextBoxFilterFile.Text)
            If sFileName <> "" Then
                If GenerateSignAdjustFile(sFileName) Then
                    TextBoxFilterFile.Text = sFileName
                    MsgBox("File saved to " & sFileName & vbNewLine & "Please load it from the file menu.")
                End If
            End If
        Catch ex As Exception
        Finally
            RestoreCursor(Me.Cursor)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the header through ReadHeadFileAndWriteToNew, then the WholeString of each entry in
    ''' gListAdjust, one per line. Returns False when the list is empty, the dialog is cancelled or
    ''' an error occurs.
    ''' </summary>
    Public Function GenerateSignAdjustFile(ByRef SaveFileName As String) As Boolean
        Dim AdjustValue2 As New System.Text.StringBuilder
        Dim RowIndex As Integer
        Dim CL As DataGridViewSignFlipList
        Dim bSaveAs As Boolean

        GenerateSignAdjustFile = False
        bSaveAs = False
        Try
            ' An empty list returns False with no message and leaves any file untouched.
            If gListAdjust.Count <= 0 Then
                Exit Function
            End If

            ' Save AdjustList To File
            If File.Exists(SaveFileName) And SaveFileName <> "" Then
                ' Only a Yes answer deletes the file. A No answer keeps it, and another name is
                ' asked for below.
                If MsgBox("Do you want to overwrite existed file ", MsgBoxStyle.YesNo, "File existed!") = MsgBoxResult.Yes Then
                    File.Delete(SaveFileName)
                    bSaveAs = False
                Else
                    bSaveAs = True
                End If
            Else
                bSaveAs = True
            End If

            ' The dialog is shown when no name was given or the existing file is kept. The chosen
            ' name is passed back through the ByRef parameter.
            If bSaveAs And (SaveFileName = "" OrElse File.Exists(SaveFileName)) Then
                SaveFileDialogFilterFile.CreatePrompt = True
                SaveFileDialogFilterFile.CheckPathExists = True
                SaveFileDialogFilterFile.OverwritePrompt = True
                SaveFileDialogFilterFile.Title = "Filtered text file"
                SaveFileDialogFilterFile.Filter = "Text files  (*.txt)|*.txt|All files  (*.*)|*.*"
                If SaveFileDialogFilterFile.ShowDialog <> DialogResult.OK Then
                    GenerateSignAdjustFile = False
                    Exit Function
                End If
                ' The dialog's OverwritePrompt has already asked, so an existing file at the
                ' chosen name is deleted.
                If File.Exists(SaveFileDialogFilterFile.FileName) Then File.Delete(SaveFileDialogFilterFile.FileName)
                SaveFileName = SaveFileDialogFilterFile.FileName
            End If
            ToolStripStatusLabelProgress.Text = "Progress: Start to generate..."
            StatusStripProgress.Refresh()
            Try
                ' AppendText creates the file, as any existing one was deleted above.
                Using w As StreamWriter = File.AppendText(SaveFileName)
                    ' The header is written first so it precedes every data row.
                    Call ReadHeadFileAndWriteToNew(w)

                    InitGenerateProgressBar(0, gListAdjust.Count)
                    StartGenerateProgressBar()
                    ' Rows are gathered in the StringBuilder while the progress bar advances per
                    ' row, then written in one call. AppendLine ends each row with a line break
                    ' and WriteLine adds one more, so two rows give "r1", "r2" and an empty final
                    ' line.
                    For RowIndex = 0 To gListAdjust.Count - 1
                        CL = CType(gListAdjust.Item(RowIndex), DataGridViewSignFlipList)
                        AdjustValue2.AppendLine(CL.WholeString)
                        SetGenerateProgressBar(RowIndex)
                    Next
                    ToolStripStatusLabelProgress.Text = "Progress: Please wait for writing to file " & SaveFileName
                    StatusStripProgress.Refresh()
                    w.WriteLine(AdjustValue2.ToString)

                    EndGenerateProgressBar()
                    w.Close()
                    ' True is set only after all text has been written and the writer closed.
                    GenerateSignAdjustFile = True
                End Using
            Catch ex1 As Exception
                MsgBox(ex1.Message)
            End Try
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        ' The status reads Done whatever the outcome.
        ToolStripStatusLabelProgress.Text = "Progress: Done."
        StatusStripProgress.Refresh()
    End Function

    Private Sub OpenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripMenuItem.Click
        ' LoadMainMenuFile reads the file name from the main window's open dialog, so it runs
        ' after that window's open handler.
        frmLorriVioW.mnuOpen_Click(sender, e)
        bFileLoaded = LoadMainMenuFile()
        Me.Show()
        Me.Focus()
    End Sub

    Private Sub DelimiterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DelimiterToolStripMenuItem.Click
        frmDelimiter.ShowDialog()
        ' Reloading splits the first data line again with whatever gSEPARATOR holds after the
        ' dialog closes.
        bFileLoaded = LoadMainMenuFile()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub ButtonFilterFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFilterFile.Click
        ' An existing file is preselected in the dialog; the text box changes only on OK.
        If File.Exists(TextBoxFilterFile.Text) Then
            SaveFileDialogFilterFile.FileName = TextBoxFilterFile.Text
        End If
        SaveFileDialogFilterFile.DefaultExt = ".txt"
        SaveFileDialogFilterFile.Filter = "txt files  (*.txt)|*.txt|All files  (*.*)|*.*"
        SaveFileDialogFilterFile.Title = "Save to text file"
        If SaveFileDialogFilterFile.ShowDialog() = DialogResult.OK Then
            TextBoxFilterFile.Text = SaveFileDialogFilterFile.FileName
        End If
    End Sub

    ''' <summary>
    ''' Each DataPropertyName matches a property of the DataGridViewSignFlipList items bound as the
    ''' DataSource. Only the Selected check box column is editable. Nothing is built until a file
    ''' has loaded, and an error falls back to automatic columns.
    ''' </summary>
    Private Sub addColumnToDataGridView()
        Try
            If bFileLoaded Then
                DataGridViewFilter.Columns.Clear()
                Dim colCheck As New DataGridViewCheckBoxColumn()
                colCheck.Name = "Selected"
                colCheck.DataPropertyName() = "Selected"
                DataGridViewFilter.Columns.Add(colCheck)
                DataGridViewFilter.Columns("Selected").ReadOnly = False


                Dim colIndex As New DataGridViewTextBoxColumn()
                colIndex.Name = "Index"
                colIndex.DataPropertyName() = "Index"
                DataGridViewFilter.Columns.Add(colIndex)
                DataGridViewFilter.Columns("Index").ReadOnly = True

                Dim columnLatitude As New DataGridViewTextBoxColumn()
                columnLatitude.Name = "Latitude"
                columnLatitude.DataPropertyName() = "Latitude"
                DataGridViewFilter.Columns.Add(columnLatitude)
                DataGridViewFilter.Columns("Latitude").ReadOnly = True

                Dim columnLongitude As New DataGridViewTextBoxColumn()
                columnLongitude.Name = "Longitude"
                columnLongitude.DataPropertyName() = "Longitude"
                DataGridViewFilter.Columns.Add(columnLongitude)
                DataGridViewFilter.Columns("Longitude").ReadOnly = True


                Dim columnCourse As New DataGridViewTextBoxColumn()
                columnCourse.Name = "DataYaw"
                columnCourse.DataPropertyName() = "DataYaw"
                DataGridViewFilter.Columns.Add(columnCourse)
                DataGridViewFilter.Columns("DataYaw").ReadOnly = True

                Dim columnData1 As New DataGridViewTextBoxColumn()
                columnData1.Name = "Data1"
                columnData1.DataPropertyName() = "Data1"
                DataGridViewFilter.Columns.Add(columnData1)
                DataGridViewFilter.Columns("Data1").ReadOnly = True

                Dim columnData2 As New DataGridViewTextBoxColumn()
                columnData2.Name = "Data2"
                columnData2.DataPropertyName() = "Data2"
                DataGridViewFilter.Columns.Add(columnData2)
                DataGridViewFilter.Columns("Data2").ReadOnly = True

                Dim columnWholeString As New DataGridViewTextBoxColumn()
                columnWholeString.Name = "Whole String"
                columnWholeString.DataPropertyName() = "WholeString"
                DataGridViewFilter.Columns.Add(columnWholeString)
                DataGridViewFilter.Columns("Whole String").ReadOnly = True
            End If
        Catch ex As Exception
            DataGridViewFilter.AutoGenerateColumns = True
        End Try
    End Sub

    ''' <summary>
    ''' Reads from FileBasePoint, splits each line with gSEPARATOR, picks fields by the combo
    ''' indices and adds a DataGridViewSignFlipList to gList with a 1-based running index. It stops
    ''' at the last data line or at the end of the file. Rows are added to gList as it stands.
    ''' </summary>
    Public Function LoadDataToTextBox() As Boolean
        Dim StreamDataRecord As StreamReader
        Dim Longi As String = ""
        Dim Lati As String = ""
        Dim Yaw As String = ""
        Dim I1 As String = ""
        Dim I2 As String = ""

        WaitCursor(Me.Cursor)

        LoadDataToTextBox = False
        ' The method leaves early when the file is missing or no file has been loaded.
        If File.Exists(File2GraphNAME) = False OrElse bFileLoaded = False Then
            RestoreCursor(Me.Cursor)
            Exit Function
        Else
            StreamDataRecord = File.OpenText(File2GraphNAME)
            StreamDataRecord.BaseStream.Position = FileBasePoint
            ' lngPos starts at the same offset as the stream and is handed to ReadLineCounted with
            ' the reader. It is compared with FileEndPoint to detect the last line.
            Dim lngPos As Long = FileBasePoint
            Try
                Dim DataString As String
                Dim BaseSplit() As String
                Dim I As Int32

                DataGridViewFilter.Rows.Clear()
                DataString = ReadLineCounted(StreamDataRecord, lngPos)
                I = 1
                Do While DataString IsNot Nothing
                    Try
                        BaseSplit = DataString.Split(gSEPARATOR)
                        ' Latitude and Longitude keep the previous row's value when no field is
                        ' picked, while yaw and the two values reset to empty. A picked index
                        ' beyond a row's fields throws. The inner Catch then skips that row
                        ' without advancing I, and reading continues.
                        If Latitude.SelectedIndex <> -1 Then Lati = BaseSplit(Latitude.SelectedIndex)
                        If Longitude.SelectedIndex <> -1 Then Longi = BaseSplit(Longitude.SelectedIndex)
                        If ValueIP1.SelectedIndex <> -1 Then
                            I1 = BaseSplit(ValueIP1.SelectedIndex)
                        Else
                            I1 = ""
                        End If
                        If ValueIP2.SelectedIndex <> -1 Then
                            I2 = BaseSplit(ValueIP2.SelectedIndex)
                        Else
                            I2 = ""
                        End If
                        If ValueYaw.SelectedIndex <> -1 Then
                            Yaw = BaseSplit(ValueYaw.SelectedIndex)
                        Else
                            Yaw = ""
                        End If
                        gList.Add(New DataGridViewSignFlipList(False, I, Lati, Longi, Yaw, I1, I2, Trim(DataString)))
                        I = I + 1
                        ' Both tests must hold, so an earlier line whose text equals ENDDataline
                        ' does not stop the read.
                        If (lngPos >= FileEndPoint) AndAlso (Trim(DataString) = Trim(ENDDataline)) Then Exit Do
                    Catch ex As Exception
                    End Try
                    DataString = ReadLineCounted(StreamDataRecord, lngPos)
                Loop
                Try
                    If gList.Count > 0 Then
                        ' Automatic columns are turned off so that only the columns added by
                        ' addColumnToDataGridView appear, and only when rows were read.
                        DataGridViewFilter.AutoGenerateColumns = False
                        DataGridViewFilter.DataSource = gList
                        addColumnToDataGridView()
                    End If
                Catch ex As Exception
                End Try
                ' The result is True even when single rows or the binding failed, since those
                ' errors are caught inside.
                LoadDataToTextBox = True
            Catch ex As Exception
                LoadDataToTextBox = False
            Finally
                ' Finally closes the reader whether reading succeeded or threw.
                StreamDataRecord.Close()
            End Try
            RestoreCursor(Me.Cursor)
        End If
    End Function

End Class
