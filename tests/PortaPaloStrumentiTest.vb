Imports System.IO
Imports JaldaTo
Imports OmniaIS
Imports OmniaIS.ProGeo

''' <summary>
''' IS PortaPalo: the Modifica, Strumenti and ? menus, the CAD view and its commands, the cases
''' of the toolbar and the report tab.
''' </summary>
Public Class PortaPaloStrumentiTest
    Inherits PortaPaloBase

    ''' <summary>
    ''' Clearing the clipboard first means the paste item's state depends only on this test's copy.
    ''' The copy puts a Bitmap on the clipboard. The toolbar paste then brings back the copied
    ''' length of 12 over the 18 typed afterwards, in both the model and the number box.
    ''' </summary>
    <Fact>
    Public Sub CopiaEIncollaIlModello()
        Apri()
        Scrivi(f.c_pal_lun, "12")
        Clipboard.Clear()
        ' The drop-down is shown before each read of Enabled, as a user would see the item, and is
        ' hidden again before the next action.
        f.c_menu_mod.ShowDropDown()
        Assert.False(f.c_menu_mod_incollamod.Enabled)
        f.c_menu_mod.HideDropDown()
        f.c_menu_mod_copiamod.PerformClick()
        Assert.NotNull(Clipboard.GetDataObject().GetData(GetType(Bitmap)))
        Scrivi(f.c_pal_lun, "18")
        f.c_menu_mod.ShowDropDown()
        Assert.True(f.c_menu_mod_incollamod.Enabled)
        f.c_menu_mod.HideDropDown()
        ' The toolbar paste button does the paste, not the menu item, so both ways into the
        ' command are exercised.
        f.c_tool_incolla.PerformClick()
        Assert.Equal(12.0, Dati().PalLunghezza)
        Assert.Equal(12.0, f.c_pal_lun.NumValore)
    End Sub

    ''' <summary>
    ''' The unit weight of the pile in the options: W = 30·0.282743·15 = 127.23 kN. The report
    ''' options leave the images out.
    ''' </summary>
    <Fact>
    Public Sub OpzioniEOpzioniRelazione()
        Apri()
        ' Case 0 is selected and its pp box checked before the options change, so the report
        ' carries the pile weight that the new unit weight gives.
        Caso(0)
        f.c_cas_sol_pp.Checked = True
        ' Rispondi is queued before the click that opens the dialog; the dialog's first TextBox
        ' gets 30.
        Rispondi(Opzioni(Sub(dlg) Tutti(dlg.c_valori).OfType(Of TextBox)().First().Text = "30"))
        f.c_menu_imp_opzioni.PerformClick()
        ' The value lands in the global parameters as group 0, first double. Commas in the report
        ' are turned into points so the check holds under a comma-decimal culture.
        Assert.Equal(30.0, PortaPalo.g_dp.ParGlo(0).ParDouble(0))
        Assert.Contains("peso del palo 127.23 kN", Relazione().Replace(",", "."))
        Rispondi(Opzioni(Sub(dlg) Tutti(dlg.c_valori).OfType(Of CheckBox)().First().Checked = False))
        f.c_menu_imp_opzrel.PerformClick()
        ' The report option is group 1, first boolean; unchecking it drops every PNG image from
        ' the report.
        Assert.False(PortaPalo.g_dp.ParGlo(1).ParBoolean(0))
        Assert.DoesNotContain("data:image/png", Relazione())
    End Sub

    <Fact>
    Public Sub ManualeInformazioniEFilePerAssistenza()
        Apri()
        Dim titoli As New List(Of String)
        ' One handler answers all four dialogs, each queued just before its click, and records
        ' their titles in order of appearance.
        Dim ok As Action(Of Form) = Annota(titoli)
        Rispondi(ok)
        f.c_menu_info_manu.PerformClick()
        Rispondi(ok)
        f.c_tool_info.PerformClick()
        Rispondi(ok)
        f.c_menu_info_cont.PerformClick()
        Dim fn As String = Path.Combine(Path.GetTempPath(), "pg_assistenza.pop")
        ' Deleting the file first means the read below sees only what the click writes. The
        ' diameter 0.9 is typed just before, so it must reach the saved file.
        File.Delete(fn)
        Scrivi(f.c_pal_dia, "0.9")
        Rispondi(ok)
        f.c_menu_info_ifas.PerformClick()
        Assert.Equal({"IS PortaPalo", "IS PortaPalo", "Informazioni su IS PortaPalo", "IS PortaPalo"}, titoli)
        ' A fresh DBPortaPal reads the file back with the same global parameters.
        Dim db As New DBPortaPal
        db.ApriFile(fn, PortaPalo.g_dp)
        Assert.Equal(0.9, db.Modello.Dati.PalDiametro)
    End Sub

    <Fact>
    Public Sub ZoomPanPromptEInterruzioni()
        Apri()
        ' The view is fitted first, and the pixel of the origin is kept to compare after the pan.
        f.c_cmcad_ott.PerformClick()
        Dim origine As PointF = f.c_cad.ASchermo(New G2dPunto(0, 0))
        f.c_cmcad_zoomin.PerformClick()
        Assert.True(f.c_tool_inp_lab.Available)
        Assert.Equal("Primo angolo della finestra:", f.c_tool_inp_lab.Text)
        ' The first corner is a click at (-2;-1); the second is typed as x;y. The window's middle
        ' is ((-2+2)/2; (-1-5)/2) = (0;-3), and a ±3 pixel tolerance absorbs rounding.
        Mouse(-2, -1)
        ' The second corner typed in the prompt.
        Digita("2;-5")
        Assert.False(f.c_tool_inp_lab.Available)
        ' The middle of the window is now the middle of the view.
        Dim c As PointF = f.c_cad.ASchermo(New G2dPunto(0, -3))
        Assert.InRange(c.X - f.c_cad.ClientSize.Width / 2, -3, 3)
        Assert.InRange(c.Y - f.c_cad.ClientSize.Height / 2, -3, 3)
        f.c_cmcad_tra.PerformClick()
        f.c_menu_imp.ShowDropDown()
        Assert.True(f.c_menu_imp_cmdannult.Enabled)
        f.c_menu_imp.HideDropDown()
        ' Cancelling the last command empties the queue, as does cancelling all; Escape on the
        ' form and char 27 in the prompt box do the same below.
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
        ' Fitting again gives exactly the first origin pixel, whatever pan or zoom came before.
        Assert.Equal(origine, f.c_cad.ASchermo(New G2dPunto(0, 0)))
        ' A change of window state fits the view again.
        f.c_cmcad_zoomin.PerformClick()
        Mouse(-1, -1)
        Mouse(1, -3)
        Dim zoom As PointF = f.c_cad.ASchermo(New G2dPunto(0, 0))
        ' Xvfb has no window manager to maximise the window: the state it had is set, as when
        ' the window was maximised, and the window is resized back to Normal.
        StatoPrecedente(FormWindowState.Maximized)
        Dim dopo As PointF = f.c_cad.ASchermo(New G2dPunto(0, 0))
        f.c_cad.CadVistaOttimizza()
        ' The view after the resize differs from the zoom and matches a fresh fit, so the resize
        ' refitted it.
        Assert.NotEqual(zoom, dopo)
        Assert.Equal(f.c_cad.ASchermo(New G2dPunto(0, 0)), dopo)
        f.c_cmcad_rid.PerformClick()
        Assert.NotEmpty(f.c_cad.CadLivelli.Livello("Disegno").Entita)
    End Sub

    <Fact>
    Public Sub GrigliaDalMenuEdEsc()
        Apri()
        ' Raising OnOpening fills the context menu as when it opens; the grid starts off.
        Evento(f.c_cmcad, "OnOpening", New System.ComponentModel.CancelEventArgs())
        Assert.False(f.c_cmcad_gri.Checked)
        ' The steps are set before the grid is checked, so the snap starts with x step 2 and y
        ' step 1.
        f.c_cmcad_grix.Text = "2"
        f.c_cmcad_griy.Text = "1"
        f.c_cmcad_gri.Checked = True
        Assert.True(f.c_cad.CadTrappolaAttiva)
        Assert.Equal(2.0, f.c_cad.CadTrappolaGrigliaPassoX)
        f.c_cmcad_griy0.Text = "0.5"
        Assert.Equal(0.5, f.c_cad.CadTrappolaGrigliaOrigine.y)
        ' A move without a click to (1.2;-3.3) snaps to the nearest multiple of 2 in x, giving 2,
        ' and to 0.5 + k·1 in y, giving -3.5. The status bar shows it in N2 format of the current
        ' culture.
        Mouse(1.2, -3.3, False)
        Assert.Equal(String.Format("{0:N2};{1:N2}", 2.0, -3.5), f.c_status_mouse.Text)
        Evento(f, "OnKeyDown", New KeyEventArgs(Keys.Escape))
        Assert.False(f.c_cmcad_gri.Checked)
        Assert.False(f.c_cad.CadTrappolaAttiva)
    End Sub

    ''' <summary>
    ''' The case of the toolbar is the case of the panels and of the drawing; its item shows a
    ''' green mark while the case passes and a red one when it fails.
    ''' </summary>
    <Fact>
    Public Sub CasoDisegnatoDallaBarra()
        Apri()
        Assert.Contains(Testi(), Function(t) t.StartsWith("Caso 1: Rc,d = 453 kN"))
        ' Combo index 1 is case 1, which is row 0 of the cases grid; index 0 selects no row and
        ' disables the case panel.
        f.c_tool_cd_cmb.SelectedIndex = 1
        Assert.Equal(0, f.c_cas.GriSelRig)
        Assert.True(f.c_tencas1.Enabled)
        ' Item 1 is drawn on a 200×20 bitmap, and pixel (9;10) lies on its mark.
        Dim colore = Function() As Color
                         Using bmp As New Bitmap(200, 20), g As Graphics = Graphics.FromImage(bmp)
                             Evento(f.c_tool_cd_cmb.ComboBox, "OnDrawItem", New DrawItemEventArgs(g, f.c_tool_cd_cmb.Font, New Rectangle(0, 0, 200, 20), 1, DrawItemState.None))
                             Return bmp.GetPixel(9, 10)
                         End Using
                     End Function
        Assert.Equal(Color.LightGreen.ToArgb(), colore().ToArgb())
        ' After 600 is typed in row 0, column 1, the case fails: the mark turns red and a drawn
        ' text ends with NON VERIFICATO.
        Scrivi(f.c_cas_sol, 0, 1, "600")
        Assert.Equal(Color.Red.ToArgb(), colore().ToArgb())
        Assert.Contains(Testi(), Function(t) t.EndsWith("NON VERIFICATO"))
        f.c_tool_cd_cmb.SelectedIndex = 0
        Assert.Equal(-1, f.c_cas.GriSelRig)
        Assert.False(f.c_tencas1.Enabled)
    End Sub

    <Fact>
    Public Sub SchedaRelazioneDisattivaIPannelli()
        Apri()
        ' The report tab disables the panels and the Modifica menu and lets the browser navigate;
        ' going back to the CAD tab enables the panels again.
        Scheda(f.c_tabcad_rel)
        Assert.False(f.c_tabctr.Enabled)
        Assert.False(f.c_menu_mod.Enabled)
        Assert.True(f.c_web.AllowNavigation)
        Scheda(f.c_tabcad_cad)
        Assert.True(f.c_tabctr.Enabled)
    End Sub

End Class
