Imports GMap.NET
Imports GMap.NET.MapProviders
Imports BSE.Windows.Forms
Partial Class RealTimeNavi
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "
    Friend WithEvents SplitterWayPointsDesign As BSE.Windows.Forms.Splitter
    Friend WithEvents PanelLeft As BSE.Windows.Forms.Panel
    Private WithEvents tabControlWayPointDesign As TabControl
    Friend WithEvents SplitterTop As BSE.Windows.Forms.Splitter
    Friend WithEvents PanelFormat As BSE.Windows.Forms.Panel
    Friend WithEvents TabPageDataGrid As TabPage
    Friend WithEvents ToolStripContainer1 As ToolStripContainer
    
    Friend WithEvents PanelGMap As System.Windows.Forms.Panel
    Friend WithEvents LabelCoordinates As System.Windows.Forms.Label
    Friend WithEvents TrackBar1 As System.Windows.Forms.TrackBar
    Friend WithEvents gMapControl As GMap.NET.WindowsForms.GMapControl
    Friend WithEvents PanelWayPoint As BSE.Windows.Forms.Panel
    Friend WithEvents ToolStripContainer2 As ToolStripContainer
    Friend WithEvents ToolStripWPGeneral As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabelWPRadius As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripTextBoxWPRadius As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripLabelAltType As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripComboBoxAltType As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripComboBoxWPCheckAlt As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripWPCmd As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButtonNewWP As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonWayPointsLoad As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonWayPointsEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonWayPointsClear As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonSaveProgress As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonShowMarker As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonShowGrid As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripGMap As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabelAddress As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripTextBoxAddress As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripButtonFind As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabelLat As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripTextBoxLat As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripLabelLng As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripTextBoxLong As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripButtonLocate As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonMark As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabelZoom As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripComboBoxZoom As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabelMapSource As System.Windows.Forms.ToolStripLabel
    Friend WithEvents comboBoxMapType As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripButtonMapTools As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents PrefetchToolStripMenuItemPrefetch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RotateMapToolStripMenuItemRotateMap As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZoomToToolStripMenuItemZoomTo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BottomToolStripPanel As System.Windows.Forms.ToolStripPanel
    Friend WithEvents TopToolStripPanel As System.Windows.Forms.ToolStripPanel
    Friend WithEvents RightToolStripPanel As System.Windows.Forms.ToolStripPanel
    Friend WithEvents LeftToolStripPanel As System.Windows.Forms.ToolStripPanel
#End Region
End Class
