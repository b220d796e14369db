Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6.Support

Partial Friend Class frmPlot
    Inherits System.Windows.Forms.Form

    Private Sub frmPlot_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        imaHiddenImage.Visible = False
        lblStDevRange.Visible = False

        lblZoomedPlot.Text = ""

        ' Mouse tips on this form follow the check state of the main window's menu item.
        Call EnableMouseTipHelp((frmLorriVioW.mnuMouseTipHelp.Checked), "Plot", False)

        If gblAUTOSCALE = True Then
            mnuAutoscale.Checked = True
            lblOnOff.Text = "ON"
            lblOnOff.Font = VB6.FontChangeBold(lblOnOff.Font, False)
        Else
            mnuAutoscale.Checked = False
            lblOnOff.Text = "OFF"
            lblOnOff.Font = VB6.FontChangeBold(lblOnOff.Font, True)
        End If

        ' Plot style codes are 0 for lines, 1 for points and 2 for combined.
        Select Case Product_Plot2_PlotStyle
            Case 0
                mnuPlotLine.Checked = True
            Case 1
                mnuPlotpoints.Checked = True
            Case 2
                mnuPlotCombined.Checked = True
        End Select
        Oscilloscope1.PlotStyle = Product_Plot2_PlotStyle

        'Set pen (width) menu checkboxes (at bottom of P/F plot window)
        Call setMenuByPlotType()
        Select Case gvPLOTPEN
            Case 1
                mnuPen1.Checked = True
            Case 2
                mnuPen2.Checked = True
            Case 3
                mnuPen3.Checked = True
        End Select
        Oscilloscope1.PlotWidth = gvPLOTPEN

        'Set x-axis range menu (50/100/250/500) (at bottom of P/F plot window)
        Select Case gintXSCROLL
            ' A zero, which means no range is set yet, is treated the same as 250 points.
            Case 0
                Call mnu250_Click(mnu250, New System.EventArgs())
            Case 250
                Call mnu250_Click(mnu250, New System.EventArgs())
            Case 50
                Call mnu50_Click(mnu50, New System.EventArgs())
            Case 100
                Call mnu100_Click(mnu100, New System.EventArgs())
            Case 500
                Call mnu500_Click(mnu500, New System.EventArgs())
        End Select

        WinBckgndColor = System.Drawing.ColorTranslator.ToOle(MSFlexGrid1.BackColor)
        ' The form is shown and painted before InitializeForm loads the file, so the window is
        ' visible while loading runs.
        Me.Show()
        System.Windows.Forms.Application.DoEvents()

        If File2PlotNAME = "Untitled" Then
            Call InitializeForm(True)
        Else
            Call InitializeForm(False)
        End If

    End Sub

    Private Sub frmPlot_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        ' MouseButtons flags sit 20 bits up, so integer division gives the VB6 button number:
        ' Left &H100000 becomes 1, Right &H200000 becomes 2, Middle &H400000 becomes 4.
        Dim Button As Short = eventArgs.Button \ &H100000
        ' Keys modifiers sit 16 bits up, so this gives the VB6 Shift mask: Shift 1, Control 2,
        ' Alt 4, added together when held together.
        Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
        Dim x As Single = VB6.PixelsToTwipsX(eventArgs.X)
        Dim y As Single = VB6.PixelsToTwipsY(eventArgs.Y)

        'The frmArrows form only gets shown when one of the
        'profiler/resolver plot windows gets focus, or whenever one
        'of the plot window's slider has a mouse event over it.
        If frmArrows.Visible = True Then
            ' Layout arithmetic is done in twips and converted back to pixels. The arrow
            ' form's bottom edge sits 100 twips above this form's bottom, and its left edge
            ' sits 150 twips right of the slider.
            frmArrows.Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(CDbl(Me.Top)) + VB6.PixelsToTwipsY(CDbl(Me.Height)) - VB6.PixelsToTwipsY(CDbl(frmArrows.Height)) - 100)
            frmArrows.Left = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(CDbl(Me.Left)) + VB6.PixelsToTwipsX(CDbl(Slider1.Width)) + 150)
        End If
    End Sub

    Private Sub frmPlot_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Resize
        If Me.WindowState <> System.Windows.Forms.FormWindowState.Minimized Then
            ' 4545 twips is the minimum height. A smaller height is forced back up, and that
            ' assignment raises Resize again, so the layout runs on the pass that has a legal
            ' height.
            If VB6.PixelsToTwipsY(CDbl(Me.Height)) >= 4545 Then
                ' Each control's Top is taken from the one above it, so this order must hold:
                ' grid, a 350-twip gap, Frame1, the StDev label, the X panel, then the
                ' oscilloscope.
                Frame1.Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(CDbl(MSFlexGrid1.Height)) + 350)
                lblStDevRange.Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(CDbl(Frame1.Top)) + VB6.PixelsToTwipsY(CDbl(Frame1.Height)))
                TableLayoutPanelX.Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(CDbl(Frame1.Top)) + VB6.PixelsToTwipsY(CDbl(Frame1.Height)) + VB6.PixelsToTwipsY(CDbl(lblStDevRange.Height)))
                Oscilloscope1.Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(CDbl(TableLayoutPanelX.Top)) + VB6.PixelsToTwipsY(CDbl(TableLayoutPanelX.Height)))
                ' The slider is shortened by the zoom label's height so that LabelYZoomIn fits
                ' under it, level with the plot's bottom edge.
                Slider1.Height = Oscilloscope1.Height - LabelYZoomIn.Height
                Slider1.Top = Oscilloscope1.Top
                TableLayoutPanelY.Top = Oscilloscope1.Top
                ' The horizontal chain runs slider, then Y panel, then plot. The X panel is
                ' lined up with the plot's left edge.
                TableLayoutPanelY.Left = Slider1.Left + Slider1.Width
                Oscilloscope1.Left = TableLayoutPanelY.Left + TableLayoutPanelY.Width
                TableLayoutPanelX.Left = Oscilloscope1.Left
                LabelYZoomIn.Top = Oscilloscope1.Top + Oscilloscope1.Height - LabelYZoomIn.Height
            Else
                Me.Height = VB6.TwipsToPixelsY(4545)
            End If
            ' 9300 twips is the minimum width. The grid spans the form less 105 twips.
            If VB6.PixelsToTwipsX(CDbl(Me.Width)) >= 9300 Then
                MSFlexGrid1.Width = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(CDbl(Me.Width)) - 105)
            Else
                Me.Width = VB6.TwipsToPixelsX(9300)
            End If
            If frmArrows.Visible = True Then
                frmArrows.Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(CDbl(Me.Top)) + VB6.PixelsToTwipsY(CDbl(Me.Height)) - VB6.PixelsToTwipsY(CDbl(frmArrows.Height)) - 100)
                frmArrows.Left = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(CDbl(Me.Left)) + VB6.PixelsToTwipsX(CDbl(Slider1.Width)) + 150)
            End If
            ' Every resize that is not a minimize redraws the whole plot.
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            Call DrawPlot(False)
            Me.Cursor = System.Windows.Forms.Cursors.Default
        End If
    End Sub

    Private Sub frmPlot_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        'Used for MouseMove of Plots' Arrows
        frmLorriVioW.pPLOTTING = False
        ' Clearing both scroll flags means a reopened plot starts with no pending scroll.
        mbFileScrollBack = False
        mbFileScrollFwd = False

        ' This releases the file number held by the plot.
        FileClose(File2PlotNUM)
    End Sub

    Public Function GetGridData() As Boolean
        Dim FileNumber As Short
        Dim Line_Renamed As String
        Dim FirstLine(,) As String
        Dim NumberOfCircles As Object 'Unused because DP file may have extra circles
        Dim PathParts As Object

        ' "Untitled" means no file is chosen. The function then returns its default, False.
        If File2PlotNAME <> "Untitled" Then 'Yes, we are actually plotting something
            GetGridData = False

            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            'Lets set up the form screen
            PathParts = SplitLine(File2PlotNAME, "\", -1)
            Me.Text = "Profiles of:  " & PathParts(UBound(PathParts))

            ' Any earlier file on this number is closed before a new free number is taken.
            FileClose(File2PlotNUM)
            File2PlotNUM = FreeFile()

            ' From here on, any failure, including one inside FirstDataLine or LastDataLine,
            ' goes to Missing. Error 53 is VB's "File not found".
            On Error GoTo Missing
            FileOpen(File2PlotNUM, File2PlotNAME, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)

            Line_Renamed = FirstDataLine(File2PlotNUM, 0, False)

            ' "NADA" means no data line was found. The form is then reset to the empty
            ' "Untitled" state.
            If Line_Renamed = "NADA" Then
                Me.Cursor = System.Windows.Forms.Cursors.Default
                FileClose(File2PlotNUM)
                File2PlotNAME = "Untitled"
                Call InitializeForm(True)
                Exit Function
            Else
                msFirstLine = Line_Renamed
                ' Seek gives the byte position after the first data line, which is the start
                ' of the data. mdPlotStart and mdPlotEnd hold the range chosen for plotting,
                ' while mdStartOfData and mdEndOfData keep the file's bounds.
                mdStartOfData = Seek(File2PlotNUM)
                mdPlotStart = mdStartOfData
                'Since all columns are placed into the grid regardless of which one
                'is chosen for plotting, we just fill whichever column info is
                'available in the grid. One caveat is that the columns
                'from each instrument must be the same, i.e. a specific
                'column (say 0) contains DO data while the equivalent
                'DENITRI column 0 contains STAGE data. LorriVio does not
                'prevent this from occurring and the resulting plot is bogus.
                WriteToGrid(Line_Renamed)
            End If

            'Look at the very last line on the file
            Line_Renamed = LastDataLine(msFirstLine, File2PlotNUM, 0, True)

            If Line_Renamed = "NADA" Then
                Me.Cursor = System.Windows.Forms.Cursors.Default
                FileClose(File2PlotNUM)
                File2PlotNAME = "Untitled"
                Call InitializeForm(True)
                Exit Function
            Else
                mdEndOfData = Seek(File2PlotNUM)
                mdPlotEnd = mdEndOfData
                ' LastDataLine moves the read position, so it is set back to the start of the
                ' data for later reads.
                Seek(File2PlotNUM, mdStartOfData)

                Me.Cursor = System.Windows.Forms.Cursors.Default
                GetGridData = True
                Exit Function
            End If

        End If
        ' This keeps the normal path out of the error handler below.
        Exit Function
Missing:
        If Err.Number = 53 Then
            MsgBox("Unable to locate " & PathParts(UBound(PathParts)) & ControlChars.Cr & "currently shown on the text window.")
        Else
            MsgBox("Error:                                 " & ControlChars.Cr & Err.Description)
        End If

        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Function

    ''' <summary>
    ''' Samples one column between two byte positions, keeping one line per X_increment lines.
    ''' It sets Y_ArrayMax, Y_ArrayMin and X_LastInc. On abort it also shortens mdPlotEnd, and
    ''' it resets PlotOption after a reversal.
    ''' </summary>
    Private Function MakeArray(ByRef OpenFile As Short, ByRef Column As Short, ByRef StartPointer As Long, ByRef EndPointer As Object, Optional ByRef ShowProgress As Boolean = True) As Object
        Dim ArrayX() As Object
        Dim Loop1 As Integer
        Dim I As Integer
        Dim Line1 As Object
        Dim Loop2 As Long
        Dim Loop3 As Integer
        Dim Adder As Integer

        Line1 = LastDataLine(msFirstLine, OpenFile, StartPointer + 2, True)

        ' When no line is found, an empty ArrayList is returned instead of an array.
        If Line1 = "NADA" Then 'We have a BIG problem
            MakeArray = New System.Collections.ArrayList(0)
        Else
            'We exclude the first 2 points (usually caps). But maybe we should not
            'consider the first 'X' amount of points, if time is too early,
            'the caps usually wash in road dust. Therefore we should skip foreward
            'at least 30 seconds. Therefore see Private Sub PrepareScroll

            If ShowProgress = True Then
                System.Windows.Forms.Application.DoEvents()

                frmZipProgress.Show()
                System.Windows.Forms.Application.DoEvents()

                ' The progress bar counts file byte positions, not points.
                frmZipProgress.ProgressBar1.Max = EndPointer
                frmZipProgress.ProgressBar1.Min = StartPointer
                frmZipProgress.ProgressBar1.Value = StartPointer

            End If

            'Initialize output arrays
            Y_ArrayMax = -1.0E+300
            Y_ArrayMin = 1.0E+300

            'Ok, x_increment is the number of lines in file that we must skip in order to get
            '1000 points, plus the 2 last points. This will represent a new 'x' point, in our plot.
            X_increment = Scale_X((EndPointer - StartPointer), Line1)

            'In other words, if we had a file with 4000 pts, that covered the same area as our
            'x-axis, then x_increment = 4. We will call the GetValues once every 4 lines.
            ReDim ArrayX(-1) 'Initialize empty array
            Loop1 = 0
            Loop2 = 0
            Loop3 = 0
            Do  'We must parse the whole file
                Do While Adder <= EndPointer And Loop3 < X_increment
                    Line1 = LineInput(OpenFile)
                    Loop3 = Loop3 + 1
                    Adder = Seek(File2PlotNUM)
                Loop
                Loop3 = 0
                ' X_LastInc is recalculated from the bytes used so far, so after the loop it
                ' describes the final, possibly shorter, group.
                X_LastInc = Scale_X(Adder - StartPointer, Line1)
                ReDim Preserve ArrayX(Loop1)
                ArrayX(Loop1) = GetValue(Line1, CurrentColumn, "PLOT")
                ' A missing value is plotted as 0 and also counts toward min and max. Val
                ' turns text with no leading number into 0.
                If ArrayX(Loop1) = "NoValue" Then
                    ArrayX(Loop1) = 0
                Else
                    ArrayX(Loop1) = Val(ArrayX(Loop1))
                End If 'This should catch any string pieces or circle numbers
                If Y_ArrayMax < ArrayX(Loop1) Then Y_ArrayMax = ArrayX(Loop1)
                If Y_ArrayMin > ArrayX(Loop1) Then Y_ArrayMin = ArrayX(Loop1)
                Loop1 = Loop1 + 1
                ' Pumping messages on every point lets the progress form's abort click be
                ' seen.
                System.Windows.Forms.Application.DoEvents()

                ' On abort, the plotted end is cut to the position reached, and the label
                ' marks the plot as partial.
                If ShowProgress And frmZipProgress.AbortZIP Then
                    mdPlotEnd = Adder
                    lblZoomedPlot.Text = "Partial plot"
                    Exit Do
                ElseIf ShowProgress And Adder <= EndPointer Then
                    frmZipProgress.ProgressBar1.Value = Adder
                End If

                ' The point whose line crosses EndPointer is kept before the loop stops.
                If Adder > EndPointer Then
                    Exit Do
                End If
            Loop

            'Values[] (ArrayX[]) is filled front to back; earliest time first (0), ..., latest last.
            'If show-from-latest-to-earliest is selected, pass backwards thru ArrayX[]
            'so latest time is first (0) ... earliest is last (maxDimIndex); otherwise use the value passed as-is
            If PlotOption = 1 Then 'Latest First (swap array contents after we are done)
                ' This reverses the array in place. With 5 points it swaps 0 with 4, 1 with 3,
                ' and 2 with itself. With 4 points it swaps 0 with 3 and 1 with 2.
                For Loop2 = 0 To (Loop1 - 1) \ 2
                    Line1 = ArrayX(Loop2)
                    ArrayX(Loop2) = ArrayX(Loop1 - 1 - Loop2)
                    ArrayX(Loop1 - 1 - Loop2) = Line1
                Next Loop2
                ' Resetting PlotOption makes the reversal apply to this build only.
                PlotOption = 0
            End If

            ' The progress form is closed through its own button handler, but only when the
            ' user did not abort.
            If ShowProgress = True And frmZipProgress.AbortZIP = False Then Call frmZipProgress.Command1_Click(Nothing, New System.EventArgs())

            ' Autoscaling runs after the min and max are final.
            If gblAUTOSCALE = True Then Call AutoScale_Renamed()

            MakeArray = VB6.CopyArray(ArrayX)
        End If
    End Function

    Private Sub Frame1_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Frame1.MouseMove

        If frmArrows.Visible = True Then
            frmArrows.Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(CDbl(Me.Top)) + VB6.PixelsToTwipsY(CDbl(Me.Height)) - VB6.PixelsToTwipsY(CDbl(frmArrows.Height)) - 100)
            frmArrows.Left = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(CDbl(Me.Left)) + VB6.PixelsToTwipsX(CDbl(Slider1.Width)) + 150)
        End If
    End Sub

    ''' <summary>
    ''' The menu item and the matching H*_points item share this handler. PrepareScroll runs
    ''' after gintXSCROLL is set.
    ''' </summary>
    Public Sub mnu100_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnu100.Click, H100_points.Click
        gintXSCROLL = 100 'number of points displayed in plot
        mnu100.Checked = True
        mnu50.Checked = False
        mnu250.Checked = False
        mnu500.Checked = False
        PrepareScroll()
    End Sub

    Public Sub mnu250_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnu250.Click, H250_points.Click
        gintXSCROLL = 250
        mnu100.Checked = False
        mnu50.Checked = False
        mnu250.Checked = True
        mnu500.Checked = False
        PrepareScroll()
    End Sub

    Public Sub mnu50_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnu50.Click, H50_points.Click
        gintXSCROLL = 50
        mnu100.Checked = False
        mnu50.Checked = True
        mnu250.Checked = False
        mnu500.Checked = False
        PrepareScroll()
    End Sub

    Public Sub mnu500_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnu500.Click, H500_points.Click
        gintXSCROLL = 500 'number of points displayed in plot
        mnu100.Checked = False
        mnu50.Checked = False
        mnu250.Checked = False
        mnu500.Checked = True
        PrepareScroll()
    End Sub

    Public Sub mnuAutoScale_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuAutoscale.Click, Auto_Scale.Click
        ' This toggles from the current check state. Both autoscale menus are kept in step,
        ' and the label is bold when autoscale is OFF.
        If mnuAutoscale.Checked = True Then
            gblAUTOSCALE = False
            mnuAutoscale.Checked = False
            Auto_Scale.Checked = mnuAutoscale.Checked
            lblOnOff.Text = "OFF"
            lblOnOff.Font = VB6.FontChangeBold(lblOnOff.Font, True)
        Else
            gblAUTOSCALE = True
            mnuAutoscale.Checked = True
            Auto_Scale.Checked = mnuAutoscale.Checked
            lblOnOff.Text = "ON"
            lblOnOff.Font = VB6.FontChangeBold(lblOnOff.Font, False)
        End If
    End Sub

    Public Sub mnuExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExit.Click
        Me.Close()
    End Sub

    Public Sub mnuHTMLHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHTMLHelp.Click

        If Not GetHTMLHelp() Then
            If MsgBox("Failed to open HTML Help. " & ControlChars.Cr & "Do you want to open the Readme.txt file instead ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                Call mnuReadme_Click(mnuReadme, New System.EventArgs())
            End If
        End If
    End Sub

    Public Sub mnuList_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuList.Click
        VB6.ShowForm(frmList, Microsoft.VisualBasic.Compatibility.VB6.FormShowConstants.Modal, Me)
    End Sub

    Public Sub mnuMouseTipHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuMouseTipHelp.Click
        Call EnableMouseTipHelp(Not mnuMouseTipHelp.Checked, "Plot", False)
    End Sub

    Public Sub mnuOpen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOpen.Click
        ' Only error 32755, the VB "Cancel was selected" code, reinitializes the form here.
        ' Other errors end the handler silently.
        On Error GoTo OpenError 'Should help in case the user cancels an open
        'The idea is to avoid resetting the Plot form if the user cancels
        mbFileScrollFwd = False
        mbFileScrollBack = False

        With frmLorriVioW
            .CommonDialog1Open.CheckFileExists = True
            .CommonDialog1Open.ShowReadOnly = False
            .CommonDialog1Open.Title = "Open"
            .CommonDialog1Open.Filter = "Text files  (*.txt)|*.txt|All files  (*.*)|*.*"
            If .CommonDialog1Open.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub
            File2PlotNAME = .CommonDialog1Open.FileName
            .SetPath()
        End With
        Call InitializeForm(False)
' The normal path also reaches this label, but Err.Number is 0 then, so nothing runs twice.
OpenError:
        If Err.Number = 32755 Then
            Me.Text = "LorriVio Profiler"
            Call InitializeForm(False)
        End If
    End Sub

    Public Sub mnuPen1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPen1.Click, Pen_1.Click
        Oscilloscope1.PlotWidth = 1
        gvPLOTPEN = 1
        mnuPen1.Checked = True
        mnuPen2.Checked = False
        mnuPen3.Checked = False
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Call DrawPlot(True)
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    Public Sub mnuPen2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPen2.Click, Pen_2.Click
        Oscilloscope1.PlotWidth = 2
        gvPLOTPEN = 2
        mnuPen1.Checked = False
        mnuPen2.Checked = True
        mnuPen3.Checked = False
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Call DrawPlot(True)
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    Public Sub mnuPen3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPen3.Click, Pen_3.Click
        Oscilloscope1.PlotWidth = 3
        gvPLOTPEN = 3
        mnuPen1.Checked = False
        mnuPen2.Checked = False
        mnuPen3.Checked = True
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Call DrawPlot(True)
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    Public Sub mnuPlotCombined_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPlotCombined.Click, Combine_Line_and_Points.Click
        Oscilloscope1.PlotStyle = Oscilloscope2D.PlotStyleEnum.Lines
        ' The stored code 2 marks combined mode, even though the control itself is set to
        ' Lines.
        Product_Plot2_PlotStyle = 2
        mnuPlotCombined.Checked = True
        mnuPlotLine.Checked = False
        mnuPlotpoints.Checked = False
        Combine_Line_and_Points.Checked = True
        Line.Checked = False
        Points.Checked = False
        ' Combined mode forces pen width 1 and disables pen 3. mnuPen1_Click also redraws, so
        ' the plot is drawn twice here.
        Call mnuPen1_Click(mnuPen1, New System.EventArgs())
        mnuPen3.Enabled = False 'Too narrow/undistinguishable at this width
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Call DrawPlot(True)
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    Public Sub mnuPlotLine_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPlotLine.Click, Line.Click
        Oscilloscope1.PlotStyle = Oscilloscope2D.PlotStyleEnum.Lines
        Product_Plot2_PlotStyle = Oscilloscope1.PlotStyle
        mnuPlotCombined.Checked = False
        mnuPlotLine.Checked = True
        mnuPlotpoints.Checked = False
        Combine_Line_and_Points.Checked = False
        Line.Checked = True
        Points.Checked = False
        mnuPen3.Enabled = True
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Call DrawPlot(True)
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    Public Sub mnuPlotpoints_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPlotpoints.Click, Points.Click
        Oscilloscope1.PlotStyle = Oscilloscope2D.PlotStyleEnum.Points
        Product_Plot2_PlotStyle = Oscilloscope1.PlotStyle
        mnuPlotCombined.Checked = False
        mnuPlotLine.Checked = False
        mnuPlotpoints.Checked = True
        Combine_Line_and_Points.Checked = False
        Line.Checked = False
        Points.Checked = True
        mnuPen3.Enabled = True
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Call DrawPlot(True)
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    Public Sub mnuPrintForm_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrintForm.Click
        On Error GoTo Print_Form_Err

        ' Printing only goes ahead once a screen image has been captured.
        If AltPrintScreen() = False Then 'weird, no picture
            MsgBox("No image captured!")
            Exit Sub
        End If

        Dim OldPrinter As Object
        Dim OldCopies As Object

        OldPrinter = PrintDialog1.PrinterSettings
        OldCopies = PrintDialog1.PrinterSettings.Copies

        GoTo SkipSetUp

        With frmLorriVioW.PageSetupDialog1.PageSettings
            'Set the Orientations of both (printer/page)
            If VB6.PixelsToTwipsX(CDbl(Me.Width)) > VB6.PixelsToTwipsY(CDbl(Me.Height)) Then 'Landscape
                .Landscape = True 'Just in case someone else sent to the printer other than LorriVio
            Else
                .Landscape = True
            End If

            On Error Resume Next
            frmLorriVioW.PrintDialog1.PrinterSettings.Copies = OldCopies
            On Error GoTo 0
            On Error GoTo Print_Form_Err

            'Set the print button to get the same image
            Me.imaHiddenImage.Image = My.Computer.Clipboard.GetImage

            'Set back to what printer was originally set in Windows, shouldn't be changed by LorriVio
            .Landscape = OldPrinter

            System.Windows.Forms.Application.DoEvents()
        End With

SkipSetUp:

        ' Nothing is printed unless the dialog returns OK.
        If PrintDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            'Print this form, just like the F/R Analyzer form, but this form has no title text on page
            PrintDocument1.Print()
        End If
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Exit Sub

Print_Form_Err:
        If Err.Number = 32755 Then Exit Sub
        MsgBox("Error while printing... " & ControlChars.CrLf & Err.Description)
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

End Class
