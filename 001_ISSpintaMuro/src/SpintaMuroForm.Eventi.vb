' Routes user input on the form into the model at m_db.Modello.Dati and calls DisAggiorna(False)
' after each change. Numeric fields work in two steps: the ISNumTextChanging handler tries to
' store e.ValoreNuovo in the model and sets e.ConsentiModifica only if that store succeeded, then
' the ISNumTextChanged handler calls DisAggiorna(False). Check boxes, radio groups and combo boxes
' write to the model and call DisAggiorna in a single handler. The shared flag m_evoff makes the
' model-writing handlers return early while it is True, so control values set in that state do not
' reach the model. Menu and toolbar items delegate to the form's Ctrl* methods, while the command
' line and the CAD context menu work through the command queue c_cmd_coda.
Imports OmniaIS

Partial Public Class SpintaMuroForm
    Inherits System.Windows.Forms.Form

#Region "PANNELLO DATI"


    ''' <summary>
    ''' Handler for c_tef_hv. As in every numeric pair in this file, the model write to
    ''' TeFAltezzaValle happens here, before the new text is accepted, and the matching Changed
    ''' handler runs after it.
    ''' </summary>
    Private Sub c_tef_hv_ISNumTextChanging(ByVal sender As Object, ByVal e As OmniaIS.CtrNumero.ISNumTextChangingEventArgs) Handles c_tef_hv.ISNumTextChanging
        ' While m_evoff is True the handler returns before touching e, so the model keeps its old
        ' value and e.ConsentiModifica keeps whatever value the control passed in.
        If m_evoff Then Exit Sub

        ' The Try covers both lines so that ConsentiModifica is set True only once the property
        ' setter has completed. If the assignment throws, the flag line is skipped and the empty
        ' Catch discards the exception.
        Try
            m_db.Modello.Dati.TeFAltezzaValle = e.ValoreNuovo
            e.ConsentiModifica = True
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Runs after the text has changed. It does not test m_evoff, so DisAggiorna(False) is called
    ''' even for changes made while the flag is set.
    ''' </summary>
    Private Sub c_tef_hv_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tef_hv.ISNumTextChanged
        DisAggiorna(False)
    End Sub

    ''' <summary>
    ''' Uses the same store-then-allow pattern for TeFAltezzaFaldaValle.
    ''' </summary>
    Private Sub c_tef_hfv_ISNumTextChanging(ByVal sender As Object, ByVal e As OmniaIS.CtrNumero.ISNumTextChangingEventArgs) Handles c_tef_hfv.ISNumTextChanging
        If m_evoff Then Exit Sub

        Try
            m_db.Modello.Dati.TeFAltezzaFaldaValle = e.ValoreNuovo
            e.ConsentiModifica = True
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Refresh step for the TeFAltezzaFaldaValle field, running after the text has changed.
    ''' </summary>
    Private Sub c_tef_hfv_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tef_hfv.ISNumTextChanged
        DisAggiorna(False)
    End Sub


    ''' <summary>
    ''' Check boxes have no Changing stage. The Checked state is copied directly into TeFAttivaQlim,
    ''' and DisAggiorna follows in the same handler.
    ''' </summary>
    Private Sub c_tef_avq_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tef_avq.CheckedChanged
        If m_evoff Then Exit Sub

        m_db.Modello.Dati.TeFAttivaQlim = c_tef_avq.Checked
        DisAggiorna(False)
    End Sub

    ''' <summary>
    ''' Mirrors the Qlim check box for TeFAttivaKp. Unchecking writes False just as checking writes
    ''' True, so the model always matches the box.
    ''' </summary>
    Private Sub c_tef_avp_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tef_avp.CheckedChanged
        If m_evoff Then Exit Sub

        m_db.Modello.Dati.TeFAttivaKp = c_tef_avp.Checked
        DisAggiorna(False)
    End Sub

    ''' <summary>
    ''' Stores TeFAttivaKpHmax. Nothing here reads TeFAttivaKp, so the value is stored whether or
    ''' not that check box is ticked.
    ''' </summary>
    Private Sub c_tef_avph_ISNumTextChanging(ByVal sender As Object, ByVal e As OmniaIS.CtrNumero.ISNumTextChangingEventArgs) Handles c_tef_avph.ISNumTextChanging
        If m_evoff Then Exit Sub

        Try
            m_db.Modello.Dati.TeFAttivaKpHmax = e.ValoreNuovo
            e.ConsentiModifica = True
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Refresh after TeFAttivaKpHmax has changed.
    ''' </summary>
    Private Sub c_tef_avph_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tef_avph.ISNumTextChanged
        DisAggiorna(False)
    End Sub

    ''' <summary>
    ''' Stores StrInclinazione from the c_i field. A rejected value leaves ConsentiModifica
    ''' untouched.
    ''' </summary>
    Private Sub c_i_ISNumTextChanging(ByVal sender As Object, ByVal e As OmniaIS.CtrNumero.ISNumTextChangingEventArgs) Handles c_i.ISNumTextChanging
        If m_evoff Then Exit Sub

        Try
            m_db.Modello.Dati.StrInclinazione = e.ValoreNuovo
            e.ConsentiModifica = True
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Refresh after StrInclinazione has changed.
    ''' </summary>
    Private Sub c_i_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_i.ISNumTextChanged
        DisAggiorna(False)
    End Sub

    ''' <summary>
    ''' Stores StrRappAttrito from the c_d field, using the same guard and Try as the other numeric
    ''' fields.
    ''' </summary>
    Private Sub c_d_ISNumTextChanging(ByVal sender As Object, ByVal e As OmniaIS.CtrNumero.ISNumTextChangingEventArgs) Handles c_d.ISNumTextChanging
        If m_evoff Then Exit Sub

        Try
            m_db.Modello.Dati.StrRappAttrito = e.ValoreNuovo
            e.ConsentiModifica = True
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Refresh after StrRappAttrito has changed.
    ''' </summary>
    Private Sub c_d_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_d.ISNumTextChanged
        DisAggiorna(False)
    End Sub


    ''' <summary>
    ''' The wall geometry fields start here. Each of the following Changing/Changed pairs writes
    ''' exactly one Mur* property of the model. This one writes MurAltezza.
    ''' </summary>
    Private Sub c_mur_alt_ISNumTextChanging(ByVal sender As Object, ByVal e As OmniaIS.CtrNumero.ISNumTextChangingEventArgs) Handles c_mur_alt.ISNumTextChanging
        If m_evoff Then Exit Sub

        Try
            m_db.Modello.Dati.MurAltezza = e.ValoreNuovo
            e.ConsentiModifica = True
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Refresh after MurAltezza has changed.
    ''' </summary>
    Private Sub c_mur_alt_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_mur_alt.ISNumTextChanged
        DisAggiorna(False)
    End Sub

    ''' <summary>
    ''' Writes MurBaseInf.
    ''' </summary>
    Private Sub c_mur_binf_ISNumTextChanging(ByVal sender As Object, ByVal e As OmniaIS.CtrNumero.ISNumTextChangingEventArgs) Handles c_mur_binf.ISNumTextChanging
        If m_evoff Then Exit Sub

        Try
            m_db.Modello.Dati.MurBaseInf = e.ValoreNuovo
            e.ConsentiModifica = True
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Refresh after MurBaseInf has changed.
    ''' </summary>
    Private Sub c_mur_binf_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_mur_binf.ISNumTextChanged
        DisAggiorna(False)
    End Sub

    ''' <summary>
    ''' Writes MurLunghezza.
    ''' </summary>
    Private Sub c_mur_lun_ISNumTextChanging(ByVal sender As Object, ByVal e As OmniaIS.CtrNumero.ISNumTextChangingEventArgs) Handles c_mur_lun.ISNumTextChanging
        If m_evoff Then Exit Sub

        Try
            m_db.Modello.Dati.MurLunghezza = e.ValoreNuovo
            e.ConsentiModifica = True
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Refresh after MurLunghezza has changed.
    ''' </summary>
    Private Sub c_mur_lun_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_mur_lun.ISNumTextChanged
        DisAggiorna(False)
    End Sub

    ''' <summary>
    ''' Writes MurAltezzaSuola.
    ''' </summary>
    Private Sub c_mur_hs_ISNumTextChanging(ByVal sender As Object, ByVal e As OmniaIS.CtrNumero.ISNumTextChangingEventArgs) Handles c_mur_hs.ISNumTextChanging
        If m_evoff Then Exit Sub

        Try
            m_db.Modello.Dati.MurAltezzaSuola = e.ValoreNuovo
            e.ConsentiModifica = True
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Refresh after MurAltezzaSuola has changed.
    ''' </summary>
    Private Sub c_mur_hs_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_mur_hs.ISNumTextChanged
        DisAggiorna(False)
    End Sub

    ''' <summary>
    ''' Writes MurSuolaMonte, the uphill counterpart of the MurSuolaValle field below.
    ''' </summary>
    Private Sub c_mur_sm_ISNumTextChanging(ByVal sender As Object, ByVal e As OmniaIS.CtrNumero.ISNumTextChangingEventArgs) Handles c_mur_sm.ISNumTextChanging
        If m_evoff Then Exit Sub

        Try
            m_db.Modello.Dati.MurSuolaMonte = e.ValoreNuovo
            e.ConsentiModifica = True
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Refresh after MurSuolaMonte has changed.
    ''' </summary>
    Private Sub c_mur_sm_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_mur_sm.ISNumTextChanged
        DisAggiorna(False)
    End Sub

    ''' <summary>
    ''' Writes MurSuolaValle.
    ''' </summary>
    Private Sub c_mur_sv_ISNumTextChanging(ByVal sender As Object, ByVal e As OmniaIS.CtrNumero.ISNumTextChangingEventArgs) Handles c_mur_sv.ISNumTextChanging
        If m_evoff Then Exit Sub

        Try
            m_db.Modello.Dati.MurSuolaValle = e.ValoreNuovo
            e.ConsentiModifica = True
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Refresh after MurSuolaValle has changed.
    ''' </summary>
    Private Sub c_mur_sv_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_mur_sv.ISNumTextChanged
        DisAggiorna(False)
    End Sub

    ''' <summary>
    ''' Writes MurIncliMonte. The downhill value is kept separately in MurIncliValle.
    ''' </summary>
    Private Sub c_mur_im_ISNumTextChanging(ByVal sender As Object, ByVal e As OmniaIS.CtrNumero.ISNumTextChangingEventArgs) Handles c_mur_im.ISNumTextChanging
        If m_evoff Then Exit Sub

        Try
            m_db.Modello.Dati.MurIncliMonte = e.ValoreNuovo
            e.ConsentiModifica = True
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Refresh after MurIncliMonte has changed.
    ''' </summary>
    Private Sub c_mur_im_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_mur_im.ISNumTextChanged
        DisAggiorna(False)
    End Sub

    ''' <summary>
    ''' Writes MurIncliValle.
    ''' </summary>
    Private Sub c_mur_iv_ISNumTextChanging(ByVal sender As Object, ByVal e As OmniaIS.CtrNumero.ISNumTextChangingEventArgs) Handles c_mur_iv.ISNumTextChanging
        If m_evoff Then Exit Sub

        Try
            m_db.Modello.Dati.MurIncliValle = e.ValoreNuovo
            e.ConsentiModifica = True
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Refresh after MurIncliValle has changed.
    ''' </summary>
    Private Sub c_mur_iv_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_mur_iv.ISNumTextChanged
        DisAggiorna(False)
    End Sub

    ''' <summary>
    ''' Writes MurGamma.
    ''' </summary>
    Private Sub c_mur_g_ISNumTextChanging(ByVal sender As Object, ByVal e As OmniaIS.CtrNumero.ISNumTextChangingEventArgs) Handles c_mur_g.ISNumTextChanging
        If m_evoff Then Exit Sub

        Try
            m_db.Modello.Dati.MurGamma = e.ValoreNuovo
            e.ConsentiModifica = True
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Refresh after MurGamma has changed.
    ''' </summary>
    Private Sub c_mur_g_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_mur_g.ISNumTextChanged
        DisAggiorna(False)
    End Sub

    ''' <summary>
    ''' Copies the check state into MurRuotaPiede on every toggle, then refreshes.
    ''' </summary>
    Private Sub c_mur_lrp_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_mur_lrp.CheckedChanged
        If m_evoff Then Exit Sub

        m_db.Modello.Dati.MurRuotaPiede = c_mur_lrp.Checked
        DisAggiorna(False)
    End Sub

    ''' <summary>
    ''' The four c_mcalc handlers act as a radio group that selects Metodo. CheckedChanged fires for
    ''' the button being cleared as well as the one being set, and the Checked test lets only the
    ''' newly selected button write and refresh. Example: moving from c_mcalc0 to c_mcalc1 fires
    ''' both handlers, but only c_mcalc1 writes Wood and calls DisAggiorna, so the refresh runs
    ''' once.
    ''' </summary>
    Private Sub c_mcalc0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_mcalc0.CheckedChanged
        If m_evoff Then Exit Sub

        If c_mcalc0.Checked Then
            m_db.Modello.Dati.Metodo = OmniaIS.ProGeo.ModSpintaMuro.ModMetodo.Coulomb
            DisAggiorna(False)
        End If

    End Sub

    ''' <summary>
    ''' Selects the Wood method, but only when this button becomes checked.
    ''' </summary>
    Private Sub c_mcalc1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_mcalc1.CheckedChanged
        If m_evoff Then Exit Sub

        If c_mcalc1.Checked Then
            m_db.Modello.Dati.Metodo = OmniaIS.ProGeo.ModSpintaMuro.ModMetodo.Wood
            DisAggiorna(False)
        End If
    End Sub

    ''' <summary>
    ''' Selects the Reimbert method, but only when this button becomes checked.
    ''' </summary>
    Private Sub c_mcalc2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_mcalc2.CheckedChanged
        If m_evoff Then Exit Sub

        If c_mcalc2.Checked Then
            m_db.Modello.Dati.Metodo = OmniaIS.ProGeo.ModSpintaMuro.ModMetodo.Reimbert
            DisAggiorna(False)
        End If
    End Sub

    ''' <summary>
    ''' Selects the Paoletti method, but only when this button becomes checked.
    ''' </summary>
    Private Sub c_mcalc3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_mcalc3.CheckedChanged
        If m_evoff Then Exit Sub

        If c_mcalc3.Checked Then
            m_db.Modello.Dati.Metodo = OmniaIS.ProGeo.ModSpintaMuro.ModMetodo.Paoletti
            DisAggiorna(False)
        End If
    End Sub

