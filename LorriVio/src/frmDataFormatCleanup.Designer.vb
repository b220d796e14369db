<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDataFormatCleanup
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.RichTextReference = New System.Windows.Forms.RichTextBox
        Me.CommCancel = New System.Windows.Forms.Button
        Me.ButtonSave = New System.Windows.Forms.Button
        Me.CommOK = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.CommMOBILEopen = New System.Windows.Forms.Button
        Me.txtOrignalfile = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.WordWrapToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.StatusStripAltAdjust = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabelResult = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripProgressBarResult = New System.Windows.Forms.ToolStripProgressBar
        Me.CommonDialog1DSave = New System.Windows.Forms.SaveFileDialog
        Me.GroupBoxOptions = New System.Windows.Forms.GroupBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.RadioButtonLF = New System.Windows.Forms.RadioButton
        Me.RadioButtonCR = New System.Windows.Forms.RadioButton
        Me.RadioButtonCRLF = New System.Windows.Forms.RadioButton
        Me.RadioButtonOriginal = New System.Windows.Forms.RadioButton
        Me.CheckBoxReplaceLine = New System.Windows.Forms.CheckBox
        Me.CheckBoxRemoveEmpty = New System.Windows.Forms.CheckBox
        Me.CheckBoxOverwrite = New System.Windows.Forms.CheckBox
        Me.CommonDialog1Open = New System.Windows.Forms.OpenFileDialog
        Me.MenuStrip1.SuspendLayout()
        Me.StatusStripAltAdjust.SuspendLayout()
        Me.GroupBoxOptions.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'RichTextReference
        '
        Me.RichTextReference.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextReference.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextReference.Location = New System.Drawing.Point(2, 58)
        Me.RichTextReference.Name = "RichTextReference"
        Me.RichTextReference.Size = New System.Drawing.Size(603, 189)
        Me.RichTextReference.TabIndex = 31
        Me.RichTextReference.Text = ""
        '
        'CommCancel
        '
        Me.CommCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CommCancel.BackColor = System.Drawing.SystemColors.Control
        Me.CommCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.CommCancel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CommCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CommCancel.Location = New System.Drawing.Point(495, 331)
        Me.CommCancel.Name = "CommCancel"
        Me.CommCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CommCancel.Size = New System.Drawing.Size(104, 33)
        Me.CommCancel.TabIndex = 27
        Me.CommCancel.Text = "&Close"
        Me.CommCancel.UseVisualStyleBackColor = False
        '
        'ButtonSave
        '
        Me.ButtonSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonSave.BackColor = System.Drawing.SystemColors.Control
        Me.ButtonSave.Cursor = System.Windows.Forms.Cursors.Default
        Me.ButtonSave.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ButtonSave.Location = New System.Drawing.Point(291, 331)
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ButtonSave.Size = New System.Drawing.Size(96, 33)
        Me.ButtonSave.TabIndex = 29
        Me.ButtonSave.Text = "&Save"
        Me.ButtonSave.UseVisualStyleBackColor = False
        Me.ButtonSave.Visible = False
        '
        'CommOK
        '
        Me.CommOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CommOK.BackColor = System.Drawing.SystemColors.Control
        Me.CommOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.CommOK.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CommOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CommOK.Location = New System.Drawing.Point(393, 331)
        Me.CommOK.Name = "CommOK"
        Me.CommOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CommOK.Size = New System.Drawing.Size(96, 33)
        Me.CommOK.TabIndex = 28
        Me.CommOK.Text = "&Cleanup"
        Me.CommOK.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(-247, -61)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(112, 22)
        Me.Label6.TabIndex = 30
        Me.Label6.Text = "First 50 lines of the file"
        '
        'CommMOBILEopen
        '
        Me.CommMOBILEopen.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CommMOBILEopen.BackColor = System.Drawing.SystemColors.Control
        Me.CommMOBILEopen.Cursor = System.Windows.Forms.Cursors.Default
        Me.CommMOBILEopen.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CommMOBILEopen.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CommMOBILEopen.Location = New System.Drawing.Point(539, 27)
        Me.CommMOBILEopen.Name = "CommMOBILEopen"
        Me.CommMOBILEopen.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CommMOBILEopen.Size = New System.Drawing.Size(66, 25)
        Me.CommMOBILEopen.TabIndex = 32
        Me.CommMOBILEopen.Text = "Select"
        Me.CommMOBILEopen.UseVisualStyleBackColor = False
        '
        'txtOrignalfile
        '
        Me.txtOrignalfile.AcceptsReturn = True
        Me.txtOrignalfile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtOrignalfile.BackColor = System.Drawing.SystemColors.Window
        Me.txtOrignalfile.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtOrignalfile.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOrignalfile.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtOrignalfile.Location = New System.Drawing.Point(70, 29)
        Me.txtOrignalfile.MaxLength = 0
        Me.txtOrignalfile.Name = "txtOrignalfile"
        Me.txtOrignalfile.ReadOnly = True
        Me.txtOrignalfile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtOrignalfile.Size = New System.Drawing.Size(463, 20)
        Me.txtOrignalfile.TabIndex = 33
        Me.txtOrignalfile.TabStop = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(-1, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(65, 20)
        Me.Label1.TabIndex = 34
        Me.Label1.Text = "Orignal File:"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(611, 24)
        Me.MenuStrip1.TabIndex = 57
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenToolStripMenuItem, Me.WordWrapToolStripMenuItem, Me.ToolStripSeparator1, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(132, 22)
        Me.OpenToolStripMenuItem.Text = "Open"
        '
        'WordWrapToolStripMenuItem
        '
        Me.WordWrapToolStripMenuItem.CheckOnClick = True
        Me.WordWrapToolStripMenuItem.Name = "WordWrapToolStripMenuItem"
        Me.WordWrapToolStripMenuItem.Size = New System.Drawing.Size(132, 22)
        Me.WordWrapToolStripMenuItem.Text = "Word wrap"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(129, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(132, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'StatusStripAltAdjust
        '
        Me.StatusStripAltAdjust.GripStyle = System.Windows.Forms.ToolStripGripStyle.Visible
        Me.StatusStripAltAdjust.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabelResult, Me.ToolStripProgressBarResult})
        Me.StatusStripAltAdjust.Location = New System.Drawing.Point(0, 367)
        Me.StatusStripAltAdjust.Name = "StatusStripAltAdjust"
        Me.StatusStripAltAdjust.Size = New System.Drawing.Size(611, 24)
        Me.StatusStripAltAdjust.SizingGrip = False
        Me.StatusStripAltAdjust.TabIndex = 56
        '
        'ToolStripStatusLabelResult
        '
        Me.ToolStripStatusLabelResult.AutoSize = False
        Me.ToolStripStatusLabelResult.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.ToolStripStatusLabelResult.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripStatusLabelResult.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripStatusLabelResult.Name = "ToolStripStatusLabelResult"
        Me.ToolStripStatusLabelResult.Size = New System.Drawing.Size(150, 19)
        Me.ToolStripStatusLabelResult.Tag = "1"
        Me.ToolStripStatusLabelResult.Text = "Result:"
        Me.ToolStripStatusLabelResult.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripProgressBarResult
        '
        Me.ToolStripProgressBarResult.AutoSize = False
        Me.ToolStripProgressBarResult.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.ToolStripProgressBarResult.Name = "ToolStripProgressBarResult"
        Me.ToolStripProgressBarResult.Size = New System.Drawing.Size(590, 18)
        Me.ToolStripProgressBarResult.Step = 1
        Me.ToolStripProgressBarResult.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.ToolStripProgressBarResult.Tag = "5"
        '
        'GroupBoxOptions
        '
        Me.GroupBoxOptions.Controls.Add(Me.GroupBox1)
        Me.GroupBoxOptions.Controls.Add(Me.CheckBoxReplaceLine)
        Me.GroupBoxOptions.Controls.Add(Me.CheckBoxOverwrite)
        Me.GroupBoxOptions.Controls.Add(Me.CheckBoxRemoveEmpty)
        Me.GroupBoxOptions.Location = New System.Drawing.Point(3, 253)
        Me.GroupBoxOptions.Name = "GroupBoxOptions"
        Me.GroupBoxOptions.Size = New System.Drawing.Size(602, 72)
        Me.GroupBoxOptions.TabIndex = 58
        Me.GroupBoxOptions.TabStop = False
        Me.GroupBoxOptions.Text = "Cleanup Options"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RadioButtonLF)
        Me.GroupBox1.Controls.Add(Me.RadioButtonCR)
        Me.GroupBox1.Controls.Add(Me.RadioButtonCRLF)
        Me.GroupBox1.Controls.Add(Me.RadioButtonOriginal)
        Me.GroupBox1.Location = New System.Drawing.Point(319, 19)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(277, 40)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Change end of line to:"
        '
        'RadioButtonLF
        '
        Me.RadioButtonLF.AutoSize = True
        Me.RadioButtonLF.Location = New System.Drawing.Point(215, 20)
        Me.RadioButtonLF.Name = "RadioButtonLF"
        Me.RadioButtonLF.Size = New System.Drawing.Size(37, 17)
        Me.RadioButtonLF.TabIndex = 0
        Me.RadioButtonLF.Text = "LF"
        Me.RadioButtonLF.UseVisualStyleBackColor = True
        '
        'RadioButtonCR
        '
        Me.RadioButtonCR.AutoSize = True
        Me.RadioButtonCR.Location = New System.Drawing.Point(169, 20)
        Me.RadioButtonCR.Name = "RadioButtonCR"
        Me.RadioButtonCR.Size = New System.Drawing.Size(40, 17)
        Me.RadioButtonCR.TabIndex = 0
        Me.RadioButtonCR.Text = "CR"
        Me.RadioButtonCR.UseVisualStyleBackColor = True
        '
        'RadioButtonCRLF
        '
        Me.RadioButtonCRLF.AutoSize = True
        Me.RadioButtonCRLF.Location = New System.Drawing.Point(105, 20)
        Me.RadioButtonCRLF.Name = "RadioButtonCRLF"
        Me.RadioButtonCRLF.Size = New System.Drawing.Size(58, 17)
        Me.RadioButtonCRLF.TabIndex = 0
        Me.RadioButtonCRLF.Text = "CR+LF"
        Me.RadioButtonCRLF.UseVisualStyleBackColor = True
        '
        'RadioButtonOriginal
        '
        Me.RadioButtonOriginal.AutoSize = True
        Me.RadioButtonOriginal.Checked = True
        Me.RadioButtonOriginal.Location = New System.Drawing.Point(13, 20)
        Me.RadioButtonOriginal.Name = "RadioButtonOriginal"
        Me.RadioButtonOriginal.Size = New System.Drawing.Size(86, 17)
        Me.RadioButtonOriginal.TabIndex = 0
        Me.RadioButtonOriginal.TabStop = True
        Me.RadioButtonOriginal.Text = "Keep original"
        Me.RadioButtonOriginal.UseVisualStyleBackColor = True
        '
        'CheckBoxReplaceLine
        '
        Me.CheckBoxReplaceLine.AutoSize = True
        Me.CheckBoxReplaceLine.Checked = True
        Me.CheckBoxReplaceLine.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxReplaceLine.Location = New System.Drawing.Point(10, 42)
        Me.CheckBoxReplaceLine.Name = "CheckBoxReplaceLine"
        Me.CheckBoxReplaceLine.Size = New System.Drawing.Size(151, 17)
        Me.CheckBoxReplaceLine.TabIndex = 0
        Me.CheckBoxReplaceLine.Text = "Replace ""/line"" with ""line"""
        Me.CheckBoxReplaceLine.UseVisualStyleBackColor = True
        '
        'CheckBoxRemoveEmpty
        '
        Me.CheckBoxRemoveEmpty.AutoSize = True
        Me.CheckBoxRemoveEmpty.Checked = True
        Me.CheckBoxRemoveEmpty.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxRemoveEmpty.Location = New System.Drawing.Point(10, 19)
        Me.CheckBoxRemoveEmpty.Name = "CheckBoxRemoveEmpty"
        Me.CheckBoxRemoveEmpty.Size = New System.Drawing.Size(121, 17)
        Me.CheckBoxRemoveEmpty.TabIndex = 0
        Me.CheckBoxRemoveEmpty.Text = "Remove empty lines"
        Me.CheckBoxRemoveEmpty.UseVisualStyleBackColor = True
        '
        'CheckBoxOverwrite
        '
        Me.CheckBoxOverwrite.AutoSize = True
        Me.CheckBoxOverwrite.Checked = True
        Me.CheckBoxOverwrite.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxOverwrite.Location = New System.Drawing.Point(167, 19)
        Me.CheckBoxOverwrite.Name = "CheckBoxOverwrite"
        Me.CheckBoxOverwrite.Size = New System.Drawing.Size(123, 17)
        Me.CheckBoxOverwrite.TabIndex = 0
        Me.CheckBoxOverwrite.Text = "Overwrite original file"
        Me.CheckBoxOverwrite.UseVisualStyleBackColor = True
        '
        'frmDataFormatCleanup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(611, 391)
        Me.Controls.Add(Me.GroupBoxOptions)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.StatusStripAltAdjust)
        Me.Controls.Add(Me.CommMOBILEopen)
        Me.Controls.Add(Me.txtOrignalfile)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.RichTextReference)
        Me.Controls.Add(Me.CommCancel)
        Me.Controls.Add(Me.ButtonSave)
        Me.Controls.Add(Me.CommOK)
        Me.Controls.Add(Me.Label6)
        Me.Name = "frmDataFormatCleanup"
        Me.Text = "Data Format Cleanup"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.StatusStripAltAdjust.ResumeLayout(False)
        Me.StatusStripAltAdjust.PerformLayout()
        Me.GroupBoxOptions.ResumeLayout(False)
        Me.GroupBoxOptions.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents RichTextReference As System.Windows.Forms.RichTextBox
    Public WithEvents CommCancel As System.Windows.Forms.Button
    Public WithEvents ButtonSave As System.Windows.Forms.Button
    Public WithEvents CommOK As System.Windows.Forms.Button
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents CommMOBILEopen As System.Windows.Forms.Button
    Public WithEvents txtOrignalfile As System.Windows.Forms.TextBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WordWrapToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusStripAltAdjust As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabelResult As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripProgressBarResult As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents CommonDialog1DSave As System.Windows.Forms.SaveFileDialog
    Friend WithEvents GroupBoxOptions As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButtonLF As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonCR As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonCRLF As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonOriginal As System.Windows.Forms.RadioButton
    Friend WithEvents CheckBoxReplaceLine As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxRemoveEmpty As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxOverwrite As System.Windows.Forms.CheckBox
    Public WithEvents CommonDialog1Open As System.Windows.Forms.OpenFileDialog
End Class
