Imports JaldaTo
Imports OmniaIS
Imports OmniaIS.Est
Imports OmniaIS.Geo
Imports OmniaIS.ProGeo

''' <summary>
''' IS GeoRel: the layers, the water tables, the SPT and CPT tests and the correlations of each
''' layer.
''' </summary>
Public Class GeoRelDatiTest
    Inherits GeoRelBase

    ''' <summary>
    ''' Builds a dialog responder that adds the dialog's title to the given list and clicks the
    ''' button whose trimmed text is "Annulla". The tests can then check which dialog a cell opened
    ''' while leaving the model as it was. First throws if the dialog has no such button.
    ''' </summary>
    Private Shared Function Annulla(titoli As List(Of String)) As Action(Of Form)
        Return Sub(w)
                   titoli.Add(w.Text)
                   Pulsanti(w).First(Function(b) b.Text.Trim() = "Annulla").PerformClick()
               End Sub
    End Function

    <Fact>
    Public Sub StratiColonneClasseEPulsanti()
        Apri()
        Clic(f.c_str_agg)
        ' The SPT correlation grid has one row per layer, so the starting layer plus the added one
        ' gives 2 rows.
        Assert.Equal(2, f.c_metspt.GriNumRig)
        ' The texts are for columns 0 to 8. Column 1 is skipped because the class of the layer is
        ' set through its own dialog further on.
        Dim testi As String() = {"Argilla", "", "-10", "-20", "17", "19", "2", "0.05", "grigia"}
        For k As Integer = 0 To 8
            If k <> 1 Then Scrivi(f.c_stra, 1, k, testi(k))
        Next
        Dim d As ModCarTerDati = Dati()
        Assert.Equal({-10, -20, 17, 19, 2}, {d.StrZ0(1), d.StrZ1(1), d.StrGd(1), d.StrGt(1), d.StrOCR(1)})
        ' The model holds a thousandth of the d50 typed in the grid: 0.05 becomes 0.00005,
        ' compared to 10 decimal places.
        Assert.Equal(0.00005, d.StrD50(1), 10)
        Assert.Equal("grigia", d.StrDescrizione(1))
        ' The name of the new layer also reaches its row in the CPT correlation grid.
        Assert.Equal("Argilla", f.c_metcpt.GriValoreStringa(1, 0))
        ' A bottom above the top and an OCR under 1 are refused.
        Scrivi(f.c_stra, 1, 3, "-5")
        Scrivi(f.c_stra, 1, 6, "0.5")
        ' Both refused edits leave the earlier values: a bottom of -20 and an OCR of 2.
        Assert.Equal({-20, 2}, {d.StrZ1(1), d.StrOCR(1)})
        ' The dialog is modal, so its answer is registered before the click that opens it.
        ' Category index 3 is the one that reads back as Argilla.
        Rispondi(Sub(w)
                     CType(w, DlgTipoTerreno).c_cte.c_categoria.SelectedIndex = 3
                     Premi("OK")(w)
                 End Sub)
        Clic(f.c_stra, 1, 1)
        Assert.Equal(GeoClasseTerreno.CategoriaTerreno.Argilla, d.StrClasseTerreno(1).Categoria)
        Rispondi(Sub(w)
                     Dim c As CtrTipoTerreno = CType(w, DlgTipoTerreno).c_cte
                     c.c_roccia.Checked = True
                     c.c_classe.SelectedIndex = 4
                     Premi("OK")(w)
                 End Sub)
        ' Ticking rock and picking class index 4 turns layer 0 into rock of class R4.
        Clic(f.c_stra, 0, 1, True)
        Assert.Equal(TipoTerreno.Roccia, d.StrTipo(0))
        Assert.Equal(GeoClasseRoccia.Classe.R4, d.StrClasseRoccia(0).ClasseResistenza)
        ' Export to the local archive, clear, import.
        Rispondi(Sub(w)
                     CType(w, DlgArchivio).c_nome.Text = "Sito B"
                     Premi("OK")(w)
                 End Sub)
        ' Export asks for a name in DlgArchivio; the responder above fills it in and confirms.
        Clic(f.c_str_esp)
        ' Clearing the layers also empties the CPT correlation grid, since that grid has one row
        ' per layer.
        Clic(f.c_str_svu)
        Assert.Equal(0, f.c_stra.GriNumRig)
        Assert.Equal(0, f.c_metcpt.GriNumRig)
        ' The archive starts empty for each test, so entry 0 is the one just exported. The import
        ' brings back the type, class, description and OCR of both layers.
        Rispondi(Scegli(0))
        Clic(f.c_str_imp)
        Assert.Equal(2, d.StrNumero)
        Assert.Equal(TipoTerreno.Roccia, d.StrTipo(0))
        Assert.Equal({"grigia", "Argilla"}, {d.StrDescrizione(1), GeoClasseTerreno.DescrizioneCategoria(d.StrClasseTerreno(1).Categoria)})
        Assert.Equal(2.0, d.StrOCR(1))
        ' Elimina takes the row chosen, and leaves the last layer.
        f.c_stra.Griglia.CurrentCell = f.c_stra.Griglia(0, 0)
        ' Elimina removes the row of the current cell, so Argilla moves to index 0. The second
        ' click leaves one layer, because the last layer is kept.
        Clic(f.c_str_eli)
        Assert.Equal("Argilla", d.StrNome(0))
        Clic(f.c_str_eli)
        Assert.Equal(1, d.StrNumero)
    End Sub

    <Fact>
    Public Sub IncollaStratiEFaldeEPulsantiDelleFalde()
        Apri()
        ' The rows are pasted with B, whose top is -5, before A, whose top is 0. The model holds A
        ' first, so layers are ordered by their top.
        Incolla(f.c_stra, "B" & vbTab & vbTab & "-5" & vbTab & "-25" & vbTab & "18" & vbTab & "20" & vbTab & "1.5" & vbTab & "0.0003" & vbTab & "sabbia",
                          "A" & vbTab & vbTab & "0" & vbTab & "-5" & vbTab & "17" & vbTab & "19" & vbTab & "1" & vbTab & "0.0001" & vbTab & "riporto")
        Dim d As ModCarTerDati = Dati()
        Assert.Equal({"A", "B"}, {d.StrNome(0), d.StrNome(1)})
        Assert.Equal(1.5, d.StrOCR(1))
        Assert.Equal(0.0003, f.c_stra.GriValoreNumero(1, 7))
        Assert.Equal(2, f.c_metspt.GriNumRig)
        ' The water-table columns are top, bottom, γw, active, zp used and zp. The third row shows
        ' that a lowercase "si" also reads as yes.
        Incolla(f.c_fald, "-2" & vbTab & "-25" & vbTab & "9.81" & vbTab & "Si" & vbTab & "Si" & vbTab & "1",
                          "-30" & vbTab & "-40" & vbTab & "10" & vbTab & "No" & vbTab & "No" & vbTab & "0",
                          "-40" & vbTab & "-50" & vbTab & "10" & vbTab & "si" & vbTab & "No" & vbTab & "0")
        ' Pasting water tables leaves the number of layers at 2.
        Assert.Equal({3, 2}, {d.FalNumero, d.StrNumero})
        Assert.True(d.FalAttiva(0) AndAlso d.FalUsaZp(0) AndAlso d.FalAttiva(2))
        Assert.False(d.FalAttiva(1))
        Assert.Equal(1.0, d.FalZp(0))
        Scrivi(f.c_fald, 0, 3, "No")
        Scrivi(f.c_fald, 0, 4, "No")
        Assert.False(d.FalAttiva(0) OrElse d.FalUsaZp(0))
        ' In the combo column, "No" is index 0.
        Assert.Equal(0, f.c_fald.GriValoreIndice(0, 3))
        Scrivi(f.c_fald, 0, 0, "-1")
        Scrivi(f.c_fald, 0, 1, "-26")
        Scrivi(f.c_fald, 0, 2, "10.5")
        Scrivi(f.c_fald, 0, 5, "-3")
        Assert.Equal({-1, -26, 10.5, -3}, {d.FalZ0(0), d.FalZ1(0), d.FalGw(0), d.FalZp(0)})
        ' A bottom above the top is refused, and the cell keeps its value.
        Scrivi(f.c_fald, 0, 1, "0")
        ' A bottom of 0 lies above the top of -1, so it is refused and the cell shows -26 again.
        Assert.Equal(-26.0, f.c_fald.GriValoreNumero(0, 1))
        f.c_fald.Griglia.CurrentCell = f.c_fald.Griglia(0, 0)
        Clic(f.c_fal_eli)
        ' Deleting row 0 shifts the table that started at -30 to index 0.
        Assert.Equal(-30.0, d.FalZ0(0))
        Clic(f.c_fal_agg)
        Assert.Equal(3, f.c_fald.GriNumRig)
        Clic(f.c_fal_svu)
        Assert.Equal(0, d.FalNumero)
        ' A cell that is not a number refuses the block with a message, and the layers stay.
        IncollaRifiutato(f.c_stra, "C;;x;-5;17;19;1;0.0001;")
        Assert.Equal({"A", "B"}, {d.StrNome(0), d.StrNome(1)})
        ' After the refused paste, the model still passes its check of every datum.
        Assert.True(d.ControllaOgniDatoInserito)
    End Sub

    <Fact>
    Public Sub InDemoIncollaELettureRifiutati()
        ' At this protection level, each refused action shows a message, which the registered
        ' responder confirms with OK.
        Apri(LivelloProtezione.Tutti)
        Rispondi(Premi("OK"))
        Incolla(f.c_stra, "X" & vbTab & vbTab & "0" & vbTab & "-5" & vbTab & "17" & vbTab & "19" & vbTab & "1" & vbTab & "0.0001" & vbTab & "")
        Assert.Equal("Strato 1", Dati().StrNome(0))
        Rispondi(Premi("OK"))
        Incolla(f.c_fald, "0" & vbTab & "-5" & vbTab & "10" & vbTab & "Si" & vbTab & "No" & vbTab & "0")
        Assert.Equal(0, Dati().FalNumero)
        Clic(f.c_sptl_agg)
        Clic(f.c_spt_agg)
        Rispondi(Premi("OK"))
        ' An N of 40 is refused and the reading keeps 0, while the depth written next is accepted.
        Scrivi(f.c_spt, 0, 1, "40")
        Assert.Equal(0, Dati().SptN(0, 0))
        Scrivi(f.c_spt, 0, 0, "-2")
        Assert.Equal(-2.0, Dati().SptZ(0, 0))
        Clic(f.c_cptl_agg)
        Clic(f.c_cpt_agg)
        Rispondi(Premi("OK"))
        ' A qc of 900 is refused in the same way and stays 0.
        Scrivi(f.c_cpt, 0, 1, "900")
        Assert.Equal(0.0, Dati().CptQc(0, 0))
    End Sub

    <Fact>
    Public Sub ProveSptECpt()
        Apri()
        Clic(f.c_sptl_agg)
        Clic(f.c_sptl_agg)
        ' Adding a second test selects it and enables its instrument panel.
        Assert.Equal(1, f.c_sptl.SelectedIndex)
        Assert.True(f.c_spt_ds.Enabled)
        f.c_sptl_nome.Text = "S2"
        Assert.Equal("S2", Dati().SptNome(1))
        Clic(f.c_spt_agg)
        Clic(f.c_spt_agg)
        Scrivi(f.c_spt, 1, 0, "-3")
        Scrivi(f.c_spt, 1, 1, "12.7")
        ' N keeps only the integer part: 12.7 is stored as 12.
        Assert.Equal({-3, 12}, {Dati().SptZ(1, 1), Dati().SptN(1, 1)})
        f.c_spt.Griglia.CurrentCell = f.c_spt.Griglia(0, 0)
        Clic(f.c_spt_eli)
        ' Deleting row 0 shifts the reading of N = 12 to index 0.
        Assert.Equal(12, Dati().SptN(1, 0))
        Scrivi(f.c_spt_ds.c_aste, "0.5")
        Assert.Equal(0.5, Dati().SptCopiaDatiStrumento(1).AsteFuoriTerra)
        Rispondi(Premi("OK"))
        ' At export, only the reading at -3 m is left, and that is the reading the imported copy
        ' shows below.
        Clic(f.c_sptl_esp)
        Clic(f.c_spt_svu)
        Assert.Equal(0, Dati().SptNumeroDati(1))
        f.c_sptl.SelectedIndex = 0
        Assert.Equal("SPT 1", f.c_sptl_nome.Text)
        Clic(f.c_sptl_eli)
        Assert.Equal("S2", Dati().SptNome(0))
        Rispondi(Scegli(0))
        Clic(f.c_sptl_imp)
        ' The imported test is appended after S2 and becomes the selected one.
        Assert.Equal(1, f.c_sptl.SelectedIndex)
        Assert.Equal({"S2", "-3"}, {Dati().SptNome(1), Dati().SptZ(1, 0).ToString()})
        Clic(f.c_sptl_svu)
        Assert.Equal(0, f.c_sptl.Items.Count)
        ' With no test left, the instrument panel is disabled again.
        Assert.False(f.c_spt_ds.Enabled)

        Clic(f.c_cptl_agg)
        f.c_cptl_nome.Text = "C1"
        Clic(f.c_cpt_agg)
        Clic(f.c_cpt_agg)
        Scrivi(f.c_cpt, 1, 0, "-4")
        Scrivi(f.c_cpt, 1, 1, "3500")
        Assert.Equal({-4, 3500}, {Dati().CptZ(0, 1), Dati().CptQc(0, 1)})
        Scrivi(f.c_cpt_ds.c_aree, "0.75")
        Assert.Equal(0.75, Dati().CptCopiaDatiStrumento(0).RapportoAree)
        Rispondi(Premi("OK"))
        ' This export happens before any reading is deleted, so the archived test keeps both
        ' readings, with 3500 as the second.
        Clic(f.c_cptl_esp)
        f.c_cpt.Griglia.CurrentCell = f.c_cpt.Griglia(0, 0)
        Clic(f.c_cpt_eli)
        Assert.Equal(3500.0, Dati().CptQc(0, 0))
        Clic(f.c_cpt_svu)
        Assert.Equal(0, f.c_cpt.GriNumRig)
        Rispondi(Scegli(0))
        Clic(f.c_cptl_imp)
        ' The imported copy is appended at index 1, and its second reading is the 3500 archived
        ' above.
        Assert.Equal({"C1", "3500"}, {Dati().CptNome(1), Dati().CptQc(1, 1).ToString()})
        Clic(f.c_cptl_eli)
        Assert.Equal(1, Dati().CptNumero)
        Clic(f.c_cptl_svu)
        Assert.Equal(0, Dati().CptNumero)
        Assert.False(f.c_cpt_ds.Enabled)
    End Sub

    ''' <summary>
    ''' The flags and the correlations of the SPT grid reach the parameter of their column; the
    ''' proposal sets those that suit the class of each layer.
    ''' </summary>
    <Fact>
    Public Sub CorrelazioniSptPerStrato()
        Apri()
        Clic(f.c_str_agg)
        Dim d As ModCarTerDati = Dati()
        ' Columns 1, 3, 5 and 7 hold the Dr, φ', su and Vs flags, and columns 2, 4, 6 and 8 open
        ' their correlation dialogs. φ' keeps its starting flag, and layer 0 is untouched.
        Scrivi(f.c_metspt, 1, 1, "No")
        Scrivi(f.c_metspt, 1, 7, "No")
        Scrivi(f.c_metspt, 1, 5, "Si")
        Assert.Equal({False, True, True, False}, {d.IntSptAttivo(1, Parametro.Dr), d.IntSptAttivo(1, Parametro.Fi), d.IntSptAttivo(1, Parametro.Su), d.IntSptAttivo(1, Parametro.Vs)})
        Assert.True(f.c_metspt.GriValoreBooleano(1, 5))
        Assert.True(d.IntSptAttivo(0, Parametro.Dr))
        Dim titoli As New List(Of String)
        Rispondi(Sub(w)
                     titoli.Add(w.Text)
                     Correlazioni("Gibbs e Holtz (1957)", "Kulhawy e Mayne (1990)")(w)
                 End Sub)
        Clic(f.c_metspt, 1, 2)
        ' Cancelling the φ' dialog keeps the two correlations that layer 1 started with, as the
        ' names checked below show.
        Rispondi(Annulla(titoli))
        Clic(f.c_metspt, 1, 4, True)
        Rispondi(Sub(w)
                     titoli.Add(w.Text)
                     Correlazioni("Stroud (1974)")(w)
                 End Sub)
        Clic(f.c_metspt, 1, 6)
        Rispondi(Sub(w)
                     titoli.Add(w.Text)
                     Correlazioni("Imai e Tonouchi (1982)", "Ohsaki e Iwasaki (1973)")(w)
                 End Sub)
        Clic(f.c_metspt, 1, 8, True)
        Assert.Equal({"Correlazioni SPT-Dr", "Correlazioni SPT-Ø", "Correlazioni SPT-Su", "Correlazioni SPT-Vs"}, titoli)
        Assert.Equal({"Gibbs e Holtz (1957), Kulhawy e Mayne (1990)", "Peck, Hanson e Thornburn (1974), Hatanaka e Uchida (1996)", "Stroud (1974)", "Imai e Tonouchi (1982), Ohsaki e Iwasaki (1973)"},
                     {d.IntNomiSpt(1, Parametro.Dr), d.IntNomiSpt(1, Parametro.Fi), d.IntNomiSpt(1, Parametro.Su), d.IntNomiSpt(1, Parametro.Vs)})
        ' The su cell keeps the chosen names as its user data.
        Assert.Equal("Stroud (1974)", f.c_metspt.GriValoreDatoUtente(1, 6))
        ' A clay layer: the proposal draws su and Vs alone from it.
        Rispondi(Sub(w)
                     CType(w, DlgTipoTerreno).c_cte.c_categoria.SelectedIndex = 3
                     Premi("OK")(w)
                 End Sub)
        Clic(f.c_stra, 1, 1)
        ' For clay, the proposal turns Dr and φ' off and su and Vs on. It also replaces the Vs
        ' correlations chosen above with Ohta e Goto, while layer 0 keeps its own flags.
        Clic(f.c_metspt_wiz)
        Assert.Equal({False, False, True, True}, {d.IntSptAttivo(1, Parametro.Dr), d.IntSptAttivo(1, Parametro.Fi), d.IntSptAttivo(1, Parametro.Su), d.IntSptAttivo(1, Parametro.Vs)})
        Assert.Equal({"Skempton (1986)", "Ohta e Goto (1978)"}, {d.IntNomiSpt(1, Parametro.Dr), d.IntNomiSpt(1, Parametro.Vs)})
        Assert.False(f.c_metspt.GriValoreBooleano(1, 1))
        Assert.True(d.IntSptAttivo(0, Parametro.Fi))
    End Sub

    <Fact>
    Public Sub CorrelazioniCptPerStrato()
        Apri()
        Dim d As ModCarTerDati = Dati()
        Scrivi(f.c_metcpt, 0, 5, "Si")
        Scrivi(f.c_metcpt, 0, 3, "No")
        Assert.True(d.IntCptAttivo(0, Parametro.Su))
        Assert.False(d.IntCptAttivo(0, Parametro.Fi))
        Assert.True(d.IntCptAttivo(0, Parametro.Dr))
        Rispondi(Sub(w)
                     Dim c As CtrIntCptSu = CType(w, ISGeoRel.DlgCorCptSu).c_su
                     Scrivi(c.c_nk, "18")
                     Premi("OK")(w)
                 End Sub)
        ' The su cell opens its own dialog, where Nk is typed, rather than a list of correlations
        ' to tick.
        Clic(f.c_metcpt, 0, 6)
        Assert.Equal(18.0, d.IntCopiaDati(0).IntCptSu.Nk)
        Dim titoli As New List(Of String)
        ' Columns 2, 4 and 8 open lists of correlations. Each is cancelled so that only its title
        ' is recorded.
        For Each k In {2, 4, 8}
            Rispondi(Annulla(titoli))
            Clic(f.c_metcpt, 0, k, k = 8)
        Next
        Assert.Equal({"Correlazioni CPT-Dr", "Correlazioni CPT-Ø", "Correlazioni CPT-Vs"}, titoli)
        Rispondi(Correlazioni("Lancellotta (1983)", "Baldi et al. (1986)"))
        Clic(f.c_metcpt, 0, 2, True)
        Assert.Equal("Lancellotta (1983), Baldi et al. (1986)", d.IntNomiCpt(0, Parametro.Dr))
        ' For the starting sand layer, the proposal turns Dr, φ' and Vs on and su off, and keeps
        ' only Baldi et al. for Dr.
        Clic(f.c_metcpt_wiz)
        Assert.Equal({True, True, False, True}, {d.IntCptAttivo(0, Parametro.Dr), d.IntCptAttivo(0, Parametro.Fi), d.IntCptAttivo(0, Parametro.Su), d.IntCptAttivo(0, Parametro.Vs)})
        Assert.Equal("Baldi et al. (1986)", d.IntNomiCpt(0, Parametro.Dr))
    End Sub

End Class
