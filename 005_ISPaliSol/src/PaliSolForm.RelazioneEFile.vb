' Builds the calculation report and handles files, clipboard and display refresh for the form.
' Report settings are read from the Relazione group of the global parameter block PaliSol.g_dp and
' passed to the model, which either returns the report or writes it into the c_web browser
' control. Save and open delegate to m_db with the same global block. Clipboard copy and paste
' move a ModPaliSol model by type, and copying also takes the CAD contents. DisAggiorna picks
' between redrawing the CAD view and rebuilding the report from the selected tab.
Imports OmniaIS
Imports OmniaIS.ProGeo
Imports OmniaIS.Model

Partial Public Class PaliSolForm
    Inherits System.Windows.Forms.Form

#Region "Controlli"
#End Region

#Region "Disegna"

#Region "Disegna Relazione"
    ''' <summary>
    ''' Fills IndicazioniRelazione the same way as CreaRelazioneWebCtr, so a setting added or
    ''' changed here must be mirrored there, or the two report outputs will differ.
    ''' </summary>
    Private Function CreaRelazione() As OmniaIS.RelRelazione
        Dim ind As New OmniaIS.Model.IndicazioniRelazione
        ind.UMConvenzioni = PaliSol.g_dp.UnitaMisura

        ind.InserisciImmagini = PaliSol.g_dp.ParGlo(PaliSol.ParGloIdx.Relazione).ParBoolean(PaliSol.PargloRel.PrintScr)
        ind.PixelImmagini = PaliSol.g_dp.ParGlo(PaliSol.ParGloIdx.Relazione).ParInteger(PaliSol.PargloRel.DPI)
        ind.MaxLarghezzaImmagini = PaliSol.g_dp.ParGlo(PaliSol.ParGloIdx.Relazione).ParDouble(PaliSol.PargloRel.MaxImgLarg)
        ind.MaxAltezzaImmagini = PaliSol.g_dp.ParGlo(PaliSol.ParGloIdx.Relazione).ParDouble(PaliSol.PargloRel.MaxImgAlt)

        ' Image alignment is always Left, while the font names and heights come from the parameter
        ' block.
        ind.StiImgAllineamento = RelStileImg.RelAllImmagine.Left
        ind.StiImgAltezzaTesto = PaliSol.g_dp.ParGlo(PaliSol.ParGloIdx.Relazione).ParInteger(PaliSol.PargloRel.StiImgHFont)
        ind.StiImgNomeFont = PaliSol.g_dp.ParGlo(PaliSol.ParGloIdx.Relazione).ParString(PaliSol.PargloRel.StiImgFont)
        ind.StiParAltezzaTesto = PaliSol.g_dp.ParGlo(PaliSol.ParGloIdx.Relazione).ParInteger(PaliSol.PargloRel.StiParHFont)
        ind.StiParNomeFont = PaliSol.g_dp.ParGlo(PaliSol.ParGloIdx.Relazione).ParString(PaliSol.PargloRel.StiParFont)
        ind.StiTabAltezzaTesto = PaliSol.g_dp.ParGlo(PaliSol.ParGloIdx.Relazione).ParInteger(PaliSol.PargloRel.StiTabHFont)
        ind.StiTabNomeFont = PaliSol.g_dp.ParGlo(PaliSol.ParGloIdx.Relazione).ParString(PaliSol.PargloRel.StiTabFont)
        Return m_db.Modello.CreaRelazione(ind)
    End Function
    Private Sub CreaRelazioneWebCtr()
        Dim ind As New OmniaIS.Model.IndicazioniRelazione
        ind.UMConvenzioni = PaliSol.g_dp.UnitaMisura

        ind.InserisciImmagini = PaliSol.g_dp.ParGlo(PaliSol.ParGloIdx.Relazione).ParBoolean(PaliSol.PargloRel.PrintScr)
        ind.PixelImmagini = PaliSol.g_dp.ParGlo(PaliSol.ParGloIdx.Relazione).ParInteger(PaliSol.PargloRel.DPI)
        ind.MaxLarghezzaImmagini = PaliSol.g_dp.ParGlo(PaliSol.ParGloIdx.Relazione).ParDouble(PaliSol.PargloRel.MaxImgLarg)
        ind.MaxAltezzaImmagini = PaliSol.g_dp.ParGlo(PaliSol.ParGloIdx.Relazione).ParDouble(PaliSol.PargloRel.MaxImgAlt)

        ind.StiImgAllineamento = RelStileImg.RelAllImmagine.Left
        ind.StiImgAltezzaTesto = PaliSol.g_dp.ParGlo(PaliSol.ParGloIdx.Relazione).ParInteger(PaliSol.PargloRel.StiImgHFont)
        ind.StiImgNomeFont = PaliSol.g_dp.ParGlo(PaliSol.ParGloIdx.Relazione).ParString(PaliSol.PargloRel.StiImgFont)
        ind.StiParAltezzaTesto = PaliSol.g_dp.ParGlo(PaliSol.ParGloIdx.Relazione).ParInteger(PaliSol.PargloRel.StiParHFont)
        ind.StiParNomeFont = PaliSol.g_dp.ParGlo(PaliSol.ParGloIdx.Relazione).ParString(PaliSol.PargloRel.StiParFont)
        ind.StiTabAltezzaTesto = PaliSol.g_dp.ParGlo(PaliSol.ParGloIdx.Relazione).ParInteger(PaliSol.PargloRel.StiTabHFont)
        ind.StiTabNomeFont = PaliSol.g_dp.ParGlo(PaliSol.ParGloIdx.Relazione).ParString(PaliSol.PargloRel.StiTabFont)

        ' Navigation and drop are switched on for the browser control before the report is written
        ' into it.
        c_web.AllowNavigation = True
        c_web.AllowWebBrowserDrop = True

        Call AppMod.ModelCreaRelazioneWebCtr(m_db.Modello, ind, c_web) ' crea la relazione nel controllo webBrowser
    End Sub
