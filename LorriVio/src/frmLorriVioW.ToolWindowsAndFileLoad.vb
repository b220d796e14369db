' Opens the program's tool windows from menu items and loads text files into a RichTextBox. Most
' menu handlers share one pattern: a form-level field keeps the tool window, a new instance is
' created only when the field is Nothing or already disposed, and then it is shown and focused, so
' repeated clicks reuse one open window. Exceptions in these handlers are caught and ignored.
' RichTextBoxLoadFile loads a file whole when it fits in gTextBoxMaxBuffer, or otherwise one
' fragment at a time, asking the user before each further fragment, with the wait cursor shown
' throughout.
Imports System.Math
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Windows.Forms.Form
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.Threading.Thread

Partial Public Class frmLorriVioW
    Inherits System.Windows.Forms.Form

    ' USB notification events 
    ''' <summary>
    ''' The three 32-bit fields, in this order, match the size, device type and reserved fields of
    ''' the Windows device broadcast header. Keep the layout if it is read from a message pointer.
    ''' </summary>
    Public Structure DEV_BROADCAST_HDR
        Public lSize As Integer
        Public lDevicetype As Integer
        Public lReserved As Integer
    End Structure


#Region "DelegateFunction"
    ''' <summary>
    ''' Takes the RichTextBox by reference together with a string to add.
    ''' </summary>
    Delegate Sub ChangeSizeRichTextBoxDelegate(ByRef TextBoxObj As RichTextBox, ByVal strAdd As String)
    ''' <summary>
    ''' Takes the status text and the number of the panel that gets it.
    ''' </summary>
    Delegate Sub SetStatusBarStatusCallback(ByVal [text] As String, ByVal panel As Integer)
