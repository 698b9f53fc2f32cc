' Handles the events of the superficial-foundation form: the NTC 08 coefficient fields, the
' seismic-method radio buttons, the main menu and toolbar, the command line, the CAD context menu
' and the command queue. Input handlers write each new value straight into _database.Modello.Dati
' and then redraw through DisAggiorna(False), while menu and toolbar items share the same Ctrl*
' routines. The m_evoff flag is the shared guard: input handlers exit at once when it is set, and
' code that refreshes controls from the model sets it True around the refresh. That way the
' control changes made by the refresh do not write back into the model or start another refresh.
Imports OmniaIS


Partial Public Class SuperFondForm
    Inherits System.Windows.Forms.Form

#Region "CONTROLLI DEI CAMPI DI INPUT - Tab Calcolo NTC 08"

    ''' <summary>
    ''' Uses Leave rather than a text-change event, so the description reaches the model once, when
    ''' focus leaves the box. A failing setter is swallowed, and the redraw still runs.
    ''' </summary>
    Private Sub c_ntc08_desc_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_ntc08_desc.Leave
        If m_evoff Then Exit Sub
        Try
            _database.Modello.Dati.NormaNTC08DescrAppr = c_ntc08_desc.Text
        Catch ex As Exception
        End Try
        DisAggiorna(False)
    End Sub

    ''' <summary>
    ''' This is the first stage of the two-stage numeric pattern that every ISNum field below
    ''' repeats. ConsentiModifica is set True only after the model accepted the value. If the setter
    ''' throws, or m_evoff is set, the handler leaves the flag as the control supplied it.
    ''' </summary>
    Private Sub c_ntc08_gaG1f_ISNumTextChanging(sender As Object, e As CtrNumero.ISNumTextChangingEventArgs) Handles c_ntc08_gaG1f.ISNumTextChanging
        If m_evoff Then Exit Sub
        Try
            _database.Modello.Dati.NormaNTC08FsAzG1f = e.ValoreNuovo
            e.ConsentiModifica = True
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' This is the second stage: it only redraws, because the value was already stored by the
    ''' Changing handler. It has no m_evoff check, so it also redraws during programmatic updates.
    ''' </summary>
    Private Sub c_ntc08_gaG1f_ISNumTextChanged(sender As Object, e As EventArgs) Handles c_ntc08_gaG1f.ISNumTextChanged
        DisAggiorna(False)
    End Sub

    ''' <summary>
    ''' The same pattern for NormaNTC08FsAzG1s. Only the target property changes from field to
    ''' field.
    ''' </summary>
    Private Sub c_ntc08_gaG1s_ISNumTextChanging(ByVal sender As Object, ByVal e As CtrNumero.ISNumTextChangingEventArgs) Handles c_ntc08_gaG1s.ISNumTextChanging
        If m_evoff Then Exit Sub
        Try
            _database.Modello.Dati.NormaNTC08FsAzG1s = e.ValoreNuovo
            e.ConsentiModifica = True
        Catch ex As Exception
        End Try
    End Sub
    Private Sub c_ntc08_gaG1s_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_ntc08_gaG1s.ISNumTextChanged
        DisAggiorna(False)
    End Sub

    ''' <summary>
    ''' The same pattern for NormaNTC08FsMatFi.
    ''' </summary>
    Private Sub c_ntc08_gfi_ISNumTextChanging(sender As Object, e As CtrNumero.ISNumTextChangingEventArgs) Handles c_ntc08_gfi.ISNumTextChanging
        If m_evoff Then Exit Sub
        Try
            _database.Modello.Dati.NormaNTC08FsMatFi = e.ValoreNuovo
            e.ConsentiModifica = True
        Catch ex As Exception
        End Try
    End Sub
    Private Sub c_ntc08_gfi_ISNumTextChanged(sender As Object, e As EventArgs) Handles c_ntc08_gfi.ISNumTextChanged
        DisAggiorna(False)
    End Sub

    ''' <summary>
    ''' The same pattern for NormaNTC08FsMatCoe.
    ''' </summary>
    Private Sub c_ntc08_gcoe_ISNumTextChanging(sender As Object, e As CtrNumero.ISNumTextChangingEventArgs) Handles c_ntc08_gcoe.ISNumTextChanging
        If m_evoff Then Exit Sub
        Try
            _database.Modello.Dati.NormaNTC08FsMatCoe = e.ValoreNuovo
            e.ConsentiModifica = True
        Catch ex As Exception
        End Try
    End Sub
    Private Sub c_ntc08_gcoe_ISNumTextChanged(sender As Object, e As EventArgs) Handles c_ntc08_gcoe.ISNumTextChanged
        DisAggiorna(False)
    End Sub

    ''' <summary>
    ''' The same pattern for NormaNTC08FsMatSu.
    ''' </summary>
    Private Sub c_ntc08_gsu_ISNumTextChanging(ByVal sender As Object, ByVal e As CtrNumero.ISNumTextChangingEventArgs) Handles c_ntc08_gsu.ISNumTextChanging
        If m_evoff Then Exit Sub
        Try
            _database.Modello.Dati.NormaNTC08FsMatSu = e.ValoreNuovo
            e.ConsentiModifica = True
        Catch ex As Exception
        End Try
    End Sub
    Private Sub c_ntc08_gsu_ISNumTextChanged(sender As Object, e As EventArgs) Handles c_ntc08_gsu.ISNumTextChanged
        DisAggiorna(False)
    End Sub

    ''' <summary>
    ''' The same pattern for NormaNTC08FsMatGt.
    ''' </summary>
    Private Sub c_ntc08_ggt_ISNumTextChanging(ByVal sender As Object, ByVal e As CtrNumero.ISNumTextChangingEventArgs) Handles c_ntc08_ggt.ISNumTextChanging
        If m_evoff Then Exit Sub
        Try
            _database.Modello.Dati.NormaNTC08FsMatGt = e.ValoreNuovo
            e.ConsentiModifica = True
        Catch ex As Exception
        End Try
    End Sub
    Private Sub c_ntc08_ggt_ISNumTextChanged(sender As Object, e As EventArgs) Handles c_ntc08_ggt.ISNumTextChanged
        DisAggiorna(False)
    End Sub

    ''' <summary>
    ''' The same pattern for NormaNTC08FsResCPo.
    ''' </summary>
    Private Sub c_ntc08_gRcp_ISNumTextChanging(ByVal sender As Object, ByVal e As CtrNumero.ISNumTextChangingEventArgs) Handles c_ntc08_gRcp.ISNumTextChanging
        If m_evoff Then Exit Sub
        Try
            _database.Modello.Dati.NormaNTC08FsResCPo = e.ValoreNuovo
            e.ConsentiModifica = True
        Catch ex As Exception
        End Try
    End Sub
    Private Sub c_ntc08_gRcp_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_ntc08_gRcp.ISNumTextChanged
        DisAggiorna(False)
    End Sub

    ''' <summary>
    ''' The same pattern for NormaNTC08FsResSco.
    ''' </summary>
    Private Sub c_ntc08_gRsc_ISNumTextChanging(sender As Object, e As CtrNumero.ISNumTextChangingEventArgs) Handles c_ntc08_gRsc.ISNumTextChanging
        If m_evoff Then Exit Sub
        Try
            _database.Modello.Dati.NormaNTC08FsResSco = e.ValoreNuovo
            e.ConsentiModifica = True
        Catch ex As Exception
        End Try
    End Sub
    Private Sub c_ntc08_gRsc_ISNumTextChanged(sender As Object, e As EventArgs) Handles c_ntc08_gRsc.ISNumTextChanged
        DisAggiorna(False)
    End Sub

    ' Parametro sismico Kh
    Private Sub c_ntc08_kh_ISNumTextChanging(sender As Object, e As CtrNumero.ISNumTextChangingEventArgs) Handles c_ntc08_kh.ISNumTextChanging
        ' The value is stored as typed, with no unit conversion, unlike the ag value set through
        ' the suggestion dialog.
        If m_evoff Then Exit Sub
        Try
            _database.Modello.Dati.NormaNTC08SismaKh = e.ValoreNuovo
            e.ConsentiModifica = True
        Catch ex As Exception
        End Try
    End Sub
    Private Sub c_ntc08_kh_ISNumTextChanged(sender As Object, e As EventArgs) Handles c_ntc08_kh.ISNumTextChanged
        DisAggiorna(False)
    End Sub

    ' Suggerimento coefficienti parziali
    Private Sub c_ntc08_sugg_Click(sender As Object, e As System.EventArgs) Handles c_ntc08_sugg.Click
        ' Opens the coefficient dialog modally and, only on OK, lets the model apply a preset
        ' chosen by approach (1 or 2), combination (1 or 2) and whether seismic action is active.
        ' The combination is read only under approach 1. For example, approach 1, combination 2
        ' with seismic action calls DatiNTC08ImpostaSluSismaAppr1Comb2, and approach 2 ignores the
        ' combination. Any other number matches no Case, so the model is left unchanged without
        ' notice.
        Dim dc As New DlgCoefNTC08
        Dim ret As DialogResult
        ret = dc.ShowDialog(Me)
        If ret = DialogResult.OK Then
            Try
                Dim newnp As Integer = dc.NTC08Approccio
                Dim newnc As Integer = dc.NTC08Combinazione
                If dc.NTC08SismaAttivo Then
                    ' Topographic and subsoil categories, Fo and ag are read only on the seismic
                    ' path; the non-seismic presets take no arguments.
                    Dim newct As OmniaIS.NorNTC14gen08.CategoriaTopografica = dc.NTC08CategoriaTopografica
                    Dim newcs As OmniaIS.NorNTC14gen08.CategoriaSottosuolo = dc.NTC08CategoriaSottosuolo
                    Dim newFo As Double = dc.NTC08SismaFo
                    ' The dialog supplies ag in m/s², and it is converted to g before being passed
                    ' to the seismic presets.
                    Dim newag As Double = Units.ConvertiAccelerazione(dc.NTC08SismaAg, Units.UnitaAccelerazione.ms2, Units.UnitaAccelerazione.g)
                    Select Case newnp
                        Case 1
                            Select Case newnc
                                Case 1
                                    _database.Modello.Dati.DatiNTC08ImpostaSluSismaAppr1Comb1(newct, newcs, newFo, newag)
                                Case 2
                                    _database.Modello.Dati.DatiNTC08ImpostaSluSismaAppr1Comb2(newct, newcs, newFo, newag)
                            End Select
                        Case 2
                            _database.Modello.Dati.DatiNTC08ImpostaSluSismaAppr2(newct, newcs, newFo, newag)
                    End Select
                Else
                    Select Case newnp
                        Case 1
                            Select Case newnc
                                Case 1
                                    _database.Modello.Dati.DatiNTC08ImpostaSluAppr1Comb1()
                                Case 2
                                    _database.Modello.Dati.DatiNTC08ImpostaSluAppr1Comb2()
                            End Select
                        Case 2
                            _database.Modello.Dati.DatiNTC08ImpostaSluAppr2()
                    End Select
                End If
            Catch ex As Exception
            End Try
        End If
        ' The dialog is disposed whatever the result. The form is then rebuilt from the model with
        ' m_evoff True, so the refreshed fields do not echo back. The refresh also runs after
        ' Cancel. DisAggiorna is called with True here, while the single-field handlers pass
        ' False.
        dc.Dispose()
        Me.m_evoff = True
        CtrlAggiorna()
        DisAggiorna(True)
        Me.m_evoff = False
    End Sub

#End Region

#Region "CONTROLLI DEI CAMPI DI INPUT - Metodo fattori di sisma"

    ''' <summary>
    ''' CheckedChanged fires both on the button being cleared and on the one being selected. The
    ''' Checked test makes only the newly selected button write MetodoSisma and redraw, once per
    ''' change.
    ''' </summary>
    Private Sub c_msi_met0_CheckedChanged(sender As Object, e As System.EventArgs) Handles c_msi_met0.CheckedChanged
        If m_evoff Then Exit Sub
        If c_msi_met0.Checked Then
            _database.Modello.Dati.MetodoSisma = OmniaIS.Geo.MCalFondSupFattoriSisma.FsSimp
            DisAggiorna(False)
        End If
    End Sub

    ''' <summary>
    ''' Selects the NTC 14 simplified factors.
    ''' </summary>
    Private Sub c_msi_met1_CheckedChanged(sender As Object, e As System.EventArgs) Handles c_msi_met1.CheckedChanged
        If m_evoff Then Exit Sub
        If c_msi_met1.Checked Then
            _database.Modello.Dati.MetodoSisma = OmniaIS.Geo.MCalFondSupFattoriSisma.FsSimpNTC14
            DisAggiorna(False)
        End If
    End Sub

    ''' <summary>
    ''' Selects the Eurocode 8 factors.
    ''' </summary>
    Private Sub c_msi_met2_CheckedChanged(sender As Object, e As System.EventArgs) Handles c_msi_met2.CheckedChanged
        If m_evoff Then Exit Sub
        If c_msi_met2.Checked Then
            _database.Modello.Dati.MetodoSisma = OmniaIS.Geo.MCalFondSupFattoriSisma.FsEurocodice8
            DisAggiorna(False)
        End If
    End Sub

