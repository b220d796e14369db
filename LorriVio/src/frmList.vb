''' <summary>
''' The commands list of the profile plot (frmPlot's Help > Commands list, F2), shown modally.
''' </summary>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Friend Class frmList
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtList As System.Windows.Forms.TextBox
    ''' <summary>
    ''' OK is both the Accept and the Cancel button, so Enter or Esc closes the list.
    ''' </summary>
    Friend WithEvents cmdOK As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txtList = New System.Windows.Forms.TextBox()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'txtList
        '
        Me.txtList.Location = New System.Drawing.Point(8, 8)
        Me.txtList.Multiline = True
        Me.txtList.Name = "txtList"
        Me.txtList.ReadOnly = True
        Me.txtList.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtList.Size = New System.Drawing.Size(400, 310)
        Me.txtList.TabStop = False
        Me.txtList.Text = "Grid" & vbCrLf &
            "  Left click on a column: plot the column" & vbCrLf &
            "  Other click on a column: add the column to the plot" & vbCrLf &
            "  Click on the first line cell: find the line in the text window" & vbCrLf &
            "  F, . or Num6, then click a column: file review forward" & vbCrLf &
            "  B, , or Num2/Num4, then click a column: file review back" & vbCrLf &
            "  R or F3: reverse the order of the next plot" & vbCrLf &
            "  Other key: no file review" & vbCrLf & vbCrLf &
            "Plot" & vbCrLf &
            "  Left click or drag: point number and value" & vbCrLf &
            "  Shift + left drag: zoom in" & vbCrLf &
            "  Ctrl + Alt + left drag: standard deviation" & vbCrLf &
            "  Shift + right click: find the point in the text window" & vbCrLf &
            "  Right click: plot menu" & vbCrLf &
            "  Slider: zoom Y, with Shift held: move Y" & vbCrLf & vbCrLf &
            "Keys" & vbCrLf &
            "  Ctrl+O open, Ctrl+P print plot" & vbCrLf &
            "  Ctrl+A auto scale, Ctrl+Y Y min/max, Ctrl+Z zoom out" & vbCrLf &
            "  Ctrl+F grid forward, Ctrl+B grid back, Ctrl+S grid stop" & vbCrLf &
            "  F2 this list"
        '
        'cmdOK
        '
        Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdOK.Location = New System.Drawing.Point(170, 326)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(76, 24)
        Me.cmdOK.TabIndex = 0
        Me.cmdOK.Text = "OK"
        '
        'frmList
        '
        Me.AcceptButton = Me.cmdOK
        Me.CancelButton = Me.cmdOK
        Me.ClientSize = New System.Drawing.Size(416, 358)
        Me.Controls.Add(Me.txtList)
        Me.Controls.Add(Me.cmdOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmList"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Commands list"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
