' Converts the coordinates in a delimited text file between latitude/longitude and UTM, and
' between datums, writing each converted line to a temporary file that is renamed to a user-chosen
' name when the form closes. Opening a file reads its first data line, fills the two column
' pickers with that line's fields and shows a 50-line preview. Converting validates the choices
' with OK_Data, then streams the input line by line through NextLine, the projection and datum
' routines and Write2Line. The datum combos write ellipsoid and shift values into shared
' module-level variables that the conversion reads. The DONE and StopConv flags tie the Stop
' button, the convert loop and the save-on-close step together.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Friend Class frmFileGeoConv
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' File number of the open input file. It is set by CommMopen_Click and read by the preview,
    ''' NextLine and the convert loop.
    ''' </summary>
    Private FileNUM As Short
    ''' <summary>
    ''' Full path of the temporary output file. Once a conversion succeeds, SaveFile renames it to
    ''' the chosen name.
    ''' </summary>
    Dim DMYfile As String
    Dim DummyFile As Short
    ''' <summary>
    ''' Current input line; after opening it holds the first data line, and during conversion it is
    ''' the line being converted and written.
    ''' </summary>
    Dim DataLine As String
    Dim Coord1 As String, Coord2 As String
    ''' <summary>
    ''' Zero-based field positions of the two coordinate columns, copied from the combo selections
    ''' in OK_Data. GetEntry fills the combos in field order, so a combo index is also the field
    ''' index.
    ''' </summary>
    Dim IndexCoord1 As Short, IndexCoord2 As Short
    ''' <summary>
    ''' True replaces the two coordinate fields in place; False appends the converted values to the
    ''' end of the line.
    ''' </summary>
    Dim Overwrite As Boolean
    ''' <summary>
    ''' Set by the Stop button and by closing the form. NextLine and the convert loop poll it
    ''' between lines.
    ''' </summary>
    Dim StopConv As Boolean
    ''' <summary>
    ''' True only after a conversion runs to the end, meaning the temporary file is waiting to be
    ''' renamed. SaveFile clears it once the rename succeeds.
    ''' </summary>
    Dim DONE As Boolean
    ''' <summary>
    ''' Hemisphere letter, N or S, taken from the converted latitude's sign. Write2Line appends it
    ''' to the UTM zone.
    ''' </summary>
    Dim Hemis As String
    Dim NewLatLon
    Dim UTMDesignator As String

    ''' <summary>
    ''' Keeps North and South mutually exclusive: each box sets the other to its opposite. The
    ''' second handler then finds the other box already in the matching state, so the change settles
    ''' after one round.
    ''' </summary>
    Private Sub CheckNorth_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckNorth.CheckStateChanged
        If CheckNorth.CheckState = System.Windows.Forms.CheckState.Checked Then
            CheckSouth.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If
        If CheckNorth.CheckState = System.Windows.Forms.CheckState.Unchecked Then
            CheckSouth.CheckState = System.Windows.Forms.CheckState.Checked
        End If
    End Sub

    Private Sub CheckPadded_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckPadded.CheckStateChanged
        ' Rebuilds the user output format from the current digit count, decimal count and padding
        ' choice.
        GenerateFORMAT(Val(ComboDigits.Text), Val(ComboDecimal.Text), CBool(CheckPadded.CheckState))
    End Sub

    Private Sub CheckSouth_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckSouth.CheckStateChanged
        If CheckSouth.CheckState = System.Windows.Forms.CheckState.Checked Then
            CheckNorth.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If
        If CheckSouth.CheckState = System.Windows.Forms.CheckState.Unchecked Then
            CheckNorth.CheckState = System.Windows.Forms.CheckState.Checked
        End If
    End Sub

    Private Sub ComboDatum_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ComboDatum.SelectedIndexChanged
        Dim Para As Object
        ' Choosing a custom datum opens the definition dialog first; if the user does not confirm
        ' it, the selection falls back to the first entry.
        If ComboDatum.Text = "Custom 1" Or ComboDatum.Text = "Custom 2" Then
            gCustomDatum = ComboDatum.Text
            VB6.ShowForm(frmDefineDatum, VB6.FormShowConstants.Modal, Me)
            If gDatumChanged_OK = False Then
                ComboDatum.SelectedIndex = 0
                Exit Sub
            End If
        End If

        ' The parameter array is read by position: 0 semi-major axis, 1 inverse flattening, 2
        ' semi-minor axis, 3 eccentricity squared, 4 to 6 the datum shifts.
        Para = DatumParameters(ComboDatum.Text)
        ' A zero in any of the three axis values means the datum is unusable, so the selection
        ' reverts to entry 0. That change fires this handler again and loads entry 0's values.
        If (Para(0) = 0) Or (Para(1) = 0) Or (Para(2) = 0) Then
            ComboDatum.SelectedIndex = 0
            Exit Sub
        End If

        ' These shared values describe the input datum; every conversion call in comConvert_Click
        ' reads them.
        sm_a = Para(0)
        inv_f = Para(1)
        sm_b = Para(2)
        sm_EccSquared = Para(3)
        dx = Para(4)
        dy = Para(5)
        dz = Para(6)

    End Sub

    Private Sub ComboDatumTO_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ComboDatumTO.SelectedIndexChanged
        Dim Para As Object
        If ComboDatumTO.Text = "Custom 1" Or ComboDatumTO.Text = "Custom 2" Then
            gCustomDatum = ComboDatumTO.Text
            VB6.ShowForm(frmDefineDatum, VB6.FormShowConstants.Modal, Me)
            If gDatumChanged_OK = False Then
                ComboDatumTO.SelectedIndex = 0
                Exit Sub
            End If

        End If
        ' Same lookup and zero check as the input combo, but the results fill the target-datum
        ' (TO) variables.
        Para = DatumParameters(ComboDatumTO.Text)
        If (Para(0) = 0) Or (Para(1) = 0) Or (Para(2) = 0) Then
            ComboDatumTO.SelectedIndex = 0
            Exit Sub
        End If

        sm_aTO = Para(0)
        inv_fTO = Para(1)
        sm_bTO = Para(2)
        sm_EccSquaredTO = Para(3)
        dxTO = Para(4)
        dyTO = Para(5)
        dzTO = Para(6)
    End Sub


    Private Sub ComboDecimal_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ComboDecimal.SelectedIndexChanged
        GenerateFORMAT(Val(ComboDigits.Text), Val(ComboDecimal.Text), CBool(CheckPadded.CheckState))
    End Sub

    Private Sub ComboDigits_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ComboDigits.SelectedIndexChanged
        GenerateFORMAT(Val(ComboDigits.Text), Val(ComboDecimal.Text), CBool(CheckPadded.CheckState))
    End Sub

    Private Sub CommExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CommExit.Click
        ' One button serves two roles: its caption is "&Stop" while a conversion runs and "&Exit"
        ' otherwise. Stop only raises a flag that the loop sees after DoEvents.
        If CommExit.Text = "&Stop" Then
            StopConv = True
        End If
        If CommExit.Text = "&Exit" Then
            Me.Close()
        End If

    End Sub

    Private Sub comConvert_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comConvert.Click

        On Error GoTo err_comConvert

        ' Converting latitude/longitude to latitude/longitude, or UTM to UTM, between the same
        ' datum would change nothing, so it is refused.
        If (OptLL2LL.Checked Or OptUTM2UTM.Checked) And ComboDatum.SelectedIndex = ComboDatumTO.SelectedIndex Then
            MsgBox("input/output datums and units are the same")
            Exit Sub
        End If
        If OK_Data() = False Then Exit Sub

        ' In automatic mode the output format depends on the target units: seven integer and four
        ' decimal digits for UTM metres, three and eight for degrees.
        If optionAuto.Checked Then
            If (OptLL2UTM.Checked Or OptUTM2UTM.Checked) Then
                gOUTPUTFormat = "0000000.0000"
            ElseIf (OptUTM2LL.Checked Or OptLL2LL.Checked) Then
                gOUTPUTFormat = "000.00000000"
            End If
        End If

        'create dummy file name 
        DummyFile = FreeFile()
        DMYfile = My.Application.Info.DirectoryPath
        If VB.Right(DMYfile, 1) <> "\" Then DMYfile = DMYfile & "\"

        ' The temporary file always goes to the system temp folder as dummy.dmy. It is locked
        ' against other readers and writers while it is open.
        DMYfile = My.Computer.FileSystem.SpecialDirectories.Temp & "\"
        DMYfile = DMYfile & "dummy.dmy"

        FileOpen(DummyFile, DMYfile, OpenMode.Output, OpenAccess.Write, OpenShare.LockReadWrite)

        ' Disables controls that could reopen or close files while the loop runs. The Exit button
        ' becomes Stop.
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        CommExit.Text = "&Stop"
        comConvert.Enabled = False
        CommMopen.Enabled = False
        mnuOpenFile.Enabled = False
        mnuExit.Enabled = False

        DONE = False
        StopConv = False

        ' The bar's range is the input file's length in bytes plus a margin, and NextLine moves it
        ' by read position.
        ProgressBar1.Max = 2 + LOF(FileNUM)
        ProgressBar1.Value = 0


        ' Both files are rewound: the preview in SetUp_Load left the input positioned after up to
        ' 50 lines.
        Seek(DummyFile, 1)

        Seek(FileNUM, 1)

        ' Coordinates are first taken from the first data line kept since opening. If either field
        ' is missing, NextLine reads ahead until a line has both.
        Coord1 = GetValue(DataLine, IndexCoord1, "GeoConv")
        Coord2 = GetValue(DataLine, IndexCoord2, "GeoConv")

        Do Until Coord1 <> "NoValue" And Coord2 <> "NoValue"
            NextLine()
            If EOF(FileNUM) Or StopConv Then GoTo Canceled
        Loop

        ' FindFirst is given the first coordinate, the line length and both file numbers. A False
        ' result ends the run without converting.
        If Not FindFirst(Coord1, Len(DataLine), FileNUM, DummyFile) Then
            MsgBox("   Failed to find selected coordinates in the file.   ")
            GoTo Canceled
        End If

        ' Every line read is written to the output, but only lines whose two fields are numeric
        ' are converted; the others are copied unchanged.
        Do While Not StopConv And DataLine <> ""
            If IsNumeric(Coord1) And IsNumeric(Coord2) Then
                ' The force options make the value negative whatever its sign in the file, e.g.
                ' 45.2 becomes -45.2 and -45.2 stays -45.2.
                If CBool(CheckForceSOUTH.CheckState) Then Coord1 = -Math.Abs(Val(Coord1))
                If CBool(CheckForceWEST.CheckState) Then Coord2 = -Math.Abs(Val(Coord2))

                If OptUTM2LL.Checked Then
                    ' UTM to geographic uses the zone and hemisphere captured by OK_Data and the
                    ' input ellipsoid. The shared latlon result is in radians, hence the
                    ' conversion to degrees.
                    UTMXYToLatLon(Coord1, Coord2, zone, southhemi, sm_a, sm_b)
                    Coord1 = RadToDeg(latlon(0))
                    Coord2 = RadToDeg(latlon(1))
                    If ComboDatum.SelectedIndex <> ComboDatumTO.SelectedIndex Then
                        ' A datum shift is applied only when the datums differ. Molodensky
                        ' receives the input ellipsoid, a height of 1, and the differences in
                        ' axis, flattening and the three shifts between the two datums.
                        NewLatLon = Molodensky(CDbl(Coord1), CDbl(Coord2), 1, sm_a, 1 / inv_f, sm_EccSquared, sm_aTO - sm_a, 1 / inv_fTO - 1 / inv_f, _
                        dx - dxTO, dy - dyTO, dz - dzTO)
                        Coord1 = NewLatLon(0)
                        Coord2 = NewLatLon(1)
                    End If
                ElseIf OptLL2UTM.Checked Then
                    ' The datum shift is done in degrees before projecting, and the projection
                    ' then uses the target ellipsoid.
                    If ComboDatum.SelectedIndex <> ComboDatumTO.SelectedIndex Then
                        NewLatLon = Molodensky(CDbl(Coord1), CDbl(Coord2), 1, sm_a, 1 / inv_f, sm_EccSquared, sm_aTO - sm_a, 1 / inv_fTO - 1 / inv_f, _
                        dx - dxTO, dy - dyTO, dz - dzTO)
                        Coord1 = NewLatLon(0)
                        Coord2 = NewLatLon(1)
                    End If
                    ' Six-degree zones counted from 180°W: longitude -75 gives Int(105 / 6) + 1 =
                    ' 18, and 179.9 gives 60. Exactly 180 gives 61, which Write2Line prints as 01.
                    zone = Int((CDbl(Coord2) + 180) / 6) + 1
                    If CDbl(Coord1) < 0 Then Hemis = "S" Else Hemis = "N"
                    UTMDesignator = UTMLetterDesignator(Val(Coord1))
                    LatLonToUTMXY(DegToRad(Coord1), DegToRad(Coord2), zone, sm_aTO, sm_bTO)
                    Coord1 = xy(0)
                    Coord2 = xy(1)
                ElseIf OptLL2LL.Checked Then
                    ' Latitude/longitude to latitude/longitude is a pure datum shift; the
                    ' equal-datum case was rejected earlier.
                    NewLatLon = Molodensky(CDbl(Coord1), CDbl(Coord2), 1, sm_a, 1 / inv_f, sm_EccSquared, sm_aTO - sm_a, 1 / inv_fTO - 1 / inv_f, _
                    dx - dxTO, dy - dyTO, dz - dzTO)
                    Coord1 = NewLatLon(0)
                    Coord2 = NewLatLon(1)
                ElseIf OptUTM2UTM.Checked Then
                    ' Here the zone is read straight from the text box. The point is unprojected
                    ' on the input ellipsoid, shifted to the target datum, then reprojected into
                    ' the zone its new longitude falls in.
                    UTMXYToLatLon(Coord1, Coord2, Val(txtZone.Text), southhemi, sm_a, sm_b)
                    Coord1 = RadToDeg(latlon(0))
                    Coord2 = RadToDeg(latlon(1))
                    NewLatLon = Molodensky(CDbl(Coord1), CDbl(Coord2), 1, sm_a, 1 / inv_f, sm_EccSquared, sm_aTO - sm_a, 1 / inv_fTO - 1 / inv_f, _
                     dx - dxTO, dy - dyTO, dz - dzTO)
                    Coord1 = NewLatLon(0)
                    Coord2 = NewLatLon(1)
                    zone = Int((CDbl(Coord2) + 180) / 6) + 1
                    If CDbl(Coord1) < 0 Then Hemis = "S" Else Hemis = "N"
                    UTMDesignator = UTMLetterDesignator(Val(Coord1))

                    LatLonToUTMXY(DegToRad(Coord1), DegToRad(Coord2), zone, sm_aTO, sm_bTO)
                    Coord1 = xy(0)
                    Coord2 = xy(1)
                End If

                ' Rebuilds the line with the formatted new values, placed according to the
                ' overwrite or append choice.
                DataLine = Write2Line(DataLine, Coord1, Coord2, IndexCoord1, IndexCoord2, Overwrite, gSEPARATOR)
            End If
            PrintLine(DummyFile, DataLine)

            ' An exit at end of file stops the last line from being converted twice. NextLine
            ' returns without changing DataLine when nothing is left to read.
            If EOF(FileNUM) Then Exit Do
            NextLine()
        Loop


        ' A stopped run still counts as finished, so the partial output can be saved; the marker
        ' line records the stop.
        If StopConv Then PrintLine(DummyFile, "<< Coordinate conversion stopped by user >>")

        CommExit.Text = "&Exit"
        CommMopen.Enabled = True
        mnuOpenFile.Enabled = True
        mnuExit.Enabled = True
        mnuSeparator.Enabled = True

        ' Closes the input and temporary files so the temporary file can be renamed on close. The
        ' convert button stays disabled until another file is opened.
        FileClose() 'Close all Files
        txtMAGfile.Text = ""
        Me.Cursor = System.Windows.Forms.Cursors.Default
        DONE = True
        Exit Sub
