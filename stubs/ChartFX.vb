' Stand-in for ChartFX.WinForms and ChartFX.WinForms.Galleries (Software FX Chart FX, a commercial chart
' control that can't be had here). Only the types and members LorriVio calls: a Control that keeps the
' data, series, point and axis settings, draws them plainly (axes, lines, markers, point labels, contour
' cells) and computes HitTest and the HitTestEventArgs of its own MouseMove/MouseUp/MouseDoubleClick.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D

Namespace ChartFX.WinForms

    Public Enum HitType
        None = 0
        Chart = 1
        Point = 4
        DataPoint = 4
        Between = 5
    End Enum

    Public Enum MarkerShape
        None = 0
        Rect = 1
        Circle = 2
        Triangle = 3
        Marble = 5
        Diamond = 8
    End Enum

    Public Enum Gallery
        Lines = 1
        Contour = 2
        Surface = 3
    End Enum

    Public Enum AxisFormat
        Number = 1
    End Enum

    Public Enum DockBorder
        None = 0
        External = 1
    End Enum

    Public Enum ContentLayout
        Near = 1
        Spread = 2
    End Enum

    Public Enum DockArea
        Right = 2
    End Enum

    Public Enum RandomDataStyles
        Unit = 1
        Bell = 2
    End Enum

    Public Class HitTestEventArgs
        Inherits MouseEventArgs

        Public Sub New(button As MouseButtons, x As Integer, y As Integer, hit As HitType, series As Integer, point As Integer)
            MyBase.New(button, 0, x, y, 0)
            HitType = hit
            Me.Series = series
            Me.Point = point
        End Sub

        Public ReadOnly Property HitType As HitType
        Public ReadOnly Property Series As Integer
        Public ReadOnly Property Point As Integer

        Public ReadOnly Property AbsoluteLocation As System.Drawing.Point
            Get
                Return New System.Drawing.Point(X, Y)
            End Get
        End Property
    End Class

    Public Class ValueFormat
        Public Property Decimals As Integer = 2
        Public Property Format As AxisFormat

        Friend Function Text(v As Double) As String
            If Format = AxisFormat.Number Then Return v.ToString("N" & Math.Max(0, Math.Min(Decimals, 15)))
            Return v.ToString("G6")
        End Function
    End Class

    Public Class Title
        Public Property Text As String = ""
        Public Property Font As Font
    End Class

    Public Class TitleDockable
        Inherits Title
    End Class

    Public Class TitleDockableCollection
        Inherits List(Of TitleDockable)
    End Class

    ''' <summary>
    ''' This stub reads only Visible: the legend is always drawn as a column at the right of the
    ''' plot, while Chart FX places and lays out its legend by Dock, ContentLayout, Border and
    ''' LineSpacing.
    ''' </summary>
    Public Class LegendBox
        Public Property Visible As Boolean = True
        Public Property Border As DockBorder
        Public Property ContentLayout As ContentLayout
        Public Property Dock As DockArea
        Public Property LineSpacing As Double = 1
    End Class

    ''' <summary>
    ''' These settings are only stored and the chart is always drawn flat, whereas Chart FX draws a
    ''' three-dimensional view when Enabled is set.
    ''' </summary>
    Public Class View3D
        Public Property Depth As Integer
        Public Property Enabled As Boolean
        Public Property Rotated As Boolean
    End Class

    ''' <summary>
    ''' Visible is stored but no toolbar is ever shown, unlike Chart FX, which shows its toolbar
    ''' when Visible is True.
    ''' </summary>
    Public Class ToolBar
        Public Property Visible As Boolean
    End Class

    Public Class RandomData
        Public Property Points As Integer
        Public Property Series As Integer
        Public Property Style As RandomDataStyles
    End Class

    Public Class LineAttributes
        Public Property Width As Integer = 1
        Public Property Style As DashStyle = DashStyle.Solid
    End Class

    ''' <summary>Settings whose change redraws the chart they belong to.</summary>
    Public Class ChartPart
        Friend Owner As Chart

        Protected Sub Changed()
            If Owner IsNot Nothing Then Owner.Changed()
        End Sub
    End Class

    ''' <summary>A part that can be shown or hidden.</summary>
    Public Class VisibleAttributes
        Inherits ChartPart
        Private vis As Boolean

        Public Property Visible As Boolean
            Get
                Return vis
            End Get
            Set(value As Boolean)
                vis = value
                Changed()
            End Set
        End Property
    End Class

    Public Class BorderAttributes
        Inherits VisibleAttributes
        Public Property Style As DashStyle

        Public Sub New()
            Visible = True
        End Sub
    End Class

    Public Class PointLabelAttributes
        Inherits VisibleAttributes
    End Class

    Public Class PointAttributes
        Inherits ChartPart
        Private ReadOnly ser As Integer
        Private col As Color
        Private shp As MarkerShape?
        Private sz As Integer?

        Friend Sub New(chart As Chart, series As Integer)
            Owner = chart
            ser = series
            Border.Owner = chart
            PointLabels.Owner = chart
        End Sub

        Public ReadOnly Property Border As New BorderAttributes
        Public ReadOnly Property PointLabels As New PointLabelAttributes

        Public Property Color As Color
            Get
                Return col
            End Get
            Set(value As Color)
                col = value
                Changed()
            End Set
        End Property

        Public Property MarkerShape As MarkerShape
            Get
                Return If(shp, Owner.ShapeOf(ser))
            End Get
            Set(value As MarkerShape)
                shp = value
                Changed()
            End Set
        End Property

        Public Property MarkerSize As Integer
            Get
                Return If(sz, Owner.AllSeries.MarkerSize)
            End Get
            Set(value As Integer)
                sz = value
                Changed()
            End Set
        End Property
    End Class

    Public Class PointAttributesCollection
        Private ReadOnly c As Chart
        Private ReadOnly map As New Dictionary(Of Long, PointAttributes)

        Friend Sub New(chart As Chart)
            c = chart
        End Sub

        Default Public ReadOnly Property Item(series As Integer, point As Integer) As PointAttributes
            Get
                If series < 0 OrElse point < 0 Then Throw New ArgumentOutOfRangeException("point")
                Dim pa As PointAttributes = Find(series, point)
                If pa Is Nothing Then
                    pa = New PointAttributes(c, series)
                    map(series * 4294967296L + point) = pa
                End If
                Return pa
            End Get
        End Property

        Friend Function Find(series As Integer, point As Integer) As PointAttributes
            Dim pa As PointAttributes = Nothing
            map.TryGetValue(series * 4294967296L + point, pa)
            Return pa
        End Function

        Public Sub Clear()
            map.Clear()
            c.Changed()
        End Sub
    End Class

    Public Class SeriesAttributes
        Friend Owner As Chart
        Private ax As Axis
        Public Property Color As Color
        Public Property Text As String = ""
        Public Property MarkerShape As MarkerShape?
        ''' <summary>
        ''' Stored but never read: series are always drawn unstacked here, unlike Chart FX, which
        ''' stacks series marked Stacked.
        ''' </summary>
        Public Property Stacked As Boolean
        ''' <summary>
        ''' Only this Style is used when drawing; the pen width comes from AllSeries.Line for every
        ''' series, and AllSeries.Line.Style is ignored, whereas Chart FX also applies a series' own
        ''' line width.
        ''' </summary>
        Public ReadOnly Property Line As New LineAttributes
        Public ReadOnly Property Border As New BorderAttributes

        Public Property AxisY As Axis
            Get
                Return If(ax, Owner.AxisY)
            End Get
            Set(value As Axis)
                ax = value
            End Set
        End Property
    End Class

    Public Class SeriesAttributesCollection
        Private ReadOnly c As Chart
        Friend ReadOnly List As New List(Of SeriesAttributes)

        Friend Sub New(chart As Chart)
            c = chart
        End Sub

        ''' <summary>Attributes of series i, made with defaults when none were set.</summary>
        Default Public ReadOnly Property Item(i As Integer) As SeriesAttributes
            Get
                While List.Count <= i
                    List.Add(New SeriesAttributes)
                End While
                List(i).Owner = c
                Return List(i)
            End Get
        End Property

        ''' <summary>The number of series in the chart's data.</summary>
        Public ReadOnly Property Count As Integer
            Get
                Return c.Data.Series
            End Get
        End Property

        Public Sub AddRange(items As SeriesAttributes())
            List.AddRange(items)
        End Sub

        Public Sub Clear()
            List.Clear()
            c.Changed()
        End Sub
    End Class

    Public Class AllSeriesAttributes
        Public Property Gallery As Gallery = WinForms.Gallery.Lines
        Public ReadOnly Property Line As New LineAttributes
        Public Property MarkerShape As MarkerShape = WinForms.MarkerShape.Rect
        Public Property MarkerSize As Integer = 3
        Public Property Volume As Short = 80
    End Class

    ''' <summary>Values of the chart: Y (also the default item) and X per series and point. A value never set,
    ''' or cleared, is hidden (NaN). Writing past Series or Points enlarges them.</summary>
    Public Class Data
        Private ReadOnly c As Chart
        Friend ReadOnly Ys As New List(Of List(Of Double)), Xs As New List(Of List(Of Double))
        Private np As Integer
        Friend HasX As Boolean
        ''' <summary>
        ''' Stored but never read: a hidden (NaN) value always breaks the line in DrawSeries,
        ''' whereas Chart FX joins the neighbouring points across hidden values when this is True.
        ''' </summary>
        Public Property InterpolateHidden As Boolean

        Friend Sub New(chart As Chart)
            c = chart
        End Sub

        Default Public Property Item(series As Integer, point As Integer) As Double
            Get
                Return GetV(Ys, series, point)
            End Get
            Set(value As Double)
                SetV(Ys, series, point, value)
            End Set
        End Property

        Public Property Y(series As Integer, point As Integer) As Double
            Get
                Return GetV(Ys, series, point)
            End Get
            Set(value As Double)
                SetV(Ys, series, point, value)
            End Set
        End Property

        Public Property X(series As Integer, point As Integer) As Double
            Get
                Return GetV(Xs, series, point)
            End Get
            Set(value As Double)
                HasX = True
                SetV(Xs, series, point, value)
            End Set
        End Property

        Public Property Series As Integer
            Get
                Return Ys.Count
            End Get
            Set(value As Integer)
                While Ys.Count < value
                    Ys.Add(New List(Of Double))
                    Xs.Add(New List(Of Double))
                End While
                While Ys.Count > Math.Max(0, value)
                    Ys.RemoveAt(Ys.Count - 1)
                    Xs.RemoveAt(Xs.Count - 1)
                End While
                c.Changed()
            End Set
        End Property

        Public Property Points As Integer
            Get
                Return np
            End Get
            Set(value As Integer)
                np = Math.Max(0, value)
                For s As Integer = 0 To Ys.Count - 1
                    If Ys(s).Count > np Then Ys(s).RemoveRange(np, Ys(s).Count - np)
                    If Xs(s).Count > np Then Xs(s).RemoveRange(np, Xs(s).Count - np)
                Next
                c.Changed()
            End Set
        End Property

        ''' <summary>Hides every value; Series and Points stay.</summary>
        Public Sub Clear()
            For s As Integer = 0 To Ys.Count - 1
                Ys(s).Clear()
                Xs(s).Clear()
            Next
            HasX = False
            c.Changed()
        End Sub

        Public Sub RemoveSeries(i As Integer)
            Ys.RemoveAt(i)
            Xs.RemoveAt(i)
            If i < c.Series.List.Count Then c.Series.List.RemoveAt(i)
            c.Changed()
        End Sub

        Friend Sub Reset()
            Ys.Clear()
            Xs.Clear()
            np = 0
            HasX = False
        End Sub

        Private Shared Function GetV(l As List(Of List(Of Double)), s As Integer, p As Integer) As Double
            If s < 0 OrElse p < 0 OrElse s >= l.Count OrElse p >= l(s).Count Then Return Double.NaN
            Return l(s)(p)
        End Function

        Private Sub SetV(l As List(Of List(Of Double)), s As Integer, p As Integer, v As Double)
            If s < 0 OrElse p < 0 Then Throw New ArgumentOutOfRangeException("point")
            If s >= Ys.Count Then Series = s + 1
            If p >= np Then np = p + 1
            Dim row As List(Of Double) = l(s)
            While row.Count <= p
                row.Add(Double.NaN)
            End While
            row(p) = v
            c.Changed()
        End Sub
    End Class

    Public Class Axis
        Private ReadOnly c As Chart
        Private mn As Double = Double.NaN, mx As Double = Double.NaN
        Friend ReadOnly Lbl As New Dictionary(Of Integer, String)
        ' drawn scale: value Lo at pixel A, Hi at pixel B, ticks every Stp
        Friend Lo As Double, Hi As Double = 1, Stp As Double = 0.2, A As Integer, B As Integer = 1

        Friend Sub New(chart As Chart, visible As Boolean)
            c = chart
            Me.Visible = visible
        End Sub

        Public Property AutoScale As Boolean = True
        Public Property ForceZero As Boolean = True
        ''' <summary>
        ''' Any non-zero angle turns the X labels a quarter turn (see XVertical and TextAt) rather
        ''' than by the given angle as in Chart FX, and the Y axes ignore it.
        ''' </summary>
        Public Property LabelAngle As Integer
        Public Property Visible As Boolean
        Public ReadOnly Property DataFormat As New ValueFormat
        Public ReadOnly Property LabelsFormat As New ValueFormat
        Public ReadOnly Property Title As New Title

        Public Property Min As Double
            Get
                Return If(Double.IsNaN(mn), Lo, mn)
            End Get
            Set(value As Double)
                mn = value
                c.Changed()
            End Set
        End Property

        Public Property Max As Double
            Get
                Return If(Double.IsNaN(mx), Hi, mx)
            End Get
            Set(value As Double)
                mx = value
                c.Changed()
            End Set
        End Property

        Public Property Labels(i As Integer) As String
            Get
                Dim s As String = Nothing
                Lbl.TryGetValue(i, s)
                Return s
            End Get
            Set(value As String)
                Lbl(i) = value
                c.Changed()
            End Set
        End Property

        Public Sub ResetScale()
            AutoScale = True
            mn = Double.NaN
            mx = Double.NaN
            c.Changed()
        End Sub

        ''' <summary>The scale is worked out from the data at each drawing.</summary>
        Public Sub AdjustScale()
            c.Changed()
        End Sub

        Public Function PixelToValue(pixel As Integer) As Double
            c.Compute()
            Return Lo + (pixel - A) * (Hi - Lo) / (B - A)
        End Function

        Friend Function ToPixel(v As Double) As Single
            Return CSng(Math.Max(-100000.0, Math.Min(100000.0, A + (v - Lo) * (B - A) / (Hi - Lo))))
        End Function

        ''' <summary>Sets the drawn scale from the data range dlo..dhi (NaN when no data), Min/Max and
        ''' ForceZero; an automatic scale is widened to whole tick steps.</summary>
        Friend Sub Scale(dlo As Double, dhi As Double, Optional round As Boolean = True)
            If Not AutoScale Then
                If Not Double.IsNaN(mn) Then dlo = mn
                If Not Double.IsNaN(mx) Then dhi = mx
            ElseIf ForceZero AndAlso round Then
                dlo = Math.Min(dlo, 0)
                dhi = Math.Max(dhi, 0)
            End If
            If Double.IsNaN(dlo) OrElse Double.IsNaN(dhi) OrElse Double.IsInfinity(dhi - dlo) Then
                dlo = 0
                dhi = 1
            End If
            If dhi < dlo Then
                Dim t As Double = dlo
                dlo = dhi
                dhi = t
            End If
            If dhi - dlo < Math.Max(Math.Abs(dhi), 1) * 0.000000001 Then
                dlo -= 1
                dhi += 1
            End If
            Dim r As Double = (dhi - dlo) / 5
            Dim m As Double = 10 ^ Math.Floor(Math.Log10(r))
            Dim f As Double = r / m
            Stp = If(f < 1.5, 1, If(f < 3, 2, If(f < 7, 5, 10))) * m
            If AutoScale AndAlso round Then
                dlo = Math.Floor(dlo / Stp) * Stp
                dhi = Math.Ceiling(dhi / Stp) * Stp
            End If
            Lo = dlo
            Hi = dhi
        End Sub
    End Class

    <DesignerCategory("Code")>
    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        Public Shadows Event MouseMove(sender As Object, e As HitTestEventArgs)
        Public Shadows Event MouseUp(sender As Object, e As HitTestEventArgs)
        Public Shadows Event MouseDoubleClick(sender As Object, e As HitTestEventArgs)

        Private Shared ReadOnly Palette As Color() = {Color.RoyalBlue, Color.Firebrick, Color.ForestGreen, Color.DarkOrange,
            Color.MediumPurple, Color.Teal, Color.Olive, Color.Sienna}
        Private plot As Rectangle
        Private btn As MouseButtons
        Private mouse As New System.Drawing.Point(-1, -1)
        Private dirty As Boolean
        Private y2w As Integer
        Private cross As Boolean
        Private ReadOnly surf As New Galleries.Surface

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or
                     ControlStyles.UserPaint, True)
            BackColor = Color.White
            Data = New Data(Me)
            Series = New SeriesAttributesCollection(Me)
            Points = New PointAttributesCollection(Me)
            AxisX = New Axis(Me, True)
            AxisY = New Axis(Me, True)
            AxisY2 = New Axis(Me, False)
        End Sub

        Public ReadOnly Property Data As Data
        Public ReadOnly Property Series As SeriesAttributesCollection
        Public ReadOnly Property Points As PointAttributesCollection
        Public ReadOnly Property AxisX As Axis
        Public ReadOnly Property AxisY As Axis
        Public ReadOnly Property AxisY2 As Axis
        Public ReadOnly Property AllSeries As New AllSeriesAttributes
        Public ReadOnly Property LegendBox As New LegendBox
        Public ReadOnly Property View3D As New View3D
        Public ReadOnly Property ToolBar As New ToolBar
        Public ReadOnly Property RandomData As New RandomData
        ''' <summary>
        ''' Only the first title is drawn, centred at the top in bold; Chart FX draws every title in
        ''' the collection.
        ''' </summary>
        Public ReadOnly Property Titles As New TitleDockableCollection

        Public Property Gallery As Gallery
            Get
                Return AllSeries.Gallery
            End Get
            Set(value As Gallery)
                AllSeries.Gallery = value
                Changed()
            End Set
        End Property

        Public ReadOnly Property GalleryAttributes As Galleries.GalleryBase
            Get
                Return surf
            End Get
        End Property

        Public Property Crosshairs As Boolean
            Get
                Return cross
            End Get
            Set(value As Boolean)
                cross = value
                Changed()
            End Set
        End Property

        Public ReadOnly Property ChartAreaRectangle As Rectangle
            Get
                Compute()
                Return plot
            End Get
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ''' <summary>Drops data, series and point settings and axis scales.</summary>
        Public Sub Reset()
            Data.Reset()
            Series.List.Clear()
            Points.Clear()
            For Each ax As Axis In {AxisX, AxisY, AxisY2}
                ax.ResetScale()
                ax.Lbl.Clear()
            Next
        End Sub

        Friend Sub Changed()
            If dirty Then Return
            dirty = True
            Invalidate()
        End Sub

        Private ReadOnly Property IsCells As Boolean
            Get
                Return Gallery = WinForms.Gallery.Contour OrElse Gallery = WinForms.Gallery.Surface
            End Get
        End Property

        Friend Function ShapeOf(s As Integer) As MarkerShape
            If s < Series.List.Count AndAlso Series.List(s).MarkerShape.HasValue Then Return Series.List(s).MarkerShape.Value
            Return AllSeries.MarkerShape
        End Function

        Private Function ColorOf(s As Integer) As Color
            If s < Series.List.Count AndAlso Not Series.List(s).Color.IsEmpty Then Return Series.List(s).Color
            Return Palette(s Mod Palette.Length)
        End Function

        Private Function AxisOf(s As Integer) As Axis
            Return Series(s).AxisY
        End Function

        Private Function UsesY2() As Boolean
            For s As Integer = 0 To Data.Series - 1
                If AxisOf(s) Is AxisY2 Then Return True
            Next
            Return False
        End Function

        Private Function HasTitle() As Boolean
            Return Titles.Count > 0 AndAlso Not String.IsNullOrEmpty(Titles(0).Text)
        End Function

        ''' <summary>Pixel position of point p of series s; False when the point is hidden.</summary>
        Private Function PosOf(s As Integer, p As Integer, ax As Axis, ByRef q As PointF) As Boolean
            Dim v As Double = Data(s, p), x As Double = p
            If Data.HasX Then x = Data.X(s, p)
            If Double.IsNaN(v) OrElse Double.IsNaN(x) Then Return False
            q = New PointF(AxisX.ToPixel(x), ax.ToPixel(v))
            Return True
        End Function

        ''' <summary>Sets every axis scale from the data, then lays out the plot area around the labels.</summary>
        Friend Sub Compute()
            If IsCells Then
                AxisX.Scale(0, Math.Max(1, Data.Points), False)
                AxisY.Scale(0, Math.Max(1, Data.Series), False)
            Else
                Dim xlo As Double = Double.NaN, xhi As Double = Double.NaN
                If Data.HasX Then
                    For Each row As List(Of Double) In Data.Xs
                        Range(row, xlo, xhi)
                    Next
                ElseIf Data.Points > 0 Then
                    xlo = 0
                    xhi = Math.Max(1, Data.Points - 1)
                End If
                AxisX.Scale(xlo, xhi)
                For Each ax As Axis In {AxisY, AxisY2}
                    Dim lo As Double = Double.NaN, hi As Double = Double.NaN
                    For s As Integer = 0 To Data.Series - 1
                        If AxisOf(s) Is ax Then Range(Data.Ys(s), lo, hi)
                    Next
                    ax.Scale(lo, hi)
                Next
            End If
            Dim fh As Integer = Font.Height
            Dim left As Integer = If(AxisY.Visible, LabelWidth(AxisY) + 10, 4) + If(String.IsNullOrEmpty(AxisY.Title.Text), 0, fh + 4)
            y2w = If(AxisY2.Visible AndAlso UsesY2(), LabelWidth(AxisY2) + 10 + If(String.IsNullOrEmpty(AxisY2.Title.Text), 0, fh + 4), 0)
            Dim right As Integer = 12 + y2w + If(LegendBox.Visible AndAlso Data.Series > 0, 110, 0)
            Dim top As Integer = If(HasTitle(), fh + 10, 8)
            Dim bottom As Integer = If(XVertical, LabelWidth(AxisX), fh) + 10 + If(String.IsNullOrEmpty(AxisX.Title.Text), 0, fh + 4)
            plot = New Rectangle(left, top, Math.Max(10, Width - left - right), Math.Max(10, Height - top - bottom))
            AxisX.A = plot.Left
            AxisX.B = plot.Right
            For Each ax As Axis In {AxisY, AxisY2}
                ax.A = plot.Bottom
                ax.B = plot.Top
            Next
        End Sub

        Private ReadOnly Property XVertical As Boolean
            Get
                Return AxisX.LabelAngle <> 0 AndAlso Not IsCells
            End Get
        End Property

        Private Function LabelWidth(ax As Axis) As Integer
            Return Math.Max(TextRenderer.MeasureText(ax.LabelsFormat.Text(ax.Lo), Font).Width,
                            TextRenderer.MeasureText(ax.LabelsFormat.Text(ax.Hi), Font).Width)
        End Function

        Private Shared Sub Range(row As List(Of Double), ByRef lo As Double, ByRef hi As Double)
            For Each v As Double In row
                If Double.IsNaN(v) Then Continue For
                If Double.IsNaN(lo) OrElse v < lo Then lo = v
                If Double.IsNaN(hi) OrElse v > hi Then hi = v
            Next
        End Sub

        ''' <summary>The nearest shown data point within reach of its marker is a Point hit; failing that,
        ''' a spot on a line between two points is a Between hit that names the nearer one; elsewhere in the
        ''' plot area it is a Chart hit with Point -1.</summary>
        Public Function HitTest(x As Integer, y As Integer, b As Boolean) As HitTestEventArgs
            Compute()
            Dim ht As HitType = HitType.None, hs As Integer = -1, hp As Integer = -1
            If x >= plot.Left AndAlso x <= plot.Right AndAlso y >= plot.Top AndAlso y <= plot.Bottom Then
                ht = HitType.Chart
                If Not IsCells Then
                    Dim best As Double = Double.MaxValue, seg As Double = 4, ss As Integer = -1, sp As Integer = -1
                    For s As Integer = 0 To Data.Series - 1
                        Dim ax As Axis = AxisOf(s), last As PointF, lp As Integer = -1
                        For p As Integer = 0 To Data.Points - 1
                            Dim q As PointF
                            If Not PosOf(s, p, ax, q) Then
                                lp = -1
                                Continue For
                            End If
                            Dim d As Double = Math.Sqrt((q.X - x) ^ 2 + (q.Y - y) ^ 2)
                            Dim pa As PointAttributes = Points.Find(s, p)
                            Dim reach As Double = If(pa Is Nothing, AllSeries.MarkerSize, pa.MarkerSize) + 5
                            If d <= reach AndAlso d < best Then
                                best = d
                                hs = s
                                hp = p
                            End If
                            If lp >= 0 Then
                                Dim dl As Double = SegDist(x, y, last, q)
                                If dl < seg Then
                                    seg = dl
                                    ss = s
                                    sp = If(Math.Sqrt((last.X - x) ^ 2 + (last.Y - y) ^ 2) < d, lp, p)
                                End If
                            End If
                            last = q
                            lp = p
                        Next
                    Next
                    If hp >= 0 Then
                        ht = HitType.Point
                    ElseIf sp >= 0 Then
                        ht = HitType.Between
                        hs = ss
                        hp = sp
                    End If
                End If
            End If
            Return New HitTestEventArgs(btn, x, y, ht, hs, hp)
        End Function

        Private Shared Function SegDist(x As Double, y As Double, a As PointF, b As PointF) As Double
            Dim dx As Double = b.X - a.X, dy As Double = b.Y - a.Y, l2 As Double = dx * dx + dy * dy
            Dim t As Double = If(l2 = 0, 0, Math.Max(0, Math.Min(1, ((x - a.X) * dx + (y - a.Y) * dy) / l2)))
            Return Math.Sqrt((a.X + t * dx - x) ^ 2 + (a.Y + t * dy - y) ^ 2)
        End Function

        Private Function Hit(e As MouseEventArgs) As HitTestEventArgs
            btn = e.Button
            Return HitTest(e.X, e.Y, True)
        End Function

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            If cross Then
                mouse = e.Location
                Invalidate()
            End If
            RaiseEvent MouseMove(Me, Hit(e))
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            RaiseEvent MouseUp(Me, Hit(e))
        End Sub

        Protected Overrides Sub OnMouseDoubleClick(e As MouseEventArgs)
            MyBase.OnMouseDoubleClick(e)
            RaiseEvent MouseDoubleClick(Me, Hit(e))
        End Sub

        Protected Overrides Sub OnMouseLeave(e As EventArgs)
            mouse = New System.Drawing.Point(-1, -1)
            If cross Then Invalidate()
            MyBase.OnMouseLeave(e)
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            dirty = False
            MyBase.OnPaint(e)
            Compute()
            Dim g As Graphics = e.Graphics
            If HasTitle() Then
                Using f As New Font(If(Titles(0).Font, Font), FontStyle.Bold)
                    TextAt(g, Titles(0).Text, f, Width / 2, 4, 1)
                End Using
            End If
            DrawAxis(g, AxisX, plot.Bottom)
            If AxisY.Visible Then DrawAxis(g, AxisY, plot.Left)
            If y2w > 0 Then DrawAxis(g, AxisY2, plot.Right)
            g.SetClip(plot)
            If IsCells Then DrawCells(g) Else DrawSeries(g)
            g.ResetClip()
            g.DrawRectangle(Pens.Black, plot)
            If LegendBox.Visible AndAlso Data.Series > 0 Then DrawLegend(g, plot.Right + y2w + 12)
            If cross AndAlso plot.Contains(mouse) Then
                Using pn As New Pen(Color.DimGray) With {.DashStyle = DashStyle.Dot}
                    g.DrawLine(pn, plot.Left, mouse.Y, plot.Right, mouse.Y)
                    g.DrawLine(pn, mouse.X, plot.Top, mouse.X, plot.Bottom)
                End Using
                TextAt(g, AxisX.LabelsFormat.Text(AxisX.PixelToValue(mouse.X)) & ", " &
                       AxisY.LabelsFormat.Text(AxisY.PixelToValue(mouse.Y)), Font, mouse.X + 4, mouse.Y - 16, 0)
            End If
        End Sub

        ''' <summary>Draws text with its left (align 0), centre (1) or right (2) at x; vertical text runs
        ''' down from y, centred on x.</summary>
        Private Shared Sub TextAt(g As Graphics, s As String, f As Font, x As Single, y As Single, align As Integer,
                                  Optional vertical As Boolean = False)
            Dim sz As SizeF = g.MeasureString(s, f)
            If Not vertical Then
                g.DrawString(s, f, Brushes.Black, x - sz.Width * align / 2, y)
                Return
            End If
            Dim st As GraphicsState = g.Save()
            g.TranslateTransform(x + sz.Height / 2, y)
            g.RotateTransform(90)
            g.DrawString(s, f, Brushes.Black, 0, 0)
            g.Restore(st)
        End Sub

        ''' <summary>Grid lines, ticks, tick labels and title of one axis drawn along the plot edge at pos.</summary>
        Private Sub DrawAxis(g As Graphics, ax As Axis, pos As Integer)
            Dim horiz As Boolean = ax Is AxisX, vert As Boolean = horiz AndAlso XVertical
            Dim fh As Single = Font.GetHeight(g)
            Dim v As Double = Math.Ceiling(ax.Lo / ax.Stp - 0.000001) * ax.Stp
            While v <= ax.Hi + ax.Stp * 0.000001
                Dim px As Single = ax.ToPixel(v)
                Dim txt As String = ax.LabelsFormat.Text(v)
                If ax.Lbl.Count > 0 Then txt = If(Math.Abs(v - Math.Round(v)) < 0.000001, ax.Labels(CInt(Math.Round(v))), "")
                If horiz Then
                    If Not IsCells Then g.DrawLine(Pens.Gainsboro, px, plot.Top, px, plot.Bottom)
                    g.DrawLine(Pens.Black, px, pos, px, pos + 4)
                    If ax.Visible Then TextAt(g, txt, Font, px, pos + 5, 1, vert)
                Else
                    If ax Is AxisY AndAlso Not IsCells Then g.DrawLine(Pens.Gainsboro, plot.Left, px, plot.Right, px)
                    Dim dx As Integer = If(ax Is AxisY, -4, 4)
                    g.DrawLine(Pens.Black, pos, px, pos + dx, px)
                    TextAt(g, txt, Font, pos + dx + Math.Sign(dx), px - fh / 2, If(ax Is AxisY, 2, 0))
                End If
                v += ax.Stp
            End While
            If String.IsNullOrEmpty(ax.Title.Text) Then Return
            If horiz Then
                TextAt(g, ax.Title.Text, Font, (plot.Left + plot.Right) / 2, Height - fh - 2, 1)
            Else
                TextAt(g, ax.Title.Text, Font, If(ax Is AxisY, 2 + fh / 2, pos + y2w - fh / 2 - 2), plot.Top, 0, True)
            End If
        End Sub

        Private Sub DrawSeries(g As Graphics)
            For s As Integer = 0 To Data.Series - 1
                Dim ax As Axis = AxisOf(s), col As Color = ColorOf(s), shape As MarkerShape = ShapeOf(s)
                Dim run As New List(Of PointF), q As PointF
                If Gallery = WinForms.Gallery.Lines Then
                    Using pn As New Pen(col, Math.Max(1, AllSeries.Line.Width))
                        pn.DashStyle = Series(s).Line.Style
                        For p As Integer = 0 To Data.Points
                            If p < Data.Points AndAlso PosOf(s, p, ax, q) Then
                                run.Add(q)
                            Else
                                If run.Count > 1 Then g.DrawLines(pn, run.ToArray())
                                run.Clear()
                            End If
                        Next
                    End Using
                End If
                For p As Integer = 0 To Data.Points - 1
                    Dim pa As PointAttributes = Points.Find(s, p)
                    Dim shp As MarkerShape = If(pa Is Nothing, shape, pa.MarkerShape)
                    If shp = MarkerShape.None AndAlso (pa Is Nothing OrElse Not pa.PointLabels.Visible) Then Continue For
                    If Not PosOf(s, p, ax, q) Then Continue For
                    If shp <> MarkerShape.None Then
                        DrawMarker(g, shp, q, If(pa Is Nothing, AllSeries.MarkerSize, pa.MarkerSize),
                                   If(pa Is Nothing OrElse pa.Color.IsEmpty, col, pa.Color), pa Is Nothing OrElse pa.Border.Visible)
                    End If
                    If pa IsNot Nothing AndAlso pa.PointLabels.Visible Then
                        g.ResetClip()
                        g.DrawString(ax.DataFormat.Text(Data(s, p)), Font, Brushes.Black, q.X + 4, q.Y - Font.GetHeight(g) - 2)
                        g.SetClip(plot)
                    End If
                Next
            Next
        End Sub

        Private Shared Sub DrawMarker(g As Graphics, shp As MarkerShape, q As PointF, size As Integer, col As Color, border As Boolean)
            Dim r As Single = Math.Max(1, size) + 1.5F
            Dim box As New RectangleF(q.X - r, q.Y - r, 2 * r, 2 * r)
            Dim poly As PointF() = Nothing
            If shp = MarkerShape.Triangle Then
                poly = {New PointF(q.X, q.Y - r), New PointF(q.X + r, q.Y + r), New PointF(q.X - r, q.Y + r)}
            ElseIf shp = MarkerShape.Diamond Then
                poly = {New PointF(q.X, q.Y - r), New PointF(q.X + r, q.Y), New PointF(q.X, q.Y + r), New PointF(q.X - r, q.Y)}
            End If
            Using br As New SolidBrush(col)
                If poly IsNot Nothing Then
                    g.FillPolygon(br, poly)
                    If border Then g.DrawPolygon(Pens.Black, poly)
                ElseIf shp = MarkerShape.Circle OrElse shp = MarkerShape.Marble Then
                    g.FillEllipse(br, box)
                    If border Then g.DrawEllipse(Pens.Black, box)
                Else
                    g.FillRectangle(br, box)
                    If border Then g.DrawRectangle(Pens.Black, box.X, box.Y, box.Width, box.Height)
                End If
            End Using
        End Sub

        ''' <summary>The palette of the contour/surface gallery and the value where it starts and its step.</summary>
        Private Function Bands(ByRef lo As Double, ByRef stp As Double) As Color()
            Dim cols As Color() = surf.Colors
            If cols Is Nothing OrElse cols.Length = 0 Then cols = {Color.Blue, Color.Cyan, Color.Lime, Color.Yellow, Color.Red}
            Dim hi As Double = Double.NaN
            lo = Double.NaN
            For Each row As List(Of Double) In Data.Ys
                Range(row, lo, hi)
            Next
            If Double.IsNaN(lo) Then lo = 0
            stp = If(surf.Step > 0, surf.Step, If(hi > lo, (hi - lo) / cols.Length, 1))
            Return cols
        End Function

        ''' <summary>Contour and surface: series are rows (Y), points are columns (X), each cell filled with the
        ''' palette colour of its value band.</summary>
        Private Sub DrawCells(g As Graphics)
            ' Surface is drawn in the same flat, cell-by-cell way as Contour, while Chart FX
            ' renders the Surface gallery as a three-dimensional surface.
            Dim lo, stp As Double
            Dim cols As Color() = Bands(lo, stp)
            Dim ns As Integer = Data.Series, np As Integer = Data.Points
            If ns = 0 OrElse np = 0 Then Return
            Dim band(ns - 1, np - 1) As Integer, xs(np) As Single, ys(ns) As Single
            For p As Integer = 0 To np
                xs(p) = AxisX.ToPixel(p)
            Next
            For s As Integer = 0 To ns
                ys(s) = AxisY.ToPixel(s)
            Next
            For s As Integer = 0 To ns - 1
                For p As Integer = 0 To np - 1
                    Dim v As Double = Data(s, p)
                    band(s, p) = If(Double.IsNaN(v), -1, CInt(Math.Max(0, Math.Min(cols.Length - 1, Math.Floor((v - lo) / stp)))))
                    If band(s, p) < 0 Then Continue For
                    Using br As New SolidBrush(cols(band(s, p)))
                        g.FillRectangle(br, xs(p), ys(s + 1), xs(p + 1) - xs(p) + 0.5F, ys(s) - ys(s + 1) + 0.5F)
                    End Using
                    If surf.ShowGridLines Then g.DrawRectangle(Pens.DimGray, xs(p), ys(s + 1), xs(p + 1) - xs(p), ys(s) - ys(s + 1))
                Next
            Next
            If Not surf.ShowContourLines Then Return
            For s As Integer = 0 To ns - 1
                For p As Integer = 0 To np - 1
                    If p + 1 < np AndAlso band(s, p) <> band(s, p + 1) Then g.DrawLine(Pens.Black, xs(p + 1), ys(s), xs(p + 1), ys(s + 1))
                    If s + 1 < ns AndAlso band(s, p) <> band(s + 1, p) Then g.DrawLine(Pens.Black, xs(p), ys(s + 1), xs(p + 1), ys(s + 1))
                Next
            Next
        End Sub

        Private Sub DrawLegend(g As Graphics, x As Integer)
            Dim fh As Single = Font.GetHeight(g), y As Single = plot.Top
            If IsCells Then
                Dim lo, stp As Double
                Dim cols As Color() = Bands(lo, stp)
                Dim h As Single = Math.Max(1.0F, Math.Min(fh, plot.Height / cols.Length))
                Dim every As Integer = CInt(Math.Ceiling(fh / h))
                For i As Integer = cols.Length - 1 To 0 Step -1
                    Using br As New SolidBrush(cols(i))
                        g.FillRectangle(br, x, y, 14, h)
                    End Using
                    If (cols.Length - 1 - i) Mod every = 0 Then TextAt(g, (lo + i * stp).ToString("G6"), Font, x + 18, y + h / 2 - fh / 2, 0)
                    y += h
                Next
                Return
            End If
            For s As Integer = 0 To Data.Series - 1
                Using pn As New Pen(ColorOf(s), 2)
                    g.DrawLine(pn, x, y + fh / 2, x + 14, y + fh / 2)
                End Using
                Dim t As String = Series(s).Text
                TextAt(g, If(String.IsNullOrEmpty(t), "Series " & (s + 1), t), Font, x + 18, y, 0)
                y += fh + 2
            Next
        End Sub
    End Class

End Namespace

Namespace ChartFX.WinForms.Galleries

    Public Class GalleryBase
    End Class

    Public Class Surface
        Inherits GalleryBase
        Public Property Colors As Color()
        Public Property ShowContourLines As Boolean
        Public Property ShowGridLines As Boolean
        Public Property [Step] As Double
    End Class

End Namespace
