Partial Class FrmGoogleEarthKML
    Inherits System.Windows.Forms.Form

    'Windows Form Designer を使用して編集できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmGoogleEarthKML))
        Dim TitleDockable1 As ChartFX.WinForms.TitleDockable = New ChartFX.WinForms.TitleDockable()
        Dim TitleDockable3 As ChartFX.WinForms.TitleDockable = New ChartFX.WinForms.TitleDockable()
        Dim SeriesAttributes1 As ChartFX.WinForms.SeriesAttributes = New ChartFX.WinForms.SeriesAttributes()
        Dim SeriesAttributes2 As ChartFX.WinForms.SeriesAttributes = New ChartFX.WinForms.SeriesAttributes()
        Dim SeriesAttributes3 As ChartFX.WinForms.SeriesAttributes = New ChartFX.WinForms.SeriesAttributes()
        Dim TitleDockable4 As ChartFX.WinForms.TitleDockable = New ChartFX.WinForms.TitleDockable()
        Dim SeriesAttributes4 As ChartFX.WinForms.SeriesAttributes = New ChartFX.WinForms.SeriesAttributes()
        Dim SeriesAttributes5 As ChartFX.WinForms.SeriesAttributes = New ChartFX.WinForms.SeriesAttributes()
        Dim SeriesAttributes6 As ChartFX.WinForms.SeriesAttributes = New ChartFX.WinForms.SeriesAttributes()
        Dim TitleDockable5 As ChartFX.WinForms.TitleDockable = New ChartFX.WinForms.TitleDockable()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemReload = New System.Windows.Forms.ToolStripMenuItem()
        Me.DelimiterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SettingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GoogleEarthPathToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SplitContainerKML = New System.Windows.Forms.SplitContainer()
        Me.FlowLayoutPanelKML = New System.Windows.Forms.FlowLayoutPanel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ButtonLoadToGraph = New System.Windows.Forms.Button()
        Me.ButtonKML = New System.Windows.Forms.Button()
        Me.ButtonKmlFile = New System.Windows.Forms.Button()
        Me.TextBoxKMLFile = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Longitude = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Latitude = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.CheckBoxEnd = New System.Windows.Forms.CheckBox()
        Me.ComboBoxAlt = New System.Windows.Forms.ComboBox()
        Me.ButtonDetailAlt = New System.Windows.Forms.Button()
        Me.CheckBoxALT = New System.Windows.Forms.CheckBox()
        Me.CheckBoxStart = New System.Windows.Forms.CheckBox()
        Me.ComboBoxMarkNameAlt = New System.Windows.Forms.ComboBox()
        Me.LabelKMLName = New System.Windows.Forms.Label()
        Me.ValueAlt = New System.Windows.Forms.ComboBox()
        Me.LabelGraphValue = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ComboBoxAxisY1 = New System.Windows.Forms.ComboBox()
        Me.ButtonDetailMAG1 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CheckBoxMag1 = New System.Windows.Forms.CheckBox()
        Me.ComboBoxMarkNameMag1 = New System.Windows.Forms.ComboBox()
        Me.CheckBoxAutoScaleMag1 = New System.Windows.Forms.CheckBox()
        Me.ValueMag1 = New System.Windows.Forms.ComboBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ComboBoxAxisY2 = New System.Windows.Forms.ComboBox()
        Me.ButtonDetailMAG2 = New System.Windows.Forms.Button()
        Me.CheckBoxMag2 = New System.Windows.Forms.CheckBox()
        Me.ComboBoxMarkNameMag2 = New System.Windows.Forms.ComboBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.CheckBoxAutoScaleMag2 = New System.Windows.Forms.CheckBox()
        Me.ValueMag2 = New System.Windows.Forms.ComboBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ComboBoxAxisY3 = New System.Windows.Forms.ComboBox()
        Me.ButtonDetailMAG3 = New System.Windows.Forms.Button()
        Me.CheckBoxMag3 = New System.Windows.Forms.CheckBox()
        Me.ComboBoxMarkNameMag3 = New System.Windows.Forms.ComboBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.CheckBoxAutoScaleMag3 = New System.Windows.Forms.CheckBox()
        Me.ValueMag3 = New System.Windows.Forms.ComboBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ComboBoxAxisYIMU1 = New System.Windows.Forms.ComboBox()
        Me.ButtonDetailIMU1 = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.CheckBoxIMU1 = New System.Windows.Forms.CheckBox()
        Me.ComboBoxMarkNameIMU1 = New System.Windows.Forms.ComboBox()
        Me.CheckBoxAutoScaleIMU1 = New System.Windows.Forms.CheckBox()
        Me.ValueIMU1 = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.ComboBoxAxisYIMU2 = New System.Windows.Forms.ComboBox()
        Me.ButtonDetailIMU2 = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.CheckBoxIMU2 = New System.Windows.Forms.CheckBox()
        Me.ComboBoxMarkNameIMU2 = New System.Windows.Forms.ComboBox()
        Me.CheckBoxAutoScaleIMU2 = New System.Windows.Forms.CheckBox()
        Me.ValueIMU2 = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.ComboBoxAxisYIMU3 = New System.Windows.Forms.ComboBox()
        Me.ButtonDetailIMU3 = New System.Windows.Forms.Button()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.CheckBoxIMU3 = New System.Windows.Forms.CheckBox()
        Me.ComboBoxMarkNameIMU3 = New System.Windows.Forms.ComboBox()
        Me.CheckBoxAutoScaleIMU3 = New System.Windows.Forms.CheckBox()
        Me.ValueIMU3 = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.SplitContainerSelect = New System.Windows.Forms.SplitContainer()
        Me.DataGridViewKML = New System.Windows.Forms.DataGridView()
        Me.PanelMain = New System.Windows.Forms.Panel()
        Me.SplitContainerAirborne = New System.Windows.Forms.SplitContainer()
        Me.SplitContainerGPS = New System.Windows.Forms.SplitContainer()
        Me.ChartGPS = New ChartFX.WinForms.Chart()
        Me.ChartAlt = New ChartFX.WinForms.Chart()
        Me.SplitContainerMAGIMU = New System.Windows.Forms.SplitContainer()
        Me.ChartMAG = New ChartFX.WinForms.Chart()
        Me.ChartIMU = New ChartFX.WinForms.Chart()
        Me.ToolStripSelected = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButtonSelectAll = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonDeselectAll = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabelAttach = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripComboBoxAttachTo = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripButtonCorssHair = New System.Windows.Forms.ToolStripButton()
        Me.StatusStripProgress = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabelProgress = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripProgressBarGenerate = New System.Windows.Forms.ToolStripProgressBar()
        Me.ToolStripStatusLabelPoint = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ProcessGoogleEarth = New System.Diagnostics.Process()
        Me.CommonDialog1Save = New System.Windows.Forms.SaveFileDialog()
        Me.SaveFileDialogKMLFile = New System.Windows.Forms.SaveFileDialog()
        Me.MenuStrip1.SuspendLayout()
        Me.SplitContainerKML.Panel1.SuspendLayout()
        Me.SplitContainerKML.Panel2.SuspendLayout()
        Me.SplitContainerKML.SuspendLayout()
        Me.FlowLayoutPanelKML.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.SplitContainerSelect.Panel1.SuspendLayout()
        Me.SplitContainerSelect.Panel2.SuspendLayout()
        Me.SplitContainerSelect.SuspendLayout()
        CType(Me.DataGridViewKML, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelMain.SuspendLayout()
        Me.SplitContainerAirborne.Panel1.SuspendLayout()
        Me.SplitContainerAirborne.Panel2.SuspendLayout()
        Me.SplitContainerAirborne.SuspendLayout()
        Me.SplitContainerGPS.Panel1.SuspendLayout()
        Me.SplitContainerGPS.Panel2.SuspendLayout()
        Me.SplitContainerGPS.SuspendLayout()
        CType(Me.ChartGPS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChartAlt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerMAGIMU.Panel1.SuspendLayout()
        Me.SplitContainerMAGIMU.Panel2.SuspendLayout()
        Me.SplitContainerMAGIMU.SuspendLayout()
        CType(Me.ChartMAG, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChartIMU, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStripSelected.SuspendLayout()
        Me.StatusStripProgress.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.SettingToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1270, 24)
        Me.MenuStrip1.TabIndex = 54
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenToolStripMenuItem, Me.ToolStripMenuItemReload, Me.DelimiterToolStripMenuItem, Me.ToolStripSeparator1, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.OpenToolStripMenuItem.Text = "Open"
        '
        'ToolStripMenuItemReload
        '
        Me.ToolStripMenuItemReload.Name = "ToolStripMenuItemReload"
        Me.ToolStripMenuItemReload.Size = New System.Drawing.Size(150, 22)
        Me.ToolStripMenuItemReload.Text = "Reload"
        '
        'DelimiterToolStripMenuItem
        '
        Me.DelimiterToolStripMenuItem.Name = "DelimiterToolStripMenuItem"
        Me.DelimiterToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.DelimiterToolStripMenuItem.Text = "Field Delimiter"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(147, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'SettingToolStripMenuItem
        '
        Me.SettingToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GoogleEarthPathToolStripMenuItem})
        Me.SettingToolStripMenuItem.Name = "SettingToolStripMenuItem"
        Me.SettingToolStripMenuItem.Size = New System.Drawing.Size(56, 20)
        Me.SettingToolStripMenuItem.Text = "Setting"
        '
        'GoogleEarthPathToolStripMenuItem
        '
        Me.GoogleEarthPathToolStripMenuItem.Name = "GoogleEarthPathToolStripMenuItem"
        Me.GoogleEarthPathToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.GoogleEarthPathToolStripMenuItem.Text = "Google Earth Path"
        '
        'SplitContainerKML
        '
        Me.SplitContainerKML.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainerKML.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerKML.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainerKML.Location = New System.Drawing.Point(0, 24)
        Me.SplitContainerKML.Name = "SplitContainerKML"
        '
        'SplitContainerKML.Panel1
        '
        Me.SplitContainerKML.Panel1.Controls.Add(Me.FlowLayoutPanelKML)
        '
        'SplitContainerKML.Panel2
        '
        Me.SplitContainerKML.Panel2.Controls.Add(Me.SplitContainerSelect)
        Me.SplitContainerKML.Panel2.Controls.Add(Me.ToolStripSelected)
        Me.SplitContainerKML.Size = New System.Drawing.Size(1270, 747)
        Me.SplitContainerKML.SplitterDistance = 330
        Me.SplitContainerKML.TabIndex = 55
        '
        'FlowLayoutPanelKML
        '
        Me.FlowLayoutPanelKML.AutoScroll = True
        Me.FlowLayoutPanelKML.Controls.Add(Me.GroupBox1)
        Me.FlowLayoutPanelKML.Controls.Add(Me.GroupBox6)
        Me.FlowLayoutPanelKML.Controls.Add(Me.GroupBox2)
        Me.FlowLayoutPanelKML.Controls.Add(Me.GroupBox3)
        Me.FlowLayoutPanelKML.Controls.Add(Me.GroupBox4)
        Me.FlowLayoutPanelKML.Controls.Add(Me.GroupBox5)
        Me.FlowLayoutPanelKML.Controls.Add(Me.GroupBox7)
        Me.FlowLayoutPanelKML.Controls.Add(Me.GroupBox8)
        Me.FlowLayoutPanelKML.Controls.Add(Me.GroupBox9)
        Me.FlowLayoutPanelKML.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanelKML.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.FlowLayoutPanelKML.Location = New System.Drawing.Point(0, 0)
        Me.FlowLayoutPanelKML.Name = "FlowLayoutPanelKML"
        Me.FlowLayoutPanelKML.Size = New System.Drawing.Size(328, 745)
        Me.FlowLayoutPanelKML.TabIndex = 71
        Me.FlowLayoutPanelKML.WrapContents = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ButtonLoadToGraph)
        Me.GroupBox1.Controls.Add(Me.ButtonKML)
        Me.GroupBox1.Controls.Add(Me.ButtonKmlFile)
        Me.GroupBox1.Controls.Add(Me.TextBoxKMLFile)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(306, 118)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "GPS coordinates to KML"
        '
        'ButtonLoadToGraph
        '
        Me.ButtonLoadToGraph.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold)
        Me.ButtonLoadToGraph.Location = New System.Drawing.Point(14, 44)
        Me.ButtonLoadToGraph.Name = "ButtonLoadToGraph"
        Me.ButtonLoadToGraph.Size = New System.Drawing.Size(263, 28)
        Me.ButtonLoadToGraph.TabIndex = 146
        Me.ButtonLoadToGraph.Text = "Load to Graph"
        Me.ButtonLoadToGraph.UseVisualStyleBackColor = True
        '
        'ButtonKML
        '
        Me.ButtonKML.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonKML.Location = New System.Drawing.Point(14, 77)
        Me.ButtonKML.Name = "ButtonKML"
        Me.ButtonKML.Size = New System.Drawing.Size(263, 27)
        Me.ButtonKML.TabIndex = 137
        Me.ButtonKML.Text = "Generate Google Earth Mark"
        Me.ButtonKML.UseVisualStyleBackColor = True
        '
        'ButtonKmlFile
        '
        Me.ButtonKmlFile.Image = CType(resources.GetObject("ButtonKmlFile.Image"), System.Drawing.Image)
        Me.ButtonKmlFile.Location = New System.Drawing.Point(275, 17)
        Me.ButtonKmlFile.Name = "ButtonKmlFile"
        Me.ButtonKmlFile.Size = New System.Drawing.Size(24, 22)
        Me.ButtonKmlFile.TabIndex = 141
        Me.ButtonKmlFile.UseVisualStyleBackColor = True
        '
        'TextBoxKMLFile
        '
        Me.TextBoxKMLFile.Location = New System.Drawing.Point(55, 19)
        Me.TextBoxKMLFile.Name = "TextBoxKMLFile"
        Me.TextBoxKMLFile.Size = New System.Drawing.Size(222, 20)
        Me.TextBoxKMLFile.TabIndex = 139
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(3, 22)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(51, 13)
        Me.Label9.TabIndex = 145
        Me.Label9.Text = "KML File:"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Longitude)
        Me.GroupBox6.Controls.Add(Me.Label3)
        Me.GroupBox6.Controls.Add(Me.Latitude)
        Me.GroupBox6.Controls.Add(Me.Label4)
        Me.GroupBox6.Location = New System.Drawing.Point(3, 127)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(306, 118)
        Me.GroupBox6.TabIndex = 5
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "GPS Coordinates"
        '
        'Longitude
        '
        Me.Longitude.BackColor = System.Drawing.SystemColors.Window
        Me.Longitude.Cursor = System.Windows.Forms.Cursors.Default
        Me.Longitude.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Longitude.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Longitude.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Longitude.Location = New System.Drawing.Point(76, 71)
        Me.Longitude.Name = "Longitude"
        Me.Longitude.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Longitude.Size = New System.Drawing.Size(112, 22)
        Me.Longitude.TabIndex = 67
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(19, 74)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(57, 17)
        Me.Label3.TabIndex = 69
        Me.Label3.Text = "Longitude"
        '
        'Latitude
        '
        Me.Latitude.BackColor = System.Drawing.SystemColors.Window
        Me.Latitude.Cursor = System.Windows.Forms.Cursors.Default
        Me.Latitude.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Latitude.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Latitude.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Latitude.Location = New System.Drawing.Point(76, 27)
        Me.Latitude.Name = "Latitude"
        Me.Latitude.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Latitude.Size = New System.Drawing.Size(112, 22)
        Me.Latitude.TabIndex = 68
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(16, 30)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(56, 20)
        Me.Label4.TabIndex = 70
        Me.Label4.Text = " Latitude"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.CheckBoxEnd)
        Me.GroupBox2.Controls.Add(Me.ComboBoxAlt)
        Me.GroupBox2.Controls.Add(Me.ButtonDetailAlt)
        Me.GroupBox2.Controls.Add(Me.CheckBoxALT)
        Me.GroupBox2.Controls.Add(Me.CheckBoxStart)
        Me.GroupBox2.Controls.Add(Me.ComboBoxMarkNameAlt)
        Me.GroupBox2.Controls.Add(Me.LabelKMLName)
        Me.GroupBox2.Controls.Add(Me.ValueAlt)
        Me.GroupBox2.Controls.Add(Me.LabelGraphValue)
        Me.GroupBox2.Location = New System.Drawing.Point(3, 251)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(306, 118)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        '
        'CheckBoxEnd
        '
        Me.CheckBoxEnd.AutoSize = True
        Me.CheckBoxEnd.Checked = True
        Me.CheckBoxEnd.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxEnd.Location = New System.Drawing.Point(214, 92)
        Me.CheckBoxEnd.Name = "CheckBoxEnd"
        Me.CheckBoxEnd.Size = New System.Drawing.Size(72, 17)
        Me.CheckBoxEnd.TabIndex = 71
        Me.CheckBoxEnd.Text = "End Mark"
        Me.CheckBoxEnd.UseVisualStyleBackColor = True
        '
        'ComboBoxAlt
        '
        Me.ComboBoxAlt.FormattingEnabled = True
        Me.ComboBoxAlt.Items.AddRange(New Object() {"GPS Altitude", "Radar/Laser Altitude"})
        Me.ComboBoxAlt.Location = New System.Drawing.Point(197, 27)
        Me.ComboBoxAlt.Name = "ComboBoxAlt"
        Me.ComboBoxAlt.Size = New System.Drawing.Size(80, 21)
        Me.ComboBoxAlt.TabIndex = 151
        Me.ComboBoxAlt.Text = "GPS Altitude"
        '
        'ButtonDetailAlt
        '
        Me.ButtonDetailAlt.Location = New System.Drawing.Point(13, 86)
        Me.ButtonDetailAlt.Name = "ButtonDetailAlt"
        Me.ButtonDetailAlt.Size = New System.Drawing.Size(114, 26)
        Me.ButtonDetailAlt.TabIndex = 150
        Me.ButtonDetailAlt.Text = "Detail Parameters..."
        Me.ButtonDetailAlt.UseVisualStyleBackColor = True
        '
        'CheckBoxALT
        '
        Me.CheckBoxALT.AutoSize = True
        Me.CheckBoxALT.Location = New System.Drawing.Point(9, 0)
        Me.CheckBoxALT.Name = "CheckBoxALT"
        Me.CheckBoxALT.Size = New System.Drawing.Size(93, 17)
        Me.CheckBoxALT.TabIndex = 149
        Me.CheckBoxALT.Text = "Altitude Graph"
        Me.CheckBoxALT.UseVisualStyleBackColor = True
        '
        'CheckBoxStart
        '
        Me.CheckBoxStart.AutoSize = True
        Me.CheckBoxStart.Checked = True
        Me.CheckBoxStart.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxStart.Location = New System.Drawing.Point(133, 92)
        Me.CheckBoxStart.Name = "CheckBoxStart"
        Me.CheckBoxStart.Size = New System.Drawing.Size(75, 17)
        Me.CheckBoxStart.TabIndex = 71
        Me.CheckBoxStart.Text = "Start Mark"
        Me.CheckBoxStart.UseVisualStyleBackColor = True
        '
        'ComboBoxMarkNameAlt
        '
        Me.ComboBoxMarkNameAlt.FormattingEnabled = True
        Me.ComboBoxMarkNameAlt.Location = New System.Drawing.Point(76, 54)
        Me.ComboBoxMarkNameAlt.Name = "ComboBoxMarkNameAlt"
        Me.ComboBoxMarkNameAlt.Size = New System.Drawing.Size(114, 21)
        Me.ComboBoxMarkNameAlt.TabIndex = 148
        '
        'LabelKMLName
        '
        Me.LabelKMLName.AutoSize = True
        Me.LabelKMLName.Location = New System.Drawing.Point(7, 58)
        Me.LabelKMLName.Name = "LabelKMLName"
        Me.LabelKMLName.Size = New System.Drawing.Size(65, 13)
        Me.LabelKMLName.TabIndex = 144
        Me.LabelKMLName.Text = "Mark Name:"
        '
        'ValueAlt
        '
        Me.ValueAlt.BackColor = System.Drawing.SystemColors.Window
        Me.ValueAlt.Cursor = System.Windows.Forms.Cursors.Default
        Me.ValueAlt.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ValueAlt.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValueAlt.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ValueAlt.Location = New System.Drawing.Point(76, 26)
        Me.ValueAlt.Name = "ValueAlt"
        Me.ValueAlt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ValueAlt.Size = New System.Drawing.Size(114, 22)
        Me.ValueAlt.TabIndex = 72
        '
        'LabelGraphValue
        '
        Me.LabelGraphValue.BackColor = System.Drawing.SystemColors.Control
        Me.LabelGraphValue.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelGraphValue.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelGraphValue.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelGraphValue.Location = New System.Drawing.Point(7, 30)
        Me.LabelGraphValue.Name = "LabelGraphValue"
        Me.LabelGraphValue.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelGraphValue.Size = New System.Drawing.Size(54, 19)
        Me.LabelGraphValue.TabIndex = 71
        Me.LabelGraphValue.Text = "Altitude:"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.ComboBoxAxisY1)
        Me.GroupBox3.Controls.Add(Me.ButtonDetailMAG1)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.CheckBoxMag1)
        Me.GroupBox3.Controls.Add(Me.ComboBoxMarkNameMag1)
        Me.GroupBox3.Controls.Add(Me.CheckBoxAutoScaleMag1)
        Me.GroupBox3.Controls.Add(Me.ValueMag1)
        Me.GroupBox3.Controls.Add(Me.Label21)
        Me.GroupBox3.Location = New System.Drawing.Point(3, 375)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(306, 118)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(194, 26)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(26, 13)
        Me.Label2.TabIndex = 169
        Me.Label2.Text = "Axis"
        '
        'ComboBoxAxisY1
        '
        Me.ComboBoxAxisY1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxAxisY1.FormattingEnabled = True
        Me.ComboBoxAxisY1.Items.AddRange(New Object() {"Main", "Second"})
        Me.ComboBoxAxisY1.Location = New System.Drawing.Point(221, 23)
        Me.ComboBoxAxisY1.Name = "ComboBoxAxisY1"
        Me.ComboBoxAxisY1.Size = New System.Drawing.Size(56, 21)
        Me.ComboBoxAxisY1.TabIndex = 168
        Me.ComboBoxAxisY1.Text = "Main"
        '
        'ButtonDetailMAG1
        '
        Me.ButtonDetailMAG1.Location = New System.Drawing.Point(10, 78)
        Me.ButtonDetailMAG1.Name = "ButtonDetailMAG1"
        Me.ButtonDetailMAG1.Size = New System.Drawing.Size(117, 26)
        Me.ButtonDetailMAG1.TabIndex = 150
        Me.ButtonDetailMAG1.Text = "Detail Parameters..."
        Me.ButtonDetailMAG1.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 54)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 13)
        Me.Label1.TabIndex = 167
        Me.Label1.Text = "Mark Name:"
        '
        'CheckBoxMag1
        '
        Me.CheckBoxMag1.AutoSize = True
        Me.CheckBoxMag1.Location = New System.Drawing.Point(10, 0)
        Me.CheckBoxMag1.Name = "CheckBoxMag1"
        Me.CheckBoxMag1.Size = New System.Drawing.Size(62, 17)
        Me.CheckBoxMag1.TabIndex = 149
        Me.CheckBoxMag1.Text = "Value 1"
        Me.CheckBoxMag1.UseVisualStyleBackColor = True
        '
        'ComboBoxMarkNameMag1
        '
        Me.ComboBoxMarkNameMag1.FormattingEnabled = True
        Me.ComboBoxMarkNameMag1.Location = New System.Drawing.Point(76, 51)
        Me.ComboBoxMarkNameMag1.Name = "ComboBoxMarkNameMag1"
        Me.ComboBoxMarkNameMag1.Size = New System.Drawing.Size(112, 21)
        Me.ComboBoxMarkNameMag1.TabIndex = 166
        '
        'CheckBoxAutoScaleMag1
        '
        Me.CheckBoxAutoScaleMag1.AutoSize = True
        Me.CheckBoxAutoScaleMag1.Checked = True
        Me.CheckBoxAutoScaleMag1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxAutoScaleMag1.Location = New System.Drawing.Point(136, 84)
        Me.CheckBoxAutoScaleMag1.Name = "CheckBoxAutoScaleMag1"
        Me.CheckBoxAutoScaleMag1.Size = New System.Drawing.Size(78, 17)
        Me.CheckBoxAutoScaleMag1.TabIndex = 161
        Me.CheckBoxAutoScaleMag1.Text = "Auto Scale"
        Me.CheckBoxAutoScaleMag1.UseVisualStyleBackColor = True
        '
        'ValueMag1
        '
        Me.ValueMag1.BackColor = System.Drawing.SystemColors.Window
        Me.ValueMag1.Cursor = System.Windows.Forms.Cursors.Default
        Me.ValueMag1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ValueMag1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValueMag1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ValueMag1.Location = New System.Drawing.Point(76, 23)
        Me.ValueMag1.Name = "ValueMag1"
        Me.ValueMag1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ValueMag1.Size = New System.Drawing.Size(112, 22)
        Me.ValueMag1.TabIndex = 151
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.SystemColors.Control
        Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label21.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(10, 26)
        Me.Label21.Name = "Label21"
        Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label21.Size = New System.Drawing.Size(63, 19)
        Me.Label21.TabIndex = 150
        Me.Label21.Text = "Value item:"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Controls.Add(Me.ComboBoxAxisY2)
        Me.GroupBox4.Controls.Add(Me.ButtonDetailMAG2)
        Me.GroupBox4.Controls.Add(Me.CheckBoxMag2)
        Me.GroupBox4.Controls.Add(Me.ComboBoxMarkNameMag2)
        Me.GroupBox4.Controls.Add(Me.Label26)
        Me.GroupBox4.Controls.Add(Me.CheckBoxAutoScaleMag2)
        Me.GroupBox4.Controls.Add(Me.ValueMag2)
        Me.GroupBox4.Controls.Add(Me.Label31)
        Me.GroupBox4.Location = New System.Drawing.Point(3, 499)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(306, 118)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(194, 26)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(26, 13)
        Me.Label5.TabIndex = 171
        Me.Label5.Text = "Axis"
        '
        'ComboBoxAxisY2
        '
        Me.ComboBoxAxisY2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxAxisY2.FormattingEnabled = True
        Me.ComboBoxAxisY2.Items.AddRange(New Object() {"Main", "Second"})
        Me.ComboBoxAxisY2.Location = New System.Drawing.Point(221, 21)
        Me.ComboBoxAxisY2.Name = "ComboBoxAxisY2"
        Me.ComboBoxAxisY2.Size = New System.Drawing.Size(56, 21)
        Me.ComboBoxAxisY2.TabIndex = 170
        Me.ComboBoxAxisY2.Text = "Main"
        '
        'ButtonDetailMAG2
        '
        Me.ButtonDetailMAG2.Location = New System.Drawing.Point(6, 75)
        Me.ButtonDetailMAG2.Name = "ButtonDetailMAG2"
        Me.ButtonDetailMAG2.Size = New System.Drawing.Size(117, 26)
        Me.ButtonDetailMAG2.TabIndex = 150
        Me.ButtonDetailMAG2.Text = "Detail Parameters..."
        Me.ButtonDetailMAG2.UseVisualStyleBackColor = True
        '
        'CheckBoxMag2
        '
        Me.CheckBoxMag2.AutoSize = True
        Me.CheckBoxMag2.Location = New System.Drawing.Point(10, 3)
        Me.CheckBoxMag2.Name = "CheckBoxMag2"
        Me.CheckBoxMag2.Size = New System.Drawing.Size(62, 17)
        Me.CheckBoxMag2.TabIndex = 149
        Me.CheckBoxMag2.Text = "Value 2"
        Me.CheckBoxMag2.UseVisualStyleBackColor = True
        '
        'ComboBoxMarkNameMag2
        '
        Me.ComboBoxMarkNameMag2.FormattingEnabled = True
        Me.ComboBoxMarkNameMag2.Location = New System.Drawing.Point(76, 48)
        Me.ComboBoxMarkNameMag2.Name = "ComboBoxMarkNameMag2"
        Me.ComboBoxMarkNameMag2.Size = New System.Drawing.Size(112, 21)
        Me.ComboBoxMarkNameMag2.TabIndex = 166
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(7, 52)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(65, 13)
        Me.Label26.TabIndex = 164
        Me.Label26.Text = "Mark Name:"
        '
        'CheckBoxAutoScaleMag2
        '
        Me.CheckBoxAutoScaleMag2.AutoSize = True
        Me.CheckBoxAutoScaleMag2.Checked = True
        Me.CheckBoxAutoScaleMag2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxAutoScaleMag2.Location = New System.Drawing.Point(133, 81)
        Me.CheckBoxAutoScaleMag2.Name = "CheckBoxAutoScaleMag2"
        Me.CheckBoxAutoScaleMag2.Size = New System.Drawing.Size(78, 17)
        Me.CheckBoxAutoScaleMag2.TabIndex = 161
        Me.CheckBoxAutoScaleMag2.Text = "Auto Scale"
        Me.CheckBoxAutoScaleMag2.UseVisualStyleBackColor = True
        '
        'ValueMag2
        '
        Me.ValueMag2.BackColor = System.Drawing.SystemColors.Window
        Me.ValueMag2.Cursor = System.Windows.Forms.Cursors.Default
        Me.ValueMag2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ValueMag2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValueMag2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ValueMag2.Location = New System.Drawing.Point(76, 20)
        Me.ValueMag2.Name = "ValueMag2"
        Me.ValueMag2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ValueMag2.Size = New System.Drawing.Size(112, 22)
        Me.ValueMag2.TabIndex = 151
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.SystemColors.Control
        Me.Label31.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label31.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label31.Location = New System.Drawing.Point(10, 23)
        Me.Label31.Name = "Label31"
        Me.Label31.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label31.Size = New System.Drawing.Size(71, 19)
        Me.Label31.TabIndex = 150
        Me.Label31.Text = "Value item:"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label6)
        Me.GroupBox5.Controls.Add(Me.ComboBoxAxisY3)
        Me.GroupBox5.Controls.Add(Me.ButtonDetailMAG3)
        Me.GroupBox5.Controls.Add(Me.CheckBoxMag3)
        Me.GroupBox5.Controls.Add(Me.ComboBoxMarkNameMag3)
        Me.GroupBox5.Controls.Add(Me.Label36)
        Me.GroupBox5.Controls.Add(Me.CheckBoxAutoScaleMag3)
        Me.GroupBox5.Controls.Add(Me.ValueMag3)
        Me.GroupBox5.Controls.Add(Me.Label41)
        Me.GroupBox5.Location = New System.Drawing.Point(3, 623)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(306, 119)
        Me.GroupBox5.TabIndex = 4
        Me.GroupBox5.TabStop = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(194, 22)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(26, 13)
        Me.Label6.TabIndex = 171
        Me.Label6.Text = "Axis"
        '
        'ComboBoxAxisY3
        '
        Me.ComboBoxAxisY3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxAxisY3.FormattingEnabled = True
        Me.ComboBoxAxisY3.Items.AddRange(New Object() {"Main", "Second"})
        Me.ComboBoxAxisY3.Location = New System.Drawing.Point(221, 19)
        Me.ComboBoxAxisY3.Name = "ComboBoxAxisY3"
        Me.ComboBoxAxisY3.Size = New System.Drawing.Size(56, 21)
        Me.ComboBoxAxisY3.TabIndex = 170
        Me.ComboBoxAxisY3.Text = "Main"
        '
        'ButtonDetailMAG3
        '
        Me.ButtonDetailMAG3.Location = New System.Drawing.Point(6, 74)
        Me.ButtonDetailMAG3.Name = "ButtonDetailMAG3"
        Me.ButtonDetailMAG3.Size = New System.Drawing.Size(117, 26)
        Me.ButtonDetailMAG3.TabIndex = 150
        Me.ButtonDetailMAG3.Text = "Detail Parameters..."
        Me.ButtonDetailMAG3.UseVisualStyleBackColor = True
        '
        'CheckBoxMag3
        '
        Me.CheckBoxMag3.AutoSize = True
        Me.CheckBoxMag3.Location = New System.Drawing.Point(9, 0)
        Me.CheckBoxMag3.Name = "CheckBoxMag3"
        Me.CheckBoxMag3.Size = New System.Drawing.Size(62, 17)
        Me.CheckBoxMag3.TabIndex = 149
        Me.CheckBoxMag3.Text = "Value 3"
        Me.CheckBoxMag3.UseVisualStyleBackColor = True
        '
        'ComboBoxMarkNameMag3
        '
        Me.ComboBoxMarkNameMag3.FormattingEnabled = True
        Me.ComboBoxMarkNameMag3.Location = New System.Drawing.Point(76, 47)
        Me.ComboBoxMarkNameMag3.Name = "ComboBoxMarkNameMag3"
        Me.ComboBoxMarkNameMag3.Size = New System.Drawing.Size(112, 21)
        Me.ComboBoxMarkNameMag3.TabIndex = 166
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(7, 51)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(65, 13)
        Me.Label36.TabIndex = 164
        Me.Label36.Text = "Mark Name:"
        '
        'CheckBoxAutoScaleMag3
        '
        Me.CheckBoxAutoScaleMag3.AutoSize = True
        Me.CheckBoxAutoScaleMag3.Checked = True
        Me.CheckBoxAutoScaleMag3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxAutoScaleMag3.Location = New System.Drawing.Point(133, 80)
        Me.CheckBoxAutoScaleMag3.Name = "CheckBoxAutoScaleMag3"
        Me.CheckBoxAutoScaleMag3.Size = New System.Drawing.Size(78, 17)
        Me.CheckBoxAutoScaleMag3.TabIndex = 161
        Me.CheckBoxAutoScaleMag3.Text = "Auto Scale"
        Me.CheckBoxAutoScaleMag3.UseVisualStyleBackColor = True
        '
        'ValueMag3
        '
        Me.ValueMag3.BackColor = System.Drawing.SystemColors.Window
        Me.ValueMag3.Cursor = System.Windows.Forms.Cursors.Default
        Me.ValueMag3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ValueMag3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValueMag3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ValueMag3.Location = New System.Drawing.Point(76, 19)
        Me.ValueMag3.Name = "ValueMag3"
        Me.ValueMag3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ValueMag3.Size = New System.Drawing.Size(112, 22)
        Me.ValueMag3.TabIndex = 151
        '
        'Label41
        '
        Me.Label41.BackColor = System.Drawing.SystemColors.Control
        Me.Label41.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label41.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label41.Location = New System.Drawing.Point(10, 22)
        Me.Label41.Name = "Label41"
        Me.Label41.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label41.Size = New System.Drawing.Size(71, 19)
        Me.Label41.TabIndex = 150
        Me.Label41.Text = "Value item:"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Label7)
        Me.GroupBox7.Controls.Add(Me.ComboBoxAxisYIMU1)
        Me.GroupBox7.Controls.Add(Me.ButtonDetailIMU1)
        Me.GroupBox7.Controls.Add(Me.Label8)
        Me.GroupBox7.Controls.Add(Me.CheckBoxIMU1)
        Me.GroupBox7.Controls.Add(Me.ComboBoxMarkNameIMU1)
        Me.GroupBox7.Controls.Add(Me.CheckBoxAutoScaleIMU1)
        Me.GroupBox7.Controls.Add(Me.ValueIMU1)
        Me.GroupBox7.Controls.Add(Me.Label10)
        Me.GroupBox7.Location = New System.Drawing.Point(3, 748)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(306, 122)
        Me.GroupBox7.TabIndex = 0
        Me.GroupBox7.TabStop = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(194, 22)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(26, 13)
        Me.Label7.TabIndex = 178
        Me.Label7.Text = "Axis"
        '
        'ComboBoxAxisYIMU1
        '
        Me.ComboBoxAxisYIMU1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxAxisYIMU1.FormattingEnabled = True
        Me.ComboBoxAxisYIMU1.Items.AddRange(New Object() {"Main", "Second"})
        Me.ComboBoxAxisYIMU1.Location = New System.Drawing.Point(221, 19)
        Me.ComboBoxAxisYIMU1.Name = "ComboBoxAxisYIMU1"
        Me.ComboBoxAxisYIMU1.Size = New System.Drawing.Size(56, 21)
        Me.ComboBoxAxisYIMU1.TabIndex = 177
        Me.ComboBoxAxisYIMU1.Text = "Main"
        '
        'ButtonDetailIMU1
        '
        Me.ButtonDetailIMU1.Location = New System.Drawing.Point(10, 74)
        Me.ButtonDetailIMU1.Name = "ButtonDetailIMU1"
        Me.ButtonDetailIMU1.Size = New System.Drawing.Size(117, 26)
        Me.ButtonDetailIMU1.TabIndex = 172
        Me.ButtonDetailIMU1.Text = "Detail Parameters..."
        Me.ButtonDetailIMU1.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(7, 50)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(65, 13)
        Me.Label8.TabIndex = 176
        Me.Label8.Text = "Mark Name:"
        '
        'CheckBoxIMU1
        '
        Me.CheckBoxIMU1.AutoSize = True
        Me.CheckBoxIMU1.Location = New System.Drawing.Point(10, 2)
        Me.CheckBoxIMU1.Name = "CheckBoxIMU1"
        Me.CheckBoxIMU1.Size = New System.Drawing.Size(55, 17)
        Me.CheckBoxIMU1.TabIndex = 170
        Me.CheckBoxIMU1.Text = "IMU 1"
        Me.CheckBoxIMU1.UseVisualStyleBackColor = True
        '
        'ComboBoxMarkNameIMU1
        '
        Me.ComboBoxMarkNameIMU1.FormattingEnabled = True
        Me.ComboBoxMarkNameIMU1.Location = New System.Drawing.Point(76, 47)
        Me.ComboBoxMarkNameIMU1.Name = "ComboBoxMarkNameIMU1"
        Me.ComboBoxMarkNameIMU1.Size = New System.Drawing.Size(112, 21)
        Me.ComboBoxMarkNameIMU1.TabIndex = 175
        '
        'CheckBoxAutoScaleIMU1
        '
        Me.CheckBoxAutoScaleIMU1.AutoSize = True
        Me.CheckBoxAutoScaleIMU1.Checked = True
        Me.CheckBoxAutoScaleIMU1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxAutoScaleIMU1.Location = New System.Drawing.Point(136, 80)
        Me.CheckBoxAutoScaleIMU1.Name = "CheckBoxAutoScaleIMU1"
        Me.CheckBoxAutoScaleIMU1.Size = New System.Drawing.Size(78, 17)
        Me.CheckBoxAutoScaleIMU1.TabIndex = 174
        Me.CheckBoxAutoScaleIMU1.Text = "Auto Scale"
        Me.CheckBoxAutoScaleIMU1.UseVisualStyleBackColor = True
        '
        'ValueIMU1
        '
        Me.ValueIMU1.BackColor = System.Drawing.SystemColors.Window
        Me.ValueIMU1.Cursor = System.Windows.Forms.Cursors.Default
        Me.ValueIMU1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ValueIMU1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValueIMU1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ValueIMU1.Location = New System.Drawing.Point(76, 19)
        Me.ValueIMU1.Name = "ValueIMU1"
        Me.ValueIMU1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ValueIMU1.Size = New System.Drawing.Size(112, 22)
        Me.ValueIMU1.TabIndex = 173
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(10, 22)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(63, 19)
        Me.Label10.TabIndex = 171
        Me.Label10.Text = "Value item:"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Label11)
        Me.GroupBox8.Controls.Add(Me.ComboBoxAxisYIMU2)
        Me.GroupBox8.Controls.Add(Me.ButtonDetailIMU2)
        Me.GroupBox8.Controls.Add(Me.Label12)
        Me.GroupBox8.Controls.Add(Me.CheckBoxIMU2)
        Me.GroupBox8.Controls.Add(Me.ComboBoxMarkNameIMU2)
        Me.GroupBox8.Controls.Add(Me.CheckBoxAutoScaleIMU2)
        Me.GroupBox8.Controls.Add(Me.ValueIMU2)
        Me.GroupBox8.Controls.Add(Me.Label13)
        Me.GroupBox8.Location = New System.Drawing.Point(3, 876)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(306, 124)
        Me.GroupBox8.TabIndex = 1
        Me.GroupBox8.TabStop = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(194, 22)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(26, 13)
        Me.Label11.TabIndex = 187
        Me.Label11.Text = "Axis"
        '
        'ComboBoxAxisYIMU2
        '
        Me.ComboBoxAxisYIMU2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxAxisYIMU2.FormattingEnabled = True
        Me.ComboBoxAxisYIMU2.Items.AddRange(New Object() {"Main", "Second"})
        Me.ComboBoxAxisYIMU2.Location = New System.Drawing.Point(221, 19)
        Me.ComboBoxAxisYIMU2.Name = "ComboBoxAxisYIMU2"
        Me.ComboBoxAxisYIMU2.Size = New System.Drawing.Size(56, 21)
        Me.ComboBoxAxisYIMU2.TabIndex = 186
        Me.ComboBoxAxisYIMU2.Text = "Main"
        '
        'ButtonDetailIMU2
        '
        Me.ButtonDetailIMU2.Location = New System.Drawing.Point(10, 74)
        Me.ButtonDetailIMU2.Name = "ButtonDetailIMU2"
        Me.ButtonDetailIMU2.Size = New System.Drawing.Size(117, 26)
        Me.ButtonDetailIMU2.TabIndex = 181
        Me.ButtonDetailIMU2.Text = "Detail Parameters..."
        Me.ButtonDetailIMU2.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(7, 50)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(65, 13)
        Me.Label12.TabIndex = 185
        Me.Label12.Text = "Mark Name:"
        '
        'CheckBoxIMU2
        '
        Me.CheckBoxIMU2.AutoSize = True
        Me.CheckBoxIMU2.Location = New System.Drawing.Point(10, 2)
        Me.CheckBoxIMU2.Name = "CheckBoxIMU2"
        Me.CheckBoxIMU2.Size = New System.Drawing.Size(55, 17)
        Me.CheckBoxIMU2.TabIndex = 179
        Me.CheckBoxIMU2.Text = "IMU 2"
        Me.CheckBoxIMU2.UseVisualStyleBackColor = True
        '
        'ComboBoxMarkNameIMU2
        '
        Me.ComboBoxMarkNameIMU2.FormattingEnabled = True
        Me.ComboBoxMarkNameIMU2.Location = New System.Drawing.Point(76, 47)
        Me.ComboBoxMarkNameIMU2.Name = "ComboBoxMarkNameIMU2"
        Me.ComboBoxMarkNameIMU2.Size = New System.Drawing.Size(112, 21)
        Me.ComboBoxMarkNameIMU2.TabIndex = 184
        '
        'CheckBoxAutoScaleIMU2
        '
        Me.CheckBoxAutoScaleIMU2.AutoSize = True
        Me.CheckBoxAutoScaleIMU2.Checked = True
        Me.CheckBoxAutoScaleIMU2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxAutoScaleIMU2.Location = New System.Drawing.Point(136, 80)
        Me.CheckBoxAutoScaleIMU2.Name = "CheckBoxAutoScaleIMU2"
        Me.CheckBoxAutoScaleIMU2.Size = New System.Drawing.Size(78, 17)
        Me.CheckBoxAutoScaleIMU2.TabIndex = 183
        Me.CheckBoxAutoScaleIMU2.Text = "Auto Scale"
        Me.CheckBoxAutoScaleIMU2.UseVisualStyleBackColor = True
        '
        'ValueIMU2
        '
        Me.ValueIMU2.BackColor = System.Drawing.SystemColors.Window
        Me.ValueIMU2.Cursor = System.Windows.Forms.Cursors.Default
        Me.ValueIMU2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ValueIMU2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValueIMU2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ValueIMU2.Location = New System.Drawing.Point(76, 19)
        Me.ValueIMU2.Name = "ValueIMU2"
        Me.ValueIMU2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ValueIMU2.Size = New System.Drawing.Size(112, 22)
        Me.ValueIMU2.TabIndex = 182
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(10, 22)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(63, 19)
        Me.Label13.TabIndex = 180
        Me.Label13.Text = "Value item:"
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.Label14)
        Me.GroupBox9.Controls.Add(Me.ComboBoxAxisYIMU3)
        Me.GroupBox9.Controls.Add(Me.ButtonDetailIMU3)
        Me.GroupBox9.Controls.Add(Me.Label15)
        Me.GroupBox9.Controls.Add(Me.CheckBoxIMU3)
        Me.GroupBox9.Controls.Add(Me.ComboBoxMarkNameIMU3)
        Me.GroupBox9.Controls.Add(Me.CheckBoxAutoScaleIMU3)
        Me.GroupBox9.Controls.Add(Me.ValueIMU3)
        Me.GroupBox9.Controls.Add(Me.Label16)
        Me.GroupBox9.Location = New System.Drawing.Point(3, 1006)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(306, 117)
        Me.GroupBox9.TabIndex = 0
        Me.GroupBox9.TabStop = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(196, 22)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(26, 13)
        Me.Label14.TabIndex = 187
        Me.Label14.Text = "Axis"
        '
        'ComboBoxAxisYIMU3
        '
        Me.ComboBoxAxisYIMU3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxAxisYIMU3.FormattingEnabled = True
        Me.ComboBoxAxisYIMU3.Items.AddRange(New Object() {"Main", "Second"})
        Me.ComboBoxAxisYIMU3.Location = New System.Drawing.Point(223, 19)
        Me.ComboBoxAxisYIMU3.Name = "ComboBoxAxisYIMU3"
        Me.ComboBoxAxisYIMU3.Size = New System.Drawing.Size(56, 21)
        Me.ComboBoxAxisYIMU3.TabIndex = 186
        Me.ComboBoxAxisYIMU3.Text = "Main"
        '
        'ButtonDetailIMU3
        '
        Me.ButtonDetailIMU3.Location = New System.Drawing.Point(12, 74)
        Me.ButtonDetailIMU3.Name = "ButtonDetailIMU3"
        Me.ButtonDetailIMU3.Size = New System.Drawing.Size(117, 26)
        Me.ButtonDetailIMU3.TabIndex = 181
        Me.ButtonDetailIMU3.Text = "Detail Parameters..."
        Me.ButtonDetailIMU3.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(9, 50)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(65, 13)
        Me.Label15.TabIndex = 185
        Me.Label15.Text = "Mark Name:"
        '
        'CheckBoxIMU3
        '
        Me.CheckBoxIMU3.AutoSize = True
        Me.CheckBoxIMU3.Location = New System.Drawing.Point(12, 2)
        Me.CheckBoxIMU3.Name = "CheckBoxIMU3"
        Me.CheckBoxIMU3.Size = New System.Drawing.Size(55, 17)
        Me.CheckBoxIMU3.TabIndex = 179
        Me.CheckBoxIMU3.Text = "IMU 3"
        Me.CheckBoxIMU3.UseVisualStyleBackColor = True
        '
        'ComboBoxMarkNameIMU3
        '
        Me.ComboBoxMarkNameIMU3.FormattingEnabled = True
        Me.ComboBoxMarkNameIMU3.Location = New System.Drawing.Point(78, 47)
        Me.ComboBoxMarkNameIMU3.Name = "ComboBoxMarkNameIMU3"
        Me.ComboBoxMarkNameIMU3.Size = New System.Drawing.Size(112, 21)
        Me.ComboBoxMarkNameIMU3.TabIndex = 184
        '
        'CheckBoxAutoScaleIMU3
        '
        Me.CheckBoxAutoScaleIMU3.AutoSize = True
        Me.CheckBoxAutoScaleIMU3.Checked = True
        Me.CheckBoxAutoScaleIMU3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxAutoScaleIMU3.Location = New System.Drawing.Point(138, 80)
        Me.CheckBoxAutoScaleIMU3.Name = "CheckBoxAutoScaleIMU3"
        Me.CheckBoxAutoScaleIMU3.Size = New System.Drawing.Size(78, 17)
        Me.CheckBoxAutoScaleIMU3.TabIndex = 183
        Me.CheckBoxAutoScaleIMU3.Text = "Auto Scale"
        Me.CheckBoxAutoScaleIMU3.UseVisualStyleBackColor = True
        '
        'ValueIMU3
        '
        Me.ValueIMU3.BackColor = System.Drawing.SystemColors.Window
        Me.ValueIMU3.Cursor = System.Windows.Forms.Cursors.Default
        Me.ValueIMU3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ValueIMU3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValueIMU3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ValueIMU3.Location = New System.Drawing.Point(78, 19)
        Me.ValueIMU3.Name = "ValueIMU3"
        Me.ValueIMU3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ValueIMU3.Size = New System.Drawing.Size(112, 22)
        Me.ValueIMU3.TabIndex = 182
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(12, 22)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(63, 19)
        Me.Label16.TabIndex = 180
        Me.Label16.Text = "Value item:"
        '
        'SplitContainerSelect
        '
        Me.SplitContainerSelect.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerSelect.Location = New System.Drawing.Point(0, 25)
        Me.SplitContainerSelect.Name = "SplitContainerSelect"
        Me.SplitContainerSelect.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainerSelect.Panel1
        '
        Me.SplitContainerSelect.Panel1.Controls.Add(Me.DataGridViewKML)
        '
        'SplitContainerSelect.Panel2
        '
        Me.SplitContainerSelect.Panel2.Controls.Add(Me.PanelMain)
        Me.SplitContainerSelect.Size = New System.Drawing.Size(934, 720)
        Me.SplitContainerSelect.SplitterDistance = 128
        Me.SplitContainerSelect.TabIndex = 0
        '
        'DataGridViewKML
        '
        Me.DataGridViewKML.AllowUserToAddRows = False
        Me.DataGridViewKML.AllowUserToDeleteRows = False
        Me.DataGridViewKML.AllowUserToOrderColumns = True
        Me.DataGridViewKML.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewKML.Location = New System.Drawing.Point(0, 0)
        Me.DataGridViewKML.Name = "DataGridViewKML"
        Me.DataGridViewKML.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridViewKML.Size = New System.Drawing.Size(934, 128)
        Me.DataGridViewKML.TabIndex = 0
        '
        'PanelMain
        '
        Me.PanelMain.Controls.Add(Me.SplitContainerAirborne)
        Me.PanelMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelMain.Location = New System.Drawing.Point(0, 0)
        Me.PanelMain.Name = "PanelMain"
        Me.PanelMain.Size = New System.Drawing.Size(934, 588)
        Me.PanelMain.TabIndex = 1
        '
        'SplitContainerAirborne
        '
        Me.SplitContainerAirborne.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerAirborne.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerAirborne.Name = "SplitContainerAirborne"
        '
        'SplitContainerAirborne.Panel1
        '
        Me.SplitContainerAirborne.Panel1.Controls.Add(Me.SplitContainerGPS)
        '
        'SplitContainerAirborne.Panel2
        '
        Me.SplitContainerAirborne.Panel2.Controls.Add(Me.SplitContainerMAGIMU)
        Me.SplitContainerAirborne.Size = New System.Drawing.Size(934, 588)
        Me.SplitContainerAirborne.SplitterDistance = 331
        Me.SplitContainerAirborne.TabIndex = 25
        '
        'SplitContainerGPS
        '
        Me.SplitContainerGPS.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerGPS.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerGPS.Name = "SplitContainerGPS"
        Me.SplitContainerGPS.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainerGPS.Panel1
        '
        Me.SplitContainerGPS.Panel1.Controls.Add(Me.ChartGPS)
        '
        'SplitContainerGPS.Panel2
        '
        Me.SplitContainerGPS.Panel2.Controls.Add(Me.ChartAlt)
        Me.SplitContainerGPS.Size = New System.Drawing.Size(331, 588)
        Me.SplitContainerGPS.SplitterDistance = 250
        Me.SplitContainerGPS.TabIndex = 0
        '
        'ChartGPS
        '
        Me.ChartGPS.AllSeries.Line.Width = CType(1, Short)
        Me.ChartGPS.AllSeries.MarkerShape = ChartFX.WinForms.MarkerShape.None
        Me.ChartGPS.AllSeries.MarkerSize = CType(1, Short)
        Me.ChartGPS.AllSeries.Volume = CType(100, Short)
        Me.ChartGPS.AxisX.ForceZero = False
        Me.ChartGPS.AxisX.LabelsFormat.Format = ChartFX.WinForms.AxisFormat.Number
        Me.ChartGPS.AxisX.Title.Text = ""
        Me.ChartGPS.AxisY.ForceZero = False
        Me.ChartGPS.AxisY.LabelsFormat.Format = ChartFX.WinForms.AxisFormat.Number
        Me.ChartGPS.AxisY.Title.Text = ""
        Me.ChartGPS.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ChartGPS.LegendBox.Border = ChartFX.WinForms.DockBorder.External
        Me.ChartGPS.LegendBox.ContentLayout = ChartFX.WinForms.ContentLayout.Near
        Me.ChartGPS.LegendBox.Visible = False
        Me.ChartGPS.Location = New System.Drawing.Point(0, 0)
        Me.ChartGPS.Margin = New System.Windows.Forms.Padding(0)
        Me.ChartGPS.Name = "ChartGPS"
        Me.ChartGPS.RandomData.Series = 1
        Me.ChartGPS.RandomData.Style = ChartFX.WinForms.RandomDataStyles.Unit
        Me.ChartGPS.Size = New System.Drawing.Size(331, 250)
        Me.ChartGPS.TabIndex = 57
        TitleDockable1.Text = "GPS Tracing"
        Me.ChartGPS.Titles.AddRange(New ChartFX.WinForms.TitleDockable() {TitleDockable1})
        Me.ChartGPS.ToolBar.Visible = True
        '
        'ChartAlt
        '
        Me.ChartAlt.AllSeries.Line.Width = CType(1, Short)
        Me.ChartAlt.AllSeries.MarkerShape = ChartFX.WinForms.MarkerShape.None
        Me.ChartAlt.AllSeries.MarkerSize = CType(2, Short)
        Me.ChartAlt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ChartAlt.LegendBox.Visible = False
        Me.ChartAlt.Location = New System.Drawing.Point(0, 0)
        Me.ChartAlt.Name = "ChartAlt"
        Me.ChartAlt.RandomData.Series = 1
        Me.ChartAlt.Size = New System.Drawing.Size(331, 334)
        Me.ChartAlt.TabIndex = 0
        TitleDockable3.Text = "Altitude"
        Me.ChartAlt.Titles.AddRange(New ChartFX.WinForms.TitleDockable() {TitleDockable3})
        Me.ChartAlt.ToolBar.Visible = True
        '
        'SplitContainerMAGIMU
        '
        Me.SplitContainerMAGIMU.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerMAGIMU.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerMAGIMU.Name = "SplitContainerMAGIMU"
        Me.SplitContainerMAGIMU.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainerMAGIMU.Panel1
        '
        Me.SplitContainerMAGIMU.Panel1.Controls.Add(Me.ChartMAG)
        '
        'SplitContainerMAGIMU.Panel2
        '
        Me.SplitContainerMAGIMU.Panel2.Controls.Add(Me.ChartIMU)
        Me.SplitContainerMAGIMU.Size = New System.Drawing.Size(599, 588)
        Me.SplitContainerMAGIMU.SplitterDistance = 404
        Me.SplitContainerMAGIMU.TabIndex = 1
        '
        'ChartMAG
        '
        Me.ChartMAG.AllSeries.Line.Width = CType(1, Short)
        Me.ChartMAG.AllSeries.MarkerShape = ChartFX.WinForms.MarkerShape.None
        Me.ChartMAG.AllSeries.MarkerSize = CType(2, Short)
        Me.ChartMAG.AxisX.LabelsFormat.Format = ChartFX.WinForms.AxisFormat.Number
        Me.ChartMAG.AxisX.Title.Text = ""
        Me.ChartMAG.AxisY.ForceZero = False
        Me.ChartMAG.AxisY.LabelsFormat.Format = ChartFX.WinForms.AxisFormat.Number
        Me.ChartMAG.AxisY.Title.Text = "Mag(nT) "
        Me.ChartMAG.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ChartMAG.LegendBox.Dock = ChartFX.WinForms.DockArea.Right
        Me.ChartMAG.Location = New System.Drawing.Point(0, 0)
        Me.ChartMAG.Name = "ChartMAG"
        SeriesAttributes1.Text = "Value 1"
        SeriesAttributes2.Text = "Value 2"
        SeriesAttributes3.Text = "Value 3"
        Me.ChartMAG.Series.AddRange(New ChartFX.WinForms.SeriesAttributes() {SeriesAttributes1, SeriesAttributes2, SeriesAttributes3})
        Me.ChartMAG.Size = New System.Drawing.Size(599, 404)
        Me.ChartMAG.TabIndex = 0
        TitleDockable4.Text = "Value"
        Me.ChartMAG.Titles.AddRange(New ChartFX.WinForms.TitleDockable() {TitleDockable4})
        Me.ChartMAG.ToolBar.Visible = True
        '
        'ChartIMU
        '
        Me.ChartIMU.AllSeries.Line.Width = CType(1, Short)
        Me.ChartIMU.AllSeries.MarkerShape = ChartFX.WinForms.MarkerShape.None
        Me.ChartIMU.AllSeries.MarkerSize = CType(2, Short)
        Me.ChartIMU.AxisX.LabelsFormat.Format = ChartFX.WinForms.AxisFormat.Number
        Me.ChartIMU.AxisX.Title.Text = ""
        Me.ChartIMU.AxisY.ForceZero = False
        Me.ChartIMU.AxisY.LabelsFormat.Format = ChartFX.WinForms.AxisFormat.Number
        Me.ChartIMU.AxisY.Title.Text = "Degree(¡ã) "
        Me.ChartIMU.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ChartIMU.LegendBox.Dock = ChartFX.WinForms.DockArea.Right
        Me.ChartIMU.Location = New System.Drawing.Point(0, 0)
        Me.ChartIMU.Name = "ChartIMU"
        SeriesAttributes4.Text = "IMU1"
        SeriesAttributes5.Text = "IMU2"
        SeriesAttributes6.Text = "IMU3"
        Me.ChartIMU.Series.AddRange(New ChartFX.WinForms.SeriesAttributes() {SeriesAttributes4, SeriesAttributes5, SeriesAttributes6})
        Me.ChartIMU.Size = New System.Drawing.Size(599, 180)
        Me.ChartIMU.TabIndex = 1
        TitleDockable5.Text = "IMU"
        Me.ChartIMU.Titles.AddRange(New ChartFX.WinForms.TitleDockable() {TitleDockable5})
        Me.ChartIMU.ToolBar.Visible = True
        '
        'ToolStripSelected
        '
        Me.ToolStripSelected.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButtonSelectAll, Me.ToolStripButtonDeselectAll, Me.ToolStripSeparator2, Me.ToolStripLabelAttach, Me.ToolStripComboBoxAttachTo, Me.ToolStripButtonCorssHair})
        Me.ToolStripSelected.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripSelected.Name = "ToolStripSelected"
        Me.ToolStripSelected.Size = New System.Drawing.Size(934, 25)
        Me.ToolStripSelected.TabIndex = 1
        Me.ToolStripSelected.Text = "ToolStrip1"
        '
        'ToolStripButtonSelectAll
        '
        Me.ToolStripButtonSelectAll.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonSelectAll.Image = CType(resources.GetObject("ToolStripButtonSelectAll.Image"), System.Drawing.Image)
        Me.ToolStripButtonSelectAll.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonSelectAll.Name = "ToolStripButtonSelectAll"
        Me.ToolStripButtonSelectAll.Size = New System.Drawing.Size(59, 22)
        Me.ToolStripButtonSelectAll.Text = "Select All"
        '
        'ToolStripButtonDeselectAll
        '
        Me.ToolStripButtonDeselectAll.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonDeselectAll.Image = CType(resources.GetObject("ToolStripButtonDeselectAll.Image"), System.Drawing.Image)
        Me.ToolStripButtonDeselectAll.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonDeselectAll.Name = "ToolStripButtonDeselectAll"
        Me.ToolStripButtonDeselectAll.Size = New System.Drawing.Size(72, 22)
        Me.ToolStripButtonDeselectAll.Text = "Deselect All"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabelAttach
        '
        Me.ToolStripLabelAttach.Name = "ToolStripLabelAttach"
        Me.ToolStripLabelAttach.Size = New System.Drawing.Size(89, 22)
        Me.ToolStripLabelAttach.Text = "Attach Mark To"
        '
        'ToolStripComboBoxAttachTo
        '
        Me.ToolStripComboBoxAttachTo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ToolStripComboBoxAttachTo.Name = "ToolStripComboBoxAttachTo"
        Me.ToolStripComboBoxAttachTo.Size = New System.Drawing.Size(121, 25)
        '
        'ToolStripButtonCorssHair
        '
        Me.ToolStripButtonCorssHair.CheckOnClick = True
        Me.ToolStripButtonCorssHair.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonCorssHair.Image = CType(resources.GetObject("ToolStripButtonCorssHair.Image"), System.Drawing.Image)
        Me.ToolStripButtonCorssHair.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonCorssHair.Name = "ToolStripButtonCorssHair"
        Me.ToolStripButtonCorssHair.Size = New System.Drawing.Size(60, 22)
        Me.ToolStripButtonCorssHair.Text = "Corsshair"
        '
        'StatusStripProgress
        '
        Me.StatusStripProgress.AutoSize = False
        Me.StatusStripProgress.Font = New System.Drawing.Font("Arial Narrow", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusStripProgress.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabelProgress, Me.ToolStripProgressBarGenerate, Me.ToolStripStatusLabelPoint})
        Me.StatusStripProgress.Location = New System.Drawing.Point(0, 771)
        Me.StatusStripProgress.Name = "StatusStripProgress"
        Me.StatusStripProgress.Size = New System.Drawing.Size(1270, 22)
        Me.StatusStripProgress.TabIndex = 0
        Me.StatusStripProgress.Text = "Progress:"
        '
        'ToolStripStatusLabelProgress
        '
        Me.ToolStripStatusLabelProgress.AutoSize = False
        Me.ToolStripStatusLabelProgress.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripStatusLabelProgress.Name = "ToolStripStatusLabelProgress"
        Me.ToolStripStatusLabelProgress.Size = New System.Drawing.Size(300, 17)
        Me.ToolStripStatusLabelProgress.Text = "Progress:"
        Me.ToolStripStatusLabelProgress.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripProgressBarGenerate
        '
        Me.ToolStripProgressBarGenerate.Name = "ToolStripProgressBarGenerate"
        Me.ToolStripProgressBarGenerate.Size = New System.Drawing.Size(200, 16)
        Me.ToolStripProgressBarGenerate.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        '
        'ToolStripStatusLabelPoint
        '
        Me.ToolStripStatusLabelPoint.AutoSize = False
        Me.ToolStripStatusLabelPoint.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.ToolStripStatusLabelPoint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripStatusLabelPoint.Name = "ToolStripStatusLabelPoint"
        Me.ToolStripStatusLabelPoint.Size = New System.Drawing.Size(600, 17)
        Me.ToolStripStatusLabelPoint.Text = "Point:"
        Me.ToolStripStatusLabelPoint.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ProcessGoogleEarth
        '
        Me.ProcessGoogleEarth.StartInfo.Domain = ""
        Me.ProcessGoogleEarth.StartInfo.LoadUserProfile = False
        Me.ProcessGoogleEarth.StartInfo.Password = Nothing
        Me.ProcessGoogleEarth.StartInfo.StandardErrorEncoding = Nothing
        Me.ProcessGoogleEarth.StartInfo.StandardOutputEncoding = Nothing
        Me.ProcessGoogleEarth.StartInfo.UserName = ""
        Me.ProcessGoogleEarth.SynchronizingObject = Me
        '
        'SaveFileDialogKMLFile
        '
        Me.SaveFileDialogKMLFile.DefaultExt = "kml"
        '
        'FrmGoogleEarthKML
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1270, 793)
        Me.Controls.Add(Me.SplitContainerKML)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.StatusStripProgress)
        Me.Name = "FrmGoogleEarthKML"
        Me.Text = "MAG & GPS Tracing Graph and Google Earth KML"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.SplitContainerKML.Panel1.ResumeLayout(False)
        Me.SplitContainerKML.Panel2.ResumeLayout(False)
        Me.SplitContainerKML.Panel2.PerformLayout()
        Me.SplitContainerKML.ResumeLayout(False)
        Me.FlowLayoutPanelKML.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.SplitContainerSelect.Panel1.ResumeLayout(False)
        Me.SplitContainerSelect.Panel2.ResumeLayout(False)
        Me.SplitContainerSelect.ResumeLayout(False)
        CType(Me.DataGridViewKML, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelMain.ResumeLayout(False)
        Me.SplitContainerAirborne.Panel1.ResumeLayout(False)
        Me.SplitContainerAirborne.Panel2.ResumeLayout(False)
        Me.SplitContainerAirborne.ResumeLayout(False)
        Me.SplitContainerGPS.Panel1.ResumeLayout(False)
        Me.SplitContainerGPS.Panel1.PerformLayout()
        Me.SplitContainerGPS.Panel2.ResumeLayout(False)
        Me.SplitContainerGPS.Panel2.PerformLayout()
        Me.SplitContainerGPS.ResumeLayout(False)
        CType(Me.ChartGPS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChartAlt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerMAGIMU.Panel1.ResumeLayout(False)
        Me.SplitContainerMAGIMU.Panel1.PerformLayout()
        Me.SplitContainerMAGIMU.Panel2.ResumeLayout(False)
        Me.SplitContainerMAGIMU.Panel2.PerformLayout()
        Me.SplitContainerMAGIMU.ResumeLayout(False)
        CType(Me.ChartMAG, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChartIMU, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStripSelected.ResumeLayout(False)
        Me.ToolStripSelected.PerformLayout()
        Me.StatusStripProgress.ResumeLayout(False)
        Me.StatusStripProgress.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
