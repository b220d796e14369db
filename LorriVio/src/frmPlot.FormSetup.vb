Imports Ch = ChartFX.WinForms
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Partial Friend Class frmPlot
    Inherits System.Windows.Forms.Form

    Private Sub SetPlotColors()
        PlotColorsArray(0) = Blue
        PlotColorsArray(1) = Red
        PlotColorsArray(2) = Black
        PlotColorsArray(3) = Green
        PlotColorsArray(4) = Purple
        PlotColorsArray(5) = Orange
        PlotColorsArray(6) = Yellow
        PlotColorsArray(7) = DarkGray
        PlotColorsArray(8) = Gray
        PlotColor(0) = PlotColorsArray(0)
        ' CopyArray hands the control a copy, so later changes to PlotColor have no effect until
        ' this assignment is repeated.
        Oscilloscope1.PlotColors = VB6.CopyArray(PlotColor)
        ' The colour constants are used as OLE colour values, so they are converted here.
        Oscilloscope1.Plotbackground = System.Drawing.ColorTranslator.FromOle(White)
    End Sub

    Public Sub InitializeForm(Optional ByRef DontOpen As Boolean = False) 'makes initial setup of the form


        ' After this, ScopeArray is not an array until it is assigned one again, so UBound on it
        ' raises an error.
        ScopeArray = DBNull.Value ' probably a superfluous statement, just to clear ScopeArray of previous values

        Me.Cursor = Cursors.WaitCursor
        Dim tmp As String
        Dim I As Object
        DrawPlot(True)

        lblZoomedPlot.Text = ""

        MSFlexGrid1.Clear()
        MSFlexGrid1.ColSel = 1
        MSFlexGrid1.RowSel = 1

        tmp = ""
        ' In the grid's format string, "|" separates columns and "^" centres the header, giving
        ' headers Column 1 to Column 50.
        For I = 1 To 50
            tmp = tmp & "|^    Column    " & I
        Next I

        MSFlexGrid1.FormatString = tmp

        MSFlexGrid1.FormatString = ";|1st line"
        frmLorriVioW.pPLOTTING = True

        Frame1.FlatStyle = FlatStyle.Standard


        SetPlotColors()

        PlotNum = 0
        ' OLDsliderValue is kept equal to the slider's start value.
        OLDsliderValue = 10
        Slider1.Value = 10

        lblCurrentPlotColor.Visible = False
        lblYScale.Text = "Y scale "
        lblXScale.Text = "X scale "
        lblCurrentPoint.Text = "Current point "
        lblValue.Text = "Curr. Value "
        lblValMax.Text = "Max value "

        lblValMin.Text = "Min value "
        lblXstep.Text = "X step "
        lblYMax.Text = "Y max "
        lblYmin.Text = "Y  min "
        lblStDev.Visible = False
        lblStDevRange.Visible = False
        'handles switch from plotting table or graph;
        'if table is displayed - load grid
        'if graphs is displayed - opens file
        'from File - View file - view as table/graph
        If DontOpen Then
            Me.Text = "LorriVio Profiler"
            MSFlexGrid1.ColSel = 1
            MSFlexGrid1.RowSel = 1
        Else
            ' When grid data cannot be loaded, the default title and a first-cell selection are
            ' restored.
            If Not GetGridData() Then
                Me.Text = "LorriVio Profiler"
                MSFlexGrid1.ColSel = 1
                MSFlexGrid1.RowSel = 1
            End If
        End If
        Me.Cursor = Cursors.Default
    End Sub


    Private Sub comForceAutoScale_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comForceAutoScale.Click
        'here we have a convoluted way for axis limits
        'first, auto-scale axis so the original plot will become the entire graph without a slider
        '    determining Y min/ Ymax
        Dim I
        On Error GoTo ErrorHandler
        ' On Error covers this UBound too: when ScopeArray holds DBNull rather than an array, the
        ' error jumps to the handler and the click does nothing. An upper bound of 0 (a single
        ' value) also exits.
        If UBound(ScopeArray) = 0 Then Exit Sub

        ' The slider is reset to the same start value InitializeForm uses, so the rescaled plot
        ' covers the whole graph rather than a zoomed part.
        Slider1.Value = 10
        ' Seeding with extreme opposite values lets the first element replace both limits.
        Y_ArrayMax = -1.0E+300
        Y_ArrayMin = 1.0E+300
        For I = 0 To UBound(ScopeArray)
            If Y_ArrayMax < ScopeArray(I) Then Y_ArrayMax = ScopeArray(I)
            If Y_ArrayMin > ScopeArray(I) Then Y_ArrayMin = ScopeArray(I)
        Next
        AutoScale_Renamed()
        Me.Cursor = Cursors.WaitCursor
        DrawPlot(True)
        Me.Cursor = Cursors.Default

' Both the normal path and any error end here, and errors are not reported.
ErrorHandler:
        Exit Sub

    End Sub


End Class
