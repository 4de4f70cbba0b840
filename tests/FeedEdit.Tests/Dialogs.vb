Imports System.Reflection

' Answers each modal form that opens while it runs, in order, and keeps the text each one showed.
Friend Class Dialogs
    Implements IDisposable
    Private ReadOnly answers As New Queue(Of Action(Of Form))
    Private ReadOnly seen As New HashSet(Of Form)
    Private WithEvents ticker As New Timer With {.Interval = 50}
    Public ReadOnly Texts As New List(Of String)

    Sub New(ParamArray handlers() As Action(Of Form))
        For Each h In handlers
            answers.Enqueue(h)
        Next
        ticker.Start()
    End Sub

    Public Shared Function Reply(ByVal result As DialogResult) As Action(Of Form)
        Return Sub(f) f.DialogResult = result
    End Function

    ' A message box keeps its text in a field of its own; other forms show their caption.
    Public Shared Function TextOf(ByVal f As Form) As String
        Dim field = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        Return If(field Is Nothing, f.Text, CStr(field.GetValue(f)))
    End Function

    ' The handler runs from the message loop, not inside the tick, so the dialogs it opens are
    ' answered too.
    Private Sub Tick(ByVal sender As Object, ByVal e As EventArgs) Handles ticker.Tick
        For Each f In Application.OpenForms.Cast(Of Form)().ToArray()
            If f.Modal AndAlso f.Visible AndAlso seen.Add(f) Then
                Texts.Add(TextOf(f))
                f.BeginInvoke(If(answers.Count > 0, answers.Dequeue(), Reply(DialogResult.Cancel)), f)
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ticker.Dispose()
    End Sub
End Class

Friend Module Ui
    Function Find(Of T As Control)(ByVal owner As Control, ByVal name As String) As T
        Return CType(owner.Controls.Find(name, True)(0), T)
    End Function

    Sub Click(ByVal owner As Control, ByVal name As String)
        Find(Of Button)(owner, name).PerformClick()
    End Sub

    ' Raises a protected On... event method, as a mouse action would.
    Sub Raise(ByVal control As Control, ByVal method As String, ByVal args As EventArgs)
        control.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {args})
    End Sub

    Function OpenFeedView() As FeedView
        Return Application.OpenForms.OfType(Of FeedView)().Last()
    End Function
End Module

' Run as a program: starts FeedEdit as its users do and answers its offer of a default list with
' No, printing the message that follows; FeedEdit then ends the process.
Module EndsProgram
    Sub Main()
        Dim dialogs As New Dialogs(Dialogs.Reply(DialogResult.No),
                                   Sub(f)
                                       Console.WriteLine(Dialogs.TextOf(f))
                                       f.DialogResult = DialogResult.OK
                                   End Sub)
        GetType(EditFeeds).Assembly.EntryPoint.Invoke(Nothing, {New String() {}})
    End Sub
End Module
