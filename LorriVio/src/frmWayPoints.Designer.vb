<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWayPoints
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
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
	Public WithEvents optLatLong As System.Windows.Forms.RadioButton
	Public WithEvents optUTM As System.Windows.Forms.RadioButton
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents CommOPEN As System.Windows.Forms.Button
	Public WithEvents Text1 As System.Windows.Forms.TextBox
	Public WithEvents Command1 As System.Windows.Forms.Button
	Public WithEvents mnuOpen As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuSep1 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents mnuDelimiter As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuSep2 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuHTMLHelp As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuReadme As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWayPoints))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.optLatLong = New System.Windows.Forms.RadioButton()
        Me.optUTM = New System.Windows.Forms.RadioButton()
        Me.CommOPEN = New System.Windows.Forms.Button()
        Me.Text1 = New System.Windows.Forms.TextBox()
        Me.Command1 = New System.Windows.Forms.Button()
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuDelimiter = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHTMLHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuReadme = New System.Windows.Forms.ToolStripMenuItem()
        Me.UTMFormat = New System.Windows.Forms.GroupBox()
        Me.UTMCentimeter = New System.Windows.Forms.RadioButton()
        Me.UTMMeter = New System.Windows.Forms.RadioButton()
        Me.Frame1.SuspendLayout()
        Me.MainMenu1.SuspendLayout()
        Me.UTMFormat.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.optLatLong)
        Me.Frame1.Controls.Add(Me.optUTM)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(12, 146)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(104, 57)
        Me.Frame1.TabIndex = 3
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Coord. units"
        '
        'optLatLong
        '
        Me.optLatLong.BackColor = System.Drawing.SystemColors.Control
        Me.optLatLong.Cursor = System.Windows.Forms.Cursors.Default
        Me.optLatLong.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optLatLong.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optLatLong.Location = New System.Drawing.Point(8, 32)
        Me.optLatLong.Name = "optLatLong"
        Me.optLatLong.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optLatLong.Size = New System.Drawing.Size(105, 17)
        Me.optLatLong.TabIndex = 5
        Me.optLatLong.TabStop = True
        Me.optLatLong.Text = "Lat. Long."
        Me.optLatLong.UseVisualStyleBackColor = False
        Me.optLatLong.Visible = False
        '
        'optUTM
        '
        Me.optUTM.BackColor = System.Drawing.SystemColors.Control
        Me.optUTM.Checked = True
        Me.optUTM.Cursor = System.Windows.Forms.Cursors.Default
        Me.optUTM.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optUTM.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optUTM.Location = New System.Drawing.Point(8, 16)
        Me.optUTM.Name = "optUTM"
        Me.optUTM.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optUTM.Size = New System.Drawing.Size(105, 17)
        Me.optUTM.TabIndex = 4
        Me.optUTM.TabStop = True
        Me.optUTM.Text = "UTM"
        Me.optUTM.UseVisualStyleBackColor = False
        '
        'CommOPEN
        '
        Me.CommOPEN.BackColor = System.Drawing.SystemColors.Control
        Me.CommOPEN.Cursor = System.Windows.Forms.Cursors.Default
        Me.CommOPEN.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CommOPEN.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CommOPEN.Location = New System.Drawing.Point(238, 146)
        Me.CommOPEN.Name = "CommOPEN"
        Me.CommOPEN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CommOPEN.Size = New System.Drawing.Size(89, 24)
        Me.CommOPEN.TabIndex = 0
        Me.CommOPEN.Text = "&Open file"
        Me.CommOPEN.UseVisualStyleBackColor = False
        '
        'Text1
        '
        Me.Text1.AcceptsReturn = True
        Me.Text1.BackColor = System.Drawing.SystemColors.Window
        Me.Text1.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Text1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1.Location = New System.Drawing.Point(12, 27)
        Me.Text1.MaxLength = 0
        Me.Text1.Multiline = True
        Me.Text1.Name = "Text1"
        Me.Text1.ReadOnly = True
        Me.Text1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text1.Size = New System.Drawing.Size(332, 113)
        Me.Text1.TabIndex = 2
        Me.Text1.Text = "Text1"
        '
        'Command1
        '
        Me.Command1.BackColor = System.Drawing.SystemColors.Control
        Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.Location = New System.Drawing.Point(238, 178)
        Me.Command1.Name = "Command1"
        Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command1.Size = New System.Drawing.Size(89, 24)
        Me.Command1.TabIndex = 1
        Me.Command1.Text = "&Exit"
        Me.Command1.UseVisualStyleBackColor = False
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuHelp})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(356, 24)
        Me.MainMenu1.TabIndex = 4
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuOpen, Me.mnuSep1, Me.mnuDelimiter, Me.mnuSep2, Me.mnuExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(37, 20)
        Me.mnuFile.Text = "&File"
        '
        'mnuOpen
        '
        Me.mnuOpen.Name = "mnuOpen"
        Me.mnuOpen.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.mnuOpen.Size = New System.Drawing.Size(150, 22)
        Me.mnuOpen.Text = "&Open"
        '
        'mnuSep1
        '
        Me.mnuSep1.Name = "mnuSep1"
        Me.mnuSep1.Size = New System.Drawing.Size(147, 6)
        '
        'mnuDelimiter
        '
        Me.mnuDelimiter.Name = "mnuDelimiter"
        Me.mnuDelimiter.Size = New System.Drawing.Size(150, 22)
        Me.mnuDelimiter.Text = "Field &Delimiter"
        '
        'mnuSep2
        '
        Me.mnuSep2.Name = "mnuSep2"
        Me.mnuSep2.Size = New System.Drawing.Size(147, 6)
        '
        'mnuExit
        '
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.Size = New System.Drawing.Size(150, 22)
        Me.mnuExit.Text = "&Exit"
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHTMLHelp, Me.mnuReadme})
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(44, 20)
        Me.mnuHelp.Text = "&Help"
        '
        'mnuHTMLHelp
        '
        Me.mnuHTMLHelp.Name = "mnuHTMLHelp"
        Me.mnuHTMLHelp.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.mnuHTMLHelp.Size = New System.Drawing.Size(154, 22)
        Me.mnuHTMLHelp.Text = "H&TML Help"
        '
        'mnuReadme
        '
        Me.mnuReadme.Name = "mnuReadme"
        Me.mnuReadme.Size = New System.Drawing.Size(154, 22)
        Me.mnuReadme.Text = "&Readme file"
        '
        'UTMFormat
        '
        Me.UTMFormat.BackColor = System.Drawing.SystemColors.Control
        Me.UTMFormat.Controls.Add(Me.UTMCentimeter)
        Me.UTMFormat.Controls.Add(Me.UTMMeter)
        Me.UTMFormat.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UTMFormat.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UTMFormat.Location = New System.Drawing.Point(122, 146)
        Me.UTMFormat.Name = "UTMFormat"
        Me.UTMFormat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.UTMFormat.Size = New System.Drawing.Size(104, 57)
        Me.UTMFormat.TabIndex = 5
        Me.UTMFormat.TabStop = False
        Me.UTMFormat.Text = "Unit of UTM"
        '
        'UTMCentimeter
        '
        Me.UTMCentimeter.BackColor = System.Drawing.SystemColors.Control
        Me.UTMCentimeter.Cursor = System.Windows.Forms.Cursors.Default
        Me.UTMCentimeter.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UTMCentimeter.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UTMCentimeter.Location = New System.Drawing.Point(8, 32)
        Me.UTMCentimeter.Name = "UTMCentimeter"
        Me.UTMCentimeter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.UTMCentimeter.Size = New System.Drawing.Size(105, 17)
        Me.UTMCentimeter.TabIndex = 5
        Me.UTMCentimeter.TabStop = True
        Me.UTMCentimeter.Text = "Centimeter"
        Me.UTMCentimeter.UseVisualStyleBackColor = False
        '
        'UTMMeter
        '
        Me.UTMMeter.BackColor = System.Drawing.SystemColors.Control
        Me.UTMMeter.Checked = True
        Me.UTMMeter.Cursor = System.Windows.Forms.Cursors.Default
        Me.UTMMeter.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UTMMeter.ForeColor = System.Drawing.SystemColors.ControlText
        Me.UTMMeter.Location = New System.Drawing.Point(8, 16)
        Me.UTMMeter.Name = "UTMMeter"
        Me.UTMMeter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.UTMMeter.Size = New System.Drawing.Size(105, 17)
        Me.UTMMeter.TabIndex = 4
        Me.UTMMeter.TabStop = True
        Me.UTMMeter.Text = "Meter"
        Me.UTMMeter.UseVisualStyleBackColor = False
        '
        'frmWayPoints
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(356, 206)
        Me.Controls.Add(Me.UTMFormat)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.CommOPEN)
        Me.Controls.Add(Me.Text1)
        Me.Controls.Add(Me.Command1)
        Me.Controls.Add(Me.MainMenu1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(327, 278)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmWayPoints"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "FORM_LOAD()"
        Me.Frame1.ResumeLayout(False)
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.UTMFormat.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
	Public WithEvents UTMFormat As System.Windows.Forms.GroupBox
	Public WithEvents UTMCentimeter As System.Windows.Forms.RadioButton
	Public WithEvents UTMMeter As System.Windows.Forms.RadioButton
#End Region 
End Class
