Partial Class GridUI
    Inherits System.Windows.Forms.Form

    ' Waypoint table and its tool strips on the left, the map in the middle, the survey-grid tab on the right.
    ' The map is built before the form is sized, because Resize is handled and uses it.
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container
        ContextMenuStripMap = New ContextMenuStrip(components)
        InsertWayPointToolStripMenuItem = New ToolStripMenuItem("Insert WP")
        DeleteWayPointToolStripMenuItem = New ToolStripMenuItem("Delete WP")
        ClearAllWayPointToolStripMenuItem = New ToolStripMenuItem("Clear all WPs")
        ToolStripSeparator2 = New ToolStripSeparator
        PolygonToolStripMenuItem = New ToolStripMenuItem("Polygon")
        AddPolygonPointToolStripMenuItem = New ToolStripMenuItem("Add point")
        ClearPolygonPointToolStripMenuItem = New ToolStripMenuItem("Clear")
        ToolStripSeparator5 = New ToolStripSeparator
        SavePolygonToolStripMenuItem = New ToolStripMenuItem("Save...")
        LoadPolygonFromFileToolStripMenuItem = New ToolStripMenuItem("Load...")
        PolygonToolStripMenuItem.DropDownItems.AddRange({AddPolygonPointToolStripMenuItem, ClearPolygonPointToolStripMenuItem, ToolStripSeparator5, SavePolygonToolStripMenuItem, LoadPolygonFromFileToolStripMenuItem})
        ContextMenuStripMap.Items.AddRange({InsertWayPointToolStripMenuItem, DeleteWayPointToolStripMenuItem, ClearAllWayPointToolStripMenuItem, ToolStripSeparator2, PolygonToolStripMenuItem})

        ' Map, zoom bar and map tool strip.
        PanelGMap = New System.Windows.Forms.Panel With {.Dock = DockStyle.Fill}
        map = New GMap.NET.WindowsForms.GMapControl With {.Dock = DockStyle.Fill, .ContextMenuStrip = ContextMenuStripMap}
        PanelTrack = New System.Windows.Forms.Panel With {.Dock = DockStyle.Right, .Width = 45}
        TrackBar1 = New TrackBar With {.Dock = DockStyle.Fill, .Orientation = Orientation.Vertical, .Minimum = 10, .Maximum = 200, .TickFrequency = 10, .Value = 50}
        PanelTrack.Controls.Add(TrackBar1)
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
        ToolStripGMap.Items.AddRange({ToolStripLabelAddress, ToolStripTextBoxAddress, ToolStripButtonFind, ToolStripSeparator1, ToolStripLabelLat, ToolStripTextBoxLat, ToolStripLabelLng, ToolStripTextBoxLong,
                                      ToolStripButtonLocate, ToolStripButtonMark, ToolStripSeparator3, ToolStripLabelZoom, ToolStripComboBoxZoom, ToolStripSeparator4, ToolStripLabelMapSource, comboBoxMapType, ToolStripButtonMapTools})
        PanelGMap.Controls.AddRange({map, PanelTrack})

        ' Waypoint table with its tool strips.
        PanelWayPorint = New BSE.Windows.Forms.Panel With {.Dock = DockStyle.Left, .Width = 440}
        Index = New DataGridViewTextBoxColumn With {.HeaderText = "Index", .ReadOnly = True, .Width = 45}
        Tag = New DataGridViewTextBoxColumn With {.HeaderText = "Tag", .Width = 50}
        Passed = New DataGridViewCheckBoxColumn With {.HeaderText = "Passed", .Width = 50}
        Lat = New DataGridViewTextBoxColumn With {.HeaderText = "Lat", .Width = 95}
        Lon = New DataGridViewTextBoxColumn With {.HeaderText = "Lng", .Width = 95}
        Alt = New DataGridViewTextBoxColumn With {.HeaderText = "Alt", .Width = 60}
        Commands = New DataGridView With {.Dock = DockStyle.Fill, .AllowUserToAddRows = False, .RowHeadersWidth = 24}
        Commands.Columns.AddRange({Index, Tag, Passed, Lat, Lon, Alt})
        TextBoxWPFile = New TextBox With {.Dock = DockStyle.Top, .ReadOnly = True}
        ToolStripWayPointsCmd = New ToolStrip With {.LayoutStyle = ToolStripLayoutStyle.Flow}
        ToolStripButtonLoad = New ToolStripButton("Load")
        ToolStripButtonSave = New ToolStripButton("Save")
        ToolStripButtonWPWalking = New ToolStripButton("Save UTM")
        ToolStripButtonMapCacheAddress = New ToolStripButton("Map cache")
        ToolStripTextBoxMapCacheDir = New ToolStripTextBox With {.AutoSize = False, .Width = 160}
        ToolStripWayPointsCmd.Items.AddRange({ToolStripButtonLoad, ToolStripButtonSave, ToolStripButtonWPWalking, ToolStripButtonMapCacheAddress, ToolStripTextBoxMapCacheDir})
        ToolStripWayPoints = New ToolStrip With {.LayoutStyle = ToolStripLayoutStyle.Flow}
        ToolStripButtonAddBelow = New ToolStripButton("Add")
        ToolStripButtonDelCurr = New ToolStripButton("Delete")
        ToolStripButtonUp = New ToolStripButton("Up")
        ToolStripButtonMoveDown = New ToolStripButton("Down")
        ToolStripButtonClearAll = New ToolStripButton("Clear")
        ToolStripButtonCheckAllPassed = New ToolStripButton("Check all")
        ToolStripButtonUncheckAllPassed = New ToolStripButton("Uncheck all")
        ToolStripWayPoints.Items.AddRange({ToolStripButtonAddBelow, ToolStripButtonDelCurr, ToolStripButtonUp, ToolStripButtonMoveDown, ToolStripButtonClearAll, ToolStripButtonCheckAllPassed, ToolStripButtonUncheckAllPassed})
        ToolStripWPGeneral = New ToolStrip With {.LayoutStyle = ToolStripLayoutStyle.Flow}
        ToolStripLabelWPRadius = New ToolStripLabel("Radius")
        ToolStripTextBoxWPRadius = New ToolStripTextBox With {.AutoSize = False, .Width = 40, .Text = "5"}
        ToolStripLabelDefaultAlt = New ToolStripLabel("Alt")
        ToolStripTextBoxDefaultAlt = New ToolStripTextBox With {.AutoSize = False, .Width = 40, .Text = "40"}
        ToolStripLabelAltType = New ToolStripLabel("Alt type")
        ToolStripComboBoxAltType = New ToolStripComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Width = 70}
        ToolStripComboBoxAltType.Items.AddRange({"Relative", "GPS"})
        ToolStripLabel1 = New ToolStripLabel("Check alt")
        ToolStripComboBoxWPCheckAlt = New ToolStripComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Width = 45}
        ToolStripComboBoxWPCheckAlt.Items.AddRange({"No", "Yes"})
        ToolStripWPGeneral.Items.AddRange({ToolStripLabelWPRadius, ToolStripTextBoxWPRadius, ToolStripLabelDefaultAlt, ToolStripTextBoxDefaultAlt, ToolStripLabelAltType, ToolStripComboBoxAltType, ToolStripLabel1, ToolStripComboBoxWPCheckAlt})
        PanelWayPorint.Controls.AddRange({Commands, TextBoxWPFile, ToolStripWPGeneral, ToolStripWayPoints, ToolStripWayPointsCmd})
        ToolStripComboBoxAltType.SelectedIndex = 0
        ToolStripComboBoxWPCheckAlt.SelectedIndex = 1

        ' Survey grid from a drawn polygon.
        PanelRight = New BSE.Windows.Forms.Panel With {.Dock = DockStyle.Right, .Width = 290}
        tabControlWayPointDesign = New TabControl With {.Dock = DockStyle.Fill}
        tabPolygon = New TabPage("Polygon grid") With {.AutoScroll = True}
        tabControlWayPointDesign.TabPages.Add(tabPolygon)
        PanelRight.Controls.Add(tabControlWayPointDesign)
        Dim box = Function(t As String, y As Integer, h As Integer) New GroupBox With {.Text = t, .Bounds = New Rectangle(4, y, 262, h)}
        GroupBoxOperationMode = box("Mouse click adds", 4, 46)
        WayPointsMode = New RadioButton With {.Text = "Waypoints", .Checked = True, .Bounds = New Rectangle(10, 18, 110, 20)}
        polygongridmode = New RadioButton With {.Text = "Polygon points", .Bounds = New Rectangle(126, 18, 120, 20)}
        GroupBoxOperationMode.Controls.AddRange({WayPointsMode, polygongridmode})
        GroupBoxPolygonCmd = box("Polygon", 54, 52)
        TableLayoutPanelPolygonCmd = New TableLayoutPanel With {.Dock = DockStyle.Fill, .ColumnCount = 3}
        ButtonPolygonClear = New Button With {.Text = "Clear", .Dock = DockStyle.Fill}
        ButtonPolygonSave = New Button With {.Text = "Save...", .Dock = DockStyle.Fill}
        ButtonPolygonLoad = New Button With {.Text = "Load...", .Dock = DockStyle.Fill}
        For i As Integer = 1 To 3
            TableLayoutPanelPolygonCmd.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 33))
        Next
        TableLayoutPanelPolygonCmd.Controls.AddRange({ButtonPolygonClear, ButtonPolygonSave, ButtonPolygonLoad})
        GroupBoxPolygonCmd.Controls.Add(TableLayoutPanelPolygonCmd)

        groupBoxPolygonOptions = box("Grid", 110, 196)
        label1 = New Label : label2 = New Label : label3 = New Label : label4 = New Label : label5 = New Label : label6 = New Label : label7 = New Label
        NUM_altitude = New NumericUpDown With {.Maximum = 10000, .Value = 40}
        NUM_Distance = New NumericUpDown With {.Minimum = 1, .Maximum = 10000, .DecimalPlaces = 1, .Value = 50}
        NUM_spacing = New NumericUpDown With {.Maximum = 10000, .DecimalPlaces = 1, .Value = 20}
        NUM_angle = New NumericUpDown With {.Maximum = 360, .DecimalPlaces = 1}
        NUM_overshoot = New NumericUpDown With {.Maximum = 10000}
        NUM_overshoot2 = New NumericUpDown With {.Maximum = 10000}
        CMB_startfrom = New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList}
        ' Caption and control on one row of a group box.
        Dim row = Sub(p As Control, l As Label, t As String, c As Control, y As Integer)
                      l.Text = t
                      l.SetBounds(6, y + 3, 120, 17)
                      c.SetBounds(130, y, 120, 20)
                      p.Controls.AddRange({l, c})
                  End Sub
        row(groupBoxPolygonOptions, label1, "Altitude (m)", NUM_altitude, 20)
        row(groupBoxPolygonOptions, label2, "Line distance (m)", NUM_Distance, 44)
        row(groupBoxPolygonOptions, label3, "Point spacing (m)", NUM_spacing, 68)
        row(groupBoxPolygonOptions, label4, "Angle (deg)", NUM_angle, 92)
        row(groupBoxPolygonOptions, label5, "Overshoot in (m)", NUM_overshoot, 116)
        row(groupBoxPolygonOptions, label6, "Overshoot out (m)", NUM_overshoot2, 140)
        row(groupBoxPolygonOptions, label7, "Start from", CMB_startfrom, 164)

        groupBoxPolygonDisplay = box("Show", 310, 66)
        CHK_internals = New CheckBox With {.Text = "Internal points", .Bounds = New Rectangle(10, 18, 120, 20)}
        chk_grid = New CheckBox With {.Text = "Route", .Checked = True, .Bounds = New Rectangle(136, 18, 110, 20)}
        chk_markers = New CheckBox With {.Text = "Markers", .Checked = True, .Bounds = New Rectangle(10, 40, 120, 20)}
        chk_boundary = New CheckBox With {.Text = "Boundary", .Checked = True, .Bounds = New Rectangle(136, 40, 110, 20)}
        groupBoxPolygonDisplay.Controls.AddRange({CHK_internals, chk_grid, chk_markers, chk_boundary})

        GroupBoxGenerateWPFromPolygon = box("Waypoints from grid", 380, 74)
        ButtonGenerateWP = New Button With {.Text = "Generate", .Bounds = New Rectangle(10, 18, 110, 24)}
        ButtonAccept = New Button With {.Text = "Accept", .Enabled = False, .Bounds = New Rectangle(136, 18, 110, 24)}
        RadioButtonRegenerateWP = New RadioButton With {.Text = "Replace table", .Checked = True, .Bounds = New Rectangle(10, 46, 120, 20)}
        RadioButtonAppendWP = New RadioButton With {.Text = "Append", .Bounds = New Rectangle(136, 46, 110, 20)}
        GroupBoxGenerateWPFromPolygon.Controls.AddRange({ButtonGenerateWP, ButtonAccept, RadioButtonRegenerateWP, RadioButtonAppendWP})

        groupBox5 = box("Statistics", 458, 112)
        label22 = New Label : label23 = New Label : label25 = New Label : label33 = New Label
        lbl_area = New Label : lbl_distance = New Label : lbl_strips = New Label : lbl_distbetweenlines = New Label
        row(groupBox5, label22, "Area", lbl_area, 20)
        row(groupBox5, label23, "Distance", lbl_distance, 42)
        row(groupBox5, label25, "Strips", lbl_strips, 64)
        row(groupBox5, label33, "Line distance", lbl_distbetweenlines, 86)
        tabPolygon.Controls.AddRange({GroupBoxOperationMode, GroupBoxPolygonCmd, groupBoxPolygonOptions, groupBoxPolygonDisplay, GroupBoxGenerateWPFromPolygon, groupBox5})

        SplitterWayPointsDesign = New BSE.Windows.Forms.Splitter With {.Dock = DockStyle.Left}
        SplitterTop = New BSE.Windows.Forms.Splitter With {.Dock = DockStyle.Right}
        Controls.AddRange({PanelGMap, SplitterTop, PanelRight, SplitterWayPointsDesign, PanelWayPorint, ToolStripGMap})
        ClientSize = New Size(1200, 720)
        Text = "Waypoint Design - "
    End Sub
End Class
