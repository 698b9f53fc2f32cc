' Handles the main form's menu, toolbar, context menu and command queue events. Edits to the model
' write into m_db.Modello.Dati and report any exception in a message box titled with the program
' name. They then refresh the controls and drawing with CtrlAggiorna and DisAggiorna(False) while
' m_evoff is set. Handlers that begin with an m_evoff check ignore events raised during such
' refreshes. File, clipboard and CAD actions go to Ctrl routines or run as commands on c_cmd_coda,
' whose events drive the toolbar input box.
Imports OmniaIS
Imports OmniaIS.AppComandiStandard

Partial Class GeoRelForm
    Inherits System.Windows.Forms.Form

#Region " c_cpt_grp"

    ''' <summary>
    ''' Deletes one row of the group chosen in c_cptl. If no grid row is selected, or the selection
    ''' is past the end, the last row is taken instead. With 5 rows and GriSelRig = -1, the row at
    ''' index 4 goes; an empty group gives -1 and nothing is deleted.
    ''' </summary>
    Private Sub c_cpt_eli_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cpt_eli.Click
        Dim nritem As Integer
        Dim nrgrezel As Integer
        Dim nrgri As Integer

        nrgri = c_cptl.SelectedIndex
        If nrgri < 0 OrElse nrgri >= m_db.Modello.Dati.CptNumero Then Exit Sub

        nrgrezel = c_cpt.GriSelRig
        If nrgrezel < 0 OrElse nrgrezel >= m_db.Modello.Dati.CptNumeroDati(nrgri) Then nrgrezel = m_db.Modello.Dati.CptNumeroDati(nrgri) - 1

        If nrgrezel < 0 Then Exit Sub

        Try
            m_db.Modello.Dati.CptEliminaDato(nrgri, nrgrezel)
        Catch ex As Exception
            MessageBox.Show(ex.Message, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        ' The refresh runs even when the deletion threw, so the controls show whatever the model
        ' now holds.
        m_evoff = True
        CtrlAggiorna()
        DisAggiorna(False)
        m_evoff = False

    End Sub

    ''' <summary>
    ''' Empties every row of the selected group, doing nothing for an out-of-range selection or a
    ''' group that already has no rows.
    ''' </summary>
    Private Sub c_cpt_svu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cpt_svu.Click
        Dim nrgri As Integer

        nrgri = c_cptl.SelectedIndex
        If nrgri < 0 OrElse nrgri >= m_db.Modello.Dati.CptNumero Then Exit Sub

        If m_db.Modello.Dati.CptNumeroDati(nrgri) <= 0 Then Exit Sub

        Try
            m_db.Modello.Dati.CptSvuotaDati(nrgri)
        Catch ex As Exception
            MessageBox.Show(ex.Message, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        m_evoff = True
        CtrlAggiorna()
        DisAggiorna(False)
        m_evoff = False

    End Sub

#End Region

#Region " c_opzs"

    ''' <summary>
    ''' The combo's item order must match these two cases. Any other index, such as -1 with nothing
    ''' selected, leaves the option unchanged but still refreshes.
    ''' </summary>
    Private Sub c_opzscc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_opzscc.SelectedIndexChanged

        Select Case c_opzscc.SelectedIndex
            Case 0
                m_db.Modello.Dati.IntOpzSceltaCorrelazione = GeoInterpretazione.MetodoSceltaValore.PiuVicinoSottoQuota
            Case 1
                m_db.Modello.Dati.IntOpzSceltaCorrelazione = GeoInterpretazione.MetodoSceltaValore.PiuVicino
        End Select

        m_evoff = True
        CtrlAggiorna()
        DisAggiorna(False)
        m_evoff = False

    End Sub

    ''' <summary>
    ''' Same mapping as the correlation choice, applied to IntOpzSceltaProva.
    ''' </summary>
    Private Sub c_opzscp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_opzscp.SelectedIndexChanged

        Select Case c_opzscp.SelectedIndex
            Case 0
                m_db.Modello.Dati.IntOpzSceltaProva = GeoInterpretazione.MetodoSceltaValore.PiuVicinoSottoQuota
            Case 1
                m_db.Modello.Dati.IntOpzSceltaProva = GeoInterpretazione.MetodoSceltaValore.PiuVicino
        End Select

        m_evoff = True
        CtrlAggiorna()
        DisAggiorna(False)
        m_evoff = False

    End Sub

