''' <summary>
''' Tool window for stepping through matches in the main window's rich text box. Both buttons go
''' through FindText, and each match is left selected, so the next search starts beside it.
''' AcceptButton makes Enter act as Find next.
''' </summary>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Public Class frmSearch
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblFind As System.Windows.Forms.Label
    Friend WithEvents txtFind As System.Windows.Forms.TextBox
    Friend WithEvents cmdNext As System.Windows.Forms.Button
    Friend WithEvents cmdPrevious As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblFind = New System.Windows.Forms.Label()
        Me.txtFind = New System.Windows.Forms.TextBox()
        Me.cmdNext = New System.Windows.Forms.Button()
        Me.cmdPrevious = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblFind
        '
        Me.lblFind.AutoSize = True
        Me.lblFind.Location = New System.Drawing.Point(9, 15)
        Me.lblFind.Name = "lblFind"
        Me.lblFind.Text = "Find:"
        '
        'txtFind
        '
        Me.txtFind.Location = New System.Drawing.Point(48, 12)
        Me.txtFind.Name = "txtFind"
        Me.txtFind.Size = New System.Drawing.Size(220, 20)
        Me.txtFind.TabIndex = 0
        '
        'cmdNext
        '
        Me.cmdNext.Location = New System.Drawing.Point(48, 42)
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.Size = New System.Drawing.Size(105, 23)
        Me.cmdNext.TabIndex = 1
        Me.cmdNext.Text = "Find &next"
        '
        'cmdPrevious
        '
        Me.cmdPrevious.Location = New System.Drawing.Point(163, 42)
        Me.cmdPrevious.Name = "cmdPrevious"
        Me.cmdPrevious.Size = New System.Drawing.Size(105, 23)
        Me.cmdPrevious.TabIndex = 2
        Me.cmdPrevious.Text = "Find &previous"
        '
        'frmSearch
        '
        Me.AcceptButton = Me.cmdNext
        Me.ClientSize = New System.Drawing.Size(280, 77)
        Me.Controls.Add(Me.cmdPrevious)
        Me.Controls.Add(Me.cmdNext)
        Me.Controls.Add(Me.txtFind)
        Me.Controls.Add(Me.lblFind)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmSearch"
        Me.ShowInTaskbar = False
        Me.Text = "Find text"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private Sub frmSearch_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Owner = frmLorriVioW
    End Sub

    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        FindText(False)
    End Sub

    Private Sub cmdPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrevious.Click
        FindText(True)
    End Sub

    ' Searches frmLorriVioW.RichTextBox1 from the current selection, ignoring case, and selects the match.
    Private Sub FindText(ByVal Backward As Boolean)
        Dim Box As RichTextBox = frmLorriVioW.RichTextBox1
        Dim s As String = Box.Text
        Dim i As Integer = -1
        If txtFind.Text = "" Then Exit Sub
        If Not Backward Then
            ' The search starts at the selection's end, so the current match is skipped. For
            ' example, a match at 10 of length 3 resumes the search at 13.
            i = s.IndexOf(txtFind.Text, Box.SelectionStart + Box.SelectionLength, StringComparison.OrdinalIgnoreCase)
        ElseIf Box.SelectionStart > 0 Then
            ' The search starts one before the selection, so the current match is not found again.
            ' At position 0, i stays -1 and the not-found message shows.
            i = s.LastIndexOf(txtFind.Text, Box.SelectionStart - 1, StringComparison.OrdinalIgnoreCase)
        End If
        If i < 0 Then
            MsgBox("""" & txtFind.Text & """ not found.")
        Else
            Box.Select(i, txtFind.Text.Length)
            Box.ScrollToCaret()
        End If
    End Sub
End Class
