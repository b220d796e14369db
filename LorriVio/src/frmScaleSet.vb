' Sets how a RealTimeNavi chart axis scales: auto, fixed Min to Max, or values wrapped Mod FMod (axis 0 to FMod).
Friend Class frmScaleSet
    Inherits System.Windows.Forms.Form

    ' The settings confirmed by OK.
    Public AxisModeSet As AxisMode

    Public Overloads Function ShowDialog(ByVal mode As AxisMode) As DialogResult
        OptionAuto.Checked = mode.mode = 0
        OptionFixed.Checked = mode.mode = 1
        OptionMod.Checked = mode.mode = 2
        TextMin.Text = mode.fMin.ToString
        TextMax.Text = mode.fMax.ToString
        TextMod.Text = mode.FMod.ToString
        TextLegend.Text = mode.strLegend
        NumericPoints.Value = mode.iXScalePointCount
        Return ShowDialog()
    End Function

    Private Sub CommOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommOK.Click
        Try
            AxisModeSet = New AxisMode With {.mode = If(OptionFixed.Checked, 1, If(OptionMod.Checked, 2, 0)),
                .fMin = CDbl(TextMin.Text), .fMax = CDbl(TextMax.Text), .FMod = CDbl(TextMod.Text),
                .iXScalePointCount = CInt(NumericPoints.Value), .strLegend = TextLegend.Text}
            DialogResult = DialogResult.OK
        Catch ex As Exception
            MsgBox("Please enter numbers for Min, Max and Mod.")
        End Try
    End Sub
End Class

' A chart axis setting: mode 0 auto, 1 fixed fMin to fMax, 2 values Mod FMod; the points across; the legend.
Public Class AxisMode
    Public mode As Integer
    Public fMin As Double
    Public fMax As Double = 100
    Public FMod As Double = 360
    Public iXScalePointCount As Integer = 200
    Public strLegend As String = "Data"
End Class
