<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRealTime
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRealTime))
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Color_M1 = New System.Windows.Forms.Label
        Me.Color_M4 = New System.Windows.Forms.Label
        Me.Color_M3 = New System.Windows.Forms.Label
        Me.Color_M2 = New System.Windows.Forms.Label
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SettingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DosEndLineToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UpdateIntervalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PicTimer1 = New System.Windows.Forms.Timer(Me.components)
        Me.mm1 = New System.Windows.Forms.Label
        Me.mm3 = New System.Windows.Forms.Label
        Me.mm2 = New System.Windows.Forms.Label
        Me.cc1 = New System.Windows.Forms.Label
        Me.cc3 = New System.Windows.Forms.Label
        Me.cc2 = New System.Windows.Forms.Label
        Me.mm4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.Text1 = New System.Windows.Forms.TextBox
        Me.OptionOTHER = New System.Windows.Forms.RadioButton
        Me.OptionSCOLON = New System.Windows.Forms.RadioButton
        Me.OptionCOMMA = New System.Windows.Forms.RadioButton
        Me.OptionSPACE = New System.Windows.Forms.RadioButton
        Me.OptionTAB = New System.Windows.Forms.RadioButton
        Me.Mag4Position = New System.Windows.Forms.NumericUpDown
        Me.Mag3Position = New System.Windows.Forms.NumericUpDown
        Me.Mag2Position = New System.Windows.Forms.NumericUpDown
        Me.Mag1Position = New System.Windows.Forms.NumericUpDown
        Me.picGraph = New ChartFX.WinForms.Chart
        Me.NumericUpDownScaleX = New System.Windows.Forms.NumericUpDown
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.ButtonMarkInsertRealTime = New System.Windows.Forms.Button
        Me.Label7 = New System.Windows.Forms.Label
        Me.TextBoxMarkInsertRealTime = New System.Windows.Forms.TextBox
        Me.MenuStrip1.SuspendLayout()
        Me.Frame1.SuspendLayout()
        CType(Me.Mag4Position, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Mag3Position, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Mag2Position, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Mag1Position, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picGraph, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownScaleX, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(519, 99)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(65, 19)
        Me.Label4.TabIndex = 127
        Me.Label4.Text = "Scale Y"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(740, 99)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(37, 18)
        Me.Label3.TabIndex = 126
        Me.Label3.Text = "Max"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(596, 99)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(33, 18)
        Me.Label2.TabIndex = 125
        Me.Label2.Text = "Min"
        '
        'TextBox2
        '
        Me.TextBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.Location = New System.Drawing.Point(793, 97)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(97, 22)
        Me.TextBox2.TabIndex = 124
        Me.TextBox2.Text = "Auto"
        '
        'TextBox1
        '
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(641, 97)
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
        Me.Label14.Location = New System.Drawing.Point(12, 117)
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
        Me.Label15.Location = New System.Drawing.Point(142, 118)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(43, 19)
        Me.Label15.TabIndex = 115
        Me.Label15.Text = "   M1"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.SystemColors.Control
        Me.Label24.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(405, 121)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(43, 19)
        Me.Label24.TabIndex = 118
        Me.Label24.Text = "   M4"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(312, 119)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(43, 19)
        Me.Label17.TabIndex = 117
        Me.Label17.Text = "   M3"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(220, 118)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(43, 19)
        Me.Label16.TabIndex = 116
        Me.Label16.Text = "   M2"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Color_M1
        '
        Me.Color_M1.AutoSize = True
        Me.Color_M1.BackColor = System.Drawing.SystemColors.Control
        Me.Color_M1.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Color_M1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Color_M1.Location = New System.Drawing.Point(170, 103)
        Me.Color_M1.Name = "Color_M1"
        Me.Color_M1.Size = New System.Drawing.Size(53, 29)
        Me.Color_M1.TabIndex = 119
        Me.Color_M1.Text = "  __"
        Me.Color_M1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Color_M4
        '
        Me.Color_M4.AutoSize = True
        Me.Color_M4.BackColor = System.Drawing.SystemColors.Control
        Me.Color_M4.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Color_M4.ForeColor = System.Drawing.Color.Yellow
        Me.Color_M4.Location = New System.Drawing.Point(443, 103)
        Me.Color_M4.Name = "Color_M4"
        Me.Color_M4.Size = New System.Drawing.Size(53, 29)
        Me.Color_M4.TabIndex = 122
        Me.Color_M4.Text = "  __"
        Me.Color_M4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Color_M3
        '
        Me.Color_M3.AutoSize = True
        Me.Color_M3.BackColor = System.Drawing.SystemColors.Control
        Me.Color_M3.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Color_M3.ForeColor = System.Drawing.Color.Lime
        Me.Color_M3.Location = New System.Drawing.Point(346, 103)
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
        Me.Color_M2.Location = New System.Drawing.Point(258, 103)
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
        Me.MenuStrip1.Size = New System.Drawing.Size(964, 24)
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
        Me.mm1.Location = New System.Drawing.Point(833, 193)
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
        Me.mm3.Location = New System.Drawing.Point(833, 357)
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
        Me.mm2.Location = New System.Drawing.Point(833, 277)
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
        Me.cc1.Location = New System.Drawing.Point(839, 163)
        Me.cc1.Name = "cc1"
        Me.cc1.Size = New System.Drawing.Size(51, 19)
        Me.cc1.TabIndex = 132
        Me.cc1.Text = "   M1  "
        Me.cc1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cc3
        '
        Me.cc3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cc3.AutoSize = True
        Me.cc3.BackColor = System.Drawing.Color.Aqua
        Me.cc3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cc3.Location = New System.Drawing.Point(839, 328)
        Me.cc3.Name = "cc3"
        Me.cc3.Size = New System.Drawing.Size(51, 19)
        Me.cc3.TabIndex = 134
        Me.cc3.Text = "   M3  "
        Me.cc3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cc2
        '
        Me.cc2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cc2.AutoSize = True
        Me.cc2.BackColor = System.Drawing.Color.Aqua
        Me.cc2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cc2.Location = New System.Drawing.Point(839, 249)
        Me.cc2.Name = "cc2"
        Me.cc2.Size = New System.Drawing.Size(51, 19)
        Me.cc2.TabIndex = 133
        Me.cc2.Text = "   M2  "
        Me.cc2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'mm4
        '
        Me.mm4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.mm4.AutoSize = True
        Me.mm4.BackColor = System.Drawing.Color.DarkSlateGray
        Me.mm4.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mm4.ForeColor = System.Drawing.Color.Yellow
        Me.mm4.Location = New System.Drawing.Point(833, 441)
        Me.mm4.Name = "mm4"
        Me.mm4.Size = New System.Drawing.Size(125, 22)
        Me.mm4.TabIndex = 135
        Me.mm4.Text = "00000000.00"
        Me.mm4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Aqua
        Me.Label5.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(843, 415)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(47, 19)
        Me.Label5.TabIndex = 136
        Me.Label5.Text = "  M4  "
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.Button1)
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
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(721, 18)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 142
        Me.Button1.Text = "Confirm"
        Me.Button1.UseVisualStyleBackColor = True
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
        'Mag4Position
        '
        Me.Mag4Position.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Mag4Position.Location = New System.Drawing.Point(896, 414)
        Me.Mag4Position.Name = "Mag4Position"
        Me.Mag4Position.Size = New System.Drawing.Size(44, 20)
        Me.Mag4Position.TabIndex = 138
        '
        'Mag3Position
        '
        Me.Mag3Position.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Mag3Position.Location = New System.Drawing.Point(896, 327)
        Me.Mag3Position.Name = "Mag3Position"
        Me.Mag3Position.Size = New System.Drawing.Size(44, 20)
        Me.Mag3Position.TabIndex = 139
        '
        'Mag2Position
        '
        Me.Mag2Position.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Mag2Position.Location = New System.Drawing.Point(896, 248)
        Me.Mag2Position.Name = "Mag2Position"
        Me.Mag2Position.Size = New System.Drawing.Size(44, 20)
        Me.Mag2Position.TabIndex = 140
        '
        'Mag1Position
        '
        Me.Mag1Position.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Mag1Position.Location = New System.Drawing.Point(896, 162)
        Me.Mag1Position.Name = "Mag1Position"
        Me.Mag1Position.Size = New System.Drawing.Size(44, 20)
        Me.Mag1Position.TabIndex = 141
        '
        'picGraph
        '
        Me.picGraph.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picGraph.AxisY.LabelsFormat.Format = ChartFX.WinForms.AxisFormat.Number
        Me.picGraph.LegendBox.Visible = False
        Me.picGraph.Location = New System.Drawing.Point(12, 152)
        Me.picGraph.Name = "picGraph"
        Me.picGraph.RandomData.Series = 4
        Me.picGraph.Size = New System.Drawing.Size(815, 428)
        Me.picGraph.TabIndex = 142
        '
        'NumericUpDownScaleX
        '
        Me.NumericUpDownScaleX.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDownScaleX.Location = New System.Drawing.Point(654, 128)
        Me.NumericUpDownScaleX.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NumericUpDownScaleX.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NumericUpDownScaleX.Name = "NumericUpDownScaleX"
        Me.NumericUpDownScaleX.Size = New System.Drawing.Size(80, 21)
        Me.NumericUpDownScaleX.TabIndex = 141
        Me.NumericUpDownScaleX.ThousandsSeparator = True
        Me.NumericUpDownScaleX.Value = New Decimal(New Integer() {600, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(519, 127)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(66, 19)
        Me.Label1.TabIndex = 143
        Me.Label1.Text = "Scale X"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(596, 128)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(52, 18)
        Me.Label6.TabIndex = 144
        Me.Label6.Text = "Points"
        '
        'ButtonMarkInsertRealTime
        '
        Me.ButtonMarkInsertRealTime.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonMarkInsertRealTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ButtonMarkInsertRealTime.Location = New System.Drawing.Point(885, 471)
        Me.ButtonMarkInsertRealTime.Name = "ButtonMarkInsertRealTime"
        Me.ButtonMarkInsertRealTime.Size = New System.Drawing.Size(67, 28)
        Me.ButtonMarkInsertRealTime.TabIndex = 145
        Me.ButtonMarkInsertRealTime.Text = "Insert"
        Me.ButtonMarkInsertRealTime.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(839, 475)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(46, 19)
        Me.Label7.TabIndex = 127
        Me.Label7.Text = "Mark"
        '
        'TextBoxMarkInsertRealTime
        '
        Me.TextBoxMarkInsertRealTime.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxMarkInsertRealTime.Location = New System.Drawing.Point(833, 505)
        Me.TextBoxMarkInsertRealTime.Name = "TextBoxMarkInsertRealTime"
        Me.TextBoxMarkInsertRealTime.Size = New System.Drawing.Size(125, 20)
        Me.TextBoxMarkInsertRealTime.TabIndex = 146
        '
        'frmRealTime
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(964, 592)
        Me.Controls.Add(Me.TextBoxMarkInsertRealTime)
        Me.Controls.Add(Me.ButtonMarkInsertRealTime)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.picGraph)
        Me.Controls.Add(Me.NumericUpDownScaleX)
        Me.Controls.Add(Me.Mag1Position)
        Me.Controls.Add(Me.Mag2Position)
        Me.Controls.Add(Me.Mag3Position)
        Me.Controls.Add(Me.Mag4Position)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.mm4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.mm1)
        Me.Controls.Add(Me.mm3)
        Me.Controls.Add(Me.mm2)
        Me.Controls.Add(Me.cc1)
        Me.Controls.Add(Me.cc3)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.cc2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Color_M1)
        Me.Controls.Add(Me.Color_M4)
        Me.Controls.Add(Me.Color_M3)
        Me.Controls.Add(Me.Color_M2)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmRealTime"
        Me.Text = "Real Time Graph for Mags"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        CType(Me.Mag4Position, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Mag3Position, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Mag2Position, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Mag1Position, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picGraph, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownScaleX, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Color_M1 As System.Windows.Forms.Label
    Friend WithEvents Color_M4 As System.Windows.Forms.Label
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
    Friend WithEvents mm4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents Text1 As System.Windows.Forms.TextBox
    Public WithEvents OptionOTHER As System.Windows.Forms.RadioButton
    Public WithEvents OptionSCOLON As System.Windows.Forms.RadioButton
    Public WithEvents OptionCOMMA As System.Windows.Forms.RadioButton
    Public WithEvents OptionSPACE As System.Windows.Forms.RadioButton
    Public WithEvents OptionTAB As System.Windows.Forms.RadioButton
    Friend WithEvents Mag4Position As System.Windows.Forms.NumericUpDown
    Friend WithEvents Mag3Position As System.Windows.Forms.NumericUpDown
    Friend WithEvents Mag2Position As System.Windows.Forms.NumericUpDown
    Friend WithEvents Mag1Position As System.Windows.Forms.NumericUpDown
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents picGraph As ChartFX.WinForms.Chart
    Friend WithEvents SettingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DosEndLineToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UpdateIntervalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NumericUpDownScaleX As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ButtonMarkInsertRealTime As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TextBoxMarkInsertRealTime As System.Windows.Forms.TextBox
End Class