#End Region

    Private Sub MAGSRealTimeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MAGSRealTimeToolStripMenuItem.Click
        Try
            ' OrElse stops IsDisposed from being read on a Nothing field. A closed window is
            ' disposed and cannot be shown again, so it is replaced by a new instance.
            If frmRealTime Is Nothing = True OrElse frmRealTime.IsDisposed Then
                frmRealTime = New frmRealTime
            End If
            frmRealTime.Show()
            frmRealTime.Focus()

        Catch ex As Exception
        End Try
    End Sub

    Private Sub DifferenceRealTimeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DifferenceRealTimeToolStripMenuItem.Click
        Try
            If frmDiffRealTime Is Nothing = True OrElse frmDiffRealTime.IsDisposed Then
                frmDiffRealTime = New frmDiffRealTime
            End If
            frmDiffRealTime.Show()
            frmDiffRealTime.Focus()

        Catch ex As Exception
        End Try
    End Sub
 
    ''' <summary>
    ''' Returns False when the file does not exist, after telling the user. Memory errors clear
    ''' RichTextBox1 and show a critical message, and other errors show their own message, at each
    ''' nesting level.
    ''' </summary>
    Public Function RichTextBoxLoadFile(ByVal strFileName As String, ByRef pRichTextTox As RichTextBox) As Boolean
        Try
            If Not System.IO.File.Exists(strFileName) Then
                MsgBox("File " + strFileName + " not exist")
                Return False
            End If

            Dim pFileInfo As New System.IO.FileInfo(strFileName)
            ' The size in bytes decides the mode. For example, with a 10 MB buffer, a 25 MB file
            ' goes to fragment mode and an 8 MB file is loaded whole.
            If pFileInfo.Length > gTextBoxMaxBuffer Then
                MsgBox("File will be loaded in fragments for file size(" + FormatNumber(pFileInfo.Length / (1024.0 * 1024), 3, , , TriState.False) + " MB) of """ + strFileName + """ is greater than textbox buffer " + FormatNumber(gTextBoxMaxBuffer / (1024.0 * 1024), 3) + "MB.")
                Me.Cursor = Cursors.WaitCursor
                Dim st As New Text.StringBuilder
                Dim sTr As IO.StreamReader = System.IO.File.OpenText(strFileName)
                Try
                    ' One line is read ahead of the loop. Each fragment then starts with the line
                    ' left over from the end of the previous inner loop, so no line is lost
                    ' between fragments.
                    Dim LineText As String = sTr.ReadLine
                    Dim lpreviousloc As Long = 0
                    Dim loc As Long = 0
                    Dim lLineLength As Long = 0
                    Dim dRet As MsgBoxResult
                    ' loc adds up line lengths in characters without the line breaks. The normal
                    ' way out at the end of the file is the LineText Is Nothing branch below.
                    Do While loc < pFileInfo.Length
                        lLineLength = 0
                        lpreviousloc = loc
                        ' Empties the builder and reserves room for one buffer's worth of text
                        ' before each fragment.
                        st.Length = 0
                        st.Capacity = CInt(gTextBoxMaxBuffer)
                        ' The length check runs after each appended line, so a fragment can go
                        ' past the buffer by up to one line. With a buffer of 100 and 30-character
                        ' lines, four lines (120 characters) are taken before the loop stops.
                        Do While Not LineText Is Nothing And lLineLength < gTextBoxMaxBuffer
                            st.AppendLine(LineText)
                            lLineLength = lLineLength + LineText.Length
                            loc = loc + LineText.Length
                            LineText = sTr.ReadLine
                        Loop

                        ' Clearing before appending keeps only the current fragment in the box.
                        pRichTextTox.Clear()
                        pRichTextTox.AppendText(st.ToString)

                        ' The end of the file has been reached. The Yes/No answer is ignored and
                        ' loading stops.
                        If LineText Is Nothing = True Then
                            MsgBox("Read to the end of file """ + strFileName + """." + vbCrLf + "File is loaded from position " + FormatNumber(lpreviousloc / (1024.0 * 1024), 3, , , TriState.False) + " MB to " + FormatNumber(loc / (1024.0 * 1024), 3, , , TriState.False) + " MB", MsgBoxStyle.YesNo, "Big size file loaded in fragments mechanism")
                            Exit Do
                        Else
                            ' Any answer other than Yes ends loading and leaves the current
                            ' fragment shown.
                            dRet = MsgBox("File is loaded from position " + FormatNumber(lpreviousloc / (1024.0 * 1024), 3, , , TriState.False) + " MB to " + FormatNumber(loc / (1024.0 * 1024), 3, , , TriState.False) + " MB" + vbCrLf + "Do you want to continue to load following content of file """ + strFileName + """? " + vbCrLf + "Previous content in text box will be cleared.", MsgBoxStyle.YesNo, "Big size file loaded in fragments mechanism")
                            If dRet <> MsgBoxResult.Yes Then
                                Exit Do
                            End If
                        End If
                    Loop
                Catch ex As System.OutOfMemoryException
                    Me.RichTextBox1.Text = ""
                    MsgBox("Out of Memory for operation. Please set textbox buffer smaller.", MsgBoxStyle.Critical)
                Catch ex As System.AccessViolationException
                    Me.RichTextBox1.Text = ""
                    MsgBox("Out of Memory for operation. Please set textbox buffer smaller.", MsgBoxStyle.Critical)
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical)
                Finally
                    ' Frees the builder's memory and closes the reader on every path, including
                    ' after an error.
                    st.Length = 0
                    st.Capacity = 0

                    sTr.Close()
                End Try
            Else
                ' Files within the buffer size are loaded in one call as plain text, with no
                ' fragment prompts.
                Me.Cursor = Cursors.WaitCursor
                Try
                    pRichTextTox.LoadFile(strFileName, RichTextBoxStreamType.PlainText)
                Catch ex As System.OutOfMemoryException
                    Me.RichTextBox1.Text = ""
                    MsgBox("Out of Memory for operation. Please set textbox buffer smaller.", MsgBoxStyle.Critical)
                Catch ex As System.AccessViolationException
                    Me.RichTextBox1.Text = ""
                    MsgBox("Out of Memory for operation. Please set textbox buffer smaller.", MsgBoxStyle.Critical)
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical)
                End Try
            End If
        Catch ex As System.OutOfMemoryException
            ' Handles errors raised outside the inner blocks, such as while reading FileInfo, in
            ' the same way as the inner handlers.
            Me.RichTextBox1.Text = ""
            MsgBox("Out of Memory for operation. Please set textbox buffer smaller.", MsgBoxStyle.Critical)
        Catch ex As System.AccessViolationException
            Me.RichTextBox1.Text = ""
            MsgBox("Out of Memory for operation. Please set textbox buffer smaller.", MsgBoxStyle.Critical)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        Finally
            ' Puts back the default cursor on every exit, including the early return for a missing
            ' file.
            Me.Cursor = Cursors.Default
        End Try
    End Function

    Private Sub GoogleEarthKMLToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GoogleEarthKMLToolStripMenuItem.Click
        Try
            If FrmGoogleEarthKML Is Nothing = True OrElse FrmGoogleEarthKML.IsDisposed Then
                FrmGoogleEarthKML = New FrmGoogleEarthKML
            End If
            FrmGoogleEarthKML.Show()
            FrmGoogleEarthKML.Focus()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DatumAdjust_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DatumAdjust.Click
        ' Opens modally on the default instance, with no reuse check, and blocks this form until
        ' the dialog closes.
        frmDatumAdjust.ShowDialog()
    End Sub

    Private Sub mnuTransferWP_Click(sender As Object, e As EventArgs)
    End Sub

    ''' <summary>
    ''' Handles the survey-path-cut menu item and opens FrmPolyCover with the same reuse rule.
    ''' </summary>
    Private Sub CoordinateFilterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SurveyPathCutByGPSCoordinatesToolStripMenuItem.Click
        Try
            If FrmPolyCover Is Nothing = True OrElse FrmPolyCover.IsDisposed Then
                FrmPolyCover = New FrmPolyCover
            End If
            FrmPolyCover.Show()
            FrmPolyCover.Focus()

        Catch ex As Exception
        End Try
    End Sub

    Private Sub Attitude3DGraphToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Attitude3DGraphToolStripMenuItem.Click
        Try
            If FrmImu3D Is Nothing = True OrElse FrmImu3D.IsDisposed Then
                FrmImu3D = New FrmImu3D
            End If
            FrmImu3D.Show()
            FrmImu3D.Focus()

        Catch ex As Exception
        End Try
    End Sub


    Private Sub GradCalculationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GradCalculationToolStripMenuItem.Click
        Try
            If FrmAirborneGradCal Is Nothing = True OrElse FrmAirborneGradCal.IsDisposed Then
                ' The field FrmAirborneGradCal keeps an instance of frmAirborneGradCal.
                FrmAirborneGradCal = New frmAirborneGradCal
            End If
            FrmAirborneGradCal.Show()
            FrmAirborneGradCal.Focus()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub SignFlipToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SignFlipToolStripMenuItem.Click
        Try
            If FrmSignFlipWin Is Nothing = True OrElse FrmSignFlipWin.IsDisposed Then
                ' The field FrmSignFlipWin keeps an instance of FrmSignFlip.
                FrmSignFlipWin = New FrmSignFlip
            End If
            FrmSignFlipWin.Show()
            FrmSignFlipWin.Focus()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub WayPointsPlanToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WayPointsPlanToolStripMenuItem.Click
        Try
            If frmWayPointsPlan Is Nothing = True OrElse frmWayPointsPlan.IsDisposed Then
                ' The field frmWayPointsPlan keeps a GridUI instance.
                frmWayPointsPlan = New GridUI
            End If
            frmWayPointsPlan.Show()
            frmWayPointsPlan.Focus()
        Catch ex As Exception
        End Try

    End Sub

    Private Sub WayPointsNavigationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WayPointsNavigationToolStripMenuItem.Click
        Try
            If frmRealTimeNavi Is Nothing = True OrElse frmRealTimeNavi.IsDisposed Then
                ' The field frmRealTimeNavi keeps a RealTimeNavi instance.
                frmRealTimeNavi = New RealTimeNavi
            End If
            frmRealTimeNavi.Show()
            frmRealTimeNavi.Focus()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub GeosoftXYZToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GeosoftXYZToolStripMenuItem.Click
        Try
            If FrmConvertXYZWin Is Nothing = True OrElse FrmConvertXYZWin.IsDisposed Then
                ' The field FrmConvertXYZWin keeps an instance of frmConvertXYZ.
                FrmConvertXYZWin = New frmConvertXYZ
            End If
            FrmConvertXYZWin.Show()
            FrmConvertXYZWin.Focus()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DataFormatCleanupToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataFormatCleanupToolStripMenuItem.Click
        ' Shows the form's default instance directly, without a held field or a disposed check,
        ' and is non-modal.
        frmDataFormatCleanup.Show()
    End Sub
   
End Class
