' Implements the form's commands: CtrlAggiorna copies the model in m_db (strata, water tables, SPT
' and CPT tests, interpretation options) into the grids, lists and option controls. The file,
' clipboard and options commands change m_db, then call CtrlAggiorna and DisAggiorna(True). File
' work is handed to g_dp, with SalvaFile, ApriFile and CreaRelazione passed as callbacks. Most
' refreshes run with m_evoff set True, the flag OnKeyDown checks before handling keys. The
' grid-snap helpers keep the CAD menu texts and c_cad's trap settings in step in both directions,
' and the correlation editors change one layer's interpretation data through a dialog.
Option Strict On
Option Explicit On

Imports System.IO
Imports System.ComponentModel

Imports OmniaIS
Imports OmniaIS.G2dVettore
Imports OmniaIS.GeoDefinizioni
Imports OmniaIS.ProGeo
Imports OmniaIS.Ele
Imports OmniaIS.Deleg
Imports OmniaIS.Rel
Imports OmniaIS.CtrDgt
Imports OmniaIS.CtrCad
Imports OmniaIS.CtrGriStringhe
Imports OmniaIS.CtrGriDati
Imports OmniaIS.CtrGriProve
Imports OmniaIS.CtrGra

Partial Public Class GeoRelForm
    Inherits Form

#Region "Metodi gestione dati"

    '------------------------------------------------------------
    'Aggiorna controlli e sincronizza disegno
    '------------------------------------------------------------
    Friend Sub CtrlAggiorna()

        'Attiva standard
        Me.Text = g_dp.IntestazioneProgramma

        'Dati geologici
        c_metspt.GriNumRig = m_db.Modello.Dati.StrNumero
        ' GriNumRig is set before the loop so rows 0 to StrNumero-1 exist when they are written.
        ' With zero strata the loop body never runs and the grid ends up empty.
        For i As Integer = 0 To m_db.Modello.Dati.StrNumero - 1
            c_metspt.GriTitoloRighe(i).Titolo = CStr(i + 1)
            c_metspt.GriTitoloRighe(i).Descrizione = "Strato " & CStr(i + 1)
            c_metspt.GriValoreStringa(i, 0) = m_db.Modello.Dati.StrNome(i)
            ' Columns come in pairs per parameter: odd columns hold the active flag and even
            ' columns hold the chosen name. Dr is 1/2, Fi is 3/4, Su is 5/6 and Vs is 7/8, after
            ' the layer name in column 0.
            c_metspt.GriValoreBooleano(i, 1) = m_db.Modello.Dati.IntSptAttivo(i, Geo.Parametro.Dr)
            c_metspt.GriValoreDatoUtente(i, 2) = m_db.Modello.Dati.IntNomiSpt(i, Geo.Parametro.Dr)
            c_metspt.GriValoreBooleano(i, 3) = m_db.Modello.Dati.IntSptAttivo(i, Geo.Parametro.Fi)
            c_metspt.GriValoreDatoUtente(i, 4) = m_db.Modello.Dati.IntNomiSpt(i, Geo.Parametro.Fi)
            c_metspt.GriValoreBooleano(i, 5) = m_db.Modello.Dati.IntSptAttivo(i, Geo.Parametro.Su)
            c_metspt.GriValoreDatoUtente(i, 6) = m_db.Modello.Dati.IntNomiSpt(i, Geo.Parametro.Su)
            c_metspt.GriValoreBooleano(i, 7) = m_db.Modello.Dati.IntSptAttivo(i, Geo.Parametro.Vs)
            c_metspt.GriValoreDatoUtente(i, 8) = m_db.Modello.Dati.IntNomiSpt(i, Geo.Parametro.Vs)
        Next i

        ' Same column layout as the SPT grid above, but read from the CPT-side arrays IntCptAttivo
        ' and IntNomiCpt. Any change to one grid's columns must be made in both.
        c_metcpt.GriNumRig = m_db.Modello.Dati.StrNumero
        For i As Integer = 0 To m_db.Modello.Dati.StrNumero - 1
            c_metcpt.GriTitoloRighe(i).Titolo = CStr(i + 1)
            c_metcpt.GriTitoloRighe(i).Descrizione = "Strato " & CStr(i + 1)
            c_metcpt.GriValoreStringa(i, 0) = m_db.Modello.Dati.StrNome(i)
            c_metcpt.GriValoreBooleano(i, 1) = m_db.Modello.Dati.IntCptAttivo(i, Geo.Parametro.Dr)
            c_metcpt.GriValoreDatoUtente(i, 2) = m_db.Modello.Dati.IntNomiCpt(i, Geo.Parametro.Dr)
            c_metcpt.GriValoreBooleano(i, 3) = m_db.Modello.Dati.IntCptAttivo(i, Geo.Parametro.Fi)
            c_metcpt.GriValoreDatoUtente(i, 4) = m_db.Modello.Dati.IntNomiCpt(i, Geo.Parametro.Fi)
            c_metcpt.GriValoreBooleano(i, 5) = m_db.Modello.Dati.IntCptAttivo(i, Geo.Parametro.Su)
            c_metcpt.GriValoreDatoUtente(i, 6) = m_db.Modello.Dati.IntNomiCpt(i, Geo.Parametro.Su)
            c_metcpt.GriValoreBooleano(i, 7) = m_db.Modello.Dati.IntCptAttivo(i, Geo.Parametro.Vs)
            c_metcpt.GriValoreDatoUtente(i, 8) = m_db.Modello.Dati.IntNomiCpt(i, Geo.Parametro.Vs)
        Next i

        'Gruppo Strati
        c_stra.GriNumRig = m_db.Modello.Dati.StrNumero
        ' Column 1 is not written by this loop. Columns 2 to 7 take the numeric layer values and
        ' column 8 takes the free-text description.
        For i As Integer = 0 To m_db.Modello.Dati.StrNumero - 1
            c_stra.GriTitoloRighe(i).Titolo = CStr(i + 1)
            c_stra.GriTitoloRighe(i).Descrizione = "Strato " & CStr(i + 1)
            c_stra.GriValoreStringa(i, 0) = m_db.Modello.Dati.StrNome(i)
            c_stra.GriValoreNumero(i, 2) = m_db.Modello.Dati.StrZ0(i)
            c_stra.GriValoreNumero(i, 3) = m_db.Modello.Dati.StrZ1(i)
            c_stra.GriValoreNumero(i, 4) = m_db.Modello.Dati.StrGd(i)
            c_stra.GriValoreNumero(i, 5) = m_db.Modello.Dati.StrGt(i)
            c_stra.GriValoreNumero(i, 6) = m_db.Modello.Dati.StrOCR(i)
            c_stra.GriValoreNumero(i, 7) = m_db.Modello.Dati.StrD50(i)
            c_stra.GriValoreStringa(i, 8) = m_db.Modello.Dati.StrDescrizione(i)
        Next i

        ' The water-table grid is sized by FalNumero, not StrNumero, so its row count is
        ' independent of the strata count.
        c_fald.GriNumRig = m_db.Modello.Dati.FalNumero
        For i As Integer = 0 To m_db.Modello.Dati.FalNumero - 1
            c_fald.GriTitoloRighe(i).Titolo = CStr(i + 1)
            c_fald.GriTitoloRighe(i).Descrizione = "Falda " & CStr(i + 1)
            c_fald.GriValoreNumero(i, 0) = m_db.Modello.Dati.FalZ0(i)
            c_fald.GriValoreNumero(i, 1) = m_db.Modello.Dati.FalZ1(i)
            c_fald.GriValoreNumero(i, 2) = m_db.Modello.Dati.FalGw(i)
            ' The two Boolean fields are shown as index columns, so True maps to index 1 and False
            ' to index 0. A true FalAttiva, for example, sets cell (i,3) to 1.
            If m_db.Modello.Dati.FalAttiva(i) Then
                c_fald.GriValoreIndice(i, 3) = 1
            Else
                c_fald.GriValoreIndice(i, 3) = 0
            End If
            If m_db.Modello.Dati.FalUsaZp(i) Then
                c_fald.GriValoreIndice(i, 4) = 1
            Else
                c_fald.GriValoreIndice(i, 4) = 0
            End If
            c_fald.GriValoreNumero(i, 5) = m_db.Modello.Dati.FalZp(i)
        Next

        'Dati Sperimentali
        Dim il As Integer = c_sptl.SelectedIndex
        ' The test list is rebuilt only when its item count differs from SptNumero. When the count
        ' matches, items and selection are left alone and il keeps the current selection.
        If c_sptl.Items.Count <> m_db.Modello.Dati.SptNumero Then
            c_sptl.BeginUpdate()
            c_sptl.Items.Clear()
            For i As Integer = 0 To m_db.Modello.Dati.SptNumero - 1
                c_sptl.Items.Add(String.Format("Prova {0}", i + 1))
            Next
            ' The previous selection survives a rebuild only if it is still in range. For example,
            ' with item 3 selected and the count dropping to 2, the selection and il both become
            ' 0, and with no tests left they become -1.
            If il >= 0 AndAlso il < c_sptl.Items.Count Then
                c_sptl.SelectedIndex = il
            Else
                If c_sptl.Items.Count > 0 Then
                    c_sptl.SelectedIndex = 0
                    il = 0
                Else
                    c_sptl.SelectedIndex = -1
                    il = -1
                End If
            End If
            c_sptl.EndUpdate()
        End If
        ' The detail grid shows test il only. An out-of-range or -1 index clears the name, the
        ' instrument data and the rows instead of reading the model.
        If il >= 0 AndAlso il < m_db.Modello.Dati.SptNumero Then
            c_sptl_nome.Text = m_db.Modello.Dati.SptNome(il)
            c_spt_ds.SptDatiStrumento = m_db.Modello.Dati.SptCopiaDatiStrumento(il)
            c_spt.GriNumRig = m_db.Modello.Dati.SptNumeroDati(il)
            ' Each row shows one reading of test il, with SptZ in column 0 and SptN in column 1.
            ' The row count comes from SptNumeroDati(il).
            For i As Integer = 0 To m_db.Modello.Dati.SptNumeroDati(il) - 1
                c_spt.GriTitoloRighe(i).Titolo = CStr(i + 1)
                c_spt.GriTitoloRighe(i).Descrizione = "Sondaggio " & CStr(i + 1)
                c_spt.GriValoreNumero(i, 0) = m_db.Modello.Dati.SptZ(il, i)
                c_spt.GriValoreNumero(i, 1) = m_db.Modello.Dati.SptN(il, i)
            Next
        Else
            c_sptl_nome.Text = String.Empty
            c_spt_ds.SptDatiStrumento = Nothing
            c_spt.GriNumRig = 0
        End If

        ' The CPT list is handled exactly like the SPT list above, using its own index ip and
        ' CptNumero.
        Dim ip As Integer = c_cptl.SelectedIndex
        If c_cptl.Items.Count <> m_db.Modello.Dati.CptNumero Then
            c_cptl.BeginUpdate()
            c_cptl.Items.Clear()
            For i As Integer = 0 To m_db.Modello.Dati.CptNumero - 1
                c_cptl.Items.Add(String.Format("Prova {0}", i + 1))
            Next
            If ip >= 0 AndAlso ip < c_cptl.Items.Count Then
                c_cptl.SelectedIndex = ip
            Else
                If c_cptl.Items.Count > 0 Then
                    c_cptl.SelectedIndex = 0
                    ip = 0
                Else
                    c_cptl.SelectedIndex = -1
                    ip = -1
                End If
            End If
            c_cptl.EndUpdate()
        End If
        ' Column 1 takes CptQc here, where the SPT grid shows SptN.
        If ip >= 0 AndAlso ip < m_db.Modello.Dati.CptNumero Then
            c_cptl_nome.Text = m_db.Modello.Dati.CptNome(ip)
            c_cpt_ds.CptDatiStrumento = m_db.Modello.Dati.CptCopiaDatiStrumento(ip)
            c_cpt.GriNumRig = m_db.Modello.Dati.CptNumeroDati(ip)
            For i As Integer = 0 To m_db.Modello.Dati.CptNumeroDati(ip) - 1
                c_cpt.GriTitoloRighe(i).Titolo = CStr(i + 1)
                c_cpt.GriTitoloRighe(i).Descrizione = "Sondaggio " & CStr(i + 1)
                c_cpt.GriValoreNumero(i, 0) = m_db.Modello.Dati.CptZ(ip, i)
                c_cpt.GriValoreNumero(i, 1) = m_db.Modello.Dati.CptQc(ip, i)
            Next
        Else
            c_cptl_nome.Text = String.Empty
            c_cpt_ds.CptDatiStrumento = Nothing
            c_cpt.GriNumRig = 0
        End If

        'Interpretazioni
        Select Case m_db.Modello.Dati.IntOpzSceltaCorrelazione
            ' Only the two averaging methods have a combo entry. Any other value leaves c_opzscc
            ' with no selection (-1), and c_opzscp below works the same way.
            Case GeoInterpretazione.MetodoSceltaValore.MediaAritmetica
                c_opzscc.SelectedIndex = 0
            Case GeoInterpretazione.MetodoSceltaValore.MediaGeometrica
                c_opzscc.SelectedIndex = 1
            Case Else
                c_opzscc.SelectedIndex = -1
        End Select
        Select Case m_db.Modello.Dati.IntOpzSceltaProva
            Case GeoInterpretazione.MetodoSceltaValore.MediaAritmetica
                c_opzscp.SelectedIndex = 0
            Case GeoInterpretazione.MetodoSceltaValore.MediaGeometrica
                c_opzscp.SelectedIndex = 1
            Case Else
                c_opzscp.SelectedIndex = -1
        End Select

        ' The three option panels are given the values returned by the IntOpzCopiaDati properties,
        ' not the model fields directly.
        c_opzsta.StatOpzioni = m_db.Modello.Dati.IntOpzCopiaDatiStatistica
        c_opzspt.SptOpzioni = m_db.Modello.Dati.IntOpzCopiaDatiSpt
        c_opzcpt.CptOpzioni = m_db.Modello.Dati.IntOpzCopiaDatiCpt

    End Sub

    '------------------------------------------------------------
    'Crea nuovo file
    '------------------------------------------------------------
    Private Sub CtrlNuovoFile()
        ' DatiModificati is forced True before ProgNuovoFile runs, so that call always sees the
        ' data as modified, whatever edits were actually made.
        g_dp.DatiModificati = True
        If Not g_dp.ProgNuovoFile(c_salvafile, AddressOf SalvaFile, True, True) Then Exit Sub
        ' The model is replaced only when ProgNuovoFile returns True. Controls and drawing are then
        ' rebuilt from the new DBCarTer.
        m_db = New DBCarTer
        ' The new model must be shown before redrawing, since DisAggiorna runs after the controls
        ' have been reloaded.
        CtrlAggiorna()
        DisAggiorna(True)
    End Sub

    '------------------------------------------------------------
    'Apre file
    '------------------------------------------------------------
    Private Sub CtrlApriFile()
        g_dp.DatiModificati = True
        ' The Boolean result of ProgApriFile is not checked. The refresh below runs in every case
        ' and shows whatever m_db holds afterwards.
        g_dp.ProgApriFile(c_aprifile, c_salvafile, AddressOf ApriFile, AddressOf SalvaFile, True, True)
        'Forza l'evento scatene ora 
        m_evoff = True
        ' m_evoff is True during the refresh, so OnKeyDown ignores keys meanwhile. It is cleared
        ' only after both CtrlAggiorna and DisAggiorna return.
        CtrlAggiorna()
        DisAggiorna(True)
        m_evoff = False
    End Sub

    '------------------------------------------------------------
    'Salva file
    '------------------------------------------------------------
    Private Function CtrlSalvaFile() As Boolean
        ' Saving to the current name changes nothing shown, so unlike save-as no refresh follows.
        Return g_dp.ProgSalvaFile(c_salvafile, AddressOf SalvaFile, True)
    End Function

    '------------------------------------------------------------
    'Salva file con nome
    '------------------------------------------------------------
    Private Function CtrlSalvaFileConNome() As Boolean
        ' The result is kept and returned only after the refresh, so callers still learn whether
        ' the save succeeded. The refresh also resets the form caption from IntestazioneProgramma.
        Dim ris As Boolean = g_dp.ProgSalvaFileConNome(c_salvafile, AddressOf SalvaFile, True)
        'Forza l'evento scatene ora 
        m_evoff = True
        CtrlAggiorna()
        DisAggiorna(True)
        m_evoff = False
        Return ris
    End Function

    '------------------------------------------------------------
    'Esce file
    '------------------------------------------------------------
    Private Function CtrlEsciFile() As Boolean
        g_dp.DatiModificati = True
        ' DatiModificati is forced True before exiting. The returned value is what OnClosing uses
        ' as e.Cancel.
        Return g_dp.ProgEsciFile(c_salvafile, AddressOf SalvaFile, True, True)
    End Function

    '------------------------------------------------------------
    'Salva relazione
    '------------------------------------------------------------
    Private Sub CtrlSalvaRelazione()
        ' CreaRelazione is passed as the callback that builds the report, together with an empty
        ' string as the last argument.
        g_dp.ProgSalvaRelazione(c_salvafile, AddressOf CreaRelazione, True, True, String.Empty)
    End Sub

    '------------------------------------------------------------
    'Copia negli appunti
    '------------------------------------------------------------
    Private Sub CtrlAppuntiCopia()
        ' The copy reads the current model inside AppuntiCopia. Controls are not refreshed,
        ' because the model does not change.
        AppuntiCopia()
    End Sub

    '------------------------------------------------------------
    'Recupera dagli appunti
    '------------------------------------------------------------
    Private Sub CtrlAppuntiIncolla()
        ' AppuntiRecupera returns Nothing when no model can be recovered, and in that case neither
        ' the model nor the display is touched.
        Dim db As ModCarTer = AppuntiRecupera()
        If db IsNot Nothing Then
            ' Only the Modello inside m_db is replaced. The DBCarTer object itself stays the same
            ' instance.
            m_db.Modello = db
            'Forza l'evento scatene ora
            m_evoff = True
            CtrlAggiorna()
            DisAggiorna(True)
            m_evoff = False
        End If
    End Sub

    '------------------------------------------------------------
    'Stampa
    '------------------------------------------------------------
    Private Sub CtrlStampa()
        ' The report tab is selected first, so the argument below evaluates False and the panels
        ' are disabled while the report is shown. Nothing in this method enables them again.
        c_tabcad.SelectedTab = c_tabcad_rel
        CtrAttivaPannelli(c_tabcad.SelectedTab Is c_tabcad_cad)
        ' The report is regenerated into c_web before each print, so the output reflects the
        ' current model.
        CreaRelazioneWebCtr()
        c_web.ShowPrintDialog()
    End Sub

    '------------------------------------------------------------
    'Anteprima stampa
    '------------------------------------------------------------
    Private Sub CtrlAnteprimaStampa()
        c_tabcad.SelectedTab = c_tabcad_rel
        CtrAttivaPannelli(c_tabcad.SelectedTab Is c_tabcad_cad)
        CreaRelazioneWebCtr()
        c_web.ShowPrintPreviewDialog()
    End Sub

    '------------------------------------------------------------
    'Opzioni
    '------------------------------------------------------------
    Private Sub CtrlOpzioni()
        Try
            ' The options are reloaded into the model only when the global-parameters dialog
            ' returns True, using the parameter GEOREL_PARGLO_ENTE_RICHIEDENTE as the source.
            If g_dp.ApriGestioneParametriGlobali("IS_GeoRel", Me, c_msg_box) Then
                'Aggiorna il modello con il modello contenuto nel programma
                m_db.Modello.Opzioni.LeggiValori(g_dp.ParGlo(GEOREL_PARGLO_ENTE_RICHIEDENTE), Nothing)
            End If
        Catch ex As Exception
            ' Any error is reported in a box, and execution then falls through to the refresh
            ' below.
            MessageBox.Show(ex.Message, g_dp.TitoloProg, _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Error)
        End Try
        'Forza l'evento scatene ora 
        m_evoff = True
        ' The refresh runs even when the dialog was cancelled or failed, so the display always
        ' matches m_db after this command.
        CtrlAggiorna()
        DisAggiorna(True)
        m_evoff = False
    End Sub

    '------------------------------------------------------------
    'Opzioni relazione
    '------------------------------------------------------------
    Private Sub CtrlOpzioniRelazione()
        Try
            ' The dialog result is ignored. A full refresh follows in every case, because the
            ' dialog may change settings that the report and drawing read.
            Using d As New DlgOpzioniRelazione
                d.ShowDialog(Me)
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message, g_dp.TitoloProg, _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Error)
        End Try
        'Forza l'evento scatene ora 
        m_evoff = True
        CtrlAggiorna()
        DisAggiorna(True)
        m_evoff = False
    End Sub

