<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDiurnal
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public CommonDialog1DOpen As System.Windows.Forms.OpenFileDialog
    Public CommonDialog1DSave As System.Windows.Forms.SaveFileDialog
    Public WithEvents CommMOBILEopen As System.Windows.Forms.Button
    Public WithEvents CommBASEopen As System.Windows.Forms.Button
    Public WithEvents txtMOBfile As System.Windows.Forms.TextBox
    Public WithEvents txtBASfile As System.Windows.Forms.TextBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents optInclude As System.Windows.Forms.RadioButton
    Public WithEvents optDiscard As System.Windows.Forms.RadioButton
    Public WithEvents CommCorrect As System.Windows.Forms.Button
    Public WithEvents CommExit As System.Windows.Forms.Button
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Public WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSeparator As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuMouseTipHelp As System.Windows.Forms.ToolStripMenuItem

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CommonDialog1DOpen = New System.Windows.Forms.OpenFileDialog()
        Me.CommonDialog1DSave = New System.Windows.Forms.SaveFileDialog()
        Me.CommMOBILEopen = New System.Windows.Forms.Button()
        Me.CommBASEopen = New System.Windows.Forms.Button()
        Me.txtMOBfile = New System.Windows.Forms.TextBox()
        Me.txtBASfile = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.optInclude = New System.Windows.Forms.RadioButton()
        Me.optDiscard = New System.Windows.Forms.RadioButton()
        Me.CommCorrect = New System.Windows.Forms.Button()
        Me.CommExit = New System.Windows.Forms.Button()
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSeparator = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMouseTipHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.Frame1.SuspendLayout()
        Me.MainMenu1.SuspendLayout()
        Me.SuspendLayout()
        '
        'CommMOBILEopen
        '
        Me.CommMOBILEopen.Location = New System.Drawing.Point(12, 36)
        Me.CommMOBILEopen.Name = "CommMOBILEopen"
        Me.CommMOBILEopen.Size = New System.Drawing.Size(110, 23)
        Me.CommMOBILEopen.TabIndex = 0
        Me.CommMOBILEopen.Text = "Open &Rover file"
        '
        'txtMOBfile
        '
        Me.txtMOBfile.Location = New System.Drawing.Point(130, 37)
        Me.txtMOBfile.Name = "txtMOBfile"
        Me.txtMOBfile.ReadOnly = True
        Me.txtMOBfile.Size = New System.Drawing.Size(278, 20)
        Me.txtMOBfile.TabIndex = 1
        Me.txtMOBfile.TabStop = False
        '
        'CommBASEopen
        '
        Me.CommBASEopen.Location = New System.Drawing.Point(12, 66)
        Me.CommBASEopen.Name = "CommBASEopen"
        Me.CommBASEopen.Size = New System.Drawing.Size(110, 23)
        Me.CommBASEopen.TabIndex = 2
        Me.CommBASEopen.Text = "Open &Base file"
        '
        'txtBASfile
        '
        Me.txtBASfile.Location = New System.Drawing.Point(130, 67)
        Me.txtBASfile.Name = "txtBASfile"
        Me.txtBASfile.ReadOnly = True
        Me.txtBASfile.Size = New System.Drawing.Size(278, 20)
        Me.txtBASfile.TabIndex = 3
        Me.txtBASfile.TabStop = False
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 100)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(200, 17)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Datum: 0 nT"
        '
        'Frame1
        '
        Me.Frame1.Controls.Add(Me.optInclude)
        Me.Frame1.Controls.Add(Me.optDiscard)
        Me.Frame1.Location = New System.Drawing.Point(12, 122)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(396, 48)
        Me.Frame1.TabIndex = 5
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Rover readings outside the base file times"
        '
        'optInclude
        '
        Me.optInclude.Checked = True
        Me.optInclude.Location = New System.Drawing.Point(12, 20)
        Me.optInclude.Name = "optInclude"
        Me.optInclude.Size = New System.Drawing.Size(130, 17)
        Me.optInclude.TabIndex = 0
        Me.optInclude.TabStop = True
        Me.optInclude.Text = "&Include uncorrected"
        '
        'optDiscard
        '
        Me.optDiscard.Location = New System.Drawing.Point(160, 20)
        Me.optDiscard.Name = "optDiscard"
        Me.optDiscard.Size = New System.Drawing.Size(130, 17)
        Me.optDiscard.TabIndex = 1
        Me.optDiscard.Text = "&Discard"
        '
        'CommCorrect
        '
        Me.CommCorrect.Location = New System.Drawing.Point(100, 186)
        Me.CommCorrect.Name = "CommCorrect"
        Me.CommCorrect.Size = New System.Drawing.Size(110, 23)
        Me.CommCorrect.TabIndex = 6
        Me.CommCorrect.Text = "&Correct and save"
        '
        'CommExit
        '
        Me.CommExit.Location = New System.Drawing.Point(220, 186)
        Me.CommExit.Name = "CommExit"
        Me.CommExit.Size = New System.Drawing.Size(90, 23)
        Me.CommExit.TabIndex = 7
        Me.CommExit.Text = "E&xit"
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuHelp})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(420, 24)
        Me.MainMenu1.TabIndex = 8
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSeparator})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Text = "&File"
        '
        'mnuSeparator
        '
        Me.mnuSeparator.Name = "mnuSeparator"
        Me.mnuSeparator.Text = "Field &Delimiter"
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMouseTipHelp})
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Text = "&Help"
        '
        'mnuMouseTipHelp
        '
        Me.mnuMouseTipHelp.Name = "mnuMouseTipHelp"
        Me.mnuMouseTipHelp.Text = "&Mouse pointer help"
        '
        'frmDiurnal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(420, 221)
        Me.Controls.Add(Me.CommMOBILEopen)
        Me.Controls.Add(Me.txtMOBfile)
        Me.Controls.Add(Me.CommBASEopen)
        Me.Controls.Add(Me.txtBASfile)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.CommCorrect)
        Me.Controls.Add(Me.CommExit)
        Me.Controls.Add(Me.MainMenu1)
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MainMenuStrip = Me.MainMenu1
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDiurnal"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Diurnal Correction"
        Me.Frame1.ResumeLayout(False)
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
