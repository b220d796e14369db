' Declares the controls and fields of a Windows Forms window that pairs a GMap.NET map with chart
' axis and scale controls, mark insertion, display settings and log replay controls. GMap.NET
' overlays hold markers, routes and polygons, and a list of Locationwp entries is kept beside
' them. A stream, a reader and a Boolean flag hold the state used when data comes from a file
' instead of live input.
Imports WPFileOperation
Imports GMap.NET
Imports GMap.NET.WindowsForms
Imports GMap.NET.WindowsForms.Markers
Imports ChartFX.WinForms
Imports WPCoreOperation
Imports LorriVio.GlobalConst
Imports GEMCommonbox.Utils
Imports GEMCommonbox.Forms

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class RealTimeNavi
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents UpdateIntervalToolStripMenuItem As ToolStripMenuItem
    ''' <summary>
    ''' Together with ComboBoxUTMBand, this holds the zone number and latitude band that a UTM
    ''' coordinate needs besides its easting and northing.
    ''' </summary>
    Friend WithEvents UTMZone As NumericUpDown
    Friend WithEvents ComboBoxAxisY1 As ComboBox
    Friend WithEvents ComboBoxAxisY2 As ComboBox
    Friend WithEvents ButtonSecondScale As Button
    Friend WithEvents ButtonMainScale As Button
    Friend WithEvents SplitContainerDataGrid As SplitContainer
    Friend WithEvents GroupBoxMark As GroupBox
    Friend WithEvents GroupBoxLineMark As GroupBox
    Friend WithEvents ButtonInsertMark As Button
    Friend WithEvents NumericUpDownMark As NumericUpDown
    Friend WithEvents CheckBoxAutoInc As CheckBox
    Friend WithEvents Label7 As Label
    Friend WithEvents LabelMark As Label
    Friend WithEvents TextBoxMark As TextBox
    Friend WithEvents GroupBoxWP As GroupBox
    Friend WithEvents CheckBoxReachedWP As CheckBox
    Friend WithEvents GroupBoxLogReplay As GroupBox
    Friend WithEvents ToolStripRead As ToolStrip
    Friend WithEvents ToolStripButtonStop As ToolStripButton
    Friend WithEvents ToolStripTextBoxIndex As ToolStripTextBox
    Friend WithEvents NumericUpDownRead As NumericUpDown
    Friend WithEvents Label34 As Label
    Friend WithEvents ButtonRead As Button
    ''' <summary>
    ''' The full name is needed because BSE.Windows.Forms, used below, also has a Splitter type.
    ''' </summary>
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents txtFileName As TextBox
    Friend WithEvents TimerTest As Timer
    Friend WithEvents Label12 As Label
    Friend WithEvents SplitterPlot As BSE.Windows.Forms.Splitter
    Friend WithEvents SplitterDataDisplay As BSE.Windows.Forms.Splitter
    Friend WithEvents PanelDataDisplay As BSE.Windows.Forms.Panel
    Friend WithEvents PanelTracking As BSE.Windows.Forms.Panel
    Friend WithEvents ComboBoxUTMBand As ComboBox
    Friend WithEvents Label14 As Label
    Friend WithEvents ToolStripComboBoxMaptools As ToolStripMenuItem
    Friend WithEvents Label17 As Label
    Friend WithEvents NumericUpDownDisplayFontSize As NumericUpDown
    Friend WithEvents FontDialog1 As FontDialog
    Friend WithEvents ToolStripMenuItemPrefetch As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As ToolStripMenuItem
    Friend WithEvents trackBarFilePosition As TrackBar
    Friend WithEvents ToolStripButtonPlay As ToolStripButton

    ''' <summary>
    ''' At class level, Dim declares a Private field, so this and the other Dim fields are visible
    ''' only inside this form.
    ''' </summary>
    Dim WPRules As WPFileOperation.GeneralRule
    Dim markersOverlay As GMapOverlay

    '----------------------------Define the control variables
    Private MouseDownStart As PointLatLng
    ''' <summary>
    ''' This is Friend while the start point is Private, so other code in the assembly can read the
    ''' end of a mouse drag but not its start.
    ''' </summary>
    Friend MouseDownEnd As PointLatLng
    '-------------------------------------------------------------

    Dim routes As GMapOverlay
    ''' <summary>
    ''' A GMapRoute is drawn only after it has been added to an overlay's routes, such as the routes
    ''' overlay above.
    ''' </summary>
    Dim route As GMapRoute

    '------------------------------------------------------------------
    'Line1 data shift periodically

    'Flag for test

    Dim wpfilename As String
    Dim layerpolygons As GMapOverlay
    Dim WPRoute As GMapRoute
    ''' <summary>
    ''' It is declared without New, so it stays Nothing until a list is assigned.
    ''' </summary>
    Dim grid As List(Of Locationwp)

#Region "Change the data update method"
    'There are two ways to access to the strGraphData:
    '   1. In "Sub backgroundWorker1_DoWork", parse the data, then update the graph and the data grid.
    '   2. Here define the "Sub backgroundWorker1_DoWork", also define a function "ParseData". The other forms will call this function to update the strGraphData
#End Region

    ''' <summary>
    ''' A Boolean field starts as False, so the form treats input as not coming from a file until
    ''' this is set.
    ''' </summary>
    Private bReadFromFile As Boolean
    ''' <summary>
    ''' The stream and the reader are Nothing until opened, and as fields they stay open across
    ''' method calls until they are closed.
    ''' </summary>
    Private FileStreamTest As System.IO.Stream
    Private StreamReaderTest As System.IO.StreamReader

    ''' <summary>
    ''' It stays Nothing until assigned.
    ''' </summary>
    Private dataOnce As String

End Class