#End Region

#Region "Metodi gestione trappole"

    '------------------------------------------------------------
    'trappola da menu
    '------------------------------------------------------------
    Private Sub CtrlAttivaTrappolaDaMenu()
        ' px and py are the grid steps and ox and oy are the origin. All four are parsed before
        ' anything is applied.
        Dim px, py, ox, oy As Double
        Dim att As Boolean
        Try
            ' The checkbox state is read inside the Try together with the texts, and is passed on
            ' only if all four parses succeed.
            att = c_cmcad_gri.Checked
            ' Double.Parse reads with the current culture, so the round-trip text written by
            ' CtrlAggiornaMenuCad parses back to the same value.
            px = Double.Parse(c_cmcad_grix.Text)
            py = Double.Parse(c_cmcad_griy.Text)
            ox = Double.Parse(c_cmcad_grix0.Text)
            oy = Double.Parse(c_cmcad_griy0.Text)
        Catch ex As Exception
            ' If any text does not parse, the current trap settings stay exactly as they were,
            ' including whether trapping is on.
            Exit Sub
        End Try
        ' Turning trapping off also goes through this call, so it too depends on valid, positive
        ' step texts.
        CtrlAttivaTrappola(att, px, py, ox, oy)
    End Sub

    '------------------------------------------------------------
    'Attiva trappola griglia
    '------------------------------------------------------------
    Private Sub CtrlAttivaTrappola(ByVal att As Boolean, _
                                   ByVal px As Double, ByVal py As Double, _
                                   ByVal ox As Double, ByVal oy As Double)

        'Verifca
        If px <= 0 OrElse py <= 0 Then Exit Sub

        'Attiva
        c_cad.CadTrappolaGrigliaPassoX = px
        ' For example, px=0.5, py=0.5, ox=0, oy=0 give a half-unit grid anchored at (0,0). A step
        ' of zero or less in either direction changes nothing at all, not even the on/off state.
        c_cad.CadTrappolaGrigliaPassoY = py
        c_cad.CadTrappolaGrigliaOrigine = New G2dPunto(ox, oy)

        If att = True Then
            ' Every trap type is switched off before grid snapping is enabled, so only grid
            ' snapping stays active afterwards.
            c_cad.CadTrappolaAttivaTutti(False)
            c_cad.CadTrappolaAttivaTipo(CadTipoTrappola.Griglia, True)
            c_cad.CadTrappolaAttiva = True
        Else
            ' Switching off clears only the master flag. The step and origin set above are kept
            ' for the next activation.
            c_cad.CadTrappolaAttiva = False
        End If

    End Sub

    '------------------------------------------------------------
    'Aggiorna contenuto menu cad
    '------------------------------------------------------------
    Friend Sub CtrlAggiornaMenuCad()
        ' The box is checked only when trapping is on and the grid type is among the active ones.
        ' Any other trap setup shows it unchecked.
        c_cmcad_gri.Checked = (c_cad.CadTrappolaAttiva = True AndAlso _
                               c_cad.CadTrappolaTipoAttivo(CadTipoTrappola.Griglia) = True)
        ' R uses the current culture and keeps every digit needed to read the value back.
        ' CtrlAttivaTrappolaDaMenu parses this text back.
        c_cmcad_grix.Text = String.Format("{0:R}", c_cad.CadTrappolaGrigliaPassoX)
        c_cmcad_griy.Text = String.Format("{0:R}", c_cad.CadTrappolaGrigliaPassoY)
        c_cmcad_grix0.Text = String.Format("{0:R}", c_cad.CadTrappolaGrigliaOrigine.x)
        c_cmcad_griy0.Text = String.Format("{0:R}", c_cad.CadTrappolaGrigliaOrigine.y)
    End Sub

