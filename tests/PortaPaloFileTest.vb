Imports System.IO
Imports JaldaTo
Imports OmniaIS
Imports OmniaIS.Est
Imports OmniaIS.ProGeo

''' <summary>
''' IS PortaPalo: start, command line, the File menu and DolmenWin.
''' </summary>
Public Class PortaPaloFileTest
    Inherits PortaPaloBase

    ''' <summary>
    ''' DolmenWin's node 12 (pillar P3, at level -1): two combinations, an SPT test and two layers;
    ''' node 13 carries 5000 kN, more than its pile can.
    ''' </summary>
    Private Sub StrutturaDueNodi()
        ' Node 12 receives two loads, one test with two readings and two layers; node 13 has one
        ' load of 5000 kN, which its pile cannot carry.
        Struttura("nodo 12 P3 -1", "nodo_sol 12 SLU1 350", "nodo_sol 12 SLU2 -120",
                  "nodo_spt 12 S1 -1 10", "nodo_spt 12 S1 -20 30",
                  "nodo_strato 12 Riporto Terreno Limo -1 -3 17 19 0 28 30 0",
                  "nodo_strato 12 Sabbia Terreno Sabbia -3 -30 18 20 0 32 0 0",
                  "nodo 13 P4 0", "nodo_sol 13 SLU1 5000")
    End Sub

    ''' <summary>
    ''' Runs the command line with the exchange file of DolmenWin, written in the program's folder.
    ''' </summary>
    Private Function Dol3d(dp As EstDatiProgramma, finestra As Action(Of PortaPaloForm), ParamArray righe As String()) As Boolean
        ' The exchange file is written in the program's folder with a header line, then the given
        ' rows.
        Dim fn As String = Path.Combine(dp.DirProgra, "jaldato_3d.tmp")
        File.WriteAllLines(fn, {"#jaldato_3d 1"}.Concat(righe))
        ' The command line names the file by its name alone, relative to that folder.
        dp.DatiCmd = "fileinp=jaldato_3d.tmp"
        Try
            ' Without a window handler the command line runs directly and its result is returned.
            If finestra Is Nothing Then Return RigaDiComando(dp)
            Dim ris As Boolean
            ' Otherwise it runs inside AvviaProgramma, which hands the opened window to the
            ' handler and answers "No" to the next message.
            AvviaProgramma(Of PortaPaloForm)(Sub() ris = RigaDiComando(dp), finestra, Premi("No"))
            Return ris
        Finally
            File.Delete(fn)
        End Try
    End Function

    <Fact>
    Public Sub AvvioEUscitaConRichiesta()
        Dim titolo As String = Nothing
        Dim righe As Integer
        ' The window is read while it is open, then closed with "No", after which no PortaPalo
        ' window may remain.
        AvviaProgramma(Of PortaPaloForm)(AddressOf PortaPalo.Main, Sub(w)
                                                                       titolo = w.Text
                                                                       righe = w.c_cas.GriNumRig
                                                                   End Sub, Premi("No"))
        Assert.Equal("IS PortaPalo - Nuovo file", titolo)
        Assert.Equal(1, righe)
        Assert.False(PortaPalo.g_dp.DemoAttiva)
        Assert.Empty(Application.OpenForms.OfType(Of PortaPaloForm)())
    End Sub

    <Fact>
    Public Sub FileDaRigaDiComando()
        Dim dp As EstDatiProgramma = Avvia()
        Dim db As New DBPortaPal
        db.Modello.Dati.PalLunghezza = 12.5
        Dim titolo As String = Nothing
        Dim lun As Double
        ' A model with a length of 12.5 is saved under a new name and opened through the command
        ' line, so the title and length box must show it.
        Dim nome As String = AvviaFile(dp, "pop", Sub(fn) db.SalvaFile(fn, dp),
                                       Sub(w)
                                           titolo = w.Text
                                           lun = w.c_pal_lun.NumValore
                                       End Sub)
        Assert.Equal("IS PortaPalo - " & nome, titolo)
        Assert.Equal(12.5, lun)
        ' A missing file is reported by a message, and the command line still returns True.
        dp.DatiCmd = "fileinp=manca.pop"
        Rispondi(Premi("OK"))
        Assert.True(RigaDiComando(dp))
    End Sub

    <Fact>
    Public Sub PaloSingoloDaDolmenWin()
        Dim dp As EstDatiProgramma = Avvia()
        StrutturaDueNodi()
        Dim titolo As String = Nothing
        Dim d As ModPortaPalDati = Nothing
        ' f points at the window only while Dati is read, so the model checked is the one this
        ' window shows.
        Assert.True(Dol3d(dp, Sub(w)
                                  titolo = w.Text
                                  f = w
                                  d = Dati()
                                  f = Nothing
                              End Sub, "CosaFare=PaloSingolo", "nomenodo_nod=12"))
        ' The file takes its name from the pillar of node 12 and the head takes the node's level
        ' of -1.
        Assert.Equal("IS PortaPalo - P3.pop", titolo)
        Assert.Equal(-1.0, d.PalP0.y)
        Assert.Equal({"SLU1", "SLU2"}, {d.CasSolNome(0, 0), d.CasSolNome(0, 1)})
        Assert.Equal(-120.0, d.CasSolNor(0, 1))
        Assert.Equal(1, d.SptNumero)
        Assert.Equal(30, d.SptN(0, 1))
        Assert.Equal("Sabbia", d.StrNome(1))
        ' The sand layer receives the SPT method for its base, while the silt layer's shaft uses
        ' Alfa.
        Assert.Equal("Meyerhof (SPT)", d.QbNomi(1))
        Assert.Equal("Alfa (α su)", d.QsNomi(0))
        ' In DEMO the import is refused and no window opens.
        dp = Avvia(LivelloProtezione.Tutti)
        Rispondi(Premi("OK"))
        Assert.True(Dol3d(dp, Nothing, "CosaFare=PaloSingolo", "nomenodo_nod=12"))
        ' Another procedure starts the program as usual.
        Assert.False(Dol3d(Avvia(), Nothing, "CosaFare=Altro"))
    End Sub

    ''' <summary>
    ''' The batch window imports both nodes, saves their files in "fondaz" and counts the checks.
    ''' </summary>
    <Fact>
    Public Sub PaloMultiploDaDolmenWin()
        Dim dp As EstDatiProgramma = Avvia()
        StrutturaDueNodi()
        Dim msg As New List(Of String)
        Dim fine As Boolean
        ' The timer polls every 100 ms for the batch window and acts only once the run has ended.
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               Dim w As FrmMsgEsecuzioneBgt = Application.OpenForms.OfType(Of FrmMsgEsecuzioneBgt)().FirstOrDefault()
                               If w Is Nothing OrElse w.InEsecuzione Then Return
                               ' The timer stops before reading, so the messages are collected
                               ' once and the window is closed once.
                               t.Stop()
                               msg.AddRange(w.c_msg.Items.Cast(Of String)())
                               fine = w.c_chiudi.Visible
                               w.c_chiudi.PerformClick()
                           End Sub
        t.Start()
        Assert.True(Dol3d(dp, Nothing, "CosaFare=PaloMultiplo", "numero_nodi=2", "nomenodo_nod=12", "nomenodo_nod=13"))
        Assert.True(fine)
        ' Node 13's 5000 kN fails its check, so one file passes and one does not.
        Assert.Contains("ATTENZIONE: File verificati: 1 - File NON verificati: 1", msg)
        Assert.Equal("*** PROCEDURA CONCLUSA ***", msg.Last())
        Assert.Equal({"P3.pop", "P4.pop"}, Directory.GetFiles(Path.Combine(cartella, "fondaz")).Select(Function(x) Path.GetFileName(x)).OrderBy(Function(x) x))
        Dim db As New DBPortaPal
        db.ApriFile(Path.Combine(cartella, "fondaz", "P4.pop"), dp)
        ' A file saved by the batch run has the origin Progetto and keeps node 13's load.
        Assert.Equal(DatiPortaPal.OrigineDati.Progetto, db.Dati.Origine)
        Assert.Equal(5000.0, db.Modello.Dati.CasSolNor(0, 0))
    End Sub

    <Fact>
    Public Sub NuovoSalvaConNomeSalvaEApri()
        Apri()
        Dim fn As String = NuovoFile("pop")
        Scrivi(f.c_pal_z0, "-2")
        Scrivi(f.c_pal_inc, "5")
        f.c_pal_tip.SelectedIndex = 2
        Scrivi(f.c_stra, 0, 0, "Argilla limosa")
        Clic(f.c_fal_agg)
        Clic(f.c_cptl_agg)
        Clic(f.c_cpt_agg)
        Scrivi(f.c_cpt, 0, 1, "2500")
        Caso(0)
        Scrivi(f.c_cas, 0, 0, "Progetto")
        ' The γb written here, after choosing the case, is read back later for InfissoBattuto.
        f.c_cas_pal_gb.Value = 2D
        Rispondi(ScegliFile(fn))
        f.c_menu_file_salva_cn.PerformClick()
        Assert.Equal("IS PortaPalo - " & Path.GetFileName(fn), f.Text)
        Scrivi(f.c_pal_lun, "18")
        f.c_tool_salva.PerformClick()

        ' "No" discards the unsaved changes, so New shows the default length of 15 and no CPT
        ' tests.
        Rispondi(Premi("No"))
        f.c_menu_file_nuovo.PerformClick()
        Assert.Equal(15.0, f.c_pal_lun.NumValore)
        Assert.Equal(0, Dati().CptNumero)
        Rispondi(Premi("No"), ScegliFile(fn))
        f.c_tool_apri.PerformClick()
        Dim d As ModPortaPalDati = Dati()
        ' The reopened file must hold the length of 18 saved from the toolbar after Save As.
        Assert.Equal({-2, 5, 18, 2500}, {d.PalP0.y, d.PalInclinazione, d.PalLunghezza, d.CptQc(0, 0)})
        Assert.Equal(Geo.ModEsecPalo.Trivellato, d.PalTipologia)
        Assert.Equal(2, f.c_pal_tip.SelectedIndex)
        Assert.Equal("Argilla limosa", f.c_stra.GriValoreStringa(0, 0))
        Assert.Equal(1, f.c_fald.GriNumRig)
        Assert.Equal("Progetto", d.CasNome(0))
        Assert.Equal(2.0, d.CasFsPalGammaB(0, Geo.ModEsecPalo.InfissoBattuto))
    End Sub

    <Fact>
    Public Sub RelazioneStampaEAnteprima()
        Apri()
        Dim html As String = Relazione()
        Assert.Contains("<h1>Capacit&#224; portante di un palo singolo</h1>", html)
        Assert.Contains("Strato 1", html)
        Assert.Contains("data:image/png;base64,", html)
        ' Printing throws, yet the click has already switched to the report tab and disabled the
        ' control tabs.
        Assert.Throws(Of NotImplementedException)(Sub() f.c_menu_file_stampa.PerformClick())
        Assert.Same(f.c_tabcad_rel, f.c_tabcad.SelectedTab)
        Assert.False(f.c_tabctr.Enabled)
        Assert.Throws(Of NotImplementedException)(Sub() f.c_menu_file_antestam.PerformClick())
    End Sub

    <Fact>
    Public Sub EsciChiedeDiSalvare()
        Apri()
        ' Cancel on the save prompt keeps the window open; Yes plus a file name saves and closes
        ' it.
        Rispondi(Premi("Cancel"))
        f.c_menu_file_esci.PerformClick()
        Assert.False(f.IsDisposed)
        Dim fn As String = NuovoFile("pop")
        Rispondi(Premi("Yes"), ScegliFile(fn))
        f.c_menu_file_esci.PerformClick()
        Assert.True(f.IsDisposed)
        Assert.True(File.Exists(fn))
    End Sub

    ''' <summary>
    ''' Import of node 12 with its tests and layers, update of its loads, save of all.
    ''' </summary>
    <Fact>
    Public Sub ImportaAggiornaESalvaTutto()
        Apri()
        StrutturaDueNodi()
        ' The dialog is set to import node 12 with its SPT tests and layers; the message that
        ' follows is answered OK.
        Rispondi(Sub(d)
                     Dim dlg = CType(d, DlgImportaDol3d)
                     dlg.c_imp0.Checked = True
                     dlg.c_dwn_nnod.Text = "12"
                     dlg.c_imps.Checked = True
                     dlg.c_imst.Checked = True
                     dlg.c_ok.PerformClick()
                 End Sub, Premi("OK"))
        f.c_menu_file_impdol.PerformClick()
        Assert.Equal(-1.0, f.c_pal_z0.NumValore)
        Assert.Equal(2, f.c_stra.GriNumRig)
        Assert.Equal(1, f.c_sptl.Items.Count)
        Assert.Equal(DatiPortaPal.OrigineDati.DolmenNod, Db().Dati.Origine)
        ' The structure now holds one load of 420 kN for node 12, and the update replaces the
        ' case's loads with it.
        Struttura("nodo 12 P3 -1", "nodo_sol 12 SLU1 420")
        Rispondi(Premi("OK"))
        f.c_menu_file_aggdol.PerformClick()
        Assert.Equal(1, Dati().CasSolNumero(0))
        Assert.Equal(420.0, Dati().CasSolNor(0, 0))
        Rispondi(Premi("OK"))
        ' Save All writes the node's file, named after its pillar, into the "fondaz" folder.
        f.c_menu_file_saltut.PerformClick()
        Assert.True(File.Exists(Path.Combine(cartella, "fondaz", "P3.pop")))
        ' A node that DolmenWin lacks: the error is shown and nothing changes.
        Rispondi(Sub(d)
                     CType(d, DlgImportaDol3d).c_dwn_nnod.Text = "99"
                     Premi("OK")(d)
                 End Sub, Premi("OK"))
        f.c_menu_file_impdol.PerformClick()
        Assert.Equal(12, Db().Dati.OriDWNodoNome)
    End Sub

End Class
