' Partial form code that links the menu, toolbar, grid and number-box events to the model in
' m_db.Modello and to the CAD view c_cad. File, report and options commands are passed to g_dp's
' Prog* and dialog methods, with SalvaFile, ApriFile and CreaRelazione as callbacks. After each
' such command the form is reloaded in a fixed order: set m_evoff, call CtrlAggiorna, call
' DisAggiorna, then clear m_evoff. Edit handlers go the other way: they write the new value into
' the model's setters, refuse the edit if a setter throws, and then call DisAggiorna(False).
' m_evoff is shared by all handlers, and each guarded handler returns at once while it is True, so
' reloading the controls does not write back into the model.
Imports System.IO
Imports OmniaIS.ProGeo
Imports OmniaIS
Partial Public Class PaliSolForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies the whole model into the controls, overwriting whatever they show. Callers wrap it in
    ''' m_evoff, so any changing events raised by these writes return early in the handlers below
    ''' instead of writing the same values back.
    ''' </summary>
    Friend Sub CtrlAggiorna()
        Text = g_dp.IntestazioneProgramma
        ' The row count is set before the loop so the indexed rows exist; with PalNumero 0 the
        ' loop does not run and the grid is left empty.
        c_pal.GriNumRig = m_db.Modello.Dati.PalNumero
        For i = 0 To m_db.Modello.Dati.PalNumero - 1
            c_pal.GriTitoloRighe(i).Titolo = CStr(i + 1)
            c_pal.GriTitoloRighe(i).Descrizione = "Palo " + CStr(i + 1)
            c_pal.GriValoreNumero(i, 0) = m_db.Modello.Dati.PalX0(i)
            c_pal.GriValoreNumero(i, 1) = m_db.Modello.Dati.PalY0(i)
            c_pal.GriValoreNumero(i, 2) = m_db.Modello.Dati.PalZ0(i)
            c_pal.GriValoreNumero(i, 3) = m_db.Modello.Dati.PalDiametro(i)
            c_pal.GriValoreNumero(i, 4) = m_db.Modello.Dati.PalLunghezza(i)
            c_pal.GriValoreNumero(i, 5) = m_db.Modello.Dati.PalBeta(i)
            c_pal.GriValoreNumero(i, 6) = m_db.Modello.Dati.PalTeta(i)
            c_pal.GriValoreNumero(i, 7) = m_db.Modello.Dati.PalModEl(i)
            c_pal.GriValoreNumero(i, 8) = m_db.Modello.Dati.PalCoeffPoisson(i)
            ' Column 9 stores the boolean as a list index, 1 for True and 0 for False; Case 9 of
            ' c_pal_ISGriTextChanging reads the same convention back.
            If m_db.Modello.Dati.PalIncernierato(i) Then
                c_pal.GriValoreIndice(i, 9) = 1
            Else
                c_pal.GriValoreIndice(i, 9) = 0
            End If
        Next i

        c_ter_modg.NumValore = m_db.Modello.Dati.TerModG
        c_ter_delg.NumValore = m_db.Modello.Dati.TerDeltaModG
        c_ter_nu.NumValore = m_db.Modello.Dati.TerCoeffPoisson

        c_sol_x0.NumValore = m_db.Modello.Dati.SolX0
        c_sol_y0.NumValore = m_db.Modello.Dati.SolY0
        c_sol_z0.NumValore = m_db.Modello.Dati.SolZ0

        ' Same pattern for the second grid, except that column 0 holds the text SolNome and
        ' columns 1 to 6 hold numbers.
        c_sol.GriNumRig = m_db.Modello.Dati.SolNumero
        For i = 0 To m_db.Modello.Dati.SolNumero - 1
            c_sol.GriTitoloRighe(i).Titolo = CStr(i + 1)
            c_sol.GriTitoloRighe(i).Descrizione = "Cond. " + CStr(i + 1)
            c_sol.GriValoreStringa(i, 0) = m_db.Modello.Dati.SolNome(i)
            c_sol.GriValoreNumero(i, 1) = m_db.Modello.Dati.SolNz(i)
            c_sol.GriValoreNumero(i, 2) = m_db.Modello.Dati.SolTx(i)
            c_sol.GriValoreNumero(i, 3) = m_db.Modello.Dati.SolTy(i)
            c_sol.GriValoreNumero(i, 4) = m_db.Modello.Dati.SolMx(i)
            c_sol.GriValoreNumero(i, 5) = m_db.Modello.Dati.SolMy(i)
            c_sol.GriValoreNumero(i, 6) = m_db.Modello.Dati.SolMz(i)
        Next i
    End Sub
    ''' <summary>
    ''' Builds a new DBPaliSol only when ProgNuovoFile returns True; on False the current model and
    ''' controls stay as they are.
    ''' </summary>
    Private Sub CtrlNuovoFile()
        g_dp.DatiModificati = True
        If Not g_dp.ProgNuovoFile(c_salvafile, AddressOf SalvaFile, True, True) Then Exit Sub
        ' A fresh model replaces the current one once ProgNuovoFile returns True.
        m_db = New DBPaliSol
        ' DisAggiorna(True) is used after the whole model is replaced, and DisAggiorna(False)
        ' after single edits further down.
        m_evoff = True
        CtrlAggiorna()
        DisAggiorna(True)
        m_evoff = False
    End Sub
    ''' <summary>
    ''' ProgApriFile's outcome is not checked here, so the controls are reloaded from m_db after
    ''' every call, whether or not a file was opened.
    ''' </summary>
    Private Sub CtrlApriFile()
        g_dp.DatiModificati = True
        g_dp.ProgApriFile(c_aprifile, c_salvafile, AddressOf ApriFile, AddressOf SalvaFile, True, True)
        m_evoff = True
        CtrlAggiorna()
        DisAggiorna(True)
        m_evoff = False
    End Sub
    ''' <summary>
    ''' Returns ProgSalvaFile's result and does not reload the controls.
    ''' </summary>
    Private Function CtrlSalvaFile() As Boolean
        CtrlSalvaFile = g_dp.ProgSalvaFile(c_salvafile, AddressOf SalvaFile, True)
    End Function
    ''' <summary>
    ''' After a save-as the controls are reloaded, and CtrlAggiorna's first step also refreshes the
    ''' form title from g_dp.IntestazioneProgramma.
    ''' </summary>
    Private Function CtrlSalvaFileConNome() As Boolean
        CtrlSalvaFileConNome = g_dp.ProgSalvaFileConNome(c_salvafile, AddressOf SalvaFile, True)
        m_evoff = True
        CtrlAggiorna()
        DisAggiorna(True)
        m_evoff = False
    End Function
    ''' <summary>
    ''' OnClosing uses this result as e.Cancel, so True here stops the form from closing.
    ''' </summary>
    Private Function CtrlEsciFile() As Boolean
        g_dp.DatiModificati = True
        CtrlEsciFile = g_dp.ProgEsciFile(c_salvafile, AddressOf SalvaFile, True, True)
    End Function
#Region "Relazione"
    ''' <summary>
    ''' The report text comes from the CreaRelazione callback passed to ProgSalvaRelazione.
    ''' </summary>
    Private Sub CtrlSalvaRelazione()
        g_dp.ProgSalvaRelazione(c_salvafile, AddressOf CreaRelazione, True, True, String.Empty)
    End Sub
