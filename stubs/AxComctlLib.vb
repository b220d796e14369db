' Stand-in for AxComctlLib/ComctlLib (wrappers of the VB6 ActiveX Common Controls ProgressBar, Slider and TabStrip),
' built on the WinForms ProgressBar, TrackBar and TabControl. Only the members LorriVio uses.
' VB6 codes: shift Shift=1, Ctrl=2, Alt=4 (Keys >> 16); buttons Left=1, Right=2, Middle=4 (MouseButtons >> 20).
Imports System.ComponentModel

Namespace AxComctlLib

    Public Class AxProgressBar
        Inherits ProgressBar
        Implements ISupportInitialize
        Private mMin As Single, mMax As Single = 100, mValue As Single

        ''' <summary>
        ''' This property only stores a value that is never read, so assigning it restores no saved
        ''' settings. AxHost's OcxState, by contrast, applies the control's persisted properties.
        ''' The same holds for the OcxState of AxSlider and AxTabStrip.
        ''' </summary>
        Public Property OcxState As AxHost.State

        Public Sub New()
            MyBase.Maximum = 10000
        End Sub

        Public Property Min As Single
            Get
                Return mMin
            End Get
            Set(ByVal v As Single)
                mMin = v
                Draw()
            End Set
        End Property

        Public Property Max As Single
            Get
                Return mMax
            End Get
            Set(ByVal v As Single)
                mMax = v
                Draw()
            End Set
        End Property

        ' Like VB6 (error 380), a value outside Min..Max is refused.
        Public Shadows Property Value As Single
            Get
                Return mValue
            End Get
            Set(ByVal v As Single)
                If v < mMin Or v > mMax Then Throw New ArgumentOutOfRangeException("Value")
                mValue = v
                Draw()
            End Set
        End Property

        Private Sub Draw()
            Dim f As Double = If(mMax > mMin, (mValue - mMin) / (mMax - mMin), 0)
            MyBase.Value = CInt(Math.Max(0, Math.Min(1, f)) * 10000)
        End Sub

        ''' <summary>
        ''' This BeginInit is empty. In AxHost, the BeginInit and EndInit pair defers creating the
        ''' ActiveX control until initialization ends.
        ''' </summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class ISliderEvents_KeyDownEvent
        Public keyCode As Short, shift As Short
    End Class

    Public Class ISliderEvents_KeyUpEvent
        Public keyCode As Short, shift As Short
    End Class

    Public Class ISliderEvents_MouseMoveEvent
        Public button As Short, shift As Short, x As Integer, y As Integer
    End Class

    ' TrackBar already implements ISupportInitialize.
    Public Class AxSlider
        Inherits TrackBar
        Public Event Change As EventHandler
        Public Event KeyDownEvent(ByVal sender As Object, ByVal e As ISliderEvents_KeyDownEvent)
        Public Event KeyUpEvent(ByVal sender As Object, ByVal e As ISliderEvents_KeyUpEvent)
        Public Event MouseMoveEvent(ByVal sender As Object, ByVal e As ISliderEvents_MouseMoveEvent)

        Public Property OcxState As AxHost.State

        ' What frmPlot's lost OcxState held: a vertical slider from 0 to 20.
        Public Sub New()
            Orientation = Orientation.Vertical
            Maximum = 20
            AddHandler ValueChanged, Sub() RaiseEvent Change(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            RaiseEvent KeyDownEvent(Me, New ISliderEvents_KeyDownEvent With {.keyCode = CShort(e.KeyCode), .shift = CShort((e.Modifiers >> 16) And 7)})
        End Sub

        Protected Overrides Sub OnKeyUp(ByVal e As KeyEventArgs)
            MyBase.OnKeyUp(e)
            RaiseEvent KeyUpEvent(Me, New ISliderEvents_KeyUpEvent With {.keyCode = CShort(e.KeyCode), .shift = CShort((e.Modifiers >> 16) And 7)})
        End Sub

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            RaiseEvent MouseMoveEvent(Me, New ISliderEvents_MouseMoveEvent With {.button = CShort((e.Button >> 20) And 7), .shift = CShort((ModifierKeys >> 16) And 7), .x = e.X, .y = e.Y})
        End Sub
    End Class

    ' Tabs are 1-based; ClickEvent is raised when the selected tab changes, by the user or by Tab.Selected.
    Public Class AxTabStrip
        Inherits TabControl
        Implements ISupportInitialize
        Private mLast As Integer = -1
        Public Event ClickEvent As EventHandler

        Public Property OcxState As AxHost.State
        Public ReadOnly Property Tabs As New ComctlLib.Tabs(Me)

        Public ReadOnly Property SelectedItem As ComctlLib.Tab
            Get
                Return Tabs(SelectedIndex + 1)
            End Get
        End Property

        Protected Overrides Sub OnSelectedIndexChanged(ByVal e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            If mLast < 0 Or SelectedIndex = mLast Then Return
            mLast = SelectedIndex
            RaiseEvent ClickEvent(Me, EventArgs.Empty)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        ' The tab captions were in the lost OcxState: one tab per sibling panel that lies on the strip, named by its Text.
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            If TabCount = 0 AndAlso Parent IsNot Nothing Then
                For Each c As Control In Parent.Controls
                    If TypeOf c Is Panel AndAlso Bounds.Contains(c.Bounds) Then TabPages.Add(c.Text)
                Next
            End If
            mLast = SelectedIndex
        End Sub
    End Class

End Namespace

Namespace ComctlLib

    Public Class Tabs
        Private ReadOnly mStrip As TabControl

        Friend Sub New(ByVal strip As TabControl)
            mStrip = strip
        End Sub

        Default Public ReadOnly Property Item(ByVal Index As Integer) As Tab
            Get
                If Index < 1 Or Index > mStrip.TabCount Then Throw New ArgumentOutOfRangeException("Index")
                Return New Tab(mStrip, Index)
            End Get
        End Property
    End Class

    Public Class Tab
        Private ReadOnly mStrip As TabControl
        Public ReadOnly Property Index As Short

        Friend Sub New(ByVal strip As TabControl, ByVal i As Integer)
            mStrip = strip
            Index = CShort(i)
        End Sub

        Public Property Selected As Boolean
            Get
                Return mStrip.SelectedIndex = Index - 1
            End Get
            Set(ByVal v As Boolean)
                If v Then mStrip.SelectedIndex = Index - 1
            End Set
        End Property
    End Class

End Namespace
