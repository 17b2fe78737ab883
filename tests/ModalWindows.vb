''' <summary>
''' Answers the modal windows that the code under test opens: each window that shows takes the next
''' action, which must close it.
''' </summary>
Public Class ModalWindows
    Implements IDisposable

    Private ReadOnly Actions As Queue(Of Action(Of Form))
    Private ReadOnly Answered As New List(Of Form)
    Private WithEvents Poll As New Timer With {.Interval = 50, .Enabled = True}

    Public Sub New(ParamArray answers() As Action(Of Form))
        Actions = New Queue(Of Action(Of Form))(answers)
    End Sub

    ''' <summary>
    ''' The windows answered so far, in the order they showed.
    ''' </summary>
    Public ReadOnly Property Seen As List(Of Form)
        Get
            Return Answered
        End Get
    End Property

    Private Sub Poll_Tick(sender As Object, e As EventArgs) Handles Poll.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f.Visible AndAlso f.Modal AndAlso Not Answered.Contains(f) AndAlso Actions.Count > 0 Then
                Answered.Add(f)
                Actions.Dequeue()(f)
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Poll.Dispose()
    End Sub
End Class
