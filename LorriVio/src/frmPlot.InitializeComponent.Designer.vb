Partial Class frmPlot
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPlot))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.AutoVerbMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Y_axis = New System.Windows.Forms.ToolStripMenuItem()
        Me.Auto_Scale = New System.Windows.Forms.ToolStripMenuItem()
        Me.YMin_Max = New System.Windows.Forms.ToolStripMenuItem()
        Me.Zoom_Out = New System.Windows.Forms.ToolStripMenuItem()
        Me.Style = New System.Windows.Forms.ToolStripMenuItem()
        Me.Line = New System.Windows.Forms.ToolStripMenuItem()
        Me.Points = New System.Windows.Forms.ToolStripMenuItem()
        Me.Combine_Line_and_Points = New System.Windows.Forms.ToolStripMenuItem()
        Me.Trace = New System.Windows.Forms.ToolStripMenuItem()
        Me.Pen_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Pen_2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Pen_3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.X_axis = New System.Windows.Forms.ToolStripMenuItem()
        Me.Filereview = New System.Windows.Forms.ToolStripMenuItem()
        Me.H50_points = New System.Windows.Forms.ToolStripMenuItem()
        Me.H100_points = New System.Windows.Forms.ToolStripMenuItem()
        Me.H250_points = New System.Windows.Forms.ToolStripMenuItem()
        Me.H500_points = New System.Windows.Forms.ToolStripMenuItem()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblCurrentPlotColor = New System.Windows.Forms.Label()
        Me.lblOnOff = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblXstep = New System.Windows.Forms.Label()
        Me.lblXScale = New System.Windows.Forms.Label()
        Me.lblYScale = New System.Windows.Forms.Label()
        Me.lblValMax = New System.Windows.Forms.Label()
        Me.lblValMin = New System.Windows.Forms.Label()
        Me.lblYmin = New System.Windows.Forms.Label()
        Me.lblYMax = New System.Windows.Forms.Label()
        Me.lblCurrentPoint = New System.Windows.Forms.Label()
        Me.lblValue = New System.Windows.Forms.Label()
        Me.comForceAutoScale = New System.Windows.Forms.Button()
        Me.lblZoomedPlot = New System.Windows.Forms.Label()
        Me.lblStDev = New System.Windows.Forms.Label()
        Me.imaHiddenImage = New System.Windows.Forms.PictureBox()
        Me.lblStDevRange = New System.Windows.Forms.Label()
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPrintForm = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSavePlot = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFieldDelimiter = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPlot = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuYaxis = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAutoscale = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuYMinMax = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuZoomOut = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPlotstyle = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPlotLine = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPlotpoints = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPlotCombined = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTrace = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPen1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPen2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPen3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuXaxis = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuXScroll = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu50 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu100 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu250 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu500 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Stack = New System.Windows.Forms.ToolStripMenuItem()
        Me.ForwadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BackToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GridStopToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHTMLHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuReadme = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuList = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMouseTipHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.Slider1 = New AxComctlLib.AxSlider()
        Me.MSFlexGrid1 = New AxMSFlexGridLib.AxMSFlexGrid()
        Me.Oscilloscope1 = New AxOscilloscope2D.AxOscilloscope()
        Me.LabelYZoomIn = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TableLayoutPanelY = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelY1 = New System.Windows.Forms.Label()
        Me.LabelY2 = New System.Windows.Forms.Label()
        Me.LabelY3 = New System.Windows.Forms.Label()
        Me.LabelY4 = New System.Windows.Forms.Label()
        Me.LabelY5 = New System.Windows.Forms.Label()
        Me.TableLayoutPanelX = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelX1 = New System.Windows.Forms.Label()
        Me.LabelX2 = New System.Windows.Forms.Label()
        Me.LabelX3 = New System.Windows.Forms.Label()
        Me.LabelX4 = New System.Windows.Forms.Label()
        Me.LabelX5 = New System.Windows.Forms.Label()
        Me.LabelX6 = New System.Windows.Forms.Label()
        Me.Frame1.SuspendLayout()
        Me.AutoVerbMenu.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.imaHiddenImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainMenu1.SuspendLayout()
        CType(Me.Slider1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MSFlexGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Oscilloscope1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanelY.SuspendLayout()
        Me.TableLayoutPanelX.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame1
        '
        Me.Frame1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.ContextMenuStrip = Me.AutoVerbMenu
        Me.Frame1.Controls.Add(Me.TableLayoutPanel1)
        Me.Frame1.Controls.Add(Me.imaHiddenImage)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(0, 92)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(625, 85)
        Me.Frame1.TabIndex = 2
        Me.Frame1.TabStop = False
        '
        'AutoVerbMenu
        '
        Me.AutoVerbMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Y_axis, Me.Zoom_Out, Me.Style, Me.X_axis})
        Me.AutoVerbMenu.Name = "AutoVerbMenu"
        Me.AutoVerbMenu.ShowImageMargin = False
        Me.AutoVerbMenu.Size = New System.Drawing.Size(146, 92)
        Me.AutoVerbMenu.Text = "AutoVerbMenu"
        '
        'Y_axis
        '
        Me.Y_axis.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Auto_Scale, Me.YMin_Max})
        Me.Y_axis.Name = "Y_axis"
        Me.Y_axis.Size = New System.Drawing.Size(145, 22)
        Me.Y_axis.Text = "Y axis"
        '
        'Auto_Scale
        '
        Me.Auto_Scale.Checked = True
        Me.Auto_Scale.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Auto_Scale.Name = "Auto_Scale"
        Me.Auto_Scale.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.Auto_Scale.Size = New System.Drawing.Size(172, 22)
        Me.Auto_Scale.Text = "Auto Scale"
        '
        'YMin_Max
        '
        Me.YMin_Max.Name = "YMin_Max"
        Me.YMin_Max.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Y), System.Windows.Forms.Keys)
        Me.YMin_Max.Size = New System.Drawing.Size(172, 22)
        Me.YMin_Max.Text = "Ymin/Max"
        '
        'Zoom_Out
        '
        Me.Zoom_Out.Name = "Zoom_Out"
        Me.Zoom_Out.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.Zoom_Out.Size = New System.Drawing.Size(145, 22)
        Me.Zoom_Out.Text = "Zoom Out"
        '
        'Style
        '
        Me.Style.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Line, Me.Points, Me.Combine_Line_and_Points, Me.Trace})
        Me.Style.Name = "Style"
        Me.Style.Size = New System.Drawing.Size(145, 22)
        Me.Style.Text = "Style"
        '
        'Line
        '
        Me.Line.Checked = True
        Me.Line.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Line.Name = "Line"
        Me.Line.Size = New System.Drawing.Size(207, 22)
        Me.Line.Text = "Line"
        '
        'Points
        '
        Me.Points.Name = "Points"
        Me.Points.Size = New System.Drawing.Size(207, 22)
        Me.Points.Text = "Points"
        '
        'Combine_Line_and_Points
        '
        Me.Combine_Line_and_Points.Name = "Combine_Line_and_Points"
        Me.Combine_Line_and_Points.Size = New System.Drawing.Size(207, 22)
        Me.Combine_Line_and_Points.Text = "Combine Line and Points"
        '
        'Trace
        '
        Me.Trace.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Pen_1, Me.Pen_2, Me.Pen_3})
        Me.Trace.Name = "Trace"
        Me.Trace.Size = New System.Drawing.Size(207, 22)
        Me.Trace.Text = "Trace"
        '
        'Pen_1
        '
        Me.Pen_1.Checked = True
        Me.Pen_1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Pen_1.Name = "Pen_1"
        Me.Pen_1.Size = New System.Drawing.Size(110, 22)
        Me.Pen_1.Text = "Pen #1"
        '
        'Pen_2
        '
        Me.Pen_2.Name = "Pen_2"
        Me.Pen_2.Size = New System.Drawing.Size(110, 22)
        Me.Pen_2.Text = "Pen #2"
        '
        'Pen_3
        '
        Me.Pen_3.Name = "Pen_3"
        Me.Pen_3.Size = New System.Drawing.Size(110, 22)
        Me.Pen_3.Text = "Pen #3"
        '
        'X_axis
        '
        Me.X_axis.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Filereview})
        Me.X_axis.Name = "X_axis"
        Me.X_axis.Size = New System.Drawing.Size(145, 22)
        Me.X_axis.Text = "X axis"
        '
        'Filereview
        '
        Me.Filereview.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.H50_points, Me.H100_points, Me.H250_points, Me.H500_points})
        Me.Filereview.Name = "Filereview"
        Me.Filereview.Size = New System.Drawing.Size(126, 22)
        Me.Filereview.Text = "Filereview"
        '
        'H50_points
        '
        Me.H50_points.Name = "H50_points"
        Me.H50_points.Size = New System.Drawing.Size(128, 22)
        Me.H50_points.Text = "50 points"
        '
        'H100_points
        '
        Me.H100_points.Name = "H100_points"
        Me.H100_points.Size = New System.Drawing.Size(128, 22)
        Me.H100_points.Text = "100 points"
        '
        'H250_points
        '
        Me.H250_points.Checked = True
        Me.H250_points.CheckState = System.Windows.Forms.CheckState.Checked
        Me.H250_points.Name = "H250_points"
        Me.H250_points.Size = New System.Drawing.Size(128, 22)
        Me.H250_points.Text = "250 points"
        '
        'H500_points
        '
        Me.H500_points.Name = "H500_points"
        Me.H500_points.Size = New System.Drawing.Size(128, 22)
        Me.H500_points.Text = "500 points"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 8
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblCurrentPlotColor, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblOnOff, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblXstep, 7, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblXScale, 6, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblYScale, 6, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblValMax, 5, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblValMin, 5, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblYmin, 4, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblYMax, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblCurrentPoint, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblValue, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.comForceAutoScale, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblZoomedPlot, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblStDev, 7, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 16)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(619, 66)
        Me.TableLayoutPanel1.TabIndex = 22
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(69, 17)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Active Plot"
        '
        'lblCurrentPlotColor
        '
        Me.lblCurrentPlotColor.BackColor = System.Drawing.SystemColors.Control
        Me.lblCurrentPlotColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCurrentPlotColor.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCurrentPlotColor.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurrentPlotColor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCurrentPlotColor.Location = New System.Drawing.Point(88, 0)
        Me.lblCurrentPlotColor.Name = "lblCurrentPlotColor"
        Me.lblCurrentPlotColor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCurrentPlotColor.Size = New System.Drawing.Size(17, 17)
        Me.lblCurrentPlotColor.TabIndex = 6
        '
        'lblOnOff
        '
        Me.lblOnOff.BackColor = System.Drawing.SystemColors.Control
        Me.lblOnOff.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblOnOff.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOnOff.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOnOff.Location = New System.Drawing.Point(88, 33)
        Me.lblOnOff.Name = "lblOnOff"
        Me.lblOnOff.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblOnOff.Size = New System.Drawing.Size(28, 17)
        Me.lblOnOff.TabIndex = 14
        Me.lblOnOff.Text = "ON"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(3, 33)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(79, 17)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "Auto scale"
        '
        'lblXstep
        '
        Me.lblXstep.AutoSize = True
        Me.lblXstep.BackColor = System.Drawing.SystemColors.Control
        Me.lblXstep.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblXstep.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXstep.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblXstep.Location = New System.Drawing.Point(542, 0)
        Me.lblXstep.Name = "lblXstep"
        Me.lblXstep.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblXstep.Size = New System.Drawing.Size(47, 16)
        Me.lblXstep.TabIndex = 12
        Me.lblXstep.Text = "X Step"
        '
        'lblXScale
        '
        Me.lblXScale.AutoSize = True
        Me.lblXScale.BackColor = System.Drawing.SystemColors.Control
        Me.lblXScale.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblXScale.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXScale.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblXScale.Location = New System.Drawing.Point(462, 33)
        Me.lblXScale.Name = "lblXScale"
        Me.lblXScale.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblXScale.Size = New System.Drawing.Size(54, 16)
        Me.lblXScale.TabIndex = 8
        Me.lblXScale.Text = "X Scale"
        '
        'lblYScale
        '
        Me.lblYScale.AutoSize = True
        Me.lblYScale.BackColor = System.Drawing.SystemColors.Control
        Me.lblYScale.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblYScale.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblYScale.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblYScale.Location = New System.Drawing.Point(462, 0)
        Me.lblYScale.Name = "lblYScale"
        Me.lblYScale.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblYScale.Size = New System.Drawing.Size(55, 16)
        Me.lblYScale.TabIndex = 3
        Me.lblYScale.Text = "Y Scale"
        '
        'lblValMax
        '
        Me.lblValMax.AutoSize = True
        Me.lblValMax.BackColor = System.Drawing.SystemColors.Control
        Me.lblValMax.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblValMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblValMax.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblValMax.Location = New System.Drawing.Point(382, 0)
        Me.lblValMax.Name = "lblValMax"
        Me.lblValMax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblValMax.Size = New System.Drawing.Size(69, 16)
        Me.lblValMax.TabIndex = 15
        Me.lblValMax.Text = "Max value"
        '
        'lblValMin
        '
        Me.lblValMin.AutoSize = True
        Me.lblValMin.BackColor = System.Drawing.SystemColors.Control
        Me.lblValMin.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblValMin.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblValMin.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblValMin.Location = New System.Drawing.Point(382, 33)
        Me.lblValMin.Name = "lblValMin"
        Me.lblValMin.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblValMin.Size = New System.Drawing.Size(65, 16)
        Me.lblValMin.TabIndex = 16
        Me.lblValMin.Text = "Min value"
        '
        'lblYmin
        '
        Me.lblYmin.AutoSize = True
        Me.lblYmin.BackColor = System.Drawing.SystemColors.Control
        Me.lblYmin.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblYmin.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblYmin.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblYmin.Location = New System.Drawing.Point(302, 33)
        Me.lblYmin.Name = "lblYmin"
        Me.lblYmin.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblYmin.Size = New System.Drawing.Size(44, 16)
        Me.lblYmin.TabIndex = 11
        Me.lblYmin.Text = "Y  min"
        '
        'lblYMax
        '
        Me.lblYMax.AutoSize = True
        Me.lblYMax.BackColor = System.Drawing.SystemColors.Control
        Me.lblYMax.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblYMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblYMax.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblYMax.Location = New System.Drawing.Point(302, 0)
        Me.lblYMax.Name = "lblYMax"
        Me.lblYMax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblYMax.Size = New System.Drawing.Size(45, 16)
        Me.lblYMax.TabIndex = 10
        Me.lblYMax.Text = "Y max"
        '
        'lblCurrentPoint
        '
        Me.lblCurrentPoint.AutoSize = True
        Me.lblCurrentPoint.BackColor = System.Drawing.SystemColors.Control
        Me.lblCurrentPoint.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCurrentPoint.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurrentPoint.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCurrentPoint.Location = New System.Drawing.Point(222, 0)
        Me.lblCurrentPoint.Name = "lblCurrentPoint"
        Me.lblCurrentPoint.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCurrentPoint.Size = New System.Drawing.Size(53, 32)
        Me.lblCurrentPoint.TabIndex = 5
        Me.lblCurrentPoint.Text = "Current point"
        '
        'lblValue
        '
        Me.lblValue.AutoSize = True
        Me.lblValue.BackColor = System.Drawing.SystemColors.Control
        Me.lblValue.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblValue.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblValue.Location = New System.Drawing.Point(222, 33)
        Me.lblValue.Name = "lblValue"
        Me.lblValue.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblValue.Size = New System.Drawing.Size(53, 32)
        Me.lblValue.TabIndex = 4
        Me.lblValue.Text = "Current value"
        '
        'comForceAutoScale
        '
        Me.comForceAutoScale.AutoSize = True
        Me.comForceAutoScale.BackColor = System.Drawing.SystemColors.Control
        Me.comForceAutoScale.Cursor = System.Windows.Forms.Cursors.Default
        Me.comForceAutoScale.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comForceAutoScale.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comForceAutoScale.Location = New System.Drawing.Point(122, 36)
        Me.comForceAutoScale.Name = "comForceAutoScale"
        Me.comForceAutoScale.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comForceAutoScale.Size = New System.Drawing.Size(94, 26)
        Me.comForceAutoScale.TabIndex = 18
        Me.comForceAutoScale.Text = "Force Auto scale"
        Me.comForceAutoScale.UseVisualStyleBackColor = False
        '
        'lblZoomedPlot
        '
        Me.lblZoomedPlot.BackColor = System.Drawing.SystemColors.Control
        Me.lblZoomedPlot.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblZoomedPlot.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblZoomedPlot.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblZoomedPlot.Location = New System.Drawing.Point(122, 0)
        Me.lblZoomedPlot.Name = "lblZoomedPlot"
        Me.lblZoomedPlot.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblZoomedPlot.Size = New System.Drawing.Size(91, 17)
        Me.lblZoomedPlot.TabIndex = 21
        Me.lblZoomedPlot.Text = "Partial plot"
        '
        'lblStDev
        '
        Me.lblStDev.AutoSize = True
        Me.lblStDev.BackColor = System.Drawing.SystemColors.Control
        Me.lblStDev.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStDev.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStDev.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStDev.Location = New System.Drawing.Point(542, 33)
        Me.lblStDev.Name = "lblStDev"
        Me.lblStDev.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStDev.Size = New System.Drawing.Size(58, 16)
        Me.lblStDev.TabIndex = 19
        Me.lblStDev.Text = "StDev = "
        '
        'imaHiddenImage
        '
        Me.imaHiddenImage.Cursor = System.Windows.Forms.Cursors.Default
        Me.imaHiddenImage.Location = New System.Drawing.Point(-2, -27)
        Me.imaHiddenImage.Name = "imaHiddenImage"
        Me.imaHiddenImage.Size = New System.Drawing.Size(100, 40)
        Me.imaHiddenImage.TabIndex = 21
        Me.imaHiddenImage.TabStop = False
        '
        'lblStDevRange
        '
        Me.lblStDevRange.BackColor = System.Drawing.Color.Red
        Me.lblStDevRange.ContextMenuStrip = Me.AutoVerbMenu
        Me.lblStDevRange.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStDevRange.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStDevRange.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStDevRange.Location = New System.Drawing.Point(57, 180)
        Me.lblStDevRange.Name = "lblStDevRange"
        Me.lblStDevRange.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStDevRange.Size = New System.Drawing.Size(321, 4)
        Me.lblStDevRange.TabIndex = 20
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuPlot, Me.Stack, Me.mnuHelp})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(631, 24)
        Me.MainMenu1.TabIndex = 22
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuOpen, Me.mnuPrintForm, Me.mnuSavePlot, Me.mnuFieldDelimiter, Me.mnuSep1, Me.mnuExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(37, 20)
        Me.mnuFile.Text = "&File"
        '
        'mnuOpen
        '
        Me.mnuOpen.Name = "mnuOpen"
        Me.mnuOpen.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.mnuOpen.Size = New System.Drawing.Size(177, 22)
        Me.mnuOpen.Text = "&Open"
        '
        'mnuPrintForm
        '
        Me.mnuPrintForm.Name = "mnuPrintForm"
        Me.mnuPrintForm.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.mnuPrintForm.Size = New System.Drawing.Size(177, 22)
        Me.mnuPrintForm.Text = "&Print Plot"
        '
        'mnuSavePlot
        '
        Me.mnuSavePlot.Name = "mnuSavePlot"
        Me.mnuSavePlot.Size = New System.Drawing.Size(177, 22)
        Me.mnuSavePlot.Text = "&Save plot as bitmap"
        '
        'mnuFieldDelimiter
        '
        Me.mnuFieldDelimiter.Name = "mnuFieldDelimiter"
        Me.mnuFieldDelimiter.Size = New System.Drawing.Size(177, 22)
        Me.mnuFieldDelimiter.Text = "Field &Delimiter"
        '
        'mnuSep1
        '
        Me.mnuSep1.Name = "mnuSep1"
        Me.mnuSep1.Size = New System.Drawing.Size(174, 6)
        '
        'mnuExit
        '
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.Size = New System.Drawing.Size(177, 22)
        Me.mnuExit.Text = "&Exit"
        '
        'mnuPlot
        '
        Me.mnuPlot.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuYaxis, Me.mnuZoomOut, Me.mnuPlotstyle, Me.mnuXaxis})
        Me.mnuPlot.Name = "mnuPlot"
        Me.mnuPlot.Size = New System.Drawing.Size(40, 20)
        Me.mnuPlot.Text = "&Plot"
        '
        'mnuYaxis
        '
        Me.mnuYaxis.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAutoscale, Me.mnuYMinMax})
        Me.mnuYaxis.Name = "mnuYaxis"
        Me.mnuYaxis.Size = New System.Drawing.Size(168, 22)
        Me.mnuYaxis.Text = "&Y axis"
        '
        'mnuAutoscale
        '
        Me.mnuAutoscale.Name = "mnuAutoscale"
        Me.mnuAutoscale.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.mnuAutoscale.Size = New System.Drawing.Size(173, 22)
        Me.mnuAutoscale.Text = "&Auto scale"
        '
        'mnuYMinMax
        '
        Me.mnuYMinMax.Name = "mnuYMinMax"
        Me.mnuYMinMax.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Y), System.Windows.Forms.Keys)
        Me.mnuYMinMax.Size = New System.Drawing.Size(173, 22)
        Me.mnuYMinMax.Text = "Y &Min/Max"
        '
        'mnuZoomOut
        '
        Me.mnuZoomOut.Name = "mnuZoomOut"
        Me.mnuZoomOut.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.mnuZoomOut.Size = New System.Drawing.Size(168, 22)
        Me.mnuZoomOut.Text = "&Zoom out"
        '
        'mnuPlotstyle
        '
        Me.mnuPlotstyle.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPlotLine, Me.mnuPlotpoints, Me.mnuPlotCombined, Me.mnuTrace})
        Me.mnuPlotstyle.Name = "mnuPlotstyle"
        Me.mnuPlotstyle.Size = New System.Drawing.Size(168, 22)
        Me.mnuPlotstyle.Text = "&Style"
        '
        'mnuPlotLine
        '
        Me.mnuPlotLine.Name = "mnuPlotLine"
        Me.mnuPlotLine.Size = New System.Drawing.Size(212, 22)
        Me.mnuPlotLine.Text = "&Line"
        '
        'mnuPlotpoints
        '
        Me.mnuPlotpoints.Name = "mnuPlotpoints"
        Me.mnuPlotpoints.Size = New System.Drawing.Size(212, 22)
        Me.mnuPlotpoints.Text = "&Points"
        '
        'mnuPlotCombined
        '
        Me.mnuPlotCombined.Name = "mnuPlotCombined"
        Me.mnuPlotCombined.Size = New System.Drawing.Size(212, 22)
        Me.mnuPlotCombined.Text = "&Combine Lines and Points"
        '
        'mnuTrace
        '
        Me.mnuTrace.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPen1, Me.mnuPen2, Me.mnuPen3})
        Me.mnuTrace.Name = "mnuTrace"
        Me.mnuTrace.Size = New System.Drawing.Size(212, 22)
        Me.mnuTrace.Text = "&Trace"
        '
        'mnuPen1
        '
        Me.mnuPen1.Name = "mnuPen1"
        Me.mnuPen1.Size = New System.Drawing.Size(107, 22)
        Me.mnuPen1.Text = "Pen#&1"
        '
        'mnuPen2
        '
        Me.mnuPen2.Name = "mnuPen2"
        Me.mnuPen2.Size = New System.Drawing.Size(107, 22)
        Me.mnuPen2.Text = "Pen#&2"
        '
        'mnuPen3
        '
        Me.mnuPen3.Name = "mnuPen3"
        Me.mnuPen3.Size = New System.Drawing.Size(107, 22)
        Me.mnuPen3.Text = "Pen#&3"
        '
        'mnuXaxis
        '
        Me.mnuXaxis.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuXScroll})
        Me.mnuXaxis.Name = "mnuXaxis"
        Me.mnuXaxis.Size = New System.Drawing.Size(168, 22)
        Me.mnuXaxis.Text = "&X axis"
        '
        'mnuXScroll
        '
        Me.mnuXScroll.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu50, Me.mnu100, Me.mnu250, Me.mnu500})
        Me.mnuXScroll.Name = "mnuXScroll"
        Me.mnuXScroll.Size = New System.Drawing.Size(129, 22)
        Me.mnuXScroll.Text = "&File review"
        '
        'mnu50
        '
        Me.mnu50.Name = "mnu50"
        Me.mnu50.Size = New System.Drawing.Size(128, 22)
        Me.mnu50.Text = "5&0 points"
        '
        'mnu100
        '
        Me.mnu100.Name = "mnu100"
        Me.mnu100.Size = New System.Drawing.Size(128, 22)
        Me.mnu100.Text = "&100 points"
        '
        'mnu250
        '
        Me.mnu250.Name = "mnu250"
        Me.mnu250.Size = New System.Drawing.Size(128, 22)
        Me.mnu250.Text = "&250 points"
        '
        'mnu500
        '
        Me.mnu500.Name = "mnu500"
        Me.mnu500.Size = New System.Drawing.Size(128, 22)
        Me.mnu500.Text = "&500 points"
        '
        'Stack
        '
        Me.Stack.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ForwadToolStripMenuItem, Me.BackToolStripMenuItem, Me.GridStopToolStripMenuItem})
        Me.Stack.Name = "Stack"
        Me.Stack.Size = New System.Drawing.Size(56, 20)
        Me.Stack.Text = "Option"
        '
        'ForwadToolStripMenuItem
        '
        Me.ForwadToolStripMenuItem.Name = "ForwadToolStripMenuItem"
        Me.ForwadToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.ForwadToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ForwadToolStripMenuItem.Text = "Grid forward"
        '
        'BackToolStripMenuItem
        '
        Me.BackToolStripMenuItem.Name = "BackToolStripMenuItem"
        Me.BackToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.B), System.Windows.Forms.Keys)
        Me.BackToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.BackToolStripMenuItem.Text = "Grid back"
        '
        'GridStopToolStripMenuItem
        '
        Me.GridStopToolStripMenuItem.Name = "GridStopToolStripMenuItem"
        Me.GridStopToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.GridStopToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.GridStopToolStripMenuItem.Text = "Grid stop"
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHTMLHelp, Me.mnuReadme, Me.mnuList, Me.mnuMouseTipHelp})
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(44, 20)
        Me.mnuHelp.Text = "&Help"
        '
        'mnuHTMLHelp
        '
        Me.mnuHTMLHelp.Name = "mnuHTMLHelp"
        Me.mnuHTMLHelp.Size = New System.Drawing.Size(177, 22)
        Me.mnuHTMLHelp.Text = "HTML Help"
        '
        'mnuReadme
        '
        Me.mnuReadme.Name = "mnuReadme"
        Me.mnuReadme.Size = New System.Drawing.Size(177, 22)
        Me.mnuReadme.Text = "&Readme file"
        '
        'mnuList
        '
        Me.mnuList.Name = "mnuList"
        Me.mnuList.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.mnuList.Size = New System.Drawing.Size(177, 22)
        Me.mnuList.Text = "&Commands list"
        '
        'mnuMouseTipHelp
        '
        Me.mnuMouseTipHelp.Checked = True
        Me.mnuMouseTipHelp.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuMouseTipHelp.Name = "mnuMouseTipHelp"
        Me.mnuMouseTipHelp.Size = New System.Drawing.Size(177, 22)
        Me.mnuMouseTipHelp.Text = "&Mouse pointer help"
        '
        'PrintDialog1
        '
        Me.PrintDialog1.Document = Me.PrintDocument1
        Me.PrintDialog1.UseEXDialog = True
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Document = Me.PrintDocument1
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.Visible = False
        '
        'Slider1
        '
        Me.Slider1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Slider1.Location = New System.Drawing.Point(-2, 183)
        Me.Slider1.Name = "Slider1"
        Me.Slider1.OcxState = CType(resources.GetObject("Slider1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Slider1.Size = New System.Drawing.Size(27, 224)
        Me.Slider1.TabIndex = 9
        '
        'MSFlexGrid1
        '
        Me.MSFlexGrid1.Location = New System.Drawing.Point(0, 25)
        Me.MSFlexGrid1.Name = "MSFlexGrid1"
        Me.MSFlexGrid1.OcxState = CType(resources.GetObject("MSFlexGrid1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.MSFlexGrid1.Size = New System.Drawing.Size(625, 61)
        Me.MSFlexGrid1.TabIndex = 0
        '
        'Oscilloscope1
        '
        Me.Oscilloscope1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Oscilloscope1.ContextMenuStrip = Me.AutoVerbMenu
        Me.Oscilloscope1.Enabled = True
        Me.Oscilloscope1.Location = New System.Drawing.Point(53, 200)
        Me.Oscilloscope1.Name = "Oscilloscope1"
        Me.Oscilloscope1.OcxState = CType(resources.GetObject("Oscilloscope1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Oscilloscope1.Size = New System.Drawing.Size(569, 212)
        Me.Oscilloscope1.TabIndex = 1
        '
        'LabelYZoomIn
        '
        Me.LabelYZoomIn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelYZoomIn.Font = New System.Drawing.Font("Arial", 6.0!)
        Me.LabelYZoomIn.Location = New System.Drawing.Point(1, 410)
        Me.LabelYZoomIn.Name = "LabelYZoomIn"
        Me.LabelYZoomIn.Size = New System.Drawing.Size(47, 17)
        Me.LabelYZoomIn.TabIndex = 23
        Me.LabelYZoomIn.Text = "Y Zoom in"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 6.0!)
        Me.Label4.Location = New System.Drawing.Point(0, 174)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(47, 10)
        Me.Label4.TabIndex = 23
        Me.Label4.Text = "Y Zoom out"
        '
        'TableLayoutPanelY
        '
        Me.TableLayoutPanelY.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanelY.AutoSize = True
        Me.TableLayoutPanelY.ColumnCount = 1
        Me.TableLayoutPanelY.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelY.Controls.Add(Me.LabelY1, 0, 0)
        Me.TableLayoutPanelY.Controls.Add(Me.LabelY2, 0, 1)
        Me.TableLayoutPanelY.Controls.Add(Me.LabelY3, 0, 2)
        Me.TableLayoutPanelY.Controls.Add(Me.LabelY4, 0, 3)
        Me.TableLayoutPanelY.Controls.Add(Me.LabelY5, 0, 4)
        Me.TableLayoutPanelY.Location = New System.Drawing.Point(31, 200)
        Me.TableLayoutPanelY.Name = "TableLayoutPanelY"
        Me.TableLayoutPanelY.RowCount = 5
        Me.TableLayoutPanelY.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanelY.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanelY.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanelY.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanelY.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanelY.Size = New System.Drawing.Size(25, 198)
        Me.TableLayoutPanelY.TabIndex = 24
        '
        'LabelY1
        '
        Me.LabelY1.AutoSize = True
        Me.LabelY1.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelY1.Location = New System.Drawing.Point(3, 0)
        Me.LabelY1.Name = "LabelY1"
        Me.LabelY1.Size = New System.Drawing.Size(19, 14)
        Me.LabelY1.TabIndex = 0
        '
        'LabelY2
        '
        Me.LabelY2.AutoSize = True
        Me.LabelY2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelY2.Location = New System.Drawing.Point(3, 73)
        Me.LabelY2.Name = "LabelY2"
        Me.LabelY2.Size = New System.Drawing.Size(19, 14)
        Me.LabelY2.TabIndex = 1
        '
        'LabelY3
        '
        Me.LabelY3.AutoSize = True
        Me.LabelY3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelY3.Location = New System.Drawing.Point(3, 110)
        Me.LabelY3.Name = "LabelY3"
        Me.LabelY3.Size = New System.Drawing.Size(19, 14)
        Me.LabelY3.TabIndex = 2
        '
        'LabelY4
        '
        Me.LabelY4.AutoSize = True
        Me.LabelY4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelY4.Location = New System.Drawing.Point(3, 147)
        Me.LabelY4.Name = "LabelY4"
        Me.LabelY4.Size = New System.Drawing.Size(19, 14)
        Me.LabelY4.TabIndex = 3
        '
        'LabelY5
        '
        Me.LabelY5.AutoSize = True
        Me.LabelY5.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LabelY5.Location = New System.Drawing.Point(3, 184)
        Me.LabelY5.Name = "LabelY5"
        Me.LabelY5.Size = New System.Drawing.Size(19, 14)
        Me.LabelY5.TabIndex = 4
        '
        'TableLayoutPanelX
        '
        Me.TableLayoutPanelX.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanelX.AutoSize = True
        Me.TableLayoutPanelX.ColumnCount = 6
        Me.TableLayoutPanelX.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanelX.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanelX.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanelX.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanelX.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanelX.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanelX.Controls.Add(Me.LabelX1, 0, 0)
        Me.TableLayoutPanelX.Controls.Add(Me.LabelX2, 1, 0)
        Me.TableLayoutPanelX.Controls.Add(Me.LabelX3, 2, 0)
        Me.TableLayoutPanelX.Controls.Add(Me.LabelX4, 3, 0)
        Me.TableLayoutPanelX.Controls.Add(Me.LabelX5, 4, 0)
        Me.TableLayoutPanelX.Controls.Add(Me.LabelX6, 5, 0)
        Me.TableLayoutPanelX.Location = New System.Drawing.Point(54, 183)
        Me.TableLayoutPanelX.Name = "TableLayoutPanelX"
        Me.TableLayoutPanelX.RowCount = 1
        Me.TableLayoutPanelX.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanelX.Size = New System.Drawing.Size(577, 20)
        Me.TableLayoutPanelX.TabIndex = 25
        '
        'LabelX1
        '
        Me.LabelX1.AutoSize = True
        Me.LabelX1.Dock = System.Windows.Forms.DockStyle.Left
        Me.LabelX1.Location = New System.Drawing.Point(3, 0)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(0, 20)
        Me.LabelX1.TabIndex = 0
        '
        'LabelX2
        '
        Me.LabelX2.AutoSize = True
        Me.LabelX2.Dock = System.Windows.Forms.DockStyle.Left
        Me.LabelX2.Location = New System.Drawing.Point(117, 0)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(0, 20)
        Me.LabelX2.TabIndex = 1
        '
        'LabelX3
        '
        Me.LabelX3.AutoSize = True
        Me.LabelX3.Dock = System.Windows.Forms.DockStyle.Left
        Me.LabelX3.Location = New System.Drawing.Point(231, 0)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(0, 20)
        Me.LabelX3.TabIndex = 2
        '
        'LabelX4
        '
        Me.LabelX4.AutoSize = True
        Me.LabelX4.Dock = System.Windows.Forms.DockStyle.Left
        Me.LabelX4.Location = New System.Drawing.Point(345, 0)
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Size = New System.Drawing.Size(0, 20)
        Me.LabelX4.TabIndex = 3
        '
        'LabelX5
        '
        Me.LabelX5.AutoSize = True
        Me.LabelX5.Dock = System.Windows.Forms.DockStyle.Left
        Me.LabelX5.Location = New System.Drawing.Point(459, 0)
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Size = New System.Drawing.Size(0, 20)
        Me.LabelX5.TabIndex = 4
        '
        'LabelX6
        '
        Me.LabelX6.AutoSize = True
        Me.LabelX6.Dock = System.Windows.Forms.DockStyle.Right
        Me.LabelX6.Location = New System.Drawing.Point(574, 0)
        Me.LabelX6.Name = "LabelX6"
        Me.LabelX6.Size = New System.Drawing.Size(0, 20)
        Me.LabelX6.TabIndex = 5
        '
        'frmPlot
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(631, 424)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TableLayoutPanelX)
        Me.Controls.Add(Me.TableLayoutPanelY)
        Me.Controls.Add(Me.LabelYZoomIn)
        Me.Controls.Add(Me.MSFlexGrid1)
        Me.Controls.Add(Me.Slider1)
        Me.Controls.Add(Me.Oscilloscope1)
        Me.Controls.Add(Me.lblStDevRange)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.MainMenu1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(11, 30)
        Me.Name = "frmPlot"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Frame1.ResumeLayout(False)
        Me.AutoVerbMenu.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.imaHiddenImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        CType(Me.Slider1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MSFlexGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Oscilloscope1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanelY.ResumeLayout(False)
        Me.TableLayoutPanelY.PerformLayout()
        Me.TableLayoutPanelX.ResumeLayout(False)
        Me.TableLayoutPanelX.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
