' Topmost ZIP progress window: loading places it and clears the shared abort flag, and a Command1
' click sets the flag and closes the form.
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Friend Class frmZipProgress
	Inherits System.Windows.Forms.Form
    Public Shared AbortZIP As Boolean ' Shared: Cancel closes (disposes) the form, and the ZIP control still reads it
	Public Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		AbortZIP = True
		Me.Close()
	End Sub
	
	Private Sub frmZipProgress_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        SetWindowPos(Me.Handle.ToInt32, HWND_TOPMOST, 50, 80, 30, 30, SWP_SHOWWINDOW)
        Me.Width = VB6.TwipsToPixelsX(4950)
        Me.Height = VB6.TwipsToPixelsY(1365)
        ' Centers the form horizontally and puts its top a third of the way down the primary
        ' screen; only X and Y change, so the size set above stays.
        Me.SetBounds(CInt(VB6.TwipsToPixelsX((VB6.PixelsToTwipsX(Screen.PrimaryScreen.Bounds.Width) - VB6.PixelsToTwipsX(Me.Width)) / 2)), CInt(VB6.TwipsToPixelsY((VB6.PixelsToTwipsY(Screen.PrimaryScreen.Bounds.Height) - VB6.PixelsToTwipsY(Me.Height)) / 3)), 0, 0, BoundsSpecified.X Or BoundsSpecified.Y)

		' Cleared on each load so an earlier abort does not stop the next run.
		AbortZIP = False
	End Sub
End Class
