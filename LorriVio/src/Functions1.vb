' Shared helpers for a tool that reads delimited text logs, merges magnetometer and GPS records,
' applies diurnal corrections and converts and plots values. Legacy file numbers opened with
' FileOpen are scanned in place. FirstDataLine and LastDataLine find the data block and leave the
' file pointer at it, and the StreamReader scans count bytes through ReadLineCounted so that byte
' offsets can be compared. Lines are split on the registry-backed gSEPARATOR through SplitLine,
' which drops empty pieces, so field indexes count only non-empty fields. GenerateFORMAT sets
' gOUTPUTFormat before TakeFormat reads it, and TimeConv turns time stamps into tenths of a
' second, counting out-of-range ones in gINVALIDtime.
Imports System.IO
Imports System.Threading
Imports Microsoft.VisualBasic.Compatibility

Module Functions1


    ''' <summary>
    ''' Pattern read by TakeFormat. An empty string passes values through unchanged, "COPY" copies
    ''' the digit layout of a reference value, and any other text is used as a Format pattern.
    ''' GenerateFORMAT fills it from the user's digit choices.
    ''' </summary>
    Public gOUTPUTFormat As String
    Private gSEPARATOR_value As Char = ""
    Public Property gSEPARATOR As Char 'usually ","
        Get
            ' The backing Char holds Chr(0) until first use. The registry Delimiter value, a space
            ' by default (or when it reads back empty), is then read once and cached, and setting
            ' the property writes it back.
            If gSEPARATOR_value = Chr(0) Or gSEPARATOR_value = "" Then gSEPARATOR_value = (GetSetting(DataFormat.RegProductName, "Setting", "Delimiter", " "c) & " ")(0)
            Return gSEPARATOR_value
        End Get
        Set(value As Char)
            gSEPARATOR_value = value
            ' The new value is written to the registry at once, so the getter reads it back in
            ' later sessions.
            SaveSetting(DataFormat.RegProductName, "Setting", "Delimiter", gSEPARATOR_value)
        End Set
    End Property
    ''' <summary>
    ''' Untyped counter that TimeConv raises by one for each stamp whose hours, minutes or seconds
    ''' are out of range. While it is still Nothing, the first addition treats it as 0.
    ''' </summary>
    Public gINVALIDtime
    Public gblAUTOSCALE As Boolean
    Public gvPLOTPEN
    Public gintXSCROLL As Short

    ''' <summary>
    ''' Win32 constants for SetWindowPos: HWND_TOPMOST places a window above all non-topmost
    ''' windows, and SWP_SHOWWINDOW shows it.
    ''' </summary>
    Public Const HWND_TOPMOST As Integer = -1
    Public Const SWP_SHOWWINDOW As Integer = &H40
    Public Declare Function SetWindowPos Lib "user32" (ByVal hwnd As Integer, ByVal hWndInsertAfter As Integer, ByVal x As Integer, ByVal y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal wFlags As Integer) As Integer
    ''' <summary>
    ''' Fills a preallocated ANSI buffer with the Windows directory and returns the number of
    ''' characters written, or 0 on failure. GetHelp calls it.
    ''' </summary>
    Public Declare Function GetWindowsDirectory Lib "kernel32" Alias "GetWindowsDirectoryA" (ByVal lpBuffer As String, ByVal nSize As Integer) As Integer
    Public Declare Function MapVirtualKey Lib "user32" Alias "MapVirtualKeyA" (ByVal wCode As Integer, ByVal wMapType As Integer) As Integer
    ''' <summary>
    ''' Synthesizes a key press or release from a virtual-key code. MapVirtualKey can supply the
    ''' matching scan code.
    ''' </summary>
    Public Declare Sub keybd_event Lib "user32" Alias "keybd_event" (ByVal bVk As Byte, ByVal bScan As Byte, ByVal dwFlags As Integer, ByVal dwExtraInfo As Integer)
    Public Declare Function SetParent Lib "user32" (ByVal child As Integer, ByVal parent As Integer) As Integer

    ''' <summary>
    ''' Moves forward from the current position of an open legacy file to the first line that starts
    ''' a regular block of data. Blank lines and lines whose first non-space character is "/" are
    ''' skipped. A candidate is accepted only when the lines after it agree with it. Returns "NADA"
    ''' when nothing qualifies.
    ''' </summary>
    Public Function FirstDataLine(ByVal FILE As Short, Optional ByVal POINTER As Long = 0, Optional bCheckLength As Boolean = True) As String
        Dim lngOriginalPosition As Long, iFirstLenght As Short, linea As String
        ' "NADA" is the not-found result that callers test for. It stays in place unless a match
        ' jumps to EndProvision.
        FirstDataLine = "NADA"
        If POINTER = 0 Then POINTER = 1    'Original: line 1 is the first data lin
        linea = ""
        ' A LineInput past the end, for example when fewer than three lines remain, jumps to
        ' EndProvision with "NADA" still set, so short files end with the message.
        On Error GoTo EndProvision
        ' Each rejected candidate rewinds to just after itself (NowLinePos), so the next pass
        ' tests the following line. This forms a sliding window of three lines.
        Do While Not EOF(FILE)
            Do While Not EOF(FILE)
                linea = LineInput(FILE)
                If linea <> "" Then
                    If linea.TrimStart(" ")(0) <> "/" Then
                        ' Position just after the candidate line. It is used at the end to place
                        ' the pointer for the caller.
                        lngOriginalPosition = Seek(FILE)
                        Exit Do
                    End If
                End If
            Loop
            Dim NowLinePos As Long, Linea2 As String, Linea3 As String, iSecondLength As Short
            NowLinePos = Seek(FILE)
            iFirstLenght = Len(Trim(linea))
            Linea2 = LineInput(FILE)
            iSecondLength = Len(Trim(Linea2))

            ' Strict mode: the candidate and the next line must have the same trimmed length and
            ' the same field count, and the third line the same length. For example, "1.5 2.5" and
            ' "3.5 4.5" both have 7 characters and 2 fields, so a third line of 7 characters
            ' accepts the first.
            If bCheckLength Then
                ' When the first two lines disagree, the empty Else falls through to NotValidLine
                ' and the window moves on by one line.
                If (iFirstLenght = iSecondLength) And (UBound(SplitLine(Trim(linea), gSEPARATOR)) = UBound(SplitLine(Trim(Linea2), gSEPARATOR))) Then
                    Linea3 = LineInput(FILE)
                    If Len(Trim(Linea3)) <> iFirstLenght Then
                        GoTo NotValidLine
                    Else
                        FirstDataLine = linea
                        GoTo EndProvision
                    End If
                Else
                End If
            Else
                ' Relaxed mode, used by FirstDataLineOf: only field counts are compared, so values
                ' of varying width are allowed.
                Dim iFirstLineColumnLength As Integer, iSecondLineColumnLength As Integer
                iFirstLineColumnLength = UBound(SplitLine(Trim(linea), gSEPARATOR))
                iSecondLineColumnLength = UBound(SplitLine(Trim(Linea2), gSEPARATOR))
                If iFirstLineColumnLength = iSecondLineColumnLength Then
                    Linea3 = LineInput(FILE)
                    If UBound(SplitLine(Trim(Linea3), gSEPARATOR)) <> iSecondLineColumnLength Then GoTo NotValidLine
                    FirstDataLine = linea
                    GoTo EndProvision
                ElseIf Math.Abs(iFirstLineColumnLength - iSecondLineColumnLength) < 2 Then
                    ' The Like test uses the module's default text comparison, so only the listed
                    ' capital letters match.
                    If (((linea Like "*[NESW]*"))) Or (((Linea2 Like "*[NESW]*"))) Then
                        Linea3 = LineInput(FILE)
                        Dim iThirdLineColumnLength As Integer
                        iThirdLineColumnLength = UBound(SplitLine(Trim(Linea3), gSEPARATOR))
                        If iThirdLineColumnLength = iSecondLineColumnLength Then
                            FirstDataLine = Linea2
                            GoTo EndProvision
                        ElseIf Math.Abs(iThirdLineColumnLength - iSecondLineColumnLength) < 2 Then
                            If (((Linea2 Like "*[NESW]*"))) Or (((Linea3 Like "*[NESW]*"))) Then
                                FirstDataLine = Linea2
                                GoTo EndProvision
                            Else
                            End If
                        End If
                    End If
                Else
                End If
            End If
NotValidLine:
            ' The rejected candidate is dropped, and reading resumes at the line right after it.
            Seek(FILE, NowLinePos)
        Loop
EndProvision:
        ' A match that is an empty string is treated as not found.
        If FirstDataLine = "" Then
            FirstDataLine = "NADA"
        End If
        If FirstDataLine = "NADA" Then
            MsgBox("Unable to find the first line of data of the file. ")
        Else
            ' On success the pointer goes back one byte before lngOriginalPosition. That places it
            ' just ahead of the line that followed the candidate, rather than after the extra
            ' lines read for checking.
            Seek(FILE, lngOriginalPosition - 1)
        End If
    End Function
    ''' <summary>
    ''' Opens a log by name and returns its first data line, or "NADA" when there is none or the
    ''' file can't be read (with a message either way).
    ''' </summary>
    Public Function FirstDataLineOf(ByVal FileName As String) As String
        Dim FileNum As Short = FreeFile()
        FirstDataLineOf = "NADA"
        Try
            FileOpen(FileNum, FileName, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
            ' Passes bCheckLength False, so only field counts decide whether a line is data.
            FirstDataLineOf = FirstDataLine(FileNum, 0, False)
        Catch ex As Exception
            MsgBox("Error while opening the file: " & ex.Message)
        Finally
            FileClose(FileNum)
        End Try
    End Function
    ''' <summary>
    ''' Returns field Index, counted from 0 over non-empty pieces of LINE split on gSEPARATOR. An
    ''' index out of range raises an error and returns "NoValue".
    ''' </summary>
    Public Function GetValue(ByVal LINE As String, ByVal Index As Short, ByRef FromFile As String) As String
        On Error GoTo ErrorFound
        Return SplitLine(LINE, gSEPARATOR)(Index)
ErrorFound:
        GetValue = "NoValue"
        ' The warning is skipped for the "PLOT" caller, for file names containing "Mobile" or
        ' "mobile", and for lines of three characters or fewer.
        If FromFile <> "PLOT" Then
            ' InStr gives a position or 0. The bitwise Or of the two positions is nonzero when
            ' either word is present, and the comparison with False (0) tests that.
            If (InStr(1, FromFile, "Mobile") Or InStr(1, FromFile, "mobile")) = False Then
                Dim AB As String
                AB = "Failed to retrieve the value from this " & FromFile & " line:" & vbCrLf & vbCrLf & Left(LINE, 40)
                If FromFile = "Base File" Or FromFile = "GPS File" Then AB = AB & vbCrLf & vbCrLf & "Line will be ignored."
                If Len(LINE) > 3 Then MsgBox(AB)
            End If
        End If
    End Function
    ''' <summary>
    ''' Reads forward line by line until a line contains TIME as a substring and leaves the pointer
    ''' after that line. Lines passed over are copied to DummyF when it is nonzero. For example, a
    ''' TIME of "1234" matches the line "112345.0". Returns False when EOF is reached first.
    ''' </summary>
    Public Function FindFirst(ByVal TIME As String, ByVal Llen As Short, ByVal FILE As Short, ByVal DummyF As Short) As Boolean
        Dim linea As String   'dummy file to store limits??

        FindFirst = False
        Do Until EOF(FILE)
            linea = LineInput(FILE)
            If InStr(1, linea, TIME) Then
                FindFirst = True
                Exit Do
            Else
                If DummyF Then PrintLine(DummyF, linea)
            End If
        Loop

    End Function

    ''' <summary>
    ''' Both lines are split with SplitLine, so the ID indexes count only non-empty fields. The two
    ''' GPS coordinates are first reformatted through TakeFormat, using the mag fields they replace
    ''' as references. In overwrite mode the mag line is rebuilt with the new values and a separator
    ''' after every field: "a,b,c" with IDmagC1 = 1 becomes "a,X,c,". Otherwise both coordinates are
    ''' appended to the untouched mag line.
    ''' </summary>
    Public Function MergeLines(ByVal MAGLine As String, ByVal GPSLine As Object, ByVal IDmagC1 As Short, ByVal IDgpsC1 As Short, ByVal IDmagC2 As Short, ByVal IDgpsC2 As Short, ByVal OverW As Boolean, ByRef Criteria As String) As String
        Dim magfld, gpsfld, j As Object, linea As String

        linea = ""
        magfld = SplitLine(MAGLine, Criteria)
        gpsfld = SplitLine(GPSLine, Criteria)
        gpsfld(IDgpsC1) = TakeFormat(gpsfld(IDgpsC1), magfld(IDmagC1))
        gpsfld(IDgpsC2) = TakeFormat(gpsfld(IDgpsC2), magfld(IDmagC2))
        j = 0
        If OverW Then
            magfld(IDmagC1) = gpsfld(IDgpsC1)
            magfld(IDmagC2) = gpsfld(IDgpsC2)
            Do Until j = UBound(magfld) + 1
                linea = linea & magfld(j) & Criteria
                j = j + 1
            Loop
        Else
            linea = MAGLine & Criteria & gpsfld(IDgpsC1) & Criteria & gpsfld(IDgpsC2)
        End If
        MergeLines = linea
    End Function

    ''' <summary>
    ''' Writes a mag line that has no GPS match, flagged with "-RAW". In append mode its own
    ''' coordinates are added where a merged line would carry the GPS ones, each formatted against
    ''' itself.
    ''' </summary>
    Public Sub Raw(ByVal ovrW As Boolean, ByVal DFile As Short, ByVal MAGLine As Object, ByVal Mcoord1 As Object, ByVal Mcoord2 As Object)
        If ovrW Then
            PrintLine(DFile, MAGLine & gSEPARATOR & "-RAW")
        Else
            PrintLine(DFile, MAGLine & gSEPARATOR & TakeFormat(Mcoord1, Mcoord1) & gSEPARATOR & TakeFormat(Mcoord2, Mcoord2) & gSEPARATOR & "-RAW")
        End If
    End Sub

    ''' <summary>
    ''' Uses Split, then drops empty pieces and pieces equal to Criteria, so runs of separators
    ''' count as one. For example, "  12  34 " split on " " gives {"12","34"} with UBound 1. A LIMIT
    ''' other than -1 caps the pieces, and the last piece keeps the rest of the line.
    ''' </summary>
    Public Function SplitLine(ByVal LINE As String, ByVal Criteria As String, Optional ByRef LIMIT As Short = -1) As Array
        Dim JustValues, MaxIDX, idx, JustValuesC() As Object

        JustValues = Split(LINE, Criteria, LIMIT)
        MaxIDX = 0
        idx = 0
        ' Seeded with one empty element, so an empty or all-separator line gives {""} with UBound
        ' 0 rather than an empty array. Callers compare UBound values directly.
        JustValuesC = New Object() {""}
        Do Until idx > UBound(JustValues)
            If JustValues(idx) <> Criteria And JustValues(idx) <> "" Then
                ReDim Preserve JustValuesC(MaxIDX)
                JustValuesC(MaxIDX) = JustValues(idx)
                MaxIDX = MaxIDX + 1
            End If
            idx = idx + 1
        Loop
        ' Returns a copy made by VB6.CopyArray, not the working array.
        SplitLine = VB6.CopyArray(JustValuesC)

    End Function
    ''' <summary>
    ''' Corrected field = mobile − base + datum, laid out like MOB. Non-negative results get a
    ''' leading space so they line up with negative ones. With gOUTPUTFormat "COPY" and "." as the
    ''' decimal separator, MOB "50123.4", BAS "50100.0" and DAT 0 give 23.4, formatted as "00023.4"
    ''' and returned as " 00023.4".
    ''' </summary>
    Public Function Diurnal(ByVal MOB As String, ByVal BAS As String, ByVal DAT As Single) As String
        Diurnal = TakeFormat(Val(MOB) - Val(BAS) + DAT, MOB)
        If Val(Diurnal) >= 0 Then Diurnal = " " & Diurnal
    End Function
    ''' <summary>
    ''' Linear interpolation of the base field at mobile time Mt, between the previous base reading
    ''' (BtP, BfP) and the next (BtA, BfA): BfP + (Mt − BtP)·(BfA − BfP)/(BtA − BtP). For example,
    ''' times 100 and 110 with fields 50000 and 50010 give 50004 at Mt 104. The result is formatted
    ''' like BfA.
    ''' </summary>
    Public Function Interpolated(ByVal Mt As String, ByVal BtA As String, ByVal BtP As String, ByVal BfA As String, ByVal BfP As String) As String
        Dim Bdif1, Bdift, MBdif1
        MBdif1 = Val(Mt) - Val(BtP)
        Bdif1 = Val(BfA) - Val(BfP)
        Bdift = Val(BtA) - Val(BtP)
        Interpolated = TakeFormat((MBdif1 * Bdif1 / Bdift) + Val(BfP), BfA)
    End Function
    ''' <summary>
    ''' Returns tenths of a second since midnight, as a string. Stamps of an unrecognized shape
    ''' return "-111". Recognized shapes that are out of range return "-1".
    ''' </summary>
    Public Function TimeConv(ByVal TIME As String) As String
        Dim HH, MM, SS, dSS

        If Not ValidTimeStamp(TIME) Then
            TimeConv = "-111"  'If no valid format just include it with a -111 flag
            Exit Function
        End If

        ' A whole-second stamp gets ".0", so the steps below always find a decimal point.
        If InStr(1, TIME, ".", 1) = 0 Then TIME = TIME & ".0"

        ' Keeps exactly one decimal digit by truncation, not rounding: "123456.78" becomes
        ' "123456.7".
        TIME = Left(TIME, InStr(1, TIME, ".", vbTextCompare) + 1)

        'elimiate any or all ":" user selected delimiter
        If (InStr(TIME, ":")) Then TIME = Mid(TIME, 1, 2) & Mid(TIME, 4, 2) & Mid(TIME, 7, 4)

        If TIME Like "######.#" Then
            'just in case there was a ":"
            If TIME = "240000.0" Then TIME = "000000.0"

            HH = Mid(TIME, 1, 2) : If Val(HH) >= 24 Then GoTo InvalidTime : Exit Function
            MM = Mid(TIME, 3, 2) : If Val(MM) >= 60 Then GoTo InvalidTime : Exit Function
            SS = Mid(TIME, 5, 2) : If Val(SS) >= 60 Then GoTo InvalidTime : Exit Function
            dSS = Right(TIME, 1)
            ' For example, "12:34:56.78" gives 12·36000 + 34·600 + 56·10 + 7 = 452967.
            TimeConv = Val(HH) * 36000 + Val(MM) * 600 + Val(SS) * 10 + Val(dSS)

        Else
            ' This path returns "-1" without counting it in gINVALIDtime.
            TimeConv = "-1"
        End If
        Exit Function
InvalidTime:
        TimeConv = "-1"
        gINVALIDtime = gINVALIDtime + 1 'Sequences gives problems for Diurnal computing
    End Function

    ''' <summary>
    ''' Formats value according to gOUTPUTFormat. Any exception returns "".
    ''' </summary>
    Public Function TakeFormat(ByVal value As Object, ByVal Reference As String) As String
        Dim dummy As Short
        TakeFormat = ""
        Try
            ' In "COPY" mode a pattern is built from Reference one character at a time. Each
            ' character other than the culture's decimal separator, "-" or "+" becomes "0", and
            ' the separator is kept. For example, Reference "-123.45" gives "000.00", so 7.5
            ' becomes "007.50". gOUTPUTFormat holds the built pattern only while formatting and is
            ' then set back to "COPY".
            If gOUTPUTFormat = "COPY" Then
                gOUTPUTFormat = ""
                For dummy = 0 To Len(Reference) - 1
                    Dim T1 As String
                    T1 = Mid(Reference, (dummy + 1), 1)
                    If T1 <> Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator Then
                        'they could be a minus sign
                        If ((T1 <> "-") And (T1 <> "+")) Then gOUTPUTFormat = gOUTPUTFormat & "0"
                    Else
                        gOUTPUTFormat = gOUTPUTFormat & Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator
                    End If
                Next dummy
                TakeFormat = Format(Val(value), gOUTPUTFormat)
                gOUTPUTFormat = "COPY"
            Else
                'For "User", or "None" Formats
                If gOUTPUTFormat = "" Then
                    ' An empty pattern returns the value as given, converted to a string.
                    TakeFormat = value
                Else
                    TakeFormat = Format(Val(value), gOUTPUTFormat)
                End If
            End If
        Catch ex As Exception
            'Blank If trapped
        End Try
    End Function
    ''' <summary>
    ''' Example with "." as the decimal separator: MSD 3 and DEC 2 give "000.00" when padded
    ''' ("007.50" for 7.5) and "###.##" otherwise ("7.5"). Padded patterns accept DEC 0 as a
    ''' whole-number pattern. Unpadded ones need both counts above 0. Any other input falls back to
    ''' "COPY".
    ''' </summary>
    Public Sub GenerateFORMAT(ByVal MSDvalue As Object, ByVal DECIMALvalue As Object, ByRef PADDED As Boolean)
        'Purpose: Where number is NNN.nnn
        '  Generate similar format such NNN.nnn to use when turning double to
        '  string format. As in Format(X, "000.000")
        'Requires a /V configuration
        'Arguments: MSDvalue        'Most Significant Digit value    "NNN"
        '           DECIMALvalue    'Decimal value ".nnn"
        '           PADDED          'With zeros "000.000" or without "###.###"
        'Returns:    gOUTPUTFormat  'String corresponding to number of digits and decimal places

        If PADDED Then
            'This is a pain but needed
            If (MSDvalue > 0) And (DECIMALvalue >= 0) Then
                gOUTPUTFormat = New String("0"c, MSDvalue)
                If DECIMALvalue > 0 Then
                    gOUTPUTFormat = gOUTPUTFormat & Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator & New String("0"c, DECIMALvalue)
                End If
            Else
                gOUTPUTFormat = "COPY" 'Since this is the fall back option being user defined it doesn't allow wrong format
            End If

        Else
            If (MSDvalue > 0) And (DECIMALvalue > 0) Then
                gOUTPUTFormat = New String("#"c, MSDvalue)
                If DECIMALvalue > 0 Then
                    gOUTPUTFormat = gOUTPUTFormat & Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator & New String("#"c, DECIMALvalue)
                End If
            Else
                gOUTPUTFormat = "COPY"
            End If
        End If

    End Sub
    ''' <summary>
    ''' Checks only the shape of the stamp: six digits hhmmss, or hh:mm:ss, with up to three
    ''' decimals. The only shape with a leading space is " ######.##". TimeConv checks the ranges.
    ''' TIME is not changed.
    ''' </summary>
    Public Function ValidTimeStamp(ByRef TIME As String) As Boolean

        If (TIME Like "######") Or (TIME Like "######.#") Or (TIME Like " ######.##") Or (TIME Like "######.##") Or (TIME Like "######.###") Or
           (TIME Like "##:##:##") Or (TIME Like "##:##:##.#") Or (TIME Like "##:##:##.##") Or (TIME Like "##:##:##.###") Then
            ValidTimeStamp = True
        Else
            ValidTimeStamp = False
        End If
    End Function

    ''' <summary>
    ''' Takes two-character fields at positions 1, 3, 5, 7 and 9 and tests only their upper bounds,
    ''' so a month or day of "00" passes. Length is not checked: a Mid beyond the end gives "",
    ''' which Val reads as 0. For example, "2413" fails on month 13, while "2412" passes.
    ''' </summary>
    Public Function ValidYYMMDDhhmm(ByVal ENTRY As String) As Boolean
        If Not IsNumeric(ENTRY) Then
            ValidYYMMDDhhmm = False
        ElseIf Val(Mid(ENTRY, 1, 2)) > 99 Then
            ValidYYMMDDhhmm = False
        ElseIf Val(Mid(ENTRY, 3, 2)) > 12 Then
            ValidYYMMDDhhmm = False
        ElseIf Val(Mid(ENTRY, 5, 2)) > 31 Then
            ValidYYMMDDhhmm = False
        ElseIf Val(Mid(ENTRY, 7, 2)) >= 24 Then
            ValidYYMMDDhhmm = False
        ElseIf Val(Mid(ENTRY, 9, 2)) >= 60 Then
            ValidYYMMDDhhmm = False
        Else
            ValidYYMMDDhhmm = True
        End If
    End Function
    '    Addings toolTips should be added manually
    Public Sub EnableMouseTipHelp(ByRef enabled As Boolean, ByRef Caller As String, ByRef setup As Boolean)
        'Need to do two things:
        'A- Update .ToolTip of the desired control
        'B- Call ShowToolTip subroutine according to the Caller dlg
        '+ 'setup' is true then leave setup dlg opened

        If enabled And (Caller = "Main") Then
            With frmLorriVioW
                ' Status strip items are addressed by position 0 to 4, so the texts follow the
                ' order of the items on the strip.
                .StatusStripMain.Items.Item(0).ToolTipText = " Bytes / Characters received. Click to reset "
                .StatusStripMain.Items.Item(1).ToolTipText = " Textbox receiving buffer status. Click to change buffer size "
                .StatusStripMain.Items.Item(2).ToolTipText = " Text window status. Click to toggle or use F3 "
                .StatusStripMain.Items.Item(3).ToolTipText = " Data editing status. Click to toggle or use F2 "
                .StatusStripMain.Items.Item(4).ToolTipText = " File capture status. Click to stop capture "
                .ToolTip1.SetToolTip(.ComboPort, " Select serial port. Search for ports (F12) if empty. Use key F7 to scroll ")
                .ToolTip1.SetToolTip(.ComboRate, " Select serial port transmission rate or use key F8 to increment rate one step at a time. ")
                .ToolTip1.SetToolTip(.lblPort, " You can use key F7 to scroll through the available ports. ")
                .ToolTip1.SetToolTip(.lblRate, " You can use key F8 to increment rate one step at a time. ")
                .ToolTip1.SetToolTip(.Text1, " Click for more serial port settings ")
                .mnuMouseTipHelp.Checked = True
            End With

        ElseIf enabled And (Caller = "Merge") Then
            With frmMerge
                .ToolTip1.SetToolTip(.OptAppend, " Keep mag coords and append DGPS coords at the end of each mag line ")
                .ToolTip1.SetToolTip(.OptOverwrite, " Overwrite Mag coords with DGPS coords ")
                .ToolTip1.SetToolTip(.CheckInterpolate, " Enable/Disable interpolation for missing DGPS epochs ")
                .ToolTip1.SetToolTip(.optionCopy, " The new DGPS coordinate will take the format of the Mag coordinate being replaced ")
                .ToolTip1.SetToolTip(.OptionAsIs, " Transfer the coords as read from the DGPS file with no formating ")
                .ToolTip1.SetToolTip(.optionUser, " Enable user-defined formats ")
                .ToolTip1.SetToolTip(.ComboDigits, " Select number of digits to the left of the decimal point ")
                .ToolTip1.SetToolTip(.ComboDecimal, "Select number of decimal places")
                .ToolTip1.SetToolTip(.CheckPadded, " Select whether to padd user defined formats with zeros or not ")
                .ToolTip1.SetToolTip(.CommMopen, " Open the file from the magnetometer ")
                .ToolTip1.SetToolTip(.CommGopen, " Open the file from the DGPS post-processing application ")
                .mnuMouseTipHelp.Checked = True
            End With
            With frmMergeSetup
                .ToolTip1.SetToolTip(.ComboTime, " Click to select the entry corresponding to the time ")
                .ToolTip1.SetToolTip(.Combo1, " Click to select the entry corresponding to the first coordinate ")
                .ToolTip1.SetToolTip(.Combo2, " Click to select the entry corresponding to the second coordinate ")
            End With
            frmLorriVioW.mnuMouseTipHelp.Checked = True
            ' Unless setup is True, the setup dialog reached above is closed again after its tips
            ' are set.
            If setup = False Then frmMergeSetup.Close()

        ElseIf enabled And (Caller = "Diurnal") Then
            With frmDiurnal
                .ToolTip1.SetToolTip(.CommMOBILEopen, " Open the file from the mobile magnetometer ")
                .ToolTip1.SetToolTip(.CommBASEopen, " Open the file from the base magnetometer ")
                .ToolTip1.SetToolTip(.optInclude, " Transfer all Rover lines to the final file ")
                .ToolTip1.SetToolTip(.optDiscard, " Do not include the lines with uncorrected fields in the final file ")
                .mnuMouseTipHelp.Checked = True
            End With
            With frmDiurnalSetup
                .ToolTip1.SetToolTip(.ComboTime, " Click to select the entry corresponding to the time ")
                .ToolTip1.SetToolTip(.Combo1, " Click to select the entry corresponding to the magnetic field ")
                .ToolTip1.SetToolTip(.TextDatum, " Enter a datum +/-100000 or leave as 0 to obtain the difference ")
            End With
            frmLorriVioW.mnuMouseTipHelp.Checked = True
            ' Same rule for the diurnal setup dialog: it stays open only when setup is True.
            If setup = False Then frmDiurnalSetup.Close()

        ElseIf enabled And (Caller = "Plot") Then
            With frmPlot
                .ToolTip1.SetToolTip(.Slider1, " Click or slide to adjust Y scale or Move plot if 'Shift is pressed ")
                .ToolTip1.SetToolTip(.MSFlexGrid1, " Left Click a column for a new plot. Right Click to add a stacked plot. F or B + Left click to review file FWD or BWD.")
                .ToolTip1.SetToolTip(.Label2, " Indicates colour of the active plot ")
                .ToolTip1.SetToolTip(.lblCurrentPlotColor, " Indicates colour of the active plot ")
                .ToolTip1.SetToolTip(.lblCurrentPoint, " Current marker point. Click or drag mouse on the plot to move the marker ")
                .ToolTip1.SetToolTip(.lblValue, " Plot value at marker point. Click or drag mouse on the plot to move the marker ")
                .ToolTip1.SetToolTip(.lblYScale, " Y axis scale. Use slider or Plot menu to change values ")
                .ToolTip1.SetToolTip(.lblXScale, " X axis scale. Press 'Shift' and drag mouse to zoom-in on the plot ")
                .ToolTip1.SetToolTip(.Label2, " Use Plot menu or Ctrl Y to turn Auto scale ON or OFF ")
                .ToolTip1.SetToolTip(.comForceAutoScale, " Click to re-scale the plot even when Auto Scale is OFF ")
                frmLorriVioW.mnuMouseTipHelp.Checked = True
            End With

        ElseIf enabled And (Caller = "GeoConv") Then
            With frmFileGeoConv
                .ToolTip1.SetToolTip(.CommMopen, "Click to open the file ")
                .ToolTip1.SetToolTip(.OptAppend, " Keep existing coords and append converted coords at the end of each line ")
                .ToolTip1.SetToolTip(.OptOverwrite, " Overwrite existing coords with converted coords ")
                .ToolTip1.SetToolTip(.optionAuto, " The converted coordinates will take the appropriate format for either UTM or Lat/Lon ")
                .ToolTip1.SetToolTip(.OptionAsIs, " Write the converted coordinates as calculated with no formating ")
                .ToolTip1.SetToolTip(.optionUser, " Enable user-defined formats ")
                .ToolTip1.SetToolTip(.ComboDigits, " Select number of digits to the left of the decimal point ")
                .ToolTip1.SetToolTip(.ComboDecimal, "Select number of decimal places")
                .ToolTip1.SetToolTip(.CheckPadded, " Select whether to padd user defined formats with zeros or not ")
                .mnuMouseTipHelp.Checked = True
                .ToolTip1.SetToolTip(.OptLL2UTM, " Convert Latitude/Longitude to UTM in the selected input/output datums ")
                .ToolTip1.SetToolTip(.OptUTM2LL, " Convert UTM to Latitude/Longitude in the selected input/output datums ")
                .ToolTip1.SetToolTip(.OptUTM2UTM, " Convert UTM in the input datum to UTM in the output datum ")
                .ToolTip1.SetToolTip(.OptLL2LL, " Convert Lat/Lon in the input datum to Lat/Lon in the output datum ")
                .ToolTip1.SetToolTip(.ComboDatum, " Select datum of the input coordinates ")
                .ToolTip1.SetToolTip(.ComboDatumTO, " Select datum of the output coordinates ")
            End With

        ElseIf enabled = False And (Caller = "Main") Then
            With frmLorriVioW
                .StatusStripMain.Items.Item(0).ToolTipText = ""
                .StatusStripMain.Items.Item(1).ToolTipText = ""
                .StatusStripMain.Items.Item(2).ToolTipText = ""
                .StatusStripMain.Items.Item(3).ToolTipText = ""
                .StatusStripMain.Items.Item(4).ToolTipText = ""
                .ToolTip1.SetToolTip(.ComboPort, "")
                .ToolTip1.SetToolTip(.ComboRate, "")
                .ToolTip1.SetToolTip(.Text1, "")
                .ToolTip1.SetToolTip(.lblPort, "")
                .ToolTip1.SetToolTip(.lblRate, "")
                .mnuMouseTipHelp.Checked = False
            End With

        ElseIf enabled = False And (Caller = "Merge") Then
            With frmMerge
                .ToolTip1.SetToolTip(.OptAppend, "")
                .ToolTip1.SetToolTip(.OptOverwrite, "")
                .ToolTip1.SetToolTip(.CheckInterpolate, "")
                .ToolTip1.SetToolTip(.optionCopy, "")
                .ToolTip1.SetToolTip(.OptionAsIs, "")
                .ToolTip1.SetToolTip(.optionUser, "")
                .ToolTip1.SetToolTip(.ComboDigits, "")
                .ToolTip1.SetToolTip(.ComboDecimal, "")
                .ToolTip1.SetToolTip(.CheckPadded, "")
                .ToolTip1.SetToolTip(.CommMopen, "")
                .ToolTip1.SetToolTip(.CommGopen, "")
                .mnuMouseTipHelp.Checked = False
            End With
            With frmMergeSetup
                .ToolTip1.SetToolTip(.ComboTime, "")
                .ToolTip1.SetToolTip(.Combo1, "")
                .ToolTip1.SetToolTip(.Combo2, "")
            End With
            frmLorriVioW.mnuMouseTipHelp.Checked = False
            If setup = False Then frmMergeSetup.Close()

        ElseIf enabled = False And (Caller = "Diurnal") Then
            With frmDiurnal
                .ToolTip1.SetToolTip(.CommMOBILEopen, "")
                .ToolTip1.SetToolTip(.CommBASEopen, "")
                .ToolTip1.SetToolTip(.optInclude, "")
                .ToolTip1.SetToolTip(.optDiscard, "")
                .mnuMouseTipHelp.Checked = False
            End With
            With frmDiurnalSetup
                .ToolTip1.SetToolTip(.ComboTime, "")
                .ToolTip1.SetToolTip(.Combo1, "")
                .ToolTip1.SetToolTip(.TextDatum, "")
            End With
            frmLorriVioW.mnuMouseTipHelp.Checked = False
            If setup = False Then frmDiurnalSetup.Close()

        ElseIf enabled = False And (Caller = "Plot") Then
            With frmPlot
                .ToolTip1.SetToolTip(.Slider1, "")
                .ToolTip1.SetToolTip(.MSFlexGrid1, "")
                .ToolTip1.SetToolTip(.Label2, "")
                .ToolTip1.SetToolTip(.lblCurrentPlotColor, "")
                .ToolTip1.SetToolTip(.lblCurrentPoint, "")
                .ToolTip1.SetToolTip(.lblValue, "")
                .ToolTip1.SetToolTip(.lblYScale, "")
                .ToolTip1.SetToolTip(.lblXScale, "")
                .ToolTip1.SetToolTip(.Label2, "")
                .ToolTip1.SetToolTip(.comForceAutoScale, "")
                .mnuMouseTipHelp.Checked = False
                frmLorriVioW.mnuMouseTipHelp.Checked = False
            End With
        ElseIf enabled = False And (Caller = "GeoConv") Then
            With frmFileGeoConv
                .ToolTip1.SetToolTip(.CommMopen, "")
                .ToolTip1.SetToolTip(.OptAppend, "")
                .ToolTip1.SetToolTip(.OptOverwrite, "")
                .ToolTip1.SetToolTip(.optionAuto, "")
                .ToolTip1.SetToolTip(.OptionAsIs, "")
                .ToolTip1.SetToolTip(.optionUser, "")
                .ToolTip1.SetToolTip(.ComboDigits, "")
                .ToolTip1.SetToolTip(.ComboDecimal, "")
                .ToolTip1.SetToolTip(.CheckPadded, "")
                .mnuMouseTipHelp.Checked = False
                .ToolTip1.SetToolTip(.OptLL2UTM, "")
                .ToolTip1.SetToolTip(.OptUTM2LL, "")
                .ToolTip1.SetToolTip(.OptUTM2UTM, "")
                .ToolTip1.SetToolTip(.OptLL2LL, "")
                .ToolTip1.SetToolTip(.ComboDatum, "")
                .ToolTip1.SetToolTip(.ComboDatumTO, "")
            End With
        End If
    End Sub

    ''' <summary>
    ''' Launches the help viewer in the application's help folder with its compiled help file. Shell
    ''' returns a process ID, and a nonzero ID gives True. Any error, such as a missing executable,
    ''' jumps to Bad and returns False.
    ''' </summary>
    Public Function GetHTMLHelp() As Boolean
        Dim dummy
        GetHTMLHelp = False
        On Error GoTo Bad

        dummy = Shell(My.Application.Info.DirectoryPath & "\help\hh.exe " & My.Application.Info.DirectoryPath & "\help\GLW50.chm", AppWinStyle.NormalFocus)
        If dummy Then GetHTMLHelp = True
Bad:
    End Function

    'Used in the Help menu of Diurnal, Merge, Main
    Public Function GetHelp(ByRef ReadmeFile As String) As Boolean
        Dim dummy, Windows As String, temp
        GetHelp = False
        On Error GoTo Fail

        temp = Space(144)
        dummy = 0
        Windows = temp
        ' A return of 0 means the directory could not be read.
        dummy = GetWindowsDirectory(Windows, 144)
        If dummy = 0 Then
            MsgBox("Failed to automatically find the Windows directory     ")
            Exit Function
        Else
            temp = Trim(temp)
        End If

        dummy = 0
        ReadmeFile = My.Application.Info.DirectoryPath & "\help\" & ReadmeFile

        dummy = Shell(temp & "notepad.exe " & ReadmeFile, AppWinStyle.NormalFocus)
        If dummy Then Return True
Fail:
        MsgBox("    Failed to open Notepad.exe from the Windows directory    " & vbCr & _
        "    Use any other text editor to review the " & ReadmeFile & " file." & _
        vbCr & vbCr & "    It should be located in:" & vbCr & vbCr & _
        "    " & My.Application.Info.DirectoryPath & "\help\")


    End Function

    ''' <summary>
    ''' Adds the byte values modulo 2^32. In "HEXstring" mode the sum is returned as 8 uppercase hex
    ''' digits. In any other mode the numeric sum is returned. For example, bytes {255, 1} sum to
    ''' 256, which becomes "00000100".
    ''' </summary>
    Public Function Checksum32BIT(ByVal ByteArray As Object, Optional ByRef Mode As String = "HEXstring")
        Dim dummy

        Checksum32BIT = 0
        For dummy = 0 To UBound(ByteArray)
            Checksum32BIT = Checksum32BIT + ByteArray(dummy)
            'Positive will wrapp around if greater than 32bits (FFFF FFFF)
            If Checksum32BIT > 4294967295# Then Checksum32BIT = Checksum32BIT - 4294967296#
        Next dummy
        Checksum32BIT = CDbl(Checksum32BIT)
        If Mode = "HEXstring" Then
            'up to 4294967295# (32bits FFFF FFFF)
            If Checksum32BIT > 2147483647# Then Checksum32BIT = Checksum32BIT - 4294967296#
            Checksum32BIT = Hex(CInt(Checksum32BIT))

            'Fix if less than 32bits (8 characters)
            Do Until (Len(Checksum32BIT) = 8)
                ' Hex drops leading zeros, so the result is left-padded to 8 characters.
                Checksum32BIT = "0" & Checksum32BIT
            Loop
        End If

    End Function

    ''' <summary>
    ''' Walks backward one byte at a time from the end of the file, or from FILE_POINTER + 1, to the
    ''' last non-empty full line, and leaves the pointer at its start. With FULL_TEST, the line must
    ''' also have as many fields as FIRST_LINE. Returns "NADA" if the start of the file is reached
    ''' without a match.
    ''' </summary>
    Public Function LastDataLine(ByVal FIRST_LINE As String, ByVal FILE_NUM As Short, Optional ByVal FILE_POINTER As Long = 0, Optional ByVal FULL_TEST As Boolean = True) As String
        Dim STARTING_POINTER As Long, DUMMY_POINT As Integer
        Dim DUMMY_LINE, DUMMY_LINE2 As String, RESPONSE As Object = MsgBoxResult.No

        LastDataLine = "NADA"
        If FILE_POINTER <> 0 Then
            STARTING_POINTER = FILE_POINTER
            STARTING_POINTER = STARTING_POINTER + 1
        Else
            STARTING_POINTER = LOF(FILE_NUM)
        End If

        ' A starting point of 1 leaves only one byte to scan. The line from position 1 is
        ' returned, and the pointer is rewound.
        If STARTING_POINTER = 1 Then
            'this is an empty file
            Seek(FILE_NUM, 1)
            LastDataLine = LineInput(FILE_NUM)
            Seek(FILE_NUM, 1)
            Exit Function
        End If
        'If within last 100 char there is only a line of Data (excluding the redirected one) then take it.
        DUMMY_POINT = 1
