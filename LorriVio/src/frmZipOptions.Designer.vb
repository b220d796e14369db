<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmZipOptions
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
	Public WithEvents commCancel As System.Windows.Forms.Button
	Public WithEvents commOK As System.Windows.Forms.Button
	Public WithEvents CheckLF2CRLF As System.Windows.Forms.CheckBox
	Public WithEvents CheckCRLF2LF As System.Windows.Forms.CheckBox
	Public WithEvents CheckHidden As System.Windows.Forms.CheckBox
	Public WithEvents CheckPath As System.Windows.Forms.CheckBox
	Public WithEvents CheckSubFolders As System.Windows.Forms.CheckBox
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents _Frame1_1 As System.Windows.Forms.Panel
	Public WithEvents CheckSpace2Under As System.Windows.Forms.CheckBox
	Public WithEvents CheckOverW As System.Windows.Forms.CheckBox
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents _Frame1_2 As System.Windows.Forms.Panel
	Public WithEvents CheckSpanVolume As System.Windows.Forms.CheckBox
	Public WithEvents Text2 As System.Windows.Forms.TextBox
	Public WithEvents CheckErase As System.Windows.Forms.CheckBox
	Public WithEvents CheckMultiple As System.Windows.Forms.CheckBox
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents _Frame1_3 As System.Windows.Forms.Panel
	Public WithEvents CheckMask As System.Windows.Forms.CheckBox
	Public WithEvents Text1 As System.Windows.Forms.TextBox
	Public WithEvents CheckPassWord As System.Windows.Forms.CheckBox
	Public WithEvents _Frame1_4 As System.Windows.Forms.Panel
    Public WithEvents TabStrip1 As AxComctlLib.AxTabStrip
    Public WithEvents Frame1 As Microsoft.VisualBasic.Compatibility.VB6.PanelArray
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmZipOptions))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.commCancel = New System.Windows.Forms.Button
		Me.commOK = New System.Windows.Forms.Button
		Me._Frame1_1 = New System.Windows.Forms.Panel
		Me.CheckLF2CRLF = New System.Windows.Forms.CheckBox
		Me.CheckCRLF2LF = New System.Windows.Forms.CheckBox
		Me.CheckHidden = New System.Windows.Forms.CheckBox
		Me.CheckPath = New System.Windows.Forms.CheckBox
		Me.CheckSubFolders = New System.Windows.Forms.CheckBox
		Me.Label2 = New System.Windows.Forms.Label
		Me._Frame1_2 = New System.Windows.Forms.Panel
		Me.CheckSpace2Under = New System.Windows.Forms.CheckBox
		Me.CheckOverW = New System.Windows.Forms.CheckBox
		Me.Label3 = New System.Windows.Forms.Label
		Me._Frame1_3 = New System.Windows.Forms.Panel
		Me.CheckSpanVolume = New System.Windows.Forms.CheckBox
		Me.Text2 = New System.Windows.Forms.TextBox
		Me.CheckErase = New System.Windows.Forms.CheckBox
		Me.CheckMultiple = New System.Windows.Forms.CheckBox
		Me.Label1 = New System.Windows.Forms.Label
		Me._Frame1_4 = New System.Windows.Forms.Panel
		Me.CheckMask = New System.Windows.Forms.CheckBox
		Me.Text1 = New System.Windows.Forms.TextBox
		Me.CheckPassWord = New System.Windows.Forms.CheckBox
        Me.TabStrip1 = New AxComctlLib.AxTabStrip()
        Me.Frame1 = New Microsoft.VisualBasic.Compatibility.VB6.PanelArray(Me.components)
        Me._Frame1_1.SuspendLayout()
        Me._Frame1_2.SuspendLayout()
        Me._Frame1_3.SuspendLayout()
        Me._Frame1_4.SuspendLayout()
        CType(Me.TabStrip1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Frame1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'commCancel
        '
        Me.commCancel.BackColor = System.Drawing.SystemColors.Control
        Me.commCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.commCancel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.commCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.commCancel.Location = New System.Drawing.Point(160, 288)
        Me.commCancel.Name = "commCancel"
        Me.commCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.commCancel.Size = New System.Drawing.Size(65, 21)
        Me.commCancel.TabIndex = 10
        Me.commCancel.Text = "&Cancel"
        Me.commCancel.UseVisualStyleBackColor = False
        '
        'commOK
        '
        Me.commOK.BackColor = System.Drawing.SystemColors.Control
        Me.commOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.commOK.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.commOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.commOK.Location = New System.Drawing.Point(84, 288)
        Me.commOK.Name = "commOK"
        Me.commOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.commOK.Size = New System.Drawing.Size(65, 21)
        Me.commOK.TabIndex = 9
        Me.commOK.Text = "&OK"
        Me.commOK.UseVisualStyleBackColor = False
        '
        '_Frame1_1
        '
        Me._Frame1_1.BackColor = System.Drawing.SystemColors.Control
        Me._Frame1_1.Controls.Add(Me.CheckLF2CRLF)
        Me._Frame1_1.Controls.Add(Me.CheckCRLF2LF)
        Me._Frame1_1.Controls.Add(Me.CheckHidden)
        Me._Frame1_1.Controls.Add(Me.CheckPath)
        Me._Frame1_1.Controls.Add(Me.CheckSubFolders)
        Me._Frame1_1.Controls.Add(Me.Label2)
        Me._Frame1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Frame1_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Frame1_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.SetIndex(Me._Frame1_1, CType(1, Short))
        Me._Frame1_1.Location = New System.Drawing.Point(12, 39)
        Me._Frame1_1.Name = "_Frame1_1"
        Me._Frame1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame1_1.Size = New System.Drawing.Size(273, 233)
        Me._Frame1_1.TabIndex = 0
        Me._Frame1_1.Text = "ZIP"
        '
        'CheckLF2CRLF
        '
        Me.CheckLF2CRLF.BackColor = System.Drawing.SystemColors.Control
        Me.CheckLF2CRLF.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckLF2CRLF.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckLF2CRLF.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckLF2CRLF.Location = New System.Drawing.Point(32, 144)
        Me.CheckLF2CRLF.Name = "CheckLF2CRLF"
        Me.CheckLF2CRLF.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckLF2CRLF.Size = New System.Drawing.Size(161, 21)
        Me.CheckLF2CRLF.TabIndex = 15
        Me.CheckLF2CRLF.Text = "Convert LF to CRLF"
        Me.CheckLF2CRLF.UseVisualStyleBackColor = False
        '
        'CheckCRLF2LF
        '
        Me.CheckCRLF2LF.BackColor = System.Drawing.SystemColors.Control
        Me.CheckCRLF2LF.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckCRLF2LF.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckCRLF2LF.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckCRLF2LF.Location = New System.Drawing.Point(32, 115)
        Me.CheckCRLF2LF.Name = "CheckCRLF2LF"
        Me.CheckCRLF2LF.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckCRLF2LF.Size = New System.Drawing.Size(161, 21)
        Me.CheckCRLF2LF.TabIndex = 14
        Me.CheckCRLF2LF.Text = "Convert CRLF to LF"
        Me.CheckCRLF2LF.UseVisualStyleBackColor = False
        '
        'CheckHidden
        '
        Me.CheckHidden.BackColor = System.Drawing.SystemColors.Control
        Me.CheckHidden.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckHidden.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckHidden.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckHidden.Location = New System.Drawing.Point(32, 86)
        Me.CheckHidden.Name = "CheckHidden"
        Me.CheckHidden.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckHidden.Size = New System.Drawing.Size(161, 21)
        Me.CheckHidden.TabIndex = 3
        Me.CheckHidden.Text = "Include hidden files"
        Me.CheckHidden.UseVisualStyleBackColor = False
        '
        'CheckPath
        '
        Me.CheckPath.BackColor = System.Drawing.SystemColors.Control
        Me.CheckPath.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckPath.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckPath.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckPath.Location = New System.Drawing.Point(112, 28)
        Me.CheckPath.Name = "CheckPath"
        Me.CheckPath.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckPath.Size = New System.Drawing.Size(161, 21)
        Me.CheckPath.TabIndex = 2
        Me.CheckPath.Text = "Store file path info"
        Me.CheckPath.UseVisualStyleBackColor = False
        Me.CheckPath.Visible = False
        '
        'CheckSubFolders
        '
        Me.CheckSubFolders.BackColor = System.Drawing.SystemColors.Control
        Me.CheckSubFolders.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckSubFolders.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckSubFolders.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckSubFolders.Location = New System.Drawing.Point(32, 56)
        Me.CheckSubFolders.Name = "CheckSubFolders"
        Me.CheckSubFolders.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckSubFolders.Size = New System.Drawing.Size(161, 21)
        Me.CheckSubFolders.TabIndex = 1
        Me.CheckSubFolders.Text = "Zip folders and Sub Folders"
        Me.CheckSubFolders.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(30, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(217, 37)
        Me.Label2.TabIndex = 20
        Me.Label2.Text = "During the ZIP process ......."
        '
        '_Frame1_2
        '
        Me._Frame1_2.BackColor = System.Drawing.SystemColors.Control
        Me._Frame1_2.Controls.Add(Me.CheckSpace2Under)
        Me._Frame1_2.Controls.Add(Me.CheckOverW)
        Me._Frame1_2.Controls.Add(Me.Label3)
        Me._Frame1_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Frame1_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Frame1_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.SetIndex(Me._Frame1_2, CType(2, Short))
        Me._Frame1_2.Location = New System.Drawing.Point(12, 40)
        Me._Frame1_2.Name = "_Frame1_2"
        Me._Frame1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame1_2.Size = New System.Drawing.Size(273, 229)
        Me._Frame1_2.TabIndex = 5
        Me._Frame1_2.Text = "UNZIP"
        '
        'CheckSpace2Under
        '
        Me.CheckSpace2Under.BackColor = System.Drawing.SystemColors.Control
        Me.CheckSpace2Under.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckSpace2Under.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckSpace2Under.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckSpace2Under.Location = New System.Drawing.Point(30, 81)
        Me.CheckSpace2Under.Name = "CheckSpace2Under"
        Me.CheckSpace2Under.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckSpace2Under.Size = New System.Drawing.Size(224, 21)
        Me.CheckSpace2Under.TabIndex = 13
        Me.CheckSpace2Under.Text = "Convert file name Spaces to Underscores"
        Me.CheckSpace2Under.UseVisualStyleBackColor = False
        '
        'CheckOverW
        '
        Me.CheckOverW.BackColor = System.Drawing.SystemColors.Control
        Me.CheckOverW.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckOverW.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckOverW.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckOverW.Location = New System.Drawing.Point(30, 54)
        Me.CheckOverW.Name = "CheckOverW"
        Me.CheckOverW.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckOverW.Size = New System.Drawing.Size(185, 21)
        Me.CheckOverW.TabIndex = 11
        Me.CheckOverW.Text = "Overwrite existing files"
        Me.CheckOverW.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(30, 12)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(217, 37)
        Me.Label3.TabIndex = 21
        Me.Label3.Text = "During the UNZIP process ......."
        '
        '_Frame1_3
        '
        Me._Frame1_3.BackColor = System.Drawing.SystemColors.Control
        Me._Frame1_3.Controls.Add(Me.CheckSpanVolume)
        Me._Frame1_3.Controls.Add(Me.Text2)
        Me._Frame1_3.Controls.Add(Me.CheckErase)
        Me._Frame1_3.Controls.Add(Me.CheckMultiple)
        Me._Frame1_3.Controls.Add(Me.Label1)
        Me._Frame1_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Frame1_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Frame1_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.SetIndex(Me._Frame1_3, CType(3, Short))
        Me._Frame1_3.Location = New System.Drawing.Point(12, 36)
        Me._Frame1_3.Name = "_Frame1_3"
        Me._Frame1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame1_3.Size = New System.Drawing.Size(273, 233)
        Me._Frame1_3.TabIndex = 16
        Me._Frame1_3.Text = "General"
        '
        'CheckSpanVolume
        '
        Me.CheckSpanVolume.BackColor = System.Drawing.SystemColors.Control
        Me.CheckSpanVolume.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckSpanVolume.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckSpanVolume.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckSpanVolume.Location = New System.Drawing.Point(30, 141)
        Me.CheckSpanVolume.Name = "CheckSpanVolume"
        Me.CheckSpanVolume.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckSpanVolume.Size = New System.Drawing.Size(191, 21)
        Me.CheckSpanVolume.TabIndex = 23
        Me.CheckSpanVolume.Text = "define spanned file size (kBytes)"
        Me.CheckSpanVolume.UseVisualStyleBackColor = False
        '
        'Text2
        '
        Me.Text2.AcceptsReturn = True
        Me.Text2.BackColor = System.Drawing.SystemColors.Window
        Me.Text2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text2.Enabled = False
        Me.Text2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text2.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Text2.Location = New System.Drawing.Point(30, 165)
        Me.Text2.MaxLength = 0
        Me.Text2.Name = "Text2"
        Me.Text2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text2.Size = New System.Drawing.Size(149, 21)
        Me.Text2.TabIndex = 22
        Me.Text2.Text = "Auto"
        '
        'CheckErase
        '
        Me.CheckErase.BackColor = System.Drawing.SystemColors.Control
        Me.CheckErase.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckErase.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckErase.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckErase.Location = New System.Drawing.Point(30, 105)
        Me.CheckErase.Name = "CheckErase"
        Me.CheckErase.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckErase.Size = New System.Drawing.Size(161, 21)
        Me.CheckErase.TabIndex = 18
        Me.CheckErase.Text = "Erase multiple disks first"
        Me.CheckErase.UseVisualStyleBackColor = False
        '
        'CheckMultiple
        '
        Me.CheckMultiple.BackColor = System.Drawing.SystemColors.Control
        Me.CheckMultiple.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckMultiple.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckMultiple.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckMultiple.Location = New System.Drawing.Point(30, 54)
        Me.CheckMultiple.Name = "CheckMultiple"
        Me.CheckMultiple.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckMultiple.Size = New System.Drawing.Size(190, 25)
        Me.CheckMultiple.TabIndex = 17
        Me.CheckMultiple.Text = "Span to multiple disks "
        Me.CheckMultiple.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(48, 78)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(160, 16)
        Me.Label1.TabIndex = 19
        Me.Label1.Text = "( Default if zipping to drive A:\ )"
        '
        '_Frame1_4
        '
        Me._Frame1_4.BackColor = System.Drawing.SystemColors.Control
        Me._Frame1_4.Controls.Add(Me.CheckMask)
        Me._Frame1_4.Controls.Add(Me.Text1)
        Me._Frame1_4.Controls.Add(Me.CheckPassWord)
        Me._Frame1_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._Frame1_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Frame1_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.SetIndex(Me._Frame1_4, CType(4, Short))
        Me._Frame1_4.Location = New System.Drawing.Point(12, 40)
        Me._Frame1_4.Name = "_Frame1_4"
        Me._Frame1_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame1_4.Size = New System.Drawing.Size(273, 233)
        Me._Frame1_4.TabIndex = 6
        Me._Frame1_4.Text = "General"
        '
        'CheckMask
        '
        Me.CheckMask.BackColor = System.Drawing.SystemColors.Control
        Me.CheckMask.Checked = True
        Me.CheckMask.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckMask.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckMask.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckMask.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckMask.Location = New System.Drawing.Point(45, 101)
        Me.CheckMask.Name = "CheckMask"
        Me.CheckMask.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckMask.Size = New System.Drawing.Size(157, 17)
        Me.CheckMask.TabIndex = 12
        Me.CheckMask.Text = "Mask password"
        Me.CheckMask.UseVisualStyleBackColor = False
        '
        'Text1
        '
        Me.Text1.AcceptsReturn = True
        Me.Text1.BackColor = System.Drawing.SystemColors.Window
        Me.Text1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Text1.Location = New System.Drawing.Point(45, 73)
        Me.Text1.MaxLength = 0
        Me.Text1.Name = "Text1"
        Me.Text1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.Text1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text1.Size = New System.Drawing.Size(149, 21)
        Me.Text1.TabIndex = 8
        Me.Text1.Visible = False
        '
        'CheckPassWord
        '
        Me.CheckPassWord.BackColor = System.Drawing.SystemColors.Control
        Me.CheckPassWord.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckPassWord.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckPassWord.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckPassWord.Location = New System.Drawing.Point(45, 49)
        Me.CheckPassWord.Name = "CheckPassWord"
        Me.CheckPassWord.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckPassWord.Size = New System.Drawing.Size(161, 21)
        Me.CheckPassWord.TabIndex = 7
        Me.CheckPassWord.Text = "Use password"
        Me.CheckPassWord.UseVisualStyleBackColor = False
        '
        'TabStrip1
        '
        Me.TabStrip1.Location = New System.Drawing.Point(4, 8)
        Me.TabStrip1.Name = "TabStrip1"
        Me.TabStrip1.OcxState = CType(resources.GetObject("TabStrip1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.TabStrip1.Size = New System.Drawing.Size(293, 273)
        Me.TabStrip1.TabIndex = 4
        '
        'Frame1
        '
        '
        'frmZipOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(301, 320)
        Me.Controls.Add(Me.commCancel)
        Me.Controls.Add(Me.commOK)
        Me.Controls.Add(Me._Frame1_1)
        Me.Controls.Add(Me._Frame1_2)
        Me.Controls.Add(Me._Frame1_3)
        Me.Controls.Add(Me._Frame1_4)
        Me.Controls.Add(Me.TabStrip1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmZipOptions"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "LorriVio ZIP tool options"
        Me._Frame1_1.ResumeLayout(False)
        Me._Frame1_2.ResumeLayout(False)
        Me._Frame1_3.ResumeLayout(False)
        Me._Frame1_4.ResumeLayout(False)
        CType(Me.TabStrip1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Frame1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