#End Region
#Region "Appunti"
    Private Sub CtrlAppuntiCopia()
        AppuntiCopia()
    End Sub
    ''' <summary>
    ''' The whole Modello is replaced only when AppuntiRecupera returns an object; when it returns
    ''' Nothing, the model and controls are not touched.
    ''' </summary>
    Private Sub CtrlAppuntiIncolla()
        Dim M As ModPaliSol
        M = AppuntiRecupera()
        If M IsNot Nothing Then
            m_db.Modello = M
            m_evoff = True
            CtrlAggiorna()
            DisAggiorna(True)
            m_evoff = False
        End If
    End Sub
#End Region
#Region "Stampa"
    ''' <summary>
    ''' Switches to the report tab first, so the test passes False when the two tabs differ and the
    ''' panels are disabled. The report is then built into c_web before the print dialog opens, so
    ''' the printout matches the current model.
    ''' </summary>
    Private Sub CtrlStampa()
        c_tabcad.SelectedTab = c_tabcad_rel
        CtrAttivaPannelli(c_tabcad.SelectedTab Is c_tabcad_cad)
        CreaRelazioneWebCtr()
        c_web.ShowPrintDialog()
    End Sub
    ''' <summary>
    ''' Same sequence as CtrlStampa, but it ends in the print preview dialog.
    ''' </summary>
    Private Sub CtrlAnteprimaStampa()
        c_tabcad.SelectedTab = c_tabcad_rel
        CtrAttivaPannelli(c_tabcad.SelectedTab Is c_tabcad_cad)
        CreaRelazioneWebCtr()
        c_web.ShowPrintPreviewDialog()
    End Sub
