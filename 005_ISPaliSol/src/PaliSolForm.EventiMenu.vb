' Handles the form's user events: edits and pastes in the c_sol grid, its add, delete and clear
' buttons, the menus, the toolbar, the CAD context menu and the events raised by the command queue
' c_cmd_coda. Grid changes are written straight into m_db.Modello.Dati, and after each change
' CtrlAggiorna refills the controls from the model and DisAggiorna redraws. The shared flag
' m_evoff is set to True around every programmatic refresh, and guarded handlers exit while it is
' set, so values loaded into controls are not written back as user edits. Menu and toolbar items
' delegate to the same Ctrl methods, and most menu commands first close or cancel the active
' queued command before starting a new one.
Imports OmniaIS
Imports OmniaIS.Errore
Imports OmniaIS.Deleg
Imports OmniaIS.PrjFinestra
Imports OmniaIS.AppComandi
Imports OmniaIS.Costanti
Imports OmniaIS.ProGeo
Imports OmniaIS.AppComandiStandard

Partial Public Class PaliSolForm
    Inherits System.Windows.Forms.Form

#Region "campi"
#End Region

#Region "controlli"
#End Region

#Region "costruzione-inizializzazione-caricamento"

#End Region

#Region "Eventi per controlli"

    ''' <summary>
    ''' Runs before a grid edit is committed: e.ICol picks the model setter and e.IRig is used
    ''' unchanged as the model row index, so grid rows and model rows must stay in the same order.
    ''' Setting e.ConsentiModifica to False rejects the edit. The m_evoff check keeps grid text
    ''' loaded by CtrlAggiorna from being written back into the model.
    ''' </summary>
    Private Sub c_sol_ISGriTextChanging(ByVal sender As Object, ByVal e As CtrGriStringhe.ISGriTextChangingEventArgs) Handles c_sol.ISGriTextChanging

        If (m_evoff) Then Exit Sub

        ' Column mapping: 0 to SolNome, 1 to SolNz, 2 to SolTx, 3 to SolTy, 4 to SolMx, 5 to
        ' SolMy, 6 to SolMz. A column index outside 0 to 6 matches no case, so nothing is written
        ' and the edit stays allowed.
        Select Case e.ICol
            Case 0
                ' Column 0 holds text and has no Try, so an exception from the SolNome setter
                ' leaves this handler instead of being turned into a rejected edit.
                m_db.Modello.Dati.SolNome(e.IRig) = e.ValoreStringaNuovo
            Case 1
                ' Any exception from reading the number or from the model setter is caught here and
                ' refuses the edit, so the handler carries on.
                Try
                    m_db.Modello.Dati.SolNz(e.IRig) = e.ValoreNumeroNuovo
                Catch ex As Exception
                    e.ConsentiModifica = False
                End Try
            ' Columns 2 to 6 repeat the column 1 pattern, each with its own setter.
            Case 2
                Try
                    m_db.Modello.Dati.SolTx(e.IRig) = e.ValoreNumeroNuovo
                Catch ex As Exception
                    e.ConsentiModifica = False
                End Try
            Case 3
                Try
                    m_db.Modello.Dati.SolTy(e.IRig) = e.ValoreNumeroNuovo
                Catch ex As Exception
                    e.ConsentiModifica = False
                End Try
            Case 4
                Try
                    m_db.Modello.Dati.SolMx(e.IRig) = e.ValoreNumeroNuovo
                Catch ex As Exception
                    e.ConsentiModifica = False
                End Try
            Case 5
                Try
                    m_db.Modello.Dati.SolMy(e.IRig) = e.ValoreNumeroNuovo
                Catch ex As Exception
                    e.ConsentiModifica = False
                End Try
            Case 6
                Try
                    m_db.Modello.Dati.SolMz(e.IRig) = e.ValoreNumeroNuovo
                Catch ex As Exception
                    e.ConsentiModifica = False
                End Try
        End Select

    End Sub
    ''' <summary>
    ''' Runs after an edit is committed. The model was already updated in ISGriTextChanging, so only
    ''' a redraw is needed. There is no m_evoff check here.
    ''' </summary>
    Private Sub c_sol_ISGriTextChanged(ByVal sender As Object, ByVal e As CtrGriStringhe.ISGriIndexEventArgs) Handles c_sol.ISGriTextChanged
        DisAggiorna(False)
    End Sub
    ''' <summary>
    ''' Selection changes refresh controls and drawing. m_evoff is raised first so any grid events
    ''' fired by CtrlAggiorna find the flag set and return early. It is cleared at the end.
    ''' </summary>
    Private Sub c_sol_ISGriSelectedIndexChanged(ByVal sender As Object, ByVal e As CtrGriStringhe.ISGriSelectedIndexChangedEventArgs) Handles c_sol.ISGriSelectedIndexChanged
        If (m_evoff) Then Exit Sub
        m_evoff = True
        CtrlAggiorna()
        DisAggiorna(False)
        m_evoff = False
    End Sub
    ''' <summary>
    ''' A pasted region has already reached the model through ISGriPaste, so only the drawing is
    ''' updated here.
    ''' </summary>
    Private Sub c_sol_ISGriRegionPasted(ByVal sender As Object, ByVal e As CtrGriStringhe.ISGriSelectionEventArgs) Handles c_sol.ISGriRegionPasted
        DisAggiorna(False)
    End Sub
    ''' <summary>
    ''' Replaces the whole table with the pasted block. Column 0 of e.Matrice is the name and
    ''' columns 1 to 6 must parse as Double, so the block needs at least 7 columns.
    ''' ControllaOgniDatoInserito is switched off for the bulk write and switched back on after the
    ''' Try, whether or not the paste succeeded.
    ''' </summary>
    Private Sub c_sol_ISGriPaste(ByVal sender As Object, ByVal e As CtrGriStringhe.ISGriClipboardEventArgs) Handles c_sol.ISGriPaste
        If (m_evoff) Then Exit Sub
        m_db.Modello.Dati.ControllaOgniDatoInserito = False
        Try
            ' Every number is read before anything changes, so a cell that is not a number leaves the
            ' table as it was.
            For r As Integer = 0 To e.NumRig - 1
                For c As Integer = 1 To 6
                    Double.Parse(e.Matrice(r, c))
                Next
            Next
            ' The row count is set to the pasted count before any row is written. Example: pasting
            ' 3 rows over a table of 5 sets SolNumero to 3, then writes rows 0, 1 and 2.
            m_db.Modello.Dati.SolNumero = e.NumRig
            For i As Integer = 0 To e.NumRig - 1
                m_db.Modello.Dati.SolNome(i) = e.Matrice(i, 0)
                m_db.Modello.Dati.SolNz(i) = Double.Parse(e.Matrice(i, 1))
                m_db.Modello.Dati.SolTx(i) = Double.Parse(e.Matrice(i, 2))
                m_db.Modello.Dati.SolTy(i) = Double.Parse(e.Matrice(i, 3))
                m_db.Modello.Dati.SolMx(i) = Double.Parse(e.Matrice(i, 4))
                m_db.Modello.Dati.SolMy(i) = Double.Parse(e.Matrice(i, 5))
                m_db.Modello.Dati.SolMz(i) = Double.Parse(e.Matrice(i, 6))
            Next
        Catch ex As Exception
            ' An exception raised after SolNumero has been set leaves in place the rows written up
            ' to that point. The message is shown and the refresh below still runs.
            MessageBox.Show(ex.Message, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        m_db.Modello.Dati.ControllaOgniDatoInserito = True
        m_evoff = True
        CtrlAggiorna()
        ' This is the only handler that passes True to DisAggiorna.
        DisAggiorna(True)
        m_evoff = False
    End Sub

    ''' <summary>
    ''' Appends a row through the model. The refresh runs even when SolAggiungi throws, so the grid
    ''' is reloaded from whatever the model now holds.
    ''' </summary>
    Private Sub c_sol_agg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_sol_agg.Click
        Try
            m_db.Modello.Dati.SolAggiungi()
        Catch ex As Exception
            MessageBox.Show(ex.Message, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        m_evoff = True
        CtrlAggiorna()
        DisAggiorna(False)
        m_evoff = False
    End Sub
    ''' <summary>
    ''' Deletes the selected row. If the selection is outside the table, the last row is used
    ''' instead. Example: with no selection (-1) and 4 rows, ir becomes 3. With 0 rows, ir becomes
    ''' -1 and nothing happens.
    ''' </summary>
    Private Sub c_sol_eli_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_sol_eli.Click
        Dim ir As Integer = c_sol.GriSelRig
        If (ir < 0 OrElse ir >= m_db.Modello.Dati.SolNumero) Then
            ir = m_db.Modello.Dati.SolNumero - 1
        End If
        If (ir >= 0) Then
            Try
                m_db.Modello.Dati.SolElimina(ir)
            Catch ex As Exception
                MessageBox.Show(ex.Message, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            m_evoff = True
            CtrlAggiorna()
            DisAggiorna(False)
            m_evoff = False
        End If
    End Sub
    ''' <summary>
    ''' Empties the table by setting SolNumero to 0. When it is already empty nothing is called and
    ''' nothing is refreshed.
    ''' </summary>
    Private Sub c_sol_svu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_sol_svu.Click
        If (m_db.Modello.Dati.SolNumero > 0) Then
            Try
                m_db.Modello.Dati.SolNumero = 0
            Catch ex As Exception
                MessageBox.Show(ex.Message, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            m_evoff = True
            CtrlAggiorna()
            DisAggiorna(False)
            m_evoff = False
        End If
    End Sub

#End Region

#Region "menu"

    ''' <summary>
    ''' Each file menu item calls the same Ctrl method as its toolbar button, so a change made there
    ''' applies to both entry points.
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
    Private Sub c_menu_file_esppali_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_menu_file_esppali.Click
        CtrlEsportaInISPali()
    End Sub
    Private Sub c_menu_file_espdolsv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_menu_file_espdolsv.Click
        CtrlEsportaInDolmen()
    End Sub
    Private Sub c_menu_file_esci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_menu_file_esci.Click
        Me.Close()
    End Sub

    Private Sub c_menu_mod_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_menu_mod.DropDownOpening
        ' Re-evaluated each time the menu opens, so the paste item is enabled only when
        ' AppuntiRecuperabili returns True at that moment.
        Me.c_menu_mod_incollamod.Enabled = AppuntiRecuperabili()
    End Sub
    Private Sub c_menu_mod_copiamod_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_menu_mod_copiamod.Click
        CtrlAppuntiCopia()
    End Sub
    Private Sub c_menu_mod_incollamod_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_menu_mod_incollamod.Click
        CtrlAppuntiIncolla()
    End Sub

    ''' <summary>
    ''' Both undo items are enabled only while the command queue holds at least one command.
    ''' </summary>
    Private Sub c_menu_imp_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_menu_imp.DropDownOpening
        If (c_cmd_coda.Numero > 0) Then
            Me.c_menu_imp_cmdannult.Enabled = True
            Me.c_menu_imp_cmdanntut.Enabled = True
        Else
            Me.c_menu_imp_cmdannult.Enabled = False
            Me.c_menu_imp_cmdanntut.Enabled = False
        End If
    End Sub
    Private Sub c_menu_imp_opzioni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_menu_imp_opzioni.Click
        CtrlOpzioni()
    End Sub
    Private Sub c_menu_imp_opzrel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_menu_imp_opzrel.Click
        CtrlOpzioniRelazione()
    End Sub
    ''' <summary>
    ''' ChiudiOAnnulla acts on the active command. The handler below uses AnnullaTutto instead. Both
    ''' check Numero first, so with an empty queue the click does nothing.
    ''' </summary>
    Private Sub c_menu_imp_cmdannult_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_menu_imp_cmdannult.Click
        If (c_cmd_coda.Numero > 0) Then
            c_cmd_coda.ChiudiOAnnulla(True)
        End If
    End Sub
    Private Sub c_menu_imp_cmdanntut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_menu_imp_cmdanntut.Click
        If (c_cmd_coda.Numero > 0) Then
            c_cmd_coda.AnnullaTutto(True)
        End If
    End Sub
    ''' <summary>
    ''' This handler is wired by Handles to c_menu_imp_cmdpalagp despite its own name. Like the four
    ''' handlers that follow, it closes or cancels any active command before starting a new one
    ''' built from the model and this form.
    ''' </summary>
    Private Sub c_menu_imp_cmdcavagp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_menu_imp_cmdpalagp.Click
        If (m_evoff) Then Exit Sub
        If (c_cmd_coda.Numero > 0) Then
            c_cmd_coda.ChiudiOAnnulla(True)
        End If
        c_cmd_coda.Avvia(New CmdAggiungiPaliPun(m_db.Modello, Me))
    End Sub
    Private Sub c_menu_imp_cmdcavags_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_menu_imp_cmdpalags.Click
        If (m_evoff) Then Exit Sub
        If (c_cmd_coda.Numero > 0) Then
            c_cmd_coda.ChiudiOAnnulla(True)
        End If
        c_cmd_coda.Avvia(New CmdAggiungiPaliSeg(m_db.Modello, Me))
    End Sub
    Private Sub c_menu_imp_cmdpaleli_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_menu_imp_cmdpaleli.Click
        If (m_evoff) Then Exit Sub
        If (c_cmd_coda.Numero > 0) Then
            c_cmd_coda.ChiudiOAnnulla(True)
        End If
        c_cmd_coda.Avvia(New CmdEliminaPali(m_db.Modello, Me))
    End Sub
    Private Sub c_menu_imp_cmdpaldia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_menu_imp_cmdpaldia.Click
        If (m_evoff) Then Exit Sub
        If (c_cmd_coda.Numero > 0) Then
            c_cmd_coda.ChiudiOAnnulla(True)
        End If
        c_cmd_coda.Avvia(New CmdAssegnaDiametroPali(m_db.Modello, Me))
    End Sub
    Private Sub c_menu_imp_cmdpallun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_menu_imp_cmdpallun.Click
        If (m_evoff) Then Exit Sub
        If (c_cmd_coda.Numero > 0) Then
            c_cmd_coda.ChiudiOAnnulla(True)
        End If
        c_cmd_coda.Avvia(New CmdAssegnaLunghezzaPali(m_db.Modello, Me))
    End Sub

    Private Sub c_menu_info_manu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_menu_info_manu.Click
        ' The manual is opened by file name through g_dp. The toolbar info button opens the same
        ' file.
        g_dp.ApriManualePDF("pg_pls_manuale.pdf")
    End Sub
    Private Sub c_menu_info_cont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_menu_info_cont.Click
        Dim ml As String = "Calcolo della distribuzione di sollecitazioni su pali collegati da una fondazione rigida."
        g_dp.ApriInformazioni(ml, Me)
    End Sub
    Private Sub c_menu_info_ifas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_menu_info_ifas.Click
        ' Passes the form, c_salvafile and the SalvaFile method as a delegate, so g_dp can save
        ' the current file itself.
        g_dp.ApriInvioEMailPerAssistenza(Me, Me.c_salvafile, AddressOf SalvaFile)
    End Sub

#End Region

#Region "toolbar"

    ''' <summary>
    ''' The toolbar handlers mirror the matching menu items.
    ''' </summary>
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
        g_dp.ApriManualePDF("pg_pls_manuale.pdf")
    End Sub

    Private Sub c_tool_inp_txt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tool_inp_txt.KeyDown
        If (m_evoff) Then Exit Sub
        ' While a command is running, keys typed in the input box are passed to the queue together
        ' with the box's current text, for the active command to interpret.
        c_cmd_coda.DatiKeyDown(sender, e, c_tool_inp_txt.Text)
    End Sub
    Private Sub c_tool_inp_txt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles c_tool_inp_txt.KeyPress
        If (m_evoff) Then Exit Sub
        ' Character code 27 is Escape. It closes or cancels the active command, if there is one.
        If (Asc(e.KeyChar) = 27) Then
            If (Me.c_cmd_coda.Numero > 0) Then
                Me.c_cmd_coda.ChiudiOAnnulla(True)
            End If
        End If
    End Sub

#End Region

#Region "menucad"

    ''' <summary>
    ''' Updates the context menu items before it opens. m_evoff is raised so the CheckedChanged and
    ''' TextChanged handlers below ignore the changes this makes.
    ''' </summary>
    Private Sub c_cmcad_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles c_cmcad.Opening
        If (m_evoff) Then Exit Sub
        m_evoff = True
        CtrlAggiornaMenuCad()
        m_evoff = False
    End Sub
    Private Sub c_cmcad_ott_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cmcad_ott.Click
        If (m_evoff) Then Exit Sub
        ' CAD view commands go through the same queue. Unlike the menu commands, they do not close
        ' the active command first.
        c_cmd_coda.Avvia(New CadOttimizza(c_cad))
    End Sub
    Private Sub c_cmcad_rid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cmcad_rid.Click
        If (m_evoff) Then Exit Sub
        m_evoff = True
        ' Redraws directly, without going through the command queue.
        Disegna(False)
        m_evoff = False
    End Sub
    Private Sub c_cmcad_zoomin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cmcad_zoomin.Click
        If (m_evoff) Then Exit Sub
        c_cmd_coda.Avvia(New CadZoomIn(c_cad))
    End Sub
    Private Sub c_cmcad_zoomout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cmcad_zoomout.Click
        If (m_evoff) Then Exit Sub
        c_cmd_coda.Avvia(New CadZoomOut(c_cad))
    End Sub
    Private Sub c_cmcad_tra_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cmcad_tra.Click
        If (m_evoff) Then Exit Sub
        c_cmd_coda.Avvia(New CadPan(c_cad))
    End Sub
    ''' <summary>
    ''' The grid check box and the four text fields all call CtrlAttivaTrappolaDaMenu under m_evoff.
    ''' Any control change that method makes does not re-enter it.
    ''' </summary>
    Private Sub c_cmcad_gri_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles c_cmcad_gri.CheckedChanged
        If (m_evoff) Then Exit Sub
        m_evoff = True
        CtrlAttivaTrappolaDaMenu()
        m_evoff = False
    End Sub
    Private Sub c_cmcad_grix_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles c_cmcad_grix.TextChanged
        If (m_evoff) Then Exit Sub
        m_evoff = True
        CtrlAttivaTrappolaDaMenu()
        m_evoff = False
    End Sub
    Private Sub c_cmcad_griy_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles c_cmcad_griy.TextChanged
        If (m_evoff) Then Exit Sub
        m_evoff = True
        CtrlAttivaTrappolaDaMenu()
        m_evoff = False
    End Sub
    Private Sub c_cmcad_grix0_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cmcad_grix0.TextChanged
        If (m_evoff) Then Exit Sub
        m_evoff = True
        CtrlAttivaTrappolaDaMenu()
        m_evoff = False
    End Sub
    Private Sub c_cmcad_griy0_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cmcad_griy0.TextChanged
        If (m_evoff) Then Exit Sub
        m_evoff = True
        CtrlAttivaTrappolaDaMenu()
        m_evoff = False
    End Sub

#End Region

#Region "cmdcoda"

    ''' <summary>
    ''' Raised after a queued command has run. The command may have changed the model, so the
    ''' controls and the drawing are both refreshed.
    ''' </summary>
    Private Sub c_cmd_coda_IsCmdEseguito(ByVal sender As Object, ByVal e As AppCodaComandi.AppComandoEventArgs) Handles c_cmd_coda.IsCmdEseguito
        If (m_evoff) Then Exit Sub
        m_evoff = True
        CtrlAggiorna()
        DisAggiorna(False)
        m_evoff = False
    End Sub
    ''' <summary>
    ''' Updates the prompt bar. When both title and text are empty, it shows the idle message and
    ''' clears the input. Otherwise it shows the prompt and selects the existing input, so typing
    ''' replaces it. Visibility depends on the queue count, not on the prompt, and focus moves to
    ''' the input box only while a command is queued.
    ''' </summary>
    Private Sub c_cmd_coda_IsCmdRichiesta(ByVal sender As Object, ByVal e As AppCodaComandi.AppRichiestaEventArgs) Handles c_cmd_coda.IsCmdRichiesta
        If (m_evoff) Then Exit Sub
        m_evoff = True
        If (e.Titolo = String.Empty AndAlso e.Testo = String.Empty) Then
            Me.c_tool_inp_lab.Text = "Nessun comando attivo."
            Me.c_tool_inp_txt.Text = String.Empty
        Else
            Me.c_tool_inp_lab.Text = e.Testo
            Me.c_tool_inp_txt.SelectAll()
        End If
        If (Me.c_cmd_coda.Numero > 0) Then
            Me.c_tool_inp_lab.Visible = True
            Me.c_tool_inp_txt.Visible = True
            Me.c_tool_inp_txt.Focus()
        Else
            Me.c_tool_inp_lab.Visible = False
            Me.c_tool_inp_txt.Visible = False
        End If
        m_evoff = False
    End Sub

#End Region

#Region "CONTROLLI"

#End Region

#Region "DISEGNO CAD"

#End Region

#Region "CREAZIONE FILES DI TESTO DESTINATI AD ALTRI PRG"

#End Region

End Class
