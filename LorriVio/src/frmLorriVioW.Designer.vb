Partial Class frmLorriVioW
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        IsInitializing = False
        Data = ""
        SaveFileName = ""
        BinSaveFile = Nothing
        counter = 0
        checksum = 0
        checksum16 = 0
        tmp16 = 0
        count1 = 0
        CapMode = 0
        ShowMode = 0
        Comm_Setting = "115200,n,8,1"
        gTextBoxMaxBuffer = 10485760
        iDropData = 0
        gTextBoxLen = 0
        gMaxHealthyCount = 100
        gHealthyCount = 0
        gAccumulateStat = False
        gAccumulateCount = 0
        gCOMLock = New Object()
        gDataLock = New Object()
        gStatusRecvLock = New Object()
        gStringbuilder = New System.Text.StringBuilder()
        PortListening = False
        ClosingPort = False
        Me.frmRealTime = New frmRealTime()
        Me.frmDiffRealTime = New frmDiffRealTime()
        Me.FrmImu3D = New FrmImu3D()
        Me.FrmGoogleEarthKML = New FrmGoogleEarthKML()
        Me.FrmPolyCover = New FrmPolyCover()
        FrmAirborneGradCal = New frmAirborneGradCal()
        FrmSignFlipWin = New FrmSignFlip()
        FrmConvertXYZWin = New frmConvertXYZ()
        frmWayPointsPlan = New GridUI()
        frmRealTimeNavi = New RealTimeNavi()
        strMarkInsertRealTime = ""
        LockMarkInsert = New Object()
        enc = New System.Text.UTF8Encoding()
        ChangeSizeRichTextBox = New ChangeSizeRichTextBoxDelegate(AddressOf ChangeTextSizeTextBox)
        DelegateSetStatusBarStatusCallback = New SetStatusBarStatusCallback(AddressOf SetStatusBarValue)
        IsInitializing = True
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        IsInitializing = False
    End Sub
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public WithEvents ComboPort As System.Windows.Forms.ComboBox
    Public WithEvents ComboRate As System.Windows.Forms.ComboBox
    Public WithEvents Text1 As System.Windows.Forms.TextBox
    Public WithEvents lblPort As System.Windows.Forms.Label
    Public WithEvents lblRate As System.Windows.Forms.Label
    Public WithEvents lblSettings As System.Windows.Forms.Label
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents Timer1 As System.Windows.Forms.Timer
    Public WithEvents lblSent As System.Windows.Forms.Label
    Public WithEvents ZalraLin1 As AxObreRa.AxZalraLin
    Public WithEvents mnuOpen As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSave As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuPrint As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuNew As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Sep1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuCapTXT As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuCapHEX As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuCapture As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Sep2 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuZipFiles As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuUnZIP As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuZipOptions As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuZIPTools As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents sep3 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuPort As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuText As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuView As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuLocked As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuEdit As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFindText As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuOptions As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuDiurnal As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuMerge As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuGeoConv_File As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuCoordCalculator As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuCoordConv As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuWpntPC2Console As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuWpntConsole2PC As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuTransferWP As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuRcvDGPS As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuProgBasePC2C As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuProgBaseConsole2PC As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuProgramableBase As System.Windows.Forms.ToolStripMenuItem
#End Region
End Class
