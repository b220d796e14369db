' Handles mouse interaction on the charts, the sign-flip pass and the pick-point grid for the
' form. Mouse moves and leaves track the last hovered point in iDataLastPoint or iGPSLastPoint and
' pass it to DataMoveOn. Left clicks either copy a gList entry into the Begin or End row of
' DataGridViewPickPoint, when a Begin or End radio button is checked, or toggle that entry's
' selection through DataSelected. FlipDataToTextBox works out the result columns, runs every gList
' line through doFlipSignAdjust and collects the rebuilt rows in gListAdjust, driving the status
' label and progress bar as it goes. The chart handlers rely on chart point indices matching gList
' positions one to one, and on the bDataLoaded and bGPSLoaded flags being set once the charts hold
' data.
Partial Public Class FrmSignFlip
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Keeps exactly one hovered point on the data chart marked. The previous point is passed to
    ''' DataMoveOn with False before the new one gets True. Moves that hit anything other than a
    ''' point leave the last point as it is. Any exception is swallowed so hovering never interrupts
    ''' the user.
    ''' </summary>
    Private Sub ChartData_MouseMove(ByVal sender As System.Object, ByVal e As ChartFX.WinForms.HitTestEventArgs) Handles ChartData.MouseMove
        Try
            If bDataLoaded = False Then
                Exit Sub
            End If

            ' The incoming args are replaced by a fresh hit test at the absolute mouse position,
            ' so HitType and Point describe what lies under the cursor.
            e = DirectCast(sender, ChartFX.WinForms.Chart).HitTest(e.AbsoluteLocation.X, e.AbsoluteLocation.Y, True)

            Select Case e.HitType
                Case ChartFX.WinForms.HitType.Point
                    If (iDataLastPoint <> -1) Then
                        DataMoveOn(iDataLastPoint, False)
                    End If
                    DataMoveOn(e.Point, True)
                    ' Remembered so the next move or a MouseLeave can pass this point back to
                    ' DataMoveOn with False; -1 means no point is held.
                    iDataLastPoint = e.Point
            End Select
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' A left click on a point does one of two things. In pick mode (Begin or End checked) it
    ''' copies that gList entry into a row of the pick grid. Otherwise it flips the entry's Selected
    ''' state through DataSelected.
    ''' </summary>
    Private Sub ChartData_MouseUp(ByVal sender As System.Object, ByVal e As ChartFX.WinForms.HitTestEventArgs) Handles ChartData.MouseUp
        Try
            If bDataLoaded = False Then
                Exit Sub
            End If

            ' Pick mode. The point index is used directly as the gList position, so the chart must
            ' have been plotted in gList order.
            If RadioButtonBegin.Checked = True Or RadioButtonEnd.Checked = True Then
                e = DirectCast(sender, ChartFX.WinForms.Chart).HitTest(e.AbsoluteLocation.X, e.AbsoluteLocation.Y, True)
                If (e.Button = MouseButtons.Left) Then
                    If (e.HitType = ChartFX.WinForms.HitType.Point) Then
                        Dim flipSignList As DataGridViewSignFlipList
                        flipSignList = DirectCast(gList.Item(e.Point), DataGridViewSignFlipList)
                        If RadioButtonBegin.Checked = True Then
                            ' Rows.Count - 2 is taken as the Begin row and Rows.Count - 1 as the
                            ' End row, matching the two rows InitPolyGridView appends last. Cells
                            ' are found by the column names given there.
                            DataGridViewPickPoint.Rows.Item(DataGridViewPickPoint.Rows.Count - 2).Cells(DataGridViewPickPoint.Columns("Index").Index).Value = flipSignList.Index.ToString()
                            DataGridViewPickPoint.Rows.Item(DataGridViewPickPoint.Rows.Count - 2).Cells(DataGridViewPickPoint.Columns("Latitude").Index).Value = flipSignList.Latitude
                            DataGridViewPickPoint.Rows.Item(DataGridViewPickPoint.Rows.Count - 2).Cells(DataGridViewPickPoint.Columns("Longitude").Index).Value = flipSignList.Longitude
                            DataGridViewPickPoint.Rows.Item(DataGridViewPickPoint.Rows.Count - 2).Cells(DataGridViewPickPoint.Columns("DataYaw").Index).Value = flipSignList.DataYaw
                            DataGridViewPickPoint.Rows.Item(DataGridViewPickPoint.Rows.Count - 2).Cells(DataGridViewPickPoint.Columns("Data1").Index).Value = flipSignList.Data1
                            DataGridViewPickPoint.Rows.Item(DataGridViewPickPoint.Rows.Count - 2).Cells(DataGridViewPickPoint.Columns("Data2").Index).Value = flipSignList.Data2
                            DataGridViewPickPoint.Rows.Item(DataGridViewPickPoint.Rows.Count - 2).Cells(DataGridViewPickPoint.Columns("WholeString").Index).Value = flipSignList.WholeString

                        ElseIf RadioButtonEnd.Checked = True Then
                            DataGridViewPickPoint.Rows.Item(DataGridViewPickPoint.Rows.Count - 1).Cells(DataGridViewPickPoint.Columns("Index").Index).Value = flipSignList.Index.ToString()
                            DataGridViewPickPoint.Rows.Item(DataGridViewPickPoint.Rows.Count - 1).Cells(DataGridViewPickPoint.Columns("Latitude").Index).Value = flipSignList.Latitude
                            DataGridViewPickPoint.Rows.Item(DataGridViewPickPoint.Rows.Count - 1).Cells(DataGridViewPickPoint.Columns("Longitude").Index).Value = flipSignList.Longitude
                            DataGridViewPickPoint.Rows.Item(DataGridViewPickPoint.Rows.Count - 1).Cells(DataGridViewPickPoint.Columns("DataYaw").Index).Value = flipSignList.DataYaw
                            DataGridViewPickPoint.Rows.Item(DataGridViewPickPoint.Rows.Count - 1).Cells(DataGridViewPickPoint.Columns("Data1").Index).Value = flipSignList.Data1
                            DataGridViewPickPoint.Rows.Item(DataGridViewPickPoint.Rows.Count - 1).Cells(DataGridViewPickPoint.Columns("Data2").Index).Value = flipSignList.Data2
                            DataGridViewPickPoint.Rows.Item(DataGridViewPickPoint.Rows.Count - 1).Cells(DataGridViewPickPoint.Columns("WholeString").Index).Value = flipSignList.WholeString
                        End If

                    End If
                End If
            Else
                ' Selection mode: the entry's current Selected value decides whether DataSelected
                ' is called with False or True, so repeated clicks toggle the point.
                e = DirectCast(sender, ChartFX.WinForms.Chart).HitTest(e.AbsoluteLocation.X, e.AbsoluteLocation.Y, True)
                If (e.Button = MouseButtons.Left) Then
                    If (DirectCast(gList.Item(e.Point), DataGridViewSignFlipList).Selected = True) Then
                        DataSelected(e.Point, False)
                    Else
                        DataSelected(e.Point, True)
                    End If
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same pick and toggle logic as ChartData_MouseUp, applied to the GPS chart and guarded by
    ''' bGPSLoaded. Here the selection branch also requires a point hit, and a failure is reported
    ''' in a message box instead of being ignored.
    ''' </summary>
    Private Sub ChartGPS_MouseUp(ByVal sender As System.Object, ByVal e As ChartFX.WinForms.HitTestEventArgs) Handles ChartGPS.MouseUp
        Try
            If bGPSLoaded = False Then
                Exit Sub
            End If

            If RadioButtonBegin.Checked = True Or RadioButtonEnd.Checked = True Then
                e = DirectCast(sender, ChartFX.WinForms.Chart).HitTest(e.AbsoluteLocation.X, e.AbsoluteLocation.Y, True)
                If (e.Button = MouseButtons.Left) Then
                    If (e.HitType = ChartFX.WinForms.HitType.Point) Then
                        Dim flipSignList As DataGridViewSignFlipList
                        flipSignList = DirectCast(gList.Item(e.Point), DataGridViewSignFlipList)
                        If RadioButtonBegin.Checked = True Then
                            ' Index is stored as its raw value here, while the data chart handler
                            ' stores it as a string.
                            DataGridViewPickPoint.Rows.Item(DataGridViewPickPoint.Rows.Count - 2).Cells(DataGridViewPickPoint.Columns("Index").Index).Value = flipSignList.Index
                            DataGridViewPickPoint.Rows.Item(DataGridViewPickPoint.Rows.Count - 2).Cells(DataGridViewPickPoint.Columns("Latitude").Index).Value = flipSignList.Latitude
                            DataGridViewPickPoint.Rows.Item(DataGridViewPickPoint.Rows.Count - 2).Cells(DataGridViewPickPoint.Columns("Longitude").Index).Value = flipSignList.Longitude
                            DataGridViewPickPoint.Rows.Item(DataGridViewPickPoint.Rows.Count - 2).Cells(DataGridViewPickPoint.Columns("DataYaw").Index).Value = flipSignList.DataYaw
                            DataGridViewPickPoint.Rows.Item(DataGridViewPickPoint.Rows.Count - 2).Cells(DataGridViewPickPoint.Columns("Data1").Index).Value = flipSignList.Data1
                            DataGridViewPickPoint.Rows.Item(DataGridViewPickPoint.Rows.Count - 2).Cells(DataGridViewPickPoint.Columns("Data2").Index).Value = flipSignList.Data2
                            DataGridViewPickPoint.Rows.Item(DataGridViewPickPoint.Rows.Count - 2).Cells(DataGridViewPickPoint.Columns("WholeString").Index).Value = flipSignList.WholeString

                        ElseIf RadioButtonEnd.Checked = True Then
                            DataGridViewPickPoint.Rows.Item(DataGridViewPickPoint.Rows.Count - 1).Cells(DataGridViewPickPoint.Columns("Index").Index).Value = flipSignList.Index
                            DataGridViewPickPoint.Rows.Item(DataGridViewPickPoint.Rows.Count - 1).Cells(DataGridViewPickPoint.Columns("Latitude").Index).Value = flipSignList.Latitude
                            DataGridViewPickPoint.Rows.Item(DataGridViewPickPoint.Rows.Count - 1).Cells(DataGridViewPickPoint.Columns("Longitude").Index).Value = flipSignList.Longitude
                            DataGridViewPickPoint.Rows.Item(DataGridViewPickPoint.Rows.Count - 1).Cells(DataGridViewPickPoint.Columns("DataYaw").Index).Value = flipSignList.DataYaw
                            DataGridViewPickPoint.Rows.Item(DataGridViewPickPoint.Rows.Count - 1).Cells(DataGridViewPickPoint.Columns("Data1").Index).Value = flipSignList.Data1
                            DataGridViewPickPoint.Rows.Item(DataGridViewPickPoint.Rows.Count - 1).Cells(DataGridViewPickPoint.Columns("Data2").Index).Value = flipSignList.Data2
                            DataGridViewPickPoint.Rows.Item(DataGridViewPickPoint.Rows.Count - 1).Cells(DataGridViewPickPoint.Columns("WholeString").Index).Value = flipSignList.WholeString
                        End If

                    End If
                End If
            Else
                e = DirectCast(sender, ChartFX.WinForms.Chart).HitTest(e.AbsoluteLocation.X, e.AbsoluteLocation.Y, True)
                If (e.HitType = ChartFX.WinForms.HitType.Point And e.Button = MouseButtons.Left) Then
                    If (DirectCast(gList.Item(e.Point), DataGridViewSignFlipList).Selected = True) Then
                        DataSelected(e.Point, False)
                    Else
                        DataSelected(e.Point, True)
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message + " in ChartGPS_MouseUp")
        End Try
    End Sub

    Private Sub ToolStripButtonCorssHair_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButtonCorssHair.Click
        ' Both charts follow the toggle button's checked state, so crosshairs are always on or off
        ' together.
        ChartGPS.Crosshairs = ToolStripButtonCorssHair.Checked
        ChartData.Crosshairs = ToolStripButtonCorssHair.Checked
    End Sub

    ''' <summary>
    ''' Clears the GPS hover state so a later hover does not pass a stale index to DataMoveOn.
    ''' </summary>
    Private Sub ChartGPS_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles ChartGPS.MouseLeave
        Try
            If bGPSLoaded = False Then
                Exit Sub
            End If

            If (iGPSLastPoint <> -1) Then
                DataMoveOn(iGPSLastPoint, False)
            End If
            ' Reset to -1 even when no point was held, so the next hover starts from a clean
            ' state.
            iGPSLastPoint = -1
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Data-chart counterpart of ChartGPS_MouseLeave: releases the hovered point and resets
    ''' iDataLastPoint to -1.
    ''' </summary>
    Private Sub ChartData_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles ChartData.MouseLeave
        Try
            If bDataLoaded = False Then
                Exit Sub
            End If
            If (iDataLastPoint <> -1) Then
                DataMoveOn(iDataLastPoint, False)
            End If
            iDataLastPoint = -1
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ToolStripMenuItemReload_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItemReload.Click
        ' Reload re-runs the form's Load handler, passing on this click's sender and args.
        FrmSignFlip_Load(sender, e)
    End Sub

    ''' <summary>
    ''' Sets the progress bar range. It must be called before SetGenerateProgressBar, because a
    ''' WinForms progress bar throws when Value is set outside Minimum..Maximum.
    ''' </summary>
    Private Sub InitGenerateProgressBar(ByVal min As Integer, ByVal max As Integer)
        ToolStripProgressBarGenerate.Minimum = min
        ToolStripProgressBarGenerate.Maximum = max
    End Sub

    Private Sub SetGenerateProgressBar(ByVal val As Integer)
        ToolStripProgressBarGenerate.Value = val
    End Sub

    ''' <summary>
    ''' Moves the bar back to its minimum at the start of a run.
    ''' </summary>
    Private Sub StartGenerateProgressBar()
        ToolStripProgressBarGenerate.Value = Me.ToolStripProgressBarGenerate.Minimum
    End Sub

    ''' <summary>
    ''' Forces the bar to full at the end, whatever the last value set was.
    ''' </summary>
    Private Sub EndGenerateProgressBar()
        ToolStripProgressBarGenerate.Value = ToolStripProgressBarGenerate.Maximum
    End Sub

    ''' <summary>
    ''' Runs the flip and saves the result through ButtonSaveToFile_Click only when
    ''' FlipDataToTextBox reports rows were produced. Failures are swallowed.
    ''' </summary>
    Private Sub ButtonApplyToGraph_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonApplyToGraph.Click
        Try
            If FlipDataToTextBox() = True Then
                ButtonSaveToFile_Click(sender, e)
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Builds gListAdjust from gList, one adjusted row per source row, and returns True only when
    ''' at least one row was produced and no exception escaped. gListAdjust is cleared first, so
    ''' each run replaces the previous result.
    ''' </summary>
    Public Function FlipDataToTextBox() As Boolean
        FlipDataToTextBox = False
        Try
            ToolStripStatusLabelProgress.Text = "Progress: Start filter coordinates by polygon selected."

            Dim iSearchColumn1 As Integer = 0
            Dim iSearchColumn2 As Integer = 0
            'this is for polygon insert directly after column1 and column 2
            If RadioButtonReplaceAt.Checked = True Then
                If ValueIP1.SelectedIndex <> -1 Then
                    ' In replace-at mode each result goes directly after its source column, hence
                    ' SelectedIndex + 1. A column that is not chosen gets -1, which tells
                    ' doFlipSignAdjust to leave that slot out.
                    iSearchColumn1 = ValueIP1.SelectedIndex + 1
                Else
                    iSearchColumn1 = -1
                End If

                If ValueIP2.SelectedIndex <> -1 Then
                    iSearchColumn2 = ValueIP2.SelectedIndex + 1
                Else
                    iSearchColumn2 = -1
                End If

                ' With both, the later result moves one place on for the column inserted before it.
                If iSearchColumn1 <> -1 And iSearchColumn2 <> -1 Then
                    ' Example: IP1 at index 3 and IP2 at index 5 give 4 and 6, and 6 is raised to
                    ' 7, so flipped field 5 still lands right after field 5. With equal indices
                    ' the first result is the one moved.
                    If iSearchColumn2 > iSearchColumn1 Then iSearchColumn2 = iSearchColumn2 + 1 Else iSearchColumn1 = iSearchColumn1 + 1
                End If

            Else
                Try
                    If ValueIP1.SelectedIndex <> -1 Then
                        ' Insert mode: InsertPosition is read as 1-based text and turned into a
                        ' 0-based column. If the text does not parse, the inner Catch leaves both
                        ' columns at whatever they held when it failed, starting from 0.
                        iSearchColumn1 = CInt(Me.InsertPosition.Text) - 1
                    Else
                        iSearchColumn1 = -1
                    End If

                    If ValueIP2.SelectedIndex <> -1 Then
                        If iSearchColumn1 <> -1 Then
                            ' With both values chosen, the second result sits in the column right
                            ' after the first.
                            iSearchColumn2 = iSearchColumn1 + 1
                        Else
                            iSearchColumn2 = CInt(Me.InsertPosition.Text) - 1
                        End If
                    Else
                        iSearchColumn2 = -1
                    End If

                Catch ex As Exception
                End Try

            End If

            Dim strIP1 As String = ""
            Dim strIP2 As String = ""

            ' strIP1 and strIP2 come from the matching fields of BASEDataline, passed through
            ' Common.getNumberFormat. They are then handed to doFlipSignAdjust as the format
            ' strings for FmtForT. With a space separator the base line goes through
            ' Common.RemoveContinueSpace first, as each data line does inside doFlipSignAdjust, so
            ' the field indices line up.
            If Functions1.gSEPARATOR = " " Then
                Dim strTempBASELine As String
                strTempBASELine = Common.RemoveContinueSpace(BASEDataline.Trim)
                If ValueIP1.SelectedIndex <> -1 Then
                    strIP1 = Common.getNumberFormat(strTempBASELine.Split(Functions1.gSEPARATOR)(ValueIP1.SelectedIndex))
                End If
                If ValueIP2.SelectedIndex <> -1 Then
                    strIP2 = Common.getNumberFormat(strTempBASELine.Split(Functions1.gSEPARATOR)(ValueIP2.SelectedIndex))
                End If
            Else
                If ValueIP1.SelectedIndex <> -1 Then
                    strIP1 = Common.getNumberFormat(BASEDataline.Split(Functions1.gSEPARATOR)(ValueIP1.SelectedIndex))
                End If
                If ValueIP2.SelectedIndex <> -1 Then
                    strIP2 = Common.getNumberFormat(BASEDataline.Split(Functions1.gSEPARATOR)(ValueIP2.SelectedIndex))
                End If
            End If

            ' The range ends at gList.Count - 1 because the loop reports the 0-based row index,
            ' which never goes past that value.
            InitGenerateProgressBar(0, gList.Count - 1)
            StartGenerateProgressBar()
            Dim iRow As Integer = 0
            Dim strLatitude As String = ""
            Dim strLongitude As String = ""
            Dim strDataYaw As String = ""
            Dim strData1 As String = ""
            Dim strData2 As String = ""

            gListAdjust.Clear()
            While iRow < gList.Count
                Dim flipSignList As DataGridViewSignFlipList
                flipSignList = DirectCast(gList.Item(iRow), DataGridViewSignFlipList)

                ' Every row is rebuilt, not only selected ones. Selected rows get negated values
                ' in the result columns, while unselected rows get the same values copied
                ' unchanged, so all output lines have the same column layout.
                Dim tempString As String = doFlipSignAdjust(flipSignList.Selected, flipSignList.WholeString, _
                    Functions1.gSEPARATOR, ValueIP1.SelectedIndex, iSearchColumn1, _
                    ValueIP2.SelectedIndex, iSearchColumn2, strIP1, strIP2)
                Dim temList() As String = tempString.Split(Functions1.gSEPARATOR)

                If Latitude.SelectedIndex <> -1 Then
                    ' Latitude, longitude and yaw are read from the adjusted line using the combo
                    ' box indices as they stand. Data1 and Data2 are read from the result columns,
                    ' so they show the flipped values.
                    strLatitude = temList(Latitude.SelectedIndex)
                End If
                If Longitude.SelectedIndex <> -1 Then
                    strLongitude = temList(Longitude.SelectedIndex)
                End If
                If iSearchColumn1 <> -1 Then
                    strData1 = temList(iSearchColumn1)
                Else
                    strData1 = ""
                End If
                If iSearchColumn2 <> -1 Then
                    strData2 = temList(iSearchColumn2)
                Else
                    strData2 = ""
                End If
                If ValueYaw.SelectedIndex <> -1 Then
                    strDataYaw = temList(ValueYaw.SelectedIndex)
                Else
                    strDataYaw = ""
                End If


                ' The new entry keeps the source row index iRow and starts unselected. It holds
                ' the whole adjusted line trimmed.
                gListAdjust.Add(New DataGridViewSignFlipList(False, iRow, strLatitude, strLongitude, strDataYaw, strData1, strData2, Trim(tempString)))
                SetGenerateProgressBar(iRow)
                iRow = iRow + 1
            End While

            ' gListAdjust has one entry per gList entry, so the result is True exactly when gList
            ' was not empty.
            If gListAdjust.Count > 0 Then
                ToolStripStatusLabelProgress.Text = "Progress: Sign flip is finished, please assign a file name to it."
                FlipDataToTextBox = True
            Else
                ToolStripStatusLabelProgress.Text = "Progress: sign flip done,but no data found in the area."
            End If

            EndGenerateProgressBar()
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Non-negative values get an extra leading 0 in the format. Example with the format 0.00: -1.5
    ''' gives -1.50 and 1.5 gives 01.50, both five characters wide.
    ''' </summary>
    Function FmtForT(ByVal Temp As Double, ByVal strFmt As String) As String
        FmtForT = CStr(IIf(Temp < 0, Format(Temp, strFmt), Format(Temp, "0" + strFmt)))
    End Function
    ''' <summary>
    ''' Returns strData rebuilt with one or two extra fields inserted at positions iResultIdx1 and
    ''' iResultIdx2. Each extra field copies the field at iIndex1 or iIndex2 and is negated when
    ''' bFlip is True. A negative result position means that slot is not used. Example: "10 2.5 7"
    ''' with bFlip True, iIndex1 0, iResultIdx1 1, iIndex2 2, iResultIdx2 1 becomes "10 -10 -7 2.5
    ''' 7". On any exception the function returns strData instead.
    ''' </summary>
    Public Function doFlipSignAdjust(ByVal bFlip As Boolean, ByVal strData As String, ByVal strSplitter As String, _
        ByVal iIndex1 As Integer, ByVal iResultIdx1 As Integer, ByVal iIndex2 As Integer, ByVal iResultIdx2 As Integer, _
        Optional ByVal strFormat1 As String = "", Optional ByVal strFormat2 As String = "") As String
        doFlipSignAdjust = ""
        Dim strTemp As String = ""
        Dim strTemp2 As String = ""
        Try
            ' With no result position in use, the line is returned untouched, without the space
            ' handling below.
            If iResultIdx1 < 0 And iResultIdx2 < 0 Then
                doFlipSignAdjust = strData
                Exit Function
            End If

            ' Only the first character of strSplitter is used to split. The whole strSplitter is
            ' used when joining.
            If strSplitter(0) = " " Then
                strData = Common.RemoveContinueSpace(strData)
            End If
            Dim temList() As String = strData.Trim.Split(strSplitter(0))
            Dim NewList() As String
            ' NewList holds the source fields and one slot for each result position in use. It is
            ' sized before either result is placed, as the first may go after the second.
            Array.Resize(NewList, temList.Length + IIf(iResultIdx1 >= 0, 1, 0) + IIf(iResultIdx2 >= 0, 1, 0))
            ' Equal positions would let the second result overwrite the first, so the second is
            ' moved one slot on.
            If iResultIdx2 = iResultIdx1 Then
                iResultIdx2 = iResultIdx1 + 1
            End If
            If iResultIdx1 >= 0 Then
                If bFlip = True Then
                    If strFormat1 = "" Then
                        ' CDbl throws on a non-numeric field, which sends the whole line to the
                        ' Catch and leaves it unadjusted.
                        strTemp = CStr(-1 * CDbl(temList(iIndex1)))
                    Else
                        strTemp = FmtForT((-1 * CDbl(temList(iIndex1))), strFormat1)
                    End If
                Else
                    strTemp = temList(iIndex1)
                End If
                NewList(iResultIdx1) = strTemp
            End If

            If iResultIdx2 >= 0 Then
                If bFlip = True Then
                    If strFormat2 = "" Then
                        strTemp2 = CStr(-1 * CDbl(temList(iIndex2)))
                    Else
                        strTemp2 = FmtForT((-1 * CDbl(temList(iIndex2))), strFormat2)
                    End If
                Else
                    strTemp2 = temList(iIndex2)
                End If
                NewList(iResultIdx2) = strTemp2
            End If


            Dim j As Integer = 0

            ' Source fields are copied in order into the slots not taken by a result. j skips any
            ' result position it reaches. In the example above, j skips 1 and 2, so 2.5 goes to
            ' slot 3 and 7 to slot 4.
            For i As Integer = 0 To temList.Length - 1
                If iResultIdx1 >= 0 And iResultIdx2 >= 0 Then
                    Do Until (j <> iResultIdx1) And (j <> iResultIdx2)
                        j = j + 1
                    Loop
                ElseIf iResultIdx1 >= 0 Then
                    Do Until j <> iResultIdx1
                        j = j + 1
                    Loop
                ElseIf iResultIdx2 >= 0 Then
                    Do Until j <> iResultIdx2
                        j = j + 1
                    Loop
                End If
                NewList(j) = temList(i)
                j = j + 1
            Next

            ' Joins the slots with strSplitter, with none after the last. A result position past
            ' the end of NewList has already thrown, so the Catch returns strData.
            For i As Integer = 0 To NewList.Length - 2
                doFlipSignAdjust += NewList(i) + strSplitter
            Next

            doFlipSignAdjust += NewList(NewList.Length - 1)

        Catch ex As Exception
            doFlipSignAdjust = strData
            Exit Function
        End Try

        Exit Function


    End Function


    ''' <summary>
    ''' Rebuilds the pick-point grid with eight named text columns. The chart MouseUp handlers look
    ''' cells up by these names. Only Type can be edited.
    ''' </summary>
    Private Sub InitPolyGridView()
        Try
            Dim TempDataGridViewColumn As DataGridViewTextBoxColumn
            DataGridViewPickPoint.AutoGenerateColumns = False
            DataGridViewPickPoint.Columns.Clear()
            TempDataGridViewColumn = New DataGridViewTextBoxColumn()
            TempDataGridViewColumn.Name = "Type"
            TempDataGridViewColumn.DataPropertyName = "Type"
            DataGridViewPickPoint.Columns.Add(TempDataGridViewColumn)
            DataGridViewPickPoint.Columns("Type").ReadOnly = False

            TempDataGridViewColumn = New DataGridViewTextBoxColumn()
            TempDataGridViewColumn.Name = "Index"
            TempDataGridViewColumn.DataPropertyName = "Index"
            DataGridViewPickPoint.Columns.Add(TempDataGridViewColumn)
            DataGridViewPickPoint.Columns("Index").ReadOnly = True

            TempDataGridViewColumn = New DataGridViewTextBoxColumn()
            TempDataGridViewColumn.Name = "Latitude"
            TempDataGridViewColumn.DataPropertyName = "Latitude"
            DataGridViewPickPoint.Columns.Add(TempDataGridViewColumn)
            DataGridViewPickPoint.Columns("Latitude").ReadOnly = True

            TempDataGridViewColumn = New DataGridViewTextBoxColumn()
            TempDataGridViewColumn.Name = "Longitude"
            TempDataGridViewColumn.DataPropertyName = "Longitude"
            DataGridViewPickPoint.Columns.Add(TempDataGridViewColumn)
            DataGridViewPickPoint.Columns("Longitude").ReadOnly = True

            TempDataGridViewColumn = New DataGridViewTextBoxColumn()
            TempDataGridViewColumn.Name = "DataYaw"
            TempDataGridViewColumn.DataPropertyName = "DataYaw"
            DataGridViewPickPoint.Columns.Add(TempDataGridViewColumn)
            DataGridViewPickPoint.Columns("DataYaw").ReadOnly = True

            TempDataGridViewColumn = New DataGridViewTextBoxColumn()
            TempDataGridViewColumn.Name = "Data1"
            TempDataGridViewColumn.DataPropertyName = "Data1"
            DataGridViewPickPoint.Columns.Add(TempDataGridViewColumn)
            DataGridViewPickPoint.Columns("Data1").ReadOnly = True

            TempDataGridViewColumn = New DataGridViewTextBoxColumn()
            TempDataGridViewColumn.Name = "Data2"
            TempDataGridViewColumn.DataPropertyName = "Data2"
            DataGridViewPickPoint.Columns.Add(TempDataGridViewColumn)
            DataGridViewPickPoint.Columns("Data2").ReadOnly = True

            TempDataGridViewColumn = New DataGridViewTextBoxColumn()
            TempDataGridViewColumn.Name = "WholeString"
            TempDataGridViewColumn.DataPropertyName = "WholeString"
            DataGridViewPickPoint.Columns.Add(TempDataGridViewColumn)
            DataGridViewPickPoint.Columns("WholeString").ReadOnly = True

            Dim intRow As Integer
            ' Exactly two rows are added, Begin and then End, which the MouseUp handlers address
            ' as the last two rows.
            intRow = DataGridViewPickPoint.Rows.Add()
            DataGridViewPickPoint.Rows(intRow).Cells(DataGridViewPickPoint.Columns("Type").Index).Value = "Begin"
            intRow = DataGridViewPickPoint.Rows.Add()
            DataGridViewPickPoint.Rows(intRow).Cells(DataGridViewPickPoint.Columns("Type").Index).Value = "End"
        Catch ex As Exception
            ' If building the columns fails, the grid falls back to generating its columns
            ' automatically.
            DataGridViewPickPoint.AutoGenerateColumns = True
        End Try
    End Sub

    Private Sub DataGridViewPolyPointUpdate()


    End Sub

    Private Sub DataGridViewPolyPoint_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub

    ''' <summary>
    ''' Marks every selected gList entry on the charts with a size 2 Marble marker and no border, at
    ''' the same point index. The GPS and yaw charts use series 0, and the data chart uses series 1
    ''' for IP1 and series 2 for IP2. Each chart has its own Try, so a failure on one still lets the
    ''' others be marked.
    ''' </summary>
    Private Sub DrawSelectedByGridView()
        Dim i As Integer
        For i = 0 To gList.Count - 1
            If CType(gList(i), DataGridViewSignFlipList).Selected = True Then
                Try
                    If bGPSLoaded = True Then
                        ChartGPS.Points.Item(0, i).MarkerSize = 2
                        ChartGPS.Points.Item(0, i).MarkerShape = ChartFX.WinForms.MarkerShape.Marble
                        ChartGPS.Points.Item(0, i).Border.Visible = False
                    End If
                Catch ex As Exception
                End Try

                Try
                    If bYawLoaded = True Then
                        If ValueYaw.SelectedIndex <> -1 Then
                            ChartYaw.Points.Item(0, i).MarkerSize = 2
                            ChartYaw.Points.Item(0, i).MarkerShape = ChartFX.WinForms.MarkerShape.Marble
                            ChartYaw.Points.Item(0, i).Border.Visible = False
                        End If
                    End If
                Catch ex As Exception
                End Try
                Try
                    If bDataLoaded = True Then
                        If ValueIP1.SelectedIndex <> -1 Then
                            ChartData.Points.Item(1, i).MarkerSize = 2
                            ChartData.Points.Item(1, i).MarkerShape = ChartFX.WinForms.MarkerShape.Marble
                            ChartData.Points.Item(1, i).Border.Visible = False
                        End If
                        If ValueIP2.SelectedIndex <> -1 Then
                            ChartData.Points.Item(2, i).MarkerSize = 2
                            ChartData.Points.Item(2, i).MarkerShape = ChartFX.WinForms.MarkerShape.Marble
                            ChartData.Points.Item(2, i).Border.Visible = False
                        End If
                    End If
                Catch ex As Exception
                End Try
            End If
        Next
    End Sub

    ''' <summary>
    ''' Clears all five column choices and the graphs. Later loads and the flip pass treat -1 as not
    ''' chosen.
    ''' </summary>
    Private Sub ButtonReset_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonReset.Click
        Longitude.SelectedIndex = (-1)
        Latitude.SelectedIndex = (-1)
        ValueYaw.SelectedIndex = (-1)
        ValueIP1.SelectedIndex = (-1)
        ValueIP2.SelectedIndex = (-1)

        ClearGraph()
        ToolStripStatusLabelProgress.Text = "Data and graph reset"
    End Sub

    ''' <summary>
    ''' Removes the selected entries from the filter grid's list, then rebuilds the charts and
    ''' redraws the markers for what remains.
    ''' </summary>
    Private Sub ToolStripButtonRemoveSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            If bGridLoaded = True Then
                Common.WaitCursor(Me.Cursor)

                Dim filterList As ArrayList = Nothing
                filterList = DirectCast(DataGridViewFilter.DataSource, ArrayList)
                Dim i As Integer = 0
                Dim tempRow As DataGridViewSignFlipList

                ' i only advances when nothing is removed, because RemoveAt shifts later items
                ' down. Example: A(selected), B(selected), C removes A at 0, then B at 0, then
                ' keeps C and stops. DataSelected is called with False on each entry before it is
                ' removed.
                While i < filterList.Count
                    tempRow = DirectCast(filterList.Item(i), DataGridViewSignFlipList)
                    If tempRow.Selected = True Then
                        DataSelected(tempRow.Index, False)
                        filterList.RemoveAt(i)
                    Else
                        i = i + 1
                    End If
                End While
                Try
                    If filterList.Count > 0 Then
                        ' The grid is unbound before Rows.Clear, since WinForms does not allow
                        ' clearing rows while a DataSource is bound. It is rebound only when
                        ' entries remain.
                        DataGridViewFilter.AutoGenerateColumns = False
                        DataGridViewFilter.DataSource = Nothing
                        DataGridViewFilter.Rows.Clear()
                        Me.addColumnToDataGridView()
                        DataGridViewFilter.DataSource = filterList
                        DataGridViewFilter.Update()
                    End If
                Catch ex As Exception
                End Try

                'now to draw the new chartgps, and the new chartdata 
                ChartGPS.Points.Clear()
                ChartGPS.Data.Clear()
                ChartData.Data.Clear()
                ChartData.Points.Clear()

                ' The GPS chart is always reloaded. The data chart is reloaded only when a yaw,
                ' IP1 or IP2 column is chosen.
                bGPSLoaded = LoadDataToGPS()
                If ValueYaw.SelectedIndex <> -1 Or ValueIP1.SelectedIndex <> -1 Or ValueIP2.SelectedIndex <> -1 Then
                    bDataLoaded = LoadDataToDataValue()
                End If

                ' Runs after the reload so the selection markers are applied to the newly loaded
                ' points.
                DrawSelectedByGridView()

                ChartGPS.Refresh()
                ChartData.Refresh()

                '... then restore the cursor
                Common.RestoreCursor(Me.Cursor)
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Copies header lines from File2GraphNAME to sw, reading from the start. Only lines containing
    ''' "/" are written, and copying stops before the first line equal to BASEDataline, or at end of
    ''' file. Example: "a/b", "x", then the base line writes only "a/b". The reader is closed in
    ''' Finally, but sw is left open for the caller.
    ''' </summary>
    Sub ReadHeadFileAndWriteToNew(ByRef sw As IO.StreamWriter)
        Dim sr1 As IO.StreamReader = IO.File.OpenText(File2GraphNAME)
        sr1.BaseStream.Position = 0
        Try
            Dim input As String = sr1.ReadLine
            Do Until input Is Nothing
                Try
                    If input <> BASEDataline Then
                        If input.Contains("/") Then
                            sw.WriteLine(input)
                        End If
                    Else
                        Exit Do
                    End If
                Catch
                End Try
                input = sr1.ReadLine
            Loop
        Catch
        Finally
            sr1.Close()
        End Try
    End Sub

    Private Sub ToolStripLabelAttach_Click(sender As Object, e As EventArgs)

    End Sub

End Class
