Imports ChartFX.WinForms
''' <summary>
''' frmRealTime's sibling: a live strip chart of the difference of two magnetometer columns (A - B)
''' of each line the main window receives (HandleSerialData sets GraphData and updatePic).
''' </summary>
Public Class frmDiffRealTime
    ''' <summary>
    ''' The chart holds LEN_CHART2 + 1 = 601 points, indexes 0 to 600.
    ''' </summary>
    Const LEN_CHART2 As Integer = 600
    ''' <summary>
    ''' counter3 is the next free point while the chart fills; it stops growing once it reaches 601.
    ''' </summary>
    Private counter3 As Integer = 0
    Public RealTimeDiffGraphing As Boolean = False
    Public GraphData As String = ""
    ''' <summary>
    ''' Set with each new GraphData and cleared by the tick that plots it, so a line is plotted at
    ''' most once, and only the line present at a tick is drawn.
    ''' </summary>
    Public updatePic As Boolean = False

    Private Sub frmDiffRealTime_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' Saved positions default to columns 1 and 2; any failure skips the rest of the Try
            ' and keeps the designer values.
            MagAPosition.Value = Val(GetSetting(Me.ProductName, "Setting", "DiffMagnetics1", "1"))
            MagBPosition.Value = Val(GetSetting(Me.ProductName, "Setting", "DiffMagnetics2", "2"))
        Catch ex As Exception
        End Try
        With picGraph
            .Reset()
            .Gallery = Gallery.Lines
            .AllSeries.MarkerShape = MarkerShape.None
            .AxisY.LabelsFormat.Format = AxisFormat.Number
            .AxisY.LabelsFormat.Decimals = 4
            .LegendBox.Visible = False
            .Data.Series = 1
            .Data.Points = LEN_CHART2 + 1
        End With
        RealTimeDiffGraphing = True
        PicTimer1.Enabled = True
    End Sub

    Private Sub frmDiffRealTime_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        RealTimeDiffGraphing = False
        PicTimer1.Enabled = False
        SaveSetting(Me.ProductName, "Setting", "DiffMagnetics1", MagAPosition.Value.ToString)
        SaveSetting(Me.ProductName, "Setting", "DiffMagnetics2", MagBPosition.Value.ToString)
    End Sub

    Private Sub Graph_Updating(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicTimer1.Tick
        Dim strElem() As String, a As Integer, b As Integer, dDiff As Double
        If Not updatePic Then Exit Sub
        updatePic = False
        strElem = RemoveContinueSpace(GraphData).Split(gSEPARATOR)
        a = MagAPosition.Value
        b = MagBPosition.Value
        ' Positions are 1-based like frmRealTime's; a line without both columns is not plotted.
        If a < 1 Or b < 1 Or a > strElem.Length Or b > strElem.Length Then Exit Sub
        ' E.g. a = 1, b = 2 and the line "48000.5,47990.2" give a difference of 10.3.
        dDiff = Val(strElem(a - 1)) - Val(strElem(b - 1))
        mmDiff.Text = Format(dDiff, "0.0000")
        ' Until point 600 is filled, each difference takes the next point; after that the series
        ' shifts left by one and the newest value goes at point 600.
        If counter3 <= LEN_CHART2 Then
            picGraph.Data(0, counter3) = dDiff
            counter3 += 1
        Else
            For x As Integer = 0 To LEN_CHART2 - 1
                picGraph.Data(0, x) = picGraph.Data(0, x + 1)
            Next
            picGraph.Data(0, LEN_CHART2) = dDiff
        End If
        picGraph.Refresh()
    End Sub
End Class
