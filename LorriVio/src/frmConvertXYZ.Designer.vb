<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmConvertXYZ
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    Public WithEvents RichTextReference As System.Windows.Forms.RichTextBox
    Public WithEvents CommCancel As System.Windows.Forms.Button
    Public WithEvents ComboY As System.Windows.Forms.ComboBox
    Public WithEvents ComboX As System.Windows.Forms.ComboBox
    Public WithEvents CommOK As System.Windows.Forms.Button
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConvertXYZ))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.RichTextReference = New System.Windows.Forms.RichTextBox
        Me.CommCancel = New System.Windows.Forms.Button
        Me.ComboY = New System.Windows.Forms.ComboBox
        Me.ComboX = New System.Windows.Forms.ComboBox
        Me.CommOK = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.ComboZ = New System.Windows.Forms.ComboBox
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DelimiterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.WordWrapToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.StatusStripAltAdjust = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabelResult = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripProgressBarResult = New System.Windows.Forms.ToolStripProgressBar
        Me.CommonDialog1DSave = New System.Windows.Forms.SaveFileDialog
        Me.ButtonConvertedFile = New System.Windows.Forms.Button
        Me.TextBoxConvertedFile = New System.Windows.Forms.TextBox
        Me.LabelConvertedFile = New System.Windows.Forms.Label
        Me.LabelLineMark = New System.Windows.Forms.Label
        Me.TextBoxLineMarker = New System.Windows.Forms.TextBox
        Me.MenuStrip1.SuspendLayout()
        Me.StatusStripAltAdjust.SuspendLayout()
        Me.SuspendLayout()
        '
        'RichTextReference
        '
        Me.RichTextReference.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextReference.Location = New System.Drawing.Point(8, 24)
        Me.RichTextReference.Name = "RichTextReference"
        Me.RichTextReference.RightMargin = 1396
        Me.RichTextReference.Size = New System.Drawing.Size(489, 153)
        Me.RichTextReference.TabIndex = 0
        Me.RichTextReference.Text = ""
        Me.RichTextReference.WordWrap = False
        '
        'CommCancel
        '
        Me.CommCancel.BackColor = System.Drawing.SystemColors.Control
        Me.CommCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.CommCancel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CommCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CommCancel.Location = New System.Drawing.Point(297, 318)
        Me.CommCancel.Name = "CommCancel"
        Me.CommCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CommCancel.Size = New System.Drawing.Size(79, 31)
        Me.CommCancel.TabIndex = 7
        Me.CommCancel.Text = "&Cancel"
        Me.CommCancel.UseVisualStyleBackColor = False
        '
        'ComboY
        '
        Me.ComboY.BackColor = System.Drawing.SystemColors.Window
        Me.ComboY.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboY.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboY.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboY.Location = New System.Drawing.Point(176, 245)
        Me.ComboY.Name = "ComboY"
        Me.ComboY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboY.Size = New System.Drawing.Size(137, 22)
        Me.ComboY.TabIndex = 2
        '
        'ComboX
        '
        Me.ComboX.BackColor = System.Drawing.SystemColors.Window
        Me.ComboX.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboX.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboX.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboX.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboX.Location = New System.Drawing.Point(8, 245)
        Me.ComboX.Name = "ComboX"
        Me.ComboX.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboX.Size = New System.Drawing.Size(137, 22)
        Me.ComboX.TabIndex = 1
        '
        'CommOK
        '
        Me.CommOK.BackColor = System.Drawing.SystemColors.Control
        Me.CommOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.CommOK.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CommOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CommOK.Location = New System.Drawing.Point(110, 318)
        Me.CommOK.Name = "CommOK"
        Me.CommOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CommOK.Size = New System.Drawing.Size(73, 31)
        Me.CommOK.TabIndex = 6
        Me.CommOK.Text = "&Convert"
        Me.CommOK.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(8, 8)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(112, 17)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "First 50 lines of the file"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(173, 225)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(105, 17)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Select Column For Y"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(343, 225)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(137, 17)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Select Column For Z"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(5, 225)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(105, 17)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Select Column For X"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(5, 180)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(201, 17)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "From the first line of data:"
        '
        'ComboZ
        '
        Me.ComboZ.BackColor = System.Drawing.SystemColors.Window
        Me.ComboZ.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboZ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboZ.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboZ.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboZ.Location = New System.Drawing.Point(346, 245)
        Me.ComboZ.Name = "ComboZ"
        Me.ComboZ.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboZ.Size = New System.Drawing.Size(137, 22)
        Me.ComboZ.TabIndex = 3
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(504, 24)
        Me.MenuStrip1.TabIndex = 57
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenToolStripMenuItem, Me.DelimiterToolStripMenuItem, Me.WordWrapToolStripMenuItem, Me.ToolStripSeparator1, Me.ExitToolStripMenuItem})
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
        'DelimiterToolStripMenuItem
        '
        Me.DelimiterToolStripMenuItem.Name = "DelimiterToolStripMenuItem"
        Me.DelimiterToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.DelimiterToolStripMenuItem.Text = "Field Delimiter"
        '
        'WordWrapToolStripMenuItem
        '
        Me.WordWrapToolStripMenuItem.CheckOnClick = True
        Me.WordWrapToolStripMenuItem.Name = "WordWrapToolStripMenuItem"
        Me.WordWrapToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.WordWrapToolStripMenuItem.Text = "Word wrap"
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
        'StatusStripAltAdjust
        '
        Me.StatusStripAltAdjust.GripStyle = System.Windows.Forms.ToolStripGripStyle.Visible
        Me.StatusStripAltAdjust.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabelResult, Me.ToolStripProgressBarResult})
        Me.StatusStripAltAdjust.Location = New System.Drawing.Point(0, 360)
        Me.StatusStripAltAdjust.Name = "StatusStripAltAdjust"
        Me.StatusStripAltAdjust.Size = New System.Drawing.Size(504, 24)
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
        Me.ToolStripProgressBarResult.Size = New System.Drawing.Size(350, 18)
        Me.ToolStripProgressBarResult.Step = 1
        Me.ToolStripProgressBarResult.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.ToolStripProgressBarResult.Tag = "5"
        '
        'ButtonConvertedFile
        '
        Me.ButtonConvertedFile.Image = CType(resources.GetObject("ButtonConvertedFile.Image"), System.Drawing.Image)
        Me.ButtonConvertedFile.Location = New System.Drawing.Point(472, 282)
        Me.ButtonConvertedFile.Name = "ButtonConvertedFile"
        Me.ButtonConvertedFile.Size = New System.Drawing.Size(24, 22)
        Me.ButtonConvertedFile.TabIndex = 5
        Me.ButtonConvertedFile.UseVisualStyleBackColor = True
        '
        'TextBoxConvertedFile
        '
        Me.TextBoxConvertedFile.Location = New System.Drawing.Point(90, 284)
        Me.TextBoxConvertedFile.Name = "TextBoxConvertedFile"
        Me.TextBoxConvertedFile.Size = New System.Drawing.Size(376, 20)
        Me.TextBoxConvertedFile.TabIndex = 4
        '
        'LabelConvertedFile
        '
        Me.LabelConvertedFile.AutoSize = True
        Me.LabelConvertedFile.Location = New System.Drawing.Point(5, 287)
        Me.LabelConvertedFile.Name = "LabelConvertedFile"
        Me.LabelConvertedFile.Size = New System.Drawing.Size(79, 14)
        Me.LabelConvertedFile.TabIndex = 144
        Me.LabelConvertedFile.Text = "Converted File:"
        '
        'LabelLineMark
        '
        Me.LabelLineMark.AutoSize = True
        Me.LabelLineMark.Location = New System.Drawing.Point(5, 201)
        Me.LabelLineMark.Name = "LabelLineMark"
        Me.LabelLineMark.Size = New System.Drawing.Size(101, 14)
        Me.LabelLineMark.TabIndex = 145
        Me.LabelLineMark.Text = "Survey Line Marker"
        '
        'TextBoxLineMarker
        '
        Me.TextBoxLineMarker.Location = New System.Drawing.Point(122, 198)
        Me.TextBoxLineMarker.Name = "TextBoxLineMarker"
        Me.TextBoxLineMarker.Size = New System.Drawing.Size(361, 20)
        Me.TextBoxLineMarker.TabIndex = 146
        Me.TextBoxLineMarker.Text = "line"
        '
        'frmConvertXYZ
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(504, 384)
        Me.Controls.Add(Me.TextBoxLineMarker)
        Me.Controls.Add(Me.LabelLineMark)
        Me.Controls.Add(Me.LabelConvertedFile)
        Me.Controls.Add(Me.ButtonConvertedFile)
        Me.Controls.Add(Me.TextBoxConvertedFile)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.StatusStripAltAdjust)
        Me.Controls.Add(Me.ComboZ)
        Me.Controls.Add(Me.RichTextReference)
        Me.Controls.Add(Me.CommCancel)
        Me.Controls.Add(Me.ComboY)
        Me.Controls.Add(Me.ComboX)
        Me.Controls.Add(Me.CommOK)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmConvertXYZ"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "File Format Converter to Geosoft XYZ "
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.StatusStripAltAdjust.ResumeLayout(False)
        Me.StatusStripAltAdjust.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents ComboZ As System.Windows.Forms.ComboBox
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DelimiterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusStripAltAdjust As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabelResult As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripProgressBarResult As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents CommonDialog1DSave As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ButtonConvertedFile As System.Windows.Forms.Button
    Friend WithEvents TextBoxConvertedFile As System.Windows.Forms.TextBox
    Friend WithEvents LabelConvertedFile As System.Windows.Forms.Label
    Friend WithEvents WordWrapToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LabelLineMark As System.Windows.Forms.Label
    Friend WithEvents TextBoxLineMarker As System.Windows.Forms.TextBox
End Class
