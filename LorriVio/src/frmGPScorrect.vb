' Reads a delimited text file of positions, shows up to its first 51 lines as a preview, and fills
' two combo boxes with the fields of its first data line so the user can pick the X and Y columns.
' Button1 then copies the file to a temp file and adds to each later line a corrected X,Y pair.
' That pair is moved back along the direction of travel by the distance typed in dist. The user
' then saves the temp file under a new name. The open file's path lives in
' OpenFileDialog1.FileName, and both LoadFile and Button1 read it, so a file must be loaded and
' both columns chosen before correcting. Great-circle distance helpers and two sliding-average
' buffers sit alongside.
Imports System.IO

Public Class frmGPScorrect
    Public OK As Boolean
    Dim fileNum As Short
    Dim fileNum2 As Short
    Dim fileName As String = ""
    Dim Dataline As String = ""
    ''' <summary>
    ''' Window of 22 slots, indexes 0 to 21, that only XBufferShift reads and writes; YDataBuff is
    ''' its twin for YBufferShift.
    ''' </summary>
    Dim XDataBuff(21) As Double
    Dim YDataBuff(21) As Double

    ''' <summary>
    ''' Offers every field of the given line as a choice in both column combos, so a combo's
    ''' SelectedIndex is that field's position when Button1 splits a line.
    ''' </summary>
    Private Sub GetEntry(ByVal DataLine As String)
        Dim words As Object
        Dim i As Short
        words = Functions1.SplitLine(DataLine, Functions1.gSEPARATOR, -1)
        On Error Resume Next
        Do While i <= UBound(words)
            ComboUTMX.Items.Insert(i, words(i))
            ComboUTMY.Items.Insert(i, words(i))
            i = i + 1
            ' A line cut into more than 1000 pieces is taken as a sign that the separator is
            ' wrong, so the loop stops with a hint.
            If i > 1000 Then
                MsgBox("The line does not contain the current field delimiter." & vbCrLf & "Select the field delimiter from the file menu.")
                Exit Do
            End If
        Loop
    End Sub

    ''' <summary>
    ''' Does nothing unless the chosen file exists; otherwise fills the preview and combos and
    ''' leaves the file closed again.
    ''' </summary>
    Private Sub LoadFile()
        If File.Exists(OpenFileDialog1.FileName) Then
            fileNum = FreeFile()
            fileName = OpenFileDialog1.FileName
            FileSystem.FileOpen(fileNum, OpenFileDialog1.FileName, OpenMode.Input, OpenAccess.Read, OpenShare.Default)
            ' Keeps the chosen file's folder, with its trailing separator, as the start folder
            ' here and in the main form's open dialog.
            OpenFileDialog1.InitialDirectory = Strings.Left(OpenFileDialog1.FileName, Len(OpenFileDialog1.FileName) - Len(System.IO.Path.GetFileName(OpenFileDialog1.FileName)))
            frmLorriVioW.CommonDialog1Open.InitialDirectory = OpenFileDialog1.InitialDirectory
            Dataline = Functions1.FirstDataLine(fileNum, 0, False)
            ' A "NADA" result from FirstDataLine is treated as no usable data, so the file is
            ' closed and the name box left empty.
            If Dataline = "NADA" Then
                FileClose(fileNum)
                txtMOBfile.Text = ""
                Exit Sub
            End If
            Dim previewLine As Object, counter As Object = 0
            RichTextReference.Clear()
            ' Rewinds to the first record, because FirstDataLine has already read past the leading
            ' lines.
            Seek(fileNum, 1)
            ' counter runs 0 to 50, so at most 51 lines go into the preview.
            Do While Not counter > 50 And Not EOF(fileNum)
                previewLine = LineInput(fileNum)
                previewLine = previewLine & vbCrLf
                RichTextReference.SelectedText = previewLine
                counter = counter + 1
            Loop
            GetEntry(Dataline)
            Dim posback As Short = OpenFileDialog1.FileName.LastIndexOf("\")
            txtMOBfile.Text = OpenFileDialog1.FileName.Substring(posback + 1)
            ' The control's Name property is given the full path, while its Text shows only the
            ' file name.
            txtMOBfile.Name = OpenFileDialog1.FileName
            OpenFileDialog1.InitialDirectory = Strings.Left(OpenFileDialog1.FileName, Len(OpenFileDialog1.FileName) - Len(System.IO.Path.GetFileName(OpenFileDialog1.FileName)))
            FileClose(fileNum)
        End If
    End Sub

    Private Sub FileOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileOpen.Click, OpenToolStripMenuItem.Click
        txtMOBfile.Text = ""
        ' Any failure in the dialog or in LoadFile lands at OpenBad, which closes fileNum and
        ' clears the name box.
        On Error GoTo OpenBad

        OpenFileDialog1.ShowReadOnly = False
        OpenFileDialog1.Filter = "Text files (*.txt)|*.txt|All files (*.*)|*.*"
        OpenFileDialog1.Title = "Open File"

        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
        LoadFile()
        Exit Sub
OpenBad:
        MsgBox("Error while opening the file. Check path, file name and attributes, proper data format and delimiter.   ")
        FileClose(fileNum)
        txtMOBfile.Text = ""
    End Sub

    ''' <summary>
    ''' Spherical law of cosines; the central angle in degrees times 60 gives nautical miles, and
    ''' 1.1515 turns that into statute miles. Two points 1 degree apart on the equator give 69.09
    ''' miles, 111.19 with "K" and 60.0 with "N".
    ''' </summary>
    Function distance(ByVal lat1 As Double, ByVal lon1 As Double, ByVal lat2 As Double, ByVal lon2 As Double, Optional ByVal unit As Char = "M"c) As Double
        Dim theta As Double = lon1 - lon2
        Dim dist As Double = System.Math.Sin(deg2rad(lat1)) * System.Math.Sin(deg2rad(lat2)) + System.Math.Cos(deg2rad(lat1)) * System.Math.Cos(deg2rad(lat2)) * System.Math.Cos(deg2rad(theta))
        dist = System.Math.Acos(dist)
        dist = rad2deg(dist)
        dist = dist * 60 * 1.1515
        ' The match is case-sensitive, and any unit other than "K" or "N" leaves the result in
        ' miles.
        Select Case unit
            Case "K" : dist = dist * 1.609344
            Case "N" : dist = dist * 0.8684
        End Select
        distance = dist
        ':::  This function get the user's latitude, longitude, units (M)iles or (K)ilometers, and optionally (N)autical miles :::
        ':::  And calculates the distance between the two points                                                                :::
        ':::  Uses the following formulas:     cos(a) = cos(90-lat1) cos(90-lat2) + sin(90-lat1) sin(90-lat2) cos(lon1-lon2)    :::
        ':::                                    distance = r * a (where 'r' is the radius of the earth)                        :::

        ':::  Definitions:                                                                                                      :::
        ':::  a = the central angle between the two location points                                                             :::
        ':::  lon1,lat1= location of first point; lon2,lat2= location of 2nd location                                           :::
        ':::*************************************************************************************************************************

    End Function

    ''' <summary>
    ''' Haversine distance on a 6371 km sphere; the result is in km unless unit is "M" (the default)
    ''' or "N", matched in either case. One degree of longitude on the equator gives A = 7.615e-5, C
    ''' = 0.017453, so D = 111.19 km, or 69.09 miles by default.
    ''' </summary>
    Function Haversine(ByVal lat1 As Double, ByVal lon1 As Double, ByVal lat2 As Double, ByVal lon2 As Double,
                       Optional ByVal unit As Char = "M"c) As Double

        Dim R As Double = 6371 'km 
        Dim dLat As Double = deg2rad(lat2 - lat1)
        Dim dLon As Double = deg2rad(lon2 - lon1)
        Dim A As Double = Math.Sin(dLat / 2) * Math.Sin(dLat / 2) + Math.Cos(deg2rad(lat1)) * Math.Cos(deg2rad(lat2)) * Math.Sin(dLon / 2) * Math.Sin(dLon / 2)
        Dim C As Double = 2 * Math.Atan2(Math.Sqrt(A), Math.Sqrt(1 - A))
        Dim D As Double = R * C
        Select Case unit.ToString.ToUpper
            Case "M" : D = D * 0.62137119 'convert to miles
            Case "N" : D = D * 0.5399568 'convert to Nautic
        End Select
        Return D
        ':::  This function get the user's latitude, longitude, units (M)iles or (K)ilometers, and optionally (N)autical miles :::
        ':::  And calculates the distance between the two points                                                                :::

        ':::*************************************************************************************************************************
    End Function

    Private Function deg2rad(ByVal deg As Double) As Double
        Return deg * Math.PI / 180
        ':::  This function converts decimal degrees to radians                                                                 :::
        ':::*************************************************************************************************************************
    End Function

    Private Function rad2deg(ByVal rad As Double) As Double
        Return rad / Math.PI * 180
        ':::  This function converts radians to decimal degrees                                                                 :::
        ':::*************************************************************************************************************************
    End Function

    ''' <summary>
    ''' Reloads the current file after the separator changes, so the preview and the column choices
    ''' are split again with the new one.
    ''' </summary>
    Private Sub DelimeterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DelimeterToolStripMenuItem.Click
        frmDelimiter.ShowDialog()
        LoadFile()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        ' Clearing the name means Button1's File.Exists check fails until a new file is opened.
        OpenFileDialog1.FileName = ""
        txtMOBfile.Clear()
        RichTextReference.Clear()
        Me.Close()
    End Sub
    ''' <summary>
    ''' Writes the corrected file: leading lines are copied as they are, and each later line gets ",
    ''' X, Y" appended, using the current separator.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim fileNumS As Short
        Dim tempfile As String = ""
        Dim lineInp As String = ""
        Dim lineOut As String = ""
        Dim TempX As Double
        Dim TempY As Double
        If System.IO.File.Exists(OpenFileDialog1.FileName) Then
            Try
                fileNumS = FreeFile()
                tempfile = My.Application.Info.DirectoryPath
                If Microsoft.VisualBasic.Right(tempfile, 1) <> "\" Then tempfile = tempfile & "\"
                ' The temp path replaces the application folder built just above, so output always
                ' goes to dummy.dmy in the user's temp folder.
                tempfile = My.Computer.FileSystem.SpecialDirectories.Temp & "\"
                tempfile = tempfile & "dummy.dmy"
                FileSystem.FileOpen(fileNumS, tempfile, OpenMode.Output, OpenAccess.Write, OpenShare.LockReadWrite)


                fileNum = FreeFile()
                fileName = OpenFileDialog1.FileName
                FileSystem.FileOpen(fileNum, OpenFileDialog1.FileName, OpenMode.Input, OpenAccess.Read, OpenShare.Default)

                ' Each pass writes the previous line before reading the next, so the first pass
                ' writes an empty line, and blank lines and lines starting with "/" are copied
                ' until the first other line.
                Do While Not EOF(fileNum)
                    PrintLine(fileNumS, lineInp)
                    lineInp = LineInput(fileNum)
                    If Not lineInp.StartsWith("/") And lineInp <> "" Then Exit Do
                Loop
                ' The first data line has no heading yet, so it is written as read and is the
                ' starting reference position.
                PrintLine(fileNumS, lineInp)
                ' The chosen column indexes pick the fields; a field Val cannot read becomes 0,
                ' and an index with no field throws and ends up in the Catch.
                Dim RefX As Double = Val(Functions1.SplitLine(lineInp, Functions1.gSEPARATOR).GetValue(ComboUTMX.SelectedIndex))
                Dim RefY As Double = Val(Functions1.SplitLine(lineInp, Functions1.gSEPARATOR).GetValue(ComboUTMY.SelectedIndex))
                Do While Not EOF(fileNum)
                    lineInp = LineInput(fileNum)
                    TempX = Val(Functions1.SplitLine(lineInp, Functions1.gSEPARATOR).GetValue(ComboUTMX.SelectedIndex))
                    TempY = Val(Functions1.SplitLine(lineInp, Functions1.gSEPARATOR).GetValue(ComboUTMY.SelectedIndex))
                    ' (u, v) is the step from the previous raw position to this one.
                    Dim u As Double = TempX - RefX
                    Dim v As Double = TempY - RefY
                    ' With no movement there is no heading, so the line gets the last corrected
                    ' pair again, or nothing if none exists yet.
                    If u = 0 And v = 0 Then
                        lineInp = lineInp & lineOut
                    Else
                        ' Subtracts dist times the unit step vector. From (1000, 2000) to (1003,
                        ' 2004) the step is (3, 4) with length 5, so with dist 10 the added pair
                        ' is 997.00 and 1996.00.
                        lineOut = Functions1.gSEPARATOR & " " & Format(TempX - Val(dist.Text) * u / Math.Sqrt(u * u + v * v), "######.00") & Functions1.gSEPARATOR & " " & Format(TempY - Val(dist.Text) * v / Math.Sqrt(u * u + v * v), "######.00")
                        lineInp = lineInp & lineOut
                    End If
                    PrintLine(fileNumS, lineInp)

                    ' The next step is measured from this raw position, not from the corrected
                    ' one.
                    RefX = TempX
                    RefY = TempY

                Loop
            Catch ex As Exception
                MsgBox("Correction stopped: " & ex.Message & vbCrLf & "The output holds only the lines before the error.")
            Finally
                Try
                    FileClose(fileNum)
                    ' fileNum2 is never set, and FileClose(0) closes every open file, the temp file too.
                    FileClose(fileNum2)
                    SaveFileDialog1.Filter = "Text Files (*.txt)|*.txt|All files (*.*)|*.*"
                    SaveFileDialog1.FilterIndex = 1
                    SaveFileDialog1.Title = "Save"
                    SaveFileDialog1.FileName = "New name"
                    ' Any exception above ends processing with a message, and this block still
                    ' offers to save whatever the temp file holds.
                    If tempfile <> vbNullString Or tempfile <> "" Then
                        Do
                            Dim result As DialogResult = SaveFileDialog1.ShowDialog
                            If result = Windows.Forms.DialogResult.Cancel Then Exit Try
                            ' The name must differ from the suggested "New name"; otherwise the
                            ' dialog shows again.
                            If InStr(SaveFileDialog1.FileName, "New name") = 0 Then
                                ' Deletes any file already at the target so the temp file can be
                                ' renamed onto it.
                                IO.File.Delete(SaveFileDialog1.FileName)
                                Rename(tempfile, SaveFileDialog1.FileName)
                                Exit Do
                            Else
                                MsgBox("Please save as a unique name")
                            End If
                        Loop
                        ' Closing the form happens only after a save; Cancel exits the Try and
                        ' leaves the form open and the temp file in place.
                        Me.Close()
                    End If
                Catch ex As Exception
                    ' If the delete or rename fails, the temp file keeps the output, so its path
                    ' is shown.
                    MsgBox("Error while renaming the file. Check path, name and file attributes." & vbCr & "Your data may still be found in:" & vbCr & tempfile)
                End Try
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Moves every slot down one, dropping slot 0, and adds up the moved values in slots 0 to 20.
    ''' It then stores income in slot 21 and returns that sum divided by 20, so income first counts
    ''' on the next call.
    ''' </summary>
    Private Function XBufferShift(ByVal income As Double) As Double
        Dim i As Short
        Dim result As Double

        result = 0
        For i = 0 To 20
            XDataBuff(i) = XDataBuff(i + 1)
            result = result + XDataBuff(i)
        Next i
        XDataBuff(i) = income
        XBufferShift = result / 20
    End Function

    Private Function YBufferShift(ByVal income As Double) As Double
        Dim i As Short
        Dim result As Double

        result = 0
        For i = 0 To 20
            YDataBuff(i) = YDataBuff(i + 1)
            result = result + YDataBuff(i)
        Next i
        YDataBuff(i) = income
        YBufferShift = result / 20
    End Function

    Private Sub OpenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

End Class
