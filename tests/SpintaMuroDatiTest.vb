Imports OmniaIS
Imports OmniaIS.ProGeo

''' <summary>
''' IS SpintaMuro: the input panels, each edit reaching the model, the drawing and the report.
''' </summary>
Public Class SpintaMuroDatiTest
    Inherits SpintaMuroBase

    ''' <summary>
    ''' The lowest point of the drawing of the wall.
    ''' </summary>
    Private Function BaseDisegnata() As Double
        Return f.c_cad.CadLivelli.Livello("Disegno").Entita.OfType(Of CadPoligono)().Where(Function(p) p.Punti.Length = 8).Single().Punti.Min(Function(q) q.y)
    End Function

    <Fact>
    Public Sub MuroGeometriaPesoERotazione()
        Apri()
        Scrivi(f.c_mur_alt, "5")
        Scrivi(f.c_mur_binf, "0.8")
        Scrivi(f.c_mur_lun, "12")
        Scrivi(f.c_mur_im, "2")
        Scrivi(f.c_mur_iv, "3")
        Scrivi(f.c_mur_hs, "0.6")
        Scrivi(f.c_mur_sm, "2")
        Scrivi(f.c_mur_sv, "0.7")
        Scrivi(f.c_mur_g, "24")
        f.c_mur_lrp.Checked = False
        Dim d As DatiSpintaMuro = Dati()
        Assert.Equal({5, 0.8, 12, 2, 3, 0.6, 2, 0.7, 24}, {d.MurAltezza, d.MurBaseInf, d.MurLunghezza, d.MurIncliMonte, d.MurIncliValle, d.MurAltezzaSuola, d.MurSuolaMonte, d.MurSuolaValle, d.MurGamma})
        Assert.False(d.MurRuotaPiede)
        Assert.Equal(-5.6, BaseDisegnata(), 6)
        ' A value the model refuses is put back: a negative height, a top of negative width.
        Scrivi(f.c_mur_alt, "-1")
        Scrivi(f.c_mur_iv, "20")
        Assert.Equal(5.0, f.c_mur_alt.NumValore)
        Assert.Equal(3.0, f.c_mur_iv.NumValore)
        Assert.Equal(5.0, d.MurAltezza)
        Assert.Contains("<th>K0</th>", Relazione())
    End Sub

    <Fact>
    Public Sub StratiAMonte()
        Apri()
        f.c_tab_ctr.SelectedTab = f.c_tab_ctr1
        Scrivi(f.c_stra, 0, 0, "Sabbia")
        f.c_str_agg.PerformClick()
        Assert.Equal(2, f.c_stra.GriNumRig)
        Scrivi(f.c_stra, 1, 1, "-2")
        Scrivi(f.c_stra, 1, 2, "17")
        Scrivi(f.c_stra, 1, 3, "19")
        Scrivi(f.c_stra, 1, 4, "33")
        Scrivi(f.c_stra, 1, 5, "0.001")
        ' Refused by the model: an elevation above the layer over it; the cell keeps its value.
        Scrivi(f.c_stra, 1, 1, "1")
        Assert.Equal(-2.0, f.c_stra.GriValoreNumero(1, 1))
        Scrivi(f.c_i, "10")
        Scrivi(f.c_d, "0.5")
        Dim d As DatiSpintaMuro = Dati()
        Assert.Equal("Sabbia", d.StrNome(0))
        Assert.Equal({-2, 17, 19, 33, 0.001}, {d.StrQuota(1), d.StrGd(1), d.StrGt(1), d.StrFi(1), d.StrKid(1)})
        Assert.Equal(10.0, d.StrInclinazione)
        Assert.Equal(0.5, d.StrRappAttrito)
        Dim html As String = Relazione()
        Assert.Contains("<td>Strato 2</td><td>-2.00</td><td>17.00</td><td>19.00</td><td>33.00</td><td>1.00E-3</td>", html)
        Assert.Contains("Inclinazione del terrapieno 10.00°", html)

        f.c_stra.Griglia.CurrentCell = f.c_stra.Griglia(0, 0)
        f.c_str_eli.PerformClick()
        Assert.Equal(1, f.c_stra.GriNumRig)
        Assert.Equal("Strato 2", d.StrNome(0))
        ' The last layer stays.
        Rispondi(Premi("OK"))
        f.c_str_eli.PerformClick()
        Assert.Equal(1, d.StrNumero)
    End Sub

    ''' <summary>
    ''' Default wall: footing 0.5 m thick, 1 m of dry soil (18 kN/m³, φ = 30°) in front. Bearing
    ''' embedment q' = 18·0.5 = 9 kPa beside the footing, 18·1 = 18 kPa with the whole height;
    ''' passive Kp = tan² 60° = 3 over 1 m: Ep = ½·3·18·1² = 27 kN/m, half of it counted.
    ''' </summary>
    <Fact>
    Public Sub TerrenoInFondazioneEAValle()
        Apri()
        Assert.Equal(9.0, Numero(Relazione(), "q' = "))
        f.c_tef_avq.Checked = True
        f.c_tef_avp.Checked = True
        Scrivi(f.c_tef_avph, "1.5")
        Dim html As String = Relazione()
        Assert.Equal(18.0, Numero(html, "q' = "))
        Assert.Contains("Kp = 3.0000, Ep = 27.00 kN/m a 0.33 m dalla base; considerata 13.50 kN/m.", html)
        Scrivi(f.c_tef_fi, "32")
        Scrivi(f.c_tef_gd, "17")
        Scrivi(f.c_tef_gt, "19.5")
        Scrivi(f.c_tef_d, "0.8")
        Scrivi(f.c_tef_hv, "1.2")
        Dim d As DatiSpintaMuro = Dati()
        Assert.Equal({32, 17, 19.5, 0.8, 1.2, 1.5}, {d.TeFFi, d.TeFGd, d.TeFGt, d.TeFRappAttrito, d.TeFAltezzaValle, d.TeFAttivaKpHmax})
        Assert.True(d.TeFAttivaQlim)
        Assert.True(d.TeFAttivaKp)
    End Sub

    ''' <summary>
    ''' Default wall, 4.5 m from the top to the base. Water at -2 upslope: 2.5 m on the virtual
    ''' back, ½·9.81·2.5² = 30.66 kN/m; 0.5 m in front, ½·9.81·0.5² = 1.23 kN/m back; uplift
    ''' (9.81·2.5 + 9.81·0.5)/2·2.5 = 36.79 kN/m.
    ''' </summary>
    <Fact>
    Public Sub Falda()
        Apri()
        f.c_fal_att.Checked = True
        Scrivi(f.c_fal_z0, "-2")
        Scrivi(f.c_tef_hfv, "0.5")
        Assert.True(Dati().FaldaAttiva)
        Assert.Equal(0.5, Dati().TeFAltezzaFaldaValle)
        Dim html As String = Relazione()
        Assert.Equal(30.66, Cella(html, "Spinta dell'acqua a monte"))
        Assert.Equal(-1.23, Cella(html, "Spinta dell'acqua a valle"))
        Assert.Equal(-36.79, Cella(html, "Sottospinta", 2))
        Assert.Contains(f.c_cad.CadLivelli.Livello("Disegno").Entita.OfType(Of CadLinea)(), Function(l) l.Punti(0).y = -2)
    End Sub

    ''' <summary>
    ''' A uniform strip of 10 kPa from the top of the wall, 10 km wide: the part over the heel
    ''' (1.5 m) loads it with 15 kN/m; beyond the virtual back the strip is as wide as a uniform
    ''' load, whose elastic pressure on a rigid wall is q, so about 10·4.5 = 45 kN/m.
    ''' </summary>
    <Fact>
    Public Sub CaricoAMonte()
        Apri()
        f.c_cna_att.Checked = True
        Scrivi(f.c_cna_dm, "0")
        Scrivi(f.c_cna_la, "10000")
        Scrivi(f.c_cna_q0, "10")
        Scrivi(f.c_cna_q1, "10")
        Assert.True(Dati().CNaAttivo)
        Assert.Equal({0, 10000, 10, 10}, {Dati().CNaDistanza, Dati().CNaLarghezza, Dati().CNaPresInizio, Dati().CNaPresFine})
        Dim html As String = Relazione()
        Assert.Equal(15.0, Cella(html, "Carico a monte sul tallone", 2))
        Assert.InRange(Cella(html, "Spinta del carico a monte"), 44.9, 45.0)
    End Sub

    <Fact>
    Public Sub NormeECoefficienti()
        Apri()
        Scrivi(f.c_dm88_cmr, "1.6")
        Scrivi(f.c_dm88_cht, "1.4")
        Scrivi(f.c_dm88_qlim, "2.5")
        Scrivi(f.c_dm88_ckp, "0.4")
        Scrivi(f.c_dm88_cis, "0.07")
        Scrivi(f.c_ec7_ggs, "1.3")
        Scrivi(f.c_ec7_gqs, "1.4")
        Scrivi(f.c_ec7_gfi, "1.25")
        Scrivi(f.c_ec7_grv, "1.8")
        Scrivi(f.c_ec7_grh, "1.2")
        Scrivi(f.c_ec7_gre, "1.5")
        f.c_ni_cs.SelectedIndex = 3
        f.c_ni_kvneg.Checked = True
        Scrivi(f.c_ni_r, "1")
        f.c_ec8_cs.SelectedIndex = 2
        f.c_ec8_kvneg.Checked = True
        Scrivi(f.c_ec8_ag, "0.3")
        Scrivi(f.c_ec8_r, "1.5")
        Scrivi(f.c_ec8_gammafi, "1.1")
        Dim d As DatiSpintaMuro = Dati()
        Assert.Equal({1.6, 1.4, 2.5, 0.4, 0.07}, {d.NormaDM88CoefMRib, d.NormaDM88CoefHTra, d.NormaDM88CoefQlim, d.NormaDM88PercMaxKp, d.NormaDM88CoeIntSism})
        Assert.Equal({1.3, 1.4, 1.25, 1.8, 1.2, 1.5}, {d.NormaEC7GammaGs, d.NormaEC7GammaQs, d.NormaEC7GammaFi, d.NormaEC7GammaRv, d.NormaEC7GammaRh, d.NormaEC7GammaRe})
        Assert.Equal(NorOpcm3431.CategoriaSuolo.D, d.NormaItSuolo)
        Assert.Equal(-1, d.NormaItSegnoKv)
        Assert.Equal(1.0, d.NormaItCoeffR)
        Assert.Equal(NorEC8p5v2001.CategoriaSuolo.C, d.NormaEC8Suolo)
        Assert.Equal(-1, d.NormaEC8SegnoKv)
        ' agd is typed in g and kept in m/s².
        Assert.Equal(0.3 * 9.80665, d.NormaEC8Agd, 9)
        Assert.Equal({1.5, 1.1}, {d.NormaEC8CoeffR, d.NormaEC8GammaFi})
        ' DM 88: kh = C. OPCM, zone 2 on soil D: kh = 1.35·0.25/1. EN 1998-5, type 1 on soil C:
        ' kh = 0.3·1.15/1.5; type 2: 0.3·1.5/1.5. kv = kh/2, downwards.
        Assert.Contains("kh = 0.0700, kv = 0.0000", Relazione())
        f.c_mcalc2.Checked = True
        Assert.Contains("kh = 0.3375, kv = -0.1688", Relazione())
        f.c_mcalc3.Checked = True
        Assert.Contains("kh = 0.2300, kv = -0.1150", Relazione())
        Assert.Contains("γφ = 1.10", Relazione())
        f.c_ec8_ts.SelectedIndex = 1
        Assert.Contains("kh = 0.3000, kv = -0.1500", Relazione())
        f.c_mcalc1.Checked = True
        Assert.Contains("Nessuna azione sismica.", Relazione())
    End Sub

End Class
