' Handles the events of the form's load-case panels, menus, toolbar and CAD context menu, turning
' each user edit into a write on m_db.Modello.Dati. Most field handlers follow one path: return
' while m_evoff is set, return when no case row is selected in c_cas, write the value at the
' selected case index, then call DisAggiorna to redraw. Handlers that change the number of rows or
' which fields are enabled also call CtrlAggiorna, holding m_evoff around that call. m_evoff is
' the shared guard: while it is set, a control changed by a refill does not write its shown value
' back into the model. Menu and toolbar items forward to the form's Ctrl routines, and CAD actions
' are queued on c_cmd_coda, whose events refresh the form.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Drawing
Imports OmniaIS
Imports OmniaIS.Comp
Imports OmniaIS.Geo
Imports OmniaIS.Forme
Imports OmniaIS.ModDati
Imports OmniaIS.CtrGriStringhe
Imports OmniaIS.ModStampa
Imports OmniaIS.Prt

Partial Public Class PortaPaloForm
  Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' Each single-value factor handler below follows the same steps: skip while m_evoff is set, skip
  ''' with no selected case, store the control's value for the selected case, then redraw.
  ''' </summary>
  Private Sub c_cas_azi_gg2fav_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_cas_azi_gg2fav.ValueChanged
    ' m_evoff is set while CtrlAggiorna refills the controls. Without this check, filling this
    ' field would write the shown value back into the model and trigger an extra redraw.
    If m_evoff Then Exit Sub
    ' GriSelRig is negative when no case row is selected, and every model property written here is
    ' indexed by case.
    If c_cas.GriSelRig < 0 Then Exit Sub
    Try
      ' If the model refuses the value, the exception is swallowed, so the model keeps its
      ' previous value and no message appears.
      m_db.Modello.Dati.CasFsAziGammaG2Fav(c_cas.GriSelRig) = c_cas_azi_gg2fav.Value
    Catch ex As Exception
    End Try
    ' The drawing is redrawn even when the write above failed.
    DisAggiorna()
  End Sub

  Private Sub c_cas_azi_gg2sfa_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_cas_azi_gg2sfa.ValueChanged
    If m_evoff Then Exit Sub
    If c_cas.GriSelRig < 0 Then Exit Sub
    Try
      m_db.Modello.Dati.CasFsAziGammaG2Sfa(c_cas.GriSelRig) = c_cas_azi_gg2sfa.Value
    Catch ex As Exception
    End Try
    DisAggiorna()
  End Sub

  Private Sub c_cas_azi_gqifav_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_cas_azi_gqifav.ValueChanged
    If m_evoff Then Exit Sub
    If c_cas.GriSelRig < 0 Then Exit Sub
    Try
      m_db.Modello.Dati.CasFsAziGammaQiFav(c_cas.GriSelRig) = c_cas_azi_gqifav.Value
    Catch ex As Exception
    End Try
    DisAggiorna()
  End Sub

  Private Sub c_cas_azi_gqisfa_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_cas_azi_gqisfa.ValueChanged
    If m_evoff Then Exit Sub
    If c_cas.GriSelRig < 0 Then Exit Sub
    Try
      m_db.Modello.Dati.CasFsAziGammaQiSfa(c_cas.GriSelRig) = c_cas_azi_gqisfa.Value
    Catch ex As Exception
    End Try
    DisAggiorna()
  End Sub

  Private Sub c_cas_ter_usa_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_cas_ter_usa.CheckedChanged
    If m_evoff Then Exit Sub
    If c_cas.GriSelRig < 0 Then Exit Sub
    Try
      ' Turning a group of factors on or off changes more than one value on screen, so the whole
      ' set of controls is refilled, not just the drawing.
      m_db.Modello.Dati.CasUsaFsTer(c_cas.GriSelRig) = c_cas_ter_usa.Checked
    Catch ex As Exception
    End Try
    ' m_evoff stays set through the refill and redraw, so the fields changed by CtrlAggiorna do
    ' not fire their own handlers.
    m_evoff = True
    CtrlAggiorna()
    DisAggiorna()
    m_evoff = False
  End Sub


  Private Sub c_cas_ter_gfi_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_cas_ter_gfi.ValueChanged
    If m_evoff Then Exit Sub
    If c_cas.GriSelRig < 0 Then Exit Sub
    Try
      m_db.Modello.Dati.CasFsTerGammaFi(c_cas.GriSelRig) = c_cas_ter_gfi.Value
    Catch ex As Exception
    End Try
    DisAggiorna()
  End Sub

  Private Sub c_cas_ter_gcoe_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_cas_ter_gcoe.ValueChanged
    If m_evoff Then Exit Sub
    If c_cas.GriSelRig < 0 Then Exit Sub
    Try
      m_db.Modello.Dati.CasFsTerGammaCoe(c_cas.GriSelRig) = c_cas_ter_gcoe.Value
    Catch ex As Exception
    End Try
    DisAggiorna()
  End Sub

  Private Sub c_cas_ter_gsu_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_cas_ter_gsu.ValueChanged
    If m_evoff Then Exit Sub
    If c_cas.GriSelRig < 0 Then Exit Sub
    Try
      m_db.Modello.Dati.CasFsTerGammaSu(c_cas.GriSelRig) = c_cas_ter_gsu.Value
    Catch ex As Exception
    End Try
    DisAggiorna()
  End Sub

  Private Sub c_cas_ter_gqu_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_cas_ter_gqu.ValueChanged
    If m_evoff Then Exit Sub
    If c_cas.GriSelRig < 0 Then Exit Sub
    Try
      m_db.Modello.Dati.CasFsTerGammaQu(c_cas.GriSelRig) = c_cas_ter_gqu.Value
    Catch ex As Exception
    End Try
    DisAggiorna()
  End Sub

  Private Sub c_cas_ter_ggam_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_cas_ter_ggam.ValueChanged
    If m_evoff Then Exit Sub
    If c_cas.GriSelRig < 0 Then Exit Sub
    Try
      m_db.Modello.Dati.CasFsTerGammaGt(c_cas.GriSelRig) = c_cas_ter_ggam.Value
    Catch ex As Exception
    End Try
    DisAggiorna()
  End Sub

  Private Sub c_cas_pro_usa_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_cas_pro_usa.CheckedChanged
    If m_evoff Then Exit Sub
    If c_cas.GriSelRig < 0 Then Exit Sub
    Try
      m_db.Modello.Dati.CasUsaFsPro(c_cas.GriSelRig) = c_cas_pro_usa.Checked
    Catch ex As Exception
    End Try
    ' Same refill under m_evoff as for the terrain switch, here for the profile factors.
    m_evoff = True
    CtrlAggiorna()
    DisAggiorna()
    m_evoff = False
  End Sub

  ''' <summary>
  ''' Each cell edit of the profile table is written into the model before the grid accepts it. The
  ''' grid row is the pair index within the selected case: column 0 goes to CasFsProN, column 1 to
  ''' CasFsProCsiMin and column 2 to CasFsProCsiMed.
  ''' </summary>
  Private Sub c_cas_pro_coe_ISGriTextChanging(ByVal sender As Object, ByVal e As OmniaIS.CtrGriStringhe.ISGriTextChangingEventArgs) Handles c_cas_pro_coe.ISGriTextChanging
    If m_evoff Then Exit Sub
    If c_cas.GriSelRig < 0 Then Exit Sub
    ' A column other than 0, 1 or 2 writes nothing and leaves the edit allowed.
    Select Case e.ICol
      Case 0
        Try
          m_db.Modello.Dati.CasFsProN(c_cas.GriSelRig, e.IRig) = e.ValoreNumeroNuovo
        Catch ex As Exception
          ' Refusing the edit in the grid keeps the cell in step with the model when the model
          ' rejects the number.
          e.ConsentiModifica = False
        End Try
      Case 1
        Try
          m_db.Modello.Dati.CasFsProCsiMin(c_cas.GriSelRig, e.IRig) = e.ValoreNumeroNuovo
        Catch ex As Exception
          e.ConsentiModifica = False
        End Try
      Case 2
        Try
          m_db.Modello.Dati.CasFsProCsiMed(c_cas.GriSelRig, e.IRig) = e.ValoreNumeroNuovo
        Catch ex As Exception
          e.ConsentiModifica = False
        End Try
    End Select
  End Sub

  ''' <summary>
  ''' Once the grid takes a cell, only the drawing is refreshed, because the row count is unchanged.
  ''' </summary>
  Private Sub c_cas_pro_coe_ISGriTextChanged(ByVal sender As Object, ByVal e As OmniaIS.CtrGriStringhe.ISGriIndexEventArgs) Handles c_cas_pro_coe.ISGriTextChanged
    DisAggiorna()
  End Sub

  Private Sub c_cas_pro_coe_ISGriRegionPasted(ByVal sender As Object, ByVal e As OmniaIS.CtrGriStringhe.ISGriSelectionEventArgs) Handles c_cas_pro_coe.ISGriRegionPasted
    DisAggiorna()
  End Sub

  ''' <summary>
  ''' Pasting a block replaces the whole profile table of the selected case with the pasted rows.
  ''' </summary>
  Private Sub c_cas_pro_coe_ISGriPaste(ByVal sender As Object, ByVal e As OmniaIS.CtrGriStringhe.ISGriClipboardEventArgs) Handles c_cas_pro_coe.ISGriPaste
    If m_evoff Then Exit Sub

    If c_cas.GriSelRig < 0 Then Exit Sub
    ' In demo mode the paste is refused before the model or the checking flag is touched.
    If g_dp.DemoAttiva Then
      MessageBox.Show("Operazione non consentita in modalità DEMO", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
      Exit Sub
    End If
    ' Per-value checking is off while the table is rebuilt, so that rows are not validated one at
    ' a time against a partly written table. It is switched back on once the writing ends.
    m_db.Modello.Dati.ControllaOgniDatoInserito = False
    Try
      ' Every number is read before anything changes, so a cell that is not a number leaves the
      ' table as it was.
      For r As Integer = 0 To e.NumRig - 1
        Integer.Parse(e.Matrice(r, 0))
        Double.Parse(e.Matrice(r, 1))
        Double.Parse(e.Matrice(r, 2))
      Next
      ' The pair count is set first, so the writes below address rows that exist. For example,
      ' pasting 4 rows into a table of 2 resizes it to 4, and then rows 0 to 3 are filled.
      m_db.Modello.Dati.CasFsProNumeroCoppie(c_cas.GriSelRig) = e.NumRig

      For riga As Integer = 0 To e.NumRig - 1
        ' Column 0 must parse as an integer and columns 1 and 2 as doubles.
        m_db.Modello.Dati.CasFsProN(c_cas.GriSelRig, riga) = Integer.Parse(e.Matrice(riga, 0))
        m_db.Modello.Dati.CasFsProCsiMin(c_cas.GriSelRig, riga) = Double.Parse(e.Matrice(riga, 1))
        m_db.Modello.Dati.CasFsProCsiMed(c_cas.GriSelRig, riga) = Double.Parse(e.Matrice(riga, 2))
      Next
    Catch ex As Exception
      ' Any parse or model error is reported to the user. The Finally block turns per-value
      ' checking back on whether or not the paste succeeded.
      MessageBox.Show(ex.Message, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
    Finally
      m_db.Modello.Dati.ControllaOgniDatoInserito = True
    End Try

    ' The table size may have changed, so the controls are refilled before the redraw.
    m_evoff = True
    CtrlAggiorna()
    DisAggiorna(True)
    m_evoff = False
  End Sub

  ''' <summary>
  ''' There is no m_evoff check here, because setting control values does not raise a button click.
  ''' </summary>
  Private Sub c_cas_pro_agg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cas_pro_agg.Click
    If c_cas.GriSelRig < 0 Then Exit Sub
    Try
      m_db.Modello.Dati.CasFsProAggiungi(c_cas.GriSelRig)
    Catch ex As Exception
      Dim msg As String = ex.Message
      MessageBox.Show(msg, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
    ' The refill runs even after a failed add, so the grid always shows the model's current table.
    m_evoff = True
    CtrlAggiorna()
    DisAggiorna()
    m_evoff = False
  End Sub

  Private Sub c_cas_pro_eli_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_cas_pro_eli.Click
    Dim rigi, fric As Integer
    If c_cas.GriSelRig < 0 Then Exit Sub
    ' GriSelRighe returns how many rows are selected and fills rigi with the first selected row.
    Dim nr As Integer = c_cas_pro_coe.GriSelRighe(rigi, fric)
    ' Only the first selected row is deleted, and only when it lies inside the current pair count.
    ' With nothing selected, the click does nothing.
    If nr > 0 And rigi >= 0 AndAlso rigi < m_db.Modello.Dati.CasFsProNumeroCoppie(c_cas.GriSelRig) Then
      Try
        m_db.Modello.Dati.CasFsProElimina(c_cas.GriSelRig, rigi)
      Catch ex As Exception
        Dim msg As String = ex.Message
        MessageBox.Show(msg, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
      End Try
      m_evoff = True
      CtrlAggiorna()
      DisAggiorna()
      m_evoff = False
    End If
  End Sub

  Private Sub c_cas_pro_svu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cas_pro_svu.Click
    If c_cas.GriSelRig < 0 Then Exit Sub
    Try
      ' Clears every pair of the selected case's profile table; the refill below then shrinks the
      ' grid to match.
      m_db.Modello.Dati.CasFsProSvuota(c_cas.GriSelRig)
    Catch ex As Exception
      Dim msg As String = ex.Message
      MessageBox.Show(msg, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
    m_evoff = True
    CtrlAggiorna()
    DisAggiorna()
    m_evoff = False
  End Sub

  Private Sub c_cas_pal_usa_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cas_pal_usa.CheckedChanged
    If m_evoff Then Exit Sub
    If c_cas.GriSelRig < 0 Then Exit Sub
    Try
      m_db.Modello.Dati.CasUsaFsPal(c_cas.GriSelRig) = c_cas_pal_usa.Checked
    Catch ex As Exception
    End Try
    ' Same refill under m_evoff as the other factor switches, here for the pile factors.
    m_evoff = True
    CtrlAggiorna()
    DisAggiorna()
    m_evoff = False
  End Sub

  ''' <summary>
  ''' The execution type chosen here decides which stored slot the four pile factor fields edit.
  ''' Nothing is written to the model; the controls and the drawing are only refreshed for the new
  ''' choice.
  ''' </summary>
  Private Sub c_cas_pal_pal_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_cas_pal_pal.SelectedIndexChanged
    If m_evoff Then Exit Sub
    m_evoff = True
    CtrlAggiorna()
    DisAggiorna()
    m_evoff = False
  End Sub

  Private Sub c_cas_pal_gb_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cas_pal_gb.ValueChanged
    If m_evoff Then Exit Sub
    If c_cas.GriSelRig < 0 Then Exit Sub
    Try
      ' The combo index is matched against the ModEsecPalo values, and the factor is stored under
      ' that type for the selected case. An index that matches none of the four, such as -1 when
      ' nothing is chosen, writes nothing.
      Select Case c_cas_pal_pal.SelectedIndex
        Case ModEsecPalo.PaloPreforato : m_db.Modello.Dati.CasFsPalGammaB(c_cas.GriSelRig, ModEsecPalo.PaloPreforato) = c_cas_pal_gb.Value
        Case ModEsecPalo.PaloVibroinfisso : m_db.Modello.Dati.CasFsPalGammaB(c_cas.GriSelRig, ModEsecPalo.PaloVibroinfisso) = c_cas_pal_gb.Value
        Case ModEsecPalo.PaloBattuto : m_db.Modello.Dati.CasFsPalGammaB(c_cas.GriSelRig, ModEsecPalo.PaloBattuto) = c_cas_pal_gb.Value
        Case ModEsecPalo.Pozzo : m_db.Modello.Dati.CasFsPalGammaB(c_cas.GriSelRig, ModEsecPalo.Pozzo) = c_cas_pal_gb.Value
      End Select
    Catch ex As Exception
    End Try
    DisAggiorna()
  End Sub

  Private Sub c_cas_pal_gs_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cas_pal_gs.ValueChanged
    If m_evoff Then Exit Sub
    If c_cas.GriSelRig < 0 Then Exit Sub
    Try
      ' Same type mapping as the base factor above, applied to CasFsPalGammaS.
      Select Case c_cas_pal_pal.SelectedIndex
        Case ModEsecPalo.PaloPreforato : m_db.Modello.Dati.CasFsPalGammaS(c_cas.GriSelRig, ModEsecPalo.PaloPreforato) = c_cas_pal_gs.Value
        Case ModEsecPalo.PaloVibroinfisso : m_db.Modello.Dati.CasFsPalGammaS(c_cas.GriSelRig, ModEsecPalo.PaloVibroinfisso) = c_cas_pal_gs.Value
        Case ModEsecPalo.PaloBattuto : m_db.Modello.Dati.CasFsPalGammaS(c_cas.GriSelRig, ModEsecPalo.PaloBattuto) = c_cas_pal_gs.Value
        Case ModEsecPalo.Pozzo : m_db.Modello.Dati.CasFsPalGammaS(c_cas.GriSelRig, ModEsecPalo.Pozzo) = c_cas_pal_gs.Value
      End Select
    Catch ex As Exception
    End Try
    DisAggiorna()
  End Sub

  Private Sub c_cas_pal_gst_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cas_pal_gst.ValueChanged
    If m_evoff Then Exit Sub
    If c_cas.GriSelRig < 0 Then Exit Sub
    Try
      ' Same type mapping as the base factor above, applied to CasFsPalGammaSt.
      Select Case c_cas_pal_pal.SelectedIndex
        Case ModEsecPalo.PaloPreforato : m_db.Modello.Dati.CasFsPalGammaSt(c_cas.GriSelRig, ModEsecPalo.PaloPreforato) = c_cas_pal_gst.Value
        Case ModEsecPalo.PaloVibroinfisso : m_db.Modello.Dati.CasFsPalGammaSt(c_cas.GriSelRig, ModEsecPalo.PaloVibroinfisso) = c_cas_pal_gst.Value
        Case ModEsecPalo.PaloBattuto : m_db.Modello.Dati.CasFsPalGammaSt(c_cas.GriSelRig, ModEsecPalo.PaloBattuto) = c_cas_pal_gst.Value
        Case ModEsecPalo.Pozzo : m_db.Modello.Dati.CasFsPalGammaSt(c_cas.GriSelRig, ModEsecPalo.Pozzo) = c_cas_pal_gst.Value
      End Select
    Catch ex As Exception
    End Try
    DisAggiorna()
  End Sub

  Private Sub c_cas_pal_gt_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cas_pal_gt.ValueChanged
    If m_evoff Then Exit Sub
    If c_cas.GriSelRig < 0 Then Exit Sub
    Try
      ' Same type mapping as the base factor above, applied to CasFsPalGammaT.
      Select Case c_cas_pal_pal.SelectedIndex
        Case ModEsecPalo.PaloPreforato : m_db.Modello.Dati.CasFsPalGammaT(c_cas.GriSelRig, ModEsecPalo.PaloPreforato) = c_cas_pal_gt.Value
        Case ModEsecPalo.PaloVibroinfisso : m_db.Modello.Dati.CasFsPalGammaT(c_cas.GriSelRig, ModEsecPalo.PaloVibroinfisso) = c_cas_pal_gt.Value
        Case ModEsecPalo.PaloBattuto : m_db.Modello.Dati.CasFsPalGammaT(c_cas.GriSelRig, ModEsecPalo.PaloBattuto) = c_cas_pal_gt.Value
        Case ModEsecPalo.Pozzo : m_db.Modello.Dati.CasFsPalGammaT(c_cas.GriSelRig, ModEsecPalo.Pozzo) = c_cas_pal_gt.Value
      End Select
    Catch ex As Exception
    End Try
    DisAggiorna()
  End Sub

  ''' <summary>
  ''' Choosing a case row fills the panels of its loads, checks and factors.
  ''' </summary>
  Private Sub c_cas_ISGriSelectedIndexChanged(ByVal sender As Object, ByVal e As OmniaIS.CtrGriStringhe.ISGriSelectedIndexChangedEventArgs) Handles c_cas.ISGriSelectedIndexChanged
    If m_evoff Then Exit Sub
    ' m_evoff stays set until the redraw ends, so the field events raised while the panels are
    ' filled are ignored.
    m_evoff = True
    CtrlAggiorna()
    DisAggiorna(False)
    m_evoff = False
  End Sub

  Private Sub c_cas_ISGriTextChanging(ByVal sender As Object, ByVal e As OmniaIS.CtrGriStringhe.ISGriTextChangingEventArgs) Handles c_cas.ISGriTextChanging
    If m_evoff Then Exit Sub
    ' The row is the case itself; its only column is the name.
    If e.ICol = 0 Then
      Try
        m_db.Modello.Dati.CasNome(e.IRig) = e.ValoreStringaNuovo
      Catch ex As Exception
        e.ConsentiModifica = False
      End Try
    End If
  End Sub

  Private Sub c_cas_ISGriTextChanged(ByVal sender As Object, ByVal e As OmniaIS.CtrGriStringhe.ISGriIndexEventArgs) Handles c_cas.ISGriTextChanged
    ' A rename changes only text, so the controls are not refilled.
    DisAggiorna(False)
  End Sub

  Private Sub c_cas_agg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cas_agg.Click
    Try
      ' There is no m_evoff check, because a button click is not raised by setting control values.
      m_db.Modello.Dati.CasAggiungi()
    Catch ex As Exception
      MessageBox.Show(ex.Message, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
    ' The new case is the one shown.
    m_evoff = True
    ' The grid row count is reset from the model even if adding failed, and the last row is
    ' activated. For example, with 3 cases after the add, rows 0 to 2 exist and row 2 becomes
    ' active.
    c_cas.GriNumRig = m_db.Modello.Dati.CasNumero
    If c_cas.GriNumRig > 0 Then c_cas.GriAttivaRiga(c_cas.GriNumRig - 1)
    CtrlAggiorna()
    DisAggiorna(False)
    m_evoff = False
  End Sub

  Private Sub c_cas_eli_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cas_eli.Click
    ' With no case selected the last one is deleted.
    Dim ic As Integer = c_cas.GriSelRig
    ' For example, with 4 cases and no row selected, ic becomes 3. With no cases it becomes -1 and
    ' the next line leaves.
    If ic < 0 OrElse ic >= m_db.Modello.Dati.CasNumero Then ic = m_db.Modello.Dati.CasNumero - 1
    If ic < 0 Then Exit Sub
    Try
      m_db.Modello.Dati.CasElimina(ic)
    Catch ex As Exception
      MessageBox.Show(ex.Message, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
    m_evoff = True
    CtrlAggiorna()
    DisAggiorna(False)
    m_evoff = False
  End Sub

  Private Sub c_cas_svu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cas_svu.Click
    Try
      ' Removes every case. The refill below runs even if the model refused, so the grid matches
      ' whatever remains.
      m_db.Modello.Dati.CasSvuota()
    Catch ex As Exception
      MessageBox.Show(ex.Message, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
    m_evoff = True
    CtrlAggiorna()
    DisAggiorna(False)
    m_evoff = False
  End Sub

  Private Sub c_cas_pro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cas_pro.Click
    CtrlWizardCasi()
  End Sub

  ''' <summary>
  ''' Each check is one bit of the case's checks. The toolbar lists only the cases with a check,
  ''' so every control is refilled.
  ''' </summary>
  Private Sub c_cas_sol_cappor_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_cas_sol_cappor.CheckedChanged
    If m_evoff Then Exit Sub
    Dim ic As Integer = c_cas.GriSelRig
    If ic < 0 Then Exit Sub
    Try
      ' Or sets only this check's bit and And Not clears only it, so the other checks stored in
      ' the same value are kept. For example, with both the capacity and the settlement checks on,
      ' unchecking this box leaves only the settlement bit set.
      If c_cas_sol_cappor.Checked Then
        m_db.Modello.Dati.CasTipoVerifica(ic) = m_db.Modello.Dati.CasTipoVerifica(ic) Or ProGeo.ModPortaPal.ModTipoVerifica.CapPortMAX
      Else
        m_db.Modello.Dati.CasTipoVerifica(ic) = m_db.Modello.Dati.CasTipoVerifica(ic) And Not ProGeo.ModPortaPal.ModTipoVerifica.CapPortMAX
      End If
    Catch ex As Exception
    End Try
    m_evoff = True
    CtrlAggiorna()
    DisAggiorna(False)
    m_evoff = False
  End Sub

  Private Sub c_cas_sol_cedamm_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_cas_sol_cedamm.CheckedChanged
    If m_evoff Then Exit Sub
    Dim ic As Integer = c_cas.GriSelRig
    If ic < 0 Then Exit Sub
    Try
      ' Same bit handling as the capacity check, applied to the settlement bit CedAmmMax.
      If c_cas_sol_cedamm.Checked Then
        m_db.Modello.Dati.CasTipoVerifica(ic) = m_db.Modello.Dati.CasTipoVerifica(ic) Or ProGeo.ModPortaPal.ModTipoVerifica.CedAmmMax
      Else
        m_db.Modello.Dati.CasTipoVerifica(ic) = m_db.Modello.Dati.CasTipoVerifica(ic) And Not ProGeo.ModPortaPal.ModTipoVerifica.CedAmmMax
      End If
    Catch ex As Exception
    End Try
    m_evoff = True
    CtrlAggiorna()
    DisAggiorna(False)
    m_evoff = False
  End Sub

  Private Sub c_cas_sol_cedamm_val_ISNumTextChanging(ByVal sender As Object, ByVal e As OmniaIS.CtrNumero.ISNumTextChangingEventArgs) Handles c_cas_sol_cedamm_val.ISNumTextChanging
    If m_evoff Then Exit Sub
    Dim ic As Integer = c_cas.GriSelRig
    If ic < 0 Then Exit Sub
    Try
      ' The edit is accepted only if the model takes the value.
      m_db.Modello.Dati.CasSolCedimentoMax(ic) = e.ValoreNuovo
      e.ConsentiModifica = True
    Catch ex As Exception
    End Try
  End Sub

  Private Sub c_cas_sol_cedamm_val_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_cas_sol_cedamm_val.ISNumTextChanged
    ' The limit changes only results, so the controls are not refilled.
    DisAggiorna(False)
  End Sub

  Private Sub c_cas_sol_pp_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_cas_sol_pp.CheckedChanged
    If m_evoff Then Exit Sub
    Dim ic As Integer = c_cas.GriSelRig
    If ic < 0 Then Exit Sub
    Try
      ' Only the drawing is redrawn after this switch; the controls are not refilled.
      m_db.Modello.Dati.CasAggiungiPesoProprio(ic) = c_cas_sol_pp.Checked
    Catch ex As Exception
    End Try
    DisAggiorna(False)
  End Sub

  Private Sub c_cas_sol_ISGriTextChanging(ByVal sender As Object, ByVal e As OmniaIS.CtrGriStringhe.ISGriTextChangingEventArgs) Handles c_cas_sol.ISGriTextChanging
    If m_evoff Then Exit Sub
    Dim ic As Integer = c_cas.GriSelRig
    If ic < 0 Then Exit Sub
    ' Columns: name and axial force of the load.
    Try
      ' A column other than 0 or 1 writes nothing and leaves the edit allowed.
      Select Case e.ICol
        Case 0 : m_db.Modello.Dati.CasSolNome(ic, e.IRig) = e.ValoreStringaNuovo
        Case 1 : m_db.Modello.Dati.CasSolNor(ic, e.IRig) = e.ValoreNumeroNuovo
      End Select
    Catch ex As Exception
      ' A name or force the model refuses is refused in the grid, so grid and model stay equal.
      e.ConsentiModifica = False
    End Try
  End Sub

  Private Sub c_cas_sol_ISGriTextChanged(ByVal sender As Object, ByVal e As OmniaIS.CtrGriStringhe.ISGriIndexEventArgs) Handles c_cas_sol.ISGriTextChanged
    DisAggiorna(False)
  End Sub

  Private Sub c_cas_sol_ISGriRegionPasted(ByVal sender As Object, ByVal e As OmniaIS.CtrGriStringhe.ISGriSelectionEventArgs) Handles c_cas_sol.ISGriRegionPasted
    DisAggiorna(False)
  End Sub

  ''' <summary>
  ''' A pasted block replaces all loads of the selected case: column 0 gives the names and column 1
  ''' the axial forces.
  ''' </summary>
  Private Sub c_cas_sol_ISGriPaste(ByVal sender As Object, ByVal e As OmniaIS.CtrGriStringhe.ISGriClipboardEventArgs) Handles c_cas_sol.ISGriPaste
    If m_evoff Then Exit Sub
    Dim ic As Integer = c_cas.GriSelRig
    If ic < 0 Then Exit Sub
    If g_dp.DemoAttiva Then
      MessageBox.Show("Operazione non consentita in modalità DEMO", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
      Exit Sub
    End If
    ' Per-value checking is off while the loads are rewritten, and the Finally block always turns
    ' it back on.
    m_db.Modello.Dati.ControllaOgniDatoInserito = False
    Try
      ' Every number is read before anything changes, so a cell that is not a number leaves the
      ' table as it was.
      For r As Integer = 0 To e.NumRig - 1
        ' Only column 1 is checked, because names are taken as text as they are.
        Double.Parse(e.Matrice(r, 1))
      Next
      ' The load count is set first. For example, pasting 3 rows into a case with 5 loads leaves
      ' exactly 3 loads, rows 0 to 2.
      m_db.Modello.Dati.CasSolNumero(ic) = e.NumRig
      For r As Integer = 0 To e.NumRig - 1
        m_db.Modello.Dati.CasSolNome(ic, r) = e.Matrice(r, 0)
        m_db.Modello.Dati.CasSolNor(ic, r) = Double.Parse(e.Matrice(r, 1))
      Next
    Catch ex As Exception
      MessageBox.Show(ex.Message, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
    Finally
      m_db.Modello.Dati.ControllaOgniDatoInserito = True
    End Try
    ' The load count may have changed, so the controls are refilled before the redraw.
    m_evoff = True
    CtrlAggiorna()
    DisAggiorna(True)
    m_evoff = False
  End Sub

  Private Sub c_cas_sol_agg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cas_sol_agg.Click
    Dim ic As Integer = c_cas.GriSelRig
    If ic < 0 Then Exit Sub
    Try
      ' Adds a load to the selected case. The refill below runs even if the model refused, so the
      ' grid shows the model's list.
      m_db.Modello.Dati.CasSolAggiungi(ic)
    Catch ex As Exception
      MessageBox.Show(ex.Message, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
    m_evoff = True
    CtrlAggiorna()
    DisAggiorna(False)
    m_evoff = False
  End Sub

  Private Sub c_cas_sol_eli_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_cas_sol_eli.Click
    Dim rigi, rigf As Integer
    Dim ic As Integer = c_cas.GriSelRig
    If ic < 0 Then Exit Sub
    ' The first selected load is deleted, or the last one when none is selected.
    If c_cas_sol.GriSelRighe(rigi, rigf) = 0 Then rigi = m_db.Modello.Dati.CasSolNumero(ic) - 1
    ' For example, with 5 loads and nothing selected, load 4 is deleted. With no loads, rigi
    ' becomes -1 and nothing happens.
    If rigi >= 0 AndAlso rigi < m_db.Modello.Dati.CasSolNumero(ic) Then
      Try
        m_db.Modello.Dati.CasSolElimina(ic, rigi)
      Catch ex As Exception
        MessageBox.Show(ex.Message, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
      End Try
      m_evoff = True
      CtrlAggiorna()
      DisAggiorna(False)
      m_evoff = False
    End If
  End Sub

  Private Sub c_cas_sol_svu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cas_sol_svu.Click
    Dim ic As Integer = c_cas.GriSelRig
    If ic < 0 Then Exit Sub
    Try
      ' Removes all loads of the selected case, then refills the grid to match.
      m_db.Modello.Dati.CasSolSvuota(ic)
    Catch ex As Exception
      MessageBox.Show(ex.Message, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
    m_evoff = True
    CtrlAggiorna()
    DisAggiorna(False)
    m_evoff = False
  End Sub

  ''' <summary>
  ''' Turning the action factors on or off enables their fields.
  ''' </summary>
  Private Sub c_cas_azi_usa_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_cas_azi_usa.CheckedChanged
    If m_evoff Then Exit Sub
    If c_cas.GriSelRig < 0 Then Exit Sub
    Try
      m_db.Modello.Dati.CasUsaFsAzi(c_cas.GriSelRig) = c_cas_azi_usa.Checked
    Catch ex As Exception
    End Try
    m_evoff = True
    CtrlAggiorna()
    DisAggiorna(False)
    m_evoff = False
  End Sub

  Private Sub c_cas_azi_gg1fav_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_cas_azi_gg1fav.ValueChanged
    If m_evoff Then Exit Sub
    If c_cas.GriSelRig < 0 Then Exit Sub
    Try
      ' Same single-value pattern as the other factor fields, storing CasFsAziGammaG1Fav for the
      ' selected case.
      m_db.Modello.Dati.CasFsAziGammaG1Fav(c_cas.GriSelRig) = c_cas_azi_gg1fav.Value
    Catch ex As Exception
    End Try
    DisAggiorna(False)
  End Sub

  Private Sub c_cas_azi_gg1sfa_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_cas_azi_gg1sfa.ValueChanged
    If m_evoff Then Exit Sub
    If c_cas.GriSelRig < 0 Then Exit Sub
    Try
      ' Same single-value pattern as above, storing CasFsAziGammaG1Sfa.
      m_db.Modello.Dati.CasFsAziGammaG1Sfa(c_cas.GriSelRig) = c_cas_azi_gg1sfa.Value
    Catch ex As Exception
    End Try
    DisAggiorna(False)
  End Sub

  Private Sub c_menu_file_nuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_menu_file_nuovo.Click
    ' The File menu items, and the toolbar buttons further down, only forward to the form's Ctrl
    ' routines, so a menu item and its toolbar button run the same code.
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

  Private Sub c_menu_file_esci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_menu_file_esci.Click
    ' Closing goes through the form's normal closing events.
    Me.Close()
  End Sub

  Private Sub c_menu_mod_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_menu_mod.DropDownOpening
    ' Paste is enabled each time the menu opens, so it matches the clipboard at that moment.
    c_menu_mod_incollamod.Enabled = AppuntiRecuperabili()
  End Sub

  Private Sub c_menu_mod_copiamod_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_menu_mod_copiamod.Click
    CtrlAppuntiCopia()
  End Sub

  Private Sub c_menu_mod_incollamod_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_menu_mod_incollamod.Click
    CtrlAppuntiIncolla()
  End Sub

  Private Sub c_menu_mod_cas_wiz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_menu_mod_cas_wiz.Click
    ' Runs the same wizard as the button on the case panel.
    CtrlWizardCasi()
  End Sub

  Private Sub c_menu_mod_pal_lun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_menu_mod_pal_lun.Click
    CtrlWizardLunPal()
  End Sub

  Private Sub c_menu_mod_pal_dia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_menu_mod_pal_dia.Click
    CtrlWizardDiaPal()
  End Sub

  Private Sub c_menu_imp_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_menu_imp.DropDownOpening
    ' Both cancel items are enabled only while the command queue holds at least one command.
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
    ' The queue count is checked again, so a click with an empty queue does nothing.
    If c_cmd_coda.Numero > 0 Then c_cmd_coda.ChiudiOAnnulla(True)
  End Sub

  Private Sub c_menu_imp_cmdanntut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_menu_imp_cmdanntut.Click
    ' Same queue guard as the single cancel, here calling AnnullaTutto.
    If c_cmd_coda.Numero > 0 Then c_cmd_coda.AnnullaTutto(True)
  End Sub

  Private Sub c_menu_info_manu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_menu_info_manu.Click
    g_dp.ApriManualePDF("pg_pop_manuale.pdf")
  End Sub

  Private Sub c_menu_info_cont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_menu_info_cont.Click
    Dim aggm As String = "Calcolo della capacità portante di un singolo palo in stratigrafia eterogenea."
    g_dp.ApriInformazioni(aggm, Me)
  End Sub

  Private Sub c_menu_info_ifas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_menu_info_ifas.Click
    ' The form, its save dialog and its SalvaFile routine are handed to g_dp together.
    g_dp.ApriInvioEMailPerAssistenza(Me, c_salvafile, AddressOf SalvaFile)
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
    g_dp.ApriManualePDF("pg_pop_manuale.pdf")
  End Sub


  Private Sub c_tool_inp_txt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles c_tool_inp_txt.KeyDown
    If m_evoff Then Exit Sub
    ' Every key in the command box is handed to the command queue together with the box's current
    ' text.
    c_cmd_coda.DatiKeyDown(sender, e, c_tool_inp_txt.Text)
  End Sub

  Private Sub c_tool_inp_txt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles c_tool_inp_txt.KeyPress
    If m_evoff Then Exit Sub
    ' Character code 27 is Escape. It closes or cancels the current command and is ignored when
    ' the queue is empty.
    If Asc(e.KeyChar) = 27 Then
      If c_cmd_coda.Numero > 0 Then c_cmd_coda.ChiudiOAnnulla(True)
    End If
  End Sub

  ''' <summary>
  ''' The picker's items are IndiciCaso. An item with a negative Caso is the "all cases" entry,
  ''' which clears the grid selection instead of activating a row.
  ''' </summary>
  Private Sub c_tool_cd_cmb_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tool_cd_cmb.SelectedIndexChanged
    If m_evoff Then Exit Sub
    m_evoff = True
    Dim ic As IndiciCaso = c_tool_cd_cmb.SelectedItem
    If ic IsNot Nothing Then
      If ic.Caso >= 0 Then
        c_cas.GriAttivaRiga(ic.Caso)
      Else
        c_cas.GriAttivaNulla()
      End If
      ' Focus goes back to the picker after the grid selection has been changed.
      c_tool_cd_cmb.Focus()
    End If
    CtrlAggiorna()
    ' Disegna is called here directly rather than DisAggiorna.
    Disegna()
    m_evoff = False
  End Sub

  Private Sub c_tool_cd_cmb_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs)
    ' Paints one entry of the case picker: a pass or fail dot followed by the entry's text.
    Dim i As Integer = e.Index
    Dim g As Graphics = e.Graphics
    Dim r As Rectangle = e.Bounds

    Dim ic As IndiciCaso = Nothing
    ' The index is -1 when there is no item to paint, such as in an empty list, and nothing is
    ' drawn then.
    If i >= 0 Then
      ic = CType(c_tool_cd_cmb.Items(i), IndiciCaso)
    End If
    If ic Is Nothing Then Exit Sub

    ' A selected entry gets the system highlight background and text colours; any other entry gets
    ' the window colours.
    If (e.State And DrawItemState.Selected) = DrawItemState.Selected Then
      g.FillRectangle(SystemBrushes.Highlight, r)
    Else
      g.FillRectangle(SystemBrushes.Window, r)
    End If

    ' The bounds shrink by 2 pixels at the top and at the bottom. For example, an item 20 pixels
    ' high leaves a 16-pixel band starting 2 pixels below its top.
    r.Y += 2
    r.Height -= 4

    If ic.Caso < 0 Then
      ' The dot is a circle as wide as the band less 2, inset by 1. With a 16-pixel band it is 14
      ' pixels across.
      Dim r1 As New RectangleF(r.X + 1, r.Y + 1, r.Height - 2, r.Height - 2)
      ' The "all cases" dot is green only when both verifications pass overall; any failure makes
      ' it red.
      If m_db.Modello.Risultati.VerCapPorTutteSuperate AndAlso m_db.Modello.Risultati.VerCedAmmTutteSuperate Then
        g.FillEllipse(Brushes.LightGreen, r1)
      Else
        g.FillEllipse(Brushes.Red, r1)
      End If
      g.DrawEllipse(Pens.Black, r1)

      ' The text starts 1.2 band heights from the left edge, past the dot. With a 16-pixel band
      ' that is 19.2 pixels.
      r1 = New RectangleF(r.X + 1.2F * r.Height, r.Y, r.Width - 1.2F * r.Height, r.Height)
      Using sf As New StringFormat(StringFormatFlags.NoWrap)
        sf.Alignment = StringAlignment.Near
        sf.LineAlignment = StringAlignment.Center
        sf.Trimming = StringTrimming.EllipsisCharacter

        If (e.State And DrawItemState.Selected) = DrawItemState.Selected Then
          g.DrawString("Tutti i casi", e.Font, SystemBrushes.HighlightText, r1, sf)
        Else
          g.DrawString("Tutti i casi", e.Font, SystemBrushes.WindowText, r1, sf)
        End If
      End Using
    Else
      Dim r1 As New RectangleF(r.X + 1, r.Y + 1, r.Height - 2, r.Height - 2)
      ' For a single case, the dot uses that case's own capacity and settlement results.
      If m_db.Modello.Risultati.VerCapPorTutteSuperate(ic.Caso) AndAlso m_db.Modello.Risultati.VerCedAmmTutteSuperate(ic.Caso) Then
        g.FillEllipse(Brushes.LightGreen, r1)
      Else
        g.FillEllipse(Brushes.Red, r1)
      End If
      g.DrawEllipse(Pens.Black, r1)

      r1 = New RectangleF(r.X + 1.2F * r.Height, r.Y, r.Width - 1.2F * r.Height, r.Height)
      Dim fs As Double = m_db.Modello.Risultati.VerCapPorFsMin(ic.Caso)
      Dim ced As Double = m_db.Modello.Risultati.VerCedimentoMax(ic.Caso)
      ' The case number is shown 1-based. Settlement is stored in m and shown in mm. Example: case
      ' index 2, minimum factor 1.874 and settlement 0.0125 give "Caso 3", "1.87" and
      ' "12.5 [mm]" separated by tabs.
      Dim st As String = String.Format("Caso {0}{3}{1:N2}{3}{2:N1} [mm]", ic.Caso + 1, fs, ced * 1000, vbTab)

      Using sf As New StringFormat(StringFormatFlags.NoWrap)
        sf.Alignment = StringAlignment.Near
        sf.LineAlignment = StringAlignment.Center
        sf.Trimming = StringTrimming.EllipsisCharacter
        ' Tab stops are given as gaps from the previous stop. With a 16-pixel band, the factor
        ' column starts 64 pixels into the text and the settlement column 56 pixels later, at 120.
        sf.SetTabStops(0, {4.0F * r.Height, 3.5F * r.Height})

        If (e.State And DrawItemState.Selected) = DrawItemState.Selected Then
          g.DrawString(st, e.Font, SystemBrushes.HighlightText, r1, sf)
        Else
          g.DrawString(st, e.Font, SystemBrushes.WindowText, r1, sf)
        End If
      End Using
    End If
  End Sub

  Private Sub c_cmcad_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles c_cmcad.Opening
    If m_evoff Then Exit Sub
    ' The CAD menu is refreshed as it opens with m_evoff set, so the grid items filled here do not
    ' trigger the snap handler below.
    m_evoff = True
    CtrlAggiornaMenuCad()
    m_evoff = False
  End Sub

  Private Sub c_cmcad_ott_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cmcad_ott.Click
    If m_evoff Then Exit Sub
    ' Optimise, zoom and pan run as queued commands on c_cad. Their prompts therefore appear in
    ' the toolbar, and they can be closed or cancelled from the settings menu or with Escape.
    c_cmd_coda.Avvia(New AppComandiStandard.CadOttimizza(c_cad))
  End Sub

  Private Sub c_cmcad_rid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cmcad_rid.Click
    If m_evoff Then Exit Sub
    m_evoff = True
    ' The reset redraws directly instead of going through the command queue.
    Disegna(False)
    m_evoff = False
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
  ''' The grid switch, steps and origin of the menu all set the snap again.
  ''' </summary>
  Private Sub c_cmcad_gri_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cmcad_gri.CheckedChanged, c_cmcad_grix.TextChanged, c_cmcad_griy.TextChanged, c_cmcad_grix0.TextChanged, c_cmcad_griy0.TextChanged
    If m_evoff Then Exit Sub
    m_evoff = True
    ' Holding m_evoff during this call stops the menu items it may touch from firing this handler
    ' again.
    CtrlAttivaTrappolaDaMenu()
    m_evoff = False
  End Sub

  ''' <summary>
  ''' After a command the controls and the drawing show what it left.
  ''' </summary>
  Private Sub c_cmd_coda_IsCmdEseguito(ByVal sender As Object, ByVal e As AppCodaComandi.AppComandoEventArgs) Handles c_cmd_coda.IsCmdEseguito
    If m_evoff Then Exit Sub
    m_evoff = True
    ' Holding m_evoff during the refill stops the refilled fields from writing back into the
    ' model.
    CtrlAggiorna()
    DisAggiorna(False)
    m_evoff = False
  End Sub

  ''' <summary>
  ''' The prompt of the command shows in the toolbar while commands run.
  ''' </summary>
  Private Sub c_cmd_coda_IsCmdRichiesta(ByVal sender As Object, ByVal e As AppCodaComandi.AppRichiestaEventArgs) Handles c_cmd_coda.IsCmdRichiesta
    If m_evoff Then Exit Sub
    m_evoff = True
    ' An empty title and an empty text mean no command is waiting. The label then shows the idle
    ' message and the box is cleared.
    If e.Titolo = String.Empty AndAlso e.Testo = String.Empty Then
      c_tool_inp_lab.Text = "Nessun comando attivo."
      c_tool_inp_txt.Text = String.Empty
    Else
      c_tool_inp_lab.Text = e.Testo
      ' Selecting the previous input lets the next typing replace it.
      c_tool_inp_txt.SelectAll()
    End If
    ' The label and the input box are visible only while a command is queued, and the box then
    ' takes focus so typing goes there directly.
    c_tool_inp_lab.Visible = c_cmd_coda.Numero > 0
    c_tool_inp_txt.Visible = c_cmd_coda.Numero > 0
    If c_cmd_coda.Numero > 0 Then c_tool_inp_txt.Focus()
    m_evoff = False
  End Sub

End Class
