Imports System.IO

Partial Public Class FrmSignFlip
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Hovering lights one point at a time. iYawLastPoint holds the point last passed to DataMoveOn
    ''' with True, or -1 when there is none, and MouseLeave shares it.
    ''' </summary>
    Private Sub ChartYaw_MouseMove(ByVal sender As System.Object, ByVal e As ChartFX.WinForms.HitTestEventArgs) Handles ChartYaw.MouseMove
        Try
            If bYawLoaded = False Then
                Exit Sub
            End If

            ' The hit test is redone from the absolute mouse position and replaces e, so HitType
            ' and Point describe the point under the cursor.
            e = DirectCast(sender, ChartFX.WinForms.Chart).HitTest(e.AbsoluteLocation.X, e.AbsoluteLocation.Y, True)
            If e.HitType = ChartFX.WinForms.HitType.Point Then
                ' The previous point is switched off before the new one is switched on. Moving
                ' over the same point turns it off and on again, so it stays on.
                If (iYawLastPoint <> -1) Then
                    DataMoveOn(iYawLastPoint, False)
                End If
                DataMoveOn(e.Point, True)
                iYawLastPoint = e.Point
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Resetting to -1 leaves the next MouseMove no stale point to switch off.
    ''' </summary>
    Private Sub ChartYaw_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles ChartYaw.MouseLeave
        Try
            If bYawLoaded = False Then
                Exit Sub
            End If
            If (iYawLastPoint <> -1) Then
                DataMoveOn(iYawLastPoint, False)
            End If
            iYawLastPoint = -1
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ChartYaw_MouseDoubleClick(ByVal sender As Object, ByVal e As ChartFX.WinForms.HitTestEventArgs) Handles ChartYaw.MouseDoubleClick
        Try
            If bYawLoaded = False Then Exit Sub

            ' A point hit with index -1 is skipped. Each double click flips that series point's
            ' label between shown and hidden.
            If e.HitType = ChartFX.WinForms.HitType.Point And e.Point <> -1 Then
                ' show label
                DirectCast(sender, ChartFX.WinForms.Chart).Points(e.Series, e.Point).PointLabels.Visible = Not DirectCast(sender, ChartFX.WinForms.Chart).Points(e.Series, e.Point).PointLabels.Visible
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' As on the other charts: with Begin or End checked a left click on a point fills that pick
    ''' row, otherwise it toggles the point's selection.
    ''' </summary>
    Private Sub ChartYaw_MouseUp(ByVal sender As System.Object, ByVal e As ChartFX.WinForms.HitTestEventArgs) Handles ChartYaw.MouseUp
        Try
            If bYawLoaded = False Then
                Exit Sub
            End If

            ' As in MouseMove, e is replaced by a fresh hit test. Only a left-button release on a
            ' point goes on.
            e = DirectCast(sender, ChartFX.WinForms.Chart).HitTest(e.AbsoluteLocation.X, e.AbsoluteLocation.Y, True)
            If e.Button <> MouseButtons.Left Or e.HitType <> ChartFX.WinForms.HitType.Point Then Exit Sub

            ' gList is indexed by chart point number, so its order must match the plotted points.
            Dim flipSignList As DataGridViewSignFlipList = DirectCast(gList.Item(e.Point), DataGridViewSignFlipList)
            If RadioButtonBegin.Checked = True Or RadioButtonEnd.Checked = True Then
                ' The last two grid rows are the Begin and End picks. With 2 rows, Begin fills row
                ' 0 and End fills row 1. The range button reads the same two rows.
                Dim row As DataGridViewRow = DataGridViewPickPoint.Rows(DataGridViewPickPoint.Rows.Count - If(RadioButtonBegin.Checked, 2, 1))
                row.Cells("Index").Value = flipSignList.Index
                row.Cells("Latitude").Value = flipSignList.Latitude
                row.Cells("Longitude").Value = flipSignList.Longitude
                row.Cells("DataYaw").Value = flipSignList.DataYaw
                row.Cells("Data1").Value = flipSignList.Data1
                row.Cells("Data2").Value = flipSignList.Data2
                row.Cells("WholeString").Value = flipSignList.WholeString
            Else
                ' With neither pick button on, the click inverts the point's current Selected
                ' state.
                DataSelected(e.Point, Not flipSignList.Selected)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Selects (or deselects) every point from the Begin pick to the End pick, both included.
    ''' The pick rows hold the 1-based Index of the points.
    ''' </summary>
    Private Sub ButtonPointRangeSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPointRangeSelect.Click, ButtonPointRangeDeselect.Click
        Dim oBegin As Object
        Dim oEnd As Object
        Dim iBegin As Integer
        Dim iEnd As Integer
        Dim i As Integer
        Try
            If bGridLoaded = False Then
                MsgBox("Please load the data to graph first.")
                Exit Sub
            End If
            oBegin = DataGridViewPickPoint.Rows(DataGridViewPickPoint.Rows.Count - 2).Cells("Index").Value
            oEnd = DataGridViewPickPoint.Rows(DataGridViewPickPoint.Rows.Count - 1).Cells("Index").Value
            If oBegin Is Nothing Or oEnd Is Nothing Then
                MsgBox("Please pick the Begin and End points in a graph first.")
                Exit Sub
            End If
            ' Index is 1-based, so pick Index 5 becomes list position 4. A value CInt can't read
            ' raises, and the Catch leaves the sub with no message.
            iBegin = CInt(oBegin) - 1
            iEnd = CInt(oEnd) - 1
        Catch ex As Exception
            Exit Sub
        End Try
        ' Picks made in either order give the same range: Begin 10 and End 3 become positions 2 to
        ' 9.
        If iBegin > iEnd Then
            i = iBegin : iBegin = iEnd : iEnd = i
        End If
        ' The cursor is restored after the Try. An exception in the loop still restores it, but
        ' the rest of the range is skipped.
        WaitCursor(Me.Cursor)
        Try
            ' The range is clamped to the list. A position of -1 starts at 0, and an End past the
            ' last point stops at gList.Count - 1.
            For i = Math.Max(iBegin, 0) To Math.Min(iEnd, gList.Count - 1)
                ' Both buttons share this handler, and the sender decides whether points are
                ' selected or deselected.
                DataSelected(i, sender Is ButtonPointRangeSelect)
            Next
        Catch ex As Exception
        End Try
        RestoreCursor(Me.Cursor)
    End Sub

    ''' <summary>
    ''' Selects (or deselects) the points whose yaw meets condition 1, combined with condition 2 by
    ''' And or Or when one of them is checked and condition 2 is set.
    ''' </summary>
    Private Sub ButtonYawSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonYawSelect.Click, ButtonYawDeselect.Click
        Dim dYaw As Double
        Dim bMatch As Boolean
        Dim bUse2 As Boolean
        If bGridLoaded = False Or ValueYaw.SelectedIndex = -1 Then
            MsgBox("Please select the yaw and load the data to graph first.")
            Exit Sub
        End If
        ' Operator index 0 counts as no operator, so condition 1 needs an index of 1 or more and a
        ' numeric value.
        If ComboBoxOperator1.SelectedIndex < 1 Or Not IsNumeric(TextBoxYawValue1.Text) Then
            MsgBox("Please set the first yaw condition.")
            ComboBoxOperator1.Focus()
            Exit Sub
        End If
        ' Condition 2 is decided once per pass. It is used only when And or Or is on, its operator
        ' index is above 0 and its value is numeric; otherwise condition 1 alone decides.
        bUse2 = (RadioButtonAnd.Checked Or RadioButtonOr.Checked) And ComboBoxOperator2.SelectedIndex > 0 And IsNumeric(TextBoxYawValue2.Text)
        WaitCursor(Me.Cursor)
        For i As Integer = 0 To gList.Count - 1
            ' The Try is per point, so a yaw CDbl can't read skips only that point.
            Try
                dYaw = CDbl(DirectCast(gList.Item(i), DataGridViewSignFlipList).DataYaw)
                bMatch = YawMeets(dYaw, ComboBoxOperator1.SelectedIndex, CDbl(TextBoxYawValue1.Text))
                If bUse2 Then
                    If RadioButtonAnd.Checked Then
                        bMatch = bMatch And YawMeets(dYaw, ComboBoxOperator2.SelectedIndex, CDbl(TextBoxYawValue2.Text))
                    Else
                        bMatch = bMatch Or YawMeets(dYaw, ComboBoxOperator2.SelectedIndex, CDbl(TextBoxYawValue2.Text))
                    End If
                End If
                ' Points that don't match keep their state. For example, '>' 10 Or '<' -10 acts on
                ' yaw 15 and -20 but not on 0.
                If bMatch Then DataSelected(i, sender Is ButtonYawSelect)
            Catch ex As Exception
            End Try
        Next
        RestoreCursor(Me.Cursor)
    End Sub

    ''' <summary>
    ''' OperString turns the index into a symbol, and the values are compared as Doubles, so '='
    ''' needs exact equality. An unlisted symbol gives False, and no point matches.
    ''' </summary>
    Private Function YawMeets(ByVal dYaw As Double, ByVal iOperator As Integer, ByVal dValue As Double) As Boolean
        Select Case OperString(iOperator)
            Case "="
                Return dYaw = dValue
            Case "!="
                Return dYaw <> dValue
            Case ">"
                Return dYaw > dValue
            Case ">="
                Return dYaw >= dValue
            Case "<"
                Return dYaw < dValue
            Case "<="
                Return dYaw <= dValue
        End Select
        Return False
    End Function

    ''' <summary>
    ''' A click on the radio button that is already on turns it off, so neither button of its group
    ''' is on: no pick (chart clicks toggle points again) or no second yaw condition. The group box
    ''' Tag remembers the button last turned on.
    ''' </summary>
    Private Sub RadioButtonToggle_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RadioButtonBegin.Click, RadioButtonEnd.Click, RadioButtonAnd.Click, RadioButtonOr.Click
        ' A normal click has already checked the button when Click runs. The parent group box Tag
        ' holds the button last turned on, so a second click on it finds itself there and clears
        ' the group.
        Dim rb As RadioButton = DirectCast(sender, RadioButton)
        If rb.Parent.Tag Is rb Then
            rb.Checked = False
            rb.Parent.Tag = Nothing
        Else
            rb.Parent.Tag = rb
        End If
    End Sub

    ''' <summary>
    ''' The text is worked out from both buttons on each call, so it matches the state they end in.
    ''' </summary>
    Private Sub RadioButtonBegin_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RadioButtonBegin.CheckedChanged, RadioButtonEnd.CheckedChanged
        If RadioButtonBegin.Checked Or RadioButtonEnd.Checked Then
            ToolStripStatusLabelProgress.Text = "Click a point in a graph to set the " & If(RadioButtonBegin.Checked, "Begin", "End") & " point."
        Else
            ToolStripStatusLabelProgress.Text = "Click a point in a graph to select or deselect it."
        End If
    End Sub

    ''' <summary>
    ''' A path that doesn't exist leaves the status text as it was.
    ''' </summary>
    Private Sub TextBoxFilterFile_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TextBoxFilterFile.TextChanged
        ' The name is read when saving; this only tells that the file is there already.
        If File.Exists(Trim(TextBoxFilterFile.Text)) Then
            ToolStripStatusLabelProgress.Text = "Progress: Result file exists, saving asks to overwrite it."
        End If
    End Sub
End Class
