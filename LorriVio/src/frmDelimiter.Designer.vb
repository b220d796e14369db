<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDelimiter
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
    Public WithEvents OptionTAB As System.Windows.Forms.RadioButton
    Public WithEvents OptionSPACE As System.Windows.Forms.RadioButton
    Public WithEvents OptionCOMMA As System.Windows.Forms.RadioButton
    Public WithEvents OptionSCOLON As System.Windows.Forms.RadioButton
    Public WithEvents OptionOTHER As System.Windows.Forms.RadioButton
    Public WithEvents Text1 As System.Windows.Forms.TextBox
    Public WithEvents CommOK As System.Windows.Forms.Button
    Public WithEvents CommCancel As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.OptionTAB = New System.Windows.Forms.RadioButton()
        Me.OptionSPACE = New System.Windows.Forms.RadioButton()
        Me.OptionCOMMA = New System.Windows.Forms.RadioButton()
        Me.OptionSCOLON = New System.Windows.Forms.RadioButton()
        Me.OptionOTHER = New System.Windows.Forms.RadioButton()
        Me.Text1 = New System.Windows.Forms.TextBox()
        Me.CommOK = New System.Windows.Forms.Button()
        Me.CommCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'OptionTAB
        '
        Me.OptionTAB.Location = New System.Drawing.Point(24, 12)
        Me.OptionTAB.Name = "OptionTAB"
        Me.OptionTAB.Size = New System.Drawing.Size(97, 17)
        Me.OptionTAB.TabIndex = 0
        Me.OptionTAB.Text = "TAB"
        '
        'OptionSPACE
        '
        Me.OptionSPACE.Location = New System.Drawing.Point(24, 32)
        Me.OptionSPACE.Name = "OptionSPACE"
        Me.OptionSPACE.Size = New System.Drawing.Size(97, 17)
        Me.OptionSPACE.TabIndex = 1
        Me.OptionSPACE.Text = "SPACE"
        '
        'OptionCOMMA
        '
        Me.OptionCOMMA.Location = New System.Drawing.Point(24, 52)
        Me.OptionCOMMA.Name = "OptionCOMMA"
        Me.OptionCOMMA.Size = New System.Drawing.Size(97, 17)
        Me.OptionCOMMA.TabIndex = 2
        Me.OptionCOMMA.Text = "COMMA"
        '
        'OptionSCOLON
        '
        Me.OptionSCOLON.Location = New System.Drawing.Point(24, 72)
        Me.OptionSCOLON.Name = "OptionSCOLON"
        Me.OptionSCOLON.Size = New System.Drawing.Size(97, 17)
        Me.OptionSCOLON.TabIndex = 3
        Me.OptionSCOLON.Text = "SEMICOLON"
        '
        'OptionOTHER
        '
        Me.OptionOTHER.Location = New System.Drawing.Point(24, 92)
        Me.OptionOTHER.Name = "OptionOTHER"
        Me.OptionOTHER.Size = New System.Drawing.Size(73, 17)
        Me.OptionOTHER.TabIndex = 4
        Me.OptionOTHER.Text = "OTHER"
        '
        'Text1
        '
        Me.Text1.Location = New System.Drawing.Point(100, 90)
        Me.Text1.MaxLength = 1
        Me.Text1.Name = "Text1"
        Me.Text1.Size = New System.Drawing.Size(25, 20)
        Me.Text1.TabIndex = 5
        '
        'CommOK
        '
        Me.CommOK.Location = New System.Drawing.Point(16, 124)
        Me.CommOK.Name = "CommOK"
        Me.CommOK.Size = New System.Drawing.Size(73, 21)
        Me.CommOK.TabIndex = 6
        Me.CommOK.Text = "&Ok"
        '
        'CommCancel
        '
        Me.CommCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CommCancel.Location = New System.Drawing.Point(104, 124)
        Me.CommCancel.Name = "CommCancel"
        Me.CommCancel.Size = New System.Drawing.Size(73, 21)
        Me.CommCancel.TabIndex = 7
        Me.CommCancel.Text = "&Cancel"
        '
        'frmDelimiter
        '
        Me.AcceptButton = Me.CommOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.CommCancel
        Me.ClientSize = New System.Drawing.Size(193, 157)
        Me.Controls.Add(Me.OptionTAB)
        Me.Controls.Add(Me.OptionSPACE)
        Me.Controls.Add(Me.OptionCOMMA)
        Me.Controls.Add(Me.OptionSCOLON)
        Me.Controls.Add(Me.OptionOTHER)
        Me.Controls.Add(Me.Text1)
        Me.Controls.Add(Me.CommOK)
        Me.Controls.Add(Me.CommCancel)
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDelimiter"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Field Delimiter"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
