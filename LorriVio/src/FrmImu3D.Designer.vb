<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmImu3D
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
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmImu3D))
		Me.Label4 = New System.Windows.Forms.Label()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.TextBox2 = New System.Windows.Forms.TextBox()
		Me.TextBox1 = New System.Windows.Forms.TextBox()
		Me.Label14 = New System.Windows.Forms.Label()
		Me.Label15 = New System.Windows.Forms.Label()
		Me.Label17 = New System.Windows.Forms.Label()
		Me.Label16 = New System.Windows.Forms.Label()
		Me.Color_M1 = New System.Windows.Forms.Label()
		Me.Color_M3 = New System.Windows.Forms.Label()
		Me.Color_M2 = New System.Windows.Forms.Label()
		Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
		Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.SettingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.DosEndLineToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.UpdateIntervalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.PicTimer1 = New System.Windows.Forms.Timer(Me.components)
		Me.mm1 = New System.Windows.Forms.Label()
		Me.mm3 = New System.Windows.Forms.Label()
		Me.mm2 = New System.Windows.Forms.Label()
		Me.cc1 = New System.Windows.Forms.Label()
		Me.cc3 = New System.Windows.Forms.Label()
		Me.cc2 = New System.Windows.Forms.Label()
		Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
		Me.Frame1 = New System.Windows.Forms.GroupBox()
		Me.ButtonConfirm = New System.Windows.Forms.Button()
		Me.Text1 = New System.Windows.Forms.TextBox()
		Me.OptionOTHER = New System.Windows.Forms.RadioButton()
		Me.OptionSCOLON = New System.Windows.Forms.RadioButton()
		Me.OptionCOMMA = New System.Windows.Forms.RadioButton()
		Me.OptionSPACE = New System.Windows.Forms.RadioButton()
		Me.OptionTAB = New System.Windows.Forms.RadioButton()
		Me.RollPosition = New System.Windows.Forms.NumericUpDown()
		Me.PitchPosition = New System.Windows.Forms.NumericUpDown()
		Me.YawPosition = New System.Windows.Forms.NumericUpDown()
		Me.picGraph = New ChartFX.WinForms.Chart()
		Me.SplitContainerIMU3D = New System.Windows.Forms.SplitContainer()
		Me.PictureBoxIMU3D = New System.Windows.Forms.PictureBox()
		Me.PanelLabel = New System.Windows.Forms.Panel()
		Me.MenuStrip1.SuspendLayout()
		Me.Frame1.SuspendLayout()
		CType(Me.RollPosition, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.PitchPosition, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.YawPosition, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.picGraph, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SplitContainerIMU3D.Panel1.SuspendLayout()
		Me.SplitContainerIMU3D.Panel2.SuspendLayout()
		Me.SplitContainerIMU3D.SuspendLayout()
		CType(Me.PictureBoxIMU3D, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.PanelLabel.SuspendLayout()
		Me.SuspendLayout()
		'
		'Label4
		'
		Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Label4.AutoSize = True
		Me.Label4.BackColor = System.Drawing.SystemColors.Control
		Me.Label4.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.Location = New System.Drawing.Point(774, 506)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(51, 19)
		Me.Label4.TabIndex = 127
		Me.Label4.Text = "Scale"
		'
		'Label3
		'
		Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Label3.AutoSize = True
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.Location = New System.Drawing.Point(768, 541)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(37, 18)
		Me.Label3.TabIndex = 126
		Me.Label3.Text = "Max"
		'
		'Label2
		'
		Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Label2.AutoSize = True
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.Location = New System.Drawing.Point(768, 569)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(33, 18)
		Me.Label2.TabIndex = 125
		Me.Label2.Text = "Min"
		'
		'TextBox2
		'
		Me.TextBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.TextBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TextBox2.Location = New System.Drawing.Point(804, 540)
		Me.TextBox2.Name = "TextBox2"
		Me.TextBox2.Size = New System.Drawing.Size(93, 22)
		Me.TextBox2.TabIndex = 124
		Me.TextBox2.Text = "Auto"
		'
		'TextBox1
		'
		Me.TextBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TextBox1.Location = New System.Drawing.Point(804, 568)
		Me.TextBox1.Name = "TextBox1"
		Me.TextBox1.Size = New System.Drawing.Size(93, 22)
		Me.TextBox1.TabIndex = 123
		Me.TextBox1.Text = "Auto"
		'
		'Label14
		'
		Me.Label14.AutoSize = True
		Me.Label14.BackColor = System.Drawing.SystemColors.Control
		Me.Label14.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label14.Location = New System.Drawing.Point(3, 4)
		Me.Label14.Name = "Label14"
		Me.Label14.Size = New System.Drawing.Size(127, 19)
		Me.Label14.TabIndex = 114
		Me.Label14.Text = "Magnetometers"
		'
		'Label15
		'
		Me.Label15.AutoSize = True
		Me.Label15.BackColor = System.Drawing.SystemColors.Control
		Me.Label15.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label15.Location = New System.Drawing.Point(136, 4)
		Me.Label15.Name = "Label15"
		Me.Label15.Size = New System.Drawing.Size(40, 19)
		Me.Label15.TabIndex = 115
		Me.Label15.Text = "Yaw"
		Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Label17
		'
		Me.Label17.AutoSize = True
		Me.Label17.BackColor = System.Drawing.SystemColors.Control
		Me.Label17.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label17.Location = New System.Drawing.Point(416, 6)
		Me.Label17.Name = "Label17"
		Me.Label17.Size = New System.Drawing.Size(39, 19)
		Me.Label17.TabIndex = 117
		Me.Label17.Text = "Roll"
		Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Label16
		'
		Me.Label16.AutoSize = True
		Me.Label16.BackColor = System.Drawing.SystemColors.Control
		Me.Label16.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label16.Location = New System.Drawing.Point(274, 6)
		Me.Label16.Name = "Label16"
		Me.Label16.Size = New System.Drawing.Size(48, 19)
		Me.Label16.TabIndex = 116
		Me.Label16.Text = "Pitch"
		Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Color_M1
		'
		Me.Color_M1.AutoSize = True
		Me.Color_M1.BackColor = System.Drawing.SystemColors.Control
		Me.Color_M1.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Color_M1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Color_M1.Location = New System.Drawing.Point(178, -6)
		Me.Color_M1.Name = "Color_M1"
		Me.Color_M1.Size = New System.Drawing.Size(53, 29)
		Me.Color_M1.TabIndex = 119
		Me.Color_M1.Text = "  __"
		Me.Color_M1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Color_M3
		'
		Me.Color_M3.AutoSize = True
		Me.Color_M3.BackColor = System.Drawing.SystemColors.Control
		Me.Color_M3.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Color_M3.ForeColor = System.Drawing.Color.Lime
		Me.Color_M3.Location = New System.Drawing.Point(464, -4)
		Me.Color_M3.Name = "Color_M3"
		Me.Color_M3.Size = New System.Drawing.Size(53, 29)
		Me.Color_M3.TabIndex = 121
		Me.Color_M3.Text = "  __"
		Me.Color_M3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Color_M2
		'
		Me.Color_M2.AutoSize = True
		Me.Color_M2.BackColor = System.Drawing.SystemColors.Control
		Me.Color_M2.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Color_M2.ForeColor = System.Drawing.Color.Yellow
		Me.Color_M2.Location = New System.Drawing.Point(316, -4)
		Me.Color_M2.Name = "Color_M2"
		Me.Color_M2.Size = New System.Drawing.Size(53, 29)
		Me.Color_M2.TabIndex = 120
		Me.Color_M2.Text = "  __"
		Me.Color_M2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'MenuStrip1
		'
		Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExitToolStripMenuItem, Me.SettingToolStripMenuItem})
		Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
		Me.MenuStrip1.Name = "MenuStrip1"
		Me.MenuStrip1.Size = New System.Drawing.Size(909, 24)
		Me.MenuStrip1.TabIndex = 128
		Me.MenuStrip1.Text = "MenuStrip1"
		'
		'ExitToolStripMenuItem
		'
		Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
		Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
		Me.ExitToolStripMenuItem.Text = "Exit"
		'
		'SettingToolStripMenuItem
		'
		Me.SettingToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DosEndLineToolStripMenuItem, Me.UpdateIntervalToolStripMenuItem})
		Me.SettingToolStripMenuItem.Name = "SettingToolStripMenuItem"
		Me.SettingToolStripMenuItem.Size = New System.Drawing.Size(56, 20)
		Me.SettingToolStripMenuItem.Text = "Setting"
		'
		'DosEndLineToolStripMenuItem
		'
		Me.DosEndLineToolStripMenuItem.Name = "DosEndLineToolStripMenuItem"
		Me.DosEndLineToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
		Me.DosEndLineToolStripMenuItem.Text = "Dos end line"
		'
		'UpdateIntervalToolStripMenuItem
		'
		Me.UpdateIntervalToolStripMenuItem.Name = "UpdateIntervalToolStripMenuItem"
		Me.UpdateIntervalToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
		Me.UpdateIntervalToolStripMenuItem.Text = "Update Interval"
		'
		'PicTimer1
		'
		Me.PicTimer1.Interval = 1000
		'
		'mm1
		'
		Me.mm1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.mm1.AutoSize = True
		Me.mm1.BackColor = System.Drawing.Color.DarkSlateGray
		Me.mm1.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mm1.ForeColor = System.Drawing.Color.Yellow
		Me.mm1.Location = New System.Drawing.Point(772, 127)
		Me.mm1.Name = "mm1"
		Me.mm1.Size = New System.Drawing.Size(125, 22)
		Me.mm1.TabIndex = 130
		Me.mm1.Text = "00000000.00"
		Me.mm1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'mm3
		'
		Me.mm3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.mm3.AutoSize = True
		Me.mm3.BackColor = System.Drawing.Color.DarkSlateGray
		Me.mm3.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mm3.ForeColor = System.Drawing.Color.Yellow
		Me.mm3.Location = New System.Drawing.Point(772, 291)
		Me.mm3.Name = "mm3"
		Me.mm3.Size = New System.Drawing.Size(125, 22)
		Me.mm3.TabIndex = 131
		Me.mm3.Text = "00000000.00"
		Me.mm3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'mm2
		'
		Me.mm2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.mm2.AutoSize = True
		Me.mm2.BackColor = System.Drawing.Color.DarkSlateGray
		Me.mm2.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.mm2.ForeColor = System.Drawing.Color.Yellow
		Me.mm2.Location = New System.Drawing.Point(772, 211)
		Me.mm2.Name = "mm2"
		Me.mm2.Size = New System.Drawing.Size(125, 22)
		Me.mm2.TabIndex = 129
		Me.mm2.Text = "00000000.00"
		Me.mm2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'cc1
		'
		Me.cc1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cc1.AutoSize = True
		Me.cc1.BackColor = System.Drawing.Color.Aqua
		Me.cc1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cc1.Location = New System.Drawing.Point(778, 97)
		Me.cc1.Name = "cc1"
		Me.cc1.Size = New System.Drawing.Size(40, 19)
		Me.cc1.TabIndex = 132
		Me.cc1.Text = "Yaw"
		Me.cc1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'cc3
		'
		Me.cc3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cc3.AutoSize = True
		Me.cc3.BackColor = System.Drawing.Color.Aqua
		Me.cc3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cc3.Location = New System.Drawing.Point(778, 262)
		Me.cc3.Name = "cc3"
		Me.cc3.Size = New System.Drawing.Size(47, 19)
		Me.cc3.TabIndex = 134
		Me.cc3.Text = "Roll  "
		Me.cc3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'cc2
		'
		Me.cc2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cc2.AutoSize = True
		Me.cc2.BackColor = System.Drawing.Color.Aqua
		Me.cc2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cc2.Location = New System.Drawing.Point(778, 183)
		Me.cc2.Name = "cc2"
		Me.cc2.Size = New System.Drawing.Size(56, 19)
		Me.cc2.TabIndex = 133
		Me.cc2.Text = "Pitch  "
		Me.cc2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Frame1
		'
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me.ButtonConfirm)
		Me.Frame1.Controls.Add(Me.Text1)
		Me.Frame1.Controls.Add(Me.OptionOTHER)
		Me.Frame1.Controls.Add(Me.OptionSCOLON)
		Me.Frame1.Controls.Add(Me.OptionCOMMA)
		Me.Frame1.Controls.Add(Me.OptionSPACE)
		Me.Frame1.Controls.Add(Me.OptionTAB)
		Me.Frame1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(12, 36)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(827, 55)
		Me.Frame1.TabIndex = 137
		Me.Frame1.TabStop = False
		Me.Frame1.Text = "Choose the separate between the fields of the data line"
		'
		'ButtonConfirm
		'
		Me.ButtonConfirm.Location = New System.Drawing.Point(721, 18)
		Me.ButtonConfirm.Name = "ButtonConfirm"
		Me.ButtonConfirm.Size = New System.Drawing.Size(75, 23)
		Me.ButtonConfirm.TabIndex = 142
		Me.ButtonConfirm.Text = "Confirm"
		Me.ButtonConfirm.UseVisualStyleBackColor = True
		'
		'Text1
		'
		Me.Text1.BackColor = System.Drawing.SystemColors.Window
		Me.Text1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.Text1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Text1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Text1.Location = New System.Drawing.Point(614, 19)
		Me.Text1.MaxLength = 0
		Me.Text1.Name = "Text1"
		Me.Text1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text1.Size = New System.Drawing.Size(25, 20)
		Me.Text1.TabIndex = 5
		'
		'OptionOTHER
		'
		Me.OptionOTHER.BackColor = System.Drawing.SystemColors.Control
		Me.OptionOTHER.Cursor = System.Windows.Forms.Cursors.Default
		Me.OptionOTHER.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.OptionOTHER.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OptionOTHER.Location = New System.Drawing.Point(543, 22)
		Me.OptionOTHER.Name = "OptionOTHER"
		Me.OptionOTHER.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OptionOTHER.Size = New System.Drawing.Size(73, 17)
		Me.OptionOTHER.TabIndex = 4
		Me.OptionOTHER.Text = "OTHER"
		Me.OptionOTHER.UseVisualStyleBackColor = False
		'
		'OptionSCOLON
		'
		Me.OptionSCOLON.BackColor = System.Drawing.SystemColors.Control
		Me.OptionSCOLON.Cursor = System.Windows.Forms.Cursors.Default
		Me.OptionSCOLON.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.OptionSCOLON.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OptionSCOLON.Location = New System.Drawing.Point(420, 22)
		Me.OptionSCOLON.Name = "OptionSCOLON"
		Me.OptionSCOLON.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OptionSCOLON.Size = New System.Drawing.Size(97, 17)
		Me.OptionSCOLON.TabIndex = 3
		Me.OptionSCOLON.Text = "SEMICOLON"
		Me.OptionSCOLON.UseVisualStyleBackColor = False
		'
		'OptionCOMMA
		'
		Me.OptionCOMMA.BackColor = System.Drawing.SystemColors.Control
		Me.OptionCOMMA.Cursor = System.Windows.Forms.Cursors.Default
		Me.OptionCOMMA.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.OptionCOMMA.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OptionCOMMA.Location = New System.Drawing.Point(318, 22)
		Me.OptionCOMMA.Name = "OptionCOMMA"
		Me.OptionCOMMA.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OptionCOMMA.Size = New System.Drawing.Size(73, 17)
		Me.OptionCOMMA.TabIndex = 2
		Me.OptionCOMMA.Text = "COMMA"
		Me.OptionCOMMA.UseVisualStyleBackColor = False
		'
		'OptionSPACE
		'
		Me.OptionSPACE.BackColor = System.Drawing.SystemColors.Control
		Me.OptionSPACE.Checked = True
		Me.OptionSPACE.Cursor = System.Windows.Forms.Cursors.Default
		Me.OptionSPACE.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.OptionSPACE.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OptionSPACE.Location = New System.Drawing.Point(183, 22)
		Me.OptionSPACE.Name = "OptionSPACE"
		Me.OptionSPACE.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OptionSPACE.Size = New System.Drawing.Size(73, 17)
		Me.OptionSPACE.TabIndex = 1
		Me.OptionSPACE.TabStop = True
		Me.OptionSPACE.Text = "SPACE"
		Me.OptionSPACE.UseVisualStyleBackColor = False
		'
		'OptionTAB
		'
		Me.OptionTAB.BackColor = System.Drawing.SystemColors.Control
		Me.OptionTAB.Cursor = System.Windows.Forms.Cursors.Default
		Me.OptionTAB.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.OptionTAB.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OptionTAB.Location = New System.Drawing.Point(78, 22)
		Me.OptionTAB.Name = "OptionTAB"
		Me.OptionTAB.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.OptionTAB.Size = New System.Drawing.Size(73, 17)
		Me.OptionTAB.TabIndex = 0
		Me.OptionTAB.Text = "TAB"
		Me.OptionTAB.UseVisualStyleBackColor = False
		'
		'RollPosition
		'
		Me.RollPosition.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.RollPosition.Location = New System.Drawing.Point(835, 261)
		Me.RollPosition.Name = "RollPosition"
		Me.RollPosition.Size = New System.Drawing.Size(44, 20)
		Me.RollPosition.TabIndex = 139
		'
		'PitchPosition
		'
		Me.PitchPosition.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.PitchPosition.Location = New System.Drawing.Point(835, 182)
		Me.PitchPosition.Name = "PitchPosition"
		Me.PitchPosition.Size = New System.Drawing.Size(44, 20)
		Me.PitchPosition.TabIndex = 140
		'
		'YawPosition
		'
		Me.YawPosition.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.YawPosition.Location = New System.Drawing.Point(835, 96)
		Me.YawPosition.Name = "YawPosition"
		Me.YawPosition.Size = New System.Drawing.Size(44, 20)
		Me.YawPosition.TabIndex = 141
		'
		'picGraph
		'
		Me.picGraph.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.picGraph.AxisY.LabelsFormat.Format = ChartFX.WinForms.AxisFormat.Number
		Me.picGraph.LegendBox.Visible = False
		Me.picGraph.Location = New System.Drawing.Point(0, 30)
		Me.picGraph.Name = "picGraph"
		Me.picGraph.Size = New System.Drawing.Size(759, 167)
		Me.picGraph.TabIndex = 142
		'
		'SplitContainerIMU3D
		'
		Me.SplitContainerIMU3D.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.SplitContainerIMU3D.Location = New System.Drawing.Point(12, 97)
		Me.SplitContainerIMU3D.Name = "SplitContainerIMU3D"
		Me.SplitContainerIMU3D.Orientation = System.Windows.Forms.Orientation.Horizontal
		'
		'SplitContainerIMU3D.Panel1
		'
		Me.SplitContainerIMU3D.Panel1.Controls.Add(Me.PictureBoxIMU3D)
		'
		'SplitContainerIMU3D.Panel2
		'
		Me.SplitContainerIMU3D.Panel2.Controls.Add(Me.PanelLabel)
		Me.SplitContainerIMU3D.Panel2.Controls.Add(Me.picGraph)
		Me.SplitContainerIMU3D.Size = New System.Drawing.Size(759, 549)
		Me.SplitContainerIMU3D.SplitterDistance = 342
		Me.SplitContainerIMU3D.TabIndex = 143
		'
		'PictureBoxIMU3D
		'
		Me.PictureBoxIMU3D.Dock = System.Windows.Forms.DockStyle.Fill
		Me.PictureBoxIMU3D.Location = New System.Drawing.Point(0, 0)
		Me.PictureBoxIMU3D.Name = "PictureBoxIMU3D"
		Me.PictureBoxIMU3D.Size = New System.Drawing.Size(759, 342)
		Me.PictureBoxIMU3D.TabIndex = 0
		Me.PictureBoxIMU3D.TabStop = False
		'
		'PanelLabel
		'
		Me.PanelLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.PanelLabel.Controls.Add(Me.Label14)
		Me.PanelLabel.Controls.Add(Me.Label15)
		Me.PanelLabel.Controls.Add(Me.Color_M2)
		Me.PanelLabel.Controls.Add(Me.Color_M3)
		Me.PanelLabel.Controls.Add(Me.Color_M1)
		Me.PanelLabel.Controls.Add(Me.Label16)
		Me.PanelLabel.Controls.Add(Me.Label17)
		Me.PanelLabel.Location = New System.Drawing.Point(0, 0)
		Me.PanelLabel.Name = "PanelLabel"
		Me.PanelLabel.Size = New System.Drawing.Size(759, 30)
		Me.PanelLabel.TabIndex = 143
		'
		'FrmImu3D
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(909, 658)
		Me.Controls.Add(Me.SplitContainerIMU3D)
		Me.Controls.Add(Me.YawPosition)
		Me.Controls.Add(Me.PitchPosition)
		Me.Controls.Add(Me.RollPosition)
		Me.Controls.Add(Me.Frame1)
		Me.Controls.Add(Me.mm1)
		Me.Controls.Add(Me.mm3)
		Me.Controls.Add(Me.mm2)
		Me.Controls.Add(Me.cc1)
		Me.Controls.Add(Me.cc3)
		Me.Controls.Add(Me.cc2)
		Me.Controls.Add(Me.Label4)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.TextBox2)
		Me.Controls.Add(Me.TextBox1)
		Me.Controls.Add(Me.MenuStrip1)
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.MainMenuStrip = Me.MenuStrip1
		Me.Name = "FrmImu3D"
		Me.Text = "Real time graph of IMU attitude "
		Me.MenuStrip1.ResumeLayout(False)
		Me.MenuStrip1.PerformLayout()
		Me.Frame1.ResumeLayout(False)
		Me.Frame1.PerformLayout()
		CType(Me.RollPosition, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PitchPosition, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.YawPosition, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.picGraph, System.ComponentModel.ISupportInitialize).EndInit()
		Me.SplitContainerIMU3D.Panel1.ResumeLayout(False)
		Me.SplitContainerIMU3D.Panel2.ResumeLayout(False)
		Me.SplitContainerIMU3D.Panel2.PerformLayout()
		Me.SplitContainerIMU3D.ResumeLayout(False)
		CType(Me.PictureBoxIMU3D, System.ComponentModel.ISupportInitialize).EndInit()
		Me.PanelLabel.ResumeLayout(False)
		Me.PanelLabel.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Color_M1 As System.Windows.Forms.Label
    Friend WithEvents Color_M3 As System.Windows.Forms.Label
    Friend WithEvents Color_M2 As System.Windows.Forms.Label
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PicTimer1 As System.Windows.Forms.Timer
    Friend WithEvents mm1 As System.Windows.Forms.Label
    Friend WithEvents mm3 As System.Windows.Forms.Label
    Friend WithEvents mm2 As System.Windows.Forms.Label
    Friend WithEvents cc1 As System.Windows.Forms.Label
    Friend WithEvents cc3 As System.Windows.Forms.Label
    Friend WithEvents cc2 As System.Windows.Forms.Label
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents Text1 As System.Windows.Forms.TextBox
    Public WithEvents OptionOTHER As System.Windows.Forms.RadioButton
    Public WithEvents OptionSCOLON As System.Windows.Forms.RadioButton
    Public WithEvents OptionCOMMA As System.Windows.Forms.RadioButton
    Public WithEvents OptionSPACE As System.Windows.Forms.RadioButton
    Public WithEvents OptionTAB As System.Windows.Forms.RadioButton
    Friend WithEvents RollPosition As System.Windows.Forms.NumericUpDown
    Friend WithEvents PitchPosition As System.Windows.Forms.NumericUpDown
    Friend WithEvents YawPosition As System.Windows.Forms.NumericUpDown
    Friend WithEvents ButtonConfirm As System.Windows.Forms.Button
    Friend WithEvents SettingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DosEndLineToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UpdateIntervalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents picGraph As ChartFX.WinForms.Chart
    Friend WithEvents SplitContainerIMU3D As System.Windows.Forms.SplitContainer
    Friend WithEvents PanelLabel As System.Windows.Forms.Panel
    Friend WithEvents PictureBoxIMU3D As System.Windows.Forms.PictureBox
End Class
