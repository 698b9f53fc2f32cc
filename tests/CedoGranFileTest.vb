Imports System.IO
Imports ISCedoGran
Imports OmniaIS
Imports OmniaIS.Est
Imports OmniaIS.ProGeo

''' <summary>
''' IS CedoGran: start, command line, the File menu and DolmenWin.
''' </summary>
Public Class CedoGranFileTest
    Inherits CedoGranBase

    ''' <summary>
    ''' DolmenWin's node 12 (footing P3 at -1, 2 x 2 x 0.5 m) with a rare, a frequent, a
    ''' quasi-permanent and an ultimate combination, its tests and an overconsolidated layer; node
    ''' 13 with 5000 kN on 1 x 1 m; beams 5 and 6 on node 12; the raft 7 of shells 71 and 72.
    ''' </summary>
    Private Sub StrutturaDolmen()
        Struttura("nodo 12 P3 -1", "nodo_plinto 12 2 2 0.5",
                  "nodo_sol 12 R1 400 Rara", "nodo_sol 12 F1 300 Frequente", "nodo_sol 12 QP1 250 QuasiPermanente", "nodo_sol 12 SLU1 600",
                  "nodo_spt 12 S1 0 20", "nodo_spt 12 S1 -20 20", "nodo_cpt 12 C1 0 5000", "nodo_cpt 12 C1 -20 5000",
                  "nodo_strato 12 Sabbia Terreno Sabbia 0 -20 18 20 0 32 0 0 2",
                  "nodo 13 P4 0", "nodo_plinto 13 1 1 0.5", "nodo_sol 13 R1 5000 Rara", "nodo_spt 13 S2 0 10", "nodo_spt 13 S2 -20 10",
                  "nodo_strato 13 Sabbia Terreno Sabbia 0 -20 18 20 0 32 0 0",
                  "travata 5 TR1 -0.5 1 10 1 12", "travata_sol 5 R1 1500 Rara", "travata 6 TR2 -0.5 1 8 1 12", "travata_sol 6 R1 900 Rara",
                  "macroguscio 7 Platea 12", "guscio 71 7 0 0 5 4 -1 0.6", "guscio 72 7 5 0 10 4 -1 0.8",
                  "guscio_sol 71 R1 2000 Rara", "guscio_sol 72 R1 1500 Rara", "guscio_sol 72 QP1 1000 QuasiPermanente")
    End Sub

    ''' <summary>
    ''' Runs the command line with DolmenWin's request, written in the program's folder; a window
    ''' that opens is given to finestra, and closed answering No.
    ''' </summary>
    Private Function Dol3d(dp As EstDatiProgramma, finestra As Action(Of CedoGranForm), ParamArray righe As String()) As Boolean
        Dim fn As String = Path.Combine(dp.DirProgra, "is_cedogran_3d.tmp")
        File.WriteAllLines(fn, {"#is_cedogran_3d 1"}.Concat(righe))
        dp.DatiCmd = "fileinp=is_cedogran_3d.tmp"
        Try
            If finestra Is Nothing Then Return RigaDiComando(dp)
            Dim ris As Boolean
            AvviaProgramma(Of CedoGranForm)(Sub() ris = RigaDiComando(dp),
                                            Sub(w)
                                                f = w
                                                finestra(w)
                                                f = Nothing
                                            End Sub, Premi("No"))
            Return ris
        Finally
            File.Delete(fn)
        End Try
    End Function

    ''' <summary>
    ''' A batch of DolmenWin: the messages of its window, which closes itself at the end.
    ''' </summary>
    Private Function Lotto(dp As EstDatiProgramma, ParamArray righe As String()) As List(Of String)
        ' The window of a short batch may close before the loop of the test's thread sees it: a
        ' thread of its own looks for it among the open forms while the batch runs.
        Dim w As FrmMsgEsecuzioneBgt = Nothing
        Dim fine As Boolean
        Dim cerca As New Threading.Thread(Sub()
                                              Do Until fine OrElse w IsNot Nothing
                                                  Try
                                                      For k As Integer = 0 To Application.OpenForms.Count - 1
                                                          w = If(w, TryCast(Application.OpenForms(k), FrmMsgEsecuzioneBgt))
                                                      Next
                                                  Catch ex As ArgumentOutOfRangeException
                                                  End Try
                                              Loop
                                          End Sub)
        cerca.Start()
        Try
            Assert.True(Dol3d(dp, Nothing, righe))
        Finally
            fine = True
            cerca.Join()
        End Try
        Return w.c_msg.Items.Cast(Of String)().ToList()
    End Function

    <Fact>
    Public Sub AvvioInDemoEProgrammaCompleto()
        Dim titolo As String = Nothing
        ' NoEXE finds no key: DEMO, and no question on closing.
        AvviaProgramma(Of CedoGranForm)(AddressOf CedoGran.Main, Sub(w) titolo = w.Text)
        Assert.Equal("IS CedoGran - Nuovo file - DEMO", titolo)
        Assert.True(CedoGran.g_dp.DemoAttiva)
        Assert.Empty(Application.OpenForms.OfType(Of CedoGranForm)())
        Apri()
        Assert.Equal("IS CedoGran - Nuovo file", f.Text)
        Assert.Equal(1, f.c_stra.GriNumRig)
        Assert.Equal(400.0, f.c_sol.GriValoreNumero(0, 1))
    End Sub

    <Fact>
    Public Sub FileDaRigaDiComando()
        Dim dp As EstDatiProgramma = Avvia()
        Dim db As New DBCedoGran
        db.Modello.Dati.FonRetBase = 3.5
        Dim titolo As String = Nothing
        Dim b As Double
        Dim nome As String = AvviaFile(dp, "cgr", Sub(fn) db.SalvaFile(fn, dp),
                                       Sub(w)
                                           titolo = w.Text
                                           b = w.c_fon_bx.NumValore
                                       End Sub)
        Assert.Equal("IS CedoGran - " & nome, titolo)
        Assert.Equal(3.5, b)
        dp.DatiCmd = "fileinp=manca.cgr"
        Rispondi(Premi("OK"))
        Assert.True(RigaDiComando(dp))
    End Sub

    ''' <summary>
    ''' The four requests that open a window: node 12 (with its rare and quasi-permanent loads,
    ''' its tests and layer), beam 5, raft 7, shell 72; in DEMO each is refused.
    ''' </summary>
    <Fact>
    Public Sub RichiesteSingoleDaDolmenWin()
        Dim dp As EstDatiProgramma = Avvia()
        StrutturaDolmen()
        Dim titolo As String = Nothing
        Dim d As ModCedoGranDati = Nothing
        Dim leggi As Action(Of CedoGranForm) = Sub(w)
                                                   titolo = w.Text
                                                   d = Dati()
                                               End Sub
        Assert.True(Dol3d(dp, leggi, "CosaFare=PlintoSingolo", "nomenodo_nod=12"))
        Assert.Equal("IS CedoGran - P3.cgr", titolo)
        Assert.Equal({-1, 2, 2, 0.5}, {d.FonZ0, d.FonRetBase, d.FonRetLunghezza, d.FonAltezza})
        Assert.Equal({"R1", "QP1"}, {d.SolNome(0), d.SolNome(1)})
        Assert.Equal({ModCedoGran.DurataCarico.Breve, ModCedoGran.DurataCarico.Lunga}, {d.SolDurata(0), d.SolDurata(1)})
        Assert.Equal(250.0, d.SolN(1))
        Assert.Equal({2, 2}, {d.SptNum, d.CptNum})
        Assert.Equal(2.0, d.StrOCR(0))
        Assert.Equal(ModCedoGran.CorrelazioneDR.Lancellotta, d.MetBerCorrelazioneDR)
        ' A beam at -0.5 read as its middle: the base at -1.
        Assert.True(Dol3d(dp, leggi, "CosaFare=TraveSingola", "id_elemento=5"))
        Assert.Equal("IS CedoGran - TR1.cgr", titolo)
        Assert.Equal({-1, 1, 10}, {d.FonZ0, d.FonRetBase, d.FonRetLunghezza})
        Assert.Equal(2, d.SptNum)
        dp.NomeFile = ""
        Assert.True(Dol3d(dp, leggi, "CosaFare=Platea", "id_elemento=7"))
        Assert.Equal("IS CedoGran - Nuovo file", titolo)
        Assert.Equal({10, 4, 0.8}, {d.FonRetBase, d.FonRetLunghezza, d.FonAltezza})
        Assert.Equal({3500, 1000}, {d.SolN(0), d.SolN(1)})
        Assert.True(Dol3d(dp, leggi, "CosaFare=Gusci", "numero_elementi=1", "id_elemento=72"))
        Assert.Equal({5, 4}, {d.FonRetBase, d.FonRetLunghezza})
        Assert.Equal({1500, 1000}, {d.SolN(0), d.SolN(1)})
        dp = Avvia(LivelloProtezione.NoEXE)
        ' No window opens: the error box alone.
        For Each r In {New String() {"CosaFare=PlintoSingolo", "nomenodo_nod=12"}, New String() {"CosaFare=TraveSingola", "id_elemento=5"},
                       New String() {"CosaFare=Platea", "id_elemento=7"}, New String() {"CosaFare=Gusci", "id_elemento=72"}}
            Dim titoli As New List(Of String)
            Rispondi(Annota(titoli))
            Assert.True(Dol3d(dp, Nothing, r))
            Assert.Equal({"Errore"}, titoli)
        Next
        Assert.False(Dol3d(Avvia(), Nothing, "CosaFare=Altro"))
    End Sub

    ''' <summary>
    ''' The batches save one file a node or a beam in "fondaz" and count the checks: node 13
    ''' settles far more than allowed. An unknown beam stops the batch; with no structure file
    ''' the beams cannot be read; in DEMO nothing is imported.
    ''' </summary>
    <Fact>
    Public Sub RichiesteMultipleDaDolmenWin()
        Dim dp As EstDatiProgramma = Avvia()
        StrutturaDolmen()
        Dim msg As List(Of String) = Lotto(dp, "CosaFare=PlintoMultiplo", "numero_nodi=2", "nomenodo_nod=12", "nomenodo_nod=13")
        Assert.Contains("ATTENZIONE: Verifica NON SUPERATA", msg)
        Assert.Contains("ATTENZIONE: File verificati: 1 - File NON verificati: 1", msg)
        Assert.Equal("*** PROCEDURA CONCLUSA ***", msg.Last())
        msg = Lotto(dp, "CosaFare=TraveMultipla", "numero_elementi=2", "id_elemento=5", "id_elemento=6")
        Assert.Contains("File verificati: 2 - File NON verificati: 0", msg)
        Assert.Equal({"P3.cgr", "P4.cgr", "TR1.cgr", "TR2.cgr"}, Directory.GetFiles(Path.Combine(cartella, "fondaz")).Select(Function(x) Path.GetFileName(x)).OrderBy(Function(x) x))
        Dim db As New DBCedoGran
        db.ApriFile(Path.Combine(cartella, "fondaz", "TR2.cgr"), dp)
        Assert.Equal({8, 900}, {db.Modello.Dati.FonRetLunghezza, db.Modello.Dati.SolN(0)})
        Assert.Equal(ProGeo.DatiCedoGran.OrigineDati.DWTravata, db.Dati.Origine)
        msg = Lotto(dp, "CosaFare=TraveMultipla", "numero_elementi=2", "id_elemento=5", "id_elemento=99")
        Assert.Equal("ERRORE: Nessuna travata ha l'ID specificato.", msg.Last())
        msg = Lotto(dp, "CosaFare=PlintoMultiplo", "numero_nodi=0")
        Assert.Equal({"ERRORE: Non sono stati selezionati nodi."}, msg)
        File.Delete(Path.Combine(cartella, "struttur.str"))
        msg = Lotto(dp, "CosaFare=TraveMultipla", "numero_elementi=1", "id_elemento=5")
        Assert.Equal("ERRORE: Impossibile leggere il file struttura di DolmenWin.", msg.Last())
        msg = Lotto(Avvia(LivelloProtezione.NoEXE), "CosaFare=PlintoMultiplo", "numero_nodi=1", "nomenodo_nod=12")
        Assert.Equal({"*** AVVIO PROCEDURA ***", "ERRORE: Operazione non eseguibile in modalità DEMO.", "*** PROCEDURA CONCLUSA ***"}, msg)
    End Sub

    <Fact>
    Public Sub NuovoSalvaConNomeSalvaEApri()
        Apri()
        Dim fn As String = NuovoFile("cgr")
        Scrivi(f.c_fon_z0, "-2")
        Scrivi(f.c_stra, 0, 0, "Sabbia densa")
        Clic(f.c_fal_agg)
        Incolla(f.c_cpt, "-1 3000", "-10 8000")
        Clic(f.c_mber_usa)
        ' New with a save asked for and then cancelled keeps the data.
        Rispondi(Premi("Yes"), Premi("Cancel"))
        f.c_menu_file_nuovo.PerformClick()
        Assert.Equal(-2.0, Dati().FonZ0)
        Rispondi(ScegliFile(fn))
        f.c_menu_file_salva_cn.PerformClick()
        Assert.Equal("IS CedoGran - " & Path.GetFileName(fn), f.Text)
        Scrivi(f.c_fon_bx, "3")
        f.c_tool_salva.PerformClick()

        Rispondi(Premi("No"))
        f.c_menu_file_nuovo.PerformClick()
        Assert.Equal("IS CedoGran - Nuovo file", f.Text)
        Assert.Equal(2.0, f.c_fon_bx.NumValore)
        Assert.Equal(0, f.c_cpt.GriNumRig)
        Rispondi(Premi("No"), ScegliFile(fn))
        f.c_tool_apri.PerformClick()
        Dim d As ModCedoGranDati = Dati()
        Assert.Equal({-2, 3, 8000}, {d.FonZ0, d.FonRetBase, d.CptQc(1)})
        Assert.False(f.c_mber_usa.Checked)
        Assert.Equal("Sabbia densa", f.c_stra.GriValoreStringa(0, 0))
        Assert.Equal(1, f.c_fald.GriNumRig)
        ' The file opened is the current one: Salva writes it with no question.
        Scrivi(f.c_fon_bx, "4")
        f.c_menu_file_salva.PerformClick()
        Dim db As New DBCedoGran
        db.ApriFile(fn, CedoGran.g_dp)
        Assert.Equal(4.0, db.Modello.Dati.FonRetBase)
    End Sub

    <Fact>
    Public Sub RelazioneStampaEAnteprima()
        Apri()
        Dim html As String = Relazione()
        Assert.Contains("<h1>Calcolo dei cedimenti di una fondazione superficiale su terreni granulari</h1>", html)
        Assert.Contains("<td>Strato 1</td>", html)
        Assert.Contains("data:image/png;base64,", html)
        Assert.Throws(Of NotImplementedException)(Sub() f.c_menu_file_stampa.PerformClick())
        Assert.Same(f.c_tabcad_rel, f.c_tabcad.SelectedTab)
        Assert.False(f.c_tabctr.Enabled)
        Assert.Throws(Of NotImplementedException)(Sub() f.c_menu_file_antestam.PerformClick())
    End Sub

    <Fact>
    Public Sub EsciChiedeDiSalvare()
        Apri()
        Rispondi(Premi("Cancel"))
        f.c_menu_file_esci.PerformClick()
        Assert.False(f.IsDisposed)
        Dim fn As String = NuovoFile("cgr")
        Rispondi(Premi("Yes"), ScegliFile(fn))
        f.c_menu_file_esci.PerformClick()
        Assert.True(f.IsDisposed)
        Assert.True(File.Exists(fn))
    End Sub

    ''' <summary>
    ''' The import of each origin from the menu (loads and geometry only), the update of the
    ''' loads, and Salva tutto.
    ''' </summary>
    <Fact>
    Public Sub ImportaAggiornaESalvaTutto()
        Apri()
        StrutturaDolmen()
        ' No origin: Salva tutto does nothing.
        f.c_menu_file_saltut.PerformClick()
        Assert.False(Directory.Exists(Path.Combine(cartella, "fondaz")))

        Dim scegli = Function(k As Integer, testo As String) As Action(Of Form)
                         Return Sub(w)
                                    Dim dlg = CType(w, DlgImportaDol3d)
                                    Dim r As RadioButton() = {dlg.c_imp0, dlg.c_imp1, dlg.c_imp2, dlg.c_imp3}
                                    Dim t As TextBox() = {dlg.c_dwn_nnod, dlg.c_dwt_idtr, dlg.c_dwm_idmg, dlg.c_dwm_idgu}
                                    r(k).Checked = True
                                    t(k).Text = testo
                                    dlg.c_ok.PerformClick()
                                End Sub
                     End Function
        Dim d As ModCedoGranDati
        Rispondi(scegli(0, "12"), Premi("OK"))
        f.c_menu_file_impdol.PerformClick()
        d = Dati()
        Assert.Equal({-1, 250}, {f.c_fon_z0.NumValore, f.c_sol.GriValoreNumero(1, 1)})
        Assert.Equal(0, d.SptNum)
        Assert.Equal(ProGeo.DatiCedoGran.OrigineDati.DWNodo, Db().Dati.Origine)
        Rispondi(scegli(1, "6"), Premi("OK"))
        f.c_menu_file_impdol.PerformClick()
        Assert.Equal(8.0, f.c_fon_ly.NumValore)
        Rispondi(scegli(2, "7"), Premi("OK"))
        f.c_menu_file_impdol.PerformClick()
        Assert.Equal(3500.0, f.c_sol.GriValoreNumero(0, 1))
        Rispondi(scegli(3, "71-72"), Premi("OK"))
        f.c_menu_file_impdol.PerformClick()
        Assert.Equal({71, 72}, Db().Dati.OriDWGusciId)
        Assert.Equal("Gusci 71,72", Db().Dati.OriDwDescFile)
        ' The dialog opens on the origin of the data.
        Dim gusci As String = Nothing
        Rispondi(Sub(w)
                     gusci = If(CType(w, DlgImportaDol3d).c_imp3.Checked, CType(w, DlgImportaDol3d).c_dwm_idgu.Text, "")
                     CType(w, DlgImportaDol3d).c_annulla.PerformClick()
                 End Sub)
        f.c_menu_file_impdol.PerformClick()
        Assert.Equal("71,72", gusci)
        Struttura("guscio 71 7 0 0 5 4 -1 0.6", "guscio 72 7 5 0 10 4 -1 0.8", "guscio_sol 71 R1 100 Rara", "guscio_sol 72 R1 200 Rara")
        Rispondi(Premi("OK"))
        f.c_menu_file_aggdol.PerformClick()
        Assert.Equal(1, f.c_sol.GriNumRig)
        Assert.Equal(300.0, f.c_sol.GriValoreNumero(0, 1))
        Rispondi(Premi("OK"))
        f.c_menu_file_saltut.PerformClick()
        Assert.True(File.Exists(Path.Combine(cartella, "fondaz", "Gusci 71,72.cgr")))
        ' A node that DolmenWin lacks: the error is shown and the data stay.
        Rispondi(scegli(0, "99"), Premi("OK"))
        f.c_menu_file_impdol.PerformClick()
        Assert.Equal(ProGeo.DatiCedoGran.OrigineDati.DWGusci, Db().Dati.Origine)
    End Sub

End Class
