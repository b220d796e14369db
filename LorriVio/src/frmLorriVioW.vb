Option Strict Off
Option Explicit On
Imports GeoXml
Imports GeoUTMLL
Imports WayPoint
Imports PrjFunctions
Imports System.IO.Ports
Imports System.IO
Imports GMap.NET
Imports GMap.NET.WindowsForms
Imports GMap.NET.WindowsForms.Markers
Imports RichTextBoxPrintCtrl
Imports System.Runtime.CompilerServices
Imports System.Text
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmLorriVioW
    Inherits System.Windows.Forms.Form

    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public CommonDialog1Open As System.Windows.Forms.OpenFileDialog
    Public CommonDialog1Save As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ToolStripStatusWordWrap As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents MAGSRealTimeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DifferenceRealTimeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DatumAdjust As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Attitude3DGraphToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SurveyPathCutByGPSCoordinatesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GoogleEarthKMLToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GradCalculationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SignFlipToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileConverterAsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GeosoftXYZToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataFormatCleanupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WayPointsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WayPointsPlanToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WayPointsNavigationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    Private IsInitializing As Boolean
    Private richtextboxsize As Double
    Public pTextChanged As Boolean
    ''' <summary>
    ''' Response is late-bound for the same reason, so whatever it holds is resolved at run time.
    ''' </summary>
    Dim Response As Object
    Dim filenam As String
    Public Data As String ' must be string because data form modem is not VB_stationary and comma in data could contain some data
    Private DataHEX As String
    ' This will be the file # for  opening binary files in RANDOM access
    Dim Capture_Renamed As Short '=OPEN/CLOSE, going back to a checkbox, form menu
    Dim capturefilenum As Short
    Dim SaveFileName As String
    Dim SaveFileStream As StreamWriter
    Dim OpenFileStream As StreamReader
    Dim BinSaveFile As BinaryWriter
    Dim BinOpenFile As BinaryReader
    ''' <summary>
    ''' This is a Long (64-bit), so a long-running count does not overflow as a 32-bit Integer would
    ''' past 2,147,483,647.
    ''' </summary>
    Dim RCVD As Long '=AMT. RECEIVED VIA CALLBACK MODE.
    Dim FileNUM As Short 'The Display Binary as HEX/BYTE
    Dim TextON As Boolean 'Status of TEXT tool bar button
    Dim PortSettings As String 'Comm settings (baud/parity), 9600,N,8,1 for instance
    Dim DefaultDir As String 'Path to save capture files
    Public BYPASS As String
    Dim ActiveTool As Boolean 'Is there an active toolbar?
    ''' <summary>
    ''' The array is declared without bounds, so it is Nothing until ReDim sizes it. Indexing it or
    ''' reading UBound before then throws.
    ''' </summary>
    Dim DataArray() As Object 'Generic Array of data for graphing
    ''' <summary>
    ''' Under Option Strict Off, operations on these Object fields are late-bound. Type mismatches
    ''' show up as run-time exceptions, not compile errors.
    ''' </summary>
    Dim varRow As Object
    Dim varCol As Object
    Dim MaxCol As Object

    Public pPLOTTING As Boolean
    Dim blO_Flow As Boolean
    Dim pre_time As Object

    ''' <summary>
    ''' These three values are the states ShowMode is meant to hold. TEXTMODE is 0, the default of a
    ''' Short field, so a new form starts in text display.
    ''' </summary>
    Private Const TEXTMODE As Short = 0 ' Display the capture
    Private Const HEXMODE As Short = 1 'as HEX/CHR
    Private Const BINMODE As Short = 2 'or SBIN
    Dim counter As Long
    Dim checksum As Long
    Dim checksum16 As Long
    Dim tmp16 As Integer
    Dim count1 As Long

    Dim CapMode As Short ' ASCII mode or BINARY/RANDOM mode
    Dim ShowMode As Short ' this will be one of the above 3 modes, default is 0 for normal ascii text

    Public frmRealTime As frmRealTime
    Public frmDiffRealTime As frmDiffRealTime
    Public FrmImu3D As FrmImu3D
    Public FrmGoogleEarthKML As FrmGoogleEarthKML
    Public FrmPolyCover As FrmPolyCover
    Public FrmAirborneGradCal As frmAirborneGradCal
    Public FrmSignFlipWin As FrmSignFlip
    Public FrmConvertXYZWin As frmConvertXYZ
    Public frmWayPointsPlan As GridUI
    Public frmRealTimeNavi As RealTimeNavi

    ''' <summary>
    ''' A Public Const is copied into every assembly that reads it at compile time, so changing it
    ''' needs those assemblies rebuilt as well. The trailing spaces are part of the value.
    ''' </summary>
    Public Const Version As String = "LorriVio V5.4   "
    Dim checkPrint As Integer
    Dim Length As Integer
    Public Comm_Setting As String

    ' data accumulation variables
    Dim gTextBoxMaxBuffer As Long
    ' maximum buffer holds in text box text
    Dim iDropData As Long
    ' drop dataa buffer
    Dim gTextBoxLen As Long
    ' current buffer in text box
    Dim iProgressBarLen As Integer
    ' percentage of progress bar, calculate dup, so save it.
    Dim gMaxHealthyCount As Integer
    ' how many clock that it say it is being monitored longest
    Dim gHealthyCount As Integer
    ' how many second that it is being monitored
    Dim gAccumulateStat As Boolean
    ' true, if it is in accumulation stage.
    Dim gAccumulateCount As Integer
    ' how many clock it has been accumulate statistic
    Dim gCOMLock As Object
    ' general purposed lock for multi process that use data
    Dim gDataLock As Object
    ' lock for Me.data
    Dim gStatusRecvLock As Object
    ' lock for Me.PortListening and Me.ClosingPort
    Dim gStringbuilder As StringBuilder

    ''' <summary>
    ''' This flag is guarded by gStatusRecvLock together with ClosingPort. Change both under that
    ''' same lock so a reader never sees one updated without the other.
    ''' </summary>
    Dim PortListening As Boolean 'The port is ready to listen, child/test variables
    Dim ClosingPort As Boolean 'The port is shutting down

    Dim strMarkInsertRealTime As String
    Dim LockMarkInsert As Object

    '===========================================================================================
    Dim enc As System.Text.UTF8Encoding

    Dim ChangeSizeRichTextBox As ChangeSizeRichTextBoxDelegate

    ''' <summary>
    ''' WM_DEVICECHANGE is the Windows message sent to top-level windows when hardware is added or
    ''' removed. The DBT_ constants below are its wParam event codes, so they must keep the Windows
    ''' SDK values.
    ''' </summary>
    Public Const WM_DEVICECHANGE As Integer = &H219
    Public Const DBT_DEVICEARRIVAL As Integer = &H8000
    Public Const DBT_CONFIGCHANGECANCELED As Integer = &H19
    Public Const DBT_CONFIGCHANGED As Integer = &H18
    Public Const DBT_CUSTOMEVENT As Integer = &H8006
    Public Const DBT_DEVICEQUERYREMOVE As Integer = &H8001
    Public Const DBT_DEVICEQUERYREMOVEFAILED As Integer = &H8002
    Public Const DBT_DEVICEREMOVECOMPLETE As Integer = &H8004
    Public Const DBT_DEVICEREMOVEPENDING As Integer = &H8003
    Public Const DBT_DEVICETYPESPECIFIC As Integer = &H8005
    Public Const DBT_DEVNODES_CHANGED As Integer = 7
    Public Const DBT_QUERYCHANGECONFIG As Integer = &H17
    Public Const DBT_USERDEFINED As Integer = &HFFFF

    ''' <summary>
    ''' This is the device-type code in the broadcast header that marks a serial or parallel port,
    ''' as opposed to a volume or a device interface.
    ''' </summary>
    Const DBT_DEVTYP_PORT As Integer = 3

    Private DelegateSetStatusBarStatusCallback As SetStatusBarStatusCallback

    ''' <summary>
    ''' Because this field is Shared, one lock object serves every instance of this form and any
    ''' code that reaches it through the class. It is created with the type, so it exists before any
    ''' form constructor runs.
    ''' </summary>
    Public Shared GraphDataLock As Object = New Object()

End Class
