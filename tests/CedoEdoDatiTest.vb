Imports OmniaIS
Imports OmniaIS.Est
Imports OmniaIS.ProGeo

''' <summary>
''' IS CedoEdo: the input panels and the drawing that follows them.
''' </summary>
Public Class CedoEdoDatiTest
    Inherits CedoEdoBase

    ''' <summary>
    ''' The lines of the drawing that lie level at elevation z.
    ''' </summary>
    Private Function LineeAllaQuota(z As Double) As Integer
        ' Counts the lines of the Disegno layer whose every point has y within 1e-6 of z, so it
        ' finds the level lines at that elevation. A line with no points also counts, since All is
        ' true on an empty set.
        Return f.c_cad.CadLivelli.Livello("Disegno").Entita.OfType(Of CadLinea)().Count(Function(l) l.Punti.All(Function(p) Math.Abs(p.y - z) < 0.000001))
    End Function

    ''' <summary>
    ''' Two additions give three layers in both the model and the grid, with the third row at
    ''' elevation -2. Three deletions from three layers leave one, because the last layer cannot be
    ''' deleted.
    ''' </summary>
    <Fact>
    Public Sub StratiAggiungiEliminaFinoAUno()
        Apri()
        f.c_str_agg.PerformClick()
        f.c_str_agg.PerformClick()
        Assert.Equal(3, Dati().StrNumero)
        Assert.Equal(3, f.c_stra.GriNumRig)
        Assert.Equal(-2.0, f.c_stra.GriValoreNumero(2, 1))
        ' Elimina takes the row of the current cell. Row 0 is selected first, so Strato 2 moves up
        ' to index 0.
        f.c_stra.Griglia.CurrentCell = f.c_stra.Griglia(0, 0)
        f.c_str_eli.PerformClick()
        Assert.Equal(2, Dati().StrNumero)
        Assert.Equal("Strato 2", Dati().StrNome(0))
        f.c_str_eli.PerformClick()
        f.c_str_eli.PerformClick()
        Assert.Equal(1, Dati().StrNumero)
    End Sub

    <Fact>
    Public Sub StratiOgniColonnaScriveNelModello()
        Apri()
        f.c_str_agg.PerformClick()
        ' There is one text per column in grid order: name, elevation, gd, gt, OCR, e, then the
        ' five deformability values. Each is read back from its own property of the model.
        Dim testi As String() = {"Limo", "-3", "17", "19.5", "2", "0.9", "0.0002", "0.02", "0.2", "0.03", "0.35"}
        For k As Integer = 0 To 10
            Scrivi(f.c_stra, 1, k, testi(k))
        Next
        Dim d As DatiCedoEdo = Dati()
        Assert.Equal({"Limo"}, {d.StrNome(1)})
        Assert.Equal({-3, 17, 19.5, 2, 0.9, 0.0002, 0.02, 0.2, 0.03, 0.35},
                     {d.StrQuota(1), d.StrGd(1), d.StrGt(1), d.StrOCR(1), d.StrE(1), d.StrMv0Mv(1), d.StrMv1RR(1), d.StrMv1CR(1), d.StrMv2cr(1), d.StrMv2cc(1)})
    End Sub

    <Fact>
    Public Sub StratiValoriRifiutati()
        Apri()
        f.c_str_agg.PerformClick()
        ' Not a number: the cell goes back.
        Scrivi(f.c_stra, 0, 2, "abc")
        Assert.Equal(18.0, f.c_stra.GriValoreNumero(0, 2))
        ' Values the model refuses leave it as it was.
        Scrivi(f.c_stra, 0, 2, "-1")
        ' The added layer sits at -1. Writing 5 would lift it above the first layer at 0, and that
        ' is refused. So are gd -1 and OCR 0.5, and the model keeps 18, -1 and 1.
        Scrivi(f.c_stra, 1, 1, "5")
        Scrivi(f.c_stra, 0, 4, "0.5")
        Assert.Equal(18.0, Dati().StrGd(0))
        Assert.Equal(-1.0, Dati().StrQuota(1))
        Assert.Equal(1.0, Dati().StrOCR(0))
    End Sub

    <Fact>
    Public Sub StratiInDemoRifiutaLeColonneDiDeformabilitaEIncolla()
        ' Under protection Tutti, each of columns 6 to 10 is refused with a message, answered OK
        ' before each write, so the defaults stay. The void ratio in column 5 is still written.
        Apri(LivelloProtezione.Tutti)
        For k As Integer = 6 To 10
            Rispondi(Premi("OK"))
            Scrivi(f.c_stra, 0, k, "0.5")
        Next
        Dim d As DatiCedoEdo = Dati()
        Assert.Equal({0.0001, 0.01, 0.15, 0.018, 0.27}, {d.StrMv0Mv(0), d.StrMv1RR(0), d.StrMv1CR(0), d.StrMv2cr(0), d.StrMv2cc(0)})
        Scrivi(f.c_stra, 0, 5, "0.7")
        ' d was read only once, yet it shows 0.7, so grid edits go into that same model object.
        Assert.Equal(0.7, d.StrE(0))

        ' Pasting over the whole grid is refused too, with a message, so the layer keeps the name
        ' Strato 1.
        Clipboard.SetText("A;0;18;20;1;0.8;0.0001;0.01;0.1;0.02;0.2")
        f.c_stra.Griglia.SelectAll()
        Rispondi(Premi("OK"))
        f.c_stra.Incolla()
        Assert.Equal("Strato 1", d.StrNome(0))
    End Sub

    <Fact>
    Public Sub StratiIncollaTabellaCsv()
        Apri()
        Incolla(f.c_stra,
                "Sabbia" & vbTab & "-4" & vbTab & "19" & vbTab & "21" & vbTab & "1" & vbTab & "0.6" & vbTab & "0.0001" & vbTab & "0.01" & vbTab & "0.1" & vbTab & "0.02" & vbTab & "0.2",
                "Riporto" & vbTab & "0" & vbTab & "16" & vbTab & "18" & vbTab & "1" & vbTab & "1.0" & vbTab & "0.0003" & vbTab & "0.02" & vbTab & "0.2" & vbTab & "0.04" & vbTab & "0.4")
        ' The layers come back in order of elevation.
        Assert.Equal(2, f.c_stra.GriNumRig)
        ' Sabbia at -4 is pasted first, yet Riporto at 0 comes back at index 0, because the layers
        ' are sorted from the top. The grid follows the same order, as row 0 column 6 holds
        ' Riporto's 0.0003.
        Assert.Equal("Riporto", Dati().StrNome(0))
        Assert.Equal(-4.0, Dati().StrQuota(1))
        Assert.Equal(0.0003, f.c_stra.GriValoreNumero(0, 6))
        ' A cell that is not a number refuses the block with a message, and the layers stay.
        IncollaRifiutato(f.c_stra, "Limo;x;19;21;1;0.6;0.0001;0.01;0.1;0.02;0.2")
        Assert.Equal({"Riporto", "Sabbia"}, {Dati().StrNome(0), Dati().StrNome(1)})
        Assert.True(Dati().ControllaOgniDatoInserito)
    End Sub

    <Fact>
    Public Sub FaldaAttivaQuotaEPeso()
        Apri()
        Assert.Equal(0, LineeAllaQuota(-2))
        ' The water table starts at -2. When it is off, no level line lies there; when it is on,
        ' one does. The line moves to -3 with the elevation and disappears when the table is
        ' turned off.
        f.c_fal_att.Checked = True
        Assert.True(Dati().FaldaAttiva)
        Assert.Equal(1, LineeAllaQuota(-2))
        Scrivi(f.c_fal_z0, "-3")
        Assert.Equal(-3.0, Dati().FaldaZ0)
        Assert.Equal(1, LineeAllaQuota(-3))
        Scrivi(f.c_fal_gw, "10")
        Assert.Equal(10.0, Dati().FaldaGw)
        ' A unit weight of 0 is refused. The box is written back with two decimals, and the comma
        ' is replaced so the check holds where the comma is the decimal separator.
        Scrivi(f.c_fal_gw, "0")
        Assert.Equal(10.0, Dati().FaldaGw)
        Assert.Equal("10.00", f.c_fal_gw.Casella.Text.Replace(",", "."))
        f.c_fal_att.Checked = False
        Assert.Equal(0, LineeAllaQuota(-3))
    End Sub

    <Fact>
    Public Sub MetodoDaiPulsantiAlModelloEIndietro()
        Apri()
        Dim pulsanti As RadioButton() = {f.c_mvMCalc0, f.c_mvMCalc1, f.c_mvMCalc2, f.c_mvMCalc3, f.c_mvMCalc4}
        Dim letti As ModCedoEdo.ModMetodo() = {ModCedoEdo.ModMetodo.Default, ModCedoEdo.ModMetodo.Met0, ModCedoEdo.ModMetodo.Met1, ModCedoEdo.ModMetodo.Met2, ModCedoEdo.ModMetodo.Met3}
        ' Button i gives letti(i): button 0 is Default and buttons 1 to 4 are Met0 to Met3. Going
        ' from 4 down to 0 changes the checked button at every step, ending on button 0, which is
        ' the one checked at opening.
        For i As Integer = 4 To 0 Step -1
            pulsanti(i).Checked = True
            Assert.Equal(letti(i), Dati().MetCalc)
        Next
        ' Copy and paste bring the method back to its button.
        f.c_mvMCalc2.Checked = True
        ' Copy is made with button 2 and paste after choosing button 4, and button 2 is checked
        ' again. So a pasted model sets the buttons from its method.
        f.c_menu_mod_copiamod.PerformClick()
        f.c_mvMCalc4.Checked = True
        f.c_menu_mod_incollamod.PerformClick()
        Assert.True(f.c_mvMCalc2.Checked)
    End Sub

    <Fact>
    Public Sub FondazioneFormaQuotaEDimensioni()
        Apri()
        f.c_car_tc1.Checked = True
        Assert.Equal(G2d.Forma.Circolo, Dati().CarTipo)
        Scrivi(f.c_car_r, "1.5")
        Scrivi(f.c_car_z, "-2")
        Scrivi(f.c_car_hy, "4")
        Assert.Equal({1.5, -2, 4}, {Dati().CarCircRaggio, Dati().CarQuota, Dati().CarRettLatoY})
        f.c_car_tc0.Checked = True
        Assert.Equal(G2d.Forma.RettangoloXY, Dati().CarTipo)
        ' The drawn footing has its base at the new elevation.
        Assert.Contains(f.c_cad.CadLivelli.Livello("Disegno").Entita.OfType(Of CadPoligono)(), Function(p) p.Punti.Count(Function(q) q.y = -2) = 2)
    End Sub

    <Fact>
    Public Sub FondazioneValoreRifiutatoTornaIndietro()
        Apri()
        ' A negative side is refused and the box shows 2 again. A text that is not a number is
        ' also put back, and NumValore stays 2.
        Scrivi(f.c_car_bx, "-1")
        Assert.Equal(2.0, Dati().CarRettLatoX)
        Assert.Equal("2", f.c_car_bx.Casella.Text)
        Scrivi(f.c_car_bx, "x")
        Assert.Equal("2", f.c_car_bx.Casella.Text)
        Assert.Equal(2.0, f.c_car_bx.NumValore)
    End Sub

    <Fact>
    Public Sub CarichiAggiungiModificaEliminaSvuota()
        Apri()
        f.c_tabctr.SelectedTab = f.c_tabctr_fon
        f.c_car_agg.PerformClick()
        Assert.Equal(2, f.c_car.GriNumRig)
        Scrivi(f.c_car, 1, 0, "Sisma")
        Scrivi(f.c_car, 1, 1, "650")
        Assert.Equal("Sisma", Dati().CarNome(1))
        Assert.Equal(650.0, Dati().CarValore(1))
        Scrivi(f.c_car, 1, 1, "-5")
        Assert.Equal(650.0, Dati().CarValore(1))
        f.c_car.Griglia.CurrentCell = f.c_car.Griglia(0, 0)
        ' With row 0 current, Elimina removes the first load and Sisma moves up to index 0. Svuota
        ' then empties both the model and the grid.
        f.c_car_eli.PerformClick()
        Assert.Equal("Sisma", Dati().CarNome(0))
        f.c_car_svu.PerformClick()
        Assert.Equal(0, Dati().CarNumero)
        Assert.Equal(0, f.c_car.GriNumRig)
        ' With no load left, Elimina does nothing.
        f.c_car_eli.PerformClick()
        Assert.Equal(0, Dati().CarNumero)
    End Sub

    <Fact>
    Public Sub CarichiIncolla()
        Apri(LivelloProtezione.Tutti)
        ' Rows are split by a line feed and cells by semicolons. Under Tutti the loads are pasted
        ' with no message, while the layer table refuses its paste at the same level.
        Clipboard.SetText("G1;100" & vbLf & "Q1;250")
        f.c_car.Griglia.SelectAll()
        f.c_car.Incolla()
        Assert.Equal(2, Dati().CarNumero)
        Assert.Equal("Q1", Dati().CarNome(1))
        Assert.Equal(250.0, f.c_car.GriValoreNumero(1, 1))
    End Sub

End Class
