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

  Friend Sub CtrlAggiornaMenuCad()
    ' The grid menu item is checked only when snapping is active and its grid type is enabled.
    ' The step and origin values are shown with two decimals in the current culture.
    c_cmcad_gri.Checked = (c_cad.CadTrappolaAttiva AndAlso
                         c_cad.CadTrappolaTipoAttivo(CadTipoTrappola.Griglia))
    c_cmcad_grix.Text = String.Format("{0:N2}", c_cad.CadTrappolaGrigliaPassoX)
    c_cmcad_griy.Text = String.Format("{0:N2}", c_cad.CadTrappolaGrigliaPassoY)
    c_cmcad_grix0.Text = String.Format("{0:N2}", c_cad.CadTrappolaGrigliaOrigine.x)
    c_cmcad_griy0.Text = String.Format("{0:N2}", c_cad.CadTrappolaGrigliaOrigine.y)
  End Sub

#End Region

  Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
    MyBase.OnClosing(e)
    ' In demo mode the form always closes. Otherwise CtrlEsciFile decides, and a True result
    ' cancels the close.
    If Not g_dp.DemoAttiva Then
      e.Cancel = CtrlEsciFile()
    End If
  End Sub

  Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
    MyBase.OnResize(e)
    If WindowState <> m_wsold Then
      c_cad.CadVistaOttimizza()
      m_wsold = WindowState
    End If
  End Sub

  Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
    MyBase.OnKeyDown(e)
    If m_evoff Then Exit Sub
    If e.KeyCode = Keys.Escape Then
      ' Escape first closes or aborts a pending command. Only when no command is queued does it
      ' switch off grid snapping.
      If c_cmd_coda.Numero > 0 Then
        c_cmd_coda.ChiudiOAnnulla(True)
      ElseIf c_cmcad_gri.Checked Then
        ' The flag is raised so that handlers checking it ignore the change to Checked made
        ' here. The snap is then updated explicitly from the menu state.
        m_evoff = True
        c_cmcad_gri.Checked = False
        CtrlAttivaTrappolaDaMenu()
        m_evoff = False
      End If
    End If
  End Sub

#End Region

