''' <summary>
''' Holds the state the forms share: the current parcel code, the XRETCOD outcome, folder prefixes
''' and registry paths. Two helpers format numbers in pt-BR style.
''' </summary>
Public Module ModMEMORIALINCRA
    Public XCPJ, LINHA As String
    Public K_MICREG, K_MEMREG As Microsoft.Win32.RegistryKey
    Public FLAGOK As Boolean

    'Variáveis da Barra
    Public XCODIGO, XCODIGOI As String
    Public XRETCOD As Integer
    Public XARQ, XARQ1, XARQ2 As String
    ''' <summary>
    ''' XDRV is joined directly to "SIGEF\", so it must end with a path separator.
    ''' </summary>
    Public XDRV, XDRVT, XCADV As String
    Public I As Integer
    '------------------------
    'REGISTRO DO PROGRAMA
    '------------------------
    Public MICREG As String = "Software\Valnero"
    '------------------------
    '------------------------
    'REGISTRO DO MEMORIALINCRA
    Public MEMREG As String = "Software\Valnero\MEMORIALINCRA"
    '------------------------
    '------------------------
    'Variáveis da MEMORIALINCRA
    Public X01, X02, X03, X04, X05, X06, X07, X08, X09, X10, X11, X12, X13, X14, X15, X16, X17, X18, X19, X20,
        X21, X22, X23, X23A, X23B, X24, X25, X26, X27, X28, X29, X30, X31, X32, X33, X34, X35, X36, X37, X38, X39, X40,
        X41, X42, X43, X44, X45, X46, X47, X48, X49, X50,
        X51, X52, X53, X54, X55, X56, X57, X58, X59, X60,
        X61, X62, X63, X64, X65, X66, X67, X68, X69, X70,
        X71, X72, X73, X74, X75, X76, X77, X78, X79, X80,
        X81, X82, X83, X84, X85, X86, X87, X88, X89, X90 As String
    Public XMODDOC As String
    Public XMODXLS As String

    'Variáveis GLOBAIS
    Function CONVNUMMIL(VV As Double, DD As Integer) As String
        ' Example: CONVNUMMIL(1235877.643, 2) gives "1.235.877,64".
        Dim NS As Globalization.CultureInfo = Globalization.CultureInfo.CreateSpecificCulture("pt-BR")
        CONVNUMMIL = VV.ToString("N" & DD, NS)
    End Function

    Function CONVSTRMIL(VV As String, DD As Integer) As String
        'ex : CONVSTRMIL("1.235.877,64",3)
        Dim NS As Globalization.CultureInfo = Globalization.CultureInfo.CreateSpecificCulture("pt-BR")
        ' Val reads '.' as the decimal point in any culture and stops at the first character it
        ' cannot use. So CONVSTRMIL("1234.5", 2) gives "1.234,50".
        CONVSTRMIL = Val(VV).ToString("N" & DD, NS)
    End Function

End Module
