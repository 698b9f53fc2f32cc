Imports ISSuperFond
Imports OmniaIS
Imports OmniaIS.Est
Imports OmniaIS.ProGeo

''' <summary>
''' IS SuperFond: the input panels, the dialogs that suggest the coefficients and the drawing that
''' follows them.
''' </summary>
Public Class SuperFondDatiTest
    Inherits SuperFondBase

    ''' <summary>
    ''' The entity list of the Disegno layer is read anew after each change, so the asserts see the
    ''' drawing as rebuilt.
    ''' </summary>
    Private Function Disegno() As List(Of CadEntita)
        Return f.c_cad.CadLivelli.Livello("Disegno").Entita
    End Function

    ''' <summary>
    ''' Types each text in its number box, in order.
    ''' </summary>
    Private Shared Sub ScriviTutti(caselle As CtrNumero(), testi As Double())
        ' Boxes and values are paired by index, so testi needs at least as many entries as
        ' caselle; each value goes through T so that its decimal separator matches the culture.
        For i As Integer = 0 To caselle.Length - 1
            Scrivi(caselle(i), T(testi(i)))
        Next
    End Sub

    <Fact>
    Public Sub TerrenoOgniCampoScriveNelModello()
        Apri()
        ' The ten values are read back from the model in the same order at the next assert.
        ScriviTutti({f.c_tef_z0, f.c_tef_i, f.c_tef_fi, f.c_tef_coe, f.c_tef_su, f.c_tef_gd, f.c_tef_gt, f.c_tef_modg, f.c_tef_d, f.c_tef_alph},
                    {0.5, 10, 32, 5, 60, 17, 19.5, 8000, 0.8, 0.4})
        f.c_tef_alp.Checked = True
        Dim d = Dati()
        Assert.Equal({0.5, 10, 32, 5, 60, 17, 19.5, 8000, 0.8, 0.4},
                     {d.TerZ0, d.TerInclinazione, d.TerFi, d.TerCoe, d.TerSu, d.TerGd, d.TerGt, d.TerModG, d.TerRappAttrito, d.TerAttivaResLatHmax})
        Assert.True(d.TerAttivaResLat)
        ' Refused values leave the model and the box as they were.
        Scrivi(f.c_tef_gd, "0")
        Scrivi(f.c_tef_fi, "70")
        Assert.Equal({17, 32}, {d.TerGd, d.TerFi})
        Assert.Equal("17", f.c_tef_gd.Casella.Text)
        ' The ground line rises by tan 10° over the 4.4 m of the drawing right of the centre, and the
        ' passive zone (green) is 0.4 m high over the bearing plane at -1.1 m.
        Dim suolo = Disegno().OfType(Of CadPoligono)().First()
        ' tan 10° = 0.17633, times 4.4 gives 0.7759, so the second point of the ground line, the
        ' first polygon, stands at y = 1.2759.
        Assert.Equal(0.5 + Math.Tan(Math.PI / 18) * 4.4, suolo.Punti(1).y, 6)
        ' A polygon vertex at y = -0.7 is the top of the passive zone, found as -1.1 + 0.4.
        Assert.Contains(Disegno().OfType(Of CadPoligono)(), Function(p) p.Punti.Any(Function(q) Math.Abs(q.y + 0.7) < 0.000001))
    End Sub

    <Fact>
    Public Sub TerrenoInDemoRifiutaResistenzeEModulo()
        ' This protection level runs the program in DEMO, where φ, c', su and G are refused.
        Apri(LivelloProtezione.Tutti)
        Dim messaggi As New List(Of String)
        ' One answer per write records the box text and presses OK, so the four messages can be
        ' counted below.
        For Each c In {f.c_tef_fi, f.c_tef_coe, f.c_tef_su, f.c_tef_modg}
            Rispondi(Sub(m)
                         messaggi.Add(TestoMessaggio(m))
                         Premi("OK")(m)
                     End Sub)
            Scrivi(c, "1")
        Next
        Dim d = Dati()
        ' The model keeps the defaults 30, 0, 50 and 10000, and the φ box shows 30 again.
        Assert.Equal({30, 0, 50, 10000}, {d.TerFi, d.TerCoe, d.TerSu, d.TerModG})
        Assert.Equal(4, messaggi.Where(Function(s) s = "Operazione non consentita in modalità DEMO").Count())
        Assert.Equal("30", f.c_tef_fi.Casella.Text)
        ' γd is not among the locked fields, so it takes 17.
        Scrivi(f.c_tef_gd, "17")
        Assert.Equal(17.0, d.TerGd)
    End Sub

    <Fact>
    Public Sub FaldaAttivaQuotaPesoESottospinta()
        Apri()
        ' linee counts the drawn lines whose points all lie at height z; the default water table
        ' is drawn at -3, but only once it is on.
        Dim linee = Function(z As Double) Disegno().OfType(Of CadLinea)().Count(Function(l) l.Punti.All(Function(p) p.y = z))
        Assert.Equal(0, linee(-3))
        f.c_fal_att.Checked = True
        Assert.True(Dati().FalAttiva)
        Assert.Equal(1, linee(-3))
        Scrivi(f.c_fal_z0, "-2")
        Scrivi(f.c_fal_gw, "10")
        ' A unit weight of 0 is refused, so 10 stays.
        Scrivi(f.c_fal_gw, "0")
        f.c_fal_ssi.Checked = True
        Assert.Equal({-2, 10}, {Dati().FalZ0, Dati().FalGw})
        Assert.True(Dati().FalSottoSpinta)
        Assert.Equal(1, linee(-2))
        f.c_fal_att.Checked = False
        ' Turning the water off removes its line.
        Assert.Equal(0, linee(-2))
    End Sub

    <Fact>
    Public Sub FondazioneGeometriaEPesoProprio()
        Apri()
        ScriviTutti({f.c_fon_x0, f.c_fon_z0, f.c_fon_i, f.c_fon_bx, f.c_fon_ly, f.c_fon_hz, f.c_fon_sa, f.c_fon_sf, f.c_fon_g},
                    {1, -1.5, 5, 3, 10, 0.6, 0.2, 0.15, 24})
        f.c_fon_app.Checked = True
        Dim d = Dati()
        Assert.Equal({1, -1.5, 5, 3, 10, 0.6, 0.2, 0.15, 24},
                     {d.FonX0, d.FonZ0, d.FonInclinazione, d.FonBase, d.FonLunghezza, d.FonAltezza, d.FonSottofondoAltezza, d.FonSottofondoFuoriuscita, d.FonGamma})
        Assert.True(d.FonUsaPesoProprio)
        ' A negative base is refused, so 3 stays.
        Scrivi(f.c_fon_bx, "-1")
        Assert.Equal(3.0, d.FonBase)
        ' The blinding, 3.3 m wide, is drawn tilted by 5° about the centre of its base.
        Dim a As Double = 5 * Math.PI / 180
        ' The blinding is 3 + 2·0.15 = 3.3 m wide with its base at -1.5 - 0.2 = -1.7; its first
        ' corner, 1.65 m left of (1, -1.7) and turned by 5°, lies at x = 1 - 1.65·0.99619 =
        ' -0.6437 and y = -1.7 - 1.65·0.08716 = -1.8438.
        Assert.Contains(Disegno().OfType(Of CadPoligono)(), Function(p) Math.Abs(p.Punti(0).x - (1 - 1.65 * Math.Cos(a))) < 0.000001 AndAlso Math.Abs(p.Punti(0).y - (-1.7 - 1.65 * Math.Sin(a))) < 0.000001)
    End Sub

    <Fact>
    Public Sub SollecitazioniAggiungiModificaEliminaSvuota()
        Apri()
        ' The foundation tab is selected so that the load grid and its buttons are live.
        f.c_tabctr.SelectedTab = f.c_tabctr_fon
        f.c_sol_agg.PerformClick()
        ' Adding a row to the single default load gives two rows.
        Assert.Equal(2, f.c_sol.GriNumRig)
        Scrivi(f.c_sol, 1, 0, "Sisma")
        Scrivi(f.c_sol, 1, 1, "650")
        Scrivi(f.c_sol, 1, 2, "-30")
        Scrivi(f.c_sol, 1, 3, "45")
        ' N = -5 is refused, so 650 stays.
        Scrivi(f.c_sol, 1, 1, "-5")
        Assert.Equal("Sisma", Dati().SolNome(1))
        Assert.Equal({650, -30, 45}, {Dati().SolN(1), Dati().SolT(1), Dati().SolM(1)})
        Scrivi(f.c_sol_x0, "0.3")
        f.c_sol_aab.Checked = True
        Assert.Equal(0.3, Dati().SolX0)
        Assert.True(Dati().SolApplicaAllaBase)
        ' The arrow of the first load stands at x = 0.3 on the bearing plane.
        Assert.Contains(Disegno().OfType(Of CadLinea)(), Function(l) l.Punti(1).x = 0.3 AndAlso Math.Abs(l.Punti(1).y + 1.1) < 0.000001)
        ' With the current cell on row 0, Delete removes the first load, and Sisma moves to index
        ' 0.
        f.c_sol.Griglia.CurrentCell = f.c_sol.Griglia(0, 0)
        f.c_sol_eli.PerformClick()
        Assert.Equal("Sisma", Dati().SolNome(0))
        f.c_sol_svu.PerformClick()
        Assert.Equal(0, Dati().SolNumero)
        Assert.Equal(0, f.c_sol.GriNumRig)
        ' Delete on an empty grid leaves the count at 0.
        f.c_sol_eli.PerformClick()
        Assert.Equal(0, Dati().SolNumero)
    End Sub

    <Fact>
    Public Sub SollecitazioniIncollaLaTabella()
        Apri()
        f.c_tabctr.SelectedTab = f.c_tabctr_fon
        ' Each row is split into columns by tabs, and T writes 620.5 with the culture's separator.
        Incolla(f.c_sol, "G1" & vbTab & "400" & vbTab & "10" & vbTab & "0", "G1+Q" & vbTab & T(620.5) & vbTab & "25" & vbTab & "-12")
        Assert.Equal(2, Dati().SolNumero)
        Assert.Equal({"G1", "G1+Q"}, {Dati().SolNome(0), f.c_sol.GriValoreStringa(1, 0)})
        Assert.Equal({620.5, 25, -12}, {Dati().SolN(1), Dati().SolT(1), f.c_sol.GriValoreNumero(1, 3)})
        ' A cell that is not a number refuses the block with a message, and the loads stay.
        IncollaRifiutato(f.c_sol, "Q;x;0;0")
        Assert.Equal({"G1", "G1+Q"}, {Dati().SolNome(0), Dati().SolNome(1)})
        ' ControllaOgniDatoInserito is still True after the refused block.
        Assert.True(Dati().ControllaOgniDatoInserito)
    End Sub

    ''' <summary>
    ''' Each button writes its framework, opens its own panel alone, and comes back on its button
    ''' from a saved file.
    ''' </summary>
    <Theory>
    <InlineData(0, ModSuperFond.ModMetodo.SENZA)>
    <InlineData(1, ModSuperFond.ModMetodo.BRINCH_HANSEN)>
    <InlineData(2, ModSuperFond.ModMetodo.MEYERHOF)>
    <InlineData(3, ModSuperFond.ModMetodo.BOUSSINESQ)>
    Public Sub MetodoDaiPulsantiAlFileEIndietro(i As Integer, metodo As ModSuperFond.ModMetodo)
        Apri()
        Dim pulsanti As RadioButton() = {f.c_mcalc0, f.c_mcalc1, f.c_mcalc2, f.c_mcalc3}
        ' Index 0 has no panel, so only k = 1 to 3 are checked below.
        Dim pannelli As CtrPanTendina() = {Nothing, f.c_tencal1, f.c_tencal2, f.c_tencal3}
        ' Another button is checked first so that checking button i is always a change; for i = 3
        ' that first button is button 0.
        pulsanti((i + 1) Mod 4).Checked = True
        pulsanti(i).Checked = True
        Assert.Equal(metodo, Dati().Metodo)
        Dim fn As String = NuovoFile("sfd")
        Rispondi(ScegliFile(fn))
        f.c_menu_file_salva_cn.PerformClick()
        Rispondi(Premi("No"))
        f.c_menu_file_nuovo.PerformClick()
        ' After New a third button, (i + 2) Mod 4, is checked, so reopening must set button i from
        ' the file.
        pulsanti((i + 2) Mod 4).Checked = True
        Rispondi(Premi("No"), ScegliFile(fn))
        f.c_menu_file_apri.PerformClick()
        Assert.True(pulsanti(i).Checked)
        For k As Integer = 1 To 3
            ' Only panel i opens beyond its title; for i = 0 all three panels stay closed.
            Assert.Equal(k = i, pannelli(k).Height > CtrPanTendina.AltezzaTitolo)
        Next
    End Sub

    <Fact>
    Public Sub Dm88CampiESuggerimentoPerZona()
        Apri()
        f.c_mcalc1.Checked = True
        ScriviTutti({f.c_dm88_qlim, f.c_dm88_cht, f.c_dm88_kh}, {2.5, 1.5, 0.05})
        Assert.Equal({2.5, 1.5, 0.05}, {Dati().NormaDM88FsQlim, Dati().NormaDM88FsSlit, Dati().NormaDM88SismaKh})
        f.c_tabctr.SelectedTab = f.c_tabctr_opz
        ' Cancel in the suggestion dialog leaves the factor at 2.5.
        Rispondi(Sub(d) CType(d, DlgCoefDM88).c_annulla.PerformClick())
        f.c_dm88_sugg.PerformClick()
        Assert.Equal(2.5, Dati().NormaDM88FsQlim)
        Dim mostrato As String = Nothing
        Rispondi(Sub(d)
                     Dim dlg = CType(d, DlgCoefDM88)
                     ' The dialog opens with kh 0; zone index 2 shows 0.07, and OK writes 3, 1.3
                     ' and 0.07 over the typed 2.5, 1.5 and 0.05.
                     Assert.Equal("0", dlg.c_dm88_kh.Text)
                     dlg.c_dm88_zn.SelectedIndex = 2
                     mostrato = dlg.c_dm88_kh.Text
                     dlg.c_ok.PerformClick()
                 End Sub)
        f.c_dm88_sugg.PerformClick()
        Assert.Equal(T(0.07), mostrato)
        Assert.Equal({3, 1.3, 0.07}, {f.c_dm88_qlim.NumValore, f.c_dm88_cht.NumValore, Dati().NormaDM88SismaKh})
    End Sub

    <Fact>
    Public Sub Ec7Campi()
        Apri()
        f.c_mcalc2.Checked = True
        ScriviTutti({f.c_ec7_gaG, f.c_ec7_gfi, f.c_ec7_gcoe, f.c_ec7_gsu, f.c_ec7_grv, f.c_ec7_grh, f.c_ec7_gre}, {1.3, 1.25, 1.25, 1.4, 1.2, 1.1, 1.3})
        Dim d = Dati()
        Assert.Equal({1.3, 1.25, 1.25, 1.4, 1.2, 1.1, 1.3}, {d.NormaEC7GammaAzG, d.NormaEC7GammaFi, d.NormaEC7GammaCoe, d.NormaEC7GammaSu, d.NormaEC7GammaRv, d.NormaEC7GammaRh, d.NormaEC7GammaRe})
        ' 0.5 is refused, so 1.2 stays.
        Scrivi(f.c_ec7_grv, "0.5")
        Assert.Equal(1.2, d.NormaEC7GammaRv)
    End Sub

    <Fact>
    Public Sub Ntc08CampiEDescrizione()
        Apri()
        f.c_mcalc3.Checked = True
        ScriviTutti({f.c_ntc08_gaG1f, f.c_ntc08_gaG1s, f.c_ntc08_gfi, f.c_ntc08_gcoe, f.c_ntc08_gsu, f.c_ntc08_ggt, f.c_ntc08_gRcp, f.c_ntc08_gRsc, f.c_ntc08_kh},
                    {1.1, 1.5, 1.25, 1.25, 1.4, 1.05, 1.8, 1.1, 0.12})
        f.c_ntc08_desc.Text = "Combinazione propria"
        ' Enter commits the description typed in the box.
        Evento(f.c_ntc08_desc, "OnKeyDown", New KeyEventArgs(Keys.Enter))
        Dim d = Dati()
        Assert.Equal({1.1, 1.5, 1.25, 1.25, 1.4, 1.05, 1.8, 1.1, 0.12},
                     {d.NormaNTC08FsAzG1f, d.NormaNTC08FsAzG1s, d.NormaNTC08FsMatFi, d.NormaNTC08FsMatCoe, d.NormaNTC08FsMatSu, d.NormaNTC08FsMatGt, d.NormaNTC08FsResCPo, d.NormaNTC08FsResSco, d.NormaNTC08SismaKh})
        Assert.Equal("Combinazione propria", d.NormaNTC08DescrAppr)
    End Sub

    ''' <summary>
    ''' Approach 1, combination 2 with the seismic action on subsoil B, topography T2, Fo = 2.5,
    ''' ag = 0.25 g: Ss = 1.40 - 0.40·2.5·0.25 = 1.15, St = 1.2, βs = 0.28, kh = 0.28·1.15·1.2·0.25 =
    ''' 0.0966; M2 and R2, G1 factors 1.
    ''' </summary>
    <Fact>
    Public Sub Ntc08SuggerimentoConSisma()
        Apri()
        f.c_mcalc3.Checked = True
        f.c_tabctr.SelectedTab = f.c_tabctr_opz
        Dim mostrati As String() = Nothing
        Rispondi(Sub(d)
                     Dim dlg = CType(d, DlgCoefNTC08)
                     ' The factors of combination 2 are read before the seismic action is turned
                     ' on: 1.25, 1.4, 1.8, and 1 for G1 unfavourable; after it is on, G1 reads 1.0
                     ' and kh 0.0966 with four decimals.
                     dlg.c_ntc08_ap1c2.Checked = True
                     mostrati = {dlg.c_ntc08_gfi.Text, dlg.c_ntc08_gsu.Text, dlg.c_ntc08_gRcp.Text, dlg.c_ntc08_gaG1s.Text}
                     dlg.c_ntc08_sisatt.Checked = True
                     Scrivi(dlg.c_ntc08_sisfo, T(2.5))
                     Scrivi(dlg.c_ntc08_sisag, T(0.25))
                     dlg.c_ntc08_siscs.SelectedIndex = 1
                     dlg.c_ntc08_sisct.SelectedIndex = 1
                     mostrati = mostrati.Concat({dlg.c_ntc08_gaG1s.Text, dlg.c_ntc08_kh.Text}).ToArray()
                     dlg.c_ok.PerformClick()
                 End Sub)
        f.c_ntc08_sugg.PerformClick()
        Assert.Equal({T(1.25), T(1.4), T(1.8), "1", "1.0", String.Format("{0:N4}", 0.0966)}, mostrati)
        Dim dd = Dati()
        ' With M2 and R2, both G1 factors and the unit weight factor are 1.
        Assert.Equal({1, 1, 1.25, 1.25, 1.4, 1, 1.8, 1.1},
                     {dd.NormaNTC08FsAzG1f, dd.NormaNTC08FsAzG1s, dd.NormaNTC08FsMatFi, dd.NormaNTC08FsMatCoe, dd.NormaNTC08FsMatSu, dd.NormaNTC08FsMatGt, dd.NormaNTC08FsResCPo, dd.NormaNTC08FsResSco})
        Assert.Equal(0.0966, f.c_ntc08_kh.NumValore, 10)
        Assert.Equal("Approccio 1 - Combinazione 2 (A2+M2+R2) - sisma", f.c_ntc08_desc.Text)
        ' Without the seismic action: approach 2, A1 with G1 unfavourable 1.3.
        Rispondi(Sub(d)
                     Dim dlg = CType(d, DlgCoefNTC08)
                     dlg.c_ntc08_ap2.Checked = True
                     dlg.c_ok.PerformClick()
                 End Sub)
        f.c_ntc08_sugg.PerformClick()
        ' Approach 2 without the seismic action writes G1 1.3, resistance 2.3 and kh 0.
        Assert.Equal({1.3, 2.3, 0}, {dd.NormaNTC08FsAzG1s, dd.NormaNTC08FsResCPo, dd.NormaNTC08SismaKh})
    End Sub

    ''' <summary>
    ''' With kh = 0.1 (DM 88): Paolucci and Pecker's zq = (1 - 0.1/tan 30°)^0.35 = 0.9356 and
    ''' zc = 1 - 0.32·0.1 = 0.968; Maugeri and Novità's, by the closed forms of Budhu and Al-Karni,
    ''' zq = e^(-5.3·0.1^1.2) = 0.7158; none leaves 1.
    ''' </summary>
    <Fact>
    Public Sub FattoreSismicoDelTerreno()
        Apri()
        f.c_mcalc1.Checked = True
        Scrivi(f.c_dm88_kh, T(0.1))
        ' Each of the three buttons writes its own MetodoSisma; the Paolucci and Pecker button
        ' gives FsSimpNTC14.
        f.c_msi_met1.Checked = True
        Assert.Equal(Geo.MCalFondSupFattoriSisma.FsSimpNTC14, Dati().MetodoSisma)
        Dim rel As String = Relazione()
        Assert.Contains("Paolucci e Pecker (1997)", rel)
        Assert.Contains(String.Format("<td>{0:0.0000}</td></tr>", 0.9356), rel)
        Assert.Contains(String.Format("<td>{0:0.0000}</td></tr>", 0.968), rel)
        f.c_msi_met2.Checked = True
        ' The second button gives FsEurocodice8 and zq = 0.7158.
        Assert.Equal(Geo.MCalFondSupFattoriSisma.FsEurocodice8, Dati().MetodoSisma)
        Assert.Contains(String.Format("<td>{0:0.0000}</td></tr>", 0.7158), Relazione())
        f.c_msi_met0.Checked = True
        Assert.Equal(Geo.MCalFondSupFattoriSisma.FsSimp, Dati().MetodoSisma)
        ' With FsSimp, the factor 0.9356 no longer appears in the report.
        Assert.DoesNotContain(String.Format("<td>{0:0.0000}</td></tr>", 0.9356), Relazione())
    End Sub

End Class
