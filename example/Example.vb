''' <summary>
''' Does the caller's part for the SIGEF parcel dialogs: XDRV is this program's folder, whose SIGEF\
''' holds CONSULTASIGEF.EXE and the parcels' files; the results are printed after each dialog.
''' </summary>
Module Example
    Sub Main()
        XDRV = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c, "\"c) & "\"

        Using dlg As New FormPARCELASIGEF
            dlg.ShowDialog()
        End Using
        Console.WriteLine("FormPARCELASIGEF: XRETCOD " & XRETCOD & ", XCODIGO " & XCODIGO)
        If XRETCOD = 1 Then
            Using dlg As New FormPARCELASIGEFCSV
                dlg.ShowDialog()
            End Using
            Console.WriteLine("FormPARCELASIGEFCSV: XRETCOD " & XRETCOD & ", XCODIGO " & XCODIGO)
        End If
    End Sub
End Module
