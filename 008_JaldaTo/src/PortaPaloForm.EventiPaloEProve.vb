' Handles the form's events: closing, resizing and Escape, the mouse in the drawing area, and
' edits to the pile data, soil layers, water tables and SPT and CPT test tables, each written into
' m_db.Modello.Dati. Typed grid cells are checked one at a time in the TextChanging handlers,
' which refuse a value when the model throws. Pastes parse every number before they resize a
' table. Most actions end by running CtrlAggiorna and DisAggiorna with the shared flag m_evoff
' raised, and the typing, selection and name handlers exit early while it is set, so a refresh
' does not write back into the model. The wizards and imports follow the same path.
Imports OmniaIS
Imports OmniaIS.Geo
Imports OmniaIS.GeoPalo
Imports OmniaIS.ProGeo

Partial Public Class PortaPaloForm
  Inherits System.Windows.Forms.Form

#Region "Members"
#End Region

#Region "Controlli"
#End Region

#Region "Implementazione di eventi di form"

#Region "Contorllo aggiornamento cad"

  ''' <summary>
  ''' Copies the snapping state and grid settings from c_cad onto the drawing menu items. It only
  ''' reads c_cad and never changes it.
  ''' </summary>
  Friend Sub CtrlAggiornaMenuCad()
    ' The grid menu item is checked only when snapping is active and its grid type is enabled.
    ' The step and origin values are shown with every digit in the current culture.
    c_cmcad_gri.Checked = (c_cad.CadTrappolaAttiva AndAlso
                         c_cad.CadTrappolaTipoAttivo(CadTipoTrappola.Griglia))
    c_cmcad_grix.Text = String.Format("{0:R}", c_cad.CadTrappolaGrigliaPassoX)
    c_cmcad_griy.Text = String.Format("{0:R}", c_cad.CadTrappolaGrigliaPassoY)
    c_cmcad_grix0.Text = String.Format("{0:R}", c_cad.CadTrappolaGrigliaOrigine.x)
    c_cmcad_griy0.Text = String.Format("{0:R}", c_cad.CadTrappolaGrigliaOrigine.y)
  End Sub

