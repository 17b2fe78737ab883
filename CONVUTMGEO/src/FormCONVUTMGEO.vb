' Converts points between geographic coordinates (degrees, minutes and seconds with hemisphere
' letters) and UTM easting/northing on one of four ellipsoids, and for the UTM-to-geographic
' direction also reports meridian convergence and the point scale factor. Load fills the combo
' boxes, reads persisted values through LE_VAR_REGX and, for a stored XTIPO of 1 or 2, opens in
' the inverse mode with the stored X/Y. CMDCALCULA dispatches on ICONV: the forward path runs
' CALCULA_GEOUTM on the text boxes, and the inverse path runs CALCULA_UTMGEO, which fills
' VVLATDEC/VVLONDEC for CALCULA_CONVERGENCIA_FATORDEESCALA to read afterwards. FLAGCALCULA is
' raised while results are written so the UTM TextChanged handlers do not blank the geographic
' boxes, and the point and exit buttons set XTIPO, persist it with GR_VAR_REGX and close.
Option Strict Off
Option Explicit On
Imports Microsoft.Win32

Partial Public Class FormCONVUTMGEO
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Radians-to-degrees constant for the two conversion routines; set at load and reassigned to
    ''' 4·atan(1) by DEGGMS and GMSDEG.
    ''' </summary>
    Dim PI As Double
    Dim XFATORESCALA As String

    ''' <summary>
    ''' Display arrays whose indexes are the values the code tests: index 0 is geographic-to-UTM and
    ''' 1 is UTM-to-geographic, matching the ICONV branches.
    ''' </summary>
    Dim XLCONV(1) As String
    ''' <summary>
    ''' The order here is the IDATUM index that both conversion routines use to pick the semi-axes
    ''' (0 to 3); reordering it changes which ellipsoid each entry computes with.
    ''' </summary>
    Dim XLDATUM(3) As String
    ''' <summary>
    ''' Both this array and XLEW are loaded into two combo boxes each, and the routines compare the
    ''' selected text to the literal letters N, S, E and W.
    ''' </summary>
    Dim XLNS(1) As String
    Dim XLEW(1) As String
    ''' <summary>
    ''' Central meridian magnitudes in degrees, 6 apart; the sign comes from the E/W letter in
    ''' ComboBox3.
    ''' </summary>
    Dim XLMC(7) As String

    ''' <summary>
    ''' Selected conversion direction, kept in step with ComboBox1 by its TextChanged handler and
    ''' read by CMDCALCULA_Click.
    ''' </summary>
    Dim ICONV As Short
    ''' <summary>
    ''' Ellipsoid index kept in step with ComboBox2; the forward routine reads it directly and the
    ''' inverse routine receives it as an argument.
    ''' </summary>
    Dim IDATUM As Short
    ''' <summary>
    ''' IMC, IHE, ILX and ILY hold the selected indexes of ComboBox3, 4, 5 and 6; the conversions
    ''' themselves read those combos' text.
    ''' </summary>
    Dim IMC As Short
    Dim IHE As Short
    Dim ILX As Short
    Dim ILY As Short

    ''' <summary>
    ''' True only while a routine is writing results into text boxes, so TXTUTMX/TXTUTMY TextChanged
    ''' does not clear the geographic fields mid-calculation.
    ''' </summary>
    Dim FLAGCALCULA As Boolean


    ''' <summary>
    ''' Signed decimal degrees produced by CALCULA_UTMGEO (south and west negative) and passed on to
    ''' the convergence routine.
    ''' </summary>
    Dim VVLATDEC As Double
    Dim VVLONDEC As Double

    ''' <summary>
    ''' Hemisphere letters captured from ComboBox4 and ComboBox3 just before the inverse conversion.
    ''' </summary>
    Dim VVNS As String
    Dim VVEW As String
    ''' <summary>
    ''' Convergence text (sign, degrees, minutes, seconds) and scale-factor text built for the
    ''' report.
    ''' </summary>
    Dim VVCM As String
    Dim VVFE As String
    ''' <summary>
    ''' The ...GMS1 strings end with the hemisphere letter; the ...GMS2 strings carry a leading
    ''' minus for S or W instead.
    ''' </summary>
    Dim VVLATGMS1 As String
    Dim VVLATGMS2 As String
    Dim VVLONGMS1 As String
    Dim VVLONGMS2 As String


    ''' <summary>
    ''' Builds the combo lists, selects defaults and then applies persisted state; several
    ''' assignments fire change handlers, so the order of steps matters.
    ''' </summary>
    Private Sub CONVUTMGEO_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        FLAGCALCULA = False

        XLCONV(0) = "Geografica -> UTM"
        XLCONV(1) = "UTM -> Geografica"
        ICONV = 0
        ComboBox1.Items.AddRange(XLCONV)
        ' Setting the index fires ComboBox1_TextChanged, which enables the geographic inputs and
        ' fills the sample coordinates.
        ComboBox1.SelectedIndex = ICONV

        XLDATUM(0) = "SAD-69"
        XLDATUM(1) = "Córrego Alegre"
        XLDATUM(2) = "WGS-84"
        XLDATUM(3) = "SIRGAS2000"
        ' Default is SIRGAS2000; ComboBox2_TextChanged copies the index back into IDATUM.
        IDATUM = 3
        ComboBox2.Items.AddRange(XLDATUM)
        ComboBox2.SelectedIndex = IDATUM

        XLNS(0) = "N"
        XLNS(1) = "S"
        IHE = 1
        ComboBox4.Items.AddRange(XLNS)
        ComboBox4.SelectedIndex = IHE

        XLEW(0) = "E"
        XLEW(1) = "W"
        IMC = 1
        ComboBox3.Items.AddRange(XLEW)
        ' ComboBox3 must hold W before ComboBox7 changes, because the zone calculation in
        ' ComboBox7_SelectedIndexChanged reads its letter.
        ComboBox3.SelectedIndex = IMC

        XLMC(0) = "33"
        XLMC(1) = "39"
        XLMC(2) = "45"
        XLMC(3) = "51"
        XLMC(4) = "57"
        XLMC(5) = "63"
        XLMC(6) = "69"
        XLMC(7) = "75"
        ComboBox7.Items.AddRange(XLMC)
        ' With W already chosen, a selection of 45 gives XMC = -45 and TXTFUSO = Int(-7.5) + 31 =
        ' -8 + 31 = 23.
        ComboBox7.Text = "45"

        PI = 3.14159265358979

        IHE = 1
        ComboBox4.Text = XLNS(IHE)

        ' Geographic input defaults to W longitude and S latitude.
        ILX = 1
        ILY = 1
        ComboBox5.Items.AddRange(XLEW)
        ComboBox6.Items.AddRange(XLNS)
        ComboBox5.SelectedIndex = ILX
        ComboBox6.SelectedIndex = ILY

        ' Loads XTIPO, XUTMX and XUTMY from the registry.
        LE_VAR_REGX()

        ' XTIPO 1 and 2 come from BTSELEPT and BTINDIPT; switching the mode fills TXTUTMX/TXTUTMY
        ' with sample values, so the stored X/Y must be written after that switch or they would be
        ' overwritten.
        If XTIPO = 1 Or XTIPO = 2 Then
            ICONV = 1
            ComboBox1.SelectedIndex = ICONV
            TXTUTMX.Text = XUTMX
            TXTUTMY.Text = XUTMY
        End If


    End Sub

    ''' <summary>
    ''' Switches the form between the two directions: enables the input side, hides or shows the
    ''' hemisphere and meridian selectors used only by the inverse, and loads sample inputs.
    ''' </summary>
    Private Sub ComboBox1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ComboBox1.TextChanged
        ' Any earlier report is discarded because it belonged to the other direction.
        RTCONV.Text = ""
        ICONV = ComboBox1.SelectedIndex
        If ICONV = 0 Then 'Geografia para UTM
            TXTLOG.Enabled = True
            TXTLAG.Enabled = True
            TXTLOM.Enabled = True
            TXTLAM.Enabled = True
            TXTLOS.Enabled = True
            TXTLAS.Enabled = True
            ComboBox5.Enabled = True
            ComboBox6.Enabled = True


            LBLCONV0A.Visible = True
            LBLCONV0B.Visible = True

            TXTUTMX.Enabled = False
            TXTUTMY.Enabled = False

            LBLCONV1A.Visible = False
            LBLCONV1B.Visible = False

            LBLHEMISFERIO.Visible = False
            LBLMERIDIANO.Visible = False

            ComboBox7.Visible = False

            ComboBox3.Visible = False
            ComboBox4.Visible = False
            ' The point buttons belong to the inverse mode; BTMARCAPT is enabled only after a
            ' forward calculation in CMDCALCULA_Click.
            BTSELEPT.Enabled = False
            BTINDIPT.Enabled = False
            BTMARCAPT.Enabled = False

            ' When the text actually changes, clearing the UTM boxes fires their TextChanged
            ' handlers, which with FLAGCALCULA False blank the geographic boxes and combos 5 and
            ' 6; the sample geographic values are therefore written after this.
            TXTUTMX.Text = ""
            TXTUTMY.Text = ""
            ' Sample point 38°18'57.660" and 5°2'29.430"; the hemisphere comes from
            ' ComboBox5/ComboBox6, not from these boxes.
            TXTLOG.Text = "38"
            TXTLOM.Text = "18"
            TXTLOS.Text = "57.660"
            TXTLAG.Text = "5"
            TXTLAM.Text = "2"
            TXTLAS.Text = "29.430"

            TXTLOG.Focus()

        End If

        If ICONV = 1 Then 'UTM para Geografico

            TXTLOG.Enabled = False
            TXTLAG.Enabled = False
            TXTLOM.Enabled = False
            TXTLAM.Enabled = False
            TXTLOS.Enabled = False
            TXTLAS.Enabled = False
            ComboBox5.Enabled = False
            ComboBox6.Enabled = False

            LBLCONV0A.Visible = False
            LBLCONV0B.Visible = False

            TXTUTMX.Enabled = True
            TXTUTMY.Enabled = True


            LBLCONV1A.Visible = True
            LBLCONV1B.Visible = True

            LBLHEMISFERIO.Visible = True
            LBLMERIDIANO.Visible = True

            ComboBox7.Visible = True

            ComboBox3.Visible = True
            ComboBox4.Visible = True
            BTSELEPT.Enabled = True
            BTINDIPT.Enabled = True
            ' In inverse mode BTMARCAPT stays disabled, since only the forward path enables it.
            BTMARCAPT.Enabled = False

            ' Sample easting/northing; writing them fires TextChanged and blanks the geographic
            ' outputs of any earlier run.
            TXTUTMX.Text = "762300.000"
            TXTUTMY.Text = "7468000.000"
            TXTUTMX.Focus()

        End If

    End Sub


    ''' <summary>
    ''' Runs the conversion for the current ICONV; the inverse path also appends convergence and
    ''' scale factor to the report.
    ''' </summary>
    Private Sub CMDCALCULA_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CMDCALCULA.Click

        'Calcula GeoUTM
        If ICONV = 0 Then
            CALCULA_GEOUTM()
            ' Marking a point is allowed only once forward results exist.
            BTMARCAPT.Enabled = True
        End If

        'Calcula UTMGeo
        If ICONV = 1 Then
            ' Hemisphere letters are read as text, so the routines see exactly N/S and E/W from
            ' the lists.
            VVNS = ComboBox4.Text
            VVEW = ComboBox3.Text
            ' Northing (TXTUTMY) is passed before easting (TXTUTMX); Val reads the leading number,
            ' and Fix drops any fraction of the meridian.
            CALCULA_UTMGEO(IDATUM, Val(TXTUTMY.Text), Val(TXTUTMX.Text), Fix(Val(ComboBox7.Text)), VVNS, VVEW)
            ' Must follow the inverse conversion, because it uses the VVLATDEC/VVLONDEC values
            ' that call has just set.
            CALCULA_CONVERGENCIA_FATORDEESCALA(VVLATDEC, VVLONDEC, VVNS, VVEW)
        End If

    End Sub



    ''' <summary>
    ''' Inverse transverse Mercator: normalizes easting/northing by k0·A, strips the ellipsoidal
    ''' harmonics with series in the third flattening n, recovers the conformal latitude, refines
    ''' the geodetic latitude by Newton steps, then writes DMS boxes, shared VV fields and the first
    ''' part of the report.
    ''' </summary>
    Private Sub CALCULA_UTMGEO(ByVal XIDATUM As Integer, ByVal XUTMN As Double, ByVal XUTME As Double, ByVal XMC As Integer, ByVal XNS As String, ByVal XEW As String)

        'Initialize
        Dim MC As Integer
        Dim LONGITUDE, LATITUDE As Double

        ' Signed central meridian: 45 with W becomes -45.
        MC = XMC
        If XEW = "W" Then
            MC = MC * -1
        End If

        ' Text other than N or S leaves ESTNO at 0, which takes the southern branch of the
        ' northing normalization below.
        Dim ESTNO As Integer
        If XNS = "N" Then
            ESTNO = 1
        End If
        If XNS = "S" Then
            ESTNO = -1
        End If

        ' Semi-axes in metres per IDATUM; an index outside 0 to 3 leaves both at 0 and the later
        ' ratios become NaN.
        Dim XSemimajorAxis As Double
        Dim XSemiminorAxis As Double
        If XIDATUM = 0 Then
            XSemimajorAxis = 6378160
            XSemiminorAxis = 6356774.71919531
        End If
        If XIDATUM = 1 Then
            XSemimajorAxis = 6378388
            XSemiminorAxis = 6356911.94612795
        End If
        If XIDATUM = 2 Then
            XSemimajorAxis = 6378137
            XSemiminorAxis = 6356752.31424518#
        End If
        If XIDATUM = 3 Then
            XSemimajorAxis = 6378137
            XSemiminorAxis = 6356752.31414036#
        End If

        Dim ZEccentricityE As Double

        ' First eccentricity e = sqrt(1 − (b/a)²).
        ZEccentricityE = Math.Sqrt(1.0# - Math.Pow(XSemiminorAxis / XSemimajorAxis, 2.0#))

        Dim ZScaleFactorK0 As Double
        Dim ZE0 As Double
        Dim ZXI, ZReducedFactor0 As Double
        Dim ZThirdFlatteningN As Double

        ' UTM central scale factor and false easting in metres.
        ZScaleFactorK0 = 0.9996

        ZE0 = 500000.0#

        ' Third flattening n = (a − b)/(a + b), about 0.00168 for the WGS-84 axes.
        ZThirdFlatteningN = (XSemimajorAxis - XSemiminorAxis) / (XSemimajorAxis + XSemiminorAxis)


        ' Rectifying radius A = a/(1+n)·(1 + n²/4 + n⁴/64 + n⁶/256 + 25n⁸/16384 + 49n¹⁰/65536),
        ' about 6,367,449 m for WGS-84; k0·A converts between metres and the normalized plane.
        ZReducedFactor0 = XSemimajorAxis / (1.0# + ZThirdFlatteningN) * (1.0# + 0.25 * Math.Pow(ZThirdFlatteningN, 2.0#) + 0.015625 * Math.Pow(ZThirdFlatteningN, 4.0#) + _
            0.00390625 * Math.Pow(ZThirdFlatteningN, 6.0#) + 0.00152587890625 * Math.Pow(ZThirdFlatteningN, 8.0#) + 0.0007476806640625 * Math.Pow(ZThirdFlatteningN, 10.0#))


        Dim ZReducedConstant2, ZReducedConstant4 As Double
        Dim ZReducedConstant6, ZReducedConstant8 As Double
        Dim ZReducedConstant10, ZReducedConstant12 As Double
        Dim ZReducedConstant14 As Double

        ' Coefficients of the inverse series, used to remove the 2nd to 14th harmonics from (ξ,
        ' η); they differ from the forward coefficients in CALCULA_GEOUTM except for the leading
        ' n/2 term.
        ZReducedConstant2 = 1.0# / 2.0# * ZThirdFlatteningN - 2.0# / 3.0# * Math.Pow(ZThirdFlatteningN, 2.0#) + _
            37.0# / 96.0# * Math.Pow(ZThirdFlatteningN, 3.0#) - 1.0# / 360.0# * Math.Pow(ZThirdFlatteningN, 4.0#) - _
            0.158203125 * Math.Pow(ZThirdFlatteningN, 5.0#) + 0.15905919312169312 * Math.Pow(ZThirdFlatteningN, 6.0#) - _
            0.13967600343088624 * Math.Pow(ZThirdFlatteningN, 7.0#) + 0.11728137696050643 * Math.Pow(ZThirdFlatteningN, 8.0#) - _
            0.07564682993845204 * Math.Pow(ZThirdFlatteningN, 9.0#) + 0.031220110524583594 * Math.Pow(ZThirdFlatteningN, 10.0#)

        ZReducedConstant4 = 1.0# / 48.0# * Math.Pow(ZThirdFlatteningN, 2.0#) + 1.0# / 15.0# * Math.Pow(ZThirdFlatteningN, 3.0#) - _
            437.0# / 1440.0# * Math.Pow(ZThirdFlatteningN, 4.0#) + 46.0# / 105.0# * Math.Pow(ZThirdFlatteningN, 5.0#) - _
            0.2890188388723545 * Math.Pow(ZThirdFlatteningN, 6.0#) + 0.04285796957671958 * Math.Pow(ZThirdFlatteningN, 7.0#) + _
            0.07104472954787625 * Math.Pow(ZThirdFlatteningN, 8.0#) - 0.0825257127682723 * Math.Pow(ZThirdFlatteningN, 9.0#) + _
            0.10655334542825998 * Math.Pow(ZThirdFlatteningN, 10.0#)

        ZReducedConstant6 = 17.0# / 480.0# * Math.Pow(ZThirdFlatteningN, 3.0#) - 37.0# / 840.0# * Math.Pow(ZThirdFlatteningN, 4.0#) - _
            0.046651785714285715 * Math.Pow(ZThirdFlatteningN, 5.0#) + 0.06138668430335097 * Math.Pow(ZThirdFlatteningN, 6.0#) + _
            0.15952069210207231 * Math.Pow(ZThirdFlatteningN, 7.0#) - 0.3639893916847042 * Math.Pow(ZThirdFlatteningN, 8.0#) + _
            0.26628241074442655 * Math.Pow(ZThirdFlatteningN, 9.0#) - 0.04074740799829801 * Math.Pow(ZThirdFlatteningN, 10.0#)

        ZReducedConstant8 = 4397.0# / 161280.0# * Math.Pow(ZThirdFlatteningN, 4.0#) - 11.0# / 504.0# * Math.Pow(ZThirdFlatteningN, 5.0#) - _
            0.11439745921516754 * Math.Pow(ZThirdFlatteningN, 6.0#) + 0.1869933461600128 * Math.Pow(ZThirdFlatteningN, 7.0#) + _
            0.042295589017865495 * Math.Pow(ZThirdFlatteningN, 8.0#) - 0.24099671496199274 * Math.Pow(ZThirdFlatteningN, 9.0#) - _
            0.017036401873367607 * Math.Pow(ZThirdFlatteningN, 10.0#)

        ZReducedConstant10 = 4583.0# / 161280.0# * Math.Pow(ZThirdFlatteningN, 5.0#) - 108847.0# / 3991680.0# * Math.Pow(ZThirdFlatteningN, 6.0#) - _
            0.1253518412047058 * Math.Pow(ZThirdFlatteningN, 7.0#) + 0.1838313515830877 * Math.Pow(ZThirdFlatteningN, 8.0#) + _
            0.20204924280973116 * Math.Pow(ZThirdFlatteningN, 9.0#) - 0.5153270518502853 * Math.Pow(ZThirdFlatteningN, 10.0#)

        ZReducedConstant12 = 0.03233083094085698 * Math.Pow(ZThirdFlatteningN, 6.0#) - 0.031533210231126894 * Math.Pow(ZThirdFlatteningN, 7.0#) - _
            0.17070029912733595 * Math.Pow(ZThirdFlatteningN, 8.0#) + 0.2501531511367821 * Math.Pow(ZThirdFlatteningN, 9.0#) + _
            0.3279611048084538 * Math.Pow(ZThirdFlatteningN, 10.0#)

        ZReducedConstant14 = 0.03973552796306703 * Math.Pow(ZThirdFlatteningN, 7.0#) - 0.03993272440972094 * Math.Pow(ZThirdFlatteningN, 8.0#) - _
            0.23917275861375797 * Math.Pow(ZThirdFlatteningN, 9.0#) + 0.34215442318796035 * Math.Pow(ZThirdFlatteningN, 10.0#)

        ' // Calculate ZXI
        If ESTNO = 1 Then
            ' ξ is the normalized northing; in the south the 10,000,000 m false northing is
            ' removed first, so ξ stays positive and the sign is applied at the end. Sample:
            ' (10,000,000 − 7,468,000)/(0.9996·6,367,449) ≈ 0.398 rad.
            ZXI = XUTMN / (ZScaleFactorK0 * ZReducedFactor0)
        Else
            ZXI = (10000000.0# - XUTMN) / (ZScaleFactorK0 * ZReducedFactor0)
        End If


        Dim ZETA As Double
        ' η is the normalized distance east of the central meridian; the sample 762,300 gives
        ' 262,300/6,364,902 ≈ 0.0412.
        ZETA = (XUTME - ZE0) / (ZScaleFactorK0 * ZReducedFactor0)


        ' // First compute the latitude PHI-Prime
        Dim ZXIPrime, ZETAPrime As Double
        ' ξ′ and η′ are the coordinates on the sphere after subtracting the harmonic series.
        ZXIPrime = ZXI - (ZReducedConstant2 * Math.Sin(2.0# * ZXI) * Math.Cosh(2.0# * ZETA) + _
            ZReducedConstant4 * Math.Sin(4.0# * ZXI) * Math.Cosh(4.0# * ZETA) + ZReducedConstant6 * Math.Sin(6.0# * ZXI) * Math.Cosh(6.0# * ZETA) + _
            ZReducedConstant8 * Math.Sin(8.0# * ZXI) * Math.Cosh(8.0# * ZETA) + ZReducedConstant10 * Math.Sin(10.0# * ZXI) * Math.Cosh(10.0# * ZETA) + _
            ZReducedConstant12 * Math.Sin(12.0# * ZXI) * Math.Cosh(12.0# * ZETA) + ZReducedConstant14 * Math.Sin(14.0# * ZXI) * Math.Cosh(14.0# * ZETA))

        ZETAPrime = ZETA - (ZReducedConstant2 * Math.Cos(2.0# * ZXI) * Math.Sinh(2.0# * ZETA) + _
            ZReducedConstant4 * Math.Cos(4.0# * ZXI) * Math.Sinh(4.0# * ZETA) + ZReducedConstant6 * Math.Cos(6.0# * ZXI) * Math.Sinh(6.0# * ZETA) + _
            ZReducedConstant8 * Math.Cos(8.0# * ZXI) * Math.Sinh(8.0# * ZETA) + ZReducedConstant10 * Math.Cos(10.0# * ZXI) * Math.Sinh(10.0# * ZETA) + _
            ZReducedConstant12 * Math.Cos(12.0# * ZXI) * Math.Sinh(12.0# * ZETA) + ZReducedConstant14 * Math.Cos(14.0# * ZXI) * Math.Sinh(14.0# * ZETA))

        Dim ZTanConformal As Double
        ' Tangent of the conformal latitude, τ′ = sin ξ′ / sqrt(sinh² η′ + cos² ξ′); it seeds the
        ' Newton solution below.
        ZTanConformal = Math.Sin(ZXIPrime) / Math.Sqrt(Math.Pow(Math.Sinh(ZETAPrime), 2.0#) + Math.Pow(Math.Cos(ZXIPrime), 2.0#))

        Dim ZLAMBDA_ZLC As Double
        ' Longitude offset from the central meridian in radians; its sign follows η, so points
        ' east of the meridian give a positive offset.
        ZLAMBDA_ZLC = Math.Atan(Math.Sinh(ZETAPrime) / Math.Cos(ZXIPrime))

        Dim PSI0, PSI1, PSI2, PSI3, PSI4, PSI5, PSI6 As Double
        Dim PSI0_Pr, PSI1_Pr, PSI2_Pr, PSI3_Pr, PSI4_Pr, PSI5_Pr As Double
        Dim ZNewtonResidual As Double

        PSI0 = ZTanConformal
        ' Newton iteration solves for tau = tan(latitude) from tau' = tan(conformal latitude),
        ' with sigma = sinh(e*atanh(e*tau/sqrt(1+tau^2))) and tau' = tau*sqrt(1+sigma^2) -
        ' sigma*sqrt(1+tau^2). There are seven fixed steps (PSI1 to PSI7) with no
        ' convergence test, and the first guess is tau' itself.
        PSI0_Pr = Math.Sinh(ZEccentricityE * ATanH(ZEccentricityE * PSI0 / Math.Sqrt(1.0# + Math.Pow(PSI0, 2.0#))))
        ' Residual f(τ) = τ·sqrt(1+σ²) − σ·sqrt(1+τ²) − τ′ for the current estimate.
        ZNewtonResidual = PSI0 * Math.Sqrt(1.0# + Math.Pow(PSI0_Pr, 2.0#)) - PSI0_Pr * Math.Sqrt(1.0# + Math.Pow(PSI0, 2.0#)) - ZTanConformal
        ' Newton update: the residual is divided by dτ′/dτ = (sqrt((1+σ²)(1+τ²)) −
        ' στ)·(1−e²)·sqrt(1+τ²)/(1+(1−e²)τ²).
        PSI1 = PSI0 - ZNewtonResidual / ((Math.Sqrt((1.0# + Math.Pow(PSI0_Pr, 2.0#)) * (1.0# + Math.Pow(PSI0, 2.0#))) - PSI0_Pr * PSI0) * _
            (1.0# - Math.Pow(ZEccentricityE, 2.0#)) * Math.Sqrt(1.0# + Math.Pow(PSI0, 2.0#)) / _
            (1.0# + (1.0# - Math.Pow(ZEccentricityE, 2.0#)) * Math.Pow(PSI0, 2.0#)))

        PSI1_Pr = Math.Sinh(ZEccentricityE * ATanH(ZEccentricityE * PSI1 / Math.Sqrt(1.0# + Math.Pow(PSI1, 2.0#))))
        ZNewtonResidual = PSI1 * Math.Sqrt(1.0# + Math.Pow(PSI1_Pr, 2.0#)) - PSI1_Pr * Math.Sqrt(1.0# + Math.Pow(PSI1, 2.0#)) - ZTanConformal

        PSI2 = PSI1 - ZNewtonResidual / ((Math.Sqrt((1.0# + Math.Pow(PSI1_Pr, 2.0#)) * (1.0# + Math.Pow(PSI1, 2.0#))) - PSI1_Pr * PSI1) * _
            (1.0# - Math.Pow(ZEccentricityE, 2.0#)) * Math.Sqrt(1.0# + Math.Pow(PSI1, 2.0#)) / _
            (1.0# + (1.0# - Math.Pow(ZEccentricityE, 2.0#)) * Math.Pow(PSI1, 2.0#)))

        PSI2_Pr = Math.Sinh(ZEccentricityE * ATanH(ZEccentricityE * PSI2 / Math.Sqrt(1.0# + Math.Pow(PSI2, 2.0#))))
        ZNewtonResidual = PSI2 * Math.Sqrt(1.0# + Math.Pow(PSI2_Pr, 2.0#)) - PSI2_Pr * Math.Sqrt(1.0# + Math.Pow(PSI2, 2.0#)) - ZTanConformal

        PSI3 = PSI2 - ZNewtonResidual / ((Math.Sqrt((1.0# + Math.Pow(PSI2_Pr, 2.0#)) * (1.0# + Math.Pow(PSI2, 2.0#))) - PSI2_Pr * PSI2) * _
            (1.0# - Math.Pow(ZEccentricityE, 2.0#)) * Math.Sqrt(1.0# + Math.Pow(PSI2, 2.0#)) / _
            (1.0# + (1.0# - Math.Pow(ZEccentricityE, 2.0#)) * Math.Pow(PSI2, 2.0#)))

        PSI3_Pr = Math.Sinh(ZEccentricityE * ATanH(ZEccentricityE * PSI3 / Math.Sqrt(1.0# + Math.Pow(PSI3, 2.0#))))
        ZNewtonResidual = PSI3 * Math.Sqrt(1.0# + Math.Pow(PSI3_Pr, 2.0#)) - PSI3_Pr * Math.Sqrt(1.0# + Math.Pow(PSI3, 2.0#)) - ZTanConformal

        PSI4 = PSI3 - ZNewtonResidual / ((Math.Sqrt((1.0# + Math.Pow(PSI3_Pr, 2.0#)) * (1.0# + Math.Pow(PSI3, 2.0#))) - PSI3_Pr * PSI3) * _
            (1.0# - Math.Pow(ZEccentricityE, 2.0#)) * Math.Sqrt(1.0# + Math.Pow(PSI3, 2.0#)) / _
            (1.0# + (1.0# - Math.Pow(ZEccentricityE, 2.0#)) * Math.Pow(PSI3, 2.0#)))

        PSI4_Pr = Math.Sinh(ZEccentricityE * ATanH(ZEccentricityE * PSI4 / Math.Sqrt(1.0# + Math.Pow(PSI4, 2.0#))))
        ZNewtonResidual = PSI4 * Math.Sqrt(1.0# + Math.Pow(PSI4_Pr, 2.0#)) - PSI4_Pr * Math.Sqrt(1.0# + Math.Pow(PSI4, 2.0#)) - ZTanConformal

        PSI5 = PSI4 - ZNewtonResidual / ((Math.Sqrt((1.0# + Math.Pow(PSI4_Pr, 2.0#)) * (1.0# + Math.Pow(PSI4, 2.0#))) - PSI4_Pr * PSI4) * _
            (1.0# - Math.Pow(ZEccentricityE, 2.0#)) * Math.Sqrt(1.0# + Math.Pow(PSI4, 2.0#)) / _
            (1.0# + (1.0# - Math.Pow(ZEccentricityE, 2.0#)) * Math.Pow(PSI4, 2.0#)))

        PSI5_Pr = Math.Sinh(ZEccentricityE * ATanH(ZEccentricityE * PSI5 / Math.Sqrt(1.0# + Math.Pow(PSI5, 2.0#))))
        ZNewtonResidual = PSI5 * Math.Sqrt(1.0# + Math.Pow(PSI5_Pr, 2.0#)) - PSI5_Pr * Math.Sqrt(1.0# + Math.Pow(PSI5, 2.0#)) - ZTanConformal

        PSI6 = PSI5 - ZNewtonResidual / ((Math.Sqrt((1.0# + Math.Pow(PSI5_Pr, 2.0#)) * (1.0# + Math.Pow(PSI5, 2.0#))) - PSI5_Pr * PSI5) * _
            (1.0# - Math.Pow(ZEccentricityE, 2.0#)) * Math.Sqrt(1.0# + Math.Pow(PSI5, 2.0#)) / _
            (1.0# + (1.0# - Math.Pow(ZEccentricityE, 2.0#)) * Math.Pow(PSI5, 2.0#)))

        Dim LAMBDA As Double
        ' Converts the longitude offset to degrees; it does not depend on the latitude iteration
        ' around it.
        LAMBDA = ZLAMBDA_ZLC * 180.0# / PI

        Dim PSI6_Pr, PSI7 As Double
        PSI6_Pr = Math.Sinh(ZEccentricityE * ATanH(ZEccentricityE * PSI6 / Math.Sqrt(1.0# + Math.Pow(PSI6, 2.0#))))
        ZNewtonResidual = PSI6 * Math.Sqrt(1.0# + Math.Pow(PSI6_Pr, 2.0#)) - PSI6_Pr * Math.Sqrt(1.0# + Math.Pow(PSI6, 2.0#)) - ZTanConformal

        PSI7 = PSI6 - ZNewtonResidual / ((Math.Sqrt((1.0# + Math.Pow(PSI6_Pr, 2.0#)) * (1.0# + Math.Pow(PSI6, 2.0#))) - PSI6_Pr * PSI6) * _
            (1.0# - Math.Pow(ZEccentricityE, 2.0#)) * Math.Sqrt(1.0# + Math.Pow(PSI6, 2.0#)) / _
            (1.0# + (1.0# - Math.Pow(ZEccentricityE, 2.0#)) * Math.Pow(PSI6, 2.0#)))


        Dim FIATANPSI7, FIATANPSI_ABS As Double


        ' Latitude in degrees from the final estimate τ after the seven steps.
        FIATANPSI7 = Math.Atan(PSI7) * 180.0# / PI
        ' Magnitude first, then the sign from the hemisphere, because ξ was made positive for the
        ' south.
        FIATANPSI_ABS = Math.Abs(FIATANPSI7)
        If ESTNO = 1 Then 'NORTE
            LATITUDE = FIATANPSI_ABS
        Else 'SUL
            LATITUDE = -1.0# * FIATANPSI_ABS
        End If

        ' Sample: meridian -45 with an offset of about 2.56 gives a longitude near -42.44.
        LONGITUDE = MC + LAMBDA

        ' Raised while output boxes are written and lowered at the end of the routine.
        FLAGCALCULA = True

        '**************************************************************
        Dim XLAT As Double
        ' XLAT holds the longitude here and is reused for the latitude below; Fix truncates toward
        ' zero, so parts of a negative angle are negative and Math.Abs removes the sign. For
        ' -42.444: 42°, then -26.64 gives 26', then -38.4 gives 38.400".
        XLAT = LONGITUDE
        TXTLOG.Text = Math.Abs(Fix(XLAT))
        TXTLOM.Text = Math.Abs(Fix((XLAT - Fix(XLAT)) * 60.0#))
        TXTLOS.Text = Format(Math.Abs(((XLAT - Fix(XLAT)) * 60.0# - Fix((XLAT - Fix(XLAT)) * 60)) * 60.0#), "00.000")
        ' Copies the E/W letter to the geographic side so the boxes and combo agree.
        ComboBox5.Text = ComboBox3.Text

        VVLONDEC = XLAT
        ' Example results: 42°26'38.400" W and -42°26'38.400".
        VVLONGMS1 = TXTLOG.Text & "°" & TXTLOM.Text & "'" & TXTLOS.Text & ControlChars.Quote & " " & VVEW
        If VVEW = "W" Then
            VVLONGMS2 = "-" & TXTLOG.Text & "°" & TXTLOM.Text & "'" & TXTLOS.Text & ControlChars.Quote & " "
        End If
        If VVEW = "E" Then
            VVLONGMS2 = TXTLOG.Text & "°" & TXTLOM.Text & "'" & TXTLOS.Text & ControlChars.Quote & " "
        End If

        ' Assignment, not append, starts a fresh report; the convergence routine appends to it.
        RTCONV.Text = "--------------------" & vbCrLf
        RTCONV.Text = RTCONV.Text & "UTM X ......  = " & TXTUTMX.Text & vbCrLf
        RTCONV.Text = RTCONV.Text & "LONGITUDE = " & VVLONGMS1 & vbCrLf
        RTCONV.Text = RTCONV.Text & "................  = " & VVLONGMS2 & vbCrLf
        ' F10 prints ten decimals of the signed decimal degrees.
        RTCONV.Text = RTCONV.Text & "................  = " & VVLONDEC.ToString("F10") & vbCrLf

        XLAT = LATITUDE
        TXTLAG.Text = Math.Abs(Fix(XLAT))
        TXTLAM.Text = Math.Abs(Fix((XLAT - Fix(XLAT)) * 60.0#))
        TXTLAS.Text = Format(Math.Abs(((XLAT - Fix(XLAT)) * 60.0# - Fix((XLAT - Fix(XLAT)) * 60)) * 60.0#), "00.000")
        ' Copies the N/S letter to the geographic side.
        ComboBox6.Text = ComboBox4.Text
        VVLATDEC = XLAT
        VVLATGMS1 = TXTLAG.Text & "°" & TXTLAM.Text & "'" & TXTLAS.Text & ControlChars.Quote & " " & VVNS
        If VVNS = "S" Then
            VVLATGMS2 = "-" & TXTLAG.Text & "°" & TXTLAM.Text & "'" & TXTLAS.Text & ControlChars.Quote & " "
        End If
        If VVNS = "N" Then
            VVLATGMS2 = TXTLAG.Text & "°" & TXTLAM.Text & "'" & TXTLAS.Text & ControlChars.Quote & " "
        End If

        RTCONV.Text = RTCONV.Text & "--------------------" & vbCrLf
        RTCONV.Text = RTCONV.Text & "UTM Y .... = " & TXTUTMY.Text & vbCrLf
        RTCONV.Text = RTCONV.Text & "LATITUDE = " & VVLATGMS1 & vbCrLf
        RTCONV.Text = RTCONV.Text & ".............. = " & VVLATGMS2 & vbCrLf
        RTCONV.Text = RTCONV.Text & ".............. = " & VVLATDEC.ToString("F10") & vbCrLf
        RTCONV.Text = RTCONV.Text & "--------------------" & vbCrLf

        FLAGCALCULA = False
    End Sub
    ' *The following function calculates the corresponding UTM coordinates for a given Lat-Long
    ' *location.
    '#######################################################################################
    Private Sub CALCULA_GEOUTM()

        'Initialize
        Dim XGMSTXT As String
        Dim SGN, NS, SGNMC As Integer
        Dim degE, minE As Integer
        Dim degF, minF As Integer
        Dim secE, secF As Double
        Dim LON, LAT As Double
        Dim XLongZoneNo, CentralMeridian As Integer

        SGN = 1
        ' Longitude sign from ComboBox5: W is -1, anything else +1.
        If ComboBox5.Text = "W" Then  'Longitude: W = -1 / E = 1
            SGN = -1
        End If

        'Longitude    'Get Degrees, Minutes and Seconds from the txt fields
        degE = Val(TXTLOG.Text)
        degE = degE * SGN
        minE = Val(TXTLOM.Text)
        secE = Val(TXTLOS.Text)

        'Latitude
        NS = 1
        'NS = 1 :  LatLong 1 = North / -1 = South
        If ComboBox6.Text = "S" Then
            NS = -1
        End If
        degF = Val(TXTLAG.Text)
        degF = degF * NS
        minF = Val(TXTLAM.Text)
        secF = Val(TXTLAS.Text)

        ' Math.Abs ignores any sign typed in the degree box, so the combo alone decides the
        ' hemisphere. Sample: 5 + 2/60 + 29.43/3600 ≈ 5.041508, south gives -5.041508; longitude
        ' 38 + 18/60 + 57.66/3600 ≈ 38.316017, west gives -38.316017.
        LAT = (Math.Abs(degF) + (minF / 60.0# + secF / 3600.0#)) * NS
        LON = (Math.Abs(degE) + (minE / 60.0# + secE / 3600.0#)) * SGN

        Dim XLATABS, XLONABS, XLONSGN As Double
        XLATABS = Math.Abs(LAT)
        XLONABS = Math.Abs(LON)
        ' Equals LON; kept as the signed longitude used for zone selection.
        XLONSGN = XLONABS * SGN

        ' *Fuso (zona UTM) e meridiano central
        If XLONSGN < 0 Then
            XLongZoneNo = Fix((180.0# + XLONSGN) / 6.0#) + 1
        Else
            XLongZoneNo = Fix(Math.Abs(XLONSGN / 6.0#) + 31.0#)
        End If
        ' Zone 24 gives 6·24 − 183 = -39, and zone 38 gives 45.
        CentralMeridian = 6 * XLongZoneNo - 183

        Dim LongitudeDeltaFromCentralMerid As Double
        ' Magnitude of the offset from the central meridian; its side is kept in SGNMC. Sample:
        ' |-38.316 − (-39)| = 0.684, east, so SGNMC = 1.
        LongitudeDeltaFromCentralMerid = Math.Abs(XLONSGN - CentralMeridian)
        If XLONSGN > CentralMeridian Then
            SGNMC = 1
        Else
            SGNMC = -1
        End If

        ' Same semi-axis table as the inverse routine, selected by the shared IDATUM.
        Dim XSemimajorAxis As Double
        Dim XSemiminorAxis As Double
        If IDATUM = 0 Then '"SAD 1969"
            XSemimajorAxis = 6378160
            XSemiminorAxis = 6356774.71919531
        End If
        If IDATUM = 1 Then '"Córrego Alegre"
            XSemimajorAxis = 6378388
            XSemiminorAxis = 6356911.94612795
        End If
        If IDATUM = 2 Then '"WGS84"
            XSemimajorAxis = 6378137
            XSemiminorAxis = 6356752.31424518#
        End If
        If IDATUM = 3 Then '"SIRGAS2000"
            XSemimajorAxis = 6378137
            XSemiminorAxis = 6356752.31414036#
        End If

        Dim ScaleFactorK0 As Double
        ScaleFactorK0 = 0.9996

        Dim ZEccentricityE As Double
        ZEccentricityE = Math.Sqrt(1.0# - Math.Pow(XSemiminorAxis / XSemimajorAxis, 2.0#))

        Dim ThirdFlattening, ReducedFactor0 As Double
        Dim ReducedConstant2, ReducedConstant4 As Double
        Dim ReducedConstant6, ReducedConstant8 As Double
        Dim ReducedConstant10, ReducedConstant12 As Double
        Dim ReducedConstant14 As Double

        ' Same n and rectifying radius A as in CALCULA_UTMGEO.
        ThirdFlattening = (XSemimajorAxis - XSemiminorAxis) / (XSemimajorAxis + XSemiminorAxis)
        ReducedFactor0 = XSemimajorAxis / (1.0# + ThirdFlattening) * (1.0# + 0.25 * Math.Pow(ThirdFlattening, 2.0#) + 0.015625 * Math.Pow(ThirdFlattening, 4.0#) + _
            0.00390625 * Math.Pow(ThirdFlattening, 6.0#) + 0.00152587890625 * Math.Pow(ThirdFlattening, 8.0#) + _
            0.0007476806640625 * Math.Pow(ThirdFlattening, 10.0#))

        ' Forward series coefficients that add the 2nd to 14th harmonics to the spherical (ξ′,
        ' η′).
        ReducedConstant2 = 0.5 * ThirdFlattening - 0.6666666666666666 * Math.Pow(ThirdFlattening, 2.0#) + _
            0.3125 * Math.Pow(ThirdFlattening, 3.0#) + 0.22777777777777777 * Math.Pow(ThirdFlattening, 4.0#) - _
            0.4409722222222222 * Math.Pow(ThirdFlattening, 5.0#) + 0.20875661375661375 * Math.Pow(ThirdFlattening, 6.0#) + _
            0.1864278480489418 * Math.Pow(ThirdFlattening, 7.0#) - 0.37350220064877804 * Math.Pow(ThirdFlattening, 8.0#) + _
            0.20734471795083775 * Math.Pow(ThirdFlattening, 9.0#) + 0.13112610577222847 * Math.Pow(ThirdFlattening, 10.0#)

        ReducedConstant4 = 0.2708333333333333 * Math.Pow(ThirdFlattening, 2.0#) - 0.6 * Math.Pow(ThirdFlattening, 3.0#) + _
            0.38680555555555557 * Math.Pow(ThirdFlattening, 4.0#) + 0.44603174603174606 * Math.Pow(ThirdFlattening, 5.0#) - _
            1.0248393063822752 * Math.Pow(ThirdFlattening, 6.0#) + 0.4780902777777778 * Math.Pow(ThirdFlattening, 7.0#) + _
            0.8497063021292622 * Math.Pow(ThirdFlattening, 8.0#) - 1.5144777515804302 * Math.Pow(ThirdFlattening, 9.0#) + _
            0.529147493753463 * Math.Pow(ThirdFlattening, 10.0#)

        ReducedConstant6 = 0.25416666666666665 * Math.Pow(ThirdFlattening, 3.0#) - 0.7357142857142858 * Math.Pow(ThirdFlattening, 4.0#) + _
            0.5603050595238095 * Math.Pow(ThirdFlattening, 5.0#) + 0.9237378747795415 * Math.Pow(ThirdFlattening, 6.0#) - _
            2.311452098489859 * Math.Pow(ThirdFlattening, 7.0#) + 0.9981064489137406 * Math.Pow(ThirdFlattening, 8.0#) + _
            2.96160312152402 * Math.Pow(ThirdFlattening, 9.0#) - 5.048584790534795 * Math.Pow(ThirdFlattening, 10.0#)

        ReducedConstant8 = 0.30729786706349205 * Math.Pow(ThirdFlattening, 4.0#) - 1.0654761904761905 * Math.Pow(ThirdFlattening, 5.0#) + _
            0.9096203979276896 * Math.Pow(ThirdFlattening, 6.0#) + 1.9529621612954946 * Math.Pow(ThirdFlattening, 7.0#) - _
            5.242170513235237 * Math.Pow(ThirdFlattening, 8.0#) + 2.0813957581770084 * Math.Pow(ThirdFlattening, 9.0#) + _
            9.193315354713942 * Math.Pow(ThirdFlattening, 10.0#)

        ReducedConstant10 = 0.4306671626984127 * Math.Pow(ThirdFlattening, 5.0#) - 1.713007555715889 * Math.Pow(ThirdFlattening, 6.0#) + _
            1.6050354894430414 * Math.Pow(ThirdFlattening, 7.0#) + 4.184045119939217 * Math.Pow(ThirdFlattening, 8.0#) - _
            12.007258691441868 * Math.Pow(ThirdFlattening, 9.0#) + 4.451021280833884 * Math.Pow(ThirdFlattening, 10.0#)

        ReducedConstant12 = 0.6650675310896665 * Math.Pow(ThirdFlattening, 6.0#) - 2.9586039924581593 * Math.Pow(ThirdFlattening, 7.0#) + _
            3.01475845168321 * Math.Pow(ThirdFlattening, 8.0#) + 9.05857555985681 * Math.Pow(ThirdFlattening, 9.0#) - _
            27.768859106101516 * Math.Pow(ThirdFlattening, 10.0#)

        ReducedConstant14 = 1.100069482745264 * Math.Pow(ThirdFlattening, 7.0#) - 5.3829705849063485 * Math.Pow(ThirdFlattening, 8.0#) + _
            5.940011659541811 * Math.Pow(ThirdFlattening, 9.0#) + 19.78528970152639 * Math.Pow(ThirdFlattening, 10.0#)

        Dim ZLatitudeRadians, MERI_RAD As Double
        ' Latitude magnitude and longitude offset in radians, so the series works in the first
        ' quadrant; hemisphere and side are restored at the end.
        ZLatitudeRadians = XLATABS * PI / 180.0#
        MERI_RAD = LongitudeDeltaFromCentralMerid * PI / 180.0#

        ' *Latitude conforme
        Dim ZSIGMA, ZLatConformal, ZTanConformal As Double
        ' σ = sinh(e·atanh(e·sinφ)), with sinφ written as tanφ/sqrt(1+tan²φ); it converts the
        ' geodetic latitude to the conformal latitude on the next line.
        ZSIGMA = Math.Sinh(ZEccentricityE * ATanH(ZEccentricityE * Math.Tan(ZLatitudeRadians) / Math.Sqrt(1.0# + Math.Pow(Math.Tan(ZLatitudeRadians), 2.0#))))
        ZLatConformal = Math.Atan(Math.Tan(ZLatitudeRadians) * Math.Sqrt(1.0# + ZSIGMA * ZSIGMA) - ZSIGMA * Math.Sqrt(1.0# + Math.Pow(Math.Tan(ZLatitudeRadians), 2.0#)))
        ZTanConformal = Math.Tan(ZLatConformal)

        Dim ZXIPrime, ZETAPrime, ZXI, ZETA As Double
        ' Spherical transverse Mercator: ξ′ = atan(τ′/cos λ) and η′ = asinh(sin λ / sqrt(τ′² +
        ' cos² λ)).
        ZXIPrime = Math.Atan(ZTanConformal / Math.Cos(MERI_RAD))
        ZETAPrime = ASinH(Math.Sin(MERI_RAD) / Math.Sqrt(ZTanConformal * ZTanConformal + Math.Pow(Math.Cos(MERI_RAD), 2.0#)))

        ZXI = ZXIPrime + ReducedConstant2 * Math.Sin(2.0# * ZXIPrime) * Math.Cosh(2.0# * ZETAPrime) + _
            ReducedConstant4 * Math.Sin(4.0# * ZXIPrime) * Math.Cosh(4.0# * ZETAPrime) + ReducedConstant6 * Math.Sin(6.0# * ZXIPrime) * Math.Cosh(6.0# * ZETAPrime) + _
            ReducedConstant8 * Math.Sin(8.0# * ZXIPrime) * Math.Cosh(8.0# * ZETAPrime) + ReducedConstant10 * Math.Sin(10.0# * ZXIPrime) * Math.Cosh(10.0# * ZETAPrime) + _
            ReducedConstant12 * Math.Sin(12.0# * ZXIPrime) * Math.Cosh(12.0# * ZETAPrime) + ReducedConstant14 * Math.Sin(14.0# * ZXIPrime) * Math.Cosh(14.0# * ZETAPrime)

        ZETA = ZETAPrime + ReducedConstant2 * Math.Cos(2.0# * ZXIPrime) * Math.Sinh(2.0# * ZETAPrime) + _
            ReducedConstant4 * Math.Cos(4.0# * ZXIPrime) * Math.Sinh(4.0# * ZETAPrime) + ReducedConstant6 * Math.Cos(6.0# * ZXIPrime) * Math.Sinh(6.0# * ZETAPrime) + _
            ReducedConstant8 * Math.Cos(8.0# * ZXIPrime) * Math.Sinh(8.0# * ZETAPrime) + ReducedConstant10 * Math.Cos(10.0# * ZXIPrime) * Math.Sinh(10.0# * ZETAPrime) + _
            ReducedConstant12 * Math.Cos(12.0# * ZXIPrime) * Math.Sinh(12.0# * ZETAPrime) + ReducedConstant14 * Math.Cos(14.0# * ZXIPrime) * Math.Sinh(14.0# * ZETAPrime)

        Dim ZEasting, ZNorthing As Double
        Dim XUTMYR, XUTMXR As Double
        ' Scales the normalized coordinates to metres with k0·A.
        ZEasting = ScaleFactorK0 * ReducedFactor0 * ZETA
        ZNorthing = ScaleFactorK0 * ReducedFactor0 * ZXI

        ' Southern northings are measured down from 10,000,000 m; the sample point gives about
        ' 9.44 million.
        If NS = 1 Then
            XUTMYR = ZNorthing
        Else
            XUTMYR = 10000000.0# - ZNorthing
        End If
        ' Easting is 500,000 plus or minus the distance from the central meridian; the sample
        ' gives about 575,800.
        XUTMXR = 500000.0# + SGNMC * ZEasting

        ' Without the flag, the writes to TXTUTMX/TXTUTMY would fire their TextChanged handlers
        ' and blank the geographic boxes that the report below still reads.
        FLAGCALCULA = True
        TXTUTMX.Text = Format(XUTMXR, "0.000")
        TXTUTMY.Text = Format(XUTMYR, "0.000")
        ' Kept for GR_VAR_REGX to persist when a button closes the form.
        XUTMX = TXTUTMX.Text
        XUTMY = TXTUTMY.Text

        ' The report shows the DMS text as typed, followed by the signed decimal value from
        ' default Double-to-string conversion.
        XGMSTXT = TXTLOG.Text & "°" & TXTLOM.Text & "'" & TXTLOS.Text & ControlChars.Quote & " " & LON
        RTCONV.Text = "--------------------" & vbCrLf
        RTCONV.Text = RTCONV.Text & "LONGITUDE = " & XGMSTXT & vbCrLf
        RTCONV.Text = RTCONV.Text & "UTM X  = " & TXTUTMX.Text & vbCrLf

        XGMSTXT = TXTLAG.Text & "°" & TXTLAM.Text & "'" & TXTLAS.Text & ControlChars.Quote & " " & LAT
        RTCONV.Text = RTCONV.Text & "--------------------" & vbCrLf
        RTCONV.Text = RTCONV.Text & "LATITUDE = " & XGMSTXT & vbCrLf
        RTCONV.Text = RTCONV.Text & "UTM Y  = " & TXTUTMY.Text & vbCrLf
        FLAGCALCULA = False
    End Sub

    ' *The following function calculates the convergence and the scale factor for a given location.
    '#######################################################################################
    Private Sub CALCULA_CONVERGENCIA_FATORDEESCALA(ByVal XXLATDEC As Double, ByVal XXLONDEC As Double, ByVal XXNS As String, ByVal XXEW As String)

        'Initialize
        Dim XLAT, XLONG As Double
        Dim XLATG, XLATM, XLATS, XLATS1, XLATS2, XLATS3, XLATS4 As String
        Dim XLONGG, XLONGM, XLONGS, XLONGS1, XLONGS2, XLONGS3, XLONGS4 As String
        Dim XLATDECIMAL, XLONDECIMAL As Double

        ' *1 LATITUDE
        ' *----------------------
        XLAT = XXLATDEC

        ' Degree/minute/second split as in CALCULA_UTMGEO, with five decimals on the seconds.
        XLATG = Math.Abs(Fix(XLAT))
        XLATM = Math.Abs(Fix((XLAT - Fix(XLAT)) * 60.0#))
        XLATS = Format(Math.Abs(((XLAT - Fix(XLAT)) * 60.0# - Fix((XLAT - Fix(XLAT)) * 60)) * 60.0#), "00.00000")

        XLATS1 = XLATG
        ' Minutes and whole seconds are padded to two digits and the fraction of the seconds to
        ' five, so each field keeps a fixed place in the packed decimal.
        XLATS2 = XLATM.PadLeft(2, "0"c)
        XLATS3 = Fix(Val(XLATS)).ToString.PadLeft(2, "0"c)
        XLATS4 = Val(XLATS).ToString
        ' Fractional seconds scaled to an integer: 38.25000 gives (38.25 − 38)·100000 = 25000.
        XLATS4 = Fix((Val(XLATS4) - Fix(Val(XLATS3))) * 100000).ToString.PadLeft(5, "0"c)

        XLONG = XXLONDEC
        XLONGG = Math.Abs(Fix(XLONG))
        XLONGM = Math.Abs(Fix((XLONG - Fix(XLONG)) * 60.0#))
        XLONGS = Format(Math.Abs(((XLONG - Fix(XLONG)) * 60.0# - Fix((XLONG - Fix(XLONG)) * 60)) * 60.0#), "00.00000")

        XLONGS1 = XLONGG
        XLONGS2 = XLONGM.PadLeft(2, "0"c)
        XLONGS3 = Fix(Val(XLONGS)).ToString.PadLeft(2, "0"c)
        XLONGS4 = Val(XLONGS).ToString
        XLONGS4 = Fix((Val(XLONGS4) - Fix(Val(XLONGS3))) * 100000).ToString.PadLeft(5, "0"c)

        ' 42°26'38.25" becomes the text "42.263825000", read back by Val as 42.263825.
        XLATDECIMAL = Val(XLATS1 & "." & XLATS2 & XLATS3 & XLATS4)
        XLONDECIMAL = Val(XLONGS1 & "." & XLONGS2 & XLONGS3 & XLONGS4)

        ' The sign comes from the hemisphere letters, not from the sign of the input degrees.
        If XXEW = "W" Then
            XLONDECIMAL = XLONDECIMAL * -1.0#
        End If

        If XXNS = "S" Then
            XLATDECIMAL = XLATDECIMAL * -1.0#
        End If

        Dim SINAL_XSG1 As Double
        ' Sign kept aside so the unpacking works on a positive value; a zero input gives sign 0
        ' and a result of 0.
        SINAL_XSG1 = Math.Sign(XLATDECIMAL)

        Dim XSG2 As Double
        Dim XLATFINAL_XSG2 As Double
        Dim XLATG_XSG2, XLATM_XSG2, XLATS_XSG2 As Double

        XLATFINAL_XSG2 = XLATDECIMAL * SINAL_XSG1
        ' Unpacks DD.MMSS: for 42.263825 the degrees are 42, then 26.3825 gives 26 minutes, and
        ' the remainder times 100 gives about 38.25 seconds.
        XLATG_XSG2 = Int(XLATFINAL_XSG2)
        XSG2 = (XLATFINAL_XSG2 - XLATG_XSG2) * 100.0#
        XLATM_XSG2 = Int(XSG2)
        XLATS_XSG2 = (XSG2 - XLATM_XSG2) * 100.0#

        ' For longitude
        Dim SINAL_YSG1 As Double
        SINAL_YSG1 = Math.Sign(XLONDECIMAL)

        Dim YSG2 As Double
        Dim XLONGFINAL_YSG2 As Double
        Dim XLONGG_YSG2, XLONGM_YSG2, XLONGS_YSG2 As Double

        XLONGFINAL_YSG2 = XLONDECIMAL * SINAL_YSG1
        XLONGG_YSG2 = Int(XLONGFINAL_YSG2)
        YSG2 = (XLONGFINAL_YSG2 - XLONGG_YSG2) * 100.0#
        XLONGM_YSG2 = Int(YSG2)
        XLONGS_YSG2 = (YSG2 - XLONGM_YSG2) * 100.0#

        Dim XLATITUDEDEC, XLONGITUDEDEC As Double
        ' Back to signed decimal degrees, about 42.443958 for the example, within the five-decimal
        ' truncation of the seconds.
        XLATITUDEDEC = (XLATG_XSG2 + (XLATM_XSG2 / 60.0#) + (XLATS_XSG2 / 3600.0#)) * SINAL_XSG1
        XLONGITUDEDEC = (XLONGG_YSG2 + (XLONGM_YSG2 / 60.0#) + (XLONGS_YSG2 / 3600.0#)) * SINAL_YSG1

        Dim XControlCM As Integer
        ' Zone meridian from the floored longitude: -42.44/6 = -7.07, Int gives -8, and -8·6 + 3 =
        ' -45; ComboBox7 is not used here.
        XControlCM = Int(XLONGITUDEDEC / 6.0#) * 6 + 3

        Dim ScaleFactorK0 As Double
        ScaleFactorK0 = 0.9996

        Dim LongitudeDeltaFromCentralMerid As Double
        LongitudeDeltaFromCentralMerid = XLONGITUDEDEC - XControlCM

        'Start the fator de escala
        Dim K_RES As Double

        ' Point scale factor. Sample: φ ≈ -22.8°, Δλ ≈ 2.556°, cosφ·sinΔλ ≈ 0.0411, so k ≈
        ' 0.9996/0.99915 ≈ 1.00045.
        K_RES = ScaleFactorK0 / Math.Sqrt(1.0# - ((Math.Cos(RADIANOS(XLATITUDEDEC)) * Math.Sin(RADIANOS(LongitudeDeltaFromCentralMerid))) ^ 2))

        ' *CONVERGENCIA MERIDIANA
        Dim XANGULO_CM As Double
        ' First-order convergence in degrees; the sample gives about 2.556·sin(-22.8°) ≈ -0.99°,
        ' printed as -0°59'25.8".
        XANGULO_CM = (XLONGITUDEDEC - XControlCM) * Math.Sin(RADIANOS(XLATITUDEDEC))

        Dim XANGULO_CM_GRAUS, XANGULO_CM_MINUTOS, XANGULO_CM_SEGUNDOS As String
        Dim CONVU_SINAL As String

        ' The sign is kept as a prefix because the Fix/Abs split below drops it.
        If XANGULO_CM < 0 Then
            CONVU_SINAL = "-"
        Else
            CONVU_SINAL = "+"
        End If

        XANGULO_CM_GRAUS = Math.Abs(Fix(XANGULO_CM))
        XANGULO_CM_MINUTOS = Math.Abs(Fix((XANGULO_CM - Fix(XANGULO_CM)) * 60.0#))
        XANGULO_CM_SEGUNDOS = Format(Math.Abs(((XANGULO_CM - Fix(XANGULO_CM)) * 60.0# - Fix((XANGULO_CM - Fix(XANGULO_CM)) * 60)) * 60.0#), "00.000")

        VVCM = CONVU_SINAL & XANGULO_CM_GRAUS & "°" & XANGULO_CM_MINUTOS & "'" & XANGULO_CM_SEGUNDOS & ControlChars.Quote & " "
        RTCONV.Text = RTCONV.Text & "--------------------" & vbCrLf
        RTCONV.Text = RTCONV.Text & "Convergência Meridiana = " & VVCM & vbCrLf

        ' *FATOR DE ESCALA
        VVFE = Format(K_RES, "#0.00000000")

        RTCONV.Text = RTCONV.Text & "--------------------" & vbCrLf
        RTCONV.Text = RTCONV.Text & "Fator de Escala K = " & VVFE & vbCrLf
        RTCONV.Text = RTCONV.Text & "--------------------" & vbCrLf

    End Sub

    ''' <summary>
    ''' Keeps IDATUM in step with the ellipsoid list; the next calculation uses the new value.
    ''' </summary>
    Private Sub ComboBox2_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ComboBox2.TextChanged
        IDATUM = ComboBox2.SelectedIndex
    End Sub

    Private Sub ComboBox3_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ComboBox3.TextChanged
        IMC = ComboBox3.SelectedIndex
    End Sub

    Private Sub ComboBox4_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ComboBox4.TextChanged
        IHE = ComboBox4.SelectedIndex
    End Sub

    Private Sub ComboBox5_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ComboBox5.TextChanged
        ILX = ComboBox5.SelectedIndex
    End Sub

    Private Sub ComboBox6_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ComboBox6.TextChanged
        ILY = ComboBox6.SelectedIndex
    End Sub

    ''' <summary>
    ''' XTIPO 0 is persisted, so the next load stays in the forward mode.
    ''' </summary>
    Private Sub CMDSAIR_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CMDSAIR.Click
        XTIPO = 0
        GR_VAR_REGX()
        Close()
    End Sub

    ''' <summary>
    ''' The HKCU subkey named by MICREG is created on a first run. Missing X and Y values fall back
    ''' to "123" and "456".
    ''' </summary>
    Private Sub LE_VAR_REGX()
        ' CreateSubKey opens the key writable, creating it if needed; GR_VAR_REGX later relies on
        ' it existing.
        K_MICREG = Registry.CurrentUser.CreateSubKey(MICREG)
        XTIPO = K_MICREG.GetValue("VXTIPO")
        ' ToString turns whatever type was stored into text for the UTM boxes.
        XUTMX = K_MICREG.GetValue("VXUTMX", "123").ToString()
        XUTMY = K_MICREG.GetValue("VXUTMY", "456").ToString()
        K_MICREG.Close()
    End Sub

    ''' <summary>
    ''' Writes the exit state for the next load; OpenSubKey returns Nothing when the key is absent,
    ''' so this depends on LE_VAR_REGX having run at load.
    ''' </summary>
    Private Sub GR_VAR_REGX()
        K_MICREG = Registry.CurrentUser.OpenSubKey(MICREG, RegistryKeyPermissionCheck.ReadWriteSubTree)
        ' XTIPO is stored as a DWORD, and the coordinates as the text shown in the boxes.
        K_MICREG.SetValue("VXTIPO", XTIPO, RegistryValueKind.DWord)
        K_MICREG.SetValue("VXUTMX", XUTMX, RegistryValueKind.String)
        K_MICREG.SetValue("VXUTMY", XUTMY, RegistryValueKind.String)
        K_MICREG.Close()
    End Sub

    ''' <summary>
    ''' Normalizes the box to three decimals; Val takes the leading numeric part, so non-numeric
    ''' text becomes 0.000.
    ''' </summary>
    Private Sub TXTUTMX_BeforeUpdate(ByVal Cancel As Boolean)
        TXTUTMX.Text = Format(Val(TXTUTMX.Text), "0.000")
    End Sub

    Private Sub TXTUTMY_BeforeUpdate(ByVal Cancel As Boolean)
        TXTUTMY.Text = Format(Val(TXTUTMY.Text), "0.000")
    End Sub

    ''' <summary>
    ''' A user edit of the UTM input blanks the geographic output so stale results are not shown;
    ''' suppressed while FLAGCALCULA is True.
    ''' </summary>
    Private Sub TXTUTMX_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TXTUTMX.TextChanged
        If FLAGCALCULA = False Then
            TXTLOG.Text = ""
            TXTLOM.Text = ""
            TXTLOS.Text = ""
            TXTLAG.Text = ""
            TXTLAM.Text = ""
            TXTLAS.Text = ""
            ComboBox5.Text = ""
            ComboBox6.Text = ""
        End If
    End Sub

    Private Sub TXTUTMY_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TXTUTMY.TextChanged
        If FLAGCALCULA = False Then
            TXTLOG.Text = ""
            TXTLOM.Text = ""
            TXTLOS.Text = ""
            TXTLAG.Text = ""
            TXTLAM.Text = ""
            TXTLAS.Text = ""
            ComboBox5.Text = ""
            ComboBox6.Text = ""
        End If
    End Sub


    ''' <summary>
    ''' Each point button records its action in XTIPO (3 here), persists it with X/Y and closes;
    ''' only 1 and 2 change the mode at the next load.
    ''' </summary>
    Private Sub BTMARCAPT_Click(sender As Object, e As EventArgs) Handles BTMARCAPT.Click
        XTIPO = 3
        GR_VAR_REGX()
        Close()
    End Sub


    ''' <summary>
    ''' XTIPO 1 reopens the form in UTM-to-geographic mode with the stored X/Y.
    ''' </summary>
    Private Sub BTSELEPT_Click(sender As Object, e As EventArgs) Handles BTSELEPT.Click
        XTIPO = 1
        GR_VAR_REGX()
        Close()
    End Sub

    ''' <summary>
    ''' XTIPO 2 behaves like 1 at the next load.
    ''' </summary>
    Private Sub BTINDIPT_Click(sender As Object, e As EventArgs) Handles BTINDIPT.Click
        XTIPO = 2
        GR_VAR_REGX()
        Close()
    End Sub

    ''' <summary>
    ''' π is computed as 4·atan(1); the ByRef argument is not modified.
    ''' </summary>
    Private Function GRAUS(ByRef ANGR As Double) As Double
        '*********************************************************
        'Purpose: Converts radians to degrees.
        '   Inputs: 0 to two Pi radians
        '   Output: 0 to 360 degrees
        '*********************************************************

        GRAUS = ANGR * (180.0# / (4.0 * Math.Atan(1.0#)))
    End Function

    ''' <summary>
    ''' Used by the convergence routine to feed Math.Sin and Math.Cos.
    ''' </summary>
    Private Function RADIANOS(ByRef ANGG As Double) As Double
        '*********************************************************
        'Purpose: Converts degrees to radians.
        '   Inputs: 0 to 360 degrees
        '   Output: 0 to two Pi radians
        '*********************************************************

        RADIANOS = ANGG * (4.0 * Math.Atan(1.0#) / 180.0#)
    End Function

    ''' <summary>
    ''' Packs decimal degrees as DD.MMSS: 12.345 gives 12°, 0.345·60 = 20.7 gives 20', and 0.7·60 =
    ''' 42" gives 12.2042; the sign is reapplied at the end.
    ''' </summary>
    Function DEGGMS(ByVal AngDeg As Double) As Double
        'This function converts angles given in decimal degrees
        'into the format DD.MMSSsss.
        Dim deg, min, sec, temp, SIGN As Double
        'determine the sign
        SIGN = Math.Sign(AngDeg)
        'and save it for latter
        AngDeg = AngDeg * SIGN
        ' Reassigns the shared PI field as a side effect.
        PI = 4.0 * Math.Atan(1.0)
        ' Rounding to nine decimals keeps values such as x.9999999999 from splitting into 59
        ' minutes and 59.99 seconds.
        temp = Math.Round(AngDeg, 9)
        'this rounding is required to get the right
        'combination of degrees, minutes and seconds
        deg = Fix(temp)   'takes the integer part of the angle
        temp = (temp - deg) * 60
        temp = Math.Round(temp, 7)
        'this rounding is to make sure that a value like
        'x.59999999999999 is not given.
        If temp >= 60 Then temp = temp - 60
        min = Fix(temp)
        If min >= 60 Then
            min = min - 60
            deg = deg + 1
        End If
        sec = (temp - min) * 60
        If Math.Round(sec, 5) >= 60 Then
            sec = 60 - Math.Round(sec, 5)
            min = min + 1
            If min + 1 >= 60 Then
                min = min - 60
                deg = deg + 1
            End If
        End If
        ' Minutes go into the first two decimals and seconds into the next two, with fractional
        ' seconds beyond.
        DEGGMS = (deg + min / 100.0 + sec / 10000.0) * SIGN
    End Function

    ''' <summary>
    ''' Unpacks DD.MMSS to decimal degrees: 12.2042 gives 12, then 20.42 gives 20 minutes and 42
    ''' seconds, so 12 + 20/60 + 42/3600 = 12.345.
    ''' </summary>
    Function GMSDEG(ByVal AngGMS As Double) As Double
        'This function converts angles given in format DD.MMSSsss
        'into angles in decimal degrees.
        'Initialize
        Dim deg, min, sec, temp As Double
        Dim SIGN As Integer

        'determine and save the signal
        SIGN = Math.Sign(AngGMS)
        AngGMS = AngGMS * SIGN      ' Multiply Geo and Sign
        PI = 4.0 * Math.Atan(1.0) ' make a Pi's calculation

        deg = Fix(AngGMS)
        ' Rounding to 14 decimals trims the floating error left by subtracting the whole degrees
        ' before the minutes are truncated.
        temp = Math.Round((AngGMS - deg) * 100.0#, 14)
        min = Fix(temp)
        sec = (temp - min) * 100.0#

        GMSDEG = (deg + min / 60.0 + sec / 3600.0) * SIGN
    End Function

    ''' <summary>
    ''' Callers pass e·τ/sqrt(1+τ²), whose magnitude is below e &lt; 1, so the log argument stays
    ''' positive.
    ''' </summary>
    Function ATanH(ByVal value As Double) As Double
        'Purpose: Inverse hyberbolic tangent
        'Input:   The value
        'Return:  The Result
        ' 1/2 * ln((1+x)/(1-x)), which is 0 for x = 0.
        ATanH = Math.Log((1.0# + value) / (1.0# - value)) / 2.0#
    End Function
    ''' <summary>
    ''' Used for η′ in the forward conversion.
    ''' </summary>
    Function ASinH(ByVal value As Double) As Double
        'Purpose: Inverse hyberbolic sine / SINH^-1(value)
        'Input:   The value (x) / SINH^-1(x)
        'Return:  The Result
        ' ln(x + sqrt(x^2 + 1)), defined for every real x.
        ASinH = Math.Log(value + Math.Sqrt(value * value + 1.0#))
    End Function

    ''' <summary>
    ''' Shows the zone number for the chosen central meridian, using the E/W letter ComboBox3 holds
    ''' when the selection changes.
    ''' </summary>
    Private Sub ComboBox7_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox7.SelectedIndexChanged

        Dim XMC As Integer
        ' With Option Strict Off the list text converts implicitly to Integer.
        XMC = ComboBox7.Text
        If ComboBox3.Text = "W" Then
            XMC = XMC * (-1)
        End If
        ' Zone = Int(XMC/6) + 31: 45 W gives Int(-7.5) + 31 = 23 and 45 E gives 7 + 31 = 38, both
        ' consistent with meridian = 6·zone − 183.
        TXTFUSO.Text = Int(XMC / 6.0#) + 31

    End Sub
End Class
