''' <summary>
''' Runs the external SIGEF helper for the current XCODIGO, waits for it, then closes. XRETCOD is
''' left at 1 only when all three CSV files for that code exist afterwards, and 0 otherwise.
''' </summary>
Public Class FormPARCELASIGEFCSV

    Private Sub FormPARCELASIGEFCSV_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The box only displays the code, and the import reads XCODIGO.
        TXTCODIGO.Text = XCODIGO
    End Sub

    Private Sub BTIMPORTAR_Click(sender As Object, e As EventArgs) Handles BTIMPORTAR.Click
        Try
            Dim XSIGEF As String = XDRV & "SIGEF\CONSULTASIGEF.EXE"
            Dim psi As New System.Diagnostics.ProcessStartInfo
            psi.FileName = XSIGEF
            psi.Arguments = XCODIGO
            psi.Verb = "runas"
            Dim X As System.Diagnostics.Process = System.Diagnostics.Process.Start(psi)
            X.WaitForExit()

            Dim XINFORMA As String = XDRV & "SIGEF\" & XCODIGO & "-informa.csv"
            Dim XVERTICES As String = XDRV & "SIGEF\" & XCODIGO & "-vertices.csv"
            Dim XLIMITES As String = XDRV & "SIGEF\" & XCODIGO & "-limites.csv"

            If My.Computer.FileSystem.FileExists(XINFORMA) And My.Computer.FileSystem.FileExists(XVERTICES) And My.Computer.FileSystem.FileExists(XLIMITES) Then
                XRETCOD = 1
            Else
                XRETCOD = 0
            End If
        Catch
            ' A failed launch, such as a declined elevation prompt, also gives 0.
            XRETCOD = 0
        End Try

        Me.Close()
    End Sub

End Class
