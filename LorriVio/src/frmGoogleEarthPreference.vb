' Shows and sets DataFormat.GoogleEarthPathName, the Google Earth program that opens the KML files.
Friend Class frmGoogleEarthPreference
    Inherits System.Windows.Forms.Form

    Private Sub frmGoogleEarthPreference_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The box shows the saved path with surrounding blanks trimmed.
        TextBoxPath.Text = Trim(DataFormat.GoogleEarthPathName)
    End Sub

    Private Sub ButtonBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBrowse.Click
        ' The dialog starts at the path currently in the box.
        OpenFileDialogPath.FileName = TextBoxPath.Text
        If OpenFileDialogPath.ShowDialog() = DialogResult.OK Then TextBoxPath.Text = OpenFileDialogPath.FileName
    End Sub

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        ' Stores the trimmed path, then DialogResult OK closes the modal form.
        DataFormat.GoogleEarthPathName = Trim(TextBoxPath.Text)
        Me.DialogResult = DialogResult.OK
    End Sub
End Class
