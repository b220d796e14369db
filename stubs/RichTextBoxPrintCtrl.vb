' Stand-in for RichTextBoxPrintCtrl (a RichTextBox that prints a range of its text through EM_FORMATRANGE);
' this one prints the plain text with Graphics.DrawString.
Imports System.Drawing.Printing

Namespace RichTextBoxPrintCtrl.RichTextBoxPrintCtrl

    Public Class RichTextBoxPrintCtrl
        Inherits RichTextBox

        ' Draws characters charFrom..charTo-1 within the page margins and returns the first one that did not fit
        ' (charTo when all did).
        Public Function Print(ByVal charFrom As Integer, ByVal charTo As Integer, ByVal e As PrintPageEventArgs) As Integer
            Dim t As String = Text
            Dim last As Integer = Math.Min(charTo, t.Length)
            If charFrom >= last Then Return charTo
            Dim fitted, lines As Integer
            Using fmt As New StringFormat(StringFormatFlags.LineLimit)
                e.Graphics.MeasureString(t.Substring(charFrom, last - charFrom), Font, e.MarginBounds.Size, fmt, fitted, lines)
                e.Graphics.DrawString(t.Substring(charFrom, fitted), Font, Brushes.Black, e.MarginBounds, fmt)
            End Using
            If fitted = 0 Or charFrom + fitted >= last Then Return charTo
            Return charFrom + fitted
        End Function
    End Class

End Namespace
