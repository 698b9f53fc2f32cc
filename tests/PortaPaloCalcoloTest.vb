Imports System.Globalization
Imports System.Text.RegularExpressions
Imports OmniaIS.ProGeo

''' <summary>
''' IS PortaPalo: the capacity of the default model worked out by hand. A bored pile (D 0.6 m,
''' L 15 m, head at 0) in one clay layer with su = 50 kPa; the case NTC 2018 A1+M1+R3.
''' A = π·0.6²/4 = 0.282743 m²; Qb = 9·su·A = 127.234 kN; α(su = 50, bored) = 0.55,
''' Qs = α·su·π·D·L = 0.55·50·π·0.6·15 = 777.544 kN. One vertical: ξ3 = ξ4 = 1.70, so
''' Rb,k = 74.844 and Rs,k = 457.379 kN; R3 for bored piles γb = 1.35, γs = 1.15:
''' Rc,d = 55.440 + 397.721 = 453.161 kN; in tension γst = 1.25: Rt,d = 365.903 kN.
''' Weight of the pile W = 25·A·15 = 106.029 kN.
''' </summary>
Public Class PortaPaloCalcoloTest
    Inherits PortaPaloBase

    Private Function Numero(html As String, prima As String) As Double
        Dim m As Match = Regex.Match(html, Regex.Escape(prima) & " ([0-9]+(?:[.,][0-9]+)?)")
        Return Double.Parse(m.Groups(1).Value, CultureInfo.CurrentCulture)
    End Function

    ''' <summary>
    ''' N = 300: FS = 453.161/300 = 1.51. With the weight, Ed = 300 + 1.3·106.029 = 437.838 and
    ''' FS = 1.03499. N = -200 in tension, with the weight favourable (1.0): Ed = 93.971 and
    ''' FS = 365.903/93.971 = 3.89.
    ''' </summary>
    <Fact>
    Public Sub PaloTrivellatoInArgillaNtc18()
        Apri()
        Caso(0)
        Scrivi(f.c_cas_sol, 0, 1, "300")
        Dim html As String = Relazione()
        Assert.Contains("NTC 2018 - A1+M1+R3", html)
        Assert.Equal(453.16, Numero(html, "Rc,d ="))
        Assert.Equal(1.51, Numero(html, "FS minimo"))
        f.c_cas_sol_pp.Checked = True
        Assert.Equal(1.03, Numero(Relazione(), "FS minimo"))
        Scrivi(f.c_cas_sol, 0, 1, "-200")
        html = Relazione()
        Assert.Equal(365.9, Numero(html, "Rt,d ="))
        Assert.Equal(3.89, Numero(html, "FS minimo"))
    End Sub

    ''' <summary>
    ''' The correlation factors follow the number of verticals: 3 SPT tests give the row of 3
    ''' (ξ3 1.60), 6 the row of 5 (ξ3 1.50), as the methods of the clay read no test:
    ''' Rc,d = 453.161·1.7/ξ3. The soil factor γsu = 1.4 gives su = 35.7 kPa, α still 0.55:
    ''' Rc,d = 453.161/1.4 = 323.69.
    ''' </summary>
    <Fact>
    Public Sub FattoriDiCorrelazioneEParametri()
        Apri()
        For k As Integer = 1 To 3
            Clic(f.c_sptl_agg)
        Next
        Assert.Equal(481.48, Numero(Relazione(), "Rc,d ="))
        For k As Integer = 1 To 3
            Clic(f.c_sptl_agg)
        Next
        Assert.Equal(513.58, Numero(Relazione(), "Rc,d ="))
        Clic(f.c_sptl_svu)
        Caso(0)
        f.c_cas_ter_usa.Checked = True
        f.c_cas_ter_gsu.Value = 1.4D
        Assert.Equal(1.4, Dati().CasFsTerGammaSu(0))
        Assert.Equal(323.69, Numero(Relazione(), "Rc,d ="))
    End Sub

    ''' <summary>
    ''' Vesic: N = 400 splits as the resistances, Qb = 56.25, Qs = 343.75 kN; qp = 450 kPa,
    ''' Cp = 0.045 (clay, bored), Cs = (0.93 + 0.16·√25)·Cp = 0.07785.
    ''' s = 228.125·15/(A·3e7) + 0.045·56.25/(0.6·450) + 0.07785·343.75/(15·450)
    '''   = 0.000403 + 0.009375 + 0.003965 = 0.013743 m.
    ''' </summary>
    <Fact>
    Public Sub CedimentoConLimite()
        Apri()
        Caso(0)
        f.c_cas_sol_cedamm.Checked = True
        Assert.Equal(ModPortaPal.ModTipoVerifica.CapPortMAX Or ModPortaPal.ModTipoVerifica.CedAmmMax, Dati().CasTipoVerifica(0))
        Assert.InRange(Db().Modello.Risultati.VerCedimentoMax(0), 0.01374, 0.013745)
        Scrivi(f.c_cas_sol_cedamm_val, "0.01")
        Assert.False(Db().Modello.Risultati.VerCedAmmTutteSuperate(0))
        Scrivi(f.c_cas_sol_cedamm_val, "0.014")
        Assert.Equal(0.014, Dati().CasSolCedimentoMax(0))
        Assert.True(Db().TuttoVerificato())
    End Sub

    ''' <summary>
    ''' A driven pile (D 0.4, L 10) in sand with one SPT test of N = 20: the wizard keeps Meyerhof
    ''' alone. qb = min(40·20·10/0.4, 400·20) = 8000 kPa, Qb = 1005.31 kN; fs = 2·20 = 40 kPa,
    ''' Qs = 502.65 kN; ξ 1.7 and γb = γs = 1.15: Rc,d = 1507.96/1.7/1.15 = 771.34 kN.
    ''' </summary>
    <Fact>
    Public Sub PaloInfissoInSabbiaDaSpt()
        Apri()
        f.c_pal_tip.SelectedIndex = 0
        Scrivi(f.c_pal_dia, "0.4")
        Scrivi(f.c_pal_lun, "10")
        Rispondi(Sub(d)
                     CType(d, JaldaTo.DlgTipoTerreno).c_cte.c_categoria.SelectedIndex = 1
                     Premi("OK")(d)
                 End Sub)
        Clic(f.c_stra, 0, 1, True)
        Assert.Equal("Sabbia", f.c_stra.GriValoreStringa(0, 1) & OmniaIS.GeoClasseTerreno.DescrizioneCategoria(Dati().StrClasseTerreno(0).Categoria))
        Clic(f.c_sptl_agg)
        Incolla(f.c_spt, "0" & vbTab & "20", "-30" & vbTab & "20")
        f.c_met_wiz_sum.Checked = True
        Clic(f.c_met_wiz)
        Assert.Equal("Meyerhof (SPT)", Dati().QbNomi(0))
        Assert.Equal("Meyerhof (SPT)", Dati().QsNomi(0))
        Assert.Equal(771.34, Numero(Relazione(), "Rc,d ="))
    End Sub

    ''' <summary>
    ''' The least length that carries N = 400: Rc,d(L) = 55.440 + 26.515·L ≥ 400 from L = 12.995,
    ''' so 13.00 m by steps of 5 cm. The least diameter at L = 15: Rc,d(D) = 154.00·D² + 662.87·D,
    ''' 394.6 kN at 0.53 m and 402.9 kN at 0.54 m.
    ''' </summary>
    <Fact>
    Public Sub ProponiLunghezzaEDiametro()
        Apri()
        Rispondi(Premi("OK"))
        f.c_pal_lun_pro.PerformClick()
        Assert.Equal(13.0, Math.Round(Dati().PalLunghezza, 6))
        Assert.Equal(13.0, f.c_pal_lun.NumValore, 6)
        Scrivi(f.c_pal_lun, "15")
        Rispondi(Premi("OK"))
        f.c_menu_mod_pal_dia.PerformClick()
        Assert.Equal(0.54, Math.Round(Dati().PalDiametro, 6))
        ' None of the lengths up to 5 m passes: the length stays and the error is shown.
        Dim testo As String = Nothing
        Rispondi(Sub(d)
                     Dim dlg = CType(d, JaldaTo.DlgProponiPalLun)
                     Scrivi(dlg.c_lmax, "5")
                     dlg.c_ok.PerformClick()
                 End Sub, Sub(m)
                              testo = m.Text
                              Premi("OK")(m)
                          End Sub)
        f.c_menu_mod_pal_lun.PerformClick()
        Assert.Equal("IS PortaPalo", testo)
        Assert.Equal(15.0, Dati().PalLunghezza)
    End Sub

End Class
