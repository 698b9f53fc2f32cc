Imports OmniaIS
Imports OmniaIS.ProGeo
Partial Public Class CedoEdoForm
   ''' <summary>
   ''' Funzione di controllo per la Salvataggio del file se modificato.
   ''' </summary>
   Private Overloads Function CtrlSalvaFile() As Boolean
      ' The result reports whether the save procedure completed, as returned by ProgSalvaFile.
      Return g_dp.ProgSalvaFile(c_salvafile, AddressOf SalvaFile, True)
   End Function


   ''' <summary>
   ''' Funzione di controllo per la Salvataggio del file con nome.
   ''' </summary>
   Private Overloads Function CtrlSalvaFileConNome() As Boolean
      Dim res As Boolean
      ' procedura salvataggio con nome
      res = g_dp.ProgSalvaFileConNome(c_salvafile, AddressOf SalvaFile, True)
      ' aggiorna l'interfaccia
      m_evoff = True
      CtrlAggiorna()
      DisAggiorna(True)
      m_evoff = False
      Return res
   End Function

   ''' <summary>
   ''' Funzione di controllo per l'uscita dall'applicazione.
   ''' </summary>
   Private Overloads Function CtrlEsciFile() As Boolean
      ' un applicazione non modificata e' in reata' modificata.
      g_dP.DatiModificati = True
      Return g_dp.ProgEsciFile(c_salvafile, AddressOf SalvaFile, True, True)
   End Function

   ''' <summary>
   ''' Funzione che controlla che il modello inserito sia corretto
   ''' e salva la relazione che documenta le operazioni svolte.
   ''' </summary>
   Private Sub CtrlSalvaRelazione()
      ' The report is produced through CreaRelazione, which ProgSalvaRelazione calls back.
      g_dp.ProgSalvaRelazione(c_salvafile, AddressOf CreaRelazione, True, True, String.Empty)
   End Sub

   ''' <summary>
   ''' Funzione che copia negli appunti il modello corrente.
   ''' </summary>
   Private Sub CtrlAppuntiCopia()
      AppuntiCopia()
   End Sub

   ''' <summary>
   ''' Funzione che incolla gli appunti se contengono un modello.
   ''' </summary>
   Private Sub CtrlAppuntiIncolla()
      Dim [mod] As ModCedoEdo
      ' recupera il modello
      [mod] = AppuntiRecupera()
      ' Nothing means the clipboard held no model, so the current model and the interface stay
      ' unchanged.
      If [mod] Is Nothing Then Exit Sub
      ' lo assegna
      m_db.Modello = [mod]
      ' aggiorna l'interfaccia
      m_evoff = True
      CtrlAggiorna()
      DisAggiorna(True)
      m_evoff = False
   End Sub

   ''' <summary>
   ''' Prepara la relazione e mostra la dlg di stampa
   ''' </summary>
   Private Sub CtrlStampa()
      ' Setting SelectedTab in code does not raise c_tabcad.Click, so the editing panels are
      ' switched off explicitly here.
      c_tabcad.SelectedTab = c_tabcad_rel
      CtrAttivaPannelli(c_tabcad.SelectedTab Is c_tabcad_cad)
      CreaRelazioneWebCtr()
      c_web.ShowPrintDialog()
   End Sub

   ''' <summary>
   ''' Prepara la relazione e mostra la dlg di stampa
   ''' </summary>
   Private Sub CtrlAnteprimaStampa()
      c_tabcad.SelectedTab = c_tabcad_rel
      CtrAttivaPannelli(c_tabcad.SelectedTab Is c_tabcad_cad)
      CreaRelazioneWebCtr()
      c_web.ShowPrintPreviewDialog()
   End Sub

   ''' <summary>
   ''' Controllo per apertura della form opzioni programma
   ''' </summary>
   Private Sub CtrlOpzioni()
      ' apre la gestione delle opzioni globali del programma
      Try
         If g_dp.ApriGestioneParametriGlobali(My.Application.Info.AssemblyName, Me, Me.c_msg_box) Then
            ' Options are reloaded into the model only when the dialog reports a change; the
            ' interface refresh below runs in every case, including after an error.
            m_db.Modello.Opzioni.LeggiValori(g_dp.ParGlo(0), Nothing)
         End If
      Catch ex As Exception
         MessageBox.Show(ex.Message, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
      End Try
      ' aggiorna l'interfaccia
      m_evoff = True
      CtrlAggiorna()
      DisAggiorna(True)
      m_evoff = False
   End Sub

   ''' <summary>
   ''' Apre la dlg opzioni relazione
   ''' </summary>
   Private Sub CtrlOpzioniRelazione()
      ' apre la gestione delle opzioni della relazione
      Try
         Using f As New DlgOpzioniRelazione()
            f.ShowDialog(Me)
         End Using
      Catch ex As Exception
         MessageBox.Show(ex.Message, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
      End Try
      m_evoff = True
      CtrlAggiorna()
      DisAggiorna(True)
      m_evoff = False
   End Sub

   ''' <summary>
   ''' Funzione che attiva la trappola di selezione
   ''' in base ai dati nei control del menu cad
   ''' </summary>
   Private Sub CtrlAttivaTrappolaDaMenu()
      Dim att As Boolean
      Dim px, py, ox, oy As Double
      ' legge i dati per la trappola
      Try
         att = c_cmcad_gri.Checked
         ' Any field that does not parse aborts the call silently, so the canvas keeps its
         ' previous snap settings.
         px = Double.Parse(c_cmcad_grix.Text)
         py = Double.Parse(c_cmcad_griy.Text)
         ox = Double.Parse(c_cmcad_grix0.Text)
         oy = Double.Parse(c_cmcad_griy0.Text)
      Catch ex As Exception
         Exit Sub
      End Try
      ' invoca l'attivazione della trapppla
      CtrlAttivaTrappola(att, px, py, ox, oy)
   End Sub

   ''' <summary>
   ''' Funzione che attiva la trappola di selezione
   ''' </summary>
   Private Sub CtrlAttivaTrappola(ByVal att As Boolean, ByVal px As Double, ByVal py As Double, ByVal ox As Double, ByVal oy As Double)
      ' non accende niente
      If px <= 0 OrElse py <= 0 Then Exit Sub
      ' regola la griglia del cad
      c_cad.CadTrappolaGrigliaPassoX = px
      c_cad.CadTrappolaGrigliaPassoY = py
      c_cad.CadTrappolaGrigliaOrigine = New G2dPunto(ox, oy)
      ' accende o spegne
      If att Then
         ' Every snap type is turned off before the grid is turned on, so grid snap runs alone.
         c_cad.CadTrappolaAttivaTutti(False)
         c_cad.CadTrappolaAttivaTipo(CadTipoTrappola.Griglia, True)
         c_cad.CadTrappolaAttiva = True
      Else
         ' Turning off leaves step and origin in place, so enabling again reuses them.
         c_cad.CadTrappolaAttiva = False
      End If
   End Sub

   ''' <summary>
   ''' Aggiorna il menu cad all'interno della collezione di menu cad per le geometrie
   ''' </summary>
   Friend Sub CtrlAggiornaMenuCad()
      ' aggiorna lo stato della trappola di selezione
      c_cmcad_gri.Checked = c_cad.CadTrappolaAttiva AndAlso c_cad.CadTrappolaTipoAttivo(CadTipoTrappola.Griglia)
      ' aggiorna i parametri della trappola di selezione
      c_cmcad_grix.Text = String.Format("{0:R}", c_cad.CadTrappolaGrigliaPassoX)
      c_cmcad_griy.Text = String.Format("{0:R}", c_cad.CadTrappolaGrigliaPassoY)
      c_cmcad_grix0.Text = String.Format("{0:R}", c_cad.CadTrappolaGrigliaOrigine.x)
      c_cmcad_griy0.Text = String.Format("{0:R}", c_cad.CadTrappolaGrigliaOrigine.y)
   End Sub

   ''' <summary>
   ''' Se c'e' un modello attivo abilita l'accesso ai pannelli
   ''' </summary>
   Private Sub CtrAttivaPannelli(ByVal att As Boolean)
      c_menu_imp.Enabled = att
      c_menu_info.Enabled = att
      c_menu_mod.Enabled = att
      c_tool.Enabled = att
      c_tabctr.Enabled = att
   End Sub

   ''' <summary>
   ''' evento di chiusura della form
   ''' </summary>
   Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
      MyBase.OnClosing(e)
      ' In demo mode the exit check is skipped and the form closes without calling CtrlEsciFile.
      If Not g_dp.DemoAttiva Then
         ' controlla uscita
         e.Cancel = CtrlEsciFile()
      End If
   End Sub


   ' controlla il cambio di stato della finestra

   ''' <summary>
   ''' evento ridimensionamento della form
   ''' </summary>
   Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
      MyBase.OnResize(e)
      ' The view is re-fitted only when the window state changes (minimize, maximize, restore),
      ' not on every drag resize.
      If WindowState <> m_wsold Then
         ' controlla che la form sia al minimo o ripristinata.
         c_cad.CadVistaOttimizza()
         m_wsold = WindowState
      End If
   End Sub

   ''' <summary>
   ''' Gestione tastiesa del mouse e della tastiera della form principale
   ''' </summary>
   Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
      MyBase.OnKeyDown(e)
      ' se e' in corso una modifica non gestisce i tasti
      If m_evoff Then Exit Sub
      If e.KeyCode = Keys.Escape Then
         ' se c'e' un comando in corso lo annulla
         If c_cmd_coda.Numero > 0 Then
            c_cmd_coda.ChiudiOAnnulla(True)
         ElseIf c_cmcad_gri.Checked Then
            ' The guard keeps the handlers that check m_evoff from reacting while the checkbox is
            ' cleared in code.
            m_evoff = True
            c_cmcad_gri.Checked = False
            CtrlAttivaTrappolaDaMenu()
            m_evoff = False
         End If
      End If
   End Sub

   ''' <summary>
   ''' evento cambio tab
   ''' </summary>
   Private Sub c_tabcad_Click(ByVal sender As Object, ByVal e As EventArgs) Handles c_tabcad.Click
      ' se e' in corso una modifica non gestisce gli eventi
      If m_evoff Then Exit Sub
      'imposta
      CtrAttivaPannelli(c_tabcad.SelectedTab Is c_tabcad_cad)
      DisAggiorna(False)
   End Sub

   ''' <summary>
   ''' evento click del mouse sul cad
   ''' </summary>
   Private Sub c_cad_ISCadMouseClick(ByVal sender As Object, ByVal e As CtrMiniCad.ISCadMouseEventArgs) Handles c_cad.ISCadMouseClick
      ' se e' in corso una modifica non gestisce gli eventi
      If m_evoff Then Exit Sub
      ' gestione comandi
      If c_cmd_coda.Numero > 0 Then c_cmd_coda.DatiCadMouseClick(sender, e)
   End Sub

   Private Sub c_cad_ISCadMouseMove(ByVal sender As Object, ByVal e As CtrMiniCad.ISCadMouseEventArgs) Handles c_cad.ISCadMouseMove
      ' stampa le coordinate del puntatore
      c_status_mouse.Text = String.Format("{0:N2}", e.TrappolaPuntoReale.x) & ";" & String.Format("{0:N2}", e.TrappolaPuntoReale.y)
      ' se e' in corso una modifica non gestisce gli eventi
      If m_evoff Then Exit Sub
      ' gestione comandi
      c_cmd_coda.DatiCadMouseMove(sender, e)
   End Sub

   Private Sub c_web_DocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles c_web.DocumentCompleted
      ' Once the report has loaded, link clicks and drag-and-drop can no longer replace the
      ' document that is printed or previewed.
      c_web.AllowNavigation = False
      c_web.AllowWebBrowserDrop = False
   End Sub


   Private Sub c_str_agg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_str_agg.Click
      ' aggiunge una stringa
      Try
         ' seleziona il modello dei dati
         m_db.Modello.Dati.StrAggiungi()
      Catch ex As Exception
         MessageBox.Show(ex.Message, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
      End Try
      ' aggiorna la griglia
      m_evoff = True
      CtrlAggiorna()
      DisAggiorna(False)
      m_evoff = False
   End Sub

   Private Sub c_str_eli_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_str_eli.Click
      Dim ir As Integer
      ' se non ce ne sono non elimina
      If m_db.Modello.Dati.StrNumero < 2 Then Exit Sub
      ' determina il numero di riga e se non valido elimina l'ultima
      ir = c_stra.GriSelRig
      ' A missing or out-of-range selection deletes the last row; with 3 layers and no selection
      ' (-1), index 2 is removed.
      If ir < 0 OrElse ir >= m_db.Modello.Dati.StrNumero Then
         ir = m_db.Modello.Dati.StrNumero - 1
      End If
      ' elimina la stringa corrente
      If ir >= 0 Then
         Try
            ' seleziona il modello dei dati
            m_db.Modello.Dati.StrElimina(ir)
         Catch ex As Exception
            MessageBox.Show(ex.Message, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
         End Try
         ' aggiorna la griglia
         m_evoff = True
         CtrlAggiorna()
         DisAggiorna(False)
         m_evoff = False
      End If
   End Sub

   Private Sub c_stra_ISGriTextChanging(ByVal sender As Object, ByVal e As CtrGriStringhe.ISGriTextChangingEventArgs) Handles c_stra.ISGriTextChanging
      If m_evoff Then Exit Sub
      ' cambiati i dati
      Select Case e.ICol
         Case 0
            ' descrizione -----------------------------------------------------------------------
            Try
               ' If the model setter throws, the edit is refused and the stored value stays as it
               ' was.
               m_db.Modello.Dati.StrNome(e.IRig) = e.ValoreStringaNuovo
            Catch ex As Exception
               ' niente modifica ai dati
               e.ConsentiModifica = False
            End Try
         Case 1
            ' quota
            Try
               m_db.Modello.Dati.StrQuota(e.IRig) = e.ValoreNumeroNuovo
            Catch ex As Exception
               ' niente modifica ai dati
               e.ConsentiModifica = False
            End Try
         Case 2
            ' gd
            Try
               m_db.Modello.Dati.StrGd(e.IRig) = e.ValoreNumeroNuovo
            Catch ex As Exception
               ' niente modifica ai dati
               e.ConsentiModifica = False
            End Try
         Case 3
            ' gt
            Try
               m_db.Modello.Dati.StrGt(e.IRig) = e.ValoreNumeroNuovo
            Catch ex As Exception
               ' niente modifica ai dati
               e.ConsentiModifica = False
            End Try
         Case 4
            ' ocr
            Try
               m_db.Modello.Dati.StrOCR(e.IRig) = e.ValoreNumeroNuovo
            Catch ex As Exception
               ' niente modifica ai dati
               e.ConsentiModifica = False
            End Try
         Case 5
            ' e
            Try
               m_db.Modello.Dati.StrE(e.IRig) = e.ValoreNumeroNuovo
            Catch ex As Exception
               ' niente modifica ai dati
               e.ConsentiModifica = False
            End Try
         Case 6
            ' mv0
            If g_dp.DemoAttiva Then
               MessageBox.Show("Operazione non consentita in modalità DEMO", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
               e.ConsentiModifica = False
               Exit Sub
            End If
            Try
               m_db.Modello.Dati.StrMv0Mv(e.IRig) = e.ValoreNumeroNuovo
            Catch ex As Exception
               ' niente modifica ai dati
               e.ConsentiModifica = False
            End Try
         Case 7
            ' mv1 rr
            If g_dp.DemoAttiva Then
               MessageBox.Show("Operazione non consentita in modalità DEMO", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
               e.ConsentiModifica = False
               Exit Sub
            End If
            Try
               m_db.Modello.Dati.StrMv1RR(e.IRig) = e.ValoreNumeroNuovo
            Catch ex As Exception
               ' niente modifica ai dati
               e.ConsentiModifica = False
            End Try
         Case 8
            ' mv1 cr
            If g_dp.DemoAttiva Then
               MessageBox.Show("Operazione non consentita in modalità DEMO", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
               e.ConsentiModifica = False
               Exit Sub
            End If
            Try
               m_db.Modello.Dati.StrMv1CR(e.IRig) = e.ValoreNumeroNuovo
            Catch ex As Exception
               ' niente modifica ai dati
               e.ConsentiModifica = False
            End Try
         Case 9
            ' mv2 cr
            If g_dp.DemoAttiva Then
               MessageBox.Show("Operazione non consentita in modalità DEMO", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
               e.ConsentiModifica = False
               Exit Sub
            End If
            Try
               m_db.Modello.Dati.StrMv2cr(e.IRig) = e.ValoreNumeroNuovo
            Catch ex As Exception
               ' niente modifica ai dati
               e.ConsentiModifica = False
            End Try
         Case 10
            ' mv2 cc
            If g_dp.DemoAttiva Then
               MessageBox.Show("Operazione non consentita in modalità DEMO", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
               e.ConsentiModifica = False
               Exit Sub
            End If
            Try
               m_db.Modello.Dati.StrMv2cc(e.IRig) = e.ValoreNumeroNuovo
            Catch ex As Exception
               ' niente modifica ai dati
               e.ConsentiModifica = False
            End Try
      End Select
   End Sub

   Private Sub c_stra_ISGriTextChanged(ByVal sender As Object, ByVal e As CtrGriStringhe.ISGriIndexEventArgs) Handles c_stra.ISGriTextChanged
      ' aggiorna la griglia
      DisAggiorna(False)
   End Sub

   Private Sub c_stra_ISGriRegionPasted(ByVal sender As Object, ByVal e As CtrGriStringhe.ISGriSelectionEventArgs) Handles c_stra.ISGriRegionPasted
      ' aggiorna la griglia
      DisAggiorna(False)
   End Sub

   Private Sub c_stra_ISGriPaste(sender As Object, e As CtrGriStringhe.ISGriClipboardEventArgs) Handles c_stra.ISGriPaste
      If m_evoff Then Exit Sub
      ' Demo mode blocks pasting layers; pasting loads has no such check.
      If g_dp.DemoAttiva Then
         MessageBox.Show("Operazione non consentita in modalità DEMO", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
         Exit Sub
      End If
      ' controlla i valori numerici prima di modificare il modello
      Dim tmp As Double
      For i As Integer = 0 To e.NumRig - 1
         For j As Integer = 1 To 10
            If Not Double.TryParse(e.Matrice(i, j), tmp) Then
               MessageBox.Show("Valore numerico non valido: " & e.Matrice(i, j), g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
               Exit Sub
            End If
         Next
      Next
      ' cambiati i dati
      m_db.Modello.Dati.ControllaOgniDatoInserito = False
      ' The row count is set before the loop so that indices 0 to NumRig - 1 exist when the
      ' columns are written.
      m_db.Modello.Dati.StrNumero = e.NumRig
      ' Column order 0 to 10 matches the layer grid: name, elevation, gd, gt, OCR, e, then the
      ' five modulus columns that demo mode blocks in ISGriTextChanging.
      For i As Integer = 0 To e.NumRig - 1
         m_db.Modello.Dati.StrNome(i) = e.Matrice(i, 0)
         ' Double.Parse uses the current culture, so pasted numbers must use the local decimal
         ' separator; every value is checked before the model is changed.
         m_db.Modello.Dati.StrQuota(i) = Double.Parse(e.Matrice(i, 1))
         m_db.Modello.Dati.StrGd(i) = Double.Parse(e.Matrice(i, 2))
         m_db.Modello.Dati.StrGt(i) = Double.Parse(e.Matrice(i, 3))
         m_db.Modello.Dati.StrOCR(i) = Double.Parse(e.Matrice(i, 4))
         m_db.Modello.Dati.StrE(i) = Double.Parse(e.Matrice(i, 5))
         m_db.Modello.Dati.StrMv0Mv(i) = Double.Parse(e.Matrice(i, 6))
         m_db.Modello.Dati.StrMv1RR(i) = Double.Parse(e.Matrice(i, 7))
         m_db.Modello.Dati.StrMv1CR(i) = Double.Parse(e.Matrice(i, 8))
         m_db.Modello.Dati.StrMv2cr(i) = Double.Parse(e.Matrice(i, 9))
         m_db.Modello.Dati.StrMv2cc(i) = Double.Parse(e.Matrice(i, 10))
      Next
      m_db.Modello.Dati.ControllaOgniDatoInserito = True
      ' aggiorna la griglia
      m_evoff = True
      CtrlAggiorna()
      DisAggiorna(True)
      m_evoff = False
   End Sub

   Private Sub c_stra_ISGriSelectedIndexChanged(ByVal sender As Object, ByVal e As CtrGriStringhe.ISGriSelectedIndexChangedEventArgs) Handles c_stra.ISGriSelectedIndexChanged
      If m_evoff Then Exit Sub
      ' aggiorna la griglia
      m_evoff = True
      CtrlAggiorna()
      DisAggiorna(False)
      m_evoff = False
   End Sub

   Private Sub c_fal_att_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_fal_att.CheckedChanged
      If m_evoff Then Exit Sub
      'cambiati i dati
      m_db.Modello.Dati.FaldaAttiva = c_fal_att.Checked
      ' invalida la griglia
      DisAggiorna(False)
   End Sub

   Private Sub c_fal_z0_ISNumTextChanging(ByVal sender As Object, ByVal e As CtrNumero.ISNumTextChangingEventArgs) Handles c_fal_z0.ISNumTextChanging
      If m_evoff Then Exit Sub
      ' modifica il dato
      Try
         m_db.Modello.Dati.FaldaZ0 = e.ValoreNuovo
         ' The edit is accepted only after the model setter succeeds; a throwing setter skips this
         ' line.
         e.ConsentiModifica = True
      Catch ex As Exception
         ' non la modifica
      End Try
   End Sub

   Private Sub c_fal_z0_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_fal_z0.ISNumTextChanged
      'invalida la griglia
      DisAggiorna(False)
   End Sub

   Private Sub c_fal_gw_ISNumTextChanging(ByVal sender As Object, ByVal e As CtrNumero.ISNumTextChangingEventArgs) Handles c_fal_gw.ISNumTextChanging
      If m_evoff Then Exit Sub
      ' modifica il dato
      Try
         m_db.Modello.Dati.FaldaGw = e.ValoreNuovo
         e.ConsentiModifica = True
      Catch ex As Exception
         ' non la modifica
      End Try
   End Sub

   Private Sub c_fal_gw_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_fal_gw.ISNumTextChanged
      'invalida la griglia
      DisAggiorna(False)
   End Sub

   Private Sub c_car_agg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_car_agg.Click
      ' aggiunge un carico
      Try
         ' aggiunge il carico
         m_db.Modello.Dati.CarAggiungi(0.0)
      Catch ex As Exception
         MessageBox.Show(ex.Message, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
      End Try
      ' aggiorna la griglia
      m_evoff = True
      CtrlAggiorna()
      DisAggiorna(False)
      m_evoff = False
   End Sub

   Private Sub c_car_eli_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_car_eli.Click
      Dim ir As Integer
      ' determina il numero di riga e se non valido elimina l'ultima
      ir = c_car.GriSelRig
      ' Unlike layers there is no minimum; with zero loads ir becomes -1 and nothing is deleted.
      If ir < 0 OrElse ir >= m_db.Modello.Dati.CarNumero Then
         ir = m_db.Modello.Dati.CarNumero - 1
      End If
      ' elimina il carico corrente
      If ir >= 0 Then
         Try
            m_db.Modello.Dati.CarElimina(ir)
         Catch ex As Exception
            MessageBox.Show(ex.Message, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
         End Try
         ' aggiorna la griglia
         m_evoff = True
         CtrlAggiorna()
         DisAggiorna(False)
         m_evoff = False
      End If
   End Sub

   Private Sub c_car_svu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_car_svu.Click
      ' se non ce ne sono non elimina
      If m_db.Modello.Dati.CarNumero <= 0 Then Exit Sub
      Try
         ' svuota tutti i carichi
         m_db.Modello.Dati.CarNumero = 0
      Catch ex As Exception
         MessageBox.Show(ex.Message, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
      End Try
      ' aggiorna la griglia
      m_evoff = True
      CtrlAggiorna()
      DisAggiorna(False)
      m_evoff = False
   End Sub

   Private Sub c_car_ISGriTextChanging(ByVal sender As Object, ByVal e As CtrGriStringhe.ISGriTextChangingEventArgs) Handles c_car.ISGriTextChanging
      If m_evoff Then Exit Sub
      ' cambiati i dati
      Select Case e.ICol
         Case 0
            ' nome  -----------------------------------------------------------------------
            Try
               m_db.Modello.Dati.CarNome(e.IRig) = e.ValoreStringaNuovo
            Catch ex As Exception
               ' niente modifica ai dati
               e.ConsentiModifica = False
            End Try
         Case 1
            ' valore
            Try
               m_db.Modello.Dati.CarValore(e.IRig) = e.ValoreNumeroNuovo
            Catch ex As Exception
               ' niente modifica ai dati
               e.ConsentiModifica = False
            End Try
      End Select
   End Sub

   Private Sub c_car_ISGriTextChanged(ByVal sender As Object, ByVal e As CtrGriStringhe.ISGriIndexEventArgs) Handles c_car.ISGriTextChanged
      ' aggiorna la griglia
      DisAggiorna(False)
   End Sub

   Private Sub c_car_ISGriSelectedIndexChanged(ByVal sender As Object, ByVal e As CtrGriStringhe.ISGriSelectedIndexChangedEventArgs) Handles c_car.ISGriSelectedIndexChanged
      If m_evoff Then Exit Sub
      ' aggiorna la griglia
      m_evoff = True
      ' Changing the selected row refills the dependent controls under the guard, so their events
      ' do not write into the model.
      CtrlAggiorna()
      DisAggiorna(False)
      m_evoff = False
   End Sub

   Private Sub c_car_ISGriRegionPasted(ByVal sender As Object, ByVal e As CtrGriStringhe.ISGriSelectionEventArgs) Handles c_car.ISGriRegionPasted
      ' aggiorna la griglia
      DisAggiorna(False)
   End Sub

   Private Sub c_car_ISGriPaste(sender As Object, e As CtrGriStringhe.ISGriClipboardEventArgs) Handles c_car.ISGriPaste
      If m_evoff Then Exit Sub
      ' controlla i valori numerici prima di modificare il modello
      Dim tmp As Double
      For i As Integer = 0 To e.NumRig - 1
         If Not Double.TryParse(e.Matrice(i, 1), tmp) Then
            MessageBox.Show("Valore numerico non valido: " & e.Matrice(i, 1), g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
         End If
      Next
      ' cambiati i dati
      m_db.Modello.Dati.ControllaOgniDatoInserito = False
      ' Same bulk write as the layer paste: count first, then name in column 0 and value in column
      ' 1 for each row.
      m_db.Modello.Dati.CarNumero = e.NumRig
      For i As Integer = 0 To e.NumRig - 1
         m_db.Modello.Dati.CarNome(i) = e.Matrice(i, 0)
         m_db.Modello.Dati.CarValore(i) = Double.Parse(e.Matrice(i, 1))
      Next
      m_db.Modello.Dati.ControllaOgniDatoInserito = True
      ' aggiorna la griglia
      m_evoff = True
      CtrlAggiorna()
      DisAggiorna(True)
      m_evoff = False
   End Sub

   Private Sub c_car_tc0_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_car_tc0.CheckedChanged
      If m_evoff Then Exit Sub
      ' Unchecking the other radio button also raises CheckedChanged, so only the button that
      ' became checked writes the load shape.
      If c_car_tc0.Checked Then
         ' cambiati i dati
         m_db.Modello.Dati.CarTipo = G2d.Forma.Punto
         ' invalida la griglia
         DisAggiorna(False)
      End If
   End Sub

   Private Sub c_car_tc1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_car_tc1.CheckedChanged
      If m_evoff Then Exit Sub
      If c_car_tc1.Checked Then
         ' cambiati i dati
         m_db.Modello.Dati.CarTipo = G2d.Forma.LineaSegmento
         ' invalida la griglia
         DisAggiorna(False)
      End If
   End Sub

   Private Sub c_car_z_ISNumTextChanging(ByVal sender As Object, ByVal e As CtrNumero.ISNumTextChangingEventArgs) Handles c_car_z.ISNumTextChanging
      If m_evoff Then Exit Sub
      ' modifica il dato
      Try
         m_db.Modello.Dati.CarQuota = e.ValoreNuovo
         e.ConsentiModifica = True
      Catch ex As Exception
         ' non la modifica
      End Try
   End Sub

   Private Sub c_car_z_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_car_z.ISNumTextChanged
      'invalida la griglia
      DisAggiorna(False)
   End Sub

   Private Sub c_car_bx_ISNumTextChanging(ByVal sender As Object, ByVal e As CtrNumero.ISNumTextChangingEventArgs) Handles c_car_bx.ISNumTextChanging
      If m_evoff Then Exit Sub
      ' modifica il dato
      Try
         m_db.Modello.Dati.CarRettLatoX = e.ValoreNuovo
         e.ConsentiModifica = True
      Catch ex As Exception
         ' non la modifica
      End Try
   End Sub

   Private Sub c_car_bx_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_car_bx.ISNumTextChanged
      'invalida la griglia
      DisAggiorna(False)
   End Sub

   Private Sub c_car_hy_ISNumTextChanging(ByVal sender As Object, ByVal e As CtrNumero.ISNumTextChangingEventArgs) Handles c_car_hy.ISNumTextChanging
      If m_evoff Then Exit Sub
      ' modifica il dato
      Try
         m_db.Modello.Dati.CarRettLatoY = e.ValoreNuovo
         e.ConsentiModifica = True
      Catch ex As Exception
         ' non la modifica
      End Try
   End Sub

   Private Sub c_car_hy_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_car_hy.ISNumTextChanged
      'invalida la griglia
      DisAggiorna(False)
   End Sub

   Private Sub c_car_r_ISNumTextChanging(ByVal sender As Object, ByVal e As CtrNumero.ISNumTextChangingEventArgs) Handles c_car_r.ISNumTextChanging
      If m_evoff Then Exit Sub
      ' modifica il dato
      Try
         m_db.Modello.Dati.CarCircRaggio = e.ValoreNuovo
         e.ConsentiModifica = True
      Catch ex As Exception
         ' non la modifica
      End Try
   End Sub

   Private Sub c_car_r_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_car_r.ISNumTextChanged
      'invalida la griglia
      DisAggiorna(False)
   End Sub

   Private Sub c_mvMCalc0_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_mvMCalc0.CheckedChanged
      If m_evoff Then Exit Sub
      ' Only the checked state writes the method, so the sibling button's unchecking does not
      ' write too.
      If c_mvMCalc0.Checked Then
         ' cambiati i dati
         m_db.Modello.Dati.MetCalc = ModCedoEdo.ModMetodo.Calcolo
         ' invalida la griglia
         DisAggiorna(False)
      End If
   End Sub


End Class
