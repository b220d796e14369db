<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAirborneGradCal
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
    Public CommonDialogSave As System.Windows.Forms.SaveFileDialog
    Public WithEvents txtFile As System.Windows.Forms.TextBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents ComboMagA As System.Windows.Forms.ComboBox
    Public WithEvents ComboMagB As System.Windows.Forms.ComboBox
    Public WithEvents TextSeparation As System.Windows.Forms.TextBox
    Public WithEvents CommSave As System.Windows.Forms.Button
    Public WithEvents CommExit As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.CommonDialogSave = New System.Windows.Forms.SaveFileDialog()
        Me.txtFile = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ComboMagA = New System.Windows.Forms.ComboBox()
        Me.ComboMagB = New System.Windows.Forms.ComboBox()
        Me.TextSeparation = New System.Windows.Forms.TextBox()
        Me.CommSave = New System.Windows.Forms.Button()
        Me.CommExit = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'txtFile
        '
        Me.txtFile.Location = New System.Drawing.Point(12, 12)
        Me.txtFile.Name = "txtFile"
        Me.txtFile.ReadOnly = True
        Me.txtFile.Size = New System.Drawing.Size(396, 20)
        Me.txtFile.TabIndex = 0
        Me.txtFile.TabStop = False
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 44)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(130, 17)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Mag A  (nT)"
        '
        'ComboMagA
        '
        Me.ComboMagA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboMagA.Location = New System.Drawing.Point(12, 62)
        Me.ComboMagA.Name = "ComboMagA"
        Me.ComboMagA.Size = New System.Drawing.Size(130, 22)
        Me.ComboMagA.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(150, 44)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(130, 17)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Mag B  (nT)"
        '
        'ComboMagB
        '
        Me.ComboMagB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboMagB.Location = New System.Drawing.Point(150, 62)
        Me.ComboMagB.Name = "ComboMagB"
        Me.ComboMagB.Size = New System.Drawing.Size(130, 22)
        Me.ComboMagB.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(288, 44)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(120, 17)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Separation A-B  (m)"
        '
        'TextSeparation
        '
        Me.TextSeparation.Location = New System.Drawing.Point(288, 62)
        Me.TextSeparation.Name = "TextSeparation"
        Me.TextSeparation.Size = New System.Drawing.Size(120, 20)
        Me.TextSeparation.TabIndex = 6
        Me.TextSeparation.Text = "1"
        '
        'CommSave
        '
        Me.CommSave.Location = New System.Drawing.Point(110, 100)
        Me.CommSave.Name = "CommSave"
        Me.CommSave.Size = New System.Drawing.Size(110, 23)
        Me.CommSave.TabIndex = 7
        Me.CommSave.Text = "&Calculate and save"
        '
        'CommExit
        '
        Me.CommExit.Location = New System.Drawing.Point(230, 100)
        Me.CommExit.Name = "CommExit"
        Me.CommExit.Size = New System.Drawing.Size(90, 23)
        Me.CommExit.TabIndex = 8
        Me.CommExit.Text = "E&xit"
        '
        'frmAirborneGradCal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(420, 135)
        Me.Controls.Add(Me.txtFile)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ComboMagA)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ComboMagB)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TextSeparation)
        Me.Controls.Add(Me.CommSave)
        Me.Controls.Add(Me.CommExit)
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmAirborneGradCal"
        Me.Text = "Airborne Gradient Calculation"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
