Imports ISSuperFond

''' <summary>
''' IS SuperFond: bearing capacities worked out by hand for the default model with no blinding: a
''' square footing B = L = 2 m with its base at -1 m under level ground (D = 1 m, k = D/B = 0.5),
''' dry soil of γ = 18 kN/m³, φ' = 30°, c' = 0, su = 50 kPa, one vertical centred load N = 500 kN.
''' </summary>
Public Class SuperFondCalcoloTest
    Inherits SuperFondBase

    Private Sub ApriSenzaSottofondo()
        Apri()
        Scrivi(f.c_fon_sa, "0")
    End Sub

    ''' <summary>
    ''' Drained (Brinch Hansen): Nq = e^(π tan 30°)·tan² 60° = 18.4011, Nγ = 1.5·(Nq - 1)·tan 30° =
    ''' 15.0698; sq = 1 + sin 30° = 1.5, sγ = 1 - 0.4 = 0.6; dq = 1 + 2·tan 30°·(1 - sin 30°)²·0.5 =
    ''' 1.14434; q = 18·1 = 18 kPa. qlim = 18·18.4011·1.5·1.14434 + ½·18·2·15.0698·0.6 = 731.30 kPa,
    ''' Qlim = 4·qlim = 2925.18 kN, FS = 5.85.
    ''' Undrained: qlim = (π + 2)·su·sc·dc + q = 5.1416·50·1.2·1.2 + 18 = 388.19 kPa, Qlim = 1552.78 kN.
    ''' </summary>
    <Fact>
    Public Sub CaricoLimiteCalcolatoAMano()
        ApriSenzaSottofondo()
        Assert.Equal({731.3, 2925.18, 5.85}, Valori("Condizioni drenate:", "qlim", "Qlim", "FS"))
        Assert.Equal({388.19, 1552.78, 3.11}, Valori("Condizioni non drenate:", "qlim", "Qlim", "FS"))
    End Sub

    ''' <summary>
    ''' M = 100 kNm and T = 20 kN on the top of the 0.5 m high footing, with its self weight
    ''' 25·2·2·0.5 = 50 kN: V = 550 kN, M on the base = 100 - 20·0.5 = 90 kNm, e = 90/550 = 0.16 m,
    ''' B' = 2 - 2·0.1636 = 1.67 m. Applied on the base, M stays 100 kNm.
    ''' </summary>
    <Fact>
    Public Sub EccentricitaRiduceLaBase()
        ApriSenzaSottofondo()
        f.c_fon_app.Checked = True
        Scrivi(f.c_sol, 0, 2, "20")
        Scrivi(f.c_sol, 0, 3, "100")
        Assert.Equal({550, 20, 90, -0.16, 1.67}, Valori("Azioni sul piano di posa:", "V", "H", "M", "e", "B'"))
        f.c_sol_aab.Checked = True
        Assert.Equal({100}, Valori("Azioni sul piano di posa:", "M"))
    End Sub

    ''' <summary>
    ''' Water at the ground: q' = (20 - 9.81)·1 = 10.19 kPa and γ' = 10.19 kN/m³ under the base, so
    ''' qlim = 731.30·10.19/18 = 413.99 kPa; the uplift 9.81·1·4 = 39.24 kN leaves V = 460.76 kN.
    ''' The undrained check takes the total stress, q = 20 kPa: qlim = 370.19 + 20 = 390.19 kPa.
    ''' </summary>
    <Fact>
    Public Sub FaldaESottospinta()
        ApriSenzaSottofondo()
        f.c_fal_att.Checked = True
        Scrivi(f.c_fal_z0, "0")
        f.c_fal_ssi.Checked = True
        Assert.Equal({460.76}, Valori("Azioni sul piano di posa:", "V"))
        Assert.Equal({413.99}, Valori("Condizioni drenate:", "qlim"))
        Assert.Equal({390.19}, Valori("Condizioni non drenate:", "qlim"))
    End Sub

    ''' <summary>
    ''' Each framework's check of the drained case: DM 88 FS = 5.85 >= 3; EN 1997-1 (DA2) Rd =
    ''' 2925.18/1.4, Ed = 1.35·500; NTC 08 approach 2, Rd = 2925.18/2.3, Ed = 1.3·500.
    ''' </summary>
    <Theory>
    <InlineData(1, "FS = {0:0.00}: verificata.", 5.85, 0)>
    <InlineData(2, "Rd = {0:0.00} kN, Ed = {1:0.00} kN: verificata.", 2089.42, 675)>
    <InlineData(3, "Rd = {0:0.00} kN, Ed = {1:0.00} kN: verificata.", 1271.82, 650)>
    Public Sub VerificaDellaNormativa(metodo As Integer, attesa As String, a As Double, b As Double)
        ApriSenzaSottofondo()
        CType(f.c_pancal0.Controls("c_mcalc" & metodo), RadioButton).Checked = True
        Assert.Contains(String.Format("Qlim = {0:0.00} kN, ", 2925.18) & String.Format(attesa, a, b), Relazione())
    End Sub

End Class
