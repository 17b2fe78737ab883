' Stand-in for CONSULTASIGEF.EXE, the outside program that asks the SIGEF server for a parcel and
' writes <code>-informa.csv, <code>-vertices.csv and <code>-limites.csv beside itself. The folder
' SERVIDOR beside it stands in for the server: it holds those three files for each parcel it knows.
' For an unknown code nothing is written.
Imports System.IO

Module CONSULTASIGEF
    Function Main(args As String()) As Integer
        ' The caller starts it by a path written with backslashes, which MONO_IOMAP resolves.
        Dim here As String = Path.GetDirectoryName(Reflection.Assembly.GetEntryAssembly().Location.Replace("\"c, "/"c))
        Dim code As String = If(args.Length > 0, args(0), "")
        Dim files() As String = {code & "-informa.csv", code & "-vertices.csv", code & "-limites.csv"}
        If Not files.All(Function(f) File.Exists(Path.Combine(here, "SERVIDOR", f))) Then Return 1
        For Each f As String In files
            File.Copy(Path.Combine(here, "SERVIDOR", f), Path.Combine(here, f), True)
        Next
        Return 0
    End Function
End Module
