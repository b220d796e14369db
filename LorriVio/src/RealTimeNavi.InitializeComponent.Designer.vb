Partial Class RealTimeNavi
    Inherits System.Windows.Forms.Form

    ' Data-format, mark and replay settings on the left, the map over the chart in the middle, the waypoint
    ' and field tables on the right. The timers and tables come first: ValueChanged handlers use them.
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container
        PicTimer1 = New System.Windows.Forms.Timer(components) With {.Interval = 1000, .Enabled = True}
        TimerTest = New System.Windows.Forms.Timer(components) With {.Interval = 1000}
        DataGridViewGraph = New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False, .RowHeadersVisible = False}
        Index = New DataGridViewTextBoxColumn With {.HeaderText = "Index", .Width = 45}
        Tag = New DataGridViewTextBoxColumn With {.HeaderText = "Tag", .Width = 50}
        Passed = New DataGridViewCheckBoxColumn With {.HeaderText = "Passed", .Width = 50}
        Lat = New DataGridViewTextBoxColumn With {.HeaderText = "Lat", .Width = 90}
        Lon = New DataGridViewTextBoxColumn With {.HeaderText = "Lng", .Width = 90}
        Alt = New DataGridViewTextBoxColumn With {.HeaderText = "Alt", .Width = 55}
        Commands = New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False, .RowHeadersWidth = 24}
        Commands.Columns.AddRange({Index, Tag, Passed, Lat, Lon, Alt})

        ' Menus.
        MenuStrip1 = New MenuStrip
        FileToolStripMenuItem = New ToolStripMenuItem("File")
        OpenToolStripMenuItem = New ToolStripMenuItem("Replay")
        ToolStripSeparator2 = New ToolStripSeparator
        ExitToolStripMenuItem = New ToolStripMenuItem("Exit")
        FileToolStripMenuItem.DropDownItems.AddRange({OpenToolStripMenuItem, ToolStripSeparator2, ExitToolStripMenuItem})
        SettingToolStripMenuItem = New ToolStripMenuItem("Setting")
        UpdateIntervalToolStripMenuItem = New ToolStripMenuItem("Update interval...")
        SettingToolStripMenuItem.DropDownItems.Add(UpdateIntervalToolStripMenuItem)
        ToolStripComboBoxMaptools = New ToolStripMenuItem("Map tools")
        ToolStripMenuItemPrefetch = New ToolStripMenuItem("Prefetch tiles")
        ToolStripMenuItem2 = New ToolStripMenuItem("Rotate map...")
        ToolStripMenuItem3 = New ToolStripMenuItem("Zoom to...")
        ToolStripComboBoxMaptools.DropDownItems.AddRange({ToolStripMenuItemPrefetch, ToolStripMenuItem2, ToolStripMenuItem3})
        MenuStrip1.Items.AddRange({FileToolStripMenuItem, SettingToolStripMenuItem, ToolStripComboBoxMaptools})
        ContextMenuStripGMap = New ContextMenuStrip(components)
        MapToolsStripMenuItem = New ToolStripMenuItem("Map tools")
        PrefetchToolStripMenuItem = New ToolStripMenuItem("Prefetch tiles")
        RotateMapToolStripMenuItem = New ToolStripMenuItem("Rotate map...")
        ZoomToToolStripMenuItem = New ToolStripMenuItem("Zoom to...")
        MapToolsStripMenuItem.DropDownItems.AddRange({PrefetchToolStripMenuItem, RotateMapToolStripMenuItem, ZoomToToolStripMenuItem})
        ContextMenuStripGMap.Items.Add(MapToolsStripMenuItem)

        ' Map with its tool strip and zoom bar, and the chart below it.
        gMapControl = New GMap.NET.WindowsForms.GMapControl With {.Dock = DockStyle.Fill, .ContextMenuStrip = ContextMenuStripGMap}
        TrackBar1 = New TrackBar With {.Dock = DockStyle.Right, .Orientation = Orientation.Vertical, .Minimum = 10, .Maximum = 200, .TickFrequency = 10, .Value = 50}
        LabelCoordinates = New Label With {.Dock = DockStyle.Bottom, .Height = 18}
        PanelGMap = New System.Windows.Forms.Panel With {.Dock = DockStyle.Fill}
        PanelGMap.Controls.AddRange({gMapControl, TrackBar1, LabelCoordinates})
        ToolStripGMap = New ToolStrip With {.LayoutStyle = ToolStripLayoutStyle.Flow}
        ToolStripLabelAddress = New ToolStripLabel("Address")
        ToolStripTextBoxAddress = New ToolStripTextBox With {.AutoSize = False, .Width = 120}
        ToolStripButtonFind = New ToolStripButton("Find")
        ToolStripSeparator1 = New ToolStripSeparator
        ToolStripLabelLat = New ToolStripLabel("Lat")
        ToolStripTextBoxLat = New ToolStripTextBox With {.AutoSize = False, .Width = 70}
        ToolStripLabelLng = New ToolStripLabel("Lng")
        ToolStripTextBoxLong = New ToolStripTextBox With {.AutoSize = False, .Width = 70}
        ToolStripButtonLocate = New ToolStripButton("Go to")
        ToolStripButtonMark = New ToolStripButton("Mark")
        ToolStripSeparator3 = New ToolStripSeparator
        ToolStripLabelZoom = New ToolStripLabel("Zoom")
        ToolStripComboBoxZoom = New ToolStripComboBox With {.Width = 45}
        For z As Integer = 1 To 20
            ToolStripComboBoxZoom.Items.Add(z.ToString)
        Next
        ToolStripSeparator4 = New ToolStripSeparator
        ToolStripLabelMapSource = New ToolStripLabel("Map")
        comboBoxMapType = New ToolStripComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Width = 120}
        ToolStripButtonMapTools = New ToolStripDropDownButton("Tools")
        PrefetchToolStripMenuItemPrefetch = New ToolStripMenuItem("Prefetch tiles")
        RotateMapToolStripMenuItemRotateMap = New ToolStripMenuItem("Rotate map...")
        ZoomToToolStripMenuItemZoomTo = New ToolStripMenuItem("Zoom to...")
        ToolStripButtonMapTools.DropDownItems.AddRange({PrefetchToolStripMenuItemPrefetch, RotateMapToolStripMenuItemRotateMap, ZoomToToolStripMenuItemZoomTo})
        ToolStripLabelTrackinIcon = New ToolStripLabel("Icon")
        ComboBoxTrackIcon = New ToolStripComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Width = 60}
        ComboBoxTrackIcon.Items.AddRange({"Plane", "Arrow"})
        ComboBoxTrackIcon.SelectedIndex = 0
        ToolStripGMap.Items.AddRange({ToolStripLabelAddress, ToolStripTextBoxAddress, ToolStripButtonFind, ToolStripSeparator1, ToolStripLabelLat, ToolStripTextBoxLat, ToolStripLabelLng, ToolStripTextBoxLong,
                                      ToolStripButtonLocate, ToolStripButtonMark, ToolStripSeparator3, ToolStripLabelZoom, ToolStripComboBoxZoom, ToolStripSeparator4, ToolStripLabelMapSource, comboBoxMapType,
                                      ToolStripButtonMapTools, ToolStripLabelTrackinIcon, ComboBoxTrackIcon})
        PanelTracking = New BSE.Windows.Forms.Panel With {.Dock = DockStyle.Fill}
        PanelTracking.Controls.Add(PanelGMap)
        picGraph = New ChartFX.WinForms.Chart With {.Dock = DockStyle.Fill}
        PanelPlot = New BSE.Windows.Forms.Panel With {.Dock = DockStyle.Bottom, .Height = 200}
        PanelPlot.Controls.Add(picGraph)
        SplitterPlot = New BSE.Windows.Forms.Splitter With {.Dock = DockStyle.Bottom}
        PanelMain = New System.Windows.Forms.Panel With {.Dock = DockStyle.Fill}
        PanelMain.Controls.AddRange({PanelTracking, SplitterPlot, PanelPlot})

        ' Waypoint table over the table of the latest line's fields.
        ToolStripWPCmd = New ToolStrip With {.LayoutStyle = ToolStripLayoutStyle.Flow}
        ToolStripButtonNewWP = New ToolStripButton("New")
        ToolStripButtonWayPointsLoad = New ToolStripButton("Load")
        ToolStripButtonWayPointsEdit = New ToolStripButton("Edit")
        ToolStripButtonWayPointsClear = New ToolStripButton("Clear")
        ToolStripButtonSaveProgress = New ToolStripButton("Save progress")
        ToolStripButtonShowMarker = New ToolStripButton("Markers") With {.CheckOnClick = True, .Checked = True}
        ToolStripButtonShowGrid = New ToolStripButton("Route") With {.CheckOnClick = True, .Checked = True}
        ToolStripWPCmd.Items.AddRange({ToolStripButtonNewWP, ToolStripButtonWayPointsLoad, ToolStripButtonWayPointsEdit, ToolStripButtonWayPointsClear, ToolStripButtonSaveProgress, ToolStripButtonShowMarker, ToolStripButtonShowGrid})
        ToolStripWPGeneral = New ToolStrip With {.LayoutStyle = ToolStripLayoutStyle.Flow}
        ToolStripLabelWPRadius = New ToolStripLabel("Radius")
        ToolStripTextBoxWPRadius = New ToolStripTextBox With {.AutoSize = False, .Width = 40, .Text = "5"}
        ToolStripLabelAltType = New ToolStripLabel("Alt type")
        ToolStripComboBoxAltType = New ToolStripComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Width = 70}
        ToolStripComboBoxAltType.Items.AddRange({"Relative", "GPS"})
        ToolStripComboBoxAltType.SelectedIndex = 0
        ToolStripLabel1 = New ToolStripLabel("Check alt")
        ToolStripComboBoxWPCheckAlt = New ToolStripComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Width = 45}
        ToolStripComboBoxWPCheckAlt.Items.AddRange({"No", "Yes"})
        ToolStripComboBoxWPCheckAlt.SelectedIndex = 1
        ToolStripLabelWayPointCount = New ToolStripLabel("WPs")
        TextBoxWayPointCount = New ToolStripTextBox With {.AutoSize = False, .Width = 40, .ReadOnly = True}
        ToolStripWPGeneral.Items.AddRange({ToolStripLabelWPRadius, ToolStripTextBoxWPRadius, ToolStripLabelAltType, ToolStripComboBoxAltType, ToolStripLabel1, ToolStripComboBoxWPCheckAlt, ToolStripLabelWayPointCount, TextBoxWayPointCount})
        SplitContainerDataGrid = New SplitContainer With {.Dock = DockStyle.Fill, .Orientation = Orientation.Horizontal}
        SplitContainerDataGrid.Panel1.Controls.Add(Commands)
        SplitContainerDataGrid.Panel2.Controls.Add(DataGridViewGraph)
        PanelWayPoint = New BSE.Windows.Forms.Panel With {.Dock = DockStyle.Right, .Width = 360}
        PanelWayPoint.Controls.AddRange({SplitContainerDataGrid, ToolStripWPGeneral, ToolStripWPCmd})

        ' Settings: which columns of a line hold what, marks, waypoint file and log replay.
        Dim box = Function(t As String, h As Integer) New GroupBox With {.Text = t, .Dock = DockStyle.Top, .Height = h}
        ' Caption at (x, y), its control just right of it.
        Dim row = Sub(p As Control, l As Label, t As String, c As Control, x As Integer, y As Integer)
                      l.Text = t
                      l.SetBounds(x, y + 3, 64, 17)
                      c.SetBounds(x + 66, y, 66, 20)
                      p.Controls.AddRange({l, c})
                  End Sub
        Label1 = New Label : Label2 = New Label : Label3 = New Label : Label4 = New Label : Label5 = New Label : Label6 = New Label
        Label7 = New Label : Label8 = New Label : Label9 = New Label : Label10 = New Label : Label11 = New Label : Label12 = New Label
        Label13 = New Label : Label14 = New Label : Label15 = New Label : Label16 = New Label : Label17 = New Label : Label34 = New Label
        LabelMark = New Label : LabelWayPointsFile = New Label
        Dim col = Function() New NumericUpDown With {.Maximum = 99}

        GroupBoxGPSSet = box("Position", 196)
        RadioButtonGPS = New RadioButton With {.Text = "Lat/Lon columns", .Checked = True, .Bounds = New Rectangle(6, 18, 200, 20)}
        RadioButtonUTM = New RadioButton With {.Text = "UTM columns", .Bounds = New Rectangle(6, 92, 200, 20)}
        GroupBoxGPSSet.Controls.AddRange({RadioButtonGPS, RadioButtonUTM})
        PositionLat = col() : PositionLon = col() : PositionAlt = col() : PositionX = col() : PositionY = col() : PositionUTMAlt = col()
        UTMZone = New NumericUpDown With {.Minimum = 1, .Maximum = 60, .Value = 17}
        ComboBoxUTMBand = New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList}
        For Each b As Char In "CDEFGHJKLMNPQRSTUVWX"
            ComboBoxUTMBand.Items.Add(b.ToString)
        Next
        ComboBoxUTMBand.SelectedIndex = 15
        row(GroupBoxGPSSet, Label1, "Lat", PositionLat, 6, 42)
        row(GroupBoxGPSSet, Label2, "Lon", PositionLon, 146, 42)
        row(GroupBoxGPSSet, Label3, "Alt", PositionAlt, 6, 66)
        row(GroupBoxGPSSet, Label4, "X (east)", PositionX, 6, 116)
        row(GroupBoxGPSSet, Label5, "Y (north)", PositionY, 146, 116)
        row(GroupBoxGPSSet, Label6, "Alt", PositionUTMAlt, 6, 140)
        row(GroupBoxGPSSet, Label14, "Zone", UTMZone, 146, 140)
        row(GroupBoxGPSSet, Label12, "Band", ComboBoxUTMBand, 6, 164)

        GroupBoxDataSet = box("Data", 126)
        ComboBoxDelimiter = New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList}
        ComboBoxDelimiter.Items.AddRange({", comma", "; semicolon", "  space", vbTab & " tab"})
        ComboBoxDelimiter.SelectedIndex = 0
        NumericUpDownDisplayFontSize = New NumericUpDown With {.Minimum = 6, .Maximum = 30, .Value = 9}
        Data1 = col() : Data2 = col()
        ComboBoxAxisY1 = New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList}
        ComboBoxAxisY1.Items.AddRange({"Main", "Second"})
        ComboBoxAxisY2 = New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Bounds = New Rectangle(212, 68, 66, 20)}
        ComboBoxAxisY2.Items.AddRange({"Main", "Second"})
        ComboBoxAxisY1.SelectedIndex = 0
        ComboBoxAxisY2.SelectedIndex = 1
        ButtonMainScale = New Button With {.Text = "Scale 1...", .Bounds = New Rectangle(72, 94, 66, 24)}
        ButtonSecondScale = New Button With {.Text = "Scale 2...", .Bounds = New Rectangle(212, 94, 66, 24)}
        GroupBoxDataSet.Controls.AddRange({ComboBoxAxisY2, ButtonMainScale, ButtonSecondScale})
        row(GroupBoxDataSet, Label8, "Delimiter", ComboBoxDelimiter, 6, 20)
        row(GroupBoxDataSet, Label17, "Font size", NumericUpDownDisplayFontSize, 146, 20)
        row(GroupBoxDataSet, Label9, "Data1", Data1, 6, 44)
        row(GroupBoxDataSet, Label10, "Data2", Data2, 146, 44)
        row(GroupBoxDataSet, Label11, "Axis", ComboBoxAxisY1, 6, 68)

        GroupBoxAttitude = box("Attitude", 72)
        Yaw = col() : Pitch = col() : Roll = col()
        CheckBoxHeadup = New CheckBox With {.Text = "Heading up", .Bounds = New Rectangle(146, 44, 130, 20)}
        GroupBoxAttitude.Controls.Add(CheckBoxHeadup)
        row(GroupBoxAttitude, Label13, "Yaw", Yaw, 6, 20)
        row(GroupBoxAttitude, Label15, "Pitch", Pitch, 146, 20)
        row(GroupBoxAttitude, Label16, "Roll", Roll, 6, 44)

        GroupBoxMark = box("Line mark", 74)
        TextBoxMark = New TextBox
        NumericUpDownMark = New NumericUpDown With {.Maximum = 1000000, .Value = 1}
        CheckBoxAutoInc = New CheckBox With {.Text = "Auto increment", .Bounds = New Rectangle(6, 46, 130, 20)}
        ButtonInsertMark = New Button With {.Text = "Insert", .Bounds = New Rectangle(212, 44, 66, 24)}
        GroupBoxMark.Controls.AddRange({CheckBoxAutoInc, ButtonInsertMark})
        row(GroupBoxMark, LabelMark, "Text", TextBoxMark, 6, 20)
        row(GroupBoxMark, Label7, "Number", NumericUpDownMark, 146, 20)

        GroupBoxWP = box("Waypoints", 70)
        TextBoxWPFile = New TextBox With {.ReadOnly = True}
        LabelWayPointsFile.Text = "File"
        LabelWayPointsFile.SetBounds(6, 21, 30, 17)
        TextBoxWPFile.SetBounds(38, 18, 206, 20)
        ButtonSelectWayPointsFile = New Button With {.Text = "...", .Bounds = New Rectangle(248, 17, 30, 22)}
        CheckBoxReachedWP = New CheckBox With {.Text = "Mark reached waypoints in the data", .Bounds = New Rectangle(6, 44, 272, 20)}
        GroupBoxWP.Controls.AddRange({LabelWayPointsFile, TextBoxWPFile, ButtonSelectWayPointsFile, CheckBoxReachedWP})

        GroupBoxLogReplay = box("Log replay", 150)
        ButtonRead = New Button With {.Text = "Replay", .Bounds = New Rectangle(6, 18, 66, 24)}
        txtFileName = New TextBox With {.ReadOnly = True, .Bounds = New Rectangle(76, 20, 202, 20)}
        ToolStripRead = New ToolStrip With {.Dock = DockStyle.None, .GripStyle = ToolStripGripStyle.Hidden, .LayoutStyle = ToolStripLayoutStyle.Flow, .AutoSize = False, .Bounds = New Rectangle(6, 46, 272, 26)}
        ToolStripButtonPlay = New ToolStripButton("Play") With {.CheckOnClick = True}
        ToolStripButtonStop = New ToolStripButton("Stop") With {.CheckOnClick = True, .Checked = True}
        ToolStripTextBoxIndex = New ToolStripTextBox With {.AutoSize = False, .Width = 70, .ReadOnly = True}
        ToolStripRead.Items.AddRange({ToolStripButtonPlay, ToolStripButtonStop, ToolStripTextBoxIndex})
        NumericUpDownRead = New NumericUpDown With {.Minimum = 50, .Maximum = 100000, .Increment = 100, .Value = 1000}
        trackBarFilePosition = New TrackBar With {.Enabled = False, .Minimum = 0, .Maximum = 0, .Bounds = New Rectangle(6, 102, 272, 40)}
        GroupBoxLogReplay.Controls.AddRange({ButtonRead, txtFileName, ToolStripRead, trackBarFilePosition})
        row(GroupBoxLogReplay, Label34, "Interval ms", NumericUpDownRead, 6, 76)

        PanelLeft = New BSE.Windows.Forms.Panel With {.Dock = DockStyle.Left, .Width = 300, .AutoScroll = True}
        PanelLeft.Controls.AddRange({GroupBoxLogReplay, GroupBoxWP, GroupBoxMark, GroupBoxAttitude, GroupBoxDataSet, GroupBoxGPSSet})

        SplitterWayPointsDesign = New BSE.Windows.Forms.Splitter With {.Dock = DockStyle.Left}
        SplitterTop = New BSE.Windows.Forms.Splitter With {.Dock = DockStyle.Right}
        Controls.AddRange({PanelMain, SplitterTop, PanelWayPoint, SplitterWayPointsDesign, PanelLeft, ToolStripGMap, MenuStrip1})
        MainMenuStrip = MenuStrip1
        ClientSize = New Size(1280, 760)
        Text = "Waypoints Navigation"
    End Sub
End Class