#End Region

#Region "PANNELLO NORME"

#Region "DM88"
    ''' <summary>
    ''' The DM88 coefficients follow the same numeric pattern. This handler writes
    ''' NormaDM88CoefMRib.
    ''' </summary>
    Private Sub c_dm88_cmr_ISNumTextChanging(ByVal sender As Object, ByVal e As OmniaIS.CtrNumero.ISNumTextChangingEventArgs) Handles c_dm88_cmr.ISNumTextChanging
        If m_evoff Then Exit Sub

        Try
            m_db.Modello.Dati.NormaDM88CoefMRib = e.ValoreNuovo
            e.ConsentiModifica = True
        Catch ex As Exception
        End Try
    End Sub

    Private Sub c_dm88_cmr_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_dm88_cmr.ISNumTextChanged
        DisAggiorna(False)
    End Sub

    ''' <summary>
    ''' Writes NormaDM88CoefHTra.
    ''' </summary>
    Private Sub c_dm88_cht_ISNumTextChanging(ByVal sender As Object, ByVal e As OmniaIS.CtrNumero.ISNumTextChangingEventArgs) Handles c_dm88_cht.ISNumTextChanging
        If m_evoff Then Exit Sub

        Try
            m_db.Modello.Dati.NormaDM88CoefHTra = e.ValoreNuovo
            e.ConsentiModifica = True
        Catch ex As Exception
        End Try
    End Sub

    Private Sub c_dm88_cht_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_dm88_cht.ISNumTextChanged
        DisAggiorna(False)
    End Sub

    ''' <summary>
    ''' Writes NormaDM88CoefQlim.
    ''' </summary>
    Private Sub c_dm88_qlim_ISNumTextChanging(ByVal sender As Object, ByVal e As OmniaIS.CtrNumero.ISNumTextChangingEventArgs) Handles c_dm88_qlim.ISNumTextChanging
        If m_evoff Then Exit Sub

        Try
            m_db.Modello.Dati.NormaDM88CoefQlim = e.ValoreNuovo
            e.ConsentiModifica = True
        Catch ex As Exception
        End Try
    End Sub

    Private Sub c_dm88_qlim_ISNumTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_dm88_qlim.ISNumTextChanged
        DisAggiorna(False)
    End Sub

    ''' <summary>
    ''' Writes NormaDM88PercMaxKp.
    ''' </summary>
    Private Sub c_dm88_ckp_ISNumTextChanging(ByVal sender As System.Object, ByVal e As OmniaIS.CtrNumero.ISNumTextChangingEventArgs) Handles c_dm88_ckp.ISNumTextChanging
        If m_evoff Then Exit Sub

        Try
            m_db.Modello.Dati.NormaDM88PercMaxKp = e.ValoreNuovo
            e.ConsentiModifica = True
        Catch ex As Exception
        End Try
    End Sub

    Private Sub c_dm88_ckp_ISNumTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_dm88_ckp.ISNumTextChanged
        DisAggiorna(False)
    End Sub

    ''' <summary>
    ''' Writes NormaDM88CoeIntSism.
    ''' </summary>
    Private Sub c_dm88_cis_ISNumTextChanging(ByVal sender As System.Object, ByVal e As OmniaIS.CtrNumero.ISNumTextChangingEventArgs) Handles c_dm88_cis.ISNumTextChanging
        If m_evoff Then Exit Sub

        Try
            m_db.Modello.Dati.NormaDM88CoeIntSism = e.ValoreNuovo
            e.ConsentiModifica = True
        Catch ex As Exception
        End Try
    End Sub

    Private Sub c_dm88_cis_ISNumTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_dm88_cis.ISNumTextChanged
        DisAggiorna(False)
    End Sub