#End Region

#End Region

#Region "Gestione file"

    '
    'Salva il file
    'Parametri:
    '   fn                  Nome del file
    '
    Private Sub SalvaFile(ByVal fn As String)
        ' Passes PaliSol.g_dp with the file name, so the same global parameters that drive report
        ' creation go to m_db's save.
        m_db.SalvaFile(fn, PaliSol.g_dp)
    End Sub

    '
    'Apre il file
    'Parametri:
    '   fn                  Nome del file
    '
    Private Sub ApriFile(ByVal fn As String)
        m_db.ApriFile(fn, PaliSol.g_dp)
    End Sub

#End Region

#Region "Appunti"
    Private Sub AppuntiCopia()
        OmniaIS.AppMod.ModelAppuntiCopia(GetType(OmniaIS.ProGeo.ModPaliSol), m_db.Modello)
        ' The model goes to the clipboard first, then everything in the CAD control is copied as
        ' well.
        Me.c_cad.CadAppuntiCopiaTutto()
    End Sub
    ''' <summary>
    ''' Looks only for data stored under the ModPaliSol type; callers can check this before
    ''' AppuntiRecupera.
    ''' </summary>
    Private Function AppuntiRecuperabili() As Boolean
        Return OmniaIS.AppMod.ModelAppuntiRecuperabili(GetType(OmniaIS.ProGeo.ModPaliSol))
    End Function
    Private Function AppuntiRecupera() As OmniaIS.ProGeo.ModPaliSol
        ' DirectCast throws InvalidCastException if the retrieved object is not a ModPaliSol;
        ' Nothing passes through as Nothing.
        Return DirectCast(OmniaIS.AppMod.ModelAppuntiRecupera(GetType(OmniaIS.ProGeo.ModPaliSol)), OmniaIS.ProGeo.ModPaliSol)
    End Function
#End Region

#Region "Aggiorna"

    Friend Sub DisAggiorna(ByVal rv As Boolean)
        ' The rv flag only reaches Disegna on the CAD tab; on any other tab the report is rebuilt
        ' and rv is ignored.
        If c_tabcad.SelectedTab Is c_tabcad_cad Then
            Call Disegna(rv)
        Else
            Call CreaRelazioneWebCtr()
        End If
    End Sub

#End Region

End Class