#End Region
#Region "Opzioni"
    ''' <summary>
    ''' The options are read back from ParGlo only when the parameter dialog returns True. An
    ''' exception is shown in a message box, and the controls are reloaded in every case.
    ''' </summary>
    Private Sub CtrlOpzioni()
        Try
            If g_dp.ApriGestioneParametriGlobali("IS_PaliSol", Me, c_msg_box) Then
                m_db.Modello.Opzioni.LeggiValori(g_dp.ParGlo(ParGloIdx.Opzioni), Nothing)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        m_evoff = True
        CtrlAggiorna()
        DisAggiorna(True)
        m_evoff = False
    End Sub
    ''' <summary>
    ''' The dialog's result is not checked; the controls are reloaded after it closes or after an
    ''' exception is shown.
    ''' </summary>
    Private Sub CtrlOpzioniRelazione()
        Try
            Using d As New DlgOpzioniRelazione
                d.ShowDialog(Me)
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        m_evoff = True
        CtrlAggiorna()
        DisAggiorna(True)
        m_evoff = False
    End Sub
#End Region
#Region "Comandi e Trappola da Menu"
    ''' <summary>
    ''' Reads the grid-snap checkbox and the four menu text boxes and passes them to
    ''' CtrlAttivaTrappola.
    ''' </summary>
    Private Sub CtrlAttivaTrappolaDaMenu()
        Dim att As Boolean
        Dim px, py As Double
        Dim ox, oy As Double
        Try
            att = c_cmcad_gri.Checked
            ' If any text box fails to parse, the snap is left unchanged and no message is shown.
            px = Double.Parse(c_cmcad_grix.Text)
            py = Double.Parse(c_cmcad_griy.Text)
            ox = Double.Parse(c_cmcad_grix0.Text)
            oy = Double.Parse(c_cmcad_griy0.Text)
        Catch ex As Exception
            Exit Sub
        End Try
        CtrlAttivaTrappola(att, px, py, ox, oy)
    End Sub
    ''' <summary>
    ''' A step of zero or less, for example px = 0 or py = -1, returns before anything changes, so
    ''' the CAD view keeps both its old grid and its old on/off state. The origin may take any
    ''' value.
    ''' </summary>
    Private Sub CtrlAttivaTrappola(ByVal att As Boolean, ByVal px As Double, ByVal py As Double, ByVal ox As Double, ByVal oy As Double)
        If px <= 0 Then Exit Sub
        If py <= 0 Then Exit Sub
        c_cad.CadTrappolaGrigliaPassoX = px
        c_cad.CadTrappolaGrigliaPassoY = py
        c_cad.CadTrappolaGrigliaOrigine = New G2dPunto(ox, oy)
        ' When turning the snap on, every snap type is switched off first, so the grid is the only
        ' active type.
        If att Then
            c_cad.CadTrappolaAttivaTutti(False)
            c_cad.CadTrappolaAttivaTipo(CadTipoTrappola.GRIGLIA, True)
            c_cad.CadTrappolaAttiva = True
        Else
            c_cad.CadTrappolaAttiva = False
        End If
    End Sub
    ''' <summary>
    ''' Fills the menu from the CAD view, the reverse of CtrlAttivaTrappolaDaMenu. The checkbox is
    ''' ticked only when snapping is on and the grid type is active. The "R" round-trip format lets
    ''' Double.Parse read back exactly the same value.
    ''' </summary>
    Friend Sub CtrlAggiornaMenuCad()
        c_cmcad_gri.Checked = (c_cad.CadTrappolaAttiva AndAlso _
                                c_cad.CadTrappolaTipoAttivo(CadTipoTrappola.GRIGLIA))
        c_cmcad_grix.Text = String.Format("{0:R}", c_cad.CadTrappolaGrigliaPassoX)
        c_cmcad_griy.Text = String.Format("{0:R}", c_cad.CadTrappolaGrigliaPassoY)
        c_cmcad_grix0.Text = String.Format("{0:R}", c_cad.CadTrappolaGrigliaOrigine.x)
        c_cmcad_griy0.Text = String.Format("{0:R}", c_cad.CadTrappolaGrigliaOrigine.y)
    End Sub
