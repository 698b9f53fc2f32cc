' Builds and refreshes the main window of the georeferenced report tool. The constructor maximizes
' the form, scales fonts, lays out the four column panels, creates a DBCarTer and loads its
' options from a global parameter, showing any error in a message box. It then fills the controls
' and renders the output. DisAggiorna chooses the output from the selected tab: a CAD drawing
' through Disegna, or an HTML report in the web control. ImpostaDB swaps the model and repeats the
' refresh. m_evoff stays True during constructor setup and during ImpostaDB, and is cleared only
' after the refresh ends.
Imports OmniaIS, OmniaIS.ModCommon
Imports OmniaIS.ProGeo

Partial Public Class GeoRelForm
  Inherits System.Windows.Forms.Form
  '
#Region "Declarations"
  '
  '
#End Region
#Region "Declarations2"
  '
  Friend m_evoff As Boolean = True
  '
  Private m_wsold As FormWindowState = Me.WindowState
  '
  '
#End Region
#Region "Costruttore"
  '
  Public Sub New()
    '
    ' This call is required by the Windows Form Designer.
    InitializeComponent()
    '
    ' Add any initialization after the InitializeComponent() call.
    Me.WindowState = FormWindowState.Maximized
    '
    WGui.ScalaFontDpi(Me, 96)
    '
    c_colstr.Location = New Point(3, 3)
    ' Subtracting 6 from the client width, together with x = 3, leaves a 3-pixel margin on each
    ' side. For example, a client width of 400 gives a panel of width 394 spanning x 3 to 397.
    c_colstr.Width = c_tabctr_str.ClientSize.Width - 6
    ' Anchoring to left and right makes the panel stretch with its tab page after this initial
    ' sizing.
    c_colstr.Anchor = AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Top
    '
    c_colpro.Location = New Point(3, 3)
    c_colpro.Width = c_tabctr_pro.ClientSize.Width - 6
    c_colpro.Anchor = AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Top
    '
    c_colpar.Location = New Point(3, 3)
    c_colpar.Width = c_tabctr_par.ClientSize.Width - 6
    c_colpar.Anchor = AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Top
    '
    c_colana.Location = New Point(3, 3)
    c_colana.Width = c_tabctr_par.ClientSize.Width - 6
    c_colana.Anchor = AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Top
    '
    m_db = New DBCarTer
    '
    Try
      '
      m_db.Modello.Opzioni.LeggiValori(g_dp.ParGlo(GEOREL_PARGLO_ENTE_RICHIEDENTE), Nothing)
      '
    Catch ex As Exception
      '
      MessageBox.Show(ex.Message, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
      '
    End Try
    '
    CtrlImposta()
    '
    CtrlAggiorna()
    '
    DisAggiorna(True)
    '
    m_evoff = False
  End Sub
  '
#End Region
  ''' <summary>
  ''' Replaces the current model with d and then redraws. Unlike the constructor, it does not reload
  ''' options from the global parameter, so d keeps the options it already has.
  ''' </summary>
  Friend Sub ImpostaDB(ByVal d As DBCarTer)
    '
    m_db = d
    '
    m_evoff = True
    '
    CtrlAggiorna()
    '
    DisAggiorna(True)
    '
    m_evoff = False
    '
  End Sub
#Region "Disegna"
  ''' <summary>
  ''' Activates the "Disegno" layer first, so the model is drawn onto that layer; rv is passed
  ''' unchanged to ModelDisegna.
  ''' </summary>
  Private Sub Disegna(ByVal rv As Boolean)
    '
    Dim iDis As New ModCarTerIndicazioniDisegno
    '
    iDis.UMConvenzioni = g_dp.UnitaMisura
    '
    c_cad.CadLivelli.Attiva("Disegno")
    '
    AppMod.ModelDisegna(m_db.Modello, c_cad, iDis, rv)
    '
  End Sub
#End Region
#Region "CreaRelazione"
  '
  Private Function CreaRelazione() As RelRelazione
    '
    Dim i As New OmniaIS.Model.IndicazioniRelazione
    '
    i.UMConvenzioni = g_dp.UnitaMisura
    '
    i.InserisciImmagini = g_dp.ParGlo(GEOREL_PARGLO_PARAMETRI_RELAZIONI).ParBoolean(GEOREL_PARLOC_INSERISCI_IMMAGINI)
    ' The pixel size comes from the report-specific parameter. CreaRelazioneWebCtr reads the web
    ' one instead, and that is the only setting that differs between the two methods.
    i.PixelImmagini = g_dp.ParGlo(GEOREL_PARGLO_PARAMETRI_RELAZIONI).ParInteger(GEOREL_PARLOC_PIXEL_IMMAGINI_REL)
    i.MaxLarghezzaImmagini = g_dp.ParGlo(GEOREL_PARGLO_PARAMETRI_RELAZIONI).ParDouble(GEOREL_PARLOC_MAX_LARGHEZZA)
    i.MaxAltezzaImmagini = g_dp.ParGlo(GEOREL_PARGLO_PARAMETRI_RELAZIONI).ParDouble(GEOREL_PARLOC_MAX_ALTEZZA)
    ' Image alignment is fixed to top-left rather than read from parameters.
    i.StiImgAllineamento = RelStileImg.RelAllImmagine.RelAllFixTopLeft
    i.StiImgAltezzaTesto = g_dp.ParGlo(GEOREL_PARGLO_PARAMETRI_RELAZIONI).ParInteger(GEOREL_PARLOC_SI_ALTEZZA)
    i.StiImgNomeFont = g_dp.ParGlo(GEOREL_PARGLO_PARAMETRI_RELAZIONI).ParString(GEOREL_PARLOC_SI_FONT)
    i.StiParAltezzaTesto = g_dp.ParGlo(GEOREL_PARGLO_PARAMETRI_RELAZIONI).ParInteger(GEOREL_PARLOC_SP_ALTEZZA)
    i.StiParNomeFont = g_dp.ParGlo(GEOREL_PARGLO_PARAMETRI_RELAZIONI).ParString(GEOREL_PARLOC_SP_FONT)
    i.StiTabAltezzaTesto = g_dp.ParGlo(GEOREL_PARGLO_PARAMETRI_RELAZIONI).ParInteger(GEOREL_PARLOC_ST_ALTEZZA)
    i.StiTabNomeFont = g_dp.ParGlo(GEOREL_PARGLO_PARAMETRI_RELAZIONI).ParString(GEOREL_PARLOC_ST_FONT)
    '
    Return m_db.Modello.CreaRelazione(i)
    '
  End Function
  '
#End Region

#Region "CreaRelazioneWebCtr"
  '
  Private Sub CreaRelazioneWebCtr()
    '
    Dim i As New OmniaIS.Model.IndicazioniRelazione
    '
    i.UMConvenzioni = g_dp.UnitaMisura
    '
    i.InserisciImmagini = g_dp.ParGlo(GEOREL_PARGLO_PARAMETRI_RELAZIONI).ParBoolean(GEOREL_PARLOC_INSERISCI_IMMAGINI)
    i.PixelImmagini = g_dp.ParGlo(GEOREL_PARGLO_PARAMETRI_RELAZIONI).ParInteger(GEOREL_PARLOC_PIXEL_IMMAGINI_WEB)
    i.MaxLarghezzaImmagini = g_dp.ParGlo(GEOREL_PARGLO_PARAMETRI_RELAZIONI).ParDouble(GEOREL_PARLOC_MAX_LARGHEZZA)
    i.MaxAltezzaImmagini = g_dp.ParGlo(GEOREL_PARGLO_PARAMETRI_RELAZIONI).ParDouble(GEOREL_PARLOC_MAX_ALTEZZA)
    i.StiImgAllineamento = RelStileImg.RelAllImmagine.RelAllFixTopLeft
    i.StiImgAltezzaTesto = g_dp.ParGlo(GEOREL_PARGLO_PARAMETRI_RELAZIONI).ParInteger(GEOREL_PARLOC_SI_ALTEZZA)
    i.StiImgNomeFont = g_dp.ParGlo(GEOREL_PARGLO_PARAMETRI_RELAZIONI).ParString(GEOREL_PARLOC_SI_FONT)
    i.StiParAltezzaTesto = g_dp.ParGlo(GEOREL_PARGLO_PARAMETRI_RELAZIONI).ParInteger(GEOREL_PARLOC_SP_ALTEZZA)
    i.StiParNomeFont = g_dp.ParGlo(GEOREL_PARGLO_PARAMETRI_RELAZIONI).ParString(GEOREL_PARLOC_SP_FONT)
    i.StiTabAltezzaTesto = g_dp.ParGlo(GEOREL_PARGLO_PARAMETRI_RELAZIONI).ParInteger(GEOREL_PARLOC_ST_ALTEZZA)
    i.StiTabNomeFont = g_dp.ParGlo(GEOREL_PARGLO_PARAMETRI_RELAZIONI).ParString(GEOREL_PARLOC_ST_FONT)
    '
    c_web.AllowNavigation = True
    ' Navigation and drag-drop are enabled on the web control before the report is rendered into
    ' it.
    c_web.AllowWebBrowserDrop = True
    '
    AppMod.ModelCreaRelazioneWebCtr(m_db.Modello, i, c_web)
    '
  End Sub
  '
#End Region
#Region "CaricaFile"
  ''' <summary>
  ''' Saving and opening both go through m_db and pass g_dp along with the file name.
  ''' </summary>
  Private Sub SalvaFile(ByVal fn As String)
    m_db.SalvaFile(fn, g_dp)
  End Sub
  Private Sub ApriFile(ByVal fn As String)
    m_db.ApriFile(fn, g_dp)
  End Sub
#End Region

#Region "AppuntiCopia"
  ''' <summary>
  ''' Puts the model on the clipboard under the ModCarTer type, then copies the entire CAD content
  ''' as well.
  ''' </summary>
  Private Sub AppuntiCopia()
    '
    AppMod.ModelAppuntiCopia(GetType(ModCarTer), m_db.Modello)
    c_cad.CadAppuntiCopiaTutto()
    '
  End Sub
#End Region
#Region "AppuntiPaste"
  ''' <summary>
  ''' Uses the same ModCarTer type as AppuntiCopia, so the check and the retrieval match what was
  ''' copied.
  ''' </summary>
  Private Function AppuntiRecuperabili() As Boolean
    '
    Return AppMod.ModelAppuntiRecuperabili(GetType(ModCarTer))
    '
  End Function
  Private Function AppuntiRecupera() As ModCarTer
    '
    Return AppMod.ModelAppuntiRecupera(GetType(ModCarTer))
    '
  End Function
#End Region
#Region "DisAggiorna"
  ''' <summary>
  ''' With the CAD tab selected the model is redrawn, passing rv through. With any other tab
  ''' selected the web report is rebuilt and rv is ignored.
  ''' </summary>
  Friend Sub DisAggiorna(ByVal rv As Boolean)
    '
    If c_tabcad.SelectedTab Is c_tabcad_cad Then
      '
      Disegna(rv)
      '
    Else
      '
      CreaRelazioneWebCtr()
      '
    End If
    '
  End Sub
#End Region
End Class
