' Handles toolbar and form events of the grid window: renumbering the Index column of the Commands
' grid, exporting waypoints in UTM form and optionally opening them in the main form, choosing the
' map tile cache folder, redrawing KML, and storing the map position on close. The chosen cache
' folder flows from a folder dialog into the toolbar text box, then to DataFormat.MapCacheDir and
' the map's CacheLocation. The waypoint export passes the Commands grid together with the form's
' Tag, Passed, Lat, Lon and Alt members.
Partial Public Class GridUI
    Inherits System.Windows.Forms.Form

    Private Sub ResortIndex(ByRef ComnnadGridView As DataGridView)
        Try
            ' Writes 1-based positions, so a grid of three rows gets 1, 2, 3. Any exception, such
            ' as one from a missing Index column, is swallowed and leaves the remaining rows
            ' unchanged.
            For i = 0 To Commands.Rows.Count - 1
                TryCast(Commands.Rows(i).Cells(Commands.Columns("Index").Index), DataGridViewTextBoxCell).Value = i + 1

            Next
        Catch ex As Exception
        End Try

    End Sub


    Private Sub ToolStripButtonWPWalking_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonWPWalking.Click
        Dim Filename As String
        Dim WPFile As String
        WPFile = TextBoxWPFile.Text
        If WPFileOperation.SaveWaypointsUMT(Filename, WPFile, Commands, Tag, Passed, Lat, Lon, Alt) Then
            ' Only after a successful save does this ask whether to open the file in the main
            ' form. Answering No leaves the saved file as it is.
            If MsgBox("Saved way points UTM to file " + Filename + "." + ControlChars.NewLine + "Do you want to load the waypoints file to transfer to Console?" + ControlChars.NewLine + "If Yes, please use function " + ControlChars.NewLine + "Tools->RS232 Transfer->Transfer GPS Waypoints->PC To Console" + ControlChars.NewLine + "After load waypoint file.", MsgBoxStyle.YesNo, "Waypoints") = MsgBoxResult.Yes Then
                ' The main form's BYPASS, filter index and file name are all set before its open
                ' handler is called directly.
                frmLorriVioW.BYPASS = Filename
                frmLorriVioW.CommonDialog1Open.FilterIndex = 1
                frmLorriVioW.CommonDialog1Open.FileName = Filename
                frmLorriVioW.mnuOpen_Click(sender, e)
            End If
        End If
    End Sub

    Private Sub ToolStripButtonMapCacheAddress_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonMapCacheAddress.Click
        Dim bRet As Boolean

        Using fd As New FolderBrowserDialog
            fd.Description = "Select the directory that you want to store cache map."
            If My.Computer.FileSystem.DirectoryExists(ToolStripTextBoxMapCacheDir.Text) Then
                fd.SelectedPath = ToolStripTextBoxMapCacheDir.Text
            Else
                ' When the current text is not an existing folder, the dialog starts at the
                ' product's folder under My Documents.
                fd.SelectedPath = My.Computer.FileSystem.SpecialDirectories.MyDocuments & System.IO.Path.DirectorySeparatorChar & Me.ProductName
            End If

            bRet = (fd.ShowDialog() = DialogResult.OK)

            If bRet Then
                ToolStripTextBoxMapCacheDir.Text = fd.SelectedPath
                DataFormat.MapCacheDir(ToolStripTextBoxMapCacheDir.Text)
                ' Keeps the trailing separator, so choosing C:\Maps gives C:\Maps\gmapcache\ as
                ' the cache location.
                map.CacheLocation = ToolStripTextBoxMapCacheDir.Text & System.IO.Path.DirectorySeparatorChar & "gmapcache" & System.IO.Path.DirectorySeparatorChar
            End If
        End Using

    End Sub

    Private Sub ToolStripButtonShowGrid_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ToolStripButtonShowMarker_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        RedrawKml()
    End Sub

    Private Sub GridUI_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Stores the map's current position on every form close, whatever the close reason.
        SaveDefaultPosForMap(map.Position)

    End Sub
End Class
