<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDiffRealTime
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.Label1 = New System.Windows.Forms.Label
        Me.MagAPosition = New System.Windows.Forms.NumericUpDown
        Me.Label2 = New System.Windows.Forms.Label
        Me.MagBPosition = New System.Windows.Forms.NumericUpDown
        Me.mmDiff = New System.Windows.Forms.Label
        Me.picGraph = New ChartFX.WinForms.Chart
        Me.PicTimer1 = New System.Windows.Forms.Timer(Me.components)
        CType(Me.MagAPosition, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MagBPosition, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picGraph, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Column A"
        '
        'MagAPosition
        '
        Me.MagAPosition.Location = New System.Drawing.Point(72, 12)
        Me.MagAPosition.Name = "MagAPosition"
        Me.MagAPosition.Size = New System.Drawing.Size(44, 20)
        Me.MagAPosition.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(132, 14)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "minus column B"
        '
        'MagBPosition
        '
        Me.MagBPosition.Location = New System.Drawing.Point(222, 12)
        Me.MagBPosition.Name = "MagBPosition"
        Me.MagBPosition.Size = New System.Drawing.Size(44, 20)
        Me.MagBPosition.TabIndex = 1
        '
        'mmDiff
        '
        Me.mmDiff.BackColor = System.Drawing.Color.DarkSlateGray
        Me.mmDiff.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mmDiff.ForeColor = System.Drawing.Color.Yellow
        Me.mmDiff.Location = New System.Drawing.Point(290, 8)
        Me.mmDiff.Name = "mmDiff"
        Me.mmDiff.Size = New System.Drawing.Size(125, 26)
        Me.mmDiff.Text = "0.0000"
        Me.mmDiff.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picGraph
        '
        Me.picGraph.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picGraph.Location = New System.Drawing.Point(12, 44)
        Me.picGraph.Name = "picGraph"
        Me.picGraph.Size = New System.Drawing.Size(776, 394)
        Me.picGraph.TabIndex = 2
        '
        'PicTimer1
        '
        Me.PicTimer1.Interval = 1000
        '
        'frmDiffRealTime
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 450)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.MagAPosition)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.MagBPosition)
        Me.Controls.Add(Me.mmDiff)
        Me.Controls.Add(Me.picGraph)
        Me.Name = "frmDiffRealTime"
        Me.Text = "Real Time Difference Graph for Mags"
        CType(Me.MagAPosition, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MagBPosition, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picGraph, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents MagAPosition As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents MagBPosition As System.Windows.Forms.NumericUpDown
    Friend WithEvents mmDiff As System.Windows.Forms.Label
    Friend WithEvents picGraph As ChartFX.WinForms.Chart
    Friend WithEvents PicTimer1 As System.Windows.Forms.Timer
End Class
