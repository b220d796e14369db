' Provides a setup dialog for choosing which token of a rover or base data line holds the time and
' which holds the magnetic field, plus an optional datum in nT. On load it previews up to 51 lines
' of the file opened by frmDiurnal and fills both combo boxes from a stored sample data line. The
' title of frmDiurnal's open dialog decides whether the rover or the base settings are read and
' written, so it must still hold that file's title while this form is open. CommOK_Click writes
' the choices back into frmDiurnal, and the close handler clears the pending file when the dialog
' ends without OK.
#Region "Imports"

#End Region

Friend Class frmDiurnalSetup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Load sets this to False, and only a fully validated OK click sets it to True; FormClosed
    ''' reads it to decide whether to discard the file choice.
    ''' </summary>
    Public OK As Boolean

    Private Sub CommCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CommCancel.Click

        Me.Close()

    End Sub

    Private Sub CommOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CommOK.Click

        Dim tempString As String

        ' The literal strings are the combo boxes' placeholder texts, so they count as no
        ' selection.
        If ComboTime.Text = "" Or ComboTime.Text = "Select time entry" Then
            MsgBox("Please select the time entry.")
            Exit Sub
        End If

        If Combo1.Text = "" Or Combo1.Text = "Select magnetic field" Then
            MsgBox("Please select the entry for the magnetic field.")
            Exit Sub
        End If

        ' Both combo boxes hold the same tokens at the same indices, so equal indices mean one
        ' token was picked for both roles; DefaultButton2 makes No the default answer.
        If Combo1.SelectedIndex = ComboTime.SelectedIndex Then
            If MsgBox("The entry selected as time has been repeated as the magnetic field. Accept ? ", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then
                Exit Sub
            End If
        End If

        tempString = ComboTime.Text
        ' This checks the sample token's text, not the whole column, so it only shows that the
        ' chosen sample value parses as a time.
        If Not ValidTimeStamp(tempString) Then
            MsgBox("The entry selected as TIME does not have the correct format." + vbCrLf + "Please re-enter. See the Help Readme.txt file for details (F1)")
            Exit Sub
        End If

        If Not IsNumeric(Combo1.Text) Then
            MsgBox("The selection for the magnetic field is not a numeric expression." + vbCrLf + "Please re-enter.")
            Exit Sub
        End If

        If TextDatum.Text <> "" Then
            ' An empty datum skips this check, and DATUM becomes 0.
            If Not IsNumeric(TextDatum.Text) OrElse CDbl(TextDatum.Text) < -100000 OrElse CDbl(TextDatum.Text) > 100000 Then
                MsgBox("DATUM must be +/- 100000.")
                Exit Sub
            End If
        End If

        ' If the title matches neither string, nothing is stored, yet OK is still set and the form
        ' closes.
        If frmDiurnal.CommonDialog1DOpen.Title = "Open ROVER file" Then
            frmDiurnal.MOBtime = ComboTime.Text
            frmDiurnal.MOBField = Combo1.Text
            frmDiurnal.IndexMobileField = CShort(Combo1.SelectedIndex)
            frmDiurnal.IndexMOBtime = CShort(ComboTime.SelectedIndex)
            ' An empty datum becomes 0; any other text has already passed the ±100000 range check
            ' above.
            frmDiurnal.DATUM = If(TextDatum.Text = "", 0, CSng(TextDatum.Text))
            frmDiurnal.Label3.Text = "Datum: " + CStr(frmDiurnal.DATUM) + " nT"
            frmDiurnal.MOBFileName = TextBoxFileName.Text
            frmDiurnal.MOBFileDate = TextBoxFileDate.Text
        End If

        If frmDiurnal.CommonDialog1DOpen.Title = "Open BASE file" Then
            frmDiurnal.BASEtimePREV = ComboTime.Text
            frmDiurnal.BASEfieldPREV = Combo1.Text
            frmDiurnal.BASEtimeAFTER = "0"
            frmDiurnal.IndexBaseField = CShort(Combo1.SelectedIndex)
            frmDiurnal.IndexBASEtime = CShort(ComboTime.SelectedIndex)
            frmDiurnal.DATUM = If(TextDatum.Text = "", 0, CSng(TextDatum.Text))
            frmDiurnal.Label3.Text = "Datum: " + CStr(frmDiurnal.DATUM) + " nT"
            frmDiurnal.BASEFileName = TextBoxFileName.Text
            frmDiurnal.BASEFileDate = TextBoxFileDate.Text
        End If

        OK = True

        Me.Close()

    End Sub

    Private Sub frmDiurnalSetup_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load


        Dim entireline As Object : Dim NumberOfLines As Object

        ' Any error while reading the file or filling the lists jumps to loaderror; because OK is
        ' then False, the close handler also clears the file choice.
        On Error GoTo loaderror

        TextDatum.Text = CStr(frmDiurnal.DATUM)

        NumberOfLines = 0

        OK = False

        If frmDiurnal.CommonDialog1DOpen.Title = "Open ROVER file" Then
            ' Moving to byte position 1 rewinds the file opened by frmDiurnal, so the preview
            ' starts at the top even after earlier reads.
            Seek(frmDiurnal.MOBfileNum, 1)
            ' The counter is tested before it is incremented, so lines are read while it runs from
            ' 0 to 50, giving at most 51 lines.
            While Not NumberOfLines > 50 And Not EOF(frmDiurnal.MOBfileNum)
                entireline = LineInput(frmDiurnal.MOBfileNum)
                entireline = entireline & vbCrLf
                ' Assigning SelectedText inserts at the caret, so each line is appended after the
                ' previous one.
                RichTextReference.SelectedText = entireline
                NumberOfLines = NumberOfLines + 1
            End While
            If FindFileNameAndDate(frmDiurnal.MOBfileNum, frmDiurnal.MOBFileName, frmDiurnal.MOBFileDate) Then
                TextBoxFileName.Text = frmDiurnal.MOBFileName
                TextBoxFileDate.Text = frmDiurnal.MOBFileDate
            End If

            ' The combo boxes must be filled before the stored indices are applied; the Count
            ' checks skip any stored index that is past the end of the list.
            GetEntry(frmDiurnal.MOBDataline)

            If frmDiurnal.IndexMobileField < Combo1.Items.Count Then Combo1.SelectedIndex = frmDiurnal.IndexMobileField
            If frmDiurnal.IndexMOBtime < ComboTime.Items.Count Then ComboTime.SelectedIndex = frmDiurnal.IndexMOBtime

        End If

        If frmDiurnal.CommonDialog1DOpen.Title = "Open BASE file" Then
            Seek(frmDiurnal.BASfileNum, 1)
            While Not NumberOfLines > 50 And Not EOF(frmDiurnal.BASfileNum)
                entireline = LineInput(frmDiurnal.BASfileNum)
                entireline = entireline & vbCrLf
                RichTextReference.SelectedText = entireline
                NumberOfLines = NumberOfLines + 1
            End While
            If FindFileNameAndDate(frmDiurnal.BASfileNum, frmDiurnal.BASEFileName, frmDiurnal.BASEFileDate) Then
                TextBoxFileName.Text = frmDiurnal.BASEFileName
                TextBoxFileDate.Text = frmDiurnal.BASEFileDate
            End If


            GetEntry(frmDiurnal.BASEDataline)

            If frmDiurnal.IndexBaseField < Combo1.Items.Count Then Combo1.SelectedIndex = frmDiurnal.IndexBaseField
            If frmDiurnal.IndexBASEtime < ComboTime.Items.Count Then ComboTime.SelectedIndex = frmDiurnal.IndexBASEtime

        End If

        Exit Sub
loaderror:
        MsgBox("Error when loading setup window")

        Me.Close()

    End Sub

    Private Sub frmDiurnalSetup_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed

        ' This handler runs for every close, including Cancel, the error path and the window's
        ' close button.
        If frmDiurnal.CommonDialog1DOpen.Title = "Open ROVER file" And Not OK Then
            frmDiurnal.MOBtime = ""
            frmDiurnal.txtMOBfile.Text = ""
        End If

        If frmDiurnal.CommonDialog1DOpen.Title = "Open BASE file" And Not OK Then
            frmDiurnal.BASEtimePREV = ""
            frmDiurnal.txtBASfile.Text = ""
        End If

    End Sub

    Private Sub GetEntry(ByVal DataLine As String)

        Dim Tokens As Object
        Dim s As Short

        Tokens = SplitLine(DataLine, gSEPARATOR, -1)

        On Error Resume Next

        ' s starts at 0, the default for Short. A line with 3 tokens fills indices 0 to 2 in both
        ' lists; past 1000 tokens the loop stops and warns about the delimiter.
        While s <= UBound(Tokens)
            ComboTime.Items.Insert(s, Tokens(s))
            Combo1.Items.Insert(s, Tokens(s))
            s = s + 1
            If s > 1000 Then
                MsgBox("The line does not contain the current field delimiter." & vbCrLf & "Select the field delimiter from the file menu.")
                Exit While
            End If
        End While

    End Sub

    Private Sub ComboTime_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboTime.SelectedIndexChanged

    End Sub
End Class
