Imports System.IO
Imports ISGeoRel
Imports OmniaIS
Imports OmniaIS.ProGeo

''' <summary>
''' IS GeoRel: the Modifica, Strumenti and ? menus, the CAD view and its commands, the report tab.
''' </summary>
Public Class GeoRelStrumentiTest
    Inherits GeoRelBase

    <Fact>
    Public Sub CopiaEIncollaIlModello()
        Apri()
        Scrivi(f.c_stra, 0, 0, "Uno")
        Clipboard.Clear()
        f.c_menu_mod.ShowDropDown()
        Assert.False(f.c_menu_mod_incollamod.Enabled)
        f.c_menu_mod.HideDropDown()
        f.c_menu_mod_copiamod.PerformClick()
        Assert.NotNull(Clipboard.GetDataObject().GetData(GetType(Bitmap)))
        Scrivi(f.c_stra, 0, 0, "Due")
        f.c_menu_mod.ShowDropDown()
        Assert.True(f.c_menu_mod_incollamod.Enabled)
        f.c_menu_mod.HideDropDown()
        f.c_tool_incolla.PerformClick()
        Assert.Equal("Uno", Dati().StrNome(0))
        Assert.Equal("Uno", f.c_stra.GriValoreStringa(0, 0))
    End Sub

    ''' <summary>
    ''' With pa = 90 kPa, at -5 m (σ'v0 = 90 kPa) CN = 1: N = 20 with 6 m of rods gives
    ''' N60 = (N1)60 = 19. The report options leave the images out.
    ''' </summary>
    <Fact>
    Public Sub OpzioniEOpzioniRelazione()
        Apri()
        Clic(f.c_sptl_agg)
        Incolla(f.c_spt, "-5" & vbTab & "20")
        Rispondi(Opzioni(Sub(dlg) Tutti(dlg.c_valori).OfType(Of TextBox)().First().Text = "90"))
        f.c_menu_imp_opzioni.PerformClick()
        Assert.Equal(90.0, GeoRel.g_dp.ParGlo(0).ParDouble(0))
        Dim html As String = Relazione()
        Assert.Contains("pa = 90 kPa", html)
        Assert.Contains("<td>19.00</td><td>1.00</td><td>19.00</td>", html)
        Assert.Contains("data:image/png", html)
        Rispondi(Opzioni(Sub(dlg) Tutti(dlg.c_valori).OfType(Of CheckBox)().First().Checked = False))
        f.c_menu_imp_opzrel.PerformClick()
        Assert.False(GeoRel.g_dp.ParGlo(1).ParBoolean(0))
        Assert.DoesNotContain("data:image/png", Relazione())
    End Sub

    <Fact>
    Public Sub ManualeInformazioniEFilePerAssistenza()
        Apri()
        Dim titoli As New List(Of String)
        Dim ok As Action(Of Form) = Annota(titoli)
        Rispondi(ok)
        f.c_menu_info_manu.PerformClick()
        Rispondi(ok)
        f.c_tool_info.PerformClick()
        Rispondi(ok)
        f.c_menu_info_cont.PerformClick()
        Dim fn As String = Path.Combine(Path.GetTempPath(), "pg_assistenza.grl")
        File.Delete(fn)
        Scrivi(f.c_stra, 0, 0, "Limo")
        Rispondi(ok)
        f.c_menu_info_ifas.PerformClick()
        Assert.Equal({"IS GeoRel", "IS GeoRel", "Informazioni su IS GeoRel", "IS GeoRel"}, titoli)
        Dim db As New DBCarTer
        db.ApriFile(fn, GeoRel.g_dp)
        Assert.Equal("Limo", db.Modello.Dati.StrNome(0))
    End Sub

    <Fact>
    Public Sub ZoomPanPromptEInterruzioni()
        Apri()
        f.c_cmcad_ott.PerformClick()
        Dim origine As PointF = f.c_cad.ASchermo(New G2dPunto(0, 0))
        f.c_cmcad_zoomin.PerformClick()
        Assert.True(f.c_tool_inp_lab.Available)
        Assert.Equal("Primo angolo della finestra:", f.c_tool_inp_lab.Text)
        Mouse(0, -1)
        ' The second corner typed in the prompt.
        Digita("2;-5")
        Assert.False(f.c_tool_inp_lab.Available)
        ' The middle of the window is now the middle of the view.
        Dim c As PointF = f.c_cad.ASchermo(New G2dPunto(1, -3))
        Assert.InRange(c.X - f.c_cad.ClientSize.Width / 2, -3, 3)
        Assert.InRange(c.Y - f.c_cad.ClientSize.Height / 2, -3, 3)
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
        Assert.Equal(origine, f.c_cad.ASchermo(New G2dPunto(0, 0)))
        ' A change of window state fits the view again.
        f.c_cmcad_zoomin.PerformClick()
        Mouse(0, -1)
        Mouse(1, -3)
        Dim zoom As PointF = f.c_cad.ASchermo(New G2dPunto(0, 0))
        ' Xvfb has no window manager to maximise the window: the state it had is set, as when
        ' the window was maximised, and the window is resized back to Normal.
        StatoPrecedente(FormWindowState.Maximized)
        Dim dopo As PointF = f.c_cad.ASchermo(New G2dPunto(0, 0))
        f.c_cad.CadVistaOttimizza()
        Assert.NotEqual(zoom, dopo)
        Assert.Equal(f.c_cad.ASchermo(New G2dPunto(0, 0)), dopo)
    End Sub

    ''' <summary>
    ''' The drawing shows the layer, the water, the test profiles and the values of the layer;
    ''' Ridisegna draws it again from the model.
    ''' </summary>
    <Fact>
    Public Sub DisegnoDelModello()
        Apri()
        Clic(f.c_sptl_agg)
        f.c_sptl_nome.Text = "S1"
        Incolla(f.c_spt, "-5" & vbTab & "20")
        Assert.Contains("S1", Testi())
        Assert.Contains(Testi(), Function(t) t.StartsWith("Dr = ") AndAlso t.Contains("φ' = "))
        Dim n As Integer = f.c_cad.CadLivelli.Livello("Disegno").Entita.Count
        Clic(f.c_fal_agg)
        Assert.True(f.c_cad.CadLivelli.Livello("Disegno").Entita.Count > n)
        Dati().StrNome(0) = "Rinominato"
        f.c_cmcad_rid.PerformClick()
        Assert.Contains(" Rinominato - Sabbia", Testi())
    End Sub

    <Fact>
    Public Sub GrigliaDalMenuEdEsc()
        Apri()
        Evento(f.c_cmcad, "OnOpening", New System.ComponentModel.CancelEventArgs())
        Assert.False(f.c_cmcad_gri.Checked)
        f.c_cmcad_grix.Text = "2"
        f.c_cmcad_griy.Text = "1"
        f.c_cmcad_gri.Checked = True
        Assert.True(f.c_cad.CadTrappolaAttiva)
        Assert.Equal(2.0, f.c_cad.CadTrappolaGrigliaPassoX)
        f.c_cmcad_griy0.Text = "0.5"
        Assert.Equal(0.5, f.c_cad.CadTrappolaGrigliaOrigine.y)
        Mouse(1.2, -3.3, False)
        Assert.Equal(String.Format("{0:N2};{1:N2}", 2.0, -3.5), f.c_status_mouse.Text)
        Evento(f, "OnKeyDown", New KeyEventArgs(Keys.Escape))
        Assert.False(f.c_cmcad_gri.Checked)
        Assert.False(f.c_cad.CadTrappolaAttiva)
        ' A step of 1 mm comes back from the menu as it was, so the snap still turns off.
        f.c_cmcad_grix.Text = "0.001"
        f.c_cmcad_gri.Checked = True
        Evento(f.c_cmcad, "OnOpening", New System.ComponentModel.CancelEventArgs())
        f.c_cmcad_gri.Checked = False
        Assert.False(f.c_cad.CadTrappolaAttiva)
        Assert.Equal(0.001, f.c_cad.CadTrappolaGrigliaPassoX)
    End Sub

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
