Imports ISCedoGran
Imports OmniaIS
Imports OmniaIS.Est
Imports OmniaIS.Geo
Imports OmniaIS.ProGeo

''' <summary>
''' IS CedoGran: the input panels of the soil, the tests, the footing, the loads and the methods.
''' </summary>
Public Class CedoGranDatiTest
    Inherits CedoGranBase

    <Fact>
    Public Sub StratiColonneClassiEArchivio()
        Apri()
        ' The model opens with one layer, so one click gives two rows.
        Clic(f.c_str_agg)
        Assert.Equal(2, f.c_stra.GriNumRig)
        ' The columns are name, type, top, bottom, gd, gt and OCR. The type column is set through
        ' a dialog, so it is skipped here.
        Dim testi As String() = {"Ghiaia", "", "-20", "-30", "19", "21", "1.5"}
        For k As Integer = 0 To 6
            If k <> 1 Then Scrivi(f.c_stra, 1, k, testi(k))
        Next
        Dim d As ModCedoGranDati = Dati()
        Assert.Equal({-20, -30, 19, 21, 1.5}, {d.StrZ0(1), d.StrZ1(1), d.StrGd(1), d.StrGt(1), d.StrOCR(1)})
        Assert.Equal("Ghiaia", d.StrNome(1))
        ' A bottom above the top and an OCR under 1 are refused.
        Scrivi(f.c_stra, 1, 3, "-10")
        Scrivi(f.c_stra, 1, 6, "0.5")
        Assert.Equal({-30, 1.5}, {d.StrZ1(1), d.StrOCR(1)})
        ' The handler picks rock and index 4 of the class list, which gives R4, and confirms.
        Rispondi(Sub(w)
                     Dim c As CtrTipoTerreno = CType(w, JaldaTo.DlgTipoTerreno).c_cte
                     c.c_roccia.Checked = True
                     c.c_classe.SelectedIndex = 4
                     Premi("OK")(w)
                 End Sub)
        Clic(f.c_stra, 1, 1, True)
        Assert.Equal(TipoTerreno.Roccia, d.StrTipo(1))
        Assert.Equal(GeoClasseRoccia.Classe.R4, d.StrClasseRoccia(1).ClasseResistenza)
        ' Cancelling the dialog on row 0 keeps its sand category, even though the list was
        ' changed.
        Rispondi(Sub(w)
                     Dim dlg = CType(w, JaldaTo.DlgTipoTerreno)
                     dlg.c_cte.c_categoria.SelectedIndex = 0
                     dlg.c_annulla.PerformClick()
                 End Sub)
        Clic(f.c_stra, 0, 1)
        Assert.Equal(GeoClasseTerreno.CategoriaTerreno.Sabbia, d.StrClasseTerreno(0).Categoria)
        Rispondi(Sub(w)
                     ' Export asks for an archive name. After Svuota, importing item 0 brings both
                     ' layers back with their types and OCR.
                     CType(w, DlgArchivio).c_nome.Text = "Sito A"
                     Premi("OK")(w)
                 End Sub)
        Clic(f.c_str_esp)
        Clic(f.c_str_svu)
        Assert.Equal(0, f.c_stra.GriNumRig)
        Rispondi(Scegli(0))
        Clic(f.c_str_imp)
        Assert.Equal(2, d.StrNumero)
        Assert.Equal({TipoTerreno.Terreno, TipoTerreno.Roccia}, {d.StrTipo(0), d.StrTipo(1)})
        Assert.Equal(1.5, f.c_stra.GriValoreNumero(1, 6))
        f.c_stra.Griglia.CurrentCell = f.c_stra.Griglia(0, 0)
        Clic(f.c_str_eli)
        Assert.Equal("Ghiaia", d.StrNome(0))
        ' The last layer stays.
        Clic(f.c_str_eli)
        ' With one layer left, the second click leaves it in place.
        Assert.Equal(1, d.StrNumero)
    End Sub

    <Fact>
    Public Sub IncollaStratiEFaldeEDemo()
        Apri()
        ' Blanks become tabs, so the double blank leaves an empty type cell. Each row then fills
        ' columns 0 to 6: A, empty, 0, -5, 17, 19, 1.
        Incolla(f.c_stra, "A  0 -5 17 19 1", "B  -5 -25 18 20 2")
        Assert.Equal({"A", "B"}, {Dati().StrNome(0), Dati().StrNome(1)})
        Assert.Equal(2.0, f.c_stra.GriValoreNumero(1, 6))
        ' The water table columns are top, bottom, unit weight, active, uses Zp and Zp. Si reads
        ' as checked and No as unchecked.
        Incolla(f.c_fald, "-2 -25 9.81 Si Si 1", "-30 -40 10 No No 0")
        Dim d As ModCedoGranDati = Dati()
        Assert.Equal(2, d.FalNumero)
        Assert.True(d.FalAttiva(0) AndAlso d.FalUsaZp(0))
        Assert.False(d.FalAttiva(1))
        Scrivi(f.c_fald, 0, 3, "No")
        Assert.False(d.FalAttiva(0))
        Scrivi(f.c_fald, 0, 5, "-1")
        Assert.Equal(-1.0, d.FalZp(0))
        ' A top under the bottom is refused.
        Scrivi(f.c_fald, 1, 0, "-50")
        Assert.Equal(-30.0, d.FalZ0(1))
        Clic(f.c_fal_eli)
        Assert.Equal(1, d.FalNumero)
        Clic(f.c_fal_agg)
        Assert.Equal(2, f.c_fald.GriNumRig)
        Clic(f.c_fal_svu)
        Assert.Equal(0, d.FalNumero)
        ' A cell that is not a number refuses the block with a message, and the layers stay.
        IncollaRifiutato(f.c_stra, "C;;x;-5;17;19;1")
        Assert.Equal({"A", "B"}, {d.StrNome(0), d.StrNome(1)})
        Assert.True(d.ControllaOgniDatoInserito)
        Chiudi()
        ' In DEMO the unit weights and OCR are locked, and neither table is pasted.
        Apri(LivelloProtezione.NoEXE)
        d = Dati()
        ' Three messages are answered OK in order: the gd cell, then each of the two pastes. The
        ' name is still written.
        Rispondi(Premi("OK"), Premi("OK"), Premi("OK"))
        Scrivi(f.c_stra, 0, 4, "25")
        Incolla(f.c_stra, "A  0 -5 17 19 1")
        Incolla(f.c_fald, "-2 -25 9.81 Si Si 1")
        Scrivi(f.c_stra, 0, 0, "Sabbia")
        Assert.Equal({18.0, 0}, {d.StrGd(0), d.FalNumero})
        Assert.Equal("Sabbia", d.StrNome(0))
    End Sub

    <Fact>
    Public Sub ProveSptECpt()
        Apri()
        Clic(f.c_spt_agg)
        Clic(f.c_spt_agg)
        ' N 25.7 is stored as 25, with the fraction dropped.
        Scrivi(f.c_spt, 1, 0, "-3")
        Scrivi(f.c_spt, 1, 1, "25.7")
        Assert.Equal({-3, 25}, {Dati().SptZ(1), Dati().SptN(1)})
        f.c_spt.Griglia.CurrentCell = f.c_spt.Griglia(0, 0)
        Clic(f.c_spt_eli)
        Assert.Equal(25, Dati().SptN(0))
        Incolla(f.c_spt, "-1 8", "-6 14", "-9 21")
        Assert.Equal(3, f.c_spt.GriNumRig)
        ' Export shows a message answered OK. After Svuota, importing item 0 brings back the three
        ' readings, the last with N 21.
        Rispondi(Premi("OK"))
        Clic(f.c_spt_esp)
        Clic(f.c_spt_svu)
        Assert.Equal(0, Dati().SptNum)
        Rispondi(Scegli(0))
        Clic(f.c_spt_imp)
        Assert.Equal(21, Dati().SptN(2))

        Incolla(f.c_cpt, "-1 1200", "-5 3000")
        ' The export holds 1200 and 3500, so the import after a deletion, an addition and Svuota
        ' returns both.
        Scrivi(f.c_cpt, 1, 1, "3500")
        Assert.Equal(3500.0, Dati().CptQc(1))
        Rispondi(Premi("OK"))
        Clic(f.c_cpt_esp)
        Clic(f.c_cpt_eli)
        Assert.Equal(1, Dati().CptNum)
        Clic(f.c_cpt_agg)
        Clic(f.c_cpt_svu)
        Assert.Equal(0, f.c_cpt.GriNumRig)
        Rispondi(Scegli(0))
        Clic(f.c_cpt_imp)
        Assert.Equal({1200, 3500}, {Dati().CptQc(0), Dati().CptQc(1)})
        Chiudi()
        ' In DEMO N and qc are locked, the depths are not.
        Apri(LivelloProtezione.NoEXE)
        Incolla(f.c_spt, "-1 8")
        Incolla(f.c_cpt, "-1 1200")
        Rispondi(Premi("OK"), Premi("OK"))
        Scrivi(f.c_spt, 0, 1, "30")
        Scrivi(f.c_cpt, 0, 1, "9000")
        Scrivi(f.c_spt, 0, 0, "-2")
        Assert.Equal({8, 1200, -2}, {Dati().SptN(0), Dati().CptQc(0), Dati().SptZ(0)})
    End Sub

    <Fact>
    Public Sub FondazioneEForma()
        Apri()
        Scrivi(f.c_fon_x0, "1")
        Scrivi(f.c_fon_z0, "-1.5")
        Scrivi(f.c_fon_h, "0.6")
        Scrivi(f.c_fon_bx, "1.8")
        Scrivi(f.c_fon_ly, "3")
        Scrivi(f.c_fon_d, "2.5")
        Dim d As ModCedoGranDati = Dati()
        ' The boxes map in order to x0, base elevation, height, side along x, length along y and
        ' diameter.
        Assert.Equal({1, -1.5, 0.6, 1.8, 3, 2.5}, {d.FonX0, d.FonZ0, d.FonAltezza, d.FonRetBase, d.FonRetLunghezza, d.FonCerDiametro})
        Scrivi(f.c_fon_bx, "-2")
        Assert.Equal(1.8, d.FonRetBase)
        Assert.Equal("1.8", f.c_fon_bx.Casella.Text.Replace(",", "."))
        f.c_fon_fo1.Checked = True
        Assert.Equal(G2d.Forma.Circolo, d.FonForma)
        Assert.Contains("Fondazione circolare di diametro 2.50 m", Relazione().Replace(",", "."))
        f.c_fon_fo0.Checked = True
        Assert.Equal(G2d.Forma.RettangoloXY, d.FonForma)
        ' The shape comes back on its button.
        Db().Modello.Dati.FonForma = G2d.Forma.Forma1
        f.ImpostaDB(Db())
        Assert.True(f.c_fon_fo1.Checked)
    End Sub

    <Fact>
    Public Sub CondizioniDiCarico()
        Apri()
        Clic(f.c_sol_agg)
        Scrivi(f.c_sol, 1, 0, "Neve")
        Scrivi(f.c_sol, 1, 1, "150")
        Scrivi(f.c_sol, 1, 2, "Breve")
        Dim d As ModCedoGranDati = Dati()
        ' The duration cell takes text: Breve stays Breve, and Media gives Temporanea. A negative
        ' load is refused.
        Assert.Equal({"Neve", "150", "Breve"}, {d.SolNome(1), d.SolN(1).ToString(), d.SolDurata(1).ToString()})
        Scrivi(f.c_sol, 1, 2, "Media")
        Assert.Equal(ModCedoGran.DurataCarico.Temporanea, d.SolDurata(1))
        Scrivi(f.c_sol, 1, 1, "-5")
        Assert.Equal(150.0, d.SolN(1))
        ' The pasted duration is the index of the list.
        Incolla(f.c_sol, "G1 500 2", "Q1 200 1", "V1 50 0")
        Assert.Equal({ModCedoGran.DurataCarico.Lunga, ModCedoGran.DurataCarico.Breve, ModCedoGran.DurataCarico.Temporanea}, {d.SolDurata(0), d.SolDurata(1), d.SolDurata(2)})
        Assert.Equal(1, f.c_sol.GriValoreIndice(1, 2))
        ' The grid indexer takes the column first, so this is row 1. Q1 goes, and G1 and V1 stay.
        f.c_sol.Griglia.CurrentCell = f.c_sol.Griglia(0, 1)
        Clic(f.c_sol_eli)
        Assert.Equal({"G1", "V1"}, {d.SolNome(0), d.SolNome(1)})
        Clic(f.c_sol_svu)
        Assert.Equal(0, f.c_sol.GriNumRig)
        ' With no load left, every check is still reported satisfied.
        Assert.Contains("Tutte le verifiche sono soddisfatte.", Relazione())
    End Sub

    ''' <summary>
    ''' N from 10 at 0 to 30 at -20: with interpolation the mean between -1 and -1 - zI (1.697 m)
    ''' is 10 + 1.85 = 11.8; without, no reading lies there and the nearest one, 10, is taken.
    ''' </summary>
    <Fact>
    Public Sub OpzioniDiCalcoloELimiti()
        Apri()
        Incolla(f.c_spt, "0 10", "-20 30")
        Assert.Contains("N = 11.8;", Relazione().Replace(",", "."))
        Clic(f.c_idpsm)
        Assert.False(Dati().InterpolaDatiProve)
        Assert.Contains("N = 10.0;", Relazione().Replace(",", "."))
        Clic(f.c_cmi_ver)
        Assert.Equal(ModCedoGranDati.ModTipoVerifica.CedimentoLungTerm, Dati().TipoVerifica)
        Clic(f.c_cml_ver)
        Clic(f.c_cmi_ver)
        Assert.Equal(ModCedoGranDati.ModTipoVerifica.CedimentoImmediato, Dati().TipoVerifica)
        ' The limits are in metres: 0.01 and 0.02 show as 10.00 and 20.00 mm. -1 is refused, so
        ' 0.02 stays.
        Scrivi(f.c_cmi_val, "0.01")
        Scrivi(f.c_cml_val, "0.02")
        Scrivi(f.c_cml_val, "-1")
        Assert.Equal({0.01, 0.02}, {Dati().CedimentoImmMax, Dati().CedimentoLunTerMax})
        Dim html As String = Relazione().Replace(",", ".")
        Assert.Contains("immediato 10.00 mm", html)
        Assert.Contains("a lungo termine 20.00 mm (non verificato)", html)
    End Sub

    <Fact>
    Public Sub MetodiBurlandESchmertmann()
        Apri()
        Incolla(f.c_spt, "0 20", "-20 20")
        ' Each box is clicked once. The assertions show fs and ft off, fh, cyclic loads and
        ' Terzaghi and Peck on, and the influence depth given by the user.
        For Each c In {f.c_mbur_afs, f.c_mbur_afh, f.c_mbur_aft, f.c_mbur_cci, f.c_mbur_actp, f.c_mbur_spi}
            Clic(c)
        Next
        Scrivi(f.c_mbur_afh_h, "1")
        Scrivi(f.c_mbur_spi_zi, "3")
        Dim d As ModCedoGranDati = Dati()
        Assert.Equal({False, True, False, True, True}, {d.MetBurApplicaFs, d.MetBurApplicaFh, d.MetBurApplicaFt, d.MetBurCarichiCiclici, d.MetBurApplicaTerzaghiPeck})
        Assert.Equal(ModCedoGran.ProfonditaInfluenza.Utente, d.MetBurMetodoProfonditaInfluenza)
        ' zI = 3 m of the user; fl = (1/3)·(2 - 1/3) = 0.556.
        Assert.Contains("zI = 3.00 m; N = 20.0", Relazione().Replace(",", "."))
        Assert.Contains("fl = 0.556; ft = 1.000", Relazione().Replace(",", "."))
        ' Turning Burland off removes its row from the report table.
        Clic(f.c_mbur_usa)
        Assert.DoesNotContain("<td>Burland e Burbidge (SPT)</td>", Relazione())
        Clic(f.c_msch_ac2)
        Scrivi(f.c_msch_dz, "0.5")
        Scrivi(f.c_msch_crs, "0.7")
        ' A reduction of 2 is refused, so 0.7 stays. With C2 off, Schmertmann stays in use until
        ' its own box is cleared.
        Scrivi(f.c_msch_crs, "2")
        Assert.Equal({False, True}, {d.MetSchApplicaC2, d.UsaMetodo(ModCedoGran.ModMetodo.Schmertmann)})
        Assert.Equal({0.5, 0.7}, {d.MetSchPasso, d.MetSchRiduzioneOC})
        Clic(f.c_msch_usa)
        Assert.False(d.UsaMetodo(ModCedoGran.ModMetodo.Schmertmann))
    End Sub

    ''' <summary>
    ''' Each item of the Dr list stores the correlation its text names and comes back on itself;
    ''' the sand of Skempton is chosen only where Skempton's correlation is used.
    ''' </summary>
    <Fact>
    Public Sub MetodoBerardiELancellotta()
        Apri()
        Incolla(f.c_spt, "0 20", "-20 20")
        Dim attese As ModCedoGran.CorrelazioneDR() = {ModCedoGran.CorrelazioneDR.Skempton, ModCedoGran.CorrelazioneDR.Jamiolkowski, ModCedoGran.CorrelazioneDR.Lancellotta}
        ' Going from 2 down to 0 changes the index at every step. The sand list is enabled for
        ' every correlation except Jamiolkowski's at index 1.
        For k As Integer = 2 To 0 Step -1
            f.c_mber_metdr.SelectedIndex = k
            Assert.Equal(attese(k), Dati().MetBerCorrelazioneDR)
            Assert.Equal(k, f.c_mber_metdr.SelectedIndex)
            Assert.Equal(k <> 1, f.c_mber_tsab.Enabled)
        Next
        ' Sand index 1 is Pulita, which the report names coarse sands.
        f.c_mber_tsab.SelectedIndex = 1
        Assert.Equal(ModCedoGran.TipoSabbia.Pulita, Dati().MetBerTipoSabbiaSkempton)
        Assert.Contains("Skempton (SPT), sabbie grosse", Relazione())
        ' Jamiolkowski's correlation needs the CPT test.
        f.c_mber_metdr.SelectedIndex = 1
        Assert.Contains("<td>Berardi e Lancellotta</td><td>Non applicabile: prova CPT assente</td>", Relazione())
        Clic(f.c_mber_usa)
        Assert.False(Dati().UsaMetodo(ModCedoGran.ModMetodo.Bericchi))
    End Sub

End Class
