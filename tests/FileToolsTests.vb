' File tools I, driven through each form's own handlers.
Imports LorriVio

Public Class FileToolsTests
    ''' <summary>
    ''' Joins the lines with CRLF and ends the file with one more CRLF; the other test classes use
    ''' it too.
    ''' </summary>
    Friend Shared Function LogFile(ParamArray lines As String()) As String
        Dim path As String = IO.Path.GetTempFileName()
        IO.File.WriteAllText(path, String.Join(vbCrLf, lines) & vbCrLf)
        Return path
    End Function

    <Fact>
    Public Sub DatumAdjustShiftsTheChosenFieldAndKeepsHeaders()
        Functions1.gSEPARATOR = ","c
        Dim src = LogFile("/GSM-19 rover", "120000.0,48250.31", "120001.0,48251.42", "120002.0,48252.53")
        Dim dst = IO.Path.GetTempFileName() & ".txt"
        Dim f As New frmDatumAdjust()
        f.Show()
        Using d As New ModalDriver(DialogResult.OK, src)
            f.CommOpen.PerformClick()
        End Using
        f.ComboField.SelectedIndex = 1
        ' Field 1 is shifted by new minus old, 50000.5 - 48000 = 2000.5, so 48250.31 becomes
        ' 50250.81; field 0 and the header line keep their text.
        f.TextOld.Text = "48000"
        f.TextNew.Text = "50000.5"
        Using d As New ModalDriver(DialogResult.OK, dst)
            f.CommSave.PerformClick()
            ' The count covers the three data rows, not the header.
            Assert.Contains(d.Shown, Function(s) s IsNot Nothing AndAlso s.StartsWith("3  readings"))
        End Using
        f.Close()
        Assert.Equal({"/GSM-19 rover", "120000.0,50250.81", "120001.0,50251.92", "120002.0,50253.03"}, IO.File.ReadAllLines(dst))
    End Sub
End Class
