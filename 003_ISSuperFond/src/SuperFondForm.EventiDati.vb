' Handles the events of the form's data-entry controls. Each numeric field, checkbox, grid and
' button copies the user's input into _database.Modello.Dati and then calls DisAggiorna to redraw.
' Numeric controls work in two steps: the Changing event writes the new value to the model and
' allows the edit only after the setter returns, and the Changed event that follows triggers the
' redraw. The shared flag m_evoff marks updates made by the code: while it is True, the Changing,
' CheckedChanged and selection handlers return at once, so reloading the controls through
' CtrlAggiorna does not write back into the model. Actions that reshape the c_sol table, change
' the method or apply dialog values all follow one order: set the flag, call CtrlAggiorna to
' reload the controls from the model, call DisAggiorna to redraw, then clear the flag.
Imports OmniaIS


Partial Public Class SuperFondForm
  Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' Runs before c_tef_coe accepts a new number. When m_evoff is set, the model is not written and
  ''' ConsentiModifica is left as the control supplied it. In demo mode the edit is refused with a
  ''' warning. The same check also guards c_tef_su and c_tef_modg; the other inputs in this file
  ''' have no such check. Otherwise the value goes to TerCoe, and ConsentiModifica becomes True only
  ''' if that setter returns. An exception from the setter is swallowed and leaves the flag
  ''' untouched.
  ''' </summary>
  Private Sub c_tef_coe_ISNumTextChanging(sender As System.Object, e As OmniaIS.CtrNumero.ISNumTextChangingEventArgs) Handles c_tef_coe.ISNumTextChanging
    If m_evoff Then Exit Sub
    If g_dp.DemoAttiva Then
      MessageBox.Show("Operazione non consentita in modalità DEMO", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
      e.ConsentiModifica = False
      Exit Sub
    End If
    Try
      _database.Modello.Dati.TerCoe = e.ValoreNuovo
      e.ConsentiModifica = True
    Catch ex As Exception
    End Try
  End Sub
  ''' <summary>
  ''' Fires after the control has taken the value, so the redraw sees the model already updated by
  ''' the Changing handler. It does not test m_evoff, so values set by the code also trigger a
  ''' redraw.
  ''' </summary>
  Private Sub c_tef_coe_ISNumTextChanged(sender As System.Object, e As System.EventArgs) Handles c_tef_coe.ISNumTextChanged
    DisAggiorna()
  End Sub
  ''' <summary>
  ''' Same steps as the c_tef_coe handler, writing TerSu, and demo mode blocks it too.
  ''' </summary>
  Private Sub c_tef_su_ISNumTextChanging(sender As System.Object, e As OmniaIS.CtrNumero.ISNumTextChangingEventArgs) Handles c_tef_su.ISNumTextChanging
    If m_evoff Then Exit Sub
    If g_dp.DemoAttiva Then
      MessageBox.Show("Operazione non consentita in modalità DEMO", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
      e.ConsentiModifica = False
      Exit Sub
    End If
    Try
      _database.Modello.Dati.TerSu = e.ValoreNuovo
      e.ConsentiModifica = True
    Catch ex As Exception
    End Try
  End Sub
  Private Sub c_tef_su_ISNumTextChanged(sender As System.Object, e As System.EventArgs) Handles c_tef_su.ISNumTextChanged
    DisAggiorna()
  End Sub
  ''' <summary>
  ''' Same pattern without the demo check: the value goes to TerGd, and the edit is allowed only
  ''' once the setter returns without throwing.
  ''' </summary>
  Private Sub c_tef_gd_ISNumTextChanging(sender As System.Object, e As OmniaIS.CtrNumero.ISNumTextChangingEventArgs) Handles c_tef_gd.ISNumTextChanging
    If m_evoff Then Exit Sub
    Try
      _database.Modello.Dati.TerGd = e.ValoreNuovo
      e.ConsentiModifica = True
    Catch ex As Exception
    End Try
  End Sub
  Private Sub c_tef_gd_ISNumTextChanged(sender As System.Object, e As System.EventArgs) Handles c_tef_gd.ISNumTextChanged
    DisAggiorna()
  End Sub
  ''' <summary>
  ''' Writes TerGt under the same accept-only-on-success rule.
  ''' </summary>
  Private Sub c_tef_gt_ISNumTextChanging(sender As System.Object, e As OmniaIS.CtrNumero.ISNumTextChangingEventArgs) Handles c_tef_gt.ISNumTextChanging
    If m_evoff Then Exit Sub
    Try
      _database.Modello.Dati.TerGt = e.ValoreNuovo
      e.ConsentiModifica = True
    Catch ex As Exception
    End Try
  End Sub
  Private Sub c_tef_gt_ISNumTextChanged(sender As System.Object, e As System.EventArgs) Handles c_tef_gt.ISNumTextChanged
    DisAggiorna()
  End Sub
  ''' <summary>
  ''' Demo-guarded like c_tef_coe, writing TerModG.
  ''' </summary>
  Private Sub c_tef_modg_ISNumTextChanging(sender As System.Object, e As OmniaIS.CtrNumero.ISNumTextChangingEventArgs) Handles c_tef_modg.ISNumTextChanging
    If m_evoff Then Exit Sub
    If g_dp.DemoAttiva Then
      MessageBox.Show("Operazione non consentita in modalità DEMO", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
      e.ConsentiModifica = False
      Exit Sub
    End If
    Try
      _database.Modello.Dati.TerModG = e.ValoreNuovo
      e.ConsentiModifica = True
    Catch ex As Exception
    End Try

  End Sub
  Private Sub c_tef_modg_ISNumTextChanged(sender As System.Object, e As System.EventArgs) Handles c_tef_modg.ISNumTextChanged
    DisAggiorna()
  End Sub
  ''' <summary>
  ''' Writes TerRappAttrito, with no demo check.
  ''' </summary>
  Private Sub c_tef_d_ISNumTextChanging(sender As System.Object, e As OmniaIS.CtrNumero.ISNumTextChangingEventArgs) Handles c_tef_d.ISNumTextChanging
    If m_evoff Then Exit Sub
    Try
      _database.Modello.Dati.TerRappAttrito = e.ValoreNuovo
      e.ConsentiModifica = True
    Catch ex As Exception
    End Try
  End Sub
  Private Sub c_tef_d_ISNumTextChanged(sender As System.Object, e As System.EventArgs) Handles c_tef_d.ISNumTextChanged
    DisAggiorna()
  End Sub
  ''' <summary>
  ''' Checkbox handlers copy Checked straight into the model and redraw. There is no Try here, so an
  ''' exception from the setter is not caught in this handler. The m_evoff test keeps CtrlAggiorna's
  ''' own updates of the box from writing back.
  ''' </summary>
  Private Sub c_tef_alp_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles c_tef_alp.CheckedChanged
    If m_evoff Then Exit Sub
    _database.Modello.Dati.TerAttivaResLat = c_tef_alp.Checked
    DisAggiorna()
  End Sub
  ''' <summary>
  ''' Writes TerAttivaResLatHmax whatever the state of c_tef_alp, since nothing here links the two.
  ''' </summary>
  Private Sub c_tef_alph_ISNumTextChanging(sender As System.Object, e As OmniaIS.CtrNumero.ISNumTextChangingEventArgs) Handles c_tef_alph.ISNumTextChanging
    If m_evoff Then Exit Sub
    Try
      _database.Modello.Dati.TerAttivaResLatHmax = e.ValoreNuovo
      e.ConsentiModifica = True
    Catch ex As Exception

    End Try

  End Sub
  Private Sub c_tef_alph_ISNumTextChanged(sender As System.Object, e As System.EventArgs) Handles c_tef_alph.ISNumTextChanged
    DisAggiorna()
  End Sub


  ''' <summary>
  ''' Writes FalZ0 with the same accept-only-on-success rule as the other numeric fields.
  ''' </summary>
  Private Sub c_fal_z0_ISNumTextChanging(sender As System.Object, e As OmniaIS.CtrNumero.ISNumTextChangingEventArgs) Handles c_fal_z0.ISNumTextChanging
    If m_evoff Then Exit Sub
    Try
      _database.Modello.Dati.FalZ0 = e.ValoreNuovo
      e.ConsentiModifica = True
    Catch ex As Exception

    End Try

  End Sub
  Private Sub c_fal_z0_ISNumTextChanged(sender As System.Object, e As System.EventArgs) Handles c_fal_z0.ISNumTextChanged
    DisAggiorna()
  End Sub

  ''' <summary>
  ''' Writes FalGw in the same way.
  ''' </summary>
  Private Sub c_fal_gw_ISNumTextChanging(sender As System.Object, e As OmniaIS.CtrNumero.ISNumTextChangingEventArgs) Handles c_fal_gw.ISNumTextChanging
    If m_evoff Then Exit Sub
    Try
      _database.Modello.Dati.FalGw = e.ValoreNuovo
      e.ConsentiModifica = True
    Catch ex As Exception

    End Try
  End Sub
  Private Sub c_fal_gw_ISNumTextChanged(sender As System.Object, e As System.EventArgs) Handles c_fal_gw.ISNumTextChanged
    DisAggiorna()
  End Sub
  ''' <summary>
  ''' Same direct copy as c_tef_alp, into FalAttiva.
  ''' </summary>
  Private Sub c_fal_att_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles c_fal_att.CheckedChanged
    If m_evoff Then Exit Sub
    _database.Modello.Dati.FalAttiva = c_fal_att.Checked
    DisAggiorna()
  End Sub
  ''' <summary>
  ''' Same direct copy, into FalSottoSpinta.
  ''' </summary>
  Private Sub c_fal_ssi_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles c_fal_ssi.CheckedChanged
    If m_evoff Then Exit Sub
    _database.Modello.Dati.FalSottoSpinta = c_fal_ssi.Checked
    DisAggiorna()
  End Sub

  ''' <summary>
  ''' The c_fon_ handlers from here to c_fon_g each map one numeric control to one Fon property of
  ''' the model, with the same Changing/Changed pair.
  ''' </summary>
  Private Sub c_fon_x0_ISNumTextChanging(sender As System.Object, e As OmniaIS.CtrNumero.ISNumTextChangingEventArgs) Handles c_fon_x0.ISNumTextChanging
    If m_evoff Then Exit Sub
    Try
      _database.Modello.Dati.FonX0 = e.ValoreNuovo
      e.ConsentiModifica = True
    Catch ex As Exception

    End Try
  End Sub
  Private Sub c_fon_x0_ISNumTextChanged(sender As System.Object, e As System.EventArgs) Handles c_fon_x0.ISNumTextChanged
    DisAggiorna()
  End Sub

  Private Sub c_fon_z0_ISNumTextChanging(sender As System.Object, e As OmniaIS.CtrNumero.ISNumTextChangingEventArgs) Handles c_fon_z0.ISNumTextChanging
    If m_evoff Then Exit Sub
    Try
      _database.Modello.Dati.FonZ0 = e.ValoreNuovo
      e.ConsentiModifica = True
    Catch ex As Exception

    End Try
  End Sub
  Private Sub c_fon_z0_ISNumTextChanged(sender As System.Object, e As System.EventArgs) Handles c_fon_z0.ISNumTextChanged
    DisAggiorna()
  End Sub

  Private Sub c_fon_i_ISNumTextChanging(sender As System.Object, e As OmniaIS.CtrNumero.ISNumTextChangingEventArgs) Handles c_fon_i.ISNumTextChanging
    If m_evoff Then Exit Sub
    Try
      _database.Modello.Dati.FonInclinazione = e.ValoreNuovo
      e.ConsentiModifica = True
    Catch ex As Exception

    End Try
  End Sub
  Private Sub c_fon_i_ISNumTextChanged(sender As System.Object, e As System.EventArgs) Handles c_fon_i.ISNumTextChanged
    DisAggiorna()
  End Sub

  Private Sub c_fon_bx_ISNumTextChanging(sender As System.Object, e As OmniaIS.CtrNumero.ISNumTextChangingEventArgs) Handles c_fon_bx.ISNumTextChanging
    If m_evoff Then Exit Sub
    Try
      _database.Modello.Dati.FonBase = e.ValoreNuovo
      e.ConsentiModifica = True
    Catch ex As Exception

    End Try
  End Sub
  Private Sub c_fon_bx_ISNumTextChanged(sender As System.Object, e As System.EventArgs) Handles c_fon_bx.ISNumTextChanged
    DisAggiorna()
  End Sub

  Private Sub c_fon_ly_ISNumTextChanging(sender As System.Object, e As OmniaIS.CtrNumero.ISNumTextChangingEventArgs) Handles c_fon_ly.ISNumTextChanging
    If m_evoff Then Exit Sub
    Try
      _database.Modello.Dati.FonLunghezza = e.ValoreNuovo
      e.ConsentiModifica = True
    Catch ex As Exception

    End Try
  End Sub
  Private Sub c_fon_ly_ISNumTextChanged(sender As System.Object, e As System.EventArgs) Handles c_fon_ly.ISNumTextChanged
    DisAggiorna()
  End Sub

  Private Sub c_fon_hz_ISNumTextChanging(sender As System.Object, e As OmniaIS.CtrNumero.ISNumTextChangingEventArgs) Handles c_fon_hz.ISNumTextChanging
    If m_evoff Then Exit Sub
    Try
      _database.Modello.Dati.FonAltezza = e.ValoreNuovo
      e.ConsentiModifica = True
    Catch ex As Exception

    End Try

  End Sub
  Private Sub c_fon_hz_ISNumTextChanged(sender As System.Object, e As System.EventArgs) Handles c_fon_hz.ISNumTextChanged
    DisAggiorna()
  End Sub

  Private Sub c_fon_sa_ISNumTextChanging(sender As System.Object, e As OmniaIS.CtrNumero.ISNumTextChangingEventArgs) Handles c_fon_sa.ISNumTextChanging
    If m_evoff Then Exit Sub
    Try
      _database.Modello.Dati.FonSottofondoAltezza = e.ValoreNuovo
      e.ConsentiModifica = True
    Catch ex As Exception

    End Try
  End Sub
  Private Sub c_fon_sa_ISNumTextChanged(sender As System.Object, e As System.EventArgs) Handles c_fon_sa.ISNumTextChanged
    DisAggiorna()
  End Sub

  Private Sub c_fon_sf_ISNumTextChanging(sender As System.Object, e As OmniaIS.CtrNumero.ISNumTextChangingEventArgs) Handles c_fon_sf.ISNumTextChanging
    If m_evoff Then Exit Sub
    Try
      _database.Modello.Dati.FonSottofondoFuoriuscita = e.ValoreNuovo
      e.ConsentiModifica = True
    Catch ex As Exception

    End Try
  End Sub
  Private Sub c_fon_sf_ISNumTextChanged(sender As System.Object, e As System.EventArgs) Handles c_fon_sf.ISNumTextChanged
    DisAggiorna()
  End Sub

  Private Sub c_fon_g_ISNumTextChanging(sender As System.Object, e As OmniaIS.CtrNumero.ISNumTextChangingEventArgs) Handles c_fon_g.ISNumTextChanging
    If m_evoff Then Exit Sub
    Try
      _database.Modello.Dati.FonGamma = e.ValoreNuovo
      e.ConsentiModifica = True
    Catch ex As Exception

    End Try
  End Sub
  Private Sub c_fon_g_ISNumTextChanged(sender As System.Object, e As System.EventArgs) Handles c_fon_g.ISNumTextChanged
    DisAggiorna()
  End Sub

  ''' <summary>
  ''' Writes FonUsaPesoProprio directly, as the other checkbox handlers do.
  ''' </summary>
  Private Sub c_fon_app_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles c_fon_app.CheckedChanged
    If m_evoff Then Exit Sub
    _database.Modello.Dati.FonUsaPesoProprio = c_fon_app.Checked
    DisAggiorna()
  End Sub
  ''' <summary>
  ''' The column index picks the model array. The row index e.IRig is passed through unchanged, so
  ''' the model receives whatever row the grid reports. A column number outside 0 to 3 falls through
  ''' the Select and writes nothing.
  ''' </summary>
  Private Sub c_sol_ISGriTextChanging(sender As System.Object, e As OmniaIS.CtrGriStringhe.ISGriTextChangingEventArgs) Handles c_sol.ISGriTextChanging
    If m_evoff Then Exit Sub
    ' Only the numeric columns catch setter errors, and refuse the edit. A failing name write in
    ' column 0 propagates to the grid.
    Select Case e.ICol
      Case 0
        _database.Modello.Dati.SolNome(e.IRig) = e.ValoreStringaNuovo
      Case 1
        Try
          ' A value rejected by the model is refused silently.
          _database.Modello.Dati.SolN(e.IRig) = e.ValoreNumeroNuovo
        Catch ex As Exception
          e.ConsentiModifica = False
        End Try
      Case 2
        Try
          _database.Modello.Dati.SolT(e.IRig) = e.ValoreNumeroNuovo
        Catch ex As Exception
          e.ConsentiModifica = False
        End Try
      Case 3
        Try
          _database.Modello.Dati.SolM(e.IRig) = e.ValoreNumeroNuovo
        Catch ex As Exception
          e.ConsentiModifica = False
        End Try
    End Select
  End Sub
  ''' <summary>
  ''' Redraws after a cell edit. Like the numeric Changed handlers, it runs whatever m_evoff holds.
  ''' </summary>
  Private Sub c_sol_ISGriTextChanged(sender As System.Object, e As OmniaIS.CtrGriStringhe.ISGriIndexEventArgs) Handles c_sol.ISGriTextChanged
    DisAggiorna()
  End Sub
  ''' <summary>
  ''' Moving the selection reloads the controls from the model and redraws. Setting m_evoff first
  ''' makes any handler triggered by CtrlAggiorna return at once, including this one if the
  ''' selection moves again. This stops those handlers from writing back or recursing.
  ''' </summary>
  Private Sub c_sol_ISGriSelectedIndexChanged(sender As System.Object, e As OmniaIS.CtrGriStringhe.ISGriSelectedIndexChangedEventArgs) Handles c_sol.ISGriSelectedIndexChanged
    If m_evoff Then Exit Sub
    m_evoff = True
    CtrlAggiorna()
    DisAggiorna()
    m_evoff = False
  End Sub
  ''' <summary>
  ''' Redraws after the grid has shown a pasted region; the data itself is written by the ISGriPaste
  ''' handler.
  ''' </summary>
  Private Sub c_sol_ISGriRegionPasted(sender As System.Object, e As OmniaIS.CtrGriStringhe.ISGriSelectionEventArgs) Handles c_sol.ISGriRegionPasted
    DisAggiorna()
  End Sub
  ''' <summary>
  ''' Replaces the whole table with the clipboard block. Column 0 becomes the name, and columns 1 to
  ''' 3 become the SolN, SolT and SolM values of each row.
  ''' </summary>
  Private Sub c_sol_ISGriPaste(sender As System.Object, e As OmniaIS.CtrGriStringhe.ISGriClipboardEventArgs) Handles c_sol.ISGriPaste
    Dim i As Integer
    If m_evoff Then Exit Sub
    ' ControllaOgniDatoInserito is False only for the length of this write. Finally sets it back
    ' to True whether the Try ends normally or by an exception.
    _database.Modello.Dati.ControllaOgniDatoInserito = False
    Try
      ' Every number is read before anything changes, so a cell that is not a number leaves the
      ' table as it was.
      For r As Integer = 0 To e.NumRig - 1
        For c As Integer = 1 To 3
          ' CDbl reads the text with the current culture, so pasted numbers must use the decimal
          ' separator of the user's regional settings. Names in column 0 are not checked.
          Dim v As Double = CDbl(e.Matrice(r, c))
        Next
      Next
      ' SolNumero is given the row count before any row is written. With 3 pasted rows it becomes
      ' 3, and the loop writes indexes 0, 1 and 2. A block of zero rows sets it to 0.
      _database.Modello.Dati.SolNumero = e.NumRig
      For i = 0 To e.NumRig - 1
        _database.Modello.Dati.SolNome(i) = e.Matrice(i, 0)
        _database.Modello.Dati.SolN(i) = CDbl(e.Matrice(i, 1))
        _database.Modello.Dati.SolT(i) = CDbl(e.Matrice(i, 2))
        _database.Modello.Dati.SolM(i) = CDbl(e.Matrice(i, 3))
      Next i
    Catch ex As Exception
      ' The message is shown, and the refresh below still runs, so the controls show whatever
      ' state the model reached.
      MessageBox.Show(ex.Message, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
    Finally
      _database.Modello.Dati.ControllaOgniDatoInserito = True
    End Try
    ' The refresh runs on both success and failure. m_evoff keeps CtrlAggiorna's reload of the
    ' grid from sending Changing events back into the model.
    m_evoff = True
    Call CtrlAggiorna()
    DisAggiorna(True)
    m_evoff = False
  End Sub
  ''' <summary>
  ''' Adds a row through the model. On failure the message is shown, and the controls are reloaded
  ''' either way.
  ''' </summary>
  Private Sub c_sol_agg_Click(sender As System.Object, e As System.EventArgs) Handles c_sol_agg.Click
    Try
      _database.Modello.Dati.SolAggiungi()
    Catch ex As Exception
      MessageBox.Show(ex.Message, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
    m_evoff = True
    CtrlAggiorna()
    DisAggiorna()
    m_evoff = False
  End Sub
  Private Sub c_sol_eli_Click(sender As System.Object, e As System.EventArgs) Handles c_sol_eli.Click
    ' With no valid selection, the last row is the target. With SolNumero = 5 and GriSelRig = -1,
    ' irig becomes 4. An empty table gives irig = -1, so nothing is deleted and no refresh
    ' happens.
    Dim irig As Integer = c_sol.GriSelRig
    If irig < 0 OrElse irig >= _database.Modello.Dati.SolNumero Then irig = _database.Modello.Dati.SolNumero - 1
    If irig >= 0 Then
      Try
        _database.Modello.Dati.SolElimina(irig)
      Catch ex As Exception
        MessageBox.Show(ex.Message, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
      End Try
      m_evoff = True
      CtrlAggiorna()
      DisAggiorna()
      m_evoff = False
    End If
  End Sub
  ''' <summary>
  ''' Clears the table by setting the row count to 0. An already empty table skips both the write
  ''' and the refresh.
  ''' </summary>
  Private Sub c_sol_svu_Click(sender As System.Object, e As System.EventArgs) Handles c_sol_svu.Click
    If _database.Modello.Dati.SolNumero > 0 Then
      Try
        _database.Modello.Dati.SolNumero = 0
      Catch ex As Exception
        MessageBox.Show(ex.Message, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
      End Try
      m_evoff = True
      CtrlAggiorna()
      DisAggiorna()
      m_evoff = False
    End If
  End Sub
  ''' <summary>
  ''' Writes SolX0 under the usual accept-only-on-success rule.
  ''' </summary>
  Private Sub c_sol_x0_ISNumTextChanging(sender As System.Object, e As OmniaIS.CtrNumero.ISNumTextChangingEventArgs) Handles c_sol_x0.ISNumTextChanging
    If m_evoff Then Exit Sub
    Try
      _database.Modello.Dati.SolX0 = e.ValoreNuovo
      e.ConsentiModifica = True
    Catch ex As Exception

    End Try
  End Sub
  Private Sub c_sol_x0_ISNumTextChanged(sender As System.Object, e As System.EventArgs) Handles c_sol_x0.ISNumTextChanged
    DisAggiorna()
  End Sub
  ''' <summary>
  ''' Copies the checkbox into SolApplicaAllaBase directly and redraws.
  ''' </summary>
  Private Sub c_sol_aab_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles c_sol_aab.CheckedChanged
    If m_evoff Then Exit Sub
    _database.Modello.Dati.SolApplicaAllaBase = c_sol_aab.Checked
    DisAggiorna()
  End Sub
  ''' <summary>
  ''' Unchecking a radio button also raises CheckedChanged, so only the handler whose button became
  ''' checked acts. SENZA closes all three c_tencal panels.
  ''' </summary>
  Private Sub c_mcalc0_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles c_mcalc0.CheckedChanged
    If m_evoff Then Exit Sub
    If c_mcalc0.Checked Then
      _database.Modello.Dati.Metodo = OmniaIS.ProGeo.ModSuperFond.ModMetodo.SENZA
      ' m_evoff is held while the panels open and close, so handlers fired by that change return
      ' early. The redraw comes after the flag is cleared.
      m_evoff = True
      c_tencal1.PanChiudi()
      c_tencal2.PanChiudi()
      c_tencal3.PanChiudi()
      m_evoff = False
      DisAggiorna()
    End If
  End Sub
  ''' <summary>
  ''' BRINCH_HANSEN opens c_tencal1 and closes the other two. Across the four method buttons, at
  ''' most one of the three panels is open afterwards.
  ''' </summary>
  Private Sub c_mcalc1_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles c_mcalc1.CheckedChanged
    If m_evoff Then Exit Sub
    If c_mcalc1.Checked Then
      _database.Modello.Dati.Metodo = OmniaIS.ProGeo.ModSuperFond.ModMetodo.BRINCH_HANSEN
      m_evoff = True
      c_tencal1.PanApri()
      c_tencal2.PanChiudi()
      c_tencal3.PanChiudi()
      m_evoff = False
      DisAggiorna()
    End If
  End Sub
  ''' <summary>
  ''' MEYERHOF pairs with c_tencal2.
  ''' </summary>
  Private Sub c_mcalc2_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles c_mcalc2.CheckedChanged
    If m_evoff Then Exit Sub
    If c_mcalc2.Checked Then
      _database.Modello.Dati.Metodo = OmniaIS.ProGeo.ModSuperFond.ModMetodo.MEYERHOF
      m_evoff = True
      c_tencal1.PanChiudi()
      c_tencal2.PanApri()
      c_tencal3.PanChiudi()
      m_evoff = False
      DisAggiorna()
    End If
  End Sub
  ''' <summary>
  ''' BOUSSINESQ pairs with c_tencal3.
  ''' </summary>
  Private Sub c_mcalc3_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles c_mcalc3.CheckedChanged
    If m_evoff Then Exit Sub
    If c_mcalc3.Checked Then
      _database.Modello.Dati.Metodo = OmniaIS.ProGeo.ModSuperFond.ModMetodo.BOUSSINESQ
      m_evoff = True
      c_tencal1.PanChiudi()
      c_tencal2.PanChiudi()
      c_tencal3.PanApri()
      m_evoff = False
      DisAggiorna()
    End If
  End Sub

  ''' <summary>
  ''' The DM88 numeric fields follow the same pattern; c_dm88_qlim writes NormaDM88FsQlim.
  ''' </summary>
  Private Sub c_dm88_qlim_ISNumTextChanging(sender As System.Object, e As OmniaIS.CtrNumero.ISNumTextChangingEventArgs) Handles c_dm88_qlim.ISNumTextChanging
    If m_evoff Then Exit Sub
    Try
      _database.Modello.Dati.NormaDM88FsQlim = e.ValoreNuovo
      e.ConsentiModifica = True
    Catch ex As Exception

    End Try

  End Sub
  Private Sub c_dm88_qlim_ISNumTextChanged(sender As System.Object, e As System.EventArgs) Handles c_dm88_qlim.ISNumTextChanged
    DisAggiorna()
  End Sub
  ''' <summary>
  ''' c_dm88_cht writes NormaDM88FsSlit.
  ''' </summary>
  Private Sub c_dm88_cht_ISNumTextChanging(sender As System.Object, e As OmniaIS.CtrNumero.ISNumTextChangingEventArgs) Handles c_dm88_cht.ISNumTextChanging
    If m_evoff Then Exit Sub
    Try
      _database.Modello.Dati.NormaDM88FsSlit = e.ValoreNuovo
      e.ConsentiModifica = True
    Catch ex As Exception

    End Try
  End Sub
  Private Sub c_dm88_cht_ISNumTextChanged(sender As System.Object, e As System.EventArgs) Handles c_dm88_cht.ISNumTextChanged
    DisAggiorna()
  End Sub
  ''' <summary>
  ''' c_dm88_kh writes NormaDM88SismaKh.
  ''' </summary>
  Private Sub c_dm88_kh_ISNumTextChanging(sender As System.Object, e As OmniaIS.CtrNumero.ISNumTextChangingEventArgs) Handles c_dm88_kh.ISNumTextChanging
    If m_evoff Then Exit Sub
    Try
      _database.Modello.Dati.NormaDM88SismaKh = e.ValoreNuovo
      e.ConsentiModifica = True
    Catch ex As Exception

    End Try
  End Sub
  Private Sub c_dm88_kh_ISNumTextChanged(sender As System.Object, e As System.EventArgs) Handles c_dm88_kh.ISNumTextChanged
    DisAggiorna()
  End Sub
  ''' <summary>
  ''' The model's DM88 values are set from the zone picked in DlgCoefDM88 only when the dialog
  ''' returns OK. An exception from DatiDM88ImpostaTA is swallowed. The dialog is disposed and the
  ''' controls are reloaded in every case, including Cancel, so the fields always show the model's
  ''' current values.
  ''' </summary>
  Private Sub c_dm88_sugg_Click(sender As System.Object, e As System.EventArgs) Handles c_dm88_sugg.Click
    Dim d As New DlgCoefDM88
    Dim r As DialogResult
    r = d.ShowDialog(Me)
    If r = Windows.Forms.DialogResult.OK Then
      Try
        _database.Modello.Dati.DatiDM88ImpostaTA(d.DM88SismaZona)
      Catch ex As Exception

      End Try
    End If
    d.Dispose()
    m_evoff = True
    CtrlAggiorna()
    DisAggiorna(True)
    m_evoff = False
  End Sub

  ''' <summary>
  ''' Each c_ec7_ handler stores one NormaEC7Gamma value under the same accept-only-on-success rule.
  ''' </summary>
  Private Sub c_ec7_gaG_ISNumTextChanging(sender As System.Object, e As OmniaIS.CtrNumero.ISNumTextChangingEventArgs) Handles c_ec7_gaG.ISNumTextChanging
    If m_evoff Then Exit Sub
    Try
      _database.Modello.Dati.NormaEC7GammaAzG = e.ValoreNuovo
      e.ConsentiModifica = True
    Catch ex As Exception

    End Try
  End Sub
  Private Sub c_ec7_gaG_ISNumTextChanged(sender As System.Object, e As System.EventArgs) Handles c_ec7_gaG.ISNumTextChanged
    DisAggiorna()
  End Sub
  Private Sub c_ec7_gfi_ISNumTextChanging(sender As System.Object, e As OmniaIS.CtrNumero.ISNumTextChangingEventArgs) Handles c_ec7_gfi.ISNumTextChanging
    If m_evoff Then Exit Sub
    Try
      _database.Modello.Dati.NormaEC7GammaFi = e.ValoreNuovo
      e.ConsentiModifica = True
    Catch ex As Exception

    End Try
  End Sub
  Private Sub c_ec7_gfi_ISNumTextChanged(sender As System.Object, e As System.EventArgs) Handles c_ec7_gfi.ISNumTextChanged
    DisAggiorna()
  End Sub
  Private Sub c_ec7_gcoe_ISNumTextChanging(sender As System.Object, e As OmniaIS.CtrNumero.ISNumTextChangingEventArgs) Handles c_ec7_gcoe.ISNumTextChanging
    If m_evoff Then Exit Sub
    Try
      _database.Modello.Dati.NormaEC7GammaCoe = e.ValoreNuovo
      e.ConsentiModifica = True
    Catch ex As Exception

    End Try
  End Sub
  Private Sub c_ec7_gcoe_ISNumTextChanged(sender As System.Object, e As System.EventArgs) Handles c_ec7_gcoe.ISNumTextChanged
    DisAggiorna()
  End Sub
  Private Sub c_ec7_gsu_ISNumTextChanging(sender As System.Object, e As OmniaIS.CtrNumero.ISNumTextChangingEventArgs) Handles c_ec7_gsu.ISNumTextChanging
    If m_evoff Then Exit Sub
    Try
      _database.Modello.Dati.NormaEC7GammaSu = e.ValoreNuovo
      e.ConsentiModifica = True
    Catch ex As Exception

    End Try
  End Sub
  Private Sub c_ec7_gsu_ISNumTextChanged(sender As System.Object, e As System.EventArgs) Handles c_ec7_gsu.ISNumTextChanged
    DisAggiorna()
  End Sub
  Private Sub c_ec7_grv_ISNumTextChanging(sender As System.Object, e As OmniaIS.CtrNumero.ISNumTextChangingEventArgs) Handles c_ec7_grv.ISNumTextChanging
    If m_evoff Then Exit Sub
    Try
      _database.Modello.Dati.NormaEC7GammaRv = e.ValoreNuovo
      e.ConsentiModifica = True
    Catch ex As Exception

    End Try
  End Sub
  Private Sub c_ec7_grv_ISNumTextChanged(sender As System.Object, e As System.EventArgs) Handles c_ec7_grv.ISNumTextChanged
    DisAggiorna()
  End Sub
  Private Sub c_ec7_grh_ISNumTextChanging(sender As System.Object, e As OmniaIS.CtrNumero.ISNumTextChangingEventArgs) Handles c_ec7_grh.ISNumTextChanging
    If m_evoff Then Exit Sub
    Try
      _database.Modello.Dati.NormaEC7GammaRh = e.ValoreNuovo
      e.ConsentiModifica = True
    Catch ex As Exception

    End Try
  End Sub
  Private Sub c_ec7_grh_ISNumTextChanged(sender As System.Object, e As System.EventArgs) Handles c_ec7_grh.ISNumTextChanged
    DisAggiorna()
  End Sub
  Private Sub c_ec7_gre_ISNumTextChanging(sender As System.Object, e As OmniaIS.CtrNumero.ISNumTextChangingEventArgs) Handles c_ec7_gre.ISNumTextChanging
    If m_evoff Then Exit Sub
    Try
      _database.Modello.Dati.NormaEC7GammaRe = e.ValoreNuovo
      e.ConsentiModifica = True
    Catch ex As Exception

    End Try
  End Sub
  Private Sub c_ec7_gre_ISNumTextChanged(sender As System.Object, e As System.EventArgs) Handles c_ec7_gre.ISNumTextChanged
    DisAggiorna()
  End Sub
  ''' <summary>
  ''' Enter runs the same code as leaving the field, passing the KeyEventArgs as the EventArgs of
  ''' the Leave handler. Other keys do nothing here, and an exception from the Leave handler is
  ''' swallowed.
  ''' </summary>
  Private Sub c_ntc08_desc_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles c_ntc08_desc.KeyDown
    If m_evoff Then Exit Sub
    Try
      If e.KeyCode = Keys.Enter Then
        Call c_ntc08_desc_Leave(sender, e)
      End If
    Catch ex As Exception

    End Try
  End Sub
End Class
