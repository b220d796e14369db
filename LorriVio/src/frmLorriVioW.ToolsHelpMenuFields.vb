' Declares the form's menu strip and menu items as public WithEvents fields of this partial class,
' so Handles clauses in the class can bind to their events.
#Region "Option Statements"

Option Explicit On


#End Region

Partial Public Class frmLorriVioW
    Inherits System.Windows.Forms.Form

#Region "Class Variables"

    ''' <summary>
    ''' With WithEvents, assigning a new item to a field moves its Handles-bound handlers to the new
    ''' object, and assigning Nothing detaches them.
    ''' </summary>
    Public WithEvents mnuSoftwareUpgrade As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuRS232 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuPDyke As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuPBlock As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuModeling As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFilters As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuTools As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuHtmlHelp As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuReadme As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuMouseTipHelp As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuAbout As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Being Public, these fields can also be replaced from outside the form.
    ''' </summary>
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
#End Region

End Class