err_comConvert:
        ' Any runtime error ends the run with the partial output left in the temporary file. DONE
        ' is cleared below, so closing the form will not offer to save it.
        If StopConv = False Then MsgBox("Error while converting coordinates: CODE:" & Err.Number & "  " & Err.Description & vbCr & "Partial data may be available in : " & vbCr & vbCr & DMYfile)
Canceled:
        FileClose() 'Close all Files

        Me.Cursor = System.Windows.Forms.Cursors.Default
        txtMAGfile.Text = ""
        CommExit.Text = "&Exit"
        comConvert.Enabled = True
        CommMopen.Enabled = True
        mnuOpenFile.Enabled = True
        mnuExit.Enabled = True
        mnuSeparator.Enabled = True
        DONE = False
    End Sub

    Private Sub CommMopen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CommMopen.Click
        ' Any previously opened input is closed first, so a failed or cancelled open leaves no
        ' file loaded.
        FileClose(FileNUM)
        txtMAGfile.Text = ""
        mnuSeparator.Enabled = True
        On Error GoTo err_CommMOpen_Click
        CommonDialogGeoOpen.ShowReadOnly = False
        CommonDialogGeoOpen.Filter = "Text files (*.txt)|*.txt|All files (*.*)|*.*"
        CommonDialogGeoOpen.Title = "Open MAG file"
        If CommonDialogGeoOpen.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub

        FileNUM = FreeFile()
        FileOpen(FileNUM, CommonDialogGeoOpen.FileName, OpenMode.Input, OpenAccess.Read)
        ' Remembers the folder of the chosen file, and shares it with the main window's open
        ' dialog, so the next dialog starts there.
        CommonDialogGeoOpen.InitialDirectory = VB.Left(CommonDialogGeoOpen.FileName, Len(CommonDialogGeoOpen.FileName) - Len(IO.Path.GetFileName(CommonDialogGeoOpen.FileName)))

        frmLorriVioW.CommonDialog1Open.InitialDirectory = CommonDialogGeoOpen.InitialDirectory

        ' FirstDataLine returns the marker "NADA" when it finds no usable line, and the file is
        ' then dropped.
        DataLine = FirstDataLine(FileNUM, 0, False)
        If DataLine = "NADA" Then
            FileClose(FileNUM)
            txtMAGfile.Text = ""
            Exit Sub
        End If
        SetUp_Load()


        txtMAGfile.Text = CommonDialogGeoOpen.FileName
        ProgressBar1.Max = 2 + LOF(FileNUM)
        ProgressBar1.Value = 0
        comConvert.Enabled = True
        Exit Sub
