<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMagGraph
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMagGraph))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReloadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DelimiterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SettingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Chart1 = New ChartFX.WinForms.Chart()
        Me.PanelButtom = New System.Windows.Forms.Panel()
        Me.LabelProcess = New System.Windows.Forms.Label()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.PanelControl = New System.Windows.Forms.Panel()
        Me.NumericUpDownSmooth = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDownColorOpaque = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDownColor = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ComboBoxGalleryType = New System.Windows.Forms.ComboBox()
        Me.CheckBoxSmooth = New System.Windows.Forms.CheckBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextBoxBaseValue = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox_Range = New System.Windows.Forms.TextBox()
        Me.Magnetics = New System.Windows.Forms.ComboBox()
        Me.CommOK = New System.Windows.Forms.Button()
        Me.Latitude = New System.Windows.Forms.ComboBox()
        Me.Longitude = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelButtom.SuspendLayout()
        Me.PanelControl.SuspendLayout()
        CType(Me.NumericUpDownSmooth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownColorOpaque, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownColor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.SettingToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1104, 24)
        Me.MenuStrip1.TabIndex = 53
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenToolStripMenuItem, Me.ReloadToolStripMenuItem, Me.DelimiterToolStripMenuItem, Me.ToolStripSeparator1, Me.ExitToolStripMenuItem})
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
        'ReloadToolStripMenuItem
        '
        Me.ReloadToolStripMenuItem.Name = "ReloadToolStripMenuItem"
        Me.ReloadToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.ReloadToolStripMenuItem.Text = "Reload"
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
        Me.SettingToolStripMenuItem.Name = "SettingToolStripMenuItem"
        Me.SettingToolStripMenuItem.Size = New System.Drawing.Size(56, 20)
        Me.SettingToolStripMenuItem.Text = "Setting"
        '
        'Chart1
        '
        Me.Chart1.AllSeries.Gallery = ChartFX.WinForms.Gallery.Contour
        Me.Chart1.AllSeries.Line.Width = CType(1, Short)
        Me.Chart1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Chart1.AxisX.LabelsFormat.Format = ChartFX.WinForms.AxisFormat.Number
        Me.Chart1.AxisX.Title.Text = ""
        Me.Chart1.AxisY.LabelsFormat.Format = ChartFX.WinForms.AxisFormat.Number
        Me.Chart1.AxisY.Title.Text = ""
        Me.Chart1.LegendBox.Border = ChartFX.WinForms.DockBorder.External
        Me.Chart1.LegendBox.ContentLayout = ChartFX.WinForms.ContentLayout.Near
        Me.Chart1.LegendBox.LineSpacing = 0.0R
        Me.Chart1.Location = New System.Drawing.Point(12, 95)
        Me.Chart1.Margin = New System.Windows.Forms.Padding(0)
        Me.Chart1.Name = "Chart1"
        Me.Chart1.RandomData.Points = 20
        Me.Chart1.RandomData.Series = 20
        Me.Chart1.Size = New System.Drawing.Size(1068, 536)
        Me.Chart1.TabIndex = 56
        Me.Chart1.ToolBar.Visible = True
        Me.Chart1.View3D.Depth = 60
        Me.Chart1.View3D.Enabled = True
        Me.Chart1.View3D.Rotated = True
        '
        'PanelButtom
        '
        Me.PanelButtom.Controls.Add(Me.LabelProcess)
        Me.PanelButtom.Controls.Add(Me.ProgressBar1)
        Me.PanelButtom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelButtom.Location = New System.Drawing.Point(0, 632)
        Me.PanelButtom.Name = "PanelButtom"
        Me.PanelButtom.Size = New System.Drawing.Size(1104, 30)
        Me.PanelButtom.TabIndex = 60
        '
        'LabelProcess
        '
        Me.LabelProcess.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LabelProcess.AutoSize = True
        Me.LabelProcess.Location = New System.Drawing.Point(4, 3)
        Me.LabelProcess.Name = "LabelProcess"
        Me.LabelProcess.Size = New System.Drawing.Size(79, 13)
        Me.LabelProcess.TabIndex = 63
        Me.LabelProcess.Text = "Process status:"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ProgressBar1.Location = New System.Drawing.Point(259, 3)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(637, 15)
        Me.ProgressBar1.Step = 1
        Me.ProgressBar1.TabIndex = 62
        '
        'PanelControl
        '
        Me.PanelControl.Controls.Add(Me.NumericUpDownSmooth)
        Me.PanelControl.Controls.Add(Me.NumericUpDownColorOpaque)
        Me.PanelControl.Controls.Add(Me.NumericUpDownColor)
        Me.PanelControl.Controls.Add(Me.Label2)
        Me.PanelControl.Controls.Add(Me.ComboBoxGalleryType)
        Me.PanelControl.Controls.Add(Me.CheckBoxSmooth)
        Me.PanelControl.Controls.Add(Me.CheckBox2)
        Me.PanelControl.Controls.Add(Me.CheckBox1)
        Me.PanelControl.Controls.Add(Me.Label8)
        Me.PanelControl.Controls.Add(Me.Label6)
        Me.PanelControl.Controls.Add(Me.Label7)
        Me.PanelControl.Controls.Add(Me.TextBoxBaseValue)
        Me.PanelControl.Controls.Add(Me.Label1)
        Me.PanelControl.Controls.Add(Me.TextBox_Range)
        Me.PanelControl.Controls.Add(Me.Magnetics)
        Me.PanelControl.Controls.Add(Me.CommOK)
        Me.PanelControl.Controls.Add(Me.Latitude)
        Me.PanelControl.Controls.Add(Me.Longitude)
        Me.PanelControl.Controls.Add(Me.Label5)
        Me.PanelControl.Controls.Add(Me.Label4)
        Me.PanelControl.Controls.Add(Me.Label3)
        Me.PanelControl.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl.Location = New System.Drawing.Point(0, 24)
        Me.PanelControl.Name = "PanelControl"
        Me.PanelControl.Size = New System.Drawing.Size(1104, 57)
        Me.PanelControl.TabIndex = 61
        '
        'NumericUpDownSmooth
        '
        Me.NumericUpDownSmooth.Location = New System.Drawing.Point(832, 28)
        Me.NumericUpDownSmooth.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDownSmooth.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDownSmooth.Name = "NumericUpDownSmooth"
        Me.NumericUpDownSmooth.Size = New System.Drawing.Size(53, 20)
        Me.NumericUpDownSmooth.TabIndex = 74
        Me.NumericUpDownSmooth.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'NumericUpDownColorOpaque
        '
        Me.NumericUpDownColorOpaque.Location = New System.Drawing.Point(650, 29)
        Me.NumericUpDownColorOpaque.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.NumericUpDownColorOpaque.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDownColorOpaque.Name = "NumericUpDownColorOpaque"
        Me.NumericUpDownColorOpaque.Size = New System.Drawing.Size(53, 20)
        Me.NumericUpDownColorOpaque.TabIndex = 74
        Me.NumericUpDownColorOpaque.Value = New Decimal(New Integer() {255, 0, 0, 0})
        '
        'NumericUpDownColor
        '
        Me.NumericUpDownColor.Location = New System.Drawing.Point(650, 3)
        Me.NumericUpDownColor.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.NumericUpDownColor.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDownColor.Name = "NumericUpDownColor"
        Me.NumericUpDownColor.Size = New System.Drawing.Size(53, 20)
        Me.NumericUpDownColor.TabIndex = 74
        Me.NumericUpDownColor.Value = New Decimal(New Integer() {235, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(409, 7)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 13)
        Me.Label2.TabIndex = 73
        Me.Label2.Text = "Gallery type:"
        '
        'ComboBoxGalleryType
        '
        Me.ComboBoxGalleryType.FormattingEnabled = True
        Me.ComboBoxGalleryType.Items.AddRange(New Object() {"Contour", "Surface"})
        Me.ComboBoxGalleryType.Location = New System.Drawing.Point(480, 4)
        Me.ComboBoxGalleryType.Name = "ComboBoxGalleryType"
        Me.ComboBoxGalleryType.Size = New System.Drawing.Size(74, 21)
        Me.ComboBoxGalleryType.TabIndex = 72
        Me.ComboBoxGalleryType.Text = "Contour"
        '
        'CheckBoxSmooth
        '
        Me.CheckBoxSmooth.AutoSize = True
        Me.CheckBoxSmooth.Checked = True
        Me.CheckBoxSmooth.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxSmooth.Location = New System.Drawing.Point(729, 31)
        Me.CheckBoxSmooth.Name = "CheckBoxSmooth"
        Me.CheckBoxSmooth.Size = New System.Drawing.Size(103, 17)
        Me.CheckBoxSmooth.TabIndex = 71
        Me.CheckBoxSmooth.Text = "Smooth in range"
        Me.CheckBoxSmooth.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(902, 30)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(73, 17)
        Me.CheckBox2.TabIndex = 71
        Me.CheckBox2.Text = "Grid Lines"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(902, 4)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(91, 17)
        Me.CheckBox1.TabIndex = 70
        Me.CheckBox1.Text = "Contour Lines"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(560, 31)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(87, 14)
        Me.Label8.TabIndex = 69
        Me.Label8.Text = "Color opaque"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(560, 6)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(87, 18)
        Me.Label6.TabIndex = 69
        Me.Label6.Text = "Color resolution"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(726, 5)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(66, 18)
        Me.Label7.TabIndex = 69
        Me.Label7.Text = "Base value"
        '
        'TextBoxBaseValue
        '
        Me.TextBoxBaseValue.Location = New System.Drawing.Point(798, 3)
        Me.TextBoxBaseValue.Name = "TextBoxBaseValue"
        Me.TextBoxBaseValue.Size = New System.Drawing.Size(54, 20)
        Me.TextBoxBaseValue.TabIndex = 68
        Me.TextBoxBaseValue.Text = "0"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(409, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(87, 18)
        Me.Label1.TabIndex = 69
        Me.Label1.Text = "Graph resolution"
        '
        'TextBox_Range
        '
        Me.TextBox_Range.Location = New System.Drawing.Point(500, 28)
        Me.TextBox_Range.Name = "TextBox_Range"
        Me.TextBox_Range.Size = New System.Drawing.Size(54, 20)
        Me.TextBox_Range.TabIndex = 68
        Me.TextBox_Range.Text = "200"
        '
        'Magnetics
        '
        Me.Magnetics.BackColor = System.Drawing.SystemColors.Window
        Me.Magnetics.Cursor = System.Windows.Forms.Cursors.Default
        Me.Magnetics.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Magnetics.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Magnetics.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Magnetics.Location = New System.Drawing.Point(282, 28)
        Me.Magnetics.Name = "Magnetics"
        Me.Magnetics.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Magnetics.Size = New System.Drawing.Size(109, 22)
        Me.Magnetics.TabIndex = 66
        '
        'CommOK
        '
        Me.CommOK.BackColor = System.Drawing.SystemColors.Control
        Me.CommOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.CommOK.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CommOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CommOK.Location = New System.Drawing.Point(999, 17)
        Me.CommOK.Name = "CommOK"
        Me.CommOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CommOK.Size = New System.Drawing.Size(81, 30)
        Me.CommOK.TabIndex = 65
        Me.CommOK.Text = "&Ok"
        Me.CommOK.UseVisualStyleBackColor = False
        '
        'Latitude
        '
        Me.Latitude.BackColor = System.Drawing.SystemColors.Window
        Me.Latitude.Cursor = System.Windows.Forms.Cursors.Default
        Me.Latitude.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Latitude.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Latitude.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Latitude.Location = New System.Drawing.Point(150, 28)
        Me.Latitude.Name = "Latitude"
        Me.Latitude.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Latitude.Size = New System.Drawing.Size(112, 22)
        Me.Latitude.TabIndex = 61
        '
        'Longitude
        '
        Me.Longitude.BackColor = System.Drawing.SystemColors.Window
        Me.Longitude.Cursor = System.Windows.Forms.Cursors.Default
        Me.Longitude.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Longitude.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Longitude.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Longitude.Location = New System.Drawing.Point(12, 28)
        Me.Longitude.Name = "Longitude"
        Me.Longitude.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Longitude.Size = New System.Drawing.Size(112, 22)
        Me.Longitude.TabIndex = 60
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(303, 12)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(63, 17)
        Me.Label5.TabIndex = 64
        Me.Label5.Text = "Magnetic"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(173, 12)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(66, 17)
        Me.Label4.TabIndex = 63
        Me.Label4.Text = " Latitude"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(38, 12)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(66, 17)
        Me.Label3.TabIndex = 62
        Me.Label3.Text = "Longitude"
        '
        'frmMagGraph
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1104, 662)
        Me.Controls.Add(Me.PanelControl)
        Me.Controls.Add(Me.PanelButtom)
        Me.Controls.Add(Me.Chart1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmMagGraph"
        Me.Text = "Contour Graph"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelButtom.ResumeLayout(False)
        Me.PanelButtom.PerformLayout()
        Me.PanelControl.ResumeLayout(False)
        Me.PanelControl.PerformLayout()
        CType(Me.NumericUpDownSmooth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownColorOpaque, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownColor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DelimiterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SettingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Chart1 As ChartFX.WinForms.Chart
    Friend WithEvents PanelButtom As System.Windows.Forms.Panel
    Friend WithEvents LabelProcess As System.Windows.Forms.Label
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents PanelControl As System.Windows.Forms.Panel
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Range As System.Windows.Forms.TextBox
    Public WithEvents Magnetics As System.Windows.Forms.ComboBox
    Public WithEvents CommOK As System.Windows.Forms.Button
    Public WithEvents Latitude As System.Windows.Forms.ComboBox
    Public WithEvents Longitude As System.Windows.Forms.ComboBox
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ReloadToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CheckBoxSmooth As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxGalleryType As System.Windows.Forms.ComboBox
    Friend WithEvents NumericUpDownColor As System.Windows.Forms.NumericUpDown
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TextBoxBaseValue As System.Windows.Forms.TextBox
    Friend WithEvents NumericUpDownColorOpaque As System.Windows.Forms.NumericUpDown
    Public WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDownSmooth As System.Windows.Forms.NumericUpDown
End Class
