''' <summary>
''' Diurnal correction. frmDiurnalSetup fills the MOB*/BASE* fields, the column indexes and DATUM
''' for the rover and the base file. Each rover field then becomes rover minus the base field
''' interpolated at the rover time, plus DATUM (Functions1.Diurnal/Interpolated). The corrected
''' file is handed to the main window through BYPASS.
''' </summary>
Friend Class frmDiurnal
    Inherits System.Windows.Forms.Form
    Public MOBfileNum As Short 'file numbers, open while frmDiurnalSetup previews them
    Public BASfileNum As Short
    Public MOBDataline As String 'first data line of each file
    Public BASEDataline As String
    Public MOBtime As String 'rover time and field; "" when the rover file is not set up
    Public MOBField As String
    Public MOBFileName As String
    Public MOBFileDate As String
    Public BASEtimePREV As String 'base reading before the rover time; "" when the base file is not set up
    Public BASEfieldPREV As String
    Public BASEtimeAFTER As String 'base time after the rover time
    Public BASEFileName As String
    Public BASEFileDate As String
    Public IndexMOBtime As Short 'indexes within the SplitLine fields
    Public IndexMobileField As Short
    Public IndexBASEtime As Short
    Public IndexBaseField As Short
    Public DATUM As Single 'nT added to every corrected field

    Private Sub frmDiurnal_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        EnableMouseTipHelp((frmLorriVioW.mnuMouseTipHelp.Checked), "Diurnal", False)
        Label3.Text = "Datum: " + CStr(DATUM) + " nT"
        CommonDialog1DOpen.InitialDirectory = frmLorriVioW.CommonDialog1Open.InitialDirectory
        CommonDialog1DSave.InitialDirectory = frmLorriVioW.CommonDialog1Open.InitialDirectory
    End Sub

    Private Sub CommMOBILEopen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CommMOBILEopen.Click
        txtMOBfile.Text = OpenFile("Open ROVER file", txtBASfile.Text, MOBfileNum, MOBDataline)
    End Sub

    Private Sub CommBASEopen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CommBASEopen.Click
        txtBASfile.Text = OpenFile("Open BASE file", txtMOBfile.Text, BASfileNum, BASEDataline)
    End Sub

    ''' <summary>
    ''' Opens the file and lets frmDiurnalSetup, which knows the file by the dialog's Title, pick
    ''' its columns. Returns the path once the setup was confirmed, else "".
    ''' </summary>
    Private Function OpenFile(ByVal Title As String, ByVal OtherFile As String, ByRef FileNum As Short, ByRef DataLine As String) As String
        OpenFile = ""
        CommonDialog1DOpen.Title = Title
        CommonDialog1DOpen.Filter = "Text files (*.txt)|*.txt|All files (*.*)|*.*"
        If CommonDialog1DOpen.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Function
        If CommonDialog1DOpen.FileName = OtherFile Then
            MsgBox("Please select different files for rover and base.")
            Exit Function
        End If
        FileNum = FreeFile()
        Try
            FileOpen(FileNum, CommonDialog1DOpen.FileName, OpenMode.Input, OpenAccess.Read)
            DataLine = FirstDataLine(FileNum, 0, False)
            If DataLine = "NADA" Then Exit Function
            EnableMouseTipHelp((frmLorriVioW.mnuMouseTipHelp.Checked), "Diurnal", True)
            frmDiurnalSetup.ShowDialog()
            If frmDiurnalSetup.OK Then OpenFile = CommonDialog1DOpen.FileName
            frmDiurnalSetup.Dispose()
        Catch ex As Exception
            MsgBox("Error while opening the file. Check path, file name and attributes, proper data format and delimiter.   ")
        Finally
            FileClose(FileNum)
        End Try
    End Function

    ''' <summary>
    ''' Reads the base file on to its next reading later than T and sets T (tenths of a second)
    ''' and F to it. At end of file returns False and leaves T and F as they were.
    ''' </summary>
    Private Function NextBase(ByRef T As String, ByRef F As String) As Boolean
        Dim Line, BT, BF As String
        Do Until EOF(BASfileNum)
            Line = Trim(LineInput(BASfileNum))
            If Line <> "" AndAlso Not Line.StartsWith("/") Then
                BT = TimeConv(GetValue(Line, IndexBASEtime, "Base File"))
                BF = GetValue(Line, IndexBaseField, "Base File")
                If Val(BT) > Val(T) And IsNumeric(BF) Then
                    T = BT
                    F = BF
                    Return True
                End If
            End If
        Loop
        Return False
    End Function

    Private Sub CommCorrect_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CommCorrect.Click
        Dim OutFile As Short, Line As String, Fields() As Object, BASEfieldAFTER As String = ""
        Dim MoreBase As Boolean, Corrected, Kept, Dropped As Integer, OldFormat As String = gOUTPUTFormat

        If txtMOBfile.Text = "" Or MOBtime = "" Or txtBASfile.Text = "" Or BASEtimePREV = "" Then
            MsgBox("Please open the rover file and the base file.")
            Exit Sub
        End If
        CommonDialog1DSave.Filter = "Text files (*.txt)|*.txt|All files (*.*)|*.*"
        CommonDialog1DSave.Title = "Save corrected file"
        If CommonDialog1DSave.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
        If CommonDialog1DSave.FileName = txtMOBfile.Text Or CommonDialog1DSave.FileName = txtBASfile.Text Then
            MsgBox("Please save under a different name.")
            Exit Sub
        End If

        ' "COPY" lays out each result like the field it replaces.
        gOUTPUTFormat = "COPY"
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        MOBfileNum = 0
        BASfileNum = 0
        Try
            MOBfileNum = FreeFile()
            FileOpen(MOBfileNum, txtMOBfile.Text, OpenMode.Input, OpenAccess.Read)
            BASfileNum = FreeFile()
            FileOpen(BASfileNum, txtBASfile.Text, OpenMode.Input, OpenAccess.Read)
            ' The base readings before and after the rover time bound the interpolation.
            BASEtimePREV = "-1"
            MoreBase = NextBase(BASEtimePREV, BASEfieldPREV)
            BASEtimeAFTER = BASEtimePREV
            If Not (MoreBase AndAlso NextBase(BASEtimeAFTER, BASEfieldAFTER)) Then
                MsgBox("The base file needs at least two readings with a valid time.")
                Exit Sub
            End If
            OutFile = FreeFile()
            FileOpen(OutFile, CommonDialog1DSave.FileName, OpenMode.Output)
            Do Until EOF(MOBfileNum)
                Line = LineInput(MOBfileNum)
                If Trim(Line) = "" OrElse Trim(Line).StartsWith("/") Then
                    PrintLine(OutFile, Line)
                    Continue Do
                End If
                MOBtime = TimeConv(GetValue(Line, IndexMOBtime, "Mobile File"))
                MOBField = GetValue(Line, IndexMobileField, "Mobile File")
                Do While MoreBase And Val(MOBtime) > Val(BASEtimeAFTER)
                    Dim T As String = BASEtimeAFTER, F As String = BASEfieldAFTER
                    MoreBase = NextBase(BASEtimeAFTER, BASEfieldAFTER)
                    If MoreBase Then BASEtimePREV = T : BASEfieldPREV = F
                Loop
                If Val(MOBtime) >= Val(BASEtimePREV) And Val(MOBtime) <= Val(BASEtimeAFTER) And IsNumeric(MOBField) Then
                    Fields = SplitLine(Line, gSEPARATOR)
                    Fields(IndexMobileField) = Diurnal(MOBField, Interpolated(MOBtime, BASEtimeAFTER, BASEtimePREV, BASEfieldAFTER, BASEfieldPREV), DATUM)
                    PrintLine(OutFile, Join(Fields, gSEPARATOR))
                    Corrected += 1
                ElseIf optInclude.Checked Then
                    PrintLine(OutFile, Line)
                    Kept += 1
                Else
                    Dropped += 1
                End If
            Loop
            FileClose(OutFile)
            MsgBox(Corrected & "  readings corrected" & vbCrLf & Kept & "  readings outside the base times kept" & vbCrLf & Dropped & "  readings outside the base times discarded", MsgBoxStyle.OkOnly, "Diurnal correction completed")
            frmLorriVioW.BYPASS = CommonDialog1DSave.FileName
        Catch ex As Exception
            MsgBox("Error while correcting the data: " & ex.Message)
        Finally
            FileClose(MOBfileNum, BASfileNum, OutFile)
            gOUTPUTFormat = OldFormat
            Me.Cursor = System.Windows.Forms.Cursors.Default
        End Try
    End Sub

    Private Sub CommExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CommExit.Click
        Me.Close()
    End Sub

    Private Sub mnuSeparator_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSeparator.Click
        frmDelimiter.ShowDialog()
    End Sub

    Private Sub mnuMouseTipHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuMouseTipHelp.Click
        EnableMouseTipHelp(Not mnuMouseTipHelp.Checked, "Diurnal", False)
    End Sub
End Class
