''' <summary>
''' Moves one field column of a log from its datum to a new one: the difference (nT) is added to
''' the field of each data line, laid out like the field (TakeFormat "COPY"). "/" header lines and
''' lines without that field are copied as read.
''' </summary>
Friend Class frmDatumAdjust
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lists the fields of the file's first data line in ComboField, so the index chosen there is
    ''' the column CommSave_Click shifts.
    ''' </summary>
    Private Sub CommOpen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CommOpen.Click
        Dim DataLine As String, Fields() As Object
        CommonDialogOpen.Filter = "Text files (*.txt)|*.txt|All files (*.*)|*.*"
        If CommonDialogOpen.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
        ' The file box is cleared first, so a file without a data line leaves no file selected.
        txtFile.Text = ""
        ComboField.Items.Clear()
        DataLine = FirstDataLineOf(CommonDialogOpen.FileName)
        If DataLine = "NADA" Then Exit Sub
        Fields = SplitLine(DataLine, gSEPARATOR)
        ComboField.Items.AddRange(Fields)
        txtFile.Text = CommonDialogOpen.FileName
    End Sub

    Private Sub CommSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CommSave.Click
        Dim InFile, OutFile As Short, Line As String, Fields() As Object
        Dim Idx As Integer = ComboField.SelectedIndex, Count As Integer, Shift As Double
        Dim OldFormat As String = gOUTPUTFormat

        If txtFile.Text = "" Or Idx < 0 Then
            MsgBox("Please open a file and select the field.")
            Exit Sub
        End If
        If Not IsNumeric(TextOld.Text) Or Not IsNumeric(TextNew.Text) Then
            MsgBox("Please enter the datum of the field and the new datum (nT).")
            Exit Sub
        End If
        CommonDialogSave.Filter = CommonDialogOpen.Filter
        If CommonDialogSave.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
        ' Saving onto the input file is refused because that file is still being read line by
        ' line.
        If CommonDialogSave.FileName = txtFile.Text Then
            MsgBox("Please save under a different name.")
            Exit Sub
        End If

        ' E.g. old 50000 and new 48000 give Shift = -2000, so a field of 50123.4 becomes 48123.4.
        Shift = Val(TextNew.Text) - Val(TextOld.Text)
        ' gOUTPUTFormat is saved above and restored in Finally, so the "COPY" layout holds only
        ' for this run, even after an error.
        gOUTPUTFormat = "COPY"
        Try
            InFile = FreeFile()
            FileOpen(InFile, txtFile.Text, OpenMode.Input, OpenAccess.Read)
            OutFile = FreeFile()
            FileOpen(OutFile, CommonDialogSave.FileName, OpenMode.Output)
            Do Until EOF(InFile)
                Line = LineInput(InFile)
                If Trim(Line) <> "" AndAlso Not Trim(Line).StartsWith("/") Then
                    Fields = SplitLine(Line, gSEPARATOR)
                    ' A line too short for the column, or whose field is not numeric, is written
                    ' unchanged and not counted.
                    If Idx <= UBound(Fields) AndAlso IsNumeric(Fields(Idx)) Then
                        Fields(Idx) = TakeFormat(Val(Fields(Idx)) + Shift, Fields(Idx))
                        Line = Join(Fields, gSEPARATOR)
                        Count += 1
                    End If
                End If
                PrintLine(OutFile, Line)
            Loop
            FileClose(InFile, OutFile)
            MsgBox(Count & "  readings moved by " & Shift & " nT")
        Catch ex As Exception
            MsgBox("Error while adjusting the datum: " & ex.Message)
        Finally
            FileClose(InFile, OutFile)
            gOUTPUTFormat = OldFormat
        End Try
    End Sub
End Class
