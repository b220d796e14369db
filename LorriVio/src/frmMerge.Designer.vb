<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmMerge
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
	Public WithEvents commMerge2 As System.Windows.Forms.Button
	Public WithEvents OptionAsIs As System.Windows.Forms.RadioButton
	Public WithEvents CheckPadded As System.Windows.Forms.CheckBox
	Public WithEvents ComboDecimal As System.Windows.Forms.ComboBox
	Public WithEvents ComboDigits As System.Windows.Forms.ComboBox
	Public WithEvents optionUser As System.Windows.Forms.RadioButton
	Public WithEvents optionCopy As System.Windows.Forms.RadioButton
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents OptOverwrite As System.Windows.Forms.RadioButton
	Public WithEvents OptAppend As System.Windows.Forms.RadioButton
	Public WithEvents CheckInterpolate As System.Windows.Forms.CheckBox
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents ProgressBar1 As AxComctlLib.AxProgressBar
	Public CommonDialog1MOpen As System.Windows.Forms.OpenFileDialog
	Public CommonDialog1MSave As System.Windows.Forms.SaveFileDialog
	Public WithEvents CommExit As System.Windows.Forms.Button
	Public WithEvents CommGopen As System.Windows.Forms.Button
	Public WithEvents CommMopen As System.Windows.Forms.Button
	Public WithEvents txtGPSfile As System.Windows.Forms.TextBox
	Public WithEvents txtMAGfile As System.Windows.Forms.TextBox
	Public WithEvents ProgressBar2 As AxComctlLib.AxProgressBar
	Public WithEvents Line1 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents mnuOpenMag As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuOpenGps As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents sep1 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents mnuStart As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents sep2 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents mnuSeparator As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents sep3 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnufile As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuHTMLHelp As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuReadme As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuMouseTipHelp As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMerge))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.commMerge2 = New System.Windows.Forms.Button
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.OptionAsIs = New System.Windows.Forms.RadioButton
        Me.CheckPadded = New System.Windows.Forms.CheckBox
        Me.ComboDecimal = New System.Windows.Forms.ComboBox
        Me.ComboDigits = New System.Windows.Forms.ComboBox
        Me.optionUser = New System.Windows.Forms.RadioButton
        Me.optionCopy = New System.Windows.Forms.RadioButton
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me.OptOverwrite = New System.Windows.Forms.RadioButton
        Me.OptAppend = New System.Windows.Forms.RadioButton
        Me.CheckInterpolate = New System.Windows.Forms.CheckBox
        Me.ProgressBar1 = New AxComctlLib.AxProgressBar
        Me.CommonDialog1MOpen = New System.Windows.Forms.OpenFileDialog
        Me.CommonDialog1MSave = New System.Windows.Forms.SaveFileDialog
        Me.CommExit = New System.Windows.Forms.Button
        Me.CommGopen = New System.Windows.Forms.Button
        Me.CommMopen = New System.Windows.Forms.Button
        Me.txtGPSfile = New System.Windows.Forms.TextBox
        Me.txtMAGfile = New System.Windows.Forms.TextBox
        Me.ProgressBar2 = New AxComctlLib.AxProgressBar
        Me.Line1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip
        Me.mnufile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuOpenMag = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuOpenGps = New System.Windows.Forms.ToolStripMenuItem
        Me.sep1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuStart = New System.Windows.Forms.ToolStripMenuItem
        Me.sep2 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuSeparator = New System.Windows.Forms.ToolStripMenuItem
        Me.sep3 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHTMLHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuReadme = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuMouseTipHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.Frame1.SuspendLayout()
        Me.Frame2.SuspendLayout()
        CType(Me.ProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ProgressBar2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainMenu1.SuspendLayout()
        Me.SuspendLayout()
        '
        'commMerge2
        '
        Me.commMerge2.BackColor = System.Drawing.SystemColors.Control
        Me.commMerge2.Cursor = System.Windows.Forms.Cursors.Default
        Me.commMerge2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.commMerge2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.commMerge2.Location = New System.Drawing.Point(80, 257)
        Me.commMerge2.Name = "commMerge2"
        Me.commMerge2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.commMerge2.Size = New System.Drawing.Size(89, 25)
        Me.commMerge2.TabIndex = 2
        Me.commMerge2.Text = "&Merge"
        Me.commMerge2.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.OptionAsIs)
        Me.Frame1.Controls.Add(Me.CheckPadded)
        Me.Frame1.Controls.Add(Me.ComboDecimal)
        Me.Frame1.Controls.Add(Me.ComboDigits)
        Me.Frame1.Controls.Add(Me.optionUser)
        Me.Frame1.Controls.Add(Me.optionCopy)
        Me.Frame1.Controls.Add(Me.Label4)
        Me.Frame1.Controls.Add(Me.Label3)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(18, 169)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(201, 73)
        Me.Frame1.TabIndex = 20
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Output Format"
        '
        'OptionAsIs
        '
        Me.OptionAsIs.BackColor = System.Drawing.SystemColors.Control
        Me.OptionAsIs.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptionAsIs.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionAsIs.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionAsIs.Location = New System.Drawing.Point(64, 16)
        Me.OptionAsIs.Name = "OptionAsIs"
        Me.OptionAsIs.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptionAsIs.Size = New System.Drawing.Size(45, 17)
        Me.OptionAsIs.TabIndex = 5
        Me.OptionAsIs.TabStop = True
        Me.OptionAsIs.Text = "As is"
        Me.OptionAsIs.UseVisualStyleBackColor = False
        '
        'CheckPadded
        '
        Me.CheckPadded.BackColor = System.Drawing.SystemColors.Control
        Me.CheckPadded.Checked = True
        Me.CheckPadded.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckPadded.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckPadded.Enabled = False
        Me.CheckPadded.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckPadded.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckPadded.Location = New System.Drawing.Point(104, 48)
        Me.CheckPadded.Name = "CheckPadded"
        Me.CheckPadded.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckPadded.Size = New System.Drawing.Size(89, 17)
        Me.CheckPadded.TabIndex = 9
        Me.CheckPadded.Text = "Pad with zeros"
        Me.CheckPadded.UseVisualStyleBackColor = False
        '
        'ComboDecimal
        '
        Me.ComboDecimal.BackColor = System.Drawing.SystemColors.Window
        Me.ComboDecimal.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboDecimal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboDecimal.Enabled = False
        Me.ComboDecimal.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboDecimal.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboDecimal.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "10"})
        Me.ComboDecimal.Location = New System.Drawing.Point(56, 47)
        Me.ComboDecimal.Name = "ComboDecimal"
        Me.ComboDecimal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboDecimal.Size = New System.Drawing.Size(41, 22)
        Me.ComboDecimal.TabIndex = 8
        '
        'ComboDigits
        '
        Me.ComboDigits.BackColor = System.Drawing.SystemColors.Window
        Me.ComboDigits.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboDigits.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboDigits.Enabled = False
        Me.ComboDigits.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboDigits.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboDigits.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10"})
        Me.ComboDigits.Location = New System.Drawing.Point(8, 47)
        Me.ComboDigits.Name = "ComboDigits"
        Me.ComboDigits.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboDigits.Size = New System.Drawing.Size(41, 22)
        Me.ComboDigits.TabIndex = 7
        '
        'optionUser
        '
        Me.optionUser.BackColor = System.Drawing.SystemColors.Control
        Me.optionUser.Cursor = System.Windows.Forms.Cursors.Default
        Me.optionUser.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optionUser.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optionUser.Location = New System.Drawing.Point(118, 16)
        Me.optionUser.Name = "optionUser"
        Me.optionUser.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optionUser.Size = New System.Drawing.Size(81, 17)
        Me.optionUser.TabIndex = 6
        Me.optionUser.TabStop = True
        Me.optionUser.Text = "User defined"
        Me.optionUser.UseVisualStyleBackColor = False
        '
        'optionCopy
        '
        Me.optionCopy.BackColor = System.Drawing.SystemColors.Control
        Me.optionCopy.Cursor = System.Windows.Forms.Cursors.Default
        Me.optionCopy.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optionCopy.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optionCopy.Location = New System.Drawing.Point(8, 16)
        Me.optionCopy.Name = "optionCopy"
        Me.optionCopy.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optionCopy.Size = New System.Drawing.Size(45, 17)
        Me.optionCopy.TabIndex = 4
        Me.optionCopy.TabStop = True
        Me.optionCopy.Text = "Copy"
        Me.optionCopy.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(56, 32)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(49, 17)
        Me.Label4.TabIndex = 22
        Me.Label4.Text = "Decimals"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(8, 32)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(25, 17)
        Me.Label3.TabIndex = 21
        Me.Label3.Text = "MSD"
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.OptOverwrite)
        Me.Frame2.Controls.Add(Me.OptAppend)
        Me.Frame2.Controls.Add(Me.CheckInterpolate)
        Me.Frame2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(252, 169)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(201, 73)
        Me.Frame2.TabIndex = 19
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Merging options"
        '
        'OptOverwrite
        '
        Me.OptOverwrite.BackColor = System.Drawing.SystemColors.Control
        Me.OptOverwrite.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptOverwrite.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptOverwrite.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptOverwrite.Location = New System.Drawing.Point(8, 16)
        Me.OptOverwrite.Name = "OptOverwrite"
        Me.OptOverwrite.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptOverwrite.Size = New System.Drawing.Size(178, 17)
        Me.OptOverwrite.TabIndex = 10
        Me.OptOverwrite.TabStop = True
        Me.OptOverwrite.Text = "Overwrite original coordinates"
        Me.OptOverwrite.UseVisualStyleBackColor = False
        '
        'OptAppend
        '
        Me.OptAppend.BackColor = System.Drawing.SystemColors.Control
        Me.OptAppend.Checked = True
        Me.OptAppend.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptAppend.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptAppend.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptAppend.Location = New System.Drawing.Point(8, 32)
        Me.OptAppend.Name = "OptAppend"
        Me.OptAppend.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptAppend.Size = New System.Drawing.Size(177, 17)
        Me.OptAppend.TabIndex = 11
        Me.OptAppend.TabStop = True
        Me.OptAppend.Text = "Append at the end of the line"
        Me.OptAppend.UseVisualStyleBackColor = False
        '
        'CheckInterpolate
        '
        Me.CheckInterpolate.BackColor = System.Drawing.SystemColors.Control
        Me.CheckInterpolate.Checked = True
        Me.CheckInterpolate.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckInterpolate.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckInterpolate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckInterpolate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckInterpolate.Location = New System.Drawing.Point(8, 50)
        Me.CheckInterpolate.Name = "CheckInterpolate"
        Me.CheckInterpolate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckInterpolate.Size = New System.Drawing.Size(179, 17)
        Me.CheckInterpolate.TabIndex = 12
        Me.CheckInterpolate.Text = "Interpolate missing DGPS epochs"
        Me.CheckInterpolate.UseVisualStyleBackColor = False
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(18, 86)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.OcxState = CType(resources.GetObject("ProgressBar1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.ProgressBar1.Size = New System.Drawing.Size(369, 9)
        Me.ProgressBar1.TabIndex = 17
        '
        'CommExit
        '
        Me.CommExit.BackColor = System.Drawing.SystemColors.Control
        Me.CommExit.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.CommExit.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CommExit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CommExit.Location = New System.Drawing.Point(304, 257)
        Me.CommExit.Name = "CommExit"
        Me.CommExit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CommExit.Size = New System.Drawing.Size(89, 25)
        Me.CommExit.TabIndex = 3
        Me.CommExit.TabStop = False
        Me.CommExit.Text = "&Exit"
        Me.CommExit.UseVisualStyleBackColor = False
        '
        'CommGopen
        '
        Me.CommGopen.BackColor = System.Drawing.SystemColors.Control
        Me.CommGopen.Cursor = System.Windows.Forms.Cursors.Default
        Me.CommGopen.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CommGopen.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CommGopen.Location = New System.Drawing.Point(402, 123)
        Me.CommGopen.Name = "CommGopen"
        Me.CommGopen.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CommGopen.Size = New System.Drawing.Size(49, 25)
        Me.CommGopen.TabIndex = 1
        Me.CommGopen.Text = "Open"
        Me.CommGopen.UseVisualStyleBackColor = False
        '
        'CommMopen
        '
        Me.CommMopen.BackColor = System.Drawing.SystemColors.Control
        Me.CommMopen.Cursor = System.Windows.Forms.Cursors.Default
        Me.CommMopen.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CommMopen.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CommMopen.Location = New System.Drawing.Point(402, 54)
        Me.CommMopen.Name = "CommMopen"
        Me.CommMopen.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CommMopen.Size = New System.Drawing.Size(49, 25)
        Me.CommMopen.TabIndex = 0
        Me.CommMopen.Text = "Open"
        Me.CommMopen.UseVisualStyleBackColor = False
        '
        'txtGPSfile
        '
        Me.txtGPSfile.AcceptsReturn = True
        Me.txtGPSfile.BackColor = System.Drawing.SystemColors.Window
        Me.txtGPSfile.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtGPSfile.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGPSfile.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtGPSfile.Location = New System.Drawing.Point(18, 123)
        Me.txtGPSfile.MaxLength = 0
        Me.txtGPSfile.Name = "txtGPSfile"
        Me.txtGPSfile.ReadOnly = True
        Me.txtGPSfile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtGPSfile.Size = New System.Drawing.Size(369, 20)
        Me.txtGPSfile.TabIndex = 14
        Me.txtGPSfile.TabStop = False
        '
        'txtMAGfile
        '
        Me.txtMAGfile.AcceptsReturn = True
        Me.txtMAGfile.BackColor = System.Drawing.SystemColors.Window
        Me.txtMAGfile.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMAGfile.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMAGfile.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMAGfile.Location = New System.Drawing.Point(18, 54)
        Me.txtMAGfile.MaxLength = 0
        Me.txtMAGfile.Name = "txtMAGfile"
        Me.txtMAGfile.ReadOnly = True
        Me.txtMAGfile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMAGfile.Size = New System.Drawing.Size(369, 20)
        Me.txtMAGfile.TabIndex = 13
        Me.txtMAGfile.TabStop = False
        '
        'ProgressBar2
        '
        Me.ProgressBar2.Location = New System.Drawing.Point(18, 155)
        Me.ProgressBar2.Name = "ProgressBar2"
        Me.ProgressBar2.OcxState = CType(resources.GetObject("ProgressBar2.OcxState"), System.Windows.Forms.AxHost.State)
        Me.ProgressBar2.Size = New System.Drawing.Size(369, 9)
        Me.ProgressBar2.TabIndex = 18
        '
        'Line1
        '
        Me.Line1.BackColor = System.Drawing.SystemColors.WindowText
        Me.Line1.Location = New System.Drawing.Point(0, 0)
        Me.Line1.Name = "Line1"
        Me.Line1.Size = New System.Drawing.Size(480, 1)
        Me.Line1.TabIndex = 21
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(24, 107)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(201, 17)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "DGPS Corrected File"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(24, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(201, 17)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "Magnetometer File"
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnufile, Me.mnuHelp})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(463, 24)
        Me.MainMenu1.TabIndex = 22
        '
        'mnufile
        '
        Me.mnufile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuOpenMag, Me.mnuOpenGps, Me.sep1, Me.mnuStart, Me.sep2, Me.mnuSeparator, Me.sep3, Me.mnuExit})
        Me.mnufile.Name = "mnufile"
        Me.mnufile.Size = New System.Drawing.Size(37, 20)
        Me.mnufile.Text = "&File"
        '
        'mnuOpenMag
        '
        Me.mnuOpenMag.Name = "mnuOpenMag"
        Me.mnuOpenMag.Size = New System.Drawing.Size(165, 22)
        Me.mnuOpenMag.Text = "Open &Mag file"
        '
        'mnuOpenGps
        '
        Me.mnuOpenGps.Name = "mnuOpenGps"
        Me.mnuOpenGps.Size = New System.Drawing.Size(165, 22)
        Me.mnuOpenGps.Text = "Open &GPS file"
        '
        'sep1
        '
        Me.sep1.Name = "sep1"
        Me.sep1.Size = New System.Drawing.Size(162, 6)
        '
        'mnuStart
        '
        Me.mnuStart.Name = "mnuStart"
        Me.mnuStart.ShortcutKeys = System.Windows.Forms.Keys.F4
        Me.mnuStart.Size = New System.Drawing.Size(165, 22)
        Me.mnuStart.Text = "Start &merging"
        '
        'sep2
        '
        Me.sep2.Name = "sep2"
        Me.sep2.Size = New System.Drawing.Size(162, 6)
        '
        'mnuSeparator
        '
        Me.mnuSeparator.Name = "mnuSeparator"
        Me.mnuSeparator.Size = New System.Drawing.Size(165, 22)
        Me.mnuSeparator.Text = "Feild &Delimiter"
        '
        'sep3
        '
        Me.sep3.Name = "sep3"
        Me.sep3.Size = New System.Drawing.Size(162, 6)
        '
        'mnuExit
        '
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.Size = New System.Drawing.Size(165, 22)
        Me.mnuExit.Text = "&Exit"
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHTMLHelp, Me.mnuReadme, Me.mnuMouseTipHelp})
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(44, 20)
        Me.mnuHelp.Text = "&Help"
        '
        'mnuHTMLHelp
        '
        Me.mnuHTMLHelp.Name = "mnuHTMLHelp"
        Me.mnuHTMLHelp.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.mnuHTMLHelp.Size = New System.Drawing.Size(177, 22)
        Me.mnuHTMLHelp.Text = "H&TML Help"
        '
        'mnuReadme
        '
        Me.mnuReadme.Name = "mnuReadme"
        Me.mnuReadme.Size = New System.Drawing.Size(177, 22)
        Me.mnuReadme.Text = "&Readme file"
        '
        'mnuMouseTipHelp
        '
        Me.mnuMouseTipHelp.Name = "mnuMouseTipHelp"
        Me.mnuMouseTipHelp.Size = New System.Drawing.Size(177, 22)
        Me.mnuMouseTipHelp.Text = "&Mouse pointer help"
        '
        'frmMerge
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(463, 293)
        Me.Controls.Add(Me.commMerge2)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.CommExit)
        Me.Controls.Add(Me.CommGopen)
        Me.Controls.Add(Me.CommMopen)
        Me.Controls.Add(Me.txtGPSfile)
        Me.Controls.Add(Me.txtMAGfile)
        Me.Controls.Add(Me.ProgressBar2)
        Me.Controls.Add(Me.Line1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.MainMenu1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(93, 145)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMerge"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Merging utility"
        Me.Frame1.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        CType(Me.ProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ProgressBar2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