#End Region
#Region "Esportazione"
    ''' <summary>
    ''' Writes to a fixed temporary file name in DirProgra, so each export overwrites the previous
    ''' one.
    ''' </summary>
    Private Sub CtrlEsportaInISPali()
        Dim fileout As String
        fileout = g_dp.DirProgra & Path.DirectorySeparatorChar & "is_pali_pg.tmp"
        m_db.EsportaInISPali(fileout, g_dp)
    End Sub
    Private Sub CtrlEsportaInDolmen()
        m_db.EsportaInDolmen(Me, g_dp)
    End Sub
#End Region
#Region "Abilitazione Controlli"
    ''' <summary>
    ''' Menus, toolbar and control tabs are enabled or disabled together; callers pass True only
    ''' when the CAD tab is selected.
    ''' </summary>
    Private Sub CtrAttivaPannelli(ByVal att As Boolean)
        c_menu_imp.Enabled = att
        c_menu_info.Enabled = att
        c_menu_mod.Enabled = att
        c_tool.Enabled = att
        c_tabctr.Enabled = att
    End Sub
#End Region
#Region "Eventi Form Generali"
    ''' <summary>
    ''' The base handler runs first. In demo mode the method returns before CtrlEsciFile is called,
    ''' so closing is never cancelled there.
    ''' </summary>
    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        MyBase.OnClosing(e)
        If g_dp.DemoAttiva Then Exit Sub
        e.Cancel = CtrlEsciFile()
    End Sub
    ''' <summary>
    ''' The view is refitted only when WindowState changes (for example on maximise or restore), not
    ''' on every resize step. m_wsold holds the last state seen.
    ''' </summary>
    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        MyBase.OnResize(e)
        If WindowState <> m_wsold Then
            c_cad.CadVistaOttimizza()
            m_wsold = WindowState
        End If
    End Sub
    ''' <summary>
    ''' Escape first closes or cancels a pending command in c_cmd_coda. Only when the queue is empty
    ''' does it untick the grid snap and reapply the menu values, which switches the snap off.
    ''' </summary>
    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        MyBase.OnKeyDown(e)
        If m_evoff Then Exit Sub
        If e.KeyCode = Keys.Escape Then
            If c_cmd_coda.Numero > 0 Then
                c_cmd_coda.ChiudiOAnnulla(True)
            Else
                If c_cmcad_gri.Checked Then
                    ' m_evoff is raised while the checkbox is cleared by code, so guarded handlers
                    ' ignore the change.
                    m_evoff = True
                    c_cmcad_gri.Checked = False
                    CtrlAttivaTrappolaDaMenu()
                    m_evoff = False
                End If
            End If
        End If
    End Sub
