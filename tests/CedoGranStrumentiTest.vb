Imports System.IO
Imports ISCedoGran
Imports OmniaIS
Imports OmniaIS.ProGeo

''' <summary>
''' IS CedoGran: the Modifica, Strumenti and ? menus, the CAD view and its commands, the report
''' tab.
''' </summary>
Public Class CedoGranStrumentiTest
    Inherits CedoGranBase

    ''' <summary>
    ''' The copy puts a bitmap of the model on the clipboard and enables Incolla modello; each later
    ''' paste, from the toolbar or the menu, brings the footing width back to the copied 3.
    ''' </summary>
    <Fact>
    Public Sub CopiaEIncollaIlModello()
        Apri()
        Scrivi(f.c_fon_bx, "3")
        ' The clipboard is cleared first so that the paste item starts disabled whatever an
        ' earlier test left there.
        Clipboard.Clear()
        f.c_menu_mod.ShowDropDown()
        Assert.False(f.c_menu_mod_incollamod.Enabled)
        f.c_menu_mod.HideDropDown()
        f.c_tool_copia.PerformClick()
        Assert.NotNull(Clipboard.GetDataObject().GetData(GetType(Bitmap)))
        ' The width moves away from 3 after the copy, so a paste that did nothing could not pass
        ' as restoring it.
        Scrivi(f.c_fon_bx, "4")
        f.c_menu_mod.ShowDropDown()
        Assert.True(f.c_menu_mod_incollamod.Enabled)
        f.c_menu_mod.HideDropDown()
        f.c_tool_incolla.PerformClick()
        Assert.Equal(3.0, Dati().FonRetBase)
        ' The second paste comes from the menu item and uses the same clipboard content, so 5 in
        ' the text box returns to 3.
        Scrivi(f.c_fon_bx, "5")
        f.c_menu_mod_incollamod.PerformClick()
        Assert.Equal(3.0, f.c_fon_bx.NumValore)
    End Sub

    ''' <summary>
    ''' Poisson's ratio of the options goes into Berardi and Lancellotta's Iw; the report options
    ''' leave the images out; DolmenWin's options take the frequent combinations and read a
    ''' node's level as the top of its footing (-1 - 0.5).
    ''' </summary>
    <Fact>
    Public Sub OpzioniRelazioneEDolmen()
        Apri()
        ' The SPT rows give the report an Iw value to compare before and after the options change.
        Incolla(f.c_spt, "0 20", "-20 20")
        ' The capture accepts dots and commas, so it works with either decimal separator; a report
        ' with no Iw gives an empty string for both reads, and the inequality below then fails.
        Dim iw = Function() Text.RegularExpressions.Regex.Match(Relazione(), "Iw = ([0-9.,]+)").Groups(1).Value
        Dim prima As String = iw()
        ' The last text box of the general options is the value that comes back as
        ' ParGlo(0).ParDouble(1), here 0.3.
        Rispondi(Opzioni(Sub(dlg) Tutti(dlg.c_valori).OfType(Of TextBox)().Last().Text = "0.3"))
        f.c_menu_imp_opzioni.PerformClick()
        Assert.Equal(0.3, CedoGran.g_dp.ParGlo(0).ParDouble(1))
        Assert.NotEqual(prima, iw())
        Rispondi(Opzioni(Sub(dlg) Tutti(dlg.c_valori).OfType(Of CheckBox)().First().Checked = False))
        f.c_menu_imp_opzrel.PerformClick()
        Assert.False(CedoGran.g_dp.ParGlo(1).ParBoolean(0))
        Assert.DoesNotContain("data:image/png", Relazione())
        Rispondi(Opzioni(Sub(dlg)
                             Tutti(dlg.c_valori).OfType(Of CheckBox)().ElementAt(1).Checked = True
                             ' The third folder of the tree is selected before the combo box is
                             ' looked up, so the combo found is that page's; index 2 is stored in
                             ' PRC_DolCedNodoQuotaZ.
                             dlg.c_albero.SelectedNode = DlgParametri.Cartelle(dlg.c_albero.Nodes).ElementAt(2)
                             Tutti(dlg.c_valori).OfType(Of ComboBox)().First().SelectedIndex = 2
                         End Sub))
        f.c_menu_imp_opzdol3d.PerformClick()
        Assert.Equal(2, CedoGran.g_dp.ParGlo(2).ParIndiceStringa(ParIndiceStringaEnum.PRC_DolCedNodoQuotaZ))
        Struttura("nodo 12 P3 -1", "nodo_plinto 12 2 2 0.5", "nodo_sol 12 R1 400 Rara", "nodo_sol 12 F1 300 Frequente")
        Rispondi(Sub(w)
                     Dim dlg = CType(w, DlgImportaDol3d)
                     dlg.c_imp0.Checked = True
                     dlg.c_dwn_nnod.Text = "12"
                     dlg.c_ok.PerformClick()
                 End Sub, Premi("OK"))
        f.c_menu_file_impdol.PerformClick()
        Assert.Equal({-1.5, 2}, {Dati().FonZ0, Dati().SolNumero})
    End Sub

    <Fact>
    Public Sub ManualeInformazioniEFilePerAssistenza()
        Apri()
        Dim titoli As New List(Of String)
        ' One Annota action is reused: each Rispondi hands it the single box that the following
        ' click opens, so the four titles are noted in click order.
        Dim ok As Action(Of Form) = Annota(titoli)
        Rispondi(ok)
        f.c_menu_info_manu.PerformClick()
        Rispondi(ok)
        f.c_tool_info.PerformClick()
        Rispondi(ok)
        f.c_menu_info_cont.PerformClick()
        Dim fn As String = Path.Combine(Path.GetTempPath(), "pg_assistenza.cgr")
        ' Deleting the support file first means the read below can only find the file this run
        ' writes.
        File.Delete(fn)
        ' The diameter 2.2 marks the current model, so the file read back can be recognised by it.
        Scrivi(f.c_fon_d, "2.2")
        Rispondi(ok)
        f.c_menu_info_ifas.PerformClick()
        Assert.Equal({"IS CedoGran", "IS CedoGran", "Informazioni su IS CedoGran", "IS CedoGran"}, titoli)
        Dim db As New DBCedoGran
        db.ApriFile(fn, CedoGran.g_dp)
        Assert.Equal(2.2, db.Modello.Dati.FonCerDiametro)
    End Sub

    <Fact>
    Public Sub ZoomPanPromptEInterruzioni()
        Apri()
        ' The window's first corner is given with the mouse at (-2,-1) and the second is typed as
        ' 2;-5, so its centre (0,-3) must fall within 3 pixels of the client area's centre.
        f.c_cmcad_zoomin.PerformClick()
        Assert.True(f.c_tool_inp_lab.Available)
        Assert.Equal("Primo angolo della finestra:", f.c_tool_inp_lab.Text)
        Mouse(-2, -1)
        Digita("2;-5")
        Assert.False(f.c_tool_inp_lab.Available)
        Dim c As PointF = f.c_cad.ASchermo(New G2dPunto(0, -3))
        Assert.InRange(c.X - f.c_cad.ClientSize.Width / 2, -3, 3)
        Assert.InRange(c.Y - f.c_cad.ClientSize.Height / 2, -3, 3)
        ' A pending pan is removed in four ways, each leaving the command queue empty: cancel
        ' last, cancel all, Escape on the form, and character 27 in the prompt's text box.
        f.c_cmcad_tra.PerformClick()
        f.c_menu_imp.ShowDropDown()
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
        f.c_cmcad_tra.PerformClick()
        Evento(f.c_tool_inp_txt.TextBox, "OnKeyPress", New KeyPressEventArgs(ChrW(27)))
        Assert.Equal(0, f.c_cmd_coda.Numero)
        f.c_cmcad_tra.PerformClick()
        Mouse(0, 0)
        Mouse(1, 0)
        Assert.True(f.c_cad.ASchermo(New G2dPunto(0, 0)).X > f.c_cad.ASchermo(New G2dPunto(-1, 0)).X)
        f.c_cmcad_ott.PerformClick()
        ' Running the fit directly must give the same mapping the button gave.
        Dim ott As PointF = f.c_cad.ASchermo(New G2dPunto(0, 0))
        f.c_cad.CadVistaOttimizza()
        Assert.Equal(f.c_cad.ASchermo(New G2dPunto(0, 0)), ott)
        ' A change of window state fits the view again (Xvfb has no window manager to maximise
        ' the window: the state it had is set, and the window is resized).
        f.c_cmcad_zoomin.PerformClick()
        Mouse(-1, -1)
        Mouse(1, -3)
        Dim zoom As PointF = f.c_cad.ASchermo(New G2dPunto(0, 0))
        ' After a zoom, a change of window state must leave the zoomed view and match a fresh fit.
        StatoPrecedente(FormWindowState.Minimized)
        Dim dopo As PointF = f.c_cad.ASchermo(New G2dPunto(0, 0))
        f.c_cad.CadVistaOttimizza()
        Assert.NotEqual(zoom, dopo)
        Assert.Equal(f.c_cad.ASchermo(New G2dPunto(0, 0)), dopo)
        f.c_cmcad_rid.PerformClick()
        Assert.NotEmpty(f.c_cad.CadLivelli.Livello("Disegno").Entita)
    End Sub

    <Fact>
    Public Sub GrigliaDalMenuEdEsc()
        Apri()
        ' OnOpening is raised by hand so that the grid items are filled from the view; the default
        ' step of 50 is shown in round-trip format.
        Evento(f.c_cmcad, "OnOpening", New System.ComponentModel.CancelEventArgs())
        Assert.False(f.c_cmcad_gri.Checked)
        Assert.Equal(String.Format("{0:R}", 50.0), f.c_cmcad_grix.Text)
        f.c_cmcad_grix.Text = "2"
        f.c_cmcad_griy.Text = "1"
        f.c_cmcad_gri.Checked = True
        Assert.True(f.c_cad.CadTrappolaAttiva)
        Assert.Equal(2.0, f.c_cad.CadTrappolaGrigliaPassoX)
        f.c_cmcad_griy0.Text = "0.5"
        Assert.Equal(0.5, f.c_cad.CadTrappolaGrigliaOrigine.y)
        ' With x step 2 and y step 1 from origin 0.5, the pointer at (1.2,-3.3) snaps to 2.0 and
        ' -3.5: -3.5 is 0.2 away, while -2.5 is 0.8 away.
        Mouse(1.2, -3.3, False)
        Assert.Equal(String.Format("{0:N2};{1:N2}", 2.0, -3.5), f.c_status_mouse.Text)
        ' Escape turns off both the grid item and the snap.
        Evento(f, "OnKeyDown", New KeyEventArgs(Keys.Escape))
        Assert.False(f.c_cmcad_gri.Checked)
        Assert.False(f.c_cad.CadTrappolaAttiva)
    End Sub

    ''' <summary>
    ''' The report tab disables the side panels and the Modifica menu while the browser may
    ''' navigate; going back to the CAD tab enables the panels again.
    ''' </summary>
    <Fact>
    Public Sub SchedaRelazioneDisattivaIPannelli()
        Apri()
        Scheda(f.c_tabcad_rel)
        Assert.False(f.c_tabctr.Enabled)
        Assert.False(f.c_menu_mod.Enabled)
        Assert.True(f.c_web.AllowNavigation)
        Scheda(f.c_tabcad_cad)
        Assert.True(f.c_tabctr.Enabled)
    End Sub

End Class
