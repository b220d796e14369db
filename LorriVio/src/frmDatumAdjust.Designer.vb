<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDatumAdjust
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
    Public CommonDialogOpen As System.Windows.Forms.OpenFileDialog
    Public CommonDialogSave As System.Windows.Forms.SaveFileDialog
    Public WithEvents CommOpen As System.Windows.Forms.Button
    Public WithEvents txtFile As System.Windows.Forms.TextBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents ComboField As System.Windows.Forms.ComboBox
    Public WithEvents TextOld As System.Windows.Forms.TextBox
    Public WithEvents TextNew As System.Windows.Forms.TextBox
    Public WithEvents CommSave As System.Windows.Forms.Button
    Public WithEvents CommExit As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.CommonDialogOpen = New System.Windows.Forms.OpenFileDialog()
        Me.CommonDialogSave = New System.Windows.Forms.SaveFileDialog()
        Me.CommOpen = New System.Windows.Forms.Button()
        Me.txtFile = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ComboField = New System.Windows.Forms.ComboBox()
        Me.TextOld = New System.Windows.Forms.TextBox()
        Me.TextNew = New System.Windows.Forms.TextBox()
        Me.CommSave = New System.Windows.Forms.Button()
        Me.CommExit = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'CommOpen
        '
        Me.CommOpen.Location = New System.Drawing.Point(12, 12)
        Me.CommOpen.Name = "CommOpen"
        Me.CommOpen.Size = New System.Drawing.Size(90, 23)
        Me.CommOpen.TabIndex = 0
        Me.CommOpen.Text = "&Open file"
        '
        'txtFile
        '
        Me.txtFile.Location = New System.Drawing.Point(110, 13)
        Me.txtFile.Name = "txtFile"
        Me.txtFile.ReadOnly = True
        Me.txtFile.Size = New System.Drawing.Size(298, 20)
        Me.txtFile.TabIndex = 1
        Me.txtFile.TabStop = False
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 46)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(130, 17)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Select field  (nT)"
        '
        'ComboField
        '
        Me.ComboField.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboField.Location = New System.Drawing.Point(12, 64)
        Me.ComboField.Name = "ComboField"
        Me.ComboField.Size = New System.Drawing.Size(130, 22)
        Me.ComboField.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(150, 46)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(110, 17)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Datum now  (nT)"
        '
        'TextOld
        '
        Me.TextOld.Location = New System.Drawing.Point(150, 64)
        Me.TextOld.Name = "TextOld"
        Me.TextOld.Size = New System.Drawing.Size(110, 20)
        Me.TextOld.TabIndex = 5
        Me.TextOld.Text = "0"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(270, 46)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(110, 17)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "New datum  (nT)"
        '
        'TextNew
        '
        Me.TextNew.Location = New System.Drawing.Point(270, 64)
        Me.TextNew.Name = "TextNew"
        Me.TextNew.Size = New System.Drawing.Size(110, 20)
        Me.TextNew.TabIndex = 7
        Me.TextNew.Text = "0"
        '
        'CommSave
        '
        Me.CommSave.Location = New System.Drawing.Point(110, 104)
        Me.CommSave.Name = "CommSave"
        Me.CommSave.Size = New System.Drawing.Size(110, 23)
        Me.CommSave.TabIndex = 8
        Me.CommSave.Text = "&Adjust and save"
        '
        'CommExit
        '
        Me.CommExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CommExit.Location = New System.Drawing.Point(230, 104)
        Me.CommExit.Name = "CommExit"
        Me.CommExit.Size = New System.Drawing.Size(90, 23)
        Me.CommExit.TabIndex = 9
        Me.CommExit.Text = "E&xit"
        '
        'frmDatumAdjust
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.CommExit
        Me.ClientSize = New System.Drawing.Size(420, 139)
        Me.Controls.Add(Me.CommOpen)
        Me.Controls.Add(Me.txtFile)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ComboField)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextOld)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TextNew)
        Me.Controls.Add(Me.CommSave)
        Me.Controls.Add(Me.CommExit)
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDatumAdjust"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Datum Adjust"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