Next_Chunk:
        ' DUMMY_LINE is the text from the current offset to the next line break. DUMMY_LINE2
        ' starts one byte earlier and is empty only when that earlier byte is itself a line break.
        ' That means the offset is the start of a line. For example, with "...\r\n1,2,3\r\n", the
        ' offset of "1" is the first to qualify.
        Seek(FILE_NUM, STARTING_POINTER - DUMMY_POINT)
        DUMMY_LINE = LineInput(FILE_NUM)
        ' Math.Max keeps the position at 1 or more, since legacy file positions start at 1.
        Seek(FILE_NUM, Math.Max(1L, STARTING_POINTER - DUMMY_POINT - 1))
        DUMMY_LINE2 = LineInput(FILE_NUM)
        ' The pointer is put back at the offset being tested, for the Done step or the next round.
        Seek(FILE_NUM, STARTING_POINTER - DUMMY_POINT)
        If _
        DUMMY_LINE2 = "" Or STARTING_POINTER - DUMMY_POINT = 1 Then
            If (DUMMY_LINE <> "") Then
                'was just before
                If FULL_TEST Then
                    'Check the columns have the same length as the ID line
                    If UBound(SplitLine(DUMMY_LINE, gSEPARATOR)) = UBound(SplitLine(FIRST_LINE, gSEPARATOR)) Then
                        LastDataLine = DUMMY_LINE
                        GoTo Done
                    End If
                Else
                    LastDataLine = DUMMY_LINE
                    GoTo Done
                End If

            End If
        End If
        If STARTING_POINTER - DUMMY_POINT <= 1 Then GoTo Done
        DUMMY_POINT = DUMMY_POINT + 1
        ' After 10000 bytes the user is asked once. Answering Yes keeps RESPONSE at Yes, so the
        ' scan continues without asking again.
        If (DUMMY_POINT > 10000) And (RESPONSE = MsgBoxResult.No) Then
            RESPONSE = MsgBox("It need long time to finding the last line of the file." & vbCrLf & _
                              "Counted more than 10000 characters from the End Of File. " & vbCrLf & _
                              "Do you want to continue?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2)
            If RESPONSE = MsgBoxResult.No Then GoTo Done
        End If
        GoTo Next_Chunk

Done:
        ' Leaves the pointer at the start of the accepted line, so the next LineInput reads it
        ' again. When nothing matched, the pointer is at the last offset tested.
        Seek(FILE_NUM, STARTING_POINTER - DUMMY_POINT)
    End Function

    ''' <summary>
    ''' Tim kiem ten va thoi gian cua file tren loml.
    ''' </summary>
    Public Function FindFileNameAndDate(ByVal FILE As Short, ByRef strName As String, ByRef strDate As String) As Boolean
        'Tra ve vi tri nguyen thuy cua dau dong
        Dim dataLine As String, iPos As Integer
        Try
            FindFileNameAndDate = False

            Seek(FILE, 1)
            Do Until EOF(FILE)
                dataLine = LineInput(FILE)
                Dim idxID As Integer = InStr(1, dataLine, "ID", vbTextCompare)
                iPos = InStr(1, dataLine, "file", vbTextCompare)

                If idxID <> 0 And iPos <> 0 Then
                    Dim arrInfor() As Object

                    ' The substring starts just after the word "file".
                    arrInfor = (Common.RemoveContinueSpace(Trim(dataLine.Substring(iPos + Len(FILE) + 1))).Split(" "))
                    If arrInfor.Length < 2 Then
                        FindFileNameAndDate = False
                    Else
                        ' strName is written before strDate is checked, so a line that is then
                        ' passed over can still leave its name here.
                        strName = arrInfor(0)
                        strDate = ""
                        For idx As Integer = 0 To arrInfor.Length - 1
                            If arrInfor(idx).ToString.Contains(".") = True Then
                                For idxx As Integer = idx + 1 To arrInfor.Length - 1
                                    strDate = strDate & arrInfor(idxx) & " "
                                Next
                                Exit For
                            End If
                        Next
                        If strDate <> "" Then
                            FindFileNameAndDate = True
                            ' The pointer is returned to the start on success and when the scan
                            ' ends. After an exception it stays where the failure left it.
                            Seek(FILE, 1)
                            Exit Function
                        End If
                    End If
                End If
            Loop
            Seek(FILE, 1)
        Catch ex As Exception
            FindFileNameAndDate = False
        End Try

    End Function
    ''' <summary>
    ''' Scans from byte FileBasePointer with its own reader, so the caller's file number is not
    ''' moved. The BASEDataline and ENDDataline lines are both included, and with no end
    ''' match the scan runs to EOF. Returns True once a value was read, and fMax and fMin are
    ''' untouched otherwise.
    ''' </summary>
    Public Function FindMaxMinValueInFile(ByVal strFileName As String, ByVal BASEDataline As String, ByVal ENDDataline As String,
                                          ByVal iIdx As Integer, ByVal strSplitter As Char, ByRef fMax As Double, ByRef fMin As Double,
                                          Optional ByVal FileBasePointer As Long = 0, Optional ByVal FileEndPointer As Long = 0) As Boolean
        Try
            FindMaxMinValueInFile = False
            Dim bIsStartData As Boolean = False
            Dim bIsEndData As Boolean = False
            If Not System.IO.File.Exists(strFileName) Then Exit Function

            Dim arrDatain() As String
            Dim dataLine As String
            Using fileSrt As System.IO.StreamReader = File.OpenText(strFileName)
                ' lngPos starts at the same byte as the stream, so FileEndPointer is compared in
                ' the same byte units that ReadLineCounted adds.
                fileSrt.BaseStream.Position = FileBasePointer
                Dim lngPos As Long = FileBasePointer
                Try
                    dataLine = ReadLineCounted(fileSrt, lngPos)
                    While (Not dataLine Is Nothing)
                        'Get the start line and end line
                        If bIsStartData = False Then
                            If Trim(dataLine) = Trim(BASEDataline) Then
                                bIsStartData = True
                            End If
                        ElseIf bIsEndData = False Then
                            ' With FileEndPointer set, a line matching ENDDataline ends the scan
                            ' only at or past that byte. An identical line earlier in the block
                            ' does not stop it.
                            If FileEndPointer <> 0 Then
                                If (lngPos >= FileEndPointer) Then
                                    If Trim(dataLine) = Trim(ENDDataline) Then
                                        bIsEndData = True
                                    End If
                                End If
                            Else
                                If Trim(dataLine) = Trim(ENDDataline) Then
                                    bIsEndData = True
                                End If
                            End If
                        End If

                        If bIsStartData = True Then
                            dataLine = Common.RemoveContinueSpace(dataLine)
                            ' Fields are taken after Common.RemoveContinueSpace, split on
                            ' strSplitter, and counted from 0.
                            arrDatain = dataLine.Split(strSplitter)
                            If arrDatain.Length > iIdx Then
                                If FindMaxMinValueInFile = False Then
                                    ' The field text is converted to Double implicitly in the
                                    ' current culture, and the comparisons below are numeric. A
                                    ' field that can't be converted throws to the inner Catch,
                                    ' which ends the scan with the values found so far.
                                    fMax = arrDatain(iIdx)
                                    fMin = arrDatain(iIdx)
                                    FindMaxMinValueInFile = True
                                Else
                                    If arrDatain(iIdx) > fMax Then fMax = arrDatain(iIdx)
                                    If arrDatain(iIdx) < fMin Then fMin = arrDatain(iIdx)
                                End If
                            End If
                        End If
                        ' The matching end line has already been measured above before the loop
                        ' exits.
                        If bIsEndData = True Then Exit While

                        dataLine = ReadLineCounted(fileSrt, lngPos)
                    End While
                Catch ex As Exception

                Finally
                    fileSrt.Close()
                End Try
            End Using
        Catch ex As Exception

        End Try
    End Function
    'Tim ten dong trong format Base, EndBase va trong Option, tra ve vi tri dong Header 
    Public Function FindBaseLineColumnHeader(ByVal strFileName As String, ByVal strBaseLine As String, ByVal iIdx As Integer, ByVal strSpliter As Char, ByVal FileBasePoint As Long, ByRef strArrayOption() As String) As String
        FindBaseLineColumnHeader = ""
        If Not System.IO.File.Exists(strFileName) Then Exit Function

        Using fileStr As System.IO.StreamReader = File.OpenText(strFileName)
            strBaseLine = Common.RemoveContinueSpace(strBaseLine)
            Dim intColumn As Integer = strBaseLine.Split(strSpliter).Length
            Try
                Dim dataLine As String = ""
                Dim tempLine As String = ""
                Dim lngPos As Long = 0
                dataLine = ReadLineCounted(fileStr, lngPos)
                While (Not dataLine Is Nothing)
                    dataLine = Common.RemoveContinueSpace(dataLine)

                    Dim arrDataIn() As String = dataLine.Split(strSpliter)
                    'bat dau chi lay dong sau khi vuot qua dong co gia tri bang strBaseLine do nguoi dung chon
                    If (lngPos >= FileBasePoint) And (Trim(dataLine) = Trim(strBaseLine)) And (tempLine <> "") Then
                        tempLine = Common.RemoveContinueSpace(tempLine)

                        Dim arrDataHeader() As String = tempLine.Split(strSpliter)
                        If arrDataHeader.Length > iIdx Then
                            FindBaseLineColumnHeader = arrDataHeader(iIdx)
                            strArrayOption = arrDataHeader
                        End If

                        ' Returns at the first base-line match even when the header is too short,
                        ' leaving strArrayOption unchanged in that case.
                        Return FindBaseLineColumnHeader
                    End If
                    'phat hien rang buoc tim duoc cot No xuong phia duoi
                    If (arrDataIn.Length >= intColumn - 1) And (dataLine.Contains("/")) Then
                        tempLine = dataLine
                    End If
                    dataLine = ReadLineCounted(fileStr, lngPos)
                End While
            Catch ex As Exception
            Finally
                fileStr.Close()
            End Try
        End Using
    End Function

    ' Reads one line like ReadLine and adds its bytes, line break included, to lngPos.
    Public Function ReadLineCounted(ByVal reader As StreamReader, ByRef lngPos As Long) As String
        Dim ch As Integer = reader.Read()
        If ch = -1 Then Return Nothing
        Dim sb As New System.Text.StringBuilder()
        Do Until ch = -1
            ' Bytes are counted per character in the reader's current encoding, so "é" adds 2 in
            ' UTF-8. A CR followed by LF counts both, and a lone CR or LF ends the line. A last
            ' line with no line break is still returned.
            lngPos += reader.CurrentEncoding.GetByteCount(New Char() {ChrW(ch)})
            If ch = 10 Then Exit Do
            If ch = 13 Then
                If reader.Peek() = 10 Then
                    lngPos += reader.CurrentEncoding.GetByteCount(New Char() {ChrW(reader.Read())})
                End If
                Exit Do
            End If
            sb.Append(ChrW(ch))
            ch = reader.Read()
        Loop
        Return sb.ToString()
    End Function

    ' Reads a number shown in a label in the current culture; text it can't read goes to Val.
    Public Function LabelValue(ByVal s As String) As Double
        Dim d As Double
        ' NumberStyles.Float allows a sign, a decimal point, an exponent and surrounding spaces,
        ' but not group separators. So "1,234.5" in a culture with a period decimal falls to Val,
        ' which stops at the comma and returns 1.
        If Double.TryParse(s, System.Globalization.NumberStyles.Float, System.Globalization.CultureInfo.CurrentCulture, d) Then Return d
        Return Val(s)
    End Function
End Module
