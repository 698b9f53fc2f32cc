Imports System.IO
Imports ISGeoRel
Imports OmniaIS
Imports OmniaIS.Geo
Imports OmniaIS.ProGeo

''' <summary>
''' IS GeoRel: start and the File menu.
''' </summary>
Public Class GeoRelFileTest
    Inherits GeoRelBase

    <Fact>
    Public Sub AvvioEUscitaConRichiesta()
        Dim titolo As String = Nothing
        Dim righe As Integer
        ' The first delegate records the title and the number of layer rows of the window that
        ' Main shows. The responder then presses No on the dialog that follows.
        AvviaProgramma(Of GeoRelForm)(AddressOf GeoRel.Main, Sub(w)
                                                                 titolo = w.Text
                                                                 righe = w.c_stra.GriNumRig
                                                             End Sub, Premi("No"))
        Assert.Equal("IS GeoRel - Nuovo file", titolo)
        ' A new file starts with one layer.
        Assert.Equal(1, righe)
        Assert.False(GeoRel.g_dp.DemoAttiva)
        ' Once Main returns, no IS GeoRel window is left open and the demo is not active.
        Assert.Empty(Application.OpenForms.OfType(Of GeoRelForm)())
    End Sub

    ''' <summary>
    ''' Every kind of data goes into the file and comes back from it.
    ''' </summary>
    <Fact>
    Public Sub NuovoSalvaConNomeSalvaEApri()
        Apri()
        Dim fn As String = NuovoFile("grl")
        Scrivi(f.c_stra, 0, 0, "Sabbia limosa")
        Scrivi(f.c_stra, 0, 7, "0.3")
        Clic(f.c_fal_agg)
        Clic(f.c_sptl_agg)
        Incolla(f.c_spt, "-3" & vbTab & "14")
        Scrivi(f.c_spt_ds.c_er, "80")
        Clic(f.c_cptl_agg)
        Incolla(f.c_cpt, "-4" & vbTab & "5000")
        f.c_cpt_ds.c_punta.SelectedIndex = 1
        Scrivi(f.c_metspt, 0, 7, "No")
        Rispondi(Correlazioni("Lancellotta (1983)"))
        Clic(f.c_metcpt, 0, 2)
        f.c_opzscp.SelectedIndex = 1
        f.c_opzsta.c_metodo.SelectedIndex = 2
        f.c_opzspt.c_foro.Checked = False
        Scrivi(f.c_opzcpt.c_esponente, "0.7")
        Rispondi(ScegliFile(fn))
        ' Salva con nome writes to the chosen path, and the window title then shows that file's
        ' name.
        f.c_menu_file_salva_cn.PerformClick()
        Assert.Equal("IS GeoRel - " & Path.GetFileName(fn), f.Text)
        Scrivi(f.c_stra, 0, 5, "21")
        ' Salva writes γ = 21 to the same file without a dialog, as the reopened value below
        ' shows.
        f.c_tool_salva.PerformClick()

        ' Nuovo asks about the unsaved changes; No discards them and brings back the default layer
        ' with no SPT test.
        Rispondi(Premi("No"))
        f.c_menu_file_nuovo.PerformClick()
        Assert.Equal("Strato 1", f.c_stra.GriValoreStringa(0, 0))
        Assert.Equal(0, f.c_sptl.Items.Count)
        ' Apri first answers No to the question about unsaved changes and then chooses the file
        ' saved above.
        Rispondi(Premi("No"), ScegliFile(fn))
        f.c_tool_apri.PerformClick()
        Dim d As ModCarTerDati = Dati()
        Assert.Equal("Sabbia limosa", f.c_stra.GriValoreStringa(0, 0))
        ' The d50 typed as 0.3 comes back as 0.0003, with every other kind of data as it was
        ' saved.
        Assert.Equal({0.0003, 21, 1, 14, 80, 5000, 0.7}, {d.StrD50(0), d.StrGt(0), d.FalNumero, d.SptN(0, 0), d.SptCopiaDatiStrumento(0).Energia, d.CptQc(0, 0), d.IntOpzCopiaDatiCpt().Esponente})
        Assert.True(d.CptCopiaDatiStrumento(0).Elettrica)
        Assert.False(d.IntSptAttivo(0, Parametro.Vs))
        Assert.Equal("Lancellotta (1983)", d.IntNomiCpt(0, Parametro.Dr))
        Assert.Equal({1, 2}, {f.c_opzscp.SelectedIndex, f.c_opzsta.c_metodo.SelectedIndex})
        Assert.False(f.c_opzspt.c_foro.Checked)
        Assert.Equal(1, f.c_cpt_ds.c_punta.SelectedIndex)
    End Sub

    <Fact>
    Public Sub RelazioneStampaEAnteprima()
        Apri()
        Dim html As String = Relazione()
        Assert.Contains("<h1>Elaborazione di prove penetrometriche</h1>", html)
        Assert.Contains("<td>Strato 1</td><td>Sabbia</td><td>0.00</td><td>-10.00</td>", html)
        Assert.Contains("data:image/png;base64.", html)
        ' Print throws, yet the report tab is already selected and the panel disabled, as checked
        ' next. Print preview throws as well.
        Assert.Throws(Of NotImplementedException)(Sub() f.c_menu_file_stampa.PerformClick())
        Assert.Same(f.c_tabcad_rel, f.c_tabcad.SelectedTab)
        Assert.False(f.c_tabctr.Enabled)
        Assert.Throws(Of NotImplementedException)(Sub() f.c_menu_file_antestam.PerformClick())
    End Sub

    <Fact>
    Public Sub EsciChiedeDiSalvare()
        Apri()
        ' Cancel on the exit question keeps the window open.
        Rispondi(Premi("Cancel"))
        f.c_menu_file_esci.PerformClick()
        Assert.False(f.IsDisposed)
        Dim fn As String = NuovoFile("grl")
        ' Yes saves through the file chooser, and the window then closes.
        Rispondi(Premi("Yes"), ScegliFile(fn))
        f.c_menu_file_esci.PerformClick()
        Assert.True(f.IsDisposed)
        Assert.True(File.Exists(fn))
    End Sub

End Class
