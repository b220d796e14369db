<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGPScorrect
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGPScorrect))
        Me.FileOpen = New System.Windows.Forms.Button
        Me.txtMOBfile = New System.Windows.Forms.TextBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.dist = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox
        Me.RichTextReference = New System.Windows.Forms.RichTextBox
        Me.ComboUTMY = New System.Windows.Forms.ComboBox
        Me.ComboUTMX = New System.Windows.Forms.ComboBox
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DelimeterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'FileOpen
        '
        Me.FileOpen.BackColor = System.Drawing.SystemColors.Control
        Me.FileOpen.Cursor = System.Windows.Forms.Cursors.Default
        Me.FileOpen.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FileOpen.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FileOpen.Location = New System.Drawing.Point(435, 88)
        Me.FileOpen.Name = "FileOpen"
        Me.FileOpen.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FileOpen.Size = New System.Drawing.Size(53, 25)
        Me.FileOpen.TabIndex = 19
        Me.FileOpen.Text = "Open"
        Me.FileOpen.UseVisualStyleBackColor = False
        '
        'txtMOBfile
        '
        Me.txtMOBfile.AcceptsReturn = True
        Me.txtMOBfile.BackColor = System.Drawing.SystemColors.Window
        Me.txtMOBfile.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMOBfile.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMOBfile.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMOBfile.Location = New System.Drawing.Point(12, 90)
        Me.txtMOBfile.MaxLength = 0
        Me.txtMOBfile.Name = "txtMOBfile"
        Me.txtMOBfile.ReadOnly = True
        Me.txtMOBfile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMOBfile.Size = New System.Drawing.Size(405, 20)
        Me.txtMOBfile.TabIndex = 20
        Me.txtMOBfile.TabStop = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.Control
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button1.Location = New System.Drawing.Point(435, 325)
        Me.Button1.Name = "Button1"
        Me.Button1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button1.Size = New System.Drawing.Size(53, 25)
        Me.Button1.TabIndex = 21
        Me.Button1.Text = "Correct"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'dist
        '
        Me.dist.Location = New System.Drawing.Point(401, 299)
        Me.dist.Name = "dist"
        Me.dist.Size = New System.Drawing.Size(42, 20)
        Me.dist.TabIndex = 22
        Me.dist.Text = "5.3"
        Me.dist.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(339, 281)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(161, 13)
        Me.Label1.TabIndex = 23
        Me.Label1.Text = "Dist. between GPS && Sensors(m)"
        '
        'RichTextBox1
        '
        Me.RichTextBox1.Location = New System.Drawing.Point(12, 23)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.Size = New System.Drawing.Size(476, 51)
        Me.RichTextBox1.TabIndex = 25
        Me.RichTextBox1.Text = resources.GetString("RichTextBox1.Text")
        '
        'RichTextReference
        '
        Me.RichTextReference.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichTextReference.Location = New System.Drawing.Point(12, 119)
        Me.RichTextReference.Name = "RichTextReference"
        Me.RichTextReference.RightMargin = 1396
        Me.RichTextReference.Size = New System.Drawing.Size(476, 153)
        Me.RichTextReference.TabIndex = 29
        Me.RichTextReference.Text = ""
        '
        'ComboUTMY
        '
        Me.ComboUTMY.BackColor = System.Drawing.SystemColors.Window
        Me.ComboUTMY.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboUTMY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboUTMY.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboUTMY.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboUTMY.Location = New System.Drawing.Point(211, 297)
        Me.ComboUTMY.Name = "ComboUTMY"
        Me.ComboUTMY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboUTMY.Size = New System.Drawing.Size(127, 22)
        Me.ComboUTMY.TabIndex = 27
        '
        'ComboUTMX
        '
        Me.ComboUTMX.BackColor = System.Drawing.SystemColors.Window
        Me.ComboUTMX.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboUTMX.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboUTMX.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboUTMX.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboUTMX.Location = New System.Drawing.Point(14, 297)
        Me.ComboUTMX.Name = "ComboUTMX"
        Me.ComboUTMX.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboUTMX.Size = New System.Drawing.Size(127, 22)
        Me.ComboUTMX.TabIndex = 26
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(500, 24)
        Me.MenuStrip1.TabIndex = 30
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenToolStripMenuItem, Me.DelimeterToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(122, 22)
        Me.OpenToolStripMenuItem.Text = "Open"
        '
        'DelimeterToolStripMenuItem
        '
        Me.DelimeterToolStripMenuItem.Name = "DelimeterToolStripMenuItem"
        Me.DelimeterToolStripMenuItem.Size = New System.Drawing.Size(122, 22)
        Me.DelimeterToolStripMenuItem.Text = "Delimiter"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(122, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(48, 281)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 13)
        Me.Label2.TabIndex = 31
        Me.Label2.Text = "UTM X"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(249, 281)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 13)
        Me.Label3.TabIndex = 32
        Me.Label3.Text = "UTM Y"
        '
        'frmGPScorrect
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(500, 358)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.RichTextReference)
        Me.Controls.Add(Me.ComboUTMY)
        Me.Controls.Add(Me.ComboUTMX)
        Me.Controls.Add(Me.RichTextBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.dist)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.FileOpen)
        Me.Controls.Add(Me.txtMOBfile)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmGPScorrect"
        Me.Text = "GPS correct for Mag lag"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents FileOpen As System.Windows.Forms.Button
    Public WithEvents txtMOBfile As System.Windows.Forms.TextBox
    Public WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents dist As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Public WithEvents RichTextReference As System.Windows.Forms.RichTextBox
    Public WithEvents ComboUTMY As System.Windows.Forms.ComboBox
    Public WithEvents ComboUTMX As System.Windows.Forms.ComboBox
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DelimeterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
