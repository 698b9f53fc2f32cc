' Fills the form's controls from the loaded model and handles its commands: file, clipboard,
' printing, options, snap grid, Dolmen import and stratigraphy editing. Most commands that change
' or replace the model end with the same sequence. They set m_evoff, call CtrlAggiorna to copy
' every model value into the grids and inputs, call DisAggiorna, and then clear m_evoff, so the
' handlers here that test m_evoff ignore events raised during the refresh. File commands hand the
' work to g_dp routines and pass SalvaFile or ApriFile as callbacks. Snap-grid settings move
' between c_cad and the context-menu texts through CtrlAggiornaMenuCad and
' CtrlAttivaTrappolaDaMenu.
Imports OmniaIS
Imports OmniaIS.AppMsg

Imports OmniaIS.ProGeo
Imports OmniaIS.ProGeo.ModCedoGran
Imports OmniaIS.UMis

Partial Public Class CedoGranForm
    Inherits Form

#Region " Controlli dell'interfaccia "

    '========================================================================================
    Friend Sub CtrlAggiorna()
        '====================================================================================

        Me.Text = CedoGran.g_dp.IntestazioneProgramma

        ' Each grid's row count is set from the model before its rows are filled, so the indexed
        ' writes below stay inside the grid; with a count of zero the loop body is skipped and the
        ' grid is left empty. Row titles are 1-based: row index 0 shows "1" and "Strato 1". Column
        ' 1 of the stratigraphy grid is not written here.
        With c_stra 'stratigrafia
            .GriNumRig = m_db.Modello.Dati.StrNumero
            For i = 0 To m_db.Modello.Dati.StrNumero - 1
                .GriTitoloRighe(i).Titolo = CStr(i + 1)
                .GriTitoloRighe(i).Descrizione = "Strato " + CStr(i + 1)
                .GriValoreStringa(i, 0) = m_db.Modello.Dati.StrNome(i)
                .GriValoreNumero(i, 2) = m_db.Modello.Dati.StrZ0(i)
                .GriValoreNumero(i, 3) = m_db.Modello.Dati.StrZ1(i)
                .GriValoreNumero(i, 4) = m_db.Modello.Dati.StrGd(i)
                .GriValoreNumero(i, 5) = m_db.Modello.Dati.StrGt(i)
                .GriValoreNumero(i, 6) = m_db.Modello.Dati.StrOCR(i)
            Next
        End With

        ' Water-table rows use the same 1-based titles. Columns 3 and 4 take the two Boolean flags
        ' as cell indices, 1 for True and 0 for False, so FalAttiva = True selects index 1 in
        ' column 3.
        With c_fald 'falda
            .GriNumRig = m_db.Modello.Dati.FalNumero
            For i = 0 To m_db.Modello.Dati.FalNumero - 1
                .GriTitoloRighe(i).Titolo = CStr(i + 1)
                .GriTitoloRighe(i).Descrizione = "Falda " + CStr(i + 1)
                .GriValoreNumero(i, 0) = m_db.Modello.Dati.FalZ0(i)
                .GriValoreNumero(i, 1) = m_db.Modello.Dati.FalZ1(i)
                .GriValoreNumero(i, 2) = m_db.Modello.Dati.FalGw(i)
                If m_db.Modello.Dati.FalAttiva(i) Then
                    .GriValoreIndice(i, 3) = 1
                Else
                    .GriValoreIndice(i, 3) = 0
                End If
                If m_db.Modello.Dati.FalUsaZp(i) Then
                    .GriValoreIndice(i, 4) = 1
                Else
                    .GriValoreIndice(i, 4) = 0
                End If
                .GriValoreNumero(i, 5) = m_db.Modello.Dati.FalZp(i)
            Next
        End With

        ' SPT rows put the Z value in column 0 and the N value in column 1, one row per entry up
        ' to SptNum.
        With c_spt
            .GriNumRig = m_db.Modello.Dati.SptNum
            For i = 0 To m_db.Modello.Dati.SptNum - 1
                .GriTitoloRighe(i).Titolo = CStr(i + 1)
                .GriTitoloRighe(i).Descrizione = "Sondaggio " + CStr(i + 1)
                .GriValoreNumero(i, 0) = m_db.Modello.Dati.SptZ(i)
                .GriValoreNumero(i, 1) = m_db.Modello.Dati.SptN(i)
            Next
        End With

        ' CPT rows use the same layout as the SPT grid, with Qc in column 1, and the same
        ' "Sondaggio n" description.
        With c_cpt
            .GriNumRig = m_db.Modello.Dati.CptNum
            For i = 0 To m_db.Modello.Dati.CptNum - 1
                .GriTitoloRighe(i).Titolo = CStr(i + 1)
                .GriTitoloRighe(i).Descrizione = "Sondaggio " + CStr(i + 1)
                .GriValoreNumero(i, 0) = m_db.Modello.Dati.CptZ(i)
                .GriValoreNumero(i, 1) = m_db.Modello.Dati.CptQc(i)
            Next
        End With

        ' Only the two known shapes check a radio button; a FonForma outside them leaves both
        ' buttons as they were.
        Select Case m_db.Modello.Dati.FonForma
            Case G2d.Forma.Forma0 : c_fon_fo0.Checked = True
            Case G2d.Forma.Forma1 : c_fon_fo1.Checked = True
        End Select
        ' Every foundation dimension is copied whatever the shape, so the inputs for the shape not
        ' selected still hold the model's values.
        c_fon_x0.NumValore = m_db.Modello.Dati.FonX0
        c_fon_z0.NumValore = m_db.Modello.Dati.FonZ0
        c_fon_h.NumValore = m_db.Modello.Dati.FonAltezza
        c_fon_bx.NumValore = m_db.Modello.Dati.FonRetBase
        c_fon_ly.NumValore = m_db.Modello.Dati.FonRetLunghezza
        c_fon_d.NumValore = m_db.Modello.Dati.FonCerDiametro

        With c_sol
            .GriNumRig = m_db.Modello.Dati.SolNumero
            For i = 0 To m_db.Modello.Dati.SolNumero - 1
                .GriTitoloRighe(i).Titolo = CStr(i + 1)
                .GriTitoloRighe(i).Descrizione = "Cond. " + CStr(i + 1)
                .GriValoreStringa(i, 0) = m_db.Modello.Dati.SolNome(i)
                .GriValoreNumero(i, 1) = m_db.Modello.Dati.SolN(i)
                ' The load duration becomes a cell index: Breve gives 1, Lunga gives 2 and any
                ' other value gives 0.
                Select Case m_db.Modello.Dati.SolDurata(i)
                    Case DurataCarico.Breve : .GriValoreIndice(i, 2) = 1
                    Case DurataCarico.Lunga : .GriValoreIndice(i, 2) = 2
                    Case Else : .GriValoreIndice(i, 2) = 0
                End Select
            Next
        End With

        c_idpsm.Checked = m_db.Modello.Dati.InterpolaDatiProve
        ' TipoVerifica is read as a set of bits, so both check boxes can be checked at once. When
        ' it holds both flags, And with CedImmediato leaves CedImmediato and the box is checked.
        c_cmi_ver.Checked = (m_db.Modello.Dati.TipoVerifica And TipoVerifica.CedImmediato) = TipoVerifica.CedImmediato
        c_cml_ver.Checked = (m_db.Modello.Dati.TipoVerifica And TipoVerifica.CedLungoTermine) = TipoVerifica.CedLungoTermine
        c_cmi_val.NumValore = m_db.Modello.Dati.CedimentoImmMax
        c_cml_val.NumValore = m_db.Modello.Dati.CedimentoLunTerMax

        ' Each calculation method has its own check box, read through UsaMetodo with that method's
        ' key.
        c_mbur_usa.Checked = m_db.Modello.Dati.UsaMetodo(ModMetodo.Burland)
        c_msch_usa.Checked = m_db.Modello.Dati.UsaMetodo(ModMetodo.Schmertmann)
        c_mber_usa.Checked = m_db.Modello.Dati.UsaMetodo(ModMetodo.Bericchi)

        c_mbur_afs.Checked = m_db.Modello.Dati.MetBurApplicaFs
        c_mbur_afh.Checked = m_db.Modello.Dati.MetBurApplicaFh
        c_mbur_afh_h.NumValore = m_db.Modello.Dati.MetBurApplicaFhHcomp
        c_mbur_aft.Checked = m_db.Modello.Dati.MetBurApplicaFt
        ' The model keeps this time in years, and the input receives it converted to seconds by
        ' ConvertiTempo; any write back to MetBurApplicaFtAnni has to convert seconds back to
        ' years.
        c_mbur_aft_a.NumValore = ConvertiTempo(m_db.Modello.Dati.MetBurApplicaFtAnni, UnitaTempo.Anni, UnitaTempo.Secondi)
        c_mbur_cci.Checked = m_db.Modello.Dati.MetBurCarichiCiclici
        c_mbur_actp.Checked = m_db.Modello.Dati.MetBurApplicaTerzaghiPeck
        ' The box is checked only when the influence-depth method is Utente. The user depth below
        ' is copied in every case.
        If m_db.Modello.Dati.MetBurMetodoProfonditaInfluenza = ProfonditaInfluenza.Utente Then
            c_mbur_spi.Checked = True
        Else
            c_mbur_spi.Checked = False
        End If
        c_mbur_spi_zi.NumValore = m_db.Modello.Dati.MetBurProfonditaInfluenzaUtente
        c_msch_ac2.Checked = m_db.Modello.Dati.MetSchApplicaC2
        ' Same conversion as MetBurApplicaFtAnni: years in the model, seconds in the control.
        c_msch_ac2_a.NumValore = ConvertiTempo(m_db.Modello.Dati.MetSchApplicaC2Anni, UnitaTempo.Anni, UnitaTempo.Secondi)
        c_msch_dz.NumValore = m_db.Modello.Dati.MetSchPasso
        c_msch_crs.NumValore = m_db.Modello.Dati.MetSchRiduzioneOC
        ' The DR correlation maps to combo indices 0 to 2; a value outside these three leaves the
        ' current selection unchanged.
        Select Case m_db.Modello.Dati.MetBerCorrelazioneDR
            Case CorrelazioneDR.Skempton : c_mber_metdr.SelectedIndex = 0
            Case CorrelazioneDR.Schmertmann : c_mber_metdr.SelectedIndex = 1
            Case CorrelazioneDR.RobertsonCampanella : c_mber_metdr.SelectedIndex = 2
        End Select
        ' Normal sand is index 0 and clean sand is index 1.
        Select Case m_db.Modello.Dati.MetBerTipoSabbiaSkempton
            Case TipoSabbia.Normale : c_mber_tsab.SelectedIndex = 0
            Case TipoSabbia.Pulita : c_mber_tsab.SelectedIndex = 1
        End Select
        ' The sand-type combo is enabled only for the Skempton and RobertsonCampanella
        ' correlations, so choosing Schmertmann greys it out while keeping its selection.
        If m_db.Modello.Dati.MetBerCorrelazioneDR = CorrelazioneDR.Skempton _
        OrElse m_db.Modello.Dati.MetBerCorrelazioneDR = CorrelazioneDR.RobertsonCampanella Then
            c_mber_tsab.Enabled = True
        Else
            c_mber_tsab.Enabled = False
        End If

    End Sub

    '========================================================================================
    Private Sub CtrlNuovoFile()
        '====================================================================================
        CedoGran.g_dp.DatiModificati = True
        ' DatiModificati is set to True before the call, so ProgNuovoFile sees the current data as
        ' modified. The model is replaced only when the call returns True.
        If Not CedoGran.g_dp.ProgNuovoFile(c_salvafile, New Deleg.SubStr(AddressOf SalvaFile), True, True) Then Exit Sub
        ' The whole DBCedoGran object is replaced, so the previous model and its Dati are dropped,
        ' and the refresh below fills the controls from the new object's values.
        m_db = New DBCedoGran
        m_evoff = True
        CtrlAggiorna()
        DisAggiorna(True)
        m_evoff = False
    End Sub

    '========================================================================================
    Private Sub CtrlApriFile()
        '====================================================================================

        CedoGran.g_dp.DatiModificati = True
        ' The result of ProgApriFile is not tested, so the refresh below runs whether or not a
        ' file was opened; after a cancel it redraws from the current m_db.
        CedoGran.g_dp.ProgApriFile(c_aprifile, c_salvafile, New Deleg.SubStr(AddressOf ApriFile), _
                                   New Deleg.SubStr(AddressOf SalvaFile), True, True)
        m_evoff = True
        CtrlAggiorna()
        DisAggiorna(True)
        m_evoff = False

    End Sub

    '========================================================================================
    Private Function CtrlSalvaFile() As Boolean
        '====================================================================================
        CtrlSalvaFile = CedoGran.g_dp.ProgSalvaFile(c_salvafile, New Deleg.SubStr(AddressOf SalvaFile), True)
    End Function

    '========================================================================================
    Private Function CtrlSalvaFileConNome() As Boolean
        '====================================================================================
        CtrlSalvaFileConNome = CedoGran.g_dp.ProgSalvaFileConNome(c_salvafile, New Deleg.SubStr(AddressOf SalvaFile), True)
        ' The refresh runs whatever the Save As outcome; the function's result is only the value
        ' returned by ProgSalvaFileConNome.
        m_evoff = True
        CtrlAggiorna()
        DisAggiorna(True)
        m_evoff = False
    End Function

    '========================================================================================
    Private Function CtrlEsciFile() As Boolean
        '====================================================================================
        CedoGran.g_dp.DatiModificati = True
        ' This result becomes e.Cancel in OnClosing, so True from ProgEsciFile keeps the form
        ' open.
        CtrlEsciFile = CedoGran.g_dp.ProgEsciFile(c_salvafile, New Deleg.SubStr(AddressOf SalvaFile), True, True)
    End Function

    '========================================================================================
    Private Sub CtrlSalvaRelazione()
        '====================================================================================

        'se il file e' nuovo lo salva
        'se il file non e' salvato da' la possibilita' di salvarlo
        CedoGran.g_dp.ProgSalvaRelazione(c_salvafile, New Rel.GeneraRelazione(AddressOf CreaRelazione), True, True, String.Empty)

    End Sub

    '========================================================================================
    Private Sub CtrlSalvaTutto()
        '====================================================================================

        'controlla origine dati
        If m_db.Dati.Origine = DatiCedoGran.OrigineDati.Nessuna Then Exit Sub

        ' Runs only for data that has an origin other than Nessuna. The folder name "fondaz" is
        ' written here and again in the message below, so the two literals must stay the same.
        m_db.SalvaTutto(CedoGran.g_dp, "fondaz", Nothing, Nothing)

        MessageBox.Show("Dati aggiornati nella cartella """ & "fondaz" & """", CedoGran.g_dp.TitoloProg, _
                         MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    '========================================================================================
    Private Sub CtrlAppuntiCopia()
        '====================================================================================
        AppuntiCopia()
    End Sub

    '========================================================================================
    Private Sub CtrlAppuntiIncolla()
        '====================================================================================
        Dim mod_ As ModCedoGran = AppuntiRecupera()

        ' When AppuntiRecupera yields Nothing, the model is kept and no refresh takes place.
        If mod_ IsNot Nothing Then
            m_db.Modello = mod_
            m_evoff = True
            CtrlAggiorna()
            DisAggiorna(True)
            m_evoff = False

        End If
    End Sub

    '========================================================================================
    Private Sub CtrlStampa()
        '====================================================================================
        c_tabcad.SelectedTab = c_tabcad_rel
        ' The report tab is selected first, so this passes False and disables the menus, toolbar
        ' and control tabs while the report is shown. The call is needed because setting
        ' SelectedTab in code does not go through c_tabcad_Click, which re-enables them when the
        ' CAD tab is clicked.
        CtrAttivaPannelli(c_tabcad.SelectedTab Is c_tabcad_cad)
        ' The report is rebuilt into c_web before the print dialog opens, so the printout matches
        ' the current model.
        CreaRelazioneWebCtr()
        c_web.ShowPrintDialog()
    End Sub

    '========================================================================================
    Private Sub CtrlAnteprimaStampa()
        '====================================================================================
        c_tabcad.SelectedTab = c_tabcad_rel
        CtrAttivaPannelli(c_tabcad.SelectedTab Is c_tabcad_cad)
        CreaRelazioneWebCtr()
        ' Same sequence as CtrlStampa: rebuild the report first, then open the preview.
        c_web.ShowPrintPreviewDialog()
    End Sub

    '========================================================================================
    Private Sub CtrlOpzioni()
        '====================================================================================
        Try
            ' The options are read back into the model, from ParGlo(0), only when the dialog
            ' returns True. An exception shows its message, and the refresh below still runs.
            If CedoGran.g_dp.ApriGestioneParametriGlobali("IS_CedoGran", Me, c_msg_box) Then
                m_db.Modello.Opzioni.LeggiValori(CedoGran.g_dp.ParGlo(0), Nothing)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, CedoGran.g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        m_evoff = True
        CtrlAggiorna()
        DisAggiorna(True)
        m_evoff = False
    End Sub

    '========================================================================================
    Private Sub CtrlOpzioniRelazione()
        '====================================================================================
        Try
            ' The dialog's result is not used; it is disposed by Using, and the form is refreshed
            ' afterwards in every case.
            Using dlg As New DlgOpzioniRelazione()
                dlg.ShowDialog(Me)
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message, CedoGran.g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        m_evoff = True
        CtrlAggiorna()
        DisAggiorna(True)
        m_evoff = False
    End Sub

    '========================================================================================
    Private Sub CtrlOpzioniDolmen()
        '====================================================================================
        Try
            'dovrebbe andar bene senza rileggere opzioni
            CedoGran.g_dp.ApriGestioneParametriGlobali("IS_CedoGran_Dolmen", Me, c_msg_box)
        Catch ex As Exception
            MessageBox.Show(ex.Message, CedoGran.g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' The refresh runs even though no options are read back into the model here.
        m_evoff = True
        CtrlAggiorna()
        DisAggiorna(True)
        m_evoff = False
    End Sub

    '========================================================================================
    Private Sub CtrlAttivaTrappolaDaMenu()
        '====================================================================================

        Dim att As Boolean
        Dim px As Double
        Dim py As Double
        Dim ox As Double
        Dim oy As Double

        Try
            att = c_cmcad_gri.Checked
            ' The menu texts are written with the R format of the current culture, which
            ' Double.Parse reads back to the same value. Text that does not parse leaves the grid
            ' settings unchanged.
            px = Double.Parse(c_cmcad_grix.Text)
            py = Double.Parse(c_cmcad_griy.Text)
            ox = Double.Parse(c_cmcad_grix0.Text)
            oy = Double.Parse(c_cmcad_griy0.Text)
        Catch ex As Exception
            Exit Sub
        End Try

        ' Reached only when all four menu texts parse; CtrlAttivaTrappola still rejects steps that
        ' are not positive.
        CtrlAttivaTrappola(att, px, py, ox, oy)

    End Sub

    '========================================================================================
    Private Sub CtrlAttivaTrappola(ByVal att As Boolean, ByVal px As Double, ByVal py As Double, ByVal ox As Double, ByVal oy As Double)
        '====================================================================================
        If px <= 0 Then Return
        ' Both steps must be greater than zero. Zero or a negative value on either axis returns
        ' before c_cad is touched, so neither the grid nor the on/off state changes. For example,
        ' px = 0.5 and py = 0 changes nothing. The origin may take any value.
        If py <= 0 Then Return
        With c_cad
            .CadTrappolaGrigliaPassoX = px
            .CadTrappolaGrigliaPassoY = py
            .CadTrappolaGrigliaOrigine = New G2dPunto(ox, oy)
            ' Turning snapping on first clears every snap type and then enables only the grid, so
            ' the grid becomes the sole active type. Turning it off stops snapping as a whole and
            ' leaves the enabled types as they are.
            If att Then
                .CadTrappolaAttivaTutti(False)
                .CadTrappolaAttivaTipo(CadTipoTrappola.Griglia, True)
                .CadTrappolaAttiva = True
            Else
                .CadTrappolaAttiva = False
            End If
        End With
    End Sub

    '========================================================================================
    Friend Sub CtrlAggiornaMenuCad()
        '====================================================================================
        c_cmcad_gri.Checked = c_cad.CadTrappolaAttiva AndAlso c_cad.CadTrappolaTipoAttivo(CadTipoTrappola.Griglia)
        ' The menu check mark is set only when snapping is on and the grid type is enabled, so
        ' snapping to another type alone shows it unchecked.
        c_cmcad_grix.Text = String.Format("{0:R}", c_cad.CadTrappolaGrigliaPassoX)
        c_cmcad_griy.Text = String.Format("{0:R}", c_cad.CadTrappolaGrigliaPassoY)
        c_cmcad_grix0.Text = String.Format("{0:R}", c_cad.CadTrappolaGrigliaOrigine.x)
        c_cmcad_griy0.Text = String.Format("{0:R}", c_cad.CadTrappolaGrigliaOrigine.y)
    End Sub

    '========================================================================================
    Private Sub CtrlImportaDolmen()
        '====================================================================================
        Using dlg As New DlgImportaDol3d
            ' The dialog is preloaded with the current origin and each origin's identifier, so it
            ' opens on the previous choice.
            dlg.Origine = m_db.Dati.Origine
            dlg.OriDWNodoNome = m_db.Dati.OriDWNodoNome
            dlg.OriDWTravataId = m_db.Dati.OriDWTravataId
            dlg.OriDWMacroguscioId = m_db.Dati.OriDWMacroguscioId
            dlg.OriDWGusciId = m_db.Dati.OriDWGusciId

            ' A cancelled dialog leaves the model untouched and skips the refresh.
            If dlg.ShowDialog <> DialogResult.OK Then Exit Sub

            Dim opz As DBCedoGran.OpzioniDolmen = CedoGran.CreaOpzioniImportazioniDolmen
            Dim dati_importati As Boolean = False
            Dim AP As New AppMsgMessageBox

            ' Only the four Dolmen origins start an import, each with the identifier that matches
            ' it and the same three False flags. Any other origin leaves the sub without a
            ' refresh.
            Select Case dlg.Origine
                Case DatiCedoGran.OrigineDati.DWNodo
                    dati_importati = m_db.ImportaDaDolmenNodo(dlg.OriDWNodoNome, False, False, False,
                                                              CedoGran.g_dp, opz, AP)
                Case DatiCedoGran.OrigineDati.DWTravata
                    dati_importati = m_db.ImportaDaDolmenTravata(dlg.OriDWTravataId, False, False, False,
                                                              CedoGran.g_dp, opz, AP)
                Case DatiCedoGran.OrigineDati.DWMacroguscio
                    dati_importati = m_db.ImportaDaDolmenMacroguscio(dlg.OriDWMacroguscioId, False, False, False,
                                                              CedoGran.g_dp, opz, AP)
                Case DatiCedoGran.OrigineDati.DWGusci
                    dati_importati = m_db.ImportaDaDolmenGusci(dlg.OriDWGusciId, False, False, False,
                                                              CedoGran.g_dp, opz, AP)
                Case Else
                    Exit Sub
            End Select

            ' The success message appears only when the importer returns True; the refresh below
            ' runs in both cases, so any partial change is shown.
            If dati_importati Then
                MessageBox.Show("Importazione riuscita", CedoGran.g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

            m_evoff = True
            CtrlAggiorna()
            DisAggiorna(True)
            m_evoff = False
        End Using
    End Sub

    '========================================================================================
    Private Sub CtrlAggiornaDolmen()
        '====================================================================================
        Dim opz As DBCedoGran.OpzioniDolmen = CedoGran.CreaOpzioniImportazioniDolmen
        Dim AP As New AppMsgMessageBox
        ' Unlike the four imports in CtrlImportaDolmen, this call takes no origin or identifier
        ' from a dialog; it reloads the loads through ImportaDaDolmenSollecitazioni.
        Dim dati_importati As Boolean = m_db.ImportaDaDolmenSollecitazioni(CedoGran.g_dp, opz, AP)

        If dati_importati Then
            MessageBox.Show("Importazione riuscita", CedoGran.g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        m_evoff = True
        CtrlAggiorna()
        DisAggiorna(True)
        m_evoff = False
    End Sub
    '=======================================================================================
    Private Sub CtrAttivaPannelli(ByVal att As Boolean)
        '=======================================================================================
        c_menu_imp.Enabled = att
        c_menu_info.Enabled = att
        c_menu_mod.Enabled = att
        c_tool.Enabled = att
        c_tabctr.Enabled = att
    End Sub

#End Region

#Region " Gestione Form - Eventi "

    '=======================================================================================
    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        '=======================================================================================
        MyBase.OnClosing(e)
        ' In demo mode e.Cancel is left as the base class set it, so the form closes without the
        ' exit prompt. Otherwise the result of CtrlEsciFile decides whether closing is cancelled.
        If Not CedoGran.g_dp.DemoAttiva Then e.Cancel = CtrlEsciFile()
    End Sub

    '=======================================================================================
    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        '=======================================================================================
        MyBase.OnResize(e)
        ' Only a change of WindowState, for example Normal to Maximized, re-fits the CAD view.
        ' Ordinary resizing within the same state does not, and m_wsold keeps the last state seen.
        If WindowState <> m_wsold Then
            c_cad.CadVistaOttimizza()
            m_wsold = WindowState
        End If
    End Sub

    '========================================================================================
    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        '====================================================================================
        MyBase.OnKeyDown(e)
        ' Keys are ignored while a refresh is in progress.
        If m_evoff Then Exit Sub

        ' Escape first closes or cancels a pending command in c_cmd_coda. Only when no command is
        ' pending does it switch off grid snapping, by unchecking the menu item and applying it
        ' through CtrlAttivaTrappolaDaMenu. That method does not test m_evoff, so it runs while
        ' the handlers that do test it are held off.
        If e.KeyCode = Keys.Escape Then
            If c_cmd_coda.Numero > 0 Then
                c_cmd_coda.ChiudiOAnnulla(True)
            ElseIf c_cmcad_gri.Checked Then
                m_evoff = True
                c_cmcad_gri.Checked = False
                CtrlAttivaTrappolaDaMenu()
                m_evoff = False
            End If
        End If
    End Sub

    '========================================================================================
    Private Sub c_tabcad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles c_tabcad.Click
        '====================================================================================

        If m_evoff Then Exit Sub

        ' The panels are enabled only on the CAD tab, and the view is redrawn with
        ' DisAggiorna(False).
        CtrAttivaPannelli(c_tabcad.SelectedTab Is c_tabcad_cad)
        DisAggiorna(False)

    End Sub

    '========================================================================================
    Private Sub c_cad_ISCadMouseClick(ByVal sender As Object, ByVal e As OmniaIS.CtrMiniCad.ISCadMouseEventArgs) Handles c_cad.ISCadMouseClick
        '====================================================================================

        If m_evoff Then Exit Sub
        ' Clicks reach the command queue only while it holds at least one command.
        If c_cmd_coda.Numero > 0 Then c_cmd_coda.DatiCadMouseClick(sender, e)

    End Sub

    '========================================================================================
    Private Sub c_cad_ISCadMouseMove(ByVal sender As Object, ByVal e As OmniaIS.CtrMiniCad.ISCadMouseEventArgs) Handles c_cad.ISCadMouseMove
        '====================================================================================

        c_status_mouse.Text = String.Format("{0:N2}", e.TrappolaPuntoReale.x) & ";" &
                              String.Format("{0:N2}", e.TrappolaPuntoReale.y)

        ' The coordinates above are written before this test, so the status bar keeps tracking the
        ' mouse during a refresh; N2 shows two decimals in the current culture, so x = 1.234
        ' appears as 1.23. Unlike clicks, moves go to the queue even when it is empty.
        If m_evoff Then Exit Sub

        c_cmd_coda.DatiCadMouseMove(sender, e)
    End Sub

    '========================================================================================
    Private Sub c_web_DocumentCompleted(ByVal sender As Object, _
                                        ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) _
    Handles c_web.DocumentCompleted
        '====================================================================================
        c_web.AllowNavigation = False
        ' Set after each completed load, so link clicks or files dropped on the control do not
        ' navigate away from the report.
        c_web.AllowWebBrowserDrop = False
    End Sub


#End Region

#Region " Gestione Form - Stratigrafie "

    '========================================================================================
    Private Sub c_str_agg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_str_agg.Click
        '====================================================================================
        Try
            ' Model errors are shown as a message, and the refresh still runs so the grid matches
            ' the model's actual state.
            m_db.Modello.Dati.StrAggiungi()
        Catch ex As Exception
            MessageBox.Show(ex.Message, CedoGran.g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        m_evoff = True
        CtrlAggiorna()
        DisAggiorna(False)
        m_evoff = False
    End Sub

    '========================================================================================
    Private Sub c_str_eli_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_str_eli.Click
        '====================================================================================
        If m_db.Modello.Dati.StrNumero < 2 Then Exit Sub
        ' At least one stratum is kept: with fewer than two the button does nothing.
        Dim ir As Integer = c_stra.GriSelRig
        ' With no valid selection (-1 or past the end), the last stratum is deleted. For example,
        ' 3 strata and no selection give ir = 2.
        If ir < 0 OrElse ir >= m_db.Modello.Dati.StrNumero Then ir = m_db.Modello.Dati.StrNumero - 1
        If ir >= 0 Then
            Try
                m_db.Modello.Dati.StrElimina(ir)
            Catch ex As Exception
                MessageBox.Show(ex.Message, CedoGran.g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            m_evoff = True
            CtrlAggiorna()
            DisAggiorna(False)
            m_evoff = False
        End If
    End Sub

    '========================================================================================
    Private Sub c_str_svu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_str_svu.Click
        '====================================================================================
        Try
            ' Clearing goes through StrSvuota without the minimum count that deletion enforces.
            m_db.Modello.Dati.StrSvuota()
        Catch ex As Exception
            MessageBox.Show(ex.Message, CedoGran.g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        m_evoff = True
        CtrlAggiorna()
        DisAggiorna(False)
        m_evoff = False
    End Sub

    '========================================================================================
    Private Sub c_str_imp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_str_imp.Click
        '====================================================================================
        Try
            ' A Nothing result returns from inside Try, so the refresh below is skipped and the
            ' model stays as it was.
            Dim ctls As CtlStratigrafia = CedoGran.g_dp.CtlStratigrafiaScegliLocale()
            If ctls Is Nothing Then Return
            m_db.Modello.Dati.StrCopiaDatiCtl(ctls)
        Catch ex As Exception
            MessageBox.Show(ex.Message, CedoGran.g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        m_evoff = True
        CtrlAggiorna()
        DisAggiorna(False)
        m_evoff = False
    End Sub

    '========================================================================================
    Private Sub c_str_esp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_str_esp.Click
        '====================================================================================
        Try
            ' Export copies the model's strata into a CtlStratigrafia and adds it to the local
            ' list; no refresh follows because the model is not changed.
            Dim ctls As CtlStratigrafia = m_db.Modello.Dati.StrCopiaDatiCtl()
            If ctls Is Nothing Then Return
            CedoGran.g_dp.CtlStratigrafiaAggiungiLocale(ctls)
        Catch ex As Exception
            MessageBox.Show(ex.Message, CedoGran.g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


#End Region

End Class
