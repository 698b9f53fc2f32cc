Imports JaldaTo
Imports OmniaIS
Imports OmniaIS.Est
Imports OmniaIS.Geo
Imports OmniaIS.ProGeo

''' <summary>
''' IS PortaPalo: the input panels of the pile, the layers, the tests and the cases.
''' </summary>
Public Class PortaPaloDatiTest
    Inherits PortaPaloBase

    ''' <summary>
    ''' Sets the head level, length, diameter and inclination through their boxes, then checks that
    ''' the model took each value and that refused values change nothing.
    ''' </summary>
    <Fact>
    Public Sub PaloCampiETipologia()
        Apri()
        Scrivi(f.c_pal_z0, "-1.5")
        Scrivi(f.c_pal_lun, "20")
        Scrivi(f.c_pal_dia, "0.8")
        Scrivi(f.c_pal_inc, "10")
        Dim d As ModPortaPalDati = Dati()
        ' The expected array follows the order of the boxes above, so a value written to the wrong
        ' field shows up here.
        Assert.Equal({-1.5, 20, 0.8, 10}, {d.PalP0.y, d.PalLunghezza, d.PalDiametro, d.PalInclinazione})
        ' Replacing the comma lets the text check pass whatever decimal separator the current
        ' culture uses.
        Assert.Equal("0.8", f.c_pal_dia.Casella.Text.Replace(",", "."))
        ' Refused values leave the model and the box as they were.
        Scrivi(f.c_pal_lun, "-3")
        ' An inclination of 95 is refused just as a negative length is, so both fields keep 20 and
        ' 10.
        Scrivi(f.c_pal_inc, "95")
        Assert.Equal({20, 10}, {d.PalLunghezza, d.PalInclinazione})
        Assert.Equal(20.0, f.c_pal_lun.NumValore)
        ' The list and the model agree on each type, by position.
        For k As Integer = 0 To 3
            f.c_pal_tip.SelectedIndex = k
            Assert.Equal(k, CInt(d.PalTipologia))
        Next
    End Sub

    ''' <summary>
    ''' The base method dialog shows the values of the pile with its tip in the layer; the shaft
    ''' dialog those of the layer; OK keeps the methods ticked.
    ''' </summary>
    <Fact>
    Public Sub MetodiDaiDialoghiEAutomatici()
        ' Each handler given to Rispondi is set before the click that opens its dialog, and it
        ' reads the dialog's items before pressing a button.
        Apri()
        Dim voci As String() = Nothing
        Rispondi(Sub(w)
                     Dim q As CtrPaloQb = CType(w, DlgMetQb).c_qb
                     ' The items are copied with commas turned into points so the texts can be
                     ' compared independent of culture.
                     voci = q.c_metodi.Items.Cast(Of String)().Select(Function(x) x.Replace(",", ".")).ToArray()
                     q.c_metodi.SetItemChecked(0, True)
                     q.c_metodi.SetItemChecked(1, False)
                     Premi("OK")(w)
                 End Sub)
        Clic(f.c_met, 0, 1)
        ' With the default clay layer (su = 50 kPa), Skempton's base pressure is 9·50 = 450 kPa,
        ' which the dialog prints beside the method name.
        Assert.Equal("Skempton (9 su): 450.0 kPa", voci(1))
        ' Ticking item 0 and unticking item 1 leaves Prandtl as the only base method.
        Assert.Equal("Prandtl (Nq, Nc)", Dati().QbNomi(0))
        ' Opening the dialog does not move the head, which stays at its default level of 0.
        Assert.Equal(0.0, Dati().PalP0.y)
        Rispondi(Sub(w)
                     Dim q As CtrPaloQs = CType(w, DlgMetQs).c_qs
                     voci = q.c_metodi.Items.Cast(Of String)().Select(Function(x) x.Replace(",", ".")).ToArray()
                     q.c_metodi.SetItemChecked(1, False)
                     Premi("OK")(w)
                 End Sub)
        Clic(f.c_met, 0, 2, True)
        ' The shaft item shows α·su = 0.55·50 = 27.5 kPa, the clay's own value, not a value at the
        ' tip.
        Assert.Equal("Alfa (α su): 27.5 kPa", voci(1))
        ' Unticking Alfa leaves no shaft method, so the model names it "Nessuno".
        Assert.Equal("Nessuno", Dati().QsNomi(0))
        ' Cancel keeps the methods.
        Rispondi(Sub(w)
                     ' Ticking item 4 and then cancelling must leave the methods as they were.
                     CType(w, DlgMetQs).c_qs.c_metodi.SetItemChecked(4, True)
                     CType(w, DlgMetQs).c_annulla.PerformClick()
                 End Sub)
        Clic(f.c_met, 0, 2)
        Assert.Equal("Nessuno", Dati().QsNomi(0))
        ' With the first entry of the wizard's level list, the wizard replaces the methods set by
        ' hand; the asserts tie that choice to Skempton at the base and to the lowest scale for
        ' the shaft.
        f.c_met_wiz_liv.SelectedIndex = 0
        Clic(f.c_met_wiz)
        Assert.Equal("Skempton (9 su)", Dati().QbNomi(0))
        Assert.Equal(OmniaIS.Util.Scala5Valori.MoltoBassa, Dati().QsCopiaDati(0).Scala)
    End Sub

    <Fact>
    Public Sub StratiColonneClassiEPulsanti()
        Apri()
        ' Adding a layer also adds a row to the methods grid, so the two grids keep one row per
        ' layer.
        Clic(f.c_str_agg)
        Assert.Equal(2, f.c_met.GriNumRig)
        ' Column 1 is skipped because the soil type is chosen through its own dialog, opened
        ' further on by a click on that cell.
        Dim testi As String() = {"Ghiaia", "", "-30", "-40", "19", "21", "5", "38", "0", "0"}
        For k As Integer = 0 To 9
            If k <> 1 Then Scrivi(f.c_stra, 1, k, testi(k))
        Next
        Dim d As ModPortaPalDati = Dati()
        ' The eight numbers of columns 2 to 9 map in order to top, bottom, the two unit weights,
        ' cohesion, friction angle, su and qu.
        Assert.Equal({-30, -40, 19, 21, 5, 38, 0, 0}, {d.StrZ0(1), d.StrZ1(1), d.StrGd(1), d.StrGt(1), d.StrCoe(1), d.StrFi(1), d.StrSu(1), d.StrQu(1)})
        ' The layer name typed in the layers grid is shown in column 0 of the methods grid.
        Assert.Equal("Ghiaia", f.c_met.GriValoreStringa(1, 0))
        ' A bottom above the top is refused.
        Scrivi(f.c_stra, 1, 3, "-20")
        Assert.Equal(-40.0, d.StrZ1(1))
        ' The dialog's answer switches the layer to rock and picks a strength class by its index
        ' in the list.
        Rispondi(Sub(w)
                     Dim c As CtrTipoTerreno = CType(w, DlgTipoTerreno).c_cte
                     c.c_roccia.Checked = True
                     c.c_classe.SelectedIndex = 4
                     Premi("OK")(w)
                 End Sub)
        Clic(f.c_stra, 1, 1)
        Assert.Equal(TipoTerreno.Roccia, d.StrTipo(1))
        Assert.Equal(GeoClasseRoccia.Classe.R4, d.StrClasseRoccia(1).ClasseResistenza)
        ' Export to the local archive, clear, import.
        Rispondi(Sub(w)
                     CType(w, DlgArchivio).c_nome.Text = "Sito A"
                     Premi("OK")(w)
                 End Sub)
        Clic(f.c_str_esp)
        Clic(f.c_str_svu)
        Assert.Equal(0, f.c_stra.GriNumRig)
        Rispondi(Sub(w)
                     CType(w, DlgArchivio).c_lista.SelectedIndex = 0
                     Premi("OK")(w)
                 End Sub)
        Clic(f.c_str_imp)
        ' The import restores both layers, the rock type included, and gives the rock layer its
        ' rock base method.
        Assert.Equal(2, d.StrNumero)
        Assert.Equal(TipoTerreno.Roccia, d.StrTipo(1))
        Assert.Equal("Zhang-Einstein (roccia)", d.QbNomi(1))
        ' Deleting the selected first layer moves Ghiaia to index 0; a second deletion leaves one
        ' layer.
        f.c_stra.Griglia.CurrentCell = f.c_stra.Griglia(0, 0)
        Clic(f.c_str_eli)
        Assert.Equal("Ghiaia", d.StrNome(0))
        Clic(f.c_str_eli)
        Assert.Equal(1, d.StrNumero)
    End Sub

    <Fact>
    Public Sub StratiEFaldeIncollaInOrdine()
        Apri()
        ' B is pasted before A, yet A, whose top is higher, ends up first, so pasted layers are
        ' put in order of depth.
        Incolla(f.c_stra, "B" & vbTab & vbTab & "-5" & vbTab & "-25" & vbTab & "18" & vbTab & "20" & vbTab & "0" & vbTab & "30" & vbTab & "0" & vbTab & "0",
                          "A" & vbTab & vbTab & "0" & vbTab & "-5" & vbTab & "17" & vbTab & "19" & vbTab & "0" & vbTab & "0" & vbTab & "40" & vbTab & "0")
        Assert.Equal({"A", "B"}, {Dati().StrNome(0), Dati().StrNome(1)})
        Assert.Equal(40.0, f.c_stra.GriValoreNumero(0, 8))
        ' Two water tables are pasted; from the asserts, column 2 is the unit weight, column 3 the
        ' active flag and the last column the level read into FalZp.
        Incolla(f.c_fald, "-2" & vbTab & "-25" & vbTab & "9.81" & vbTab & "Si" & vbTab & "Si" & vbTab & "1", "-30" & vbTab & "-40" & vbTab & "10" & vbTab & "No" & vbTab & "No" & vbTab & "0")
        Dim d As ModPortaPalDati = Dati()
        Assert.Equal(2, d.FalNumero)
        Assert.True(d.FalAttiva(0) AndAlso d.FalUsaZp(0))
        Assert.False(d.FalAttiva(1))
        Assert.Equal(1.0, d.FalZp(0))
        Scrivi(f.c_fald, 0, 3, "No")
        Assert.False(d.FalAttiva(0))
        ' Writing "No" turns the table off and shows as index 0 in the combo cell.
        Assert.Equal(0, f.c_fald.GriValoreIndice(0, 3))
        Scrivi(f.c_fald, 0, 2, "10.5")
        Assert.Equal(10.5, d.FalGw(0))
        ' Delete, add and clear act on the water table grid and keep the model's count equal to
        ' the grid's rows.
        Clic(f.c_fal_eli)
        Assert.Equal(1, d.FalNumero)
        Clic(f.c_fal_agg)
        Assert.Equal(2, f.c_fald.GriNumRig)
        Clic(f.c_fal_svu)
        Assert.Equal(0, d.FalNumero)
        ' A cell that is not a number refuses the block with a message, and the layers stay.
        IncollaRifiutato(f.c_stra, "C;;x;-5;17;19;0;0;40;0")
        Assert.Equal({"A", "B"}, {d.StrNome(0), d.StrNome(1)})
        Assert.True(d.ControllaOgniDatoInserito)
    End Sub

    <Fact>
    Public Sub ProveSptECpt()
        Apri()
        ' Each added SPT test becomes the selected one, so the second add selects index 1 and
        ' renaming acts on it.
        Clic(f.c_sptl_agg)
        Clic(f.c_sptl_agg)
        Assert.Equal(1, f.c_sptl.SelectedIndex)
        f.c_sptl_nome.Text = "S2"
        Assert.Equal("S2", Dati().SptNome(1))
        Clic(f.c_spt_agg)
        Clic(f.c_spt_agg)
        Scrivi(f.c_spt, 1, 0, "-3")
        Scrivi(f.c_spt, 1, 1, "25")
        Assert.Equal({-3, 25}, {Dati().SptZ(1, 1), Dati().SptN(1, 1)})
        ' Deleting row 0 shifts the row with N = 25 to index 0.
        f.c_spt.Griglia.CurrentCell = f.c_spt.Griglia(0, 0)
        Clic(f.c_spt_eli)
        Assert.Equal(25, Dati().SptN(1, 0))
        Incolla(f.c_spt, "-1" & vbTab & "8", "-6" & vbTab & "14", "-9" & vbTab & "21")
        ' The grid ends with three rows rather than four, so the pasted block overwrites the row
        ' left by the deletion.
        Assert.Equal(3, f.c_spt.GriNumRig)
        Rispondi(Sub(w)
                     Premi("OK")(w)
                 End Sub)
        Clic(f.c_sptl_esp)
        ' After the export, clearing empties only the data of the selected test.
        Clic(f.c_spt_svu)
        Assert.Equal(0, Dati().SptNumeroDati(1))
        f.c_sptl.SelectedIndex = 0
        Assert.Equal("SPT 1", f.c_sptl_nome.Text)
        ' Deleting the first test moves S2 to index 0; the import then adds the exported copy as
        ' the second test with its three rows.
        Clic(f.c_sptl_eli)
        Assert.Equal("S2", Dati().SptNome(0))
        Rispondi(Sub(w)
                     CType(w, DlgArchivio).c_lista.SelectedIndex = 0
                     Premi("OK")(w)
                 End Sub)
        Clic(f.c_sptl_imp)
        Assert.Equal(2, Dati().SptNumero)
        Assert.Equal(21, Dati().SptN(1, 2))
        Clic(f.c_sptl_svu)
        Assert.Equal(0, f.c_sptl.Items.Count)

        Clic(f.c_cptl_agg)
        Incolla(f.c_cpt, "-1" & vbTab & "1200", "-5" & vbTab & "3000")
        Scrivi(f.c_cpt, 1, 1, "3500")
        Assert.Equal(3500.0, Dati().CptQc(0, 1))
        ' The CPT test is exported while it holds two rows, so the copy imported afterwards has qc
        ' = 3500 at row 1.
        Rispondi(Premi("OK"))
        Clic(f.c_cptl_esp)
        Clic(f.c_cpt_eli)
        Assert.Equal(1, Dati().CptNumeroDati(0))
        Clic(f.c_cpt_agg)
        Clic(f.c_cpt_svu)
        Assert.Equal(0, f.c_cpt.GriNumRig)
        Rispondi(Sub(w)
                     CType(w, DlgArchivio).c_lista.SelectedIndex = 0
                     Premi("OK")(w)
                 End Sub)
        Clic(f.c_cptl_imp)
        Assert.Equal(3500.0, Dati().CptQc(1, 1))
        Clic(f.c_cptl_eli)
        Clic(f.c_cptl_svu)
        Assert.Equal(0, Dati().CptNumero)
    End Sub

    <Fact>
    Public Sub InDemoLettureEIncollaRifiutati()
        ' Started at the protection level Tutti, the program refuses some edits with a message,
        ' each answered by the handler set before it.
        Apri(LivelloProtezione.Tutti)
        Clic(f.c_sptl_agg)
        Clic(f.c_spt_agg)
        Rispondi(Premi("OK"))
        Scrivi(f.c_spt, 0, 1, "40")
        ' Blow counts and cone resistances are not taken, while depths are, so N stays 0 and z
        ' becomes -2.
        Assert.Equal(0, Dati().SptN(0, 0))
        Scrivi(f.c_spt, 0, 0, "-2")
        Assert.Equal(-2.0, Dati().SptZ(0, 0))
        Clic(f.c_cptl_agg)
        Clic(f.c_cpt_agg)
        Rispondi(Premi("OK"))
        Scrivi(f.c_cpt, 0, 1, "900")
        Assert.Equal(0.0, Dati().CptQc(0, 0))
        Rispondi(Premi("OK"))
        ' Pasting into the CPT grid and into the layers grid is refused as a whole: the depth
        ' stays 0 and the layer keeps its default name.
        Incolla(f.c_cpt, "-1" & vbTab & "1200")
        Assert.Equal(0.0, Dati().CptZ(0, 0))
        Rispondi(Premi("OK"))
        Incolla(f.c_stra, "X" & vbTab & vbTab & "0" & vbTab & "-5" & vbTab & "17" & vbTab & "19" & vbTab & "0" & vbTab & "0" & vbTab & "40" & vbTab & "0")
        Assert.Equal("Strato 1", Dati().StrNome(0))
    End Sub

    ''' <summary>
    ''' Choosing a case fills its panels; the list of the toolbar shows the cases with checks.
    ''' </summary>
    <Fact>
    Public Sub CasiCaricoEVerifiche()
        Apri()
        ' The case panel stays disabled until a case is chosen.
        Assert.False(f.c_tencas1.Enabled)
        Caso(0)
        Assert.True(f.c_tencas1.Enabled)
        Assert.Equal("Caso 1 : Sollecitazioni e verifiche", f.c_tencas1.PanTitolo)
        Assert.Equal(400.0, f.c_cas_sol.GriValoreNumero(0, 1))
        Clic(f.c_cas_agg)
        Assert.Equal(1, f.c_cas.GriSelRig)
        Assert.Equal("Caso 2", Dati().CasNome(1))
        ' With two cases that both have a check the toolbar list holds three entries; after the
        ' check of case 2 is removed it holds two, one entry per checked case plus one other.
        Assert.Equal(3, f.c_tool_cd_cmb.Items.Count)
        f.c_cas_sol_cappor.Checked = False
        Assert.Equal(ModPortaPal.ModTipoVerifica.Nessuna, Dati().CasTipoVerifica(1))
        Assert.Equal(2, f.c_tool_cd_cmb.Items.Count)
        Clic(f.c_cas_sol_agg)
        Scrivi(f.c_cas_sol, 1, 0, "Sisma")
        Scrivi(f.c_cas_sol, 1, 1, "-50")
        Assert.Equal({"Sisma"}, {Dati().CasSolNome(1, 1)})
        Assert.Equal(-50.0, Dati().CasSolNor(1, 1))
        ' Deleting row 0 moves Sisma to index 0; the pasted pair then fills rows 0 and 1.
        f.c_cas_sol.Griglia.CurrentCell = f.c_cas_sol.Griglia(0, 0)
        Clic(f.c_cas_sol_eli)
        Assert.Equal("Sisma", Dati().CasSolNome(1, 0))
        Incolla(f.c_cas_sol, "A" & vbTab & "100", "B" & vbTab & "200")
        Assert.Equal(200.0, Dati().CasSolNor(1, 1))
        Clic(f.c_cas_sol_svu)
        Assert.Equal(0, f.c_cas_sol.GriNumRig)
        f.c_cas_sol_pp.Checked = True
        Assert.True(Dati().CasAggiungiPesoProprio(1))
        Clic(f.c_cas_eli)
        Assert.Equal(1, Dati().CasNumero)
        ' The wizard of the panel, asked for NTC 2008 approach 1 alone.
        Rispondi(Sub(w)
                     Dim dlg = CType(w, DlgProponiCasi)
                     dlg.c_gen_dm88.Checked = False
                     dlg.c_gen_ntc08app2.Checked = False
                     dlg.c_gen_ntc18app2.Checked = False
                     dlg.c_eli_esi.Checked = True
                     dlg.c_ok.PerformClick()
                 End Sub)
        Clic(f.c_cas_pro)
        Assert.Equal({"NTC 2008 - A1+M1+R1", "NTC 2008 - A2+M1+R2"}, {Dati().CasNome(0), Dati().CasNome(1)})
        Assert.Equal(0, f.c_cas.GriSelRig)
        ' The default load of 400 kN is carried into each proposed case.
        Assert.Equal(400.0, Dati().CasSolNor(1, 0))
        ' Clearing the cases leaves none chosen, so the panel is disabled again.
        Clic(f.c_cas_svu)
        Assert.Equal(0, f.c_cas.GriNumRig)
        Assert.False(f.c_tencas2.Enabled)
    End Sub

    ''' <summary>
    ''' The four tabs of factors write to the selected case; each "use" box enables its fields.
    ''' </summary>
    <Fact>
    Public Sub CoefficientiDelCaso()
        Apri()
        Caso(0)
        Dim d As ModPortaPalDati = Dati()
        f.c_cas_azi_gg1sfa.Value = 1.35D
        f.c_cas_azi_gg1fav.Value = 0.9D
        ' Each spinner writes its own factor: favourable 0.9, unfavourable 1.35.
        Assert.Equal({0.9, 1.35}, {d.CasFsAziGammaG1Fav(0), d.CasFsAziGammaG1Sfa(0)})
        f.c_cas_azi_usa.Checked = False
        Assert.False(d.CasUsaFsAzi(0))
        Assert.False(f.c_cas_azi_gg1fav.Enabled)
        f.c_cas_ter_gfi.Value = 1.25D
        f.c_cas_ter_gcoe.Value = 1.25D
        f.c_cas_ter_gqu.Value = 1.6D
        f.c_cas_ter_ggam.Value = 1.1D
        Assert.Equal({1.25, 1.25, 1.6, 1.1}, {d.CasFsTerGammaFi(0), d.CasFsTerGammaCoe(0), d.CasFsTerGammaQu(0), d.CasFsTerGammaGt(0)})
        ' The correlation table starts with seven rows; column 2 holds the mean factor of the row.
        Assert.Equal(7, f.c_cas_pro_coe.GriNumRig)
        Scrivi(f.c_cas_pro_coe, 6, 2, "1.3")
        Assert.Equal(1.3, d.CasFsProCsiMed(0, 6))
        ' The two pasted pairs replace the table: adding one and deleting one later leaves two
        ' pairs.
        Incolla(f.c_cas_pro_coe, "1" & vbTab & "1.8" & vbTab & "1.75", "3" & vbTab & "1.6" & vbTab & "1.5")
        Assert.Equal(3, d.CasFsProN(0, 1))
        Clic(f.c_cas_pro_agg)
        ' The added row takes a count one above the last row's 3.
        Assert.Equal(4, d.CasFsProN(0, 2))
        f.c_cas_pro_coe.Griglia.CurrentCell = f.c_cas_pro_coe.Griglia(0, 0)
        Clic(f.c_cas_pro_eli)
        Assert.Equal(2, d.CasFsProNumeroCoppie(0))
        Clic(f.c_cas_pro_svu)
        Assert.Equal(0, d.CasFsProNumeroCoppie(0))
        f.c_cas_pro_usa.Checked = False
        Assert.False(d.CasUsaFsPro(0))
        ' The pile factors of each type.
        f.c_cas_pal_pal.SelectedIndex = 2
        Assert.Equal(1.3D, f.c_cas_pal_gb.Value)
        f.c_cas_pal_gs.Value = 1.2D
        f.c_cas_pal_gst.Value = 1.4D
        f.c_cas_pal_gt.Value = 1.5D
        Assert.Equal({1.2, 1.4, 1.5}, {d.CasFsPalGammaS(0, ModEsecPalo.Trivellato), d.CasFsPalGammaSt(0, ModEsecPalo.Trivellato), d.CasFsPalGammaT(0, ModEsecPalo.Trivellato)})
        Assert.Equal(1.15, d.CasFsPalGammaS(0, ModEsecPalo.CFA))
        f.c_cas_pal_usa.Checked = False
        Assert.False(f.c_cas_pal_gb.Enabled)
    End Sub

End Class
