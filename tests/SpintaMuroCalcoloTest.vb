''' <summary>
''' IS SpintaMuro: the thrust and the checks worked out by hand for the wall of MuroDiProva
''' (H = 4 m, B = 2 m, W = 24·2·4 = 192 kN/m at x = 1 m from the toe).
''' </summary>
Public Class SpintaMuroCalcoloTest
    Inherits SpintaMuroBase

    ''' <summary>
    ''' DM 88, static. Ka = tan²(45° - 15°) = 1/3; S = ½·Ka·γ·H² = ½·(1/3)·18·16 = 48 kN/m,
    ''' horizontal, at H/3. Overturning about the toe: 192·1 / (48·4/3) = 192/64 = 3.000.
    ''' Sliding: 192·tan 30° / 48 = 110.85/48 = 2.309. Bearing: e = 1 - (192 - 64)/192 = 0.333 m,
    ''' B' = 1.333 m, q' = 0; Nq = e^(π·tan 30°)·tan² 60° = 18.40, Nγ = 2·(Nq - 1)·tan 30° = 20.09,
    ''' sγ = 1 - 0.3·B'/L = 0.96, m = (2 + B'/L)/(1 + B'/L) = 1.882, iγ = (1 - 48/192)^(m + 1) =
    ''' 0.4364; qlim = ½·18·1.333·20.09·0.96·0.4364 = 101.0 kPa, 134.7 kN/m over 192: 0.701.
    ''' </summary>
    <Fact>
    Public Sub SpintaEVerificheCalcolateAMano()
        Apri()
        MuroDiProva()
        Dim html As String = Relazione()
        Assert.Equal(0.3333, Cella(html.Substring(html.IndexOf("Coefficienti di spinta")), "Strato 1", 3))
        Assert.Equal(48.0, Numero(html, "Spinta statica del terreno: S = "))
        Assert.Equal(1.33, Cella(html, "Spinta statica del terreno", 4))
        Assert.Equal(3.0, Numero(html, "Coefficiente di sicurezza al ribaltamento: "))
        Assert.Equal(2.309, Numero(html, "Coefficiente di sicurezza allo scorrimento: "))
        Assert.Equal(0.701, Numero(html, "Coefficiente di sicurezza al carico limite: "))
        Assert.Contains("<td>Carico limite</td><td>134.69</td><td>192.00</td><td>0.701</td><td>2.00</td><td>NON verificata</td>", html)
    End Sub

    ''' <summary>
    ''' OPCM, zone 2 (ag = 0.25 g) on soil B (S = 1.25), r = 2: kh = 1.25·0.25/2 = 0.15625 and
    ''' kv = kh/2 = 0.078125 upwards; θ = atan(kh/(1 - kv)) = 9.62°. Mononobe-Okabe with δ = β = 0:
    ''' KaE = cos²(φ - θ)/(cos²θ·(1 + √(sin φ·sin(φ - θ)/cos θ))²) = 0.4482; the thrust
    ''' ½·(1 - kv)·KaE·γ·H² = 59.49 kN/m, at H/3 as the static one. The inertia of the wall is
    ''' kh·W = 30 kN/m at 2 m, its weight (1 - kv)·W = 177 kN/m. Overturning: 177 / (59.49·4/3 +
    ''' 30·2) = 177/139.32 = 1.270; sliding: 177·tan 30°/(59.49 + 30) = 102.19/89.49 = 1.142.
    ''' </summary>
    <Fact>
    Public Sub SismaMononobeOkabeCalcolatoAMano()
        Apri()
        MuroDiProva()
        f.c_mcalc2.Checked = True
        Dim html As String = Relazione()
        Assert.Contains("kh = 0.1563, kv = 0.0781", html)
        Assert.Equal(0.4482, Cella(html.Substring(html.IndexOf("Coefficienti di spinta")), "Strato 1", 4))
        Assert.Equal(11.49, Cella(html, "Incremento sismico della spinta"))
        Assert.Equal(1.27, Numero(html, "Coefficiente di sicurezza al ribaltamento: "))
        Assert.Equal(1.142, Numero(html, "Coefficiente di sicurezza allo scorrimento: "))
    End Sub

    ''' <summary>
    ''' A wall that may not rotate takes the thrust at rest, K0 = 1 - sin 30° = 0.5: S = 72 kN/m,
    ''' overturning 192/96 = 2.000, sliding 110.85/72 = 1.540. EN 1997-1 (γG = 1.35 on the
    ''' thrust, γR,h = 1.1): overturning 192/(1.35·64) = 2.222, sliding (110.85/1.1)/(1.35·48) =
    ''' 1.555.
    ''' </summary>
    <Theory>
    <InlineData(False, False, 2.0, 1.54)>
    <InlineData(True, True, 2.222, 1.555)>
    Public Sub RiposoECoefficientiParziali(ec7 As Boolean, libero As Boolean, ribaltamento As Double, scorrimento As Double)
        Apri()
        MuroDiProva()
        f.c_mur_lrp.Checked = libero
        f.c_mcalc1.Checked = ec7
        Dim html As String = Relazione()
        Assert.Equal(ribaltamento, Numero(html, "Coefficiente di sicurezza al ribaltamento: "))
        Assert.Equal(scorrimento, Numero(html, "Coefficiente di sicurezza allo scorrimento: "))
    End Sub

End Class
