' Keeps the pile-foundation window in step with its data model m_db and runs the file, clipboard,
' print, option and snap-grid commands. CtrlAggiorna is the core: it rewrites every input control
' from m_db.Modello.Dati, and it is called again after each command that can replace or alter the
' data, usually followed by DisAggiorna(True). File commands hand their dialogs and save decisions
' to g_dp and pass SalvaFile, ApriFile or CreaRelazione as callbacks. Most refreshes after a
' command are wrapped by setting m_evoff True and then False, so the flag is True only while
' controls are being rewritten by code.
Imports IS_Esterni.IS_Esterni
Imports OmniaIS
Imports OmniaIS.ProGeo


Partial Public Class PortaPaloForm
    Inherits Form

    ''' <summary>
    ''' Aggiornamento controlli a partire dal database
    ''' </summary>
    ''' <remarks></remarks>
    Friend Sub CtrlAggiorna()

        ' Intestazione
        Me.Text = g_dp.IntestazioneProgramma
        '
        ' Casi di carico
        c_tool_cd_cmb.BeginUpdate()
        ' The previous position is read before Items.Clear, because clearing the list drops the
        ' selection. It is a position, not a case number, so after cases are added or removed the
        ' same position can point to a different case.
        Dim ind As Integer = c_tool_cd_cmb.SelectedIndex
        c_tool_cd_cmb.Items.Clear()
        ' Item 0 is always an IndiciCaso built with -1. After it come only the cases whose
        ' verification type is not Nessuna, so a case's list position differs from its index nc
        ' whenever an earlier case is skipped. Example: with three cases where case 1 has Nessuna,
        ' the items are built from -1, 0 and 2.
        c_tool_cd_cmb.Items.Add(New IndiciCaso(-1))
        Dim nc As Integer
        For nc = 0 To m_db.Modello.Dati.CasNumero - 1
            If m_db.Modello.Dati.CasTipoVerifica(nc) <> ModPortaPal.ModTipoVerifica.Nessuna Then
                c_tool_cd_cmb.Items.Add(New IndiciCaso(nc))
            End If
        Next
        ' A saved position is restored only if it still exists in the rebuilt list, otherwise the
        ' first item is chosen. Position 0 goes to the Else branch but still ends at 0. Example: a
        ' saved 4 with only three items gives 0.
        If ind > 0 AndAlso ind < c_tool_cd_cmb.Items.Count Then
            c_tool_cd_cmb.SelectedIndex = ind
        Else
            If c_tool_cd_cmb.Items.Count > 0 Then
                c_tool_cd_cmb.SelectedIndex = 0
            End If
        End If
        c_tool_cd_cmb.EndUpdate()
        '
        ' Palo
        c_pal_z0.NumValore = m_db.Modello.Dati.PalP0.y
        c_pal_lun.NumValore = m_db.Modello.Dati.PalLunghezza
        c_pal_dia.NumValore = m_db.Modello.Dati.PalDiametro
        c_pal_inc.NumValore = m_db.Modello.Dati.PalInclinazione
        ' The combo order is InfissoBattuto, CFA, Trivellato, TrivellatoRotativo, the same order
        ' used later for c_cas_pal_pal. A type outside these four leaves the current selection
        ' unchanged.
        Select Case m_db.Modello.Dati.PalTipologia
            Case Geo.ModEsecPalo.InfissoBattuto
                c_pal_tip.SelectedIndex = 0
            Case Geo.ModEsecPalo.CFA
                c_pal_tip.SelectedIndex = 1
            Case Geo.ModEsecPalo.Trivellato
                c_pal_tip.SelectedIndex = 2
            Case Geo.ModEsecPalo.TrivellatoRotativo
                c_pal_tip.SelectedIndex = 3
        End Select
        '
        c_met.GriNumRig = m_db.Modello.Dati.StrNumero
        ' The c_met grid and the c_stra grid both get one row per layer (StrNumero). In c_met,
        ' column 0 repeats the layer name, and columns 1 and 2 carry that layer's QbNomi and
        ' QsNomi entries as user data rather than as text.
        Dim ns As Integer
        For ns = 0 To m_db.Modello.Dati.StrNumero - 1
            c_met.GriTitoloRighe(ns).Titolo = (ns + 1)
            c_met.GriTitoloRighe(ns).Descrizione = "Strato " & (ns + 1)
            c_met.GriValoreStringa(ns, 0) = m_db.Modello.Dati.StrNome(ns)
            c_met.GriValoreDatoUtente(ns, 1) = m_db.Modello.Dati.QbNomi(ns)
            c_met.GriValoreDatoUtente(ns, 2) = m_db.Modello.Dati.QsNomi(ns)
        Next
        '
        ' Strati
        c_stra.GriNumRig = m_db.Modello.Dati.StrNumero
        ' Columns 2 to 9 take the layer values StrZ0 through StrQu. Column 1 is not written by
        ' this method.
        For ns = 0 To m_db.Modello.Dati.StrNumero - 1
            c_stra.GriTitoloRighe(ns).Titolo = (ns + 1)
            c_stra.GriTitoloRighe(ns).Descrizione = "Strato " & (ns + 1)
            c_stra.GriValoreStringa(ns, 0) = m_db.Modello.Dati.StrNome(ns)
            c_stra.GriValoreNumero(ns, 2) = m_db.Modello.Dati.StrZ0(ns)
            c_stra.GriValoreNumero(ns, 3) = m_db.Modello.Dati.StrZ1(ns)
            c_stra.GriValoreNumero(ns, 4) = m_db.Modello.Dati.StrGd(ns)
            c_stra.GriValoreNumero(ns, 5) = m_db.Modello.Dati.StrGt(ns)
            c_stra.GriValoreNumero(ns, 6) = m_db.Modello.Dati.StrCoe(ns)
            c_stra.GriValoreNumero(ns, 7) = m_db.Modello.Dati.StrFi(ns)
            c_stra.GriValoreNumero(ns, 8) = m_db.Modello.Dati.StrSu(ns)
            c_stra.GriValoreNumero(ns, 9) = m_db.Modello.Dati.StrQu(ns)
        Next
        '
        ' Falde
        c_fald.GriNumRig = m_db.Modello.Dati.FalNumero
        ' Each water table's two Boolean flags are written as indices, 1 for True and 0 for False,
        ' into columns 3 and 4. FalZp goes into column 5 whatever FalUsaZp holds.
        Dim nf As Integer
        For nf = 0 To m_db.Modello.Dati.FalNumero - 1
            c_fald.GriTitoloRighe(nf).Titolo = (nf + 1)
            c_fald.GriTitoloRighe(nf).Descrizione = "Falda " & (nf + 1)
            c_fald.GriValoreNumero(nf, 0) = m_db.Modello.Dati.FalZ0(nf)
            c_fald.GriValoreNumero(nf, 1) = m_db.Modello.Dati.FalZ1(nf)
            c_fald.GriValoreNumero(nf, 2) = m_db.Modello.Dati.FalGw(nf)
            If m_db.Modello.Dati.FalAttiva(nf) Then
                c_fald.GriValoreIndice(nf, 3) = 1
            Else
                c_fald.GriValoreIndice(nf, 3) = 0
            End If
            If m_db.Modello.Dati.FalUsaZp(nf) Then
                c_fald.GriValoreIndice(nf, 4) = 1
            Else
                c_fald.GriValoreIndice(nf, 4) = 0
            End If
            c_fald.GriValoreNumero(nf, 5) = m_db.Modello.Dati.FalZp(nf)
        Next

        ' Prove SPT
        Dim ns1 As Integer
        ' The selection is captured before the possible rebuild, since Items.Clear resets it. The
        ' list is rebuilt only when its length differs from SptNumero. With equal counts, the
        ' existing items and selection are kept as they are.
        ns1 = c_sptl.SelectedIndex
        If c_sptl.Items.Count <> m_db.Modello.Dati.SptNumero Then
            c_sptl.BeginUpdate()
            c_sptl.Items.Clear()
            Dim nspt As Integer
            For nspt = 0 To m_db.Modello.Dati.SptNumero - 1
                c_sptl.Items.Add(String.Format("Prova {0}", nspt + 1))
            Next
            ' After a rebuild, the old position is kept if it is still valid. Otherwise the first
            ' test is selected, or -1 when there are no tests. ns1 is updated to match, so the
            ' grid below shows the test that is actually selected.
            If ns1 >= 0 AndAlso ns1 < c_sptl.Items.Count Then
                c_sptl.SelectedIndex = ns1
            Else
                If c_sptl.Items.Count > 0 Then
                    c_sptl.SelectedIndex = 0
                    ns1 = 0
                Else
                    c_sptl.SelectedIndex = -1
                    ns1 = -1
                End If
            End If
            c_sptl.EndUpdate()
        End If
        ' This is guarded again because, when no rebuild happened, ns1 may still be -1 from an
        ' empty selection, and then the data grid is emptied. Example: with SptNumero 2 and ns1 1,
        ' c_spt is filled with SptNumeroDati(1) rows of SptZ and SptN values.
        If ns1 >= 0 AndAlso ns1 < m_db.Modello.Dati.SptNumero Then
            c_sptl_nome.Text = m_db.Modello.Dati.SptNome(ns1)
            c_spt.GriNumRig = m_db.Modello.Dati.SptNumeroDati(ns1)
            Dim nd As Integer
            For nd = 0 To m_db.Modello.Dati.SptNumeroDati(ns1) - 1
                c_spt.GriTitoloRighe(nd).Titolo = nd + 1
                c_spt.GriTitoloRighe(nd).Descrizione = "Sondaggio " & (nd + 1)
                c_spt.GriValoreNumero(nd, 0) = m_db.Modello.Dati.SptZ(ns1, nd)
                c_spt.GriValoreNumero(nd, 1) = m_db.Modello.Dati.SptN(ns1, nd)
            Next
        Else
            c_spt.GriNumRig = 0
        End If

        ' Prove CPT
        Dim ns3 As Integer
        ' Same scheme as the SPT block, applied to the CPT list, its name box and the c_cpt grid
        ' with CptZ and CptQc values.
        ns3 = c_cptl.SelectedIndex
        If c_cptl.Items.Count <> m_db.Modello.Dati.CptNumero Then
            c_cptl.BeginUpdate()
            c_cptl.Items.Clear()
            Dim nspt As Integer
            For nspt = 0 To m_db.Modello.Dati.CptNumero - 1
                c_cptl.Items.Add(String.Format("Prova {0}", nspt + 1))
            Next
            If ns3 >= 0 AndAlso ns3 < c_cptl.Items.Count Then
                c_cptl.SelectedIndex = ns3
            Else
                If c_cptl.Items.Count > 0 Then
                    c_cptl.SelectedIndex = 0
                    ns3 = 0
                Else
                    c_cptl.SelectedIndex = -1
                    ns3 = -1
                End If
            End If
            c_cptl.EndUpdate()
        End If
        If ns3 >= 0 AndAlso ns3 < m_db.Modello.Dati.CptNumero Then
            c_cptl_nome.Text = m_db.Modello.Dati.CptNome(ns3)
            c_cpt.GriNumRig = m_db.Modello.Dati.CptNumeroDati(ns3)
            Dim nd As Integer
            For nd = 0 To m_db.Modello.Dati.CptNumeroDati(ns3) - 1
                c_cpt.GriTitoloRighe(nd).Titolo = nd + 1
                c_cpt.GriTitoloRighe(nd).Descrizione = "Sondaggio " & (nd + 1)
                c_cpt.GriValoreNumero(nd, 0) = m_db.Modello.Dati.CptZ(ns3, nd)
                c_cpt.GriValoreNumero(nd, 1) = m_db.Modello.Dati.CptQc(ns3, nd)
            Next
        Else
            c_cpt.GriNumRig = 0
        End If

        '
        ' Casi di carico
        Dim nr_att As Integer
        ' The selected case row is read before GriNumRig resizes the grid. It is reactivated only
        ' when the grid no longer shows it as selected. When it is out of range after resizing,
        ' the grid selection is cleared and nr_att becomes -1, which leads to the disabled branch
        ' below.
        nr_att = c_cas.GriSelRig
        c_cas.GriNumRig = m_db.Modello.Dati.CasNumero
        Dim nc3 As Integer
        For nc3 = 0 To m_db.Modello.Dati.CasNumero - 1
            c_cas.GriTitoloRighe(nc3).Titolo = "Caso " & (nc3 + 1)
            c_cas.GriTitoloRighe(nc3).Descrizione = "Caso " & (nc3 + 1)
            c_cas.GriValoreStringa(nc3, 0) = m_db.Modello.Dati.CasNome(nc3)
        Next
        If nr_att >= 0 AndAlso nr_att < c_cas.GriNumRig Then
            If c_cas.GriSelRig <> nr_att Then
                c_cas.GriAttivaRiga(nr_att)
            End If
        Else
            c_cas.GriAttivaNulla()
            nr_att = -1
        End If
        ' Up to the Else, the two per-case panels are filled from case nr_att. In the Else branch,
        ' both panels are disabled, retitled to ask for a case, and their values are zeroed or
        ' unchecked.
        If nr_att >= 0 AndAlso nr_att < m_db.Modello.Dati.CasNumero Then
            c_tencas1.PanTitolo = String.Format("Caso {0} : Sollecitazioni e verifiche", nr_att + 1)
            c_tencas1.Enabled = True
            c_tencas2.PanTitolo = String.Format("Caso {0} : Coefficienti di sicurezza", nr_att + 1)
            c_tencas2.Enabled = True
            c_cas_sol_pp.Checked = m_db.Modello.Dati.CasAggiungiPesoProprio(nr_att)
            c_cas_sol_cedamm_val.NumValore = m_db.Modello.Dati.CasSolCedimentoMax(nr_att)
            ' CasTipoVerifica holds bit flags, and each checkbox is checked when its own bit is
            ' set, whatever the other bits hold. Example: a type with both CapPortMAX and
            ' CedAmmMax set checks both boxes.
            c_cas_sol_cappor.Checked = ((m_db.Modello.Dati.CasTipoVerifica(nr_att) And ModPortaPal.ModTipoVerifica.CapPortMAX) = ModPortaPal.ModTipoVerifica.CapPortMAX)
            c_cas_sol_cedamm.Checked = ((m_db.Modello.Dati.CasTipoVerifica(nr_att) And ModPortaPal.ModTipoVerifica.CedAmmMax) = ModPortaPal.ModTipoVerifica.CedAmmMax)
            ' The grid gets one row per CasSolNumero entry of the case, with the name in column 0
            ' and CasSolNor in column 1.
            c_cas_sol.GriNumRig = m_db.Modello.Dati.CasSolNumero(nr_att)
            Dim nr_sol As Integer
            For nr_sol = 0 To m_db.Modello.Dati.CasSolNumero(nr_att) - 1
                c_cas_sol.GriTitoloRighe(nr_sol).Titolo = (nr_sol + 1)
                c_cas_sol.GriTitoloRighe(nr_sol).Descrizione = "Sollecitazione " & (nr_sol + 1)
                c_cas_sol.GriValoreStringa(nr_sol, 0) = m_db.Modello.Dati.CasSolNome(nr_att, nr_sol)
                c_cas_sol.GriValoreNumero(nr_sol, 1) = m_db.Modello.Dati.CasSolNor(nr_att, nr_sol)
            Next
            c_cas_azi_usa.Checked = m_db.Modello.Dati.CasUsaFsAzi(nr_att)
            ' The factors are converted to Decimal for the Value property. Each group of factor
            ' fields is then enabled only when its own checkbox, set just before the group, is
            ' checked.
            c_cas_azi_gg1fav.Value = Convert.ToDecimal(m_db.Modello.Dati.CasFsAziGammaG1Fav(nr_att))
            c_cas_azi_gg1sfa.Value = Convert.ToDecimal(m_db.Modello.Dati.CasFsAziGammaG1Sfa(nr_att))
            c_cas_azi_gg2fav.Value = Convert.ToDecimal(m_db.Modello.Dati.CasFsAziGammaG2Fav(nr_att))
            c_cas_azi_gg2sfa.Value = Convert.ToDecimal(m_db.Modello.Dati.CasFsAziGammaG2Sfa(nr_att))
            c_cas_azi_gqifav.Value = Convert.ToDecimal(m_db.Modello.Dati.CasFsAziGammaQiFav(nr_att))
            c_cas_azi_gqisfa.Value = Convert.ToDecimal(m_db.Modello.Dati.CasFsAziGammaQiSfa(nr_att))
            c_cas_azi_gg1fav.Enabled = c_cas_azi_usa.Checked
            c_cas_azi_gg1sfa.Enabled = c_cas_azi_usa.Checked
            c_cas_azi_gg2fav.Enabled = c_cas_azi_usa.Checked
            c_cas_azi_gg2sfa.Enabled = c_cas_azi_usa.Checked
            c_cas_azi_gqifav.Enabled = c_cas_azi_usa.Checked
            c_cas_azi_gqisfa.Enabled = c_cas_azi_usa.Checked
            c_cas_ter_usa.Checked = m_db.Modello.Dati.CasUsaFsTer(nr_att)
            c_cas_ter_gfi.Value = Convert.ToDecimal(m_db.Modello.Dati.CasFsTerGammaFi(nr_att))
            c_cas_ter_gcoe.Value = Convert.ToDecimal(m_db.Modello.Dati.CasFsTerGammaCoe(nr_att))
            c_cas_ter_gsu.Value = Convert.ToDecimal(m_db.Modello.Dati.CasFsTerGammaSu(nr_att))
            c_cas_ter_gqu.Value = Convert.ToDecimal(m_db.Modello.Dati.CasFsTerGammaQu(nr_att))
            c_cas_ter_ggam.Value = Convert.ToDecimal(m_db.Modello.Dati.CasFsTerGammaGt(nr_att))
            c_cas_ter_gfi.Enabled = c_cas_ter_usa.Checked
            c_cas_ter_gcoe.Enabled = c_cas_ter_usa.Checked
            c_cas_ter_gsu.Enabled = c_cas_ter_usa.Checked
            c_cas_ter_gqu.Enabled = c_cas_ter_usa.Checked
            c_cas_ter_ggam.Enabled = c_cas_ter_usa.Checked
            c_cas_pro_usa.Checked = m_db.Modello.Dati.CasUsaFsPro(nr_att)
            ' There is one row per coefficient pair, holding CasFsProN, CasFsProCsiMin and
            ' CasFsProCsiMed. The whole grid is enabled or disabled together with c_cas_pro_usa.
            c_cas_pro_coe.GriNumRig = m_db.Modello.Dati.CasFsProNumeroCoppie(nr_att)
            Dim nr_pro As Integer
            For nr_pro = 0 To m_db.Modello.Dati.CasFsProNumeroCoppie(nr_att) - 1
                c_cas_pro_coe.GriTitoloRighe(nr_pro).Titolo = nr_pro + 1
                c_cas_pro_coe.GriTitoloRighe(nr_pro).Descrizione = "Coppia " & (nr_pro + 1)
                c_cas_pro_coe.GriValoreNumero(nr_pro, 0) = m_db.Modello.Dati.CasFsProN(nr_att, nr_pro)
                c_cas_pro_coe.GriValoreNumero(nr_pro, 1) = m_db.Modello.Dati.CasFsProCsiMin(nr_att, nr_pro)
                c_cas_pro_coe.GriValoreNumero(nr_pro, 2) = m_db.Modello.Dati.CasFsProCsiMed(nr_att, nr_pro)
            Next
            c_cas_pro_coe.Enabled = c_cas_pro_usa.Checked
            c_cas_pal_usa.Checked = m_db.Modello.Dati.CasUsaFsPal(nr_att)
            ' The pile factors shown depend on the type selected in c_cas_pal_pal, not on the
            ' model's PalTipologia, and the index order matches c_pal_tip above. An index outside
            ' 0 to 3, such as -1 with nothing selected, shows zeros.
            Select Case c_cas_pal_pal.SelectedIndex
                Case 0
                    c_cas_pal_gb.Value = Convert.ToDecimal(m_db.Modello.Dati.CasFsPalGammaB(nr_att, Geo.ModEsecPalo.InfissoBattuto))
                    c_cas_pal_gs.Value = Convert.ToDecimal(m_db.Modello.Dati.CasFsPalGammaS(nr_att, Geo.ModEsecPalo.InfissoBattuto))
                    c_cas_pal_gst.Value = Convert.ToDecimal(m_db.Modello.Dati.CasFsPalGammaSt(nr_att, Geo.ModEsecPalo.InfissoBattuto))
                    c_cas_pal_gt.Value = Convert.ToDecimal(m_db.Modello.Dati.CasFsPalGammaT(nr_att, Geo.ModEsecPalo.InfissoBattuto))
                Case 1
                    c_cas_pal_gb.Value = Convert.ToDecimal(m_db.Modello.Dati.CasFsPalGammaB(nr_att, Geo.ModEsecPalo.CFA))
                    c_cas_pal_gs.Value = Convert.ToDecimal(m_db.Modello.Dati.CasFsPalGammaS(nr_att, Geo.ModEsecPalo.CFA))
                    c_cas_pal_gst.Value = Convert.ToDecimal(m_db.Modello.Dati.CasFsPalGammaSt(nr_att, Geo.ModEsecPalo.CFA))
                    c_cas_pal_gt.Value = Convert.ToDecimal(m_db.Modello.Dati.CasFsPalGammaT(nr_att, Geo.ModEsecPalo.CFA))
                Case 2
                    c_cas_pal_gb.Value = Convert.ToDecimal(m_db.Modello.Dati.CasFsPalGammaB(nr_att, Geo.ModEsecPalo.Trivellato))
                    c_cas_pal_gs.Value = Convert.ToDecimal(m_db.Modello.Dati.CasFsPalGammaS(nr_att, Geo.ModEsecPalo.Trivellato))
                    c_cas_pal_gst.Value = Convert.ToDecimal(m_db.Modello.Dati.CasFsPalGammaSt(nr_att, Geo.ModEsecPalo.Trivellato))
                    c_cas_pal_gt.Value = Convert.ToDecimal(m_db.Modello.Dati.CasFsPalGammaT(nr_att, Geo.ModEsecPalo.Trivellato))
                Case 3
                    c_cas_pal_gb.Value = Convert.ToDecimal(m_db.Modello.Dati.CasFsPalGammaB(nr_att, Geo.ModEsecPalo.TrivellatoRotativo))
                    c_cas_pal_gs.Value = Convert.ToDecimal(m_db.Modello.Dati.CasFsPalGammaS(nr_att, Geo.ModEsecPalo.TrivellatoRotativo))
                    c_cas_pal_gst.Value = Convert.ToDecimal(m_db.Modello.Dati.CasFsPalGammaSt(nr_att, Geo.ModEsecPalo.TrivellatoRotativo))
                    c_cas_pal_gt.Value = Convert.ToDecimal(m_db.Modello.Dati.CasFsPalGammaT(nr_att, Geo.ModEsecPalo.TrivellatoRotativo))
                Case Else
                    c_cas_pal_gb.Value = 0
                    c_cas_pal_gs.Value = 0
                    c_cas_pal_gst.Value = 0
                    c_cas_pal_gt.Value = 0
            End Select
            c_cas_pal_gb.Enabled = c_cas_pal_usa.Checked
            c_cas_pal_gs.Enabled = c_cas_pal_usa.Checked
            c_cas_pal_gst.Enabled = c_cas_pal_usa.Checked
            c_cas_pal_gt.Enabled = c_cas_pal_usa.Checked
        Else
            c_tencas1.PanTitolo = "Selezionare un Caso - Sollecitazioni e verifiche"
            c_tencas1.Enabled = False
            c_tencas2.PanTitolo = "Selezionare un Caso - Coefficienti di sicurezza"
            c_tencas2.Enabled = False
            c_cas_sol_pp.Checked = False
            c_cas_azi_usa.Checked = False
            c_cas_azi_gg1fav.Value = 0
            c_cas_azi_gg1sfa.Value = 0
            c_cas_azi_gg2fav.Value = 0
            c_cas_azi_gg2sfa.Value = 0
            c_cas_azi_gqifav.Value = 0
            c_cas_azi_gqisfa.Value = 0
            c_cas_sol_cedamm_val.NumValore = 0
            c_cas_sol_cappor.Checked = False
            c_cas_sol_cedamm.Checked = False
            c_cas_sol.GriNumRig = 0
            c_cas_ter_usa.Checked = False
            c_cas_ter_gfi.Value = 0
            c_cas_ter_gcoe.Value = 0
            c_cas_ter_gsu.Value = 0
            c_cas_ter_gqu.Value = 0
            c_cas_ter_ggam.Value = 0
            c_cas_pro_usa.Checked = False
            c_cas_pro_coe.GriNumRig = 0
            c_cas_pal_usa.Checked = False
            c_cas_pal_gb.Value = 0
            c_cas_pal_gs.Value = 0
            c_cas_pal_gst.Value = 0
            c_cas_pal_gt.Value = 0
        End If

    End Sub

    ''' <summary>
    ''' Creazione di un nuovo file
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CtrlNuovoFile()
        ' Reset contenuto archivio
        g_dp.DatiModificati = True
        ' The flag is set to True before the call, whatever the real state of the data. The new
        ' archive is created only when ProgNuovoFile returns True.
        If Not g_dp.ProgNuovoFile(c_salvafile, AddressOf SalvaFile, True, True) Then Exit Sub
        ' A fresh DBPortaPal replaces the old one. CasAggiungiNTC18Approccio2 is called on the new
        ' model before the controls are refreshed, so the first CtrlAggiorna already sees its
        ' result.
        m_db = New DBPortaPal
        m_db.Modello.Dati.CasAggiungiNTC18Approccio2(True, False)
        CtrlAggiorna()
        DisAggiorna(True)
    End Sub

    ''' <summary>
    ''' Apertura di un nuovo file
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CtrlApriFile()
        ' As with a new file, the modified flag is forced True first. The result of ProgApriFile
        ' is not checked, so the controls are refreshed from m_db whether or not a file was
        ' opened.
        g_dp.DatiModificati = True
        g_dp.ProgApriFile(c_aprifile, c_salvafile, AddressOf ApriFile, AddressOf SalvaFile, True, True)
        m_evoff = True
        CtrlAggiorna()
        DisAggiorna(True)
        m_evoff = False
    End Sub

    ''' <summary>
    ''' Salvataggio di un file in nome corrente
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CtrlSalvaFile() As Boolean
        ' The Boolean from g_dp.ProgSalvaFile is returned unchanged to the caller.
        Return g_dp.ProgSalvaFile(c_salvafile, AddressOf SalvaFile, True)
    End Function

    ''' <summary>
    ''' Salvataggio di un file con scelta del nome
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CtrlSalvaFileConNome() As Boolean
        ' The controls are refreshed whatever the save result, which also re-reads
        ' g_dp.IntestazioneProgramma into the window title. ris is returned only afterwards.
        Dim ris As Boolean = g_dp.ProgSalvaFileConNome(c_salvafile, AddressOf SalvaFile, True)
        m_evoff = True
        CtrlAggiorna()
        DisAggiorna(True)
        m_evoff = False
        Return ris
    End Function

    ''' <summary>
    ''' Richiesta di uscita dal programma
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CtrlEsciFile() As Boolean
        ' Forcing the flag True means ProgEsciFile sees the data as modified on every exit
        ' request. Its Boolean goes straight back to the caller.
        g_dp.DatiModificati = True
        Return g_dp.ProgEsciFile(c_salvafile, AddressOf SalvaFile, True, True)
    End Function

    ''' <summary>
    ''' Salvataggio oggetti solo del progetto corrente in formato ISR
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CtrlSalvaRelazione()
        ' CreaRelazione is handed to g_dp as the callback for the report, and the last argument is
        ' String.Empty.
        g_dp.ProgSalvaRelazione(c_salvafile, AddressOf CreaRelazione, True, True, String.Empty)
    End Sub

    ''' <summary>
    ''' Salvataggio
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CtrlSalvaTutto()
        ' Nothing is written when the data origin is Progetto. Otherwise SalvaTutto writes under
        ' "fondaz", and the confirmation is shown once it returns, since its outcome is not
        ' checked.
        If m_db.Dati.Origine = DatiPortaPal.OrigineDati.Progetto Then Return
        m_db.SalvaTutto(g_dp, "fondaz", Nothing, Nothing)
        MessageBox.Show("Dati aggiornati nella cartella ""fondaz""", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Copia negli appunti
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CtrlAppuntiCopia()
        AppuntiCopia()
    End Sub

    ''' <summary>
    ''' Incolla dagli appunti
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CtrlAppuntiIncolla()
        ' Only m_db.Modello is assigned, and m_db itself is kept. When the clipboard yields
        ' Nothing, neither the model nor the controls change.
        Dim db As ModPortaPal = AppuntiRecupera()
        If db IsNot Nothing Then
            m_db.Modello = db
            m_evoff = True
            CtrlAggiorna()
            DisAggiorna(True)
            m_evoff = False
        End If
    End Sub

    ''' <summary>
    ''' Stampa del rapporto
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CtrlStampa()
        ' The report tab is selected first, so the argument passed to CtrAttivaPannelli is
        ' computed after the switch. The report is then rebuilt into c_web, so the print dialog
        ' works on current data.
        c_tabcad.SelectedTab = c_tabcad_rel
        CtrAttivaPannelli(c_tabcad.SelectedTab Is c_tabcad_cad)
        CreaRelazioneWebCtr()
        c_web.ShowPrintDialog()
    End Sub

    ''' <summary>
    ''' Anteprima di stampa del rapporto
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CtrlAnteprimaStampa()
        ' Same steps as CtrlStampa, ending in the print preview dialog instead.
        c_tabcad.SelectedTab = c_tabcad_rel
        CtrAttivaPannelli(c_tabcad.SelectedTab Is c_tabcad_cad)
        CreaRelazioneWebCtr()
        c_web.ShowPrintPreviewDialog()
    End Sub

    ''' <summary>
    ''' Gestione Parametri Globali
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CtrlOpzioni()
        Try
            ' Options are re-read from the first global parameter set only when the dialog call
            ' returns True. An exception is reported in a message box, and in every case the
            ' controls are refreshed afterwards.
            If g_dp.ApriGestioneParametriGlobali("JaldaTo", Me, c_msg_box) Then
                m_db.Modello.Opzioni.LeggiValori(g_dp.ParGlo(0), Nothing)
            End If
        Catch errApri As Exception
            MessageBox.Show(errApri.Message, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        m_evoff = True
        CtrlAggiorna()
        DisAggiorna(True)
        m_evoff = False
    End Sub

    ''' <summary>
    ''' Gestione opzioni relazione
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CtrlOpzioniRelazione()
        Try
            ' The Using block disposes the dialog once it closes. Its result is not inspected, and
            ' the refresh below runs whether the dialog succeeded or threw.
            Using [fOr] As New DlgOpzioniRelazione
                [fOr].ShowDialog(Me)
            End Using
        Catch errOpzioniRelazione As Exception
            MessageBox.Show(errOpzioniRelazione.Message, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        m_evoff = True
        CtrlAggiorna()
        DisAggiorna(True)
        m_evoff = False
    End Sub

    ''' <summary>
    ''' Attivazione trappola a partire dalla finestra di verifica griglia
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CtrlAttivaTrappolaDaMenu()
        Dim att As Boolean
        Dim px, py, ox, oy As Double
        Try
            att = c_cmcad_gri.Checked
            ' Double.Parse uses the current culture, so the decimal separator typed must match it.
            ' Any field that fails to parse ends the method silently and leaves the snap grid as
            ' it was. Example: "abc" in any of the four fields changes nothing.
            px = Double.Parse(c_cmcad_grix.Text)
            py = Double.Parse(c_cmcad_griy.Text)
            ox = Double.Parse(c_cmcad_grix0.Text)
            oy = Double.Parse(c_cmcad_griy0.Text)
        Catch
            Exit Sub
        End Try
        CtrlAttivaTrappola(att, px, py, ox, oy)
    End Sub

    ''' <summary>
    ''' Attivazione trappola griglia
    ''' </summary>
    ''' <param name="att"></param>
    ''' <param name="px"></param>
    ''' <param name="py"></param>
    ''' <param name="ox"></param>
    ''' <param name="oy"></param>
    ''' <remarks></remarks>
    Private Sub CtrlAttivaTrappola(ByVal att As Boolean, ByVal px As Double, ByVal py As Double, ByVal ox As Double, ByVal oy As Double)
        ' Both steps must be positive, or the call does nothing at all, not even switching the
        ' snap off. Example: px 0.5 and py 0 with att False leaves the current snap state
        ' unchanged. Spacing and origin are stored even when att is False.
        If px > 0.0 AndAlso py > 0.0 Then
            c_cad.CadTrappolaGrigliaPassoX = px
            c_cad.CadTrappolaGrigliaPassoY = py
            c_cad.CadTrappolaGrigliaOrigine = New OmniaIS.G2dPunto(ox, oy)
            If att Then
                ' All snap types are switched off first, so that once the master switch is on, the
                ' grid is the only active snap type.
                c_cad.CadTrappolaAttivaTutti(False)
                c_cad.CadTrappolaAttivaTipo(CadTipoTrappola.Griglia, True)
                c_cad.CadTrappolaAttiva = True
            Else
                c_cad.CadTrappolaAttiva = False
            End If
        End If
    End Sub

End Class