#End Region
#Region "Eventi Sistema"
    ''' <summary>
    ''' Re-enables the panels only when the CAD tab is the one now selected, then redraws without a
    ''' full reload.
    ''' </summary>
    Private Sub c_tabcad_Click(sender As Object, e As System.EventArgs) Handles c_tabcad.Click
        If m_evoff Then Exit Sub
        CtrAttivaPannelli(c_tabcad.SelectedTab Is c_tabcad_cad)
        DisAggiorna(False)
    End Sub
#End Region
#Region "Eventi"
    ''' <summary>
    ''' Clicks reach the command queue only while it holds at least one command.
    ''' </summary>
    Private Sub c_cad_ISCadMouseClick(ByVal sender As System.Object, ByVal e As OmniaIS.CtrMiniCad.ISCadMouseEventArgs) Handles c_cad.ISCadMouseClick
        If m_evoff Then Exit Sub
        If c_cmd_coda.Numero > 0 Then
            c_cmd_coda.DatiCadMouseClick(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' The status text is updated before the m_evoff check, so coordinates are shown even during a
    ''' reload; "N2" gives two decimals, for example 3.14159 becomes "3.14".
    ''' </summary>
    Private Sub c_cad_ISCadMouseMove(ByVal sender As Object, ByVal e As OmniaIS.CtrMiniCad.ISCadMouseEventArgs) Handles c_cad.ISCadMouseMove
        c_status_mouse.Text = String.Format("{0:N2}", e.TrappolaPuntoReale.x) & ";" & String.Format("{0:N2}", e.TrappolaPuntoReale.y)
        If m_evoff Then Exit Sub
        c_cmd_coda.DatiCadMouseMove(sender, e)
    End Sub
    ''' <summary>
    ''' Navigation and dropping are turned off after each document load, so the report cannot be
    ''' replaced by following a link or dropping a file.
    ''' </summary>
    Private Sub c_web_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles c_web.DocumentCompleted
        c_web.AllowNavigation = False
        c_web.AllowWebBrowserDrop = False
    End Sub
#End Region
#Region "Eventi CtrPali"
    ''' <summary>
    ''' Range checks live in the model's setters: any exception they throw becomes
    ''' e.ConsentiModifica = False.
    ''' </summary>
    Private Sub c_pal_ISGriTextChanging(ByVal sender As Object, ByVal e As OmniaIS.CtrGriStringhe.ISGriTextChangingEventArgs) Handles c_pal.ISGriTextChanging
        If m_evoff Then Exit Sub
        ' The case numbers follow the column order loaded in CtrlAggiorna, so the two must change
        ' together. A value the model rejects is refused in the grid too, without a message.
        Select Case e.ICol
            Case 0
                Try
                    m_db.Modello.Dati.PalX0(e.IRig) = e.ValoreNumeroNuovo
                Catch ex As Exception
                    e.ConsentiModifica = False
                End Try
            Case 1
                Try
                    m_db.Modello.Dati.PalY0(e.IRig) = e.ValoreNumeroNuovo
                Catch ex As Exception
                    e.ConsentiModifica = False
                End Try
            Case 2
                Try
                    m_db.Modello.Dati.PalZ0(e.IRig) = e.ValoreNumeroNuovo
                Catch ex As Exception
                    e.ConsentiModifica = False
                End Try
            Case 3
                ' In demo mode, diameter and length (columns 3 and 4) cannot be edited; a warning
                ' is shown and the edit is refused.
                If g_dp.DemoAttiva Then
                    MessageBox.Show("Operazione non consentita in modalità DEMO", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    e.ConsentiModifica = False
                    Exit Sub
                End If
                Try
                    m_db.Modello.Dati.PalDiametro(e.IRig) = e.ValoreNumeroNuovo
                Catch ex As Exception
                    e.ConsentiModifica = False
                End Try
            Case 4
                If g_dp.DemoAttiva Then
                    MessageBox.Show("Operazione non consentita in modalità DEMO", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    e.ConsentiModifica = False
                    Exit Sub
                End If
                Try
                    m_db.Modello.Dati.PalLunghezza(e.IRig) = e.ValoreNumeroNuovo
                Catch ex As Exception
                    e.ConsentiModifica = False
                End Try
            Case 5
                Try
                    m_db.Modello.Dati.PalBeta(e.IRig) = e.ValoreNumeroNuovo
                Catch ex As Exception
                    e.ConsentiModifica = False
                End Try
            Case 6
                Try
                    m_db.Modello.Dati.PalTeta(e.IRig) = e.ValoreNumeroNuovo
                Catch ex As Exception
                    e.ConsentiModifica = False
                End Try
            Case 7
                Try
                    m_db.Modello.Dati.PalModEl(e.IRig) = e.ValoreNumeroNuovo
                Catch ex As Exception
                    e.ConsentiModifica = False
                End Try
            Case 8
                Try
                    m_db.Modello.Dati.PalCoeffPoisson(e.IRig) = e.ValoreNumeroNuovo
                Catch ex As Exception
                    e.ConsentiModifica = False
                End Try
            Case 9
                Try
                    ' Only list index 1 sets PalIncernierato to True; any other index sets it to
                    ' False.
                    If e.ValoreElencoStringheNuovo = 1 Then
                        m_db.Modello.Dati.PalIncernierato(e.IRig) = True
                    Else
                        m_db.Modello.Dati.PalIncernierato(e.IRig) = False
                    End If
                Catch ex As Exception
                    e.ConsentiModifica = False
                End Try
        End Select
    End Sub
    ''' <summary>
    ''' Runs after an accepted cell edit and redraws without reloading the controls.
    ''' </summary>
    Private Sub c_pal_ISGriTextChanged(ByVal sender As System.Object, ByVal e As OmniaIS.CtrGriStringhe.ISGriIndexEventArgs) Handles c_pal.ISGriTextChanged
        DisAggiorna(False)
    End Sub
    ''' <summary>
    ''' A selection change reloads every control. The m_evoff guard stops this reload from
    ''' re-entering itself or the changing handlers.
    ''' </summary>
    Private Sub c_pal_ISGriSelectedIndexChanged(sender As System.Object, e As OmniaIS.CtrGriStringhe.ISGriSelectedIndexChangedEventArgs) Handles c_pal.ISGriSelectedIndexChanged
        If m_evoff Then Exit Sub
        m_evoff = True
        CtrlAggiorna()
        DisAggiorna(False)
        m_evoff = False
    End Sub
    Private Sub c_pal_ISGriRegionPasted(sender As Object, e As OmniaIS.CtrGriStringhe.ISGriSelectionEventArgs) Handles c_pal.ISGriRegionPasted
        DisAggiorna(False)
    End Sub
    ''' <summary>
    ''' Every pasted row is checked before anything is written, so a bad cell rejects the whole
    ''' paste and leaves the model unchanged. Columns 0 to 8 must parse as Double. Column 9 must
    ''' parse with Boolean.TryParse, which accepts "True" or "False" but not "1", so a row ending in
    ''' "1" is rejected.
    ''' </summary>
    Private Sub c_pal_ISGriPaste(ByVal sender As System.Object, ByVal e As OmniaIS.CtrGriStringhe.ISGriClipboardEventArgs) Handles c_pal.ISGriPaste
        If m_evoff Then Exit Sub
        Dim vv As Double
        Dim bb As Boolean
        For i = 0 To e.NumRig - 1
            For j = 0 To 8
                If Not Double.TryParse(e.Matrice(i, j), vv) Then
                    MessageBox.Show("Dati incollati non validi", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            Next j
            If Not Boolean.TryParse(e.Matrice(i, 9), bb) Then
                MessageBox.Show("Dati incollati non validi", g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        Next i
        ' Per-value checking is off while the rows are written and is turned back on afterwards.
        ' PalNumero becomes the pasted row count, so pasting 3 rows over a 5-row table leaves 3
        ' rows.
        m_db.Modello.Dati.ControllaOgniDatoInserito = False
        m_db.Modello.Dati.PalNumero = e.NumRig
        For i = 0 To e.NumRig - 1
            m_db.Modello.Dati.PalX0(i) = Double.Parse(e.Matrice(i, 0))
            m_db.Modello.Dati.PalY0(i) = Double.Parse(e.Matrice(i, 1))
            m_db.Modello.Dati.PalZ0(i) = Double.Parse(e.Matrice(i, 2))
            m_db.Modello.Dati.PalDiametro(i) = Double.Parse(e.Matrice(i, 3))
            m_db.Modello.Dati.PalLunghezza(i) = Double.Parse(e.Matrice(i, 4))
            m_db.Modello.Dati.PalBeta(i) = Double.Parse(e.Matrice(i, 5))
            m_db.Modello.Dati.PalTeta(i) = Double.Parse(e.Matrice(i, 6))
            m_db.Modello.Dati.PalModEl(i) = Double.Parse(e.Matrice(i, 7))
            m_db.Modello.Dati.PalCoeffPoisson(i) = Double.Parse(e.Matrice(i, 8))
            m_db.Modello.Dati.PalIncernierato(i) = Boolean.Parse(e.Matrice(i, 9))
        Next i
        m_db.Modello.Dati.ControllaOgniDatoInserito = True
        m_evoff = True
        CtrlAggiorna()
        DisAggiorna(True)
        m_evoff = False
    End Sub
    ''' <summary>
    ''' Adds a row to the model; the grid is reloaded even when PalAggiungi throws.
    ''' </summary>
    Private Sub c_pal_agg_Click(sender As Object, e As EventArgs) Handles c_pal_agg.Click
        Try
            m_db.Modello.Dati.PalAggiungi()
        Catch ex As Exception
            MessageBox.Show(ex.Message, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        m_evoff = True
        CtrlAggiorna()
        DisAggiorna(False)
        m_evoff = False
    End Sub

    ''' <summary>
    ''' Deletes the selected row, or the last row when the selection is out of range. For example,
    ''' with no selection (-1) and 4 rows, index 3 is deleted; with 0 rows num is -1 and nothing
    ''' happens.
    ''' </summary>
    Private Sub c_pal_eli_Click(sender As Object, e As EventArgs) Handles c_pal_eli.Click
        Dim num As Integer = c_pal.GriSelRig
        If num < 0 OrElse num >= m_db.Modello.Dati.PalNumero Then
            num = m_db.Modello.Dati.PalNumero - 1
        End If
        If num >= 0 Then
            Try
                m_db.Modello.Dati.PalElimina(num)
            Catch ex As Exception
                MessageBox.Show(ex.Message, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            m_evoff = True
            CtrlAggiorna()
            DisAggiorna(False)
            m_evoff = False
        End If
    End Sub

    ''' <summary>
    ''' Empties the table by setting PalNumero to 0, and does nothing when it is already empty.
    ''' </summary>
    Private Sub c_pal_svu_Click(sender As Object, e As EventArgs) Handles c_pal_svu.Click
        If m_db.Modello.Dati.PalNumero > 0 Then
            Try
                m_db.Modello.Dati.PalNumero = 0
            Catch ex As Exception
                MessageBox.Show(ex.Message, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            m_evoff = True
            CtrlAggiorna()
            DisAggiorna(False)
            m_evoff = False
        End If
    End Sub
#End Region
#Region "Evento Terreno"
    ''' <summary>
    ''' e.ConsentiModifica is set to True only after the model setter returns; if the setter throws,
    ''' the flag keeps the value it arrived with and no message is shown.
    ''' </summary>
    Private Sub c_ter_modg_ISNumTextChanging(ByVal sender As Object, ByVal e As OmniaIS.CtrNumero.ISNumTextChangingEventArgs) Handles c_ter_modg.ISNumTextChanging
        If m_evoff Then Exit Sub
        Try
            m_db.Modello.Dati.TerModG = e.ValoreNuovo
            e.ConsentiModifica = True
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Redraws after the number box accepts the new value.
    ''' </summary>
    Private Sub c_ter_modg_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_ter_modg.ISNumTextChanged
        DisAggiorna(False)
    End Sub

    ''' <summary>
    ''' Same pattern as c_ter_modg, writing TerDeltaModG.
    ''' </summary>
    Private Sub c_ter_delg_ISNumTextChanging(ByVal sender As Object, ByVal e As OmniaIS.CtrNumero.ISNumTextChangingEventArgs) Handles c_ter_delg.ISNumTextChanging
        If m_evoff Then Exit Sub
        Try
            m_db.Modello.Dati.TerDeltaModG = e.ValoreNuovo
            e.ConsentiModifica = True
        Catch ex As Exception
        End Try
    End Sub
    Private Sub c_ter_delg_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_ter_delg.ISNumTextChanged
        DisAggiorna(False)
    End Sub

    ''' <summary>
    ''' Same pattern, writing TerCoeffPoisson.
    ''' </summary>
    Private Sub c_ter_nu_ISNumTextChanging(ByVal sender As Object, ByVal e As OmniaIS.CtrNumero.ISNumTextChangingEventArgs) Handles c_ter_nu.ISNumTextChanging
        If m_evoff Then Exit Sub
        Try
            m_db.Modello.Dati.TerCoeffPoisson = e.ValoreNuovo
            e.ConsentiModifica = True
        Catch ex As Exception
        End Try
    End Sub
    Private Sub c_ter_nu_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_ter_nu.ISNumTextChanged
        DisAggiorna(False)
    End Sub
#End Region
#Region "Eventi CtrSol"
    ''' <summary>
    ''' The origin boxes use the same write-then-allow pattern, writing SolX0, SolY0 and SolZ0.
    ''' </summary>
    Private Sub c_sol_x0_ISNumTextChanging(ByVal sender As Object, ByVal e As OmniaIS.CtrNumero.ISNumTextChangingEventArgs) Handles c_sol_x0.ISNumTextChanging
        If m_evoff Then Exit Sub
        Try
            m_db.Modello.Dati.SolX0 = e.ValoreNuovo
            e.ConsentiModifica = True
        Catch ex As Exception
        End Try
    End Sub
    Private Sub c_sol_x0_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_sol_x0.ISNumTextChanged
        DisAggiorna(False)
    End Sub

    Private Sub c_sol_y0_ISNumTextChanging(ByVal sender As Object, ByVal e As OmniaIS.CtrNumero.ISNumTextChangingEventArgs) Handles c_sol_y0.ISNumTextChanging
        If m_evoff Then Exit Sub
        Try
            m_db.Modello.Dati.SolY0 = e.ValoreNuovo
            e.ConsentiModifica = True
        Catch ex As Exception
        End Try
    End Sub
    Private Sub c_sol_y0_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_sol_y0.ISNumTextChanged
        DisAggiorna(False)
    End Sub

    Private Sub c_sol_z0_ISNumTextChanging(ByVal sender As Object, ByVal e As OmniaIS.CtrNumero.ISNumTextChangingEventArgs) Handles c_sol_z0.ISNumTextChanging
        If m_evoff Then Exit Sub
        Try
            m_db.Modello.Dati.SolZ0 = e.ValoreNuovo
            e.ConsentiModifica = True
        Catch ex As Exception
        End Try
    End Sub
    Private Sub c_sol_z0_ISNumTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_sol_z0.ISNumTextChanged
        DisAggiorna(False)
    End Sub
#End Region
End Class