#End Region

#Region "NTC08"

#Region "SISMA"
    ''' <summary>
    ''' Maps list position to zone, from index 0 as Zona1 up to index 3 as Zona4, so the item order
    ''' in c_ni_zn must match. Example: index 2 stores Zona3. Any other index, such as -1 when the
    ''' selection is cleared, matches no Case and leaves NormaItZona unchanged, yet DisAggiorna is
    ''' still called.
    ''' </summary>
    Private Sub c_ni_zn_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_ni_zn.SelectedIndexChanged
        If m_evoff Then Exit Sub

        Select Case c_ni_zn.SelectedIndex
            Case 0
                m_db.Modello.Dati.NormaItZona = NorOpcm3431.ZonaSismica.Zona1
            Case 1
                m_db.Modello.Dati.NormaItZona = NorOpcm3431.ZonaSismica.Zona2
            Case 2
                m_db.Modello.Dati.NormaItZona = NorOpcm3431.ZonaSismica.Zona3
            Case 3
                m_db.Modello.Dati.NormaItZona = NorOpcm3431.ZonaSismica.Zona4
        End Select
        DisAggiorna(False)
    End Sub

    ''' <summary>
    ''' Maps indexes 0 to 4 onto soil categories A to E, so index 3 stores D. An index outside that
    ''' range leaves NormaItSuolo as it was but still refreshes.
    ''' </summary>
    Private Sub c_ni_cs_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_ni_cs.SelectedIndexChanged
        If m_evoff Then Exit Sub

        Select Case c_ni_cs.SelectedIndex
            Case 0
                m_db.Modello.Dati.NormaItSuolo = NorOpcm3431.CategoriaSuolo.A
            Case 1
                m_db.Modello.Dati.NormaItSuolo = NorOpcm3431.CategoriaSuolo.B
            Case 2
                m_db.Modello.Dati.NormaItSuolo = NorOpcm3431.CategoriaSuolo.C
            Case 3
                m_db.Modello.Dati.NormaItSuolo = NorOpcm3431.CategoriaSuolo.D
            Case 4
                m_db.Modello.Dati.NormaItSuolo = NorOpcm3431.CategoriaSuolo.E
        End Select
        DisAggiorna(False)
    End Sub

    '### For NTC08 or EC8
    Private Sub c_ec8_ts_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_ec8_ts.SelectedIndexChanged
        If m_evoff Then Exit Sub

        ' Only two spectrum types exist: index 0 stores Tipo1 and index 1 stores Tipo2. Any other
        ' index stores nothing.
        Select Case c_ec8_ts.SelectedIndex

            Case 0
                m_db.Modello.Dati.NormaEC8Spettro = NorEC8p5v2001.TipoSpettro.Tipo1
            Case 1
                m_db.Modello.Dati.NormaEC8Spettro = NorEC8p5v2001.TipoSpettro.Tipo2
        End Select
        DisAggiorna(False)
    End Sub

    '### For NTC08 or EC8
    Private Sub c_ec8_cs_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_ec8_cs.SelectedIndexChanged
        If m_evoff Then Exit Sub

        ' Uses the same 0 to 4 to A to E mapping as c_ni_cs, but writes the separate NormaEC8Suolo
        ' property.
        Select Case c_ec8_cs.SelectedIndex
            Case 0
                m_db.Modello.Dati.NormaEC8Suolo = NorEC8p5v2001.CategoriaSuolo.A
            Case 1
                m_db.Modello.Dati.NormaEC8Suolo = NorEC8p5v2001.CategoriaSuolo.B
            Case 2
                m_db.Modello.Dati.NormaEC8Suolo = NorEC8p5v2001.CategoriaSuolo.C
            Case 3
                m_db.Modello.Dati.NormaEC8Suolo = NorEC8p5v2001.CategoriaSuolo.D
            Case 4
                m_db.Modello.Dati.NormaEC8Suolo = NorEC8p5v2001.CategoriaSuolo.E
        End Select
        DisAggiorna(False)
    End Sub

    ''' <summary>
    ''' Together with c_ni_kvneg this forms a sign pair for NormaItSegnoKv. Only the button that
    ''' becomes checked writes, so the stored value is always 1 or -1 from these handlers.
    ''' </summary>
    Private Sub c_ni_kvpos_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_ni_kvpos.CheckedChanged

        If m_evoff Then Exit Sub

        If c_ni_kvpos.Checked Then
            m_db.Modello.Dati.NormaItSegnoKv = 1
            DisAggiorna(False)
        End If

    End Sub

    ''' <summary>
    ''' Stores -1 when the negative button is selected. The positive button's handler ignores its
    ''' own unchecking.
    ''' </summary>
    Private Sub c_ni_kvneg_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_ni_kvneg.CheckedChanged

        If m_evoff Then Exit Sub

        If c_ni_kvneg.Checked Then
            m_db.Modello.Dati.NormaItSegnoKv = -1
            DisAggiorna(False)
        End If

    End Sub


    ''' <summary>
    ''' Writes NormaItCoeffR.
    ''' </summary>
    Private Sub c_ni_r_ISNumTextChanging(ByVal sender As Object, ByVal e As OmniaIS.CtrNumero.ISNumTextChangingEventArgs) Handles c_ni_r.ISNumTextChanging
        If m_evoff Then Exit Sub

        Try
            m_db.Modello.Dati.NormaItCoeffR = e.ValoreNuovo
            e.ConsentiModifica = True
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Refresh after NormaItCoeffR has changed.
    ''' </summary>
    Private Sub c_ni_r_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_ni_r.ISNumTextChanged
        DisAggiorna(False)
    End Sub
