Partial Public Class FormMEMORIALINCRA

    ''' <summary>
    ''' A plain window: the form names no controls.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Text = "MEMORIAL INCRA"
    End Sub

End Class
