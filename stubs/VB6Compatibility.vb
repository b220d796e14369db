' Stand-in for Microsoft.VisualBasic.Compatibility.VB6 (the VB6 compatibility library of .NET Framework),
' which Mono does not ship. Only the members that LorriVio calls.
Imports System.ComponentModel

Namespace Microsoft.VisualBasic.Compatibility.VB6

    Public Enum FormShowConstants
        Modeless = 0
        Modal = 1
    End Enum

    Public Module Support
        Private Const TwipsPerInch As Double = 1440

        Private Function Dpi(ByVal horizontal As Boolean) As Double
            Try
                Using g As Graphics = Graphics.FromHwnd(IntPtr.Zero)
                    Return If(horizontal, g.DpiX, g.DpiY)
                End Using
            Catch
                Return 96
            End Try
        End Function

        Public Function TwipsToPixelsX(ByVal X As Double) As Double
            Return X * Dpi(True) / TwipsPerInch
        End Function

        Public Function TwipsToPixelsY(ByVal Y As Double) As Double
            Return Y * Dpi(False) / TwipsPerInch
        End Function

        Public Function PixelsToTwipsX(ByVal X As Double) As Double
            Return X * TwipsPerInch / Dpi(True)
        End Function

        Public Function PixelsToTwipsY(ByVal Y As Double) As Double
            Return Y * TwipsPerInch / Dpi(False)
        End Function

        ' VB6 formats a string that holds a number as that number.
        Public Function Format(ByVal Expression As Object, Optional ByVal Style As String = "") As String
            If TypeOf Expression Is String AndAlso IsNumeric(Expression) Then
                Expression = CDbl(Expression)
            End If
            Return Strings.Format(Expression, Style)
        End Function

        Public Sub ShowForm(ByVal Form As Form, Optional ByVal Modal As Integer = 0, Optional ByVal OwnerForm As Form = Nothing)
            If Modal = FormShowConstants.Modal Then
                Form.ShowDialog(OwnerForm)
            Else
                Form.Show(OwnerForm)
            End If
        End Sub

        Public Function CopyArray(ByVal Source As Array) As Array
            If Source Is Nothing Then Return Nothing
            Return DirectCast(Source.Clone(), Array)
        End Function

        Public Function FontChangeBold(ByVal CurrentFont As Font, ByVal Bold As Boolean) As Font
            Dim style As FontStyle = If(Bold, CurrentFont.Style Or FontStyle.Bold, CurrentFont.Style And Not FontStyle.Bold)
            Return New Font(CurrentFont, style)
        End Function

        Public Function GetItemString(ByVal LB As Control, ByVal Index As Integer) As String
            Dim items As IList = Nothing
            If TypeOf LB Is ComboBox Then items = DirectCast(LB, ComboBox).Items
            If TypeOf LB Is ListBox Then items = DirectCast(LB, ListBox).Items
            If items Is Nothing OrElse Index < 0 OrElse Index >= items.Count Then Return ""
            Return CStr(items(Index))
        End Function
    End Module

    ' A VB6 control array of panels, indexed by the number each panel is given.
    Public Class PanelArray
        Inherits Component
        Implements ISupportInitialize

        Private ReadOnly items As New Dictionary(Of Short, Panel)

        Public Sub New()
        End Sub

        Public Sub New(ByVal Container As IContainer)
            If Container IsNot Nothing Then Container.Add(Me)
        End Sub

        Public Sub SetIndex(ByVal o As Panel, ByVal Index As Short)
            items(Index) = o
        End Sub

        Default Public ReadOnly Property Item(ByVal Index As Short) As Panel
            Get
                Return items(Index)
            End Get
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
