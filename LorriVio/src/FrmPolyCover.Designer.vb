<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPolyCover
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPolyCover))
        Dim SeriesAttributes1 As ChartFX.WinForms.SeriesAttributes = New ChartFX.WinForms.SeriesAttributes()
        Dim SeriesAttributes2 As ChartFX.WinForms.SeriesAttributes = New ChartFX.WinForms.SeriesAttributes()
        Dim TitleDockable1 As ChartFX.WinForms.TitleDockable = New ChartFX.WinForms.TitleDockable()
        Dim TitleDockable2 As ChartFX.WinForms.TitleDockable = New ChartFX.WinForms.TitleDockable()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemReload = New System.Windows.Forms.ToolStripMenuItem()
        Me.DelimiterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SplitContainerKML = New System.Windows.Forms.SplitContainer()
        Me.TableLayoutPanelKML = New System.Windows.Forms.TableLayoutPanel()
        Me.GroupBoxResult = New System.Windows.Forms.GroupBox()
        Me.ButtonApplyToGraph = New System.Windows.Forms.Button()
        Me.ButtonSaveToFile = New System.Windows.Forms.Button()
        Me.ButtonFilterFile = New System.Windows.Forms.Button()
        Me.TextBoxFilterFile = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.GroupBoxVal = New System.Windows.Forms.GroupBox()
        Me.numericUpDn_RemoveLinesAfterLock = New System.Windows.Forms.NumericUpDown()
        Me.lbl_RemoveLinesAfterLockDetected = New System.Windows.Forms.Label()
        Me.SignalLock3 = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ValueData3 = New System.Windows.Forms.ComboBox()
        Me.LabelGraphData3 = New System.Windows.Forms.Label()
        Me.SignalLock2 = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ValueData2 = New System.Windows.Forms.ComboBox()
        Me.LabelGraphData2 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.SignalLock1 = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ValueData1 = New System.Windows.Forms.ComboBox()
        Me.LabelGraphData1 = New System.Windows.Forms.Label()
        Me.ButtonReset = New System.Windows.Forms.Button()
        Me.ButtonLoadToGraph = New System.Windows.Forms.Button()
        Me.Longitude = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Latitude = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBoxSelectedPoint = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.DataGridViewPolyPoint = New System.Windows.Forms.DataGridView()
        Me.ToolStripPolyPoint = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButtonPick = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButtonInsert = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonDelete = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabelClear = New System.Windows.Forms.ToolStripLabel()
        Me.SplitContainerSelect = New System.Windows.Forms.SplitContainer()
        Me.DataGridViewFilter = New System.Windows.Forms.DataGridView()
        Me.SplitContainerGPS = New System.Windows.Forms.SplitContainer()
        Me.ChartGPS = New ChartFX.WinForms.Chart()
        Me.ChartData = New ChartFX.WinForms.Chart()
        Me.ToolStripSelected = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripButtonSelectAll = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonDeselectAll = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabelAttach = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripComboBoxAttachTo = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripButtonCorssHair = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonRemoveSelect = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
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
        Me.TableLayoutPanelKML.SuspendLayout()
        Me.GroupBoxResult.SuspendLayout()
        Me.GroupBoxVal.SuspendLayout()
        CType(Me.numericUpDn_RemoveLinesAfterLock, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxSelectedPoint.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.DataGridViewPolyPoint, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStripPolyPoint.SuspendLayout()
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
        Me.SplitContainerKML.Panel1.Controls.Add(Me.TableLayoutPanelKML)
        '
        'SplitContainerKML.Panel2
        '
        Me.SplitContainerKML.Panel2.Controls.Add(Me.SplitContainerSelect)
        Me.SplitContainerKML.Panel2.Controls.Add(Me.ToolStripSelected)
        Me.SplitContainerKML.Size = New System.Drawing.Size(1270, 747)
        Me.SplitContainerKML.SplitterDistance = 225
        Me.SplitContainerKML.TabIndex = 55
        '
        'TableLayoutPanelKML
        '
        Me.TableLayoutPanelKML.AutoSize = True
        Me.TableLayoutPanelKML.ColumnCount = 1
        Me.TableLayoutPanelKML.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelKML.Controls.Add(Me.GroupBoxResult, 0, 2)
        Me.TableLayoutPanelKML.Controls.Add(Me.GroupBoxVal, 0, 0)
        Me.TableLayoutPanelKML.Controls.Add(Me.GroupBoxSelectedPoint, 0, 1)
        Me.TableLayoutPanelKML.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanelKML.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanelKML.Name = "TableLayoutPanelKML"
        Me.TableLayoutPanelKML.RowCount = 3
        Me.TableLayoutPanelKML.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelKML.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelKML.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanelKML.Size = New System.Drawing.Size(223, 745)
        Me.TableLayoutPanelKML.TabIndex = 56
        '
        'GroupBoxResult
        '
        Me.GroupBoxResult.Controls.Add(Me.ButtonApplyToGraph)
        Me.GroupBoxResult.Controls.Add(Me.ButtonSaveToFile)
        Me.GroupBoxResult.Controls.Add(Me.ButtonFilterFile)
        Me.GroupBoxResult.Controls.Add(Me.TextBoxFilterFile)
        Me.GroupBoxResult.Controls.Add(Me.Label9)
        Me.GroupBoxResult.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBoxResult.Location = New System.Drawing.Point(3, 598)
        Me.GroupBoxResult.Name = "GroupBoxResult"
        Me.GroupBoxResult.Size = New System.Drawing.Size(217, 144)
        Me.GroupBoxResult.TabIndex = 7
        Me.GroupBoxResult.TabStop = False
        Me.GroupBoxResult.Text = "GPS coordinates filter result"
        '
        'ButtonApplyToGraph
        '
        Me.ButtonApplyToGraph.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold)
        Me.ButtonApplyToGraph.Location = New System.Drawing.Point(14, 19)
        Me.ButtonApplyToGraph.Name = "ButtonApplyToGraph"
        Me.ButtonApplyToGraph.Size = New System.Drawing.Size(174, 28)
        Me.ButtonApplyToGraph.TabIndex = 146
        Me.ButtonApplyToGraph.Text = "Apply Filter to Graph"
        Me.ButtonApplyToGraph.UseVisualStyleBackColor = True
        '
        'ButtonSaveToFile
        '
        Me.ButtonSaveToFile.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonSaveToFile.Location = New System.Drawing.Point(14, 52)
        Me.ButtonSaveToFile.Name = "ButtonSaveToFile"
        Me.ButtonSaveToFile.Size = New System.Drawing.Size(174, 27)
        Me.ButtonSaveToFile.TabIndex = 137
        Me.ButtonSaveToFile.Text = "Save to File"
        Me.ButtonSaveToFile.UseVisualStyleBackColor = True
        '
        'ButtonFilterFile
        '
        Me.ButtonFilterFile.Image = CType(resources.GetObject("ButtonFilterFile.Image"), System.Drawing.Image)
        Me.ButtonFilterFile.Location = New System.Drawing.Point(169, 100)
        Me.ButtonFilterFile.Name = "ButtonFilterFile"
        Me.ButtonFilterFile.Size = New System.Drawing.Size(24, 22)
        Me.ButtonFilterFile.TabIndex = 141
        Me.ButtonFilterFile.UseVisualStyleBackColor = True
        '
        'TextBoxFilterFile
        '
        Me.TextBoxFilterFile.Location = New System.Drawing.Point(14, 102)
        Me.TextBoxFilterFile.Name = "TextBoxFilterFile"
        Me.TextBoxFilterFile.Size = New System.Drawing.Size(156, 20)
        Me.TextBoxFilterFile.TabIndex = 139
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(3, 85)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(63, 13)
        Me.Label9.TabIndex = 145
        Me.Label9.Text = "Filtered File:"
        '
        'GroupBoxVal
        '
        Me.GroupBoxVal.Controls.Add(Me.numericUpDn_RemoveLinesAfterLock)
        Me.GroupBoxVal.Controls.Add(Me.lbl_RemoveLinesAfterLockDetected)
        Me.GroupBoxVal.Controls.Add(Me.SignalLock3)
        Me.GroupBoxVal.Controls.Add(Me.Label7)
        Me.GroupBoxVal.Controls.Add(Me.ValueData3)
        Me.GroupBoxVal.Controls.Add(Me.LabelGraphData3)
        Me.GroupBoxVal.Controls.Add(Me.SignalLock2)
        Me.GroupBoxVal.Controls.Add(Me.Label5)
        Me.GroupBoxVal.Controls.Add(Me.ValueData2)
        Me.GroupBoxVal.Controls.Add(Me.LabelGraphData2)
        Me.GroupBoxVal.Controls.Add(Me.Label2)
        Me.GroupBoxVal.Controls.Add(Me.SignalLock1)
        Me.GroupBoxVal.Controls.Add(Me.Label1)
        Me.GroupBoxVal.Controls.Add(Me.ValueData1)
        Me.GroupBoxVal.Controls.Add(Me.LabelGraphData1)
        Me.GroupBoxVal.Controls.Add(Me.ButtonReset)
        Me.GroupBoxVal.Controls.Add(Me.ButtonLoadToGraph)
        Me.GroupBoxVal.Controls.Add(Me.Longitude)
        Me.GroupBoxVal.Controls.Add(Me.Label3)
        Me.GroupBoxVal.Controls.Add(Me.Latitude)
        Me.GroupBoxVal.Controls.Add(Me.Label4)
        Me.GroupBoxVal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBoxVal.Location = New System.Drawing.Point(3, 3)
        Me.GroupBoxVal.Name = "GroupBoxVal"
        Me.GroupBoxVal.Size = New System.Drawing.Size(217, 366)
        Me.GroupBoxVal.TabIndex = 5
        Me.GroupBoxVal.TabStop = False
        Me.GroupBoxVal.Text = "GPS Coordinates"
        '
        'numericUpDn_RemoveLinesAfterLock
        '
        Me.numericUpDn_RemoveLinesAfterLock.Location = New System.Drawing.Point(144, 234)
        Me.numericUpDn_RemoveLinesAfterLock.Margin = New System.Windows.Forms.Padding(0)
        Me.numericUpDn_RemoveLinesAfterLock.Maximum = New Decimal(New Integer() {120, 0, 0, 0})
        Me.numericUpDn_RemoveLinesAfterLock.Name = "numericUpDn_RemoveLinesAfterLock"
        Me.numericUpDn_RemoveLinesAfterLock.Size = New System.Drawing.Size(44, 20)
        Me.numericUpDn_RemoveLinesAfterLock.TabIndex = 164
        '
        'lbl_RemoveLinesAfterLockDetected
        '
        Me.lbl_RemoveLinesAfterLockDetected.Location = New System.Drawing.Point(37, 219)
        Me.lbl_RemoveLinesAfterLockDetected.Name = "lbl_RemoveLinesAfterLockDetected"
        Me.lbl_RemoveLinesAfterLockDetected.Size = New System.Drawing.Size(112, 37)
        Me.lbl_RemoveLinesAfterLockDetected.TabIndex = 163
        Me.lbl_RemoveLinesAfterLockDetected.Text = "Remove extra locked lines after relocking :"
        Me.lbl_RemoveLinesAfterLockDetected.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SignalLock3
        '
        Me.SignalLock3.BackColor = System.Drawing.SystemColors.Window
        Me.SignalLock3.Cursor = System.Windows.Forms.Cursors.Default
        Me.SignalLock3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SignalLock3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SignalLock3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.SignalLock3.Location = New System.Drawing.Point(76, 191)
        Me.SignalLock3.Name = "SignalLock3"
        Me.SignalLock3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SignalLock3.Size = New System.Drawing.Size(112, 22)
        Me.SignalLock3.TabIndex = 162
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(6, 194)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(62, 14)
        Me.Label7.TabIndex = 161
        Me.Label7.Text = "Lock3 Filter"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ValueData3
        '
        Me.ValueData3.BackColor = System.Drawing.SystemColors.Window
        Me.ValueData3.Cursor = System.Windows.Forms.Cursors.Default
        Me.ValueData3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ValueData3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValueData3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ValueData3.Location = New System.Drawing.Point(76, 169)
        Me.ValueData3.Name = "ValueData3"
        Me.ValueData3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ValueData3.Size = New System.Drawing.Size(112, 22)
        Me.ValueData3.TabIndex = 160
        '
        'LabelGraphData3
        '
        Me.LabelGraphData3.AutoSize = True
        Me.LabelGraphData3.BackColor = System.Drawing.SystemColors.Control
        Me.LabelGraphData3.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelGraphData3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelGraphData3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelGraphData3.Location = New System.Drawing.Point(6, 172)
        Me.LabelGraphData3.Name = "LabelGraphData3"
        Me.LabelGraphData3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelGraphData3.Size = New System.Drawing.Size(35, 14)
        Me.LabelGraphData3.TabIndex = 159
        Me.LabelGraphData3.Text = "Data3"
        Me.LabelGraphData3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SignalLock2
        '
        Me.SignalLock2.BackColor = System.Drawing.SystemColors.Window
        Me.SignalLock2.Cursor = System.Windows.Forms.Cursors.Default
        Me.SignalLock2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SignalLock2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SignalLock2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.SignalLock2.Location = New System.Drawing.Point(76, 142)
        Me.SignalLock2.Name = "SignalLock2"
        Me.SignalLock2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SignalLock2.Size = New System.Drawing.Size(112, 22)
        Me.SignalLock2.TabIndex = 158
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(6, 142)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(62, 14)
        Me.Label5.TabIndex = 157
        Me.Label5.Text = "Lock2 Filter"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ValueData2
        '
        Me.ValueData2.BackColor = System.Drawing.SystemColors.Window
        Me.ValueData2.Cursor = System.Windows.Forms.Cursors.Default
        Me.ValueData2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ValueData2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValueData2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ValueData2.Location = New System.Drawing.Point(76, 120)
        Me.ValueData2.Name = "ValueData2"
        Me.ValueData2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ValueData2.Size = New System.Drawing.Size(112, 22)
        Me.ValueData2.TabIndex = 156
        '
        'LabelGraphData2
        '
        Me.LabelGraphData2.AutoSize = True
        Me.LabelGraphData2.BackColor = System.Drawing.SystemColors.Control
        Me.LabelGraphData2.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelGraphData2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelGraphData2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelGraphData2.Location = New System.Drawing.Point(6, 124)
        Me.LabelGraphData2.Name = "LabelGraphData2"
        Me.LabelGraphData2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelGraphData2.Size = New System.Drawing.Size(35, 14)
        Me.LabelGraphData2.TabIndex = 155
        Me.LabelGraphData2.Text = "Data2"
        Me.LabelGraphData2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 276)
        Me.Label2.Margin = New System.Windows.Forms.Padding(0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(210, 13)
        Me.Label2.TabIndex = 154
        Me.Label2.Text = "(Filter unlock data point for Potassium Mag)"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SignalLock1
        '
        Me.SignalLock1.BackColor = System.Drawing.SystemColors.Window
        Me.SignalLock1.Cursor = System.Windows.Forms.Cursors.Default
        Me.SignalLock1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SignalLock1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SignalLock1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.SignalLock1.Location = New System.Drawing.Point(76, 94)
        Me.SignalLock1.Name = "SignalLock1"
        Me.SignalLock1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SignalLock1.Size = New System.Drawing.Size(112, 22)
        Me.SignalLock1.TabIndex = 153
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(6, 96)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(62, 14)
        Me.Label1.TabIndex = 152
        Me.Label1.Text = "Lock1 Filter"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ValueData1
        '
        Me.ValueData1.BackColor = System.Drawing.SystemColors.Window
        Me.ValueData1.Cursor = System.Windows.Forms.Cursors.Default
        Me.ValueData1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ValueData1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValueData1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ValueData1.Location = New System.Drawing.Point(76, 72)
        Me.ValueData1.Name = "ValueData1"
        Me.ValueData1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ValueData1.Size = New System.Drawing.Size(112, 22)
        Me.ValueData1.TabIndex = 149
        '
        'LabelGraphData1
        '
        Me.LabelGraphData1.AutoSize = True
        Me.LabelGraphData1.BackColor = System.Drawing.SystemColors.Control
        Me.LabelGraphData1.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelGraphData1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelGraphData1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelGraphData1.Location = New System.Drawing.Point(6, 75)
        Me.LabelGraphData1.Name = "LabelGraphData1"
        Me.LabelGraphData1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelGraphData1.Size = New System.Drawing.Size(35, 14)
        Me.LabelGraphData1.TabIndex = 148
        Me.LabelGraphData1.Text = "Data1"
        Me.LabelGraphData1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ButtonReset
        '
        Me.ButtonReset.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold)
        Me.ButtonReset.Location = New System.Drawing.Point(20, 331)
        Me.ButtonReset.Name = "ButtonReset"
        Me.ButtonReset.Size = New System.Drawing.Size(168, 28)
        Me.ButtonReset.TabIndex = 147
        Me.ButtonReset.Text = "Reset all"
        Me.ButtonReset.UseVisualStyleBackColor = True
        '
        'ButtonLoadToGraph
        '
        Me.ButtonLoadToGraph.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold)
        Me.ButtonLoadToGraph.Location = New System.Drawing.Point(20, 297)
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
        'GroupBoxSelectedPoint
        '
        Me.GroupBoxSelectedPoint.Controls.Add(Me.Panel1)
        Me.GroupBoxSelectedPoint.Controls.Add(Me.ToolStripPolyPoint)
        Me.GroupBoxSelectedPoint.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBoxSelectedPoint.Location = New System.Drawing.Point(3, 375)
        Me.GroupBoxSelectedPoint.Name = "GroupBoxSelectedPoint"
        Me.GroupBoxSelectedPoint.Size = New System.Drawing.Size(217, 217)
        Me.GroupBoxSelectedPoint.TabIndex = 8
        Me.GroupBoxSelectedPoint.TabStop = False
        Me.GroupBoxSelectedPoint.Text = "Polygon Points Filter"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.DataGridViewPolyPoint)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 41)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(211, 173)
        Me.Panel1.TabIndex = 3
        '
        'DataGridViewPolyPoint
        '
        Me.DataGridViewPolyPoint.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewPolyPoint.Location = New System.Drawing.Point(0, 0)
        Me.DataGridViewPolyPoint.MultiSelect = False
        Me.DataGridViewPolyPoint.Name = "DataGridViewPolyPoint"
        Me.DataGridViewPolyPoint.Size = New System.Drawing.Size(211, 173)
        Me.DataGridViewPolyPoint.TabIndex = 0
        '
        'ToolStripPolyPoint
        '
        Me.ToolStripPolyPoint.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButtonPick, Me.ToolStripSeparator4, Me.ToolStripButtonInsert, Me.ToolStripButtonDelete, Me.ToolStripSeparator3, Me.ToolStripLabelClear})
        Me.ToolStripPolyPoint.Location = New System.Drawing.Point(3, 16)
        Me.ToolStripPolyPoint.Name = "ToolStripPolyPoint"
        Me.ToolStripPolyPoint.Size = New System.Drawing.Size(211, 25)
        Me.ToolStripPolyPoint.TabIndex = 2
        Me.ToolStripPolyPoint.Text = "ToolStrip1"
        '
        'ToolStripButtonPick
        '
        Me.ToolStripButtonPick.CheckOnClick = True
        Me.ToolStripButtonPick.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonPick.Image = CType(resources.GetObject("ToolStripButtonPick.Image"), System.Drawing.Image)
        Me.ToolStripButtonPick.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonPick.Name = "ToolStripButtonPick"
        Me.ToolStripButtonPick.Size = New System.Drawing.Size(33, 22)
        Me.ToolStripButtonPick.Text = "Pick"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButtonInsert
        '
        Me.ToolStripButtonInsert.CheckOnClick = True
        Me.ToolStripButtonInsert.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonInsert.Image = CType(resources.GetObject("ToolStripButtonInsert.Image"), System.Drawing.Image)
        Me.ToolStripButtonInsert.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonInsert.Name = "ToolStripButtonInsert"
        Me.ToolStripButtonInsert.Size = New System.Drawing.Size(40, 22)
        Me.ToolStripButtonInsert.Text = "Insert"
        '
        'ToolStripButtonDelete
        '
        Me.ToolStripButtonDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonDelete.Image = CType(resources.GetObject("ToolStripButtonDelete.Image"), System.Drawing.Image)
        Me.ToolStripButtonDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonDelete.Name = "ToolStripButtonDelete"
        Me.ToolStripButtonDelete.Size = New System.Drawing.Size(44, 22)
        Me.ToolStripButtonDelete.Text = "Delete"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabelClear
        '
        Me.ToolStripLabelClear.Name = "ToolStripLabelClear"
        Me.ToolStripLabelClear.Size = New System.Drawing.Size(51, 22)
        Me.ToolStripLabelClear.Text = "Clear All"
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
        Me.SplitContainerSelect.Size = New System.Drawing.Size(1039, 720)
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
        Me.DataGridViewFilter.Size = New System.Drawing.Size(1039, 128)
        Me.DataGridViewFilter.TabIndex = 0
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
        Me.SplitContainerGPS.Panel2.Controls.Add(Me.ChartData)
        Me.SplitContainerGPS.Size = New System.Drawing.Size(1039, 588)
        Me.SplitContainerGPS.SplitterDistance = 421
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
        Me.ChartGPS.LegendBox.ContentLayout = ChartFX.WinForms.ContentLayout.Spread
        Me.ChartGPS.LegendBox.Visible = False
        Me.ChartGPS.Location = New System.Drawing.Point(0, 0)
        Me.ChartGPS.Margin = New System.Windows.Forms.Padding(0)
        Me.ChartGPS.Name = "ChartGPS"
        Me.ChartGPS.RandomData.Series = 2
        Me.ChartGPS.RandomData.Style = ChartFX.WinForms.RandomDataStyles.Bell
        SeriesAttributes2.Border.Style = System.Drawing.Drawing2D.DashStyle.Solid
        SeriesAttributes2.Color = System.Drawing.Color.Red
        SeriesAttributes2.Line.Style = System.Drawing.Drawing2D.DashStyle.Dash
        SeriesAttributes2.MarkerShape = ChartFX.WinForms.MarkerShape.Rect
        SeriesAttributes2.Stacked = False
        Me.ChartGPS.Series.AddRange(New ChartFX.WinForms.SeriesAttributes() {SeriesAttributes1, SeriesAttributes2})
        Me.ChartGPS.Size = New System.Drawing.Size(1039, 421)
        Me.ChartGPS.TabIndex = 57
        TitleDockable1.Text = "GPS Coordinates"
        Me.ChartGPS.Titles.AddRange(New ChartFX.WinForms.TitleDockable() {TitleDockable1})
        Me.ChartGPS.ToolBar.Visible = True
        '
        'ChartData
        '
        Me.ChartData.AllSeries.Line.Width = CType(1, Short)
        Me.ChartData.AllSeries.MarkerShape = ChartFX.WinForms.MarkerShape.None
        Me.ChartData.AllSeries.MarkerSize = CType(2, Short)
        Me.ChartData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ChartData.LegendBox.Border = ChartFX.WinForms.DockBorder.None
        Me.ChartData.Location = New System.Drawing.Point(0, 0)
        Me.ChartData.Name = "ChartData"
        Me.ChartData.RandomData.Series = 1
        Me.ChartData.Size = New System.Drawing.Size(1039, 163)
        Me.ChartData.TabIndex = 0
        TitleDockable2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        TitleDockable2.Text = "Data"
        Me.ChartData.Titles.AddRange(New ChartFX.WinForms.TitleDockable() {TitleDockable2})
        Me.ChartData.ToolBar.Visible = True
        '
        'ToolStripSelected
        '
        Me.ToolStripSelected.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.ToolStripButtonSelectAll, Me.ToolStripButtonDeselectAll, Me.ToolStripSeparator2, Me.ToolStripLabelAttach, Me.ToolStripComboBoxAttachTo, Me.ToolStripButtonCorssHair, Me.ToolStripButtonRemoveSelect, Me.ToolStripSeparator5, Me.ToolStripLabel2})
        Me.ToolStripSelected.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripSelected.Name = "ToolStripSelected"
        Me.ToolStripSelected.Size = New System.Drawing.Size(1039, 25)
        Me.ToolStripSelected.TabIndex = 1
        Me.ToolStripSelected.Text = "ToolStrip1"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(0, 22)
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
        Me.ToolStripLabelAttach.Size = New System.Drawing.Size(88, 22)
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
        'ToolStripButtonRemoveSelect
        '
        Me.ToolStripButtonRemoveSelect.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonRemoveSelect.Image = CType(resources.GetObject("ToolStripButtonRemoveSelect.Image"), System.Drawing.Image)
        Me.ToolStripButtonRemoveSelect.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonRemoveSelect.Name = "ToolStripButtonRemoveSelect"
        Me.ToolStripButtonRemoveSelect.Size = New System.Drawing.Size(100, 22)
        Me.ToolStripButtonRemoveSelect.Text = "Remove selected"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(236, 22)
        Me.ToolStripLabel2.Text = "Shift+left click ""Selected"" for multiselection"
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
        'SaveFileDialogFilterFile
        '
        Me.SaveFileDialogFilterFile.DefaultExt = "txt"
        '
        'FrmPolyCover
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1270, 793)
        Me.Controls.Add(Me.SplitContainerKML)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.StatusStripProgress)
        Me.Name = "FrmPolyCover"
        Me.Text = "Data extract for airborne log"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.SplitContainerKML.Panel1.ResumeLayout(False)
        Me.SplitContainerKML.Panel1.PerformLayout()
        Me.SplitContainerKML.Panel2.ResumeLayout(False)
        Me.SplitContainerKML.Panel2.PerformLayout()
        CType(Me.SplitContainerKML, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerKML.ResumeLayout(False)
        Me.TableLayoutPanelKML.ResumeLayout(False)
        Me.GroupBoxResult.ResumeLayout(False)
        Me.GroupBoxResult.PerformLayout()
        Me.GroupBoxVal.ResumeLayout(False)
        Me.GroupBoxVal.PerformLayout()
        CType(Me.numericUpDn_RemoveLinesAfterLock, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxSelectedPoint.ResumeLayout(False)
        Me.GroupBoxSelectedPoint.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        CType(Me.DataGridViewPolyPoint, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStripPolyPoint.ResumeLayout(False)
        Me.ToolStripPolyPoint.PerformLayout()
        Me.SplitContainerSelect.Panel1.ResumeLayout(False)
        Me.SplitContainerSelect.Panel2.ResumeLayout(False)
        CType(Me.SplitContainerSelect, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerSelect.ResumeLayout(False)
        CType(Me.DataGridViewFilter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerGPS.Panel1.ResumeLayout(False)
        Me.SplitContainerGPS.Panel1.PerformLayout()
        Me.SplitContainerGPS.Panel2.ResumeLayout(False)
        Me.SplitContainerGPS.Panel2.PerformLayout()
        CType(Me.SplitContainerGPS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerGPS.ResumeLayout(False)
        CType(Me.ChartGPS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChartData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStripSelected.ResumeLayout(False)
        Me.ToolStripSelected.PerformLayout()
        Me.StatusStripProgress.ResumeLayout(False)
        Me.StatusStripProgress.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DelimiterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SplitContainerKML As System.Windows.Forms.SplitContainer
    Friend WithEvents StatusStripProgress As System.Windows.Forms.StatusStrip
    Public WithEvents Latitude As System.Windows.Forms.ComboBox
    Public WithEvents Longitude As System.Windows.Forms.ComboBox
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ProcessGoogleEarth As System.Diagnostics.Process
    Friend WithEvents TableLayoutPanelKML As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents SaveFileDialogFilterFile As System.Windows.Forms.SaveFileDialog
    Friend WithEvents SplitContainerSelect As System.Windows.Forms.SplitContainer
    Friend WithEvents GroupBoxVal As System.Windows.Forms.GroupBox
    Friend WithEvents ToolStripStatusLabelProgress As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents DataGridViewFilter As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStripSelected As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButtonSelectAll As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonDeselectAll As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripComboBoxAttachTo As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripLabelAttach As System.Windows.Forms.ToolStripLabel
    Public WithEvents ChartGPS As ChartFX.WinForms.Chart
    Friend WithEvents ToolStripStatusLabelPoint As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButtonCorssHair As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripMenuItemReload As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripProgressBarGenerate As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents GroupBoxResult As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonApplyToGraph As System.Windows.Forms.Button
    Friend WithEvents ButtonSaveToFile As System.Windows.Forms.Button
    Friend WithEvents ButtonFilterFile As System.Windows.Forms.Button
    Friend WithEvents TextBoxFilterFile As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents GroupBoxSelectedPoint As System.Windows.Forms.GroupBox
    Friend WithEvents ToolStripPolyPoint As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButtonInsert As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabelClear As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButtonPick As System.Windows.Forms.ToolStripButton
    Friend WithEvents ButtonLoadToGraph As System.Windows.Forms.Button
    Friend WithEvents SplitContainerGPS As System.Windows.Forms.SplitContainer
    Friend WithEvents ChartData As ChartFX.WinForms.Chart
    Public WithEvents ValueData1 As System.Windows.Forms.ComboBox
    Public WithEvents LabelGraphData1 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents DataGridViewPolyPoint As System.Windows.Forms.DataGridView
    Public WithEvents SignalLock1 As System.Windows.Forms.ComboBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ButtonReset As System.Windows.Forms.Button
    Friend WithEvents ToolStripButtonRemoveSelect As System.Windows.Forms.ToolStripButton
    Public WithEvents SignalLock3 As System.Windows.Forms.ComboBox
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents ValueData3 As System.Windows.Forms.ComboBox
    Public WithEvents LabelGraphData3 As System.Windows.Forms.Label
    Public WithEvents SignalLock2 As System.Windows.Forms.ComboBox
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents ValueData2 As System.Windows.Forms.ComboBox
    Public WithEvents LabelGraphData2 As System.Windows.Forms.Label
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents numericUpDn_RemoveLinesAfterLock As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbl_RemoveLinesAfterLockDetected As System.Windows.Forms.Label
End Class
