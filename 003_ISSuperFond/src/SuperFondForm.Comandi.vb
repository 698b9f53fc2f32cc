' Partial form code that runs the foundation-model window. It sets up the CAD view, the display
' units and the load grid once, copies model data from _database into the controls, and carries
' out the file, clipboard, print, import and option commands. Every command that replaces or
' reloads model data ends with the same steps: set m_evoff, call CtrlAggiorna to refill the
' controls, call DisAggiorna(True), then clear m_evoff. Field edits flow the other way:
' ISNumTextChanging handlers write the new value into _database.Modello.Dati and accept the edit
' only if the model takes it, and ISNumTextChanged handlers redraw. Grid snapping is stored in
' c_cad, copied into the menu fields by CtrlAggiornaMenuCad and read back by
' CtrlAttivaTrappolaDaMenu.
Imports System.ComponentModel
Imports OmniaIS
Imports OmniaIS.Units

Partial Public Class SuperFondForm
    Inherits Form

    '*********************************************************************************
    Private Sub CtrlImposta()

        'Configura parametri controlli specifici
        c_tool_inp_lab.Visible = False
        ' Runs the fixed part of the window setup: the CAD layer, the snap grid, the display units
        ' and the load grid layout. The values themselves are filled later by CtrlAggiorna, which
        ' writes into the grid columns defined here by index.
        c_tool_inp_txt.Visible = False

        'Crea il layer Modello
        c_cad.CadSospendiDisegno = True
        ' Drawing is suspended while the layer is created and its three state flags are all turned
        ' off, then resumed once the layer is fully configured.
        c_cad.CadLivelli.Crea("Modello", False)
        c_cad.CadLivelli.StatoIntrappolabile("Modello") = False
        c_cad.CadLivelli.StatoSelezionabile("Modello") = False
        c_cad.CadLivelli.StatoLeggibile("Modello") = False
        c_cad.CadSospendiDisegno = False

        'Attiva trappola
        CtrlAttivaTrappola(False, 50, 50, 0, 0)

        'Imposta le unita di misura per la visualizzazione
        'del terreno
        c_tef_z0.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.Lunghezza)
        ' Fields of the same quantity type get the same index from IndiceTipologia, so all length
        ' fields share one display unit, all stress fields another and all weight fields a third.
        c_tef_coe.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.Tensione)
        c_tef_su.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.Tensione)
        c_tef_gd.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.Peso)
        c_tef_gt.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.Peso)
        c_tef_alph.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.Lunghezza)

        'Imposta le unita di misura per la falda
        c_fal_z0.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.Lunghezza)
        c_fal_gw.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.Peso)

        'Imposta le unita di misura per la fondazione
        c_fon_x0.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.Lunghezza)
        c_fon_z0.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.Lunghezza)
        c_fon_bx.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.Lunghezza)
        c_fon_ly.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.Lunghezza)
        c_fon_hz.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.Lunghezza)
        c_fon_sa.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.Lunghezza)
        c_fon_sf.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.Lunghezza)
        c_fon_g.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.Peso)

        'Imposta le unita di misura per le soll
        c_sol_x0.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.Lunghezza)

        'Imposta le dimensioni del griglia delle soll
        c_sol.GriTitoloRigAlt = 12
        c_sol.GriTitoloColLar = 12
        ' Rows are sized from the current model's SolNumero, with four columns. CtrlAggiorna
        ' resets GriNumRig later, so a model with a different number of load cases resizes the
        ' grid.
        c_sol.GriImposta(_database.Modello.Dati.SolNumero, 4, False)

        ' Column 0 holds the case name as text, and columns 1 to 3 are numeric. CtrlAggiorna fills
        ' them with GriValoreStringa(i, 0) and GriValoreNumero(i, 1..3), so the column order here
        ' and there must stay in step.
        c_sol.GriTitoloColonne(0).Titolo = "Nome"
        c_sol.GriTitoloColonne(0).Descrizione = "Nome della condizione di carico"
        c_sol.GriTitoloColonne(0).Larghezza = 80
        c_sol.GriTitoloColonne(0).TipoDato = CtrGriStringhe.TabTipoDato.Stringa

        c_sol.GriTitoloColonne(1).Titolo = "N"
        c_sol.GriTitoloColonne(1).Descrizione = "Sforzo normale"
        c_sol.GriTitoloColonne(1).Larghezza = 80
        c_sol.GriTitoloColonne(1).TipoDato = CtrGriStringhe.TabTipoDato.Numero
        ' Each numeric column carries both a quantity and a display-unit index, so N and T are
        ' shown in the unit chosen for forces.
        c_sol.GriTitoloColonne(1).TipoDatoGrandezza = UMisGrandezza.Forza
        c_sol.GriTitoloColonne(1).TipoDatoIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.Forza)
        c_sol.GriTitoloColonne(1).TipoDatoOpzioniNumero.Arrotondamento = OpzTestoNumero.MetodoArrotondamento.Significative
        c_sol.GriTitoloColonne(1).TipoDatoOpzioniNumero.OrdineBase = -2

        c_sol.GriTitoloColonne(2).Titolo = "T"
        c_sol.GriTitoloColonne(2).Descrizione = "Sforzo trasversale"
        c_sol.GriTitoloColonne(2).Larghezza = 80
        c_sol.GriTitoloColonne(2).TipoDato = CtrGriStringhe.TabTipoDato.Numero
        c_sol.GriTitoloColonne(2).TipoDatoGrandezza = UMisGrandezza.Forza
        c_sol.GriTitoloColonne(2).TipoDatoIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.Forza)
        c_sol.GriTitoloColonne(2).TipoDatoOpzioniNumero.Arrotondamento = OpzTestoNumero.MetodoArrotondamento.Significative
        c_sol.GriTitoloColonne(2).TipoDatoOpzioniNumero.OrdineBase = -2

        c_sol.GriTitoloColonne(3).Titolo = "M"
        c_sol.GriTitoloColonne(3).Descrizione = "Momento antiorario"
        c_sol.GriTitoloColonne(3).Larghezza = 80
        c_sol.GriTitoloColonne(3).TipoDato = CtrGriStringhe.TabTipoDato.Numero
        ' M uses the couple quantity and unit instead of force, unlike N and T. It has the same
        ' significant-digit rounding and OrdineBase of -2.
        c_sol.GriTitoloColonne(3).TipoDatoGrandezza = UMisGrandezza.Coppia
        c_sol.GriTitoloColonne(3).TipoDatoIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.Coppia)
        c_sol.GriTitoloColonne(3).TipoDatoOpzioniNumero.Arrotondamento = OpzTestoNumero.MetodoArrotondamento.Significative
        c_sol.GriTitoloColonne(3).TipoDatoOpzioniNumero.OrdineBase = -2

    End Sub


    '******************************************************************************
    Friend Sub CtrlAggiorna()

        ' Copies every model field into its control in one direction only and writes nothing back.
        ' Callers therefore wrap it with m_evoff, so handlers that test the flag skip their model
        ' writes. The window title is reread here as well.
        Me.Text = g_dp.IntestazioneProgramma
        'Aggiorna dati del terreno
        c_tef_z0.NumValore = _database.Modello.Dati.TerZ0
        c_tef_i.NumValore = _database.Modello.Dati.TerInclinazione
        c_tef_fi.NumValore = _database.Modello.Dati.TerFi
        c_tef_coe.NumValore = _database.Modello.Dati.TerCoe
        c_tef_su.NumValore = _database.Modello.Dati.TerSu
        c_tef_gd.NumValore = _database.Modello.Dati.TerGd
        c_tef_gt.NumValore = _database.Modello.Dati.TerGt
        c_tef_modg.NumValore = _database.Modello.Dati.TerModG
        c_tef_d.NumValore = _database.Modello.Dati.TerRappAttrito
        c_tef_alp.Checked = _database.Modello.Dati.TerAttivaResLat
        c_tef_alph.NumValore = _database.Modello.Dati.TerAttivaResLatHmax

        'Agiorna dati della falda
        c_fal_att.Checked = _database.Modello.Dati.FalAttiva
        c_fal_z0.NumValore = _database.Modello.Dati.FalZ0
        c_fal_gw.NumValore = _database.Modello.Dati.FalGw
        c_fal_ssi.Checked = _database.Modello.Dati.FalSottoSpinta

        'Aggiorna dati della fondazione
        c_fon_x0.NumValore = _database.Modello.Dati.FonX0
        c_fon_z0.NumValore = _database.Modello.Dati.FonZ0
        c_fon_i.NumValore = _database.Modello.Dati.FonInclinazione
        c_fon_bx.NumValore = _database.Modello.Dati.FonBase
        c_fon_ly.NumValore = _database.Modello.Dati.FonLunghezza
        c_fon_hz.NumValore = _database.Modello.Dati.FonAltezza
        c_fon_sa.NumValore = _database.Modello.Dati.FonSottofondoAltezza
        c_fon_sf.NumValore = _database.Modello.Dati.FonSottofondoFuoriuscita
        c_fon_g.NumValore = _database.Modello.Dati.FonGamma
        c_fon_app.Checked = _database.Modello.Dati.FonUsaPesoProprio

        'Aggiorna dati delle soll
        c_sol_x0.NumValore = _database.Modello.Dati.SolX0
        ' The row count is set before the loop so rows 0 to SolNumero-1 exist, and with SolNumero
        ' 0 the loop body never runs. Row titles are 1-based: i = 2 gives title 3 and description
        ' "Cond. 3".
        c_sol.GriNumRig = _database.Modello.Dati.SolNumero
        For i As Integer = 0 To _database.Modello.Dati.SolNumero - 1
            c_sol.GriTitoloRighe(i).Titolo = (i + 1)
            c_sol.GriTitoloRighe(i).Descrizione = "Cond. " & (i + 1)
            c_sol.GriValoreStringa(i, 0) = _database.Modello.Dati.SolNome(i)
            c_sol.GriValoreNumero(i, 1) = _database.Modello.Dati.SolN(i)
            c_sol.GriValoreNumero(i, 2) = _database.Modello.Dati.SolT(i)
            c_sol.GriValoreNumero(i, 3) = _database.Modello.Dati.SolM(i)
        Next

        'Aggiorna dati del calcolo/verifica
        c_sol_aab.Checked = _database.Modello.Dati.SolApplicaAllaBase

        'Aggiorna el opzioni di calcolo
        Select Case _database.Modello.Dati.Metodo
            ' Each calculation method checks its own radio button and opens at most one of the
            ' three option panels: Broms0 opens none, BromsD panel 1, Brinch panel 2 and Del panel
            ' 3. A value outside these four leaves the radios and panels as they were.
            Case ProGeo.ModSuperFond.ModMetodo.Broms0
                c_mcalc0.Checked = True
                c_tencal1.PanChiudi()
                c_tencal2.PanChiudi()
                c_tencal3.PanChiudi()

            Case ProGeo.ModSuperFond.ModMetodo.BromsD
                c_mcalc1.Checked = True
                c_tencal1.PanApri()
                c_tencal2.PanChiudi()
                c_tencal3.PanChiudi()

            Case ProGeo.ModSuperFond.ModMetodo.Brinch
                c_mcalc2.Checked = True
                c_tencal1.PanChiudi()
                c_tencal2.PanApri()
                c_tencal3.PanChiudi()

            Case ProGeo.ModSuperFond.ModMetodo.Del
                c_mcalc3.Checked = True
                c_tencal1.PanChiudi()
                c_tencal2.PanChiudi()
                c_tencal3.PanApri()

        End Select

        'Aggiorna le opzioni del calcolo/verifica
        Select Case _database.Modello.Dati.MetodoSisma
            ' The seismic method maps one-to-one onto three radio buttons, and any other value
            ' checks none of them.
            Case Geo.MCalFondSupFattoriSisma.Met0
                c_msi_met0.Checked = True
            Case Geo.MCalFondSupFattoriSisma.Met1
                c_msi_met1.Checked = True
            Case Geo.MCalFondSupFattoriSisma.Met2
                c_msi_met2.Checked = True
        End Select

        'Opzioni normative
        c_dm88_qlim.NumValore = _database.Modello.Dati.NormaDM88FsQlim
        c_dm88_cht.NumValore = _database.Modello.Dati.NormaDM88FsSlit
        c_dm88_kh.NumValore = _database.Modello.Dati.NormaDM88SismaKh

        c_ec7_gaG.NumValore = _database.Modello.Dati.NormaEC7GammaAzG
        c_ec7_gfi.NumValore = _database.Modello.Dati.NormaEC7GammaFi
        c_ec7_gcoe.NumValore = _database.Modello.Dati.NormaEC7GammaCoe
        c_ec7_gsu.NumValore = _database.Modello.Dati.NormaEC7GammaSu
        c_ec7_grv.NumValore = _database.Modello.Dati.NormaEC7GammaRv
        c_ec7_grh.NumValore = _database.Modello.Dati.NormaEC7GammaRh
        c_ec7_gre.NumValore = _database.Modello.Dati.NormaEC7GammaRe

        ' A plain text box rather than a numeric field, so the approach description is shown
        ' exactly as stored.
        c_ntc08_desc.Text = _database.Modello.Dati.NormaNTC08DescrAppr
        c_ntc08_gaG1f.NumValore = _database.Modello.Dati.NormaNTC08FsAzG1f
        c_ntc08_gaG1s.NumValore = _database.Modello.Dati.NormaNTC08FsAzG1s
        c_ntc08_gfi.NumValore = _database.Modello.Dati.NormaNTC08FsMatFi
        c_ntc08_gcoe.NumValore = _database.Modello.Dati.NormaNTC08FsMatCoe
        c_ntc08_gsu.NumValore = _database.Modello.Dati.NormaNTC08FsMatSu
        c_ntc08_ggt.NumValore = _database.Modello.Dati.NormaNTC08FsMatGt
        c_ntc08_gRcp.NumValore = _database.Modello.Dati.NormaNTC08FsResCPo
        c_ntc08_gRsc.NumValore = _database.Modello.Dati.NormaNTC08FsResSco
        c_ntc08_kh.NumValore = _database.Modello.Dati.NormaNTC08SismaKh

    End Sub


    '******************************************************************************
    Private Sub CtrlNuovoFile()

        ' DatiModificati is forced to True before the call, whatever edits were made. A False
        ' result exits before _database is replaced, so the current model stays loaded and no
        ' refresh happens.
        g_dp.DatiModificati = True
        If Not g_dp.ProgNuovoFile(c_salvafile, AddressOf Me.SalvaFile, True, True) Then Exit Sub

        'Crea il nuovo modello
        _database = New ProGeo.DBSuperFond

        'Attiva gestione eventi manualmente
        m_evoff = True
        ' m_evoff is raised around the refresh so handlers that test it, such as the
        ' ISNumTextChanging ones below, return at once instead of writing the values being loaded
        ' back into the new model.
        CtrlAggiorna()
        DisAggiorna(True)
        m_evoff = False

    End Sub

    '******************************************************************************
    Private Sub CtrlApriFile()

        ' Uses the same forced modified flag as CtrlNuovoFile. The result of ProgApriFile is not
        ' checked, so the controls are refreshed whether or not a file was loaded.
        g_dp.DatiModificati = True
        g_dp.ProgApriFile(c_aprifile, c_salvafile, AddressOf Me.ApriFile, AddressOf Me.SalvaFile, True, True)

        'Attiva gestione eventi manualmente
        m_evoff = True
        CtrlAggiorna()
        DisAggiorna(True)
        m_evoff = False

    End Sub

    Private Function CtrlSalvaFile() As Boolean
        ' Passes the result of ProgSalvaFile straight through. No refresh follows, unlike the
        ' save-as path.
        Return g_dp.ProgSalvaFile(c_salvafile, AddressOf Me.SalvaFile, True)
    End Function

    '*********************************************************************************
    Private Function CtrlSalvaFileConNome() As Boolean

        ' The result is kept and returned only after the guarded refresh, so the controls and the
        ' title are reread from the model whatever the save outcome.
        Dim ris As Boolean = g_dp.ProgSalvaFileConNome(c_salvafile, AddressOf Me.SalvaFile, True)

        'Attiva gestione eventi manualmente
        m_evoff = True
        CtrlAggiorna()
        DisAggiorna(True)
        m_evoff = False

        Return ris

    End Function

    ''' <summary>
    ''' OnClosing assigns the returned value to e.Cancel, so True keeps the window open. The
    ''' modified flag is forced to True first, as in CtrlNuovoFile.
    ''' </summary>
    Private Function CtrlEsciFile() As Boolean

        g_dp.DatiModificati = True
        Return g_dp.ProgEsciFile(c_salvafile, AddressOf Me.SalvaFile, True, True)

    End Function

    '*********************************************************************************
    Private Sub CtrlSalvaRelazione()

        g_dp.ProgSalvaRelazione(c_salvafile, AddressOf Me.CreaRelazione, True, True, String.Empty)

    End Sub

    Private Sub CtrlAppuntiCopia()
        AppuntiCopia()
    End Sub

    Private Sub CtrlAppuntiIncolla()

        ' A Nothing result leaves both model and controls untouched. Otherwise the whole Modello
        ' is replaced rather than merged, and then the usual guarded refresh runs.
        Dim dt As ProGeo.ModSuperFond = AppuntiRecupera()
        If (dt Is Nothing) Then Exit Sub

        _database.Modello = dt

        'Attiva gestione eventi manualmente
        m_evoff = True
        CtrlAggiorna()
        DisAggiorna(True)
        m_evoff = False
    End Sub

    '*********************************************************************************
    Private Sub CtrlStampa()

        ' The report tab is selected first, so the panel check passes False and the menus, toolbar
        ' and input tabs are disabled while the report shows. The report is then built into c_web
        ' before the print dialog opens.
        c_tabcad.SelectedTab = c_tabcad_rel
        CtrAttivaPannelli(c_tabcad.SelectedTab Is c_tabcad_cad)

        CreaRelazioneWebCtr()
        c_web.ShowPrintDialog()

    End Sub

    '*********************************************************************************
    Private Sub CtrlAnteprimaStampa()

        ' Follows the same sequence as CtrlStampa but ends in the preview dialog instead of the
        ' print dialog.
        c_tabcad.SelectedTab = c_tabcad_rel
        CtrAttivaPannelli(c_tabcad.SelectedTab Is c_tabcad_cad)
        CreaRelazioneWebCtr()
        c_web.ShowPrintPreviewDialog()

    End Sub

    '******************************************************************************
    Private Sub CtrlImportaDolmenTrv()

        'Inizializza il dialogo
        Using dlg As New DlgImportaDol3d

            'Visualizza il dialogo
            If (dlg.ShowDialog() <> Windows.Forms.DialogResult.OK) Then Exit Sub

            ' A cancelled dialog exits inside the Using block, which still disposes the dialog,
            ' and skips the refresh. Case type 0 maps to "slu" and type 1 to "slu_geo" for the
            ' import call.
            Dim tc As String = String.Empty
            Select Case dlg.DolTipoCaso
                Case 0 : tc = "slu"
                Case 1 : tc = "slu_geo"
            End Select

            Dim err As String
            err = String.Empty
            ' Index type 0 identifies the item by DolNomeTrave with 1 as the second argument, and
            ' type 1 by DolIndiceTrave with 0. The import returns an error text, and an empty text
            ' is treated as success.
            Select Case dlg.DolTipoIdTrave
                Case 0 : err = _database.ImportaDaDolmenTravata(dlg.DolNomeTrave, 1, _
                                                            tc, dlg.DolImportaStratigrafia, g_dp)
                Case 1 : err = _database.ImportaDaDolmenTravata(dlg.DolIndiceTrave, 0, tc, dlg.DolImportaStratigrafia, g_dp)
            End Select

            ' The message is shown before the refresh, and the refresh runs after a failed import
            ' too, so the controls show whatever the database holds afterwards.
            If (Not String.IsNullOrEmpty(err)) Then
                MessageBox.Show(err, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                MessageBox.Show("Importazione riuscita", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

            'Attiva gestione eventi manualmente
            m_evoff = True
            CtrlAggiorna()
            DisAggiorna(True)
            m_evoff = False

        End Using
    End Sub

    '******************************************************************************
    Private Sub CtrlOpzioni()

        ' Any exception from the dialog or from LeggiValori is shown as a message and does not
        ' stop the guarded refresh that follows the Try block.
        Try
            'Apre il dialogo di gestione delle opzioni globali rendendo tra l'altro
            'disponibile agevolmente il percorso del file di dati.
            If (g_dp.ApriGestioneParametriGlobali("IS_SuperFond", Me, c_msg_box)) Then
                'Se le operazioni di gestione delle opzioni globali sono andate 
                'a buon fine ricarica i parametri memorizzati
                'nel file di opzioni globali
                _database.Modello.Opzioni.LeggiValori(g_dp.ParGlo(0), Nothing)
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        'Attiva gestione eventi manualmente
        m_evoff = True
        CtrlAggiorna()
        DisAggiorna(True)
        m_evoff = False

    End Sub

    '*********************************************************************************
    Private Sub CtrlOpzioniRelazione()

        ' The dialog result is ignored, and the controls are refreshed after the dialog closes or
        ' fails, whatever was chosen in it.
        Try
            Using dlg As New DlgOpzioniRelazione
                dlg.ShowDialog(Me)
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        'Attiva gestione eventi manualmente
        m_evoff = True
        CtrlAggiorna()
        DisAggiorna(True)
        m_evoff = False

    End Sub

    '*********************************************************************************
    Private Sub CtrlAttivaTrappolaDaMenu()

        ' Reads the snap settings back from the menu and applies them. Even when all four parse,
        ' CtrlAttivaTrappola still rejects a spacing that is not positive: an X step typed as "0"
        ' parses to 0, and the snap stays unchanged.
        Dim att As Boolean
        Dim px, py, ox, oy As Double
        Try
            att = c_cmcad_gri.Checked
            ' These fields hold values written by CtrlAggiornaMenuCad with "R" in the current
            ' culture. Any text that fails to parse leaves the snapping settings unchanged, and no
            ' message is shown.
            px = Double.Parse(c_cmcad_grix.Text)
            py = Double.Parse(c_cmcad_griy.Text)
            ox = Double.Parse(c_cmcad_grix0.Text)
            oy = Double.Parse(c_cmcad_griy0.Text)
        Catch ex As Exception
            Exit Sub
        End Try

        CtrlAttivaTrappola(att, px, py, ox, oy)

    End Sub

    '*********************************************************************************
    Private Sub CtrlAttivaTrappola(ByVal att As Boolean, ByVal px As Double, ByVal py As Double, ByVal ox As Double, ByVal oy As Double)

        'Controlli di sicurezza
        If (px <= 0) Then Exit Sub
        ' Both spacings must be positive. A zero or negative one returns before anything is
        ' stored, so the origin and the on/off state also stay as they were.
        If (py <= 0) Then Exit Sub

        ' Spacing and origin are stored even when att is False, so a later enable reuses them.
        ' CtrlImposta uses this to preload a 50 by 50 grid at (0, 0) with snapping off.
        c_cad.CadTrappolaGrigliaPassoX = px
        c_cad.CadTrappolaGrigliaPassoY = py
        c_cad.CadTrappolaGrigliaOrigine = New G2dPunto(ox, oy)
        If (att) Then
            ' Enabling first turns off every other snap type, leaving grid snapping as the only
            ' active type.
            c_cad.CadTrappolaAttivaTutti(False)
            c_cad.CadTrappolaAttivaTipo(CadTipoTrappola.Griglia, True)
            c_cad.CadTrappolaAttiva = True
        Else
            c_cad.CadTrappolaAttiva = False
        End If

    End Sub

    '********************************************************************************
    Friend Sub CtrlAggiornaMenuCad()

        ' The check mark shows only when snapping is on and the grid type is active, which matches
        ' the state CtrlAttivaTrappola sets when enabling.
        c_cmcad_gri.Checked = c_cad.CadTrappolaAttiva AndAlso _
                              c_cad.CadTrappolaTipoAttivo(CadTipoTrappola.Griglia)
        ' The "R" round-trip format writes each Double so that Double.Parse gives back the same
        ' value. A step of 50 shows as "50", and 0.1 as "0.1".
        c_cmcad_grix.Text = String.Format("{0:R}", c_cad.CadTrappolaGrigliaPassoX)
        c_cmcad_griy.Text = String.Format("{0:R}", c_cad.CadTrappolaGrigliaPassoY)
        c_cmcad_grix0.Text = String.Format("{0:R}", c_cad.CadTrappolaGrigliaOrigine.x)
        c_cmcad_griy0.Text = String.Format("{0:R}", c_cad.CadTrappolaGrigliaOrigine.y)

    End Sub

    '*********************************************************************************
    Private Sub CtrAttivaPannelli(ByVal att As Boolean)

        ' All five are enabled only while the CAD tab is selected, and they stay disabled while
        ' the report tab is shown.
        c_menu_imp.Enabled = att
        c_menu_info.Enabled = att
        c_menu_mod.Enabled = att
        c_tool.Enabled = att
        c_tabctr.Enabled = att

    End Sub

    '******************************************************************************
    ' DESCRIZIONE:
    ' Evento scatenato prima della chiusura della form.
    '******************************************************************************
    Protected Overrides Sub OnClosing(e As CancelEventArgs)

        ' Base handling runs first. Outside demo mode the exit check then decides e.Cancel, while
        ' in demo mode the close goes ahead without that check.
        MyBase.OnClosing(e)

        If (Not g_dp.DemoAttiva) Then
            e.Cancel = CtrlEsciFile()
        End If

    End Sub


    '******************************************************************************
    ' DESCRIZIONE:
    ' Evento di ridimensionamento della form
    '******************************************************************************
    Protected Overrides Sub OnResize(ByVal e As EventArgs)

        MyBase.OnResize(e)
        ' Only a change of WindowState fits the CAD view. Dragging the border while Normal keeps
        ' the state and returns here, whereas maximizing fits once and records Maximized in
        ' m_wsold.
        If (Me.WindowState = Me.m_wsold) Then Exit Sub

        c_cad.CadVistaOttimizza()
        m_wsold = Me.WindowState

    End Sub

    '******************************************************************************
    ' DESCRIZIONE:
    ' Evento scatenato dalla pressione di un tasto.
    '******************************************************************************
    Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)

        MyBase.OnKeyDown(e)
        If (m_evoff) Then Exit Sub

        ' Escape first cancels a pending CAD command. Only when the queue is empty does it turn
        ' grid snapping off, by unchecking the menu item and reapplying the menu values.
        If (e.KeyCode = Keys.Escape) Then
            'Chiude il comando pendente nel mini cad
            If (c_cmd_coda.Numero > 0) Then
                c_cmd_coda.ChiudiOAnnulla(True)
            ElseIf (c_cmcad_gri.Checked) Then
                ' m_evoff is raised around the uncheck so handlers that test it skip, and the snap
                ' settings are then applied once explicitly.
                m_evoff = True
                c_cmcad_gri.Checked = False
                CtrlAttivaTrappolaDaMenu()
                m_evoff = False
            End If

        End If

    End Sub

    '***************************************************************************
    Private Sub c_tabcad_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tabcad.Click

        If (m_evoff) Then Exit Sub

        ' Panel state follows the selected tab, then DisAggiorna(False) redraws.
        CtrAttivaPannelli(c_tabcad.SelectedTab Is c_tabcad_cad)

        'Aggiorna i controlli
        DisAggiorna(False)

    End Sub

    '********************************************************************
    Private Sub c_cad_ISCadMouseClick(ByVal sender As Object, ByVal e As CtrMiniCad.ISCadMouseEventArgs) Handles c_cad.ISCadMouseClick

        ' Clicks reach the command queue only when a command is pending.
        If (m_evoff) Then Exit Sub

        'Operazione MouseClick per la coda dei comandi
        If (c_cmd_coda.Numero > 0) Then c_cmd_coda.DatiCadMouseClick(sender, e)

    End Sub

    '********************************************************************
    Private Sub c_cad_ISCadMouseMove(ByVal sender As Object, ByVal e As CtrMiniCad.ISCadMouseEventArgs) Handles c_cad.ISCadMouseMove

        'Aggiorna posizione cursore
        c_status_mouse.Text = String.Format("{0:N2}", e.TrappolaPuntoReale.x) & ";" & String.Format("{0:N2}", e.TrappolaPuntoReale.y)

        ' The cursor position is written before this check, so the status bar keeps tracking while
        ' events are suspended. N2 gives two decimals, so a snapped point (12.346, 3) shows as
        ' "12.35;3.00". Unlike clicks, moves are forwarded even when no command is pending.
        If (m_evoff) Then Exit Sub

        'Operazione MouseMove per la coda dei comandi
        c_cmd_coda.DatiCadMouseMove(sender, e)

    End Sub


    Private Sub c_web_DocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles c_web.DocumentCompleted

        ' Once a page finishes loading, navigation and drag-and-drop are turned off, so the shown
        ' report cannot be replaced by following a link or dropping a file.
        c_web.AllowNavigation = False
        c_web.AllowWebBrowserDrop = False

    End Sub

    Private Sub c_tef_z0_ISNumTextChanging(ByVal sender As Object, ByVal e As OmniaIS.CtrNumero.ISNumTextChangingEventArgs) Handles c_tef_z0.ISNumTextChanging

        ' ConsentiModifica is set True only after the model setter returns. If the setter throws,
        ' the exception is swallowed and the flag is left as it was, so a value the model rejects
        ' is not confirmed. With m_evoff set, nothing is written.
        If (m_evoff) Then Exit Sub
        Try
            _database.Modello.Dati.TerZ0 = e.ValoreNuovo
            e.ConsentiModifica = True
        Catch ex As Exception
        End Try

    End Sub

    Private Sub c_tef_z0_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tef_z0.ISNumTextChanged

        ' Unlike the Changing handler, this one does not test m_evoff, so it redraws whenever the
        ' event is raised.
        DisAggiorna(False)
    End Sub

    Private Sub c_tef_i_ISNumTextChanging(ByVal sender As Object, ByVal e As OmniaIS.CtrNumero.ISNumTextChangingEventArgs) Handles c_tef_i.ISNumTextChanging


        If (m_evoff) Then Exit Sub
        Try
            ' Uses the same accept-only-if-stored pattern as c_tef_z0, here for the inclination.
            _database.Modello.Dati.TerInclinazione = e.ValoreNuovo
            e.ConsentiModifica = True
        Catch ex As Exception
        End Try

    End Sub

    Private Sub c_tef_i_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tef_i.ISNumTextChanged

        DisAggiorna(False)
    End Sub

    Private Sub c_tef_fi_ISNumTextChanging(ByVal sender As Object, ByVal e As OmniaIS.CtrNumero.ISNumTextChangingEventArgs) Handles c_tef_fi.ISNumTextChanging

        If (m_evoff) Then Exit Sub
        ' In demo mode this angle cannot be edited: a warning is shown and the edit is refused
        ' explicitly, before any model write.
        If (g_dp.DemoAttiva) Then
            MessageBox.Show("Operazione non consentita in modalità DEMO", _
                            g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            e.ConsentiModifica = False
            Exit Sub
        End If
        Try
            ' Outside demo mode the value is stored and accepted the same way as the other terrain
            ' fields.
            _database.Modello.Dati.TerFi = e.ValoreNuovo
            e.ConsentiModifica = True
        Catch ex As Exception
        End Try

    End Sub

    Private Sub c_tef_fi_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tef_fi.ISNumTextChanged

        DisAggiorna(False)
    End Sub

End Class
