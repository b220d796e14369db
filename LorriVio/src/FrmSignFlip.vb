' Declares the designer half of a Windows form: its controls, public fields that callers can read
' or set, and private flags, last-index counters, lists and an operator-symbol table. The
' constructor builds the form through InitializeComponent. Dispose releases the component
' container before handing off to the base form.
Imports System.Math

Imports ChartFX.WinForms
Imports BSE.Windows.Forms

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmSignFlip
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents RadioButtonAnd As System.Windows.Forms.RadioButton
    Friend WithEvents TextBoxYawValue1 As System.Windows.Forms.TextBox
    Friend WithEvents ButtonYawDeselect As System.Windows.Forms.Button
    Friend WithEvents SplitContainer4 As System.Windows.Forms.SplitContainer
    Friend WithEvents ChartYaw As ChartFX.WinForms.Chart
    Friend WithEvents ButtonPointRangeDeselect As System.Windows.Forms.Button
    Friend WithEvents ButtonPointRangeSelect As System.Windows.Forms.Button
    Friend WithEvents GroupBoxStartEnd As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButtonEnd As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonBegin As System.Windows.Forms.RadioButton
    Friend WithEvents DataGridViewPickPoint As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBoxInsertType As System.Windows.Forms.GroupBox
    Friend WithEvents InsertPosition As System.Windows.Forms.ComboBox
    Friend WithEvents RadioButtonReplaceAt As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonAppendIn As System.Windows.Forms.RadioButton

    Public File2GraphNAME As String = ""
    Public File2GraphNUM As Int16
    Public BASEDataline As String = ""
    Public ENDDataline As String = ""
    ''' <summary>
    ''' Assigning Nothing to a Long or Double gives zero, so these bounds and positions start at 0,
    ''' which cannot be told apart from a real zero.
    ''' </summary>
    Public FileBasePoint As Long = Nothing
    Public FileEndPoint As Long = Nothing
    Public MaxLongitude As Double = Nothing
    Public MaxLatitude As Double = Nothing
    Public MaxMagnetics As Double = Nothing
    Public MinLongitude As Double = Nothing
    Public MinLatitude As Double = Nothing
    Public MinMagnetics As Double = Nothing

    Private bFileLoaded As Boolean = False

    Private bGridLoaded As Boolean = False
    Private bGPSLoaded As Boolean = False
    Private bDataLoaded As Boolean = False
    Private bYawLoaded As Boolean = False

    ''' <summary>
    ''' Each counter starts at -1, a value below any zero-based index.
    ''' </summary>
    Private iGPSLastPoint As Integer = -1
    Private iDataLastPoint As Integer = -1
    Private iYawLastPoint As Integer = -1

    Private gList As New ArrayList
    Private gListAdjust As New ArrayList

    ''' <summary>
    ''' Index 0 holds an empty string, so index 0 maps to no operator, and indexes 1 through 6 map
    ''' to the six comparison symbols in this order.
    ''' </summary>
    Private OperString() As String = {"", "=", "!=", ">", ">=", "<", "<="}

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form is disposed even if disposing the container
        ' throws.
        Try
            ' The container is released only on an explicit Dispose call and only if it was
            ' created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
