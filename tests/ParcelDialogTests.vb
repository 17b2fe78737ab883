Imports System.IO
Imports Microsoft.Win32

''' <summary>
''' The SIGEF parcel dialogs as their caller uses them, with XDRV on a folder whose SIGEF\
''' holds the stand-in CONSULTASIGEF.EXE and its parcels.
''' </summary>
Public Class ParcelDialogTests
    Implements IDisposable

    ''' <summary>
    ''' Known's files are written by the tests themselves, or copied from SERVIDOR by the lookup;
    ''' BuiltIn is the code the dialog shows when no code is saved.
    ''' </summary>
    Private Const Known As String = "7a1c2f3e-5b4d-4e6f-8a9b-0c1d2e3f4a5b"
    Private Const BuiltIn As String = "0163e50d-40bb-449c-9758-dbd23de9b7a8"
    ''' <summary>
    ''' A random folder per test object, so every test gets its own SIGEF tree, which Dispose
    ''' deletes.
    ''' </summary>
    Private ReadOnly Drv As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly Sigef As String = Path.Combine(Drv, "SIGEF")

    Public Sub New()
        Dim built As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SIGEF")
        Directory.CreateDirectory(Path.Combine(Sigef, "SERVIDOR"))
        ' The lookup program writes its files beside itself, so copying it here keeps its output
        ' inside this test's folder.
        File.Copy(Path.Combine(built, "CONSULTASIGEF.EXE"), Path.Combine(Sigef, "CONSULTASIGEF.EXE"))
        For Each f As String In Directory.GetFiles(Path.Combine(built, "SERVIDOR"))
            File.Copy(f, Path.Combine(Sigef, "SERVIDOR", Path.GetFileName(f)))
        Next
        ' The dialogs look under XDRV & "SIGEF\", so XDRV keeps the trailing separator, as the
        ' example program builds it.
        XDRV = Drv & "\"
        ' Each test starts with an empty saved code; the Load test shows that the dialog treats
        ' this like a missing key.
        SaveCode("")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(Drv, True)
    End Sub

    ''' <summary>
    ''' Nothing deletes the program's key, as on a first run.
    ''' </summary>
    Private Shared Sub SaveCode(code As String)
        If code Is Nothing Then
            ' With False, DeleteSubKeyTree raises no error when the key is already absent.
            Registry.CurrentUser.DeleteSubKeyTree(MICREG, False)
            Return
        End If
        Using key As RegistryKey = Registry.CurrentUser.CreateSubKey(MICREG)
            key.SetValue("XCODIGO", code)
        End Using
    End Sub

    Private Shared Function SavedCode() As String
        Using key As RegistryKey = Registry.CurrentUser.OpenSubKey(MICREG)
            Return key.GetValue("XCODIGO")
        End Using
    End Function

    ''' <summary>
    ''' Files are created empty: these tests rely only on which files exist, named code plus suffix
    ''' directly in SIGEF.
    ''' </summary>
    Private Sub WriteFiles(code As String, ParamArray suffixes() As String)
        For Each suffix As String In suffixes
            File.WriteAllText(Path.Combine(Sigef, code & suffix), "")
        Next
    End Sub

    ''' <summary>
    ''' Controls(name) finds only the form's direct child controls by Name.
    ''' </summary>
    Private Shared Sub Click(dlg As Form, button As String)
        CType(dlg.Controls(button), Button).PerformClick()
    End Sub

    Private Shared Function Offered(dlg As Form) As Boolean
        Return dlg.Controls("BTIMPORTAR").Visible AndAlso dlg.Controls("BTVISUALIZAR").Visible
    End Function

    ''' <summary>
    ''' Shows FormPARCELASIGEF modally: the CONSULTAR notice of its Load is closed, then the steps run
    ''' on the dialog and must close it.
    ''' </summary>
    Private Shared Function ShowParcelDialog(steps As Action(Of Form)) As List(Of Form)
        ' The first answer closes the CONSULTAR notice that the dialog's Load opens; the steps
        ' then act on the dialog itself.
        Using dlg As New FormPARCELASIGEF, windows As New ModalWindows(Sub(notice) notice.Close(), steps)
            dlg.ShowDialog()
            Return windows.Seen
        End Using
    End Function

    <Fact>
    Public Sub CodeWithItsThreeFilesOffersImportWhichClosesWith1()
        WriteFiles(Known, "-informa.csv", "-vertices.csv", "-limites.csv")
        Dim wasOffered As Boolean
        ShowParcelDialog(Sub(dlg)
                             dlg.Controls("TXTCODIGO").Text = Known
                             wasOffered = Offered(dlg)
                             Click(dlg, "BTIMPORTAR")
                         End Sub)
        Assert.True(wasOffered)
        Assert.Equal(1, XRETCOD)
        Assert.Equal(Known, XCODIGO)
        Assert.Equal(Known, SavedCode())
    End Sub

    <Fact>
    Public Sub CodeMissingAFileHidesImportAndSairClosesWith2()
        WriteFiles(Known, "-informa.csv", "-vertices.csv", "-limites.csv")
        WriteFiles(BuiltIn, "-informa.csv", "-vertices.csv")
        Dim wasOffered As Boolean, retcod As Integer
        ShowParcelDialog(Sub(dlg)
                             dlg.Controls("TXTCODIGO").Text = Known
                             ' Typing Known first lets the dialog store it; BuiltIn then lacks
                             ' -limites.csv, so both buttons are hidden and the stored code stays
                             ' Known.
                             dlg.Controls("TXTCODIGO").Text = BuiltIn
                             wasOffered = dlg.Controls("BTIMPORTAR").Visible OrElse dlg.Controls("BTVISUALIZAR").Visible
                             ' While the dialog is open XRETCOD reads 0; SAIR sets it to 2.
                             retcod = XRETCOD
                             Click(dlg, "BTSAIR")
                         End Sub)
        Assert.False(wasOffered)
        Assert.Equal(0, retcod)
        Assert.Equal(2, XRETCOD)
        Assert.Equal(Known, SavedCode())
    End Sub

    <Fact>
    Public Sub ColarPastesTheTrimmedClipboard()
        WriteFiles(Known, "-informa.csv", "-vertices.csv", "-limites.csv")
        ' The spaces around the code must be trimmed on paste, so that the complete code finds its
        ' three files.
        Clipboard.SetText("  " & Known & " ")
        Dim pasted As String = Nothing, wasOffered As Boolean
        ShowParcelDialog(Sub(dlg)
                             Click(dlg, "BTCOLAR")
                             pasted = dlg.Controls("TXTCODIGO").Text
                             wasOffered = Offered(dlg)
                             Click(dlg, "BTSAIR")
                         End Sub)
        Assert.Equal(Known, pasted)
        Assert.True(wasOffered)
    End Sub

    <Theory>
    <InlineData(Known, Known)>
    <InlineData("", BuiltIn)>
    <InlineData(Nothing, BuiltIn)>
    Public Sub LoadRestoresTheSavedCodeAndKeepsConsultarOff(saved As String, shown As String)
        SaveCode(saved)
        Dim code As String = Nothing, consultar As Boolean = True
        Dim windows As List(Of Form) = ShowParcelDialog(Sub(dlg)
                                                            code = dlg.Controls("TXTCODIGO").Text
                                                            consultar = dlg.Controls("BTCONSULTAR").Enabled
                                                            Click(dlg, "BTSAIR")
                                                        End Sub)
        Assert.Equal(shown, code)
        Assert.False(consultar)
        ' The first window answered is the notice from Load, not the dialog itself.
        Assert.IsNotType(Of FormPARCELASIGEF)(windows(0))
    End Sub

    <Theory>
    <InlineData(Known, 1)>
    <InlineData("00000000-0000-0000-0000-000000000000", 0)>
    Public Sub CsvImportRunsTheLookupAndReturns1OnlyWhenItsFilesExist(code As String, retcod As Integer)
        XCODIGO = code
        ' XRETCOD starts at the opposite of the expected value, so the assertion proves that the
        ' dialog wrote it.
        XRETCOD = 1 - retcod
        Dim shown As String = Nothing
        Using dlg As New FormPARCELASIGEFCSV, windows As New ModalWindows(Sub(f)
                                                                              shown = f.Controls("TXTCODIGO").Text
                                                                              Click(f, "BTIMPORTAR")
                                                                          End Sub)
            dlg.ShowDialog()
        End Using
        Assert.Equal(code, shown)
        Assert.Equal(retcod, XRETCOD)
        Assert.Equal(retcod = 1, File.Exists(Path.Combine(Sigef, code & "-limites.csv")))
    End Sub

    <Fact>
    Public Sub NumbersAreWrittenInPtBR()
        ' Both the number and the dot-decimal string come out in pt-BR form: a dot for thousands
        ' and a comma for decimals, padded to the digits asked.
        Assert.Equal("1.235,50", CONVNUMMIL(1235.5, 2))
        Assert.Equal("1.235,50", CONVSTRMIL("1235.5", 2))
    End Sub

End Class
