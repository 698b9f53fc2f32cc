' Handles the editing of three data sets in m_db.Modello.Dati: the rows of the c_fald grid (the
' Fal members), the SPT tests and the CPT tests. Each test has its own list, name box, c_spt_ds or
' c_cpt_ds control and grid of readings. Each handler writes the user's action into the model,
' shows any model exception in an error box, then refreshes through CtrlAggiorna and DisAggiorna.
' The shared m_evoff flag is raised around that refresh, so any handler that tests it and is
' raised during the refresh returns at once without writing to the model. Paste handlers turn
' ControllaOgniDatoInserito off for the bulk write and back on afterward.
Option Strict On

Imports OmniaIS
Imports OmniaIS.ProGeo

Partial Public Class GeoRelForm
    Inherits System.Windows.Forms.Form

#Region "Eventi di FalAgg"
#Region "Falde"
    ''' <summary>
    ''' The model call sits in a Try so a refused add shows its message, but the refresh below still
    ''' runs, keeping the grid in step with the model whether or not a row was added.
    ''' </summary>
    Private Sub c_fal_agg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_fal_agg.Click
        Try
            m_db.Modello.Dati.FalAggiungi()
        Catch ex As Exception
            MessageBox.Show(ex.Message, GeoRel.g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' m_evoff is held True only across CtrlAggiorna and DisAggiorna. Handlers such as
        ' c_fald_ISGriTextChanging return at once while it is set, so cells filled by the refresh
        ' are not written back into the model.
        m_evoff = True
        CtrlAggiorna()
        DisAggiorna(False)
        m_evoff = False
    End Sub

    Private Sub c_fal_eli_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_fal_eli.Click
        ' Falls back to the last row when the grid selection is missing or past the end. With 3
        ' rows and GriSelRig at -1, indice becomes 2. With 0 rows it becomes -1, and nothing is
        ' deleted or refreshed.
        Dim indice As Int32 = c_fald.GriSelRig
        If indice < 0 OrElse indice >= m_db.Modello.Dati.FalNumero Then
            indice = m_db.Modello.Dati.FalNumero - 1
        End If
        If indice >= 0 Then
            Try
                m_db.Modello.Dati.FalElimina(indice)
            Catch ex As Exception
                MessageBox.Show(ex.Message, GeoRel.g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            m_evoff = True
            CtrlAggiorna()
            DisAggiorna(False)
            m_evoff = False
        End If
    End Sub

    Private Sub c_fal_svu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_fal_svu.Click
        Try
            m_db.Modello.Dati.FalSvuota()
        Catch ex As Exception
            MessageBox.Show(ex.Message, GeoRel.g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        m_evoff = True
        CtrlAggiorna()
        DisAggiorna(False)
        m_evoff = False
    End Sub

    ''' <summary>
    ''' Writes each edited cell into the model before the grid accepts it. Any exception from the
    ''' conversion or from a model setter sets ConsentiModifica to False, so the grid keeps the old
    ''' value. Columns 0 to 5 map to FalZ0, FalZ1, FalGw, FalAttiva, FalUsaZp and FalZp in that
    ''' order.
    ''' </summary>
    Private Sub c_fald_ISGriTextChanging(ByVal sender As Object, ByVal e As OmniaIS.CtrGriStringhe.ISGriTextChangingEventArgs) Handles c_fald.ISGriTextChanging
        If m_evoff = True Then Exit Sub
        Dim val As Double
        Select Case e.ICol
            Case 0
                Try
                    val = CDbl(e.ValoreNumeroNuovo)
                    m_db.Modello.Dati.FalZ0(e.IRig) = val
                Catch
                    e.ConsentiModifica = False
                End Try
            Case 1
                Try
                    val = CDbl(e.ValoreNumeroNuovo)
                    m_db.Modello.Dati.FalZ1(e.IRig) = val
                Catch
                    e.ConsentiModifica = False
                End Try
            Case 2
                Try
                    val = CDbl(e.ValoreNumeroNuovo)
                    m_db.Modello.Dati.FalGw(e.IRig) = val
                Catch
                    e.ConsentiModifica = False
                End Try
            Case 3
                Try
                    ' Columns 3 and 4 are choice lists: list index 1 gives True and any other
                    ' index gives False.
                    If e.ValoreElencoStringheNuovo = 1 Then
                        m_db.Modello.Dati.FalAttiva(e.IRig) = True
                    Else
                        m_db.Modello.Dati.FalAttiva(e.IRig) = False
                    End If
                Catch
                    e.ConsentiModifica = False
                End Try
            Case 4
                Try
                    If e.ValoreElencoStringheNuovo = 1 Then
                        m_db.Modello.Dati.FalUsaZp(e.IRig) = True
                    Else
                        m_db.Modello.Dati.FalUsaZp(e.IRig) = False
                    End If
                Catch
                    e.ConsentiModifica = False
                End Try
            Case 5
                Try
                    val = CDbl(e.ValoreNumeroNuovo)
                    m_db.Modello.Dati.FalZp(e.IRig) = val
                Catch
                    e.ConsentiModifica = False
                End Try
        End Select
    End Sub

    ''' <summary>
    ''' After an accepted edit only DisAggiorna runs, because ISGriTextChanging has already written
    ''' the value into the model.
    ''' </summary>
    Private Sub c_fald_ISGriTextChanged(ByVal sender As Object, ByVal e As OmniaIS.CtrGriStringhe.ISGriIndexEventArgs) Handles c_fald.ISGriTextChanged
        DisAggiorna(False)
    End Sub

    Private Sub c_fald_ISGriRegionPasted(ByVal sender As Object, ByVal e As OmniaIS.CtrGriStringhe.ISGriSelectionEventArgs) Handles c_fald.ISGriRegionPasted
        DisAggiorna(False)
    End Sub

    ''' <summary>
    ''' Replaces the whole table with the pasted block. The row count becomes e.NumRig, and every
    ''' row is rewritten from e.Matrice with the columns laid out as in the grid.
    ''' </summary>
    Private Sub c_fald_ISGriPaste(ByVal sender As Object, ByVal e As OmniaIS.CtrGriStringhe.ISGriClipboardEventArgs) Handles c_fald.ISGriPaste
        If m_evoff = True Then Exit Sub
        ' In demo mode the paste is refused before anything is touched, and the refresh at the end
        ' is skipped too.
        If GeoRel.g_dp.DemoAttiva Then
            MessageBox.Show("Operazione non consentita in modalità DEMO", GeoRel.g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' ControllaOgniDatoInserito is turned off for the bulk write. It is turned back on after
        ' the Try block, which is reached both on success and after an error message.
        m_db.Modello.Dati.ControllaOgniDatoInserito = False
        Try
            ' Every number is read before anything changes, so a cell that is not a number leaves the
            ' table as it was.
            For r As Integer = 0 To e.NumRig - 1
                ' Double.Parse follows the current culture, so the system's decimal separator is
                ' expected. Columns 3 and 4 hold text and are not checked in this loop.
                Double.Parse(e.Matrice(r, 0))
                Double.Parse(e.Matrice(r, 1))
                Double.Parse(e.Matrice(r, 2))
                Double.Parse(e.Matrice(r, 5))
            Next
            m_db.Modello.Dati.FalNumero = e.NumRig
            For i As Int32 = 0 To e.NumRig - 1
                m_db.Modello.Dati.FalZ0(i) = Double.Parse(e.Matrice(i, 0))
                m_db.Modello.Dati.FalZ1(i) = Double.Parse(e.Matrice(i, 1))
                m_db.Modello.Dati.FalGw(i) = Double.Parse(e.Matrice(i, 2))
                ' The text is compared with "Si" ignoring case, so "si" or "SI" give True and any
                ' other text gives False.
                If String.Compare(e.Matrice(i, 3), "Si", True) = 0 Then
                    m_db.Modello.Dati.FalAttiva(i) = True
                Else
                    m_db.Modello.Dati.FalAttiva(i) = False
                End If
                If String.Compare(e.Matrice(i, 4), "Si", True) = 0 Then
                    m_db.Modello.Dati.FalUsaZp(i) = True
                Else
                    m_db.Modello.Dati.FalUsaZp(i) = False
                End If
                m_db.Modello.Dati.FalZp(i) = Double.Parse(e.Matrice(i, 5))
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, GeoRel.g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        m_db.Modello.Dati.ControllaOgniDatoInserito = True
        m_evoff = True
        CtrlAggiorna()
        ' After a paste DisAggiorna gets True, where every other handler here passes False.
        DisAggiorna(True)
        m_evoff = False
    End Sub
#End Region
#Region "Prove SPT"
    ''' <summary>
    ''' Changing the selected test refreshes the controls for it. The guard stops a selection change
    ''' made during a refresh from starting another refresh.
    ''' </summary>
    Private Sub c_sptl_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_sptl.SelectedIndexChanged
        If m_evoff = True Then Exit Sub
        m_evoff = True
        CtrlAggiorna()
        DisAggiorna(False)
        m_evoff = False
    End Sub

    ''' <summary>
    ''' The name is written into the model on each keystroke. The refresh then runs under m_evoff,
    ''' so text set on the name box during it does not re-enter this handler.
    ''' </summary>
    Private Sub c_sptl_nome_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_sptl_nome.TextChanged
        If m_evoff = True Then Exit Sub
        Dim indice As Int32 = c_sptl.SelectedIndex
        If indice >= 0 AndAlso indice < m_db.Modello.Dati.SptNumero Then
            m_db.Modello.Dati.SptNome(indice) = c_sptl_nome.Text
            m_evoff = True
            CtrlAggiorna()
            DisAggiorna(False)
            m_evoff = False
        End If
    End Sub

    Private Sub c_sptl_agg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_sptl_agg.Click
        Try
            m_db.Modello.Dati.SptAggiungi()
        Catch ex As Exception
            MessageBox.Show(ex.Message, GeoRel.g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        m_evoff = True
        CtrlAggiorna()
        DisAggiorna(False)
        m_evoff = False
        ' This runs after m_evoff is cleared, so c_sptl_SelectedIndexChanged refreshes again for
        ' the newly selected last test. It runs even when SptAggiungi failed. With an empty list,
        ' Count-1 is -1, which leaves nothing selected.
        c_sptl.SelectedIndex = c_sptl.Items.Count - 1
    End Sub

    ''' <summary>
    ''' With no valid selection the last test is deleted. With no tests indice stays -1, and the
    ''' handler neither deletes nor refreshes.
    ''' </summary>
    Private Sub c_sptl_eli_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_sptl_eli.Click
        Dim indice As Int32 = c_sptl.SelectedIndex
        If indice < 0 OrElse indice >= m_db.Modello.Dati.SptNumero Then
            indice = m_db.Modello.Dati.SptNumero - 1
        End If
        If indice >= 0 Then
            Try
                m_db.Modello.Dati.SptElimina(indice)
            Catch ex As Exception
                MessageBox.Show(ex.Message, GeoRel.g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            m_evoff = True
            CtrlAggiorna()
            DisAggiorna(False)
            m_evoff = False
        End If
    End Sub

    Private Sub c_sptl_svu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_sptl_svu.Click
        Try
            m_db.Modello.Dati.SptSvuota()
        Catch ex As Exception
            MessageBox.Show(ex.Message, GeoRel.g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        m_evoff = True
        CtrlAggiorna()
        DisAggiorna(False)
        m_evoff = False
    End Sub

    ''' <summary>
    ''' Gets one test from CtlProvaSptScegliLocale and passes it to the model as a one-element
    ''' array. When Nothing comes back, Exit Sub inside the Try leaves before the refresh and before
    ''' the last item is selected.
    ''' </summary>
    Private Sub c_sptl_imp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_sptl_imp.Click
        Try
            Dim cdp(0) As CtlProvaSpt
            cdp(0) = GeoRel.g_dp.CtlProvaSptScegliLocale
            If cdp(0) Is Nothing Then Exit Sub
            m_db.Modello.Dati.SptCopiaDatiCtl(cdp)
        Catch ex As Exception
            MessageBox.Show(ex.Message, GeoRel.g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        m_evoff = True
        CtrlAggiorna()
        DisAggiorna(False)
        m_evoff = False
        c_sptl.SelectedIndex = c_sptl.Items.Count - 1
    End Sub

    ''' <summary>
    ''' Copies the model's tests out with the argumentless SptCopiaDatiCtl and passes the one at the
    ''' list's selected index to CtlProvaSptAggiungiLocale; no refresh follows. An index past the
    ''' end of the returned array raises an exception that ends in the message box.
    ''' </summary>
    Private Sub c_sptl_esp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_sptl_esp.Click
        If c_sptl.SelectedIndex < 0 Then Exit Sub
        Try
            Dim spt() As CtlProvaSpt
            spt = m_db.Modello.Dati.SptCopiaDatiCtl()
            GeoRel.g_dp.CtlProvaSptAggiungiLocale(spt(c_sptl.SelectedIndex))
        Catch ex As Exception
            MessageBox.Show(ex.Message, GeoRel.g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Each ISDatoCambiato copies c_spt_ds.SptDatiStrumento into the test selected in c_sptl, then
    ''' refreshes.
    ''' </summary>
    Private Sub c_spt_ds_ISDatoCambiato(ByVal sender As Object, ByVal e As EventArgs) Handles c_spt_ds.ISDatoCambiato
        If c_sptl.SelectedIndex < 0 Then Exit Sub
        Try
            m_db.Modello.Dati.SptCopiaDatiStrumento(c_sptl.SelectedIndex, c_spt_ds.SptDatiStrumento)
        Catch ex As Exception
            MessageBox.Show(ex.Message, GeoRel.g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        m_evoff = True
        CtrlAggiorna()
        DisAggiorna(False)
        m_evoff = False
    End Sub

    ''' <summary>
    ''' A value the model rejects is refused through ConsentiModifica, with no message.
    ''' </summary>
    Private Sub c_spt_ISGriTextChanging(ByVal sender As Object, ByVal e As OmniaIS.CtrGriStringhe.ISGriTextChangingEventArgs) Handles c_spt.ISGriTextChanging
        ' Edits go to the test chosen in c_sptl. When no valid test is selected, the edit is
        ' neither written nor refused.
        If m_evoff = True Then Exit Sub
        Dim indice As Int32 = c_sptl.SelectedIndex
        If indice < 0 OrElse indice >= m_db.Modello.Dati.SptNumero Then Exit Sub
        Select Case e.ICol
            Case 0
                Try
                    m_db.Modello.Dati.SptZ(indice, e.IRig) = e.ValoreNumeroNuovo
                Catch ex As Exception
                    e.ConsentiModifica = False
                End Try
            Case 1
                ' Column 1 is locked in demo mode: the warning is shown and the edit refused
                ' before the model is touched. Column 0 stays editable.
                If GeoRel.g_dp.DemoAttiva = True Then
                    MessageBox.Show("Operazione non consentita in modalità DEMO", GeoRel.g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    e.ConsentiModifica = False
                    Exit Sub
                End If
                Try
                    ' Math.Floor drops the fraction before the Integer conversion, so 12.7 becomes
                    ' 12 and -0.5 becomes -1 rather than being rounded.
                    m_db.Modello.Dati.SptN(indice, e.IRig) = CInt(Math.Floor(e.ValoreNumeroNuovo))
                Catch ex As Exception
                    e.ConsentiModifica = False
                End Try
        End Select
    End Sub

    Private Sub c_spt_ISGriTextChanged(ByVal sender As Object, ByVal e As OmniaIS.CtrGriStringhe.ISGriIndexEventArgs) Handles c_spt.ISGriTextChanged
        DisAggiorna(False)
    End Sub

    ''' <summary>
    ''' Moving the grid selection runs a full refresh, guarded by m_evoff against re-entry.
    ''' </summary>
    Private Sub c_spt_ISGriSelectedIndexChanged(sender As Object, e As CtrGriStringhe.ISGriSelectedIndexChangedEventArgs) Handles c_spt.ISGriSelectedIndexChanged
        If m_evoff = True Then Exit Sub
        m_evoff = True
        CtrlAggiorna()
        DisAggiorna(False)
        m_evoff = False
    End Sub

    Private Sub c_spt_ISGriRegionPasted(ByVal sender As Object, ByVal e As OmniaIS.CtrGriStringhe.ISGriSelectionEventArgs) Handles c_spt.ISGriRegionPasted
        DisAggiorna(False)
    End Sub

    ''' <summary>
    ''' Replaces all readings of the selected test with the pasted rows. Column 0 goes to SptZ as a
    ''' Double and column 1 to SptN as an Int32.
    ''' </summary>
    Private Sub c_spt_ISGriPaste(ByVal sender As Object, ByVal e As OmniaIS.CtrGriStringhe.ISGriClipboardEventArgs) Handles c_spt.ISGriPaste
        If m_evoff = True Then Exit Sub
        Dim indice As Int32 = c_sptl.SelectedIndex
        If indice < 0 OrElse indice >= m_db.Modello.Dati.SptNumero Then Exit Sub
        m_db.Modello.Dati.ControllaOgniDatoInserito = False
        Try
            ' Every number is read before anything changes, so a cell that is not a number leaves the
            ' table as it was.
            For r As Integer = 0 To e.NumRig - 1
                Double.Parse(e.Matrice(r, 0))
                ' Int32.Parse rejects a value such as 12.5, so a block with a fraction in column 1
                ' is refused as a whole, whereas a typed edit of that column is floored.
                Int32.Parse(e.Matrice(r, 1))
            Next
            ' SptNumeroDati is set to the block's row count before any value is written.
            m_db.Modello.Dati.SptNumeroDati(indice) = e.NumRig
            For i As Int32 = 0 To e.NumRig - 1
                m_db.Modello.Dati.SptZ(indice, i) = Double.Parse(e.Matrice(i, 0))
                m_db.Modello.Dati.SptN(indice, i) = Int32.Parse(e.Matrice(i, 1))
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, GeoRel.g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        m_db.Modello.Dati.ControllaOgniDatoInserito = True
        m_evoff = True
        CtrlAggiorna()
        DisAggiorna(True)
        m_evoff = False
    End Sub

    Private Sub c_spt_agg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_spt_agg.Click
        Dim indice As Int32 = c_sptl.SelectedIndex
        If indice < 0 OrElse indice >= m_db.Modello.Dati.SptNumero Then Exit Sub
        Try
            m_db.Modello.Dati.SptAggiungiDato(indice)
        Catch ex As Exception
            MessageBox.Show(ex.Message, GeoRel.g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        m_evoff = True
        CtrlAggiorna()
        DisAggiorna(False)
        m_evoff = False
    End Sub

    Private Sub c_spt_eli_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_spt_eli.Click
        Dim ind As Int32 = c_sptl.SelectedIndex
        If ind < 0 OrElse ind >= m_db.Modello.Dati.SptNumero Then Exit Sub
        ' Two indices are used: ind picks the test from c_sptl and indice the row in c_spt. indice
        ' falls back to the test's last reading when no valid row is selected.
        Dim indice As Int32 = c_spt.GriSelRig
        If indice < 0 OrElse indice >= m_db.Modello.Dati.SptNumeroDati(ind) Then
            indice = m_db.Modello.Dati.SptNumeroDati(ind) - 1
        End If
        If indice >= 0 Then
            Try
                m_db.Modello.Dati.SptEliminaDato(ind, indice)
            Catch ex As Exception
                MessageBox.Show(ex.Message, GeoRel.g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            m_evoff = True
            CtrlAggiorna()
            DisAggiorna(False)
            m_evoff = False
        End If
    End Sub

    Private Sub c_spt_svu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_spt_svu.Click
        Dim indice As Int32 = c_sptl.SelectedIndex
        If indice < 0 OrElse indice >= m_db.Modello.Dati.SptNumero Then Exit Sub
        ' A test with no readings returns early, so no refresh happens.
        If m_db.Modello.Dati.SptNumeroDati(indice) <= 0 Then Exit Sub
        Try
            m_db.Modello.Dati.SptSvuotaDati(indice)
        Catch ex As Exception
            MessageBox.Show(ex.Message, GeoRel.g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        m_evoff = True
        CtrlAggiorna()
        DisAggiorna(False)
        m_evoff = False
    End Sub
#End Region
#Region "Prove CPT"
    ''' <summary>
    ''' Mirrors the SPT list: a change of test refreshes the controls unless a refresh is already
    ''' under way.
    ''' </summary>
    Private Sub c_cptl_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_cptl.SelectedIndexChanged
        If m_evoff = True Then Exit Sub
        m_evoff = True
        CtrlAggiorna()
        DisAggiorna(False)
        m_evoff = False
    End Sub

    ''' <summary>
    ''' Each keystroke updates CptNome of the selected test, with the refresh guarded by m_evoff as
    ''' for SPT names.
    ''' </summary>
    Private Sub c_cptl_nome_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_cptl_nome.TextChanged
        If m_evoff = True Then Exit Sub
        Dim indice As Int32 = c_cptl.SelectedIndex
        If indice >= 0 AndAlso indice < m_db.Modello.Dati.CptNumero Then
            m_db.Modello.Dati.CptNome(indice) = c_cptl_nome.Text
            m_evoff = True
            CtrlAggiorna()
            DisAggiorna(False)
            m_evoff = False
        End If
    End Sub

    Private Sub c_cptl_agg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cptl_agg.Click
        Try
            m_db.Modello.Dati.CptAggiungi()
        Catch ex As Exception
            MessageBox.Show(ex.Message, GeoRel.g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        m_evoff = True
        CtrlAggiorna()
        DisAggiorna(False)
        m_evoff = False
        ' This runs after m_evoff is cleared, so c_cptl_SelectedIndexChanged refreshes for the
        ' newly selected last test, even if CptAggiungi failed.
        c_cptl.SelectedIndex = c_cptl.Items.Count - 1
    End Sub

    Private Sub c_cptl_eli_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cptl_eli.Click
        ' Falls back to the last test: with 4 tests and nothing selected, indice becomes 3. With
        ' none it is -1, and nothing happens.
        Dim indice As Int32 = c_cptl.SelectedIndex
        If indice < 0 OrElse indice >= m_db.Modello.Dati.CptNumero Then
            indice = m_db.Modello.Dati.CptNumero - 1
        End If
        If indice >= 0 Then
            Try
                m_db.Modello.Dati.CptElimina(indice)
            Catch ex As Exception
                MessageBox.Show(ex.Message, GeoRel.g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            m_evoff = True
            CtrlAggiorna()
            DisAggiorna(False)
            m_evoff = False
        End If
    End Sub

    Private Sub c_cptl_svu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cptl_svu.Click
        Try
            m_db.Modello.Dati.CptSvuota()
        Catch ex As Exception
            MessageBox.Show(ex.Message, GeoRel.g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        m_evoff = True
        CtrlAggiorna()
        DisAggiorna(False)
        m_evoff = False
    End Sub

    ''' <summary>
    ''' Follows the SPT import: a Nothing choice leaves before the refresh. Otherwise the chosen
    ''' test goes to CptCopiaDatiCtl in a one-element array.
    ''' </summary>
    Private Sub c_cptl_imp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cptl_imp.Click
        Try
            Dim cdp(0) As CtlProvaCpt
            cdp(0) = GeoRel.g_dp.CtlProvaCptScegliLocale
            If cdp(0) Is Nothing Then Exit Sub
            m_db.Modello.Dati.CptCopiaDatiCtl(cdp)
        Catch ex As Exception
            MessageBox.Show(ex.Message, GeoRel.g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        m_evoff = True
        CtrlAggiorna()
        DisAggiorna(False)
        m_evoff = False
        c_cptl.SelectedIndex = c_cptl.Items.Count - 1
    End Sub

    ''' <summary>
    ''' Exports the test at the list's selected index through CtlProvaCptAggiungiLocale. An
    ''' out-of-range index ends in the error box, and nothing is refreshed.
    ''' </summary>
    Private Sub c_cptl_esp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cptl_esp.Click
        If c_cptl.SelectedIndex < 0 Then Exit Sub
        Try
            Dim cpt() As CtlProvaCpt
            cpt = m_db.Modello.Dati.CptCopiaDatiCtl()
            GeoRel.g_dp.CtlProvaCptAggiungiLocale(cpt(c_cptl.SelectedIndex))
        Catch ex As Exception
            MessageBox.Show(ex.Message, GeoRel.g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Copies c_cpt_ds.CptDatiStrumento into the selected test on every change, then refreshes.
    ''' </summary>
    Private Sub c_cpt_ds_ISDatoCambiato(ByVal sender As Object, ByVal e As EventArgs) Handles c_cpt_ds.ISDatoCambiato
        If c_cptl.SelectedIndex < 0 Then Exit Sub
        Try
            m_db.Modello.Dati.CptCopiaDatiStrumento(c_cptl.SelectedIndex, c_cpt_ds.CptDatiStrumento)
        Catch ex As Exception
            MessageBox.Show(ex.Message, GeoRel.g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        m_evoff = True
        CtrlAggiorna()
        DisAggiorna(False)
        m_evoff = False
    End Sub

    ''' <summary>
    ''' Unlike the SPT grid, column 1 (CptQc) takes the Double as entered, with no flooring. In demo
    ''' mode that column is refused with a warning, and any setter exception refuses the edit
    ''' without a message.
    ''' </summary>
    Private Sub c_cpt_ISGriTextChanging(ByVal sender As Object, ByVal e As OmniaIS.CtrGriStringhe.ISGriTextChangingEventArgs) Handles c_cpt.ISGriTextChanging
        If m_evoff = True Then Exit Sub
        Dim indice As Int32 = c_cptl.SelectedIndex
        If indice < 0 OrElse indice >= m_db.Modello.Dati.CptNumero Then Exit Sub
        Select Case e.ICol
            Case 0
                Try
                    m_db.Modello.Dati.CptZ(indice, e.IRig) = e.ValoreNumeroNuovo
                Catch ex As Exception
                    e.ConsentiModifica = False
                End Try
            Case 1
                If GeoRel.g_dp.DemoAttiva = True Then
                    MessageBox.Show("Operazione non consentita in modalità DEMO", GeoRel.g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    e.ConsentiModifica = False
                    Exit Sub
                End If
                Try
                    m_db.Modello.Dati.CptQc(indice, e.IRig) = e.ValoreNumeroNuovo
                Catch ex As Exception
                    e.ConsentiModifica = False
                End Try
        End Select
    End Sub

    Private Sub c_cpt_ISGriTextChanged(ByVal sender As Object, ByVal e As OmniaIS.CtrGriStringhe.ISGriIndexEventArgs) Handles c_cpt.ISGriTextChanged
        DisAggiorna(False)
    End Sub

    Private Sub c_cpt_ISGriSelectedIndexChanged(sender As Object, e As CtrGriStringhe.ISGriSelectedIndexChangedEventArgs) Handles c_cpt.ISGriSelectedIndexChanged
        If m_evoff = True Then Exit Sub
        m_evoff = True
        CtrlAggiorna()
        DisAggiorna(False)
        m_evoff = False
    End Sub

    Private Sub c_cpt_ISGriRegionPasted(ByVal sender As Object, ByVal e As OmniaIS.CtrGriStringhe.ISGriSelectionEventArgs) Handles c_cpt.ISGriRegionPasted
        DisAggiorna(False)
    End Sub

    Private Sub c_cpt_ISGriPaste(ByVal sender As Object, ByVal e As OmniaIS.CtrGriStringhe.ISGriClipboardEventArgs) Handles c_cpt.ISGriPaste
        If m_evoff = True Then Exit Sub
        Dim indice As Int32 = c_cptl.SelectedIndex
        If indice < 0 OrElse indice >= m_db.Modello.Dati.CptNumero Then Exit Sub
        m_db.Modello.Dati.ControllaOgniDatoInserito = False
        Try
            ' Every number is read before anything changes, so a cell that is not a number leaves the
            ' table as it was.
            For r As Integer = 0 To e.NumRig - 1
                ' Both columns are checked as Double because CptZ and CptQc both take Double
                ' values.
                For c As Integer = 0 To 1
                    Double.Parse(e.Matrice(r, c))
                Next
            Next
            ' The row count is set first. Then each pasted row is written to the reading at the
            ' same index.
            m_db.Modello.Dati.CptNumeroDati(indice) = e.NumRig
            For i As Int32 = 0 To e.NumRig - 1
                m_db.Modello.Dati.CptZ(indice, i) = Double.Parse(e.Matrice(i, 0))
                m_db.Modello.Dati.CptQc(indice, i) = Double.Parse(e.Matrice(i, 1))
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, GeoRel.g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        m_db.Modello.Dati.ControllaOgniDatoInserito = True
        m_evoff = True
        CtrlAggiorna()
        DisAggiorna(True)
        m_evoff = False
    End Sub

    ''' <summary>
    ''' Adds a reading to the selected test only. With no valid test nothing is added and no refresh
    ''' runs.
    ''' </summary>
    Private Sub c_cpt_agg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_cpt_agg.Click
        Dim indice As Int32 = c_cptl.SelectedIndex
        If indice < 0 OrElse indice >= m_db.Modello.Dati.CptNumero Then Exit Sub
        Try
            m_db.Modello.Dati.CptAggiungiDato(indice)
        Catch ex As Exception
            MessageBox.Show(ex.Message, GeoRel.g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        m_evoff = True
        CtrlAggiorna()
        DisAggiorna(False)
        m_evoff = False
    End Sub

#End Region
#End Region

End Class
