' Sets up a form that owns a ProGeo.DBPortaPal database and keeps either a CAD drawing or an HTML
' report of its model in step with it. The constructor scales fonts and strips, lays out four
' panels, creates the database, reads options into its model and then refreshes controls and
' display. ImpostaDB swaps in another database and repeats that refresh. DisAggiorna picks drawing
' or report from the selected tab, while the file and clipboard methods hand m_db, its model or
' the model type to m_db and AppMod.
Imports OmniaIS

Partial Public Class PortaPaloForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' True from construction until the end of the constructor, and again while ImpostaDB
    ''' refreshes, so other code can tell these programmatic updates from user changes.
    ''' </summary>
    Private m_evoff As Boolean = True
    ''' <summary>
    ''' Field initializers run before the constructor body, so this holds the window state from
    ''' before the form is maximized.
    ''' </summary>
    Private m_wsold As FormWindowState = Me.WindowState

    Public Sub New()
        Me.InitializeComponent()
        Me.WindowState = FormWindowState.Maximized

        ' Fonts are rescaled first, then the toolbar and menu strips are shrunk by the factor
        ' 0.85.
        Call WGui.ScalaFontDpi(Me, 96)
        Call Me.ScalaToolStrip(Me.c_tool, 0.85)
        Call Me.ScalaMenuStrip(Me.c_menu, 0.85)

        ' Each panel sits 3 pixels in from the top-left of its container and is 6 narrower than
        ' it, leaving 3 on each side; e.g. client width 400 gives width 394, right edge at 397,
        ' and the right anchor keeps that margin on resize.
        c_colpal.Location = New Drawing.Point(3, 3)
        c_colpal.Width = c_tabctr_pal.ClientSize.Width - 6
        c_colpal.Anchor = System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right

        c_colstr.Location = New Drawing.Point(3, 3)
        c_colstr.Width = c_tabctr_str.ClientSize.Width - 6
        c_colstr.Anchor = System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right

        c_colpro.Location = New Drawing.Point(3, 3)
        c_colpro.Width = c_tabctr_pro.ClientSize.Width - 6
        c_colpro.Anchor = System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right

        c_colcas.Location = New Drawing.Point(3, 3)
        c_colcas.Width = c_tabctr_cas.ClientSize.Width - 6
        c_colcas.Anchor = System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right

        m_db = New ProGeo.DBPortaPal
        ' Runs on the new model before the stored options are read into it.
        m_db.Modello.Dati.CasAggiungiNTC18Approccio2(True, False)
        ' A failure reading the options is only reported; construction goes on with the options as
        ' they stood.
        Try
            m_db.Modello.Opzioni.LeggiValori(g_dp.ParGlo(GEN.IndGruGlo.OpzGen), Nothing)
        Catch ex As Exception
            MessageBox.Show(ex.Message, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        ' Controls are set up before CtrlAggiorna fills them and before the first display refresh.
        Call Me.CtrlImposta()

        Call Me.CtrlAggiorna()
        Call Me.DisAggiorna(True)

        m_evoff = False
    End Sub

    ''' <summary>
    ''' Keeps the passed database itself as m_db, so later edits act on the caller's object.
    ''' </summary>
    Friend Sub ImpostaDB(ByVal d As ProGeo.DBPortaPal)
        m_db = d

        m_evoff = True
        Call Me.CtrlAggiorna()
        Call Me.DisAggiorna(True)
        m_evoff = False
    End Sub

    ''' <summary>
    ''' The drawing is for the case chosen in the toolbar combo, or -1 when none is selected.
    ''' </summary>
    Private Sub Disegna(Optional ByVal rv As Boolean = False)
        Dim ind As New ProGeo.ModPortaPalIndicazioniDisegno

        ind.UMConvenzioni = g_dp.UnitaMisura
        If c_tool_cd_cmb.SelectedIndex >= 0 Then
            Dim idxc As PortaPalo.IndiciCaso = c_tool_cd_cmb.Items(c_tool_cd_cmb.SelectedIndex)
            ind.IndiceCaso = idxc.Caso
        Else
            ind.IndiceCaso = -1
        End If

        ' The "Disegno" layer is made active first so the model draws onto it.
        Call c_cad.CadLivelli.Attiva("Disegno")
        Call AppMod.ModelDisegna(m_db.Modello, c_cad, ind, rv)
    End Sub

    ''' <summary>
    ''' Report settings come from the RelGen group of global parameters; image alignment is always
    ''' centred.
    ''' </summary>
    Private Function CreaRelazione() As RelRelazione
        Dim ind As New Model.IndicazioniRelazione

        ind.UMConvenzioni = g_dp.UnitaMisura

        ind.InserisciImmagini = g_dp.ParGlo(GEN.IndGruGlo.RelGen).ParBoolean(GenRelGen.Img)
        ind.PixelImmagini = g_dp.ParGlo(GEN.IndGruGlo.RelGen).ParInteger(GenRelGen.PixImg)
        ind.MaxLarghezzaImmagini = g_dp.ParGlo(GEN.IndGruGlo.RelGen).ParDouble(GenRelGen.MaxLarImg)
        ind.MaxAltezzaImmagini = g_dp.ParGlo(GEN.IndGruGlo.RelGen).ParDouble(GenRelGen.MaxAltImg)

        ind.StiImgAllineamento = RelStileImg.RelAllImmagine.Centro
        ind.StiImgAltezzaTesto = g_dp.ParGlo(GEN.IndGruGlo.RelGen).ParInteger(GenRelGen.AltImgTes)
        ind.StiImgNomeFont = g_dp.ParGlo(GEN.IndGruGlo.RelGen).ParString(GenRelGen.FonImgTes)
        ind.StiParAltezzaTesto = g_dp.ParGlo(GEN.IndGruGlo.RelGen).ParInteger(GenRelGen.AltParTes)
        ind.StiParNomeFont = g_dp.ParGlo(GEN.IndGruGlo.RelGen).ParString(GenRelGen.FonParTes)
        ind.StiTabAltezzaTesto = g_dp.ParGlo(GEN.IndGruGlo.RelGen).ParInteger(GenRelGen.AltTabTes)
        ind.StiTabNomeFont = g_dp.ParGlo(GEN.IndGruGlo.RelGen).ParString(GenRelGen.FonTabTes)

        Return AppMod.ModelCreaRelazione(m_db.Modello, ind)
    End Function

    ''' <summary>
    ''' Same settings as CreaRelazione, but the report is rendered straight into the web control,
    ''' with navigation and drop enabled beforehand.
    ''' </summary>
    Private Sub CreaRelazioneWebCtr()
        Dim ind As New Model.IndicazioniRelazione

        ind.UMConvenzioni = g_dp.UnitaMisura

        ind.InserisciImmagini = g_dp.ParGlo(GEN.IndGruGlo.RelGen).ParBoolean(GenRelGen.Img)
        ind.PixelImmagini = g_dp.ParGlo(GEN.IndGruGlo.RelGen).ParInteger(GenRelGen.PixImg)
        ind.MaxLarghezzaImmagini = g_dp.ParGlo(GEN.IndGruGlo.RelGen).ParDouble(GenRelGen.MaxLarImg)
        ind.MaxAltezzaImmagini = g_dp.ParGlo(GEN.IndGruGlo.RelGen).ParDouble(GenRelGen.MaxAltImg)

        ind.StiImgAllineamento = RelStileImg.RelAllImmagine.Centro
        ind.StiImgAltezzaTesto = g_dp.ParGlo(GEN.IndGruGlo.RelGen).ParInteger(GenRelGen.AltImgTes)
        ind.StiImgNomeFont = g_dp.ParGlo(GEN.IndGruGlo.RelGen).ParString(GenRelGen.FonImgTes)
        ind.StiParAltezzaTesto = g_dp.ParGlo(GEN.IndGruGlo.RelGen).ParInteger(GenRelGen.AltParTes)
        ind.StiParNomeFont = g_dp.ParGlo(GEN.IndGruGlo.RelGen).ParString(GenRelGen.FonParTes)
        ind.StiTabAltezzaTesto = g_dp.ParGlo(GEN.IndGruGlo.RelGen).ParInteger(GenRelGen.AltTabTes)
        ind.StiTabNomeFont = g_dp.ParGlo(GEN.IndGruGlo.RelGen).ParString(GenRelGen.FonTabTes)

        c_web.AllowNavigation = True
        c_web.AllowWebBrowserDrop = True

        AppMod.ModelCreaRelazioneWebCtr(m_db.Modello, ind, c_web)
    End Sub

    Private Sub SalvaFile(ByVal fn As String)
        m_db.SalvaFile(fn, g_dp)
    End Sub

    Private Sub ApriFile(ByVal fn As String)
        m_db.ApriFile(fn, g_dp)
    End Sub

    ''' <summary>
    ''' The model goes to the clipboard under its type, then the CAD view copies all of its content.
    ''' </summary>
    Private Sub AppuntiCopia()
        Call AppMod.ModelAppuntiCopia(GetType(ProGeo.ModPortaPal), m_db.Modello)
        Call c_cad.CadAppuntiCopiaTutto()
    End Sub

    ''' <summary>
    ''' True when the clipboard holds data stored under the ProGeo.ModPortaPal type.
    ''' </summary>
    Private Function AppuntiRecuperabili() As Boolean
        Return AppMod.ModelAppuntiRecuperabili(GetType(ProGeo.ModPortaPal))
    End Function

    Private Function AppuntiRecupera() As ProGeo.ModPortaPal
        Return AppMod.ModelAppuntiRecupera(GetType(ProGeo.ModPortaPal))
    End Function

    ''' <summary>
    ''' The case combo is repainted, then the CAD tab gets a redraw and any other tab gets a
    ''' regenerated report.
    ''' </summary>
    Friend Sub DisAggiorna(Optional ByVal rv As Boolean = False)
        c_tool_cd_cmb.Invalidate()
        If c_tabcad.SelectedTab Is c_tabcad_cad Then
            Call Disegna(rv)
        Else
            Call CreaRelazioneWebCtr()
        End If
    End Sub

End Class
