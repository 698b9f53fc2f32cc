Imports System.IO
Imports NormeRen
Imports OmniaIS
Imports OmniaIS.Est
Imports OmniaIS.ProGeo

''' <summary>
''' IS CedoEdo: start, command line and the File menu.
''' </summary>
Public Class CedoEdoFileTest
    Inherits CedoEdoBase

    <Fact>
    Public Sub AvvioInDemoSenzaRichiestaAllUscita()
        Dim titolo As String = Nothing
        Dim strati As Integer
        ' The callback reads the title and the row count while the window is still open. Once Main
        ' returns, no CedoEdoForm is left open, as the last assertion checks.
        AvviaProgramma(Of CedoEdoForm)(AddressOf CedoEdo.Main, Sub(w)
                                                                   titolo = w.Text
                                                                   strati = w.c_stra.GriNumRig
                                                               End Sub)
        Assert.Equal("IS CedoEdo - Nuovo file - DEMO", titolo)
        Assert.Equal(1, strati)
        Assert.True(CedoEdo.g_dp.DemoAttiva)
        Assert.Empty(Application.OpenForms.OfType(Of CedoEdoForm)())
    End Sub

    <Fact>
    Public Sub DietroAlControlloLaFinestraMostraIlModello()
        ' Every panel shows the default model: Strato 1 with gd 18, a 2 m side, the rectangle and
        ' the first method button. The title has no DEMO.
        Apri()
        Assert.Equal("IS CedoEdo - Nuovo file", f.Text)
        Assert.Equal("Strato 1", f.c_stra.GriValoreStringa(0, 0))
        Assert.Equal(18.0, f.c_stra.GriValoreNumero(0, 2))
        Assert.Equal(2.0, f.c_car_bx.NumValore)
        Assert.True(f.c_car_tc0.Checked)
        Assert.True(f.c_mvMCalc0.Checked)
    End Sub

    <Fact>
    Public Sub FileDaRigaDiComando()
        Dim dp As EstDatiProgramma = DatiCedoEdo()
        Dim db As New DBCedoEdo
        db.Modello.Dati.CarRettLatoX = 3.5
        Dim titolo As String = Nothing
        Dim base As Double
        ' The saver writes a model with a 3.5 m side to the file name it is given, and the program
        ' opens that file. The title then carries the file name and the box shows 3.5.
        Dim nome As String = AvviaFile(dp, "cde", Sub(fn) db.SalvaFile(fn, dp),
                                       Sub(w)
                                           titolo = w.Text
                                           base = w.c_car_bx.NumValore
                                       End Sub)
        Assert.Equal("IS CedoEdo - " & nome, titolo)
        Assert.Equal(3.5, base)

        ' When the command line names a missing file, a message is shown (answered OK) and
        ' RigaDiComando still returns True. With an empty command line it returns False.
        dp.DatiCmd = "fileinp=manca.cde"
        Rispondi(Premi("OK"))
        Assert.True(RigaDiComando(dp))
        dp.DatiCmd = ""
        Assert.False(RigaDiComando(dp))
    End Sub

    <Fact>
    Public Sub NuovoRiportaIlModelloIniziale()
        Apri()
        Scrivi(f.c_car_bx, "3")
        Assert.Equal(3.0, Dati().CarRettLatoX)
        ' The save question is answered No, so Nuovo discards the 3 m side and restores the model,
        ' the box and the title.
        Rispondi(Premi("No"))
        f.c_menu_file_nuovo.PerformClick()
        Assert.Equal(2.0, Dati().CarRettLatoX)
        Assert.Equal(2.0, f.c_car_bx.NumValore)
        Assert.Equal("IS CedoEdo - Nuovo file", f.Text)
    End Sub

    <Fact>
    Public Sub SalvaConNomeSalvaEApri()
        Apri()
        Dim fn As String = NuovoFile("cde")
        Scrivi(f.c_car_bx, "3")
        f.c_car_tc1.Checked = True
        f.c_mvMCalc3.Checked = True
        Scrivi(f.c_stra, 0, 0, "Argilla")
        Rispondi(ScegliFile(fn))
        f.c_menu_file_salva_cn.PerformClick()
        Assert.True(File.Exists(fn))
        Assert.Equal("IS CedoEdo - " & Path.GetFileName(fn), f.Text)

        ' Save writes to the same file with no dialog.
        Scrivi(f.c_car_hy, "5")
        ' Salva writes the 5 m side to the same file with no file answer queued. Reopening later
        ' shows 5.
        f.c_menu_file_salva.PerformClick()

        Rispondi(Premi("No"))
        f.c_menu_file_nuovo.PerformClick()
        Assert.Equal(2.0, f.c_car_hy.NumValore)
        ' The two answers are given in call order: No to the save question, then fn to the open
        ' dialog.
        Rispondi(Premi("No"), ScegliFile(fn))
        f.c_menu_file_apri.PerformClick()
        Assert.Equal(3.0, f.c_car_bx.NumValore)
        Assert.Equal(5.0, f.c_car_hy.NumValore)
        Assert.True(f.c_car_tc1.Checked)
        Assert.True(f.c_mvMCalc3.Checked)
        Assert.Equal("Argilla", f.c_stra.GriValoreStringa(0, 0))
        Assert.Equal(ModCedoEdo.ModMetodo.MetodoEdoBurBur, Dati().MetCalc)
    End Sub

    <Fact>
    Public Sub SalvaSenzaNomeChiedeIlFile()
        Apri()
        Dim fn As String = NuovoFile("cde")
        Rispondi(ScegliFile(fn))
        ' An unnamed model saved from the toolbar asks for a file, which is answered with fn.
        f.c_tool_salva.PerformClick()
        Assert.True(File.Exists(fn))
    End Sub

    <Fact>
    Public Sub CreaRelazioneScriveIlFile()
        Apri()
        Dim html As String = Relazione()
        Assert.Contains("<h1>Calcolo dei cedimenti edometrici</h1>", html)
        Assert.Contains("Strato 1", html)
        Assert.Contains("Cedimento totale:", html)
        Assert.Contains("data:image/png;base64,", html)
    End Sub

    <Fact>
    Public Sub StampaEAnteprimaArrivanoAlBrowserDiMono()
        Apri()
        ' Printing throws NotImplementedException only after switching to the report tab and
        ' disabling the input panels, as the next two assertions show.
        Assert.Throws(Of NotImplementedException)(Sub() f.c_menu_file_stampa.PerformClick())
        Assert.Same(f.c_tabcad_rel, f.c_tabcad.SelectedTab)
        Assert.False(f.c_tabctr.Enabled)
        Assert.Throws(Of NotImplementedException)(Sub() f.c_menu_file_antestam.PerformClick())
    End Sub

    <Fact>
    Public Sub EsciChiedeDiSalvareEAnnullaLasciaAperto()
        Apri()
        ' Cancel on the save question stops Esci and the form stays open. Yes then asks for a
        ' file, saves to it and closes.
        Rispondi(Premi("Cancel"))
        f.c_menu_file_esci.PerformClick()
        Assert.False(f.IsDisposed)
        Dim fn As String = NuovoFile("cde")
        Rispondi(Premi("Yes"), ScegliFile(fn))
        f.c_menu_file_esci.PerformClick()
        Assert.True(f.IsDisposed)
        Assert.True(File.Exists(fn))
    End Sub

End Class
