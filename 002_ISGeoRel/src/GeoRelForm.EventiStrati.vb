' Handles the events for the form's CAD tab and view, the embedded browser, the SPT and CPT
' correlation grids, the layer grid and the layer commands. Each handler turns a user action into
' a call on m_db.Modello.Dati, g_dp or a dialog. It then refreshes with the same sequence: set
' m_evoff, call CtrlAggiorna, call DisAggiorna, clear m_evoff. m_evoff is the shared guard: most
' handlers return at once while it is True, so events raised during a refresh do not write into
' the model or start another refresh. Grid edits take two steps: TextChanging writes the value
' into the model and refuses the edit if that throws, then TextChanged refreshes the form.
Imports OmniaIS
Imports OmniaIS.Geo

Partial Public Class GeoRelForm
    Inherits System.Windows.Forms.Form

    'Tab Cad ATTIVATA
    Private Sub c_tabcad_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_tabcad.Click
        ' Ignored while a refresh is running, so a tab change caused by the refresh does not
        ' toggle the panels again.
        If m_evoff Then Exit Sub

        ' Passes True only when the CAD tab is the selected one, and False for any other tab.
        CtrAttivaPannelli(c_tabcad.SelectedTab Is c_tabcad_cad)
        DisAggiorna(False)
    End Sub

    'MOUSE CLICK SU CAD
    Private Sub c_cad_ISCadMouseClick(sender As System.Object, e As OmniaIS.CtrMiniCad.ISCadMouseEventArgs) Handles c_cad.ISCadMouseClick
        ' The click reaches the command object only when its Numero is above zero; otherwise it is
        ' dropped.
        If m_evoff Then Exit Sub

        ' With Numero at zero there is nothing to receive the click, so it is not forwarded.
        If c_cmd_coda.Numero > 0 Then c_cmd_coda.DatiCadMouseClick(sender, e)
    End Sub

    'MOUSE MOVE SU CAD
    Private Sub c_cad_ISCadMouseMove(sender As System.Object, e As OmniaIS.CtrMiniCad.ISCadMouseEventArgs) Handles c_cad.ISCadMouseMove
        ' Runs before the m_evoff check, so the status bar keeps tracking the cursor during a
        ' refresh; for example, x = 12.345 and y = 3 show as 12.35;3.00, formatted with the
        ' current culture.
        c_status_mouse.Text = String.Format("{0:N2}", e.TrappolaPuntoReale.x) & ";" & String.Format("{0:N2}", e.TrappolaPuntoReale.y)

        If m_evoff Then Exit Sub

        ' Unlike the click handler, the move is always forwarded with no check on Numero.
        c_cmd_coda.DatiCadMouseMove(sender, e)
    End Sub

    ''' <summary>
    ''' Runs after every page load, so once a page is shown, link clicks and dropped files cannot
    ''' replace it.
    ''' </summary>
    Private Sub c_web_DocumentCompleted(sender As System.Object, e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles c_web.DocumentCompleted
        'disabilito il browser incorporato
        c_web.AllowNavigation = False
        c_web.AllowWebBrowserDrop = False
    End Sub

    'SPT Cella * mouse click
    Private Sub c_metspt_ISGriMouseClick(ByVal sender As System.Object, ByVal e As OmniaIS.CtrGriStringhe.ISGriMouseClickEventArgs) Handles c_metspt.ISGriMouseClick
        ' Even columns select which correlation to edit: 2 calls the Dr method, 4 Fi, 6 Su and 8
        ' Vs; a click on any other column changes nothing but still refreshes.
        Select Case e.ICol
            Case 2
                CtrlModificaCorrelazioniSptDr(e.IRig)
            Case 4
                CtrlModificaCorrelazioniSptFi(e.IRig)
            Case 6
                CtrlModificaCorrelazioniSptSu(e.IRig)
            Case 8
                CtrlModificaCorrelazioniSptVs(e.IRig)
        End Select

        ' The refresh runs whatever column was clicked, with events off so grid events raised by
        ' CtrlAggiorna are ignored.
        m_evoff = True

        CtrlAggiorna()
        DisAggiorna(False)

        m_evoff = False
    End Sub

    'SPT Cella * mouse doppio click
    Private Sub c_metspt_ISGriMouseDoubleClick(ByVal sender As System.Object, ByVal e As OmniaIS.CtrGriStringhe.ISGriMouseDoubleClickEventArgs) Handles c_metspt.ISGriMouseDoubleClick
        ' Same mapping and refresh as the single click, so a double click runs the edit method a
        ' second time after the click event.
        Select Case e.ICol
            Case 2
                CtrlModificaCorrelazioniSptDr(e.IRig)
            Case 4
                CtrlModificaCorrelazioniSptFi(e.IRig)
            Case 6
                CtrlModificaCorrelazioniSptSu(e.IRig)
            Case 8
                CtrlModificaCorrelazioniSptVs(e.IRig)
        End Select

        m_evoff = True

        CtrlAggiorna()
        DisAggiorna(False)

        m_evoff = False
    End Sub

    'SPT User Paint
    Private Sub c_metspt_ISGriUserPaint(ByVal sender As Object, ByVal e As OmniaIS.CtrGriStringhe.ISGriUserPaintEventArgs) Handles c_metspt.ISGriUserPaint
        ' While a refresh is running nothing is drawn, not even the cell state.
        If m_evoff Then Exit Sub

        ' Columns with no case below keep this empty text, so DisegnaTesto draws nothing for them
        ' before the state is drawn.
        Dim Testo As String = String.Empty
        Select Case e.ICol
            Case 2
                ' Even columns show a name from the model for the row: column 2 uses Calcolato, 4
                ' Qmax, 6 Mean and 8 Operativo, the same order as the active-flag columns 1, 3, 5
                ' and 7.
                Testo = m_db.Modello.Dati.IntNomiSpt(e.IRig, Parametro.Calcolato)
            Case 4
                Testo = m_db.Modello.Dati.IntNomiSpt(e.IRig, Parametro.Qmax)
            Case 6
                Testo = m_db.Modello.Dati.IntNomiSpt(e.IRig, Parametro.Mean)
            Case 8
                Testo = m_db.Modello.Dati.IntNomiSpt(e.IRig, Parametro.Operativo)
        End Select
        e.DisegnaTesto(Testo, Brushes.Black)
        e.DisegnaStato()
    End Sub

    'SPT Text Changing
    Private Sub c_metspt_ISGriTextChanging(ByVal sender As System.Object, ByVal e As OmniaIS.CtrGriStringhe.ISGriTextChangingEventArgs) Handles c_metspt.ISGriTextChanging
        ' Odd columns 1, 3, 5 and 7 are the active flags for Calcolato, Qmax, Mean and Operativo.
        ' A value the model rejects is refused with no message, so the model and the grid keep their
        ' previous flag.
        If m_evoff Then Exit Sub

        ' Columns with no case here leave ConsentiModifica untouched.
        Select Case e.ICol
            Case 1
                Try
                    m_db.Modello.Dati.IntSptAttivo(e.IRig, Parametro.Calcolato) = e.ValoreBooleanoNuovo
                Catch ex As Exception
                    e.ConsentiModifica = False
                End Try
            Case 3
                Try
                    m_db.Modello.Dati.IntSptAttivo(e.IRig, Parametro.Qmax) = e.ValoreBooleanoNuovo
                Catch ex As Exception
                    e.ConsentiModifica = False
                End Try
            Case 5
                Try
                    m_db.Modello.Dati.IntSptAttivo(e.IRig, Parametro.Mean) = e.ValoreBooleanoNuovo
                Catch ex As Exception
                    e.ConsentiModifica = False
                End Try
            Case 7
                Try
                    m_db.Modello.Dati.IntSptAttivo(e.IRig, Parametro.Operativo) = e.ValoreBooleanoNuovo
                Catch ex As Exception
                    e.ConsentiModifica = False
                End Try
        End Select
    End Sub

    'SPT Text Changed
    Private Sub c_metspt_ISGriTextChanged(ByVal sender As Object, ByVal e As OmniaIS.CtrGriStringhe.ISGriIndexEventArgs) Handles c_metspt.ISGriTextChanged
        ' Called after the grid accepted the change, so the model already holds the new flag and
        ' only the display needs rebuilding.
        If m_evoff Then Exit Sub

        m_evoff = True

        CtrlAggiorna()
        DisAggiorna(False)

        m_evoff = False
    End Sub

    'SPT Wizard
    Private Sub c_metspt_wiz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_metspt_wiz.Click
        ' An error from the wizard is shown, and the refresh below still runs, so the form shows
        ' the model as it is after the call.
        Try
            CtrlWizardCorrelazioniSpt()
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message, g_dp.TitoloProg, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
        End Try

        ' Runs after the message box is closed, whether or not the wizard threw.
        m_evoff = True

        CtrlAggiorna()
        DisAggiorna(False)

        m_evoff = False
    End Sub

    'CPT Cella * mouse click
    Private Sub c_metcpt_ISGriMouseClick(ByVal sender As System.Object, ByVal e As OmniaIS.CtrGriStringhe.ISGriMouseClickEventArgs) Handles c_metcpt.ISGriMouseClick
        ' Same column layout as the SPT grid: 2 Dr, 4 Fi, 6 Su, 8 Vs, with the refresh running for
        ' any column.
        Select Case e.ICol
            Case 2
                CtrlModificaCorrelazioniCptDr(e.IRig)
            Case 4
                CtrlModificaCorrelazioniCptFi(e.IRig)
            Case 6
                CtrlModificaCorrelazioniCptSu(e.IRig)
            Case 8
                CtrlModificaCorrelazioniCptVs(e.IRig)
        End Select

        ' Events stay off during the refresh so it cannot raise these handlers again.
        m_evoff = True

        CtrlAggiorna()
        DisAggiorna(False)

        m_evoff = False
    End Sub

    'CPT Cella * mouse doppio click
    Private Sub c_metcpt_ISGriMouseDoubleClick(ByVal sender As System.Object, ByVal e As OmniaIS.CtrGriStringhe.ISGriMouseDoubleClickEventArgs) Handles c_metcpt.ISGriMouseDoubleClick
        ' Same mapping and refresh as the single click on this grid.
        Select Case e.ICol
            Case 2
                CtrlModificaCorrelazioniCptDr(e.IRig)
            Case 4
                CtrlModificaCorrelazioniCptFi(e.IRig)
            Case 6
                CtrlModificaCorrelazioniCptSu(e.IRig)
            Case 8
                CtrlModificaCorrelazioniCptVs(e.IRig)
        End Select

        m_evoff = True

        CtrlAggiorna()
        DisAggiorna(False)

        m_evoff = False
    End Sub

    'CPT User Paint
    Private Sub c_metcpt_ISGriUserPaint(ByVal sender As Object, ByVal e As OmniaIS.CtrGriStringhe.ISGriUserPaintEventArgs) Handles c_metcpt.ISGriUserPaint
        ' No drawing at all while a refresh is running.
        If m_evoff Then Exit Sub

        ' Columns 2, 4, 6 and 8 show names for Calcolato, Qmax, Mean and Operativo; other columns
        ' get empty text.
        Dim Testo As String = String.Empty
        Select Case e.ICol
            Case 2
                Testo = m_db.Modello.Dati.IntNomiCpt(e.IRig, Parametro.Calcolato)
            Case 4
                Testo = m_db.Modello.Dati.IntNomiCpt(e.IRig, Parametro.Qmax)
            Case 6
                Testo = m_db.Modello.Dati.IntNomiCpt(e.IRig, Parametro.Mean)
            Case 8
                Testo = m_db.Modello.Dati.IntNomiCpt(e.IRig, Parametro.Operativo)
        End Select
        e.DisegnaTesto(Testo, Brushes.Black)
        e.DisegnaStato()
    End Sub

    'CPT Text Changing
    Private Sub c_metcpt_ISGriTextChanging(ByVal sender As System.Object, ByVal e As OmniaIS.CtrGriStringhe.ISGriTextChangingEventArgs) Handles c_metcpt.ISGriTextChanging
        ' Columns 1, 3, 5 and 7 are the active flags for Calcolato, Qmax, Mean and Operativo; an
        ' exception from the model refuses the edit without a message.
        If m_evoff Then Exit Sub

        ' Columns with no case here leave ConsentiModifica untouched.
        Select Case e.ICol
            Case 1
                Try
                    m_db.Modello.Dati.IntCptAttivo(e.IRig, Parametro.Calcolato) = e.ValoreBooleanoNuovo
                Catch ex As Exception
                    e.ConsentiModifica = False
                End Try
            Case 3
                Try
                    m_db.Modello.Dati.IntCptAttivo(e.IRig, Parametro.Qmax) = e.ValoreBooleanoNuovo
                Catch ex As Exception
                    e.ConsentiModifica = False
                End Try
            Case 5
                Try
                    m_db.Modello.Dati.IntCptAttivo(e.IRig, Parametro.Mean) = e.ValoreBooleanoNuovo
                Catch ex As Exception
                    e.ConsentiModifica = False
                End Try
            Case 7
                Try
                    m_db.Modello.Dati.IntCptAttivo(e.IRig, Parametro.Operativo) = e.ValoreBooleanoNuovo
                Catch ex As Exception
                    e.ConsentiModifica = False
                End Try
        End Select
    End Sub

    'CPT Text Changed
    Private Sub c_metcpt_ISGriTextChanged(ByVal sender As Object, ByVal e As OmniaIS.CtrGriStringhe.ISGriIndexEventArgs) Handles c_metcpt.ISGriTextChanged
        ' Refresh only; the value was already written during TextChanging.
        If m_evoff Then Exit Sub

        m_evoff = True

        CtrlAggiorna()
        DisAggiorna(False)

        m_evoff = False
    End Sub

    'CPT Wizard
    Private Sub c_metcpt_wiz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_metcpt_wiz.Click
        ' Errors are shown and the refresh still follows, as in the SPT wizard.
        Try
            CtrlWizardCorrelazioniCpt()
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message, g_dp.TitoloProg, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
        End Try

        m_evoff = True

        CtrlAggiorna()
        DisAggiorna(False)

        m_evoff = False
    End Sub

    'COMANDO Strato Aggiungi
    Private Sub c_str_agg_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_str_agg.Click
        ' A failure is shown, and the grid is refreshed either way.
        Try
            m_db.Modello.Dati.StrAggiungi()
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message, g_dp.TitoloProg, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
        End Try

        m_evoff = True

        CtrlAggiorna()
        DisAggiorna(False)

        m_evoff = False
    End Sub

    'COMANDO Strato Cancella
    Private Sub c_str_eli_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_str_eli.Click
        ' At least one layer always remains: with one layer or none, the command does nothing.
        If m_db.Modello.Dati.StrNumero < 2 Then Exit Sub

        ' Picks the selected row; with no valid selection the last layer goes instead, for example
        ' with 3 layers and GriSelRig = -1, r becomes 2.
        Dim r As Integer = c_stra.GriSelRig
        If r < 0 OrElse r >= m_db.Modello.Dati.StrNumero Then r = m_db.Modello.Dati.StrNumero - 1

        If r >= 0 Then
            Try
                ' A failing delete is reported, and the refresh below still runs.
                m_db.Modello.Dati.StrElimina(r)
            Catch ex As Exception
                System.Windows.Forms.MessageBox.Show(ex.Message, g_dp.TitoloProg, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
            End Try

            ' The refresh runs only when a layer was deleted or the delete failed, never on the
            ' early exit above.
            m_evoff = True

            CtrlAggiorna()
            DisAggiorna(False)

            m_evoff = False
        End If
    End Sub

    'COMANDO Strato Svuota
    Private Sub c_str_svu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_str_svu.Click
        ' The model call and the refresh both run, even when the call throws.
        Try
            m_db.Modello.Dati.StrSvuota()
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message, g_dp.TitoloProg, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
        End Try

        m_evoff = True

        CtrlAggiorna()
        DisAggiorna(False)

        m_evoff = False
    End Sub

    'COMANDO Stratigrafia Importa
    Private Sub c_str_imp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_str_imp.Click
        Try
            ' The user picks a stored stratigraphy; Nothing means the choice was cancelled.
            Dim c As CtlStratigrafia = g_dp.CtlStratigrafiaScegliLocale()
            ' Exit Sub inside the Try skips the refresh below as well, so a cancelled import
            ' leaves the form untouched.
            If c Is Nothing Then Exit Sub

            ' The overload that takes an argument loads the chosen stratigraphy into the model's
            ' layers.
            m_db.Modello.Dati.StrCopiaDatiCtl(c)
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message, g_dp.TitoloProg, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
        End Try

        m_evoff = True

        CtrlAggiorna()
        DisAggiorna(False)

        m_evoff = False
    End Sub
    'COMANDO Stratigrafia Esporta
    Private Sub c_str_esp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_str_esp.Click
        Try
            ' The overload with no argument builds a stratigraphy from the model, which is handed
            ' to g_dp to store; the model does not change, so no refresh follows.
            Dim c As CtlStratigrafia = m_db.Modello.Dati.StrCopiaDatiCtl()
            If c Is Nothing Then Exit Sub

            g_dp.CtlStratigrafiaAggiungiLocale(c)
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message, g_dp.TitoloProg, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
        End Try
    End Sub

    'Strato * Grid text changing 
    Private Sub c_stra_ISGriTextChanging(ByVal sender As System.Object, ByVal e As OmniaIS.CtrGriStringhe.ISGriTextChangingEventArgs) Handles c_stra.ISGriTextChanging
        ' Ignored during a refresh, so values written into the grid by the refresh are not sent
        ' back to the model.
        If m_evoff Then Exit Sub

        ' Column 1 is missing here because the soil type is edited through a dialog, not as text.
        ' A value the model rejects is refused with no message.
        Select Case e.ICol
            ' String columns 0 and 8 use the text value; columns 2 to 7 use the numeric value; the
            ' same layout is read by the paste handler.
            Case 0
                Try
                    m_db.Modello.Dati.StrNome(e.IRig) = e.ValoreStringaNuovo
                Catch ex As Exception
                    e.ConsentiModifica = False
                End Try
            Case 2
                Try
                    m_db.Modello.Dati.StrZ0(e.IRig) = e.ValoreNumeroNuovo
                Catch ex As Exception
                    e.ConsentiModifica = False
                End Try
            Case 3
                Try
                    m_db.Modello.Dati.StrZ1(e.IRig) = e.ValoreNumeroNuovo
                Catch ex As Exception
                    e.ConsentiModifica = False
                End Try
            Case 4
                Try
                    m_db.Modello.Dati.StrGd(e.IRig) = e.ValoreNumeroNuovo
                Catch ex As Exception
                    e.ConsentiModifica = False
                End Try
            Case 5
                Try
                    m_db.Modello.Dati.StrGt(e.IRig) = e.ValoreNumeroNuovo
                Catch ex As Exception
                    e.ConsentiModifica = False
                End Try
            Case 6
                Try
                    m_db.Modello.Dati.StrOCR(e.IRig) = e.ValoreNumeroNuovo
                Catch ex As Exception
                    e.ConsentiModifica = False
                End Try
            Case 7
                Try
                    m_db.Modello.Dati.StrD50(e.IRig) = e.ValoreNumeroNuovo
                Catch ex As Exception
                    e.ConsentiModifica = False
                End Try
            Case 8
                Try
                    m_db.Modello.Dati.StrDescrizione(e.IRig) = e.ValoreStringaNuovo
                Catch ex As Exception
                    e.ConsentiModifica = False
                End Try
        End Select
    End Sub

    'Strato * Grid text changed 
    Private Sub c_stra_ISGriTextChanged(ByVal sender As System.Object, ByVal e As OmniaIS.CtrGriStringhe.ISGriIndexEventArgs) Handles c_stra.ISGriTextChanged
        ' The model already holds the new value from TextChanging; this only rebuilds the form and
        ' the drawing.
        If m_evoff Then Exit Sub

        m_evoff = True

        CtrlAggiorna()
        DisAggiorna(False)

        m_evoff = False
    End Sub

    'Strato * Grid mouse clicked
    Private Sub c_stra_ISGriMouseClick(ByVal sender As System.Object, ByVal e As OmniaIS.CtrGriStringhe.ISGriMouseClickEventArgs) Handles c_stra.ISGriMouseClick
        ' Column 1 opens the soil-type dialog; other columns only trigger the refresh below.
        Select Case e.ICol
            Case 1
                Try
                    ' The dialog starts from the row's current type and both classes, and Using
                    ' disposes it however it is closed.
                    Using d As New DlgTipoTerreno
                        d.TerTipo = m_db.Modello.Dati.StrTipo(e.IRig)
                        d.TerClasseTerreno = m_db.Modello.Dati.StrClasseTerreno(e.IRig)
                        d.TerClasseRoccia = m_db.Modello.Dati.StrClasseRoccia(e.IRig)
                        ' The model is written only on OK; cancelling leaves all three values as
                        ' they were.
                        If d.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                            m_db.Modello.Dati.StrTipo(e.IRig) = d.TerTipo
                            m_db.Modello.Dati.StrClasseTerreno(e.IRig) = d.TerClasseTerreno
                            m_db.Modello.Dati.StrClasseRoccia(e.IRig) = d.TerClasseRoccia
                        End If
                    End Using
                Catch ex As Exception
                    ' An error from the dialog or from the model setters is shown, and the refresh
                    ' still runs.
                    System.Windows.Forms.MessageBox.Show(ex.Message, g_dp.TitoloProg, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
                End Try
        End Select

        ' The refresh runs for every column, whether or not anything changed.
        m_evoff = True

        CtrlAggiorna()
        DisAggiorna(False)

        m_evoff = False
    End Sub

    'Strato * Grid mouse double-clicked 
    Private Sub c_stra_ISGriMouseDoubleClick(ByVal sender As System.Object, ByVal e As OmniaIS.CtrGriStringhe.ISGriMouseDoubleClickEventArgs) Handles c_stra.ISGriMouseDoubleClick
        ' Same as the single click: column 1 opens the soil-type dialog, which writes back only on
        ' OK.
        Select Case e.ICol
            Case 1
                Try
                    Using d As New DlgTipoTerreno
                        d.TerTipo = m_db.Modello.Dati.StrTipo(e.IRig)
                        d.TerClasseTerreno = m_db.Modello.Dati.StrClasseTerreno(e.IRig)
                        d.TerClasseRoccia = m_db.Modello.Dati.StrClasseRoccia(e.IRig)
                        If d.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                            m_db.Modello.Dati.StrTipo(e.IRig) = d.TerTipo
                            m_db.Modello.Dati.StrClasseTerreno(e.IRig) = d.TerClasseTerreno
                            m_db.Modello.Dati.StrClasseRoccia(e.IRig) = d.TerClasseRoccia
                        End If
                    End Using
                Catch ex As Exception
                    System.Windows.Forms.MessageBox.Show(ex.Message, g_dp.TitoloProg, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
                End Try
        End Select

        ' The refresh runs for every column.
        m_evoff = True

        CtrlAggiorna()
        DisAggiorna(False)

        m_evoff = False
    End Sub

    'Strato * Grid user paint 
    Private Sub c_stra_ISGriUserPaint(ByVal sender As Object, ByVal e As OmniaIS.CtrGriStringhe.ISGriUserPaintEventArgs) Handles c_stra.ISGriUserPaint
        ' Nothing is drawn while a refresh is running.
        If m_evoff Then Exit Sub

        ' Only column 1 gets text here; other columns, and any type other than Terreno or Roccia,
        ' keep the empty text.
        Dim StrTesto As String = String.Empty
        Select Case e.ICol
            Case 1
                ' The label depends on the layer type: Terreno shows the soil class category, and
                ' Roccia shows the rock class strength description, called with False.
                Select Case m_db.Modello.Dati.StrTipo(e.IRig)
                    Case TipoTerreno.Terreno
                        StrTesto = GeoClasseTerreno.DescrizioneCategoria(m_db.Modello.Dati.StrClasseTerreno(e.IRig).Categoria)
                    Case TipoTerreno.Roccia
                        StrTesto = GeoClasseRoccia.DescrizioneClasseResistenza(m_db.Modello.Dati.StrClasseRoccia(e.IRig).ClasseResistenza, False)
                End Select
        End Select
        e.DisegnaTesto(StrTesto, Brushes.Black)
        e.DisegnaStato()
    End Sub

    'Strato * Grid region pasted
    Private Sub c_stra_ISGriRegionPasted(ByVal sender As System.Object, ByVal e As OmniaIS.CtrGriStringhe.ISGriSelectionEventArgs) Handles c_stra.ISGriRegionPasted
        ' Altri dati sulla tabella
        DisAggiorna(False)
    End Sub

    'Strato * Grid paste  
    Private Sub c_stra_ISGriPaste(ByVal sender As System.Object, ByVal e As OmniaIS.CtrGriStringhe.ISGriClipboardEventArgs) Handles c_stra.ISGriPaste
        ' A paste that arrives during a refresh is ignored.
        If m_evoff Then Exit Sub

        ' In demo mode the paste is refused with a warning, before the model is touched.
        If g_dp.DemoAttiva Then
            System.Windows.Forms.MessageBox.Show("Operazione non consentita in modalità DEMO", g_dp.TitoloProg, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Per-value checking is turned off while rows are written one field at a time, and turned
        ' back on when writing ends or fails.
        m_db.Modello.Dati.ControllaOgniDatoInserito = False
        ' If parsing fails, the message is shown and the table still has its old layers and count.
        Try
            ' Every number is read before anything changes, so a cell that is not a number leaves the
            ' table as it was.
            For r As Integer = 0 To e.NumRig - 1
                ' Only columns 2 to 7 are parsed; 0 and 8 are text, and column 1 (the type) is
                ' neither read nor written.
                For c As Integer = 2 To 7
                    ' The parsed value is discarded; the call only raises FormatException early,
                    ' using the current culture.
                    Double.Parse(e.Matrice(r, c))
                Next
            Next
            ' The layer count becomes the number of pasted rows, so pasting 4 rows gives exactly 4
            ' layers, whatever the count was before; pasting no rows sets it to 0.
            m_db.Modello.Dati.StrNumero = e.NumRig
            ' A setter that throws partway leaves the rows before it already written, and the
            ' message box reports the error.
            For r As Integer = 0 To e.NumRig - 1
                m_db.Modello.Dati.StrNome(r) = e.Matrice(r, 0)
                m_db.Modello.Dati.StrZ0(r) = Double.Parse(e.Matrice(r, 2))
                m_db.Modello.Dati.StrZ1(r) = Double.Parse(e.Matrice(r, 3))
                m_db.Modello.Dati.StrGd(r) = Double.Parse(e.Matrice(r, 4))
                m_db.Modello.Dati.StrGt(r) = Double.Parse(e.Matrice(r, 5))
                m_db.Modello.Dati.StrOCR(r) = Double.Parse(e.Matrice(r, 6))
                m_db.Modello.Dati.StrD50(r) = Double.Parse(e.Matrice(r, 7))
                m_db.Modello.Dati.StrDescrizione(r) = e.Matrice(r, 8)
            Next
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message, g_dp.TitoloProg, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
        Finally
            ' Runs on success and on failure, so per-value checking is never left off.
            m_db.Modello.Dati.ControllaOgniDatoInserito = True
        End Try

        ' The refresh runs after both success and failure, so the grid shows whatever the model
        ' now holds.
        m_evoff = True

        CtrlAggiorna()
        ' The only DisAggiorna call in this file that passes True.
        DisAggiorna(True)

        m_evoff = False
    End Sub

End Class
