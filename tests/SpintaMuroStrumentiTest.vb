Imports System.IO
Imports ISSpintaMuro
Imports OmniaIS
Imports OmniaIS.ProGeo

''' <summary>
''' IS SpintaMuro: the Modifica, Strumenti and ? menus, the CAD view and its commands, the command
''' prompt and the report tab.
''' </summary>
Public Class SpintaMuroStrumentiTest
    Inherits SpintaMuroBase

    ''' <summary>
    ''' Types in the command prompt and presses a key there.
    ''' </summary>
    Private Sub Prompt(testo As String, Optional tasto As Keys = Keys.Enter)
        ' The text is set before the key event, because that event makes the prompt read it.
        f.c_tool_inp_txt.Text = testo
        Evento(f.c_tool_inp_txt, "OnKeyDown", New KeyEventArgs(tasto))
        ' Escape also sends the key press of character 27, so the prompt sees it through both
        ' events.
        If tasto = Keys.Escape Then Evento(f.c_tool_inp_txt, "OnKeyPress", New KeyPressEventArgs(ChrW(27)))
    End Sub

    <Fact>
    Public Sub CopiaEIncollaIlModello()
        Apri()
        Scrivi(f.c_mur_alt, "5")
        ' An empty clipboard keeps Paste model disabled until the copy below.
        Clipboard.Clear()
        ' Paste model is checked while the Modifica dropdown is open, and the dropdown is then
        ' closed again.
        f.c_menu_mod.ShowDropDown()
        Assert.False(f.c_menu_mod_incollamod.Enabled)
        f.c_menu_mod.HideDropDown()
        ' Copy puts a bitmap on the clipboard and enables Paste model; pasting then restores
        ' height 5 over the 6 written after the copy, in both the model and the box.
        f.c_tool_copia.PerformClick()
        Assert.NotNull(Clipboard.GetDataObject().GetData(GetType(Bitmap)))
        Scrivi(f.c_mur_alt, "6")
        f.c_menu_mod.ShowDropDown()
        Assert.True(f.c_menu_mod_incollamod.Enabled)
        f.c_menu_mod.HideDropDown()
        f.c_menu_mod_incollamod.PerformClick()
        Assert.Equal(5.0, Dati().MurAltezza)
        Assert.Equal(5.0, f.c_mur_alt.NumValore)
    End Sub

    ''' <summary>
    ''' Zoom window by a typed point and a pick; then each way of stopping a command.
    ''' </summary>
    <Fact>
    Public Sub ZoomFinestraConPromptEInterruzioni()
        Apri()
        f.c_cmcad_zoomin.PerformClick()
        Assert.True(f.c_tool_inp_lab.Available)
        Assert.Equal("Primo angolo della finestra:", f.c_tool_inp_lab.Text)
        ' A typed point is x;y. The window runs from (-1,-1) to the picked (1,-3), a 2 by 2 square
        ' centred on (0,-2).
        Prompt("-1;-1")
        Assert.Equal("Secondo angolo della finestra:", f.c_tool_inp_lab.Text)
        Mouse(1, -3)
        Assert.Equal("Nessun comando attivo.", f.c_tool_inp_lab.Text)
        Assert.False(f.c_tool_inp_lab.Available)
        ' The window is now in the middle of the drawing, and fills it across or down.
        Dim c As PointF = f.c_cad.ASchermo(New G2dPunto(0, -2))
        Assert.InRange(c.X, f.c_cad.ClientSize.Width / 2 - 3, f.c_cad.ClientSize.Width / 2 + 3)
        Assert.InRange(c.Y, f.c_cad.ClientSize.Height / 2 - 3, f.c_cad.ClientSize.Height / 2 + 3)
        ' The 2 m between x = -1 and x = 1 must span at least the smaller side of the client area,
        ' less 6 pixels.
        Assert.InRange(f.c_cad.ASchermo(New G2dPunto(1, -1)).X - f.c_cad.ASchermo(New G2dPunto(-1, -1)).X, Math.Min(f.c_cad.ClientSize.Width, f.c_cad.ClientSize.Height) - 6, Integer.MaxValue)
        ' p is the screen point of the origin after the zoom; it is compared at the end to show
        ' that no cancelled command below moved the view.
        Dim p As PointF = f.c_cad.ASchermo(New G2dPunto(0, 0))

        ' Four ways of stopping a command follow: cancel last, cancel all, Escape on the form and
        ' Escape in the prompt; each leaves the queue empty.
        f.c_cmcad_tra.PerformClick()
        f.c_menu_imp.ShowDropDown()
        ' The menu item is read while its dropdown is open.
        Assert.True(f.c_menu_imp_cmdannult.Enabled)
        f.c_menu_imp.HideDropDown()
        f.c_menu_imp_cmdannult.PerformClick()
        Assert.Equal(0, f.c_cmd_coda.Numero)
        f.c_cmcad_tra.PerformClick()
        f.c_menu_imp_cmdanntut.PerformClick()
        Assert.Equal(0, f.c_cmd_coda.Numero)
        f.c_cmcad_zoomout.PerformClick()
        Evento(f, "OnKeyDown", New KeyEventArgs(Keys.Escape))
        Assert.Equal(0, f.c_cmd_coda.Numero)
        f.c_cmcad_zoomout.PerformClick()
        Prompt("", Keys.Escape)
        Assert.Equal(0, f.c_cmd_coda.Numero)
        Assert.Equal(p, f.c_cad.ASchermo(New G2dPunto(0, 0)))
    End Sub

    ''' <summary>
    ''' Pan, zoom out, fit, redraw, and the fit that a change of the window's state makes.
    ''' </summary>
    <Fact>
    Public Sub TraslaZoomIndietroOttimizzaERidisegna()
        Apri()
        Dim origine As PointF = f.c_cad.ASchermo(New G2dPunto(0, 0))
        f.c_cmcad_tra.PerformClick()
        ' Panning from (0,0) to (1,-1) moves the origin right on screen and, since screen y grows
        ' downward, down.
        Mouse(0, 0)
        Mouse(1, -1)
        Dim traslato As PointF = f.c_cad.ASchermo(New G2dPunto(0, 0))
        Assert.True(traslato.X > origine.X)
        Assert.True(traslato.Y > origine.Y)
        ' largo is the screen width of 1 m, kept to show that the zoom out shrinks it.
        Dim largo As Single = f.c_cad.ASchermo(New G2dPunto(1, 0)).X - f.c_cad.ASchermo(New G2dPunto(0, 0)).X
        f.c_cmcad_zoomout.PerformClick()
        ' The same window (-1,-1)-(1,-3) that served zoom in now drives zoom out, and the scale
        ' gets smaller.
        Mouse(-1, -1)
        Mouse(1, -3)
        Assert.True(f.c_cad.ASchermo(New G2dPunto(1, 0)).X - f.c_cad.ASchermo(New G2dPunto(0, 0)).X < largo)
        f.c_cmcad_ott.PerformClick()
        ' Fit brings the origin back to its starting screen height, within 1 pixel.
        Assert.InRange(f.c_cad.ASchermo(New G2dPunto(0, 0)).Y - origine.Y, -1, 1)

        Dim disegno As List(Of CadEntita) = f.c_cad.CadLivelli.Livello("Disegno").Entita
        Dim n As Integer = disegno.Count
        f.c_cad.SvuotaLivello("Disegno")
        f.c_cmcad_rid.PerformClick()
        ' The count is read on the list taken before emptying, so the redraw refills that same
        ' list with as many entities.
        Assert.Equal(n, disegno.Count)

        ' The view is panned again so that it differs from the fitted one before the state change.
        f.c_cmcad_tra.PerformClick()
        Mouse(0, 0)
        Mouse(1, -1)
        Dim spostato As PointF = f.c_cad.ASchermo(New G2dPunto(0, 0))
        ' With no window manager under Xvfb, Mono reads every window as Normal: the window is
        ' restored here from the Maximized state that the form asks for at start.
        StatoPrecedente(FormWindowState.Maximized)
        Dim adattato As PointF = f.c_cad.ASchermo(New G2dPunto(0, 0))
        ' The state change moved the view, and to the same place that a fit gives.
        Assert.NotEqual(spostato, adattato)
        f.c_cad.CadVistaOttimizza()
        Assert.Equal(f.c_cad.ASchermo(New G2dPunto(0, 0)), adattato)
    End Sub

    <Fact>
    Public Sub GrigliaDalMenuEPuntatoreNellaBarra()
        Apri()
        ' The context menu is shown so that its items are live while the grid is set; closing it
        ' applies them.
        f.c_cmcad.Show(f.c_cad, Point.Empty)
        f.c_cmcad_grix.Text = "2"
        f.c_cmcad_griy.Text = "2"
        f.c_cmcad_grix0.Text = "0.5"
        f.c_cmcad_gri.Checked = True
        f.c_cmcad.Close()
        Assert.True(f.c_cad.CadTrappolaAttiva)
        Assert.Equal(2.0, f.c_cad.CadTrappolaGrigliaPassoY)
        Assert.Equal(0.5, f.c_cad.CadTrappolaGrigliaOrigine.x)
        ' With step 2 and x origin 0.5, x = 0.8 snaps to 0.5 (the nearest of -1.5, 0.5 and 2.5),
        ' and y = -1.2 snaps to -2.0.
        Mouse(0.8, -1.2, False)
        Assert.Equal(String.Format("{0:N2};{1:N2}", 0.5, -2.0), f.c_status_mouse.Text)
        ' Escape with no command turns the grid off.
        Evento(f, "OnKeyDown", New KeyEventArgs(Keys.Escape))
        Assert.False(f.c_cad.CadTrappolaAttiva)
        Mouse(0.8, -1.2, False)
        ' Without snapping, the bar shows the point converted back from its whole pixel, so the
        ' expected text is built from DaSchermo of the rounded screen point and not from 0.8;-1.2.
        Dim p As PointF = f.c_cad.ASchermo(New G2dPunto(0.8, -1.2))
        Dim q As G2dPunto = f.c_cad.DaSchermo(CInt(p.X), CInt(p.Y))
        Assert.Equal(String.Format("{0:N2};{1:N2}", q.x, q.y), f.c_status_mouse.Text)
    End Sub

    ''' <summary>
    ''' The unit weight of the water, 10 kN/m³ in the options, is kept for the next run and
    ''' reaches the calculation: ½·10·2.5² = 31.25 kN/m of water on the default wall.
    ''' </summary>
    <Fact>
    Public Sub OpzioniRestanoTraUnAvvioELAltro()
        Apri()
        ' The first Opzioni is cancelled, which leaves the options untouched, before the second
        ' one sets 10.
        Rispondi(Premi("Annulla"))
        f.c_menu_imp_opzioni.PerformClick()
        Rispondi(Opzioni(Sub(dlg) Tutti(dlg.c_valori).OfType(Of TextBox)().First().Text = "10"))
        f.c_menu_imp_opzioni.PerformClick()
        f.c_fal_att.Checked = True
        Assert.Equal(31.25, Cella(Relazione(), "Spinta dell'acqua a monte"))
        ' DatiSpintaMuro reads the saved data afresh, and the 10 sits there as the first double of
        ' the first global group.
        Assert.Equal(10.0, DatiSpintaMuro().ParGlo(0).ParDouble(0))
    End Sub

    <Fact>
    Public Sub OpzioniRelazioneCambianoLaRelazione()
        Apri()
        Dim messaggi As Integer = 0
        Dim tabelle As Action(Of Form) = Sub(d)
                                             Dim dlg = CType(d, DlgParametri)
                                             ' The first box of the tree's last folder is set to
                                             ' 30, which is refused with one message and no OK
                                             ' result; it is then set to 10, which is accepted.
                                             dlg.c_albero.SelectedNode = DlgParametri.Cartelle(dlg.c_albero.Nodes).Last()
                                             Tutti(dlg.c_valori).OfType(Of TextBox)().First().Text = "30"
                                             Rispondi(Sub(m)
                                                          messaggi += 1
                                                          Premi("OK")(m)
                                                      End Sub)
                                             dlg.c_ok.PerformClick()
                                             Assert.False(dlg.DialogResult = DialogResult.OK)
                                             Tutti(dlg.c_valori).OfType(Of TextBox)().First().Text = "10"
                                             dlg.c_ok.PerformClick()
                                         End Sub
        Rispondi(tabelle)
        f.c_menu_imp_opzrel.PerformClick()
        Assert.Equal(1, messaggi)
        ' The accepted 10 is stored as the fourth integer of the second global group and appears
        ' in the report as the font size.
        Assert.Equal(10, SpintaMuro.g_dp.ParGlo(1).ParInteger(3))
        Assert.Contains("font-size: 10pt; }", Relazione())
    End Sub

    <Fact>
    Public Sub ManualeInformazioniEFilePerAssistenza()
        Apri()
        Dim titoli As New List(Of String)
        Dim ok As Action(Of Form) = Annota(titoli)
        Rispondi(ok)
        f.c_menu_info_manu.PerformClick()
        Rispondi(ok)
        f.c_menu_info_cont.PerformClick()
        ' The support file goes to the temp folder; it is deleted first, so reading it back proves
        ' that this run wrote it.
        Dim fn As String = Path.Combine(Path.GetTempPath(), "pg_assistenza.spm")
        File.Delete(fn)
        ' Height 5 is read back from the support file, which shows that the file holds the current
        ' model.
        Scrivi(f.c_mur_alt, "5")
        Rispondi(ok)
        f.c_menu_info_ifas.PerformClick()
        ' The manual and the support file each show a box titled IS SpintaMuro; the About box has
        ' its own title.
        Assert.Equal({"IS SpintaMuro", "Informazioni su IS SpintaMuro", "IS SpintaMuro"}, titoli)
        Dim db As New DBSpintaMuro
        db.ApriFile(fn, DatiSpintaMuro())
        Assert.Equal(5.0, db.Modello.Dati.MurAltezza)
    End Sub

    <Fact>
    Public Sub SchedaRelazioneDisattivaIPannelli()
        Apri()
        ' The report tab disables the control panel, the toolbar and the Modifica menu and allows
        ' navigation; the CAD tab enables the panel again.
        Scheda(f.c_tabcad_rel)
        Assert.False(f.c_tab_ctr.Enabled)
        Assert.False(f.c_tool.Enabled)
        Assert.False(f.c_menu_mod.Enabled)
        Assert.True(f.c_web.AllowNavigation)
        Scheda(f.c_tabcad_cad)
        Assert.True(f.c_tab_ctr.Enabled)
    End Sub

End Class
