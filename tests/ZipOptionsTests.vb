' ZIP options: the dialog's own rules, set through CheckState (Mono's Checked setter raises no
' CheckStateChanged). The form is never shown, so its Load, which reads the main
' window's ZalraLin1 ActiveX (it throws on Mono), never runs; the tests set the panel state Load would leave.
Imports System.Reflection
Imports LorriVio

Public Class ZipOptionsTests
    ' A control's own Visible flag (Mono's field); Visible reads False on any control of an unshown form.
    Private Shared Function Own(ByVal c As Control) As Boolean
        Return CBool(GetType(Control).GetField("is_visible", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(c))
    End Function

    <Fact>
    Public Sub TabStripSwitchesThePanels()
        Dim f As New frmZipOptions()
        For i As Short = 2 To 4
            f.Frame1(i).Visible = False
        Next
        f.pintCurFrame = 1
        Assert.NotEqual(IntPtr.Zero, f.TabStrip1.Handle)
        f.TabStrip1.Tabs(3).Selected = True
        Assert.Equal(CShort(3), f.pintCurFrame)
        Assert.Equal({False, False, True, False}, {Own(f.Frame1(1)), Own(f.Frame1(2)), Own(f.Frame1(3)), Own(f.Frame1(4))})
        f.TabStrip1.Tabs(4).Selected = True
        Assert.Equal({False, False, False, True}, {Own(f.Frame1(1)), Own(f.Frame1(2)), Own(f.Frame1(3)), Own(f.Frame1(4))})
        f.Dispose()
    End Sub

    <Fact>
    Public Sub CheckboxRulesHoldTogether()
        Dim f As New frmZipOptions()
        f.CheckCRLF2LF.CheckState = CheckState.Checked
        f.CheckLF2CRLF.CheckState = CheckState.Checked
        Assert.False(f.CheckCRLF2LF.Checked)
        f.CheckCRLF2LF.CheckState = CheckState.Checked
        Assert.False(f.CheckLF2CRLF.Checked)
        f.CheckSubFolders.CheckState = CheckState.Checked
        Assert.True(f.CheckPath.Checked)
        f.CheckPath.CheckState = CheckState.Unchecked
        Assert.False(f.CheckSubFolders.Checked)
        f.CheckSpanVolume.CheckState = CheckState.Checked
        Assert.True(f.Text2.Enabled)
        f.Text2.Text = "1440"
        f.CheckSpanVolume.CheckState = CheckState.Unchecked
        Assert.False(f.Text2.Enabled)
        Assert.Equal("Auto", f.Text2.Text)
        f.Dispose()
    End Sub

    ' Checking "Use password" reads ZalraLin1.Password, so only the unchecked side is driven, by calling the
    ' handler as Load does when no password is in use.
    <Fact>
    Public Sub PasswordBoxHidesWithItsCheckboxAndMasks()
        Dim f As New frmZipOptions()
        f.Text1.Visible = True
        f.CheckMask.Visible = True
        f.Text1.Text = "secret"
        f.GetType().GetMethod("CheckPassWord_CheckStateChanged", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {f.CheckPassWord, EventArgs.Empty})
        Assert.False(Own(f.Text1))
        Assert.False(Own(f.CheckMask))
        Assert.Equal("", f.Text1.Text)
        f.CheckMask.CheckState = CheckState.Unchecked
        Assert.Equal(Chr(0), f.Text1.PasswordChar)
        f.CheckMask.CheckState = CheckState.Checked
        Assert.Equal("*"c, f.Text1.PasswordChar)
        f.Dispose()
    End Sub
    <Fact>
    Public Sub ProgressWindowShowsTheShareAndItsCancelAbortsTheZip()
        Dim w = MainWindowTests.Win
        Dim p = LorriVio.My.MyProject.Forms.frmZipProgress
        p.Show()
        MainWindowTests.Raise(w, "ZalraLin1_Statistics", Nothing, New AxObreRa._DZalraLinEvents_StatisticsEvent(42.0, 10, 100, 7))
        Assert.Equal(42.0F, p.ProgressBar1.Value)
        p.Command1.PerformClick()
        Dim e As New AxObreRa._DZalraLinEvents_ProcessMessagesEvent(False)
        MainWindowTests.Raise(w, "ZalraLin1_ProcessMessages", Nothing, e)
        Assert.True(e.pAbort)
    End Sub
End Class
