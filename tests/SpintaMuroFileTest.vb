Imports System.IO
Imports ISSpintaMuro
Imports OmniaIS
Imports OmniaIS.Est
Imports OmniaIS.ProGeo

''' <summary>
''' IS SpintaMuro: start, command line and the File menu.
''' </summary>
Public Class SpintaMuroFileTest
    Inherits SpintaMuroBase

    ''' <summary>
    ''' With no key the program runs in DEMO: φ of the soils can't be changed and it closes with
    ''' no question.
    ''' </summary>
    <Fact>
    Public Sub AvvioInDemo()
        ' The window's values are copied into locals inside the callback, because the assertions
        ' run after the program has closed and no SpintaMuroForm is left open.
        Dim titolo As String = Nothing
        Dim fi, fif As Double
        AvviaProgramma(Of SpintaMuroForm)(AddressOf SpintaMuro.Main,
                                          Sub(w)
                                              titolo = w.Text
                                              ' Two OK answers are registered before the two
                                              ' writes of 35 to φ below, which DEMO refuses.
                                              Rispondi(Premi("OK"), Premi("OK"))
                                              ' Row 0, column 4 of the soil grid is the cell that
                                              ' is read back into fi.
                                              Scrivi(w.c_stra, 0, 4, "35")
                                              Scrivi(w.c_tef_fi, "35")
                                              fi = w.c_stra.GriValoreNumero(0, 4)
                                              fif = w.c_tef_fi.NumValore
                                          End Sub)
        Assert.Equal("IS SpintaMuro - Nuovo file - DEMO", titolo)
        ' Both φ stay at 30, so neither write of 35 reached the grid or the box.
        Assert.Equal(30.0, fi)
        Assert.Equal(30.0, fif)
        Assert.True(SpintaMuro.g_dp.DemoAttiva)
        ' No answer is registered for a closing question, yet the form is gone, so DEMO closes
        ' without asking.
        Assert.Empty(Application.OpenForms.OfType(Of SpintaMuroForm)())
    End Sub

    <Fact>
    Public Sub FileDaRigaDiComando()
        Dim dp As EstDatiProgramma = DatiSpintaMuro()
        Dim db As New DBSpintaMuro
        ' Height 6 differs from the 4 that a new file shows, so reading 6 proves that the window
        ' loaded the file.
        db.Modello.Dati.MurAltezza = 6
        Dim titolo As String = Nothing
        Dim altezza As Double
        Dim nome As String = AvviaFile(dp, "spm", Sub(fn) db.SalvaFile(fn, dp),
                                       Sub(w)
                                           titolo = w.Text
                                           altezza = w.c_mur_alt.NumValore
                                       End Sub)
        Assert.Equal("IS SpintaMuro - " & nome, titolo)
        Assert.Equal(6.0, altezza)

        ' A missing file still makes RigaDiComando return True, after the one OK answer registered
        ' here; an empty command line makes it return False.
        dp.DatiCmd = "fileinp=manca.spm"
        Rispondi(Premi("OK"))
        Assert.True(RigaDiComando(dp))
        dp.DatiCmd = ""
        Assert.False(RigaDiComando(dp))
    End Sub

    ''' <summary>
    ''' A file given at start, before the window reads any options, computes with the saved ones:
    ''' the water of 10 kN/m³ set in Opzioni gives ½·10·2.5² = 31.25 kN/m on the default wall.
    ''' </summary>
    <Fact>
    Public Sub FileDaRigaDiComandoConLeOpzioniSalvate()
        ' The options are set through a first window, which is closed before the file is started,
        ' so the second start can find them only among the saved ones.
        Apri()
        ' The first text box of the Opzioni values is the one set to 10.
        Rispondi(Opzioni(Sub(dlg) Tutti(dlg.c_valori).OfType(Of TextBox)().First().Text = "10"))
        f.c_menu_imp_opzioni.PerformClick()
        Chiudi()
        Dim dp As EstDatiProgramma = DatiSpintaMuro()
        Dim db As New DBSpintaMuro
        ' With the water table on, the report has the water thrust row that Cella reads.
        db.Modello.Dati.FaldaAttiva = True
        Dim acqua As Double
        AvviaFile(dp, "spm", Sub(fn) db.SalvaFile(fn, dp), Sub(w)
                                                            f = w
                                                            acqua = Cella(Relazione(), "Spinta dell'acqua a monte")
                                                        End Sub)
        Assert.Equal(31.25, acqua)
    End Sub

    ''' <summary>
    ''' Save asks for a name the first time; each standard, saved, comes back on its own button
    ''' after New and Open, with the combo boxes of the seismic data.
    ''' </summary>
    <Fact>
    Public Sub SalvaNuovoApriESalvaConNome()
        Apri()
        Dim fn As String = NuovoFile("spm")
        Scrivi(f.c_mur_alt, "5")
        ' Index 3 of the zone combo is read back as Zona4 at the end.
        f.c_ni_zn.SelectedIndex = 3
        f.c_ec8_ts.SelectedIndex = 1
        ' The first Save on a new file asks for a name, and fn is the answer.
        Rispondi(ScegliFile(fn))
        f.c_tool_salva.PerformClick()
        Assert.True(File.Exists(fn))
        ' Each pass checks one standard, saves over fn without a dialog, starts a new file and
        ' reopens fn, so the checked button must come back from the file and not from the form.
        For Each b In {f.c_mcalc3, f.c_mcalc2, f.c_mcalc1, f.c_mcalc0}
            b.Checked = True
            f.c_menu_file_salva.PerformClick()
            Rispondi(Premi("No"))
            f.c_menu_file_nuovo.PerformClick()
            ' After New the height is back at 4 and the title at Nuovo file, so whatever is read
            ' after Open comes from fn.
            Assert.Equal(4.0, f.c_mur_alt.NumValore)
            Assert.Equal("IS SpintaMuro - Nuovo file", f.Text)
            Rispondi(Premi("No"), ScegliFile(fn))
            f.c_menu_file_apri.PerformClick()
            Assert.True(b.Checked, b.Name)
            Assert.Equal(5.0, f.c_mur_alt.NumValore)
            Assert.Equal(3, f.c_ni_zn.SelectedIndex)
            Assert.Equal(1, f.c_ec8_ts.SelectedIndex)
        Next
        Assert.Equal(NorOpcm3431.ZonaSismica.Zona4, Dati().NormaItZona)
        Dim fn2 As String = NuovoFile("spm")
        Rispondi(ScegliFile(fn2))
        ' Save As asks for a name even though the file already has one, and the title then follows
        ' the new name.
        f.c_menu_file_salva_cn.PerformClick()
        Assert.Equal("IS SpintaMuro - " & Path.GetFileName(fn2), f.Text)
        Assert.True(File.Exists(fn2))
    End Sub

    <Fact>
    Public Sub CreaRelazioneScriveIlFile()
        Apri()
        Dim html As String = Relazione()
        Assert.Contains("<h1>Calcolo delle spinte su un muro di sostegno</h1>", html)
        Assert.Contains("DM LL.PP. 11 marzo 1988", html)
        Assert.Contains("<td>Strato 1</td>", html)
        Assert.Contains("<td>Ribaltamento</td>", html)
        Assert.Contains("data:image/png;base64,", html)
    End Sub

    <Fact>
    Public Sub StampaEAnteprimaArrivanoAlBrowserDiMono()
        Apri()
        ' Print and preview raise NotImplementedException under Mono, but print has already
        ' switched to the report tab and disabled the control panel, as the next two asserts show.
        Assert.Throws(Of NotImplementedException)(Sub() f.c_menu_file_stampa.PerformClick())
        Assert.Same(f.c_tabcad_rel, f.c_tabcad.SelectedTab)
        Assert.False(f.c_tab_ctr.Enabled)
        Assert.Throws(Of NotImplementedException)(Sub() f.c_menu_file_antestam.PerformClick())
    End Sub

    <Fact>
    Public Sub EsciChiedeDiSalvareEAnnullaLasciaAperto()
        Apri()
        ' Cancel to the save question keeps the form open; Yes then saves to fn before the form
        ' closes.
        Rispondi(Premi("Cancel"))
        f.c_menu_file_esci.PerformClick()
        Assert.False(f.IsDisposed)
        Dim fn As String = NuovoFile("spm")
        Rispondi(Premi("Yes"), ScegliFile(fn))
        f.c_menu_file_esci.PerformClick()
        Assert.True(f.IsDisposed)
        Assert.True(File.Exists(fn))
    End Sub

End Class
