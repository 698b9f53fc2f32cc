Imports System.IO
Imports ISPaliSol
Imports OmniaIS
Imports OmniaIS.ProGeo

''' <summary>
''' IS PaliSol: the Modifica, Strumenti and ? menus, the CAD view and its commands, the report tab.
''' </summary>
Public Class PaliSolStrumentiTest
    Inherits PaliSolBase

    <Fact>
    Public Sub CopiaEIncollaIlModello()
        Apri()
        Scrivi(f.c_ter_modg, "20000")
        ' Emptying the clipboard keeps the model paste disabled until Copia, which also places a
        ' Bitmap there.
        Clipboard.Clear()
        f.c_menu_mod.ShowDropDown()
        Assert.False(f.c_menu_mod_incollamod.Enabled)
        f.c_menu_mod.HideDropDown()
        f.c_tool_copia.PerformClick()
        Assert.NotNull(Clipboard.GetDataObject().GetData(GetType(Bitmap)))
        ' These later changes, G 30000 and no piles, are replaced by the paste. The model and the
        ' controls both return to G 20000 and four piles.
        Scrivi(f.c_ter_modg, "30000")
        f.c_pal_svu.PerformClick()
        f.c_menu_mod.ShowDropDown()
        Assert.True(f.c_menu_mod_incollamod.Enabled)
        f.c_menu_mod.HideDropDown()
        f.c_tool_incolla.PerformClick()
        Assert.Equal(20000.0, Dati().TerModG)
        Assert.Equal(20000.0, f.c_ter_modg.NumValore)
        Assert.Equal(4, f.c_pal.GriNumRig)
    End Sub

    ''' <summary>
    ''' The default drawing spans about x = -1.8 to 1.8; a zoom on the window from (0, 0) to
    ''' (1, 1) makes a metre fill the drawing's height or width.
    ''' </summary>
    <Fact>
    Public Sub VistaZoomTraslaOttimizzaERidisegna()
        Apri()
        ' origine and ottimizzato record the fitted view: the screen point of (0, 0) and the
        ' pixels per metre along x.
        Dim origine As PointF = f.c_cad.ASchermo(New G2dPunto(0, 0))
        Dim metro As Func(Of Single) = Function() f.c_cad.ASchermo(New G2dPunto(1, 0)).X - f.c_cad.ASchermo(New G2dPunto(0, 0)).X
        Dim ottimizzato As Single = metro()
        f.c_cmcad_zoomin.PerformClick()
        Mouse(0, 0)
        Mouse(1, 1)
        Dim zoom As Single = metro()
        ' After zooming on the 1 x 1 m window, one metre spans about the smaller or the larger
        ' client side, whichever limits the fit.
        Assert.InRange(zoom, Math.Min(f.c_cad.ClientSize.Width, f.c_cad.ClientSize.Height) * 0.95, Math.Max(f.c_cad.ClientSize.Width, f.c_cad.ClientSize.Height) * 1.05)
        f.c_cmcad_zoomout.PerformClick()
        Mouse(0, 0)
        Mouse(0.5, 0.5)
        ' Zooming out on the half-metre window leaves fewer pixels per metre than the previous
        ' zoom.
        Assert.True(metro() < zoom)
        f.c_cmcad_tra.PerformClick()
        Dim prima As PointF = f.c_cad.ASchermo(New G2dPunto(0, 0))
        Mouse(0, 0)
        Mouse(1, 0)
        ' Panning from (0, 0) to (1, 0) moves the origin on screen by one metre's pixels, within
        ' 2.
        Assert.InRange(f.c_cad.ASchermo(New G2dPunto(0, 0)).X - prima.X, metro() - 2, metro() + 2)
        ' Redraw keeps the view; fit goes back to the whole drawing.
        Dim vista As PointF = f.c_cad.ASchermo(New G2dPunto(0, 0))
        Dim entita As Integer = f.c_cad.CadLivelli.Livello("Disegno").Entita.Count
        f.c_cmcad_rid.PerformClick()
        ' Redraw keeps both the view and the entity count. Fit then restores the scale within half
        ' a pixel and the origin's y within one pixel.
        Assert.Equal(vista, f.c_cad.ASchermo(New G2dPunto(0, 0)))
        Assert.Equal(entita, f.c_cad.CadLivelli.Livello("Disegno").Entita.Count)
        f.c_cmcad_ott.PerformClick()
        Assert.InRange(metro(), ottimizzato - 0.5, ottimizzato + 0.5)
        Assert.InRange(f.c_cad.ASchermo(New G2dPunto(0, 0)).Y, origine.Y - 1, origine.Y + 1)
        ' A change of the window's state fits the view again. Under Xvfb, with no window manager,
        ' the state stays Normal: the form is told that it was maximised before.
        f.c_cmcad_zoomin.PerformClick()
        Mouse(0, 0)
        Mouse(1, 1)
        ' StatoPrecedente tells the form its previous state was Maximized. The state change that
        ' follows fits the view again, back to ottimizzato.
        StatoPrecedente(FormWindowState.Maximized)
        Assert.InRange(metro(), ottimizzato - 0.5, ottimizzato + 0.5)
    End Sub

    <Fact>
    Public Sub GrigliaDalMenuEPuntatoreNellaBarra()
        Apri()
        f.c_cmcad.Show(f.c_cad, Point.Empty)
        ' The grid step box starts at 50, formatted with R as the box shows it.
        Assert.Equal(String.Format("{0:R}", 50.0), f.c_cmcad_grix.Text)
        f.c_cmcad_grix.Text = "0.5"
        f.c_cmcad_griy.Text = "0.5"
        f.c_cmcad_grix0.Text = "0.2"
        f.c_cmcad_gri.Checked = True
        f.c_cmcad.Close()
        Assert.True(f.c_cad.CadTrappolaAttiva)
        Assert.Equal(0.5, f.c_cad.CadTrappolaGrigliaPassoY)
        ' Grid nodes along x lie at 0.2 + 0.5k and along y at multiples of 0.5. So (0.8, -1.2)
        ' snaps to (0.7, -1.0), and the status bar shows that point.
        Mouse(0.8, -1.2, False)
        Assert.Equal(String.Format("{0:N2};{1:N2}", 0.7, -1.0), f.c_status_mouse.Text)
        ' A pile picked with the grid on stands on a node.
        f.c_menu_imp_cmdpalagp.PerformClick()
        Mouse(0.8, -1.2)
        Assert.Equal({0.7, -1.0}, {Dati().PalX0(4), Dati().PalY0(4)})
        ' This Escape ends the pile command. The next one, with no command left, turns snapping
        ' off.
        Evento(f, "OnKeyDown", New KeyEventArgs(Keys.Escape))
        ' Escape with no command turns the grid off.
        Evento(f, "OnKeyDown", New KeyEventArgs(Keys.Escape))
        Assert.False(f.c_cad.CadTrappolaAttiva)
    End Sub

    <Fact>
    Public Sub OpzioniRestanoTraUnAvvioELAltro()
        Apri()
        ' The first options dialog is dismissed with Annulla. The second sets its only text box to
        ' 10, which DatiPaliSol loads anew and the report states as 10 elements.
        Rispondi(Premi("Annulla"))
        f.c_menu_imp_opzioni.PerformClick()
        Rispondi(Opzioni(Sub(dlg) Tutti(dlg.c_valori).OfType(Of TextBox)().Single().Text = "10"))
        f.c_menu_imp_opzioni.PerformClick()
        Assert.Equal(10, DatiPaliSol().ParGlo(0).ParInteger(0))
        Assert.Contains("divisa in 10 elementi", Relazione())
    End Sub

    <Fact>
    Public Sub OpzioniRelazioneCambianoLaRelazione()
        Apri()
        Rispondi(Opzioni(Sub(dlg)
                             ' Clearing the first check box of the first folder turns off
                             ' ParGlo(1).ParBoolean(0). With it off, the report has no embedded
                             ' PNG.
                             dlg.c_albero.SelectedNode = DlgParametri.Cartelle(dlg.c_albero.Nodes).First()
                             Tutti(dlg.c_valori).OfType(Of CheckBox)().First().Checked = False
                         End Sub))
        f.c_menu_imp_opzrel.PerformClick()
        Assert.False(PaliSol.g_dp.ParGlo(1).ParBoolean(0))
        Assert.DoesNotContain("data:image/png", Relazione())
    End Sub

    <Fact>
    Public Sub ManualeInformazioniEFilePerAssistenza()
        Apri()
        Dim titoli As New List(Of String)
        ' Annota records the title of each dialog it answers. Each command gets its own queued
        ' answer, so the four titles arrive in click order.
        Dim ok As Action(Of Form) = Annota(titoli)
        Rispondi(ok)
        f.c_menu_info_manu.PerformClick()
        Rispondi(ok)
        f.c_tool_info.PerformClick()
        Rispondi(ok)
        f.c_menu_info_cont.PerformClick()
        ' The support file lands in the temp folder as pg_assistenza.pso. Deleting it first and
        ' setting G to 20000 lets the reopened file prove this click wrote it.
        Dim fn As String = Path.Combine(Path.GetTempPath(), "pg_assistenza.pso")
        File.Delete(fn)
        Scrivi(f.c_ter_modg, "20000")
        Rispondi(ok)
        f.c_menu_info_ifas.PerformClick()
        Assert.Equal({"IS PaliSol", "IS PaliSol", "Informazioni su IS PaliSol", "IS PaliSol"}, titoli)
        Dim db As New DBPaliSol
        db.ApriFile(fn, DatiPaliSol())
        Assert.Equal(20000.0, db.Modello.Dati.TerModG)
    End Sub

    <Fact>
    Public Sub SchedaRelazioneDisattivaIPannelli()
        Apri()
        ' The report tab disables the control panel and the c_menu_imp menu and allows browser
        ' navigation. The CAD tab enables the panel again.
        Scheda(f.c_tabcad_rel)
        Assert.False(f.c_tabctr.Enabled)
        Assert.False(f.c_menu_imp.Enabled)
        Assert.True(f.c_web.AllowNavigation)
        Scheda(f.c_tabcad_cad)
        Assert.True(f.c_tabctr.Enabled)
    End Sub

End Class
