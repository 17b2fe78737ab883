''' <summary>
''' Answers the modal windows that the code under test opens: each new innermost window takes the
''' next action, which must close it. A window left open fails the test instead of hanging it.
''' </summary>
Public Class ModalWindows
    Implements IDisposable

    Private ReadOnly Actions As Queue(Of Action(Of Form))
    Private WithEvents Poll As New Timer With {.Interval = 50, .Enabled = True}
    Private Waited As Integer
    Private Failure As Exception

    Public Sub New(ParamArray answers() As Action(Of Form))
        Actions = New Queue(Of Action(Of Form))(answers)
    End Sub

    ''' <summary>
    ''' The windows answered so far, in the order they showed.
    ''' </summary>
    Public ReadOnly Seen As New List(Of Form)

    Private Sub Poll_Tick(sender As Object, e As EventArgs) Handles Poll.Tick
        Dim top As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Visible AndAlso f.Modal)
        If top Is Nothing Then Return
        If Not Seen.Contains(top) AndAlso Actions.Count > 0 Then
            Seen.Add(top)
            Waited = 0
            Try
                Actions.Dequeue()(top)
            Catch ex As Exception
                Failure = ex
                top.Close()
            End Try
        Else
            Waited += 1
            If Waited > 40 Then
                Failure = New InvalidOperationException("Window left open: " & top.Text)
                top.Close()
            End If
        End If
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Poll.Dispose()
        If Failure IsNot Nothing Then Throw New InvalidOperationException("A modal window failed", Failure)
    End Sub
End Class
