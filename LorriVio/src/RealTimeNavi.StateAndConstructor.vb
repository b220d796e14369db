' Holds the form's per-instance state (mouse flags, a track point list, plotting axes, graph
' timing, lock objects, a background worker and a file-position map) plus one shared flag, and
' defines construction and disposal.
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports GMap.NET.WindowsForms
Imports System.ComponentModel
Imports GMap.NET

Partial Public Class RealTimeNavi
    Inherits System.Windows.Forms.Form

    'Windows 窗体设计器所必需的

    Private Shared bRealTimeNavi As Boolean = False

    Private isMouseDown As Boolean = False
    Private isMouseDraging As Boolean = False
    Private isMouseClickOffMenu As Boolean = False
    Private trackPoints As New List(Of PointLatLng)
    Public NUM_tracklength As Integer = 8000
    Private SPLITTER As String = ","
    Private strDataColumnList = New List(Of String())

    Private PlotMainAxisMode As New AxisMode
    Private PlotSecondAxisMode As New AxisMode

    Dim gCounter As Integer = 0  '用于定时判断是否显示LOG文件结束信息

    Dim strComment As String = "/"
    Private S_SECTION_NAME As String = "WayPointsTracking"

    ''' <summary>
    ''' UPDATE_RATE is computed from this once, when the fields are initialised. An interval above
    ''' 1000 ms floors it to 0, and later changes here do not recompute it.
    ''' </summary>
    Private gRealGraphInterval As Long = 1000  '用于实时画波形的更新时间间隔ms
    ''' <summary>
    ''' Derived from the interval: 1000 / 1000 ms gives 1 update per second.
    ''' </summary>
    Private UPDATE_RATE As Integer = Math.Floor(1000 / gRealGraphInterval)

    Public thisLock As New Object
    Private strGraphData As String = ""
    Private LockGraphData As New Object

    Private bUpdatePic As Boolean = False
    Private LockUpdatePic As New Object

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to this worker's events.
    ''' </summary>
    Private WithEvents backgroundWorker1 As New BackgroundWorker

    ''' <summary>
    ''' SortedList keys must be unique, so adding an existing key throws.
    ''' </summary>
    Private _sortedListFilePosition As New SortedList(Of Long, Long)
    Private _sPlayFileFolder As String = String.Empty

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even if disposing the components throws.
        Try
            ' The components are released only on an explicit Dispose call (disposing True), not
            ' during finalization.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
