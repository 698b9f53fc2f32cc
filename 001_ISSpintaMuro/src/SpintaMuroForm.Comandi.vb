' Copies a wall and soil-layer model held in m_db into the form's input controls, and writes each
' user edit back into m_db.Modello.Dati. File, clipboard, print and option commands are handed to
' the shared helper g_dp, with the form's own SalvaFile, ApriFile and CreaRelazione passed as
' delegates. The commands that replace or reload data set m_evoff, call CtrlAggiorna and then
' DisAggiorna(True), and clear m_evoff again. The handlers that begin with an m_evoff check
' therefore ignore the events raised while the controls are being filled. Edits come in pairs: the
' Changing event stores the value in the model and accepts or refuses it, and the Changed event
' redraws through DisAggiorna(False). The CAD grid snap is kept in step with four menu text fields
' through CtrlAttivaTrappolaDaMenu and CtrlAggiornaMenuCad.
Imports OmniaIS
Imports OmniaIS.ProGeo

Partial Public Class SpintaMuroForm
    Inherits Form

    ''' <summary>
    ''' Runs one way only: it reads m_db.Modello.Dati and never writes to it. Callers set m_evoff =
    ''' True around it, so the edit handlers below return early instead of writing the same values
    ''' back into the model.
    ''' </summary>
    Friend Sub CtrlAggiorna()
        Me.Text = g_dp.IntestazioneProgramma
        ' -> Strati
        c_stra.GriNumRig = m_db.Modello.Dati.StrNumero
        For i As Integer = 0 To m_db.Modello.Dati.StrNumero - 1
            ' Row titles are one-based, so model index 0 shows as "1" and "Strato 1".
            c_stra.GriTitoloRighe(i).Titolo = CStr(i + 1)
            c_stra.GriTitoloRighe(i).Descrizione = "Strato " & CStr(i + 1)
            c_stra.GriValoreStringa(i, 0) = m_db.Modello.Dati.StrNome(i)
            c_stra.GriValoreNumero(i, 1) = m_db.Modello.Dati.StrQuota(i)
            c_stra.GriValoreNumero(i, 2) = m_db.Modello.Dati.StrGd(i)
            c_stra.GriValoreNumero(i, 3) = m_db.Modello.Dati.StrGt(i)
            c_stra.GriValoreNumero(i, 4) = m_db.Modello.Dati.StrFi(i)
            c_stra.GriValoreNumero(i, 5) = m_db.Modello.Dati.StrKid(i)
        Next
        ' -> Attrito
        c_i.NumValore = m_db.Modello.Dati.StrInclinazione
        c_d.NumValore = m_db.Modello.Dati.StrRappAttrito
        ' -> Muro
        c_mur_alt.NumValore = m_db.Modello.Dati.MurAltezza
        c_mur_binf.NumValore = m_db.Modello.Dati.MurBaseInf
        c_mur_lun.NumValore = m_db.Modello.Dati.MurLunghezza
        c_mur_hs.NumValore = m_db.Modello.Dati.MurAltezzaSuola
        c_mur_sm.NumValore = m_db.Modello.Dati.MurSuolaMonte
        c_mur_sv.NumValore = m_db.Modello.Dati.MurSuolaValle
        c_mur_im.NumValore = m_db.Modello.Dati.MurIncliMonte
        c_mur_iv.NumValore = m_db.Modello.Dati.MurIncliValle
        c_mur_lrp.Checked = m_db.Modello.Dati.MurRuotaPiede
        c_mur_g.NumValore = m_db.Modello.Dati.MurGamma
        ' -> Falda
        c_fal_att.Checked = m_db.Modello.Dati.FaldaAttiva
        c_fal_z0.NumValore = m_db.Modello.Dati.FaldaZ0
        ' -> Carico
        c_cna_att.Checked = m_db.Modello.Dati.CNaAttivo
        c_cna_dm.NumValore = m_db.Modello.Dati.CNaDistanza
        c_cna_la.NumValore = m_db.Modello.Dati.CNaLarghezza
        c_cna_q0.NumValore = m_db.Modello.Dati.CNaPresInizio
        c_cna_q1.NumValore = m_db.Modello.Dati.CNaPresFine
        ' -> Terrapieno
        c_tef_fi.NumValore = m_db.Modello.Dati.TeFFi
        c_tef_gd.NumValore = m_db.Modello.Dati.TeFGd
        c_tef_gt.NumValore = m_db.Modello.Dati.TeFGt
        c_tef_d.NumValore = m_db.Modello.Dati.TeFRappAttrito
        c_tef_hv.NumValore = m_db.Modello.Dati.TeFAltezzaValle
        c_tef_hfv.NumValore = m_db.Modello.Dati.TeFAltezzaFaldaValle
        c_tef_avq.Checked = m_db.Modello.Dati.TeFAttivaQlim
        c_tef_avp.Checked = m_db.Modello.Dati.TeFAttivaKp
        c_tef_avph.NumValore = m_db.Modello.Dati.TeFAttivaKpHmax
        ' -> Calcolo
        Select Case m_db.Modello.Dati.Metodo
            Case ModSpintaMuro.ModMetodo.MatchIor
                If Not c_mcalc0.Checked Then c_mcalc0.Checked = True
            Case ModSpintaMuro.ModMetodo.Sant
                If Not c_mcalc1.Checked Then c_mcalc1.Checked = True
            Case ModSpintaMuro.ModMetodo.NormaDM88
                If Not c_mcalc2.Checked Then c_mcalc2.Checked = True
            Case ModSpintaMuro.ModMetodo.NormaEC7
                If Not c_mcalc3.Checked Then c_mcalc3.Checked = True
        End Select
        ' -> Norme
        ' DM88
        c_dm88_cmr.NumValore = m_db.Modello.Dati.NormaDM88CoefMRib
        c_dm88_cht.NumValore = m_db.Modello.Dati.NormaDM88CoefHTra
        c_dm88_qlim.NumValore = m_db.Modello.Dati.NormaDM88CoefQlim
        c_dm88_ckp.NumValore = m_db.Modello.Dati.NormaDM88PercMaxKp
        c_dm88_cis.NumValore = m_db.Modello.Dati.NormaDM88CoeIntSism
        ' EC7
        c_ec7_ggs.NumValore = m_db.Modello.Dati.NormaEC7GammaGs
        c_ec7_gqs.NumValore = m_db.Modello.Dati.NormaEC7GammaQs
        c_ec7_gfi.NumValore = m_db.Modello.Dati.NormaEC7GammaFi
        c_ec7_grv.NumValore = m_db.Modello.Dati.NormaEC7GammaRv
        c_ec7_grh.NumValore = m_db.Modello.Dati.NormaEC7GammaRh
        c_ec7_gre.NumValore = m_db.Modello.Dati.NormaEC7GammaRe
        ' NI
        Select Case m_db.Modello.Dati.NormaItZona
            Case NorOpcm3431.ZonaSismica.z1
                c_ni_zn.SelectedIndex = 0
            Case NorOpcm3431.ZonaSismica.z2
                c_ni_zn.SelectedIndex = 1
            Case NorOpcm3431.ZonaSismica.z3
                c_ni_zn.SelectedIndex = 2
            Case NorOpcm3431.ZonaSismica.z4
                c_ni_zn.SelectedIndex = 3
        End Select
        Select Case m_db.Modello.Dati.NormaItSuolo
            Case NorOpcm3431.CategoriaSuolo.A
                c_ni_cs.SelectedIndex = 0
            Case NorOpcm3431.CategoriaSuolo.B
                c_ni_cs.SelectedIndex = 1
            Case NorOpcm3431.CategoriaSuolo.C
                c_ni_cs.SelectedIndex = 2
            Case NorOpcm3431.CategoriaSuolo.D
                c_ni_cs.SelectedIndex = 3
            Case NorOpcm3431.CategoriaSuolo.E
                c_ni_cs.SelectedIndex = 4
        End Select
        ' Only the sign is shown. Any negative value checks the negative button, while zero or a
        ' positive value checks the positive one, so 0 displays as positive.
        If m_db.Modello.Dati.NormaItSegnoKv < 0 Then
            c_ni_kvneg.Checked = True
        Else
            c_ni_kvpos.Checked = True
        End If
        c_ni_r.NumValore = m_db.Modello.Dati.NormaItCoeffR
        ' EC8
        Select Case m_db.Modello.Dati.NormaEC8Spettro
            Case NorEC8p5v2001.TipoSpettro.tipo_1
                c_ec8_ts.SelectedIndex = 0
            Case NorEC8p5v2001.TipoSpettro.tipo_2
                c_ec8_ts.SelectedIndex = 1
        End Select
        Select Case m_db.Modello.Dati.NormaEC8Suolo
            Case NorEC8p5v2001.CategoriaSuolo.A
                c_ec8_cs.SelectedIndex = 0
            Case NorEC8p5v2001.CategoriaSuolo.B
                c_ec8_cs.SelectedIndex = 1
            Case NorEC8p5v2001.CategoriaSuolo.C
                c_ec8_cs.SelectedIndex = 2
            Case NorEC8p5v2001.CategoriaSuolo.D
                c_ec8_cs.SelectedIndex = 3
            Case NorEC8p5v2001.CategoriaSuolo.E
                c_ec8_cs.SelectedIndex = 4
        End Select
        If m_db.Modello.Dati.NormaEC8SegnoKv < 0 Then
            c_ec8_kvneg.Checked = True
        Else
            c_ec8_kvpos.Checked = True
        End If
        c_ec8_ag.NumValore = m_db.Modello.Dati.NormaEC8Agd
        c_ec8_r.NumValore = m_db.Modello.Dati.NormaEC8CoeffR
        c_ec8_gammafi.NumValore = m_db.Modello.Dati.NormaEC8GammaFi
    End Sub

    Private Sub CtrlNuovoFile()
        ' DatiModificati is set True before this call and the open and exit calls, so the helper
        ' always receives the data marked as modified, whatever was actually edited.
        g_dp.DatiModificati = True
        ' When the helper returns False the sub exits before m_db is replaced, so the current data
        ' and controls stay as they were.
        If Not g_dp.ProgNuovoFile( _
            c_salvafile, _
            AddressOf SalvaFile, _
            True, True) Then Exit Sub
        ' ---- azzera dati
        m_db = New ProGeo.DBSpintaMuro
        ' ---- aggiorna controlli
        m_evoff = True
        ' A new DBSpintaMuro has just replaced m_db, so the refresh shows its values. The reload
        ' commands pass True to DisAggiorna, while single edits pass False.
        CtrlAggiorna()
        DisAggiorna(True)
        m_evoff = False
    End Sub

    Private Sub CtrlApriFile()
        g_dp.DatiModificati = True
        ' The result of ProgApriFile is not checked, so the controls are refreshed whether or not
        ' a file was opened.
        g_dp.ProgApriFile( _
            c_aprifile, c_salvafile, _
            AddressOf ApriFile, AddressOf SalvaFile, _
            True, True)
        ' ---- aggiorna controlli
        m_evoff = True
        CtrlAggiorna()
        DisAggiorna(True)
        m_evoff = False
    End Sub

    Private Function CtrlSalvaFile() As Boolean
        Return g_dp.ProgSalvaFile(c_salvafile, AddressOf SalvaFile, True)
    End Function

    Private Function CtrlSalvaFileConNome() As Boolean
        ' The result is assigned through the function name so the refresh below still runs before
        ' the function returns. The refresh also rewrites the window title from
        ' IntestazioneProgramma.
        CtrlSalvaFileConNome = g_dp.ProgSalvaFileConNome(c_salvafile, AddressOf SalvaFile, True)
        ' ---- aggiorna controlli
        m_evoff = True
        CtrlAggiorna()
        DisAggiorna(True)
        m_evoff = False
    End Function

    Private Function CtrlEsciFile() As Boolean
        g_dp.DatiModificati = True
        ' OnClosing uses the returned value as e.Cancel, so returning True keeps the form open.
        Return g_dp.ProgEsciFile( _
            c_salvafile, AddressOf SalvaFile, _
            True, True)
    End Function

    Private Sub CtrlSalvaRelazione()
        ' The report builder is passed as the CreaRelazione delegate, and the helper decides when
        ' to call it.
        g_dp.ProgSalvaRelazione( _
            c_salvafile, _
            AddressOf CreaRelazione, _
            True, True, String.Empty)
    End Sub

    Private Sub CtrlAppuntiCopia()
        AppuntiCopia()
    End Sub

    Private Sub CtrlAppuntiIncolla()
        ' When AppuntiRecupera returns Nothing, nothing changes. Otherwise only m_db.Modello is
        ' replaced, and the rest of m_db is kept.
        Dim appop As ProGeo.ModSpintaMuro = AppuntiRecupera()
        If Not appop Is Nothing Then
            m_db.Modello = appop
            m_evoff = True
            CtrlAggiorna()
            DisAggiorna(True)
            m_evoff = False
        End If
    End Sub

    Private Sub CtrlStampa()
        ' Setting SelectedTab from code is not a click, so c_tabcad_Click does not run. The panels
        ' are switched here by hand with the same rule, and the report is rebuilt before the
        ' dialog so it reflects the current data.
        c_tabcad.SelectedTab = c_tabcad_rel
        CtrAttivaPannelli((c_tabcad.SelectedTab Is c_tabcad_cad))
        CreaRelazioneWebCtr()
        c_web.ShowPrintDialog()
    End Sub
    Private Sub CtrlAnteprimaStampa()
        ' Same steps as CtrlStampa, but it ends in the print preview dialog.
        c_tabcad.SelectedTab = c_tabcad_rel
        CtrAttivaPannelli((c_tabcad.SelectedTab Is c_tabcad_cad))
        CreaRelazioneWebCtr()
        c_web.ShowPrintPreviewDialog()
    End Sub

    Private Sub CtrlOpzioni()
        Try
            ' The options are reread from ParGlo(0) only when the dialog call returns True. Any
            ' exception is shown in a message box, and the controls are refreshed in every case.
            If g_dp.ApriGestioneParametriGlobali( _
                Application.ProductName, _
                Me, c_msg_box) Then
                m_db.Modello.Opzioni.LeggiValori(g_dp.ParGlo(0), Nothing)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' ---- aggiorna controlli
        m_evoff = True
        CtrlAggiorna()
        DisAggiorna(True)
        m_evoff = False
    End Sub

    Private Sub CtrlOpzioniRelazione()
        Try
            ' Using disposes the dialog once it closes. Its result is not read; the refresh below
            ' redraws everything anyway.
            Using fo As New DlgOpzioniRelazione
                fo.ShowDialog(Me)
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' ---- aggiorna controlli
        m_evoff = True
        CtrlAggiorna()
        DisAggiorna(True)
        m_evoff = False
    End Sub

    Private Sub CtrlAttivaTrappolaDaMenu()
        Dim att As Boolean, px As Double, py As Double, ox As Double, oy As Double
        ' If any of the four texts cannot be parsed in the current culture, for example "abc", the
        ' whole change is dropped and the snap keeps its previous settings.
        Try
            att = c_cmcad_gri.Checked
            px = Double.Parse(c_cmcad_grix.Text)
            py = Double.Parse(c_cmcad_griy.Text)
            ox = Double.Parse(c_cmcad_grix0.Text)
            oy = Double.Parse(c_cmcad_griy0.Text)
        Catch ex As Exception
            Return
        End Try
        CtrlAttivaTrappola(att, px, py, ox, oy)
    End Sub
    Private Sub CtrlAttivaTrappola(ByVal att As Boolean, ByVal px As Double, ByVal py As Double, ByVal ox As Double, ByVal oy As Double)
        ' Zero or negative steps are rejected before anything is set, even when att is False. So
        ' px = 0 with att False leaves an active grid snap switched on.
        If px <= 0 Then Return
        If py <= 0 Then Return
        ' ---- posiziona i parametri nella trappola
        c_cad.CadTrappolaGrigliaPassoX = px
        c_cad.CadTrappolaGrigliaPassoY = py
        ' The steps and origin are stored even when the snap is being turned off, so they are
        ' already in place for the next activation.
        c_cad.CadTrappolaGrigliaOrigine = New G2dPunto(ox, oy)
        ' ---- attiva/disattiva trappola
        If att Then
            ' All snap types are cleared first, so afterwards the grid is the only active type.
            c_cad.CadTrappolaAttivaTutti(False)
            c_cad.CadTrappolaAttivaTipo(CadTipoTrappola.Griglia, True)
            c_cad.CadTrappolaAttiva = True
        Else
            c_cad.CadTrappolaAttiva = False
        End If
    End Sub

    ''' <summary>
    ''' Reads the CAD snap back into the menu. The grid item is checked only when snapping is on and
    ''' the grid type is active, so a grid type that is enabled while snapping is globally off shows
    ''' unchecked.
    ''' </summary>
    Friend Sub CtrlAggiornaMenuCad()
        ' ---- griglia
        c_cmcad_gri.Checked = c_cad.CadTrappolaAttiva AndAlso c_cad.CadTrappolaTipoAttivo(CadTipoTrappola.Griglia)
        ' R uses the current culture and keeps every digit, so Double.Parse in the same culture
        ' reads the menu text back to the same value.
        c_cmcad_grix.Text = String.Format("{0:R}", c_cad.CadTrappolaGrigliaPassoX)
        c_cmcad_griy.Text = String.Format("{0:R}", c_cad.CadTrappolaGrigliaPassoY)
        c_cmcad_grix0.Text = String.Format("{0:R}", c_cad.CadTrappolaGrigliaOrigine.x)
        c_cmcad_griy0.Text = String.Format("{0:R}", c_cad.CadTrappolaGrigliaOrigine.y)
    End Sub
    ''' <summary>
    ''' Menus, toolbar and control tabs are usable only while the CAD tab is shown; callers pass
    ''' whether the selected tab is c_tabcad_cad.
    ''' </summary>
    Private Sub CtrAttivaPannelli(ByVal att As Boolean)
        c_menu_imp.Enabled = att
        c_menu_info.Enabled = att
        c_menu_mod.Enabled = att
        c_tool.Enabled = att
        c_tab_ctr.Enabled = att
    End Sub

    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        MyBase.OnClosing(e)
        ' In demo mode closing is never cancelled, and CtrlEsciFile is not called.
        If g_dp.DemoAttiva Then Return
        e.Cancel = CtrlEsciFile()
    End Sub

    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        MyBase.OnResize(e)
        ' ---- Ridisegna la vista
        If Me.WindowState <> m_wsold Then
            c_cad.CadVistaOttimizza()
            m_wsold = Me.WindowState
        End If
    End Sub

    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        MyBase.OnKeyDown(e)
        If m_evoff Then Return
        If e.KeyCode = Keys.Escape Then
            ' Escape first closes or cancels a pending command. Only when the command queue is
            ' empty does it switch the grid snap off.
            If c_cmd_coda.Numero > 0 Then
                c_cmd_coda.ChiudiOAnnulla(True)
            ElseIf c_cmcad_gri.Checked Then
                ' The flag is raised while the menu item is unchecked, so handlers that test
                ' m_evoff ignore the change. The snap is then turned off through the same parse
                ' path the menu uses.
                m_evoff = True
                c_cmcad_gri.Checked = False
                CtrlAttivaTrappolaDaMenu()
                m_evoff = False
            End If
        End If
    End Sub

    Private Sub c_tabcad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tabcad.Click
        If m_evoff Then Return
        ' ---- Attiva o disattiva parti della finestra
        CtrAttivaPannelli((c_tabcad.SelectedTab Is c_tabcad_cad))
        ' ---- Aggiorna lo stato
        DisAggiorna(False)
    End Sub

    Private Sub c_cad_ISCadMouseClick(ByVal sender As Object, ByVal e As CtrMiniCad.ISCadMouseEventArgs) Handles c_cad.ISCadMouseClick
        If m_evoff Then Return
        ' ----- Controlla se la coda comandi è in acquisizione
        If c_cmd_coda.Numero > 0 Then
            c_cmd_coda.DatiCadMouseClick(sender, e)
        End If
    End Sub

    Private Sub c_cad_ISCadMouseMove(ByVal sender As Object, ByVal e As CtrMiniCad.ISCadMouseEventArgs) Handles c_cad.ISCadMouseMove
        ' Coordinates are shown with two decimals in the current culture. For example, x = 3.456
        ' and y = -0.5 show as "3.46;-0.50" where the point is the decimal separator. The status
        ' updates before the m_evoff check, so it follows the mouse even during a refresh.
        c_status_mouse.Text = String.Format("{0:N2}", e.TrappolaPuntoReale.x) & _
            ";" & String.Format("{0:N2}", e.TrappolaPuntoReale.y)
        ' ---- Controlla se la coda comandi è in acquisizione
        If m_evoff Then Return
        c_cmd_coda.DatiCadMouseMove(sender, e)
    End Sub

    Private Sub c_web_DocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles c_web.DocumentCompleted
        ' Once the report page has loaded, further navigation and dropped files are blocked, so
        ' the control keeps showing the generated report.
        c_web.AllowNavigation = False
        c_web.AllowWebBrowserDrop = False
    End Sub

    Private Sub c_stra_ISGriTextChanging(ByVal sender As Object, ByVal e As CtrGriStringhe.ISGriTextChangingEventArgs) Handles c_stra.ISGriTextChanging
        If m_evoff Then Return
        ' e.ICol selects the model array using the column order set in CtrlAggiorna, and e.IRig is
        ' the stratum index. In each case the edit is refused if the model setter throws.
        Select Case e.ICol
            Case 0
                ' A value the model rejects is dropped without a message and the edit is refused.
                Try
                    m_db.Modello.Dati.StrNome(e.IRig) = e.ValoreStringaNuovo
                Catch ex As Exception
                    e.ConsentiModifica = False
                End Try
            Case 1
                Try
                    m_db.Modello.Dati.StrQuota(e.IRig) = e.ValoreNumeroNuovo
                Catch ex As Exception
                    e.ConsentiModifica = False
                End Try
            Case 2
                Try
                    m_db.Modello.Dati.StrGd(e.IRig) = e.ValoreNumeroNuovo
                Catch ex As Exception
                    e.ConsentiModifica = False
                End Try
            Case 3
                Try
                    m_db.Modello.Dati.StrGt(e.IRig) = e.ValoreNumeroNuovo
                Catch ex As Exception
                    e.ConsentiModifica = False
                End Try
            Case 4
                ' In demo mode, edits to column 4 are refused with a warning before the model is
                ' touched.
                If g_dp.DemoAttiva Then
                    MessageBox.Show("Operazione non consentita in modalità DEMO", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    e.ConsentiModifica = False
                    Return
                End If
                Try
                    m_db.Modello.Dati.StrFi(e.IRig) = e.ValoreNumeroNuovo
                Catch ex As Exception
                    e.ConsentiModifica = False
                End Try
            Case 5
                Try
                    m_db.Modello.Dati.StrKid(e.IRig) = e.ValoreNumeroNuovo
                Catch ex As Exception
                    e.ConsentiModifica = False
                End Try
        End Select
    End Sub

    Private Sub c_stra_ISGriTextChanged(ByVal sender As Object, ByVal e As CtrGriStringhe.ISGriIndexEventArgs) Handles c_stra.ISGriTextChanged
        ' This handler has no m_evoff check, so a redraw follows every accepted grid edit.
        DisAggiorna(False)
    End Sub

    Private Sub c_stra_ISGriSelectedIndexChanged(ByVal sender As Object, ByVal e As CtrGriStringhe.ISGriSelectedIndexChangedEventArgs) Handles c_stra.ISGriSelectedIndexChanged
        ' Selecting another row reloads all controls and redraws. The guard keeps the reload from
        ' triggering this handler again.
        If m_evoff Then Return
        m_evoff = True
        CtrlAggiorna() : DisAggiorna(False)
        m_evoff = False
    End Sub

    Private Sub c_str_agg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_str_agg.Click
        Try
            ' After an error is shown, the controls are still refreshed.
            m_db.Modello.Dati.StrAggiungi()
        Catch ex As Exception
            MessageBox.Show(ex.Message, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        m_evoff = True
        CtrlAggiorna() : DisAggiorna(False)
        m_evoff = False
    End Sub

    Private Sub c_str_eli_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_str_eli.Click
        Dim i1, i2 As Integer, n As Integer
        ' Only the count n and the row i1 are used, so a single stratum is deleted per click even
        ' when several rows are selected.
        n = c_stra.GriSelRighe(i1, i2)
        ' i1 must lie between 0 and StrNumero-1, and with n = 0 nothing happens. And evaluates
        ' both sides here, but each side is only a comparison.
        If n > 0 And i1 >= 0 AndAlso i1 < m_db.Modello.Dati.StrNumero Then
            Try
                m_db.Modello.Dati.StrElimina(i1)
            Catch ex As Exception
                MessageBox.Show(ex.Message, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            m_evoff = True
            CtrlAggiorna() : DisAggiorna(False)
            m_evoff = False
        End If
    End Sub

    Private Sub c_fal_att_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_fal_att.CheckedChanged
        If m_evoff Then Return
        ' Writes the check state straight to the model and redraws. The guard stops CtrlAggiorna's
        ' own setting of Checked from being written back.
        m_db.Modello.Dati.FaldaAttiva = c_fal_att.Checked
        DisAggiorna(False)
    End Sub

    Private Sub c_fal_z0_ISNumTextChanging(ByVal sender As System.Object, ByVal e As CtrNumero.ISNumTextChangingEventArgs) Handles c_fal_z0.ISNumTextChanging
        If m_evoff Then Return
        Try
            ' ConsentiModifica is set True only after the model accepts the value. If the setter
            ' throws, the flag keeps whatever value the control gave it and no message is shown.
            ' The numeric handlers below follow the same pattern.
            m_db.Modello.Dati.FaldaZ0 = e.ValoreNuovo
            e.ConsentiModifica = True
        Catch ex As Exception
        End Try
    End Sub
    Private Sub c_fal_z0_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_fal_z0.ISNumTextChanged
        ' The Changed handlers have no m_evoff guard, so they redraw whenever the control raises
        ' them.
        DisAggiorna(False)
    End Sub

    Private Sub c_cna_att_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cna_att.CheckedChanged
        If m_evoff Then Return
        ' Same pattern as c_fal_att, for CNaAttivo.
        m_db.Modello.Dati.CNaAttivo = c_cna_att.Checked
        DisAggiorna(False)
    End Sub

    Private Sub c_cna_dm_ISNumTextChanging(ByVal sender As System.Object, ByVal e As CtrNumero.ISNumTextChangingEventArgs) Handles c_cna_dm.ISNumTextChanging
        If m_evoff Then Return
        Try
            ' Accept-on-success pattern as for FaldaZ0, applied to CNaDistanza.
            m_db.Modello.Dati.CNaDistanza = e.ValoreNuovo
            e.ConsentiModifica = True
        Catch ex As Exception
        End Try
    End Sub
    Private Sub c_cna_dm_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_cna_dm.ISNumTextChanged
        DisAggiorna(False)
    End Sub

    Private Sub c_cna_la_ISNumTextChanging(ByVal sender As System.Object, ByVal e As CtrNumero.ISNumTextChangingEventArgs) Handles c_cna_la.ISNumTextChanging
        If m_evoff Then Return
        Try
            ' Same pattern, applied to CNaLarghezza.
            m_db.Modello.Dati.CNaLarghezza = e.ValoreNuovo
            e.ConsentiModifica = True
        Catch ex As Exception
        End Try
    End Sub
    Private Sub c_cna_la_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_cna_la.ISNumTextChanged
        DisAggiorna(False)
    End Sub

    Private Sub c_cna_q0_ISNumTextChanging(ByVal sender As System.Object, ByVal e As CtrNumero.ISNumTextChangingEventArgs) Handles c_cna_q0.ISNumTextChanging
        If m_evoff Then Return
        Try
            ' Same pattern, applied to CNaPresInizio.
            m_db.Modello.Dati.CNaPresInizio = e.ValoreNuovo
            e.ConsentiModifica = True
        Catch ex As Exception
        End Try
    End Sub
    Private Sub c_cna_q0_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_cna_q0.ISNumTextChanged
        DisAggiorna(False)
    End Sub

    Private Sub c_cna_q1_ISNumTextChanging(ByVal sender As System.Object, ByVal e As CtrNumero.ISNumTextChangingEventArgs) Handles c_cna_q1.ISNumTextChanging
        If m_evoff Then Return
        Try
            ' Same pattern, applied to CNaPresFine.
            m_db.Modello.Dati.CNaPresFine = e.ValoreNuovo
            e.ConsentiModifica = True
        Catch ex As Exception
        End Try
    End Sub
    Private Sub c_cna_q1_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_cna_q1.ISNumTextChanged
        DisAggiorna(False)
    End Sub

    Private Sub c_tef_fi_ISNumTextChanging(ByVal sender As System.Object, ByVal e As CtrNumero.ISNumTextChangingEventArgs) Handles c_tef_fi.ISNumTextChanging
        If m_evoff Then Return
        ' In demo mode, edits to TeFFi are refused with a warning, as with stratum column 4.
        If g_dp.DemoAttiva Then
            MessageBox.Show("Operazione non consentita in modalità DEMO", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            e.ConsentiModifica = False
            Return
        End If
        Try
            m_db.Modello.Dati.TeFFi = e.ValoreNuovo
            e.ConsentiModifica = True
        Catch ex As Exception
        End Try
    End Sub
    Private Sub c_tef_fi_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tef_fi.ISNumTextChanged
        DisAggiorna(False)
    End Sub

    Private Sub c_tef_gd_ISNumTextChanging(ByVal sender As System.Object, ByVal e As CtrNumero.ISNumTextChangingEventArgs) Handles c_tef_gd.ISNumTextChanging
        If m_evoff Then Return
        Try
            ' Same accept-on-success pattern, applied to TeFGd; the next two handlers do the same
            ' for TeFGt and TeFRappAttrito.
            m_db.Modello.Dati.TeFGd = e.ValoreNuovo
            e.ConsentiModifica = True
        Catch ex As Exception
        End Try
    End Sub
    Private Sub c_tef_gd_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tef_gd.ISNumTextChanged
        DisAggiorna(False)
    End Sub

    Private Sub c_tef_gt_ISNumTextChanging(ByVal sender As System.Object, ByVal e As CtrNumero.ISNumTextChangingEventArgs) Handles c_tef_gt.ISNumTextChanging
        If m_evoff Then Return
        Try
            m_db.Modello.Dati.TeFGt = e.ValoreNuovo
            e.ConsentiModifica = True
        Catch ex As Exception
        End Try
    End Sub
    Private Sub c_tef_gt_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tef_gt.ISNumTextChanged
        DisAggiorna(False)
    End Sub

    Private Sub c_tef_d_ISNumTextChanging(ByVal sender As System.Object, ByVal e As CtrNumero.ISNumTextChangingEventArgs) Handles c_tef_d.ISNumTextChanging
        If m_evoff Then Return
        Try
            m_db.Modello.Dati.TeFRappAttrito = e.ValoreNuovo
            e.ConsentiModifica = True
        Catch ex As Exception
        End Try
    End Sub
    Private Sub c_tef_d_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tef_d.ISNumTextChanged
        DisAggiorna(False)
    End Sub

End Class
