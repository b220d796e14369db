' Declares the state of a waypoint-design form: its menu, toolbar and grid-column controls, and
' map overlays, polygons, a route and markers drawn over GMap.NET. Mouse flags and start/end
' coordinates track clicks and drags on the map. Default radius and altitude values seed new
' waypoints. The constructor builds the controls through InitializeComponent, and Dispose releases
' the component container before the base form.
Imports LorriVio.FormLorriVio
Imports LorriVio.clsWaypoints
Imports LorriVio.clsMultiPolygon

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class GridUI
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents AddPolygonPointToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClearPolygonPointToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SavePolygonToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LoadPolygonFromFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripComboBoxWPCheckAlt As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents Index As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Tag As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Passed As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Lat As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Lon As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Alt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ToolStripButtonMapCacheAddress As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripTextBoxMapCacheDir As System.Windows.Forms.ToolStripTextBox

    ''' <summary>
    ''' Multiplying radians by 180/π gives degrees, so 1 radian becomes about 57.3°; deg2rad is the
    ''' inverse, π/180.
    ''' </summary>
    Private Const rad2deg As Single = 57.29578F
    Private Const deg2rad As Single = 1.74532924E-02F

    Dim layerpolygons As GMap.NET.WindowsForms.GMapOverlay

    Dim wppoly As GMap.NET.WindowsForms.GMapPolygon

    Dim WPRoute As GMap.NET.WindowsForms.GMapRoute = New GMap.NET.WindowsForms.GMapRoute("WP Route")

    Dim polygonPoints As List(Of GMap.NET.PointLatLng) = New List(Of GMap.NET.PointLatLng)
    ''' <summary>
    ''' Built from polygonPoints, which is still empty here, so this polygon starts with no
    ''' vertices.
    ''' </summary>
    Dim drawnpolygon As GMap.NET.WindowsForms.GMapPolygon = New GMap.NET.WindowsForms.GMapPolygon(polygonPoints, "DrawPolygon")
    Dim drawnpolygonsoverlay As GMap.NET.WindowsForms.GMapOverlay

    Dim markersOverlay As GMap.NET.WindowsForms.GMapOverlay
    Dim CurentRectMarker As GMapMarkerRect
    ''' <summary>
    ''' Typed As Object while holding a List(Of Integer), so callers must cast it or use late
    ''' binding to reach list members.
    ''' </summary>
    Dim groupmarkers As Object = New List(Of Integer)
    Dim isMouseDown As Boolean
    Dim isMouseDraging As Boolean
    Dim isMouseClickOffMenu As Boolean
    Dim currentMarker As GMap.NET.WindowsForms.GMapMarker
    Dim MouseDownStart As GMap.NET.PointLatLng
    Dim MouseDownEnd As GMap.NET.PointLatLng

    Dim HeaderAngle As String
    Dim HeaderDist As String
    Dim HeaderAZ As String

    ''' <summary>
    ''' Stays False until something marks the waypoints as written to a file.
    ''' </summary>
    Dim bSavedToFile As Boolean = False
    ''' <summary>
    ''' Stays Nothing until waypoints are generated, so readers must test for Nothing before using
    ''' it.
    ''' </summary>
    Dim NewGeneratedWayPoints As List(Of Locationwp) = Nothing


    Public Const DEFAULT_WP_RADIUS As Single = 5.0F
    Public Const DEFAULT_WP_ALT As Single = 40.0F
    ''' <summary>
    ''' Per-form values that can change at run time, while the constants above stay fixed; the
    ''' radius starts at 5.0, equal to DEFAULT_WP_RADIUS.
    ''' </summary>
    Dim sDefaultRadius As Single = 5.0
    Dim sDefaultAlt As Single = DEFAULT_WP_ALT
    Private Const STR_CAPTION As String = "Waypoint Design - "
    Public thisLock As New Object

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The Nothing test skips the call when no component container exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