#End Region

#End Region

#Region "EC7"
    ''' <summary>
    ''' The EC7 partial factors each map to one NormaEC7Gamma* property. This handler writes
    ''' NormaEC7GammaGs.
    ''' </summary>
    Private Sub c_ec7_ggs_ISNumTextChanging(ByVal sender As Object, ByVal e As OmniaIS.CtrNumero.ISNumTextChangingEventArgs) Handles c_ec7_ggs.ISNumTextChanging
        If m_evoff Then Exit Sub

        Try
            m_db.Modello.Dati.NormaEC7GammaGs = e.ValoreNuovo
            e.ConsentiModifica = True
        Catch ex As Exception
        End Try
    End Sub

    Private Sub c_ec7_ggs_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_ec7_ggs.ISNumTextChanged
        DisAggiorna(False)
    End Sub

    ''' <summary>
    ''' Writes NormaEC7GammaQs.
    ''' </summary>
    Private Sub c_ec7_gqs_ISNumTextChanging(ByVal sender As System.Object, ByVal e As OmniaIS.CtrNumero.ISNumTextChangingEventArgs) Handles c_ec7_gqs.ISNumTextChanging
        If m_evoff Then Exit Sub

        Try
            m_db.Modello.Dati.NormaEC7GammaQs = e.ValoreNuovo
            e.ConsentiModifica = True
        Catch ex As Exception
        End Try
    End Sub

    Private Sub c_ec7_gqs_ISNumTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_ec7_gqs.ISNumTextChanged
        DisAggiorna(False)
    End Sub

    ''' <summary>
    ''' Writes NormaEC7GammaFi.
    ''' </summary>
    Private Sub c_ec7_gfi_ISNumTextChanging(ByVal sender As System.Object, ByVal e As OmniaIS.CtrNumero.ISNumTextChangingEventArgs) Handles c_ec7_gfi.ISNumTextChanging
        If m_evoff Then Exit Sub

        Try
            m_db.Modello.Dati.NormaEC7GammaFi = e.ValoreNuovo
            e.ConsentiModifica = True
        Catch ex As Exception
        End Try
    End Sub

    Private Sub c_ec7_gfi_ISNumTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_ec7_gfi.ISNumTextChanged
        DisAggiorna(False)
    End Sub

    ''' <summary>
    ''' Writes NormaEC7GammaRv.
    ''' </summary>
    Private Sub c_ec7_grv_ISNumTextChanging(ByVal sender As System.Object, ByVal e As OmniaIS.CtrNumero.ISNumTextChangingEventArgs) Handles c_ec7_grv.ISNumTextChanging
        If m_evoff Then Exit Sub

        Try
            m_db.Modello.Dati.NormaEC7GammaRv = e.ValoreNuovo
            e.ConsentiModifica = True
        Catch ex As Exception
        End Try

    End Sub

    Private Sub c_ec7_grv_ISNumTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_ec7_grv.ISNumTextChanged
        DisAggiorna(False)
    End Sub

    ''' <summary>
    ''' Writes NormaEC7GammaRh.
    ''' </summary>
    Private Sub c_ec7_grh_ISNumTextChanging(ByVal sender As System.Object, ByVal e As OmniaIS.CtrNumero.ISNumTextChangingEventArgs) Handles c_ec7_grh.ISNumTextChanging
        If m_evoff Then Exit Sub

        Try
            m_db.Modello.Dati.NormaEC7GammaRh = e.ValoreNuovo
            e.ConsentiModifica = True
        Catch ex As Exception
        End Try
    End Sub

    Private Sub c_ec7_grh_ISNumTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_ec7_grh.ISNumTextChanged
        DisAggiorna(False)
    End Sub

    ''' <summary>
    ''' Writes NormaEC7GammaRe.
    ''' </summary>
    Private Sub c_ec7_gre_ISNumTextChanging(ByVal sender As System.Object, ByVal e As OmniaIS.CtrNumero.ISNumTextChangingEventArgs) Handles c_ec7_gre.ISNumTextChanging
        If m_evoff Then Exit Sub

        Try
            m_db.Modello.Dati.NormaEC7GammaRe = e.ValoreNuovo
            e.ConsentiModifica = True
        Catch ex As Exception
        End Try
    End Sub

    Private Sub c_ec7_gre_ISNumTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_ec7_gre.ISNumTextChanged
        DisAggiorna(False)
    End Sub
#End Region

#Region "EC8"
    ''' <summary>
    ''' This EC8 sign pair writes NormaEC8SegnoKv, which is separate from NormaItSegnoKv, so the two
    ''' norms keep independent signs.
    ''' </summary>
    Private Sub c_ec8_kvpos_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_ec8_kvpos.CheckedChanged

        If m_evoff Then Exit Sub

        If c_ec8_kvpos.Checked Then
            m_db.Modello.Dati.NormaEC8SegnoKv = 1
            DisAggiorna(False)
        End If

    End Sub

    ''' <summary>
    ''' Stores -1 only when this button becomes checked.
    ''' </summary>
    Private Sub c_ec8_kvneg_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_ec8_kvneg.CheckedChanged

        If m_evoff Then Exit Sub

        If c_ec8_kvneg.Checked Then
            m_db.Modello.Dati.NormaEC8SegnoKv = -1
            DisAggiorna(False)
        End If

    End Sub

    ''' <summary>
    ''' Writes NormaEC8Agd.
    ''' </summary>
    Private Sub c_ec8_ag_ISNumTextChanging(ByVal sender As Object, ByVal e As OmniaIS.CtrNumero.ISNumTextChangingEventArgs) Handles c_ec8_ag.ISNumTextChanging
        If m_evoff Then Exit Sub

        Try
            m_db.Modello.Dati.NormaEC8Agd = e.ValoreNuovo
            e.ConsentiModifica = True
        Catch ex As Exception
        End Try
    End Sub

    Private Sub c_ec8_ag_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_ec8_ag.ISNumTextChanged
        DisAggiorna(False)
    End Sub

    ''' <summary>
    ''' Writes NormaEC8CoeffR, which is distinct from NormaItCoeffR set on the NTC08 panel.
    ''' </summary>
    Private Sub c_ec8_r_ISNumTextChanging(ByVal sender As Object, ByVal e As OmniaIS.CtrNumero.ISNumTextChangingEventArgs) Handles c_ec8_r.ISNumTextChanging
        If m_evoff Then Exit Sub

        Try
            m_db.Modello.Dati.NormaEC8CoeffR = e.ValoreNuovo
            e.ConsentiModifica = True
        Catch ex As Exception
        End Try

    End Sub

    Private Sub c_ec8_r_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_ec8_r.ISNumTextChanged
        DisAggiorna(False)
    End Sub

    ''' <summary>
    ''' Writes NormaEC8GammaFi, which is kept apart from the EC7 value NormaEC7GammaFi.
    ''' </summary>
    Private Sub c_ec8_gammafi_ISNumTextChanging(ByVal sender As Object, ByVal e As OmniaIS.CtrNumero.ISNumTextChangingEventArgs) Handles c_ec8_gammafi.ISNumTextChanging
        If m_evoff Then Exit Sub

        Try
            m_db.Modello.Dati.NormaEC8GammaFi = e.ValoreNuovo
            e.ConsentiModifica = True
        Catch ex As Exception
        End Try

    End Sub

    Private Sub c_ec8_gammafi_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_ec8_gammafi.ISNumTextChanged
        DisAggiorna(False)
    End Sub
#End Region


#End Region

#Region "MENU"
    '### FILE
    Private Sub c_menu_file_nuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_menu_file_nuovo.Click
        ' Menu items and toolbar buttons call the same Ctrl* methods, so a behaviour change made
        ' in those methods applies to both entry points.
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
        ' Close goes through the form's normal closing sequence, so any FormClosing handling
        ' elsewhere still runs.
        Me.Close()
    End Sub

    '### MODIFICA
    Private Sub c_menu_mod_DropDownOpening(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_menu_mod.DropDownOpening
        ' Recomputed every time the menu opens, so the paste item reflects what
        ' AppuntiRecuperabili reports at that moment.
        c_menu_mod_incollamod.Enabled = AppuntiRecuperabili()
    End Sub

    Private Sub c_menu_mod_copiamod_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_menu_mod_copiamod.Click
        CtrlAppuntiCopia()
    End Sub

    Private Sub c_menu_mod_incollamod_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_menu_mod_incollamod.Click
        CtrlAppuntiIncolla()
    End Sub

    '### IMPOSTAZIONI
    Private Sub c_menu_imp_DropDownOpening(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_menu_imp.DropDownOpening
        ' Both undo items are enabled exactly when the queue holds at least one command. Example:
        ' a Numero of 0 disables both, and a Numero of 1 enables both.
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

    Private Sub c_menu_imp_cmdannult_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_menu_imp_cmdannult.Click
        ' The count is tested again at click time rather than relying only on the enabled state
        ' set when the menu opened.
        If c_cmd_coda.Numero > 0 Then c_cmd_coda.ChiudiOAnnulla(True)
    End Sub

    Private Sub c_menu_imp_cmdanntut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_menu_imp_cmdanntut.Click
        ' Calls AnnullaTutto only when the queue is not empty, using the same test as the single
        ' undo above.
        If c_cmd_coda.Numero > 0 Then c_cmd_coda.AnnullaTutto(True)
    End Sub

    '### ?
    Private Sub c_menu_info_manu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_menu_info_manu.Click
        ' Opens the manual by file name. The toolbar info button passes the same name.
        g_dp.ApriManualePDF("pg_spm_manuale.pdf")
    End Sub

    Private Sub c_menu_info_cont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_menu_info_cont.Click
        Dim txt As String
        ' Description text handed to the information window together with this form as owner.
        txt = "Calcolo delle spinte su un muro di sostegno e verifiche geotecniche."

        g_dp.ApriInformazioni(txt, Me)
    End Sub

    Private Sub c_menu_info_ifas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_menu_info_ifas.Click
        ' Passes c_salvafile and a delegate to SalvaFile so that ApriInvioEMailPerAssistenza can
        ' call back into the form's own save routine.
        g_dp.ApriInvioEMailPerAssistenza(Me, c_salvafile, AddressOf SalvaFile)
    End Sub

#End Region

#Region "TOOLBAR"
    '### FILE
    Private Sub c_tool_nuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tool_nuovo.Click
        ' Toolbar counterpart of the File > New menu item.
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

    '### MODIFICA
    Private Sub c_tool_copia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tool_copia.Click
        CtrlAppuntiCopia()
    End Sub

    Private Sub c_tool_incolla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tool_incolla.Click
        CtrlAppuntiIncolla()
    End Sub

    '### INFO
    Private Sub c_tool_info_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_tool_info.Click
        ' Opens the same PDF as the Info menu's manual item.
        g_dp.ApriManualePDF("pg_spm_manuale.pdf")
    End Sub

#End Region

#Region "LINEA COMANDI"

    Private Sub c_tool_inp_txt_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tool_inp_txt.KeyDown
        If m_evoff Then Exit Sub

        ' Each key press goes to the queue together with the current text of the input box, which
        ' decides what to do with it.
        c_cmd_coda.DatiKeyDown(sender, e, c_tool_inp_txt.Text)
    End Sub

    Private Sub c_tool_inp_txt_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles c_tool_inp_txt.KeyPress
        If m_evoff Then Exit Sub

        ' Character code 27 is Escape. Escape closes or cancels the current queued command, and
        ' does nothing here when the queue is empty.
        If (Asc(e.KeyChar) = 27 AndAlso c_cmd_coda.Numero > 0) Then
            c_cmd_coda.ChiudiOAnnulla(True)
        End If
    End Sub
#End Region

#Region "CAD"

    Private Sub c_cmcad_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles c_cmcad.Opening
        ' If m_evoff is already set, the menu opens without being refreshed.
        If m_evoff Then Exit Sub

        ' Setting m_evoff around the update makes any handlers that test the flag return early
        ' while CtrlAggiornaMenuCad changes menu items.
        m_evoff = True
        CtrlAggiornaMenuCad()
        m_evoff = False
    End Sub

    Private Sub c_cmcad_ott_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cmcad_ott.Click
        If m_evoff Then Exit Sub

        ' Builds a fresh CadOttimizza bound to c_cad on every click and hands it to the queue to
        ' run.
        c_cmd_coda.Avvia(New OmniaIS.AppComandiStandard.CadOttimizza(c_cad))
    End Sub


#End Region

End Class
