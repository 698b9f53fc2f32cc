' Event handlers that copy every edit made in the form's grids, numeric fields, check boxes, radio
' buttons and combo boxes into m_db.Modello.Dati, then call DisAggiorna. The shared flag m_evoff
' is set around each call to CtrlAggiorna, which writes model values back into the controls; while
' it is set, the handlers that write to the model return early, so values written by code are not
' stored again. The two paste handlers check every incoming row first, then replace the whole
' table while ControllaOgniDatoInserito is False. The menu and toolbar handlers only forward to
' the form's Ctrl* routines or to g_dp.
Imports OmniaIS.Utili
Imports OmniaIS.ProGeo
Imports OmniaIS.ProGeo.ModCedoGran
Imports OmniaIS.G2d
Imports OmniaIS
Imports OmniaIS.CtrGriStringhe

Partial Public Class CedoGranForm
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Handles an edit in the CPT grid: column 0 writes the depth z, column 1 writes Qc, other
    ''' columns are ignored. The model setter checks the value, and a value it rejects is refused
    ''' without a message.
    ''' </summary>
    Private Sub c_cpt_ISGriTextChanging(ByVal sender As Object, ByVal e As ISGriTextChangingEventArgs) Handles c_cpt.ISGriTextChanging
        ' While m_evoff is set, the grid is being filled by code: the handler returns without
        ' writing to the model and leaves ConsentiModifica as the grid set it.
        If m_evoff Then Return
        Select Case e.ICol
            Case 0  'z
                Try
                    m_db.Modello.Dati.CptZ(e.IRig) = e.ValoreNumeroNuovo
                Catch ex As Exception
                    ' gestione errori
                    e.ConsentiModifica = False
                End Try
            Case 1  'Qc
                ' In demo mode only Qc edits are blocked, with a message and before the model is
                ' reached; depth edits in column 0 still go through.
                If g_dp.DemoAttiva Then
                    MessageBox.Show("Operazione non consentita in modalità DEMO", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    e.ConsentiModifica = False
                    Exit Sub
                End If
                Try
                    m_db.Modello.Dati.CptQc(e.IRig) = e.ValoreNumeroNuovo
                Catch ex As Exception
                    ' gestione errori
                    e.ConsentiModifica = False
                End Try

        End Select


    End Sub

    ''' <summary>
    ''' Runs after an edit has been accepted. It has no m_evoff check, so it also runs for changes
    ''' made by code.
    ''' </summary>
    Private Sub c_cpt_ISGriTextChanged(ByVal sender As Object, ByVal e As CtrGriStringhe.ISGriIndexEventArgs) Handles c_cpt.ISGriTextChanged
        DisAggiorna(False)
    End Sub

    ''' <summary>
    ''' A new selection reloads the controls under m_evoff, so the events raised by CtrlAggiorna do
    ''' not write values back into the model.
    ''' </summary>
    Private Sub c_cpt_ISGriSelectedIndexChanged(ByVal sender As Object, ByVal e As CtrGriStringhe.ISGriSelectedIndexChangedEventArgs) Handles c_cpt.ISGriSelectedIndexChanged
        If m_evoff Then Exit Sub
        m_evoff = True
        CtrlAggiorna()
        DisAggiorna(False)
        m_evoff = False
    End Sub

    ''' <summary>
    ''' Raised once the pasted region is in the grid; the model was already replaced in
    ''' c_cpt_ISGriPaste.
    ''' </summary>
    Private Sub c_cpt_ISGriRegionPasted(ByVal sender As Object, ByVal e As OmniaIS.CtrGriStringhe.ISGriSelectionEventArgs) Handles c_cpt.ISGriRegionPasted
        DisAggiorna(False)
    End Sub


    ''' <summary>
    ''' Works in two passes. The first checks every row and leaves the model untouched if any row
    ''' fails; the second overwrites the model's whole CPT table with the pasted rows.
    ''' </summary>
    Private Sub c_cpt_ISGriPaste(ByVal sender As Object, ByVal e As OmniaIS.CtrGriStringhe.ISGriClipboardEventArgs) Handles c_cpt.ISGriPaste
        If m_evoff Then Exit Sub
        Dim j As Integer
        Dim v As Double
        ' Columns 0 (z) and 1 (Qc) of each row must both parse with Double.TryParse, which uses
        ' the current culture. For example, a row of "1.5" and "abc" shows the error and stops,
        ' and no earlier row is written.
        For j = 0 To e.NumRig - 1
            If Not Double.TryParse(e.Matrice(j, 0), v) OrElse Not Double.TryParse(e.Matrice(j, 1), v) Then
                MessageBox.Show("Dati incollati non validi", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        Next
        ' The rows are written with the per-value check switched off. It is switched back on at
        ' the end, before the controls are reloaded.
        m_db.Modello.Dati.ControllaOgniDatoInserito = False
        Dim i As Integer

        ' The count is set first, so indices 0 to NumRig-1 exist before they are written. The
        ' paste therefore replaces the table rather than merging into it: pasting 3 rows over a
        ' 10-row table leaves 3 rows.
        m_db.Modello.Dati.CptNum = e.NumRig
        For i = 0 To e.NumRig - 1
            m_db.Modello.Dati.CptZ(i) = Double.Parse(e.Matrice(i, 0))
            m_db.Modello.Dati.CptQc(i) = Double.Parse(e.Matrice(i, 1))
        Next
        m_db.Modello.Dati.ControllaOgniDatoInserito = True
        m_evoff = True
        CtrlAggiorna()
        ' Unlike the other handlers, this one passes True to DisAggiorna.
        DisAggiorna(True)
        m_evoff = False

    End Sub

    ''' <summary>
    ''' The controls are reloaded even when CptAggiungi throws, so the grid shows whatever the model
    ''' now holds.
    ''' </summary>
    Private Sub c_cpt_agg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cpt_agg.Click
        Try
            m_db.Modello.Dati.CptAggiungi()
        Catch ex As Exception
            MessageBox.Show(ex.Message, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        m_evoff = True
        CtrlAggiorna()
        DisAggiorna(False)
        m_evoff = False
    End Sub

    Private Sub c_cpt_eli_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cpt_eli.Click
        Dim i As Integer
        i = c_cpt.GriSelRig
        ' An invalid selection falls back to the last row. For example, with CptNum = 5 and
        ' GriSelRig = -1, i becomes 4. With an empty table i becomes -1 and nothing happens.
        If i < 0 OrElse i >= m_db.Modello.Dati.CptNum Then i = m_db.Modello.Dati.CptNum - 1
        If i >= 0 Then
            Try
                m_db.Modello.Dati.CptElimina(i)
            Catch ex As Exception
                MessageBox.Show(ex.Message, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            m_evoff = True
            CtrlAggiorna()
            DisAggiorna(False)
            m_evoff = False
        End If
    End Sub

    Private Sub c_cpt_svu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cpt_svu.Click
        ' An empty table returns at once with no refresh. Otherwise, setting the count to zero
        ' clears every CPT row.
        If m_db.Modello.Dati.CptNum <= 0 Then Exit Sub

        Try
            m_db.Modello.Dati.CptNum = 0
        Catch ex As Exception
            MessageBox.Show(ex.Message, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        m_evoff = True
        CtrlAggiorna()
        DisAggiorna(False)
        m_evoff = False
    End Sub

    Private Sub c_cpt_imp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cpt_imp.Click
        Try
            Dim ct As CtlProvaCpt

            ' g_dp returns the test chosen from its local archive, or Nothing if none was chosen.
            ct = g_dp.CtlProvaCptScegliLocale()

            ' Because this Exit Sub sits inside the Try, it leaves the whole method, so the
            ' refresh below is skipped when nothing was chosen.
            If ct Is Nothing Then Exit Sub

            ' The overload that takes a CtlProvaCpt loads its data into the model.
            m_db.Modello.Dati.CptCopiaDatiCtl(ct)

        Catch ex As Exception
            MessageBox.Show(ex.Message, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        m_evoff = True
        CtrlAggiorna()
        DisAggiorna(False)
        m_evoff = False
    End Sub

    Private Sub c_cpt_esp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cpt_esp.Click
        ' Export needs at least one row. The model is not changed, so the controls are not
        ' refreshed.
        If m_db.Modello.Dati.CptNum <= 0 Then Exit Sub
        Try
            Dim ct As CtlProvaCpt

            ' The overload with no argument builds a CtlProvaCpt from the model's rows, which is
            ' then added to g_dp's local archive.
            ct = m_db.Modello.Dati.CptCopiaDatiCtl()

            g_dp.CtlProvaCptAggiungiLocale(ct)

        Catch ex As Exception
            MessageBox.Show(ex.Message, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern for each numeric field: the model setter checks the value, and ConsentiModifica
    ''' is set to True only after the setter accepts it. A thrown exception skips that line, and no
    ''' message is shown.
    ''' </summary>
    Private Sub c_fon_x0_ISNumTextChanging(ByVal sender As Object, ByVal e As CtrNumero.ISNumTextChangingEventArgs) Handles c_fon_x0.ISNumTextChanging
        If m_evoff Then Exit Sub
        Try
            m_db.Modello.Dati.FonX0 = e.ValoreNuovo
            e.ConsentiModifica = True
        Catch ex As Exception
            'errori non segnalati
        End Try
    End Sub

    ''' <summary>
    ''' Refresh after an accepted change to the foundation's X0 field.
    ''' </summary>
    Private Sub c_fon_x0_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_fon_x0.ISNumTextChanged
        DisAggiorna(False)
    End Sub

    Private Sub c_fon_z0_ISNumTextChanging(ByVal sender As Object, ByVal e As CtrNumero.ISNumTextChangingEventArgs) Handles c_fon_z0.ISNumTextChanging
        If m_evoff Then Exit Sub
        Try
            ' The Z0 value goes through the model's own check before the field accepts it.
            m_db.Modello.Dati.FonZ0 = e.ValoreNuovo
            e.ConsentiModifica = True
        Catch ex As Exception
            'errori non segnalati
        End Try
    End Sub

    Private Sub c_fon_z0_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_fon_z0.ISNumTextChanged
        DisAggiorna(False)
    End Sub

    Private Sub c_fon_h_ISNumTextChanging(ByVal sender As Object, ByVal e As CtrNumero.ISNumTextChangingEventArgs) Handles c_fon_h.ISNumTextChanging
        If m_evoff Then Exit Sub
        Try
            ' FonAltezza receives the value of field c_fon_h.
            m_db.Modello.Dati.FonAltezza = e.ValoreNuovo
            e.ConsentiModifica = True
        Catch ex As Exception
            'errori non segnalati
        End Try
    End Sub

    Private Sub c_fon_h_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_fon_h.ISNumTextChanged
        DisAggiorna(False)
    End Sub

    ''' <summary>
    ''' c_fon_fo0 and c_fon_fo1 form a pair. Clearing one also raises CheckedChanged, so only the
    ''' button that becomes checked writes the shape, which avoids writing twice.
    ''' </summary>
    Private Sub c_fon_fo0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_fon_fo0.CheckedChanged
        If m_evoff Then Exit Sub
        If c_fon_fo0.Checked = True Then
            m_db.Modello.Dati.FonForma = G2d.Forma.useria_fo0
            DisAggiorna(False)
        End If
    End Sub

    ''' <summary>
    ''' The second shape button writes useria_fo1 and refreshes only when it becomes checked.
    ''' </summary>
    Private Sub c_fon_fo1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_fon_fo1.CheckedChanged
        If m_evoff Then Exit Sub
        If c_fon_fo1.Checked = True Then
            m_db.Modello.Dati.FonForma = G2d.Forma.useria_fo1
            DisAggiorna(False)
        End If
    End Sub

    Private Sub c_fon_bx_ISNumTextChanging(ByVal sender As Object, ByVal e As CtrNumero.ISNumTextChangingEventArgs) Handles c_fon_bx.ISNumTextChanging
        If m_evoff Then Exit Sub
        Try
            ' FonRetBase receives the value of field c_fon_bx.
            m_db.Modello.Dati.FonRetBase = e.ValoreNuovo
            e.ConsentiModifica = True
        Catch ex As Exception
            'errori non segnalati
        End Try
    End Sub

    Private Sub c_fon_bx_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_fon_bx.ISNumTextChanged
        DisAggiorna(False)
    End Sub

    Private Sub c_fon_ly_ISNumTextChanging(ByVal sender As Object, ByVal e As CtrNumero.ISNumTextChangingEventArgs) Handles c_fon_ly.ISNumTextChanging

        If m_evoff Then Exit Sub
        Try
            ' FonRetLunghezza receives the value of field c_fon_ly.
            m_db.Modello.Dati.FonRetLunghezza = e.ValoreNuovo
            e.ConsentiModifica = True
        Catch ex As Exception
            'errori non segnalati
        End Try
    End Sub

    Private Sub c_fon_ly_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_fon_ly.ISNumTextChanged
        DisAggiorna(False)
    End Sub

    Private Sub c_fon_d_ISNumTextChanging(ByVal sender As Object, ByVal e As CtrNumero.ISNumTextChangingEventArgs) Handles c_fon_d.ISNumTextChanging
        If m_evoff Then Exit Sub
        Try
            ' FonCerDiametro receives the value of field c_fon_d.
            m_db.Modello.Dati.FonCerDiametro = e.ValoreNuovo
            e.ConsentiModifica = True
        Catch ex As Exception
            'errori non segnalati
        End Try
    End Sub

    Private Sub c_fon_d_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_fon_d.ISNumTextChanged
        DisAggiorna(False)
    End Sub

    ''' <summary>
    ''' Adds a layer through SolAggiungi(0). On error the message is shown and the controls are
    ''' still reloaded.
    ''' </summary>
    Private Sub c_sol_agg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_sol_agg.Click
        Try
            m_db.Modello.Dati.SolAggiungi(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        m_evoff = True
        CtrlAggiorna()
        DisAggiorna(False)
        m_evoff = False
    End Sub

    Private Sub c_sol_eli_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_sol_eli.Click
        Dim i As Integer
        i = c_sol.GriSelRig
        ' Same fallback as CPT deletion: with no valid selection the last layer is removed, and an
        ' empty list does nothing.
        If i < 0 OrElse i >= m_db.Modello.Dati.SolNumero Then i = m_db.Modello.Dati.SolNumero - 1
        If i >= 0 Then
            Try
                m_db.Modello.Dati.SolElimina(i)
            Catch ex As Exception
                MessageBox.Show(ex.Message, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            m_evoff = True

            CtrlAggiorna()

            DisAggiorna(False)
            m_evoff = False
        End If
    End Sub

    Private Sub c_sol_svu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_sol_svu.Click
        ' Nothing happens when there are no layers; otherwise setting SolNumero to zero removes
        ' them all.
        If m_db.Modello.Dati.SolNumero <= 0 Then Exit Sub
        Try
            m_db.Modello.Dati.SolNumero = 0
        Catch ex As Exception
            MessageBox.Show(ex.Message, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        m_evoff = True
        CtrlAggiorna()
        DisAggiorna(False)
        m_evoff = False
    End Sub

    Private Sub c_sol_ISGriTextChanging(ByVal sender As Object, ByVal e As CtrGriStringhe.ISGriTextChangingEventArgs) Handles c_sol.ISGriTextChanging
        If m_evoff Then Exit Sub
        ' Column 0 stores the text as given, column 1 a number and column 2 the index chosen from
        ' a list. Any value the model setter rejects refuses the edit without a message.
        Select Case e.ICol
            Case 0  'nome
                Try
                    m_db.Modello.Dati.SolNome(e.IRig) = e.ValoreStringaNuovo
                Catch ex As Exception
                    ' gestione errori
                    e.ConsentiModifica = False
                End Try
            Case 1  'N
                Try
                    m_db.Modello.Dati.SolN(e.IRig) = e.ValoreNumeroNuovo
                Catch ex As Exception
                    ' gestione errori
                    e.ConsentiModifica = False
                End Try
            Case 2  'Durata
                Try
                    ' List index 1 maps to Breve and 2 to Lunga; every other index maps to
                    ' Temporanea. For example, index 0 or 3 gives Temporanea.
                    If e.ValoreElencoStringheNuovo = 1 Then
                        m_db.Modello.Dati.SolDurata(e.IRig) = DurataCarico.Breve
                    ElseIf e.ValoreElencoStringheNuovo = 2 Then
                        m_db.Modello.Dati.SolDurata(e.IRig) = DurataCarico.Lunga
                    Else
                        m_db.Modello.Dati.SolDurata(e.IRig) = DurataCarico.Temporanea
                    End If
                Catch ex As Exception
                    ' gestione errori
                    e.ConsentiModifica = False
                End Try
        End Select

    End Sub

    Private Sub c_sol_ISGriTextChanged(ByVal sender As Object, ByVal e As CtrGriStringhe.ISGriIndexEventArgs) Handles c_sol.ISGriTextChanged
        DisAggiorna(False)
    End Sub

    ''' <summary>
    ''' Same reload under m_evoff as in the CPT grid, for a new layer selection.
    ''' </summary>
    Private Sub c_sol_ISGriSelectedIndexChanged(ByVal sender As System.Object, ByVal e As CtrGriStringhe.ISGriSelectedIndexChangedEventArgs) Handles c_sol.ISGriSelectedIndexChanged
        If m_evoff Then Exit Sub
        m_evoff = True
        CtrlAggiorna()
        DisAggiorna(False)
        m_evoff = False
    End Sub


    ''' <summary>
    ''' Raised after the layer paste has been shown in the grid.
    ''' </summary>
    Private Sub c_sol_ISGriRegionPasted(ByVal sender As Object, ByVal e As CtrGriStringhe.ISGriSelectionEventArgs) Handles c_sol.ISGriRegionPasted
        DisAggiorna(False)
    End Sub

    ''' <summary>
    ''' Same two-pass scheme as the CPT paste. The model's layer table is replaced with exactly
    ''' e.NumRig rows.
    ''' </summary>
    Private Sub c_sol_ISGriPaste(ByVal sender As Object, ByVal e As CtrGriStringhe.ISGriClipboardEventArgs) Handles c_sol.ISGriPaste
        If m_evoff Then Exit Sub
        Dim j As Integer
        Dim v As Double
        Dim d As Integer
        For j = 0 To e.NumRig - 1
            ' Only column 1 (a Double) and column 2 (an Int32) are checked. The name in column 0
            ' is taken as it is. For example, "2.5" in column 2 fails Int32.TryParse and stops the
            ' paste.
            If Not Double.TryParse(e.Matrice(j, 1), v) OrElse Not Int32.TryParse(e.Matrice(j, 2), d) Then
                MessageBox.Show("Dati incollati non validi", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        Next
        m_db.Modello.Dati.ControllaOgniDatoInserito = False
        Dim i As Integer

        m_db.Modello.Dati.SolNumero = e.NumRig
        For i = 0 To e.NumRig - 1
            m_db.Modello.Dati.SolNome(i) = e.Matrice(i, 0)
            m_db.Modello.Dati.SolN(i) = Double.Parse(e.Matrice(i, 1))
            ' Here the parsed integer goes straight into SolDurata, without the 1/2/other list
            ' mapping used for edits typed in the grid.
            m_db.Modello.Dati.SolDurata(i) = Int32.Parse(e.Matrice(i, 2))
        Next
        m_db.Modello.Dati.ControllaOgniDatoInserito = True
        m_evoff = True
        CtrlAggiorna()
        DisAggiorna(True)
        m_evoff = False
    End Sub
    Private Sub c_mbur_usa_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_mbur_usa.CheckedChanged
        If m_evoff Then Exit Sub
        ' Each of the three check boxes switches one calculation method on or off through
        ' UsaMetodo, which is indexed by ModMetodo.
        m_db.Modello.Dati.UsaMetodo(ModMetodo.Metodo_Bur) = c_mbur_usa.Checked
        DisAggiorna(False)
    End Sub
    Private Sub c_msch_usa_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_msch_usa.CheckedChanged
        If m_evoff Then Exit Sub
        ' The Sch method is set from its check box in the same way.
        m_db.Modello.Dati.UsaMetodo(ModMetodo.Metodo_Sch) = c_msch_usa.Checked
        DisAggiorna(False)
    End Sub
    Private Sub c_mber_usa_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_mber_usa.CheckedChanged
        If m_evoff Then Exit Sub
        ' The Ber method is set from its check box in the same way.
        m_db.Modello.Dati.UsaMetodo(ModMetodo.Metodo_Ber) = c_mber_usa.Checked
        DisAggiorna(False)
    End Sub

#Region "Parametri comuni"

    ''' <summary>
    ''' The Bur method's options are simple flags copied from their check boxes, followed by a
    ''' refresh.
    ''' </summary>
    Private Sub c_mbur_afs_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_mbur_afs.CheckedChanged
        If m_evoff Then Exit Sub
        m_db.Modello.Dati.MetBurApplicaFs = c_mbur_afs.Checked
        DisAggiorna(False)
    End Sub

    Private Sub c_mbur_afh_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_mbur_afh.CheckedChanged
        If m_evoff Then Exit Sub
        m_db.Modello.Dati.MetBurApplicaFh = c_mbur_afh.Checked
        DisAggiorna(False)
    End Sub

    Private Sub c_mbur_afh_h_ISNumTextChanging(ByVal sender As Object, ByVal e As CtrNumero.ISNumTextChangingEventArgs) Handles c_mbur_afh_h.ISNumTextChanging
        If m_evoff Then Exit Sub
        Try
            ' This number is stored whether or not the MetBurApplicaFh option above is checked.
            m_db.Modello.Dati.MetBurApplicaFhHcomp = e.ValoreNuovo
            e.ConsentiModifica = True
        Catch ex As Exception
            'errori non segnalati
        End Try
    End Sub

    Private Sub c_mbur_afh_h_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_mbur_afh_h.ISNumTextChanged
        DisAggiorna(False)
    End Sub

    Private Sub c_mbur_aft_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_mbur_aft.CheckedChanged
        If m_evoff Then Exit Sub
        m_db.Modello.Dati.MetBurApplicaFt = c_mbur_aft.Checked
        DisAggiorna(False)
    End Sub

    Private Sub c_mbur_aft_a_ISNumTextChanging(ByVal sender As Object, ByVal e As CtrNumero.ISNumTextChangingEventArgs) Handles c_mbur_aft_a.ISNumTextChanging
        If m_evoff Then Exit Sub
        Try
            ' The field holds the time in seconds, as CtrlAggiorna writes it, and the model stores it in years.
            m_db.Modello.Dati.MetBurApplicaFtAnni = UMis.ConvertiTempo(e.ValoreNuovo, OmniaIS.UMis.UnitaTempo.secondi, UMis.UnitaTempo.anni)

            e.ConsentiModifica = True
        Catch ex As Exception
            'errori non segnalati
        End Try
    End Sub

    Private Sub c_mbur_aft_a_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_mbur_aft_a.ISNumTextChanged
        DisAggiorna(False)
    End Sub

    Private Sub c_mbur_cci_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_mbur_cci.CheckedChanged
        If m_evoff Then Exit Sub
        ' Copies the cyclic-load check box into MetBurCarichiCiclici.
        m_db.Modello.Dati.MetBurCarichiCiclici = c_mbur_cci.Checked
        DisAggiorna(False)
    End Sub

    Private Sub c_mbur_actp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_mbur_actp.CheckedChanged
        If m_evoff Then Exit Sub
        m_db.Modello.Dati.MetBurApplicaTerzaghiPeck = c_mbur_actp.Checked
        DisAggiorna(False)
    End Sub

    Private Sub c_mbur_spi_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_mbur_spi.CheckedChanged
        If m_evoff Then Exit Sub
        ' Checked selects the user-given influence depth (Utente); unchecked selects DaProfondita.
        ' The depth typed in c_mbur_spi_zi is kept either way.
        If c_mbur_spi.Checked = True Then
            m_db.Modello.Dati.MetBurMetodoProfonditaInfluenza = ProfonditaInfluenza.Utente
        Else
            m_db.Modello.Dati.MetBurMetodoProfonditaInfluenza = ProfonditaInfluenza.DaProfondita
        End If
        DisAggiorna(False)
    End Sub

    Private Sub c_mbur_spi_zi_ISNumTextChanging(ByVal sender As Object, ByVal e As CtrNumero.ISNumTextChangingEventArgs) Handles c_mbur_spi_zi.ISNumTextChanging
        If m_evoff Then Exit Sub
        Try
            ' The user's influence depth goes through the model setter's check like the other
            ' numeric fields.
            m_db.Modello.Dati.MetBurProfonditaInfluenzaUtente = e.ValoreNuovo
            e.ConsentiModifica = True
        Catch ex As Exception
            'errori non segnalati
        End Try
    End Sub

    Private Sub c_mbur_spi_zi_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_mbur_spi_zi.ISNumTextChanged
        DisAggiorna(False)
    End Sub
    Private Sub c_msch_ac2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_msch_ac2.CheckedChanged
        If m_evoff Then Exit Sub
        ' Copies the C2 check box into MetSchApplicaC2.
        m_db.Modello.Dati.MetSchApplicaC2 = c_msch_ac2.Checked
        DisAggiorna(False)
    End Sub

    Private Sub c_msch_ac2_a_ISNumTextChanging(ByVal sender As Object, ByVal e As CtrNumero.ISNumTextChangingEventArgs) Handles c_msch_ac2_a.ISNumTextChanging
        If m_evoff Then Exit Sub
        Try
            ' As for MetBurApplicaFtAnni, the field holds seconds and the model stores years.
            m_db.Modello.Dati.MetSchApplicaC2Anni = UMis.ConvertiTempo(e.ValoreNuovo, OmniaIS.UMis.UnitaTempo.secondi, UMis.UnitaTempo.anni)

            e.ConsentiModifica = True
        Catch ex As Exception
            'errori non segnalati
        End Try
    End Sub

    Private Sub c_msch_ac2_a_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_msch_ac2_a.ISNumTextChanged
        DisAggiorna(False)
    End Sub
    Private Sub c_msch_dz_ISNumTextChanging(ByVal sender As Object, ByVal e As CtrNumero.ISNumTextChangingEventArgs) Handles c_msch_dz.ISNumTextChanging
        If m_evoff Then Exit Sub
        Try
            ' MetSchPasso receives the value of field c_msch_dz.
            m_db.Modello.Dati.MetSchPasso = e.ValoreNuovo
            e.ConsentiModifica = True
        Catch ex As Exception
            'errori non segnalati
        End Try
    End Sub

    Private Sub c_msch_dz_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_msch_dz.ISNumTextChanged
        DisAggiorna(False)
    End Sub

    Private Sub c_msch_crs_ISNumTextChanging(ByVal sender As Object, ByVal e As CtrNumero.ISNumTextChangingEventArgs) Handles c_msch_crs.ISNumTextChanging
        If m_evoff Then Exit Sub
        Try
            ' MetSchRiduzioneOC receives the value of field c_msch_crs.
            m_db.Modello.Dati.MetSchRiduzioneOC = e.ValoreNuovo
            e.ConsentiModifica = True
        Catch ex As Exception
            'errori non segnalati
        End Try
    End Sub

    Private Sub c_msch_crs_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_msch_crs.ISNumTextChanged
        DisAggiorna(False)
    End Sub


    Private Sub c_mber_metdr_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_mber_metdr.SelectedIndexChanged
        If m_evoff Then Exit Sub
        ' Combo indexes 0, 1 and 2 map to Skempton, Jamiolkowski and Lancellotta. Any other index,
        ' such as -1 when nothing is selected, leaves the model unchanged, but the controls are
        ' still reloaded.
        Select Case c_mber_metdr.SelectedIndex
            Case 0
                m_db.Modello.Dati.MetBerCorrelazioneDR = ModCedoGran.CorrelazioneDR.Skempton
            Case 1
                m_db.Modello.Dati.MetBerCorrelazioneDR = ModCedoGran.CorrelazioneDR.Jamiolkowski
            Case 2
                m_db.Modello.Dati.MetBerCorrelazioneDR = ModCedoGran.CorrelazioneDR.Lancellotta
        End Select
        m_evoff = True
        CtrlAggiorna()
        DisAggiorna(False)
        m_evoff = False
    End Sub

    Private Sub c_mber_tsab_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_mber_tsab.SelectedIndexChanged
        If m_evoff Then Exit Sub
        ' Index 0 maps to NormalConsolidata and 1 to SovraConsolidata; other indexes change
        ' nothing. A reload under m_evoff follows.
        Select Case c_mber_tsab.SelectedIndex
            Case 0
                m_db.Modello.Dati.MetBerTipoSabbiaSkempton = ModCedoGran.TipoSabbia.NormalConsolidata
            Case 1
                m_db.Modello.Dati.MetBerTipoSabbiaSkempton = ModCedoGran.TipoSabbia.SovraConsolidata
        End Select
        m_evoff = True
        CtrlAggiorna()
        DisAggiorna(False)
        m_evoff = False
    End Sub
#End Region


#Region "GestioneFile"

#Region "Menu"


    ''' <summary>
    ''' The File menu items only call the form's Ctrl* routines, which the toolbar buttons below
    ''' call too.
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

    Private Sub c_menu_file_saltut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_menu_file_saltut.Click
        CtrlSalvaTutto()
    End Sub

    Private Sub c_menu_file_stampa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_menu_file_stampa.Click
        CtrlStampa()
    End Sub

    Private Sub c_menu_file_antestam_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_menu_file_antestam.Click
        CtrlAnteprimaStampa()
    End Sub

    Private Sub c_menu_file_impdol_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_menu_file_impdol.Click
        CtrlImportaDolmen()
    End Sub

    Private Sub c_menu_file_aggdol_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_menu_file_aggdol.Click
        CtrlAggiornaDolmen()
    End Sub

    ''' <summary>
    ''' Closing goes through the normal Form.Close path, so the form's closing events run.
    ''' </summary>
    Private Sub c_menu_file_esci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_menu_file_esci.Click
        Me.Close()
    End Sub
#End Region

#End Region

#Region "Menu Modifica"
    Private Sub c_menu_mod_DropDownOpening(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_menu_mod.DropDownOpening
        ' The enabled state is worked out again each time the menu opens, so Paste is enabled only
        ' when AppuntiRecuperabili returns True at that moment.
        c_menu_mod_incollamod.Enabled = AppuntiRecuperabili()
    End Sub

    Private Sub c_menu_mod_copiamod_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_menu_mod_copiamod.Click
        ' Copy and Paste of the model are forwarded to CtrlAppuntiCopia and CtrlAppuntiIncolla.
        CtrlAppuntiCopia()
    End Sub

    Private Sub c_menu_mod_incollamod_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_menu_mod_incollamod.Click
        CtrlAppuntiIncolla()
    End Sub
#End Region

#Region "Menu Impostazioni"
    Private Sub c_menu_imp_DropDownOpening(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_menu_imp.DropDownOpening
        ' The two cancel items are enabled only while the command queue c_cmd_coda holds at least
        ' one entry.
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

    Private Sub c_menu_imp_opzdol3d_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_menu_imp_opzdol3d.Click
        CtrlOpzioniDolmen()
    End Sub

    Private Sub c_menu_imp_cmdannult_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_menu_imp_cmdannult.Click
        ' The count is checked again here, so a click made after the queue has emptied does
        ' nothing.
        If c_cmd_coda.Numero > 0 Then
            c_cmd_coda.ChiudiOAnnulla(True)
        End If
    End Sub

    Private Sub c_menu_imp_cmdanntut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_menu_imp_cmdanntut.Click
        ' Calls AnnullaTutto(True) on the queue, but only while it holds entries.
        If c_cmd_coda.Numero > 0 Then
            c_cmd_coda.AnnullaTutto(True)
        End If
    End Sub
#End Region

#Region "Menu Info"
    Private Sub c_menu_info_manu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_menu_info_manu.Click
        ' The manual is opened by its file name through g_dp.
        g_dp.ApriManualePDF("pg_cdg_manuale.pdf")
    End Sub

    Private Sub c_menu_info_cont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_menu_info_cont.Click
        Dim dsc As String
        ' This text is the description passed to the information window, with the form as its
        ' owner.
        dsc = "Calcolo dei cedimenti per fondazione rettangolare o circolare in terreni granulari."
        g_dp.ApriInformazioni(dsc, Me)
    End Sub

    Private Sub c_menu_info_ifas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_menu_info_ifas.Click
        ' The save dialog and a delegate to SalvaFile are passed in, so g_dp can call back into
        ' this form's save routine.
        g_dp.ApriInvioEMailPerAssistenza(Me, c_salvafile, AddressOf SalvaFile)
    End Sub

#End Region

#Region "Toolbar"

    ''' <summary>
    ''' The toolbar buttons call the same Ctrl* routines as the matching menu items, so both paths
    ''' behave the same.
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


#End Region


End Class
