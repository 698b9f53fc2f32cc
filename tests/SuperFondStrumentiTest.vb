Imports System.IO
Imports ISSuperFond
Imports OmniaIS
Imports OmniaIS.ProGeo

''' <summary>
''' IS SuperFond: the Modifica, Strumenti and ? menus, the CAD view and its commands, the report tab.
''' </summary>
Public Class SuperFondStrumentiTest
    Inherits SuperFondBase

    <Fact>
    Public Sub CopiaEIncollaIlModello()
        Apri()
        Scrivi(f.c_fon_bx, "3")
        ' With the clipboard empty, the paste item starts disabled.
        Clipboard.Clear()
        ' Enabled is read while the drop-down is open, the state a user sees.
        f.c_menu_mod.ShowDropDown()
        Assert.False(f.c_menu_mod_incollamod.Enabled)
        f.c_menu_mod.HideDropDown()
        f.c_tool_copia.PerformClick()
        Scrivi(f.c_fon_bx, "4")
        f.c_menu_mod.ShowDropDown()
        Assert.True(f.c_menu_mod_incollamod.Enabled)
        f.c_menu_mod.HideDropDown()
        ' Paste restores the copied 3 over the 4 typed after the copy.
        f.c_tool_incolla.PerformClick()
        Assert.Equal(3.0, Dati().FonBase)
        Assert.Equal(3.0, f.c_fon_bx.NumValore)
    End Sub

    <Fact>
    Public Sub StratigrafiaEsportataEImportataDallArchivio()
        Apri()
        Scrivi(f.c_tef_fi, "27")
        Scrivi(f.c_tef_gd, "17.5")
        Rispondi(Sub(d)
                     Dim dlg = CType(d, DlgArchivio)
                     dlg.c_nome.Text = "Sabbia limosa"
                     dlg.c_ok.PerformClick()
                 End Sub)
        ' The export saves the current soil under the name the dialog is given.
        f.c_menu_mod_tefesp.PerformClick()
        Scrivi(f.c_tef_fi, "35")
        Scrivi(f.c_tef_gd, "19")
        Scrivi(f.c_tef_z0, "2")
        Rispondi(Sub(d)
                     Dim dlg = CType(d, DlgArchivio)
                     Assert.Equal({"Sabbia limosa"}, dlg.c_lista.Items.Cast(Of String)())
                     dlg.c_lista.SelectedIndex = 0
                     dlg.c_ok.PerformClick()
                 End Sub)
        f.c_menu_mod_tefimp.PerformClick()
        ' TerZ0 comes back as 0, the value at export time, not the 2 typed afterwards, so the
        ' archived stratigraphy carries its own z0.
        Assert.Equal({27, 17.5, 0}, {f.c_tef_fi.NumValore, f.c_tef_gd.NumValore, Dati().TerZ0})
        ' Cancel leaves the soil as it is.
        Scrivi(f.c_tef_fi, "35")
        ' Annulla in the archive dialog leaves the soil as it is.
        Rispondi(Premi("Annulla"))
        f.c_menu_mod_tefimp.PerformClick()
        Assert.Equal(35.0, Dati().TerFi)
    End Sub

    <Fact>
    Public Sub ZoomFinestraConPromptEInterruzioni()
        Apri()
        f.c_cmcad_zoomin.PerformClick()
        Assert.True(f.c_tool_inp_lab.Available)
        Assert.Equal("Primo angolo della finestra:", f.c_tool_inp_lab.Text)
        ' The first corner is picked with the mouse at (-2, -1).
        Mouse(-2, -1)
        Assert.Equal("Secondo angolo della finestra:", f.c_tool_inp_lab.Text)
        ' The second corner is typed at the prompt.
        f.c_tool_inp_txt.Text = "2;-2"
        Evento(f.c_tool_inp_txt, "OnKeyDown", New KeyEventArgs(Keys.Enter))
        Assert.Equal("Nessun comando attivo.", f.c_tool_inp_lab.Text)
        Assert.False(f.c_tool_inp_lab.Available)
        ' The picks fall on whole pixels, so the corners come within a few pixels of the edges.
        Assert.InRange(f.c_cad.ASchermo(New G2dPunto(-2, -1.5)).X, -3, 3)
        Assert.InRange(f.c_cad.ASchermo(New G2dPunto(2, -1.5)).X, f.c_cad.ClientSize.Width - 3, f.c_cad.ClientSize.Width + 3)
        ' This point is saved so the final check can show that the cancelled commands below leave
        ' the view unchanged.
        Dim p As PointF = f.c_cad.ASchermo(New G2dPunto(0, 0))

        f.c_cmcad_tra.PerformClick()
        f.c_menu_imp.ShowDropDown()
        Assert.True(f.c_menu_imp_cmdannult.Enabled)
        f.c_menu_imp.HideDropDown()
        ' Undoing the last command empties the queue, and with nothing queued the undo-all item is
        ' disabled.
        f.c_menu_imp_cmdannult.PerformClick()
        Assert.Equal(0, f.c_cmd_coda.Numero)
        f.c_menu_imp.ShowDropDown()
        Assert.False(f.c_menu_imp_cmdanntut.Enabled)
        f.c_menu_imp.HideDropDown()
        f.c_cmcad_tra.PerformClick()
        f.c_menu_imp.ShowDropDown()
        f.c_menu_imp.HideDropDown()
        ' Undo-all is checked after a fresh pan is queued.
        f.c_menu_imp_cmdanntut.PerformClick()
        Assert.Equal(0, f.c_cmd_coda.Numero)
        f.c_cmcad_zoomout.PerformClick()
        ' Escape on the form cancels a pending zoom-out.
        Evento(f, "OnKeyDown", New KeyEventArgs(Keys.Escape))
        Assert.Equal(0, f.c_cmd_coda.Numero)
        f.c_cmcad_zoomin.PerformClick()
        ' Character 27, the escape character, typed into the prompt box cancels a pending zoom-in.
        Evento(f.c_tool_inp_txt, "OnKeyPress", New KeyPressEventArgs(ChrW(27)))
        Assert.Equal(0, f.c_cmd_coda.Numero)
        Assert.Equal(p, f.c_cad.ASchermo(New G2dPunto(0, 0)))
    End Sub

    <Fact>
    Public Sub TraslaZoomIndietroOttimizzaERidisegna()
        Apri()
        Dim origine As PointF = f.c_cad.ASchermo(New G2dPunto(0, 0))
        f.c_cmcad_tra.PerformClick()
        ' Dragging from (0,0) to (1,-1) moves the origin right and, since screen Y grows downward,
        ' down.
        Mouse(0, 0)
        Mouse(1, -1)
        Dim traslato As PointF = f.c_cad.ASchermo(New G2dPunto(0, 0))
        Assert.True(traslato.X > origine.X AndAlso traslato.Y > origine.Y)
        ' Pixels per model unit, used to show that the zoom-out shrinks the scale.
        Dim largo As Single = f.c_cad.ASchermo(New G2dPunto(1, 0)).X - f.c_cad.ASchermo(New G2dPunto(0, 0)).X
        f.c_cmcad_zoomout.PerformClick()
        Mouse(-1, -1)
        Mouse(1, -3)
        Assert.True(f.c_cad.ASchermo(New G2dPunto(1, 0)).X - f.c_cad.ASchermo(New G2dPunto(0, 0)).X < largo)
        f.c_cmcad_ott.PerformClick()
        ' Optimize brings the origin back within a pixel vertically; only Y is compared.
        Assert.InRange(f.c_cad.ASchermo(New G2dPunto(0, 0)).Y - origine.Y, -1, 1)
        ' Redraw draws the model again, with a changed value that no event brought.
        Dati().FonBase = 5
        f.c_cmcad_rid.PerformClick()
        Assert.Contains(f.c_cad.CadLivelli.Livello("Disegno").Entita.OfType(Of CadPoligono)(), Function(q) q.Punti.Any(Function(r) r.x = 2.5))
    End Sub

    ''' <summary>
    ''' Without a window manager Mono keeps the window in its state, so the form is told that the
    ''' state it saw last was another one.
    ''' </summary>
    <Fact>
    Public Sub RiadattaLaVistaAlCambioDiStatoDellaFinestra()
        Apri()
        f.c_cmcad_tra.PerformClick()
        Mouse(0, 0)
        Mouse(1, -1)
        Dim traslato As PointF = f.c_cad.ASchermo(New G2dPunto(0, 0))
        ' A resize with no change of state keeps the pan.
        Evento(f, "OnResize", EventArgs.Empty)
        Assert.Equal(traslato, f.c_cad.ASchermo(New G2dPunto(0, 0)))
        ' Claiming that the last state was Maximized makes the next state check count as a change,
        ' which refits the view: the position matches what CadVistaOttimizza yields.
        StatoPrecedente(FormWindowState.Maximized)
        Dim p As PointF = f.c_cad.ASchermo(New G2dPunto(0, 0))
        Assert.NotEqual(traslato, p)
        f.c_cad.CadVistaOttimizza()
        Assert.Equal(p, f.c_cad.ASchermo(New G2dPunto(0, 0)))
    End Sub

    <Fact>
    Public Sub GrigliaDalMenuEPuntatoreNellaBarra()
        Apri()
        f.c_cmcad.Show(f.c_cad, Point.Empty)
        ' The default grid step is shown in round-trip format.
        Assert.Equal(String.Format("{0:R}", 50.0), f.c_cmcad_grix.Text)
        f.c_cmcad_grix.Text = "2"
        f.c_cmcad_griy.Text = "2"
        f.c_cmcad_grix0.Text = T(0.5)
        f.c_cmcad_gri.Checked = True
        ' Closing the menu applies the grid values and turns snapping on.
        f.c_cmcad.Close()
        Assert.True(f.c_cad.CadTrappolaAttiva)
        Assert.Equal(2.0, f.c_cad.CadTrappolaGrigliaPassoY)
        Mouse(0.6, -1.9, False)
        ' With step 2 and X origin 0.5, the nodes lie at x 0.5, 2.5, … and y 0, -2, …, so (0.6,
        ' -1.9) snaps to (0.5, -2).
        Assert.Equal(String.Format("{0:N2};{1:N2}", 0.5, -2.0), f.c_status_mouse.Text)
        ' Farther than 15 pixels from any node, the point is not snapped.
        Mouse(1.5, -1, False)
        Dim p As PointF = f.c_cad.ASchermo(New G2dPunto(1.5, -1))
        ' The expected text is the pick rounded to whole pixels and mapped back, with no snap.
        Dim q As G2dPunto = f.c_cad.DaSchermo(CInt(p.X), CInt(p.Y))
        Assert.Equal(String.Format("{0:N2};{1:N2}", q.x, q.y), f.c_status_mouse.Text)
        ' Escape with no command turns the grid off.
        Evento(f, "OnKeyDown", New KeyEventArgs(Keys.Escape))
        Assert.False(f.c_cad.CadTrappolaAttiva)
        Mouse(0.6, -1.9, False)
        Assert.NotEqual(String.Format("{0:N2};{1:N2}", 0.5, -2.0), f.c_status_mouse.Text)
    End Sub

    <Fact>
    Public Sub OpzioniRestanoTraUnAvvioELAltro()
        Apri()
        ' Annulla first, so leaving the dialog without changes is covered too.
        Rispondi(Premi("Annulla"))
        f.c_menu_imp_opzioni.PerformClick()
        Rispondi(Opzioni(Sub(dlg) Tutti(dlg.c_valori).OfType(Of TextBox)().First().Text = "3"))
        f.c_menu_imp_opzioni.PerformClick()
        ' A fresh DatiSuperFond reads 3, so the option persists between starts, and the report
        ' shows it as iq 3.
        Assert.Equal(3.0, DatiSuperFond().ParGlo(0).ParDouble(0))
        Assert.Contains("inclinazione: iq 3, i", Relazione())
    End Sub

    <Fact>
    Public Sub OpzioniRelazioneCambianoLaRelazione()
        Apri()
        Rispondi(Opzioni(Sub(dlg)
                             ' The last folder of the tree holds the report options; its first box
                             ' is the font size, kept in ParGlo(1).ParInteger(3).
                             dlg.c_albero.SelectedNode = DlgParametri.Cartelle(dlg.c_albero.Nodes).Last()
                             Tutti(dlg.c_valori).OfType(Of TextBox)().First().Text = "10"
                         End Sub))
        f.c_menu_imp_opzrel.PerformClick()
        Assert.Equal(10, SuperFond.g_dp.ParGlo(1).ParInteger(3))
        Assert.Contains("font-size: 10pt; }", Relazione())
    End Sub

    <Fact>
    Public Sub ManualeInformazioniEFilePerAssistenza()
        Apri()
        Dim testi As New List(Of String)
        Dim ok As Action(Of Form) = Sub(m)
                                        ' Each message is stored as its caption and text, in the
                                        ' order the three commands show them.
                                        testi.Add(m.Text & ": " & TestoMessaggio(m))
                                        Premi("OK")(m)
                                    End Sub
        Rispondi(ok)
        f.c_tool_info.PerformClick()
        Rispondi(ok)
        f.c_menu_info_cont.PerformClick()
        Dim fn As String = Path.Combine(Path.GetTempPath(), "pg_assistenza.sfd")
        ' The file is deleted first, so reopening it proves this command wrote it, and the 3 typed
        ' next proves it holds the current model.
        File.Delete(fn)
        Scrivi(f.c_fon_bx, "3")
        Rispondi(ok)
        f.c_menu_info_ifas.PerformClick()
        Assert.EndsWith("pg_sfd_manuale.pdf", testi(0))
        Assert.Contains("Informazioni su IS SuperFond: IS SuperFond - release 19", testi(1))
        Assert.Contains("in condizioni drenate e non drenate.", testi(1))
        Assert.StartsWith("IS SuperFond: ", testi(2))
        Dim db As New DBSuperFond
        db.ApriFile(fn, DatiSuperFond())
        Assert.Equal(3.0, db.Modello.Dati.FonBase)
    End Sub

    <Fact>
    Public Sub SchedaRelazioneDisattivaIPannelli()
        Apri()
        ' The report tab disables the control panel and the Modifica menu and allows browser
        ' navigation; going back to the CAD tab enables the panel again.
        Scheda(f.c_tabcad_rel)
        Assert.False(f.c_tabctr.Enabled)
        Assert.False(f.c_menu_mod.Enabled)
        Assert.True(f.c_web.AllowNavigation)
        Scheda(f.c_tabcad_cad)
        Assert.True(f.c_tabctr.Enabled)
    End Sub

End Class
