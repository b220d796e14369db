<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmScaleSet
    Inherits System.Windows.Forms.Form

    Friend WithEvents OptionAuto As System.Windows.Forms.RadioButton
    Friend WithEvents OptionFixed As System.Windows.Forms.RadioButton
    Friend WithEvents OptionMod As System.Windows.Forms.RadioButton
    Friend WithEvents TextMin As System.Windows.Forms.TextBox
    Friend WithEvents TextMax As System.Windows.Forms.TextBox
    Friend WithEvents TextMod As System.Windows.Forms.TextBox
    Friend WithEvents TextLegend As System.Windows.Forms.TextBox
    Friend WithEvents NumericPoints As System.Windows.Forms.NumericUpDown
    Friend WithEvents CommOK As System.Windows.Forms.Button
    Friend WithEvents CommCancel As System.Windows.Forms.Button

    Private Sub InitializeComponent()
        OptionAuto = New RadioButton With {.Text = "Auto scale", .Checked = True}
        OptionFixed = New RadioButton With {.Text = "Fixed"}
        OptionMod = New RadioButton With {.Text = "Modulo"}
        TextMin = New TextBox
        TextMax = New TextBox
        TextMod = New TextBox
        TextLegend = New TextBox
        NumericPoints = New NumericUpDown With {.Minimum = 2, .Maximum = 100000}
        CommOK = New Button With {.Text = "OK"}
        CommCancel = New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel}
        ' Caption at (x, y), then the control 90 pixels to its right.
        Dim row = Sub(caption As String, c As Control, x As Integer, y As Integer)
                      Controls.Add(New Label With {.Text = caption, .Location = New Point(x, y + 3), .AutoSize = True})
                      c.SetBounds(x + 90, y, 90, 20)
                      Controls.Add(c)
                  End Sub
        OptionAuto.SetBounds(12, 10, 100, 20)
        OptionFixed.SetBounds(12, 36, 70, 20)
        OptionMod.SetBounds(12, 88, 70, 20)
        Controls.AddRange({OptionAuto, OptionFixed, OptionMod})
        row("Min", TextMin, 82, 36)
        row("Max", TextMax, 82, 62)
        row("Mod", TextMod, 82, 88)
        row("Legend", TextLegend, 12, 120)
        row("Points across", NumericPoints, 12, 146)
        CommOK.SetBounds(196, 180, 75, 23)
        CommCancel.SetBounds(277, 180, 75, 23)
        Controls.AddRange({CommOK, CommCancel})
        AcceptButton = CommOK
        CancelButton = CommCancel
        ClientSize = New Size(364, 215)
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        StartPosition = FormStartPosition.CenterParent
        Text = "Axis Scale"
    End Sub
End Class
