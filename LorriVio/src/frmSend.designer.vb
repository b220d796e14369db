<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSend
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
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ButtonExit = New System.Windows.Forms.Button()
        Me.NumericUpDownPeriodInSec = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBoxContent = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ButtonStartStop = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CheckBoxRTS = New System.Windows.Forms.CheckBox()
        Me.NumericUpDownRTSTime = New System.Windows.Forms.NumericUpDown()
        Me.LabelRTSEnable = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ComboBoxEndLine = New System.Windows.Forms.ComboBox()
        Me.TabControlSend = New System.Windows.Forms.TabControl()
        Me.TabPageSendString = New System.Windows.Forms.TabPage()
        Me.TabPageSendFileByLine = New System.Windows.Forms.TabPage()
        Me.LabelRepeatedTimes = New System.Windows.Forms.Label()
        Me.LabelSendRepeat = New System.Windows.Forms.Label()
        Me.ProgressBarSendFile = New System.Windows.Forms.ProgressBar()
        Me.ButtonExit2 = New System.Windows.Forms.Button()
        Me.ButtonSendFile = New System.Windows.Forms.Button()
        Me.NumericUpDownSendLineNum = New System.Windows.Forms.NumericUpDown()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.NumericUpDown2 = New System.Windows.Forms.NumericUpDown()
        Me.ButtonFileSelect = New System.Windows.Forms.Button()
        Me.ComboBoxEndLine1 = New System.Windows.Forms.ComboBox()
        Me.NumericUpDownPeriodInSec1 = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TextBoxFile = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TabPageSendFileWhole = New System.Windows.Forms.TabPage()
        Me.ButtonExitWhole = New System.Windows.Forms.Button()
        Me.ButtonStartWhole = New System.Windows.Forms.Button()
        Me.ButtonSelectWhole = New System.Windows.Forms.Button()
        Me.TextBoxWholeFileName = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.OpenFileDialogFile = New System.Windows.Forms.OpenFileDialog()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.ProgressBarSendWhole = New System.Windows.Forms.ProgressBar()
        Me.TimerWhole = New System.Windows.Forms.Timer(Me.components)
        CType(Me.NumericUpDownPeriodInSec, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownRTSTime, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControlSend.SuspendLayout()
        Me.TabPageSendString.SuspendLayout()
        Me.TabPageSendFileByLine.SuspendLayout()
        CType(Me.NumericUpDownSendLineNum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownPeriodInSec1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageSendFileWhole.SuspendLayout()
        Me.SuspendLayout()
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'ButtonExit
        '
        Me.ButtonExit.Location = New System.Drawing.Point(181, 151)
        Me.ButtonExit.Name = "ButtonExit"
        Me.ButtonExit.Size = New System.Drawing.Size(75, 23)
        Me.ButtonExit.TabIndex = 0
        Me.ButtonExit.Text = "Exit"
        Me.ButtonExit.UseVisualStyleBackColor = True
        '
        'NumericUpDownPeriodInSec
        '
        Me.NumericUpDownPeriodInSec.DecimalPlaces = 1
        Me.NumericUpDownPeriodInSec.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NumericUpDownPeriodInSec.Location = New System.Drawing.Point(181, 81)
        Me.NumericUpDownPeriodInSec.Name = "NumericUpDownPeriodInSec"
        Me.NumericUpDownPeriodInSec.Size = New System.Drawing.Size(75, 20)
        Me.NumericUpDownPeriodInSec.TabIndex = 1
        Me.NumericUpDownPeriodInSec.Value = New Decimal(New Integer() {1, 0, 0, 65536})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(181, 62)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(83, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Period (Second)"
        '
        'TextBoxContent
        '
        Me.TextBoxContent.Location = New System.Drawing.Point(26, 81)
        Me.TextBoxContent.Name = "TextBoxContent"
        Me.TextBoxContent.Size = New System.Drawing.Size(138, 20)
        Me.TextBoxContent.TabIndex = 3
        Me.TextBoxContent.Text = "a"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(59, 62)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(58, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Characters"
        '
        'ButtonStartStop
        '
        Me.ButtonStartStop.Location = New System.Drawing.Point(60, 151)
        Me.ButtonStartStop.Name = "ButtonStartStop"
        Me.ButtonStartStop.Size = New System.Drawing.Size(75, 23)
        Me.ButtonStartStop.TabIndex = 5
        Me.ButtonStartStop.Text = "Start"
        Me.ButtonStartStop.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(23, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(244, 16)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Send Characters Repeat in Period"
        '
        'CheckBoxRTS
        '
        Me.CheckBoxRTS.AutoSize = True
        Me.CheckBoxRTS.Location = New System.Drawing.Point(26, 123)
        Me.CheckBoxRTS.Name = "CheckBoxRTS"
        Me.CheckBoxRTS.Size = New System.Drawing.Size(84, 17)
        Me.CheckBoxRTS.TabIndex = 7
        Me.CheckBoxRTS.Text = "RTS Enable"
        Me.CheckBoxRTS.UseVisualStyleBackColor = True
        '
        'NumericUpDownRTSTime
        '
        Me.NumericUpDownRTSTime.Location = New System.Drawing.Point(181, 120)
        Me.NumericUpDownRTSTime.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDownRTSTime.Name = "NumericUpDownRTSTime"
        Me.NumericUpDownRTSTime.Size = New System.Drawing.Size(75, 20)
        Me.NumericUpDownRTSTime.TabIndex = 8
        Me.NumericUpDownRTSTime.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'LabelRTSEnable
        '
        Me.LabelRTSEnable.AutoSize = True
        Me.LabelRTSEnable.Location = New System.Drawing.Point(107, 123)
        Me.LabelRTSEnable.Name = "LabelRTSEnable"
        Me.LabelRTSEnable.Size = New System.Drawing.Size(68, 13)
        Me.LabelRTSEnable.TabIndex = 9
        Me.LabelRTSEnable.Text = "Time last(ms)"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(285, 62)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(61, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "End of Line"
        '
        'ComboBoxEndLine
        '
        Me.ComboBoxEndLine.FormattingEnabled = True
        Me.ComboBoxEndLine.Items.AddRange(New Object() {"0x0D 0x0A", "0x0D", "0x0A", "None", "", ""})
        Me.ComboBoxEndLine.Location = New System.Drawing.Point(288, 80)
        Me.ComboBoxEndLine.Name = "ComboBoxEndLine"
        Me.ComboBoxEndLine.Size = New System.Drawing.Size(82, 21)
        Me.ComboBoxEndLine.TabIndex = 10
        Me.ComboBoxEndLine.Text = "0x0D 0x0A"
        '
        'TabControlSend
        '
        Me.TabControlSend.Controls.Add(Me.TabPageSendString)
        Me.TabControlSend.Controls.Add(Me.TabPageSendFileByLine)
        Me.TabControlSend.Controls.Add(Me.TabPageSendFileWhole)
        Me.TabControlSend.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlSend.Location = New System.Drawing.Point(0, 0)
        Me.TabControlSend.Name = "TabControlSend"
        Me.TabControlSend.SelectedIndex = 0
        Me.TabControlSend.Size = New System.Drawing.Size(477, 220)
        Me.TabControlSend.TabIndex = 11
        '
        'TabPageSendString
        '
        Me.TabPageSendString.Controls.Add(Me.Label3)
        Me.TabPageSendString.Controls.Add(Me.ComboBoxEndLine)
        Me.TabPageSendString.Controls.Add(Me.ButtonExit)
        Me.TabPageSendString.Controls.Add(Me.LabelRTSEnable)
        Me.TabPageSendString.Controls.Add(Me.NumericUpDownPeriodInSec)
        Me.TabPageSendString.Controls.Add(Me.NumericUpDownRTSTime)
        Me.TabPageSendString.Controls.Add(Me.Label1)
        Me.TabPageSendString.Controls.Add(Me.CheckBoxRTS)
        Me.TabPageSendString.Controls.Add(Me.Label4)
        Me.TabPageSendString.Controls.Add(Me.TextBoxContent)
        Me.TabPageSendString.Controls.Add(Me.ButtonStartStop)
        Me.TabPageSendString.Controls.Add(Me.Label2)
        Me.TabPageSendString.Location = New System.Drawing.Point(4, 22)
        Me.TabPageSendString.Name = "TabPageSendString"
        Me.TabPageSendString.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageSendString.Size = New System.Drawing.Size(469, 194)
        Me.TabPageSendString.TabIndex = 0
        Me.TabPageSendString.Text = "Send String Repeatly"
        Me.TabPageSendString.UseVisualStyleBackColor = True
        '
        'TabPageSendFileByLine
        '
        Me.TabPageSendFileByLine.Controls.Add(Me.LabelRepeatedTimes)
        Me.TabPageSendFileByLine.Controls.Add(Me.LabelSendRepeat)
        Me.TabPageSendFileByLine.Controls.Add(Me.ProgressBarSendFile)
        Me.TabPageSendFileByLine.Controls.Add(Me.ButtonExit2)
        Me.TabPageSendFileByLine.Controls.Add(Me.ButtonSendFile)
        Me.TabPageSendFileByLine.Controls.Add(Me.NumericUpDownSendLineNum)
        Me.TabPageSendFileByLine.Controls.Add(Me.Label9)
        Me.TabPageSendFileByLine.Controls.Add(Me.Label8)
        Me.TabPageSendFileByLine.Controls.Add(Me.NumericUpDown2)
        Me.TabPageSendFileByLine.Controls.Add(Me.ButtonFileSelect)
        Me.TabPageSendFileByLine.Controls.Add(Me.ComboBoxEndLine1)
        Me.TabPageSendFileByLine.Controls.Add(Me.NumericUpDownPeriodInSec1)
        Me.TabPageSendFileByLine.Controls.Add(Me.Label5)
        Me.TabPageSendFileByLine.Controls.Add(Me.Label6)
        Me.TabPageSendFileByLine.Controls.Add(Me.TextBoxFile)
        Me.TabPageSendFileByLine.Controls.Add(Me.Label7)
        Me.TabPageSendFileByLine.Location = New System.Drawing.Point(4, 22)
        Me.TabPageSendFileByLine.Name = "TabPageSendFileByLine"
        Me.TabPageSendFileByLine.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageSendFileByLine.Size = New System.Drawing.Size(469, 194)
        Me.TabPageSendFileByLine.TabIndex = 1
        Me.TabPageSendFileByLine.Text = "Send File by Lines"
        Me.TabPageSendFileByLine.UseVisualStyleBackColor = True
        '
        'LabelRepeatedTimes
        '
        Me.LabelRepeatedTimes.AutoSize = True
        Me.LabelRepeatedTimes.Location = New System.Drawing.Point(89, 178)
        Me.LabelRepeatedTimes.Name = "LabelRepeatedTimes"
        Me.LabelRepeatedTimes.Size = New System.Drawing.Size(13, 13)
        Me.LabelRepeatedTimes.TabIndex = 25
        Me.LabelRepeatedTimes.Text = "0"
        Me.LabelRepeatedTimes.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelSendRepeat
        '
        Me.LabelSendRepeat.AutoSize = True
        Me.LabelSendRepeat.Location = New System.Drawing.Point(8, 178)
        Me.LabelSendRepeat.Name = "LabelSendRepeat"
        Me.LabelSendRepeat.Size = New System.Drawing.Size(84, 13)
        Me.LabelSendRepeat.TabIndex = 24
        Me.LabelSendRepeat.Text = "Repeated times:"
        '
        'ProgressBarSendFile
        '
        Me.ProgressBarSendFile.Location = New System.Drawing.Point(148, 181)
        Me.ProgressBarSendFile.Name = "ProgressBarSendFile"
        Me.ProgressBarSendFile.Size = New System.Drawing.Size(321, 13)
        Me.ProgressBarSendFile.TabIndex = 23
        '
        'ButtonExit2
        '
        Me.ButtonExit2.Location = New System.Drawing.Point(180, 129)
        Me.ButtonExit2.Name = "ButtonExit2"
        Me.ButtonExit2.Size = New System.Drawing.Size(75, 23)
        Me.ButtonExit2.TabIndex = 21
        Me.ButtonExit2.Text = "Exit"
        Me.ButtonExit2.UseVisualStyleBackColor = True
        '
        'ButtonSendFile
        '
        Me.ButtonSendFile.Location = New System.Drawing.Point(59, 129)
        Me.ButtonSendFile.Name = "ButtonSendFile"
        Me.ButtonSendFile.Size = New System.Drawing.Size(75, 23)
        Me.ButtonSendFile.TabIndex = 22
        Me.ButtonSendFile.Text = "Start"
        Me.ButtonSendFile.UseVisualStyleBackColor = True
        '
        'NumericUpDownSendLineNum
        '
        Me.NumericUpDownSendLineNum.Location = New System.Drawing.Point(375, 55)
        Me.NumericUpDownSendLineNum.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDownSendLineNum.Name = "NumericUpDownSendLineNum"
        Me.NumericUpDownSendLineNum.Size = New System.Drawing.Size(75, 20)
        Me.NumericUpDownSendLineNum.TabIndex = 20
        Me.NumericUpDownSendLineNum.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(188, 57)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(169, 13)
        Me.Label9.TabIndex = 19
        Me.Label9.Text = "Send number of lines in each time:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(188, 96)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(181, 13)
        Me.Label8.TabIndex = 19
        Me.Label8.Text = "File Repeats(0-999, 0 means forever)"
        '
        'NumericUpDown2
        '
        Me.NumericUpDown2.Location = New System.Drawing.Point(375, 93)
        Me.NumericUpDown2.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.NumericUpDown2.Name = "NumericUpDown2"
        Me.NumericUpDown2.Size = New System.Drawing.Size(75, 20)
        Me.NumericUpDown2.TabIndex = 18
        Me.NumericUpDown2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'ButtonFileSelect
        '
        Me.ButtonFileSelect.Location = New System.Drawing.Point(392, 13)
        Me.ButtonFileSelect.Name = "ButtonFileSelect"
        Me.ButtonFileSelect.Size = New System.Drawing.Size(58, 20)
        Me.ButtonFileSelect.TabIndex = 17
        Me.ButtonFileSelect.Text = "Select"
        Me.ButtonFileSelect.UseVisualStyleBackColor = True
        '
        'ComboBoxEndLine1
        '
        Me.ComboBoxEndLine1.FormattingEnabled = True
        Me.ComboBoxEndLine1.Items.AddRange(New Object() {"0x0D 0x0A", "0x0D", "0x0A", "None", "", ""})
        Me.ComboBoxEndLine1.Location = New System.Drawing.Point(90, 93)
        Me.ComboBoxEndLine1.Name = "ComboBoxEndLine1"
        Me.ComboBoxEndLine1.Size = New System.Drawing.Size(82, 21)
        Me.ComboBoxEndLine1.TabIndex = 16
        Me.ComboBoxEndLine1.Text = "0x0D 0x0A"
        '
        'NumericUpDownPeriodInSec1
        '
        Me.NumericUpDownPeriodInSec1.DecimalPlaces = 1
        Me.NumericUpDownPeriodInSec1.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NumericUpDownPeriodInSec1.Location = New System.Drawing.Point(97, 55)
        Me.NumericUpDownPeriodInSec1.Name = "NumericUpDownPeriodInSec1"
        Me.NumericUpDownPeriodInSec1.Size = New System.Drawing.Size(75, 20)
        Me.NumericUpDownPeriodInSec1.TabIndex = 11
        Me.NumericUpDownPeriodInSec1.Value = New Decimal(New Integer() {1, 0, 0, 65536})
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 57)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(83, 13)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "Period (Second)"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(8, 96)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(61, 13)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "End of Line"
        '
        'TextBoxFile
        '
        Me.TextBoxFile.Location = New System.Drawing.Point(59, 13)
        Me.TextBoxFile.Name = "TextBoxFile"
        Me.TextBoxFile.Size = New System.Drawing.Size(327, 20)
        Me.TextBoxFile.TabIndex = 14
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 16)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(47, 13)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "Text file:"
        '
        'TabPageSendFileWhole
        '
        Me.TabPageSendFileWhole.Controls.Add(Me.Label11)
        Me.TabPageSendFileWhole.Controls.Add(Me.ProgressBarSendWhole)
        Me.TabPageSendFileWhole.Controls.Add(Me.ButtonExitWhole)
        Me.TabPageSendFileWhole.Controls.Add(Me.ButtonStartWhole)
        Me.TabPageSendFileWhole.Controls.Add(Me.ButtonSelectWhole)
        Me.TabPageSendFileWhole.Controls.Add(Me.TextBoxWholeFileName)
        Me.TabPageSendFileWhole.Controls.Add(Me.Label10)
        Me.TabPageSendFileWhole.Location = New System.Drawing.Point(4, 22)
        Me.TabPageSendFileWhole.Name = "TabPageSendFileWhole"
        Me.TabPageSendFileWhole.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageSendFileWhole.Size = New System.Drawing.Size(469, 194)
        Me.TabPageSendFileWhole.TabIndex = 2
        Me.TabPageSendFileWhole.Text = "Send File"
        Me.TabPageSendFileWhole.UseVisualStyleBackColor = True
        '
        'ButtonExitWhole
        '
        Me.ButtonExitWhole.Location = New System.Drawing.Point(183, 99)
        Me.ButtonExitWhole.Name = "ButtonExitWhole"
        Me.ButtonExitWhole.Size = New System.Drawing.Size(75, 23)
        Me.ButtonExitWhole.TabIndex = 23
        Me.ButtonExitWhole.Text = "Exit"
        Me.ButtonExitWhole.UseVisualStyleBackColor = True
        '
        'ButtonStartWhole
        '
        Me.ButtonStartWhole.Location = New System.Drawing.Point(63, 99)
        Me.ButtonStartWhole.Name = "ButtonStartWhole"
        Me.ButtonStartWhole.Size = New System.Drawing.Size(75, 23)
        Me.ButtonStartWhole.TabIndex = 24
        Me.ButtonStartWhole.Text = "Start"
        Me.ButtonStartWhole.UseVisualStyleBackColor = True
        '
        'ButtonSelectWhole
        '
        Me.ButtonSelectWhole.Location = New System.Drawing.Point(396, 21)
        Me.ButtonSelectWhole.Name = "ButtonSelectWhole"
        Me.ButtonSelectWhole.Size = New System.Drawing.Size(58, 20)
        Me.ButtonSelectWhole.TabIndex = 20
        Me.ButtonSelectWhole.Text = "Select"
        Me.ButtonSelectWhole.UseVisualStyleBackColor = True
        '
        'TextBoxWholeFileName
        '
        Me.TextBoxWholeFileName.Location = New System.Drawing.Point(63, 21)
        Me.TextBoxWholeFileName.Name = "TextBoxWholeFileName"
        Me.TextBoxWholeFileName.Size = New System.Drawing.Size(327, 20)
        Me.TextBoxWholeFileName.TabIndex = 18
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(10, 24)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(47, 13)
        Me.Label10.TabIndex = 19
        Me.Label10.Text = "Text file:"
        '
        'Timer2
        '
        '
        'OpenFileDialogFile
        '
        Me.OpenFileDialogFile.FileName = "Select File Dialog"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(10, 56)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(51, 13)
        Me.Label11.TabIndex = 26
        Me.Label11.Text = "Progress:"
        '
        'ProgressBarSendWhole
        '
        Me.ProgressBarSendWhole.Location = New System.Drawing.Point(63, 56)
        Me.ProgressBarSendWhole.Name = "ProgressBarSendWhole"
        Me.ProgressBarSendWhole.Size = New System.Drawing.Size(327, 13)
        Me.ProgressBarSendWhole.TabIndex = 25
        '
        'TimerWhole
        '
        '
        'frmSend
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(477, 220)
        Me.Controls.Add(Me.TabControlSend)
        Me.Name = "frmSend"
        Me.Text = "Send Repeat"
        CType(Me.NumericUpDownPeriodInSec, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownRTSTime, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControlSend.ResumeLayout(False)
        Me.TabPageSendString.ResumeLayout(False)
        Me.TabPageSendString.PerformLayout()
        Me.TabPageSendFileByLine.ResumeLayout(False)
        Me.TabPageSendFileByLine.PerformLayout()
        CType(Me.NumericUpDownSendLineNum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownPeriodInSec1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageSendFileWhole.ResumeLayout(False)
        Me.TabPageSendFileWhole.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ButtonExit As System.Windows.Forms.Button
    Friend WithEvents NumericUpDownPeriodInSec As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBoxContent As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ButtonStartStop As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CheckBoxRTS As System.Windows.Forms.CheckBox
    Friend WithEvents NumericUpDownRTSTime As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelRTSEnable As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxEndLine As System.Windows.Forms.ComboBox
    Friend WithEvents TabControlSend As System.Windows.Forms.TabControl
    Friend WithEvents TabPageSendString As System.Windows.Forms.TabPage
    Friend WithEvents TabPageSendFileByLine As System.Windows.Forms.TabPage
    Friend WithEvents ButtonFileSelect As System.Windows.Forms.Button
    Friend WithEvents ComboBoxEndLine1 As System.Windows.Forms.ComboBox
    Friend WithEvents NumericUpDownPeriodInSec1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TextBoxFile As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDownSendLineNum As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents ButtonExit2 As System.Windows.Forms.Button
    Friend WithEvents ButtonSendFile As System.Windows.Forms.Button
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents OpenFileDialogFile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents LabelSendRepeat As System.Windows.Forms.Label
    Friend WithEvents ProgressBarSendFile As System.Windows.Forms.ProgressBar
    Friend WithEvents LabelRepeatedTimes As System.Windows.Forms.Label
    Friend WithEvents TabPageSendFileWhole As System.Windows.Forms.TabPage
    Friend WithEvents ButtonExitWhole As System.Windows.Forms.Button
    Friend WithEvents ButtonStartWhole As System.Windows.Forms.Button
    Friend WithEvents ButtonSelectWhole As System.Windows.Forms.Button
    Friend WithEvents TextBoxWholeFileName As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents ProgressBarSendWhole As System.Windows.Forms.ProgressBar
    Friend WithEvents TimerWhole As System.Windows.Forms.Timer
End Class