#End Region

  ''' <summary>
  ''' Closing is cancelled when CtrlEsciFile returns True. In demo mode this override never sets
  ''' e.Cancel, so the outcome is whatever the base handlers decided.
  ''' </summary>
  Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
    ' The base call comes first, so Closing subscribers run before CtrlEsciFile is asked.
    MyBase.OnClosing(e)
    If Not g_dp.DemoAttiva Then
      e.Cancel = CtrlEsciFile()
    End If
  End Sub

  ''' <summary>
  ''' m_wsold holds the last window state seen. The view is re-fitted only when the state changes,
  ''' for example on maximize or restore. Dragging a border keeps the state at Normal, so it never
  ''' triggers a re-fit.
  ''' </summary>
  Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
    MyBase.OnResize(e)
    If WindowState <> m_wsold Then
      c_cad.CadVistaOttimizza()
      ' Stored after the re-fit, so the next resize in the same state is skipped.
      m_wsold = WindowState
    End If
  End Sub

  ''' <summary>
  ''' Escape has two jobs in order of priority. A pending command in c_cmd_coda is closed or
  ''' cancelled first. Only when the queue is empty does Escape turn off grid snapping.
  ''' </summary>
  Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
    MyBase.OnKeyDown(e)
    If m_evoff Then Exit Sub
    If e.KeyCode = Keys.Escape Then
      If c_cmd_coda.Numero > 0 Then
        c_cmd_coda.ChiudiOAnnulla(True)
      ElseIf c_cmcad_gri.Checked Then
        ' The flag is raised while the menu item is unchecked, so handlers guarded by m_evoff
        ' ignore the change. CtrlAttivaTrappolaDaMenu then acts on the new menu state.
        m_evoff = True
        c_cmcad_gri.Checked = False
        CtrlAttivaTrappolaDaMenu()
        m_evoff = False
      End If
    End If
  End Sub

#End Region

#Region "Eventi di controlli"

  ''' <summary>
  ''' The menus, toolbar and c_tabctr are enabled only while c_tabcad_cad is the selected page.
  ''' Selecting any other page disables them.
  ''' </summary>
  Private Sub c_tabcad_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tabcad.Click
    If m_evoff Then Exit Sub
    CtrAttivaPannelli(c_tabcad.SelectedTab Is c_tabcad_cad)
    DisAggiorna(False)
  End Sub

  Private Sub CtrAttivaPannelli(ByVal att As Boolean)
    c_menu_imp.Enabled = att
    c_menu_info.Enabled = att
    c_menu_mod.Enabled = att
    c_tool.Enabled = att
    c_tabctr.Enabled = att
  End Sub

  ''' <summary>
  ''' Clicks in the drawing reach the command queue only when a command is pending. With an empty
  ''' queue, a click does nothing here.
  ''' </summary>
  Private Sub c_cad_ISCadMouseClick(ByVal sender As Object, ByVal e As OmniaIS.CtrMiniCad.ISCadMouseEventArgs) Handles c_cad.ISCadMouseClick
    If m_evoff Then Exit Sub
    If c_cmd_coda.Numero > 0 Then c_cmd_coda.DatiCadMouseClick(sender, e)
  End Sub

  Private Sub c_cad_ISCadMouseMove(ByVal sender As Object, ByVal e As OmniaIS.CtrMiniCad.ISCadMouseEventArgs) Handles c_cad.ISCadMouseMove
    ' The status bar shows the snapped real coordinates with two decimals in the current culture:
    ' x 12.345 and y -3.1 read as 12.35;-3.10 in an English culture. This runs before the m_evoff
    ' check, so the readout keeps updating during refreshes.
    Me.c_status_mouse.Text = String.Format("{0:N2}", e.TrappolaPuntoReale.x) & ";" & _
                             String.Format("{0:N2}", e.TrappolaPuntoReale.y)
    If m_evoff Then Exit Sub
    c_cmd_coda.DatiCadMouseMove(sender, e)
  End Sub

  ''' <summary>
  ''' Once a page has loaded, the browser can no longer navigate or accept dropped files, so the
  ''' document it shows stays in place.
  ''' </summary>
  Private Sub c_web_DocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles c_web.DocumentCompleted
    c_web.AllowNavigation = False
    c_web.AllowWebBrowserDrop = False
  End Sub

  ''' <summary>
  ''' A new z0 replaces only the y of PalP0 and keeps the x. The edit is allowed only after the
  ''' model accepts the value. If the setter throws, ConsentiModifica is never set to True.
  ''' </summary>
  Private Sub c_pal_z0_ISNumTextChanging(ByVal sender As Object, ByVal e As OmniaIS.CtrNumero.ISNumTextChangingEventArgs) Handles c_pal_z0.ISNumTextChanging
    If m_evoff Then Exit Sub
    Try
      m_db.Modello.Dati.PalP0 = New G2dPunto(m_db.Modello.Dati.PalP0.x, _
                                             e.ValoreNuovo)
      e.ConsentiModifica = True
    Catch ex As Exception

    End Try
  End Sub

  ''' <summary>
  ''' The pile values change only the drawing, so the form controls are not refreshed.
  ''' </summary>
  Private Sub c_pal_z0_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_pal_z0.ISNumTextChanged
    DisAggiorna(False)
  End Sub

  ''' <summary>
  ''' Same pattern as z0. The length is allowed only after the model setter returns.
  ''' </summary>
  Private Sub c_pal_lun_ISNumTextChanging(ByVal sender As Object, ByVal e As OmniaIS.CtrNumero.ISNumTextChangingEventArgs) Handles c_pal_lun.ISNumTextChanging
    If m_evoff Then Exit Sub
    Try
      m_db.Modello.Dati.PalLunghezza = e.ValoreNuovo
      e.ConsentiModifica = True
    Catch ex As Exception

    End Try
  End Sub

  Private Sub c_pal_lun_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_pal_lun.ISNumTextChanged
    DisAggiorna(False)
  End Sub

  ''' <summary>
  ''' Opens the length wizard in CtrlWizardLunPal, which does its own refresh.
  ''' </summary>
  Private Sub c_pal_lun_pro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_pal_lun_pro.Click
    CtrlWizardLunPal()
  End Sub

  ''' <summary>
  ''' Same pattern for the diameter. A value the model refuses is not allowed into the field.
  ''' </summary>
  Private Sub c_pal_dia_ISNumTextChanging(ByVal sender As Object, ByVal e As OmniaIS.CtrNumero.ISNumTextChangingEventArgs) Handles c_pal_dia.ISNumTextChanging
    If m_evoff Then Exit Sub
    Try
      m_db.Modello.Dati.PalDiametro = e.ValoreNuovo
      e.ConsentiModifica = True
    Catch ex As Exception

    End Try
  End Sub

  Private Sub c_pal_dia_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_pal_dia.ISNumTextChanged
    DisAggiorna(False)
  End Sub

  ''' <summary>
  ''' Opens the diameter wizard in CtrlWizardDiaPal.
  ''' </summary>
  Private Sub c_pal_dia_pro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_pal_dia_pro.Click
    CtrlWizardDiaPal()
  End Sub

  ''' <summary>
  ''' Same pattern for the inclination.
  ''' </summary>
  Private Sub c_pal_inc_ISNumTextChanging(ByVal sender As Object, ByVal e As OmniaIS.CtrNumero.ISNumTextChangingEventArgs) Handles c_pal_inc.ISNumTextChanging
    If m_evoff Then Exit Sub
    Try
      m_db.Modello.Dati.PalInclinazione = e.ValoreNuovo
      e.ConsentiModifica = True
    Catch ex As Exception

    End Try
  End Sub

  Private Sub c_pal_inc_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_pal_inc.ISNumTextChanged
    DisAggiorna(False)
  End Sub

  ''' <summary>
  ''' List entries 0 to 3 map to the four ModEsecPalo values. Any other index, such as -1 with
  ''' nothing selected, leaves the type as it was.
  ''' </summary>
  Private Sub c_pal_tip_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_pal_tip.SelectedIndexChanged
    If m_evoff Then Exit Sub
    Try
      Select Case c_pal_tip.SelectedIndex
        Case 0 : m_db.Modello.Dati.PalTipologia = ModEsecPalo.InFoSt
        Case 1 : m_db.Modello.Dati.PalTipologia = ModEsecPalo.SpPuTr
        Case 2 : m_db.Modello.Dati.PalTipologia = ModEsecPalo.SpPuTe
        Case 3 : m_db.Modello.Dati.PalTipologia = ModEsecPalo.InScSo
      End Select
    Catch ex As Exception

    End Try
    ' The refresh runs whether or not the model accepted the type. The flag stops this handler
    ' from firing again if the refresh resets the list.
    m_evoff = True
    CtrlAggiorna()
    DisAggiorna(False)
    m_evoff = False
  End Sub

  ''' <summary>
  ''' The row is a layer index. Column 1 edits that layer's Qb methods and column 2 its Qs methods.
  ''' Other columns only refresh. A click and a double click take the same path.
  ''' </summary>
  Private Sub c_met_ISGriMouseClick(ByVal sender As Object, ByVal e As OmniaIS.CtrGriStringhe.ISGriMouseClickEventArgs) Handles c_met.ISGriMouseClick
    Select Case e.ICol
      Case 1 : CtrlModificaMetodiQb(e.IRig)
      Case 2 : CtrlModificaMetodiQs(e.IRig)
    End Select
    ' Runs after the modal dialog has closed, so the grid shows what was saved, or the old methods
    ' if the dialog was cancelled.
    m_evoff = True
    CtrlAggiorna()
    DisAggiorna(False)
    m_evoff = False
  End Sub

  Private Sub c_met_ISGriMouseDoubleClick(ByVal sender As Object, ByVal e As OmniaIS.CtrGriStringhe.ISGriMouseDoubleClickEventArgs) Handles c_met.ISGriMouseDoubleClick
    Select Case e.ICol
      Case 1 : CtrlModificaMetodiQb(e.IRig)
      Case 2 : CtrlModificaMetodiQs(e.IRig)
    End Select
    m_evoff = True
    CtrlAggiorna()
    DisAggiorna(False)
    m_evoff = False
  End Sub

  ''' <summary>
  ''' Columns 1 and 2 draw the method names stored for the row's layer. Any other column draws empty
  ''' text but still gets its state drawn.
  ''' </summary>
  Private Sub c_met_ISGriUserPaint(ByVal sender As Object, ByVal e As OmniaIS.CtrGriStringhe.ISGriUserPaintEventArgs) Handles c_met.ISGriUserPaint
    If m_evoff Then Exit Sub
    Dim smet As String = String.Empty
    Select Case e.ICol
      Case 1 : smet = m_db.Modello.Dati.QbNomi(e.IRig)
      Case 2 : smet = m_db.Modello.Dati.QsNomi(e.IRig)
    End Select
    e.DisegnaTesto(smet, Drawing.Brushes.Black)
    e.DisegnaStato()
  End Sub

  ''' <summary>
  ''' Errors from the wizard are shown here. The grid is then refreshed in either case.
  ''' </summary>
  Private Sub c_met_wiz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_met_wiz.Click
    Try
      CtrlWizardPortate()
    Catch ex As Exception
      MessageBox.Show(ex.Message, g_dp.TitoloProg, _
    MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
    m_evoff = True
    ' When there are cases, the first case row is activated before the refresh.
    If c_cas.GriNumRig > 0 Then c_cas.GriAttivaRiga(0)
    CtrlAggiorna()
    DisAggiorna(False)
    m_evoff = False
  End Sub

#Region "Caso"

  ''' <summary>
  ''' A failed add is reported, and the form is refreshed in either case.
  ''' </summary>
  Private Sub c_str_agg_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_str_agg.Click
    Try
      m_db.Modello.Dati.StrAggiungi()
    Catch ex As Exception
      MessageBox.Show(ex.Message, g_dp.TitoloProg, _
    MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
    m_evoff = True
    CtrlAggiorna()
    DisAggiorna(False)
    m_evoff = False
  End Sub

  ''' <summary>
  ''' This button never removes the last layer: with 0 or 1 layers it does nothing.
  ''' </summary>
  Private Sub c_str_eli_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_str_eli.Click
    If m_db.Modello.Dati.StrNumero < 2 Then Exit Sub

    'Eliminazione della stringa selezionato
    Dim istr As Int32 = c_stra.GriSelRig
    ' A selection outside the table falls back to the last layer. With 3 layers and no selection
    ' (-1), layer 2 is deleted.
    If istr < 0 OrElse istr >= m_db.Modello.Dati.StrNumero Then istr = m_db.Modello.Dati.StrNumero - 1
    If istr >= 0 Then
      Try
        m_db.Modello.Dati.StrElimina(istr)
      Catch ex As Exception
        MessageBox.Show(ex.Message, g_dp.TitoloProg, _
                        MessageBoxButtons.OK, MessageBoxIcon.Error)
      End Try
      m_evoff = True
      CtrlAggiorna()
      DisAggiorna(False)
      m_evoff = False
    End If
  End Sub

  ''' <summary>
  ''' Empties the layer table through the model. The refresh shows whatever the model left.
  ''' </summary>
  Private Sub c_str_svu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_str_svu.Click
    Try
      m_db.Modello.Dati.StrSvuota()
    Catch ex As Exception
      MessageBox.Show(ex.Message, g_dp.TitoloProg, _
                     MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
    m_evoff = True
    CtrlAggiorna()
    DisAggiorna(False)
    m_evoff = False
  End Sub

  ''' <summary>
  ''' The layer set is picked from the local collection kept by g_dp.
  ''' </summary>
  Private Sub c_str_imp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_str_imp.Click
    Try
      Dim ctl As CtlStratigrafia = g_dp.CtlStratigrafiaScegliLocale()
      ' Nothing means the choice was cancelled. Exit Sub leaves the whole method, so no refresh
      ' runs either.
      If ctl Is Nothing Then Exit Sub
      m_db.Modello.Dati.StrCopiaDatiCtl(ctl)
    Catch ex As Exception
      MessageBox.Show(ex.Message, g_dp.TitoloProg, _
                                     MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
    m_evoff = True
    CtrlAggiorna()
    DisAggiorna(False)
    m_evoff = False
  End Sub

  ''' <summary>
  ''' Export copies the model's layers into g_dp's local collection. The model is unchanged, so
  ''' there is no refresh.
  ''' </summary>
  Private Sub c_str_esp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_str_esp.Click
    Try
      Dim ctl As CtlStratigrafia = m_db.Modello.Dati.StrCopiaDatiCtl()
      If ctl Is Nothing Then Exit Sub
      g_dp.CtlStratigrafiaAggiungiLocale(ctl)
    Catch ex As Exception
      MessageBox.Show(ex.Message, g_dp.TitoloProg, _
                                     MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
  End Sub

  Private Sub c_stra_ISGriTextChanging(ByVal sender As Object, ByVal e As OmniaIS.CtrGriStringhe.ISGriTextChangingEventArgs) Handles c_stra.ISGriTextChanging
    If m_evoff Then Exit Sub
    ' Columns: name, class (not typed), top, bottom, gd, gt, c', fi, su, qu. A value the model
    ' refuses leaves the cell as it was.
    Try
      Select Case e.ICol
        Case 0 : m_db.Modello.Dati.StrNome(e.IRig) = e.ValoreStringaNuovo
        Case 2 : m_db.Modello.Dati.StrZ0(e.IRig) = e.ValoreNumeroNuovo
        Case 3 : m_db.Modello.Dati.StrZ1(e.IRig) = e.ValoreNumeroNuovo
        Case 4 : m_db.Modello.Dati.StrGd(e.IRig) = e.ValoreNumeroNuovo
        Case 5 : m_db.Modello.Dati.StrGt(e.IRig) = e.ValoreNumeroNuovo
        Case 6 : m_db.Modello.Dati.StrCoe(e.IRig) = e.ValoreNumeroNuovo
        Case 7 : m_db.Modello.Dati.StrFi(e.IRig) = e.ValoreNumeroNuovo
        Case 8 : m_db.Modello.Dati.StrSu(e.IRig) = e.ValoreNumeroNuovo
        Case 9 : m_db.Modello.Dati.StrQu(e.IRig) = e.ValoreNumeroNuovo
      End Select
    Catch ex As Exception
      e.ConsentiModifica = False
    End Try
  End Sub

  ''' <summary>
  ''' The method grid shows the layer names, and the base layer follows the levels, so every
  ''' control is refilled.
  ''' </summary>
  Private Sub c_stra_ISGriTextChanged(ByVal sender As Object, ByVal e As OmniaIS.CtrGriStringhe.ISGriIndexEventArgs) Handles c_stra.ISGriTextChanged
    ' The check and the raise together stop re-entry. Refilling the cells during CtrlAggiorna
    ' would otherwise raise this event again.
    If m_evoff Then Exit Sub
    m_evoff = True
    CtrlAggiorna()
    DisAggiorna(False)
    m_evoff = False
  End Sub

  ''' <summary>
  ''' Column 1 opens the choice of soil or rock class of the layer.
  ''' </summary>
  Private Sub CtrlModificaTipoStrato(ByVal istr As Integer)
    ' The dialog is seeded with the layer's current type and both classes.
    Try
      Using d As New DlgTipoTerreno
        d.TerTipo = m_db.Modello.Dati.StrTipo(istr)
        d.TerClasseTerreno = m_db.Modello.Dati.StrClasseTerreno(istr)
        d.TerClasseRoccia = m_db.Modello.Dati.StrClasseRoccia(istr)
        ' All three values are written back together and only on OK, so the type never gets out of
        ' step with the classes.
        If d.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
          m_db.Modello.Dati.StrTipo(istr) = d.TerTipo
          m_db.Modello.Dati.StrClasseTerreno(istr) = d.TerClasseTerreno
          m_db.Modello.Dati.StrClasseRoccia(istr) = d.TerClasseRoccia
        End If
      End Using
    Catch ex As Exception
      MessageBox.Show(ex.Message, g_dp.TitoloProg, _
                     MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
  End Sub

  Private Sub c_stra_ISGriMouseClick(ByVal sender As Object, ByVal e As OmniaIS.CtrGriStringhe.ISGriMouseClickEventArgs) Handles c_stra.ISGriMouseClick
    ' Only column 1 opens the dialog. Clicks on other columns just refresh.
    If e.ICol = 1 Then CtrlModificaTipoStrato(e.IRig)
    m_evoff = True
    CtrlAggiorna()
    DisAggiorna(False)
    m_evoff = False
  End Sub

  Private Sub c_stra_ISGriMouseDoubleClick(ByVal sender As Object, ByVal e As OmniaIS.CtrGriStringhe.ISGriMouseDoubleClickEventArgs) Handles c_stra.ISGriMouseDoubleClick
    If e.ICol = 1 Then CtrlModificaTipoStrato(e.IRig)
    m_evoff = True
    CtrlAggiorna()
    DisAggiorna(False)
    m_evoff = False
  End Sub

  ''' <summary>
  ''' Writes the class of each layer: the soil category or the rock strength class.
  ''' </summary>
  Private Sub c_stra_ISGriUserPaint(ByVal sender As Object, ByVal e As OmniaIS.CtrGriStringhe.ISGriUserPaintEventArgs) Handles c_stra.ISGriUserPaint
    ' Only column 1 gets text. The text depends on StrTipo; any type other than Terreno or Roccia
    ' draws an empty cell.
    If m_evoff Then Exit Sub
    Dim s As String = String.Empty
    If e.ICol = 1 Then
      Select Case m_db.Modello.Dati.StrTipo(e.IRig)
        Case TipoTerreno.Terreno : s = GeoClasseTerreno.DescrizioneCategoria(m_db.Modello.Dati.StrClasseTerreno(e.IRig).Categoria)
        Case TipoTerreno.Roccia : s = GeoClasseRoccia.DescrizioneClasseResistenza(m_db.Modello.Dati.StrClasseRoccia(e.IRig).ClasseResistenza, False)
      End Select
    End If
    e.DisegnaTesto(s, Drawing.Brushes.Black)
    e.DisegnaStato()
  End Sub

  ''' <summary>
  ''' The values were already taken in the ISGriPaste handler, so only the drawing is redone.
  ''' </summary>
  Private Sub c_stra_ISGriRegionPasted(ByVal sender As Object, ByVal e As OmniaIS.CtrGriStringhe.ISGriSelectionEventArgs) Handles c_stra.ISGriRegionPasted
    DisAggiorna(False)
  End Sub

  ''' <summary>
  ''' A table pasted on the whole grid replaces the layers; the class column is left as it is.
  ''' </summary>
  Private Sub c_stra_ISGriPaste(ByVal sender As Object, ByVal e As OmniaIS.CtrGriStringhe.ISGriClipboardEventArgs) Handles c_stra.ISGriPaste
    If m_evoff Then Exit Sub
    ' Pasting layers is refused in demo mode before anything changes.
    If g_dp.DemoAttiva Then
      MessageBox.Show("Operazione non consentita in modalità DEMO", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
      Exit Sub
    End If
    ' The model's per-value checks are off during the bulk write. The Finally turns them back on
    ' even when parsing or a setter fails, so later single edits are checked again.
    m_db.Modello.Dati.ControllaOgniDatoInserito = False
    Try
      ' Every number is read before anything changes, so a cell that is not a number leaves the
      ' table as it was.
      For r As Integer = 0 To e.NumRig - 1
        ' Only columns 2 to 9 must parse. Column 0 is taken as text and column 1 is never read.
        ' Double.Parse follows the current culture, so the decimal mark must match the system
        ' setting.
        For c As Integer = 2 To 9
          Double.Parse(e.Matrice(r, c))
        Next
      Next
      ' The table is resized to the pasted row count before any row is written. Pasting 4 rows
      ' onto 6 layers leaves 4 layers, all of them rewritten.
      m_db.Modello.Dati.StrNumero = e.NumRig
      For r As Integer = 0 To e.NumRig - 1
        m_db.Modello.Dati.StrNome(r) = e.Matrice(r, 0)
        m_db.Modello.Dati.StrZ0(r) = Double.Parse(e.Matrice(r, 2))
        m_db.Modello.Dati.StrZ1(r) = Double.Parse(e.Matrice(r, 3))
        m_db.Modello.Dati.StrGd(r) = Double.Parse(e.Matrice(r, 4))
        m_db.Modello.Dati.StrGt(r) = Double.Parse(e.Matrice(r, 5))
        m_db.Modello.Dati.StrCoe(r) = Double.Parse(e.Matrice(r, 6))
        m_db.Modello.Dati.StrFi(r) = Double.Parse(e.Matrice(r, 7))
        m_db.Modello.Dati.StrSu(r) = Double.Parse(e.Matrice(r, 8))
        m_db.Modello.Dati.StrQu(r) = Double.Parse(e.Matrice(r, 9))
      Next
    Catch ex As Exception
      MessageBox.Show(ex.Message, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
    Finally
      m_db.Modello.Dati.ControllaOgniDatoInserito = True
    End Try
    m_evoff = True
    CtrlAggiorna()
    ' Bulk changes call DisAggiorna(True), while single-cell edits call it with False.
    DisAggiorna(True)
    m_evoff = False
  End Sub

  ''' <summary>
  ''' Adds a water table. Errors are reported and the form is refreshed in either case.
  ''' </summary>
  Private Sub c_fal_agg_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_fal_agg.Click
    Try
      m_db.Modello.Dati.FalAggiungi()
    Catch ex As Exception
      MessageBox.Show(ex.Message, g_dp.TitoloProg, _
                     MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
    m_evoff = True
    CtrlAggiorna()
    DisAggiorna(False)
    m_evoff = False
  End Sub

  Private Sub c_fal_eli_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_fal_eli.Click
    ' If no valid row is selected, the last water table is deleted.
    Dim ifal As Int32 = c_fald.GriSelRig
    If ifal < 0 OrElse ifal >= m_db.Modello.Dati.FalNumero Then ifal = m_db.Modello.Dati.FalNumero - 1
    ' With no water tables, the fallback index is -1 and nothing happens.
    If ifal >= 0 Then
      Try
        m_db.Modello.Dati.FalElimina(ifal)
      Catch ex As Exception
        MessageBox.Show(ex.Message, g_dp.TitoloProg, _
                        MessageBoxButtons.OK, MessageBoxIcon.Error)
      End Try
      m_evoff = True
      CtrlAggiorna()
      DisAggiorna(False)
      m_evoff = False
    End If
  End Sub

  ''' <summary>
  ''' Empties the water table list through the model.
  ''' </summary>
  Private Sub c_fal_svu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_fal_svu.Click
    Try
      m_db.Modello.Dati.FalSvuota()
    Catch ex As Exception
      MessageBox.Show(ex.Message, g_dp.TitoloProg, _
                     MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
    m_evoff = True
    CtrlAggiorna()
    DisAggiorna(False)
    m_evoff = False
  End Sub

  Private Sub c_fald_ISGriTextChanging(ByVal sender As Object, ByVal e As OmniaIS.CtrGriStringhe.ISGriTextChangingEventArgs) Handles c_fald.ISGriTextChanging
    If m_evoff Then Exit Sub
    ' Columns: top, bottom, gw, active (list No/Si), use Zp (list No/Si), Zp.
    Try
      Select Case e.ICol
        Case 0 : m_db.Modello.Dati.FalZ0(e.IRig) = e.ValoreNumeroNuovo
        Case 1 : m_db.Modello.Dati.FalZ1(e.IRig) = e.ValoreNumeroNuovo
        Case 2 : m_db.Modello.Dati.FalGw(e.IRig) = e.ValoreNumeroNuovo
        ' In the No/Si list, index 1 sets the flag. Any other index clears it.
        Case 3 : m_db.Modello.Dati.FalAttiva(e.IRig) = (e.ValoreElencoStringheNuovo = 1)
        Case 4 : m_db.Modello.Dati.FalUsaZp(e.IRig) = (e.ValoreElencoStringheNuovo = 1)
        Case 5 : m_db.Modello.Dati.FalZp(e.IRig) = e.ValoreNumeroNuovo
      End Select
    Catch ex As Exception
      e.ConsentiModifica = False
    End Try
  End Sub

  ''' <summary>
  ''' Unlike the layer grid, a water table edit changes only the drawing, so the controls are not
  ''' refreshed.
  ''' </summary>
  Private Sub c_fald_ISGriTextChanged(ByVal sender As Object, ByVal e As OmniaIS.CtrGriStringhe.ISGriIndexEventArgs) Handles c_fald.ISGriTextChanged
    DisAggiorna(False)
  End Sub

  Private Sub c_fald_ISGriRegionPasted(ByVal sender As Object, ByVal e As OmniaIS.CtrGriStringhe.ISGriSelectionEventArgs) Handles c_fald.ISGriRegionPasted
    DisAggiorna(False)
  End Sub

  Private Sub c_fald_ISGriPaste(ByVal sender As Object, ByVal e As OmniaIS.CtrGriStringhe.ISGriClipboardEventArgs) Handles c_fald.ISGriPaste
    If m_evoff Then Exit Sub
    ' Pasting water tables is refused in demo mode.
    If g_dp.DemoAttiva Then
      MessageBox.Show("Operazione non consentita in modalità DEMO", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
      Exit Sub
    End If
    m_db.Modello.Dati.ControllaOgniDatoInserito = False
    Try
      ' Every number is read before anything changes, so a cell that is not a number leaves the
      ' table as it was.
      For r As Integer = 0 To e.NumRig - 1
        ' Only the numeric columns 0, 1, 2 and 5 are checked. Columns 3 and 4 are read as text
        ' below.
        Double.Parse(e.Matrice(r, 0))
        Double.Parse(e.Matrice(r, 1))
        Double.Parse(e.Matrice(r, 2))
        Double.Parse(e.Matrice(r, 5))
      Next
      ' The water table count is set to the pasted row count before the rows are filled.
      m_db.Modello.Dati.FalNumero = e.NumRig
      For r As Integer = 0 To e.NumRig - 1
        m_db.Modello.Dati.FalZ0(r) = Double.Parse(e.Matrice(r, 0))
        m_db.Modello.Dati.FalZ1(r) = Double.Parse(e.Matrice(r, 1))
        m_db.Modello.Dati.FalGw(r) = Double.Parse(e.Matrice(r, 2))
        ' "Si" is matched ignoring case, so "SI" gives True. Any other text, including "No", blank
        ' or "Yes", gives False.
        m_db.Modello.Dati.FalAttiva(r) = (String.Compare(e.Matrice(r, 3), "Si", True) = 0)
        m_db.Modello.Dati.FalUsaZp(r) = (String.Compare(e.Matrice(r, 4), "Si", True) = 0)
        m_db.Modello.Dati.FalZp(r) = Double.Parse(e.Matrice(r, 5))
      Next
    Catch ex As Exception
      MessageBox.Show(ex.Message, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
    Finally
      m_db.Modello.Dati.ControllaOgniDatoInserito = True
    End Try
    m_evoff = True
    CtrlAggiorna()
    DisAggiorna(True)
    m_evoff = False
  End Sub

#End Region

#Region "Prove"

  ''' <summary>
  ''' The test of each list shown in its grid, -1 when none is.
  ''' </summary>
  Private Function ProvaSpt() As Integer
    Dim i As Integer = c_sptl.SelectedIndex
    ' The index is checked against the model count as well as the list. With SelectedIndex 3 and 3
    ' tests, the result is -1.
    If i < 0 OrElse i >= m_db.Modello.Dati.SptNumero Then Return -1
    Return i
  End Function

  Private Function ProvaCpt() As Integer
    ' Same rule for the CPT list, checked against CptNumero.
    Dim i As Integer = c_cptl.SelectedIndex
    If i < 0 OrElse i >= m_db.Modello.Dati.CptNumero Then Return -1
    Return i
  End Function

  Private Sub c_sptl_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_sptl.SelectedIndexChanged
    ' Ignored during refreshes. Raising the flag stops the refresh from calling this handler again
    ' if it resets the selection.
    If m_evoff Then Exit Sub
    m_evoff = True
    CtrlAggiorna()
    DisAggiorna(False)
    m_evoff = False
  End Sub

  Private Sub c_sptl_nome_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_sptl_nome.TextChanged
    ' Typing a name writes it to the selected test. With no valid selection the text is ignored.
    If m_evoff Then Exit Sub
    Dim t As Integer = ProvaSpt()
    If t < 0 Then Exit Sub
    m_db.Modello.Dati.SptNome(t) = c_sptl_nome.Text
    DisAggiorna(False)
  End Sub

  Private Sub c_sptl_agg_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_sptl_agg.Click
    Try
      m_db.Modello.Dati.SptAggiungi()
    Catch ex As Exception
      MessageBox.Show(ex.Message, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
    m_evoff = True
    ' The first refresh puts the new test into the list. The selection is then moved to the last
    ' item, and the second refresh shows that test. With the flag raised, the selection change
    ' does not trigger its own refresh. If the add failed, the last existing test is selected. If
    ' the list is empty, the index is -1, which clears the selection.
    CtrlAggiorna()
    ' The new test is the one shown.
    c_sptl.SelectedIndex = c_sptl.Items.Count - 1
    CtrlAggiorna()
    DisAggiorna(False)
    m_evoff = False
  End Sub

  Private Sub c_sptl_eli_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_sptl_eli.Click
    ' With no test selected the last one is deleted.
    Dim t As Integer = ProvaSpt()
    If t < 0 Then t = m_db.Modello.Dati.SptNumero - 1
    ' With no tests, the index is -1 and nothing is deleted.
    If t < 0 Then Exit Sub
    Try
      m_db.Modello.Dati.SptElimina(t)
    Catch ex As Exception
      MessageBox.Show(ex.Message, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
    m_evoff = True
    CtrlAggiorna()
    DisAggiorna(False)
    m_evoff = False
  End Sub

  ''' <summary>
  ''' Removes all SPT tests through the model.
  ''' </summary>
  Private Sub c_sptl_svu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_sptl_svu.Click
    Try
      m_db.Modello.Dati.SptSvuota()
    Catch ex As Exception
      MessageBox.Show(ex.Message, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
    m_evoff = True
    CtrlAggiorna()
    DisAggiorna(False)
    m_evoff = False
  End Sub

  Private Sub c_sptl_imp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_sptl_imp.Click
    Try
      ' SptCopiaDatiCtl takes an array, so the single chosen test is wrapped in a one-element
      ' array.
      Dim spt(0) As CtlProvaSpt
      spt(0) = g_dp.CtlProvaSptScegliLocale()
      ' A cancelled choice changes nothing.
      If spt(0) Is Nothing Then Exit Sub
      m_db.Modello.Dati.SptCopiaDatiCtl(spt)
    Catch ex As Exception
      MessageBox.Show(ex.Message, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
    m_evoff = True
    CtrlAggiorna()
    ' After the import, the last list item is selected and shown. The second refresh fills the
    ' grid for it.
    c_sptl.SelectedIndex = c_sptl.Items.Count - 1
    CtrlAggiorna()
    DisAggiorna(False)
    m_evoff = False
  End Sub

  Private Sub c_sptl_esp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_sptl_esp.Click
    ' Only the selected test is exported. The model's copy of every test is indexed by the same t
    ' as the list.
    Dim t As Integer = ProvaSpt()
    If t < 0 Then Exit Sub
    Try
      Dim spt() As CtlProvaSpt = m_db.Modello.Dati.SptCopiaDatiCtl()
      g_dp.CtlProvaSptAggiungiLocale(spt(t))
    Catch ex As Exception
      MessageBox.Show(ex.Message, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
  End Sub

  Private Sub c_spt_ISGriTextChanging(ByVal sender As Object, ByVal e As OmniaIS.CtrGriStringhe.ISGriTextChangingEventArgs) Handles c_spt.ISGriTextChanging
    If m_evoff Then Exit Sub
    ' Cell edits always apply to the test selected in the list. With none selected, the edit is
    ' neither written nor refused here.
    Dim t As Integer = ProvaSpt()
    If t < 0 Then Exit Sub
    Try
      Select Case e.ICol
        Case 0 : m_db.Modello.Dati.SptZ(t, e.IRig) = e.ValoreNumeroNuovo
        Case 1
          ' The blow counts of a test are not changed in DEMO.
          If g_dp.DemoAttiva Then
            MessageBox.Show("Operazione non consentita in modalità DEMO", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            e.ConsentiModifica = False
            Exit Sub
          End If
          ' The blow count is floored to an integer: 12.7 is stored as 12, and -0.5 as -1.
          m_db.Modello.Dati.SptN(t, e.IRig) = CInt(Math.Floor(e.ValoreNumeroNuovo))
      End Select
    Catch ex As Exception
      e.ConsentiModifica = False
    End Try
  End Sub

  ''' <summary>
  ''' Only the drawing is redone after an SPT reading changes.
  ''' </summary>
  Private Sub c_spt_ISGriTextChanged(ByVal sender As Object, ByVal e As OmniaIS.CtrGriStringhe.ISGriIndexEventArgs) Handles c_spt.ISGriTextChanged
    DisAggiorna(False)
  End Sub

  Private Sub c_spt_ISGriRegionPasted(ByVal sender As Object, ByVal e As OmniaIS.CtrGriStringhe.ISGriSelectionEventArgs) Handles c_spt.ISGriRegionPasted
    DisAggiorna(False)
  End Sub

  Private Sub c_spt_ISGriPaste(ByVal sender As Object, ByVal e As OmniaIS.CtrGriStringhe.ISGriClipboardEventArgs) Handles c_spt.ISGriPaste
    If m_evoff Then Exit Sub
    ' A paste needs a selected test, because it replaces that test's readings.
    Dim t As Integer = ProvaSpt()
    If t < 0 Then Exit Sub
    If g_dp.DemoAttiva Then
      MessageBox.Show("Operazione non consentita in modalità DEMO", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
      Exit Sub
    End If
    m_db.Modello.Dati.ControllaOgniDatoInserito = False
    Try
      ' Every number is read before anything changes, so a cell that is not a number leaves the
      ' table as it was.
      For r As Integer = 0 To e.NumRig - 1
        Double.Parse(e.Matrice(r, 0))
        ' Column 1 must be integer text. "12" parses, but "12.5" throws and the whole paste is
        ' refused, while typing 12.5 into a cell is accepted and floored.
        Int32.Parse(e.Matrice(r, 1))
      Next
      ' The selected test's reading count is set to the pasted row count, then every row is
      ' written.
      m_db.Modello.Dati.SptNumeroDati(t) = e.NumRig
      For r As Integer = 0 To e.NumRig - 1
        m_db.Modello.Dati.SptZ(t, r) = Double.Parse(e.Matrice(r, 0))
        m_db.Modello.Dati.SptN(t, r) = Int32.Parse(e.Matrice(r, 1))
      Next
    Catch ex As Exception
      MessageBox.Show(ex.Message, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
    Finally
      m_db.Modello.Dati.ControllaOgniDatoInserito = True
    End Try
    m_evoff = True
    CtrlAggiorna()
    DisAggiorna(True)
    m_evoff = False
  End Sub

  Private Sub c_spt_agg_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_spt_agg.Click
    ' A new reading goes only to the selected test. With none selected, the button does nothing.
    Dim t As Integer = ProvaSpt()
    If t < 0 Then Exit Sub
    Try
      m_db.Modello.Dati.SptAggiungiDato(t)
    Catch ex As Exception
      MessageBox.Show(ex.Message, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
    m_evoff = True
    CtrlAggiorna()
    DisAggiorna(False)
    m_evoff = False
  End Sub

  Private Sub c_spt_eli_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_spt_eli.Click
    Dim t As Integer = ProvaSpt()
    If t < 0 Then Exit Sub
    ' With no reading selected the last one is deleted.
    Dim r As Integer = c_spt.GriSelRig
    ' A row outside the test's readings falls back to the last one: with 5 readings and no row
    ' selected, reading 4 is deleted.
    If r < 0 OrElse r >= m_db.Modello.Dati.SptNumeroDati(t) Then r = m_db.Modello.Dati.SptNumeroDati(t) - 1
    If r < 0 Then Exit Sub
    Try
      m_db.Modello.Dati.SptEliminaDato(t, r)
    Catch ex As Exception
      MessageBox.Show(ex.Message, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
    m_evoff = True
    CtrlAggiorna()
    DisAggiorna(False)
    m_evoff = False
  End Sub

  Private Sub c_spt_svu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_spt_svu.Click
    Dim t As Integer = ProvaSpt()
    ' Nothing happens with no selected test or a test that has no readings.
    If t < 0 OrElse m_db.Modello.Dati.SptNumeroDati(t) <= 0 Then Exit Sub
    Try
      m_db.Modello.Dati.SptSvuotaDati(t)
    Catch ex As Exception
      MessageBox.Show(ex.Message, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
    m_evoff = True
    CtrlAggiorna()
    DisAggiorna(False)
    m_evoff = False
  End Sub

  Private Sub c_cptl_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_cptl.SelectedIndexChanged
    ' Same guarded refresh as the SPT list, for the CPT test list.
    If m_evoff Then Exit Sub
    m_evoff = True
    CtrlAggiorna()
    DisAggiorna(False)
    m_evoff = False
  End Sub

  Private Sub c_cptl_nome_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_cptl_nome.TextChanged
    ' A typed name goes to the selected CPT test. With none selected, the text is ignored.
    If m_evoff Then Exit Sub
    Dim t As Integer = ProvaCpt()
    If t < 0 Then Exit Sub
    m_db.Modello.Dati.CptNome(t) = c_cptl_nome.Text
    DisAggiorna(False)
  End Sub

  Private Sub c_cptl_agg_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_cptl_agg.Click
    Try
      m_db.Modello.Dati.CptAggiungi()
    Catch ex As Exception
      MessageBox.Show(ex.Message, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
    m_evoff = True
    ' The new test is refreshed into the list, selected as the last item, then shown.
    CtrlAggiorna()
    c_cptl.SelectedIndex = c_cptl.Items.Count - 1
    CtrlAggiorna()
    DisAggiorna(False)
    m_evoff = False
  End Sub

  Private Sub c_cptl_eli_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_cptl_eli.Click
    Dim t As Integer = ProvaCpt()
    ' With no CPT test selected, the last one is deleted. With none at all, nothing is.
    If t < 0 Then t = m_db.Modello.Dati.CptNumero - 1
    If t < 0 Then Exit Sub
    Try
      m_db.Modello.Dati.CptElimina(t)
    Catch ex As Exception
      MessageBox.Show(ex.Message, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
    m_evoff = True
    CtrlAggiorna()
    DisAggiorna(False)
    m_evoff = False
  End Sub

  Private Sub c_cptl_svu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_cptl_svu.Click
    Try
      ' Removes all CPT tests through the model.
      m_db.Modello.Dati.CptSvuota()
    Catch ex As Exception
      MessageBox.Show(ex.Message, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
    m_evoff = True
    CtrlAggiorna()
    DisAggiorna(False)
    m_evoff = False
  End Sub

  Private Sub c_cptl_imp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_cptl_imp.Click
    Try
      ' The chosen test is wrapped in a one-element array for CptCopiaDatiCtl. A cancelled choice
      ' exits before any refresh.
      Dim cpt(0) As CtlProvaCpt
      cpt(0) = g_dp.CtlProvaCptScegliLocale()
      If cpt(0) Is Nothing Then Exit Sub
      m_db.Modello.Dati.CptCopiaDatiCtl(cpt)
    Catch ex As Exception
      MessageBox.Show(ex.Message, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
    m_evoff = True
    CtrlAggiorna()
    c_cptl.SelectedIndex = c_cptl.Items.Count - 1
    CtrlAggiorna()
    DisAggiorna(False)
    m_evoff = False
  End Sub

  Private Sub c_cptl_esp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_cptl_esp.Click
    ' Exports only the selected CPT test, taken by index from the model's copy of all tests.
    Dim t As Integer = ProvaCpt()
    If t < 0 Then Exit Sub
    Try
      Dim cpt() As CtlProvaCpt = m_db.Modello.Dati.CptCopiaDatiCtl()
      g_dp.CtlProvaCptAggiungiLocale(cpt(t))
    Catch ex As Exception
      MessageBox.Show(ex.Message, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
  End Sub

  Private Sub c_cpt_ISGriTextChanging(ByVal sender As Object, ByVal e As OmniaIS.CtrGriStringhe.ISGriTextChangingEventArgs) Handles c_cpt.ISGriTextChanging
    If m_evoff Then Exit Sub
    Dim t As Integer = ProvaCpt()
    If t < 0 Then Exit Sub
    Try
      Select Case e.ICol
        ' Column 0 is the Z of the reading in the selected test.
        Case 0 : m_db.Modello.Dati.CptZ(t, e.IRig) = e.ValoreNumeroNuovo
        Case 1
          ' The cone resistances of a test are not changed in DEMO.
          If g_dp.DemoAttiva Then
            MessageBox.Show("Operazione non consentita in modalità DEMO", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            e.ConsentiModifica = False
            Exit Sub
          End If
          ' Unlike SPT blow counts, Qc is stored as typed, with no rounding.
          m_db.Modello.Dati.CptQc(t, e.IRig) = e.ValoreNumeroNuovo
      End Select
    Catch ex As Exception
      e.ConsentiModifica = False
    End Try
  End Sub

  ''' <summary>
  ''' Only the drawing is redone after a CPT reading changes.
  ''' </summary>
  Private Sub c_cpt_ISGriTextChanged(ByVal sender As Object, ByVal e As OmniaIS.CtrGriStringhe.ISGriIndexEventArgs) Handles c_cpt.ISGriTextChanged
    DisAggiorna(False)
  End Sub

  Private Sub c_cpt_ISGriRegionPasted(ByVal sender As Object, ByVal e As OmniaIS.CtrGriStringhe.ISGriSelectionEventArgs) Handles c_cpt.ISGriRegionPasted
    DisAggiorna(False)
  End Sub

  Private Sub c_cpt_ISGriPaste(ByVal sender As Object, ByVal e As OmniaIS.CtrGriStringhe.ISGriClipboardEventArgs) Handles c_cpt.ISGriPaste
    If m_evoff Then Exit Sub
    ' A paste needs a selected test and is refused in demo mode before anything changes.
    Dim t As Integer = ProvaCpt()
    If t < 0 Then Exit Sub
    If g_dp.DemoAttiva Then
      MessageBox.Show("Operazione non consentita in modalità DEMO", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
      Exit Sub
    End If
    m_db.Modello.Dati.ControllaOgniDatoInserito = False
    Try
      ' Every number is read before anything changes, so a cell that is not a number leaves the
      ' table as it was.
      For r As Integer = 0 To e.NumRig - 1
        ' Both columns must parse as Double. Any failure stops the paste before the reading count
        ' changes.
        For c As Integer = 0 To 1
          Double.Parse(e.Matrice(r, c))
        Next
      Next
      ' The selected test is resized to the pasted row count, then rewritten row by row.
      m_db.Modello.Dati.CptNumeroDati(t) = e.NumRig
      For r As Integer = 0 To e.NumRig - 1
        m_db.Modello.Dati.CptZ(t, r) = Double.Parse(e.Matrice(r, 0))
        m_db.Modello.Dati.CptQc(t, r) = Double.Parse(e.Matrice(r, 1))
      Next
    Catch ex As Exception
      MessageBox.Show(ex.Message, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
    Finally
      m_db.Modello.Dati.ControllaOgniDatoInserito = True
    End Try
    m_evoff = True
    CtrlAggiorna()
    DisAggiorna(True)
    m_evoff = False
  End Sub

  Private Sub c_cpt_agg_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_cpt_agg.Click
    ' Adds a reading to the selected CPT test. With none selected, the button does nothing.
    Dim t As Integer = ProvaCpt()
    If t < 0 Then Exit Sub
    Try
      m_db.Modello.Dati.CptAggiungiDato(t)
    Catch ex As Exception
      MessageBox.Show(ex.Message, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
    m_evoff = True
    CtrlAggiorna()
    DisAggiorna(False)
    m_evoff = False
  End Sub

  Private Sub c_cpt_eli_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_cpt_eli.Click
    Dim t As Integer = ProvaCpt()
    If t < 0 Then Exit Sub
    Dim r As Integer = c_cpt.GriSelRig
    ' A selection outside the test falls back to its last reading. With no readings, nothing is
    ' deleted.
    If r < 0 OrElse r >= m_db.Modello.Dati.CptNumeroDati(t) Then r = m_db.Modello.Dati.CptNumeroDati(t) - 1
    If r < 0 Then Exit Sub
    Try
      m_db.Modello.Dati.CptEliminaDato(t, r)
    Catch ex As Exception
      MessageBox.Show(ex.Message, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
    m_evoff = True
    CtrlAggiorna()
    DisAggiorna(False)
    m_evoff = False
  End Sub

  Private Sub c_cpt_svu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_cpt_svu.Click
    Dim t As Integer = ProvaCpt()
    ' Nothing happens with no selected test or no readings.
    If t < 0 OrElse m_db.Modello.Dati.CptNumeroDati(t) <= 0 Then Exit Sub
    Try
      m_db.Modello.Dati.CptSvuotaDati(t)
    Catch ex As Exception
      MessageBox.Show(ex.Message, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
    m_evoff = True
    CtrlAggiorna()
    DisAggiorna(False)
    m_evoff = False
  End Sub

#End Region

#End Region

#Region "Gestione dati"

#Region "Connessione wizard"

  Private Sub CtrlWizardPortate()
    ' Media is the default. List entries 0 to 4 map to the five levels, and any other index,
    ' including -1, keeps Media.
    Dim pv_sc As Util.Scala5Valori = Util.Scala5Valori.Media
    Select Case c_met_wiz_liv.SelectedIndex
      Case 0 : pv_sc = Util.Scala5Valori.MoltoBassa
      Case 1 : pv_sc = Util.Scala5Valori.Bassa
      Case 2 : pv_sc = Util.Scala5Valori.Media
      Case 3 : pv_sc = Util.Scala5Valori.Alta
      Case 4 : pv_sc = Util.Scala5Valori.MoltoAlta
    End Select
    ' The check box value is passed to the model along with the level.
    Dim pv_sum As Boolean = c_met_wiz_sum.Checked
    Try
      Dim err As New ErrAscoltaElenco
      ' The model proposes methods for the layers from the chosen level. Errors are shown here, so
      ' the caller's own Try does not receive them.
      m_db.Modello.ProponiMetodiCalcolo(pv_sc, pv_sum, err)
    Catch ex As Exception
      MessageBox.Show(ex.Message, g_dp.TitoloProg, _
              MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
  End Sub


  Private Sub CtrlWizardCasi()
    Try
      Using dlg As New DlgProponiCasi
        ' Cancelling leaves the whole method, so the final refresh runs only after OK or after an
        ' error.
        If dlg.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
        ' ision is True only for the first generator that runs. Each later one gets False, so it
        ' appends instead of deleting. With delete checked and DM88 and NTC18 chosen, DM88
        ' replaces the existing cases and NTC18 adds to them.
        Dim ision As Boolean = dlg.CasEliminaEsistenti
        If dlg.CasGeneraDM88 Then
          m_db.Modello.Dati.CasAggiungiDM88(ision)
          ision = False
        End If

        If dlg.CasGeneraNTC08Approccio1 Then
          m_db.Modello.Dati.CasAggiungiNTC08Approccio1(ision, False)
          ision = False
        End If

        If dlg.CasGeneraNTC08Approccio2 Then
          m_db.Modello.Dati.CasAggiungiNTC08Approccio2(ision, False)
          ision = False
        End If

        If dlg.CasGeneraNTC18Approccio2 Then
          m_db.Modello.Dati.CasAggiungiNTC18Approccio2(ision, False)
          ision = False
        End If
      End Using
    Catch ex As Exception
      MessageBox.Show(ex.Message, g_dp.TitoloProg, _
                     MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
    m_evoff = True
    ' After generating, the first case row is activated if any exist, then the form is refreshed.
    If c_cas.GriNumRig > 0 Then c_cas.GriAttivaRiga(0)
    CtrlAggiorna()
    DisAggiorna(True)
    m_evoff = False
  End Sub

  Private Sub CtrlWizardLunPal()
    Try
      Using dlg As New DlgProponiPalLun
        dlg.PalModello = m_db.Modello
        ' The selected case row is passed in. The dialog may change it, and the value read back
        ' after OK decides which overload runs.
        dlg.PalIndiceCaso = c_cas.GriSelRig
        ' The candidate lengths run from 1 m to twice the current length, in steps of 5 cm. For a
        ' length of 15 m this gives 1 to 30 m, which is 581 values.
        dlg.PalLunghezzaMin = 1
        dlg.PalLunghezzaMax = 2 * m_db.Modello.Dati.PalLunghezza
        dlg.PalLunghezzaPasso = 0.05
        If dlg.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
        ' A negative case index calls the overload without a case. Otherwise only the chosen case
        ' is passed. Min, max and step are read back from the dialog, so the user's changes are
        ' used.
        If dlg.PalIndiceCaso < 0 Then
          m_db.Modello.ProponiLunghezza(dlg.PalLunghezzaMin, _
                                        dlg.PalLunghezzaMax, _
                                        dlg.PalLunghezzaPasso)
        Else
          m_db.Modello.ProponiLunghezza(dlg.PalIndiceCaso, _
                                        dlg.PalLunghezzaMin, _
                                        dlg.PalLunghezzaMax, _
                                        dlg.PalLunghezzaPasso)
        End If
      End Using
    Catch ex As Exception
      MessageBox.Show(ex.Message, g_dp.TitoloProg, _
                     MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
    ' A cancel exits before this point, so the refresh follows only OK or an error.
    m_evoff = True
    CtrlAggiorna()
    DisAggiorna(True)
    m_evoff = False
  End Sub

  Private Sub CtrlWizardDiaPal()
    Try
      Using dlg As New DlgProponiPalDia
        dlg.PalModello = m_db.Modello
        ' As for the length, the selected case and the range are passed in, and the values are
        ' read back after OK.
        dlg.PalIndiceCaso = c_cas.GriSelRig
        ' The candidate diameters run from 10 cm to twice the current diameter, in steps of 1 cm.
        ' For a diameter of 60 cm this gives 10 to 120 cm, which is 111 values.
        dlg.PalDiametroMin = 0.1
        dlg.PalDiametroMax = 2 * m_db.Modello.Dati.PalDiametro
        dlg.PalDiametroPasso = 0.01
        If dlg.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
        ' A negative case index calls the overload without a case. Otherwise the chosen case is
        ' passed with the range.
        If dlg.PalIndiceCaso < 0 Then
          m_db.Modello.ProponiDiametro(dlg.PalDiametroMin, _
                                       dlg.PalDiametroMax, _
                                       dlg.PalDiametroPasso)
        Else
          m_db.Modello.ProponiDiametro(dlg.PalIndiceCaso, _
                                       dlg.PalDiametroMin, _
                                       dlg.PalDiametroMax, _
                                       dlg.PalDiametroPasso)
        End If
      End Using
    Catch ex As Exception
      MessageBox.Show(ex.Message, g_dp.TitoloProg, _
                     MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
    m_evoff = True
    CtrlAggiorna()
    DisAggiorna(True)
    m_evoff = False
  End Sub

#End Region

#Region "Importa sollecitazioni da Dolmen"

  Private Sub CtrlImportaDolmen()
    Using dlg As New DlgImportaDol3d
      ' The dialog starts from the model's current source and node name.
      dlg.Origine = m_db.Dati.Origine
      dlg.OriDWNodoNome = m_db.Dati.OriDWNodoNome

      ' The three import options start checked only for this one OrigineDati value. The length
      ' proposal always starts unchecked.
      If m_db.Dati.Origine = DatiPortaPal.OrigineDati.DolmenSca Then
        dlg.OriDWImportaProvaSpt = True
        dlg.OriDWImportaStratigrafia = True
        dlg.OriDWImpostaMetCal = True
      Else
        dlg.OriDWImportaProvaSpt = False
        dlg.OriDWImportaStratigrafia = False
        dlg.OriDWImpostaMetCal = False
      End If
      dlg.OriDWProponiLunPal = False
      If dlg.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub

      Dim inok As Boolean = False
      Dim err As New AppMsgMessageBox
      ' Only the DolmenNod choice imports anything. Any other OK choice closes with no import and
      ' no refresh.
      Select Case dlg.Origine
        Case DatiPortaPal.OrigineDati.DolmenNod
          inok = m_db.ImportaDaDolmenNodo(dlg.OriDWNodoNome, _
                                          dlg.OriDWImportaProvaSpt, _
                                          dlg.OriDWImportaStratigrafia, _
                                          dlg.OriDWImpostaMetCal, _
                                          dlg.OriDWProponiLunPal, _
                                          g_dp, err)
          ' The success message appears only when the import returns True. The refresh runs either
          ' way.
          If inok Then
            MessageBox.Show("Importazione riuscita", g_dp.TitoloProg, _
                      MessageBoxButtons.OK, MessageBoxIcon.Information)
          End If
          m_evoff = True
          CtrlAggiorna()
          DisAggiorna(True)
          m_evoff = False
      End Select
    End Using
  End Sub

  Private Sub CtrlAggiornaDolmen()
    Dim err As New AppMsgMessageBox
    ' Stresses are imported using the source already stored in the model.
    Dim inok As Boolean = m_db.ImportaDaDolmenSollecitazioni(g_dp, err)
    If inok Then
      MessageBox.Show("Importazione riuscita", g_dp.TitoloProg, _
                MessageBoxButtons.OK, MessageBoxIcon.Information)
    End If
    ' The refresh runs whether or not the import returned True.
    m_evoff = True
    CtrlAggiorna()
    DisAggiorna(True)
    m_evoff = False
  End Sub

#End Region

#End Region

#Region "Menu e fasi"

  Private Sub CtrlModificaMetodiQb(ByVal istr As Int32)
    Try
      Dim qbistr As Int32 = -1
      ' Finds the first layer holding the pile tip at PalP0.y - PalLunghezza: top at or above the
      ' tip, bottom below it. The Not qbistr >= 0 test keeps the first match only. With head y 0
      ' and length 12, the tip is -12, so of layers 0..-5 and -5..-15, index 1 is chosen.
      For iiistr As Int32 = 0 To m_db.Modello.Dati.StrNumero - 1
        If Not qbistr >= 0 AndAlso _
           m_db.Modello.Dati.StrZ0(iiistr) >= m_db.Modello.Dati.PalP0.y - m_db.Modello.Dati.PalLunghezza AndAlso _
           m_db.Modello.Dati.StrZ1(iiistr) < m_db.Modello.Dati.PalP0.y - m_db.Modello.Dati.PalLunghezza Then
          qbistr = iiistr
        End If
      Next
      Dim sz_old_pal As Double = m_db.Modello.Dati.PalP0.y
      ' If the edited layer is not the tip layer, the pile is moved so its tip sits at that
      ' layer's middle. For a layer from -20 to -30, the middle is -25, so the head goes to -13.
      If qbistr <> istr Then
        Dim sz1 As Double = 0.5 * (m_db.Modello.Dati.StrZ0(istr) + m_db.Modello.Dati.StrZ1(istr))
        sz1 = sz1 + m_db.Modello.Dati.PalLunghezza
        m_db.Modello.Dati.PalP0 = New G2dPunto(m_db.Modello.Dati.PalP0.x, sz1)

      End If

      Using dlg As New DlgMetQb
        ' The pile copy is taken after the move, so the dialog sees the tip inside the layer being
        ' edited.
        dlg.QbDatiPalo = m_db.Modello.Dati.DatiPaloCopia()
        dlg.QbMetodi = m_db.Modello.Dati.QbCopiaDati(istr)
        Dim opz As New OpzCalcolo
        m_db.Modello.Opzioni.DatiImpostaOpzioni(opz)
        dlg.QbOpzioniCalcolo = opz
        If dlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
          ' The methods are saved only on OK.
          m_db.Modello.Dati.QbCopiaDati(istr, dlg.QbMetodi)
        End If
      End Using
      ' The head level saved before the move is put back after the dialog closes, on OK or on
      ' cancel.
      m_db.Modello.Dati.PalP0 = New G2dPunto(m_db.Modello.Dati.PalP0.x, sz_old_pal)
    Catch ex As Exception
      MessageBox.Show(ex.Message, g_dp.TitoloProg, _
                     MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
  End Sub

  ''' <summary>
  ''' Unlike the Qb editor, the pile is not moved. The dialog receives the layer index itself.
  ''' </summary>
  Private Sub CtrlModificaMetodiQs(ByVal istr As Int32)
    Try
      Using dlg As New DlgMetQs
        dlg.QsDatiPalo = m_db.Modello.Dati.DatiPaloCopia()
        dlg.QsMetodi = m_db.Modello.Dati.QsCopiaDati(istr)
        dlg.QsIndiceStrato = istr
        Dim opz As New OpzCalcolo
        m_db.Modello.Opzioni.DatiImpostaOpzioni(opz)
        dlg.QsOpzioniCalcolo = opz
        ' The dialog's methods replace the layer's Qs methods only on OK.
        If dlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
          m_db.Modello.Dati.QsCopiaDati(istr, dlg.QsMetodi)
        End If
      End Using
    Catch ex As Exception
      MessageBox.Show(ex.Message, g_dp.TitoloProg, _
                     MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
  End Sub

#End Region

End Class
