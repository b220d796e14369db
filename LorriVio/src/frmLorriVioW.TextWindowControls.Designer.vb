Partial Class frmLorriVioW
  Inherits System.Windows.Forms.Form

  Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
  Friend WithEvents PageSetupDialog1 As System.Windows.Forms.PageSetupDialog
  Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
  Friend WithEvents AutoVerbMenu As System.Windows.Forms.ContextMenuStrip
  Friend WithEvents Undo As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
  Friend WithEvents Cut As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents Copy As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents Paste As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents Delete As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents TimerHealthCheck As System.Windows.Forms.Timer
  Public WithEvents Label1 As System.Windows.Forms.Label
  Public WithEvents FlowControl As System.Windows.Forms.ComboBox
  Friend WithEvents DGraphingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
  Friend WithEvents PageSetupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents PagePreviewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents PrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents mnuGraph As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents mnuGraphProfile As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents mnuContourGraph As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents mnuMagModel As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents Airborne As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents mnuDeclaination As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents mnuTotalIntensity As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents mnuHorizonalIntensity As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents mnuInclinationIntensity As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents mnuVerticalIntensity As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents RealTimeGraphToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents mnuInterpolation As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents StackGraphToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents SendPeriodlyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents GPSCorrectionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents RichTextBox1 As RichTextBoxPrintCtrl.RichTextBoxPrintCtrl.RichTextBoxPrintCtrl
  Friend WithEvents HexModeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents UTMTableUpgradeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents ReceivingBufferToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
  Friend WithEvents StatusStripMain As System.Windows.Forms.StatusStrip
  Friend WithEvents ToolStripStatusLabelReceived As System.Windows.Forms.ToolStripStatusLabel
  Friend WithEvents ToolStripProgressBarBuffer As System.Windows.Forms.ToolStripProgressBar
  Friend WithEvents ToolStripStatusLabelTextWindow As System.Windows.Forms.ToolStripStatusLabel
  Friend WithEvents ToolStripStatusLabelDataEdit As System.Windows.Forms.ToolStripStatusLabel
  Friend WithEvents ToolStripStatusLabelCaptureMode As System.Windows.Forms.ToolStripStatusLabel
  Friend WithEvents WordWrapToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