#End Region

#Region "Metodi gestione interpretazione"

    '------------------------------------------------------------
    'Modifica le interpretazioni da maschera dr
    '------------------------------------------------------------
    Private Sub CtrlModificaCorrelazioniSptDr(ByVal istr As Integer)
        ' IntCopiaDati(istr) fetches the interpretation methods of layer istr. The dialog edits
        ' their IntSptDr set, and the two-argument IntCopiaDati call stores them back on OK.
        Try
            Using d As New DlgCorSptDr
                Dim mi As GeoIntInsMetodi = m_db.Modello.Dati.IntCopiaDati(istr)
                d.IntCorrelazioni = mi.IntSptDr
                ' Any result other than OK skips the write-back through IntCopiaDati.
                If d.ShowDialog(Me) = DialogResult.OK Then
                    m_db.Modello.Dati.IntCopiaDati(istr, mi)
                End If
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message, g_dp.TitoloProg, _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Error)
        End Try
    End Sub

    '------------------------------------------------------------
    'Modifica le interpretazioni da maschera fi
    '------------------------------------------------------------
    Private Sub CtrlModificaCorrelazioniSptFi(ByVal istr As Integer)
        ' Same pattern as the Dr editor, applied to the IntSptFi correlations of layer istr.
        Try
            Using d As New DlgCorSptFi
                Dim mi As GeoIntInsMetodi = m_db.Modello.Dati.IntCopiaDati(istr)
                d.IntCorrelazioni = mi.IntSptFi
                If d.ShowDialog(Me) = DialogResult.OK Then
                    m_db.Modello.Dati.IntCopiaDati(istr, mi)
                End If
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message, g_dp.TitoloProg, _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Error)
        End Try
    End Sub

    '------------------------------------------------------------
    'Modifica le interpretazioni da maschera su
    '------------------------------------------------------------
    Private Sub CtrlModificaCorrelazioniSptSu(ByVal istr As Integer)
        ' Same pattern as the Dr editor, applied to the IntSptSu correlations of layer istr.
        Try
            Using d As New DlgCorSptSu
                Dim mi As GeoIntInsMetodi = m_db.Modello.Dati.IntCopiaDati(istr)
                d.IntCorrelazioni = mi.IntSptSu
                If d.ShowDialog(Me) = DialogResult.OK Then
                    m_db.Modello.Dati.IntCopiaDati(istr, mi)
                End If
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message, g_dp.TitoloProg, _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Error)
        End Try
    End Sub

    '------------------------------------------------------------
    'Modifica le interpretazioni da maschera vs
    '------------------------------------------------------------
    Private Sub CtrlModificaCorrelazioniSptVs(ByVal istr As Integer)
        ' Same pattern as the Dr editor, applied to the IntSptVs correlations of layer istr.
        Try
            Using d As New DlgCorSptVs
                Dim mi As GeoIntInsMetodi = m_db.Modello.Dati.IntCopiaDati(istr)
                d.IntCorrelazioni = mi.IntSptVs
                If d.ShowDialog(Me) = DialogResult.OK Then
                    m_db.Modello.Dati.IntCopiaDati(istr, mi)
                End If
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message, g_dp.TitoloProg, _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Error)
        End Try
    End Sub

    '----------------------------------------------------------------------------------
    'Modifica le interpretazioni secondo procedura automatica
    '----------------------------------------------------------------------------------
    Private Sub CtrlWizardCorrelazioniSpt()
        Try
            Dim ea As New ErrAscoltaElenco
            ' The model proposes SPT correlations itself. No refresh runs here, so the caller must
            ' refresh the grids if they should show the result.
            m_db.Modello.Dati.ProponiCorrelazioniSpt()
        Catch ex As Exception
            MessageBox.Show(ex.Message, g_dp.TitoloProg, _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Error)
        End Try
    End Sub

    '------------------------------------------------------------
    'Modifica le interpretazioni da maschera dr
    '------------------------------------------------------------
    Private Sub CtrlModificaCorrelazioniCptDr(ByVal istr As Integer)
        ' CPT counterpart of the SPT Dr editor: the dialog gets the IntCptDr set of layer istr,
        ' and the methods are stored back only on OK.
        Try
            Using d As New DlgCorCptDr
                Dim mi As GeoIntInsMetodi = m_db.Modello.Dati.IntCopiaDati(istr)
                d.IntCorrelazioni = mi.IntCptDr
                If d.ShowDialog(Me) = DialogResult.OK Then
                    m_db.Modello.Dati.IntCopiaDati(istr, mi)
                End If
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message, g_dp.TitoloProg, _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Error)
        End Try
    End Sub

    '------------------------------------------------------------
    'Modifica le interpretazioni da maschera fi
    '------------------------------------------------------------
    Private Sub CtrlModificaCorrelazioniCptFi(ByVal istr As Integer)
        ' CPT counterpart of the Fi editor, using IntCptFi.
        Try
            Using d As New DlgCorCptFi
                Dim mi As GeoIntInsMetodi = m_db.Modello.Dati.IntCopiaDati(istr)
                d.IntCorrelazioni = mi.IntCptFi
                If d.ShowDialog(Me) = DialogResult.OK Then
                    m_db.Modello.Dati.IntCopiaDati(istr, mi)
                End If
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message, g_dp.TitoloProg, _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Error)
        End Try
    End Sub

    '------------------------------------------------------------
    'Modifica le interpretazioni da maschera su
    '------------------------------------------------------------
    Private Sub CtrlModificaCorrelazioniCptSu(ByVal istr As Integer)
        ' CPT counterpart of the Su editor, using IntCptSu.
        Try
            Using d As New DlgCorCptSu
                Dim mi As GeoIntInsMetodi = m_db.Modello.Dati.IntCopiaDati(istr)
                d.IntCorrelazioni = mi.IntCptSu
                If d.ShowDialog(Me) = DialogResult.OK Then
                    m_db.Modello.Dati.IntCopiaDati(istr, mi)
                End If
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message, g_dp.TitoloProg, _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Error)
        End Try
    End Sub

    '------------------------------------------------------------
    'Modifica le interpretazioni da maschera vs
    '------------------------------------------------------------
    Private Sub CtrlModificaCorrelazioniCptVs(ByVal istr As Integer)
        ' CPT counterpart of the Vs editor, using IntCptVs.
        Try
            Using d As New DlgCorCptVs
                Dim mi As GeoIntInsMetodi = m_db.Modello.Dati.IntCopiaDati(istr)
                d.IntCorrelazioni = mi.IntCptVs
                If d.ShowDialog(Me) = DialogResult.OK Then
                    m_db.Modello.Dati.IntCopiaDati(istr, mi)
                End If
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message, g_dp.TitoloProg, _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Error)
        End Try
    End Sub

    '----------------------------------------------------------------------------------
    'Modifica le interpretazioni secondo procedura automatica
    '----------------------------------------------------------------------------------
    Private Sub CtrlWizardCorrelazioniCpt()
        Try
            Dim ea As New ErrAscoltaElenco
            ' Errors from the proposal are shown in a box. As with the SPT version, no refresh
            ' happens here.
            m_db.Modello.Dati.ProponiCorrelazioniCpt()
        Catch ex As Exception
            MessageBox.Show(ex.Message, g_dp.TitoloProg, _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

#Region "Metodi gestione form"

    '----------------------------------------------------------------------------------
    'Abilita/disabilita i pannelli input e interpretazione
    '----------------------------------------------------------------------------------
    Private Sub CtrAttivaPannelli(ByVal att As Boolean)
        'Menu ed impostazioni
        c_menu_imp.Enabled = att
        ' The menus, the toolbar and the input tab control all receive the same flag, so False
        ' leaves the user only the CAD or report area.
        c_menu_info.Enabled = att
        c_menu_mod.Enabled = att
        c_tool.Enabled = att
        'Pannello imput 
        c_tabctr.Enabled = att
    End Sub

    '------------------------------------------------------------
    'Evento form closing
    '------------------------------------------------------------
    Protected Overrides Sub OnClosing(ByVal e As CancelEventArgs)
        ' The base handler runs first, so other closing logic gets its turn before the save prompt
        ' decides on cancellation.
        MyBase.OnClosing(e)
        ' In demo mode the exit prompt is skipped and the form closes without offering to save.
        If g_dp.DemoAttiva = False Then
            ' A True result from CtrlEsciFile cancels the close and keeps the form open, while
            ' False lets it close.
            e.Cancel = CtrlEsciFile()
        End If
    End Sub

    '------------------------------------------------------------
    'Evento form resize
    '------------------------------------------------------------
    Protected Overrides Sub OnResize(ByVal e As EventArgs)
        MyBase.OnResize(e)
        ' The view is re-fitted only when WindowState changes, for example from Normal to
        ' Maximized. Plain drag-resizing within one state does not call CadVistaOttimizza.
        If WindowState <> m_wsold Then
            c_cad.CadVistaOttimizza()
            m_wsold = WindowState
        End If
    End Sub

    '------------------------------------------------------------
    'Evento tasto down
    '------------------------------------------------------------
    Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
        MyBase.OnKeyDown(e)
        ' Keys are ignored while a refresh or another guarded update has m_evoff raised.
        If m_evoff = True Then Exit Sub
        'Annulla comando
        If e.KeyCode = Keys.Escape Then
            ' Escape first closes or cancels a pending CAD command. Grid snapping is turned off
            ' only when the command queue is empty.
            If c_cmd_coda.Numero > 0 Then
                c_cmd_coda.ChiudiOAnnulla(True)
            Else
                If c_cmcad_gri.Checked = True Then
                    ' m_evoff is raised around the uncheck so that code testing the flag does not
                    ' react to this programmatic change.
                    m_evoff = True
                    c_cmcad_gri.Checked = False
                    ' CtrlAttivaTrappolaDaMenu then reads the now unchecked box and applies it.
                    ' Snapping is turned off only if the menu step texts parse and are positive.
                    CtrlAttivaTrappolaDaMenu()
                    m_evoff = False
                End If
            End If
        End If
    End Sub

#End Region


End Class
