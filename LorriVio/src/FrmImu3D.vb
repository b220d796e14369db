' Shows live yaw, pitch and roll values taken from a delimited text line, both as three scrolling
' line series in a ChartFX chart and as a rotated, coloured 3D box with axes. GraphData holds the
' latest line and updatePic says it is new; on each PicTimer1 tick, with the flag set, the chosen
' fields are copied into the mm1 to mm3 labels, appended to the chart by IMUScale and
' PlotIMUValues, and the 3D box is repainted from those same labels. Load must run InitCube before
' any paint can draw the box, and it restores the saved colours, field positions and separator
' choice that the click handlers save.
Imports ChartFX.WinForms

Public Class FrmImu3D

	''' <summary>
	''' Default shown in the update interval prompt; it follows PicTimer1.Interval after each
	''' accepted change.
	''' </summary>
	Private gRealGraphInterval As Long = 1000

	Private pre_mm1 As String
	Private pre_mm2 As String
	Private pre_mm3 As String
	Private pre_mm4 As String

	Private Hour As String
	Private Time As String

	''' <summary>
	''' Next chart index to fill while the chart is still filling; once it passes LEN_CHART2 the
	''' chart scrolls instead.
	''' </summary>
	Public counter3 As Integer = 0

	''' <summary>
	''' Last chart index, so each series holds 601 points, 0 to 600.
	''' </summary>
	Private Const LEN_CHART2 As Long = 600

	''' <summary>
	''' Clears the shared graphing flag, stores the menu tick back to the shared default and stops
	''' the timer so no tick runs after close.
	''' </summary>
	Private Sub FrmImu3D_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		RealTimeGraphing = False
		Product_Default_DosEndLine = DosEndLineToolStripMenuItem.Checked
		PicTimer1.Enabled = False
	End Sub

	Private Sub Graph_Load(sender As Object, e As EventArgs) Handles Me.Load

		Dim I As Integer

		' WinForms then throws when a control is touched from a thread other than the one that
		' made it, so values reach the controls only through GraphData and updatePic, read here on
		' the timer tick.
		Me.CheckForIllegalCrossThreadCalls = True

		'Load the setting

		RealTimeGraphing = True

		DosEndLineToolStripMenuItem.Checked = Product_Default_DosEndLine

		'load the setting of products direction

		Try

			' Checks the option button matching the current separator before any saved settings
			' are read.
			Delimiter_Load(gSEPARATOR)
			' The colours chosen with the swatches are read back first.
			Color_M1.ForeColor = Color.FromArgb(GetSetting(Me.ProductName, "Defaults", "Color_Yaw", Color_M1.ForeColor.ToArgb))
			Color_M2.ForeColor = Color.FromArgb(GetSetting(Me.ProductName, "Defaults", "Color_Pitch", Color_M2.ForeColor.ToArgb))
			Color_M3.ForeColor = Color.FromArgb(GetSetting(Me.ProductName, "Defaults", "Color_Roll", Color_M3.ForeColor.ToArgb))

			' Val of an empty string gives 0, so a position never saved means that angle is not
			' read; any failure in this block leaves the later controls at their designer values.
			YawPosition.Value = Val(GetSetting(Me.ProductName, "Setting", "Yaw", ""))
			PitchPosition.Value = Val(GetSetting(Me.ProductName, "Setting", "Pitch", ""))
			RollPosition.Value = Val(GetSetting(Me.ProductName, "Setting", "Roll", ""))
		Catch ex As Exception
		End Try

		picGraph.Reset()
		picGraph.Gallery = Gallery.Lines
		picGraph.AllSeries.Line.Width = 1
		picGraph.AllSeries.MarkerShape = MarkerShape.None

		picGraph.AxisY.LabelsFormat.Decimals = 4
		picGraph.AxisY.LabelsFormat.Format = AxisFormat.Number

		picGraph.LegendBox.Visible = False
		picGraph.AxisY.LabelsFormat.Format = AxisFormat.Number

		picGraph.Series(0).Color = Color_M1.ForeColor
		picGraph.Series(1).Color = Color_M2.ForeColor
		picGraph.Series(2).Color = Color_M3.ForeColor

		'Default the graphic to be steady
		For I = 0 To LEN_CHART2
			picGraph.Data(0, I) = 0
			picGraph.Data(1, I) = 0
			picGraph.Data(2, I) = 0
		Next I


		PicTimer1.Enabled = True


		' Structure of the IMU 3D graphics

		Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
		Me.SetStyle(ControlStyles.OptimizedDoubleBuffer, True)

		' Half-sizes of the box, so it spans 16 by 10 by 4 units; the axes are 12 units long.
		m_length = 8
		m_width = 5
		m_height = 2
		m_AxisLength = 12
		InitCube()


	End Sub

	Private Sub Graph_Updating(sender As Object, e As EventArgs) Handles PicTimer1.Tick

		Dim itemStr() As String
		ReDim itemStr(100)
		Dim bFieldsRead As Boolean = False

		' Nothing happens until new data is flagged; the flag is cleared below even when GraphData
		' is empty, so one line is drawn at most once.
		If updatePic = True Then
			If Len(GraphData) > 0 Then
				' Val takes only a numeric prefix, so a non-numeric field shows as 0.0000.
				itemStr = RemoveContinueSpace(GraphData).Split(gSEPARATOR)


				Try
					'Yaw
					If Convert.ToInt32(YawPosition.Value) > 0 Then
						' Field positions are 1-based and 0 means "do not read"; the label then
						' keeps its previous value. A position past the field count throws, and
						' the shared Catch also skips any later angles and the redraw in this tick.
						mm1.Text = Format(Val(itemStr(Convert.ToInt32(YawPosition.Value - 1))), "####.0000")

					End If

					'pitch
					If Convert.ToInt32(PitchPosition.Value) > 0 Then
						mm2.Text = Format(Val(itemStr(Convert.ToInt32(PitchPosition.Value - 1))), "####.0000")
					End If

					'Roll
					If Convert.ToInt32(RollPosition.Value) > 0 Then
						mm3.Text = Format(Val(itemStr(Convert.ToInt32(RollPosition.Value - 1))), "####.0000")
					End If
					bFieldsRead = True
				Catch ex As Exception

				End Try
				Try
					' Only adds a chart point when every enabled field was read, though labels set
					' before a failure keep their new values.
					If bFieldsRead Then IMUScale(mm1, mm2, mm3)
				Catch ex As Exception
				End Try

			End If

			'reset the flag
			updatePic = False


			' Real time line graphics for magnetometer
			picGraph.AxisY.Visible = True
			' The chart is redrawn on every flagged tick, even when no point was added.
			picGraph.Refresh()
			picGraph.Show()

			' Real time 3D graphic
			PictureBoxIMU3D.Invalidate()
		End If
	End Sub

	''' <summary>
	''' Parameters are untyped, so Text is reached by late binding on whatever labels are passed.
	''' </summary>
	Private Sub IMUScale(mm1, mm2, mm3)
		Dim sYaw, sPitch As String
		Dim sRoll As String

		' These values are read back from the label text, so the plot gets the 4-decimal rounded
		' value. For example, 12.5 gives "00000012.5000", which LabelValue turns back into 12.5.
		sYaw = Format(LabelValue(mm1.Text), "000#####.0000")
		sPitch = Format(LabelValue(mm2.Text), "000#####.0000")
		sRoll = Format(LabelValue(mm3.Text), "000#####.0000")

		Dim fYaw As Double
		Dim fPitch As Double
		Dim fRoll As Double

		' Obtain the IMU attitude with aero coordinates
		fYaw = LabelValue(sYaw)   'Yaw
		fPitch = LabelValue(sPitch)                          'Pitch
		fRoll = LabelValue(sRoll)                           'Roll


		PlotIMUValues(fYaw, fPitch, fRoll)


	End Sub


	''' <summary>
	''' Fills indices 0 to 600 first; after that each sample shifts all 600 older points left by one
	''' and writes the newest at index 600. For example the 601st sample lands at index 600 and sets
	''' counter3 to 601, and the 602nd pushes the first sample out.
	''' </summary>
	Private Sub PlotIMUValues(ByVal Yaw As Double, ByVal Pitch As Double, ByVal Roll As Double)

		Dim LEN As Integer

		LEN = LEN_CHART2

		If counter3 <= LEN Then
			picGraph.Data(0, counter3) = Yaw
			picGraph.Data(1, counter3) = Pitch
			picGraph.Data(2, counter3) = Roll
			counter3 += 1
		Else

			For i As Integer = 0 To LEN - 1
				picGraph.Data(0, i) = picGraph.Data(0, i + 1)
				picGraph.Data(1, i) = picGraph.Data(1, i + 1)
				picGraph.Data(2, i) = picGraph.Data(2, i + 1)
			Next
			picGraph.Data(0, LEN) = Yaw
			picGraph.Data(1, LEN) = Pitch
			picGraph.Data(2, LEN) = Roll
		End If

		picGraph.Show()
		picGraph.Refresh()
	End Sub


	''' <summary>
	''' Saves the ARGB value as text, which Load turns back into a colour with Color.FromArgb; the
	''' same holds for pitch and roll below.
	''' </summary>
	Private Sub Color_M1_Click(sender As Object, e As EventArgs) Handles Color_M1.Click
		If (ColorDialog1.ShowDialog().Equals(DialogResult.OK)) Then
			Color_M1.ForeColor = ColorDialog1.Color
			SaveSetting(Me.ProductName, "Defaults", "Color_Yaw", ColorDialog1.Color.ToArgb.ToString)
			picGraph.Series(0).Color = Color_M1.ForeColor
		End If
	End Sub

	Private Sub Color_M2_Click(sender As Object, e As EventArgs) Handles Color_M2.Click
		If (ColorDialog1.ShowDialog().Equals(DialogResult.OK)) Then
			Color_M2.ForeColor = ColorDialog1.Color
			SaveSetting(Me.ProductName, "Defaults", "Color_Pitch", ColorDialog1.Color.ToArgb.ToString)
			picGraph.Series(1).Color = Color_M2.ForeColor
		End If
	End Sub

	Private Sub Color_M3_Click(sender As Object, e As EventArgs) Handles Color_M3.Click
		If (ColorDialog1.ShowDialog().Equals(DialogResult.OK)) Then
			Color_M3.ForeColor = ColorDialog1.Color
			SaveSetting(Me.ProductName, "Defaults", "Color_Roll", ColorDialog1.Color.ToArgb.ToString)
			picGraph.Series(2).Color = Color_M3.ForeColor
		End If
	End Sub


	Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click
		PicTimer1.Enabled = False
		Me.Close()
	End Sub

	Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged
		' Either box set to auto turns autoscale on for the whole axis; a number in one box turns
		' it off and sets only that bound. Val gives 0 for partial input such as a lone minus
		' sign.
		If TextBox1.Text = "Auto" Or TextBox1.Text = "AUTO" Or TextBox1.Text = "auto" Then
			picGraph.AxisY.AutoScale = True
		Else
			picGraph.AxisY.AutoScale = False
			picGraph.AxisY.Min = Val(TextBox1.Text)
		End If
	End Sub

	Private Sub TextBox2_TextChanged(sender As Object, e As EventArgs) Handles TextBox2.TextChanged
		If TextBox2.Text = "Auto" Or TextBox2.Text = "AUTO" Or TextBox2.Text = "auto" Then
			picGraph.AxisY.AutoScale = True
		Else
			picGraph.AxisY.AutoScale = False
			picGraph.AxisY.Max = Val(TextBox2.Text)
		End If
	End Sub


	''' <summary>
	''' Checks run in order, so the last checked option wins; for the other option the text must be
	''' exactly one character with code 1 to 126, for example "|" (124) is accepted and "ab" is
	''' rejected.
	''' </summary>
	Private Sub ButtonConfirm_Click(sender As Object, e As EventArgs) Handles ButtonConfirm.Click

		If OptionSPACE.Checked Then
			gSEPARATOR = " "
		End If

		If OptionTAB.Checked Then
			gSEPARATOR = Chr(9)
		End If

		If OptionSCOLON.Checked Then
			gSEPARATOR = ";"
		End If

		If OptionCOMMA.Checked Then
			gSEPARATOR = ","
		End If

		If OptionOTHER.Checked = True Then
			If Text1.Text = "" Then
				Text1.Focus()
				' Rejected input returns before the field positions below are saved.
				Exit Sub
			ElseIf Len(Text1.Text) > 1 Then
				Text1.Focus()
				Text1.SelectionStart = 0
				Text1.SelectionLength = Len(Text1.Text)
				Exit Sub
			ElseIf Asc(Text1.Text) < 1 Or Asc(Text1.Text) > 126 Then
				Text1.Focus()
				Text1.SelectionStart = 0
				Text1.SelectionLength = Len(Text1.Text)
				Exit Sub
			Else
				gSEPARATOR = Text1.Text(0)
			End If
		End If

		SaveSetting(Me.ProductName, "Setting", "Yaw", YawPosition.Value.ToString)
		SaveSetting(Me.ProductName, "Setting", "Pitch", PitchPosition.Value.ToString)
		SaveSetting(Me.ProductName, "Setting", "Roll", RollPosition.Value.ToString)

	End Sub

	Private Sub Delimiter_Load(ByVal Separator As Char)

		' Any separator other than the four listed is shown in Text1 with the other option
		' checked.
		Select Case Asc(Separator)
			Case 32 ' space
				OptionSPACE.Checked = True
			Case 9 ' tab
				OptionTAB.Checked = True
			Case 59 ' semicolon
				OptionSCOLON.Checked = True
			Case 44 ' comma
				OptionCOMMA.Checked = True
			Case Else
				Text1.Text = Separator
				OptionOTHER.Checked = True
		End Select


	End Sub

	''' <summary>
	''' Toggles the tick by hand and mirrors it into the shared default each time.
	''' </summary>
	Private Sub DosEndLineToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DosEndLineToolStripMenuItem.Click
		If DosEndLineToolStripMenuItem.Checked Then
			DosEndLineToolStripMenuItem.Checked = False
			Product_Default_DosEndLine = DosEndLineToolStripMenuItem.Checked

		Else
			DosEndLineToolStripMenuItem.Checked = True
			Product_Default_DosEndLine = DosEndLineToolStripMenuItem.Checked

		End If
	End Sub

	Private Sub UpdateIntervalToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UpdateIntervalToolStripMenuItem.Click

		Dim sTempString As String
		Try
			sTempString = InputBox("Please input graph update interval in ms:", "Update interval in ms", FormatNumber(CInt(gRealGraphInterval), 0, , , TriState.False))
			' AndAlso short-circuits, so CInt runs only on numeric input. Empty, non-numeric,
			' zero or negative input shows the message.
			If sTempString <> "" AndAlso IsNumeric(sTempString) AndAlso CInt(sTempString) > 0 Then
				PicTimer1.Interval = CInt(sTempString)

				If PicTimer1.Enabled Then
					' Stop and Start restart the countdown with the new interval.
					PicTimer1.Stop()
					PicTimer1.Start()
				End If

				gRealGraphInterval = PicTimer1.Interval
			Else
				' Numeric input too large for an Integer makes CInt throw, and the empty Catch
				' then skips this message, leaving the interval unchanged.
				MsgBox("Interval set error.")
			End If
		Catch ex As Exception
		End Try

	End Sub

	' real time graph control
	Private Shared LockRealTimeGraphing As New Object
	''' <summary>
	''' Shared, so all instances of the form see one flag; Load sets it True and closing sets it
	''' False.
	''' </summary>
	Private Shared bRealTimeGraphing As Boolean = False

	Public Property RealTimeGraphing As Boolean
		Get
			Return bRealTimeGraphing
		End Get
		Set(value As Boolean)
			SyncLock (LockRealTimeGraphing)
				bRealTimeGraphing = value
			End SyncLock
		End Set
	End Property

	Private Sub PictureBoxIMU3D_Paint(sender As Object, e As PaintEventArgs) Handles PictureBoxIMU3D.Paint
		Dim i, j, kMax As Integer
		Dim pc(0 To 8) As Point3D
		Dim lc(0 To 3) As Point3D
		Dim zPos(0 To 6) As Double
		Dim sPos(0 To 6) As Integer
		Dim t As Point3D
		Dim temp As Double

		Dim dYaw As Double
		Dim dPitch As Double
		Dim dRoll As Double

		' Angles come from the label text, so the box always matches the shown values.
		dYaw = LabelValue(mm1.Text)
		dPitch = LabelValue(mm2.Text)
		dRoll = LabelValue(mm3.Text)

		Try

			e.Graphics.Clear(Color.LightBlue)

			For i = 0 To 7



				t = m_vertices(i)

				' Rolls about X, pitches about Y and yaws about Z, then applies fixed 90 degree
				' turns about Y and Z before projecting to the box's client size.
				pc(i) = t.RotateX(dRoll).RotateY(dPitch).RotateZ(dYaw).RotateY(90).RotateZ(90)
				pc(i) = pc(i).Project(PictureBoxIMU3D.ClientSize.Width, PictureBoxIMU3D.ClientSize.Height, 512, 40)
			Next

			For i = 0 To 3
				t = m_LineVect(i)
				lc(i) = t.RotateX(dRoll).RotateY(dPitch).RotateZ(dYaw).RotateY(90).RotateZ(90)
				lc(i) = lc(i).Project(PictureBoxIMU3D.ClientSize.Width, PictureBoxIMU3D.ClientSize.Height, 512, 40)

			Next


			' Each face's depth is the mean projected Z of its four corners; a selection sort then
			' orders faces by decreasing depth, keeping sPos so each face keeps its own brush.
			For i = 0 To 5
				zPos(i) = (pc(m_faces(i, 0)).Z + pc(m_faces(i, 1)).Z + pc(m_faces(i, 2)).Z + pc(m_faces(i, 3)).Z) / 4.0
				sPos(i) = i
			Next
			For j = 0 To 4
				kMax = j
				For i = j + 1 To 5
					If (zPos(i) > zPos(kMax)) Then
						kMax = i
					End If
				Next
				If kMax <> j Then
					temp = zPos(j)
					zPos(j) = zPos(kMax)
					zPos(kMax) = temp
					temp = sPos(j)
					sPos(j) = sPos(kMax)
					sPos(kMax) = temp
				End If
			Next


			' Faces are filled in the sorted order, so later faces paint over earlier ones.
			For i = 0 To 5
				Dim p(0 To 3) As Point
				Dim k = sPos(i)
				p(0) = New Point(pc(m_faces(k, 0)).X, pc(m_faces(k, 0)).Y)
				p(1) = New Point(pc(m_faces(k, 1)).X, pc(m_faces(k, 1)).Y)
				p(2) = New Point(pc(m_faces(k, 2)).X, pc(m_faces(k, 2)).Y)
				p(3) = New Point(pc(m_faces(k, 3)).X, pc(m_faces(k, 3)).Y)
				e.Graphics.FillPolygon(m_brushes(k), p)
			Next

			Dim plc(0 To 3) As Point
			For i = 0 To 3
				plc(i) = New Point(lc(i).X, lc(i).Y)
			Next

			' Axis lines run from the projected origin to each axis tip, with the letter drawn at
			' the tip.
			e.Graphics.DrawLine(m_pen(0), plc(0), plc(1))
			e.Graphics.DrawString("X", drawFont, drawBrush, plc(1))
			e.Graphics.DrawLine(m_pen(1), plc(0), plc(2))
			e.Graphics.DrawString("Y", drawFont, drawBrush, plc(2))
			e.Graphics.DrawLine(m_pen(2), plc(0), plc(3))
			e.Graphics.DrawString("Z", drawFont, drawBrush, plc(3))


		Catch ex As Exception
		End Try


	End Sub

	''' <summary>
	''' Builds the box corners (0 to 3 at -height, 4 to 7 at +height), the six four-corner faces,
	''' one brush per face, the axis pens and the label font; Paint reads all of these.
	''' </summary>
	Private Sub InitCube()

		m_vertices(0) = New Point3D(-1 * m_length, 1 * m_width, -1 * m_height)
		m_vertices(1) = New Point3D(1 * m_length, 1 * m_width, -1 * m_height)
		m_vertices(2) = New Point3D(1 * m_length, -1 * m_width, -1 * m_height)
		m_vertices(3) = New Point3D(-1 * m_length, -1 * m_width, -1 * m_height)
		m_vertices(4) = New Point3D(-1 * m_length, 1 * m_width, 1 * m_height)
		m_vertices(5) = New Point3D(1 * m_length, 1 * m_width, 1 * m_height)
		m_vertices(6) = New Point3D(1 * m_length, -1 * m_width, 1 * m_height)
		m_vertices(7) = New Point3D(-1 * m_length, -1 * m_width, 1 * m_height)

		m_LineVect(0) = New Point3D(0, 0, 0)
		m_LineVect(1) = New Point3D(m_AxisLength, 0, 0)
		m_LineVect(2) = New Point3D(0, m_AxisLength, 0)
		m_LineVect(3) = New Point3D(0, 0, m_AxisLength)

		' Each row lists the corner indices of one face, in the order used to draw its polygon.
		m_faces = {{0, 1, 2, 3}, {1, 5, 6, 2}, {5, 4, 7, 6}, {4, 0, 3, 7}, {0, 4, 5, 1}, {3, 2, 6, 7}}

		m_colors = {Color.Red, Color.Violet, Color.Cyan, Color.Yellow, Color.BlueViolet, Color.Green}

		For j As Integer = 0 To 5

			m_brushes(j) = New SolidBrush(m_colors(j))

		Next


		Dim pen1 = New Pen(Color.Black)
		Dim pen2 = New Pen(Color.OrangeRed)
		Dim pen3 = New Pen(Color.Blue)
		m_pen(0) = pen1
		m_pen(1) = pen2
		m_pen(2) = pen3

		drawFont = New Font("Arial", 16)
		drawBrush = New SolidBrush(Color.Black)

	End Sub

	''' <summary>
	''' VB bounds are upper indices, so m_vertices has 9 slots of which 8 are set.
	''' </summary>
	Protected m_vertices(8) As Point3D   ' Cube vertices.
	Protected m_faces(6, 4) As Integer    ' The Cube faces.
	Protected m_colors(6) As Color        ' Face colors.
	Protected m_brushes(6) As Brush        ' Brushes for drawing faces.

	Protected m_LineVect(3) As Point3D
	Protected m_pen(2) As Pen

	Protected m_angle As Double           ' The animation angle.

	Protected m_length As Integer         ' The Cube's size.
	Protected m_width As Integer         ' The Cube's size.
	Protected m_height As Integer         ' The Cube's size.

	Protected m_AxisLength As Integer         ' The Axis Length.

	Protected drawFont As Font
	Protected drawBrush As SolidBrush

	Private strGraphData As String = ""
	Private LockGraphData As New Object
	''' <summary>
	''' Setter is locked, getter is not; the tick reads this only when updatePic is True.
	''' </summary>
	Public Property GraphData As String
		Get
			Return strGraphData
		End Get
		Set(value As String)
			SyncLock (LockGraphData)
				strGraphData = value
			End SyncLock
		End Set
	End Property

	Private bUpdatePic As Boolean = False
	Private LockUpdatePic As New Object

	''' <summary>
	''' Set True to ask the next timer tick to parse GraphData and redraw; the tick sets it back to
	''' False.
	''' </summary>
	Public Property updatePic As Boolean
		Get
			Return bUpdatePic
		End Get
		Set(value As Boolean)
			SyncLock (LockUpdatePic)
				bUpdatePic = value
			End SyncLock
		End Set
	End Property

End Class