#Region "Eventi di controlli"

  Private Sub c_tabcad_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tabcad.Click
    If m_evoff Then Exit Sub
    CtrAttivaPannelli(c_tabcad.SelectedTab Is c_tabcad_cad)
    DisAggiorna(False)
  End Sub

  ''' <summary>
  ''' The menus, toolbar and data tabs are enabled only while the CAD tab is selected.
  ''' </summary>
  Private Sub CtrAttivaPannelli(ByVal att As Boolean)
    c_menu_imp.Enabled = att
    c_menu_info.Enabled = att
    c_menu_mod.Enabled = att
    c_tool.Enabled = att
    c_tabctr.Enabled = att
  End Sub

  Private Sub c_cad_ISCadMouseClick(ByVal sender As Object, ByVal e As OmniaIS.CtrMiniCad.ISCadMouseEventArgs) Handles c_cad.ISCadMouseClick
    If m_evoff Then Exit Sub
    If c_cmd_coda.Numero > 0 Then c_cmd_coda.DatiCadMouseClick(sender, e)
  End Sub

  Private Sub c_cad_ISCadMouseMove(ByVal sender As Object, ByVal e As OmniaIS.CtrMiniCad.ISCadMouseEventArgs) Handles c_cad.ISCadMouseMove
    ' The cursor coordinates are written before the guard check, so the status bar keeps
    ' tracking the mouse while events are suppressed.
    Me.c_status_mouse.Text = String.Format("{0:N2}", e.TrappolaPuntoReale.x) & ";" & _
                             String.Format("{0:N2}", e.TrappolaPuntoReale.y)
    If m_evoff Then Exit Sub
    c_cmd_coda.DatiCadMouseMove(sender, e)
  End Sub

  Private Sub c_web_DocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles c_web.DocumentCompleted
    ' Once a page has loaded, links and dropped files can no longer replace the displayed
    ' document.
    c_web.AllowNavigation = False
    c_web.AllowWebBrowserDrop = False
  End Sub

  Private Sub c_pal_z0_ISNumTextChanging(ByVal sender As Object, ByVal e As OmniaIS.CtrNumero.ISNumTextChangingEventArgs)
    If m_evoff Then Exit Sub
    Try
      ' Only the vertical coordinate of the head changes, and x is kept. The edit is accepted
      ' only if the model setter does not throw. If it throws, ConsentiModifica stays unset and
      ' the typed value is rejected.
      m_db.Modello.Dati.PalP0 = New G2dPunto(m_db.Modello.Dati.PalP0.x, _
                                             e.ValoreNuovo)
      e.ConsentiModifica = True
    Catch ex As Exception

    End Try
  End Sub

  Private Sub c_pal_z0_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    DisAggiorna(False)
  End Sub

  Private Sub c_pal_lun_ISNumTextChanging(ByVal sender As Object, ByVal e As OmniaIS.CtrNumero.ISNumTextChangingEventArgs)
    If m_evoff Then Exit Sub
    Try
      ' The new length is accepted only if the model setter does not throw.
      m_db.Modello.Dati.PalLunghezza = e.ValoreNuovo
      e.ConsentiModifica = True
    Catch ex As Exception

    End Try
  End Sub

  Private Sub c_pal_lun_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    DisAggiorna(False)
  End Sub

  Private Sub c_pal_lun_pro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    CtrlWizardLunPal()
  End Sub

  Private Sub c_pal_dia_ISNumTextChanging(ByVal sender As Object, ByVal e As OmniaIS.CtrNumero.ISNumTextChangingEventArgs)
    If m_evoff Then Exit Sub
    Try
      ' The new diameter is accepted only if the model setter does not throw.
      m_db.Modello.Dati.PalDiametro = e.ValoreNuovo
      e.ConsentiModifica = True
    Catch ex As Exception

    End Try
  End Sub

  Private Sub c_pal_dia_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    DisAggiorna(False)
  End Sub

  Private Sub c_pal_dia_pro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    CtrlWizardDiaPal()
  End Sub

  Private Sub c_pal_inc_ISNumTextChanging(ByVal sender As Object, ByVal e As OmniaIS.CtrNumero.ISNumTextChangingEventArgs)
    If m_evoff Then Exit Sub
    Try
      ' The new inclination is accepted only if the model setter does not throw.
      m_db.Modello.Dati.PalInclinazione = e.ValoreNuovo
      e.ConsentiModifica = True
    Catch ex As Exception

    End Try
  End Sub

  Private Sub c_pal_inc_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    DisAggiorna(False)
  End Sub

  Private Sub c_pal_tip_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    If m_evoff Then Exit Sub
    Try
      ' The list index maps to ModEsecPalo by position, so the order of the items in the list
      ' must match these cases. Any other index leaves the type unchanged.
      Select Case c_pal_tip.SelectedIndex
        Case 0 : m_db.Modello.Dati.PalTipologia = ModEsecPalo.InFoSt
        Case 1 : m_db.Modello.Dati.PalTipologia = ModEsecPalo.SpPuTr
        Case 2 : m_db.Modello.Dati.PalTipologia = ModEsecPalo.SpPuTe
        Case 3 : m_db.Modello.Dati.PalTipologia = ModEsecPalo.InScSo
      End Select
    Catch ex As Exception

    End Try
    ' The flag stays raised through the refresh, so that repopulating c_pal_tip and the numeric
    ' fields does not call these handlers again.
    m_evoff = True
    CtrlAggiorna()
    DisAggiorna(False)
    m_evoff = False
  End Sub

  Private Sub c_met_ISGriMouseClick(ByVal sender As Object, ByVal e As OmniaIS.CtrGriStringhe.ISGriMouseClickEventArgs)
    ' Column 1 holds the base-resistance methods and column 2 the shaft methods. The row is the
    ' layer index. Clicks on any other column only refresh.
    Select Case e.ICol
      Case 1 : CtrlModificaMetodiQb(e.IRig)
      Case 2 : CtrlModificaMetodiQs(e.IRig)
    End Select
    m_evoff = True
    CtrlAggiorna()
    DisAggiorna(False)
    m_evoff = False
  End Sub

  Private Sub c_met_ISGriMouseDoubleClick(ByVal sender As Object, ByVal e As OmniaIS.CtrGriStringhe.ISGriMouseDoubleClickEventArgs)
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
  ''' Draws the method name for each layer in place of stored cell text, so the grid always shows
  ''' the model's current names.
  ''' </summary>
  Private Sub c_met_ISGriUserPaint(ByVal sender As Object, ByVal e As OmniaIS.CtrGriStringhe.ISGriUserPaintEventArgs)
    If m_evoff Then Exit Sub
    Dim smet As String = String.Empty
    Select Case e.ICol
      Case 1 : smet = m_db.Modello.Dati.QbNomi(e.IRig)
      Case 2 : smet = m_db.Modello.Dati.QsNomi(e.IRig)
    End Select
    e.DisegnaTesto(smet, Drawing.Brushes.Black)
    e.DisegnaStato()
  End Sub

  Private Sub c_met_wiz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    Try
      CtrlWizardPortate()
    Catch ex As Exception
      MessageBox.Show(ex.Message, g_dp.TitoloProg, _
    MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
    m_evoff = True
    ' After the methods have been proposed, the first case row is made active if any cases
    ' exist.
    If c_cas.GriNumRig > 0 Then c_cas.GriAttivaRiga(0)
    CtrlAggiorna()
    DisAggiorna(False)
    m_evoff = False
  End Sub

#Region "Caso"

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

  Private Sub c_str_eli_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_str_eli.Click
    ' At least one layer is always kept.
    If m_db.Modello.Dati.StrNumero < 2 Then Exit Sub

    'Eliminazione della stringa selezionato
    Dim istr As Int32 = c_stra.GriSelRig
    ' If no valid row is selected, the last layer is deleted.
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

  Private Sub c_str_svu_Click(ByVal sender As Object, ByVal e As System.EventArgs)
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

  Private Sub c_str_imp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    Try
      Dim ctl As CtlStratigrafia = g_dp.CtlStratigrafiaScegliLocale()
      ' A cancelled choice exits before the refresh, since nothing has changed.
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

  Private Sub c_str_esp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    Try
      Dim ctl As CtlStratigrafia = m_db.Modello.Dati.StrCopiaDatiCtl()
      If ctl Is Nothing Then Exit Sub
      g_dp.CtlStratigrafiaAggiungiLocale(ctl)
    Catch ex As Exception
      MessageBox.Show(ex.Message, g_dp.TitoloProg, _
                                     MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
  End Sub

#End Region

#End Region

#Region "Gestione dati"

#Region "Connessione wizard"

  Private Sub CtrlWizardPortate()
    Dim pv_sc As Util.Scala5Valori = Util.Scala5Valori.Media
    ' An index outside 0 to 4 leaves the scale at Media.
    Select Case c_met_wiz_liv.SelectedIndex
      Case 0 : pv_sc = Util.Scala5Valori.MoltoBassa
      Case 1 : pv_sc = Util.Scala5Valori.Bassa
      Case 2 : pv_sc = Util.Scala5Valori.Media
      Case 3 : pv_sc = Util.Scala5Valori.Alta
      Case 4 : pv_sc = Util.Scala5Valori.MoltoAlta
    End Select
    Dim pv_sum As Boolean = c_met_wiz_sum.Checked
    Try
      Dim err As New ErrAscoltaElenco
      m_db.Modello.ProponiMetodiCalcolo(pv_sc, pv_sum, err)
    Catch ex As Exception
      MessageBox.Show(ex.Message, g_dp.TitoloProg, _
              MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
  End Sub


  Private Sub CtrlWizardCasi()
    Try
      Dim dlg As New DlgProponiCasi
      If dlg.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
      ' Existing cases are deleted at most once, by the first set that gets generated. Each
      ' later set is then appended to it instead of wiping it out.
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
    Catch ex As Exception
      MessageBox.Show(ex.Message, g_dp.TitoloProg, _
                     MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
    m_evoff = True
    If c_cas.GriNumRig > 0 Then c_cas.GriAttivaRiga(0)
    CtrlAggiorna()
    DisAggiorna(True)
    m_evoff = False
  End Sub

  Private Sub CtrlWizardLunPal()
    Try
      Dim dlg As New DlgProponiPalLun
      dlg.PalModello = m_db.Modello
      dlg.PalIndiceCaso = c_cas.GriSelRig
      ' The candidate lengths run from 100 to twice the current length, in steps of 5. For a
      ' length of 1500 this gives 100 to 3000, which is 581 values.
      dlg.PalLunghezzaMin = 100
      dlg.PalLunghezzaMax = 2 * m_db.Modello.Dati.PalLunghezza
      dlg.PalLunghezzaPasso = 5
      If dlg.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
      ' If the dialog leaves a negative case index, the overload without a case index is called.
      ' Otherwise the proposal uses the chosen case.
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
    Catch ex As Exception
      MessageBox.Show(ex.Message, g_dp.TitoloProg, _
                     MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
    m_evoff = True
    CtrlAggiorna()
    DisAggiorna(True)
    m_evoff = False
  End Sub

  Private Sub CtrlWizardDiaPal()
    Try
      Dim dlg As New DlgProponiPalDia
      dlg.PalModello = m_db.Modello
      dlg.PalIndiceCaso = c_cas.GriSelRig
      ' The candidate diameters run from 10 to twice the current diameter, in steps of 1. For a
      ' diameter of 60 this gives 10 to 120, which is 111 values.
      dlg.PalDiametroMin = 10
      dlg.PalDiametroMax = 2 * m_db.Modello.Dati.PalDiametro
      dlg.PalDiametroPasso = 1
      If dlg.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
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
    Dim dlg As New DlgImportaDol3d
    dlg.Origine = m_db.Dati.Origine
    dlg.OriDWNodoNome = m_db.Dati.OriDWNodoNome

    ' Importing SPT data, stratigraphy and calculation methods is preselected only when the data
    ' come from DolmenSca. A length proposal is always left off.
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
    ' Only the DolmenNod origin performs an import. If any other origin is chosen in the dialog,
    ' nothing is imported and nothing is refreshed.
    Select Case dlg.Origine
      Case DatiPortaPal.OrigineDati.DolmenNod
        inok = m_db.ImportaDaDolmenNodo(dlg.OriDWNodoNome, _
                                        dlg.OriDWImportaProvaSpt, _
                                        dlg.OriDWImportaStratigrafia, _
                                        dlg.OriDWImpostaMetCal, _
                                        dlg.OriDWProponiLunPal, _
                                        g_dp, err)
        If inok Then
          MessageBox.Show("Importazione riuscita", g_dp.TitoloProg, _
                    MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        m_evoff = True
        CtrlAggiorna()
        DisAggiorna(True)
        m_evoff = False
    End Select
  End Sub

  Private Sub CtrlAggiornaDolmen()
    Dim err As New AppMsgMessageBox
    Dim inok As Boolean = m_db.ImportaDaDolmenSollecitazioni(g_dp, err)
    If inok Then
      MessageBox.Show("Importazione riuscita", g_dp.TitoloProg, _
                MessageBoxButtons.OK, MessageBoxIcon.Information)
    End If
    m_evoff = True
    CtrlAggiorna()
    DisAggiorna(True)
    m_evoff = False
  End Sub

#End Region

#End Region

#Region "Menu e fasi"

  ''' <summary>
  ''' Opens the base-resistance method dialog for layer istr. If the pile tip does not lie in that
  ''' layer, the pile head is moved temporarily so that the dialog evaluates the methods with the
  ''' tip inside it. The head is restored after the dialog closes.
  ''' </summary>
  Private Sub CtrlModificaMetodiQb(ByVal istr As Int32)
    Try
      Dim qbistr As Int32 = -1
      For iiistr As Int32 = 0 To m_db.Modello.Dati.StrNumero - 1
        ' Keeps only the first layer whose span contains the tip, that is StrZ0 >= tip > StrZ1,
        ' with tip = PalP0.y - PalLunghezza. Once qbistr is set, later layers are skipped.
        If Not qbistr >= 0 AndAlso _
           m_db.Modello.Dati.StrZ0(iiistr) >= m_db.Modello.Dati.PalP0.y - m_db.Modello.Dati.PalLunghezza AndAlso _
           m_db.Modello.Dati.StrZ1(iiistr) < m_db.Modello.Dati.PalP0.y - m_db.Modello.Dati.PalLunghezza Then
          qbistr = iiistr
        End If
      Next
      Dim sz_old_pal As Double = m_db.Modello.Dati.PalP0.y
      If qbistr <> istr Then
        ' Puts the tip at the middle of layer istr. For example, a layer from z 0 = -10 to z 1 =
        ' -20 with length 15 gives a mid depth of -15 and a head elevation of -15 + 15 = 0.
        Dim sz1 As Double = 0.5 * (m_db.Modello.Dati.StrZ0(istr) + m_db.Modello.Dati.StrZ1(istr))
        sz1 = sz1 + m_db.Modello.Dati.PalLunghezza
        m_db.Modello.Dati.PalP0 = New G2dPunto(m_db.Modello.Dati.PalP0.x, sz1)

      End If

      Dim dlg As New DlgMetQb
      ' The pile data are copied after the head has moved, so the dialog sees the shifted tip
      ' and not the saved one.
      dlg.QbDatiPalo = m_db.Modello.Dati.DatiPaloCopia()
      dlg.QbMetodi = m_db.Modello.Dati.QbCopiaDati(istr)
      Dim opz As New OpzCalcolo
      m_db.Modello.Opzioni.DatiImpostaOpzioni(opz)
      dlg.QbOpzioniCalcolo = opz
      If dlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
        m_db.Modello.Dati.QbCopiaDati(istr, dlg.QbMetodi)
      End If
      ' Puts back the original head elevation whether the dialog ended with OK or not. Only the
      ' method data are kept from the dialog.
      m_db.Modello.Dati.PalP0 = New G2dPunto(m_db.Modello.Dati.PalP0.x, sz_old_pal)
    Catch ex As Exception
      MessageBox.Show(ex.Message, g_dp.TitoloProg, _
                     MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
  End Sub

  Private Sub CtrlModificaMetodiQs(ByVal istr As Int32)
    Try
      Dim dlg As New DlgMetQs
      dlg.QsDatiPalo = m_db.Modello.Dati.DatiPaloCopia()
      dlg.QsMetodi = m_db.Modello.Dati.QsCopiaDati(istr)
      dlg.QsIndiceStrato = istr
      Dim opz As New OpzCalcolo
      m_db.Modello.Opzioni.DatiImpostaOpzioni(opz)
      dlg.QsOpzioniCalcolo = opz
      If dlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
        m_db.Modello.Dati.QsCopiaDati(istr, dlg.QsMetodi)
      End If
    Catch ex As Exception
      MessageBox.Show(ex.Message, g_dp.TitoloProg, _
                     MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
  End Sub

#End Region

End Class
