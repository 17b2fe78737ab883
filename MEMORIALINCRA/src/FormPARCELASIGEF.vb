' Checks that the three SIGEF CSV files for a parcel code (informa, vertices and limites) exist in
' the SIGEF folder under XDRV before offering import. Every change to the code box reruns the
' check, which shows or hides the import and view buttons and saves a found code to the registry.
' The result goes in the module-wide XRETCOD: 1 when the files were found, 0 when not, 2 when the
' user exits.
Imports Acad
Imports Autodesk.AutoCAD
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry

Public Class FormPARCELASIGEF

    Private Sub FormPARCELASIGEF_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Loads the last code saved under MICREG, creating the key on a first run. An empty value falls
        ' back to the built-in code.
        K_MICREG = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(MICREG)
        XCODIGO = K_MICREG.GetValue("XCODIGO", "").ToString()
        K_MICREG.Close()
        If XCODIGO = "" Then XCODIGO = "0163e50d-40bb-449c-9758-dbd23de9b7a8"
        TXTCODIGO.Text = XCODIGO
        ' Runs the check for the loaded code even if the assignment above left the text unchanged
        ' and so raised no TextChanged.
        SUBVERIBTTXTCODIGO()

        ' With consult disabled, a code whose files are already on disk is the only route to
        ' import.
        BTCONSULTAR.Enabled = False
        MsgBox("O botão CONSULTAR está desativado temporarimente devido a atualização na forma de acesso a base de dados do Sigef")
    End Sub

    Private Sub TXTCODIGO_TextChanged(sender As Object, e As EventArgs) Handles TXTCODIGO.TextChanged
        SUBVERIBTTXTCODIGO()
    End Sub

    Private Sub SUBVERIBTTXTCODIGO()

        Dim XINFORMA As String = XDRV & "SIGEF\" & TXTCODIGO.Text & "-informa.csv"
        Dim XVERTICES As String = XDRV & "SIGEF\" & TXTCODIGO.Text & "-vertices.csv"
        Dim XLIMITES As String = XDRV & "SIGEF\" & TXTCODIGO.Text & "-limites.csv"

        ' And evaluates all three FileExists calls, and all must be true. Because this runs on
        ' every keystroke, a code is saved as soon as the box holds one with all three files.
        If My.Computer.FileSystem.FileExists(XINFORMA) And My.Computer.FileSystem.FileExists(XVERTICES) And My.Computer.FileSystem.FileExists(XLIMITES) Then
            BTIMPORTAR.Visible = True
            BTVISUALIZAR.Visible = True
            XCODIGO = TXTCODIGO.Text.Trim
            XRETCOD = 1
            K_MICREG = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(MICREG, Microsoft.Win32.RegistryKeyPermissionCheck.ReadWriteSubTree)
            K_MICREG.SetValue("XCODIGO", XCODIGO, Microsoft.Win32.RegistryValueKind.String)
            K_MICREG.Close()
        Else
            XRETCOD = 0
            BTIMPORTAR.Visible = False
            BTVISUALIZAR.Visible = False
        End If

    End Sub

    Private Sub BTCOLAR_Click(sender As Object, e As EventArgs) Handles BTCOLAR.Click
        ' Setting Text raises TextChanged, so a pasted code is checked immediately.
        TXTCODIGO.Text = Clipboard.GetText.Trim
    End Sub

    Private Sub BTCONSULTAR_Click(sender As Object, e As EventArgs) Handles BTCONSULTAR.Click
        XCODIGO = TXTCODIGO.Text.Trim


        Try
            XRETCOD = 1
            Dim XSIGEF As String = XDRV & "SIGEF\CONSULTASIGEF.EXE"
            Dim psi As New System.Diagnostics.ProcessStartInfo
            psi.FileName = XSIGEF
            psi.Arguments = XCODIGO
            ' The runas verb requests elevation, and any failed launch, such as a declined prompt,
            ' ends in the Catch below.
            psi.Verb = "runas"
            Dim X As System.Diagnostics.Process = System.Diagnostics.Process.Start(psi)
            ' Waits for the helper so that the file check below sees what it wrote.
            X.WaitForExit()



            Dim XINFORMA As String = XDRV & "SIGEF\" & XCODIGO & "-informa.csv"
            Dim XVERTICES As String = XDRV & "SIGEF\" & XCODIGO & "-vertices.csv"
            Dim XLIMITES As String = XDRV & "SIGEF\" & XCODIGO & "-limites.csv"

            If My.Computer.FileSystem.FileExists(XINFORMA) And My.Computer.FileSystem.FileExists(XVERTICES) And My.Computer.FileSystem.FileExists(XLIMITES) Then
                BTIMPORTAR.Visible = True
                BTVISUALIZAR.Visible = True
                K_MICREG = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(MICREG, Microsoft.Win32.RegistryKeyPermissionCheck.ReadWriteSubTree)
                K_MICREG.SetValue("XCODIGO", XCODIGO, Microsoft.Win32.RegistryValueKind.String)
                K_MICREG.Close()
                MsgBox("PARCELA CONSULTADA COM SUCESSO!")
            Else
                XRETCOD = 0
                BTIMPORTAR.Visible = False
                BTVISUALIZAR.Visible = False
                MsgBox("PARCELA NÃO ENCONTARADA")
            End If

        Catch
            XRETCOD = 0
            BTIMPORTAR.Visible = False
            BTVISUALIZAR.Visible = False
            MsgBox("PARCELA NÃO ENCONTARADA")
        End Try

    End Sub

    Private Sub BTVISUALIZAR_Click(sender As Object, e As EventArgs) Handles BTVISUALIZAR.Click
        ' Uses XCODIGO, the last found or saved code, rather than the box text.
        Dim XLINK As String = "https://sigef.incra.gov.br/geo/parcela/detalhe/" & XCODIGO & "/"
        System.Diagnostics.Process.Start(XLINK)
    End Sub


    Private Sub BTIMPORTAR_Click(sender As Object, e As EventArgs) Handles BTIMPORTAR.Click
        ' The button is visible only after a check set XRETCOD to 1, so closing keeps that value.
        Me.Close()
    End Sub

    Private Sub BTSAIR_Click(sender As Object, e As EventArgs) Handles BTSAIR.Click
        XRETCOD = 2
        Me.Close()
    End Sub
End Class
