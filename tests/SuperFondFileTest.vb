Imports System.IO
Imports ISSuperFond
Imports OmniaIS
Imports OmniaIS.ProGeo

''' <summary>
''' IS SuperFond: start, command line, the File menu and the import from DolmenWin.
''' </summary>
Public Class SuperFondFileTest
    Inherits SuperFondBase

    <Fact>
    Public Sub AvvioInDemoSenzaRichiestaAllUscita()
        ' The title and row count are captured inside the callback while the window still exists,
        ' because once Main returns the last check expects no SuperFondForm among the open forms.
        Dim titolo As String = Nothing
        Dim righe As Integer
        AvviaProgramma(Of SuperFondForm)(AddressOf SuperFond.Main, Sub(w)
                                                                       titolo = w.Text
                                                                       righe = w.c_sol.GriNumRig
                                                                   End Sub)
        Assert.Equal("IS SuperFond - Nuovo file - DEMO", titolo)
        Assert.Equal(1, righe)
        ' The demo flag and the first integer of the second global parameter set are read from the
        ' shared program data that Main leaves behind after the window is gone.
        Assert.True(SuperFond.g_dp.DemoAttiva)
        Assert.Equal(800, SuperFond.g_dp.ParGlo(1).ParInteger(0))
        Assert.Empty(Application.OpenForms.OfType(Of SuperFondForm)())
    End Sub

    <Fact>
    Public Sub DietroAlControlloLaFinestraMostraIlModello()
        Apri()
        Assert.Equal("IS SuperFond - Nuovo file", f.Text)
        Assert.Equal("Condizione 1", f.c_sol.GriValoreStringa(0, 0))
        Assert.Equal(500.0, f.c_sol.GriValoreNumero(0, 1))
        ' The three numeric fields are compared as one array, so a mismatch in any of them fails
        ' the test.
        Assert.Equal({30, 2, -1}, {f.c_tef_fi.NumValore, f.c_fon_bx.NumValore, f.c_fon_z0.NumValore})
        Assert.True(f.c_mcalc0.Checked)
        Assert.True(f.c_msi_met0.Checked)
        ' The calculation panel starts collapsed, showing only its title strip, so its height
        ' equals the title height.
        Assert.Equal(CtrPanTendina.AltezzaTitolo, f.c_tencal1.Height)
    End Sub

    <Fact>
    Public Sub FileDaRigaDiComando()
        ' A separate DBSuperFond writes the file with the same program data, so the field can show
        ' 3.5 only if the window loaded the file named on the command line.
        Dim dp As EstDatiProgramma = DatiSuperFond()
        Dim db As New DBSuperFond
        db.Modello.Dati.FonBase = 3.5
        Dim titolo As String = Nothing
        Dim base As Double
        Dim nome As String = AvviaFile(dp, "sfd", Sub(fn) db.SalvaFile(fn, dp),
                                       Sub(w)
                                           titolo = w.Text
                                           base = w.c_fon_bx.NumValore
                                       End Sub)
        ' AvviaFile returns the file name, and the title is "IS SuperFond - " followed by that
        ' name.
        Assert.Equal("IS SuperFond - " & nome, titolo)
        Assert.Equal(3.5, base)

        ' A command line that names a missing file still counts as a file request: an OK is queued
        ' for the message that follows, and RigaDiComando returns True. An empty command line
        ' returns False.
        dp.DatiCmd = "fileinp=manca.sfd"
        Rispondi(Premi("OK"))
        Assert.True(RigaDiComando(dp))
        dp.DatiCmd = ""
        Assert.False(RigaDiComando(dp))
    End Sub

    <Fact>
    Public Sub NuovoRiportaIlModelloIniziale()
        Apri()
        ' Typing in the width field writes straight to the model data, which Dati() exposes.
        Scrivi(f.c_fon_bx, "3")
        Assert.Equal(3.0, Dati().FonBase)
        ' New asks whether to save the changed model, and No discards the change, so the data, the
        ' field and the title all go back to the new-file state.
        Rispondi(Premi("No"))
        f.c_tool_nuovo.PerformClick()
        Assert.Equal(2.0, Dati().FonBase)
        Assert.Equal(2.0, f.c_fon_bx.NumValore)
        Assert.Equal("IS SuperFond - Nuovo file", f.Text)
    End Sub

    <Fact>
    Public Sub SalvaConNomeSalvaEApriOgniDato()
        Apri()
        Dim fn As String = NuovoFile("sfd")
        Scrivi(f.c_tef_su, "75")
        f.c_fal_att.Checked = True
        f.c_fon_app.Checked = True
        f.c_tabctr.SelectedTab = f.c_tabctr_fon
        f.c_sol_agg.PerformClick()
        ' Column 2 of the load grid feeds SolT, as the final check that SolT(1) is 35 shows.
        Scrivi(f.c_sol, 1, 0, "Sisma")
        Scrivi(f.c_sol, 1, 2, "35")
        f.c_mcalc3.Checked = True
        f.c_ntc08_desc.Text = "Approccio scelto"
        ' Enter is sent through OnKeyDown after the text is set, so the form takes the description
        ' in as it would from the keyboard.
        Evento(f.c_ntc08_desc, "OnKeyDown", New KeyEventArgs(Keys.Enter))
        f.c_msi_met2.Checked = True
        ' The file name is queued before Save As, since the chooser opens modally inside the
        ' click.
        Rispondi(ScegliFile(fn))
        f.c_menu_file_salva_cn.PerformClick()
        Assert.True(File.Exists(fn))
        Assert.Equal("IS SuperFond - " & Path.GetFileName(fn), f.Text)
        ' Save writes to the same file with no dialog.
        Scrivi(f.c_fon_hz, "0.8")
        f.c_menu_file_salva.PerformClick()

        ' No answers the unsaved-changes prompt, and the later reload proves that 0.8, entered
        ' after Save As, reached the file through plain Save.
        Rispondi(Premi("No"))
        f.c_menu_file_nuovo.PerformClick()
        Assert.Equal(1, f.c_sol.GriNumRig)
        ' Two answers are queued in order: No for the save prompt, then the file for the open
        ' chooser.
        Rispondi(Premi("No"), ScegliFile(fn))
        f.c_tool_apri.PerformClick()
        ' The literal array is inferred as Double(), so 75 widens and compares with NumValore.
        Assert.Equal({75, 0.8}, {f.c_tef_su.NumValore, f.c_fon_hz.NumValore})
        Assert.True(f.c_fal_att.Checked AndAlso f.c_fon_app.Checked AndAlso f.c_mcalc3.Checked AndAlso f.c_msi_met2.Checked)
        Assert.Equal({"Sisma", "Approccio scelto"}, {f.c_sol.GriValoreStringa(1, 0), f.c_ntc08_desc.Text})
        Assert.Equal(35.0, Dati().SolT(1))
    End Sub

    <Fact>
    Public Sub SalvaSenzaNomeChiedeIlFile()
        Apri()
        Dim fn As String = NuovoFile("sfd")
        ' With no file name yet, Save behaves like Save As and asks for the file.
        Rispondi(ScegliFile(fn))
        f.c_tool_salva.PerformClick()
        Assert.True(File.Exists(fn))
    End Sub

    <Fact>
    Public Sub CreaRelazioneScriveIlFile()
        Apri()
        Dim html As String = Relazione()
        Assert.Contains("<h1>Capacit&#224; portante di una fondazione superficiale</h1>", html)
        Assert.Contains("<h3>Condizione 1</h3>", html)
        Assert.Contains("div.img { text-align: left; }", html)
        ' Drawings are embedded inline as base64 PNG data URIs, so the report file stands alone.
        Assert.Contains("<div class=""img""><img src=""data:image/png;base64,", html)
    End Sub

    <Fact>
    Public Sub StampaEAnteprimaArrivanoAlBrowserDiMono()
        Apri()
        ' Before the exception the form has already switched to the report tab and disabled the
        ' control panel, as the two checks that follow show.
        Assert.Throws(Of NotImplementedException)(Sub() f.c_tool_stampa.PerformClick())
        Assert.Same(f.c_tabcad_rel, f.c_tabcad.SelectedTab)
        Assert.False(f.c_tabctr.Enabled)
        Assert.Throws(Of NotImplementedException)(Sub() f.c_menu_file_antestam.PerformClick())
    End Sub

    <Fact>
    Public Sub EsciChiedeDiSalvareEAnnullaLasciaAperto()
        Apri()
        ' Cancel on the save prompt keeps the form open. Yes then saves through the chooser and
        ' closes, which disposes the form.
        Rispondi(Premi("Cancel"))
        f.c_menu_file_esci.PerformClick()
        Assert.False(f.IsDisposed)
        Dim fn As String = NuovoFile("sfd")
        Rispondi(Premi("Yes"), ScegliFile(fn))
        f.c_menu_file_esci.PerformClick()
        Assert.True(f.IsDisposed)
        Assert.True(File.Exists(fn))
    End Sub

    ''' <summary>
    ''' Answers the import dialog: the beam by index or by name, the load case, the stratigraphy;
    ''' then the message of the outcome, whose text goes to esito.
    ''' </summary>
    Private Sub Importa(indice As String, nome As String, str As Boolean, stratigrafia As Boolean, esito As List(Of String))
        ' Two handlers are queued in order: the import dialog, then the outcome message.
        Rispondi(Sub(d)
                     Dim dlg = CType(d, DlgImportaDol3d)
                     ' A name takes precedence: the by-name option is checked and the index box is
                     ' left untouched.
                     If nome IsNot Nothing Then
                         dlg.c_tr_pernome.Checked = True
                         dlg.c_tr_nome.Text = nome
                     Else
                         dlg.c_tr_ind.Text = indice
                     End If
                     dlg.c_cas_str.Checked = str
                     dlg.c_tef_imp.Checked = stratigrafia
                     dlg.c_ok.PerformClick()
                 End Sub,
                 Sub(m)
                     ' The text is recorded before OK is pressed, so each call appends exactly one
                     ' entry and esito can be indexed by call order.
                     esito.Add(TestoMessaggio(m))
                     Premi("OK")(m)
                 End Sub)
        f.c_menu_file_impdoltrv.PerformClick()
    End Sub

    <Fact>
    Public Sub ImportaDaDolmenLeSollecitazioniDellaTravata()
        Apri()
        ' The file holds beam 3, "Trave T3", with two slu_geo load rows and one slu row, and two
        ' layers at node 12: Limo from 0.5 to -0.5 and Argilla from -0.5 to -10.
        File.WriteAllLines(Path.Combine(cartella, "struttur.str"), {
            "travata" & vbTab & "3" & vbTab & "Trave T3" & vbTab & "0" & vbTab & "1" & vbTab & "10" & vbTab & "1" & vbTab & "12",
            "travata_sol" & vbTab & "3" & vbTab & "GEO 1" & vbTab & "800" & vbTab & "slu_geo" & vbTab & "40" & vbTab & "-25",
            "travata_sol" & vbTab & "3" & vbTab & "GEO 2" & vbTab & "650.5" & vbTab & "slu_geo" & vbTab & "0" & vbTab & "0",
            "travata_sol" & vbTab & "3" & vbTab & "STR 1" & vbTab & "900" & vbTab & "slu" & vbTab & "0" & vbTab & "0",
            "nodo_strato" & vbTab & "12" & vbTab & "Limo" & vbTab & "Terreno" & vbTab & "Limo" & vbTab & "0.5" & vbTab & "-0.5" & vbTab & "17" & vbTab & "19" & vbTab & "0" & vbTab & "28" & vbTab & "0" & vbTab & "0",
            "nodo_strato" & vbTab & "12" & vbTab & "Argilla" & vbTab & "Terreno" & vbTab & "Argilla" & vbTab & "-0.5" & vbTab & "-10" & vbTab & "19" & vbTab & "20" & vbTab & "5" & vbTab & "25" & vbTab & "80" & vbTab & "0"})
        Dim esito As New List(Of String)
        ' With the option unchecked only the slu_geo rows come in, so the grid gets GEO 1 and GEO
        ' 2 and STR 1 is left out.
        Importa("3", Nothing, False, True, esito)
        Assert.Equal("Importazione riuscita", esito(0))
        Assert.Equal(2, f.c_sol.GriNumRig)
        Assert.Equal({"GEO 1", "GEO 2"}, {Dati().SolNome(0), Dati().SolNome(1)})
        ' GEO 1's 800, 40 and -25 map to N, T and M; GEO 2's 650.5 lands in grid column 1. Argilla
        ' contains -1.1, so it supplies 25, 5 and 80, while Limo's top 0.5 supplies TerZ0.
        Assert.Equal({800, 40, -25, 650.5}, {Dati().SolN(0), Dati().SolT(0), Dati().SolM(0), f.c_sol.GriValoreNumero(1, 1)})
        ' The soil is the layer of the bearing plane, at -1.1 m; the ground is the top of the first.
        Assert.Equal({25, 5, 80, 0.5}, {f.c_tef_fi.NumValore, Dati().TerCoe, Dati().TerSu, Dati().TerZ0})

        ' Checking the option selects only the slu row, leaving STR 1 as the single load; the
        ' stratigraphy is not reimported.
        Importa(Nothing, "Trave T3", True, False, esito)
        Assert.Equal("STR 1", Dati().SolNome(0))
        Assert.Equal(1, Dati().SolNumero)

        ' Index 7 is absent, so the third message reports it and the loads from the previous
        ' import stay.
        Importa("7", Nothing, False, False, esito)
        Assert.Equal("Travata di indice 7 non trovata in DolmenWin.", esito(2))
        Assert.Equal("STR 1", Dati().SolNome(0))
    End Sub

End Class
