''' <summary>
''' Answers the modal dialogs (MsgBox, InputBox) that a test's action opens, in turn, so that no
''' test waits on one: each answer is a button's text, for an InputBox with "=" and the text to
''' type before it, e.g. "OK=200". What each dialog said is kept in Seen.
''' </summary>
Public Class Dialogs
    Implements IDisposable

    Public ReadOnly Seen As New List(Of String)
    Private ReadOnly answers As Queue(Of String)
    Private WithEvents timer As New Timer With {.Interval = 100}

    Public Sub New(ParamArray answers As String())
        Me.answers = New Queue(Of String)(answers)
        timer.Start()
    End Sub

    Private Sub Answer() Handles timer.Tick
        Dim dialog As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Modal AndAlso f.Visible)
        If dialog Is Nothing OrElse answers.Count = 0 Then Return
        Dim parts As String() = answers.Dequeue().Split("="c)
        Dim controls As List(Of Control) = AllControls(dialog)
        ' Mono's message box draws its text itself and keeps it in a field.
        Dim fields = dialog.GetType().GetFields(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.DeclaredOnly)
        Seen.Add(String.Join(" ", controls.OfType(Of Label)().Select(Function(l) l.Text).Concat(fields.Where(Function(f) f.FieldType Is GetType(String)).Select(Function(f) CStr(f.GetValue(dialog))))))
        If parts.Length > 1 Then controls.OfType(Of TextBox)().First().Text = parts(1)
        controls.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = parts(0)).PerformClick()
    End Sub

    Private Shared Function AllControls(ByVal parent As Control) As List(Of Control)
        Dim found As New List(Of Control)
        For Each child As Control In parent.Controls
            found.Add(child)
            found.AddRange(AllControls(child))
        Next
        Return found
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        timer.Dispose()
    End Sub
End Class
