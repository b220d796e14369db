' Declares the designer-side part of a Windows Forms form: its chart, combo box, check box and
' split-container controls, plus the state the form shares with its other code. Public fields hold
' a selected file's name, number, data lines, point range and latitude/longitude/magnetic bounds.
' Styles are built for altitude, magnetics and IMU channels. Private flags and last-point indices
' record what data has been loaded. Dispose releases designer components before the base form.
Imports System.IO


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmGoogleEarthKML
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents CheckBoxIMU3 As System.Windows.Forms.CheckBox
    Friend WithEvents ComboBoxMarkNameIMU3 As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBoxAutoScaleIMU3 As System.Windows.Forms.CheckBox
    Friend WithEvents SplitContainerMAGIMU As System.Windows.Forms.SplitContainer
    Friend WithEvents ChartIMU As ChartFX.WinForms.Chart

    Public File2GraphNAME As String = ""
    Public File2GraphNUM As Int16
    Public BASEDataline As String = ""
    Public ENDDataline As String = ""


    'Magnetic Tie Line Style for Google Earth KML file
    Public GoogleEarthKMLStyleAlt As New GoogleEarthKMLStyle(GoogleEarthKMLStyle.GALT_Type)
    Public GoogleEarthKMLStyleMag1 As New GoogleEarthKMLStyle(GoogleEarthKMLStyle.MAG_Type)
    Public GoogleEarthKMLStyleMag2 As New GoogleEarthKMLStyle(GoogleEarthKMLStyle.MAG_Type)
    Public GoogleEarthKMLStyleMag3 As New GoogleEarthKMLStyle(GoogleEarthKMLStyle.MAG_Type)

    ''' <summary>
    ''' The IMU styles are built with MAG_Type, the same type as the magnetic styles.
    ''' </summary>
    Public GoogleEarthKMLStyleIMU1 As New GoogleEarthKMLStyle(GoogleEarthKMLStyle.MAG_Type)
    Public GoogleEarthKMLStyleIMU2 As New GoogleEarthKMLStyle(GoogleEarthKMLStyle.MAG_Type)
    Public GoogleEarthKMLStyleIMU3 As New GoogleEarthKMLStyle(GoogleEarthKMLStyle.MAG_Type)


    Public FileBasePoint As Long = 0
    Public FileEndPoint As Long = 0

    Public MaxLongitude As Double = 0
    Public MaxLatitude As Double = 0
    Public MaxMagnetics As Double = 0
    Public MinLongitude As Double = 0
    Public MinLatitude As Double = 0
    Public MinMagnetics As Double = 0

    Dim bFileLoaded As Boolean = False

    Dim bGridLoaded As Boolean = False
    Dim bGPSLoaded As Boolean = False, bAltLoaded As Boolean = False, bMagLoaded As Boolean = False
    Dim bIMULoaded As Boolean = False

    ''' <summary>
    ''' A value of -1 means no point has been recorded yet for that data kind.
    ''' </summary>
    Dim iGPSLastPoint As Integer = -1, iAltLastPoint As Integer = -1, iMAGLastPoint As Integer = -1
    Dim iIMULastPoint As Integer = -1

    Dim gList As New ArrayList

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes sure the base form is disposed even if disposing the components throws.
        Try
            ' components stays Nothing when the designer added no components.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
