' Connects the form's controls to the model in m_db and to the global settings in g_dp. Reports
' are built from parameter set 1 of g_dp.ParGlo, either as an object or rendered into the c_web
' browser control. File and clipboard commands hand off to m_db and OmniaIS.AppMod. CtrlImposta
' configures the layer grid, the load grid and the unit fields once, and CtrlAggiorna copies the
' model's current data into those controls using the same column indices. CtrlNuovoFile and
' CtrlApriFile replace or reload the model, then run CtrlAggiorna followed by DisAggiorna with
' m_evoff held True during the refresh.
Partial Public Class CedoEdoForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the report options from g_dp.ParGlo(1) by index and asks the model to build the
    ''' report. ParBoolean(0) switches images on. ParInteger 0 to 3 give image pixels and the image,
    ''' paragraph and table text heights. ParDouble 0 and 1 give the maximum image width and height.
    ''' ParString 0 to 2 give the image, paragraph and table fonts. Image alignment is always
    ''' Automatico and does not come from the parameters.
    ''' </summary>
    Private Function CreaRelazione() As OmniaIS.RelRelazione
        Dim rel_ind As New OmniaIS.Model.IndicazioniRelazione

        rel_ind.UMConvenzioni = g_dp.UnitaMisura
        rel_ind.InserisciImmagini = g_dp.ParGlo(1).ParBoolean(0)
        rel_ind.PixelImmagini = g_dp.ParGlo(1).ParInteger(0)
        rel_ind.MaxLarghezzaImmagini = g_dp.ParGlo(1).ParDouble(0)
        rel_ind.MaxAltezzaImmagini = g_dp.ParGlo(1).ParDouble(1)
        rel_ind.StiImgAllineamento = OmniaIS.RelStileImg.RelAllImmagine.Automatico
        rel_ind.StiImgAltezzaTesto = g_dp.ParGlo(1).ParInteger(1)
        rel_ind.StiImgNomeFont = g_dp.ParGlo(1).ParString(0)
        rel_ind.StiParAltezzaTesto = g_dp.ParGlo(1).ParInteger(2)
        rel_ind.StiParNomeFont = g_dp.ParGlo(1).ParString(1)
        rel_ind.StiTabAltezzaTesto = g_dp.ParGlo(1).ParInteger(3)
        rel_ind.StiTabNomeFont = g_dp.ParGlo(1).ParString(2)

        Return m_db.Modello.CreaRelazione(rel_ind)
    End Function

    ''' <summary>
    ''' Fills the same options with the same indices as CreaRelazione, so a change to the parameter
    ''' mapping has to be made in both methods. Instead of returning a report object, it passes the
    ''' model, the options and c_web to the AppMod helper, which produces the report in the browser
    ''' control.
    ''' </summary>
    Private Sub CreaRelazioneWebCtr()
        Dim rel_ind As New OmniaIS.Model.IndicazioniRelazione

        rel_ind.UMConvenzioni = g_dp.UnitaMisura
        rel_ind.InserisciImmagini = g_dp.ParGlo(1).ParBoolean(0)
        rel_ind.PixelImmagini = g_dp.ParGlo(1).ParInteger(0)
        rel_ind.MaxLarghezzaImmagini = g_dp.ParGlo(1).ParDouble(0)
        rel_ind.MaxAltezzaImmagini = g_dp.ParGlo(1).ParDouble(1)
        rel_ind.StiImgAllineamento = OmniaIS.RelStileImg.RelAllImmagine.Automatico
        rel_ind.StiImgAltezzaTesto = g_dp.ParGlo(1).ParInteger(1)
        rel_ind.StiImgNomeFont = g_dp.ParGlo(1).ParString(0)
        rel_ind.StiParAltezzaTesto = g_dp.ParGlo(1).ParInteger(2)
        rel_ind.StiParNomeFont = g_dp.ParGlo(1).ParString(1)
        rel_ind.StiTabAltezzaTesto = g_dp.ParGlo(1).ParInteger(3)
        rel_ind.StiTabNomeFont = g_dp.ParGlo(1).ParString(2)

        ' Both flags are set on c_web on every call, just before the report is handed to it.
        c_web.AllowNavigation = True
        c_web.AllowWebBrowserDrop = True

        OmniaIS.AppMod.ModelCreaRelazioneWebCtr(m_db.Modello, rel_ind, c_web)
    End Sub

    ''' <summary>
    ''' CtrlNuovoFile and CtrlApriFile pass this method and ApriFile as delegates to g_dp's file
    ''' routines. Each one forwards the chosen file name, together with g_dp, to the same m_db
    ''' instance.
    ''' </summary>
    Private Sub SalvaFile(ByVal fn As String)
        m_db.SalvaFile(fn, g_dp)
    End Sub
    Private Sub ApriFile(ByVal fn As String)
        m_db.ApriFile(fn, g_dp)
    End Sub

    ''' <summary>
    ''' Stores the model under the ModCedoEdo type key, then copies the whole CAD drawing through
    ''' c_cad as a separate step.
    ''' </summary>
    Private Sub AppuntiCopia()
        OmniaIS.AppMod.ModelAppuntiCopia(GetType(OmniaIS.ProGeo.ModCedoEdo), m_db.Modello)
        c_cad.CadAppuntiCopiaTutto()
    End Sub
    ''' <summary>
    ''' Uses the same ModCedoEdo type key as AppuntiCopia, so it reports only content stored for
    ''' this model type. Callers can check it before calling AppuntiRecupera.
    ''' </summary>
    Private Function AppuntiRecuperabili() As Boolean
        Return (OmniaIS.AppMod.ModelAppuntiRecuperabili(GetType(OmniaIS.ProGeo.ModCedoEdo)))
    End Function
    ''' <summary>
    ''' CType passes a Nothing result through as Nothing. A stored object of any other type raises
    ''' InvalidCastException.
    ''' </summary>
    Private Function AppuntiRecupera() As OmniaIS.ProGeo.ModCedoEdo
        Return (CType(OmniaIS.AppMod.ModelAppuntiRecupera(GetType(OmniaIS.ProGeo.ModCedoEdo)), OmniaIS.ProGeo.ModCedoEdo))
    End Function

    ''' <summary>
    ''' Redraws the CAD view when its tab is selected and otherwise rebuilds the whole report in
    ''' c_web. rv reaches only Disegna and is ignored in the report branch.
    ''' </summary>
    Friend Sub DisAggiorna(ByVal rv As Boolean)
        If c_tabcad.SelectedTab Is c_tabcad_cad Then
            Disegna(rv)
        Else
            CreaRelazioneWebCtr()
        End If
    End Sub

    ''' <summary>
    ''' One-time layout of the controls. Column indices set here must match the indices CtrlAggiorna
    ''' writes to, and unit indices come from g_dp.UnitaMisura at the time of the call.
    ''' </summary>
    Private Sub CtrlImposta()
        Dim i_tip As OmniaIS.UMisConvenzioni.Tipologia

        c_tool_inp_lab.Visible = False
        c_tool_inp_txt.Visible = False

        ' Drawing stays suspended while the "Modello" layer is created and its trap, select and
        ' read states are turned off, and it is resumed only after all four steps.
        c_cad.CadSospendiDisegno = True
        c_cad.CadLivelli.Crea("Modello", False)
        c_cad.CadLivelli.StatoIntrappolabile("Modello") = False
        c_cad.CadLivelli.StatoSelezionabile("Modello") = False
        c_cad.CadLivelli.StatoLeggibile("Modello") = False
        c_cad.CadSospendiDisegno = False
        CtrlAttivaTrappola(False, 50, 50, 0, 0)

        ' The layer grid has 11 columns. Column 0 is the name, 1 the starting elevation and 2 and
        ' 3 the dry and saturated unit weights. Columns 4 to 10 hold OCR, e0, Mv, RR, CR, cr and
        ' cc, the same order CtrlAggiorna uses. The initial row count is the model's StrNumero.
        c_stra.GriTitoloRigAlt = 12
        c_stra.GriTitoloColLar = 12
        c_stra.GriImposta(m_db.Modello.Dati.StrNumero, 11, False)
        c_stra.GriTitoloColonne(0).Titolo = "Nome"
        c_stra.GriTitoloColonne(0).Descrizione = "Nome dello strato"
        c_stra.GriTitoloColonne(0).Larghezza = 50
        c_stra.GriTitoloColonne(0).TipoDato = OmniaIS.CtrGriStringhe.TabTipoDato.Stringa
        c_stra.GriTitoloColonne(1).Titolo = "Quota"
        c_stra.GriTitoloColonne(1).Descrizione = "Quota iniziale"
        c_stra.GriTitoloColonne(1).Larghezza = 70
        c_stra.GriTitoloColonne(1).TipoDato = OmniaIS.CtrGriStringhe.TabTipoDato.Numero
        c_stra.GriTitoloColonne(1).TipoDatoGrandezza = OmniaIS.UMisGrandezza.Lunghezza
        i_tip = OmniaIS.UMisConvenzioni.Tipologia.Lunghezza
        ' The length unit index is looked up in the user's unit conventions, so the column follows
        ' g_dp.UnitaMisura rather than a fixed unit.
        c_stra.GriTitoloColonne(1).TipoDatoIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(i_tip)
        c_stra.GriTitoloColonne(1).TipoDatoOpzioniNumero.Arrotondamento = OmniaIS.UMis.OpzTestoNumero.MetodoArrotondamento.Automatico
        c_stra.GriTitoloColonne(1).TipoDatoOpzioniNumero.OrdineBase = -2
        c_stra.GriTitoloColonne(2).Titolo = "gd"
        c_stra.GriTitoloColonne(2).Descrizione = "Peso di volume secco"
        c_stra.GriTitoloColonne(2).Larghezza = 50
        c_stra.GriTitoloColonne(2).TipoDato = OmniaIS.CtrGriStringhe.TabTipoDato.Numero
        c_stra.GriTitoloColonne(2).TipoDatoGrandezza = OmniaIS.UMisGrandezza.PesoDiVolume
        i_tip = OmniaIS.UMisConvenzioni.Tipologia.PesoDiVolume
        c_stra.GriTitoloColonne(2).TipoDatoIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(i_tip)
        c_stra.GriTitoloColonne(2).TipoDatoOpzioniNumero.Arrotondamento = OmniaIS.UMis.OpzTestoNumero.MetodoArrotondamento.Automatico
        c_stra.GriTitoloColonne(2).TipoDatoOpzioniNumero.OrdineBase = -5
        c_stra.GriTitoloColonne(3).Titolo = "gt"
        c_stra.GriTitoloColonne(3).Descrizione = "Peso di volume saturo"
        c_stra.GriTitoloColonne(3).Larghezza = 50
        c_stra.GriTitoloColonne(3).TipoDato = OmniaIS.CtrGriStringhe.TabTipoDato.Numero
        c_stra.GriTitoloColonne(3).TipoDatoGrandezza = OmniaIS.UMisGrandezza.PesoDiVolume
        i_tip = OmniaIS.UMisConvenzioni.Tipologia.PesoDiVolume
        c_stra.GriTitoloColonne(3).TipoDatoIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(i_tip)
        c_stra.GriTitoloColonne(3).TipoDatoOpzioniNumero.Arrotondamento = OmniaIS.UMis.OpzTestoNumero.MetodoArrotondamento.Automatico
        c_stra.GriTitoloColonne(3).TipoDatoOpzioniNumero.OrdineBase = -5
        c_stra.GriTitoloColonne(4).Titolo = "OCR"
        c_stra.GriTitoloColonne(4).Descrizione = "Rapporto di preconsolidazione"
        c_stra.GriTitoloColonne(4).Larghezza = 50
        c_stra.GriTitoloColonne(4).TipoDato = OmniaIS.CtrGriStringhe.TabTipoDato.Numero
        ' OCR and the other dimensionless columns use no quantity and no unit index, with fixed
        ' decimals: 2 for OCR and e0, and 4 for RR, CR, cr and cc.
        c_stra.GriTitoloColonne(4).TipoDatoGrandezza = OmniaIS.UMisGrandezza.Nessuna
        c_stra.GriTitoloColonne(4).TipoDatoOpzioniNumero.Arrotondamento = OmniaIS.UMis.OpzTestoNumero.MetodoArrotondamento.Decimali
        c_stra.GriTitoloColonne(4).TipoDatoOpzioniNumero.Decimali = 2
        c_stra.GriTitoloColonne(5).Titolo = "e0"
        c_stra.GriTitoloColonne(5).Descrizione = "Indice dei vuoti"
        c_stra.GriTitoloColonne(5).Larghezza = 50
        c_stra.GriTitoloColonne(5).TipoDato = OmniaIS.CtrGriStringhe.TabTipoDato.Numero
        c_stra.GriTitoloColonne(5).TipoDatoGrandezza = OmniaIS.UMisGrandezza.Nessuna
        c_stra.GriTitoloColonne(5).TipoDatoOpzioniNumero.Arrotondamento = OmniaIS.UMis.OpzTestoNumero.MetodoArrotondamento.Decimali
        c_stra.GriTitoloColonne(5).TipoDatoOpzioniNumero.Decimali = 2
        c_stra.GriTitoloColonne(6).Titolo = "Mv"
        c_stra.GriTitoloColonne(6).Descrizione = "Coefficiente di compressibilità"
        c_stra.GriTitoloColonne(6).Larghezza = 50
        c_stra.GriTitoloColonne(6).TipoDato = OmniaIS.CtrGriStringhe.TabTipoDato.Numero
        c_stra.GriTitoloColonne(6).TipoDatoGrandezza = OmniaIS.UMisGrandezza.InversoPressione
        ' Unlike the other dimensional columns, Mv's unit index is set to 0 rather than looked up
        ' in g_dp.UnitaMisura.
        c_stra.GriTitoloColonne(6).TipoDatoIndiceUnita = 0
        c_stra.GriTitoloColonne(6).TipoDatoOpzioniNumero.Arrotondamento = OmniaIS.UMis.OpzTestoNumero.MetodoArrotondamento.Automatico
        c_stra.GriTitoloColonne(6).TipoDatoOpzioniNumero.OrdineBase = -4
        c_stra.GriTitoloColonne(7).Titolo = "RR"
        c_stra.GriTitoloColonne(7).Descrizione = "Rapporto di ricompressione"
        c_stra.GriTitoloColonne(7).Larghezza = 50
        c_stra.GriTitoloColonne(7).TipoDato = OmniaIS.CtrGriStringhe.TabTipoDato.Numero
        c_stra.GriTitoloColonne(7).TipoDatoGrandezza = OmniaIS.UMisGrandezza.Nessuna
        c_stra.GriTitoloColonne(7).TipoDatoOpzioniNumero.Arrotondamento = OmniaIS.UMis.OpzTestoNumero.MetodoArrotondamento.Decimali
        c_stra.GriTitoloColonne(7).TipoDatoOpzioniNumero.Decimali = 4
        c_stra.GriTitoloColonne(8).Titolo = "CR"
        c_stra.GriTitoloColonne(8).Descrizione = "Rapporto di compressione"
        c_stra.GriTitoloColonne(8).Larghezza = 50
        c_stra.GriTitoloColonne(8).TipoDato = OmniaIS.CtrGriStringhe.TabTipoDato.Numero
        c_stra.GriTitoloColonne(8).TipoDatoGrandezza = OmniaIS.UMisGrandezza.Nessuna
        c_stra.GriTitoloColonne(8).TipoDatoOpzioniNumero.Arrotondamento = OmniaIS.UMis.OpzTestoNumero.MetodoArrotondamento.Decimali
        c_stra.GriTitoloColonne(8).TipoDatoOpzioniNumero.Decimali = 4
        c_stra.GriTitoloColonne(9).Titolo = "cr"
        c_stra.GriTitoloColonne(9).Descrizione = "Indice di ricompressione"
        c_stra.GriTitoloColonne(9).Larghezza = 50
        c_stra.GriTitoloColonne(9).TipoDato = OmniaIS.CtrGriStringhe.TabTipoDato.Numero
        c_stra.GriTitoloColonne(9).TipoDatoGrandezza = OmniaIS.UMisGrandezza.Nessuna
        c_stra.GriTitoloColonne(9).TipoDatoOpzioniNumero.Arrotondamento = OmniaIS.UMis.OpzTestoNumero.MetodoArrotondamento.Decimali
        c_stra.GriTitoloColonne(9).TipoDatoOpzioniNumero.Decimali = 4
        c_stra.GriTitoloColonne(10).Titolo = "cc"
        c_stra.GriTitoloColonne(10).Descrizione = "Indice di compressione"
        c_stra.GriTitoloColonne(10).Larghezza = 50
        c_stra.GriTitoloColonne(10).TipoDato = OmniaIS.CtrGriStringhe.TabTipoDato.Numero
        c_stra.GriTitoloColonne(10).TipoDatoGrandezza = OmniaIS.UMisGrandezza.Nessuna
        c_stra.GriTitoloColonne(10).TipoDatoOpzioniNumero.Arrotondamento = OmniaIS.UMis.OpzTestoNumero.MetodoArrotondamento.Decimali
        c_stra.GriTitoloColonne(10).TipoDatoOpzioniNumero.Decimali = 4

        ' The load grid has two columns, the condition name and the normal force. The force column
        ' takes its unit index from the Forza conventions, and the row count comes from CarNumero.
        c_car.GriTitoloRigAlt = 12
        c_car.GriTitoloColLar = 12
        c_car.GriImposta(m_db.Modello.Dati.CarNumero, 2, False)
        c_car.GriTitoloColonne(0).Titolo = "Nome"
        c_car.GriTitoloColonne(0).Descrizione = "Nome della condizione di carico"
        c_car.GriTitoloColonne(0).Larghezza = 80
        c_car.GriTitoloColonne(0).TipoDato = OmniaIS.CtrGriStringhe.TabTipoDato.Stringa
        c_car.GriTitoloColonne(1).Titolo = "N"
        c_car.GriTitoloColonne(1).Descrizione = "Sforzo normale"
        c_car.GriTitoloColonne(1).Larghezza = 80
        c_car.GriTitoloColonne(1).TipoDato = OmniaIS.CtrGriStringhe.TabTipoDato.Numero
        c_car.GriTitoloColonne(1).TipoDatoGrandezza = OmniaIS.UMisGrandezza.Forza
        i_tip = OmniaIS.UMisConvenzioni.Tipologia.Forza
        c_car.GriTitoloColonne(1).TipoDatoIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(i_tip)
        c_car.GriTitoloColonne(1).TipoDatoOpzioniNumero.Arrotondamento = OmniaIS.UMis.OpzTestoNumero.MetodoArrotondamento.Automatico
        c_car.GriTitoloColonne(1).TipoDatoOpzioniNumero.OrdineBase = -2

        ' The elevation, rectangle sides, radius and water table depth fields all use the length
        ' unit. The water unit weight field uses the unit-weight unit.
        c_car_z.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(OmniaIS.UMisConvenzioni.Tipologia.Lunghezza)
        c_car_bx.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(OmniaIS.UMisConvenzioni.Tipologia.Lunghezza)
        c_car_hy.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(OmniaIS.UMisConvenzioni.Tipologia.Lunghezza)
        c_car_r.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(OmniaIS.UMisConvenzioni.Tipologia.Lunghezza)
        c_fal_z0.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(OmniaIS.UMisConvenzioni.Tipologia.Lunghezza)
        c_fal_gw.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(OmniaIS.UMisConvenzioni.Tipologia.PesoDiVolume)
    End Sub


    ''' <summary>
    ''' Copies model data into the controls. GriNumRig is set before each loop so that every row
    ''' index written afterwards exists. Rows are labelled from 1, so r = 0 shows "1" and "Strato
    ''' 1". When a count is 0, the loop runs For 0 To -1, does nothing and leaves an empty grid.
    ''' </summary>
    Friend Sub CtrlAggiorna()
        Me.Text = g_dp.IntestazioneProgramma()

        c_stra.GriNumRig = m_db.Modello.Dati.StrNumero
        For r = 0 To m_db.Modello.Dati.StrNumero - 1
            c_stra.GriTitoloRighe(r).Titolo = (r + 1).ToString
            c_stra.GriTitoloRighe(r).Descrizione = "Strato " + (r + 1).ToString
            c_stra.GriValoreStringa(r, 0) = m_db.Modello.Dati.StrNome(r)
            c_stra.GriValoreNumero(r, 1) = m_db.Modello.Dati.StrQuota(r)
            c_stra.GriValoreNumero(r, 2) = m_db.Modello.Dati.StrGd(r)
            c_stra.GriValoreNumero(r, 3) = m_db.Modello.Dati.StrGt(r)
            c_stra.GriValoreNumero(r, 4) = m_db.Modello.Dati.StrOCR(r)
            c_stra.GriValoreNumero(r, 5) = m_db.Modello.Dati.StrE(r)
            ' Columns 6 to 10 map to StrMv0Mv, StrMv1RR, StrMv1CR, StrMv2cr and StrMv2cc, matching
            ' the headers Mv, RR, CR, cr and cc set in CtrlImposta.
            c_stra.GriValoreNumero(r, 6) = m_db.Modello.Dati.StrMv0Mv(r)
            c_stra.GriValoreNumero(r, 7) = m_db.Modello.Dati.StrMv1RR(r)
            c_stra.GriValoreNumero(r, 8) = m_db.Modello.Dati.StrMv1CR(r)
            c_stra.GriValoreNumero(r, 9) = m_db.Modello.Dati.StrMv2cr(r)
            c_stra.GriValoreNumero(r, 10) = m_db.Modello.Dati.StrMv2cc(r)
        Next
        c_car.GriNumRig = m_db.Modello.Dati.CarNumero
        For r = 0 To m_db.Modello.Dati.CarNumero - 1
            c_car.GriTitoloRighe(r).Titolo = (r + 1).ToString
            c_car.GriTitoloRighe(r).Descrizione = "Cond. " + (r + 1).ToString
            c_car.GriValoreStringa(r, 0) = m_db.Modello.Dati.CarNome(r)
            c_car.GriValoreNumero(r, 1) = m_db.Modello.Dati.CarValore(r)
        Next
        ' Only RettangoloXY and Circolo select a radio button. Any other shape leaves both buttons
        ' as they were.
        Select Case m_db.Modello.Dati.CarTipo
            Case OmniaIS.G2d.Forma.RettangoloXY : c_car_tc0.Checked = True
            Case OmniaIS.G2d.Forma.Circolo : c_car_tc1.Checked = True
        End Select
        c_car_z.NumValore = m_db.Modello.Dati.CarQuota
        c_car_bx.NumValore = m_db.Modello.Dati.CarRettLatoX
        c_car_hy.NumValore = m_db.Modello.Dati.CarRettLatoY
        c_car_r.NumValore = m_db.Modello.Dati.CarCircRaggio
        c_fal_att.Checked = m_db.Modello.Dati.FaldaAttiva
        c_fal_z0.NumValore = m_db.Modello.Dati.FaldaZ0
        c_fal_gw.NumValore = m_db.Modello.Dati.FaldaGw
        ' Default takes c_mvMCalc0, so each MetN shifts by one: Met0 checks c_mvMCalc1 and Met3
        ' checks c_mvMCalc4. A value outside these five leaves the buttons unchanged.
        Select Case m_db.Modello.Dati.MetCalc
            Case OmniaIS.ProGeo.ModCedoEdo.ModMetodo.Default : c_mvMCalc0.Checked = True
            Case OmniaIS.ProGeo.ModCedoEdo.ModMetodo.Met0 : c_mvMCalc1.Checked = True
            Case OmniaIS.ProGeo.ModCedoEdo.ModMetodo.Met1 : c_mvMCalc2.Checked = True
            Case OmniaIS.ProGeo.ModCedoEdo.ModMetodo.Met2 : c_mvMCalc3.Checked = True
            Case OmniaIS.ProGeo.ModCedoEdo.ModMetodo.Met3 : c_mvMCalc4.Checked = True
        End Select
    End Sub


    ''' <summary>
    ''' If ProgNuovoFile returns False, the method exits and the current model and controls stay as
    ''' they are. Otherwise a fresh DBCedoEdo replaces m_db and the form is refreshed from it.
    ''' SalvaFile is passed as the save callback.
    ''' </summary>
    Private Sub CtrlNuovoFile()
        g_dp.DatiModificati = True
        If Not g_dp.ProgNuovoFile(c_salvafile, AddressOf SalvaFile, True, True) Then Exit Sub
        m_db = New OmniaIS.ProGeo.DBCedoEdo
        ' m_evoff stays True while CtrlAggiorna and DisAggiorna update the controls and is reset
        ' to False after both have run.
        m_evoff = True
        CtrlAggiorna()
        DisAggiorna(True)
        m_evoff = False
    End Sub
    ''' <summary>
    ''' ProgApriFile's result is not checked, so the refresh runs even when no file is loaded, and
    ''' the controls are rewritten from the current model. ApriFile loads into the existing m_db
    ''' instead of creating a new instance as CtrlNuovoFile does.
    ''' </summary>
    Private Sub CtrlApriFile()
        g_dp.DatiModificati = True
        g_dp.ProgApriFile(c_aprifile, c_salvafile, AddressOf ApriFile, AddressOf SalvaFile, True, True)
        m_evoff = True
        CtrlAggiorna()
        ' DisAggiorna runs after CtrlAggiorna, so the drawing or report is produced once the
        ' controls already show the loaded data.
        DisAggiorna(True)
        m_evoff = False
    End Sub
End Class
