<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFileGeoConv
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
	Public WithEvents OptionAsIs As System.Windows.Forms.RadioButton
	Public WithEvents CheckPadded As System.Windows.Forms.CheckBox
	Public WithEvents ComboDecimal As System.Windows.Forms.ComboBox
	Public WithEvents ComboDigits As System.Windows.Forms.ComboBox
	Public WithEvents optionUser As System.Windows.Forms.RadioButton
	Public WithEvents optionAuto As System.Windows.Forms.RadioButton
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents OptOverwrite As System.Windows.Forms.RadioButton
	Public WithEvents OptAppend As System.Windows.Forms.RadioButton
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents CommCancel As System.Windows.Forms.Button
	Public WithEvents CommOK As System.Windows.Forms.Button
	Public WithEvents ProgressBar1 As AxComctlLib.AxProgressBar
	Public WithEvents comConvert As System.Windows.Forms.Button
	Public CommonDialogGeoOpen As System.Windows.Forms.OpenFileDialog
	Public CommonDialogGeoSave As System.Windows.Forms.SaveFileDialog
	Public WithEvents CommExit As System.Windows.Forms.Button
	Public WithEvents CommMopen As System.Windows.Forms.Button
	Public WithEvents txtMAGfile As System.Windows.Forms.TextBox
	Public WithEvents RichTextReference As System.Windows.Forms.RichTextBox
    Public WithEvents OptUTM2UTM As System.Windows.Forms.RadioButton
    Public WithEvents OptLL2LL As System.Windows.Forms.RadioButton
	Public WithEvents txtZone As System.Windows.Forms.TextBox
	Public WithEvents CheckNorth As System.Windows.Forms.CheckBox
	Public WithEvents CheckSouth As System.Windows.Forms.CheckBox
	Public WithEvents OptUTM2LL As System.Windows.Forms.RadioButton
	Public WithEvents OptLL2UTM As System.Windows.Forms.RadioButton
	Public WithEvents Label12 As System.Windows.Forms.Label
	Public WithEvents Label11 As System.Windows.Forms.Label
	Public WithEvents Label9 As System.Windows.Forms.Label
	Public WithEvents Frame3 As System.Windows.Forms.GroupBox
	Public WithEvents Line1 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents mnuOpenFile As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents sep1 As System.Windows.Forms.ToolStripSeparator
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
#End Region
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFileGeoConv))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.OptionAsIs = New System.Windows.Forms.RadioButton
        Me.CheckPadded = New System.Windows.Forms.CheckBox
        Me.ComboDecimal = New System.Windows.Forms.ComboBox
        Me.ComboDigits = New System.Windows.Forms.ComboBox
        Me.optionUser = New System.Windows.Forms.RadioButton
        Me.optionAuto = New System.Windows.Forms.RadioButton
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me.OptOverwrite = New System.Windows.Forms.RadioButton
        Me.OptAppend = New System.Windows.Forms.RadioButton
        Me.CommCancel = New System.Windows.Forms.Button
        Me.CommOK = New System.Windows.Forms.Button
        Me.ProgressBar1 = New AxComctlLib.AxProgressBar
        Me.comConvert = New System.Windows.Forms.Button
        Me.CommonDialogGeoOpen = New System.Windows.Forms.OpenFileDialog
        Me.CommonDialogGeoSave = New System.Windows.Forms.SaveFileDialog
        Me.CommExit = New System.Windows.Forms.Button
        Me.CommMopen = New System.Windows.Forms.Button
        Me.txtMAGfile = New System.Windows.Forms.TextBox
        Me.RichTextReference = New System.Windows.Forms.RichTextBox
        Me.Frame3 = New System.Windows.Forms.GroupBox
        Me.OptUTM2UTM = New System.Windows.Forms.RadioButton
        Me.OptLL2LL = New System.Windows.Forms.RadioButton
        Me.txtZone = New System.Windows.Forms.TextBox
        Me.CheckNorth = New System.Windows.Forms.CheckBox
        Me.CheckSouth = New System.Windows.Forms.CheckBox
        Me.OptUTM2LL = New System.Windows.Forms.RadioButton
        Me.OptLL2UTM = New System.Windows.Forms.RadioButton
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Line1 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip
        Me.mnufile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuOpenFile = New System.Windows.Forms.ToolStripMenuItem
        Me.sep1 = New System.Windows.Forms.ToolStripSeparator
        Me.sep2 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuSeparator = New System.Windows.Forms.ToolStripMenuItem
        Me.sep3 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHTMLHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuReadme = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuMouseTipHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.ComboDatum = New System.Windows.Forms.ComboBox
        Me.ComboLonNorth = New System.Windows.Forms.ComboBox
        Me.ComboLatEast = New System.Windows.Forms.ComboBox
        Me.ComboDatumTO = New System.Windows.Forms.ComboBox
        Me.CheckForceSOUTH = New System.Windows.Forms.CheckBox
        Me.CheckForceWEST = New System.Windows.Forms.CheckBox
        Me.Frame4 = New System.Windows.Forms.Panel
        Me.Frame1.SuspendLayout()
        Me.Frame2.SuspendLayout()
        CType(Me.ProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame3.SuspendLayout()
        Me.MainMenu1.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.OptionAsIs)
        Me.Frame1.Controls.Add(Me.CheckPadded)
        Me.Frame1.Controls.Add(Me.ComboDecimal)
        Me.Frame1.Controls.Add(Me.ComboDigits)
        Me.Frame1.Controls.Add(Me.optionUser)
        Me.Frame1.Controls.Add(Me.optionAuto)
        Me.Frame1.Controls.Add(Me.Label4)
        Me.Frame1.Controls.Add(Me.Label3)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(30, 217)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(201, 73)
        Me.Frame1.TabIndex = 14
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
        Me.OptionAsIs.TabIndex = 4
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
        Me.CheckPadded.TabIndex = 8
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
        Me.ComboDecimal.TabIndex = 7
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
        Me.ComboDigits.TabIndex = 6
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
        Me.optionUser.TabIndex = 5
        Me.optionUser.TabStop = True
        Me.optionUser.Text = "User defined"
        Me.optionUser.UseVisualStyleBackColor = False
        '
        'optionAuto
        '
        Me.optionAuto.BackColor = System.Drawing.SystemColors.Control
        Me.optionAuto.Cursor = System.Windows.Forms.Cursors.Default
        Me.optionAuto.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optionAuto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optionAuto.Location = New System.Drawing.Point(8, 16)
        Me.optionAuto.Name = "optionAuto"
        Me.optionAuto.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optionAuto.Size = New System.Drawing.Size(45, 17)
        Me.optionAuto.TabIndex = 3
        Me.optionAuto.TabStop = True
        Me.optionAuto.Text = "Auto"
        Me.optionAuto.UseVisualStyleBackColor = False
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
        Me.Label4.TabIndex = 16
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
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "MSD"
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.OptOverwrite)
        Me.Frame2.Controls.Add(Me.OptAppend)
        Me.Frame2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(246, 217)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(201, 73)
        Me.Frame2.TabIndex = 13
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Output options"
        '
        'OptOverwrite
        '
        Me.OptOverwrite.BackColor = System.Drawing.SystemColors.Control
        Me.OptOverwrite.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptOverwrite.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptOverwrite.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptOverwrite.Location = New System.Drawing.Point(9, 21)
        Me.OptOverwrite.Name = "OptOverwrite"
        Me.OptOverwrite.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptOverwrite.Size = New System.Drawing.Size(178, 17)
        Me.OptOverwrite.TabIndex = 9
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
        Me.OptAppend.Location = New System.Drawing.Point(9, 45)
        Me.OptAppend.Name = "OptAppend"
        Me.OptAppend.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptAppend.Size = New System.Drawing.Size(177, 17)
        Me.OptAppend.TabIndex = 10
        Me.OptAppend.TabStop = True
        Me.OptAppend.Text = "Append at the end of the line"
        Me.OptAppend.UseVisualStyleBackColor = False
        '
        'CommCancel
        '
        Me.CommCancel.BackColor = System.Drawing.SystemColors.Control
        Me.CommCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.CommCancel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CommCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CommCancel.Location = New System.Drawing.Point(390, 329)
        Me.CommCancel.Name = "CommCancel"
        Me.CommCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CommCancel.Size = New System.Drawing.Size(71, 25)
        Me.CommCancel.TabIndex = 27
        Me.CommCancel.Text = "&Cancel"
        Me.CommCancel.UseVisualStyleBackColor = False
        '
        'CommOK
        '
        Me.CommOK.BackColor = System.Drawing.SystemColors.Control
        Me.CommOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.CommOK.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CommOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CommOK.Location = New System.Drawing.Point(391, 300)
        Me.CommOK.Name = "CommOK"
        Me.CommOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CommOK.Size = New System.Drawing.Size(71, 25)
        Me.CommOK.TabIndex = 26
        Me.CommOK.Text = "&OK"
        Me.CommOK.UseVisualStyleBackColor = False
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(11, 92)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.OcxState = CType(resources.GetObject("ProgressBar1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.ProgressBar1.Size = New System.Drawing.Size(451, 10)
        Me.ProgressBar1.TabIndex = 25
        '
        'comConvert
        '
        Me.comConvert.BackColor = System.Drawing.SystemColors.Control
        Me.comConvert.Cursor = System.Windows.Forms.Cursors.Default
        Me.comConvert.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comConvert.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comConvert.Location = New System.Drawing.Point(390, 300)
        Me.comConvert.Name = "comConvert"
        Me.comConvert.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comConvert.Size = New System.Drawing.Size(71, 25)
        Me.comConvert.TabIndex = 1
        Me.comConvert.Text = "&Convert"
        Me.comConvert.UseVisualStyleBackColor = False
        '
        'CommExit
        '
        Me.CommExit.BackColor = System.Drawing.SystemColors.Control
        Me.CommExit.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.CommExit.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CommExit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CommExit.Location = New System.Drawing.Point(390, 330)
        Me.CommExit.Name = "CommExit"
        Me.CommExit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CommExit.Size = New System.Drawing.Size(71, 25)
        Me.CommExit.TabIndex = 2
        Me.CommExit.TabStop = False
        Me.CommExit.Text = "&Exit"
        Me.CommExit.UseVisualStyleBackColor = False
        '
        'CommMopen
        '
        Me.CommMopen.BackColor = System.Drawing.SystemColors.Control
        Me.CommMopen.Cursor = System.Windows.Forms.Cursors.Default
        Me.CommMopen.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CommMopen.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CommMopen.Location = New System.Drawing.Point(402, 34)
        Me.CommMopen.Name = "CommMopen"
        Me.CommMopen.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CommMopen.Size = New System.Drawing.Size(49, 25)
        Me.CommMopen.TabIndex = 0
        Me.CommMopen.Text = "Open"
        Me.CommMopen.UseVisualStyleBackColor = False
        '
        'txtMAGfile
        '
        Me.txtMAGfile.AcceptsReturn = True
        Me.txtMAGfile.BackColor = System.Drawing.SystemColors.Window
        Me.txtMAGfile.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMAGfile.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMAGfile.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMAGfile.Location = New System.Drawing.Point(9, 38)
        Me.txtMAGfile.MaxLength = 0
        Me.txtMAGfile.Name = "txtMAGfile"
        Me.txtMAGfile.ReadOnly = True
        Me.txtMAGfile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMAGfile.Size = New System.Drawing.Size(369, 20)
        Me.txtMAGfile.TabIndex = 11
        Me.txtMAGfile.TabStop = False
        '
        'RichTextReference
        '
        Me.RichTextReference.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextReference.Location = New System.Drawing.Point(3, 64)
        Me.RichTextReference.Name = "RichTextReference"
        Me.RichTextReference.ReadOnly = True
        Me.RichTextReference.RightMargin = 1396
        Me.RichTextReference.Size = New System.Drawing.Size(464, 120)
        Me.RichTextReference.TabIndex = 17
        Me.RichTextReference.TabStop = False
        Me.RichTextReference.Text = "First 50 lines of the file"
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.OptUTM2UTM)
        Me.Frame3.Controls.Add(Me.OptLL2LL)
        Me.Frame3.Controls.Add(Me.txtZone)
        Me.Frame3.Controls.Add(Me.CheckNorth)
        Me.Frame3.Controls.Add(Me.CheckSouth)
        Me.Frame3.Controls.Add(Me.OptUTM2LL)
        Me.Frame3.Controls.Add(Me.OptLL2UTM)
        Me.Frame3.Controls.Add(Me.Label12)
        Me.Frame3.Controls.Add(Me.Label11)
        Me.Frame3.Controls.Add(Me.Label9)
        Me.Frame3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(9, 300)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(370, 58)
        Me.Frame3.TabIndex = 18
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Coordinate Conversion"
        '
        'OptUTM2UTM
        '
        Me.OptUTM2UTM.BackColor = System.Drawing.SystemColors.Control
        Me.OptUTM2UTM.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptUTM2UTM.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptUTM2UTM.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptUTM2UTM.Location = New System.Drawing.Point(258, 33)
        Me.OptUTM2UTM.Name = "OptUTM2UTM"
        Me.OptUTM2UTM.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptUTM2UTM.Size = New System.Drawing.Size(100, 16)
        Me.OptUTM2UTM.TabIndex = 42
        Me.OptUTM2UTM.TabStop = True
        Me.OptUTM2UTM.Text = "UTM ->UTM"
        Me.OptUTM2UTM.UseVisualStyleBackColor = False
        '
        'OptLL2LL
        '
        Me.OptLL2LL.BackColor = System.Drawing.SystemColors.Control
        Me.OptLL2LL.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptLL2LL.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptLL2LL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptLL2LL.Location = New System.Drawing.Point(258, 15)
        Me.OptLL2LL.Name = "OptLL2LL"
        Me.OptLL2LL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptLL2LL.Size = New System.Drawing.Size(109, 16)
        Me.OptLL2LL.TabIndex = 41
        Me.OptLL2LL.TabStop = True
        Me.OptLL2LL.Text = "Lat Lon ->Lat Lon"
        Me.OptLL2LL.UseVisualStyleBackColor = False
        '
        'txtZone
        '
        Me.txtZone.AcceptsReturn = True
        Me.txtZone.BackColor = System.Drawing.SystemColors.Window
        Me.txtZone.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtZone.Enabled = False
        Me.txtZone.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtZone.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtZone.Location = New System.Drawing.Point(213, 30)
        Me.txtZone.MaxLength = 0
        Me.txtZone.Name = "txtZone"
        Me.txtZone.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtZone.Size = New System.Drawing.Size(17, 20)
        Me.txtZone.TabIndex = 23
        '
        'CheckNorth
        '
        Me.CheckNorth.BackColor = System.Drawing.SystemColors.Control
        Me.CheckNorth.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckNorth.Enabled = False
        Me.CheckNorth.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckNorth.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckNorth.Location = New System.Drawing.Point(177, 33)
        Me.CheckNorth.Name = "CheckNorth"
        Me.CheckNorth.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckNorth.Size = New System.Drawing.Size(22, 16)
        Me.CheckNorth.TabIndex = 22
        Me.CheckNorth.UseVisualStyleBackColor = False
        '
        'CheckSouth
        '
        Me.CheckSouth.BackColor = System.Drawing.SystemColors.Control
        Me.CheckSouth.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckSouth.Enabled = False
        Me.CheckSouth.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckSouth.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckSouth.Location = New System.Drawing.Point(132, 33)
        Me.CheckSouth.Name = "CheckSouth"
        Me.CheckSouth.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckSouth.Size = New System.Drawing.Size(25, 16)
        Me.CheckSouth.TabIndex = 21
        Me.CheckSouth.UseVisualStyleBackColor = False
        '
        'OptUTM2LL
        '
        Me.OptUTM2LL.BackColor = System.Drawing.SystemColors.Control
        Me.OptUTM2LL.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptUTM2LL.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptUTM2LL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptUTM2LL.Location = New System.Drawing.Point(9, 33)
        Me.OptUTM2LL.Name = "OptUTM2LL"
        Me.OptUTM2LL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptUTM2LL.Size = New System.Drawing.Size(100, 16)
        Me.OptUTM2LL.TabIndex = 20
        Me.OptUTM2LL.TabStop = True
        Me.OptUTM2LL.Text = "UTM ->Lat Lon"
        Me.OptUTM2LL.UseVisualStyleBackColor = False
        '
        'OptLL2UTM
        '
        Me.OptLL2UTM.BackColor = System.Drawing.SystemColors.Control
        Me.OptLL2UTM.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptLL2UTM.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptLL2UTM.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptLL2UTM.Location = New System.Drawing.Point(9, 15)
        Me.OptLL2UTM.Name = "OptLL2UTM"
        Me.OptLL2UTM.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptLL2UTM.Size = New System.Drawing.Size(100, 16)
        Me.OptLL2UTM.TabIndex = 19
        Me.OptLL2UTM.TabStop = True
        Me.OptLL2UTM.Text = "Lat Lon ->UTM"
        Me.OptLL2UTM.UseVisualStyleBackColor = False
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(165, 18)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(40, 13)
        Me.Label12.TabIndex = 40
        Me.Label12.Text = "North H"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(120, 18)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(40, 13)
        Me.Label11.TabIndex = 39
        Me.Label11.Text = "South H"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(210, 15)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(34, 16)
        Me.Label9.TabIndex = 24
        Me.Label9.Text = "Zone"
        '
        'Line1
        '
        Me.Line1.BackColor = System.Drawing.SystemColors.WindowText
        Me.Line1.Location = New System.Drawing.Point(0, 0)
        Me.Line1.Name = "Line1"
        Me.Line1.Size = New System.Drawing.Size(480, 1)
        Me.Line1.TabIndex = 29
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(15, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(84, 11)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Current File"
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnufile, Me.mnuHelp})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(472, 24)
        Me.MainMenu1.TabIndex = 30
        '
        'mnufile
        '
        Me.mnufile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuOpenFile, Me.sep1, Me.sep2, Me.mnuSeparator, Me.sep3, Me.mnuExit})
        Me.mnufile.Name = "mnufile"
        Me.mnufile.Size = New System.Drawing.Size(37, 20)
        Me.mnufile.Text = "&File"
        '
        'mnuOpenFile
        '
        Me.mnuOpenFile.Name = "mnuOpenFile"
        Me.mnuOpenFile.Size = New System.Drawing.Size(150, 22)
        Me.mnuOpenFile.Text = "&Open file"
        '
        'sep1
        '
        Me.sep1.Name = "sep1"
        Me.sep1.Size = New System.Drawing.Size(147, 6)
        '
        'sep2
        '
        Me.sep2.Name = "sep2"
        Me.sep2.Size = New System.Drawing.Size(147, 6)
        '
        'mnuSeparator
        '
        Me.mnuSeparator.Name = "mnuSeparator"
        Me.mnuSeparator.Size = New System.Drawing.Size(150, 22)
        Me.mnuSeparator.Text = "Feild &Delimiter"
        '
        'sep3
        '
        Me.sep3.Name = "sep3"
        Me.sep3.Size = New System.Drawing.Size(147, 6)
        '
        'mnuExit
        '
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.Size = New System.Drawing.Size(150, 22)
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
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(324, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(84, 17)
        Me.Label5.TabIndex = 32
        Me.Label5.Text = "Input Datum"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(164, 31)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(135, 17)
        Me.Label2.TabIndex = 33
        Me.Label2.Text = "Northing"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(163, 19)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(135, 14)
        Me.Label8.TabIndex = 34
        Me.Label8.Text = "Longitude (-180 to 180) ||"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(4, 31)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(133, 17)
        Me.Label7.TabIndex = 35
        Me.Label7.Text = "Easting"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(4, 19)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(133, 14)
        Me.Label6.TabIndex = 36
        Me.Label6.Text = "Latitude (-80.5 to 84.5) ||"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(323, 49)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(84, 17)
        Me.Label10.TabIndex = 38
        Me.Label10.Text = "Ouput Datum"
        '
        'ComboDatum
        '
        Me.ComboDatum.BackColor = System.Drawing.SystemColors.Window
        Me.ComboDatum.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboDatum.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboDatum.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboDatum.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboDatum.Items.AddRange(New Object() {"WGS84", "NAD27MeanConus", "SAD69Brazil", "Custom 1", "Custom 2"})
        Me.ComboDatum.Location = New System.Drawing.Point(323, 28)
        Me.ComboDatum.Name = "ComboDatum"
        Me.ComboDatum.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboDatum.Size = New System.Drawing.Size(137, 22)
        Me.ComboDatum.TabIndex = 29
        '
        'ComboLonNorth
        '
        Me.ComboLonNorth.BackColor = System.Drawing.SystemColors.Window
        Me.ComboLonNorth.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboLonNorth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboLonNorth.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboLonNorth.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboLonNorth.Location = New System.Drawing.Point(161, 46)
        Me.ComboLonNorth.Name = "ComboLonNorth"
        Me.ComboLonNorth.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboLonNorth.Size = New System.Drawing.Size(137, 22)
        Me.ComboLonNorth.TabIndex = 30
        '
        'ComboLatEast
        '
        Me.ComboLatEast.BackColor = System.Drawing.SystemColors.Window
        Me.ComboLatEast.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboLatEast.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboLatEast.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboLatEast.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboLatEast.Location = New System.Drawing.Point(2, 46)
        Me.ComboLatEast.Name = "ComboLatEast"
        Me.ComboLatEast.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboLatEast.Size = New System.Drawing.Size(137, 22)
        Me.ComboLatEast.TabIndex = 31
        '
        'ComboDatumTO
        '
        Me.ComboDatumTO.BackColor = System.Drawing.SystemColors.Window
        Me.ComboDatumTO.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboDatumTO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboDatumTO.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboDatumTO.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboDatumTO.Items.AddRange(New Object() {"WGS84", "NAD27MeanConus", "SAD69Brazil", "Custom 1", "Custom 2"})
        Me.ComboDatumTO.Location = New System.Drawing.Point(323, 61)
        Me.ComboDatumTO.Name = "ComboDatumTO"
        Me.ComboDatumTO.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboDatumTO.Size = New System.Drawing.Size(137, 22)
        Me.ComboDatumTO.TabIndex = 37
        '
        'CheckForceSOUTH
        '
        Me.CheckForceSOUTH.BackColor = System.Drawing.SystemColors.Control
        Me.CheckForceSOUTH.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckForceSOUTH.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckForceSOUTH.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckForceSOUTH.Location = New System.Drawing.Point(15, 72)
        Me.CheckForceSOUTH.Name = "CheckForceSOUTH"
        Me.CheckForceSOUTH.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckForceSOUTH.Size = New System.Drawing.Size(103, 18)
        Me.CheckForceSOUTH.TabIndex = 43
        Me.CheckForceSOUTH.Text = "Force SOUTH"
        Me.CheckForceSOUTH.UseVisualStyleBackColor = False
        '
        'CheckForceWEST
        '
        Me.CheckForceWEST.BackColor = System.Drawing.SystemColors.Control
        Me.CheckForceWEST.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckForceWEST.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckForceWEST.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckForceWEST.Location = New System.Drawing.Point(174, 72)
        Me.CheckForceWEST.Name = "CheckForceWEST"
        Me.CheckForceWEST.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckForceWEST.Size = New System.Drawing.Size(103, 18)
        Me.CheckForceWEST.TabIndex = 44
        Me.CheckForceWEST.Text = "Force WEST"
        Me.CheckForceWEST.UseVisualStyleBackColor = False
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.CheckForceWEST)
        Me.Frame4.Controls.Add(Me.CheckForceSOUTH)
        Me.Frame4.Controls.Add(Me.ComboDatumTO)
        Me.Frame4.Controls.Add(Me.ComboLatEast)
        Me.Frame4.Controls.Add(Me.ComboLonNorth)
        Me.Frame4.Controls.Add(Me.ComboDatum)
        Me.Frame4.Controls.Add(Me.Label10)
        Me.Frame4.Controls.Add(Me.Label6)
        Me.Frame4.Controls.Add(Me.Label7)
        Me.Frame4.Controls.Add(Me.Label8)
        Me.Frame4.Controls.Add(Me.Label2)
        Me.Frame4.Controls.Add(Me.Label5)
        Me.Frame4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Frame4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(7, 108)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame4.Size = New System.Drawing.Size(457, 104)
        Me.Frame4.TabIndex = 28
        '
        'frmFileGeoConv
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(472, 364)
        Me.Controls.Add(Me.Frame4)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.CommCancel)
        Me.Controls.Add(Me.CommOK)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.comConvert)
        Me.Controls.Add(Me.CommExit)
        Me.Controls.Add(Me.CommMopen)
        Me.Controls.Add(Me.txtMAGfile)
        Me.Controls.Add(Me.RichTextReference)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.Line1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.MainMenu1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(93, 145)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFileGeoConv"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Coordinate Conversion"
        Me.Frame1.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        CType(Me.ProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.Frame4.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents ComboDatum As System.Windows.Forms.ComboBox
    Public WithEvents ComboLonNorth As System.Windows.Forms.ComboBox
    Public WithEvents ComboLatEast As System.Windows.Forms.ComboBox
    Public WithEvents ComboDatumTO As System.Windows.Forms.ComboBox
	Public WithEvents CheckForceSOUTH As System.Windows.Forms.CheckBox
	Public WithEvents CheckForceWEST As System.Windows.Forms.CheckBox
    Public WithEvents Frame4 As System.Windows.Forms.Panel
End Class
