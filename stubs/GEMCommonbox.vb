' Stand-in for GEMCommonbox (the maker's common dialogs): InputboxCustom, a prompt with a text box and OK/Cancel.
Namespace GEMCommonbox.Utils
    ' Nothing in Utils is called; this type only makes the imported namespace exist.
    Public NotInheritable Class UtilsNamespace
    End Class
End Namespace

Namespace GEMCommonbox.Forms
    Public NotInheritable Class InputboxCustom
        ' value is the default text and, after OK, what was typed. password hides the typing.
        Public Shared Function Show(title As String, promptText As String, ByRef value As String, password As Boolean) As DialogResult
            Using f As New Form, lbl As New Label, txt As New TextBox, ok As New Button, cancel As New Button
                f.Text = title
                f.ClientSize = New Size(396, 100)
                f.FormBorderStyle = FormBorderStyle.FixedDialog
                f.StartPosition = FormStartPosition.CenterParent
                f.MinimizeBox = False
                f.MaximizeBox = False
                lbl.Text = promptText
                lbl.SetBounds(9, 12, 375, 16)
                txt.Text = value
                txt.UseSystemPasswordChar = password
                txt.SetBounds(12, 34, 372, 20)
                ok.Text = "OK"
                ok.DialogResult = DialogResult.OK
                ok.SetBounds(228, 66, 75, 23)
                cancel.Text = "Cancel"
                cancel.DialogResult = DialogResult.Cancel
                cancel.SetBounds(309, 66, 75, 23)
                f.Controls.AddRange({lbl, txt, ok, cancel})
                f.AcceptButton = ok
                f.CancelButton = cancel
                Dim result = f.ShowDialog()
                If result = DialogResult.OK Then value = txt.Text
                Return result
            End Using
        End Function
    End Class
End Namespace
