<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Friend Class frmFilters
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
    Public WithEvents CheckNOISE As System.Windows.Forms.CheckBox
    Public WithEvents OptionForthDiff As System.Windows.Forms.RadioButton
    Public WithEvents OptionHighPass As System.Windows.Forms.RadioButton
    Public WithEvents OptionLowPass As System.Windows.Forms.RadioButton
    Public CommonDialog1FOpen As System.Windows.Forms.OpenFileDialog
    Public CommonDialog1FSave As System.Windows.Forms.SaveFileDialog
    Public WithEvents ProgressBar1 As AxComctlLib.AxProgressBar
    Public WithEvents CommCancel As System.Windows.Forms.Button
    Public WithEvents ComboWeight As System.Windows.Forms.ComboBox
    Public WithEvents ComboField As System.Windows.Forms.ComboBox
    Public WithEvents Comm1 As System.Windows.Forms.Button
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFilters))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CheckNOISE = New System.Windows.Forms.CheckBox()
        Me.OptionForthDiff = New System.Windows.Forms.RadioButton()
        Me.OptionHighPass = New System.Windows.Forms.RadioButton()
        Me.OptionLowPass = New System.Windows.Forms.RadioButton()
        Me.CommonDialog1FOpen = New System.Windows.Forms.OpenFileDialog()
        Me.CommonDialog1FSave = New System.Windows.Forms.SaveFileDialog()
        Me.ProgressBar1 = New AxComctlLib.AxProgressBar()
        Me.CommCancel = New System.Windows.Forms.Button()
        Me.ComboWeight = New System.Windows.Forms.ComboBox()
        Me.ComboField = New System.Windows.Forms.ComboBox()
        Me.Comm1 = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        CType(Me.ProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CheckNOISE
        '
        Me.CheckNOISE.BackColor = System.Drawing.SystemColors.Control
        Me.CheckNOISE.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckNOISE.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckNOISE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckNOISE.Location = New System.Drawing.Point(144, 114)
        Me.CheckNOISE.Name = "CheckNOISE"
        Me.CheckNOISE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckNOISE.Size = New System.Drawing.Size(113, 17)
        Me.CheckNOISE.TabIndex = 11
        Me.CheckNOISE.Text = "Calculate noise"
        Me.CheckNOISE.UseVisualStyleBackColor = False
        '
        'OptionForthDiff
        '
        Me.OptionForthDiff.BackColor = System.Drawing.SystemColors.Control
        Me.OptionForthDiff.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptionForthDiff.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionForthDiff.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionForthDiff.Location = New System.Drawing.Point(288, 8)
        Me.OptionForthDiff.Name = "OptionForthDiff"
        Me.OptionForthDiff.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptionForthDiff.Size = New System.Drawing.Size(89, 17)
        Me.OptionForthDiff.TabIndex = 10
        Me.OptionForthDiff.TabStop = True
        Me.OptionForthDiff.Text = "4th difference"
        Me.OptionForthDiff.UseVisualStyleBackColor = False
        '
        'OptionHighPass
        '
        Me.OptionHighPass.BackColor = System.Drawing.SystemColors.Control
        Me.OptionHighPass.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptionHighPass.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionHighPass.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionHighPass.Location = New System.Drawing.Point(152, 8)
        Me.OptionHighPass.Name = "OptionHighPass"
        Me.OptionHighPass.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptionHighPass.Size = New System.Drawing.Size(121, 17)
        Me.OptionHighPass.TabIndex = 9
        Me.OptionHighPass.TabStop = True
        Me.OptionHighPass.Text = "Recursive High Pass"
        Me.OptionHighPass.UseVisualStyleBackColor = False
        '
        'OptionLowPass
        '
        Me.OptionLowPass.BackColor = System.Drawing.SystemColors.Control
        Me.OptionLowPass.Checked = True
        Me.OptionLowPass.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptionLowPass.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptionLowPass.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptionLowPass.Location = New System.Drawing.Point(8, 8)
        Me.OptionLowPass.Name = "OptionLowPass"
        Me.OptionLowPass.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptionLowPass.Size = New System.Drawing.Size(121, 17)
        Me.OptionLowPass.TabIndex = 8
        Me.OptionLowPass.TabStop = True
        Me.OptionLowPass.Text = "Recursive Low Pass"
        Me.OptionLowPass.UseVisualStyleBackColor = False
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(40, 88)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.OcxState = CType(resources.GetObject("ProgressBar1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.ProgressBar1.Size = New System.Drawing.Size(305, 9)
        Me.ProgressBar1.TabIndex = 7
        '
        'CommCancel
        '
        Me.CommCancel.BackColor = System.Drawing.SystemColors.Control
        Me.CommCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.CommCancel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CommCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CommCancel.Location = New System.Drawing.Point(272, 112)
        Me.CommCancel.Name = "CommCancel"
        Me.CommCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CommCancel.Size = New System.Drawing.Size(73, 21)
        Me.CommCancel.TabIndex = 3
        Me.CommCancel.Text = "&Cancel"
        Me.CommCancel.UseVisualStyleBackColor = False
        '
        'ComboWeight
        '
        Me.ComboWeight.BackColor = System.Drawing.SystemColors.Window
        Me.ComboWeight.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboWeight.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboWeight.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboWeight.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboWeight.Items.AddRange(New Object() {"3", "5"})
        Me.ComboWeight.Location = New System.Drawing.Point(202, 56)
        Me.ComboWeight.Name = "ComboWeight"
        Me.ComboWeight.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboWeight.Size = New System.Drawing.Size(137, 22)
        Me.ComboWeight.TabIndex = 1
        '
        'ComboField
        '
        Me.ComboField.BackColor = System.Drawing.SystemColors.Window
        Me.ComboField.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboField.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboField.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboField.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboField.Location = New System.Drawing.Point(42, 56)
        Me.ComboField.Name = "ComboField"
        Me.ComboField.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboField.Size = New System.Drawing.Size(137, 22)
        Me.ComboField.TabIndex = 0
        '
        'Comm1
        '
        Me.Comm1.BackColor = System.Drawing.SystemColors.Control
        Me.Comm1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Comm1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Comm1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Comm1.Location = New System.Drawing.Point(40, 112)
        Me.Comm1.Name = "Comm1"
        Me.Comm1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Comm1.Size = New System.Drawing.Size(73, 21)
        Me.Comm1.TabIndex = 2
        Me.Comm1.Text = "multiple use"
        Me.Comm1.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(200, 40)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(137, 17)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Number of weights"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(42, 40)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(105, 17)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Filter input"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(32, 144)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(337, 17)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Select entry for the Field, the type of filter and the number of weigths."
        '
        'frmFilters
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(381, 162)
        Me.Controls.Add(Me.CheckNOISE)
        Me.Controls.Add(Me.OptionForthDiff)
        Me.Controls.Add(Me.OptionHighPass)
        Me.Controls.Add(Me.OptionLowPass)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.CommCancel)
        Me.Controls.Add(Me.ComboWeight)
        Me.Controls.Add(Me.ComboField)
        Me.Controls.Add(Me.Comm1)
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
        Me.Name = "frmFilters"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Signal filters"
        CType(Me.ProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
