Namespace My
    Partial Friend Class MyApplication

        ''' <summary>
        ''' The application framework calls this override at startup to decide which form is the
        ''' main form.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.LorriVio.frmLorriVioW
        End Sub

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Protected Overrides Sub OnCreateSplashScreen()
            ' The splash form is shown while the main form is being created.
            Me.SplashScreen = Global.LorriVio.frmSplash
        End Sub
    End Class
End Namespace
