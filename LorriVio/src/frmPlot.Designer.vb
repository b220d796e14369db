Partial Class frmPlot
    Inherits System.Windows.Forms.Form

    Public WithEvents lblYMax As System.Windows.Forms.Label
    Public WithEvents lblXScale As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents lblCurrentPlotColor As System.Windows.Forms.Label
    Public WithEvents lblCurrentPoint As System.Windows.Forms.Label
    Public WithEvents lblValue As System.Windows.Forms.Label
    Public WithEvents lblYScale As System.Windows.Forms.Label
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents lblStDevRange As System.Windows.Forms.Label
    Public WithEvents imaHiddenImage As System.Windows.Forms.PictureBox
    Public WithEvents mnuOpen As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuPrintForm As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSavePlot As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFieldDelimiter As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSep1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuAutoscale As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuYMinMax As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuYaxis As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuZoomOut As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuPlotLine As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuPlotpoints As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuPlotCombined As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuPen1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuPen2 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuPen3 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuTrace As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuPlotstyle As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnu50 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnu100 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnu250 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnu500 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuXScroll As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuXaxis As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuPlot As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuHTMLHelp As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuReadme As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuList As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuMouseTipHelp As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
End Class
