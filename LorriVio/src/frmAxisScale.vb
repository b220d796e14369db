' A small dialog takes a minimum and a maximum in two text boxes, checks that both are numbers and
' passes them to frmPlot.Refresh_Y, whose Boolean result decides success. Apply, OK and the Enter
' key all go through AppliedOK. OK and Enter close the dialog only when it returns True, so a
' rejected range leaves the dialog open after a message. While typing, a box whose text is not
' numeric has all its text selected, so the next keystroke replaces it.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6.Support
Friend Class frmAxisScale
	Inherits System.Windows.Forms.Form
	
	Private Sub cmdApply_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdApply.Click
		' The result is discarded, so Apply keeps the dialog open either way; AppliedOK shows its
		' own message on failure.
		Dim result As Boolean = AppliedOK
	End Sub
	
	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
		Dim result As Boolean
		result = AppliedOK()
		If result Then Me.Close()
	End Sub
	
	Private Sub frmAxisScale_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim hwnd As Integer
		hwnd = Me.Handle.ToInt32
		' HWND_TOPMOST makes the window topmost so it stays above the plot, and SWP_SHOWWINDOW
		' shows it. The position and size given here are replaced by the lines that follow.
		Call SetWindowPos(hwnd, HWND_TOPMOST, 10, 10, 50, 20, SWP_SHOWWINDOW)
		
		' Only X and Y are applied, using the size before the resize below. For a 1920-pixel-wide
		' screen and a 400-pixel form, X = (1920 - 400) / 3, about 507.
		Me.SetBounds(VB6.TwipsToPixelsX((VB6.PixelsToTwipsX(System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width) - VB6.PixelsToTwipsX(Me.Width)) / 3), VB6.TwipsToPixelsY((VB6.PixelsToTwipsY(System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height) - VB6.PixelsToTwipsY(Me.Height)) / 2.5), 0, 0, Windows.Forms.BoundsSpecified.X Or Windows.Forms.BoundsSpecified.Y)
		' At 15 twips per pixel, 1620 by 4680 twips gives a window of 108 by 312 pixels.
		Me.Height = VB6.TwipsToPixelsY(1620)
		Me.Width = VB6.TwipsToPixelsX(4680)

	End Sub
	
	Private Sub Text1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.TextChanged
		' A lone minus sign is let through so a negative value can be typed.
		If Text1.Text <> "-" Then
			If IsNumeric(Text1.Text) = False Then Text1_Enter(Text1, New System.EventArgs())
		End If
	End Sub
	Private Sub Text1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Enter
		Text1.SelectionStart = 0
		Text1.SelectionLength = Len(Text1.Text)
	End Sub
	
	Private Sub Text1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text1.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		
		' Enter acts like OK, so the dialog closes when the values are accepted.
		If KeyCode = System.Windows.Forms.Keys.Return Then cmdOK_Click(cmdOK, New System.EventArgs())
	End Sub
	
	Private Sub Text2_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.TextChanged
		If Text2.Text <> "-" Then
			If IsNumeric(Text2.Text) = False Then Text2_Enter(Text2, New System.EventArgs())
		End If
	End Sub
	
	Private Sub Text2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.Enter
		Text2.SelectionStart = 0
		Text2.SelectionLength = Len(Text2.Text)
	End Sub
	
	Private Sub Text2_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text2.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		
		If KeyCode = System.Windows.Forms.Keys.Return Then cmdOK_Click(cmdOK, New System.EventArgs())
	End Sub
	
	Private Function AppliedOK() As Boolean
		AppliedOK = False
		Dim dmin, dmax As Double
		With frmPlot
			' Non-numeric text such as an empty box is refused. Rounding to 7 places turns
			' 1.123456789 into 1.1234568.
			If Not IsNumeric(Text1.Text) Or Not IsNumeric(Text2.Text) Then
				MessageBox.Show(Me, "  Invalid Min and Max values   ", "LorriVioW", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.None)
				Exit Function
			End If
			dmin = Math.Round(CDbl(Text1.Text), 7)
			dmax = Math.Round(CDbl(Text2.Text), 7)

			' Refresh_Y has the final say: a False return gives the same message as unparsable
			' text, and AppliedOK stays False.
			If .Refresh_Y(dmin, dmax) Then
				AppliedOK = True
			Else
				MessageBox.Show(Me, "  Invalid Min and Max values   ", "LorriVioW", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.None)
			End If
		End With
	End Function
End Class
