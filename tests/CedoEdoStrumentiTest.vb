Imports System.IO
Imports NormeRen
Imports OmniaIS
Imports OmniaIS.ProGeo

''' <summary>
''' IS CedoEdo: the Modifica, Strumenti and ? menus, the CAD view and its commands, the report tab.
''' </summary>
Public Class CedoEdoStrumentiTest
    Inherits CedoEdoBase

    <Fact>
    Public Sub CopiaEIncollaIlModello()
        Apri()
        Scrivi(f.c_car_bx, "3")
        ' With the clipboard empty, the paste item is disabled. The menu is opened around each
        ' Enabled check, so the state is the one the menu shows.
        Clipboard.Clear()
        f.c_menu_mod.ShowDropDown()
        Assert.False(f.c_menu_mod_incollamod.Enabled)
        f.c_menu_mod.HideDropDown()
        f.c_tool_copia.PerformClick()
        ' Copying also puts a Bitmap on the clipboard.
        Assert.NotNull(Clipboard.GetDataObject().GetData(GetType(Bitmap)))
        Scrivi(f.c_car_bx, "4")
        f.c_menu_mod.ShowDropDown()
        Assert.True(f.c_menu_mod_incollamod.Enabled)
        f.c_menu_mod.HideDropDown()
        ' Paste brings back the 3 m side copied before the change to 4, in both the model and the
        ' box.
        f.c_tool_incolla.PerformClick()
        Assert.Equal(3.0, Dati().CarRettLatoX)
        Assert.Equal(3.0, f.c_car_bx.NumValore)
    End Sub

    <Fact>
    Public Sub ZoomFinestraConPromptEInterruzioni()
        Apri()
        f.c_cmcad_zoomin.PerformClick()
        Assert.True(f.c_tool_inp_lab.Available)
        Assert.Equal("Primo angolo della finestra:", f.c_tool_inp_lab.Text)
        ' The picks are given in model coordinates. The corners span x from -1 to 1, so the window
        ' then fills the drawing across.
        Mouse(-1, -1)
        Assert.Equal("Secondo angolo della finestra:", f.c_tool_inp_lab.Text)
        Mouse(1, -3)
        Assert.Equal("Nessun comando attivo.", f.c_tool_inp_lab.Text)
        Assert.False(f.c_tool_inp_lab.Available)
        ' The window now fills the drawing across.
        ' The picks fall on whole pixels, so the corners come within a few pixels of the edges.
        Assert.InRange(f.c_cad.ASchermo(New G2dPunto(-1, -2)).X, -3, 3)
        Assert.InRange(f.c_cad.ASchermo(New G2dPunto(1, -2)).X, f.c_cad.ClientSize.Width - 3, f.c_cad.ClientSize.Width + 3)
        ' The view is kept so the commands started and cancelled below can be shown to leave it
        ' unchanged.
        Dim p As PointF = f.c_cad.ASchermo(New G2dPunto(0, 0))

        f.c_cmcad_tra.PerformClick()
        f.c_menu_imp.ShowDropDown()
        Assert.True(f.c_menu_imp_cmdannult.Enabled)
        f.c_menu_imp.HideDropDown()
        ' While the pan waits, the item that cancels the last command is enabled. Cancelling the
        ' last command, cancelling all, or pressing Escape each leave the queue empty.
        f.c_menu_imp_cmdannult.PerformClick()
        Assert.Equal(0, f.c_cmd_coda.Numero)
        f.c_cmcad_tra.PerformClick()
        f.c_menu_imp_cmdanntut.PerformClick()
        Assert.Equal(0, f.c_cmd_coda.Numero)
        f.c_cmcad_zoomout.PerformClick()
        Evento(f, "OnKeyDown", New KeyEventArgs(Keys.Escape))
        Assert.Equal(0, f.c_cmd_coda.Numero)
        Assert.Equal(p, f.c_cad.ASchermo(New G2dPunto(0, 0)))
    End Sub

    <Fact>
    Public Sub TraslaZoomIndietroEOttimizza()
        Apri()
        Dim origine As PointF = f.c_cad.ASchermo(New G2dPunto(0, 0))
        f.c_cmcad_tra.PerformClick()
        Mouse(0, 0)
        Mouse(1, -1)
        Dim traslato As PointF = f.c_cad.ASchermo(New G2dPunto(0, 0))
        ' The pan from (0,0) to (1,-1) moves the origin on screen by the width of one metre in x,
        ' within a pixel. It also moves it down in y, since screen y grows downward.
        Assert.InRange(traslato.X - origine.X - (f.c_cad.ASchermo(New G2dPunto(1, -1)).X - f.c_cad.ASchermo(New G2dPunto(0, -1)).X), -1, 1)
        Assert.True(traslato.Y > origine.Y)
        Dim largo As Single = f.c_cad.ASchermo(New G2dPunto(1, 0)).X - f.c_cad.ASchermo(New G2dPunto(0, 0)).X
        f.c_cmcad_zoomout.PerformClick()
        Mouse(-1, -1)
        Mouse(1, -3)
        Assert.True(f.c_cad.ASchermo(New G2dPunto(1, 0)).X - f.c_cad.ASchermo(New G2dPunto(0, 0)).X < largo)
        f.c_cmcad_ott.PerformClick()
        ' Ottimizza brings the origin's screen height back within a pixel of where it was at
        ' opening.
        Assert.InRange(f.c_cad.ASchermo(New G2dPunto(0, 0)).Y - origine.Y, -1, 1)
    End Sub

    <Fact>
    Public Sub GrigliaDalMenuEPuntatoreNellaBarra()
        Apri()
        ' The context menu is opened so its grid items can take the texts: a step of 2 m each way
        ' and an x origin of 0.5.
        f.c_cmcad.Show(f.c_cad, Point.Empty)
        f.c_cmcad_grix.Text = "2"
        f.c_cmcad_griy.Text = "2"
        f.c_cmcad_grix0.Text = "0.5"
        f.c_cmcad_gri.Checked = True
        f.c_cmcad.Close()
        Assert.True(f.c_cad.CadTrappolaAttiva)
        Assert.Equal(2.0, f.c_cad.CadTrappolaGrigliaPassoY)
        ' Moving without a click snaps to the grid. The x lines lie at 0.5 ± 2k, so 0.8 goes to
        ' 0.5. The y lines include 0 and -2, and -1.2 is 0.8 from -2 against 1.2 from 0, so it
        ' goes to -2.
        Mouse(0.8, -1.2, False)
        Assert.Equal(String.Format("{0:N2};{1:N2}", 0.5, -2.0), f.c_status_mouse.Text)
        ' Escape with no command turns the grid off.
        Evento(f, "OnKeyDown", New KeyEventArgs(Keys.Escape))
        Assert.False(f.c_cad.CadTrappolaAttiva)
        Mouse(0.8, -1.2, False)
        Dim p As PointF = f.c_cad.ASchermo(New G2dPunto(0.8, -1.2))
        ' With the grid off, the status shows the point that the cursor's whole-pixel position
        ' maps back to. So the expected point is rebuilt through ASchermo, CInt and DaSchermo.
        Dim q As G2dPunto = f.c_cad.DaSchermo(CInt(p.X), CInt(p.Y))
        Assert.Equal(String.Format("{0:N2};{1:N2}", q.x, q.y), f.c_status_mouse.Text)
    End Sub

    <Fact>
    Public Sub OpzioniRestanoTraUnAvvioELAltro()
        Apri()
        ' The first opening is cancelled and changes nothing. The second writes 20 in the last
        ' box, and that value is read back from a fresh DatiCedoEdo.
        Rispondi(Premi("Annulla"))
        f.c_menu_imp_opzioni.PerformClick()
        Rispondi(Opzioni(Sub(dlg) Tutti(dlg.c_valori).OfType(Of TextBox)().Last().Text = "20"))
        f.c_menu_imp_opzioni.PerformClick()
        Assert.Equal(20.0, DatiCedoEdo().ParGlo(0).ParDouble(1))
        ' The drawing reaches 20 m under the base of the footing.
        Assert.Contains(f.c_cad.CadLivelli.Livello("Disegno").Entita.OfType(Of CadPoligono)(), Function(p) p.Punti.Any(Function(q) q.y = -21))
    End Sub

    <Fact>
    Public Sub OpzioniRelazioneCambianoLaRelazione()
        Apri()
        Dim messaggi As Integer = 0
        ' The handler selects the last folder and types 30. OK then shows one counted message, and
        ' the dialog does not end with OK. After 10 is typed, OK closes it.
        Dim tabelle As Action(Of Form) = Sub(d)
                                             Dim dlg = CType(d, DlgParametri)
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
        ' The count is 1, so the value 10 raised no message. It reaches the shared parameters and
        ' the report's style.
        Assert.Equal(10, CedoEdo.g_dp.ParGlo(1).ParInteger(3))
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
        ' The support file is deleted first, so the model read back must come from this run, with
        ' its 3 m side.
        Dim fn As String = Path.Combine(Path.GetTempPath(), "pg_assistenza.cde")
        File.Delete(fn)
        Scrivi(f.c_car_bx, "3")
        Rispondi(ok)
        f.c_menu_info_ifas.PerformClick()
        ' Annota records each shown form's title, in order: the manual, the info box and the
        ' support file.
        Assert.Equal({"IS CedoEdo", "Informazioni su IS CedoEdo", "IS CedoEdo"}, titoli)
        Dim db As New DBCedoEdo
        db.ApriFile(fn, DatiCedoEdo())
        Assert.Equal(3.0, db.Modello.Dati.CarRettLatoX)
    End Sub

    <Fact>
    Public Sub SchedaRelazioneDisattivaIPannelli()
        Apri()
        ' The report tab disables the input panels and the toolbar and lets the browser navigate.
        ' The CAD tab enables the panels again.
        Scheda(f.c_tabcad_rel)
        Assert.False(f.c_tabctr.Enabled)
        Assert.False(f.c_tool.Enabled)
        Assert.True(f.c_web.AllowNavigation)
        Scheda(f.c_tabcad_cad)
        Assert.True(f.c_tabctr.Enabled)
    End Sub

End Class
