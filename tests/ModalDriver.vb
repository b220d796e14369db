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
                    Shown.Add(f.Text)
                    If paths.Count = 0 Then
                        f.DialogResult = DialogResult.Cancel
                    Else
                        box.Text = paths.Dequeue()
                        Dim ok = FindAll(f).OfType(Of Button)().First(Function(b) b.Text = "Open" OrElse b.Text = "Save")
                        ' Clicked after this tick, so that a box the dialog opens in turn is answered too.
                        f.BeginInvoke(New Action(AddressOf ok.PerformClick))
                    End If
            End Select
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        tick.Dispose()
    End Sub
End Class

' Runs act once on each showing of a visible modal T (Mono's message boxes and file dialogs are ModalDriver's), after
' the tick so that a ModalDriver can answer a box the act opens. An act that throws (form not ready) is retried.
Public Class Answer(Of T As Form)
    Implements IDisposable

    Public Count As Integer
    Private ReadOnly act As Action(Of T)
    Private ReadOnly handled As New HashSet(Of Form)
    Private WithEvents tick As New Timer With {.Interval = 50}

    Public Sub New(ByVal act As Action(Of T))
        Me.act = act
        tick.Start()
    End Sub

    Private Sub Tick_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tick.Tick
        handled.RemoveWhere(Function(x) Not x.Visible)
        For Each f In Application.OpenForms.OfType(Of T)().ToArray()
            If Not f.Visible OrElse Not f.Modal OrElse {"MessageBoxForm", "DialogForm"}.Contains(f.GetType().Name) OrElse Not handled.Add(f) Then Continue For
            f.BeginInvoke(New Action(Sub()
                                         Try
                                             act(f)
                                             Count += 1
                                         Catch
                                             handled.Remove(f)
                                         End Try
                                     End Sub))
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        tick.Dispose()
    End Sub
End Class

Public Module Modals
    Public Function FindAll(ByVal c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control)().SelectMany(Function(x) {x}.Concat(FindAll(x)))
    End Function

    ' Types the texts, one a box, into the InputBoxes shown and presses OK.
    Public Function Typed(ByVal ParamArray texts As String()) As Answer(Of Form)
        Dim q As New Queue(Of String)(texts)
        Return New Answer(Of Form)(Sub(f)
                                       Dim ok = FindAll(f).OfType(Of Button)().First(Function(b) b.DialogResult = DialogResult.OK OrElse b.Text = "OK")
                                       FindAll(f).OfType(Of TextBox)().First().Text = q.Dequeue()
                                       ok.PerformClick()
                                   End Sub)
    End Function
End Module
