' Connects the form's menus, toolbar buttons, drawing context menu and command-queue events to the
' form's Ctrl* routines and drawing calls. Menu and toolbar items that do the same job call the
' same routine, so both entry points behave alike. The calculation-method options write the chosen
' method into m_db.Modello.Dati.MetCalc and then call DisAggiorna. The pan, zoom and optimize
' items start commands on c_cmd_coda, and that queue's IsCmdEseguito and IsCmdRichiesta events
' refresh the form and the command input strip. Every handler shares the m_evoff flag with the
' rest of the form.
Imports OmniaIS
Imports OmniaIS.Extensions
Imports OmniaIS.Deleg
Imports OmniaIS.ProGeo
Imports OmniaIS.ProGeo.ModCedoEdo
Imports OmniaIS.ProGeo.DBCedoEdo

Partial Public Class CedoEdoForm
    Inherits System.Windows.Forms.Form

#Region "Variabili"

    '*******************************************
    'FLAG
    ''' <summary>
    ''' Every handler that tests m_evoff returns at once while it is True. Handlers that change
    ''' controls or redraw set it first and clear it afterwards, so the CheckedChanged and
    ''' TextChanged events raised by those changes do not run their own handlers again.
    ''' </summary>
    Private Sub c_mvMCalc1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_mvMCalc1.CheckedChanged

        If m_evoff Then Return
        ' Unchecking the previous option also raises CheckedChanged, but the Checked test skips
        ' it, so MetCalc is written once for each switch.
        If c_mvMCalc1.Checked Then

            ' MetCalc is stored before DisAggiorna(False) runs, so that call sees the newly chosen
            ' method.
            m_db.Modello.Dati.MetCalc = ModMetodo.MetodoEdoTerzaglTab
            DisAggiorna(False)

        End If

    End Sub

    ''' <summary>
    ''' Same pattern as c_mvMCalc1, selecting MetodoEdoSchmert.
    ''' </summary>
    Private Sub c_mvMCalc2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_mvMCalc2.CheckedChanged

        If m_evoff Then Return
        If c_mvMCalc2.Checked Then

            m_db.Modello.Dati.MetCalc = ModMetodo.MetodoEdoSchmert
            DisAggiorna(False)

        End If

    End Sub

    ''' <summary>
    ''' Same pattern, selecting MetodoEdoBurBur.
    ''' </summary>
    Private Sub c_mvMCalc3_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles c_mvMCalc3.CheckedChanged

        If m_evoff Then Return
        If c_mvMCalc3.Checked Then

            m_db.Modello.Dati.MetCalc = ModMetodo.MetodoEdoBurBur
            DisAggiorna(False)

        End If

    End Sub

    ''' <summary>
    ''' Same pattern, selecting MetodoEdoTerzaglTer.
    ''' </summary>
    Private Sub c_mvMCalc4_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles c_mvMCalc4.CheckedChanged

        If m_evoff Then Return
        If c_mvMCalc4.Checked Then

            m_db.Modello.Dati.MetCalc = ModMetodo.MetodoEdoTerzaglTer
            DisAggiorna(False)

        End If

    End Sub
