''' <summary>
''' Airborne gradient of the log open in the main window: (Mag A - Mag B) / sensor separation in
''' nT/m, added as a last column to each data line of a saved copy. Header ("/") lines and lines
''' without both readings are copied as read.
''' </summary>
Public Class frmAirborneGradCal

    Private Sub frmAirborneGradCal_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load, Me.Activated
        Dim DataLine As String
        ' The main window may have opened another log since the last visit. The name is kept
        ' first, so a message box below does not bring this back on reactivation.
        If txtFile.Text = frmLorriVioW.CommonDialog1Open.FileName Then Exit Sub
        txtFile.Text = frmLorriVioW.CommonDialog1Open.FileName
        ComboMagA.Items.Clear()
        ComboMagB.Items.Clear()
        If Not IO.File.Exists(txtFile.Text) Then Exit Sub
        DataLine = FirstDataLineOf(txtFile.Text)
        If DataLine = "NADA" Then Exit Sub
        ComboMagA.Items.AddRange(SplitLine(DataLine, gSEPARATOR))
        ComboMagB.Items.AddRange(SplitLine(DataLine, gSEPARATOR))
    End Sub

    Private Sub CommSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommSave.Click
        Dim InFile, OutFile As Short, Line As String, Fields() As Object
        Dim A As Integer = ComboMagA.SelectedIndex, B As Integer = ComboMagB.SelectedIndex, Count As Integer

        If A < 0 Or B < 0 Or A = B Then
            MsgBox("Please open a log in the main window and select two different magnetometer fields.")
            Exit Sub
        End If
        If Not IsNumeric(TextSeparation.Text) OrElse CDbl(TextSeparation.Text) = 0 Then
            MsgBox("Please enter the sensor separation (m).")
            Exit Sub
        End If
        CommonDialogSave.Filter = "Text files (*.txt)|*.txt|All files (*.*)|*.*"
        If CommonDialogSave.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
        If CommonDialogSave.FileName = txtFile.Text Then
            MsgBox("Please save under a different name.")
            Exit Sub
        End If
        Try
            InFile = FreeFile()
            FileOpen(InFile, txtFile.Text, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
            OutFile = FreeFile()
            FileOpen(OutFile, CommonDialogSave.FileName, OpenMode.Output)
            Do Until EOF(InFile)
                Line = LineInput(InFile)
                If Trim(Line) <> "" AndAlso Not Trim(Line).StartsWith("/") Then
                    Fields = SplitLine(Line, gSEPARATOR)
                    If A <= UBound(Fields) AndAlso B <= UBound(Fields) AndAlso IsNumeric(Fields(A)) AndAlso IsNumeric(Fields(B)) Then
                        Line = Line & gSEPARATOR & Format((Val(Fields(A)) - Val(Fields(B))) / CDbl(TextSeparation.Text), "0.0000")
                        Count += 1
                    End If
                End If
                PrintLine(OutFile, Line)
            Loop
            MsgBox(Count & "  gradients written")
        Catch ex As Exception
            MsgBox("Error while calculating the gradient: " & ex.Message)
        Finally
            FileClose(InFile)
            If OutFile <> 0 Then FileClose(OutFile)
        End Try
    End Sub

    Private Sub CommExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommExit.Click
        Me.Close()
    End Sub
End Class
