<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDefineDatum
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents txtName As System.Windows.Forms.TextBox
    Public WithEvents CommOK As System.Windows.Forms.Button
    Public WithEvents txt_dz As System.Windows.Forms.TextBox
    Public WithEvents txt_dy As System.Windows.Forms.TextBox
    Public WithEvents txt_dx As System.Windows.Forms.TextBox
    Public WithEvents txtInvFlat As System.Windows.Forms.TextBox
    Public WithEvents txtSemiMajor As System.Windows.Forms.TextBox
    Public WithEvents Line4 As System.Windows.Forms.Label
    Public WithEvents Line3 As System.Windows.Forms.Label
    Public WithEvents Line2 As System.Windows.Forms.Label
    Public WithEvents Line1 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDefineDatum))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.txtName = New System.Windows.Forms.TextBox()
		Me.CommOK = New System.Windows.Forms.Button()
		Me.txt_dz = New System.Windows.Forms.TextBox()
		Me.txt_dy = New System.Windows.Forms.TextBox()
		Me.txt_dx = New System.Windows.Forms.TextBox()
		Me.txtInvFlat = New System.Windows.Forms.TextBox()
		Me.txtSemiMajor = New System.Windows.Forms.TextBox()
		Me.Line4 = New System.Windows.Forms.Label()
		Me.Line3 = New System.Windows.Forms.Label()
		Me.Line2 = New System.Windows.Forms.Label()
		Me.Line1 = New System.Windows.Forms.Label()
		Me.Label7 = New System.Windows.Forms.Label()
		Me.Label6 = New System.Windows.Forms.Label()
		Me.Label5 = New System.Windows.Forms.Label()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.SuspendLayout()
		'
		'txtName
		'
		Me.txtName.AcceptsReturn = True
		Me.txtName.BackColor = System.Drawing.SystemColors.Window
		Me.txtName.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtName.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtName.Location = New System.Drawing.Point(123, 138)
		Me.txtName.MaxLength = 0
		Me.txtName.Name = "txtName"
		Me.txtName.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtName.Size = New System.Drawing.Size(112, 20)
		Me.txtName.TabIndex = 5
		Me.txtName.Text = "Text1"
		'
		'CommOK
		'
		Me.CommOK.BackColor = System.Drawing.SystemColors.Control
		Me.CommOK.Cursor = System.Windows.Forms.Cursors.Default
		Me.CommOK.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CommOK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CommOK.Location = New System.Drawing.Point(116, 171)
		Me.CommOK.Name = "CommOK"
		Me.CommOK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CommOK.Size = New System.Drawing.Size(55, 22)
		Me.CommOK.TabIndex = 6
		Me.CommOK.Text = "&OK"
		Me.CommOK.UseVisualStyleBackColor = False
		'
		'txt_dz
		'
		Me.txt_dz.AcceptsReturn = True
		Me.txt_dz.BackColor = System.Drawing.SystemColors.Window
		Me.txt_dz.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txt_dz.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txt_dz.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txt_dz.Location = New System.Drawing.Point(123, 114)
		Me.txt_dz.MaxLength = 0
		Me.txt_dz.Name = "txt_dz"
		Me.txt_dz.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txt_dz.Size = New System.Drawing.Size(34, 20)
		Me.txt_dz.TabIndex = 4
		Me.txt_dz.Text = "Text1"
		'
		'txt_dy
		'
		Me.txt_dy.AcceptsReturn = True
		Me.txt_dy.BackColor = System.Drawing.SystemColors.Window
		Me.txt_dy.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txt_dy.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txt_dy.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txt_dy.Location = New System.Drawing.Point(123, 90)
		Me.txt_dy.MaxLength = 0
		Me.txt_dy.Name = "txt_dy"
		Me.txt_dy.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txt_dy.Size = New System.Drawing.Size(34, 20)
		Me.txt_dy.TabIndex = 3
		Me.txt_dy.Text = "Text1"
		'
		'txt_dx
		'
		Me.txt_dx.AcceptsReturn = True
		Me.txt_dx.BackColor = System.Drawing.SystemColors.Window
		Me.txt_dx.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txt_dx.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txt_dx.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txt_dx.Location = New System.Drawing.Point(123, 66)
		Me.txt_dx.MaxLength = 0
		Me.txt_dx.Name = "txt_dx"
		Me.txt_dx.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txt_dx.Size = New System.Drawing.Size(34, 20)
		Me.txt_dx.TabIndex = 2
		Me.txt_dx.Text = "Text1"
		'
		'txtInvFlat
		'
		Me.txtInvFlat.AcceptsReturn = True
		Me.txtInvFlat.BackColor = System.Drawing.SystemColors.Window
		Me.txtInvFlat.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtInvFlat.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtInvFlat.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtInvFlat.Location = New System.Drawing.Point(123, 39)
		Me.txtInvFlat.MaxLength = 0
		Me.txtInvFlat.Name = "txtInvFlat"
		Me.txtInvFlat.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtInvFlat.Size = New System.Drawing.Size(112, 20)
		Me.txtInvFlat.TabIndex = 1
		Me.txtInvFlat.Text = "Text1"
		'
		'txtSemiMajor
		'
		Me.txtSemiMajor.AcceptsReturn = True
		Me.txtSemiMajor.BackColor = System.Drawing.SystemColors.Window
		Me.txtSemiMajor.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtSemiMajor.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtSemiMajor.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtSemiMajor.Location = New System.Drawing.Point(123, 12)
		Me.txtSemiMajor.MaxLength = 0
		Me.txtSemiMajor.Name = "txtSemiMajor"
		Me.txtSemiMajor.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtSemiMajor.Size = New System.Drawing.Size(112, 20)
		Me.txtSemiMajor.TabIndex = 0
		Me.txtSemiMajor.Text = "Text1"
		'
		'Line4
		'
		Me.Line4.BackColor = System.Drawing.SystemColors.WindowText
		Me.Line4.Location = New System.Drawing.Point(168, 75)
		Me.Line4.Name = "Line4"
		Me.Line4.Size = New System.Drawing.Size(1, 48)
		Me.Line4.TabIndex = 7
		'
		'Line3
		'
		Me.Line3.BackColor = System.Drawing.SystemColors.WindowText
		Me.Line3.Location = New System.Drawing.Point(159, 123)
		Me.Line3.Name = "Line3"
		Me.Line3.Size = New System.Drawing.Size(9, 1)
		Me.Line3.TabIndex = 8
		'
		'Line2
		'
		Me.Line2.BackColor = System.Drawing.SystemColors.WindowText
		Me.Line2.Location = New System.Drawing.Point(159, 99)
		Me.Line2.Name = "Line2"
		Me.Line2.Size = New System.Drawing.Size(18, 1)
		Me.Line2.TabIndex = 9
		'
		'Line1
		'
		Me.Line1.BackColor = System.Drawing.SystemColors.WindowText
		Me.Line1.Location = New System.Drawing.Point(159, 75)
		Me.Line1.Name = "Line1"
		Me.Line1.Size = New System.Drawing.Size(9, 1)
		Me.Line1.TabIndex = 10
		'
		'Label7
		'
		Me.Label7.BackColor = System.Drawing.SystemColors.Control
		Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label7.Location = New System.Drawing.Point(87, 144)
		Me.Label7.Name = "Label7"
		Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label7.Size = New System.Drawing.Size(34, 13)
		Me.Label7.TabIndex = 13
		Me.Label7.Text = "Name"
		'
		'Label6
		'
		Me.Label6.BackColor = System.Drawing.SystemColors.Control
		Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.Location = New System.Drawing.Point(180, 93)
		Me.Label6.Name = "Label6"
		Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label6.Size = New System.Drawing.Size(85, 16)
		Me.Label6.TabIndex = 12
		Me.Label6.Text = "Local to WGS84"
		'
		'Label5
		'
		Me.Label5.BackColor = System.Drawing.SystemColors.Control
		Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Location = New System.Drawing.Point(96, 117)
		Me.Label5.Name = "Label5"
		Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label5.Size = New System.Drawing.Size(22, 16)
		Me.Label5.TabIndex = 11
		Me.Label5.Text = "dz"
		'
		'Label4
		'
		Me.Label4.BackColor = System.Drawing.SystemColors.Control
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(96, 93)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(22, 16)
		Me.Label4.TabIndex = 10
		Me.Label4.Text = "dy"
		'
		'Label3
		'
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(96, 72)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(22, 16)
		Me.Label3.TabIndex = 9
		Me.Label3.Text = "dx"
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(12, 42)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(112, 16)
		Me.Label2.TabIndex = 8
		Me.Label2.Text = "Inverse flattening (1/f)"
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(48, 18)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(73, 13)
		Me.Label1.TabIndex = 7
		Me.Label1.Text = "Semi-Major (a)"
		'
		'frmDefineDatum
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(286, 205)
		Me.Controls.Add(Me.txtName)
		Me.Controls.Add(Me.CommOK)
		Me.Controls.Add(Me.txt_dz)
		Me.Controls.Add(Me.txt_dy)
		Me.Controls.Add(Me.txt_dx)
		Me.Controls.Add(Me.txtInvFlat)
		Me.Controls.Add(Me.txtSemiMajor)
		Me.Controls.Add(Me.Line4)
		Me.Controls.Add(Me.Line3)
		Me.Controls.Add(Me.Line2)
		Me.Controls.Add(Me.Line1)
		Me.Controls.Add(Me.Label7)
		Me.Controls.Add(Me.Label6)
		Me.Controls.Add(Me.Label5)
		Me.Controls.Add(Me.Label4)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.Label1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(3, 22)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmDefineDatum"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Define Custom Datum"
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region
End Class
