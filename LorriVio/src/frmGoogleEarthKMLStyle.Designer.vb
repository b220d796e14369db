<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGoogleEarthKMLStyle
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TextBoxMax As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxMin As System.Windows.Forms.TextBox
    Friend WithEvents NumericUpDownHeight As System.Windows.Forms.NumericUpDown
    Friend WithEvents ComboBoxStyle As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxAltMode As System.Windows.Forms.ComboBox
    Friend WithEvents ColorStyle As System.Windows.Forms.Button
    Friend WithEvents NumericUpDownWitdh As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDownOpacity As System.Windows.Forms.NumericUpDown
    Friend WithEvents CheckBoxExtrude As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents ColorDialogStyle As System.Windows.Forms.ColorDialog

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TextBoxMax = New System.Windows.Forms.TextBox()
        Me.TextBoxMin = New System.Windows.Forms.TextBox()
        Me.NumericUpDownHeight = New System.Windows.Forms.NumericUpDown()
        Me.ComboBoxStyle = New System.Windows.Forms.ComboBox()
        Me.ComboBoxAltMode = New System.Windows.Forms.ComboBox()
        Me.ColorStyle = New System.Windows.Forms.Button()
        Me.NumericUpDownWitdh = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDownOpacity = New System.Windows.Forms.NumericUpDown()
        Me.CheckBoxExtrude = New System.Windows.Forms.CheckBox()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.ColorDialogStyle = New System.Windows.Forms.ColorDialog()
        CType(Me.NumericUpDownHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownWitdh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownOpacity, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 17)
        Me.Label1.Text = "Max:"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 43)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 17)
        Me.Label2.Text = "Min:"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 71)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 17)
        Me.Label3.Text = "Map Height (m):"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(12, 99)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 17)
        Me.Label4.Text = "Style:"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(12, 127)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 17)
        Me.Label5.Text = "Altitude Mode:"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(12, 155)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(100, 17)
        Me.Label6.Text = "Color:"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(12, 183)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(100, 17)
        Me.Label7.Text = "Width:"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(12, 211)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(100, 17)
        Me.Label8.Text = "Opacity (%):"
        '
        'TextBoxMax
        '
        Me.TextBoxMax.Location = New System.Drawing.Point(118, 12)
        Me.TextBoxMax.Name = "TextBoxMax"
        Me.TextBoxMax.Size = New System.Drawing.Size(140, 20)
        Me.TextBoxMax.TabIndex = 0
        '
        'TextBoxMin
        '
        Me.TextBoxMin.Location = New System.Drawing.Point(118, 40)
        Me.TextBoxMin.Name = "TextBoxMin"
        Me.TextBoxMin.Size = New System.Drawing.Size(140, 20)
        Me.TextBoxMin.TabIndex = 1
        '
        'NumericUpDownHeight
        '
        Me.NumericUpDownHeight.DecimalPlaces = 2
        Me.NumericUpDownHeight.Location = New System.Drawing.Point(118, 68)
        Me.NumericUpDownHeight.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NumericUpDownHeight.Name = "NumericUpDownHeight"
        Me.NumericUpDownHeight.Size = New System.Drawing.Size(140, 20)
        Me.NumericUpDownHeight.TabIndex = 2
        '
        'ComboBoxStyle
        '
        Me.ComboBoxStyle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxStyle.Items.AddRange(New Object() {"Line", "Poly"})
        Me.ComboBoxStyle.Location = New System.Drawing.Point(118, 96)
        Me.ComboBoxStyle.Name = "ComboBoxStyle"
        Me.ComboBoxStyle.Size = New System.Drawing.Size(140, 21)
        Me.ComboBoxStyle.TabIndex = 3
        '
        'ComboBoxAltMode
        '
        Me.ComboBoxAltMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxAltMode.Items.AddRange(New Object() {"clampToGround", "relativeToGround", "absolute", "relativeToSeaFloor", "clampToSeaFloor"})
        Me.ComboBoxAltMode.Location = New System.Drawing.Point(118, 124)
        Me.ComboBoxAltMode.Name = "ComboBoxAltMode"
        Me.ComboBoxAltMode.Size = New System.Drawing.Size(140, 21)
        Me.ComboBoxAltMode.TabIndex = 4
        '
        'ColorStyle
        '
        Me.ColorStyle.Location = New System.Drawing.Point(118, 151)
        Me.ColorStyle.Name = "ColorStyle"
        Me.ColorStyle.Size = New System.Drawing.Size(140, 23)
        Me.ColorStyle.TabIndex = 5
        Me.ColorStyle.Text = "Color..."
        '
        'NumericUpDownWitdh
        '
        Me.NumericUpDownWitdh.Location = New System.Drawing.Point(118, 180)
        Me.NumericUpDownWitdh.Name = "NumericUpDownWitdh"
        Me.NumericUpDownWitdh.Size = New System.Drawing.Size(140, 20)
        Me.NumericUpDownWitdh.TabIndex = 6
        '
        'NumericUpDownOpacity
        '
        Me.NumericUpDownOpacity.Location = New System.Drawing.Point(118, 208)
        Me.NumericUpDownOpacity.Name = "NumericUpDownOpacity"
        Me.NumericUpDownOpacity.Size = New System.Drawing.Size(140, 20)
        Me.NumericUpDownOpacity.TabIndex = 7
        '
        'CheckBoxExtrude
        '
        Me.CheckBoxExtrude.Location = New System.Drawing.Point(118, 236)
        Me.CheckBoxExtrude.Name = "CheckBoxExtrude"
        Me.CheckBoxExtrude.Size = New System.Drawing.Size(140, 17)
        Me.CheckBoxExtrude.TabIndex = 8
        Me.CheckBoxExtrude.Text = "Extrude to ground"
        '
        'ButtonOK
        '
        Me.ButtonOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ButtonOK.Location = New System.Drawing.Point(52, 266)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(75, 23)
        Me.ButtonOK.TabIndex = 9
        Me.ButtonOK.Text = "OK"
        '
        'ButtonCancel
        '
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(143, 266)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.TabIndex = 10
        Me.ButtonCancel.Text = "Cancel"
        '
        'frmGoogleEarthKMLStyle
        '
        Me.AcceptButton = Me.ButtonOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(272, 301)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.TextBoxMax)
        Me.Controls.Add(Me.TextBoxMin)
        Me.Controls.Add(Me.NumericUpDownHeight)
        Me.Controls.Add(Me.ComboBoxStyle)
        Me.Controls.Add(Me.ComboBoxAltMode)
        Me.Controls.Add(Me.ColorStyle)
        Me.Controls.Add(Me.NumericUpDownWitdh)
        Me.Controls.Add(Me.NumericUpDownOpacity)
        Me.Controls.Add(Me.CheckBoxExtrude)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.ButtonCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmGoogleEarthKMLStyle"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "KML Style"
        CType(Me.NumericUpDownHeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownWitdh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownOpacity, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
