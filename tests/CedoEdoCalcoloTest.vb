Imports System.Globalization
Imports System.Text.RegularExpressions
Imports OmniaIS

''' <summary>
''' IS CedoEdo: settlements worked out by hand for the default model (one layer from elevation 0,
''' gd 18, gt 20, e0 0.8, mv 1e-4, RR 0.01, CR 0.15, cr 0.018, cc 0.27; a 2 x 2 m footing at -1
''' under N = 400 kN, so q = 100 kPa) cut into two 5 m sublayers down to 10 m under the base.
''' Under the centre, Δσ = 24.095 kPa at 2.5 m and 3.298 kPa at 7.5 m (4 corners, Boussinesq).
''' </summary>
Public Class CedoEdoCalcoloTest
    Inherits CedoEdoBase

    ''' <summary>
    ''' Sets the sublayers to 5 m in the options dialog, as the user does.
    ''' </summary>
    Private Sub SottostratiDiCinqueMetri()
        Rispondi(Opzioni(Sub(dlg) Tutti(dlg.c_valori).OfType(Of TextBox)().First().Text = "5"))
        f.c_menu_imp_opzioni.PerformClick()
    End Sub

    Private Function Cedimento() As Double
        Dim m As Match = Regex.Match(Relazione(), "Cedimento totale: ([0-9.,]+) cm")
        Return Double.Parse(m.Groups(1).Value, CultureInfo.CurrentCulture)
    End Function

    ''' <summary>
    ''' mv: s = mv·Δσ·h. RR/CR with OCR 1.2: the first sublayer (σ'v0 63 kPa) passes σ'p, the
    ''' second stays under it. Mean mv: the strain of the layer's middle (5 m under the base)
    ''' over its Δσ. With the water table at the base, σ'v0 = 18 + 10·(depth - 1).
    ''' </summary>
    <Theory>
    <InlineData(0, False, 1.37)>
    <InlineData(1, False, 0.53)>
    <InlineData(2, True, 0.83)>
    <InlineData(3, False, 5.05)>
    <InlineData(4, True, 9.02)>
    Public Sub CedimentoCalcolatoAMano(metodo As Integer, falda As Boolean, atteso As Double)
        Apri()
        SottostratiDiCinqueMetri()
        Scrivi(f.c_stra, 0, 4, "1.2")
        If falda Then
            f.c_fal_att.Checked = True
            Scrivi(f.c_fal_z0, "-1")
            Scrivi(f.c_fal_gw, "10")
        End If
        CType(f.c_panstr2.Controls("c_mvMCalc" & metodo), RadioButton).Checked = True
        Assert.Equal(atteso, Cedimento())
    End Sub

    ''' <summary>
    ''' A circle of radius 1 under q = 100 kPa: Δσ = q·(1 - (1 + (R/z)²)^-1.5), 19.960 and
    ''' 2.608 kPa, so s = 1e-4·5·22.568 m.
    ''' </summary>
    <Fact>
    Public Sub CedimentoFondazioneCircolare()
        Apri()
        SottostratiDiCinqueMetri()
        f.c_car_tc1.Checked = True
        Scrivi(f.c_car, 0, 1, (100 * Math.PI).ToString(CultureInfo.CurrentCulture))
        Assert.Equal(1.13, Cedimento())
    End Sub

End Class
