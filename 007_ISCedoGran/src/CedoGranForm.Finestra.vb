' Form logic that links a DBCedoGran model to a CAD drawing view and a browser-hosted report, and
' handles file, clipboard and display updates. The constructor builds the model, loads its
' options, sets up and fills the controls, then draws. ImpostaDB and the constructor both raise
' m_evoff while they refresh controls and lower it only at the end. DisAggiorna shows the drawing
' or the report depending on which tab is selected.
Option Explicit On
Imports OmniaIS
Imports OmniaIS.ProGeo

Partial Public Class CedoGranForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Starts True so that control events raised during construction are ignored until New clears
    ''' it.
    ''' </summary>
    Friend m_evoff As Boolean = True
    ''' <summary>
    ''' Read during field initialization, before New maximizes the form.
    ''' </summary>
    Private m_wsold As FormWindowState = Me.WindowState

    Public Sub New()

        ' Chiamata richiesta dalla finestra di progettazione.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        Me.WindowState = Windows.Forms.FormWindowState.Maximized

        'ridimensiona font
        ScalaFontDpi(Me, 96)

        ' Placing the control at (3,3) with width equal to the parent's client width minus 6
        ' leaves a 3-pixel margin on each side, so a 500-pixel parent gives 494. The anchors then
        ' keep it stretching horizontally when the parent is resized.
        c_colter.Location = New System.Drawing.Point(3, 3)
        c_colter.Width = c_colter.Parent.ClientSize.Width - 6
        c_colter.Anchor = System.Windows.Forms.AnchorStyles.Left _
            Or System.Windows.Forms.AnchorStyles.Right _
            Or System.Windows.Forms.AnchorStyles.Top
        c_colfon.Location = New System.Drawing.Point(3, 3)
        c_colfon.Width = c_colfon.Parent.ClientSize.Width - 6
        c_colfon.Anchor = System.Windows.Forms.AnchorStyles.Left _
            Or System.Windows.Forms.AnchorStyles.Right _
            Or System.Windows.Forms.AnchorStyles.Top
        c_colcal.Location = New System.Drawing.Point(3, 3)
        c_colcal.Width = c_colcal.Parent.ClientSize.Width - 6
        c_colcal.Anchor = System.Windows.Forms.AnchorStyles.Left _
            Or System.Windows.Forms.AnchorStyles.Right _
            Or System.Windows.Forms.AnchorStyles.Top


        ' The model must exist before the next step writes options into m_db.Modello.
        m_db = New OmniaIS.ProGeo.DBCedoGran

        'carica le opzioni varie in database del modello
        Try
            m_db.Modello.Opzioni.LeggiValori(g_dp.ParGlo(NumParGlo.PI_OPZIONI_VARIE), Nothing)
        Catch ex As Exception
            ' A failed read only shows a message, and construction carries on.
            MessageBox.Show(ex.Message, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        ' Controls are set up and filled, and the view is drawn with rv True, before events are
        ' re-enabled.
        CtrlImposta()
        CtrlAggiorna()
        DisAggiorna(True)
        m_evoff = False
    End Sub

    ''' <summary>
    ''' Swaps in another model and refreshes everything with events suppressed. m_evoff is always
    ''' False on return, whatever it was before the call.
    ''' </summary>
    Friend Sub ImpostaDB(ByVal d As DBCedoGran)
        m_db = d
        m_evoff = True
        CtrlAggiorna()
        DisAggiorna(True)
        m_evoff = False
    End Sub
    Private Sub Disegna(ByVal rv As Boolean)
        Dim ind As New ProGeo.ModCedoGranIndicazioniDisegno
        ind.UMConvenzioni = g_dp.UnitaMisura
        ' The selected grid row becomes the stress index, and any negative selection is normalized
        ' to -1.
        If c_sol.GriSelRig >= 0 Then
            ind.IndiceSollecitazione = c_sol.GriSelRig
        Else
            ind.IndiceSollecitazione = -1
        End If
        ' The "Disegno" layer is activated so that the model is drawn on it.
        c_cad.CadLivelli.Attiva("Disegno")
        AppMod.ModelDisegna(m_db.Modello, c_cad, ind, rv)
    End Sub
    ''' <summary>
    ''' Maps the PI_DATIRELAZIONE global parameter onto report settings: boolean 0, integers 0 to 3,
    ''' doubles 0 to 1 and strings 0 to 2. CreaRelazioneWebCtr repeats the same mapping, so changes
    ''' must be made in both places.
    ''' </summary>
    Private Function CreaRelazione() As RelRelazione
        Dim ri As New OmniaIS.Model.IndicazioniRelazione
        ri.UMConvenzioni = g_dp.UnitaMisura
        ri.InserisciImmagini = g_dp.ParGlo(NumParGlo.PI_DATIRELAZIONE).ParBoolean(0)
        ri.PixelImmagini = CInt(g_dp.ParGlo(NumParGlo.PI_DATIRELAZIONE).ParInteger(0))
        ri.MaxLarghezzaImmagini = CDbl(g_dp.ParGlo(NumParGlo.PI_DATIRELAZIONE).ParDouble(0))
        ri.MaxAltezzaImmagini = CDbl(g_dp.ParGlo(NumParGlo.PI_DATIRELAZIONE).ParDouble(1))
        ri.StiImgAllineamento = RelStileImg.RelAllImmagine.ISAllineato
        ri.StiImgAltezzaTesto = CInt(g_dp.ParGlo(NumParGlo.PI_DATIRELAZIONE).ParInteger(1))
        ri.StiImgNomeFont = CStr(g_dp.ParGlo(NumParGlo.PI_DATIRELAZIONE).ParString(0))
        ri.StiParAltezzaTesto = CInt(g_dp.ParGlo(NumParGlo.PI_DATIRELAZIONE).ParInteger(2))
        ri.StiParNomeFont = CStr(g_dp.ParGlo(NumParGlo.PI_DATIRELAZIONE).ParString(1))
        ri.StiTabAltezzaTesto = CInt(g_dp.ParGlo(NumParGlo.PI_DATIRELAZIONE).ParInteger(3))
        ri.StiTabNomeFont = CStr(g_dp.ParGlo(NumParGlo.PI_DATIRELAZIONE).ParString(2))

        Dim rel As RelRelazione
        rel = m_db.Modello.CreaRelazione(ri)
        Return rel
    End Function
    Private Sub CreaRelazioneWebCtr()
        Dim ri As New OmniaIS.Model.IndicazioniRelazione
        ri.UMConvenzioni = g_dp.UnitaMisura
        ri.InserisciImmagini = g_dp.ParGlo(NumParGlo.PI_DATIRELAZIONE).ParBoolean(0)
        ri.PixelImmagini = CInt(g_dp.ParGlo(NumParGlo.PI_DATIRELAZIONE).ParInteger(0))
        ri.MaxLarghezzaImmagini = CDbl(g_dp.ParGlo(NumParGlo.PI_DATIRELAZIONE).ParDouble(0))
        ri.MaxAltezzaImmagini = CDbl(g_dp.ParGlo(NumParGlo.PI_DATIRELAZIONE).ParDouble(1))
        ri.StiImgAllineamento = RelStileImg.RelAllImmagine.ISAllineato
        ri.StiImgAltezzaTesto = CInt(g_dp.ParGlo(NumParGlo.PI_DATIRELAZIONE).ParInteger(1))
        ri.StiImgNomeFont = CStr(g_dp.ParGlo(NumParGlo.PI_DATIRELAZIONE).ParString(0))
        ri.StiParAltezzaTesto = CInt(g_dp.ParGlo(NumParGlo.PI_DATIRELAZIONE).ParInteger(2))
        ri.StiParNomeFont = CStr(g_dp.ParGlo(NumParGlo.PI_DATIRELAZIONE).ParString(1))
        ri.StiTabAltezzaTesto = CInt(g_dp.ParGlo(NumParGlo.PI_DATIRELAZIONE).ParInteger(3))
        ri.StiTabNomeFont = CStr(g_dp.ParGlo(NumParGlo.PI_DATIRELAZIONE).ParString(2))

        ' Navigation and drop are enabled before the report is written into the browser control.
        c_web.AllowNavigation = True
        c_web.AllowWebBrowserDrop = True
        AppMod.ModelCreaRelazioneWebCtr(Me.m_db.Modello, ri, c_web)
    End Sub
    Private Sub SalvaFile(ByVal fn As String)
        m_db.SalvaFile(fn, g_dp)
    End Sub
    Private Sub ApriFile(ByVal fn As String)
        m_db.ApriFile(fn, g_dp)
    End Sub
    Private Sub AppuntiCopia()
        ' The model is placed on the clipboard keyed by the ModCedoGran type, then the CAD drawing
        ' is copied as well.
        AppMod.ModelAppuntiCopia(GetType(ModCedoGran), m_db.Modello)
        c_cad.CadAppuntiCopiaTutto()
    End Sub
    Private Function AppuntiRecuperabili() As Boolean
        ' Uses the same type key as AppuntiCopia, so only models copied by that method match.
        Return AppMod.ModelAppuntiRecuperabili(GetType(ModCedoGran))
    End Function
    Private Function AppuntiRecupera() As ModCedoGran
        Return AppMod.ModelAppuntiRecupera(GetType(ModCedoGran))
    End Function
    ''' <summary>
    ''' rv only affects the drawing path, and the report is rebuilt whenever another tab is
    ''' selected.
    ''' </summary>
    Friend Sub DisAggiorna(Optional ByVal rv As Boolean = False)
        If c_tabcad.SelectedTab Is c_tabcad_cad Then
            Disegna(rv)
        Else
            CreaRelazioneWebCtr()
        End If
    End Sub
End Class