#End Region

#Region " c_opzsta"

    ''' <summary>
    ''' Copies the whole option set held by the statistics control into the model each time that
    ''' control reports a change, then refreshes.
    ''' </summary>
    Private Sub c_opzsta_ISDatoCambiato(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_opzsta.ISDatoCambiato

        Try
            m_db.Modello.Dati.IntOpzCopiaDatiStatistica(c_opzsta.StatOpzioni)
        Catch ex As Exception
            MessageBox.Show(ex.Message, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        m_evoff = True
        CtrlAggiorna()
        DisAggiorna(False)
        m_evoff = False

    End Sub

    ''' <summary>
    ''' Same copy-then-refresh pattern, for SptOpzioni.
    ''' </summary>
    Private Sub c_opzspt_ISDatoCambiato(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_opzspt.ISDatoCambiato

        Try
            m_db.Modello.Dati.IntOpzCopiaDatiSpt(c_opzspt.SptOpzioni)
        Catch ex As Exception
            MessageBox.Show(ex.Message, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        m_evoff = True
        CtrlAggiorna()
        DisAggiorna(False)
        m_evoff = False

    End Sub

    ''' <summary>
    ''' Same copy-then-refresh pattern, for CptOpzioni.
    ''' </summary>
    Private Sub c_opzcpt_ISDatoCambiato(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_opzcpt.ISDatoCambiato

        Try
            m_db.Modello.Dati.IntOpzCopiaDatiCpt(c_opzcpt.CptOpzioni)
        Catch ex As Exception
            MessageBox.Show(ex.Message, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        m_evoff = True
        CtrlAggiorna()
        DisAggiorna(False)
        m_evoff = False

    End Sub

#End Region

#Region " c_menu"

    ''' <summary>
    ''' Menu and toolbar entries call the same Ctrl routines, so a change to one of those routines
    ''' affects both entry points.
    ''' </summary>
    Private Sub c_menu_file_nuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_menu_file_nuovo.Click
        CtrlNuovoFile()
    End Sub

    Private Sub c_menu_file_apri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_menu_file_apri.Click
        CtrlApriFile()
    End Sub

    Private Sub c_menu_file_salva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_menu_file_salva.Click
        CtrlSalvaFile()
    End Sub

    Private Sub c_menu_file_salva_cn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_menu_file_salva_cn.Click
        CtrlSalvaFileConNome()
    End Sub

    Private Sub c_menu_file_crearel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_menu_file_crearel.Click
        CtrlSalvaRelazione()
    End Sub

    Private Sub c_menu_file_stampa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_menu_file_stampa.Click
        CtrlStampa()
    End Sub

    Private Sub c_menu_file_antestam_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_menu_file_antestam.Click
        CtrlAnteprimaStampa()
    End Sub

    Private Sub c_menu_file_esci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_menu_file_esci.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Paste is enabled only if AppuntiRecuperabili returns True at the moment the menu opens.
    ''' </summary>
    Private Sub c_menu_mod_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_menu_mod.DropDownOpening
        c_menu_mod_incollamod.Enabled = AppuntiRecuperabili()
    End Sub

    Private Sub c_menu_mod_copiamod_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_menu_mod_copiamod.Click
        CtrlAppuntiCopia()
    End Sub

    Private Sub c_menu_mod_incollamod_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_menu_mod_incollamod.Click
        CtrlAppuntiIncolla()
    End Sub

    ''' <summary>
    ''' Both undo items are enabled only while the command queue holds at least one command,
    ''' re-checked on each opening.
    ''' </summary>
    Private Sub c_menu_imp_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_menu_imp.DropDownOpening
        If c_cmd_coda.Numero > 0 Then
            c_menu_imp_cmdannult.Enabled = True
            c_menu_imp_cmdanntut.Enabled = True
        Else
            c_menu_imp_cmdannult.Enabled = False
            c_menu_imp_cmdanntut.Enabled = False
        End If
    End Sub

    Private Sub c_menu_imp_opzioni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_menu_imp_opzioni.Click
        CtrlOpzioni()
    End Sub

    Private Sub c_menu_imp_opzrel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_menu_imp_opzrel.Click
        CtrlOpzioniRelazione()
    End Sub

    ''' <summary>
    ''' Repeats the queue check so the call is skipped on an empty queue, whatever the item's
    ''' enabled state.
    ''' </summary>
    Private Sub c_menu_imp_cmdannult_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_menu_imp_cmdannult.Click
        If c_cmd_coda.Numero <= 0 Then Exit Sub
        c_cmd_coda.ChiudiOAnnulla(True)
    End Sub

    Private Sub c_menu_imp_cmdanntut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_menu_imp_cmdanntut.Click
        If c_cmd_coda.Numero <= 0 Then Exit Sub
        c_cmd_coda.AnnullaTutto(True)
    End Sub

    Private Sub c_menu_info_manu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_menu_info_manu.Click
        g_dp.ApriManualePDF("pg_grl_manuale.pdf")
    End Sub

    Private Sub c_menu_info_cont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_menu_info_cont.Click
        Dim str_cnt As String

        str_cnt = _
            "Elaborazione di Prove Penetrometriche con determinazione " & _
            "dei parametri geotecnici caratteristici."

        g_dp.ApriInformazioni(str_cnt, Me)
    End Sub

    ''' <summary>
    ''' Hands g_dp the form's save dialog and a delegate to SalvaFile so it can call back into this
    ''' form's saving code.
    ''' </summary>
    Private Sub c_menu_info_ifas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_menu_info_ifas.Click
        g_dp.ApriInvioEMailPerAssistenza(Me, c_salvafile, AddressOf SalvaFile)
    End Sub

#End Region

#Region " c_tool"

    Private Sub c_tool_nuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tool_nuovo.Click
        CtrlNuovoFile()
    End Sub

    Private Sub c_tool_apri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tool_apri.Click
        CtrlApriFile()
    End Sub

    Private Sub c_tool_salva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tool_salva.Click
        CtrlSalvaFile()
    End Sub

    Private Sub c_tool_stampa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tool_stampa.Click
        CtrlStampa()
    End Sub

    Private Sub c_tool_copia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tool_copia.Click
        CtrlAppuntiCopia()
    End Sub

    Private Sub c_tool_incolla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tool_incolla.Click
        CtrlAppuntiIncolla()
    End Sub

    Private Sub c_tool_info_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tool_info.Click
        g_dp.ApriManualePDF("pg_grl_manuale.pdf")
    End Sub

    ''' <summary>
    ''' Forwards every key, with the box's current text, to the command queue, which decides how the
    ''' input is consumed.
    ''' </summary>
    Private Sub c_tool_inp_txt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tool_inp_txt.KeyDown
        If m_evoff Then Exit Sub

        c_cmd_coda.DatiKeyDown(sender, e, c_tool_inp_txt.Text)
    End Sub

    Private Sub c_tool_inp_txt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles c_tool_inp_txt.KeyPress
        If m_evoff Then Exit Sub

        ' Character code 27 is Escape. It calls ChiudiOAnnulla when the queue is not empty, just
        ' like the c_menu_imp_cmdannult item.
        If Asc(e.KeyChar) = 27 Then
            If c_cmd_coda.Numero > 0 Then
                c_cmd_coda.ChiudiOAnnulla(True)
            End If
        End If
    End Sub

#End Region

#Region " c_cad "

    ''' <summary>
    ''' The grid items are refreshed with m_evoff set. Their CheckedChanged and TextChanged handlers
    ''' exit on that flag; otherwise they would re-run CtrlAttivaTrappolaDaMenu for each value the
    ''' refresh writes.
    ''' </summary>
    Private Sub c_cmcad_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles c_cmcad.Opening
        If m_evoff Then Exit Sub

        m_evoff = True
        CtrlAggiornaMenuCad()
        m_evoff = False
    End Sub

    ''' <summary>
    ''' CadOttimizza, zoom and pan run as queued commands on c_cad, so Escape and the undo items
    ''' apply to them.
    ''' </summary>
    Private Sub c_cmcad_ott_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cmcad_ott.Click
        If m_evoff Then Exit Sub

        c_cmd_coda.Avvia(New CadOttimizza(c_cad))
    End Sub

    ''' <summary>
    ''' Redraws at once through Disegna(False) rather than as a queued command.
    ''' </summary>
    Private Sub c_cmcad_rid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cmcad_rid.Click
        If m_evoff Then Exit Sub

        m_evoff = True
        Disegna(False)
        m_evoff = False
    End Sub

    Private Sub c_cmcad_zoomin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cmcad_zoomin.Click
        If m_evoff Then Exit Sub

        c_cmd_coda.Avvia(New CadZoomIn(c_cad))
    End Sub

    Private Sub c_cmcad_zoomout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cmcad_zoomout.Click
        If m_evoff Then Exit Sub

        c_cmd_coda.Avvia(New CadZoomOut(c_cad))
    End Sub

    Private Sub c_cmcad_tra_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cmcad_tra.Click
        If m_evoff Then Exit Sub

        c_cmd_coda.Avvia(New CadPan(c_cad))
    End Sub

    ''' <summary>
    ''' The checkbox and each of the four text fields apply the grid through
    ''' CtrlAttivaTrappolaDaMenu. The flag stops control changes made inside it from re-entering
    ''' these handlers.
    ''' </summary>
    Private Sub c_cmcad_gri_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cmcad_gri.CheckedChanged
        If m_evoff Then Exit Sub

        m_evoff = True
        CtrlAttivaTrappolaDaMenu()
        m_evoff = False
    End Sub

    Private Sub c_cmcad_grix_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cmcad_grix.TextChanged
        If m_evoff Then Exit Sub

        m_evoff = True
        CtrlAttivaTrappolaDaMenu()
        m_evoff = False
    End Sub

    Private Sub c_cmcad_griy_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cmcad_griy.TextChanged
        If m_evoff Then Exit Sub

        m_evoff = True
        CtrlAttivaTrappolaDaMenu()
        m_evoff = False
    End Sub

    Private Sub c_cmcad_grix0_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cmcad_grix0.TextChanged
        If m_evoff Then Exit Sub

        m_evoff = True
        CtrlAttivaTrappolaDaMenu()
        m_evoff = False
    End Sub

    Private Sub c_cmcad_griy0_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cmcad_griy0.TextChanged
        If m_evoff Then Exit Sub

        m_evoff = True
        CtrlAttivaTrappolaDaMenu()
        m_evoff = False
    End Sub

#End Region

#Region " c_cmd_coda "

    ''' <summary>
    ''' Every command completion triggers the same refresh as a direct data edit, so whatever the
    ''' command changed shows in the controls and drawing.
    ''' </summary>
    Private Sub c_cmd_coda_IsCmdEseguito(ByVal sender As System.Object, ByVal e As OmniaIS.AppCodaComandi.AppComandoEventArgs) Handles c_cmd_coda.IsCmdEseguito
        If m_evoff Then Exit Sub

        m_evoff = True
        CtrlAggiorna()
        DisAggiorna(False)
        m_evoff = False
    End Sub

    ''' <summary>
    ''' An empty title and text mean no pending request: the label shows the idle message and the
    ''' input is cleared. Otherwise the request text is shown and the existing input selected, so
    ''' typing replaces it.
    ''' </summary>
    Private Sub c_cmd_coda_IsCmdRichiesta(ByVal sender As System.Object, ByVal e As OmniaIS.AppCodaComandi.AppRichiestaEventArgs) Handles c_cmd_coda.IsCmdRichiesta
        If m_evoff Then Exit Sub

        m_evoff = True

        If e.Titolo = String.Empty AndAlso e.Testo = String.Empty Then
            c_tool_inp_lab.Text = "Nessun comando attivo."
            c_tool_inp_txt.Text = String.Empty
        Else
            c_tool_inp_lab.Text = e.Testo
            c_tool_inp_txt.SelectAll()
        End If
        ' The input pair is visible and focused only while the queue holds a command, whatever the
        ' request text was.
        If c_cmd_coda.Numero > 0 Then
            c_tool_inp_lab.Visible = True
            c_tool_inp_txt.Visible = True
            c_tool_inp_txt.Focus()
        Else
            c_tool_inp_lab.Visible = False
            c_tool_inp_txt.Visible = False
        End If

        m_evoff = False
    End Sub

#End Region

#Region " c_menu_int "

    Private Sub c_menu_sep3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_menu_sep3.Click

    End Sub

#End Region


End Class