#End Region

    ''' <summary>
    ''' File menu items delegate to the same Ctrl* routines as the toolbar buttons below, so
    ''' behaviour stays identical from either place.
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

    Private Sub c_menu_file_salva_cn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_menu_file_salva_cn.Click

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

        ' Close raises the form's normal closing events, so any close handling elsewhere in the
        ' form runs for this item too.
        Close()

    End Sub


    Private Sub c_menu_mod_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_menu_mod.DropDownOpening

        '*****************************************
        ' abilito o disabilito il comando incolla
        c_menu_mod_incollamod.Enabled = AppuntiRecuperabili()

    End Sub

    Private Sub c_menu_mod_copiamod_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_menu_mod_copiamod.Click

        CtrlAppuntiCopia()

    End Sub

    Private Sub c_menu_mod_incollamod_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_menu_mod_incollamod.Click

        CtrlAppuntiIncolla()

    End Sub

    Private Sub c_menu_imp_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_menu_imp.DropDownOpening

        ' Both undo items depend only on whether the command queue count is above zero; with
        ' nothing queued they are greyed out.
        If c_cmd_coda.Numero > 0 Then

            c_menu_imp_cmdannult.Enabled = True
            c_menu_imp_cmdanntut.Enabled = True

        Else

            c_menu_imp_cmdannult.Enabled = False
            c_menu_imp_cmdanntut.Enabled = False

        End If

    End Sub

    Private Sub c_menu_imp_opzioni_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_menu_imp_opzioni.Click

        CtrlOpzioni()

    End Sub

    Private Sub c_menu_imp_opzrel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_menu_imp_opzrel.Click

        CtrlOpzioniRelazione()

    End Sub

    Private Sub c_menu_imp_cmdannult_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_menu_imp_cmdannult.Click

        ' The count is checked again because the enabled state is only refreshed when the menu
        ' opens, and a command may have ended since then.
        If c_cmd_coda.Numero > 0 Then
            c_cmd_coda.ChiudiOAnnulla(True)
        End If

    End Sub

    Private Sub c_menu_imp_cmdanntut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_menu_imp_cmdanntut.Click

        ' Guarded the same way as the single undo item above; AnnullaTutto is reached only with a
        ' non-empty queue.
        If c_cmd_coda.Numero > 0 Then
            c_cmd_coda.AnnullaTutto(True)
        End If

    End Sub

    Private Sub c_menu_info_manu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_menu_info_manu.Click

        ' Same manual file as the toolbar info button, so both open the same document.
        g_dp.ApriManualePDF("pg_cde_manuale.pdf")

    End Sub

    Private Sub c_menu_info_cont_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_menu_info_cont.Click

        Dim des As String = "Calcolo di cedimenti edometrici per fondazione rettangolare su stratigrafia eterogenea."
        g_dp.ApriInformazioni(des, Me)

    End Sub

    Private Sub c_menu_info_ifas_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_menu_info_ifas.Click

        ' SalvaFile is wrapped in a SubStr delegate and passed with c_salvafile, which lets g_dp
        ' call back into the form's own save routine.
        g_dp.ApriInvioEMailPerAssistenza(Me, c_salvafile, New SubStr(AddressOf SalvaFile))

    End Sub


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

        g_dp.ApriManualePDF("pg_cde_manuale.pdf")

    End Sub

    Private Sub c_tool_inp_txt_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tool_inp_txt.KeyDown

        If m_evoff Then Return 'se true ritorno senza fare niente
        ' The text box's current content is passed with the key event, so the queue can read the
        ' typed value.
        c_cmd_coda.DatiKeyDown(sender, e, c_tool_inp_txt.Text)

    End Sub

    Private Sub c_tool_inp_txt_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles c_tool_inp_txt.KeyPress

        If m_evoff Then Return 'se true ritorno senza fare niente

        ' Character code 27 is Escape; it closes or cancels the active command only while the
        ' queue holds one.
        If Asc(e.KeyChar) = 27 AndAlso c_cmd_coda.Numero > 0 Then c_cmd_coda.ChiudiOAnnulla(True)

    End Sub

#Region "MiniTool"

    Private Sub c_cmcad_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles c_cmcad.Opening

        If m_evoff Then Return 'se true ritorno senza fare niente

        ' The flag stays raised while CtrlAggiornaMenuCad sets the grid check box and text boxes,
        ' so their CheckedChanged and TextChanged handlers below skip those programmatic changes.
        m_evoff = True

        CtrlAggiornaMenuCad()

        m_evoff = False

    End Sub

    Private Sub c_cmcad_ott_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cmcad_ott.Click

        If m_evoff Then Return 'se true ritorno senza fare niente

        ' Each view command is built around c_cad and handed to the queue, which then raises
        ' IsCmdEseguito so the form refreshes.
        c_cmd_coda.Avvia(New AppComandiStandard.CadOttimizza(c_cad))

    End Sub

    Private Sub c_cmcad_rid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cmcad_rid.Click

        If m_evoff Then Return 'se true ritorno senza fare niente

        ' Unlike zoom and pan, this redraw is called directly and not routed through the command
        ' queue.
        m_evoff = True
        Disegna(False)
        m_evoff = False

    End Sub

    Private Sub c_cmcad_zoomin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cmcad_zoomin.Click

        If m_evoff Then Return 'se true ritorno senza fare niente

        c_cmd_coda.Avvia(New AppComandiStandard.CadZoomIn(c_cad))

    End Sub

    Private Sub c_cmcad_zoomout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cmcad_zoomout.Click

        If m_evoff Then Return 'se true ritorno senza fare niente

        c_cmd_coda.Avvia(New AppComandiStandard.CadZoomOut(c_cad))

    End Sub


    Private Sub c_cmcad_tra_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cmcad_tra.Click

        If m_evoff Then Return 'se true ritorno senza fare niente

        c_cmd_coda.Avvia(New AppComandiStandard.CadPan(c_cad))

    End Sub

#Region "Griglia"

    ''' <summary>
    ''' The grid check box and the four grid text boxes all run CtrlAttivaTrappolaDaMenu. The flag
    ''' keeps any control it writes back to from re-entering these handlers.
    ''' </summary>
    Private Sub c_cmcad_gri_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cmcad_gri.CheckedChanged

        If m_evoff Then Return
        m_evoff = True
        CtrlAttivaTrappolaDaMenu()
        m_evoff = False

    End Sub


    ''' <summary>
    ''' TextChanged fires on every edit, so the grid settings are re-applied after each keystroke
    ''' rather than only when editing ends.
    ''' </summary>
    Private Sub c_cmcad_grix_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cmcad_grix.TextChanged

        If m_evoff Then Return
        m_evoff = True
        CtrlAttivaTrappolaDaMenu()
        m_evoff = False

    End Sub

    Private Sub c_cmcad_griy_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cmcad_griy.TextChanged

        If m_evoff Then Return
        m_evoff = True
        CtrlAttivaTrappolaDaMenu()
        m_evoff = False

    End Sub

    Private Sub c_cmcad_grix0_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cmcad_grix0.TextChanged

        If m_evoff Then Return
        m_evoff = True
        CtrlAttivaTrappolaDaMenu()
        m_evoff = False

    End Sub

    Private Sub c_cmcad_griy0_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cmcad_griy0.TextChanged

        If m_evoff Then Return
        m_evoff = True
        CtrlAttivaTrappolaDaMenu()
        m_evoff = False

    End Sub

#End Region 'Griglia

#End Region 'MiniTool

    Private Sub c_cmd_coda_IsCmdEseguito(ByVal sender As Object, ByVal e As AppCodaComandi.AppComandoEventArgs) Handles c_cmd_coda.IsCmdEseguito

        If m_evoff Then Return
        m_evoff = True
        ' The form's controls are updated through CtrlAggiorna before DisAggiorna(False), so the
        ' follow-up call works from the updated state.
        CtrlAggiorna()
        DisAggiorna(False)
        m_evoff = False

    End Sub

    Private Sub c_cmd_coda_IsCmdRichiesta(ByVal sender As Object, ByVal e As AppCodaComandi.AppRichiestaEventArgs) Handles c_cmd_coda.IsCmdRichiesta

        If m_evoff Then Return
        m_evoff = True

        ' Title and text both empty means no request is pending, so the placeholder message is
        ' shown and any leftover input is cleared; e.Titolo is only used in this test and never
        ' displayed.
        If e.Titolo = String.Empty AndAlso e.Testo = String.Empty Then

            c_tool_inp_lab.Text = "Nessun comando attivo."
            c_tool_inp_txt.Text = String.Empty

        Else

            c_tool_inp_lab.Text = e.Testo
            ' Selecting the existing text means the next keystroke replaces the previous entry
            ' instead of appending to it.
            c_tool_inp_txt.SelectAll()

        End If

        ' Visibility depends on the queue count, not on the request text. Focus moves to the text
        ' box so the user can type the requested value immediately.
        If c_cmd_coda.Numero > 0 Then

            c_tool_inp_lab.Visible = True
            c_tool_inp_txt.Visible = True

            c_tool_inp_txt.Focus()

        Else

            c_tool_inp_lab.Visible = False
            c_tool_inp_txt.Visible = False

        End If

        ' The flag is cleared only after the label and text box are updated, so their changes here
        ' never reach the handlers above.
        m_evoff = False

    End Sub

End Class
