Imports System.IO
Imports ISPaliSol
Imports OmniaIS
Imports OmniaIS.Est
Imports OmniaIS.ProGeo

''' <summary>
''' IS PaliSol: start, command line, the File menu and the two exports.
''' </summary>
Public Class PaliSolFileTest
    Inherits PaliSolBase

    <Fact>
    Public Sub AvvioInDemoSenzaRichiestaAllUscita()
        ' Main returns with no answer queued, and it leaves no PaliSolForm open.
        Dim titolo As String = Nothing
        Dim pali As Integer
        AvviaProgramma(Of PaliSolForm)(AddressOf PaliSol.Main, Sub(w)
                                                                   titolo = w.Text
                                                                   pali = w.c_pal.GriNumRig
                                                               End Sub)
        Assert.Equal("IS PaliSol - Nuovo file - DEMO", titolo)
        Assert.Equal(4, pali)
        Assert.True(PaliSol.g_dp.DemoAttiva)
        Assert.Empty(Application.OpenForms.OfType(Of PaliSolForm)())
    End Sub

    <Fact>
    Public Sub FileDaRigaDiComando()
        ' The extra pile makes five, so the window opened from the file can be told apart from the
        ' default four-pile model. AvviaFile writes the file through SalvaFile and returns the
        ' name that the title must show.
        Dim dp As EstDatiProgramma = DatiPaliSol()
        Dim db As New DBPaliSol
        db.Modello.Dati.PalAggiungi()
        Dim titolo As String = Nothing
        Dim pali As Integer
        Dim nome As String = AvviaFile(dp, "pso", Sub(fn) db.SalvaFile(fn, dp),
                                       Sub(w)
                                           titolo = w.Text
                                           pali = w.c_pal.GriNumRig
                                       End Sub)
        Assert.Equal("IS PaliSol - " & nome, titolo)
        Assert.Equal(5, pali)

        ' A missing input file still counts as a file on the command line: its message is answered
        ' with OK and RigaDiComando returns True. With empty DatiCmd it returns False.
        dp.DatiCmd = "fileinp=manca.pso"
        Rispondi(Premi("OK"))
        Assert.True(RigaDiComando(dp))
        dp.DatiCmd = ""
        Assert.False(RigaDiComando(dp))
    End Sub

    <Fact>
    Public Sub NuovoSalvaSalvaConNomeEApri()
        Apri()
        Dim fn As String = NuovoFile("pso")
        ' Save of a new file asks for its name.
        Scrivi(f.c_pal, 1, 9, "Libera")
        Scrivi(f.c_ter_nu, "0.35")
        ' The file is new, so the first save opens the file dialog, answered by the queued
        ' ScegliFile.
        Rispondi(ScegliFile(fn))
        f.c_tool_salva.PerformClick()
        Assert.True(File.Exists(fn))
        ' Then it writes the same file with no dialog.
        Scrivi(f.c_sol_z0, "0.5")
        Scrivi(f.c_sol, 0, 0, "Sisma")
        f.c_menu_file_salva.PerformClick()

        ' No declines saving before Nuovo, so the defaults come back: ν 0.3 and a held head for
        ' pile 2.
        Rispondi(Premi("No"))
        f.c_menu_file_nuovo.PerformClick()
        Assert.Equal("IS PaliSol - Nuovo file", f.Text)
        Assert.Equal(0.3, f.c_ter_nu.NumValore)
        Assert.False(Dati().PalIncernierato(1))
        ' Apri asks about the unsaved state first, then picks the file. Fixity index 1 in the grid
        ' is Libera, matching PalIncernierato.
        Rispondi(Premi("No"), ScegliFile(fn))
        f.c_menu_file_apri.PerformClick()
        Assert.Equal("IS PaliSol - " & Path.GetFileName(fn), f.Text)
        Assert.Equal(0.35, f.c_ter_nu.NumValore)
        Assert.Equal(0.5, f.c_sol_z0.NumValore)
        Assert.Equal("Sisma", f.c_sol.GriValoreStringa(0, 0))
        Assert.Equal(1, f.c_pal.GriValoreIndice(1, 9))
        Assert.True(Dati().PalIncernierato(1))

        Dim fn2 As String = NuovoFile("pso")
        Rispondi(ScegliFile(fn2))
        ' Save-as moves the title to the new name. A separate DBPaliSol then reads z0 0.5 from
        ' that file.
        f.c_menu_file_salva_cn.PerformClick()
        Assert.Equal("IS PaliSol - " & Path.GetFileName(fn2), f.Text)
        Dim db As New DBPaliSol
        db.ApriFile(fn2, PaliSol.g_dp)
        Assert.Equal(0.5, db.Modello.Dati.SolZ0)
    End Sub

    <Fact>
    Public Sub CreaRelazioneScriveIlFile()
        Apri()
        Dim html As String = Relazione()
        Assert.Contains("<h1>Distribuzione delle sollecitazioni sui pali</h1>", html)
        ' Commas become dots so the check holds for any decimal separator; 2000.00 is the default
        ' condition's Nz.
        Assert.Contains("<td>Cond. 1</td><td>2000.00</td>", html.Replace(",", "."))
        Assert.Contains("Spostamenti della fondazione", html)
        Assert.Contains("data:image/png;base64,", html)
        Assert.Contains("text-align: left", html)
    End Sub

    <Fact>
    Public Sub StampaEAnteprimaArrivanoAlBrowserDiMono()
        Apri()
        ' The report tab is selected and the control panel disabled before the print call throws.
        Assert.Throws(Of NotImplementedException)(Sub() f.c_menu_file_stampa.PerformClick())
        Assert.Same(f.c_tabcad_rel, f.c_tabcad.SelectedTab)
        Assert.False(f.c_tabctr.Enabled)
        Assert.Throws(Of NotImplementedException)(Sub() f.c_menu_file_antestam.PerformClick())
    End Sub

    <Fact>
    Public Sub EsciChiedeDiSalvareEAnnullaLasciaAperto()
        Apri()
        ' Cancel on the exit question keeps the form. Yes then asks for a name, since the file is
        ' new, saves it and closes.
        Rispondi(Premi("Cancel"))
        f.c_menu_file_esci.PerformClick()
        Assert.False(f.IsDisposed)
        Dim fn As String = NuovoFile("pso")
        Rispondi(Premi("Yes"), ScegliFile(fn))
        f.c_menu_file_esci.PerformClick()
        Assert.True(f.IsDisposed)
        Assert.True(File.Exists(fn))
    End Sub

    ''' <summary>
    ''' The cap of four vertical piles, centred: uz holds 4·ka, and the matrix is symmetric.
    ''' </summary>
    <Fact>
    Public Sub EsportaInISPaliEInSchedaVincolo()
        Apri()
        ' The ISPali export writes is_pali_pg.tmp in the program folder. Deleting it first means
        ' the lines read are from this click.
        Dim tmp As String = Path.Combine(PaliSol.g_dp.DirProgra, "is_pali_pg.tmp")
        File.Delete(tmp)
        f.c_menu_file_esppali.PerformClick()
        Dim righe As String() = File.ReadAllLines(tmp)
        File.Delete(tmp)
        Assert.Equal("TERRENO" & vbTab & "10000" & vbTab & "1000" & vbTab & "0.3", righe(1))
        Assert.Equal("PALO" & vbTab & "-1.5" & vbTab & "-1.5" & vbTab & "0" & vbTab & "0.6" & vbTab & "12" & vbTab & "0" & vbTab & "0" & vbTab & "30000000" & vbTab & "0.2" & vbTab & "Impedita", righe(2))
        Assert.Equal("CONDIZIONE" & vbTab & "Cond. 1" & vbTab & "2000" & vbTab & "0" & vbTab & "0" & vbTab & "0" & vbTab & "0" & vbTab & "0", righe(7))

        Dim fn As String = Path.Combine(cartella, "struttur.str")
        ' The target file starts with one NODO record. The export keeps it and adds six, for seven
        ' records in all, with VINCOLO_RIGIDEZZA as record 3.
        File.WriteAllText(fn, "NODO" & vbTab & "1" & vbTab & "0" & vbTab & "0" & vbTab & "0" & vbCrLf)
        Rispondi(ScegliFile(fn))
        f.c_menu_file_espdolsv.PerformClick()
        Dim rec As String()() = File.ReadAllLines(fn).Select(Function(s) s.Split(ControlChars.Tab)).ToArray()
        Assert.Equal("NODO", rec(0)(0))
        Assert.Equal(7, rec.Length)
        Assert.Equal({"VINCOLO_RIGIDEZZA", "IS PaliSol", "3"}, rec(3).Take(3))
        ' Four equal vertical piles put 4·ka in field 5 of record 3. The equal, non-zero cross
        ' terms rec(1)(7) and rec(5)(3) show the matrix is symmetric and coupled.
        Dim ka As Double = Modello().PalRigidezza(0).Ka
        Assert.Equal(4 * ka, DolmenScambio.Num(rec(3)(5)), 6)
        Assert.Equal(DolmenScambio.Num(rec(1)(7)), DolmenScambio.Num(rec(5)(3)))
        Assert.NotEqual(0.0, DolmenScambio.Num(rec(1)(7)))
    End Sub

End Class
