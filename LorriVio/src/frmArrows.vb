''' <summary>
''' The small floating window of frmPlot's file review (FileScroll shows it): its buttons turn the
''' review back or forward, and closing it stops the review.
''' </summary>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Friend Class frmArrows
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Button cmdBack only sets frmPlot.mbFileScrollBack (and clears the forward flag).
    ''' </summary>
    Friend WithEvents cmdBack As System.Windows.Forms.Button
    Friend WithEvents cmdFwd As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cmdBack = New System.Windows.Forms.Button()
        Me.cmdFwd = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'cmdBack
        '
        Me.cmdBack.Location = New System.Drawing.Point(4, 4)
        Me.cmdBack.Name = "cmdBack"
        Me.cmdBack.Size = New System.Drawing.Size(40, 24)
        Me.cmdBack.TabIndex = 0
        Me.cmdBack.Text = "<<"
        '
        'cmdFwd
        '
        Me.cmdFwd.Location = New System.Drawing.Point(48, 4)
        Me.cmdFwd.Name = "cmdFwd"
        Me.cmdFwd.Size = New System.Drawing.Size(40, 24)
        Me.cmdFwd.TabIndex = 1
        Me.cmdFwd.Text = ">>"
        '
        'frmArrows
        '
        Me.ClientSize = New System.Drawing.Size(92, 32)
        Me.Controls.Add(Me.cmdBack)
        Me.Controls.Add(Me.cmdFwd)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmArrows"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Review"
        Me.ResumeLayout(False)
    End Sub

    ''' <summary>
    ''' Sets frmPlot's back flag and clears the forward one, so at most one review direction is set
    ''' at a time.
    ''' </summary>
    Private Sub cmdBack_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdBack.Click
        frmPlot.mbFileScrollFwd = False
        frmPlot.mbFileScrollBack = True
    End Sub

    ''' <summary>
    ''' Mirror of cmdBack_Click: the forward flag is set and the back flag cleared.
    ''' </summary>
    Private Sub cmdFwd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdFwd.Click
        frmPlot.mbFileScrollBack = False
        frmPlot.mbFileScrollFwd = True
    End Sub

    ''' <summary>
    ''' Closing the window clears both flags, so the review has no direction.
    ''' </summary>
    Private Sub frmArrows_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        frmPlot.mbFileScrollFwd = False
        frmPlot.mbFileScrollBack = False
    End Sub
End Class
