''' <summary>
''' Edits one of two stored custom datums, chosen by the shared gCustomDatum value: the Load handler
''' fills the boxes from saved settings, the OK handler checks them and writes them back under the
''' same section and keys, and both report through gDatumChanged_OK. The section is "Datum1" for
''' "Custom 1" and "Datum2" for "Custom 2", so keys written here must match the keys read on load.
''' </summary>
Friend Class frmDefineDatum

    Private Sub CommOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CommOK.Click


        '****************************
        ' check entries for validity
        '****************************

        If (Not IsNumeric(txtSemiMajor.Text) Or Not IsNumeric(txtInvFlat.Text) Or Not IsNumeric(txt_dx.Text) Or _
            Not IsNumeric(txt_dy.Text) Or Not IsNumeric(txt_dz.Text)) Then
            MsgBox("   One or more entries are invalid  ")

        ElseIf Val(txtSemiMajor.Text) <= 0 Then
            MsgBox("  Semi-major axis less than or equal to zero  ")

        ElseIf Val(txtInvFlat.Text) < 250 Or Val(txtInvFlat.Text) > 350 Then
            MsgBox("Inverse flattening outside of valid range" & vbCr & _
                   "                (250 to 350)")

        Else
            '****************************
            ' accept parameters
            '****************************

            If gCustomDatum = "Custom 1" Then
                SaveSetting(Me.ProductName, "Datum1", "SemiMajor", txtSemiMajor.Text)
                SaveSetting(Me.ProductName, "Datum1", "1/f", txtInvFlat.Text)
                SaveSetting(Me.ProductName, "Datum1", "dx", txt_dx.Text)
                SaveSetting(Me.ProductName, "Datum1", "dy", txt_dy.Text)
                SaveSetting(Me.ProductName, "Datum1", "dz", txt_dz.Text)
                SaveSetting(Me.ProductName, "Datum1", "Name", txtName.Text)

            ElseIf gCustomDatum = "Custom 2" Then
                SaveSetting(Me.ProductName, "Datum2", "SemiMajor", txtSemiMajor.Text)
                SaveSetting(Me.ProductName, "Datum2", "1/f", txtInvFlat.Text)
                SaveSetting(Me.ProductName, "Datum2", "dx", txt_dx.Text)
                SaveSetting(Me.ProductName, "Datum2", "dy", txt_dy.Text)
                SaveSetting(Me.ProductName, "Datum2", "dz", txt_dz.Text)
                SaveSetting(Me.ProductName, "Datum2", "Name", txtName.Text)
            End If

            ' Load resets this flag to False, so it stays True only when the form closes through a
            ' successful OK.
            gDatumChanged_OK = True

            Me.Close()

        End If
    End Sub

    Private Sub frmDefineDatum_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load


        ' Starts each showing as "not changed", so closing the form any other way reports no
        ' change.
        gDatumChanged_OK = False

        '****************************
        ' load  last parameters 
        '****************************

        If gCustomDatum = "Custom 1" Then

            ' An empty default leaves a box blank when the datum was never saved, which OK then
            ' rejects as invalid.
            txtSemiMajor.Text = GetSetting(Me.ProductName, "Datum1", "SemiMajor", "")
            txtInvFlat.Text = GetSetting(Me.ProductName, "Datum1", "1/f", "")
            txt_dx.Text = GetSetting(Me.ProductName, "Datum1", "dx", "")
            txt_dy.Text = GetSetting(Me.ProductName, "Datum1", "dy", "")
            txt_dz.Text = GetSetting(Me.ProductName, "Datum1", "dz", "")
            txtName.Text = GetSetting(Me.ProductName, "Datum1", "Name", "")

        ElseIf gCustomDatum = "Custom 2" Then

            txtSemiMajor.Text = GetSetting(Me.ProductName, "Datum2", "SemiMajor", "")
            txtInvFlat.Text = GetSetting(Me.ProductName, "Datum2", "1/f", "")
            txt_dx.Text = GetSetting(Me.ProductName, "Datum2", "dx", "")
            txt_dy.Text = GetSetting(Me.ProductName, "Datum2", "dy", "")
            txt_dz.Text = GetSetting(Me.ProductName, "Datum2", "dz", "")
            txtName.Text = GetSetting(Me.ProductName, "Datum2", "Name", "")

        Else

            txtSemiMajor.Text = ""
            txtInvFlat.Text = ""
            txt_dx.Text = ""
            txt_dy.Text = ""
            txt_dz.Text = ""
            txtName.Text = ""

        End If

    End Sub

    Private Sub txtName_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtName.TextChanged
        ' A nonzero selection length counts as True, so a change made while text is selected
        ' empties the box.
        If txtName.SelectionLength Then txtName.Text = ""
        ' Text over 20 characters is selected in full, so the next change replaces or clears it.
        If Len(txtName.Text) > 20 Then
            txtName.SelectionStart = 0 : txtName.SelectionLength = Len(txtName.Text)
        End If
    End Sub
End Class
