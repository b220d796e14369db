' Shows up to four numeric fields from incoming delimited text lines as live values and as a
' scrolling four-series line chart. Other code stores each line in GraphData and then raises
' updatePic; on each PicTimer1 tick, Graph_Updating takes the latest line and splits it on
' gSEPARATOR. It picks each field by its 1-based position from the Mag position boxes and writes
' it into the mm labels. MagScale reads the labels back and hands the numbers to PlotMagValues,
' which adds them to the chart. Colours, field positions and the delimiter are restored from saved
' settings on load and saved again from the click handlers.
Imports System.Threading
Imports System.Math
Imports System.Data.OleDb
Imports ChartFX.WinForms
Imports AxOscilloscope2D
Public Class frmRealTime
    ''' <summary>
    ''' Interval in milliseconds offered as the default in the update-interval input box; it changes
    ''' only after a valid new interval is applied to PicTimer1.
    ''' </summary>
    Dim gRealGraphInterval As Long = 1000

    Dim pre_mm1 As String
    Dim pre_mm2 As String
    Dim pre_mm3 As String
    Dim pre_mm4 As String

    Dim Hour As String
    Dim Time As String
    ''' <summary>
    ''' Next chart index to fill while the chart is still filling up; once it passes LEN_CHART2 the
    ''' chart scrolls instead, and it is never reset.
    ''' </summary>
    Public counter3 As Integer = 0
    ''' <summary>
    ''' Chart width in points, changed by NumericUpDownScaleX; the fill and scroll loops use it as
    ''' their highest index, inclusive.
    ''' </summary>
    Dim LEN_CHART2 As Long = 600
    Private strGraphData As String = ""
    Private LockGraphData As New Object 'lock for Graphdata
    Private bUpdatePic As Boolean = False
    Private LockUpdatePic As New Object

    ''' <summary>
    ''' Clears the shared graphing flag, keeps the DOS end-line choice in DataFormat and stops the
    ''' tick so no more lines are plotted.
    ''' </summary>
    Private Sub frmRealTime_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        'Stop Realtime Graphing, so to release capture port
        RealTimeGraphing = False
        DataFormat.Product_Default_DosEndLine = Me.DosEndLineToolStripMenuItem.Checked
        PicTimer1.Enabled = False
    End Sub
    ''' <summary>
    ''' Marks graphing as on, restores saved settings and builds an empty chart before the timer
    ''' starts. Any failure leaves the form as the designer built it.
    ''' </summary>
    Private Sub Graph_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Dim x As Integer

            x = 0

            CheckForIllegalCrossThreadCalls = True

            RealTimeGraphing = True

            Me.DosEndLineToolStripMenuItem.Checked = DataFormat.Product_Default_DosEndLine

            Try

                ' A failure anywhere in this inner block skips the settings after it. For example,
                ' a saved position outside a box's range throws on assignment, and the remaining
                ' boxes keep their designer values.
                Delimiter_Load(gSEPARATOR)
                ' The colours chosen with the swatches are read back first.
                Color_M1.ForeColor = Color.FromArgb(GetSetting(Me.ProductName, "Defaults", "Color_M1", Color_M1.ForeColor.ToArgb))
                Color_M2.ForeColor = Color.FromArgb(GetSetting(Me.ProductName, "Defaults", "Color_M2", Color_M2.ForeColor.ToArgb))
                Color_M3.ForeColor = Color.FromArgb(GetSetting(Me.ProductName, "Defaults", "Color_M3", Color_M3.ForeColor.ToArgb))
                Color_M4.ForeColor = Color.FromArgb(GetSetting(Me.ProductName, "Defaults", "Color_M4", Color_M4.ForeColor.ToArgb))

                ' With no saved value, Val("") gives 0, which leaves that reading switched off.
                Mag1Position.Value = Val(GetSetting(Me.ProductName, "Setting", "Magnetics1", ""))
                Mag2Position.Value = Val(GetSetting(Me.ProductName, "Setting", "Magnetics2", ""))
                Mag3Position.Value = Val(GetSetting(Me.ProductName, "Setting", "Magnetics3", ""))
                Mag4Position.Value = Val(GetSetting(Me.ProductName, "Setting", "Magnetics4", ""))

            Catch ex As Exception

            End Try

            With picGraph
                .Reset()
                .Gallery = Gallery.Lines

                .AllSeries.Line.Width = 1
                .AllSeries.MarkerShape = MarkerShape.None

                .AxisY.LabelsFormat.Decimals = 4

                .AxisY.LabelsFormat.Format = AxisFormat.Number
                .LegendBox.Visible = False
                .AxisY.LabelsFormat.Format = AxisFormat.Number
                .Data.Points = LEN_CHART2
                .Data.Series = 4

                .Series(0).Color = Color_M1.ForeColor
                .Series(1).Color = Color_M2.ForeColor
                .Series(2).Color = Color_M3.ForeColor
                .Series(3).Color = Color_M4.ForeColor

                .Data.Clear()
            End With

            ' Every point starts empty, so nothing is drawn before the first line is plotted.
            For x = 0 To LEN_CHART2
                picGraph.Data(0, x) = Nothing
                picGraph.Data(1, x) = Nothing
                picGraph.Data(2, x) = Nothing
                picGraph.Data(3, x) = Nothing
            Next
            ' The timer starts only after the chart is fully set up, so no tick can plot into a
            ' half-built chart.
            PicTimer1.Enabled = True
            NumericUpDownScaleX.Value = LEN_CHART2
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Runs on each timer tick. A line is handled only if updatePic was raised since the last tick.
    ''' Lines stored between two ticks overwrite one another, so only the most recent is plotted.
    ''' </summary>
    Private Sub Graph_Updating(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicTimer1.Tick
        Dim strElem(100) As String
        Dim sTemp As String
        Dim bFieldsRead As Boolean = False

        ' The flag is cleared right after GraphData is read. A writer must therefore store
        ' GraphData before raising updatePic, or a tick could pick up the previous line.
        If updatePic Then
            sTemp = GraphData
            updatePic = False

            If Len(sTemp) > 0 Then
                sTemp = RemoveContinueSpace(sTemp)
                strElem = sTemp.Split(gSEPARATOR)
                Try
                    ' Positions are 1-based and 0 turns a reading off, so position 3 reads
                    ' strElem(2). A position past the last field throws, the remaining labels keep
                    ' their old text, and nothing is plotted for that line.
                    If Convert.ToInt32(Me.Mag1Position.Value) > 0 Then _
                  Me.mm1.Text = Format(Val(strElem(Me.Mag1Position.Value - 1)), "########.0000")
                    If Convert.ToInt32(Me.Mag2Position.Value) > 0 Then _
                  Me.mm2.Text = Format(Val(strElem(Me.Mag2Position.Value - 1)), "########.0000")
                    If Convert.ToInt32(Me.Mag3Position.Value) > 0 Then _
                  Me.mm3.Text = Format(Val(strElem(Me.Mag3Position.Value - 1)), "########.0000")
                    If Convert.ToInt32(Me.Mag4Position.Value) > 0 Then _
                  Me.mm4.Text = Format(Val(strElem(Me.Mag4Position.Value - 1)), "########.0000")
                    ' Reached only when all four enabled positions were found. A short line plots
                    ' nothing, instead of plotting a mix of new and stale values.
                    bFieldsRead = True
                Catch ex As Exception
                End Try

                Try
                    ' MagScale reads all four labels, so a switched-off reading is plotted with
                    ' whatever text its label still holds.
                    If bFieldsRead Then MagScale(mm1, mm2, mm3, mm4)
                Catch ex As Exception

                End Try

            End If
            ' The chart is redrawn even when the line was empty.
            picGraph.AxisY.Visible = True
            picGraph.Refresh()
            picGraph.Show()
        End If
    End Sub
    ''' <summary>
    ''' Parameters are untyped, so .Text is bound late at run time. Each label's text is formatted
    ''' to four decimals and passed through LabelValue again before plotting. For example, 3.14159
    ''' would be plotted as 3.1416.
    ''' </summary>
    Private Sub MagScale(ByVal mm1, ByVal mm2, ByVal mm3, ByVal mm4)
        Dim temp1 As Double
        Dim temp2 As Double
        Dim temp3 As Double
        Dim temp4 As Double

        Dim m_Mag1 As String
        Dim m_Mag2 As String
        Dim m_Mag3 As String
        Dim m_Mag4 As String

        m_Mag1 = Format(LabelValue(mm1.Text), "000#####.0000")
        m_Mag2 = Format(LabelValue(mm2.Text), "000#####.0000")
        m_Mag3 = Format(LabelValue(mm3.Text), "000#####.0000")
        m_Mag4 = Format(LabelValue(mm4.Text), "000#####.0000")


        temp1 = LabelValue(m_Mag1)
        temp2 = LabelValue(m_Mag2)
        temp3 = LabelValue(m_Mag3)
        temp4 = LabelValue(m_Mag4)

        PlotMagValues(temp1, temp2, temp3, temp4)
    End Sub

    ''' <summary>
    ''' While filling, the values go into column counter3. With LEN_CHART2 = 600, the first 601
    ''' samples fill indices 0 to 600. After that, each new sample shifts columns 1 to 600 down by
    ''' one and is written at 600. If ScaleX is raised above counter3, filling resumes at counter3.
    ''' If it is lowered below counter3, scrolling starts at once.
    ''' </summary>
    Private Sub PlotMagValues(ByVal magnetics1 As Double, ByVal magnetics2 As Double, ByVal magnetics3 As Double, ByVal magnetics4 As Double)
        Try
            If (counter3 <= LEN_CHART2) Then
                picGraph.Data(0, counter3) = magnetics1
                picGraph.Data(1, counter3) = magnetics2
                picGraph.Data(2, counter3) = magnetics3
                picGraph.Data(3, counter3) = magnetics4
                counter3 += 1
            Else
                For x As Integer = 0 To LEN_CHART2 - 1
                    picGraph.Data(0, x) = picGraph.Data(0, x + 1)
                    picGraph.Data(1, x) = picGraph.Data(1, x + 1)
                    picGraph.Data(2, x) = picGraph.Data(2, x + 1)
                    picGraph.Data(3, x) = picGraph.Data(3, x + 1)
                Next
                picGraph.Data(0, LEN_CHART2) = magnetics1
                picGraph.Data(1, LEN_CHART2) = magnetics2
                picGraph.Data(2, LEN_CHART2) = magnetics3
                picGraph.Data(3, LEN_CHART2) = magnetics4
            End If
            picGraph.Show()
            picGraph.Refresh()
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' The colour is stored as its ARGB integer in text form, which Graph_Load turns back into a
    ''' Color. Cancelling the dialog changes nothing.
    ''' </summary>
    Private Sub Color_M1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Color_M1.Click
        ' Save setting in registry
        If ColorDialog1.ShowDialog.Equals(Windows.Forms.DialogResult.OK) Then
            Color_M1.ForeColor = ColorDialog1.Color
            SaveSetting(Me.ProductName, "Defaults", "Color_M1", ColorDialog1.Color.ToArgb.ToString)
            picGraph.Series(0).Color = Color_M1.ForeColor
        End If
    End Sub
    Private Sub Color_M2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Color_M2.Click
        ' Save setting in registry
        If ColorDialog1.ShowDialog.Equals(Windows.Forms.DialogResult.OK) Then
            Color_M2.ForeColor = ColorDialog1.Color
            SaveSetting(Me.ProductName, "Defaults", "Color_M2", ColorDialog1.Color.ToArgb.ToString)
            picGraph.Series(1).Color = Color_M2.ForeColor
        End If
    End Sub
    Private Sub Color_M3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Color_M3.Click
        ' Save setting in registry
        If ColorDialog1.ShowDialog.Equals(Windows.Forms.DialogResult.OK) Then
            Color_M3.ForeColor = ColorDialog1.Color
            SaveSetting(Me.ProductName, "Defaults", "Color_M3", ColorDialog1.Color.ToArgb.ToString)
            picGraph.Series(2).Color = Color_M3.ForeColor
        End If
    End Sub
    Private Sub Color_M4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Color_M4.Click
        ' Save setting in registry
        If ColorDialog1.ShowDialog.Equals(Windows.Forms.DialogResult.OK) Then
            Color_M4.ForeColor = ColorDialog1.Color
            SaveSetting(Me.ProductName, "Defaults", "Color_M4", ColorDialog1.Color.ToArgb.ToString)
            picGraph.Series(3).Color = Color_M4.ForeColor
        End If
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        PicTimer1.Enabled = False
        Me.Close()
    End Sub

    ''' <summary>
    ''' Only the exact spellings Auto, AUTO and auto switch autoscale on. Any other text goes
    ''' through Val, so a mixed case like "AuTo" or any non-numeric text sets the minimum to 0. Both
    ''' text boxes drive the same AutoScale flag, so the box edited last decides it for the whole
    ''' axis.
    ''' </summary>
    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        If TextBox1.Text = "Auto" Or TextBox1.Text = "AUTO" Or TextBox1.Text = "auto" Then
            picGraph.AxisY.AutoScale = True
        Else
            picGraph.AxisY.AutoScale = False
            picGraph.AxisY.Min = Val(TextBox1.Text)
        End If
    End Sub

    Private Sub TextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged
        If TextBox2.Text = "Auto" Or TextBox2.Text = "AUTO" Or TextBox2.Text = "auto" Then
            picGraph.AxisY.AutoScale = True
        Else
            picGraph.AxisY.AutoScale = False
            picGraph.AxisY.Max = Val(TextBox2.Text)
        End If
    End Sub

    ''' <summary>
    ''' The separator takes effect at once for the next tick. The field positions are saved only
    ''' when the Other choice passes its checks. An empty entry, more than one character, or a code
    ''' outside 1 to 126 returns focus to Text1 before anything is saved.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If OptionSPACE.Checked Then gSEPARATOR = Chr(32)
        If OptionTAB.Checked Then gSEPARATOR = Chr(9)
        If OptionSCOLON.Checked Then gSEPARATOR = ";"
        If OptionCOMMA.Checked Then gSEPARATOR = ","

        'OptionOther (Other) is clicked
        If OptionOTHER.Checked Then
            If Text1.Text = "" Then
                Text1.Focus()
                Exit Sub
            ElseIf Len(Text1.Text) > 1 Then
                Text1.Focus()
                Text1.SelectionStart = 0
                Text1.SelectionLength = Len(Text1.Text)
                Exit Sub
            ElseIf Asc(Text1.Text) < 1 Or Asc(Text1.Text) > 126 Then
                Text1.Focus()
                Text1.SelectionStart = 0
                Text1.SelectionLength = Len(Text1.Text)
                Exit Sub
            Else
                gSEPARATOR = Text1.Text.Chars(0)
            End If
        End If

        ' Save setting in registry
        SaveSetting(Me.ProductName, "Setting", "Magnetics1", Me.Mag1Position.Value.ToString)
        SaveSetting(Me.ProductName, "Setting", "Magnetics2", Me.Mag2Position.Value.ToString)
        SaveSetting(Me.ProductName, "Setting", "Magnetics3", Me.Mag3Position.Value.ToString)
        SaveSetting(Me.ProductName, "Setting", "Magnetics4", Me.Mag4Position.Value.ToString)

    End Sub
    ''' <summary>
    ''' Selects the option button matching the current separator. Any other character is shown in
    ''' Text1 with Other selected.
    ''' </summary>
    Private Sub Delimiter_Load(ByVal Separator As Char)
        Select Case Asc(Separator)
            Case 32 'blank
                OptionSPACE.Checked = True
            Case 9 'Tab
                OptionTAB.Checked = True
            Case 59 'semicolon
                OptionSCOLON.Checked = True
            Case 44 'comma
                OptionCOMMA.Checked = True
            Case Else 'Other
                Text1.Text = Separator
                OptionOTHER.Checked = True
        End Select
    End Sub

    ''' <summary>
    ''' Flips the check mark by hand and copies the new state straight into DataFormat.
    ''' </summary>
    Private Sub DosEndLineToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DosEndLineToolStripMenuItem.Click
        If DosEndLineToolStripMenuItem.Checked Then
            DosEndLineToolStripMenuItem.Checked = False
            DataFormat.Product_Default_DosEndLine = DosEndLineToolStripMenuItem.Checked
        Else
            DosEndLineToolStripMenuItem.Checked = True
            DataFormat.Product_Default_DosEndLine = DosEndLineToolStripMenuItem.Checked
        End If
    End Sub

    Private Sub UpdateIntervalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdateIntervalToolStripMenuItem.Click
        Try
            Dim GraphTimerInterval As String
            ' Input is accepted only when CInt gives a value above 0. CInt rounds, so "1.5" gives
            ' 2 and "0.4" gives 0, which is rejected. A number too large for Integer throws, and
            ' the Catch below leaves the interval unchanged without a message.
            GraphTimerInterval = InputBox("Please input graph update interval in ms:", "Update interval in ms", FormatNumber(CInt(gRealGraphInterval), 0, , , TriState.False))
            ' Zero and negative values are rejected here.
            If GraphTimerInterval <> "" AndAlso IsNumeric(GraphTimerInterval) AndAlso CInt(GraphTimerInterval) > 0 Then
                PicTimer1.Interval = CInt(GraphTimerInterval)
                ' A running timer is restarted so that the new interval counts from now.
                If PicTimer1.Enabled Then
                    PicTimer1.Stop()
                    PicTimer1.Start()
                End If
                gRealGraphInterval = PicTimer1.Interval
            Else
                MsgBox("Interval set error.")
            End If
        Catch ex As Exception

        End Try

    End Sub

    Public Property RealTimeGraphing() As Boolean
        Get
            Return bRealTimeGraphing
        End Get
        Set(ByVal value As Boolean)
            bRealTimeGraphing = value
        End Set
    End Property
    ''' <summary>
    ''' Shared, so every instance of the form reads and sets the same flag.
    ''' </summary>
    Private Shared bRealTimeGraphing As Boolean = False 'Flag to signal if realtime data graphing is on or not
    Private Shared LockRealTimeGraphing As New Object   'lock for RealTimeGraphing


    ''' <summary>
    ''' Holds one pending text line for Graph_Updating; each new value replaces the previous one.
    ''' </summary>
    Public Property GraphData() As String
        Get
            Return strGraphData
        End Get

        Set(ByVal value As String)

            strGraphData = value

        End Set
    End Property

    Public Property updatePic() As Boolean
        Get
            Return bUpdatePic
        End Get
        Set(ByVal value As Boolean)
            bUpdatePic = value
        End Set
    End Property

    '-------------------------------------------------------------------------------
    Private Sub NumericUpDownScaleX_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDownScaleX.ValueChanged
        ' Changes the chart width without resetting counter3, so PlotMagValues decides from the
        ' current counter3 whether to keep filling or to scroll.
        LEN_CHART2 = NumericUpDownScaleX.Value

        picGraph.Data.Points = LEN_CHART2
    End Sub

    Private Sub ButtonMarkInsertRealTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMarkInsertRealTime.Click
        ' Empty text leaves the previous mark unchanged; otherwise the text is stored with a
        ' leading "//".
        If Not TextBoxMarkInsertRealTime.Text = "" Then
            frmLorriVioW.strMarkInsert = "//" + TextBoxMarkInsertRealTime.Text
        End If
    End Sub
End Class
