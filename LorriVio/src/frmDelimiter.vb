''' <summary>
''' Shows and sets gSEPARATOR, the field delimiter of the survey files, which keeps itself in the
''' registry. The tools open it modally from their File menu.
''' </summary>
Friend Class frmDelimiter
    Inherits System.Windows.Forms.Form

    Private Sub frmDelimiter_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Select Case Asc(gSEPARATOR)
            Case 32 'blank
                OptionSPACE.Checked = True
            Case 9 'Tab
                OptionTAB.Checked = True
            Case 59 'semicolon
                OptionSCOLON.Checked = True
            Case 44 'comma
                OptionCOMMA.Checked = True
            Case Else 'Other
                Text1.Text = gSEPARATOR
                OptionOTHER.Checked = True
        End Select
    End Sub

    Private Sub CommOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CommOK.Click
        If OptionOTHER.Checked Then
            If Len(Text1.Text) <> 1 Then
                MsgBox("Please enter one character as the field delimiter.")
                Text1.Focus()
                Exit Sub
            End If
            gSEPARATOR = Text1.Text.Chars(0)
        End If
        If OptionSPACE.Checked Then gSEPARATOR = Chr(32)
        If OptionTAB.Checked Then gSEPARATOR = Chr(9)
        If OptionSCOLON.Checked Then gSEPARATOR = ";"
        If OptionCOMMA.Checked Then gSEPARATOR = ","
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub
End Class
