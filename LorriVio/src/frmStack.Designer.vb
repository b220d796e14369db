<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStack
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
        Me.ListColumns = New System.Windows.Forms.CheckedListBox
        Me.CommPlot = New System.Windows.Forms.Button
        Me.Chart1 = New ChartFX.WinForms.Chart
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ListColumns
        '
        Me.ListColumns.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ListColumns.CheckOnClick = True
        Me.ListColumns.IntegralHeight = False
        Me.ListColumns.Location = New System.Drawing.Point(12, 12)
        Me.ListColumns.Name = "ListColumns"
        Me.ListColumns.Size = New System.Drawing.Size(150, 394)
        Me.ListColumns.TabIndex = 0
        '
        'CommPlot
        '
        Me.CommPlot.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CommPlot.Location = New System.Drawing.Point(12, 414)
        Me.CommPlot.Name = "CommPlot"
        Me.CommPlot.Size = New System.Drawing.Size(150, 24)
        Me.CommPlot.TabIndex = 1
        Me.CommPlot.Text = "&Plot"
        '
        'Chart1
        '
        Me.Chart1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Chart1.Location = New System.Drawing.Point(170, 12)
        Me.Chart1.Name = "Chart1"
        Me.Chart1.Size = New System.Drawing.Size(618, 426)
        Me.Chart1.TabIndex = 2
        '
        'frmStack
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 450)
        Me.Controls.Add(Me.ListColumns)
        Me.Controls.Add(Me.CommPlot)
        Me.Controls.Add(Me.Chart1)
        Me.Name = "frmStack"
        Me.Text = "Stack Graph"
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ListColumns As System.Windows.Forms.CheckedListBox
    Friend WithEvents CommPlot As System.Windows.Forms.Button
    Friend WithEvents Chart1 As ChartFX.WinForms.Chart
End Class
