Partial Class FrmSignFlip
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim TitleDockable1 As ChartFX.WinForms.TitleDockable = New ChartFX.WinForms.TitleDockable()
        Dim TitleDockable2 As ChartFX.WinForms.TitleDockable = New ChartFX.WinForms.TitleDockable()
        Dim TitleDockable3 As ChartFX.WinForms.TitleDockable = New ChartFX.WinForms.TitleDockable()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemReload = New System.Windows.Forms.ToolStripMenuItem()
        Me.DelimiterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SplitContainerKML = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.GroupBoxVal = New System.Windows.Forms.GroupBox()
        Me.ValueIP2 = New System.Windows.Forms.ComboBox()
        Me.LabelGraphData3 = New System.Windows.Forms.Label()
        Me.ValueIP1 = New System.Windows.Forms.ComboBox()
        Me.LabelGraphData2 = New System.Windows.Forms.Label()
        Me.ValueYaw = New System.Windows.Forms.ComboBox()
        Me.LabelGraphData1 = New System.Windows.Forms.Label()
        Me.ButtonReset = New System.Windows.Forms.Button()
        Me.ButtonLoadToGraph = New System.Windows.Forms.Button()
        Me.Longitude = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Latitude = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.GroupBoxYawSelect = New System.Windows.Forms.GroupBox()
        Me.ComboBoxOperator1 = New System.Windows.Forms.ComboBox()
        Me.TextBoxYawValue1 = New System.Windows.Forms.TextBox()
        Me.GroupBoxCondition = New System.Windows.Forms.GroupBox()
        Me.RadioButtonAnd = New System.Windows.Forms.RadioButton()
        Me.RadioButtonOr = New System.Windows.Forms.RadioButton()
        Me.ComboBoxOperator2 = New System.Windows.Forms.ComboBox()
        Me.TextBoxYawValue2 = New System.Windows.Forms.TextBox()
        Me.ButtonYawSelect = New System.Windows.Forms.Button()
        Me.ButtonYawDeselect = New System.Windows.Forms.Button()
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer()
        Me.GroupBoxSelectedPoint = New System.Windows.Forms.GroupBox()
        Me.DataGridViewPickPoint = New System.Windows.Forms.DataGridView()
        Me.GroupBoxStartEnd = New System.Windows.Forms.GroupBox()
        Me.RadioButtonBegin = New System.Windows.Forms.RadioButton()
        Me.RadioButtonEnd = New System.Windows.Forms.RadioButton()
        Me.ButtonPointRangeSelect = New System.Windows.Forms.Button()
        Me.ButtonPointRangeDeselect = New System.Windows.Forms.Button()
        Me.TableLayoutPanelKML = New System.Windows.Forms.TableLayoutPanel()
        Me.GroupBoxInsertType = New System.Windows.Forms.GroupBox()
        Me.RadioButtonReplaceAt = New System.Windows.Forms.RadioButton()
        Me.RadioButtonAppendIn = New System.Windows.Forms.RadioButton()
        Me.InsertPosition = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GroupBoxResult = New System.Windows.Forms.GroupBox()
        Me.ButtonApplyToGraph = New System.Windows.Forms.Button()
        Me.ButtonFilterFile = New System.Windows.Forms.Button()
        Me.TextBoxFilterFile = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.SplitContainerSelect = New System.Windows.Forms.SplitContainer()
        Me.DataGridViewFilter = New System.Windows.Forms.DataGridView()
        Me.SplitContainerGPS = New System.Windows.Forms.SplitContainer()
        Me.ChartGPS = New ChartFX.WinForms.Chart()
        Me.SplitContainer4 = New System.Windows.Forms.SplitContainer()
        Me.ChartYaw = New ChartFX.WinForms.Chart()
        Me.ChartData = New ChartFX.WinForms.Chart()
        Me.ToolStripSelected = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButtonSelectAll = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonDeselectAll = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonCorssHair = New System.Windows.Forms.ToolStripButton()
        Me.StatusStripProgress = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabelProgress = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripProgressBarGenerate = New System.Windows.Forms.ToolStripProgressBar()
        Me.ToolStripStatusLabelPoint = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ProcessGoogleEarth = New System.Diagnostics.Process()
        Me.SaveFileDialogFilterFile = New System.Windows.Forms.SaveFileDialog()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.SplitContainerKML, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerKML.Panel1.SuspendLayout()
        Me.SplitContainerKML.Panel2.SuspendLayout()
        Me.SplitContainerKML.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.GroupBoxVal.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.GroupBoxYawSelect.SuspendLayout()
        Me.GroupBoxCondition.SuspendLayout()
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        Me.GroupBoxSelectedPoint.SuspendLayout()
        CType(Me.DataGridViewPickPoint, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxStartEnd.SuspendLayout()
        Me.TableLayoutPanelKML.SuspendLayout()
        Me.GroupBoxInsertType.SuspendLayout()
        Me.GroupBoxResult.SuspendLayout()
        CType(Me.SplitContainerSelect, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerSelect.Panel1.SuspendLayout()
        Me.SplitContainerSelect.Panel2.SuspendLayout()
        Me.SplitContainerSelect.SuspendLayout()
        CType(Me.DataGridViewFilter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerGPS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerGPS.Panel1.SuspendLayout()
        Me.SplitContainerGPS.Panel2.SuspendLayout()
        Me.SplitContainerGPS.SuspendLayout()
        CType(Me.ChartGPS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer4.Panel1.SuspendLayout()
        Me.SplitContainer4.Panel2.SuspendLayout()
        Me.SplitContainer4.SuspendLayout()
        CType(Me.ChartYaw, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChartData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStripSelected.SuspendLayout()
        Me.StatusStripProgress.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem})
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
        Me.SplitContainerKML.Panel1.Controls.Add(Me.SplitContainer1)
        '
        'SplitContainerKML.Panel2
        '
        Me.SplitContainerKML.Panel2.Controls.Add(Me.SplitContainerSelect)
        Me.SplitContainerKML.Panel2.Controls.Add(Me.ToolStripSelected)
        Me.SplitContainerKML.Size = New System.Drawing.Size(1270, 747)
        Me.SplitContainerKML.SplitterDistance = 240
        Me.SplitContainerKML.TabIndex = 55
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBoxVal)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Size = New System.Drawing.Size(238, 745)
        Me.SplitContainer1.SplitterDistance = 218
        Me.SplitContainer1.TabIndex = 0
        '
        'GroupBoxVal
        '
        Me.GroupBoxVal.Controls.Add(Me.ValueIP2)
        Me.GroupBoxVal.Controls.Add(Me.LabelGraphData3)
        Me.GroupBoxVal.Controls.Add(Me.ValueIP1)
        Me.GroupBoxVal.Controls.Add(Me.LabelGraphData2)
        Me.GroupBoxVal.Controls.Add(Me.ValueYaw)
        Me.GroupBoxVal.Controls.Add(Me.LabelGraphData1)
        Me.GroupBoxVal.Controls.Add(Me.ButtonReset)
        Me.GroupBoxVal.Controls.Add(Me.ButtonLoadToGraph)
        Me.GroupBoxVal.Controls.Add(Me.Longitude)
        Me.GroupBoxVal.Controls.Add(Me.Label3)
        Me.GroupBoxVal.Controls.Add(Me.Latitude)
        Me.GroupBoxVal.Controls.Add(Me.Label4)
        Me.GroupBoxVal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBoxVal.Location = New System.Drawing.Point(0, 0)
        Me.GroupBoxVal.Name = "GroupBoxVal"
        Me.GroupBoxVal.Size = New System.Drawing.Size(238, 218)
        Me.GroupBoxVal.TabIndex = 5
        Me.GroupBoxVal.TabStop = False
        Me.GroupBoxVal.Text = "GPS Coordinates and Data"
        '
        'ValueIP2
        '
        Me.ValueIP2.BackColor = System.Drawing.SystemColors.Window
        Me.ValueIP2.Cursor = System.Windows.Forms.Cursors.Default
        Me.ValueIP2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ValueIP2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValueIP2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ValueIP2.Location = New System.Drawing.Point(76, 119)
        Me.ValueIP2.Name = "ValueIP2"
        Me.ValueIP2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ValueIP2.Size = New System.Drawing.Size(112, 22)
        Me.ValueIP2.TabIndex = 160
        '
        'LabelGraphData3
        '
        Me.LabelGraphData3.AutoSize = True
        Me.LabelGraphData3.BackColor = System.Drawing.SystemColors.Control
        Me.LabelGraphData3.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelGraphData3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelGraphData3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelGraphData3.Location = New System.Drawing.Point(6, 122)
        Me.LabelGraphData3.Name = "LabelGraphData3"
        Me.LabelGraphData3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelGraphData3.Size = New System.Drawing.Size(35, 14)
        Me.LabelGraphData3.TabIndex = 159
        Me.LabelGraphData3.Text = "Data2"
        Me.LabelGraphData3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ValueIP1
        '
        Me.ValueIP1.BackColor = System.Drawing.SystemColors.Window
        Me.ValueIP1.Cursor = System.Windows.Forms.Cursors.Default
        Me.ValueIP1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ValueIP1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValueIP1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ValueIP1.Location = New System.Drawing.Point(76, 94)
        Me.ValueIP1.Name = "ValueIP1"
        Me.ValueIP1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ValueIP1.Size = New System.Drawing.Size(112, 22)
        Me.ValueIP1.TabIndex = 156
        '
        'LabelGraphData2
        '
        Me.LabelGraphData2.AutoSize = True
        Me.LabelGraphData2.BackColor = System.Drawing.SystemColors.Control
        Me.LabelGraphData2.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelGraphData2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelGraphData2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelGraphData2.Location = New System.Drawing.Point(6, 97)
        Me.LabelGraphData2.Name = "LabelGraphData2"
        Me.LabelGraphData2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelGraphData2.Size = New System.Drawing.Size(35, 14)
        Me.LabelGraphData2.TabIndex = 155
        Me.LabelGraphData2.Text = "Data1"
        Me.LabelGraphData2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ValueYaw
        '
        Me.ValueYaw.BackColor = System.Drawing.SystemColors.Window
        Me.ValueYaw.Cursor = System.Windows.Forms.Cursors.Default
        Me.ValueYaw.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ValueYaw.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValueYaw.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ValueYaw.Location = New System.Drawing.Point(76, 69)
        Me.ValueYaw.Name = "ValueYaw"
        Me.ValueYaw.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ValueYaw.Size = New System.Drawing.Size(112, 22)
        Me.ValueYaw.TabIndex = 149
        '
        'LabelGraphData1
        '
        Me.LabelGraphData1.AutoSize = True
        Me.LabelGraphData1.BackColor = System.Drawing.SystemColors.Control
        Me.LabelGraphData1.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelGraphData1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelGraphData1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelGraphData1.Location = New System.Drawing.Point(6, 72)
        Me.LabelGraphData1.Name = "LabelGraphData1"
        Me.LabelGraphData1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelGraphData1.Size = New System.Drawing.Size(27, 14)
        Me.LabelGraphData1.TabIndex = 148
        Me.LabelGraphData1.Text = "Yaw"
        Me.LabelGraphData1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ButtonReset
        '
        Me.ButtonReset.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold)
        Me.ButtonReset.Location = New System.Drawing.Point(20, 182)
        Me.ButtonReset.Name = "ButtonReset"
        Me.ButtonReset.Size = New System.Drawing.Size(168, 28)
        Me.ButtonReset.TabIndex = 147
        Me.ButtonReset.Text = "Reset all"
        Me.ButtonReset.UseVisualStyleBackColor = True
        '
        'ButtonLoadToGraph
        '
        Me.ButtonLoadToGraph.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold)
        Me.ButtonLoadToGraph.Location = New System.Drawing.Point(20, 148)
        Me.ButtonLoadToGraph.Name = "ButtonLoadToGraph"
        Me.ButtonLoadToGraph.Size = New System.Drawing.Size(168, 28)
        Me.ButtonLoadToGraph.TabIndex = 147
        Me.ButtonLoadToGraph.Text = "Load to Graph"
        Me.ButtonLoadToGraph.UseVisualStyleBackColor = True
        '
        'Longitude
        '
        Me.Longitude.BackColor = System.Drawing.SystemColors.Window
        Me.Longitude.Cursor = System.Windows.Forms.Cursors.Default
        Me.Longitude.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Longitude.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Longitude.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Longitude.Location = New System.Drawing.Point(76, 44)
        Me.Longitude.Name = "Longitude"
        Me.Longitude.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Longitude.Size = New System.Drawing.Size(112, 22)
        Me.Longitude.TabIndex = 67
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(6, 46)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(54, 14)
        Me.Label3.TabIndex = 69
        Me.Label3.Text = "Longitude"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Latitude
        '
        Me.Latitude.BackColor = System.Drawing.SystemColors.Window
        Me.Latitude.Cursor = System.Windows.Forms.Cursors.Default
        Me.Latitude.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Latitude.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Latitude.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Latitude.Location = New System.Drawing.Point(76, 19)
        Me.Latitude.Name = "Latitude"
        Me.Latitude.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Latitude.Size = New System.Drawing.Size(112, 22)
        Me.Latitude.TabIndex = 68
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(6, 22)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(45, 14)
        Me.Label4.TabIndex = 70
        Me.Label4.Text = "Latitude"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.GroupBoxYawSelect)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.SplitContainer3)
        Me.SplitContainer2.Size = New System.Drawing.Size(238, 523)
        Me.SplitContainer2.SplitterDistance = 146
        Me.SplitContainer2.TabIndex = 0
        '
        'GroupBoxYawSelect
        '
        Me.GroupBoxYawSelect.Controls.Add(Me.ComboBoxOperator1)
        Me.GroupBoxYawSelect.Controls.Add(Me.TextBoxYawValue1)
        Me.GroupBoxYawSelect.Controls.Add(Me.GroupBoxCondition)
        Me.GroupBoxYawSelect.Controls.Add(Me.ComboBoxOperator2)
        Me.GroupBoxYawSelect.Controls.Add(Me.TextBoxYawValue2)
        Me.GroupBoxYawSelect.Controls.Add(Me.ButtonYawSelect)
        Me.GroupBoxYawSelect.Controls.Add(Me.ButtonYawDeselect)
        Me.GroupBoxYawSelect.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBoxYawSelect.Location = New System.Drawing.Point(0, 0)
        Me.GroupBoxYawSelect.Name = "GroupBoxYawSelect"
        Me.GroupBoxYawSelect.Size = New System.Drawing.Size(238, 146)
        Me.GroupBoxYawSelect.TabIndex = 0
        Me.GroupBoxYawSelect.TabStop = False
        Me.GroupBoxYawSelect.Text = "Select points by yaw"
        '
        'ComboBoxOperator1
        '
        Me.ComboBoxOperator1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxOperator1.Location = New System.Drawing.Point(6, 19)
        Me.ComboBoxOperator1.Name = "ComboBoxOperator1"
        Me.ComboBoxOperator1.Size = New System.Drawing.Size(50, 21)
        Me.ComboBoxOperator1.TabIndex = 0
        '
        'TextBoxYawValue1
        '
        Me.TextBoxYawValue1.Location = New System.Drawing.Point(62, 19)
        Me.TextBoxYawValue1.Name = "TextBoxYawValue1"
        Me.TextBoxYawValue1.Size = New System.Drawing.Size(126, 20)
        Me.TextBoxYawValue1.TabIndex = 1
        '
        'GroupBoxCondition
        '
        Me.GroupBoxCondition.Controls.Add(Me.RadioButtonAnd)
        Me.GroupBoxCondition.Controls.Add(Me.RadioButtonOr)
        Me.GroupBoxCondition.Location = New System.Drawing.Point(6, 42)
        Me.GroupBoxCondition.Name = "GroupBoxCondition"
        Me.GroupBoxCondition.Size = New System.Drawing.Size(182, 38)
        Me.GroupBoxCondition.TabIndex = 2
        Me.GroupBoxCondition.TabStop = False
        '
        'RadioButtonAnd
        '
        Me.RadioButtonAnd.AutoSize = True
        Me.RadioButtonAnd.Location = New System.Drawing.Point(10, 14)
        Me.RadioButtonAnd.Name = "RadioButtonAnd"
        Me.RadioButtonAnd.Size = New System.Drawing.Size(44, 17)
        Me.RadioButtonAnd.TabIndex = 0
        Me.RadioButtonAnd.Text = "And"
        Me.RadioButtonAnd.UseVisualStyleBackColor = True
        '
        'RadioButtonOr
        '
        Me.RadioButtonOr.AutoSize = True
        Me.RadioButtonOr.Location = New System.Drawing.Point(80, 14)
        Me.RadioButtonOr.Name = "RadioButtonOr"
        Me.RadioButtonOr.Size = New System.Drawing.Size(36, 17)
        Me.RadioButtonOr.TabIndex = 1
        Me.RadioButtonOr.Text = "Or"
        Me.RadioButtonOr.UseVisualStyleBackColor = True
        '
        'ComboBoxOperator2
        '
        Me.ComboBoxOperator2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxOperator2.Location = New System.Drawing.Point(6, 84)
        Me.ComboBoxOperator2.Name = "ComboBoxOperator2"
        Me.ComboBoxOperator2.Size = New System.Drawing.Size(50, 21)
        Me.ComboBoxOperator2.TabIndex = 3
        '
        'TextBoxYawValue2
        '
        Me.TextBoxYawValue2.Location = New System.Drawing.Point(62, 84)
        Me.TextBoxYawValue2.Name = "TextBoxYawValue2"
        Me.TextBoxYawValue2.Size = New System.Drawing.Size(126, 20)
        Me.TextBoxYawValue2.TabIndex = 4
        '
        'ButtonYawSelect
        '
        Me.ButtonYawSelect.Location = New System.Drawing.Point(6, 110)
        Me.ButtonYawSelect.Name = "ButtonYawSelect"
        Me.ButtonYawSelect.Size = New System.Drawing.Size(88, 28)
        Me.ButtonYawSelect.TabIndex = 5
        Me.ButtonYawSelect.Text = "Select"
        Me.ButtonYawSelect.UseVisualStyleBackColor = True
        '
        'ButtonYawDeselect
        '
        Me.ButtonYawDeselect.Location = New System.Drawing.Point(100, 110)
        Me.ButtonYawDeselect.Name = "ButtonYawDeselect"
        Me.ButtonYawDeselect.Size = New System.Drawing.Size(88, 28)
        Me.ButtonYawDeselect.TabIndex = 6
        Me.ButtonYawDeselect.Text = "Deselect"
        Me.ButtonYawDeselect.UseVisualStyleBackColor = True
        '
        'SplitContainer3
        '
        Me.SplitContainer3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer3.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer3.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer3.Name = "SplitContainer3"
        Me.SplitContainer3.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer3.Panel1
        '
        Me.SplitContainer3.Panel1.Controls.Add(Me.GroupBoxSelectedPoint)
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.Controls.Add(Me.TableLayoutPanelKML)
        Me.SplitContainer3.Size = New System.Drawing.Size(238, 373)
        Me.SplitContainer3.SplitterDistance = 155
        Me.SplitContainer3.TabIndex = 0
        '
        'GroupBoxSelectedPoint
        '
        Me.GroupBoxSelectedPoint.Controls.Add(Me.DataGridViewPickPoint)
        Me.GroupBoxSelectedPoint.Controls.Add(Me.GroupBoxStartEnd)
        Me.GroupBoxSelectedPoint.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBoxSelectedPoint.Location = New System.Drawing.Point(0, 0)
        Me.GroupBoxSelectedPoint.Name = "GroupBoxSelectedPoint"
        Me.GroupBoxSelectedPoint.Size = New System.Drawing.Size(238, 155)
        Me.GroupBoxSelectedPoint.TabIndex = 8
        Me.GroupBoxSelectedPoint.TabStop = False
        Me.GroupBoxSelectedPoint.Text = "Select points from Begin to End"
        '
        'DataGridViewPickPoint
        '
        Me.DataGridViewPickPoint.AllowUserToAddRows = False
        Me.DataGridViewPickPoint.AllowUserToDeleteRows = False
        Me.DataGridViewPickPoint.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewPickPoint.Location = New System.Drawing.Point(3, 16)
        Me.DataGridViewPickPoint.MultiSelect = False
        Me.DataGridViewPickPoint.Name = "DataGridViewPickPoint"
        Me.DataGridViewPickPoint.RowHeadersVisible = False
        Me.DataGridViewPickPoint.Size = New System.Drawing.Size(232, 90)
        Me.DataGridViewPickPoint.TabIndex = 0
        '
        'GroupBoxStartEnd
        '
        Me.GroupBoxStartEnd.Controls.Add(Me.RadioButtonBegin)
        Me.GroupBoxStartEnd.Controls.Add(Me.RadioButtonEnd)
        Me.GroupBoxStartEnd.Controls.Add(Me.ButtonPointRangeSelect)
        Me.GroupBoxStartEnd.Controls.Add(Me.ButtonPointRangeDeselect)
        Me.GroupBoxStartEnd.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GroupBoxStartEnd.Location = New System.Drawing.Point(3, 106)
        Me.GroupBoxStartEnd.Name = "GroupBoxStartEnd"
        Me.GroupBoxStartEnd.Size = New System.Drawing.Size(232, 46)
        Me.GroupBoxStartEnd.TabIndex = 1
        Me.GroupBoxStartEnd.TabStop = False
        Me.GroupBoxStartEnd.Text = "Pick in a graph"
        '
        'RadioButtonBegin
        '
        Me.RadioButtonBegin.AutoSize = True
        Me.RadioButtonBegin.Location = New System.Drawing.Point(6, 19)
        Me.RadioButtonBegin.Name = "RadioButtonBegin"
        Me.RadioButtonBegin.Size = New System.Drawing.Size(52, 17)
        Me.RadioButtonBegin.TabIndex = 0
        Me.RadioButtonBegin.Text = "Begin"
        Me.RadioButtonBegin.UseVisualStyleBackColor = True
        '
        'RadioButtonEnd
        '
        Me.RadioButtonEnd.AutoSize = True
        Me.RadioButtonEnd.Location = New System.Drawing.Point(60, 19)
        Me.RadioButtonEnd.Name = "RadioButtonEnd"
        Me.RadioButtonEnd.Size = New System.Drawing.Size(44, 17)
        Me.RadioButtonEnd.TabIndex = 1
        Me.RadioButtonEnd.Text = "End"
        Me.RadioButtonEnd.UseVisualStyleBackColor = True
        '
        'ButtonPointRangeSelect
        '
        Me.ButtonPointRangeSelect.Location = New System.Drawing.Point(106, 14)
        Me.ButtonPointRangeSelect.Name = "ButtonPointRangeSelect"
        Me.ButtonPointRangeSelect.Size = New System.Drawing.Size(60, 26)
        Me.ButtonPointRangeSelect.TabIndex = 2
        Me.ButtonPointRangeSelect.Text = "Select"
        Me.ButtonPointRangeSelect.UseVisualStyleBackColor = True
        '
        'ButtonPointRangeDeselect
        '
        Me.ButtonPointRangeDeselect.Location = New System.Drawing.Point(168, 14)
        Me.ButtonPointRangeDeselect.Name = "ButtonPointRangeDeselect"
        Me.ButtonPointRangeDeselect.Size = New System.Drawing.Size(60, 26)
        Me.ButtonPointRangeDeselect.TabIndex = 3
        Me.ButtonPointRangeDeselect.Text = "Deselect"
        Me.ButtonPointRangeDeselect.UseVisualStyleBackColor = True
        '
        'TableLayoutPanelKML
        '
        Me.TableLayoutPanelKML.ColumnCount = 1
        Me.TableLayoutPanelKML.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelKML.Controls.Add(Me.GroupBoxInsertType, 0, 0)
        Me.TableLayoutPanelKML.Controls.Add(Me.GroupBoxResult, 0, 1)
        Me.TableLayoutPanelKML.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelKML.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanelKML.Name = "TableLayoutPanelKML"
        Me.TableLayoutPanelKML.RowCount = 2
        Me.TableLayoutPanelKML.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelKML.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelKML.Size = New System.Drawing.Size(238, 214)
        Me.TableLayoutPanelKML.TabIndex = 56
        '
        'GroupBoxInsertType
        '
        Me.GroupBoxInsertType.Controls.Add(Me.RadioButtonReplaceAt)
        Me.GroupBoxInsertType.Controls.Add(Me.RadioButtonAppendIn)
        Me.GroupBoxInsertType.Controls.Add(Me.InsertPosition)
        Me.GroupBoxInsertType.Controls.Add(Me.Label5)
        Me.GroupBoxInsertType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBoxInsertType.Location = New System.Drawing.Point(3, 3)
        Me.GroupBoxInsertType.Name = "GroupBoxInsertType"
        Me.GroupBoxInsertType.Size = New System.Drawing.Size(232, 94)
        Me.GroupBoxInsertType.TabIndex = 0
        Me.GroupBoxInsertType.TabStop = False
        Me.GroupBoxInsertType.Text = "Insert flipped data columns"
        '
        'RadioButtonReplaceAt
        '
        Me.RadioButtonReplaceAt.AutoSize = True
        Me.RadioButtonReplaceAt.Location = New System.Drawing.Point(6, 19)
        Me.RadioButtonReplaceAt.Name = "RadioButtonReplaceAt"
        Me.RadioButtonReplaceAt.Size = New System.Drawing.Size(150, 17)
        Me.RadioButtonReplaceAt.TabIndex = 0
        Me.RadioButtonReplaceAt.Text = "After each source column"
        Me.RadioButtonReplaceAt.UseVisualStyleBackColor = True
        '
        'RadioButtonAppendIn
        '
        Me.RadioButtonAppendIn.AutoSize = True
        Me.RadioButtonAppendIn.Checked = True
        Me.RadioButtonAppendIn.Location = New System.Drawing.Point(6, 44)
        Me.RadioButtonAppendIn.Name = "RadioButtonAppendIn"
        Me.RadioButtonAppendIn.Size = New System.Drawing.Size(88, 17)
        Me.RadioButtonAppendIn.TabIndex = 1
        Me.RadioButtonAppendIn.TabStop = True
        Me.RadioButtonAppendIn.Text = "At column"
        Me.RadioButtonAppendIn.UseVisualStyleBackColor = True
        '
        'InsertPosition
        '
        Me.InsertPosition.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.InsertPosition.Location = New System.Drawing.Point(100, 43)
        Me.InsertPosition.Name = "InsertPosition"
        Me.InsertPosition.Size = New System.Drawing.Size(60, 21)
        Me.InsertPosition.TabIndex = 2
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(6, 70)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(160, 14)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "(the last column is after all others)"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBoxResult
        '
        Me.GroupBoxResult.Controls.Add(Me.ButtonApplyToGraph)
        Me.GroupBoxResult.Controls.Add(Me.ButtonFilterFile)
        Me.GroupBoxResult.Controls.Add(Me.TextBoxFilterFile)
        Me.GroupBoxResult.Controls.Add(Me.Label9)
        Me.GroupBoxResult.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBoxResult.Location = New System.Drawing.Point(3, 103)
        Me.GroupBoxResult.Name = "GroupBoxResult"
        Me.GroupBoxResult.Size = New System.Drawing.Size(232, 108)
        Me.GroupBoxResult.TabIndex = 7
        Me.GroupBoxResult.TabStop = False
        Me.GroupBoxResult.Text = "Sign flip result"
        '
        'ButtonApplyToGraph
        '
        Me.ButtonApplyToGraph.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold)
        Me.ButtonApplyToGraph.Location = New System.Drawing.Point(14, 19)
        Me.ButtonApplyToGraph.Name = "ButtonApplyToGraph"
        Me.ButtonApplyToGraph.Size = New System.Drawing.Size(174, 28)
        Me.ButtonApplyToGraph.TabIndex = 146
        Me.ButtonApplyToGraph.Text = "Flip Sign and Save"
        Me.ButtonApplyToGraph.UseVisualStyleBackColor = True
        '
        'ButtonFilterFile
        '
        Me.ButtonFilterFile.Location = New System.Drawing.Point(169, 70)
        Me.ButtonFilterFile.Name = "ButtonFilterFile"
        Me.ButtonFilterFile.Size = New System.Drawing.Size(24, 22)
        Me.ButtonFilterFile.TabIndex = 141
        Me.ButtonFilterFile.Text = "..."
        Me.ButtonFilterFile.UseVisualStyleBackColor = True
        '
        'TextBoxFilterFile
        '
        Me.TextBoxFilterFile.Location = New System.Drawing.Point(14, 72)
        Me.TextBoxFilterFile.Name = "TextBoxFilterFile"
        Me.TextBoxFilterFile.Size = New System.Drawing.Size(156, 20)
        Me.TextBoxFilterFile.TabIndex = 139
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(3, 55)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(59, 13)
        Me.Label9.TabIndex = 145
        Me.Label9.Text = "Result File:"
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
        Me.SplitContainerSelect.Panel1.Controls.Add(Me.DataGridViewFilter)
        '
        'SplitContainerSelect.Panel2
        '
        Me.SplitContainerSelect.Panel2.Controls.Add(Me.SplitContainerGPS)
        Me.SplitContainerSelect.Size = New System.Drawing.Size(1024, 720)
        Me.SplitContainerSelect.SplitterDistance = 128
        Me.SplitContainerSelect.TabIndex = 0
        '
        'DataGridViewFilter
        '
        Me.DataGridViewFilter.AllowUserToAddRows = False
        Me.DataGridViewFilter.AllowUserToDeleteRows = False
        Me.DataGridViewFilter.AllowUserToOrderColumns = True
        Me.DataGridViewFilter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewFilter.Location = New System.Drawing.Point(0, 0)
        Me.DataGridViewFilter.Name = "DataGridViewFilter"
        Me.DataGridViewFilter.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridViewFilter.Size = New System.Drawing.Size(1024, 128)
        Me.DataGridViewFilter.TabIndex = 0
        '
        'SplitContainerGPS
        '
        Me.SplitContainerGPS.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerGPS.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerGPS.Name = "SplitContainerGPS"
        '
        'SplitContainerGPS.Panel1
        '
        Me.SplitContainerGPS.Panel1.Controls.Add(Me.ChartGPS)
        '
        'SplitContainerGPS.Panel2
        '
        Me.SplitContainerGPS.Panel2.Controls.Add(Me.SplitContainer4)
        Me.SplitContainerGPS.Size = New System.Drawing.Size(1024, 588)
        Me.SplitContainerGPS.SplitterDistance = 420
        Me.SplitContainerGPS.TabIndex = 0
        '
        'ChartGPS
        '
        Me.ChartGPS.AllSeries.Line.Width = CType(1, Short)
        Me.ChartGPS.AllSeries.MarkerShape = ChartFX.WinForms.MarkerShape.None
        Me.ChartGPS.AllSeries.MarkerSize = CType(1, Short)
        Me.ChartGPS.AxisX.ForceZero = False
        Me.ChartGPS.AxisX.LabelsFormat.Format = ChartFX.WinForms.AxisFormat.Number
        Me.ChartGPS.AxisX.Title.Text = ""
        Me.ChartGPS.AxisY.ForceZero = False
        Me.ChartGPS.AxisY.LabelsFormat.Format = ChartFX.WinForms.AxisFormat.Number
        Me.ChartGPS.AxisY.Title.Text = ""
        Me.ChartGPS.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ChartGPS.LegendBox.Visible = False
        Me.ChartGPS.Location = New System.Drawing.Point(0, 0)
        Me.ChartGPS.Margin = New System.Windows.Forms.Padding(0)
        Me.ChartGPS.Name = "ChartGPS"
        Me.ChartGPS.RandomData.Series = 1
        Me.ChartGPS.Size = New System.Drawing.Size(420, 588)
        Me.ChartGPS.TabIndex = 57
        TitleDockable1.Text = "GPS Coordinates"
        Me.ChartGPS.Titles.AddRange(New ChartFX.WinForms.TitleDockable() {TitleDockable1})
        Me.ChartGPS.ToolBar.Visible = True
        '
        'SplitContainer4
        '
        Me.SplitContainer4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer4.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer4.Name = "SplitContainer4"
        Me.SplitContainer4.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer4.Panel1
        '
        Me.SplitContainer4.Panel1.Controls.Add(Me.ChartYaw)
        '
        'SplitContainer4.Panel2
        '
        Me.SplitContainer4.Panel2.Controls.Add(Me.ChartData)
        Me.SplitContainer4.Size = New System.Drawing.Size(600, 588)
        Me.SplitContainer4.SplitterDistance = 290
        Me.SplitContainer4.TabIndex = 0
        '
        'ChartYaw
        '
        Me.ChartYaw.AllSeries.Line.Width = CType(1, Short)
        Me.ChartYaw.AllSeries.MarkerShape = ChartFX.WinForms.MarkerShape.None
        Me.ChartYaw.AllSeries.MarkerSize = CType(1, Short)
        Me.ChartYaw.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ChartYaw.LegendBox.Border = ChartFX.WinForms.DockBorder.None
        Me.ChartYaw.Location = New System.Drawing.Point(0, 0)
        Me.ChartYaw.Name = "ChartYaw"
        Me.ChartYaw.RandomData.Series = 1
        Me.ChartYaw.Size = New System.Drawing.Size(600, 290)
        Me.ChartYaw.TabIndex = 0
        TitleDockable2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        TitleDockable2.Text = "Yaw"
        Me.ChartYaw.Titles.AddRange(New ChartFX.WinForms.TitleDockable() {TitleDockable2})
        Me.ChartYaw.ToolBar.Visible = True
        '
        'ChartData
        '
        Me.ChartData.AllSeries.Line.Width = CType(1, Short)
        Me.ChartData.AllSeries.MarkerShape = ChartFX.WinForms.MarkerShape.None
        Me.ChartData.AllSeries.MarkerSize = CType(1, Short)
        Me.ChartData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ChartData.LegendBox.Border = ChartFX.WinForms.DockBorder.None
        Me.ChartData.Location = New System.Drawing.Point(0, 0)
        Me.ChartData.Name = "ChartData"
        Me.ChartData.RandomData.Series = 1
        Me.ChartData.Size = New System.Drawing.Size(600, 294)
        Me.ChartData.TabIndex = 0
        TitleDockable3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        TitleDockable3.Text = "Data"
        Me.ChartData.Titles.AddRange(New ChartFX.WinForms.TitleDockable() {TitleDockable3})
        Me.ChartData.ToolBar.Visible = True
        '
        'ToolStripSelected
        '
        Me.ToolStripSelected.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButtonSelectAll, Me.ToolStripButtonDeselectAll, Me.ToolStripSeparator2, Me.ToolStripButtonCorssHair})
        Me.ToolStripSelected.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripSelected.Name = "ToolStripSelected"
        Me.ToolStripSelected.Size = New System.Drawing.Size(1024, 25)
        Me.ToolStripSelected.TabIndex = 1
        Me.ToolStripSelected.Text = "ToolStrip1"
        '
        'ToolStripButtonSelectAll
        '
        Me.ToolStripButtonSelectAll.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonSelectAll.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonSelectAll.Name = "ToolStripButtonSelectAll"
        Me.ToolStripButtonSelectAll.Size = New System.Drawing.Size(59, 22)
        Me.ToolStripButtonSelectAll.Text = "Select All"
        '
        'ToolStripButtonDeselectAll
        '
        Me.ToolStripButtonDeselectAll.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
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
        'ToolStripButtonCorssHair
        '
        Me.ToolStripButtonCorssHair.CheckOnClick = True
        Me.ToolStripButtonCorssHair.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonCorssHair.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonCorssHair.Name = "ToolStripButtonCorssHair"
        Me.ToolStripButtonCorssHair.Size = New System.Drawing.Size(60, 22)
        Me.ToolStripButtonCorssHair.Text = "Crosshair"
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
        Me.ProcessGoogleEarth.SynchronizingObject = Me
        '
        'SaveFileDialogFilterFile
        '
        Me.SaveFileDialogFilterFile.DefaultExt = "txt"
        '
        'FrmSignFlip
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1270, 793)
        Me.Controls.Add(Me.SplitContainerKML)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.StatusStripProgress)
        Me.Name = "FrmSignFlip"
        Me.Text = "Sign flip for airborne log"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.SplitContainerKML.Panel1.ResumeLayout(False)
        Me.SplitContainerKML.Panel2.ResumeLayout(False)
        Me.SplitContainerKML.Panel2.PerformLayout()
        CType(Me.SplitContainerKML, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerKML.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.GroupBoxVal.ResumeLayout(False)
        Me.GroupBoxVal.PerformLayout()
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.GroupBoxYawSelect.ResumeLayout(False)
        Me.GroupBoxYawSelect.PerformLayout()
        Me.GroupBoxCondition.ResumeLayout(False)
        Me.GroupBoxCondition.PerformLayout()
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer3.ResumeLayout(False)
        Me.GroupBoxSelectedPoint.ResumeLayout(False)
        CType(Me.DataGridViewPickPoint, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxStartEnd.ResumeLayout(False)
        Me.GroupBoxStartEnd.PerformLayout()
        Me.TableLayoutPanelKML.ResumeLayout(False)
        Me.GroupBoxInsertType.ResumeLayout(False)
        Me.GroupBoxInsertType.PerformLayout()
        Me.GroupBoxResult.ResumeLayout(False)
        Me.GroupBoxResult.PerformLayout()
        Me.SplitContainerSelect.Panel1.ResumeLayout(False)
        Me.SplitContainerSelect.Panel2.ResumeLayout(False)
        CType(Me.SplitContainerSelect, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerSelect.ResumeLayout(False)
        CType(Me.DataGridViewFilter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerGPS.Panel1.ResumeLayout(False)
        Me.SplitContainerGPS.Panel2.ResumeLayout(False)
        CType(Me.SplitContainerGPS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerGPS.ResumeLayout(False)
        CType(Me.ChartGPS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer4.Panel1.ResumeLayout(False)
        Me.SplitContainer4.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer4.ResumeLayout(False)
        CType(Me.ChartYaw, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChartData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStripSelected.ResumeLayout(False)
        Me.ToolStripSelected.PerformLayout()
        Me.StatusStripProgress.ResumeLayout(False)
        Me.StatusStripProgress.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
