' Shared helpers for WinForms code: appending text to text boxes while keeping their horizontal
' scroll position, collapsing repeated spaces, stacking cursors so a wait cursor can be undone,
' building a digit pattern from a sample number, and switching the thread culture to invariant.
' The scroll helpers read the position with GetScrollPos, append, then restore it with
' SetScrollPos and a WM_HSCROLL message. WaitCursor and RestoreCursor share one module-level
' stack, so they must be called in matched pairs.
Option Strict Off
Public Module Common

    Private Const WM_HSCROLL As Integer = &H114
    Private Const WM_VSCROLL As Integer = &H115


    Private Const SBS_HORZ As Integer = 0
    Private Const SBS_VERT As Integer = 1
    Private Const SB_THUMBPOSITION As Integer = 4
    Private Declare Function SendMessage Lib "user32.dll" Alias "SendMessageA" (ByVal hWnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As IntPtr) As IntPtr
    Private Declare Function GetScrollPos Lib "user32" (ByVal hwnd As IntPtr, ByVal nBar As Integer) As Integer

    Private Declare Function SetScrollPos Lib "user32" (ByVal hwnd As IntPtr, ByVal nBar As Integer, ByVal pos As Integer, ByVal bRedraw As Boolean) As Integer


    ''' <summary>
    ''' Delegate bound to the RichTextBox overload below, so a call from a worker thread can be
    ''' re-run on the control's UI thread.
    ''' </summary>
    Dim RecieveRefreshRichTextBox As New RecieveRefreshRichTextBoxDelegate(AddressOf ScrollFixForTextBox)

    Public Delegate Sub RecieveRefreshRichTextBoxDelegate(ByRef TextBoxObj As RichTextBox, ByVal strAdd As String)

    ''' <summary>
    ''' Any exception is swallowed, so a failed append leaves the box unchanged without telling the
    ''' caller.
    ''' </summary>
    Public Sub ScrollFixForTextBox(ByRef TextBoxObj As RichTextBox, ByVal strAdd As String)

        Try
            ' Off the UI thread, the same call is marshalled through Invoke and this method runs
            ' again on the owning thread.
            If TextBoxObj.InvokeRequired Then
                TextBoxObj.Invoke(RecieveRefreshRichTextBox, New Object() {TextBoxObj, strAdd})
            Else
                Try
                    ' With word wrap on there is no horizontal offset to keep, so the text is
                    ' appended directly.
                    If TextBoxObj.WordWrap Then
                        TextBoxObj.AppendText(strAdd)
                    Else

                        Dim pos1 As Integer
                        Dim pos2 As Long

                        pos1 = GetScrollPos(TextBoxObj.Handle, SBS_HORZ)
                        TextBoxObj.AppendText(strAdd)
                        SetScrollPos(TextBoxObj.Handle, SBS_HORZ, pos1, 1)
                        ' wParam puts SB_THUMBPOSITION in the low word and the saved position in
                        ' the high word; for pos1 = 30 it is 4 + 65536*30 = 1966084.
                        pos2 = SendMessage(TextBoxObj.Handle, WM_HSCROLL, SB_THUMBPOSITION + 65536 * pos1, 0)
                    End If
                Catch ex As Exception
                End Try
            End If
        Catch ex As Exception
        End Try


    End Sub

    ''' <summary>
    ''' Same scroll-keeping append for a plain TextBox, but with no thread marshalling and no
    ''' exception handling.
    ''' </summary>
    Public Sub ScrollFixForTextBox(ByRef TextBoxObj As TextBox, ByVal strAdd As String)
        Dim pos1 As Integer
        Dim pos2 As Long

        pos1 = GetScrollPos(TextBoxObj.Handle, SBS_HORZ)
        TextBoxObj.AppendText(strAdd)
        SetScrollPos(TextBoxObj.Handle, SBS_HORZ, pos1, 1)
        pos2 = SendMessage(TextBoxObj.Handle, WM_HSCROLL, SB_THUMBPOSITION + 65536 * pos1, 0)

    End Sub

    ''' <summary>
    ''' Keeps the first space of each run and drops the rest; "a   b  c" becomes "a b c". Only the
    ''' space character counts, so tabs are kept.
    ''' </summary>
    Public Function RemoveContinueSpace(ByVal strWords As String) As String
        Dim i As Integer
        Dim isSpaceDected As Integer
        Dim strBuf As New System.Text.StringBuilder
        For i = 0 To strWords.Length - 1
            If isSpaceDected = 0 Then
                strBuf.Append(strWords.Chars(i)) : If strWords.Chars(i) = " "c Then isSpaceDected = 1
            Else
                If strWords.Chars(i) <> " "c Then strBuf.Append(strWords.Chars(i)) : isSpaceDected = 0
            End If
        Next
        Return strBuf.ToString
    End Function


    Private CursorStack As New Stack

    ''' <summary>
    ''' Pushes the current cursor before replacing it, so nested calls unwind in reverse order
    ''' through RestoreCursor.
    ''' </summary>
    Public Sub WaitCursor(ByRef oCursor As Cursor)
        Try
            CursorStack.Push(oCursor)
            oCursor = Cursors.WaitCursor
        Catch ex As Exception
        End Try
    End Sub

    Public Sub RestoreCursor(ByRef oCursor As Cursor)
        Try
            ' On an empty stack Pop throws; the exception is swallowed and the cursor stays as it
            ' is.
            oCursor = CType(CursorStack.Pop(), Cursor)

        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Maps each digit to "0" and keeps the current culture's decimal separator, dropping every
    ''' other character; with "." as separator, "-12.50" gives "00.00".
    ''' </summary>
    Public Function getNumberFormat(ByVal strData As String) As String
        Dim strNumberFormat As String = ""
        Dim ch As Char
        For Each ch In strData
            If CStr(ch) = CStr(System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator) Then
                strNumberFormat = strNumberFormat & System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator
            ElseIf IsNumeric(ch) Then
                strNumberFormat = strNumberFormat & "0"
            End If
        Next
        getNumberFormat = strNumberFormat
    End Function
    ''' <summary>
    ''' After this, getNumberFormat compares against "." whatever the user's regional settings are.
    ''' </summary>
    Public Sub SetCultureToInvariant()
        Try
            System.Threading.Thread.CurrentThread.CurrentCulture = System.Globalization.CultureInfo.InvariantCulture
        Catch ex As Exception
        End Try
    End Sub

End Module
