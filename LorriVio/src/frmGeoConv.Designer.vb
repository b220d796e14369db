<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmGeoConv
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
	Public WithEvents Picture2 As System.Windows.Forms.PictureBox
	Public WithEvents Picture1 As System.Windows.Forms.PictureBox
	Public WithEvents txtZone2 As System.Windows.Forms.TextBox
	Public WithEvents txtAltitudeTO As System.Windows.Forms.TextBox
	Public WithEvents txtAltitude As System.Windows.Forms.TextBox
	Public WithEvents TxtEAST1 As System.Windows.Forms.TextBox
	Public WithEvents TxtNORTH1 As System.Windows.Forms.TextBox
	Public WithEvents ComboTO As System.Windows.Forms.ComboBox
	Public WithEvents TxtLONG1 As System.Windows.Forms.TextBox
	Public WithEvents TxtLAT1 As System.Windows.Forms.TextBox
	Public WithEvents comboFROM As System.Windows.Forms.ComboBox
	Public WithEvents btnToUTM As System.Windows.Forms.Button
	Public WithEvents btnToGeographic As System.Windows.Forms.Button
	Public WithEvents rbtnHemisphereS As System.Windows.Forms.RadioButton
	Public WithEvents rbtnHemisphereN As System.Windows.Forms.RadioButton
	Public WithEvents txtZone As System.Windows.Forms.TextBox
	Public WithEvents txtY As System.Windows.Forms.TextBox
	Public WithEvents txtX As System.Windows.Forms.TextBox
	Public WithEvents txtLatitude As System.Windows.Forms.TextBox
	Public WithEvents txtLongitude As System.Windows.Forms.TextBox
	Public WithEvents Label18 As System.Windows.Forms.Label
	Public WithEvents Label17 As System.Windows.Forms.Label
	Public WithEvents Label10 As System.Windows.Forms.Label
	Public WithEvents Label16 As System.Windows.Forms.Label
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Line2 As System.Windows.Forms.Label
	Public WithEvents Label15 As System.Windows.Forms.Label
	Public WithEvents Label14 As System.Windows.Forms.Label
	Public WithEvents Label13 As System.Windows.Forms.Label
	Public WithEvents Label12 As System.Windows.Forms.Label
	Public WithEvents Label11 As System.Windows.Forms.Label
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents Line1 As System.Windows.Forms.Label
	Public WithEvents Label9 As System.Windows.Forms.Label
	Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGeoConv))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.Picture2 = New System.Windows.Forms.PictureBox
		Me.Picture1 = New System.Windows.Forms.PictureBox
		Me.txtZone2 = New System.Windows.Forms.TextBox
		Me.txtAltitudeTO = New System.Windows.Forms.TextBox
		Me.txtAltitude = New System.Windows.Forms.TextBox
		Me.TxtEAST1 = New System.Windows.Forms.TextBox
		Me.TxtNORTH1 = New System.Windows.Forms.TextBox
		Me.ComboTO = New System.Windows.Forms.ComboBox
		Me.TxtLONG1 = New System.Windows.Forms.TextBox
		Me.TxtLAT1 = New System.Windows.Forms.TextBox
		Me.comboFROM = New System.Windows.Forms.ComboBox
		Me.btnToUTM = New System.Windows.Forms.Button
		Me.btnToGeographic = New System.Windows.Forms.Button
		Me.rbtnHemisphereS = New System.Windows.Forms.RadioButton
		Me.rbtnHemisphereN = New System.Windows.Forms.RadioButton
		Me.txtZone = New System.Windows.Forms.TextBox
		Me.txtY = New System.Windows.Forms.TextBox
		Me.txtX = New System.Windows.Forms.TextBox
		Me.txtLatitude = New System.Windows.Forms.TextBox
		Me.txtLongitude = New System.Windows.Forms.TextBox
		Me.Label18 = New System.Windows.Forms.Label
		Me.Label17 = New System.Windows.Forms.Label
		Me.Label10 = New System.Windows.Forms.Label
		Me.Label16 = New System.Windows.Forms.Label
		Me.Label6 = New System.Windows.Forms.Label
		Me.Line2 = New System.Windows.Forms.Label
		Me.Label15 = New System.Windows.Forms.Label
		Me.Label14 = New System.Windows.Forms.Label
		Me.Label13 = New System.Windows.Forms.Label
		Me.Label12 = New System.Windows.Forms.Label
		Me.Label11 = New System.Windows.Forms.Label
		Me.Label7 = New System.Windows.Forms.Label
		Me.Line1 = New System.Windows.Forms.Label
		Me.Label9 = New System.Windows.Forms.Label
		Me.Label8 = New System.Windows.Forms.Label
		Me.Label5 = New System.Windows.Forms.Label
		Me.Label4 = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		CType(Me.Picture2, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'Picture2
		'
		Me.Picture2.BackColor = System.Drawing.SystemColors.Window
		Me.Picture2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Picture2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Picture2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Picture2.Image = CType(resources.GetObject("Picture2.Image"), System.Drawing.Image)
		Me.Picture2.Location = New System.Drawing.Point(318, 216)
		Me.Picture2.Name = "Picture2"
		Me.Picture2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Picture2.Size = New System.Drawing.Size(31, 34)
		Me.Picture2.TabIndex = 37
		Me.Picture2.TabStop = False
		'
		'Picture1
		'
		Me.Picture1.BackColor = System.Drawing.SystemColors.Window
		Me.Picture1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Picture1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Picture1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Picture1.Image = CType(resources.GetObject("Picture1.Image"), System.Drawing.Image)
		Me.Picture1.Location = New System.Drawing.Point(63, 216)
		Me.Picture1.Name = "Picture1"
		Me.Picture1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Picture1.Size = New System.Drawing.Size(32, 35)
		Me.Picture1.TabIndex = 36
		Me.Picture1.TabStop = False
		'
		'txtZone2
		'
		Me.txtZone2.AcceptsReturn = True
		Me.txtZone2.BackColor = System.Drawing.SystemColors.Window
		Me.txtZone2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtZone2.Enabled = False
		Me.txtZone2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtZone2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtZone2.Location = New System.Drawing.Point(246, 387)
		Me.txtZone2.MaxLength = 0
		Me.txtZone2.Name = "txtZone2"
		Me.txtZone2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtZone2.Size = New System.Drawing.Size(32, 20)
		Me.txtZone2.TabIndex = 34
		Me.txtZone2.TabStop = False
		'
		'txtAltitudeTO
		'
		Me.txtAltitudeTO.AcceptsReturn = True
		Me.txtAltitudeTO.BackColor = System.Drawing.SystemColors.Window
		Me.txtAltitudeTO.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtAltitudeTO.Enabled = False
		Me.txtAltitudeTO.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtAltitudeTO.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtAltitudeTO.Location = New System.Drawing.Point(15, 390)
		Me.txtAltitudeTO.MaxLength = 0
		Me.txtAltitudeTO.Name = "txtAltitudeTO"
		Me.txtAltitudeTO.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtAltitudeTO.Size = New System.Drawing.Size(137, 20)
		Me.txtAltitudeTO.TabIndex = 33
		Me.txtAltitudeTO.TabStop = False
		'
		'txtAltitude
		'
		Me.txtAltitude.AcceptsReturn = True
		Me.txtAltitude.BackColor = System.Drawing.SystemColors.Window
		Me.txtAltitude.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtAltitude.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtAltitude.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtAltitude.Location = New System.Drawing.Point(12, 177)
		Me.txtAltitude.MaxLength = 0
		Me.txtAltitude.Name = "txtAltitude"
		Me.txtAltitude.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtAltitude.Size = New System.Drawing.Size(137, 20)
		Me.txtAltitude.TabIndex = 3
		Me.txtAltitude.Text = "1"
		'
		'TxtEAST1
		'
		Me.TxtEAST1.AcceptsReturn = True
		Me.TxtEAST1.BackColor = System.Drawing.SystemColors.Window
		Me.TxtEAST1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtEAST1.Enabled = False
		Me.TxtEAST1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TxtEAST1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtEAST1.Location = New System.Drawing.Point(246, 288)
		Me.TxtEAST1.MaxLength = 0
		Me.TxtEAST1.Name = "TxtEAST1"
		Me.TxtEAST1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtEAST1.Size = New System.Drawing.Size(137, 20)
		Me.TxtEAST1.TabIndex = 28
		Me.TxtEAST1.TabStop = False
		'
		'TxtNORTH1
		'
		Me.TxtNORTH1.AcceptsReturn = True
		Me.TxtNORTH1.BackColor = System.Drawing.SystemColors.Window
		Me.TxtNORTH1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtNORTH1.Enabled = False
		Me.TxtNORTH1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TxtNORTH1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtNORTH1.Location = New System.Drawing.Point(245, 339)
		Me.TxtNORTH1.MaxLength = 0
		Me.TxtNORTH1.Name = "TxtNORTH1"
		Me.TxtNORTH1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtNORTH1.Size = New System.Drawing.Size(137, 20)
		Me.TxtNORTH1.TabIndex = 27
		Me.TxtNORTH1.TabStop = False
		'
		'ComboTO
		'
		Me.ComboTO.BackColor = System.Drawing.SystemColors.Window
		Me.ComboTO.Cursor = System.Windows.Forms.Cursors.Default
		Me.ComboTO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.ComboTO.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ComboTO.ForeColor = System.Drawing.SystemColors.WindowText
		Me.ComboTO.Items.AddRange(New Object() {"WGS84", "NAD27MeanConus", "SAD69Brazil", "Custom 1", "Custom 2"})
		Me.ComboTO.Location = New System.Drawing.Point(147, 237)
		Me.ComboTO.Name = "ComboTO"
		Me.ComboTO.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ComboTO.Size = New System.Drawing.Size(139, 22)
		Me.ComboTO.TabIndex = 25
		Me.ComboTO.TabStop = False
		'
		'TxtLONG1
		'
		Me.TxtLONG1.AcceptsReturn = True
		Me.TxtLONG1.BackColor = System.Drawing.SystemColors.Window
		Me.TxtLONG1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtLONG1.Enabled = False
		Me.TxtLONG1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TxtLONG1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtLONG1.Location = New System.Drawing.Point(12, 330)
		Me.TxtLONG1.MaxLength = 0
		Me.TxtLONG1.Name = "TxtLONG1"
		Me.TxtLONG1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtLONG1.Size = New System.Drawing.Size(137, 20)
		Me.TxtLONG1.TabIndex = 20
		Me.TxtLONG1.TabStop = False
		'
		'TxtLAT1
		'
		Me.TxtLAT1.AcceptsReturn = True
		Me.TxtLAT1.BackColor = System.Drawing.SystemColors.Window
		Me.TxtLAT1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.TxtLAT1.Enabled = False
		Me.TxtLAT1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TxtLAT1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtLAT1.Location = New System.Drawing.Point(15, 273)
		Me.TxtLAT1.MaxLength = 0
		Me.TxtLAT1.Name = "TxtLAT1"
		Me.TxtLAT1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.TxtLAT1.Size = New System.Drawing.Size(137, 20)
		Me.TxtLAT1.TabIndex = 19
		Me.TxtLAT1.TabStop = False
		'
		'comboFROM
		'
		Me.comboFROM.BackColor = System.Drawing.SystemColors.Window
		Me.comboFROM.Cursor = System.Windows.Forms.Cursors.Default
		Me.comboFROM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.comboFROM.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.comboFROM.ForeColor = System.Drawing.SystemColors.WindowText
		Me.comboFROM.Items.AddRange(New Object() {"WGS84", "NAD27MeanConus", "SAD69Brazil", "Custom 1", "Custom 2"})
		Me.comboFROM.Location = New System.Drawing.Point(141, 15)
		Me.comboFROM.Name = "comboFROM"
		Me.comboFROM.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.comboFROM.Size = New System.Drawing.Size(139, 22)
		Me.comboFROM.TabIndex = 0
		'
		'btnToUTM
		'
		Me.btnToUTM.BackColor = System.Drawing.SystemColors.Control
		Me.btnToUTM.Cursor = System.Windows.Forms.Cursors.Default
		Me.btnToUTM.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnToUTM.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnToUTM.Image = CType(resources.GetObject("btnToUTM.Image"), System.Drawing.Image)
		Me.btnToUTM.Location = New System.Drawing.Point(180, 123)
		Me.btnToUTM.Name = "btnToUTM"
		Me.btnToUTM.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.btnToUTM.Size = New System.Drawing.Size(53, 33)
		Me.btnToUTM.TabIndex = 10
		Me.btnToUTM.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.btnToUTM.UseVisualStyleBackColor = False
		'
		'btnToGeographic
		'
		Me.btnToGeographic.BackColor = System.Drawing.SystemColors.Control
		Me.btnToGeographic.Cursor = System.Windows.Forms.Cursors.Default
		Me.btnToGeographic.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnToGeographic.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnToGeographic.Image = CType(resources.GetObject("btnToGeographic.Image"), System.Drawing.Image)
		Me.btnToGeographic.Location = New System.Drawing.Point(180, 66)
		Me.btnToGeographic.Name = "btnToGeographic"
		Me.btnToGeographic.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.btnToGeographic.Size = New System.Drawing.Size(53, 33)
		Me.btnToGeographic.TabIndex = 9
		Me.btnToGeographic.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.btnToGeographic.UseVisualStyleBackColor = False
		'
		'rbtnHemisphereS
		'
		Me.rbtnHemisphereS.BackColor = System.Drawing.SystemColors.Control
		Me.rbtnHemisphereS.Cursor = System.Windows.Forms.Cursors.Default
		Me.rbtnHemisphereS.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.rbtnHemisphereS.ForeColor = System.Drawing.SystemColors.ControlText
		Me.rbtnHemisphereS.Location = New System.Drawing.Point(297, 186)
		Me.rbtnHemisphereS.Name = "rbtnHemisphereS"
		Me.rbtnHemisphereS.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.rbtnHemisphereS.Size = New System.Drawing.Size(65, 21)
		Me.rbtnHemisphereS.TabIndex = 8
		Me.rbtnHemisphereS.TabStop = True
		Me.rbtnHemisphereS.Text = "South H"
		Me.rbtnHemisphereS.UseVisualStyleBackColor = False
		'
		'rbtnHemisphereN
		'
		Me.rbtnHemisphereN.BackColor = System.Drawing.SystemColors.Control
		Me.rbtnHemisphereN.Cursor = System.Windows.Forms.Cursors.Default
		Me.rbtnHemisphereN.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.rbtnHemisphereN.ForeColor = System.Drawing.SystemColors.ControlText
		Me.rbtnHemisphereN.Location = New System.Drawing.Point(297, 171)
		Me.rbtnHemisphereN.Name = "rbtnHemisphereN"
		Me.rbtnHemisphereN.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.rbtnHemisphereN.Size = New System.Drawing.Size(65, 21)
		Me.rbtnHemisphereN.TabIndex = 7
		Me.rbtnHemisphereN.TabStop = True
		Me.rbtnHemisphereN.Text = "North H"
		Me.rbtnHemisphereN.UseVisualStyleBackColor = False
		'
		'txtZone
		'
		Me.txtZone.AcceptsReturn = True
		Me.txtZone.BackColor = System.Drawing.SystemColors.Window
		Me.txtZone.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtZone.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtZone.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtZone.Location = New System.Drawing.Point(248, 177)
		Me.txtZone.MaxLength = 0
		Me.txtZone.Name = "txtZone"
		Me.txtZone.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtZone.Size = New System.Drawing.Size(32, 20)
		Me.txtZone.TabIndex = 6
		'
		'txtY
		'
		Me.txtY.AcceptsReturn = True
		Me.txtY.BackColor = System.Drawing.SystemColors.Window
		Me.txtY.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtY.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtY.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtY.Location = New System.Drawing.Point(248, 123)
		Me.txtY.MaxLength = 0
		Me.txtY.Name = "txtY"
		Me.txtY.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtY.Size = New System.Drawing.Size(137, 20)
		Me.txtY.TabIndex = 5
		'
		'txtX
		'
		Me.txtX.AcceptsReturn = True
		Me.txtX.BackColor = System.Drawing.SystemColors.Window
		Me.txtX.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtX.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtX.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtX.Location = New System.Drawing.Point(248, 71)
		Me.txtX.MaxLength = 0
		Me.txtX.Name = "txtX"
		Me.txtX.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtX.Size = New System.Drawing.Size(137, 20)
		Me.txtX.TabIndex = 4
		'
		'txtLatitude
		'
		Me.txtLatitude.AcceptsReturn = True
		Me.txtLatitude.BackColor = System.Drawing.SystemColors.Window
		Me.txtLatitude.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtLatitude.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtLatitude.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtLatitude.Location = New System.Drawing.Point(16, 54)
		Me.txtLatitude.MaxLength = 0
		Me.txtLatitude.Name = "txtLatitude"
		Me.txtLatitude.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtLatitude.Size = New System.Drawing.Size(137, 20)
		Me.txtLatitude.TabIndex = 1
		'
		'txtLongitude
		'
		Me.txtLongitude.AcceptsReturn = True
		Me.txtLongitude.BackColor = System.Drawing.SystemColors.Window
		Me.txtLongitude.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtLongitude.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtLongitude.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtLongitude.Location = New System.Drawing.Point(13, 116)
		Me.txtLongitude.MaxLength = 0
		Me.txtLongitude.Name = "txtLongitude"
		Me.txtLongitude.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtLongitude.Size = New System.Drawing.Size(137, 20)
		Me.txtLongitude.TabIndex = 2
		'
		'Label18
		'
		Me.Label18.BackColor = System.Drawing.SystemColors.Control
		Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label18.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label18.Location = New System.Drawing.Point(246, 369)
		Me.Label18.Name = "Label18"
		Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label18.Size = New System.Drawing.Size(149, 17)
		Me.Label18.TabIndex = 35
		Me.Label18.Text = "UTM Zone "
		'
		'Label17
		'
		Me.Label17.BackColor = System.Drawing.SystemColors.Control
		Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label17.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label17.Location = New System.Drawing.Point(15, 372)
		Me.Label17.Name = "Label17"
		Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label17.Size = New System.Drawing.Size(121, 13)
		Me.Label17.TabIndex = 32
		Me.Label17.Text = "Altitude (meters)"
		'
		'Label10
		'
		Me.Label10.BackColor = System.Drawing.SystemColors.Control
		Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label10.Location = New System.Drawing.Point(12, 162)
		Me.Label10.Name = "Label10"
		Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label10.Size = New System.Drawing.Size(121, 13)
		Me.Label10.TabIndex = 31
		Me.Label10.Text = "Altitude (meters)"
		'
		'Label16
		'
		Me.Label16.BackColor = System.Drawing.SystemColors.Control
		Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label16.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label16.Location = New System.Drawing.Point(245, 270)
		Me.Label16.Name = "Label16"
		Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label16.Size = New System.Drawing.Size(149, 17)
		Me.Label16.TabIndex = 30
		Me.Label16.Text = "UTM X (Easting in meters)"
		'
		'Label6
		'
		Me.Label6.BackColor = System.Drawing.SystemColors.Control
		Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.Location = New System.Drawing.Point(245, 321)
		Me.Label6.Name = "Label6"
		Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label6.Size = New System.Drawing.Size(149, 17)
		Me.Label6.TabIndex = 29
		Me.Label6.Text = "UTM Y (Northing in meters)"
		'
		'Line2
		'
		Me.Line2.BackColor = System.Drawing.SystemColors.WindowText
		Me.Line2.Location = New System.Drawing.Point(6, 213)
		Me.Line2.Name = "Line2"
		Me.Line2.Size = New System.Drawing.Size(399, 1)
		Me.Line2.TabIndex = 38
		'
		'Label15
		'
		Me.Label15.BackColor = System.Drawing.SystemColors.Control
		Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label15.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label15.Location = New System.Drawing.Point(183, 220)
		Me.Label15.Name = "Label15"
		Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label15.Size = New System.Drawing.Size(52, 18)
		Me.Label15.TabIndex = 26
		Me.Label15.Text = "Datum"
		'
		'Label14
		'
		Me.Label14.BackColor = System.Drawing.SystemColors.Control
		Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label14.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label14.Location = New System.Drawing.Point(13, 315)
		Me.Label14.Name = "Label14"
		Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label14.Size = New System.Drawing.Size(149, 17)
		Me.Label14.TabIndex = 24
		Me.Label14.Text = "Longitude (lon < 0 is West)"
		'
		'Label13
		'
		Me.Label13.BackColor = System.Drawing.SystemColors.Control
		Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label13.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label13.Location = New System.Drawing.Point(15, 258)
		Me.Label13.Name = "Label13"
		Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label13.Size = New System.Drawing.Size(149, 17)
		Me.Label13.TabIndex = 23
		Me.Label13.Text = "Latitude (lat < 0 is South)"
		'
		'Label12
		'
		Me.Label12.BackColor = System.Drawing.SystemColors.Control
		Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label12.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label12.Location = New System.Drawing.Point(12, 351)
		Me.Label12.Name = "Label12"
		Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label12.Size = New System.Drawing.Size(149, 17)
		Me.Label12.TabIndex = 22
		Me.Label12.Text = "Decimal degrees"
		'
		'Label11
		'
		Me.Label11.BackColor = System.Drawing.SystemColors.Control
		Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label11.Location = New System.Drawing.Point(15, 294)
		Me.Label11.Name = "Label11"
		Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label11.Size = New System.Drawing.Size(149, 17)
		Me.Label11.TabIndex = 21
		Me.Label11.Text = "Decimal degrees"
		'
		'Label7
		'
		Me.Label7.BackColor = System.Drawing.SystemColors.Control
		Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label7.Location = New System.Drawing.Point(180, 0)
		Me.Label7.Name = "Label7"
		Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label7.Size = New System.Drawing.Size(46, 16)
		Me.Label7.TabIndex = 18
		Me.Label7.Text = "Datum"
		'
		'Line1
		'
		Me.Line1.BackColor = System.Drawing.SystemColors.WindowText
		Me.Line1.Location = New System.Drawing.Point(205, 36)
		Me.Line1.Name = "Line1"
		Me.Line1.Size = New System.Drawing.Size(1, 378)
		Me.Line1.TabIndex = 39
		'
		'Label9
		'
		Me.Label9.BackColor = System.Drawing.SystemColors.Control
		Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label9.Location = New System.Drawing.Point(16, 78)
		Me.Label9.Name = "Label9"
		Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label9.Size = New System.Drawing.Size(149, 17)
		Me.Label9.TabIndex = 17
		Me.Label9.Text = "Decimal degrees (-80.5 to 84.5)"
		'
		'Label8
		'
		Me.Label8.BackColor = System.Drawing.SystemColors.Control
		Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label8.Location = New System.Drawing.Point(13, 138)
		Me.Label8.Name = "Label8"
		Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label8.Size = New System.Drawing.Size(149, 17)
		Me.Label8.TabIndex = 16
		Me.Label8.Text = "Decimal degrees (-180  to 180)"
		'
		'Label5
		'
		Me.Label5.BackColor = System.Drawing.SystemColors.Control
		Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Location = New System.Drawing.Point(248, 159)
		Me.Label5.Name = "Label5"
		Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label5.Size = New System.Drawing.Size(149, 17)
		Me.Label5.TabIndex = 15
		Me.Label5.Text = "UTM Zone ( 1 to 60)"
		'
		'Label4
		'
		Me.Label4.BackColor = System.Drawing.SystemColors.Control
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(248, 105)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(149, 17)
		Me.Label4.TabIndex = 14
		Me.Label4.Text = "UTM Y (Northing in meters)"
		'
		'Label3
		'
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(248, 55)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(149, 17)
		Me.Label3.TabIndex = 13
		Me.Label3.Text = "UTM X (Easting in meters)"
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(16, 38)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(149, 17)
		Me.Label2.TabIndex = 12
		Me.Label2.Text = "Latitude (lat < 0 is South)"
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(15, 103)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(149, 17)
		Me.Label1.TabIndex = 11
		Me.Label1.Text = "Longitude (lon < 0 is West)"
		'
		'frmGeoConv
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(411, 420)
		Me.Controls.Add(Me.Picture2)
		Me.Controls.Add(Me.Picture1)
		Me.Controls.Add(Me.txtZone2)
		Me.Controls.Add(Me.txtAltitudeTO)
		Me.Controls.Add(Me.txtAltitude)
		Me.Controls.Add(Me.TxtEAST1)
		Me.Controls.Add(Me.TxtNORTH1)
		Me.Controls.Add(Me.ComboTO)
		Me.Controls.Add(Me.TxtLONG1)
		Me.Controls.Add(Me.TxtLAT1)
		Me.Controls.Add(Me.comboFROM)
		Me.Controls.Add(Me.btnToUTM)
		Me.Controls.Add(Me.btnToGeographic)
		Me.Controls.Add(Me.rbtnHemisphereS)
		Me.Controls.Add(Me.rbtnHemisphereN)
		Me.Controls.Add(Me.txtZone)
		Me.Controls.Add(Me.txtY)
		Me.Controls.Add(Me.txtX)
		Me.Controls.Add(Me.txtLatitude)
		Me.Controls.Add(Me.txtLongitude)
		Me.Controls.Add(Me.Label18)
		Me.Controls.Add(Me.Label17)
		Me.Controls.Add(Me.Label10)
		Me.Controls.Add(Me.Label16)
		Me.Controls.Add(Me.Label6)
		Me.Controls.Add(Me.Line2)
		Me.Controls.Add(Me.Label15)
		Me.Controls.Add(Me.Label14)
		Me.Controls.Add(Me.Label13)
		Me.Controls.Add(Me.Label12)
		Me.Controls.Add(Me.Label11)
		Me.Controls.Add(Me.Label7)
		Me.Controls.Add(Me.Line1)
		Me.Controls.Add(Me.Label9)
		Me.Controls.Add(Me.Label8)
		Me.Controls.Add(Me.Label5)
		Me.Controls.Add(Me.Label4)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.Label1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(3, 22)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmGeoConv"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Coordinate Conversion"
		CType(Me.Picture2, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region 
End Class
