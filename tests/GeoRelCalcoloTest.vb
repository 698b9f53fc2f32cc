Imports ISGeoRel
Imports OmniaIS

''' <summary>
''' IS GeoRel: the corrections of the readings, the correlations, the statistics and the choices
''' between correlations and between tests, worked out by hand.
''' </summary>
Public Class GeoRelCalcoloTest
    Inherits GeoRelBase

    ''' <summary>
    ''' One sand layer from 0 to -10 m, γ = 20 kN/m³, no water; an SPT test with N = 10, 20, 18
    ''' at -1.25, -5, -9 m; the overburden correction alone (ER = 60%, liner, 100 mm borehole give
    ''' 1; the rods are not corrected); φ' by Hatanaka and Uchida, √(20·(N1)60) + 20.
    '''   -1.25 m: σ'v0 = 25 kPa, CN = √(100/25) = 2 → 1.7, (N1)60 = 17, φ' = √340 + 20 = 38.439°
    '''   -5 m:    σ'v0 = 100 kPa, CN = 1, (N1)60 = 20, φ' = √400 + 20 = 40°
    '''   -9 m:    σ'v0 = 180 kPa, CN = √(100/180) = 0.7454, (N1)60 = 13.416, φ' = √268.33 + 20 = 36.381°
    ''' Mean 38.273°, standard deviation 1.8153°, t(2) = 2.920:
    '''   5% fractile of the mean 38.273 - 2.92·1.8153/√3 = 35.213°;
    '''   5% fractile of the values 38.273 - 2.92·1.8153·√(4/3) = 32.152°.
    ''' </summary>
    <Fact>
    Public Sub AngoloDaSptConCorrezionePerIlSovraccarico()
        Apri()
        Scrivi(f.c_stra, 0, 4, "20")
        Clic(f.c_sptl_agg)
        Incolla(f.c_spt, "-1.25" & vbTab & "10", "-5" & vbTab & "20", "-9" & vbTab & "18")
        f.c_opzspt.c_aste.Checked = False
        f.c_opzsta.c_metodo.SelectedIndex = 0
        Rispondi(Correlazioni("Hatanaka e Uchida (1996)"))
        Clic(f.c_metspt, 0, 4)
        Assert.Equal("Hatanaka e Uchida (1996)", Dati().IntNomiSpt(0, Geo.Parametro.Fi))
        Dim html As String = Relazione()
        Assert.Contains("<td>-1.25</td><td>10</td><td>25.00</td><td>1.00</td><td>1.00</td><td>1.00</td><td>1.00</td><td>10.00</td><td>1.70</td><td>17.00</td>", html)
        Assert.Contains("<td>-9.00</td><td>18</td><td>180.00</td><td>1.00</td><td>1.00</td><td>1.00</td><td>1.00</td><td>18.00</td><td>0.75</td><td>13.42</td>", html)
        Assert.Contains("<td>SPT SPT 1</td><td>3</td><td>38.27</td><td>1.82</td><td>36.38</td><td>40.00</td><td>38.27</td>", html)
        Assert.Contains("φ' dello strato: 38.27 °.", html)
        f.c_opzsta.c_metodo.SelectedIndex = 1
        Assert.Contains("φ' dello strato: 35.21 °.", Relazione())
        f.c_opzsta.c_metodo.SelectedIndex = 2
        Assert.Contains("φ' dello strato: 32.15 °.", Relazione())
    End Sub

    ''' <summary>
    ''' At -5 m in the sand of γ = 18 kN/m³ (σ'v0 = 90 kPa), N = 20 with ER = 72%, a 150 mm
    ''' borehole, no liner and 1 m of rods above ground (6 m of rods):
    ''' N60 = 20·1.2·0.95·1.2·1.05 = 28.73, CN = √(100/90) = 1.0541, (N1)60 = 30.28.
    ''' </summary>
    <Fact>
    Public Sub CorrezioniDelloStrumentoSpt()
        Apri()
        Clic(f.c_sptl_agg)
        Clic(f.c_spt_agg)
        Scrivi(f.c_spt, 0, 0, "-5")
        Scrivi(f.c_spt, 0, 1, "20")
        Scrivi(f.c_spt_ds.c_er, "72")
        Scrivi(f.c_spt_ds.c_foro, "150")
        f.c_spt_ds.c_astuccio.Checked = False
        Dim s As GeoStrumentoSpt = Dati().SptCopiaDatiStrumento(0)
        Assert.Equal({72, 150, 1}, {s.Energia, s.DiametroForo, s.AsteFuoriTerra})
        Assert.False(s.ConAstuccio)
        Assert.Contains("<td>-5.00</td><td>20</td><td>90.00</td><td>1.20</td><td>0.95</td><td>1.20</td><td>1.05</td><td>28.73</td><td>1.05</td><td>30.28</td>", Relazione())
        ' Without the corrections of energy and sampler, N60 = 20·0.95·1.05 = 19.95.
        f.c_opzspt.c_energia.Checked = False
        f.c_opzspt.c_campionatore.Checked = False
        Assert.Contains("<td>19.95</td><td>1.05</td><td>21.03</td>", Relazione())
    End Sub

    ''' <summary>
    ''' γ = 20 kN/m³; at -5 m (σ'v0 = 100 kPa) an SPT reading N = 20 and a CPT reading
    ''' qc = 10000 kPa. φ' from SPT: Hatanaka and Uchida 40°, Peck, Hanson and Thornburn
    ''' 27.1 + 0.3·20 - 0.00054·400 = 32.884°: their mean 36.442°, the cautious 32.884°. φ' from
    ''' CPT, Robertson and Campanella: atan(0.1 + 0.38·log 100) = atan 0.86 = 40.699°. Between the
    ''' tests, the mean (36.442 + 40.699)/2 = 38.570° or the cautious 36.442°.
    ''' </summary>
    <Fact>
    Public Sub ScelteTraCorrelazioniETraProve()
        Apri()
        Scrivi(f.c_stra, 0, 4, "20")
        Clic(f.c_sptl_agg)
        Incolla(f.c_spt, "-5" & vbTab & "20")
        f.c_opzspt.c_aste.Checked = False
        Clic(f.c_cptl_agg)
        Incolla(f.c_cpt, "-5" & vbTab & "10000")
        Assert.Equal("Peck, Hanson e Thornburn (1974), Hatanaka e Uchida (1996)", Dati().IntNomiSpt(0, Geo.Parametro.Fi))
        Assert.Equal("Robertson e Campanella (1983)", Dati().IntNomiCpt(0, Geo.Parametro.Fi))
        Assert.Contains("φ' dello strato: 38.57 °.", Relazione())
        f.c_opzscp.SelectedIndex = 1
        Assert.Equal(GeoInterpretazione.MetodoSceltaValore.MediaGeometrica, Dati().IntOpzSceltaProva)
        Assert.Equal(1, f.c_opzscp.SelectedIndex)
        Assert.Contains("φ' dello strato: 36.44 °.", Relazione())
        f.c_opzscc.SelectedIndex = 1
        Assert.Contains("φ' dello strato: 32.88 °.", Relazione())
        ' Back to the mean between correlations: the combo keeps what the model holds.
        f.c_opzscc.SelectedIndex = 0
        Assert.Equal(0, f.c_opzscc.SelectedIndex)
        Assert.Equal(GeoInterpretazione.MetodoSceltaValore.MediaAritmetica, Dati().IntOpzSceltaCorrelazione)
        ' Dr by Baldi et al.: ln[10000 / (157·100^0.55)] / 2.41 = 67.27%; by Skempton √(20/60) = 57.74%.
        Assert.Contains("Dr dello strato: 57.74 %.", Relazione())
    End Sub

    ''' <summary>
    ''' Water from level 0 (γw = 10 kN/m³), γ = 20 kN/m³: at -5 m σv0 = 100, u0 = 50, σ'v0 = 50 kPa.
    ''' An electric cone with a = 0.8 reads qc = 10000 kPa: qt = 10000 + 50·0.2 = 10010 kPa,
    ''' qc1 = (10010/100)·(100/50)^0.5 = 141.56, φ' by Kulhawy and Mayne 17.6 + 11·log 141.56 = 41.26°.
    ''' Without the net area and with n = 1: qt = 10000, qc1 = 100·2 = 200.
    ''' </summary>
    <Fact>
    Public Sub CorrezioniDelCono()
        Apri()
        Scrivi(f.c_stra, 0, 4, "20")
        Clic(f.c_fal_agg)
        Scrivi(f.c_fald, 0, 2, "10")
        Clic(f.c_cptl_agg)
        Incolla(f.c_cpt, "-5" & vbTab & "10000")
        f.c_cpt_ds.c_punta.SelectedIndex = 1
        Assert.True(Dati().CptCopiaDatiStrumento(0).Elettrica)
        Rispondi(Correlazioni("Kulhawy e Mayne (1990)"))
        Clic(f.c_metcpt, 0, 4)
        Dim html As String = Relazione()
        Assert.Contains("<td>-5.00</td><td>10000.00</td><td>100.00</td><td>50.00</td><td>50.00</td><td>10010.00</td><td>141.56</td>", html)
        Assert.Contains("φ' dello strato: 41.26 °.", html)
        f.c_opzcpt.c_area.Checked = False
        Scrivi(f.c_opzcpt.c_esponente, "1")
        Assert.Equal(1.0, Dati().IntOpzCopiaDatiCpt().Esponente)
        Assert.Contains("<td>10000.00</td><td>200.00</td>", Relazione())
    End Sub

End Class
