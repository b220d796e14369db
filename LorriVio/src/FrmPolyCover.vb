' Filters a delimited GPS log by polygon. The file open in frmLorriVioW's dialog is scanned for
' its first and last data lines, and the first one's fields fill eight combo boxes for choosing
' latitude, longitude, up to three value columns and up to three lock-flag columns by position.
' Loading reads those lines into gList, drops unlocked lines and some lines after each relock,
' binds gList to the grid, and plots it on ChartGPS and ChartData. A polygon picked on ChartGPS
' keeps only the points inside it. Grid row, gList index and chart point share one index, and
' saving writes the header and the remaining lines.
Imports System.IO
Imports System.IO.Stream
Imports System.Windows.Forms
Imports System.Math
Imports System.Threading
Imports System.Text
Imports ChartFX.WinForms

''' <summary>
''' Form state is kept in fields, and the loaded flags gate every handler that touches the grid or a
''' chart, so a handler that runs before its view is filled exits at once.
''' </summary>
Public Class FrmPolyCover
    ''' <summary>
    ''' Path of the loaded log, copied from the main form's open dialog; LoadDataToTextBox and
    ''' ReadHeadFileAndWriteToNew reopen the file by this name.
    ''' </summary>
    Public File2GraphNAME As String = ""
    ''' <summary>
    ''' File number from FreeFile for the VB file-I/O handle used to locate the first and last data
    ''' lines.
    ''' </summary>
    Public File2GraphNUM As Short
    ''' <summary>
    ''' Text of the first data line; it marks where the header ends when saving, and its fields fill
    ''' the column lists.
    ''' </summary>
    Public BASEDataline As String = ""
    ''' <summary>
    ''' Text of the last data line, matched in LoadDataToTextBox to stop reading at the end of the
    ''' data.
    ''' </summary>
    Public ENDDataline As String = ""

    ''' <summary>
    ''' Byte offsets of the start of the first data line and the end of the last one, set by
    ''' LoadMainMenuFile and read by LoadDataToTextBox.
    ''' </summary>
    Public FileBasePoint As Long = 0
    Public FileEndPoint As Long = 0

    Public MaxLongitude As Double = 0.0
    Public MaxLatitude As Double = 0
    Public MaxMagnetics As Double = 0
    Public MinLongitude As Double = 0.0
    Public MinLatitude As Double = 0.0
    Public MinMagnetics As Double = 0.0

    ''' <summary>
    ''' bFileLoaded is true after a successful LoadMainMenuFile; the other three say the grid, the
    ''' GPS chart and the data chart hold the current gList, and they gate the handlers that index
    ''' into those views.
    ''' </summary>
    Private bFileLoaded As Boolean = False
    Private bGridLoaded As Boolean = False
    Private bGPSLoaded As Boolean = False
    Private bDataLoaded As Boolean = False

    ''' <summary>
    ''' Index of the point last highlighted by hovering over each chart, or -1 for none, so the next
    ''' move or leave can undo that highlight first.
    ''' </summary>
    Private iGPSLastPoint As Integer = -1
    Private iDataLastPoint As Integer = -1
    ''' <summary>
    ''' One DataGridViewPolyFilterList per kept data line. It is the DataSource of
    ''' DataGridViewFilter, so its positions match grid rows and chart points, and filtering or
    ''' removal edits it in place.
    ''' </summary>
    Private gList As System.Collections.ArrayList = New System.Collections.ArrayList()
    ''' <summary>
    ''' Polygon vertices as DataGridViewPolyLine items, rebuilt from DataGridViewPolyPoint each time
    ''' the polygon is applied.
    ''' </summary>
    Private gPolyList As System.Collections.ArrayList = New System.Collections.ArrayList()
    ''' <summary>
    ''' True while Shift is held down in the filter grid, which makes a click toggle every selected
    ''' row.
    ''' </summary>
    Private bMultiSelection As Boolean = False

    ''' <summary>
    ''' Reading of one lock-flag field. NotValid applies when no lock column is chosen or the text
    ''' is neither "1" nor "0", so such lines are never dropped on lock grounds.
    ''' </summary>
    Enum MagSignalValidLock As Integer
        NotValid = 0
        ValidLocked = 1
        ValidNotLocked = 2
    End Enum

    ''' <summary>
    ''' Loading runs once when the form opens and again from Reload, each time from the main form's
    ''' current file name.
    ''' </summary>
    Private Sub FrmPolyCover_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        bFileLoaded = LoadMainMenuFile()
    End Sub

    ''' <summary>
    ''' Returns False without a message when the dialog's file does not exist, and with a message
    ''' when either boundary line is missing or an exception occurs. Returns True only after the
    ''' boundaries, field lists, graph and polygon grid are all reset.
    ''' </summary>
    Public Function LoadMainMenuFile() As Boolean
        LoadMainMenuFile = False
        Try
            If IO.File.Exists(frmLorriVioW.CommonDialog1Open.FileName) Then
                Common.WaitCursor(Me.Cursor)

                File2GraphNAME = frmLorriVioW.CommonDialog1Open.FileName

                ' Closing the current number before FreeFile hands out a new one releases the
                ' handle left from a previous load.
                FileClose(File2GraphNUM)
                File2GraphNUM = FreeFile()

                FileOpen(File2GraphNUM, File2GraphNAME, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
                ' FirstDataLine and LastDataLine return the sentinel "NADA" when they find no such
                ' line; each failure clears the stored line and returns False, which callers store
                ' in bFileLoaded.
                BASEDataline = FirstDataLine(File2GraphNUM, 0, False)
                If BASEDataline = "NADA" Then
                    MsgBox("Can not find first data line.")
                    BASEDataline = ""
                    LoadMainMenuFile = False
                    Common.RestoreCursor(Me.Cursor)
                    Exit Function
                End If

                ' Seek gives the position after the first data line; backing up by its length plus
                ' two, the width of a CR LF pair, points at the line's start. For example, a
                ' position of 250 after a 40-character line gives 208, while a position below 42
                ' is kept as it is.
                FileBasePoint = FileSystem.Seek(File2GraphNUM)
                If FileBasePoint >= BASEDataline.Length + 2 Then FileBasePoint = FileBasePoint - BASEDataline.Length - 2

                'Find last line number
                ENDDataline = LastDataLine(BASEDataline, File2GraphNUM, 0, True)
                If ENDDataline = "NADA" Then
                    MsgBox("Can not find last data line.")
                    ENDDataline = ""
                    LoadMainMenuFile = False
                    Common.RestoreCursor(Me.Cursor)
                    Exit Function
                End If
                ' After LastDataLine the position is moved past the last line's text unless that
                ' would pass the file length, giving the offset LoadDataToTextBox compares against
                ' before matching ENDDataline.
                FileEndPoint = FileSystem.Seek(File2GraphNUM)
                If FileEndPoint + ENDDataline.Length <= LOF(File2GraphNUM) Then FileEndPoint = FileEndPoint + ENDDataline.Length

                ' The field lists are refilled from the first data line on every load, so column
                ' choices made earlier are cleared.
                GetEntry(BASEDataline)
                ClearGraph()
                ' InitPolyGridView rebuilds the vertex grid's columns and gives ChartGPS its
                ' second, dashed red series for the polygon.
                InitPolyGridView()

                ToolStripStatusLabelProgress.Text = "Progress: File loaded."
                Common.RestoreCursor(Me.Cursor)
                LoadMainMenuFile = True
            End If
        Catch ex As Exception
            Common.RestoreCursor(Me.Cursor)
            MsgBox(ex.Message)
            LoadMainMenuFile = False
        End Try
    End Function

    ''' <summary>
    ''' Fills all eight column lists with the same fields in the same order, so each list's
    ''' SelectedIndex is the field position used later to index split lines.
    ''' </summary>
    Private Sub GetEntry(ByVal DataLine As String)
        Dim iIdx As Integer
        Dim Fields() As String
        Fields = DataLine.Split(gSEPARATOR)

        ' On Error Resume Next makes any failing clear or insert pass silently to the next
        ' statement.
        On Error Resume Next
        Longitude.Items.Clear()
        Latitude.Items.Clear()
        ValueData1.Items.Clear()
        ValueData2.Items.Clear()
        ValueData3.Items.Clear()
        SignalLock1.Items.Clear()
        SignalLock2.Items.Clear()
        SignalLock3.Items.Clear()

        ' iIdx starts at 0 by default. More than 1000 fields ends the fill with a warning, leaving
        ' 1001 entries in each list.
        While iIdx <= UBound(Fields, 1)
            Longitude.Items.Insert(iIdx, Fields(iIdx))
            Latitude.Items.Insert(iIdx, Fields(iIdx))
            ValueData1.Items.Insert(iIdx, Fields(iIdx))
            SignalLock1.Items.Insert(iIdx, Fields(iIdx))
            ValueData2.Items.Insert(iIdx, Fields(iIdx))
            SignalLock2.Items.Insert(iIdx, Fields(iIdx))
            ValueData3.Items.Insert(iIdx, Fields(iIdx))
            SignalLock3.Items.Insert(iIdx, Fields(iIdx))
            iIdx = iIdx + 1
            If iIdx > 1000 Then
                MsgBox("The line does not contain the current field delimiter." & vbNewLine & "Select the field delimiter from the file menu.")
                Exit While
            End If
        End While
    End Sub

    ''' <summary>
    ''' Needs a target name: an empty box opens the file dialog first, and a name whose folder is
    ''' missing stops here. The Finally restores the cursor on every exit, including the early ones.
    ''' </summary>
    Private Sub ButtonSaveToFile_Click(sender As System.Object, e As System.EventArgs) Handles ButtonSaveToFile.Click
        Dim FileName As String = ""
        Common.WaitCursor(Me.Cursor)

        Try
            If TextBoxFilterFile.Text = "" Then
                ' If this dialog is cancelled, the box stays empty, and GenerateFilterFile, given
                ' an empty name, opens its own save dialog.
                ButtonFilterFile_Click(sender, e)
            Else
                If Not Directory.Exists(Path.GetDirectoryName(TextBoxFilterFile.Text)) Then
                    MsgBox("Log file directory not exist!", MsgBoxStyle.Information, "File assignment failed")
                    Exit Sub
                End If
            End If

            If Not bFileLoaded Then
                MsgBox("Log file loading failed.", MsgBoxStyle.Information, "File loading failed")
                Exit Sub
            End If

            If ParametersCheck() Then
                FileName = Trim(TextBoxFilterFile.Text)

                ' GenerateFilterFile takes the name ByRef and may replace it with the one chosen
                ' in its dialog, so the box is updated to the file actually written.
                If GenerateFilterFile(FileName) Then
                    TextBoxFilterFile.Text = FileName
                End If
            End If

        Catch ex As Exception
        Finally
            Common.RestoreCursor(Me.Cursor)
        End Try

    End Sub

    ''' <summary>
    ''' Writes the source file's header followed by each bound item's WholeString. Returns False on
    ''' an empty list, a cancelled dialog or a write error; only the error shows a message.
    ''' </summary>
    Public Function GenerateFilterFile(ByRef SaveFileName As String) As Boolean
        Dim builder As StringBuilder = New StringBuilder()
        GenerateFilterFile = False

        Dim bSaveAs As Boolean = False
        Try
            Dim ArrayList As System.Collections.ArrayList = Nothing
            ' Reads the grid's bound list as set by LoadDataToTextBox or FilterDataToTextBox; with
            ' no DataSource the Count below raises, and the outer Catch shows the message.
            ArrayList = DataGridViewFilter.DataSource
            If ArrayList.Count <= 0 Then
                GenerateFilterFile = False
                Exit Function
            End If

            ' Yes deletes the file so AppendText below starts a new one; No keeps it and forces a
            ' new name from the dialog. A name for a file that does not exist yet is written to
            ' directly.
            If (File.Exists(SaveFileName) And SaveFileName <> "") Then
                If MsgBox("Do you want to overwrite existing file ", MsgBoxStyle.YesNo, "File exists!") = MsgBoxResult.Yes Then
                    File.Delete(SaveFileName)
                    bSaveAs = False
                Else
                    bSaveAs = True
                End If
            Else
                bSaveAs = True
            End If

            ' The dialog opens when no name was given or the existing file is kept.
            If bSaveAs And (SaveFileName = "" OrElse File.Exists(SaveFileName)) Then
                ' CreatePrompt and OverwritePrompt make the dialog ask before creating a new file
                ' or replacing an existing one.
                SaveFileDialogFilterFile.CreatePrompt = True
                SaveFileDialogFilterFile.CheckPathExists = True
                SaveFileDialogFilterFile.OverwritePrompt = True
                SaveFileDialogFilterFile.Title = "Filtered text file"
                SaveFileDialogFilterFile.Filter = "Text files  (*.txt)|*.txt|All files  (*.*)|*.*"
                If SaveFileDialogFilterFile.ShowDialog <> Windows.Forms.DialogResult.OK Then
                    GenerateFilterFile = False
                    Exit Function
                Else
                    ' The dialog has already asked about overwriting, so an existing file is
                    ' deleted here to keep AppendText from adding to its old contents.
                    If File.Exists(SaveFileDialogFilterFile.FileName) Then
                        File.Delete(SaveFileDialogFilterFile.FileName)
                    End If
                    SaveFileName = SaveFileDialogFilterFile.FileName
                End If
            End If

            ToolStripStatusLabelProgress.Text = "Progress: Start to generate..."
            StatusStripProgress.Refresh()
            Try
                ' AppendText creates the file when it is absent, and the Using disposes the writer
                ' even when writing throws.
                Using w As StreamWriter = File.AppendText(SaveFileName)
                    'get head of file and write to new file
                    ReadHeadFileAndWriteToNew(w)

                    Dim List As DataGridViewPolyFilterList
                    InitGenerateProgressBar(0, ArrayList.Count)
                    StartGenerateProgressBar()

                    ' Rows are gathered in one StringBuilder and written with a single WriteLine.
                    ' The output therefore has the header lines, one line per item, and then an
                    ' empty last line from the final AppendLine break plus WriteLine's own.
                    For i = 0 To ArrayList.Count - 1
                        List = ArrayList.Item(i)
                        builder.AppendLine(List.WholeString)
                        ' The bar's Maximum is the item count, so value i stays in range;
                        ' EndGenerateProgressBar then fills the bar.
                        SetGenerateProgressBar(i)
                    Next

                    ToolStripStatusLabelProgress.Text = "Progress: Please wait for writing to file " + SaveFileName
                    StatusStripProgress.Refresh()
                    w.WriteLine(builder.ToString)

                    EndGenerateProgressBar()
                    w.Close()
                    GenerateFilterFile = True
                End Using
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        ' The status is set to Done after both success and caught errors; the early exits above
        ' skip it.
        ToolStripStatusLabelProgress.Text = "Progress: Done."
        StatusStripProgress.Refresh()

        Return GenerateFilterFile
    End Function

    ''' <summary>
    ''' Uses the main form's open handler to pick a file, then reloads this form from the new name
    ''' and brings it forward.
    ''' </summary>
    Private Sub OpenToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles OpenToolStripMenuItem.Click
        frmLorriVioW.mnuOpen_Click(sender, e)
        bFileLoaded = LoadMainMenuFile()
        Me.Show()
        Me.Focus()
    End Sub

    Private Sub DelimiterToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DelimiterToolStripMenuItem.Click
        ' After the delimiter dialog the file is reloaded, so GetEntry splits the first data line
        ' with the current gSEPARATOR.
        frmDelimiter.ShowDialog()
        bFileLoaded = LoadMainMenuFile()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub ButtonFilterFile_Click(sender As System.Object, e As System.EventArgs) Handles ButtonFilterFile.Click
        ' The chosen name is only stored in the text box; nothing is written until Save.
        SaveFileDialogFilterFile.DefaultExt = ".txt"
        SaveFileDialogFilterFile.Filter = "txt files  (*.txt)|*.txt|All files  (*.*)|*.*"
        SaveFileDialogFilterFile.Title = "Save to text file"
        If SaveFileDialogFilterFile.ShowDialog = Windows.Forms.DialogResult.OK Then
            TextBoxFilterFile.Text = SaveFileDialogFilterFile.FileName
        End If
    End Sub

    Private Sub addColumnToDataGridView()
        Try
            If (bFileLoaded = True) Then
                DataGridViewFilter.Columns.Clear()

                'Selected
                Dim SelectedColumn As New DataGridViewCheckBoxColumn
                SelectedColumn.Name = "Selected"
                SelectedColumn.DataPropertyName = "Selected"
                DataGridViewFilter.Columns.Add(SelectedColumn)
                DataGridViewFilter.Columns("Selected").ReadOnly = False

                'Index
                Dim IndexColumn As New DataGridViewTextBoxColumn
                IndexColumn.Name = "Index"
                IndexColumn.DataPropertyName = "Index"
                DataGridViewFilter.Columns.Add(IndexColumn)
                DataGridViewFilter.Columns("Index").ReadOnly = True

                'Latitude
                Dim LatitudeColumn As New DataGridViewTextBoxColumn
                LatitudeColumn.Name = "Latitude"
                LatitudeColumn.DataPropertyName = "Latitude"
                DataGridViewFilter.Columns.Add(LatitudeColumn)
                DataGridViewFilter.Columns("Latitude").ReadOnly = True

                'Longitude
                Dim LongitudeColumn As New DataGridViewTextBoxColumn
                LongitudeColumn.Name = "Longitude"
                LongitudeColumn.DataPropertyName = "Longitude"
                DataGridViewFilter.Columns.Add(LongitudeColumn)
                DataGridViewFilter.Columns("Longitude").ReadOnly = True

                'DataValue1
                Dim DataValue1Column As New DataGridViewTextBoxColumn
                DataValue1Column.Name = "DataValue1"
                DataValue1Column.DataPropertyName = "DataValue1"
                DataGridViewFilter.Columns.Add(DataValue1Column)
                DataGridViewFilter.Columns("DataValue1").ReadOnly = True

                'DataValue2
                Dim DataValue2Column As New DataGridViewTextBoxColumn
                DataValue2Column.Name = "DataValue2"
                DataValue2Column.DataPropertyName = "DataValue2"
                DataGridViewFilter.Columns.Add(DataValue2Column)
                DataGridViewFilter.Columns("DataValue2").ReadOnly = True

                'DataValue3
                Dim DataValue3Column As New DataGridViewTextBoxColumn
                DataValue3Column.Name = "DataValue3"
                DataValue3Column.DataPropertyName = "DataValue3"
                DataGridViewFilter.Columns.Add(DataValue3Column)
                DataGridViewFilter.Columns("DataValue3").ReadOnly = True

                'WholeString
                Dim WholeStringColumn As New DataGridViewTextBoxColumn
                ' The column name has a space but binds to the WholeString property, so code that
                ' addresses it by name must use "Whole String".
                WholeStringColumn.Name = "Whole String"
                WholeStringColumn.DataPropertyName = "WholeString"
                DataGridViewFilter.Columns.Add(WholeStringColumn)
                DataGridViewFilter.Columns("Whole String").ReadOnly = True

            End If
        Catch ex As Exception
            DataGridViewFilter.AutoGenerateColumns = True
        End Try

    End Sub

    ''' <summary>
    ''' Reads data lines from FileBasePoint into gList, dropping unlocked lines and a number of
    ''' locked lines after each relock, then binds the result to the filter grid. It appends to
    ''' gList, so callers clear it first. It returns True once the loop ends, even if nothing was
    ''' kept.
    ''' </summary>
    Public Function LoadDataToTextBox() As Boolean
        Dim iLockedLinesRemoved As Long, iUnlockedLines As Long, iUnlockedBlocks As Long
        Dim bPreviousUnlockDetected As Boolean
        Dim numAdditionalLockedLines As Decimal
        Dim l_FileStream As StreamReader
        LoadDataToTextBox = False
        Common.WaitCursor(Me.Cursor)
        bPreviousUnlockDetected = False
        numAdditionalLockedLines = 0

        If (IO.File.Exists(File2GraphNAME) = False OrElse bFileLoaded = False) Then
            LoadDataToTextBox = False
            Common.RestoreCursor(Me.Cursor)
            Exit Function
        End If

        ' Counts the locked lines already dropped after the latest unlock; it starts at the
        ' up-down's Minimum and is reset to 0 at each unlocked line.
        numAdditionalLockedLines = numericUpDn_RemoveLinesAfterLock.Minimum
        l_FileStream = System.IO.File.OpenText(File2GraphNAME)
        ' Reading starts at the first data line's offset, which skips the header; lngPos starts at
        ' the same offset and is passed to ReadLineCounted on every read.
        l_FileStream.BaseStream.Position = FileBasePoint
        Dim lngPos As Long = FileBasePoint

        Try
            Dim dLatitude As String = "", dLongitude As String = "", dDataValue1 As String = "", dBlocklocked1 As String = ""
            Dim dDataValue2 As String = "", dBlocklocked2 As String = "", dDataValue3 As String = "", dBlocklocked3 As String = ""
            Dim Fields() As String
            Dim Signal1isValidLockString As MagSignalValidLock = MagSignalValidLock.NotValid
            Dim Signal2isValidLockString As MagSignalValidLock = MagSignalValidLock.NotValid
            Dim Signal3isValidLockString As MagSignalValidLock = MagSignalValidLock.NotValid

            'Add data to Grid view
            DataGridViewFilter.Rows.Clear()
            Dim l_stringLine As String = ReadLineCounted(l_FileStream, lngPos)
            ' Running number of kept lines, counted from 1 and stored as each item's Index; grid
            ' rows and chart points count from 0.
            Dim iDataListIndex As Integer = 1
            While Not l_stringLine Is Nothing
                ' Any error on one line, such as a chosen column past the end of a short line, is
                ' swallowed, and reading moves on to the next line.
                Try
                    Signal1isValidLockString = MagSignalValidLock.NotValid
                    Signal2isValidLockString = MagSignalValidLock.NotValid
                    Signal3isValidLockString = MagSignalValidLock.NotValid

                    Fields = l_stringLine.Split(gSEPARATOR)

                    ' Each chosen lock column is read trimmed: "1" gives ValidLocked, "0" gives
                    ' ValidNotLocked, and any other text leaves NotValid.
                    If (SignalLock1.SelectedIndex <> -1) Then
                        dBlocklocked1 = Trim(Fields(SignalLock1.SelectedIndex))
                        Select Case dBlocklocked1
                            Case "1"
                                Signal1isValidLockString = MagSignalValidLock.ValidLocked
                            Case "0"
                                Signal1isValidLockString = MagSignalValidLock.ValidNotLocked
                        End Select
                    End If

                    If (SignalLock2.SelectedIndex <> -1) Then
                        dBlocklocked2 = Trim(Fields(SignalLock2.SelectedIndex))
                        Select Case dBlocklocked2
                            Case "1"
                                Signal2isValidLockString = MagSignalValidLock.ValidLocked
                            Case "0"
                                Signal2isValidLockString = MagSignalValidLock.ValidNotLocked
                        End Select
                    End If

                    If (SignalLock3.SelectedIndex <> -1) Then
                        dBlocklocked3 = Trim(Fields(SignalLock3.SelectedIndex))
                        Select Case dBlocklocked3
                            Case "1"
                                Signal3isValidLockString = MagSignalValidLock.ValidLocked
                            Case "0"
                                Signal3isValidLockString = MagSignalValidLock.ValidNotLocked
                        End Select
                    End If

                    'skip unlocked data
                    If Signal1isValidLockString = MagSignalValidLock.ValidNotLocked Or Signal2isValidLockString = MagSignalValidLock.ValidNotLocked Or Signal3isValidLockString = MagSignalValidLock.ValidNotLocked Then
                        iUnlockedLines = iUnlockedLines + 1
                        l_stringLine = ReadLineCounted(l_FileStream, lngPos)
                        bPreviousUnlockDetected = True
                        numAdditionalLockedLines = 0
                        Continue While
                    End If

                    'skip the extra locked lines after relocking
                    If bPreviousUnlockDetected Then
                        If Signal1isValidLockString = MagSignalValidLock.ValidLocked Or Signal2isValidLockString = MagSignalValidLock.ValidLocked Or Signal3isValidLockString = MagSignalValidLock.ValidLocked Then
                            If numAdditionalLockedLines < numericUpDn_RemoveLinesAfterLock.Value Then
                                iLockedLinesRemoved = iLockedLinesRemoved + 1
                                numAdditionalLockedLines = numAdditionalLockedLines + 1
                                l_stringLine = ReadLineCounted(l_FileStream, lngPos)
                                Continue While
                            End If
                            bPreviousUnlockDetected = False 'back to detecting
                        Else
                            bPreviousUnlockDetected = False 'back to detecting
                        End If
                        ' A block is counted when detection ends on the first kept line after an
                        ' unlock, whether or not any locked lines were dropped.
                        iUnlockedBlocks = iUnlockedBlocks + 1
                    End If

                    ' Latitude and longitude are required by ParametersCheck; a value column left
                    ' unchosen is stored as an empty string.
                    dLatitude = Fields(Latitude.SelectedIndex)
                    dLongitude = Fields(Longitude.SelectedIndex)
                    If (ValueData1.SelectedIndex <> -1) Then
                        dDataValue1 = Fields(ValueData1.SelectedIndex)
                    Else
                        dDataValue1 = ""
                    End If

                    If (ValueData2.SelectedIndex <> -1) Then
                        dDataValue2 = Fields(ValueData2.SelectedIndex)
                    Else
                        dDataValue2 = ""
                    End If

                    If (ValueData3.SelectedIndex <> -1) Then
                        dDataValue3 = Fields(ValueData3.SelectedIndex)
                    Else
                        dDataValue3 = ""
                    End If

                    ' Items start unselected and keep the trimmed original line, which is what
                    ' saving writes out.
                    gList.Add(New DataGridViewPolyFilterList(False, iDataListIndex, dLatitude, dLongitude, dDataValue1, dDataValue2, dDataValue3, Trim(l_stringLine)))
                    iDataListIndex = iDataListIndex + 1
                    ' Reading stops at the last data line once lngPos has reached FileEndPoint and
                    ' the line matches ENDDataline; otherwise it continues until ReadLineCounted
                    ' returns Nothing.
                    If (lngPos >= FileEndPoint) Then
                        If (Trim(l_stringLine) = Trim(ENDDataline)) Then
                            Exit While
                        End If
                    End If

                Catch ex As Exception

                End Try
                l_stringLine = ReadLineCounted(l_FileStream, lngPos)
            End While

            Try
                ' The summary appears only when some locked lines were dropped, so with a removal
                ' count of 0, unlocked lines are dropped without a message.
                If (iLockedLinesRemoved > 0) Then
                    MsgBox(iUnlockedBlocks.ToString() & " Unlocked blocks detected" & vbNewLine & iUnlockedLines.ToString() & " unlocked lines and" & vbNewLine & iLockedLinesRemoved.ToString() & "  locked lines removed due to previous unlocks", MsgBoxStyle.OkOnly, "Lines Removed")
                End If

                ' Only a non-empty list is bound. With AutoGenerateColumns off, setting DataSource
                ' creates no columns, and addColumnToDataGridView then supplies the bound ones.
                If gList.Count > 0 Then
                    DataGridViewFilter.AutoGenerateColumns = False
                    CType(BindingContext(gList), CurrencyManager).Refresh() ' drops the row position left from a longer list
                    DataGridViewFilter.DataSource = gList
                    addColumnToDataGridView()
                End If

            Catch ex As Exception

            End Try
            LoadDataToTextBox = True
        Catch ex As Exception
            LoadDataToTextBox = False
        Finally
            ' The reader is closed on every path through the Try, including exceptions.
            l_FileStream.Close()
        End Try

        Common.RestoreCursor(Me.Cursor)
    End Function

    ''' <summary>
    ''' Plots gList on ChartGPS series 0 with longitude on X and latitude on Y, one point per item
    ''' in list order, then sets both axes' decimals from the last item's text. Returns False for an
    ''' empty list or any error.
    ''' </summary>
    Public Function LoadDataToGPS() As Boolean
        Dim xValue As Double
        Dim yValue As Double
        Dim iCount As Integer = 2
        Dim iNormalCount As Integer = 0
        LoadDataToGPS = False
        Dim DataItem As DataGridViewPolyFilterList

        If (gList.Count <= 0) Then
            LoadDataToGPS = False
            Exit Function
        End If
        Try
            Common.WaitCursor(ChartGPS.Cursor)

            If gList.Count <= 0 Then
                MsgBox("Data invalid.")
                Exit Function
            End If

            ChartGPS.View3D.Enabled = False
            ChartGPS.Data.Clear()
            ChartGPS.Data.Points = gList.Count
            ChartGPS.AxisY.ResetScale()
            DataItem = gList(0)
            For iNormalCount = 0 To gList.Count - 1
                Try
                    ' Latitude and Longitude are converted to Double on assignment; a value that
                    ' does not convert only skips that one point's assignment.
                    DataItem = gList(iNormalCount)
                    yValue = DataItem.Latitude
                    xValue = DataItem.Longitude
                    ChartGPS.Data.Y(0, iNormalCount) = yValue
                    ChartGPS.Data.X(0, iNormalCount) = xValue

                Catch ex As Exception

                End Try

            Next
            ChartGPS.Series(0).MarkerShape = MarkerShape.Circle
            ChartGPS.AxisY.LabelAngle = 0
            ChartGPS.AxisX.LabelAngle = 90

            ChartGPS.AxisY.DataFormat.Format = AxisFormat.Number
            ChartGPS.AxisY.LabelsFormat.Format = AxisFormat.Number
            ChartGPS.AxisY.ForceZero = False
            ' The decimals shown equal the digits after the current culture's decimal separator in
            ' the last item's latitude, with a floor of 2. With a period as separator, "45.123456"
            ' gives 6, while "45.1" or "45" gives 2.
            If DataItem.Latitude.Split(Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator).Length < 2 Then
                iCount = 0
            Else
                iCount = DataItem.Latitude.Split(Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator)(1).Length
            End If
            If iCount < 2 Then
                ChartGPS.AxisY.DataFormat.Decimals = 2
                ChartGPS.AxisY.LabelsFormat.Decimals = 2
            Else
                ChartGPS.AxisY.DataFormat.Decimals = iCount
                ChartGPS.AxisY.LabelsFormat.Decimals = iCount
            End If

            ChartGPS.AxisX.DataFormat.Format = AxisFormat.Number
            ChartGPS.AxisX.LabelsFormat.Format = AxisFormat.Number
            ChartGPS.AxisX.ForceZero = False
            ' Longitude gets its own decimals by the same rule, so the two axes can differ.
            If DataItem.Longitude.Split(Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator).Length < 2 Then
                iCount = 0
            Else
                iCount = DataItem.Longitude.Split(Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator)(1).Length
            End If
            If iCount < 2 Then
                ChartGPS.AxisX.DataFormat.Decimals = 2
                ChartGPS.AxisX.LabelsFormat.Decimals = 2
            Else
                ChartGPS.AxisX.DataFormat.Decimals = iCount
                ChartGPS.AxisX.LabelsFormat.Decimals = iCount
            End If
            ChartGPS.AxisY.Visible = True
            ChartGPS.AxisX.Visible = True

            ChartGPS.Refresh()

            LoadDataToGPS = True
        Catch ex As Exception

        Finally
            Common.RestoreCursor(ChartGPS.Cursor)
        End Try
    End Function

    ''' <summary>
    ''' Plots each chosen data column of gList on ChartData, one series per column slot and one
    ''' point per item, then sets the Y-axis decimals from the last item. Returns False for an empty
    ''' list or for an error outside the per-value Try blocks.
    ''' </summary>
    Public Function LoadDataToDataValue() As Boolean
        Dim data1Value As Double
        Dim data2Value As Double
        Dim data3Value As Double
        Dim iCount As Integer = 2
        Dim iNormalCount As Integer = 0
        LoadDataToDataValue = False
        Dim DataItem As DataGridViewPolyFilterList

        Try
            Common.WaitCursor(ChartData.Cursor)

            If gList.Count <= 0 Then
                MsgBox("Data not valid.")
                Exit Function
            End If

            ChartData.View3D.Enabled = False
            Try
                ' Series are tied to columns by position: 0 is Data1, 1 is Data2 and 2 is Data3,
                ' so the count reaches the last chosen one.
                ChartData.Data.Series = 0
                If ValueData1.SelectedIndex <> -1 Then
                    ChartData.Data.Series = 1
                    ChartData.Series(0).Text = LabelGraphData1.Text
                End If

                ' With only Data2 chosen, the count ends at 2: series 0 stays empty and Data2 goes
                ' into series 1.
                If ValueData2.SelectedIndex <> -1 Then
                    ChartData.Data.Series = 2
                    ChartData.Series(1).Text = LabelGraphData2.Text
                End If

                If ValueData3.SelectedIndex <> -1 Then
                    ChartData.Data.Series = 3
                    ChartData.Series(2).Text = LabelGraphData3.Text
                End If
                ' The point count matches gList, so point i on each series is item i.
                ChartData.Data.Points = gList.Count
                ChartData.Data.Clear()

                ChartData.AxisY.ResetScale()
            Catch ex As Exception

            End Try

            DataItem = gList(0)
            For iNormalCount = 0 To gList.Count - 1
                DataItem = gList(iNormalCount)
                Try
                    ' Each column has its own Try, so a value that will not convert to Double
                    ' skips only that series at that point.
                    If ValueData1.SelectedIndex <> -1 Then
                        data1Value = DataItem.DataValue1
                        ChartData.Data(0, iNormalCount) = data1Value
                    End If
                Catch ex As Exception
                End Try

                Try
                    If ValueData2.SelectedIndex <> -1 Then
                        data2Value = DataItem.DataValue2
                        ChartData.Data(1, iNormalCount) = data2Value
                    End If
                Catch ex As Exception
                End Try

                Try
                    If ValueData3.SelectedIndex <> -1 Then
                        data3Value = DataItem.DataValue3
                        ChartData.Data(2, iNormalCount) = data3Value
                    End If
                Catch ex As Exception
                End Try

            Next

            ChartData.AxisY.LabelAngle = 0
            ChartData.AxisX.LabelAngle = 90

            ChartData.AxisY.DataFormat.Format = AxisFormat.Number
            ChartData.AxisY.LabelsFormat.Format = AxisFormat.Number
            ChartData.AxisY.ForceZero = False
            ' Decimals come from the first chosen column of the last item, by the same separator
            ' rule as the GPS chart, with 2 as the floor.
            If ValueData1.SelectedIndex <> -1 Then
                If DataItem.DataValue1.Split(Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator).Length < 2 Then
                    iCount = 0
                Else
                    iCount = DataItem.DataValue1.Split(Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator)(1).Length
                End If
            ElseIf ValueData2.SelectedIndex <> -1 Then
                If DataItem.DataValue2.Split(Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator).Length < 2 Then
                    iCount = 0
                Else
                    iCount = DataItem.DataValue2.Split(Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator)(1).Length
                End If
            ElseIf ValueData3.SelectedIndex <> -1 Then
                If DataItem.DataValue3.Split(Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator).Length < 2 Then
                    iCount = 0
                Else
                    iCount = DataItem.DataValue3.Split(Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator)(1).Length
                End If
            End If

            If iCount < 2 Then
                ChartData.AxisY.DataFormat.Decimals = 2
                ChartData.AxisY.LabelsFormat.Decimals = 2
            Else
                ChartData.AxisY.DataFormat.Decimals = iCount
                ChartData.AxisY.LabelsFormat.Decimals = iCount
            End If

            ChartData.AxisX.DataFormat.Format = AxisFormat.Number
            ChartData.AxisX.LabelsFormat.Format = AxisFormat.Number
            ' X is the point number, so unlike Y it keeps zero on the scale.
            ChartData.AxisX.ForceZero = True

            ' These fixed names replace the label texts given to the series before the points were
            ' filled.
            If ValueData1.SelectedIndex <> -1 Then
                ChartData.Series(0).Text = "Data1"
            End If

            If ValueData2.SelectedIndex <> -1 Then
                ChartData.Series(1).Text = "Data2"
            End If

            If ValueData3.SelectedIndex <> -1 Then
                ChartData.Series(2).Text = "Data3"
            End If
            ChartData.AxisY.Visible = True
            ChartData.AxisX.Visible = True

            ChartData.Refresh()
            LoadDataToDataValue = True
        Catch ex As Exception

        Finally
            Common.RestoreCursor(ChartData.Cursor)
        End Try
    End Function

    ''' <summary>
    ''' Requires an open file and a successful load, then rebuilds the views in order. ClearGraph
    ''' empties gList, which LoadDataToTextBox appends to; the charts are filled only from a loaded
    ''' grid, and the data chart only when a value column is chosen.
    ''' </summary>
    Private Sub ButtonLoadToGraph_Click(sender As System.Object, e As System.EventArgs) Handles ButtonLoadToGraph.Click
        If Not IO.File.Exists(frmLorriVioW.CommonDialog1Open.FileName) Then
            MsgBox("No log file is opened.", MsgBoxStyle.Information, "No file opened")
            Exit Sub
        End If

        If Not bFileLoaded Then
            MsgBox("Log file loading failed.", MsgBoxStyle.Information, "File loading failed")
            Exit Sub
        End If

        If ParametersCheck() Then
            'Add List into GridView

            'Add List into GPS

            'Add List into Data

            'Draw Polygon

            ClearGraph()
            bGridLoaded = LoadDataToTextBox()

            If bGridLoaded Then
                bGPSLoaded = LoadDataToGPS()
                If Not ValueData1.SelectedIndex = -1 Or Not ValueData2.SelectedIndex = -1 Or Not ValueData3.SelectedIndex = -1 Then
                    bDataLoaded = LoadDataToDataValue()
                End If
                ' The polygon grid survives ClearGraph, so any vertices already entered are drawn
                ' again on the fresh chart.
                DrawPolyByGridView()
            End If
            ToolStripStatusLabelProgress.Text = "Graph loaded."
        End If

    End Sub

    ''' <summary>
    ''' Only latitude and longitude must be chosen; value and lock columns are optional. The first
    ''' missing one gets a message and the focus.
    ''' </summary>
    Private Function ParametersCheck() As Boolean
        ParametersCheck = False

        If Latitude.SelectedIndex = -1 Then
            MsgBox("Please select Latitude.")
            Latitude.Focus()
            Exit Function
        End If
        If Longitude.SelectedIndex = -1 Then
            MsgBox("Please select Longitude.")
            Longitude.Focus()
            Exit Function
        End If
        ParametersCheck = True
    End Function

    ''' <summary>
    ''' Only clicks in the Selected column act, and the row index is also the gList and chart point
    ''' index.
    ''' </summary>
    Private Sub DataGridViewFilter_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewFilter.CellContentClick
        Try
            If DataGridViewFilter.Columns(e.ColumnIndex).DataPropertyName = "Selected" Then
                ' EditedFormattedValue holds the checkbox state the click produces, which Value
                ' does not yet reflect while the cell is still being edited.
                If CBool(DataGridViewFilter.Rows(e.RowIndex).Cells(e.ColumnIndex).EditedFormattedValue) Then
                    DataSelected(e.RowIndex, True)
                Else
                    DataSelected(e.RowIndex, False)
                End If
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Only ticks the Selected cells; chart markers are left unchanged, since DataSelected is not
    ''' called.
    ''' </summary>
    Private Sub ToolStripButtonSelectAll_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButtonSelectAll.Click
        If Not bGridLoaded Then
            Exit Sub
        End If

        For iIdx = 0 To DataGridViewFilter.RowCount - 1
            If Not CBool(DataGridViewFilter.Rows.Item(iIdx).Cells.Item("Selected").Value) Then
                DataGridViewFilter.Rows.Item(iIdx).Cells.Item("Selected").Value = True
            End If
        Next

    End Sub

    ''' <summary>
    ''' Clears the ticks the same way, leaving chart markers as they are.
    ''' </summary>
    Private Sub ToolStripButtonDeselectAll_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButtonDeselectAll.Click
        If Not bGridLoaded Then
            Exit Sub
        End If

        For iIdx = 0 To DataGridViewFilter.RowCount - 1
            If CBool(DataGridViewFilter.Rows.Item(iIdx).Cells.Item("Selected").Value) Then
                DataGridViewFilter.Rows.Item(iIdx).Cells.Item("Selected").Value = False
            End If
        Next

    End Sub

    ''' <summary>
    ''' Empties gList, the filter grid and both charts and zeroes the progress bar, but keeps the
    ''' column choices and the polygon grid. Only bGridLoaded is reset; the chart flags keep their
    ''' values until the next load sets them.
    ''' </summary>
    Private Sub ClearGraph()
        Try
            ToolStripComboBoxAttachTo.Items.Clear()
            gList.Clear()

            ' The DataSource is detached before clearing rows, since the rows of a bound grid
            ' cannot be cleared directly.
            DataGridViewFilter.DataSource = Nothing
            DataGridViewFilter.Rows.Clear()
            DataGridViewFilter.Columns.Clear()
            DataGridViewFilter.Refresh()
            ChartGPS.Points.Clear()
            ChartGPS.Data.Clear()
            ChartData.Data.Clear()
            ChartData.Points.Clear()

            ChartGPS.Refresh()
            ChartData.Refresh()

            InitGenerateProgressBar(0, 0)
            StartGenerateProgressBar()
            bGridLoaded = False
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ChartGPS_MouseDoubleClick(sender As System.Object, e As ChartFX.WinForms.HitTestEventArgs) Handles ChartGPS.MouseDoubleClick
        Try
            If Not bGPSLoaded Then
                Exit Sub
            End If
            If (e.HitType = HitType.Point) And (Not e.Point = -1) Then
                Dim b As Chart = sender
                ' A double-click toggles that point's label.
                b.Points(e.Series, e.Point).PointLabels.Visible = Not b.Points(e.Series, e.Point).PointLabels.Visible
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Double-clicking a point toggles its label, as on the GPS chart, gated here by bDataLoaded.
    ''' </summary>
    Private Sub ChartData_MouseDoubleClick(sender As System.Object, e As ChartFX.WinForms.HitTestEventArgs) Handles ChartData.MouseDoubleClick
        Try
            If Not bDataLoaded Then
                Exit Sub
            End If
            If (e.HitType = HitType.Point) And (Not e.Point = -1) Then
                Dim b As Chart = sender
                b.Points(e.Series, e.Point).PointLabels.Visible = Not b.Points(e.Series, e.Point).PointLabels.Visible
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Hover highlight shared by both charts' mouse-move handlers. True shows the point's values in
    ''' the status bar, selects its grid row and gives it a diamond, and False undoes these. Markers
    ''' change only from None to Diamond and back, so a hover never replaces the red triangle of a
    ''' selected point.
    ''' </summary>
    Private Sub DataMoveOn(ByVal iIdx As Integer, ByVal bSelected As Boolean)
        Dim Infor As String
        If bSelected Then
            If (bGridLoaded) Then 'move on GridView
                Dim Dataitem As DataGridViewPolyFilterList = gList(iIdx)

                ' The number shown starts at 1: hovering index 4 shows "Point: 5", followed by the
                ' latitude, the longitude and each chosen data value.
                Infor = "Point: " + (iIdx + 1).ToString
                Infor = Infor + " Lat:" + Dataitem.Latitude
                Infor = Infor + " Long:" + Dataitem.Longitude
                If (ValueData1.SelectedIndex <> -1) Then
                    Infor = Infor + " Data1:" + Dataitem.DataValue1
                End If

                If (ValueData2.SelectedIndex <> -1) Then
                    Infor = Infor + " Data2:" + Dataitem.DataValue2
                End If

                If (ValueData3.SelectedIndex <> -1) Then
                    Infor = Infor + " Data3:" + Dataitem.DataValue3
                End If

                ToolStripStatusLabelPoint.Text = Infor
                DataGridViewFilter.Rows(iIdx).Selected = True
                DataGridViewFilter.CurrentCell = DataGridViewFilter.Rows(iIdx).Cells(0)
            End If

            If (bGPSLoaded) Then 'move on GPS
                If ChartGPS.Points(0, iIdx).MarkerShape = MarkerShape.None Then
                    ' The GPS hover marker is size 4 and resets to 2; the data-chart markers use
                    ' sizes 2 and 1.
                    ChartGPS.Points(0, iIdx).MarkerSize = 4
                    ChartGPS.Points(0, iIdx).MarkerShape = MarkerShape.Diamond
                End If
            End If

            If (bDataLoaded) Then 'move on Data
                If ValueData1.SelectedIndex <> -1 Then
                    If ChartData.Points(0, iIdx).MarkerShape = MarkerShape.None Then
                        ChartData.Points(0, iIdx).MarkerSize = 2
                        ChartData.Points(0, iIdx).MarkerShape = MarkerShape.Diamond
                    End If
                End If

                If ValueData2.SelectedIndex <> -1 Then
                    If ChartData.Points(1, iIdx).MarkerShape = MarkerShape.None Then
                        ChartData.Points(1, iIdx).MarkerSize = 2
                        ChartData.Points(1, iIdx).MarkerShape = MarkerShape.Diamond
                    End If
                End If

                If ValueData3.SelectedIndex <> -1 Then
                    If ChartData.Points(2, iIdx).MarkerShape = MarkerShape.None Then
                        ChartData.Points(2, iIdx).MarkerSize = 2
                        ChartData.Points(2, iIdx).MarkerShape = MarkerShape.Diamond
                    End If
                End If
            End If
        Else 'not selected
            Infor = ""
            ToolStripStatusLabelPoint.Text = Infor
            If (bGridLoaded) Then 'move on GridView
                DataGridViewFilter.Rows(iIdx).Selected = False
            End If

            If (bGPSLoaded) Then 'move on GPS
                If ChartGPS.Points(0, iIdx).MarkerShape = MarkerShape.Diamond Then
                    ChartGPS.Points(0, iIdx).MarkerSize = 2
                    ChartGPS.Points(0, iIdx).MarkerShape = MarkerShape.None
                End If
            End If

            If (bDataLoaded) Then 'move on Data
                If ValueData1.SelectedIndex <> -1 Then
                    If ChartData.Points(0, iIdx).MarkerShape = MarkerShape.Diamond Then
                        ChartData.Points(0, iIdx).MarkerSize = 1
                        ChartData.Points(0, iIdx).MarkerShape = MarkerShape.None
                    End If
                End If

                If ValueData2.SelectedIndex <> -1 Then
                    If ChartData.Points(1, iIdx).MarkerShape = MarkerShape.Diamond Then
                        ChartData.Points(1, iIdx).MarkerSize = 1
                        ChartData.Points(1, iIdx).MarkerShape = MarkerShape.None
                    End If
                End If

                If ValueData3.SelectedIndex <> -1 Then
                    If ChartData.Points(2, iIdx).MarkerShape = MarkerShape.Diamond Then
                        ChartData.Points(2, iIdx).MarkerSize = 1
                        ChartData.Points(2, iIdx).MarkerShape = MarkerShape.None
                    End If
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Marks or clears one point as selected in every view: the grid row and its Selected tick,
    ''' plus a red borderless triangle on the GPS point and on each chosen data series. Clearing
    ''' returns the point to its series colour with no marker. The tick cell is bound to the item's
    ''' Selected property, which the chart mouse-up handlers read to decide the toggle.
    ''' </summary>
    Private Sub DataSelected(ByVal iIdx As Integer, ByVal bSelected As Boolean)
        If bSelected Then
            If (bGridLoaded) Then 'move on GridView
                DataGridViewFilter.Rows(iIdx).Selected = True
                DataGridViewFilter.CurrentCell = DataGridViewFilter.Rows(iIdx).Cells(0)

                ' Value is compared late-bound as an Object, and the cell is written only when its
                ' value differs.
                If DataGridViewFilter.Rows(iIdx).Cells.Item("Selected").Value <> True Then
                    DataGridViewFilter.Rows(iIdx).Cells.Item("Selected").Value = True
                End If
            End If

            If (bGPSLoaded) Then 'move on GPS
                ChartGPS.Points(0, iIdx).MarkerSize = 4
                ChartGPS.Points(0, iIdx).MarkerShape = MarkerShape.Triangle
                ChartGPS.Points(0, iIdx).Color = Drawing.Color.Red
                ChartGPS.Points(0, iIdx).Border.Visible = False
            End If

            If (bDataLoaded) Then 'move on Data
                If ValueData1.SelectedIndex <> -1 Then
                    ChartData.Points(0, iIdx).MarkerSize = 2
                    ChartData.Points(0, iIdx).MarkerShape = MarkerShape.Triangle
                    ChartData.Points(0, iIdx).Color = Drawing.Color.Red
                    ChartData.Points(0, iIdx).Border.Visible = False
                End If

                If ValueData2.SelectedIndex <> -1 Then
                    ChartData.Points(1, iIdx).MarkerSize = 2
                    ChartData.Points(1, iIdx).MarkerShape = MarkerShape.Triangle
                    ChartData.Points(1, iIdx).Color = Drawing.Color.Red
                    ChartData.Points(1, iIdx).Border.Visible = False
                End If

                If ValueData3.SelectedIndex <> -1 Then
                    ChartData.Points(2, iIdx).MarkerSize = 2
                    ChartData.Points(2, iIdx).MarkerShape = MarkerShape.Triangle
                    ChartData.Points(2, iIdx).Color = Drawing.Color.Red
                    ChartData.Points(2, iIdx).Border.Visible = False
                End If
            End If
        Else 'not selected
            If (bGridLoaded) Then 'move on GridView
                DataGridViewFilter.Rows(iIdx).Selected = False
                If DataGridViewFilter.Rows(iIdx).Cells.Item("Selected").Value <> False Then
                    DataGridViewFilter.Rows(iIdx).Cells.Item("Selected").Value = False
                End If
            End If

            If (bGPSLoaded) Then 'move on GPS
                ChartGPS.Points(0, iIdx).MarkerSize = 2
                ChartGPS.Points(0, iIdx).MarkerShape = MarkerShape.None
                ChartGPS.Points(0, iIdx).Color = ChartGPS.Series(0).Color
                ChartGPS.Points(0, iIdx).Border.Visible = False
            End If

            If (bDataLoaded) Then 'move on Data
                If ValueData1.SelectedIndex <> -1 Then
                    ChartData.Points(0, iIdx).MarkerSize = 1
                    ChartData.Points(0, iIdx).MarkerShape = MarkerShape.None
                    ChartData.Points(0, iIdx).Color = ChartData.Series(0).Color
                    ChartData.Points(0, iIdx).Border.Visible = False
                End If

                If ValueData2.SelectedIndex <> -1 Then
                    ChartData.Points(1, iIdx).MarkerSize = 1
                    ChartData.Points(1, iIdx).MarkerShape = MarkerShape.None
                    ChartData.Points(1, iIdx).Color = ChartData.Series(1).Color
                    ChartData.Points(1, iIdx).Border.Visible = False
                End If

                If ValueData3.SelectedIndex <> -1 Then
                    ChartData.Points(2, iIdx).MarkerSize = 1
                    ChartData.Points(2, iIdx).MarkerShape = MarkerShape.None
                    ChartData.Points(2, iIdx).Color = ChartData.Series(2).Color
                    ChartData.Points(2, iIdx).Border.Visible = False
                End If
            End If
        End If

    End Sub

    Private Sub ChartGPS_MouseMove(sender As System.Object, e As ChartFX.WinForms.HitTestEventArgs) Handles ChartGPS.MouseMove
        Try
            If Not bGPSLoaded Then
                Exit Sub
            End If
            ' The event's hit data is replaced by a fresh HitTest at the absolute mouse position
            ' before use.
            e = DirectCast(sender, Chart).HitTest(e.AbsoluteLocation.X, e.AbsoluteLocation.Y, True)
            Select Case e.HitType
                Case HitType.Point
                    ' The previously hovered point is cleared before the new one is highlighted,
                    ' so each chart shows at most one hover highlight. Hovering here also
                    ' highlights the same index in the grid and on the other chart.
                    If iGPSLastPoint <> -1 Then
                        DataMoveOn(iGPSLastPoint, False)
                    End If
                    DataMoveOn(e.Point, True)
                    iGPSLastPoint = e.Point

            End Select
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ChartData_MouseMove(sender As Object, e As ChartFX.WinForms.HitTestEventArgs) Handles ChartData.MouseMove
        Try
            If Not bDataLoaded Then
                Exit Sub
            End If
            ' Same fresh hit test as on the GPS chart; the data chart keeps its own last hovered
            ' index.
            e = DirectCast(sender, Chart).HitTest(e.AbsoluteLocation.X, e.AbsoluteLocation.Y, True)
            Select Case e.HitType
                Case HitType.Point
                    If iDataLastPoint <> -1 Then
                        DataMoveOn(iDataLastPoint, False)
                    End If
                    DataMoveOn(e.Point, True)
                    iDataLastPoint = e.Point

            End Select
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ChartData_MouseUp(sender As Object, e As ChartFX.WinForms.HitTestEventArgs) Handles ChartData.MouseUp
        Try
            If Not bDataLoaded Then
                Exit Sub
            End If
            e = DirectCast(sender, Chart).HitTest(e.AbsoluteLocation.X, e.AbsoluteLocation.Y, True)
            ' A left release toggles the point's selection by the Selected state of its gList
            ' item, which has the same index as the chart point.
            If e.Button = Windows.Forms.MouseButtons.Left Then
                If DirectCast(gList.Item(e.Point), DataGridViewPolyFilterList).Selected Then
                    DataSelected(e.Point, False)

                Else
                    DataSelected(e.Point, True)
                End If

            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' In Pick mode a left release adds a polygon vertex; otherwise a left release on a GPS point
    ''' toggles its selection, as on the data chart.
    ''' </summary>
    Private Sub ChartGPS_MouseUp(sender As Object, e As ChartFX.WinForms.HitTestEventArgs) Handles ChartGPS.MouseUp
        Dim iPolyX As Double, iPolyY As Double

        Try
            If ToolStripButtonPick.Checked Then
                e = DirectCast(sender, Chart).HitTest(e.AbsoluteLocation.X, e.AbsoluteLocation.Y, True)
                If e.Button = Windows.Forms.MouseButtons.Left Then

                    Dim bValueValid As Boolean = False
                    ' SetPolyInGPSChart makes sure the second series exists before vertex values
                    ' are written into it.
                    SetPolyInGPSChart()
                    ' A click on empty plot area converts the pixel position to axis values; a
                    ' click on a track point snaps the vertex to that point's own longitude and
                    ' latitude.
                    If e.HitType = HitType.Chart Then
                        'add value into gridview
                        iPolyX = ChartGPS.AxisX.PixelToValue(e.Location.X)
                        iPolyY = ChartGPS.AxisY.PixelToValue(e.Location.Y)
                        bValueValid = True
                    ElseIf e.HitType = HitType.Point Then
                        iPolyX = DirectCast(gList.Item(e.Point), DataGridViewPolyFilterList).Longitude
                        iPolyY = DirectCast(gList.Item(e.Point), DataGridViewPolyFilterList).Latitude
                        bValueValid = True
                    End If

                    If bValueValid Then
                        ' Insert mode puts the vertex before the current row. With vertices A, B,
                        ' C and B current, Rows.Count is 4; chart slots 1 to 3 each move up one,
                        ' and slot 1 takes the vertex. Rows.Insert then pushes B to row 2, so
                        ' CurrentRow.Index - 1 is the new row, and the order becomes A, vertex, B,
                        ' C.
                        If ToolStripButtonInsert.Checked And DataGridViewPolyPoint.Rows.Count > 0 Then
                            Dim iLine As Integer = DataGridViewPolyPoint.Rows.Count
                            For i As Integer = iLine To DataGridViewPolyPoint.CurrentRow.Index + 1 Step -1
                                ChartGPS.Data.Y(1, i) = ChartGPS.Data.Y(1, i - 1)
                                ChartGPS.Data.X(1, i) = ChartGPS.Data.X(1, i - 1)
                            Next
                            ChartGPS.Data.Y(1, DataGridViewPolyPoint.CurrentRow.Index) = iPolyY
                            ChartGPS.Data.X(1, DataGridViewPolyPoint.CurrentRow.Index) = iPolyX
                            DataGridViewPolyPoint.Rows.Insert(DataGridViewPolyPoint.CurrentRow.Index, 1)
                            DataGridViewPolyPoint.Rows(DataGridViewPolyPoint.CurrentRow.Index - 1).Cells(DataGridViewPolyPoint.Columns("Latitude").Index).Value = iPolyY
                            DataGridViewPolyPoint.Rows(DataGridViewPolyPoint.CurrentRow.Index - 1).Cells(DataGridViewPolyPoint.Columns("Longitude").Index).Value = iPolyX
                        Else
                            ' Otherwise the vertex is appended: Rows.Add returns the new row's
                            ' index, and the chart slot with the same index receives the value.
                            Dim iLine As Integer = DataGridViewPolyPoint.Rows.Add()
                            'add value into gridview
                            DataGridViewPolyPoint.Rows(iLine).Cells(DataGridViewPolyPoint.Columns("Latitude").Index).Value = iPolyY
                            DataGridViewPolyPoint.Rows(iLine).Cells(DataGridViewPolyPoint.Columns("Longitude").Index).Value = iPolyX
                            'add chart data
                            ChartGPS.Data.Y(1, iLine) = iPolyY
                            ChartGPS.Data.X(1, iLine) = iPolyX
                        End If

                    End If

                End If
            Else
                If Not bGPSLoaded Then
                    Exit Sub
                End If
                e = DirectCast(sender, Chart).HitTest(e.AbsoluteLocation.X, e.AbsoluteLocation.Y, True)
                ' Outside Pick mode the track must be loaded, and only a left release on a point
                ' acts.
                If e.HitType = HitType.Point And e.Button = Windows.Forms.MouseButtons.Left Then
                    If DirectCast(gList.Item(e.Point), DataGridViewPolyFilterList).Selected Then
                        DataSelected(e.Point, False)

                    Else
                        DataSelected(e.Point, True)
                    End If
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message + " in ChartGPS_MouseUp")
        End Try
    End Sub

    ''' <summary>
    ''' One toggle button turns crosshairs on or off for both charts together.
    ''' </summary>
    Private Sub ToolStripButtonCorssHair_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButtonCorssHair.Click
        ChartGPS.Crosshairs = ToolStripButtonCorssHair.Checked
        ChartData.Crosshairs = ToolStripButtonCorssHair.Checked
    End Sub

    ''' <summary>
    ''' Leaving the chart removes its last hover highlight and forgets it, so the next entry does
    ''' not clear a stale point.
    ''' </summary>
    Private Sub ChartGPS_MouseLeave(sender As Object, e As System.EventArgs) Handles ChartGPS.MouseLeave
        Try
            If Not bGPSLoaded Then
                Exit Sub
            End If
            If iGPSLastPoint <> -1 Then
                DataMoveOn(iGPSLastPoint, False)
            End If
            iGPSLastPoint = -1
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same as leaving the GPS chart, using the data chart's own last index.
    ''' </summary>
    Private Sub ChartData_MouseLeave(sender As Object, e As System.EventArgs) Handles ChartData.MouseLeave
        Try
            If Not bDataLoaded Then
                Exit Sub
            End If
            If iDataLastPoint <> -1 Then
                DataMoveOn(iDataLastPoint, False)
            End If
            iDataLastPoint = -1
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Reload repeats the form's load, rereading the main form's current file and resetting the
    ''' graph.
    ''' </summary>
    Private Sub ToolStripMenuItemReload_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItemReload.Click
        FrmPolyCover_Load(sender, e)
    End Sub

    ''' <summary>
    ''' The four helpers drive the single status-bar progress bar; callers keep Value between
    ''' Minimum and Maximum.
    ''' </summary>
    Private Sub InitGenerateProgressBar(ByVal min As Integer, ByVal max As Integer)
        ToolStripProgressBarGenerate.Minimum = min
        ToolStripProgressBarGenerate.Maximum = max
    End Sub

    Private Sub EndGenerateProgressBar()
        ToolStripProgressBarGenerate.Value = ToolStripProgressBarGenerate.Maximum
    End Sub

    Private Sub SetGenerateProgressBar(ByVal val As Integer)
        ToolStripProgressBarGenerate.Value = val
    End Sub

    Private Sub StartGenerateProgressBar()
        ToolStripProgressBarGenerate.Value = ToolStripProgressBarGenerate.Minimum
    End Sub

    ''' <summary>
    ''' Needs at least four rows, and the last row is left out of the vertices. Rows missing either
    ''' value are skipped; then gList is filtered in place and the charts are reloaded. Each
    ''' application therefore narrows the current data further, and only loading to graph restores
    ''' the full set.
    ''' </summary>
    Private Sub ButtonApplyToGraph_Click(sender As System.Object, e As System.EventArgs) Handles ButtonApplyToGraph.Click
        Try
            If DataGridViewPolyPoint.Rows.Count < 4 Then
                MsgBox("Please select more than 3 points.")
                Exit Sub
            End If

            ' If skipped rows leave fewer than 3 vertices, CheckPointInPoly returns False for
            ' every item, and the filter removes all of gList.
            gPolyList.Clear()
            For irow As Integer = 0 To DataGridViewPolyPoint.Rows.Count - 2
                If Not DataGridViewPolyPoint.Rows(irow).Cells(DataGridViewPolyPoint.Columns("Latitude").Index).Value Is Nothing And Not DataGridViewPolyPoint.Rows(irow).Cells(DataGridViewPolyPoint.Columns("Longitude").Index).Value Is Nothing Then
                    gPolyList.Add(New DataGridViewPolyLine(DataGridViewPolyPoint.Rows(irow).Cells(DataGridViewPolyPoint.Columns("Latitude").Index).Value, DataGridViewPolyPoint.Rows(irow).Cells(DataGridViewPolyPoint.Columns("Longitude").Index).Value))
                End If
            Next

            bGridLoaded = FilterDataToTextBox()

            If bGridLoaded Then
                bGPSLoaded = LoadDataToGPS()
                If Not ValueData1.SelectedIndex = -1 Or Not ValueData2.SelectedIndex = -1 Or Not ValueData3.SelectedIndex = -1 Then
                    bDataLoaded = LoadDataToDataValue()
                End If
            End If
            ' The polygon is redrawn even when filtering failed.
            DrawPolyByGridView()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Classifies the vertex order of cut_poly from the positions of its extreme points. ptrarray
    ''' holds the index of the last vertex found at minimum longitude (0), maximum latitude (1),
    ''' maximum longitude (2) and minimum latitude (3), and each entry defaults to 0, the first
    ''' vertex.
    ''' </summary>
    Function pts_sequence(ByVal cut_poly As ArrayList) As Integer
        Dim iNumRows As Integer = cut_poly.Count
        Dim idx As Integer
        Dim endptr As Integer
        Dim ptrarray() As Integer
        Dim minx_pt, maxx_pt, currx_pt As DataGridViewPolyLine
        Dim lastptr, asc_cntr, desc_cntr As Integer
        Dim k As Integer
        'The return value of this function
        'represents the sequence of a closed:
        '                1)clockwise polygon,
        '                2)counterclockwise polygon,
        '                0)indeterminate polygon,
        '               -1)horizontal line (no extent),
        '               -2)single vertex (no extent).
        If iNumRows < 4 Then ' with 3 points you can only define a triangle a total of 4 points defines a closed quadrangle
            pts_sequence = -2 'for less than 4 total points on the sketch, return the special value for single point
        Else 'there are at least four points, the first and last of which coincide
            ReDim ptrarray(3)
            ' minx_pt and maxx_pt are running minimum and maximum coordinates, not vertices; both
            ' start from the first vertex, which the scan from index 1 does not revisit.
            minx_pt = DataGridViewPolyLine.CopyFrom(cut_poly.Item(0)) 'min x point in sketch
            maxx_pt = DataGridViewPolyLine.CopyFrom(cut_poly.Item(0)) 'max x point in sketch
            'now we are going to set the pointers to the leftmost, rightmost, uppermost, and
            'lowermost points of this sketch - the coordinate system orientation does not
            'affect this code (ie flipping y for screen origin at upper left) but we would ned
            'to reverse the sequence result according to the coordinate system orientation
            For idx = 1 To iNumRows - 1
                currx_pt = cut_poly.Item(idx)
                ' The <= and >= tests let later vertices win ties, so a closing point equal to the
                ' first takes over any extreme the first vertex holds.
                If currx_pt.Longitude <= minx_pt.Longitude Then
                    minx_pt.Longitude = currx_pt.Longitude
                    ptrarray(0) = idx
                End If
                If currx_pt.Longitude >= maxx_pt.Longitude Then
                    maxx_pt.Longitude = currx_pt.Longitude
                    ptrarray(2) = idx
                End If
                If currx_pt.Latitude <= minx_pt.Latitude Then
                    minx_pt.Latitude = currx_pt.Latitude
                    ptrarray(3) = idx
                End If
                If currx_pt.Latitude >= maxx_pt.Latitude Then
                    maxx_pt.Latitude = currx_pt.Latitude
                    ptrarray(1) = idx
                End If
            Next
            'getting to this point means we have scanned the polygon sketch and set pointers
            'to four points of interest to test whether the first point is leftmost or
            'rightmost or uppermost or lowermost to determine which of the four possible
            'sequences are present in the sketch
            If maxx_pt.Longitude - minx_pt.Longitude < 0.0000001 Then 'sketch has no east-west extent
                pts_sequence = -1 'for lines with at least two points return the special value for no extent
                Exit Function
            ElseIf maxx_pt.Latitude - minx_pt.Latitude < 0.0000001 Then 'sketch has no north-south extent
                pts_sequence = -1 'for lines with at least two points return the special value for no extent
                Exit Function
            Else 'sketch is closed area with north-south or east-west extent
                'we next derive the indeterminate sequence numbers by testing the first coordinate index against the indexes
                'of the four extreme coordinates. we find the lowest index of the extents and that contains the first
                'clockwise or counterclockwise vertex point in the sketch. we also want to lessen the impact of closure
                'points in our test - to do so, set lastptr to iNumRows and then find the lowest index
                lastptr = iNumRows
                ' endptr picks the extreme whose vertex comes first in the list; lastptr starts
                ' above every index, so the first comparison always succeeds.
                For idx = 0 To 3
                    If lastptr > ptrarray(idx) Then
                        lastptr = ptrarray(idx)
                        endptr = idx
                    End If
                Next
                'testing indicates that you cannot imply clockwise or counterclockwise from just the
                'first and last coordinate in a sketch.  you cannot determine whether x or y increases
                'or decreases by comparing just two points - you need to examine at least three
                'the caller may not have provided polygon closure points in the sketch
                'so we need to determine the sequence as we assume closure will be provided by the caller
                asc_cntr = 0
                desc_cntr = 0
                ' Walks the extremes in the cyclic order left, top, right, bottom from endptr and
                ' counts rising and falling vertex indices. Vertices (lon, lat) (1,0), (0,1),
                ' (1,2), (2,1), (1,0) give ptrarray 1, 2, 3, 4 and endptr 0, so three rises and
                ' one fall return 1. Equal indices count as both a rise and a fall, which leads to
                ' 0.
                For idx = 0 To 3
                    k = (endptr + idx) Mod 4
                    If ptrarray(((endptr + idx) + 1) Mod 4) >= ptrarray(k) Then asc_cntr = asc_cntr + 1
                    If ptrarray(((endptr + idx) + 1) Mod 4) <= ptrarray(k) Then desc_cntr = desc_cntr + 1
                Next
                'we looking for exactly 3 ascending vertices along with 1 descending vertex
                If asc_cntr = 3 And desc_cntr = 1 Then
                    pts_sequence = 1 'ascending is clockwise for all coordinate systems
                ElseIf desc_cntr = 3 And asc_cntr = 1 Then
                    pts_sequence = 2 'descending is counter clockwise for all coordinate systems
                Else
                    pts_sequence = 0 'something not right about this shape
                End If
            End If
        End If

    End Function

    ''' <summary>
    ''' Even-odd crossing test that counts the polygon edges crossing the horizontal line through
    ''' ALat west of ALon; an odd count means inside. The edge from the last vertex back to the
    ''' first is included, so a closing point is not needed. Fewer than 3 vertices always give
    ''' False.
    ''' </summary>
    Function CheckPointInPoly(ALon As Double, ALat As Double, ByRef APoints As ArrayList) As Boolean
        Dim i As Integer
        Dim linecrosshorizontalcounter As Integer = 0
        Dim APointsCount As Integer = 0

        If APoints.Count < 3 Then
            CheckPointInPoly = False
            Exit Function
        End If

        Dim x1, y1, x2, y2 As Double
        APointsCount = APoints.Count
        For i = 0 To APointsCount - 1
            Dim p1 As DataGridViewPolyLine = APoints.Item(i)
            Dim p2 As DataGridViewPolyLine

            If i = APointsCount - 1 Then
                p2 = APoints.Item(0)
            Else
                p2 = APoints.Item(i + 1)
            End If

            x1 = p1.Longitude
            y1 = p1.Latitude
            x2 = p2.Longitude
            y2 = p2.Latitude

            ' The half-open span, lower end included and upper end excluded, counts a line through
            ' a shared vertex once and leaves horizontal edges out.
            If ((ALat >= y1 And ALat < y2) Or (ALat >= y2 And ALat < y1)) Then
                If (Math.Abs(y1 - y2) > 0) Then
                    ' The edge's longitude at ALat is interpolated. For the square (0,0), (0,2),
                    ' (2,2), (2,0) and the point (1,1), only the west edge at longitude 0 lies to
                    ' the west, so the count is 1 and the point is inside. For (3,1) both side
                    ' edges count, giving 2, so the point is outside.
                    If x1 - ((x1 - x2) * (y1 - ALat) / (y1 - y2)) < ALon Then
                        linecrosshorizontalcounter = linecrosshorizontalcounter + 1
                    End If
                End If
            End If
        Next

        If (linecrosshorizontalcounter Mod 2 <> 0) Then 'odd then inside, even then outside
            CheckPointInPoly = True
        Else
            CheckPointInPoly = False
        End If
    End Function

    ''' <summary>
    ''' Removes from gList every item whose longitude and latitude fall outside gPolyList, then
    ''' rebinds the grid. A coordinate that will not convert to Double ends the pass with False and
    ''' leaves gList partly filtered.
    ''' </summary>
    Public Function FilterDataToTextBox() As Boolean

        Try
            FilterDataToTextBox = False

            ToolStripStatusLabelProgress.Text = "Progress: Start filter coordinates by polygon selected."
            ' After the last point kept, iCounter equals the count.
            InitGenerateProgressBar(0, gList.Count)
            StartGenerateProgressBar()
            'Add data to Grid view
            Dim DataGPSitem As DataGridViewPolyFilterList
            Dim iCounter As Integer = 0
            ' The index advances only when an item is kept, since RemoveAt shifts the next item
            ' into the same slot. With five items where the second and third lie outside, iCounter
            ' is 1, 1, 1, 2, 3 after each step and ends equal to the new count of 3.
            While iCounter < gList.Count

                DataGPSitem = gList.Item(iCounter)
                If Not CheckPointInPoly(DataGPSitem.Longitude, DataGPSitem.Latitude, gPolyList) Then
                    gList.RemoveAt(iCounter)
                Else
                    iCounter = iCounter + 1
                End If
                SetGenerateProgressBar(iCounter)
            End While

            If gList.Count > 0 Then
                ToolStripStatusLabelProgress.Text = "Progress: coordinates filtered done."
            Else
                ToolStripStatusLabelProgress.Text = "Progress: coordinates filtered done,but no coordinates found in the area."
            End If

            DataGridViewFilter.AutoGenerateColumns = False
            ' Detaching and reattaching the same list makes the grid pick up the removals.
            DataGridViewFilter.DataSource = Nothing
            CType(BindingContext(gList), CurrencyManager).Refresh() ' drops the row position left from a longer list
            DataGridViewFilter.DataSource = gList
            addColumnToDataGridView()

            EndGenerateProgressBar()
            FilterDataToTextBox = True
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Sets up the unbound vertex grid with two editable columns, Latitude and Longitude, which
    ''' every polygon routine reads by name, then prepares the polygon series on ChartGPS.
    ''' </summary>
    Private Sub InitPolyGridView()
        DataGridViewPolyPoint.AutoGenerateColumns = False
        DataGridViewPolyPoint.Columns.Clear()

        'Latitude
        Dim LatitudeColumn As New DataGridViewTextBoxColumn
        LatitudeColumn.Name = "Latitude"
        LatitudeColumn.DataPropertyName = "Latitude"
        DataGridViewPolyPoint.Columns.Add(LatitudeColumn)
        DataGridViewPolyPoint.Columns("Latitude").ReadOnly = False

        'Longitude
        Dim LongitudeColumn As New DataGridViewTextBoxColumn
        LongitudeColumn.Name = "Longitude"
        LongitudeColumn.DataPropertyName = "Longitude"
        DataGridViewPolyPoint.Columns.Add(LongitudeColumn)
        DataGridViewPolyPoint.Columns("Longitude").ReadOnly = False

        SetPolyInGPSChart()

    End Sub

    ''' <summary>
    ''' ChartGPS holds two series: 0 is the track of gList and 1 is the polygon, drawn as a dashed
    ''' red line.
    ''' </summary>
    Private Sub SetPolyInGPSChart()
        ChartGPS.Data.Series = 2
        ChartGPS.Series(1).Text = "Poly range"
        ChartGPS.Series(1).Line.Style = Drawing2D.DashStyle.Dash
        ChartGPS.Series(1).Color = Drawing.Color.Red
    End Sub

    Private Sub DataGridViewPolyPointUpdate()

    End Sub


    Private Sub DataGridViewPolyPoint_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewPolyPoint.CellContentClick

    End Sub

    ''' <summary>
    ''' Copies each row that has both values into the polygon series slot with the same index,
    ''' leaving out the last row; slots for incomplete rows are not written.
    ''' </summary>
    Private Sub DrawPolyByGridView()
        Try
            SetPolyInGPSChart()
            For irow As Integer = 0 To DataGridViewPolyPoint.Rows.Count - 2
                If Not DataGridViewPolyPoint.Rows(irow).Cells(DataGridViewPolyPoint.Columns("Latitude").Index).Value Is Nothing And Not DataGridViewPolyPoint.Rows(irow).Cells(DataGridViewPolyPoint.Columns("Longitude").Index).Value Is Nothing Then
                    'add chart data
                    ChartGPS.Data.Y(1, irow) = DataGridViewPolyPoint.Rows(irow).Cells(DataGridViewPolyPoint.Columns("Latitude").Index).Value
                    ChartGPS.Data.X(1, irow) = DataGridViewPolyPoint.Rows(irow).Cells(DataGridViewPolyPoint.Columns("Longitude").Index).Value
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Removing series 1 drops its old values, so after the rows shift up the redraw writes the
    ''' outline from the grid alone; DrawPolyByGridView re-creates the series through
    ''' SetPolyInGPSChart.
    ''' </summary>
    Private Sub ToolStripButtonDelete_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButtonDelete.Click
        Try
            If Not DataGridViewPolyPoint.CurrentRow Is Nothing Then
                DataGridViewPolyPoint.Rows.RemoveAt(DataGridViewPolyPoint.CurrentRow.Index)
                ChartGPS.Data.RemoveSeries(1)
                DrawPolyByGridView()
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Clears all vertices and their series, then re-creates the empty polygon series with its
    ''' style.
    ''' </summary>
    Private Sub ToolStripLabelClear_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripLabelClear.Click
        Try
            If DataGridViewPolyPoint.Rows.Count > 0 Then
                DataGridViewPolyPoint.Rows.Clear()

                ChartGPS.Data.RemoveSeries(1)
                SetPolyInGPSChart()
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Insert only acts inside Pick mode in ChartGPS_MouseUp, so turning Insert on turns Pick on
    ''' too.
    ''' </summary>
    Private Sub ToolStripButtonInsert_CheckStateChanged(sender As System.Object, e As System.EventArgs) Handles ToolStripButtonInsert.CheckStateChanged
        Try
            If ToolStripButtonInsert.Checked Then
                If (Not ToolStripButtonPick.Checked) Then
                    ToolStripButtonPick.Checked = True
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub DataGridViewPolyPoint_CellValueChanged(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewPolyPoint.CellValueChanged

    End Sub

    ''' <summary>
    ''' An edit to a vertex cell updates that row's chart slot once both values are present; the
    ''' cell text is converted to Double on assignment.
    ''' </summary>
    Private Sub DataGridViewPolyPoint_CellEndEdit(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewPolyPoint.CellEndEdit
        If e.RowIndex >= 0 Then
            If Not DataGridViewPolyPoint.Rows(e.RowIndex).Cells(DataGridViewPolyPoint.Columns("Latitude").Index).Value Is Nothing And Not DataGridViewPolyPoint.Rows(e.RowIndex).Cells(DataGridViewPolyPoint.Columns("Longitude").Index).Value Is Nothing Then
                'add chart data
                ChartGPS.Data.Y(1, e.RowIndex) = DataGridViewPolyPoint.Rows(e.RowIndex).Cells(DataGridViewPolyPoint.Columns("Latitude").Index).Value
                ChartGPS.Data.X(1, e.RowIndex) = DataGridViewPolyPoint.Rows(e.RowIndex).Cells(DataGridViewPolyPoint.Columns("Longitude").Index).Value
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clears all column choices, sets the lock-removal count to its minimum and empties the graph;
    ''' the polygon grid is kept.
    ''' </summary>
    Private Sub ButtonReset_Click(sender As System.Object, e As System.EventArgs) Handles ButtonReset.Click
        Longitude.SelectedIndex = -1
        Latitude.SelectedIndex = -1
        ValueData1.SelectedIndex = -1
        SignalLock1.SelectedIndex = -1
        ValueData2.SelectedIndex = -1
        SignalLock2.SelectedIndex = -1
        ValueData3.SelectedIndex = -1
        SignalLock3.SelectedIndex = -1
        numericUpDn_RemoveLinesAfterLock.Value = numericUpDn_RemoveLinesAfterLock.Minimum
        ClearGraph()
        ToolStripStatusLabelProgress.Text = "Data and graph reset"
    End Sub

    ''' <summary>
    ''' Removes the items ticked as Selected from the bound list, which is gList, then rebinds the
    ''' grid and redraws both charts from what remains. Each item's marks are cleared through
    ''' DataSelected while its index still matches its row and point.
    ''' </summary>
    Private Sub ToolStripButtonRemoveSelect_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButtonRemoveSelect.Click
        Try
            If Not bGridLoaded Then
                Exit Sub
            End If

            Common.WaitCursor(Me.Cursor)
            Dim ArrayList As System.Collections.ArrayList = Nothing
            Dim DataGPSitem As DataGridViewPolyFilterList
            ArrayList = DataGridViewFilter.DataSource
            Dim iCounter As Integer = 0
            While iCounter < ArrayList.Count

                DataGPSitem = ArrayList.Item(iCounter)
                If DataGPSitem.Selected Then
                    DataSelected(iCounter, False)
                    ArrayList.RemoveAt(iCounter)
                Else
                    iCounter = iCounter + 1
                End If
            End While

            Try
                ' With nothing left, the grid is not rebound, and LoadDataToGPS then returns False
                ' for the empty list.
                If ArrayList.Count > 0 Then
                    DataGridViewFilter.AutoGenerateColumns = False
                    DataGridViewFilter.DataSource = Nothing
                    DataGridViewFilter.Rows.Clear()
                    addColumnToDataGridView()
                    CType(BindingContext(ArrayList), CurrencyManager).Refresh() ' drops the row position left from a longer list
                    DataGridViewFilter.DataSource = ArrayList
                    DataGridViewFilter.Update()
                End If

            Catch ex As Exception

            End Try

            ' Both charts are cleared before reloading, so no points from the longer list remain.
            ChartGPS.Points.Clear()
            ChartGPS.Data.Clear()
            ChartData.Data.Clear()
            ChartData.Points.Clear()

            bGPSLoaded = LoadDataToGPS()
            If Not ValueData1.SelectedIndex = -1 Or Not ValueData2.SelectedIndex = -1 Or Not ValueData3.SelectedIndex = -1 Then
                bDataLoaded = LoadDataToDataValue()
            End If
            DrawPolyByGridView()

            ChartGPS.Refresh()
            ChartData.Refresh()
            Common.RestoreCursor(Me.Cursor)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Copies the source file's lines that contain "/" from the top down to the first line equal to
    ''' BASEDataline, which is not copied. If no line matches, every such line in the file is
    ''' copied.
    ''' </summary>
    Sub ReadHeadFileAndWriteToNew(ByRef sw As StreamWriter)
        Dim s As StreamReader
        s = System.IO.File.OpenText(File2GraphNAME)
        ' Uses a separate reader that starts at the beginning of the file; the writer passed in is
        ' only written to, not closed.
        s.BaseStream.Position = 0

        'get head
        Try
            Dim l_stringCurrent As String = s.ReadLine
            While Not l_stringCurrent Is Nothing
                Try
                    If (l_stringCurrent <> BASEDataline) Then
                        If (l_stringCurrent.Contains("/")) Then
                            sw.WriteLine(l_stringCurrent)
                        End If
                    Else
                        Exit While
                    End If
                Catch ex As Exception

                End Try
                l_stringCurrent = s.ReadLine
            End While

        Catch ex As Exception

        Finally
            s.Close()
        End Try

    End Sub

    Private Sub DataGridViewFilter_MultiSelectChanged(sender As Object, e As System.EventArgs) Handles DataGridViewFilter.MultiSelectChanged

    End Sub

    ''' <summary>
    ''' While Shift is held, a click in the Selected column toggles each selected row according to
    ''' its own current tick.
    ''' </summary>
    Private Sub DataGridViewFilter_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles DataGridViewFilter.MouseClick
        If (bMultiSelection) Then
            Dim SelectedRows As DataGridViewSelectedRowCollection = DataGridViewFilter.SelectedRows
            For Each selectedRow As DataGridViewRow In SelectedRows
                If DataGridViewFilter.Columns.Item(DataGridViewFilter.CurrentCell.ColumnIndex).DataPropertyName = "Selected" Then
                    If Not CBool(selectedRow.Cells.Item(DataGridViewFilter.CurrentCell.ColumnIndex).Value) Then
                        DataSelected(selectedRow.Index, True)
                    Else
                        DataSelected(selectedRow.Index, False)
                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' KeyDown and KeyUp for Shift set and clear bMultiSelection, the flag MouseClick tests.
    ''' </summary>
    Private Sub DataGridViewFilter_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles DataGridViewFilter.KeyDown
        If e.KeyCode = Keys.ShiftKey Then
            bMultiSelection = True
        End If
    End Sub

    Private Sub DataGridViewFilter_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles DataGridViewFilter.KeyUp
        If e.KeyCode = Keys.ShiftKey Then
            bMultiSelection = False
        End If
    End Sub
End Class
