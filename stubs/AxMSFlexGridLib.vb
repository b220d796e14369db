' Stand-in for AxMSFlexGridLib/MSFlexGridLib (wrapper of the VB6 ActiveX MSFlexGrid): a small owner-drawn grid
' with one fixed row and column and a horizontal scroll bar. Only the members LorriVio uses.
' VB6 codes: shift Shift=1, Ctrl=2, Alt=4 (Keys >> 16); buttons Left=1, Right=2, Middle=4 (MouseButtons >> 20).
Imports System.ComponentModel

Namespace MSFlexGridLib
    Public Enum MousePointerSettings
        flexDefault = 0
        flexSizeNS = 7
    End Enum
End Namespace

Namespace AxMSFlexGridLib

    Public Class DMSFlexGridEvents_KeyDownEvent
        Public keyCode As Short, shift As Short
    End Class

    Public Class DMSFlexGridEvents_MouseDownEvent
        Public button As Short, shift As Short, x As Integer, y As Integer
    End Class

    Public Class DMSFlexGridEvents_MouseMoveEvent
        Public button As Short, shift As Short, x As Integer, y As Integer
    End Class

    Public Class DMSFlexGridEvents_MouseUpEvent
        Public button As Short, shift As Short, x As Integer, y As Integer
    End Class

    Public Class AxMSFlexGrid
        Inherits Control
        Implements ISupportInitialize
        Private ReadOnly mText As New Dictionary(Of Point, String)
        Private ReadOnly mColor As New Dictionary(Of Point, Color)
        Private ReadOnly mWidth As New Dictionary(Of Integer, Integer)
        Private ReadOnly hs As New HScrollBar With {.Dock = DockStyle.Bottom, .LargeChange = 1}
        ' Three rows is what frmPlot's lost OcxState held (VB6's default is 2).
        Private mRows As Integer = 3, mCols As Integer = 2, mFormat As String = ""
        Private mPointer As MSFlexGridLib.MousePointerSettings

        Public Event KeyDownEvent(ByVal sender As Object, ByVal e As DMSFlexGridEvents_KeyDownEvent)
        Public Event MouseDownEvent(ByVal sender As Object, ByVal e As DMSFlexGridEvents_MouseDownEvent)
        Public Event MouseMoveEvent(ByVal sender As Object, ByVal e As DMSFlexGridEvents_MouseMoveEvent)
        Public Event MouseUpEvent(ByVal sender As Object, ByVal e As DMSFlexGridEvents_MouseUpEvent)

        ''' <summary>
        ''' OcxState is only stored here and sets nothing on the grid, whereas AxHost loads the
        ''' wrapped control's saved properties from it.
        ''' </summary>
        Public Property OcxState As AxHost.State
        ''' <summary>
        ''' Row, Col, RowSel and ColSel are plain stored values here: a click never changes them and
        ''' no range is checked, unlike MSFlexGrid, which moves Row and Col to the clicked cell and
        ''' raises an error for an index outside the grid.
        ''' </summary>
        Public Property Row As Integer = 1
        Public Property Col As Integer = 1
        Public Property RowSel As Integer = 1
        Public Property ColSel As Integer = 1
        Public ReadOnly Property MouseRow As Integer
        Public ReadOnly Property MouseCol As Integer

        Public Sub New()
            DoubleBuffered = True
            ResizeRedraw = True
            BackColor = SystemColors.Window
            Controls.Add(hs)
            AddHandler hs.ValueChanged, Sub() Invalidate()
        End Sub

        Public Property Rows As Integer
            Get
                Return mRows
            End Get
            Set(ByVal v As Integer)
                mRows = v
                Invalidate()
            End Set
        End Property

        Public Property Cols As Integer
            Get
                Return mCols
            End Get
            Set(ByVal v As Integer)
                mCols = v
                hs.Maximum = Math.Max(0, v - 2)
                Invalidate()
            End Set
        End Property

        ''' <summary>
        ''' Any row and column is accepted here and simply kept, even outside Rows and Cols, whereas
        ''' MSFlexGrid raises a subscript error for a cell outside the grid.
        ''' </summary>
        Public Sub set_TextMatrix(ByVal row As Integer, ByVal col As Integer, ByVal value As String)
            mText(New Point(col, row)) = value
            Invalidate()
        End Sub

        Public Property CellBackColor As Color
            Get
                Dim c As Color
                Return If(mColor.TryGetValue(New Point(Col, Row), c), c, BackColor)
            End Get
            Set(ByVal v As Color)
                mColor(New Point(Col, Row)) = v
                Invalidate()
            End Set
        End Property

        ' "col0|col1|...;row0|row1|..." gives the fixed row's and the fixed column's texts; "<^>" (alignment) is dropped.
        Public Property FormatString As String
            Get
                Return mFormat
            End Get
            Set(ByVal v As String)
                mFormat = v
                Dim parts() As String = v.Split(";"c)
                If parts(0) <> "" Then
                    Dim s() As String = parts(0).Split("|"c)
                    If s.Length > mCols Then Cols = s.Length
                    For c As Integer = 0 To s.Length - 1
                        SetFixed(0, c, s(c), c)
                    Next
                End If
                If parts.Length > 1 Then
                    Dim s() As String = parts(1).Split("|"c)
                    If s.Length > mRows Then Rows = s.Length
                    For r As Integer = 0 To s.Length - 1
                        SetFixed(r, 0, s(r), 0)
                    Next
                End If
            End Set
        End Property

        Private Sub SetFixed(ByVal r As Integer, ByVal c As Integer, ByVal s As String, ByVal widthCol As Integer)
            s = s.TrimStart("<"c, "^"c, ">"c)
            mText(New Point(c, r)) = s
            mWidth(widthCol) = Math.Max(ColWidth(widthCol), TextRenderer.MeasureText(s, Font).Width + 6)
            Invalidate()
        End Sub

        Public Property MousePointer As MSFlexGridLib.MousePointerSettings
            Get
                Return mPointer
            End Get
            Set(ByVal v As MSFlexGridLib.MousePointerSettings)
                mPointer = v
                Cursor = If(v = MSFlexGridLib.MousePointerSettings.flexSizeNS, Cursors.SizeNS, Cursors.Default)
            End Set
        End Property

        Public Sub Clear()
            mText.Clear()
            mColor.Clear()
            Invalidate()
        End Sub

        Private ReadOnly Property RowHeight As Integer
            Get
                Return Font.Height + 1
            End Get
        End Property

        Private Function ColWidth(ByVal c As Integer) As Integer
            Dim w As Integer
            Return If(mWidth.TryGetValue(c, w), w, 64)
        End Function

        ' The fixed column, then the columns from the scroll position on.
        Private Iterator Function VisibleCols() As IEnumerable(Of Integer)
            Yield 0
            For c As Integer = 1 + hs.Value To mCols - 1
                Yield c
            Next
        End Function

        ''' <summary>
        ''' No current cell or RowSel/ColSel range is highlighted here, whereas MSFlexGrid by
        ''' default highlights its selection.
        ''' </summary>
        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim h As Integer = RowHeight, x As Integer = 0
            For Each c As Integer In VisibleCols()
                If x > Width Then Exit For
                For r As Integer = 0 To mRows - 1
                    Dim rc As New Rectangle(x, r * h, ColWidth(c), h)
                    Dim back As Color, s As String = Nothing
                    If Not mColor.TryGetValue(New Point(c, r), back) Then back = If(r = 0 Or c = 0, SystemColors.Control, BackColor)
                    Using b As New SolidBrush(back)
                        e.Graphics.FillRectangle(b, rc)
                    End Using
                    e.Graphics.DrawRectangle(SystemPens.ControlDark, rc)
                    If mText.TryGetValue(New Point(c, r), s) Then TextRenderer.DrawText(e.Graphics, s, Font, rc, ForeColor, TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
                Next
                x += ColWidth(c)
            Next
            hs.Visible = x > Width Or hs.Value > 0
        End Sub

        ' Sets MouseRow/MouseCol to the cell under the point (the last row/column past the end).
        Private Sub Track(ByVal x As Integer, ByVal y As Integer)
            _MouseRow = Math.Max(0, Math.Min(mRows - 1, y \ RowHeight))
            Dim right As Integer = 0
            For Each c As Integer In VisibleCols()
                _MouseCol = c
                right += ColWidth(c)
                If x < right Then Exit For
            Next
        End Sub

        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            RaiseEvent KeyDownEvent(Me, New DMSFlexGridEvents_KeyDownEvent With {.keyCode = CShort(e.KeyCode), .shift = CShort((e.Modifiers >> 16) And 7)})
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            Focus()
            Track(e.X, e.Y)
            MyBase.OnMouseDown(e)
            RaiseEvent MouseDownEvent(Me, New DMSFlexGridEvents_MouseDownEvent With {.button = CShort((e.Button >> 20) And 7), .shift = CShort((ModifierKeys >> 16) And 7), .x = e.X, .y = e.Y})
        End Sub

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            Track(e.X, e.Y)
            MyBase.OnMouseMove(e)
            RaiseEvent MouseMoveEvent(Me, New DMSFlexGridEvents_MouseMoveEvent With {.button = CShort((e.Button >> 20) And 7), .shift = CShort((ModifierKeys >> 16) And 7), .x = e.X, .y = e.Y})
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            Track(e.X, e.Y)
            MyBase.OnMouseUp(e)
            RaiseEvent MouseUpEvent(Me, New DMSFlexGridEvents_MouseUpEvent With {.button = CShort((e.Button >> 20) And 7), .shift = CShort((ModifierKeys >> 16) And 7), .x = e.X, .y = e.Y})
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
