' Builds the main window that edits, draws and reports a model held in m_db, whose options are
' read from the global parameters at startup. The constructor creates the model, sets up the
' controls once through CtrlImposta, then refreshes the view and the control values. DisAggiorna
' picks the output from the selected tab: a CAD drawing or a report generated into a web control.
' The m_evoff flag stays True while code changes the controls and is cleared only at the end of
' the constructor and of ImpostaDB. The clipboard methods all use the ModSpintaMuro type as key,
' so a copied model can be checked for and recovered.
Imports OmniaIS

Partial Public Class SpintaMuroForm
  Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' Starts True so it already covers construction; the constructor and ImpostaDB set it False only
  ''' after the controls and the view have been refreshed.
  ''' </summary>
  Friend m_evoff As Boolean = True
  ''' <summary>
  ''' Field initializers run before the constructor body, so this holds the window state from before
  ''' the form is maximized.
  ''' </summary>
  Private m_wsold As FormWindowState = Me.WindowState

  ''' <summary>
  ''' m_db must exist before CtrlImposta, which sizes the strata grid from the model's strata count,
  ''' and the controls must be set up before DisAggiorna and CtrlAggiorna fill them.
  ''' </summary>
  Public Sub New()
    ' Chiamata richiesta da Progettazione Windows Form.
    InitializeComponent()

    ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
    Me.WindowState = FormWindowState.Maximized
    WGui.ScalaFontDpi(Me, 96)

    ' anagrafica
    m_db = New ProGeo.DBSpintaMuro
    ' If the options cannot be read, the error is shown and construction continues with the model
    ' as created.
    Try
      ' opzioni
      m_db.Modello.Opzioni.LeggiValori(SpintaMuro.g_dp.ParGlo(0), Nothing)
    Catch ex As Exception
      MessageBox.Show(ex.Message, SpintaMuro.g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try

    ' imposta i controlli
    CtrlImposta()

    ' disegna
    DisAggiorna(True)
    ' aggiorna i controlli
    CtrlAggiorna()

    Me.m_evoff = False

  End Sub

  ''' <summary>
  ''' Swaps in another model with events suppressed, refreshing the control values first and then
  ''' the drawing or report; CtrlImposta is not run again.
  ''' </summary>
  Friend Sub ImpostaDB(ByVal d As ProGeo.DBSpintaMuro)
    m_db = d
    m_evoff = True
    ' modello modificato
    CtrlAggiorna()
    ' disegna
    DisAggiorna(True)
    ' eventi attivi
    m_evoff = False
  End Sub

  ''' <summary>
  ''' The "Disegno" layer is activated so the model's entities go onto it rather than onto the
  ''' "Modello" layer created in CtrlImposta; rv is passed through unchanged.
  ''' </summary>
  Private Sub Disegna(ByVal rv As Boolean)
    Dim tdis As New Model.IndicazioniDisegno()
    tdis.UMConvenzioni = g_dp.UnitaMisura
    ' attiva il livello per il disegno
    c_cad.CadLivelli.Attiva("Disegno")
    AppMod.ModelDisegna(m_db.Modello, c_cad, tdis, rv)
  End Sub

  ''' <summary>
  ''' Maps the graphics parameters ParGlo(1) onto the report settings: boolean 0 enables images,
  ''' integer 0 is their pixel size, doubles 0 and 1 their maximum width and height, integers 1 to 3
  ''' and strings 0 to 2 the text heights and fonts for image captions, paragraphs and tables.
  ''' CreaRelazioneWebCtr repeats the same mapping, so the two must be changed together.
  ''' </summary>
  Private Function CreaRelazione() As RelRelazione
    Dim tind As New Model.IndicazioniRelazione()
    tind.UMConvenzioni = g_dp.UnitaMisura
    ' immagini presenti nei parametri grafici
    tind.InserisciImmagini = g_dp.ParGlo(1).ParBoolean(0)
    tind.PixelImmagini = g_dp.ParGlo(1).ParInteger(0)
    tind.MaxLarghezzaImmagini = g_dp.ParGlo(1).ParDouble(0)
    tind.MaxAltezzaImmagini = g_dp.ParGlo(1).ParDouble(1)
    tind.StiImgAllineamento = RelStileImg.RelAllImmagine.Centrato
    tind.StiImgAltezzaTesto = g_dp.ParGlo(1).ParInteger(1)
    tind.StiImgNomeFont = g_dp.ParGlo(1).ParString(0)
    tind.StiParAltezzaTesto = g_dp.ParGlo(1).ParInteger(2)
    tind.StiParNomeFont = g_dp.ParGlo(1).ParString(1)
    tind.StiTabAltezzaTesto = g_dp.ParGlo(1).ParInteger(3)
    tind.StiTabNomeFont = g_dp.ParGlo(1).ParString(2)
    Return m_db.Modello.CreaRelazione(tind)
  End Function

  Private Sub CreaRelazioneWebCtr()
    Dim tind As New Model.IndicazioniRelazione()
    tind.UMConvenzioni = g_dp.UnitaMisura
    ' immagini presenti nei parametri grafici
    tind.InserisciImmagini = g_dp.ParGlo(1).ParBoolean(0)
    tind.PixelImmagini = g_dp.ParGlo(1).ParInteger(0)
    tind.MaxLarghezzaImmagini = g_dp.ParGlo(1).ParDouble(0)
    tind.MaxAltezzaImmagini = g_dp.ParGlo(1).ParDouble(1)
    tind.StiImgAllineamento = RelStileImg.RelAllImmagine.Centrato
    tind.StiImgAltezzaTesto = g_dp.ParGlo(1).ParInteger(1)
    tind.StiImgNomeFont = g_dp.ParGlo(1).ParString(0)
    tind.StiParAltezzaTesto = g_dp.ParGlo(1).ParInteger(2)
    tind.StiParNomeFont = g_dp.ParGlo(1).ParString(1)
    tind.StiTabAltezzaTesto = g_dp.ParGlo(1).ParInteger(3)
    tind.StiTabNomeFont = g_dp.ParGlo(1).ParString(2)
    ' The web control is allowed to navigate and accept drops before the report is generated into
    ' it.
    c_web.AllowNavigation = True
    c_web.AllowWebBrowserDrop = True
    AppMod.ModelCreaRelazioneWebCtr(m_db.Modello, tind, c_web)
  End Sub

  ''' <summary>
  ''' Saving and opening both go through m_db together with the global parameters g_dp.
  ''' </summary>
  Private Sub SalvaFile(ByVal fn As String)
    m_db.SalvaFile(fn, g_dp)
  End Sub

  Private Sub ApriFile(ByVal fn As String)
    m_db.ApriFile(fn, g_dp)
  End Sub

  ''' <summary>
  ''' The model is put on the clipboard under its type, then the CAD control copies its whole
  ''' drawing as well.
  ''' </summary>
  Private Sub AppuntiCopia()
    AppMod.ModelAppuntiCopia(GetType(ProGeo.ModSpintaMuro), m_db.Modello)
    c_cad.CadAppuntiCopiaTutto()
  End Sub

  ''' <summary>
  ''' Uses the same type key as AppuntiCopia, so this is True only for a model copied that way.
  ''' </summary>
  Private Function AppuntiRecuperabili() As Boolean
    Return AppMod.ModelAppuntiRecuperabili(GetType(ProGeo.ModSpintaMuro))
  End Function

  Private Function AppuntiRecupera() As ProGeo.ModSpintaMuro
    Return AppMod.ModelAppuntiRecupera(GetType(ProGeo.ModSpintaMuro))
  End Function

  ''' <summary>
  ''' Only the visible view is refreshed: the drawing when the CAD tab is selected, otherwise the
  ''' report; rv matters only for the drawing.
  ''' </summary>
  Friend Sub DisAggiorna(ByVal rv As Boolean)
    If (c_tabcad.SelectedTab Is c_tabcad_cad) Then
      Disegna(rv)
    Else
      CreaRelazioneWebCtr()
    End If
  End Sub

  Private Sub CtrlImposta()
    ' nasconde il controllo di input
    c_tool_inp_lab.Visible = False
    c_tool_inp_txt.Visible = False

    ' Drawing is suspended while the layer is created and configured, then resumed.
    c_cad.CadSospendiDisegno = True
    ' crea livelli
    c_cad.CadLivelli.Crea("Modello", False)
    ' The "Modello" layer is made non-snappable, non-selectable and non-readable, so it takes no
    ' part in interaction.
    c_cad.CadLivelli.StatoIntrappolabile("Modello") = False
    c_cad.CadLivelli.StatoSelezionabile("Modello") = False
    c_cad.CadLivelli.StatoLeggibile("Modello") = False
    c_cad.CadSospendiDisegno = False

    CtrlAttivaTrappola(False, 50, 50, 0, 0)

    ' griglia strati
    c_stra.GriTitoloRigAlt = 12
    c_stra.GriTitoloColLar = 12
    ' dimensiona
    c_stra.GriImposta(m_db.Modello.Dati.StrNumero, 6, False)
    c_stra.GriTitoloColonne(0).Titolo = "Nome"
    c_stra.GriTitoloColonne(0).Descrizione = "Nome dello strato"
    c_stra.GriTitoloColonne(0).TipoDato = CtrGriStringhe.TabTipoDato.Stringa

    c_stra.GriTitoloColonne(1).Titolo = "Quota"
    c_stra.GriTitoloColonne(1).Descrizione = "Quota iniziale"
    c_stra.GriTitoloColonne(1).TipoDato = CtrGriStringhe.TabTipoDato.Numero
    c_stra.GriTitoloColonne(1).TipoDatoGrandezza = UMisGrandezza.Lunghezza
    ' Length and unit-weight columns take their unit index from the user's unit conventions; the
    ' angle and conductivity columns set a quantity but no unit index.
    c_stra.GriTitoloColonne(1).TipoDatoIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.misLunghezza)
    c_stra.GriTitoloColonne(1).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.ArrotondaCifreDopoVirgola
    ' OrdineBase is -1 for elevation and angle and -5 for the unit weights and conductivity.
    c_stra.GriTitoloColonne(1).TipoDatoOpzioniNumero.OrdineBase = -1

    c_stra.GriTitoloColonne(2).Titolo = "gd"
    c_stra.GriTitoloColonne(2).Descrizione = "Peso di volume secco"
    c_stra.GriTitoloColonne(2).TipoDato = CtrGriStringhe.TabTipoDato.Numero
    c_stra.GriTitoloColonne(2).TipoDatoGrandezza = UMisGrandezza.PesoDiVolume
    c_stra.GriTitoloColonne(2).TipoDatoIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.misPesoDiVolume)
    c_stra.GriTitoloColonne(2).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.ArrotondaCifreDopoVirgola
    c_stra.GriTitoloColonne(2).TipoDatoOpzioniNumero.OrdineBase = -5
    c_stra.GriTitoloColonne(3).Titolo = "gt"
    c_stra.GriTitoloColonne(3).Descrizione = "Peso di volume saturo"
    c_stra.GriTitoloColonne(3).TipoDato = CtrGriStringhe.TabTipoDato.Numero
    c_stra.GriTitoloColonne(3).TipoDatoGrandezza = UMisGrandezza.PesoDiVolume
    c_stra.GriTitoloColonne(3).TipoDatoIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.misPesoDiVolume)
    c_stra.GriTitoloColonne(3).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.ArrotondaCifreDopoVirgola
    c_stra.GriTitoloColonne(3).TipoDatoOpzioniNumero.OrdineBase = -5
    c_stra.GriTitoloColonne(4).Titolo = "fi"
    c_stra.GriTitoloColonne(4).Descrizione = "Angolo di res. al taglio"
    c_stra.GriTitoloColonne(4).TipoDato = CtrGriStringhe.TabTipoDato.Numero
    c_stra.GriTitoloColonne(4).TipoDatoGrandezza = UMisGrandezza.AngoloPiano
    c_stra.GriTitoloColonne(4).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.ArrotondaCifreDopoVirgola
    c_stra.GriTitoloColonne(4).TipoDatoOpzioniNumero.OrdineBase = -1
    c_stra.GriTitoloColonne(5).Titolo = "k"
    c_stra.GriTitoloColonne(5).Descrizione = "Conducibilità idraulica"
    c_stra.GriTitoloColonne(5).TipoDato = CtrGriStringhe.TabTipoDato.Numero
    c_stra.GriTitoloColonne(5).TipoDatoGrandezza = UMisGrandezza.Velocita
    c_stra.GriTitoloColonne(5).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.ArrotondaCifreDopoVirgola
    c_stra.GriTitoloColonne(5).TipoDatoOpzioniNumero.OrdineBase = -5

    ' iposta le grandezze
    c_mur_alt.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.misLunghezza)
    c_mur_binf.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.misLunghezza)
    c_mur_lun.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.misLunghezza)
    c_mur_hs.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.misLunghezza)
    c_mur_sm.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.misLunghezza)
    c_mur_sv.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.misLunghezza)
    c_mur_g.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.misPesoDiVolume)
    c_fal_z0.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.misLunghezza)
    c_cna_la.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.misLunghezza)
    c_cna_q0.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.misCaricoDiSuperficie)
    c_cna_q1.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.misCaricoDiSuperficie)
    c_tef_gd.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.misPesoDiVolume)
    c_tef_gt.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.misPesoDiVolume)
    c_tef_hv.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.misLunghezza)
    c_tef_hfv.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.misLunghezza)
    c_tef_avph.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.misLunghezza)
    ' opzioni Normativa
    If c_ni_zn.Items.Count <> 4 Then
      c_ni_zn.BeginUpdate()
      c_ni_zn.Items.Clear()
      c_ni_zn.Items.Add("Zona 1")
      c_ni_zn.Items.Add("Zona 2")
      c_ni_zn.Items.Add("Zona 3")
      c_ni_zn.Items.Add("Zona 4")
      c_ni_zn.EndUpdate()
    End If
    If c_ni_cs.Items.Count <> 5 Then
      c_ni_cs.BeginUpdate()
      c_ni_cs.Items.Clear()
      c_ni_cs.Items.Add("Classe A")
      c_ni_cs.Items.Add("Classe B")
      c_ni_cs.Items.Add("Classe C")
      c_ni_cs.Items.Add("Classe D")
      c_ni_cs.Items.Add("Classe E")
      c_ni_cs.EndUpdate()
    End If
    If c_ec8_ts.Items.Count <> 2 Then
      c_ec8_ts.BeginUpdate()
      c_ec8_ts.Items.Clear()
      c_ec8_ts.Items.Add("Spettro tipo 1")
      c_ec8_ts.Items.Add("Spettro tipo 2")
      c_ec8_ts.EndUpdate()
    End If
    If c_ec8_cs.Items.Count <> 5 Then
      c_ec8_cs.BeginUpdate()
      c_ec8_cs.Items.Clear()
      c_ec8_cs.Items.Add("Classe A")
      c_ec8_cs.Items.Add("Classe B")
      c_ec8_cs.Items.Add("Classe C")
      c_ec8_cs.Items.Add("Classe D")
      c_ec8_cs.Items.Add("Classe E")
      c_ec8_cs.EndUpdate()
    End If
    ' Unlike the other numeric fields, this one gets a fixed unit index rather than one from the
    ' conventions.
    c_ec8_ag.NumIndiceUnita = 1
  End Sub


End Class