#End Region

#Region "CONTROLLI DEL MENU PRINCIPALE"

    ''' <summary>
    ''' Menu items delegate to the same Ctrl* routines as the toolbar buttons, so behaviour lives in
    ''' those routines only.
    ''' </summary>
    Private Sub c_menu_file_nuovo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_menu_file_nuovo.Click
        CtrlNuovoFile()
    End Sub

    Private Sub c_menu_file_apri_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_menu_file_apri.Click
        CtrlApriFile()
    End Sub

    Private Sub c_menu_file_salva_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_menu_file_salva.Click
        CtrlSalvaFile()
    End Sub

    Private Sub c_menu_file_salva_cn_Click(sender As Object, e As System.EventArgs) Handles c_menu_file_salva_cn.Click
        CtrlSalvaFileConNome()
    End Sub

    Private Sub c_menu_file_crearel_Click(sender As Object, e As System.EventArgs) Handles c_menu_file_crearel.Click
        CtrlSalvaRelazione()
    End Sub

    Private Sub c_menu_file_stampa_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_menu_file_stampa.Click
        CtrlStampa()
    End Sub

    Private Sub c_menu_file_antestam_Click(sender As Object, e As System.EventArgs) Handles c_menu_file_antestam.Click
        CtrlAnteprimaStampa()
    End Sub

    Private Sub c_menu_file_impdoltrv_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_menu_file_impdoltrv.Click
        CtrlImportaDolmenTrv()
    End Sub


    ''' <summary>
    ''' Closing goes through the form's normal Close path, so any closing handlers of the form still
    ''' run.
    ''' </summary>
    Private Sub c_menu_file_esci_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_menu_file_esci.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' The paste item is enabled again each time the menu opens, based on whether
    ''' AppuntiRecuperabili reports clipboard data that can be recovered.
    ''' </summary>
    Private Sub c_menu_mod_DropDownOpening(sender As Object, e As System.EventArgs) Handles c_menu_mod.DropDownOpening
        c_menu_mod_incollamod.Enabled = AppuntiRecuperabili()
    End Sub

    ''' <summary>
    ''' Copy and paste share CtrlAppuntiCopia and CtrlAppuntiIncolla with the toolbar buttons.
    ''' </summary>
    Private Sub c_menu_mod_copiamod_Click(sender As Object, e As System.EventArgs) Handles c_menu_mod_copiamod.Click
        CtrlAppuntiCopia()
    End Sub

    Private Sub c_menu_mod_incollamod_Click(sender As Object, e As System.EventArgs) Handles c_menu_mod_incollamod.Click
        CtrlAppuntiIncolla()
    End Sub

    ''' <summary>
    ''' Imports a stratigraphy that the user picks from the local list into the model. Nothing means
    ''' no choice was made; the Exit Sub inside Try then also skips the refresh. A failure is shown
    ''' in a message box, after which the refresh below still runs.
    ''' </summary>
    Private Sub c_menu_mod_tefimp_Click(sender As Object, e As System.EventArgs) Handles c_menu_mod_tefimp.Click
        Try
            Dim clsel As CtlStratigrafia = g_dp.CtlStratigrafiaScegliLocale()
            If clsel Is Nothing Then Exit Sub
            _database.Modello.Dati.StrCopiaDatiCtl(clsel)
        Catch eco As Exception
            MessageBox.Show(eco.Message, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' The controls are refreshed with m_evoff set because the imported data replaces the field
        ' values shown.
        Me.m_evoff = True
        CtrlAggiorna()
        DisAggiorna(False)
        Me.m_evoff = False
    End Sub

    ''' <summary>
    ''' Exports a copy of the current stratigraphy into the local list. No refresh follows, because
    ''' the form's fields are not updated here.
    ''' </summary>
    Private Sub c_menu_mod_tefesp_Click(sender As Object, e As System.EventArgs) Handles c_menu_mod_tefesp.Click
        Try
            Dim clsel As CtlStratigrafia = _database.Modello.Dati.StrCopiaDatiCtl()
            g_dp.CtlStratigrafiaAggiungiLocale(clsel)
        Catch eco As Exception
            MessageBox.Show(eco.Message, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' The undo items are enabled only while the queue holds at least one command (Numero &gt; 0).
    ''' </summary>
    Private Sub c_menu_imp_DropDownOpening(sender As Object, e As System.EventArgs) Handles c_menu_imp.DropDownOpening
        If Me.c_cmd_coda.Numero > 0 Then
            Me.c_menu_imp_cmdannult.Enabled = True
            Me.c_menu_imp_cmdanntut.Enabled = True
        Else
            Me.c_menu_imp_cmdannult.Enabled = False
            Me.c_menu_imp_cmdanntut.Enabled = False
        End If
    End Sub

    Private Sub c_menu_imp_opzioni_Click(sender As Object, e As System.EventArgs) Handles c_menu_imp_opzioni.Click
        CtrlOpzioni()
    End Sub

    Private Sub c_menu_imp_opzrel_Click(sender As Object, e As System.EventArgs) Handles c_menu_imp_opzrel.Click
        CtrlOpzioniRelazione()
    End Sub

    ''' <summary>
    ''' Numero is checked again on click, so the queue is never asked to cancel when empty. This
    ''' item acts on the last command only, through ChiudiOAnnulla; the next item clears the whole
    ''' queue through AnnullaTutto.
    ''' </summary>
    Private Sub c_menu_imp_cmdannult_Click(sender As Object, e As System.EventArgs) Handles c_menu_imp_cmdannult.Click
        If Me.c_cmd_coda.Numero > 0 Then
            Me.c_cmd_coda.ChiudiOAnnulla(True)
        End If
    End Sub

    Private Sub c_menu_imp_cmdanntut_Click(sender As Object, e As System.EventArgs) Handles c_menu_imp_cmdanntut.Click
        If Me.c_cmd_coda.Numero > 0 Then
            Me.c_cmd_coda.AnnullaTutto(True)
        End If
    End Sub

    Private Sub c_menu_info_manu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_menu_info_manu.Click
        g_dp.ApriManualePDF()
    End Sub

    Private Sub c_menu_info_cont_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_menu_info_cont.Click
        ' A fixed program description is passed to the shared information dialog along with the
        ' form as owner.
        Dim par As String = "Calcolo della capacità portante per fondazioni superficiali in condizioni drenate e non drenate."
        g_dp.ApriInformazioni(par, Me)
    End Sub

    Private Sub c_menu_info_ifas_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_menu_info_ifas.Click
        ' SalvaFile is passed as a delegate, together with c_salvafile, so the support dialog can
        ' save the current model before sending.
        g_dp.ApriInvioEMailPerAssistenza(Me, c_salvafile, AddressOf SalvaFile)
    End Sub

#End Region

#Region "CONTROLLI DELLA TOOLBAR PRINCIPALE"

    ''' <summary>
    ''' Toolbar buttons repeat the menu commands through the same routines.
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

    Private Sub c_tool_copia_Click(sender As System.Object, e As System.EventArgs) Handles c_tool_copia.Click
        CtrlAppuntiCopia()
    End Sub

    Private Sub c_tool_incolla_Click(sender As System.Object, e As System.EventArgs) Handles c_tool_incolla.Click
        CtrlAppuntiIncolla()
    End Sub

    ''' <summary>
    ''' The toolbar info button opens the PDF manual, like the manual menu item, not the information
    ''' dialog.
    ''' </summary>
    Private Sub c_tool_info_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tool_info.Click
        g_dp.ApriManualePDF()
    End Sub

#End Region

#Region "CONTROLLI DELLA LINEA DI COMANDO"

    ''' <summary>
    ''' Every key goes to the command queue together with the current line text, and the queue
    ''' decides how to interpret it.
    ''' </summary>
    Private Sub c_tool_inp_txt_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tool_inp_txt.KeyDown
        If m_evoff Then Exit Sub
        c_cmd_coda.DatiKeyDown(sender, e, c_tool_inp_txt.Text)
    End Sub

    Private Sub c_tool_inp_txt_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles c_tool_inp_txt.KeyPress
        If m_evoff Then Exit Sub
        ' Character 27 is Escape. Escape closes or cancels the active command, and only when a
        ' command is queued.
        If (Asc(e.KeyChar) = 27) Then
            If (Me.c_cmd_coda.Numero > 0) Then
                Me.c_cmd_coda.ChiudiOAnnulla(True)
            End If
        End If
    End Sub

#End Region

#Region "CONTROLLI DEL CAD"

    ''' <summary>
    ''' The CAD menu items are updated with m_evoff set, so the check and text changes made there do
    ''' not trigger the grid handlers below.
    ''' </summary>
    Private Sub c_cmcad_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles c_cmcad.Opening
        If m_evoff Then Exit Sub
        Me.m_evoff = True
        CtrlAggiornaMenuCad()
        Me.m_evoff = False
    End Sub

    ''' <summary>
    ''' Optimize, zoom and pan run as queued commands on c_cad, so they take part in the command
    ''' line and the undo items.
    ''' </summary>
    Private Sub c_cmcad_ott_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cmcad_ott.Click
        If m_evoff Then Exit Sub
        c_cmd_coda.Avvia(New AppComandiStandard.CadOttimizza(c_cad))
    End Sub

    ''' <summary>
    ''' Redraw calls Disegna directly instead of queueing a command, with m_evoff set during the
    ''' call.
    ''' </summary>
    Private Sub c_cmcad_rid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cmcad_rid.Click
        If m_evoff Then Exit Sub
        Me.m_evoff = True
        Disegna(False)
        Me.m_evoff = False
    End Sub

    Private Sub c_cmcad_zoomin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cmcad_zoomin.Click
        If m_evoff Then Exit Sub
        c_cmd_coda.Avvia(New AppComandiStandard.CadZoomIn(c_cad))
    End Sub

    Private Sub c_cmcad_zoomout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cmcad_zoomout.Click
        If m_evoff Then Exit Sub
        c_cmd_coda.Avvia(New AppComandiStandard.CadZoomOut(c_cad))
    End Sub

    Private Sub c_cmcad_tra_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cmcad_tra.Click
        If m_evoff Then Exit Sub
        c_cmd_coda.Avvia(New AppComandiStandard.CadPan(c_cad))
    End Sub

    ''' <summary>
    ''' The grid check box and its four text boxes all call CtrlAttivaTrappolaDaMenu. The text boxes
    ''' call it on every text change, so each keystroke reapplies the grid settings.
    ''' </summary>
    Private Sub c_cmcad_gri_CheckedChanged(sender As Object, e As System.EventArgs) Handles c_cmcad_gri.CheckedChanged
        If m_evoff Then Exit Sub
        Me.m_evoff = True
        CtrlAttivaTrappolaDaMenu()
        Me.m_evoff = False
    End Sub

    Private Sub c_cmcad_grix_TextChanged(sender As Object, e As System.EventArgs) Handles c_cmcad_grix.TextChanged
        If m_evoff Then Exit Sub
        Me.m_evoff = True
        CtrlAttivaTrappolaDaMenu()
        Me.m_evoff = False
    End Sub

    Private Sub c_cmcad_griy_TextChanged(sender As Object, e As System.EventArgs) Handles c_cmcad_griy.TextChanged
        If m_evoff Then Exit Sub
        Me.m_evoff = True
        CtrlAttivaTrappolaDaMenu()
        Me.m_evoff = False
    End Sub

    Private Sub c_cmcad_grix0_TextChanged(sender As Object, e As System.EventArgs) Handles c_cmcad_grix0.TextChanged
        If m_evoff Then Exit Sub
        Me.m_evoff = True
        CtrlAttivaTrappolaDaMenu()
        Me.m_evoff = False
    End Sub

    Private Sub c_cmcad_griy0_TextChanged(sender As Object, e As System.EventArgs) Handles c_cmcad_griy0.TextChanged
        If m_evoff Then Exit Sub
        Me.m_evoff = True
        CtrlAttivaTrappolaDaMenu()
        Me.m_evoff = False
    End Sub

#End Region

#Region "CONTROLLI DEI COMANDI IN CODA"

    ''' <summary>
    ''' After any command runs, the whole form is refreshed from the model with m_evoff set, so the
    ''' updated fields do not feed back into it.
    ''' </summary>
    Private Sub c_cmd_coda_IsCmdEseguito(ByVal sender As System.Object, ByVal e As OmniaIS.AppCodaComandi.AppComandoEventArgs) Handles c_cmd_coda.IsCmdEseguito
        If m_evoff Then Exit Sub
        Me.m_evoff = True
        CtrlAggiorna()
        DisAggiorna(False)
        Me.m_evoff = False
    End Sub

    ''' <summary>
    ''' Updates the command-line prompt. An empty title and an empty text together mean no prompt,
    ''' so the label shows a default message and the input is cleared. Otherwise the prompt is shown
    ''' and the existing text is selected, so typing replaces it.
    ''' </summary>
    Private Sub c_cmd_coda_IsCmdRichiesta(ByVal sender As Object, ByVal e As AppCodaComandi.AppRichiestaEventArgs) Handles c_cmd_coda.IsCmdRichiesta
        If m_evoff Then Exit Sub
        Me.m_evoff = True
        If e.Titolo = String.Empty AndAlso e.Testo = String.Empty Then
            Me.c_tool_inp_lab.Text = "Nessun comando attivo."
            Me.c_tool_inp_txt.Text = String.Empty
        Else
            Me.c_tool_inp_lab.Text = e.Testo
            Me.c_tool_inp_txt.SelectAll()
        End If
        ' The prompt bar is shown and focused only while the queue holds a command, and hidden
        ' when it is empty.
        If Me.c_cmd_coda.Numero > 0 Then
            Me.c_tool_inp_lab.Visible = True
            Me.c_tool_inp_txt.Visible = True
            Me.c_tool_inp_txt.Focus()
        Else
            Me.c_tool_inp_lab.Visible = False
            Me.c_tool_inp_txt.Visible = False
        End If
        Me.m_evoff = False
    End Sub

#End Region

End Class
