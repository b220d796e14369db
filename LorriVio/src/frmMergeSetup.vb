' Lets the user choose which fields of a data file hold the time and the two coordinates, for
' whichever file frmMerge is opening. On load, the first line of that file, held by frmMerge, is
' split into the three combo boxes, and up to 50 lines of the open file are shown as a preview. On
' OK, the choices are checked and copied into frmMerge's MAG or GPS fields. The open dialog's
' title decides which set is used. Closing without OK clears that file's name and time entry on
' frmMerge.
Option Strict Off
Option Explicit On
Friend Class frmMergeSetup

    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Set only after every check passes. FormClosed reads it, and while it stays False the file
    ''' selection on frmMerge is rolled back.
    ''' </summary>
    Public OK As Boolean

    Private Sub CommCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CommCancel.Click
        Me.Close()
    End Sub


    Private Sub CommOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CommOK.Click

        'Input data validation
        'REQUIRED FIELDS
        If ComboTime.Text = "" Or ComboTime.Text = "Select time entry" Then
            MsgBox("Please select the time entry.")
            Exit Sub
        End If
        ' Each check also rejects the combo's prompt text, so a combo the user never touched
        ' counts as empty.
        If Combo1.Text = "" Or Combo1.Text = "Select coordinate 1" Then
            MsgBox("Please select all coordinates.")
            Exit Sub
        End If
        If Combo2.Text = "" Or Combo2.Text = "Select coordinate 2" Then
            MsgBox("Please select all coordinates.")
            Exit Sub
        End If

        'REPETITIONS
        If Combo1.SelectedIndex = ComboTime.SelectedIndex Then
            ' Repetitions are only warnings. No is the default button, so pressing Enter cancels,
            ' and Yes keeps the duplicate.
            If MsgBox("The entry selected as time has been repeated as Coord 1. Accept ? ", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then Exit Sub
        End If
        If Combo2.SelectedIndex = ComboTime.SelectedIndex Then
            If MsgBox("The entry selected as time has been repeated as Coord 2. Accept ? ", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then Exit Sub
        End If
        If Combo1.SelectedIndex = Combo2.SelectedIndex Then
            If MsgBox("Repeated coordiante values. Accept ? ", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then Exit Sub
        End If

        'DATA TYPE
        If Not ValidTimeStamp((ComboTime.Text)) Then
            MsgBox("The entry selected as TIME does not have the correct format." & Chr(13) & Chr(10) & "Please re-enter. See the Help Readme.txt file for details (F1)")
            Exit Sub
        End If

        'PROCEED
        If frmMerge.CommonDialog1MOpen.Title = "Open MAG file" Then
            ' The dialog title is the only sign of which file is being set up. Both branches store
            ' the field names and their zero-based indexes.
            frmMerge.MAGtime = ComboTime.Text
            frmMerge.MAGCoord1 = Combo1.Text
            frmMerge.MAGCoord2 = Combo2.Text
            frmMerge.IndexMAGCoord1 = Combo1.SelectedIndex
            frmMerge.IndexMAGCoord2 = Combo2.SelectedIndex
            frmMerge.IndexMAGTime = ComboTime.SelectedIndex
        End If
        If frmMerge.CommonDialog1MOpen.Title = "Open GPS file" Then
            frmMerge.GPStime = ComboTime.Text
            frmMerge.GPSCoord1 = Combo1.Text
            frmMerge.GPSCoord2 = Combo2.Text
            frmMerge.IndexGPSCoord1 = Combo1.SelectedIndex
            frmMerge.IndexGPSCoord2 = Combo2.SelectedIndex
            frmMerge.IndexGPSTime = ComboTime.SelectedIndex
        End If
        ' Must be set before Close so that FormClosed keeps the new values.
        OK = True
        Me.Close()

    End Sub

    Private Sub frmMergeSetup_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' An error here jumps to the handler, which closes the form with OK still False, so
        ' FormClosed clears the file selection.
        On Error GoTo ErrHandler
        Dim Dataln, itemp1

        If frmMerge.CommonDialog1MOpen.Title = "Open MAG file" Then
            Call GetEntry(frmMerge.MAGDataline)
            ' Position 1 rewinds to the first byte, so the preview starts at the top of the file
            ' whatever was read before.
            Seek(frmMerge.MAGfileNum, 1)
            For itemp1 = 0 To 50
                ' The loop counts 0 to 50 but leaves when itemp1 reaches 50, so at most 50 lines
                ' (0 to 49) are shown, and fewer if EOF comes first.
                If EOF(frmMerge.MAGfileNum) Or itemp1 = 50 Then Exit For
                Dataln = LineInput(frmMerge.MAGfileNum)
                ' LineInput drops the line ending, so CR LF is added back to keep one file line
                ' per preview line.
                Dataln = Dataln & Chr(13) & Chr(10)
                RichTextReference.SelectedText = Dataln
            Next
        End If

        If frmMerge.CommonDialog1MOpen.Title = "Open GPS file" Then
            Call GetEntry(frmMerge.GPSDataline)
            Seek(frmMerge.GPSfileNum, 1)
            For itemp1 = 0 To 50
                If EOF(frmMerge.GPSfileNum) Or itemp1 = 50 Then Exit For
                Dataln = LineInput(frmMerge.GPSfileNum)
                Dataln = Dataln & Chr(13) & Chr(10)
                RichTextReference.SelectedText = Dataln
            Next
        End If

        Exit Sub

ErrHandler:
        MsgBox("Error when loading setup window")
        Me.Close()

    End Sub

    Private Sub frmMergeSetup_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' Runs after Cancel, after the load error and after OK. It resets only when OK is False.
        If frmMerge.CommonDialog1MOpen.Title = "Open MAG file" And OK = False Then
            frmMerge.MAGtime = ""
            frmMerge.txtMAGfile.Text = ""
        End If
        If frmMerge.CommonDialog1MOpen.Title = "Open GPS file" And OK = False Then
            frmMerge.txtGPSfile.Text = ""
            frmMerge.GPStime = ""
        End If

    End Sub

    ''' <summary>
    ''' Inserts each field at the same position in all three combos, so a SelectedIndex means the
    ''' same field in every one of them.
    ''' </summary>
    Private Sub GetEntry(ByVal DataLine As String)
        Dim sLine As Object, i As Short

        sLine = SplitLine(DataLine, gSEPARATOR, -1)
        On Error Resume Next
        Do While i <= UBound(sLine)
            'Writes to first position the first entry, and so on
            ComboTime.Items.Insert(i, sLine(i))
            Combo1.Items.Insert(i, sLine(i))
            Combo2.Items.Insert(i, sLine(i))
            i = i + 1
            ' With more than 1000 fields the separator is taken to be wrong. The loop stops after
            ' inserting 1001 items, indexes 0 to 1000.
            If i > 1000 Then
                MsgBox("This file does not contain the current field delimiter." & Chr(13) & Chr(10) & "Select the field delimiter from the file menu.")
                Exit Do
            End If
        Loop

    End Sub

End Class
