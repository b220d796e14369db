Imports ChartFX.WinForms
''' <summary>
''' Stacked profiles of the log open in the main window: each checked column is drawn over the
''' data lines in a band of its own (scaled between its minimum and maximum, named with its range
''' in the legend), one band above the other on one chart.
''' </summary>
Public Class frmStack
    Private LogName As String

    Private Sub frmStack_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load, Me.Activated
        Dim DataLine As String, Fields As Array
        ' The main window may have opened another log since the last visit. The name is kept
        ' first, so a message box below does not bring this back on reactivation.
        If LogName = frmLorriVioW.CommonDialog1Open.FileName Then Exit Sub
        LogName = frmLorriVioW.CommonDialog1Open.FileName
        Text = "Stack Graph - " & LogName
        ListColumns.Items.Clear()
        If Not IO.File.Exists(LogName) Then Exit Sub
        DataLine = FirstDataLineOf(LogName)
        If DataLine = "NADA" Then Exit Sub
        Fields = SplitLine(DataLine, gSEPARATOR)
        For I As Integer = 0 To UBound(Fields)
            ListColumns.Items.Add((I + 1) & ":  " & Fields(I))
        Next
    End Sub

    Private Sub CommPlot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommPlot.Click
        Dim FileNum As Short, Line As String, Fields As Array, Cols() As Integer, N, P As Integer
        Dim Values As New List(Of Double())
        If ListColumns.CheckedIndices.Count = 0 Then
            MsgBox("Please check the columns to plot.")
            Exit Sub
        End If
        N = ListColumns.CheckedIndices.Count
        ReDim Cols(N - 1)
        ListColumns.CheckedIndices.CopyTo(Cols, 0)
        Me.Cursor = Cursors.WaitCursor
        FileNum = FreeFile()
        Try
            FileOpen(FileNum, LogName, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
            Do Until EOF(FileNum)
                Line = LineInput(FileNum)
                If Trim(Line) = "" OrElse Trim(Line).StartsWith("/") Then Continue Do
                Fields = SplitLine(Line, gSEPARATOR)
                Dim Row(N - 1) As Double
                For K As Integer = 0 To N - 1
                    Row(K) = If(Cols(K) <= UBound(Fields) AndAlso IsNumeric(Fields(Cols(K))), Val(Fields(Cols(K))), Double.NaN)
                Next
                Values.Add(Row)
            Loop
        Catch ex As Exception
            MsgBox("Error while reading the file: " & ex.Message)
        Finally
            FileClose(FileNum)
        End Try

        With Chart1
            .Reset()
            .Gallery = Gallery.Lines
            .AllSeries.MarkerShape = MarkerShape.None
            .AxisY.Visible = False
            .Data.Series = N
            .Data.Points = Values.Count
            For K As Integer = 0 To N - 1
                Dim Min As Double = Double.MaxValue, Max As Double = Double.MinValue
                For Each Row As Double() In Values
                    If Not Double.IsNaN(Row(K)) Then Min = Math.Min(Min, Row(K)) : Max = Math.Max(Max, Row(K))
                Next
                If Max < Min Then Continue For
                ' Band K spans K to K + 0.9; a flat column sits in the middle of its band.
                For P = 0 To Values.Count - 1
                    If Not Double.IsNaN(Values(P)(K)) Then .Data(K, P) = K + If(Max > Min, 0.9 * (Values(P)(K) - Min) / (Max - Min), 0.45)
                Next
                .Series(K).Text = (Cols(K) + 1) & ": " & Min & " to " & Max
            Next
            .Refresh()
        End With
        Me.Cursor = Cursors.Default
    End Sub
End Class
