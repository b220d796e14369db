Option Strict Off
Option Explicit On

Imports CyreTor501.CyreTor501Support
Imports System.IO

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmPlot
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' WithEvents wires Handles clauses to whatever control the field holds, so assigning a new
    ''' control moves those handlers to it.
    ''' </summary>
    Public WithEvents Slider1 As AxComctlLib.AxSlider
    ''' <summary>
    ''' These are ActiveX wrappers, so their COM controls must be registered on the machine for the
    ''' form to load.
    ''' </summary>
    Public WithEvents MSFlexGrid1 As AxMSFlexGridLib.AxMSFlexGrid
    Public WithEvents Oscilloscope1 As AxOscilloscope2D.AxOscilloscope
    Public WithEvents comForceAutoScale As System.Windows.Forms.Button
    Public WithEvents lblZoomedPlot As System.Windows.Forms.Label
    Public WithEvents lblStDev As System.Windows.Forms.Label
    Public WithEvents lblValMin As System.Windows.Forms.Label
    Public WithEvents lblValMax As System.Windows.Forms.Label
    Public WithEvents lblOnOff As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents lblXstep As System.Windows.Forms.Label
    Public WithEvents lblYmin As System.Windows.Forms.Label
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents AutoVerbMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents Y_axis As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Zoom_Out As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Style As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents X_axis As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Auto_Scale As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents YMin_Max As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Line As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Points As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Combine_Line_and_Points As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Trace As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Pen_1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Pen_2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Pen_3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Filereview As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents H50_points As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents H100_points As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents H250_points As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents H500_points As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Stack As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ForwadToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BackToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GridStopToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LabelYZoomIn As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanelY As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LabelY1 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanelX As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LabelX1 As System.Windows.Forms.Label
    Friend WithEvents LabelX2 As System.Windows.Forms.Label
    Friend WithEvents LabelX3 As System.Windows.Forms.Label
    Friend WithEvents LabelX4 As System.Windows.Forms.Label
    Friend WithEvents LabelX5 As System.Windows.Forms.Label
    Friend WithEvents LabelY2 As System.Windows.Forms.Label
    Friend WithEvents LabelY3 As System.Windows.Forms.Label
    Friend WithEvents LabelY4 As System.Windows.Forms.Label
    Friend WithEvents LabelY5 As System.Windows.Forms.Label
    Friend WithEvents LabelX6 As System.Windows.Forms.Label

#Region "Declarations"
    ''' <summary>
    ''' Declared As Object, so with Option Strict Off every member access on it is late bound and
    ''' type errors show up only at run time.
    ''' </summary>
    Private ScopeArray As Object 'Used to Fill Scope Array
    Public File2PlotNAME As String
    ''' <summary>
    ''' Short caps the file number at 32767.
    ''' </summary>
    Public File2PlotNUM As Short
    Private mdPlotStart As Double 'Starting X-Axis value
    Private mdPlotEnd As Double 'Ending X-Axis value
    'Needed for Data Load
    Private mdStartOfData As Double
    Private mdEndOfData As Double
    '----------------------------- 
    Private CurrentColumn As Short '(returned from line with Instr chars)
    ''' <summary>
    ''' Short caps these increments at 32767; arithmetic past that overflows.
    ''' </summary>
    Private X_increment As Short 'moves plotting to next chart
    Private X_LastInc As Short 'previous increment
    Private mbScopeMouseDown As Boolean 'Used to Display Plot Cursor
    Public Y_ArrayMax As Double
    Public Y_ArrayMin As Double
    '-Colors for Chart
    Const Orange As Integer = &H80FF& 'Used for Scale and Offset Marker on Chart
    Const Green As Integer = &HC000& 'Used for ZeroMsg Marker on Chart
    Const Blue As Integer = &HC00000 'Used as Scop's Background Color
    Const Red As Integer = &HFF& 'Used for File Review's end Time Marker on Chart
    ''' <summary>
    ''' The high bit marks an OLE system color index (&amp;H0F), not an RGB value; as an Integer
    ''' this literal is negative, so never compare or scale it as a number.
    ''' </summary>
    Const Gray As Integer = &H8000000F 'Standard MS Gray Windows Color
    Const White As Integer = &HFFFFFF 'Used as Rectangle Color on Charts in Stack Mode
    Const Black As Integer = &H1 'Used for Begin Time Marker on Charts
    Const Yellow As Integer = &HC0C0& 'Used for Y-Base on Chart
    Const Purple As Integer = &HC000C0 'Read Marker on ADC chart
    Const DarkGray As Integer = &H808080 'Used for Marker on MS chart
    ''' <summary>
    ''' Win32 virtual-key codes for Alt, left Alt and Print Screen; KEYEVENTF_KEYUP is the
    ''' keybd_event flag that turns a press into a release.
    ''' </summary>
    Const VK_MENU As Short = &H12S
    Const VK_LMENU As Short = &HA4S
    Const VK_SNAPSHOT As Short = &H2CS
    Const KEYEVENTF_KEYUP As Short = &H2S
    Private WinBckgndColor As Object 'Stores Windows Background Color
    Private PlotNum As Short
    ''' <summary>
    ''' VB array bounds are inclusive, so this holds nine colors, indices 0 to 8.
    ''' </summary>
    Private PlotColorsArray(8) As Integer
    ''' <summary>
    ''' Holds exactly one color, at index 0.
    ''' </summary>
    Private PlotColor(0) As Integer
    Private ZoomStartPoint As Double
    Private ZoomEndPoint As Double
    Private Shifting As Boolean
    ''' <summary>
    ''' The same late binding applies here and to the two StDev range fields.
    ''' </summary>
    Private OLDsliderValue As Object
    Private StDevRange_Start As Object 'Used For Store Avg StDev Range
    Private StDevRange_End As Object
    Public mbFileScrollFwd As Boolean
    Public mbFileScrollBack As Boolean
    Private msFirstLine As String
    ''' <summary>
    ''' Dim at class level declares a Private field.
    ''' </summary>
    Dim Fix_StInt As Boolean
    ''' <summary>
    ''' Field initializers run in the constructor before InitializeComponent, so PlotOption is
    ''' already 0 when designer code runs.
    ''' </summary>
    Private PlotOption As Short = 0
    Dim checkPrint As Integer
#End Region

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' The Nothing check covers the case where InitializeComponent never created components.
        If Disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Base disposal runs whether or not Disposing is set, so the form's window handle is
        ' always released.
        MyBase.Dispose(Disposing)
    End Sub
End Class
