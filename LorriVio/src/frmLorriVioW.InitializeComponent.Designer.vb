Partial Class frmLorriVioW
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CommonDialog1Open = New System.Windows.Forms.OpenFileDialog()
        Me.CommonDialog1Save = New System.Windows.Forms.SaveFileDialog()
        Me.SerialPort1 = New MonoPorts.SerialPort(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.TimerHealthCheck = New System.Windows.Forms.Timer(Me.components)
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PageSetupDialog1 = New System.Windows.Forms.PageSetupDialog()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.ZalraLin1 = New AxObreRa.AxZalraLin()
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.PageSetupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PagePreviewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.Sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuCapture = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCapTXT = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCapHEX = New System.Windows.Forms.ToolStripMenuItem()
        Me.Sep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuZIPTools = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuZipFiles = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUnZIP = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuZipOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.sep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuView = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPort = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuText = New System.Windows.Forms.ToolStripMenuItem()
        Me.HexModeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WordWrapToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLocked = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFindText = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReceivingBufferToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTools = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDiurnal = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMerge = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFilters = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInterpolation = New System.Windows.Forms.ToolStripMenuItem()
        Me.GPSCorrectionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCoordConv = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGeoConv_File = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCoordCalculator = New System.Windows.Forms.ToolStripMenuItem()
        Me.DatumAdjust = New System.Windows.Forms.ToolStripMenuItem()
        Me.FileConverterAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GeosoftXYZToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataFormatCleanupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SignFlipToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SurveyPathCutByGPSCoordinatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GoogleEarthKMLToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Airborne = New System.Windows.Forms.ToolStripMenuItem()
        Me.GradCalculationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WayPointsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WayPointsPlanToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WayPointsNavigationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRS232 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTransferWP = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuWpntPC2Console = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuWpntConsole2PC = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRcvDGPS = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProgramableBase = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProgBasePC2C = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProgBaseConsole2PC = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSoftwareUpgrade = New System.Windows.Forms.ToolStripMenuItem()
        Me.UTMTableUpgradeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SendPeriodlyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuModeling = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPDyke = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPBlock = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMagModel = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDeclaination = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTotalIntensity = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHorizonalIntensity = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInclinationIntensity = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuVerticalIntensity = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGraph = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGraphProfile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuContourGraph = New System.Windows.Forms.ToolStripMenuItem()
        Me.RealTimeGraphToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MAGSRealTimeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DifferenceRealTimeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StackGraphToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DGraphingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Attitude3DGraphToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHtmlHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuReadme = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMouseTipHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.RichTextBox1 = New RichTextBoxPrintCtrl.RichTextBoxPrintCtrl.RichTextBoxPrintCtrl()
        Me.AutoVerbMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Undo = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.Cut = New System.Windows.Forms.ToolStripMenuItem()
        Me.Copy = New System.Windows.Forms.ToolStripMenuItem()
        Me.Paste = New System.Windows.Forms.ToolStripMenuItem()
        Me.Delete = New System.Windows.Forms.ToolStripMenuItem()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.lblPort = New System.Windows.Forms.Label()
        Me.ComboPort = New System.Windows.Forms.ComboBox()
        Me.lblRate = New System.Windows.Forms.Label()
        Me.ComboRate = New System.Windows.Forms.ComboBox()
        Me.lblSettings = New System.Windows.Forms.Label()
        Me.Text1 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.FlowControl = New System.Windows.Forms.ComboBox()
        Me.lblSent = New System.Windows.Forms.Label()
        Me.StatusStripMain = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabelReceived = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripProgressBarBuffer = New System.Windows.Forms.ToolStripProgressBar()
        Me.ToolStripStatusLabelDataEdit = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabelTextWindow = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabelCaptureMode = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusWordWrap = New System.Windows.Forms.ToolStripStatusLabel()
        CType(Me.ZalraLin1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainMenu1.SuspendLayout()
        Me.AutoVerbMenu.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.StatusStripMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'TimerHealthCheck
        '
        Me.TimerHealthCheck.Enabled = True
        Me.TimerHealthCheck.Interval = 1000
        '
        'PageSetupDialog1
        '
        Me.PageSetupDialog1.Document = Me.PrintDocument1
        '
        'PrintDialog1
        '
        Me.PrintDialog1.Document = Me.PrintDocument1
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.Document = Me.PrintDocument1
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        '
        'ZalraLin1
        '
        Me.ZalraLin1.Enabled = True
        Me.ZalraLin1.Location = New System.Drawing.Point(8, 40)
        Me.ZalraLin1.Name = "ZalraLin1"
        Me.ZalraLin1.Size = New System.Drawing.Size(32, 32)
        Me.ZalraLin1.TabIndex = 5
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuView, Me.mnuEdit, Me.mnuOptions, Me.mnuTools, Me.mnuGraph, Me.mnuHelp})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(800, 24)
        Me.MainMenu1.TabIndex = 0
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuOpen, Me.mnuSave, Me.mnuPrint, Me.mnuNew, Me.Sep1, Me.mnuCapture, Me.Sep2, Me.mnuZIPTools, Me.sep3, Me.mnuExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Text = "&File"
        '
        'mnuOpen
        '
        Me.mnuOpen.Name = "mnuOpen"
        Me.mnuOpen.Text = "&Open"
        '
        'mnuSave
        '
        Me.mnuSave.Name = "mnuSave"
        Me.mnuSave.Text = "&Save"
        '
        'mnuPrint
        '
        Me.mnuPrint.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PageSetupToolStripMenuItem, Me.PagePreviewToolStripMenuItem, Me.PrintToolStripMenuItem})
        Me.mnuPrint.Name = "mnuPrint"
        Me.mnuPrint.Text = "&Print"
        '
        'PageSetupToolStripMenuItem
        '
        Me.PageSetupToolStripMenuItem.Name = "PageSetupToolStripMenuItem"
        Me.PageSetupToolStripMenuItem.Text = "Page set&up"
        '
        'PagePreviewToolStripMenuItem
        '
        Me.PagePreviewToolStripMenuItem.Name = "PagePreviewToolStripMenuItem"
        Me.PagePreviewToolStripMenuItem.Text = "Print pre&view"
        '
        'PrintToolStripMenuItem
        '
        Me.PrintToolStripMenuItem.Name = "PrintToolStripMenuItem"
        Me.PrintToolStripMenuItem.Text = "&Print"
        '
        'mnuNew
        '
        Me.mnuNew.Name = "mnuNew"
        Me.mnuNew.Text = "&New"
        '
        'Sep1
        '
        Me.Sep1.Name = "Sep1"
        '
        'mnuCapture
        '
        Me.mnuCapture.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCapTXT, Me.mnuCapHEX})
        Me.mnuCapture.Name = "mnuCapture"
        Me.mnuCapture.Text = "&Capture"
        '
        'mnuCapTXT
        '
        Me.mnuCapTXT.Name = "mnuCapTXT"
        Me.mnuCapTXT.Text = "&Text"
        '
        'mnuCapHEX
        '
        Me.mnuCapHEX.Name = "mnuCapHEX"
        Me.mnuCapHEX.Text = "&Binary"
        '
        'Sep2
        '
        Me.Sep2.Name = "Sep2"
        '
        'mnuZIPTools
        '
        Me.mnuZIPTools.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuZipFiles, Me.mnuUnZIP, Me.mnuZipOptions})
        Me.mnuZIPTools.Name = "mnuZIPTools"
        Me.mnuZIPTools.Text = "&ZIP tools"
        '
        'mnuZipFiles
        '
        Me.mnuZipFiles.Name = "mnuZipFiles"
        Me.mnuZipFiles.Text = "&Zip files"
        '
        'mnuUnZIP
        '
        Me.mnuUnZIP.Name = "mnuUnZIP"
        Me.mnuUnZIP.Text = "&UnZip"
        '
        'mnuZipOptions
        '
        Me.mnuZipOptions.Name = "mnuZipOptions"
        Me.mnuZipOptions.Text = "Zip &options"
        '
        'sep3
        '
        Me.sep3.Name = "sep3"
        '
        'mnuExit
        '
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.Text = "E&xit"
        '
        'mnuView
        '
        Me.mnuView.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPort, Me.mnuText, Me.HexModeToolStripMenuItem, Me.WordWrapToolStripMenuItem})
        Me.mnuView.Name = "mnuView"
        Me.mnuView.Text = "&View"
        '
        'mnuPort
        '
        Me.mnuPort.Name = "mnuPort"
        Me.mnuPort.ShortcutKeys = System.Windows.Forms.Keys.F12
        Me.mnuPort.Text = "&Port search"
        '
        'mnuText
        '
        Me.mnuText.Checked = True
        Me.mnuText.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuText.Name = "mnuText"
        Me.mnuText.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.mnuText.Text = "&Text window"
        '
        'HexModeToolStripMenuItem
        '
        Me.HexModeToolStripMenuItem.Name = "HexModeToolStripMenuItem"
        Me.HexModeToolStripMenuItem.Text = "&Hex mode"
        '
        'WordWrapToolStripMenuItem
        '
        Me.WordWrapToolStripMenuItem.Checked = True
        Me.WordWrapToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.WordWrapToolStripMenuItem.Name = "WordWrapToolStripMenuItem"
        Me.WordWrapToolStripMenuItem.Text = "&Word wrap"
        '
        'mnuEdit
        '
        Me.mnuEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuLocked, Me.mnuFindText})
        Me.mnuEdit.Name = "mnuEdit"
        Me.mnuEdit.Text = "&Edit"
        '
        'mnuLocked
        '
        Me.mnuLocked.Checked = True
        Me.mnuLocked.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuLocked.Name = "mnuLocked"
        Me.mnuLocked.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.mnuLocked.Text = "&Locked"
        '
        'mnuFindText
        '
        Me.mnuFindText.Name = "mnuFindText"
        Me.mnuFindText.Text = "&Find text"
        '
        'mnuOptions
        '
        Me.mnuOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ReceivingBufferToolStripMenuItem})
        Me.mnuOptions.Name = "mnuOptions"
        Me.mnuOptions.Text = "&Options"
        '
        'ReceivingBufferToolStripMenuItem
        '
        Me.ReceivingBufferToolStripMenuItem.Name = "ReceivingBufferToolStripMenuItem"
        Me.ReceivingBufferToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F6
        Me.ReceivingBufferToolStripMenuItem.Text = "&Receiving buffer"
        '
        'mnuTools
        '
        Me.mnuTools.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDiurnal, Me.mnuMerge, Me.mnuFilters, Me.mnuInterpolation, Me.GPSCorrectionToolStripMenuItem, Me.mnuCoordConv, Me.FileConverterAsToolStripMenuItem, Me.DataFormatCleanupToolStripMenuItem, Me.SignFlipToolStripMenuItem, Me.SurveyPathCutByGPSCoordinatesToolStripMenuItem, Me.GoogleEarthKMLToolStripMenuItem, Me.Airborne, Me.WayPointsToolStripMenuItem, Me.mnuRS232, Me.mnuModeling})
        Me.mnuTools.Name = "mnuTools"
        Me.mnuTools.Text = "&Tools"
        '
        'mnuDiurnal
        '
        Me.mnuDiurnal.Name = "mnuDiurnal"
        Me.mnuDiurnal.Text = "&Diurnal correction"
        '
        'mnuMerge
        '
        Me.mnuMerge.Name = "mnuMerge"
        Me.mnuMerge.Text = "&Merge"
        '
        'mnuFilters
        '
        Me.mnuFilters.Visible = False
        Me.mnuFilters.Name = "mnuFilters"
        Me.mnuFilters.Text = "&Filters"
        '
        'mnuInterpolation
        '
        Me.mnuInterpolation.Name = "mnuInterpolation"
        Me.mnuInterpolation.Text = "&Interpolation"
        '
        'GPSCorrectionToolStripMenuItem
        '
        Me.GPSCorrectionToolStripMenuItem.Name = "GPSCorrectionToolStripMenuItem"
        Me.GPSCorrectionToolStripMenuItem.Text = "&GPS correction"
        '
        'mnuCoordConv
        '
        Me.mnuCoordConv.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuGeoConv_File, Me.mnuCoordCalculator, Me.DatumAdjust})
        Me.mnuCoordConv.Name = "mnuCoordConv"
        Me.mnuCoordConv.Text = "&Coordinate conversion"
        '
        'mnuGeoConv_File
        '
        Me.mnuGeoConv_File.Name = "mnuGeoConv_File"
        Me.mnuGeoConv_File.Text = "&File conversion"
        '
        'mnuCoordCalculator
        '
        Me.mnuCoordCalculator.Name = "mnuCoordCalculator"
        Me.mnuCoordCalculator.Text = "Coordinate &calculator"
        '
        'DatumAdjust
        '
        Me.DatumAdjust.Name = "DatumAdjust"
        Me.DatumAdjust.Text = "&Datum adjust"
        '
        'FileConverterAsToolStripMenuItem
        '
        Me.FileConverterAsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GeosoftXYZToolStripMenuItem})
        Me.FileConverterAsToolStripMenuItem.Name = "FileConverterAsToolStripMenuItem"
        Me.FileConverterAsToolStripMenuItem.Text = "File con&verter as"
        '
        'GeosoftXYZToolStripMenuItem
        '
        Me.GeosoftXYZToolStripMenuItem.Name = "GeosoftXYZToolStripMenuItem"
        Me.GeosoftXYZToolStripMenuItem.Text = "Geosoft &XYZ"
        '
        'DataFormatCleanupToolStripMenuItem
        '
        Me.DataFormatCleanupToolStripMenuItem.Name = "DataFormatCleanupToolStripMenuItem"
        Me.DataFormatCleanupToolStripMenuItem.Text = "Data format clea&nup"
        '
        'SignFlipToolStripMenuItem
        '
        Me.SignFlipToolStripMenuItem.Name = "SignFlipToolStripMenuItem"
        Me.SignFlipToolStripMenuItem.Text = "&Sign flip"
        '
        'SurveyPathCutByGPSCoordinatesToolStripMenuItem
        '
        Me.SurveyPathCutByGPSCoordinatesToolStripMenuItem.Name = "SurveyPathCutByGPSCoordinatesToolStripMenuItem"
        Me.SurveyPathCutByGPSCoordinatesToolStripMenuItem.Text = "Survey &path cut by GPS coordinates"
        '
        'GoogleEarthKMLToolStripMenuItem
        '
        Me.GoogleEarthKMLToolStripMenuItem.Name = "GoogleEarthKMLToolStripMenuItem"
        Me.GoogleEarthKMLToolStripMenuItem.Text = "Google &Earth KML"
        '
        'Airborne
        '
        Me.Airborne.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GradCalculationToolStripMenuItem})
        Me.Airborne.Name = "Airborne"
        Me.Airborne.Text = "&Airborne"
        '
        'GradCalculationToolStripMenuItem
        '
        Me.GradCalculationToolStripMenuItem.Name = "GradCalculationToolStripMenuItem"
        Me.GradCalculationToolStripMenuItem.Text = "&Gradient calculation"
        '
        'WayPointsToolStripMenuItem
        '
        Me.WayPointsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WayPointsPlanToolStripMenuItem, Me.WayPointsNavigationToolStripMenuItem})
        Me.WayPointsToolStripMenuItem.Name = "WayPointsToolStripMenuItem"
        Me.WayPointsToolStripMenuItem.Text = "&Way points"
        '
        'WayPointsPlanToolStripMenuItem
        '
        Me.WayPointsPlanToolStripMenuItem.Name = "WayPointsPlanToolStripMenuItem"
        Me.WayPointsPlanToolStripMenuItem.Text = "&Plan"
        '
        'WayPointsNavigationToolStripMenuItem
        '
        Me.WayPointsNavigationToolStripMenuItem.Name = "WayPointsNavigationToolStripMenuItem"
        Me.WayPointsNavigationToolStripMenuItem.Text = "&Navigation"
        '
        'mnuRS232
        '
        Me.mnuRS232.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTransferWP, Me.mnuRcvDGPS, Me.mnuProgramableBase, Me.mnuSoftwareUpgrade, Me.UTMTableUpgradeToolStripMenuItem, Me.SendPeriodlyToolStripMenuItem})
        Me.mnuRS232.Name = "mnuRS232"
        Me.mnuRS232.Text = "&RS232"
        '
        'mnuTransferWP
        '
        Me.mnuTransferWP.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuWpntPC2Console, Me.mnuWpntConsole2PC})
        Me.mnuTransferWP.Name = "mnuTransferWP"
        Me.mnuTransferWP.Text = "Transfer &waypoints"
        '
        'mnuWpntPC2Console
        '
        Me.mnuWpntPC2Console.Name = "mnuWpntPC2Console"
        Me.mnuWpntPC2Console.Text = "&PC to console"
        '
        'mnuWpntConsole2PC
        '
        Me.mnuWpntConsole2PC.Name = "mnuWpntConsole2PC"
        Me.mnuWpntConsole2PC.Enabled = False
        Me.mnuWpntConsole2PC.Text = "&Console to PC"
        '
        'mnuRcvDGPS
        '
        Me.mnuRcvDGPS.Name = "mnuRcvDGPS"
        Me.mnuRcvDGPS.Text = "Receive &DGPS"
        '
        'mnuProgramableBase
        '
        Me.mnuProgramableBase.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuProgBasePC2C, Me.mnuProgBaseConsole2PC})
        Me.mnuProgramableBase.Name = "mnuProgramableBase"
        Me.mnuProgramableBase.Text = "&Programmable base"
        '
        'mnuProgBasePC2C
        '
        Me.mnuProgBasePC2C.Name = "mnuProgBasePC2C"
        Me.mnuProgBasePC2C.Text = "&PC to console"
        '
        'mnuProgBaseConsole2PC
        '
        Me.mnuProgBaseConsole2PC.Name = "mnuProgBaseConsole2PC"
        Me.mnuProgBaseConsole2PC.Enabled = False
        Me.mnuProgBaseConsole2PC.Text = "&Console to PC"
        '
        'mnuSoftwareUpgrade
        '
        Me.mnuSoftwareUpgrade.Name = "mnuSoftwareUpgrade"
        Me.mnuSoftwareUpgrade.Text = "&Software upgrade"
        '
        'UTMTableUpgradeToolStripMenuItem
        '
        Me.UTMTableUpgradeToolStripMenuItem.Name = "UTMTableUpgradeToolStripMenuItem"
        Me.UTMTableUpgradeToolStripMenuItem.Text = "&UTM table upgrade"
        '
        'SendPeriodlyToolStripMenuItem
        '
        Me.SendPeriodlyToolStripMenuItem.Name = "SendPeriodlyToolStripMenuItem"
        Me.SendPeriodlyToolStripMenuItem.Text = "Send pe&riodically"
        '
        'mnuModeling
        '
        Me.mnuModeling.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPDyke, Me.mnuPBlock, Me.mnuMagModel})
        Me.mnuModeling.Name = "mnuModeling"
        Me.mnuModeling.Text = "M&odeling"
        '
        'mnuPDyke
        '
        Me.mnuPDyke.Name = "mnuPDyke"
        Me.mnuPDyke.Text = "&Dyke"
        '
        'mnuPBlock
        '
        Me.mnuPBlock.Name = "mnuPBlock"
        Me.mnuPBlock.Text = "&Block"
        '
        'mnuMagModel
        '
        Me.mnuMagModel.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDeclaination, Me.mnuTotalIntensity, Me.mnuHorizonalIntensity, Me.mnuInclinationIntensity, Me.mnuVerticalIntensity})
        Me.mnuMagModel.Name = "mnuMagModel"
        Me.mnuMagModel.Text = "&Mag model"
        '
        'mnuDeclaination
        '
        Me.mnuDeclaination.Name = "mnuDeclaination"
        Me.mnuDeclaination.Text = "&Declination"
        '
        'mnuTotalIntensity
        '
        Me.mnuTotalIntensity.Name = "mnuTotalIntensity"
        Me.mnuTotalIntensity.Text = "&Total intensity"
        '
        'mnuHorizonalIntensity
        '
        Me.mnuHorizonalIntensity.Name = "mnuHorizonalIntensity"
        Me.mnuHorizonalIntensity.Text = "&Horizontal intensity"
        '
        'mnuInclinationIntensity
        '
        Me.mnuInclinationIntensity.Name = "mnuInclinationIntensity"
        Me.mnuInclinationIntensity.Text = "&Inclination"
        '
        'mnuVerticalIntensity
        '
        Me.mnuVerticalIntensity.Name = "mnuVerticalIntensity"
        Me.mnuVerticalIntensity.Text = "&Vertical intensity"
        '
        'mnuGraph
        '
        Me.mnuGraph.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuGraphProfile, Me.mnuContourGraph, Me.RealTimeGraphToolStripMenuItem, Me.StackGraphToolStripMenuItem, Me.DGraphingToolStripMenuItem})
        Me.mnuGraph.Name = "mnuGraph"
        Me.mnuGraph.Text = "&Graph"
        '
        'mnuGraphProfile
        '
        Me.mnuGraphProfile.Name = "mnuGraphProfile"
        Me.mnuGraphProfile.Text = "&Profile"
        '
        'mnuContourGraph
        '
        Me.mnuContourGraph.Name = "mnuContourGraph"
        Me.mnuContourGraph.Text = "&Contour"
        '
        'RealTimeGraphToolStripMenuItem
        '
        Me.RealTimeGraphToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MAGSRealTimeToolStripMenuItem, Me.DifferenceRealTimeToolStripMenuItem})
        Me.RealTimeGraphToolStripMenuItem.Name = "RealTimeGraphToolStripMenuItem"
        Me.RealTimeGraphToolStripMenuItem.Text = "&Real time graph"
        '
        'MAGSRealTimeToolStripMenuItem
        '
        Me.MAGSRealTimeToolStripMenuItem.Name = "MAGSRealTimeToolStripMenuItem"
        Me.MAGSRealTimeToolStripMenuItem.Text = "&MAGS real time"
        '
        'DifferenceRealTimeToolStripMenuItem
        '
        Me.DifferenceRealTimeToolStripMenuItem.Name = "DifferenceRealTimeToolStripMenuItem"
        Me.DifferenceRealTimeToolStripMenuItem.Text = "&Difference real time"
        '
        'StackGraphToolStripMenuItem
        '
        Me.StackGraphToolStripMenuItem.Name = "StackGraphToolStripMenuItem"
        Me.StackGraphToolStripMenuItem.Text = "&Stack graph"
        '
        'DGraphingToolStripMenuItem
        '
        Me.DGraphingToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Attitude3DGraphToolStripMenuItem})
        Me.DGraphingToolStripMenuItem.Name = "DGraphingToolStripMenuItem"
        Me.DGraphingToolStripMenuItem.Text = "&3D graphing"
        '
        'Attitude3DGraphToolStripMenuItem
        '
        Me.Attitude3DGraphToolStripMenuItem.Name = "Attitude3DGraphToolStripMenuItem"
        Me.Attitude3DGraphToolStripMenuItem.Text = "&Attitude 3D graph"
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHtmlHelp, Me.mnuReadme, Me.mnuMouseTipHelp, Me.mnuAbout})
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Text = "&Help"
        '
        'mnuHtmlHelp
        '
        Me.mnuHtmlHelp.Name = "mnuHtmlHelp"
        Me.mnuHtmlHelp.Text = "&Help"
        '
        'mnuReadme
        '
        Me.mnuReadme.Name = "mnuReadme"
        Me.mnuReadme.Text = "&Readme"
        '
        'mnuMouseTipHelp
        '
        Me.mnuMouseTipHelp.Name = "mnuMouseTipHelp"
        Me.mnuMouseTipHelp.Text = "&Mouse tip help"
        '
        'mnuAbout
        '
        Me.mnuAbout.Name = "mnuAbout"
        Me.mnuAbout.Text = "&About"
        '
        'RichTextBox1
        '
        Me.RichTextBox1.BackColor = System.Drawing.Color.FromArgb(208, 208, 208)
        Me.RichTextBox1.ContextMenuStrip = Me.AutoVerbMenu
        Me.RichTextBox1.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.RichTextBox1.HideSelection = False
        Me.RichTextBox1.Location = New System.Drawing.Point(0, 24)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.ReadOnly = True
        Me.RichTextBox1.Size = New System.Drawing.Size(800, 417)
        Me.RichTextBox1.TabIndex = 1
        Me.RichTextBox1.Text = ""
        '
        'AutoVerbMenu
        '
        Me.AutoVerbMenu.Enabled = False
        Me.AutoVerbMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Undo, Me.ToolStripSeparator1, Me.Cut, Me.Copy, Me.Paste, Me.Delete})
        Me.AutoVerbMenu.Name = "AutoVerbMenu"
        '
        'Undo
        '
        Me.Undo.Name = "Undo"
        Me.Undo.Text = "&Undo"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'Cut
        '
        Me.Cut.Name = "Cut"
        Me.Cut.Text = "Cu&t"
        '
        'Copy
        '
        Me.Copy.Name = "Copy"
        Me.Copy.Text = "&Copy"
        '
        'Paste
        '
        Me.Paste.Name = "Paste"
        Me.Paste.Text = "&Paste"
        '
        'Delete
        '
        Me.Delete.Name = "Delete"
        Me.Delete.Text = "&Delete"
        '
        'Frame1
        '
        Me.Frame1.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Frame1.Controls.Add(Me.lblPort)
        Me.Frame1.Controls.Add(Me.ComboPort)
        Me.Frame1.Controls.Add(Me.lblRate)
        Me.Frame1.Controls.Add(Me.ComboRate)
        Me.Frame1.Controls.Add(Me.lblSettings)
        Me.Frame1.Controls.Add(Me.Text1)
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.Controls.Add(Me.FlowControl)
        Me.Frame1.Controls.Add(Me.lblSent)
        Me.Frame1.Location = New System.Drawing.Point(150, 441)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(600, 37)
        Me.Frame1.TabIndex = 2
        Me.Frame1.TabStop = False
        '
        'lblPort
        '
        Me.lblPort.AutoSize = True
        Me.lblPort.Location = New System.Drawing.Point(6, 15)
        Me.lblPort.Name = "lblPort"
        Me.lblPort.Text = "Port"
        '
        'ComboPort
        '
        Me.ComboPort.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboPort.Location = New System.Drawing.Point(38, 11)
        Me.ComboPort.Name = "ComboPort"
        Me.ComboPort.Size = New System.Drawing.Size(90, 21)
        Me.ComboPort.TabIndex = 0
        '
        'lblRate
        '
        Me.lblRate.AutoSize = True
        Me.lblRate.Location = New System.Drawing.Point(136, 15)
        Me.lblRate.Name = "lblRate"
        Me.lblRate.Text = "Rate"
        '
        'ComboRate
        '
        Me.ComboRate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboRate.Items.AddRange(New Object() {"300", "600", "1200", "2400", "4800", "9600", "19200", "38400", "57600", "115200", "230400"})
        Me.ComboRate.Location = New System.Drawing.Point(168, 11)
        Me.ComboRate.Name = "ComboRate"
        Me.ComboRate.Size = New System.Drawing.Size(70, 21)
        Me.ComboRate.TabIndex = 1
        '
        'lblSettings
        '
        Me.lblSettings.AutoSize = True
        Me.lblSettings.Location = New System.Drawing.Point(246, 15)
        Me.lblSettings.Name = "lblSettings"
        Me.lblSettings.Text = "Settings"
        '
        'Text1
        '
        Me.Text1.Location = New System.Drawing.Point(296, 11)
        Me.Text1.Name = "Text1"
        Me.Text1.ReadOnly = True
        Me.Text1.Size = New System.Drawing.Size(44, 20)
        Me.Text1.TabIndex = 2
        Me.Text1.Text = "n,8,1"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(348, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Flow"
        '
        'FlowControl
        '
        Me.FlowControl.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FlowControl.Items.AddRange(New Object() {"None", "Xon/Xoff", "Hardware"})
        Me.FlowControl.Location = New System.Drawing.Point(384, 11)
        Me.FlowControl.Name = "FlowControl"
        Me.FlowControl.Size = New System.Drawing.Size(88, 21)
        Me.FlowControl.TabIndex = 3
        '
        'lblSent
        '
        Me.lblSent.AutoSize = True
        Me.lblSent.Location = New System.Drawing.Point(480, 15)
        Me.lblSent.Name = "lblSent"
        Me.lblSent.Text = "Sent:"
        Me.lblSent.Visible = False
        '
        'StatusStripMain
        '
        Me.StatusStripMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabelReceived, Me.ToolStripProgressBarBuffer, Me.ToolStripStatusLabelDataEdit, Me.ToolStripStatusLabelTextWindow, Me.ToolStripStatusLabelCaptureMode, Me.ToolStripStatusWordWrap})
        Me.StatusStripMain.Location = New System.Drawing.Point(0, 478)
        Me.StatusStripMain.Name = "StatusStripMain"
        Me.StatusStripMain.Size = New System.Drawing.Size(800, 22)
        Me.StatusStripMain.TabIndex = 3
        '
        'ToolStripStatusLabelReceived
        '
        Me.ToolStripStatusLabelReceived.Name = "ToolStripStatusLabelReceived"
        Me.ToolStripStatusLabelReceived.Text = "Rcvd: 0"
        '
        'ToolStripProgressBarBuffer
        '
        Me.ToolStripProgressBarBuffer.Name = "ToolStripProgressBarBuffer"
        Me.ToolStripProgressBarBuffer.Size = New System.Drawing.Size(100, 16)
        '
        'ToolStripStatusLabelDataEdit
        '
        Me.ToolStripStatusLabelDataEdit.Name = "ToolStripStatusLabelDataEdit"
        Me.ToolStripStatusLabelDataEdit.Text = "Data edit: Locked"
        '
        'ToolStripStatusLabelTextWindow
        '
        Me.ToolStripStatusLabelTextWindow.Name = "ToolStripStatusLabelTextWindow"
        Me.ToolStripStatusLabelTextWindow.Text = "Text window: Active"
        '
        'ToolStripStatusLabelCaptureMode
        '
        Me.ToolStripStatusLabelCaptureMode.Name = "ToolStripStatusLabelCaptureMode"
        Me.ToolStripStatusLabelCaptureMode.Text = "Capture mode: OFF"
        '
        'ToolStripStatusWordWrap
        '
        Me.ToolStripStatusWordWrap.Name = "ToolStripStatusWordWrap"
        Me.ToolStripStatusWordWrap.Text = "Word Wrap: ON"
        '
        'frmLorriVioW
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 500)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.RichTextBox1)
        Me.Controls.Add(Me.StatusStripMain)
        Me.Controls.Add(Me.MainMenu1)
        ' Mono cannot host an ActiveX control (AxHost throws NotSupportedException there).
        If Type.GetType("Mono.Runtime") Is Nothing Then Me.Controls.Add(Me.ZalraLin1)
        Me.MainMenuStrip = Me.MainMenu1
        Me.Name = "frmLorriVioW"
        Me.Text = "LorriVio"
        CType(Me.ZalraLin1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.AutoVerbMenu.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.StatusStripMain.ResumeLayout(False)
        Me.StatusStripMain.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
