' Edits one channel's KML style for GoogleEarthKMLStyle.SetToDialog/GetFromDialog, which fill and read its controls.
Friend Class frmGoogleEarthKMLStyle
    Inherits System.Windows.Forms.Form

    Private Sub ColorStyle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ColorStyle.Click
        ColorDialogStyle.Color = ColorStyle.ForeColor
        If ColorDialogStyle.ShowDialog() = DialogResult.OK Then ColorStyle.ForeColor = ColorDialogStyle.Color
    End Sub
End Class
