Imports System.Globalization
Imports OmniaIS
Imports OmniaIS.Est

''' <summary>
''' IS PaliSol: the piles, the soil, the load conditions and the point of application, and the
''' drawing that follows them.
''' </summary>
Public Class PaliSolDatiTest
    Inherits PaliSolBase

    ''' <summary>
    ''' The circles of the piles in the drawing, by their centres.
    ''' </summary>
    Private Function Cerchi() As List(Of G2dPunto)
        ' Every CadPoligono on the Disegno layer is taken as a pile circle, and the average of its
        ' vertices stands for its centre. The result is only close to the typed coordinates, so
        ' callers compare it with a tolerance.
        Return f.c_cad.CadLivelli.Livello("Disegno").Entita.OfType(Of CadPoligono)().Select(Function(p) New G2dPunto(p.Punti.Average(Function(q) q.x), p.Punti.Average(Function(q) q.y))).ToList()
    End Function

    <Fact>
    Public Sub PaliOgniColonnaScriveNelModello()
        Apri()
        f.c_pal_agg.PerformClick()
        ' Columns 0 to 9 are x, y, z, diameter in cm, length, beta, theta, elastic modulus,
        ' Poisson's ratio and head fixity, in the order of the model fields checked below.
        Dim testi As String() = {"2", "-3", "-0.5", "80", "15", "10", "45", "25000000", "0.25", "Libera"}
        For k As Integer = 0 To 9
            Scrivi(f.c_pal, 4, k, testi(k))
        Next
        Dim d = Dati()
        ' Only the diameter changes unit on the way to the model: 80 cm is stored as 0.8. The
        ' other values arrive as typed, and Libera sets PalIncernierato.
        Assert.Equal({2, -3, -0.5, 0.8, 15, 10, 45, 25000000, 0.25}, {d.PalX0(4), d.PalY0(4), d.PalZ0(4), d.PalDiametro(4), d.PalLunghezza(4), d.PalBeta(4), d.PalTeta(4), d.PalModEl(4), d.PalCoeffPoisson(4)})
        Assert.True(d.PalIncernierato(4))
        Assert.Equal("Libera", f.c_pal.TestoCella(4, 9))
        Assert.Equal("D [cm]", f.c_pal.Griglia.Columns(3).HeaderText)
        ' The drawing shows the new pile and, as it leans, the plan of its axis.
        Assert.Contains(Cerchi(), Function(p) Math.Abs(p.x - 2) < 0.000001 AndAlso Math.Abs(p.y + 3) < 0.000001)
        ' With beta 10 the pile leans, so exactly one CadLinea starts at x = 2: the plan of its
        ' axis.
        Assert.Single(f.c_cad.CadLivelli.Livello("Disegno").Entita.OfType(Of CadLinea)().Where(Function(l) l.Punti(0).x = 2))
        ' Moving to another row refills the grid from the model.
        f.c_pal.Griglia(0, 4).Value = 99.0
        ' Griglia takes column then row, so 99 went into x of the new pile without reaching the
        ' model. The Gri helpers take row then column. Moving the current cell refills the row
        ' from the model, so x reads 2 again.
        f.c_pal.Griglia.CurrentCell = f.c_pal.Griglia(0, 0)
        Assert.Equal(2.0, f.c_pal.GriValoreNumero(4, 0))
    End Sub

    <Fact>
    Public Sub PaliValoriRifiutatiEInDemoDiametroELunghezza()
        ' Protection level Tutti opens the window in demo, which is what limits the diameter and
        ' length below.
        Apri(LivelloProtezione.Tutti)
        Scrivi(f.c_pal, 0, 0, "abc")
        Scrivi(f.c_pal, 0, 7, "-1")
        Scrivi(f.c_pal, 0, 5, "90")
        Scrivi(f.c_pal, 0, 9, "Chiusa")
        ' Each bad value is refused and the old one stays: "abc" leaves x at -1.5, -1 leaves E at
        ' 3e7, 90 leaves beta at 0, and the unknown fixity text leaves "Impedita".
        Assert.Equal(-1.5, f.c_pal.GriValoreNumero(0, 0))
        Assert.Equal(30000000.0, Dati().PalModEl(0))
        Assert.Equal(0.0, Dati().PalBeta(0))
        Assert.Equal("Impedita", f.c_pal.TestoCella(0, 9))
        For k As Integer = 3 To 4
            ' Each demo edit of diameter or length raises a message, answered here with OK. Both
            ' 100s are refused, so 0.6 m (60 cm in the grid) and 12 remain.
            Rispondi(Premi("OK"))
            Scrivi(f.c_pal, 0, k, "100")
        Next
        Assert.Equal({0.6, 12}, {Dati().PalDiametro(0), Dati().PalLunghezza(0)})
        Assert.Equal(60.0, CDbl(f.c_pal.TestoCella(0, 3)))
    End Sub

    <Fact>
    Public Sub PaliAggiungiEliminaSvuotaEIncolla()
        Apri()
        ' Giving the last pile 80 cm shows that an added pile copies its section, while it starts
        ' at the origin.
        Scrivi(f.c_pal, 3, 3, "80")
        f.c_pal_agg.PerformClick()
        Assert.Equal(5, f.c_pal.GriNumRig)
        ' The new pile stands at the origin with the section of the last one.
        Assert.Equal({0, 0, 0.8}, {Dati().PalX0(4), Dati().PalY0(4), Dati().PalDiametro(4)})
        ' Griglia(1, 0) is in row 0, so the first pile, at x = -1.5, is deleted and the pile at x
        ' = 1.5 moves to index 0.
        f.c_pal.Griglia.CurrentCell = f.c_pal.Griglia(1, 0)
        f.c_pal_eli.PerformClick()
        Assert.Equal(1.5, Dati().PalX0(0))
        Assert.Equal(4, Cerchi().Count)
        f.c_pal_svu.PerformClick()
        Assert.Equal(0, Dati().PalNumero)
        Assert.Empty(Cerchi())
        ' Deleting with no piles left does nothing, and the count stays at 0.
        f.c_pal_eli.PerformClick()
        Assert.Equal(0, Dati().PalNumero)

        ' Pile rows paste as ten semicolon-separated fields, with True meaning a hinged head. A
        ' 0.5 m diameter shows as 50 in the cm column.
        Clipboard.SetText(String.Join(vbCrLf, {"1;2;0;0.5;10;0;0;20000000;0.2;True", "-1;2;0;0.5;10;5;180;20000000;0.2;False"}))
        f.c_pal.Incolla()
        Assert.Equal(2, f.c_pal.GriNumRig)
        Assert.True(Dati().PalIncernierato(0))
        Assert.Equal(180.0, Dati().PalTeta(1))
        Assert.Equal(50.0, CDbl(f.c_pal.TestoCella(1, 3)))
        ' A cell that is not a number refuses the block with a message, and the piles stay.
        IncollaRifiutato(f.c_pal, "1;2;0;x;10;0;0;20000000;0.2;True")
        ' After the refused block, the count and the second pile's theta of 180 are still those of
        ' the earlier paste.
        Assert.Equal({2, 180}, {Dati().PalNumero, Dati().PalTeta(1)})
    End Sub

    <Fact>
    Public Sub TerrenoValoriERifiuto()
        Apri()
        Scrivi(f.c_ter_modg, "20000")
        Scrivi(f.c_ter_delg, "500")
        Scrivi(f.c_ter_nu, "0.4")
        Assert.Equal({20000, 500, 0.4}, {Dati().TerModG, Dati().TerDeltaModG, Dati().TerCoeffPoisson})
        ' -5 for G and 0.5 for ν are refused. Both the model and the boxes keep 20000 and 0.4.
        Scrivi(f.c_ter_modg, "-5")
        Scrivi(f.c_ter_nu, "0.5")
        Assert.Equal(20000.0, Dati().TerModG)
        Assert.Equal("20000", f.c_ter_modg.Casella.Text)
        Assert.Equal(0.4, f.c_ter_nu.NumValore)
        Assert.Equal("kN/m³", f.c_ter_delg.Unita.Text)
    End Sub

    <Fact>
    Public Sub CondizioniModificaAggiungiEliminaSvuotaEIncolla()
        Apri()
        f.c_tabctr.SelectedTab = f.c_tabctr_sol
        f.c_sol_agg.PerformClick()
        ' The added condition is named after its position, so the second one is "Cond. 2".
        Assert.Equal("Cond. 2", f.c_sol.GriValoreStringa(1, 0))
        Dim testi As String() = {"Sisma", "800", "50", "-40", "30", "-20", "10"}
        For k As Integer = 0 To 6
            Scrivi(f.c_sol, 1, k, testi(k))
        Next
        Dim d = Dati()
        Assert.Equal("Sisma", d.SolNome(1))
        Assert.Equal({800, 50, -40, 30, -20, 10}, {d.SolNz(1), d.SolTx(1), d.SolTy(1), d.SolMx(1), d.SolMy(1), d.SolMz(1)})
        ' Griglia(0, 0) puts the current cell in the first row, so "Cond. 1" is deleted and
        ' "Sisma" moves to index 0.
        f.c_sol.Griglia.CurrentCell = f.c_sol.Griglia(0, 0)
        f.c_sol_eli.PerformClick()
        Assert.Equal("Sisma", d.SolNome(0))
        f.c_sol_svu.PerformClick()
        Assert.Equal(0, f.c_sol.GriNumRig)
        ' Delete on an empty grid leaves SolNumero at 0.
        f.c_sol_eli.PerformClick()
        Assert.Equal(0, d.SolNumero)

        ' Condition rows paste as tab-separated fields with LF line breaks, unlike the pile block.
        ' Column 6 of G1, Mz, is 5.
        Clipboard.SetText("G1" & vbTab & "100" & vbTab & "1" & vbTab & "2" & vbTab & "3" & vbTab & "4" & vbTab & "5" & vbLf & "Q1" & vbTab & "250" & vbTab & "0" & vbTab & "0" & vbTab & "0" & vbTab & "0" & vbTab & "0")
        f.c_sol.Incolla()
        Assert.Equal(2, d.SolNumero)
        Assert.Equal("Q1", d.SolNome(1))
        Assert.Equal(5.0, f.c_sol.GriValoreNumero(0, 6))
        Assert.Equal(250.0, d.SolNz(1))
    End Sub

    <Fact>
    Public Sub PuntoDiApplicazione()
        Apri()
        f.c_tabctr.SelectedTab = f.c_tabctr_sol
        Scrivi(f.c_sol_x0, "1")
        Scrivi(f.c_sol_y0, "-0.5")
        Scrivi(f.c_sol_z0, "2")
        Assert.Equal({1, -0.5, 2}, {Dati().SolX0, Dati().SolY0, Dati().SolZ0})
        ' The red cross of the point moves with it.
        Dim croce = f.c_cad.CadLivelli.Livello("Disegno").Entita.OfType(Of CadLinea)().Where(Function(l) l.Punti(0).y = l.Punti(1).y).Single()
        ' Single picks the one CadLinea whose two ends share a y, the horizontal stroke of the
        ' cross. Its midpoint gives x0 and its y gives y0.
        Assert.Equal(1.0, (croce.Punti(0).x + croce.Punti(1).x) / 2, 6)
        Assert.Equal(-0.5, croce.Punti(0).y)
    End Sub

End Class
