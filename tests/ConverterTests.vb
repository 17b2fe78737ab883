Imports System.Globalization
Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Threading
Imports Microsoft.Win32

''' <summary>
''' FormCONVUTMGEO on its own samples, and the CONVUTMGEO command in the stand-in CAD.
''' The form writes numbers in the current culture, fixed here so that they read "0.000".
''' </summary>
Public Class ConverterTests
    Implements IDisposable

    ''' <summary>
    ''' Captured when the test object is built, before the constructor switches the thread to the
    ''' invariant culture, so that Dispose can put the caller's culture back for whatever runs next
    ''' on this thread.
    ''' </summary>
    Private ReadOnly Culture As CultureInfo = Thread.CurrentThread.CurrentCulture

    Public Sub New()
        Thread.CurrentThread.CurrentCulture = CultureInfo.InvariantCulture
        ' Each test starts with VXTIPO at 0, so the form never starts from a value an earlier test
        ' stored, such as the 2 that SairSavesTipo0AndCloses writes.
        SaveTipo(0)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Thread.CurrentThread.CurrentCulture = Culture
    End Sub

    ''' <summary>
    ''' CreateSubKey opens MICREG under the current user or creates it when missing; the value is
    ''' written as a DWord, so reading it back gives an Integer.
    ''' </summary>
    Private Shared Sub SaveTipo(tipo As Integer)
        Using key As RegistryKey = Registry.CurrentUser.CreateSubKey(MICREG)
            key.SetValue("VXTIPO", tipo, RegistryValueKind.DWord)
        End Using
    End Sub

    ''' <summary>
    ''' Show opens the form modelessly: its Load runs and the test can press buttons on it directly;
    ''' the caller's Using disposes it.
    ''' </summary>
    Private Shared Function OpenForm() As FormCONVUTMGEO
        Dim form As New FormCONVUTMGEO
        form.Show()
        Return form
    End Function

    <Fact>
    Public Sub GeographicToUtmOnTheSampleDependsOnTheDatum()
        Using form As FormCONVUTMGEO = OpenForm()
            ' On the sample the form loads with, the result is 575819.517 E, 9442707.661 N; after
            ' switching ComboBox2 to its first datum, both numbers must change.
            form.CMDCALCULA.PerformClick()
            Assert.Equal("575819.517", form.TXTUTMX.Text)
            Assert.Equal("9442707.661", form.TXTUTMY.Text)
            form.ComboBox2.SelectedIndex = 0
            form.CMDCALCULA.PerformClick()
            Assert.NotEqual("575819.517", form.TXTUTMX.Text)
            Assert.NotEqual("9442707.661", form.TXTUTMY.Text)
        End Using
    End Sub

    ''' <summary>
    ''' Zero whole degrees, the equator itself and an empty minutes box (read as 0), against an
    ''' independent transverse Mercator series.
    ''' </summary>
    <Theory>
    <InlineData("0", "30", "0", "576109.161", "9944730.998")>
    <InlineData("0", "0", "0", "576112.040", "10000000.000")>
    <InlineData("5", "", "29.430", "575823.370", "9446392.540")>
    Public Sub GeographicToUtmReadsTheLatitudeAsTyped(degrees As String, minutes As String, seconds As String, x As String, y As String)
        Using form As FormCONVUTMGEO = OpenForm()
            form.TXTLAG.Text = degrees
            form.TXTLAM.Text = minutes
            form.TXTLAS.Text = seconds
            form.CMDCALCULA.PerformClick()
            ' X and Y are compared as one array, so a failure shows both values together.
            Assert.Equal({x, y}, {form.TXTUTMX.Text, form.TXTUTMY.Text})
        End Using
    End Sub

    <Fact>
    Public Sub UtmToGeographicOnTheSampleWithConvergenceAndScaleFactorAboutTheChosenMeridian()
        Using form As FormCONVUTMGEO = OpenForm()
            ' Index 1 is the "UTM -> Geografica" direction, as the text read back in the command
            ' tests shows.
            form.ComboBox1.SelectedIndex = 1
            form.CMDCALCULA.PerformClick()
            Assert.Equal({"42", "26", "36.427", "W"}, {form.TXTLOG.Text, form.TXTLOM.Text, form.TXTLOS.Text, form.ComboBox5.Text})
            Assert.Equal({"22", "52", "31.358", "S"}, {form.TXTLAG.Text, form.TXTLAM.Text, form.TXTLAS.Text, form.ComboBox6.Text})
            Assert.Contains("Convergência Meridiana = -0°59'37.687""", form.RTCONV.Text)
            Assert.Contains("Fator de Escala K = 1.00044523", form.RTCONV.Text)
            ' A northing of 10000000 lies on the equator, so the latitude must come back as
            ' exactly 0, 0 and "00.000", while the longitude still moves with the easting.
            form.TXTUTMY.Text = "10000000"
            form.CMDCALCULA.PerformClick()
            Assert.Equal({"42", "38", "36.403", "0", "0", "00.000"}, {form.TXTLOG.Text, form.TXTLOM.Text, form.TXTLOS.Text, form.TXTLAG.Text, form.TXTLAM.Text, form.TXTLAS.Text})
        End Using
    End Sub

    <Fact>
    Public Sub ZoneFollowsTheChosenCentralMeridian()
        Using form As FormCONVUTMGEO = OpenForm()
            Assert.Equal("45", form.ComboBox7.Text)
            Assert.Equal("23", form.TXTFUSO.Text)
            ' The zone is recomputed when the meridian combo changes, without CALCULA; picking the
            ' first meridian east of Greenwich must give zone 36.
            form.ComboBox3.Text = "E"
            form.ComboBox7.SelectedIndex = 0
            Assert.Equal("36", form.TXTFUSO.Text)
        End Using
    End Sub

    <Theory>
    <InlineData(True)>
    <InlineData(False)>
    Public Sub SairSavesTipo0AndCloses(keyExists As Boolean)
        SaveTipo(2)
        ' With False the key is removed first, so SAIR must create it as well as overwrite the 2
        ' stored above.
        If Not keyExists Then Registry.CurrentUser.DeleteSubKeyTree(MICREG)
        Using form As FormCONVUTMGEO = OpenForm()
            form.CMDSAIR.PerformClick()
            Assert.False(form.Visible)
        End Using
        Using key As RegistryKey = Registry.CurrentUser.OpenSubKey(MICREG)
            Assert.Equal(0, key.GetValue("VXTIPO"))
        End Using
    End Sub

    ''' <summary>
    ''' Runs the command as the stand-in CAD does, with the given text typed at its prompts; each time
    ''' the form shows, the next answer runs on it.
    ''' </summary>
    Private Shared Function RunCommand(typed As String, ParamArray answers() As Action(Of FormCONVUTMGEO)) As List(Of Form)
        Host.Load(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "CONVUTMGEO.dll"))
        Console.SetIn(New StringReader(typed))
        ' Each answer is wrapped to take a Form, which is converted to FormCONVUTMGEO when it is
        ' passed on.
        Using windows As New ModalWindows(answers.Select(Function(a) New Action(Of Form)(Sub(f) a(f))).ToArray())
            Assert.True(Host.Run("CONVUTMGEO"))
            Return windows.Seen
        End Using
    End Function

    <Fact>
    Public Sub IndicarReopensTheFormWithTheTypedPointUntilAPromptIsCancelled()
        Dim point() As String = Nothing
        Dim shown As List(Of Form) = RunCommand("762300,7468000" & vbLf & vbLf,
            Sub(form)
                form.ComboBox1.SelectedIndex = 1
                form.BTINDIPT.PerformClick()
            End Sub,
            Sub(form)
                point = {form.ComboBox1.Text, form.TXTUTMX.Text, form.TXTUTMY.Text}
                form.BTINDIPT.PerformClick()
            End Sub)
        ' The typed point reopens the form once; on the second INDIPT the prompt reads the empty
        ' line, which does not split into two numbers, so the command leaves its loop.
        Assert.Equal(2, shown.Count)
        Assert.Equal({"UTM -> Geografica", "762300.000", "7468000.000"}, point)
    End Sub

    <Fact>
    Public Sub MarcarDrawsTheComputedPointAndSelecionarPicksItBack()
        Dim stdout As TextWriter = Console.Out
        Dim drawing As New StringWriter
        Console.SetOut(drawing)
        Try
            RunCommand("", Sub(form)
                               form.CMDCALCULA.PerformClick()
                               form.BTMARCAPT.PerformClick()
                           End Sub)
        Finally
            Console.SetOut(stdout)
        End Try
        Dim listed As Match = Regex.Match(drawing.ToString(), "(\d+): Ponto \(575819\.517,9442707\.661,0\)")
        Assert.True(listed.Success, drawing.ToString())

        Dim point() As String = Nothing
        RunCommand(listed.Groups(1).Value & vbLf,
            Sub(form)
                form.ComboBox1.SelectedIndex = 1
                form.BTSELEPT.PerformClick()
            End Sub,
            Sub(form)
                point = {form.ComboBox1.Text, form.TXTUTMX.Text, form.TXTUTMY.Text}
                ' SAIR stores XTIPO 0, which the command's Case Else turns into an exit, so no
                ' third window appears.
                form.CMDSAIR.PerformClick()
            End Sub)
        Assert.Equal({"UTM -> Geografica", "575819.517", "9442707.661"}, point)
    End Sub

End Class