err_CommMOpen_Click:
        ' Error 32755 is excluded from the message; any other error reports the failure and drops
        ' the file.
        If Err.Number <> 32755 Then
            MsgBox("Error while opening the file. Check path, file name and attributes, proper data format and delimiter.   ")
            FileClose(FileNUM)
            txtMAGfile.Text = ""
        End If
    End Sub

    Private Sub CommOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CommOK.Click
        ' Leaves the setup view only when the column and conversion choices pass validation.
        If OK_Data() = True Then DrawForm("MAIN")
    End Sub

    Private Sub frmFileGeoConv_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        EnableMouseTipHelp((frmLorriVioW.mnuMouseTipHelp.Checked), "GeoConv", False)
        CheckForceSOUTH.CheckState = System.Windows.Forms.CheckState.Unchecked
        CheckForceWEST.CheckState = System.Windows.Forms.CheckState.Unchecked
        ' Restores the output format and layout choices saved on the last close. Booleans are
        ' stored as -1 or 0, the values CInt gives for True and False.
        ComboDigits.Text = GetSetting(ProductName, "Output", "MSD", "7")
        ComboDecimal.Text = GetSetting(ProductName, "Output", "Decimal", "3")

        CheckPadded.Checked = CBool(CInt(GetSetting(ProductName, "Update5", "Padding", "-1")))
        OptOverwrite.Checked = CBool(CInt(GetSetting(ProductName, "Update5", "OverWrite", "0")))
        OptAppend.Checked = Not OptOverwrite.Checked
        OptionAsIs.Checked = CBool(CInt(GetSetting(ProductName, "Update5", "AsIs", "0")))
        optionUser.Checked = CBool(CInt(GetSetting(ProductName, "Update5", "User", "0")))
        optionAuto.Checked = CBool(CInt(GetSetting(ProductName, "Update5", "Auto", "-1")))

        ' Setting index 0 fires the datum handlers, which load the default datum's parameters into
        ' the shared variables.
        ComboDatum.SelectedIndex = 0
        ComboDatumTO.SelectedIndex = 0
        DONE = False
        CommonDialogGeoOpen.InitialDirectory = frmLorriVioW.CommonDialog1Open.InitialDirectory
        CommonDialogGeoSave.InitialDirectory = frmLorriVioW.CommonDialog1Open.InitialDirectory
        RichTextReference.Visible = False
        CommOK.Visible = False
        CommCancel.Visible = False

    End Sub
    Private Sub frmFileGeoConv_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Closing also stops a running conversion and clears the main window's pending file name
        ' before deciding whether to save.
        FileClose()
        StopConv = True
        frmLorriVioW.BYPASS = ""
        ' A finished conversion leaves its output in the temporary file, so the user is asked for
        ' a final name. SaveFile clears DONE on success.
        If DONE Then
            On Error GoTo err_frmFileGeoConv_FormClosed
            SaveFile()
            If DONE Then
                MsgBox(DMYfile & vbCrLf & "has not been yet renamed." & vbCrLf & "Do you still want to exit?. ", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2)
            Else
                ' After a successful save the user may have the new file opened: its name is
                ' handed to the main window through BYPASS.
                If MsgBox("Do you want to open the file?.", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    frmLorriVioW.BYPASS = CommonDialogGeoSave.FileName
                End If
                frmLorriVioW.CommonDialog1Open.InitialDirectory = CommonDialogGeoOpen.InitialDirectory
            End If
        End If
        ' Stores each choice as -1 or 0, matching the defaults read in the Load handler.
        SaveSetting(ProductName, "Update5", "Auto", CStr(CInt(optionAuto.Checked)))
        SaveSetting(ProductName, "Update5", "AsIs", CStr(CInt(OptionAsIs.Checked)))
        SaveSetting(ProductName, "Update5", "User", CStr(CInt(optionUser.Checked)))
        SaveSetting(ProductName, "Output", "MSD", ComboDigits.Text)
        SaveSetting(ProductName, "Output", "Decimal", ComboDecimal.Text)

        SaveSetting(ProductName, "Update5", "Padding", CStr(CInt(CheckPadded.Checked)))
        SaveSetting(ProductName, "Update5", "OverWrite", CStr(CInt(OptOverwrite.Checked)))
        Exit Sub
err_frmFileGeoConv_FormClosed:
        ' Reached only from a failed save; the converted data stays in the temporary file named in
        ' the message.
        MsgBox("Error while renaming the file. Check path, name and file attributes.   " & vbCr & "Your data may still be found in:" & vbCr & DMYfile)

    End Sub
    Public Sub mnuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExit.Click
        ' The menu item acts like the Exit button, so during a conversion it acts as Stop.
        CommExit_Click(CommExit, New System.EventArgs())
    End Sub
    Public Sub mnuHTMLHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHTMLHelp.Click
        If GetHTMLHelp() = False Then
            If MsgBox("Failed to open HTML Help. " & vbCr & "Do you want to open the Readme.txt file instead ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                mnuReadme_Click(mnuReadme, New System.EventArgs())
            End If
        End If
    End Sub
    Public Sub mnuMouseTipHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuMouseTipHelp.Click
        EnableMouseTipHelp((mnuMouseTipHelp.Checked = False), "GeoConv", False)
    End Sub
    Public Sub mnuOpenFile_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOpenFile.Click
        CommMopen_Click(CommMopen, New System.EventArgs())
    End Sub
    Public Sub mnuReadme_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReadme.Click
        GetHelp("CoordConv.txt")
    End Sub
    Private Sub SaveFile()

        ' All files are closed so the temporary file is free to be renamed.
        FileClose()
        On Error GoTo err_SaveFile
        CommonDialogGeoSave.Filter = "Text Files (*.txt)|*.txt|All files (*.*)|*.*"
        CommonDialogGeoSave.FilterIndex = 1
        CommonDialogGeoSave.Title = "Save"
        CommonDialogGeoSave.FileName = "New name"
        ' The dialog is shown again while the chosen name still contains the placeholder "New
        ' name". Each accepted choice is opened through the dialog, then closed and deleted, so
        ' Rename can put the temporary file under that name.
        Do
            If CommonDialogGeoSave.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
            Dim strFileName As String = CommonDialogGeoSave.FileName
            Dim FStream As IO.FileStream = CommonDialogGeoSave.OpenFile()
            If Not FStream Is Nothing Then
                FStream.Close()
                IO.File.Delete(strFileName)
            End If
        Loop While InStr(CommonDialogGeoSave.FileName, "New name") <> 0
        ' Moves the temporary file to the chosen path and clears DONE, which tells the close
        ' handler the data is saved.
        Rename(DMYfile, CommonDialogGeoSave.FileName)
        DONE = False
        CommonDialogGeoSave.InitialDirectory = VB.Left(CommonDialogGeoSave.FileName, Len(CommonDialogGeoSave.FileName) - Len(IO.Path.GetFileName(CommonDialogGeoSave.FileName)))

        Exit Sub
err_SaveFile:
        If Err.Number <> 32755 Then
            ' Error 58, reported here as the name already existing, leads to an offer to delete
            ' that file and repeat the rename.
            If Err.Number = 58 Then
                If MsgBox(CommonDialogGeoSave.FileName & vbCrLf & "already exists. Do you want to overwite it?.", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
                    Kill(CommonDialogGeoSave.FileName)
                    Rename(DMYfile, CommonDialogGeoSave.FileName)
                    DONE = False
                    CommonDialogGeoSave.InitialDirectory = Microsoft.VisualBasic.Left(CommonDialogGeoSave.FileName, Len(CommonDialogGeoSave.FileName) - Len(IO.Path.GetFileName(CommonDialogGeoSave.FileName)))
                End If

            Else
                MsgBox(" Error while renaming the file. Check path, name and file attributes.   " & vbCr & "Your data may still be found in:" & vbCr & DMYfile)
                FileClose()
            End If
        End If
    End Sub
    Public Sub mnuSeparator_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSeparator.Click


        ' A new delimiter changes how lines split into fields, so the column pickers and preview
        ' are rebuilt for the loaded file.
        frmDelimiter.ShowDialog()
        If txtMAGfile.Text <> "" Then
            ComboLatEast.Items.Clear()
            ComboLonNorth.Items.Clear()
            SetUp_Load()
        End If


    End Sub
    Private Sub OptAppend_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptAppend.CheckedChanged
        ' Runs only for the button that became checked. The paired OptOverwrite handler covers the
        ' other direction, so Overwrite always follows the selected button.
        If eventSender.Checked Then
            If OptOverwrite.Checked = True Then
                Overwrite = True
            Else
                Overwrite = False
            End If
        End If
    End Sub
    Private Sub OptionAsIs_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptionAsIs.CheckedChanged
        ' As-is mode keeps each value in its original format, so the format controls are disabled.
        If eventSender.Checked Then
            If OptionAsIs.Checked = True Then
                ComboDigits.Enabled = False
                ComboDecimal.Enabled = False
                CheckPadded.Enabled = False
            End If
        End If
    End Sub
    Private Sub optionAuto_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionAuto.CheckedChanged
        If eventSender.Checked Then
            If optionAuto.Checked = True Then
                ComboDigits.Enabled = False
                ComboDecimal.Enabled = False
                CheckPadded.Enabled = False
                ' Sets the format early for the two cross-unit conversions; comConvert_Click sets
                ' it again for every conversion type when the run starts.
                If OptLL2UTM.Checked Then
                    gOUTPUTFormat = "0000000.0000"
                ElseIf OptUTM2LL.Checked Then
                    gOUTPUTFormat = "000.00000000"
                End If
            End If
        End If
    End Sub
    Private Sub optionUser_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optionUser.CheckedChanged
        If eventSender.Checked Then
            If optionUser.Checked = True Then
                ComboDigits.Enabled = True
                ComboDecimal.Enabled = True
                CheckPadded.Enabled = True
                ' User mode turns the format controls back on and builds the format from their
                ' current values.
                GenerateFORMAT(Val(ComboDigits.Text), Val(ComboDecimal.Text), CBool(CheckPadded.CheckState))
            End If
        End If
    End Sub
    Private Sub OptLL2LL_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptLL2LL.CheckedChanged
        If eventSender.Checked Then
            ' Hemisphere and zone only describe UTM input, so they are disabled when the input is
            ' latitude/longitude.
            CheckSouth.Enabled = False
            CheckNorth.Enabled = False
            txtZone.Enabled = False

        End If
    End Sub
    Private Sub OptLL2UTM_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptLL2UTM.CheckedChanged
        If eventSender.Checked Then
            CheckSouth.Enabled = False
            CheckNorth.Enabled = False
            txtZone.Enabled = False
        End If
    End Sub
    Private Sub OptUTM2LL_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptUTM2LL.CheckedChanged
        If eventSender.Checked Then
            ' UTM input needs a hemisphere and zone, so those controls are enabled.
            CheckSouth.Enabled = True
            CheckNorth.Enabled = True
            txtZone.Enabled = True

        End If
    End Sub
    Private Sub OptUTM2UTM_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptUTM2UTM.CheckedChanged
        If eventSender.Checked Then
            CheckSouth.Enabled = True
            CheckNorth.Enabled = True
            txtZone.Enabled = True
        End If
    End Sub
    Private Sub OptOverwrite_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptOverwrite.CheckedChanged
        If eventSender.Checked Then
            If OptOverwrite.Checked = True Then
                Overwrite = True
            Else
                Overwrite = False
            End If
        End If

    End Sub
    ''' <summary>
    ''' Reads forward until a line has both coordinate fields or the file ends. Between lines it
    ''' updates the progress bar and yields to the UI so the Stop button can be pressed.
    ''' </summary>
    Private Sub NextLine()
        Try

            Do While Not (EOF(FileNUM) Or StopConv)
                DataLine = LineInput(FileNUM)
                ' Seek gives the next byte position, which can pass the bar's maximum near the end
                ' of the file, so the value is clamped.
                If Seek(FileNUM) <= ProgressBar1.Max Then
                    ProgressBar1.Value = Seek(FileNUM)
                Else
                    ProgressBar1.Value = ProgressBar1.Max
                End If
                Coord1 = GetValue(DataLine, IndexCoord1, "Mag File")
                ' The second field is fetched only when the first exists; the loop keeps reading
                ' unless both were found.
                If Coord1 <> "NoValue" Then Coord2 = GetValue(DataLine, IndexCoord2, "Mag File")
                If Coord1 <> "NoValue" And Coord2 <> "NoValue" Then Exit Do
                System.Windows.Forms.Application.DoEvents()
            Loop
        Catch ex As Exception

        End Try
    End Sub
    Private Sub CommCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CommCancel.Click
        DrawForm("MAIN")
        mnuSeparator.Enabled = True
    End Sub

    Private Function OK_Data() As Boolean
        OK_Data = False
        ' Checks are made in order and the first failure shows a message and returns False.
        If txtMAGfile.Text = "" Then
            MsgBox("     Please open file first.     ")
            Exit Function
        End If

        If ComboLonNorth.Text = "" Or ComboLatEast.Text = "" Then
            MsgBox("   Please select all coordinates.   ")
            Exit Function
        End If
        ' Both pickers list the same fields, so equal indexes mean the same column was chosen
        ' twice.
        If ComboLonNorth.SelectedIndex = ComboLatEast.SelectedIndex Then
            MsgBox("Repeated coordinate values. Please re-enter")
            Exit Function
        End If
        If Not IsNumeric(ComboLatEast.Text) Or Not IsNumeric(ComboLonNorth.Text) Then
            MsgBox("  Invalid coordinate entry   ")
            Exit Function
        End If

        ' The checks run on the selected fields from the first data line, with the force-south and
        ' force-west negation applied as in the conversion.
        If CBool(CheckForceSOUTH.CheckState) Then
            Coord1 = -Math.Abs(Val(ComboLatEast.Text))
        Else
            Coord1 = ComboLatEast.Text
        End If
        If CBool(CheckForceWEST.CheckState) Then
            Coord2 = -Math.Abs(Val(ComboLonNorth.Text))
        Else
            Coord2 = ComboLonNorth.Text
        End If

        If OptLL2UTM.Checked Or OptLL2LL.Checked Then
            ' Latitude must fall between -80.5 and 84.5 degrees and longitude between -180 and
            ' 180.
            If Val(Coord1) < -80.5 Or Val(Coord1) > 84.5 Then
                MsgBox("LATITUDE outside of valid range " & vbCr & "           (-80.5 to 84.5 degrees)")
                Exit Function
            End If
            If Val(Coord2) < -180 Or Val(Coord2) > 180 Then
                MsgBox("LONGITUDE outside of valid range " & vbCr & "         (-180  to 180 degrees)")
                Exit Function
            End If
        ElseIf OptUTM2LL.Checked Or OptUTM2UTM.Checked Then

            If CheckSouth.CheckState = System.Windows.Forms.CheckState.Unchecked And CheckNorth.CheckState = System.Windows.Forms.CheckState.Unchecked Then
                MsgBox("    Please select SOUTH or NORTH hemisphere     ")
                Exit Function
            End If
            If txtZone.Text = "" Then
                MsgBox("   Please enter UTM zone number    ")
                Exit Function
            End If
            If Not IsNumeric(txtZone.Text) Then
                MsgBox("  Invalid UTM zone    ")
                Exit Function
            End If
            If Val(txtZone.Text) < 1 Or Val(txtZone.Text) > 60 Then
                MsgBox("  Enter UTM zone between 1 and 60  ")
                Exit Function
            End If

            ' Easting must be from 100,000 to 900,000 m and northing from 0 to 10,000,000 m.
            If Val(Coord1) < 100000 Or Val(Coord1) > 900000 Then
                MsgBox("EASTING outside of valid range " & vbCr & "        (100,000 to 900,000m)  ")
                Exit Function
            End If
            If Val(Coord2) < 0 Or Val(Coord2) > 10000000 Then
                MsgBox("NORTHING outside of valid range" & vbCr & "      (0 to 10,000,000m)  ")
                Exit Function
            End If

        Else
            MsgBox("Please select a conversion type. ")
            Exit Function
        End If
        ' Succeeds only when both columns were picked from the list; typed text that matches no
        ' item leaves SelectedIndex at -1, and the function returns False without a message.
        If ComboLatEast.SelectedIndex <> -1 And ComboLonNorth.SelectedIndex <> -1 Then
            IndexCoord1 = ComboLatEast.SelectedIndex
            IndexCoord2 = ComboLonNorth.SelectedIndex
            ' Zone and hemisphere are captured here for the UTM-to-geographic path. Delimiter
            ' changes are then blocked until the layout is reset.
            zone = txtZone.Text
            southhemi = CBool(CheckSouth.CheckState)
            OK_Data = True
            mnuSeparator.Enabled = False
        End If

    End Function
    Private Sub SetUp_Load()

        On Error GoTo errSetUp_Load
        Dim LineText, LineCount
        ComboLatEast.Items.Clear()
        ComboLonNorth.Items.Clear()
        ' Switches to the setup layout, where the user picks the coordinate columns against a
        ' preview.
        DrawForm("SETUP")

        GetEntry(DataLine)
        RichTextReference.Text = "First 50 lines of the file" & vbCrLf
        RichTextReference.SelectionStart = Len(RichTextReference.Text)

        ' The preview rereads from the start of the file and shows at most 50 lines; the convert
        ' step rewinds again.
        Seek(FileNUM, 1)
        LineCount = 0
        Do While Not EOF(FileNUM) And LineCount <> 50
            LineText = LineInput(FileNUM)
            LineText = LineText & vbCrLf
            RichTextReference.SelectedText = LineText
            LineCount = LineCount + 1
        Loop

        Exit Sub
errSetUp_Load:
        MsgBox("   Error when gathering setup info.  ")
        Exit Sub
    End Sub

    Private Sub GetEntry(ByVal DataLine As String)
        Dim i As Short, Temp1
        ' Each field of the line becomes an entry in both pickers at the same position, so a
        ' pick's index is the field's index.
        Temp1 = SplitLine(DataLine, gSEPARATOR, -1)
        On Error Resume Next
        Do While i <= UBound(Temp1)
            ComboLatEast.Items.Insert(i, Temp1(i))
            ComboLonNorth.Items.Insert(i, Temp1(i))
            i = i + 1
            ' More than 1000 fields is taken to mean the line did not split on the current
            ' delimiter.
            If i > 1000 Then
                MsgBox("This file does not contain the current field delimiter." & vbCrLf & "Select the field delimiter from the file menu.")
                Exit Do
            End If

        Loop
    End Sub
    Private Function Write2Line(ByVal FileLine As String, ByVal C1 As String, ByVal C2 As String, ByRef IDC1 As Short, ByVal IDC2 As Short, ByVal OverW As Boolean, ByRef Criteria As String) As String
        Write2Line = ""
        'SPLIT IN ITS COMPONENTS
        Dim lineitems, i
        lineitems = SplitLine(FileLine, Criteria, -1)
        ' TakeFormat formats each new value based on the original field at that position.
        C1 = TakeFormat(C1, lineitems(IDC1))
        C2 = TakeFormat(C2, lineitems(IDC2))
        ' For UTM output a zone label is added after the northing. For example, zone 18 with
        ' hemisphere N gives "18N-" followed by the band letter, joined by the separator; zone 61
        ' prints as 01.
        If OptLL2UTM.Checked Or OptUTM2UTM.Checked Then
            If zone > 60 Then
                C2 = C2 & gSEPARATOR & VB6.Format(zone - 60, "00") & Hemis & "-" & UTMDesignator
            Else
                C2 = C2 & gSEPARATOR & VB6.Format(zone, "00") & Hemis & "-" & UTMDesignator
            End If

        End If
        i = 0
        ' Overwrite replaces the two fields and rejoins them with a separator after every field.
        ' For example, "a,b,c" with indexes 0 and 1 gives "X,Y,c,".
        If OverW Then 'Overwrite
            lineitems(IDC1) = C1
            lineitems(IDC2) = C2
            Do Until i = UBound(lineitems) + 1
                Write2Line = Write2Line & lineitems(i) & Criteria
                i = i + 1
            Loop
        Else 'Append
            ' Append keeps the whole line and adds both values, so "a,b" becomes "a,b,X,Y".
            Write2Line = FileLine & Criteria & C1 & Criteria & C2
        End If

    End Function
    ''' <summary>
    ''' Switches between the two layouts: MAIN shows the conversion options and progress, and SETUP
    ''' shows the preview with OK and Cancel. Frame4 is moved to a different height in each layout.
    ''' </summary>
    Private Sub DrawForm(ByRef strForm As String)
        If strForm = "MAIN" Then
            RichTextReference.Visible = False
            CommOK.Visible = False
            CommCancel.Visible = False
            ProgressBar1.Visible = True
            Frame1.Visible = True
            Frame2.Visible = True
            Frame4.Top = VB6.TwipsToPixelsY(1125)
            comConvert.Visible = True
            CommExit.Visible = True

        ElseIf strForm = "SETUP" Then
            RichTextReference.Visible = True
            CommOK.Visible = True
            CommCancel.Visible = True
            ProgressBar1.Visible = False
            Frame1.Visible = False
            Frame2.Visible = False
            Frame4.Top = VB6.TwipsToPixelsY(2350)
            comConvert.Visible = False
            CommExit.Visible = False
        End If
    End Sub
    Private Sub txtZone_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtZone.Enter
        ' Selects the whole zone so typing replaces it.
        txtZone.SelectionStart = 0
        txtZone.SelectionLength = Len(txtZone.Text)
    End Sub

End Class
