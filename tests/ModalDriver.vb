' Answers the modal windows a handler opens while a test drives it: message boxes (the button of the answer
' given, OK otherwise) and Mono's file dialogs (the next path given). Every text shown is kept in Shown.
Imports System.Reflection

Public Class ModalDriver
    Implements IDisposable

    Public ReadOnly Shown As New List(Of String)
    Private ReadOnly paths As New Queue(Of String)
    Private ReadOnly answer As DialogResult
    Private ReadOnly handled As New HashSet(Of Form)
    Private WithEvents tick As New Timer With {.Interval = 50}

    Public Sub New(ByVal answer As DialogResult, ByVal ParamArray files As String())
        Me.answer = answer
        For Each f In files
            paths.Enqueue(f)
        Next
        tick.Start()
    End Sub

    Private Sub Tick_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tick.Tick
        handled.RemoveWhere(Function(x) Not x.Visible)
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            If Not f.Visible OrElse Not f.Modal OrElse Not handled.Add(f) Then Continue For
            Select Case f.GetType().Name
                Case "MessageBoxForm"
                    Shown.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)?.GetValue(f)))
                    Dim button = FindAll(f).OfType(Of Button)().FirstOrDefault(Function(b) b.Text.Replace("&", "") = answer.ToString())
                    If button IsNot Nothing Then f.BeginInvoke(New Action(AddressOf button.PerformClick)) Else f.DialogResult = DialogResult.OK
                Case "DialogForm"
                    Dim box = FindAll(f).OfType(Of ComboBox)().FirstOrDefault(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown AndAlso c.Name = "" AndAlso c.Parent Is f)
                    If paths.Count = 0 Then
                        f.DialogResult = DialogResult.Cancel
                    Else
                        Shown.Add(f.Text)
                        box.Text = paths.Dequeue()
                        Dim ok = FindAll(f).OfType(Of Button)().First(Function(b) b.Text = "Open" OrElse b.Text = "Save")
                        ' Clicked after this tick, so that a box the dialog opens in turn is answered too.
                        f.BeginInvoke(New Action(AddressOf ok.PerformClick))
                    End If
            End Select
        Next
    End Sub

    Private Shared Function FindAll(ByVal c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control)().SelectMany(Function(x) {x}.Concat(FindAll(x)))
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        tick.Dispose()
    End Sub
End Class
