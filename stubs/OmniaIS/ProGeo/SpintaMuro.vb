' Stand-in for the missing OmniaIS library, written from the way this project calls it.

Imports System.IO
Imports System.Runtime.Serialization
Imports System.Xml.Linq

Namespace OmniaIS.ProGeo

    ''' <summary>
    ''' The file of IS SpintaMuro: the model, saved as XML under a header that names the program.
    ''' </summary>
    Public Class DBSpintaMuro
        Inherits DBModello(Of ModSpintaMuro)
    End Class

    ''' <summary>
    ''' Earth pressure on a retaining wall and its geotechnical checks: the data, the calculation,
    ''' its report and its drawing.
    ''' </summary>
    ''' <remarks>
    ''' The wall is a stem on a footing. x runs from the toe towards the backfill; the elevations
    ''' (quote) are measured upwards from the top of the wall, where the backfill starts, so the
    ''' base of the footing is at -(H + hs). The thrust is taken on the vertical plane through the
    ''' end of the heel (the virtual back); the soil between the stem and that plane moves with
    ''' the wall. Every force is per metre of wall.
    ''' </remarks>
    <Serializable>
    Public Class ModSpintaMuro
        Inherits ModModello

        ''' <summary>
        ''' The standard of the calculation, in the order of the form's buttons. The form writes
        ''' one name of each pair and reads the other: each pair is one standard.
        ''' Coulomb/MatchIor: DM LL.PP. 11/03/1988; Wood/Sant: EN 1997-1; Reimbert/NormaDM88:
        ''' OPCM 3274 and 3431; Paoletti/NormaEC7: EN 1998-5.
        ''' </summary>
        Public Enum ModMetodo
            Coulomb = 0
            MatchIor = 0
            Wood = 1
            Sant = 1
            Reimbert = 2
            NormaDM88 = 2
            Paoletti = 3
            NormaEC7 = 3
        End Enum

        Private ReadOnly m_dati As New DatiSpintaMuro
        <NonSerialized>
        Private m_opzioni As New ModSpintaMuroOpzioni

        Public ReadOnly Property Dati As DatiSpintaMuro
            Get
                Return m_dati
            End Get
        End Property

        ''' <summary>
        ''' The options are global parameters, not data of the file: a model read from a file or
        ''' the clipboard takes the current ones.
        ''' </summary>
        Public ReadOnly Property Opzioni As ModSpintaMuroOpzioni
            Get
                Return m_opzioni
            End Get
        End Property

        <OnDeserialized>
        Private Sub DopoLettura(ByVal c As StreamingContext)
            m_opzioni = New ModSpintaMuroOpzioni
        End Sub

#Region "Calcolo"

        ''' <summary>
        ''' How a force enters the checks: Peso is permanent and favourable, Spinta permanent and
        ''' unfavourable (γG), Carico variable (γQ), Sisma seismic.
        ''' </summary>
        Friend Enum TipoForza
            Peso
            Spinta
            Carico
            Sisma
        End Enum

        ''' <summary>
        ''' A force on the wall: H towards the valley, V downwards, applied at x from the toe and
        ''' y above the base.
        ''' </summary>
        Friend Class Forza
            Friend Nome As String
            Friend Tipo As TipoForza
            Friend H, V, X, Y As Double
        End Class

        ''' <summary>
        ''' A point of the pressure diagram on the virtual back: vertical effective stress, water
        ''' pressure, pressure of the soil (static, and with the earthquake) and of the surcharge.
        ''' </summary>
        Friend Class Pressione
            Friend Quota, SigmaV, U, P, PSisma, PCarico As Double
        End Class

        ''' <summary>
        ''' The coefficients of a layer: design φ, wall friction δ, static coefficient (active or
        ''' at rest) and seismic ones above and under the water table.
        ''' </summary>
        Friend Class Coefficienti
            Friend Fi, Delta, K, KeSecco, KeSommerso As Double
        End Class

        Friend Class Risultati
            Friend Kh, Kv As Double
            Friend GammaG, GammaQ, GammaFi, GammaRv, GammaRh, GammaRe As Double
            ''' <summary>
            ''' True for global safety factors (DM 88, OPCM), False for partial factors (EN).
            ''' </summary>
            Friend Globale As Boolean
            Friend Strati As New List(Of Coefficienti)
            Friend Pressioni As New List(Of Pressione)
            Friend Forze As New List(Of Forza)
            Friend Kp, Ep, EpY, EpEff As Double
            Friend N, T, Ms, Mr, Rs, Fsr, FsrMin, Fss, FssMin As Double
            Friend E, Bp, SigmaMax, SigmaMin, Q, Gamma1, Nq, Ng, Sq, Sg, Iq, Ig, Qlim, Rlim, Fsq, FsqMin As Double

            Friend Function Fattore(ByVal t As TipoForza) As Double
                Select Case t
                    Case TipoForza.Spinta : Return GammaG
                    Case TipoForza.Carico : Return GammaQ
                    Case Else : Return 1
                End Select
            End Function
        End Class

        Private Const Gravita As Double = 9.80665

        ''' <summary>
        ''' The earth pressure coefficient of Mononobe-Okabe (EN 1998-5, E.2 and E.3) on a
        ''' vertical back, for the angles in radians: with θ = 0 it is Coulomb's.
        ''' </summary>
        Friend Shared Function KaE(ByVal fi As Double, ByVal delta As Double, ByVal beta As Double, ByVal teta As Double) As Double
            Dim den As Double = Math.Cos(teta) * Math.Cos(teta + delta)
            If beta > fi - teta Then Return Math.Cos(fi - teta) ^ 2 / den
            Dim r As Double = Math.Sqrt(Math.Sin(fi + delta) * Math.Sin(fi - beta - teta) / (Math.Cos(teta + delta) * Math.Cos(beta)))
            Return Math.Cos(fi - teta) ^ 2 / (den * (1 + r) ^ 2)
        End Function

        ''' <summary>
        ''' The passive coefficient of a vertical face on level ground with no friction (EN 1998-5,
        ''' E.4): with θ = 0 it is tan²(45° + φ/2).
        ''' </summary>
        Friend Shared Function KpE(ByVal fi As Double, ByVal teta As Double) As Double
            Dim r As Double = Math.Sqrt(Math.Sin(fi) * Math.Max(0, Math.Sin(fi - teta)) / Math.Cos(teta))
            Return Math.Cos(fi - teta) ^ 2 / (Math.Cos(teta) ^ 2 * (1 - r) ^ 2)
        End Function

        Private Shared Function Rad(ByVal gradi As Double) As Double
            Return gradi * Math.PI / 180
        End Function

        ''' <summary>
        ''' Integral of f from a to b by Simpson's rule on n slices, exact for the polynomials of
        ''' up to the third degree.
        ''' </summary>
        Private Shared Function Integra(ByVal f As Func(Of Double, Double), ByVal a As Double, ByVal b As Double, ByVal n As Integer) As Double
            Dim h As Double = (b - a) / n
            Dim s As Double = 0
            For i As Integer = 0 To n - 1
                Dim x0 As Double = a + i * h
                s += (f(x0) + 4 * f(x0 + h / 2) + f(x0 + h)) * h / 6
            Next
            Return s
        End Function

        ''' <summary>
        ''' The thrust of the soil on the virtual back: its horizontal and vertical parts and the
        ''' moment of the horizontal part about the base, and the hydrodynamic thrust of the water
        ''' in pervious layers with its moment. kh = 0 gives the static thrust.
        ''' </summary>
        Private Sub SpintaTerreno(ByVal r As Risultati, ByVal kh As Double, ByVal kv As Double, ByRef h As Double, ByRef v As Double, ByRef mh As Double, ByRef hw As Double, ByRef mw As Double)
            Dim d As DatiSpintaMuro = m_dati
            Dim htot As Double = d.AltezzaTotale()
            Dim zs As Double = d.QuotaTerrenoRetro()
            Dim zw As Double = If(d.FaldaAttiva, d.FaldaZ0, Double.NegativeInfinity)
            Dim acqua As Double = Math.Max(0, Math.Min(zw, zs) + htot)
            Dim libero As Boolean = d.MurRuotaPiede
            h = 0 : v = 0 : mh = 0 : hw = 0 : mw = 0
            Dim quote As New List(Of Double) From {zs, -htot}
            For i As Integer = 1 To d.StrNumero - 1
                quote.Add(d.StrQuota(i))
            Next
            If d.FaldaAttiva Then quote.Add(zw)
            quote = quote.Where(Function(z) z <= zs AndAlso z >= -htot).Distinct().OrderByDescending(Function(z) z).ToList()
            For k As Integer = 0 To quote.Count - 2
                Dim zt As Double = quote(k), zb As Double = quote(k + 1)
                If zt - zb < 0.000000001 Then Continue For
                Dim i As Integer = d.IndiceStrato((zt + zb) / 2)
                Dim c As Coefficienti = r.Strati(i)
                Dim sotto As Boolean = (zt + zb) / 2 < zw
                Dim gam As Double = If(sotto, d.StrGt(i) - m_opzioni.GammaW, d.StrGd(i))
                Dim kk As Double
                If Not libero Then
                    kk = c.K
                ElseIf kh = 0 Then
                    kk = c.K
                Else
                    kk = (1 - kv) * If(sotto, c.KeSommerso, c.KeSecco)
                End If
                Dim hv As Double = zs + htot
                ' At rest, the seismic increment is uniform, kh·γ·H (EN 1998-5, E.9).
                Dim p As Func(Of Double, Double) = Function(z) kk * TensioneEfficace(z) + If(libero, 0, kh * gam * hv)
                Dim f As Double = Integra(p, zb, zt, 20)
                Dim m As Double = Integra(Function(z) p(z) * (z + htot), zb, zt, 20)
                h += f * Math.Cos(c.Delta)
                v += f * Math.Sin(c.Delta)
                mh += m * Math.Cos(c.Delta)
                If sotto AndAlso kh > 0 AndAlso d.StrKid(i) >= m_opzioni.SogliaPermeabilita Then
                    ' Westergaard's pressure of the free water of a pervious layer: 7/8·kh·γw·√(h'·t).
                    Dim pw As Func(Of Double, Double) = Function(z) 7 / 8 * kh * m_opzioni.GammaW * Math.Sqrt(acqua * Math.Max(0, zw - z))
                    hw += Integra(pw, zb, zt, 40)
                    mw += Integra(Function(z) pw(z) * (z + htot), zb, zt, 40)
                End If
            Next
        End Sub

        ''' <summary>
        ''' The vertical effective stress on the virtual back at elevation z.
        ''' </summary>
        Private Function TensioneEfficace(ByVal z As Double) As Double
            Dim d As DatiSpintaMuro = m_dati
            Return d.PesoColonna(d.QuotaTerrenoRetro(), z) - PressioneAcqua(z)
        End Function

        Private Function PressioneAcqua(ByVal z As Double) As Double
            Dim d As DatiSpintaMuro = m_dati
            Return If(d.FaldaAttiva AndAlso z < d.FaldaZ0, m_opzioni.GammaW * (d.FaldaZ0 - z), 0)
        End Function

        ''' <summary>
        ''' The horizontal pressure of the surcharge strip on the virtual back at elevation z, by
        ''' the elastic solution for a strip on a rigid wall, σh = 2q/π·(β - sin β·cos 2α), on
        ''' twenty slices of the strip, each with the intensity of its middle.
        ''' </summary>
        Private Function PressioneCarico(ByVal z As Double) As Double
            Dim d As DatiSpintaMuro = m_dati
            If Not d.CNaAttivo Then Return 0
            Dim t As Double = d.QuotaTerrenoRetro() - z
            Dim a0 As Double = d.CNaDistanza - d.LarghezzaTallone()
            Dim s As Double = 0
            Const n As Integer = 20
            For j As Integer = 0 To n - 1
                Dim x1 As Double = a0 + j * d.CNaLarghezza / n
                Dim x2 As Double = x1 + d.CNaLarghezza / n
                If x2 <= 0 Then Continue For
                x1 = Math.Max(0, x1)
                Dim q As Double = d.CNaPresInizio + (d.CNaPresFine - d.CNaPresInizio) * (j + 0.5) / n
                Dim a1 As Double = Math.Atan2(x1, t), a2 As Double = Math.Atan2(x2, t)
                s += 2 * q / Math.PI * ((a2 - a1) - Math.Sin(a2 - a1) * Math.Cos(a1 + a2))
            Next
            Return s
        End Function

        ''' <summary>
        ''' Weight of the front soil, and of the water over it, of unit area between the heights
        ''' ya and yb above the base, in effective terms when efficace is True.
        ''' </summary>
        Private Function PesoFronte(ByVal yb As Double, ByVal ya As Double, ByVal efficace As Boolean) As Double
            Dim d As DatiSpintaMuro = m_dati
            Dim hw As Double = If(d.FaldaAttiva, d.TeFAltezzaFaldaValle, 0)
            Dim ym As Double = Math.Min(Math.Max(hw, yb), ya)
            Dim gt As Double = If(efficace, d.TeFGt - m_opzioni.GammaW, d.TeFGt)
            Return d.TeFGd * (ya - ym) + gt * (ym - yb)
        End Function

        ''' <summary>
        ''' The calculation of the standard that the data name.
        ''' </summary>
        Friend Function Calcola() As Risultati
            Dim d As DatiSpintaMuro = m_dati
            Dim r As New Risultati With {.GammaG = 1, .GammaQ = 1, .GammaFi = 1, .GammaRv = 1, .GammaRh = 1, .GammaRe = 1, .Globale = True,
                                         .FsrMin = d.NormaDM88CoefMRib, .FssMin = d.NormaDM88CoefHTra, .FsqMin = d.NormaDM88CoefQlim}
            Select Case d.Metodo
                Case ModMetodo.Coulomb
                    r.Kh = d.NormaDM88CoeIntSism
                Case ModMetodo.Wood
                    r.Globale = False
                    r.GammaG = d.NormaEC7GammaGs : r.GammaQ = d.NormaEC7GammaQs : r.GammaFi = d.NormaEC7GammaFi
                Case ModMetodo.Reimbert
                    r.Kh = NorOpcm3431.S(d.NormaItSuolo) * NorOpcm3431.Ag(d.NormaItZona) / d.NormaItCoeffR
                    r.Kv = 0.5 * r.Kh * Math.Sign(d.NormaItSegnoKv + 0.5)
                Case ModMetodo.Paoletti
                    r.Globale = False
                    r.Kh = d.NormaEC8Agd / Gravita * NorEC8p5v2001.S(d.NormaEC8Spettro, d.NormaEC8Suolo) / d.NormaEC8CoeffR
                    r.Kv = 0.5 * r.Kh * Math.Sign(d.NormaEC8SegnoKv + 0.5)
                    r.GammaFi = d.NormaEC8GammaFi
            End Select
            If Not r.Globale Then
                r.GammaRv = d.NormaEC7GammaRv : r.GammaRh = d.NormaEC7GammaRh : r.GammaRe = d.NormaEC7GammaRe
                r.FsrMin = 1 : r.FssMin = 1 : r.FsqMin = 1
            End If
            Dim gw As Double = m_opzioni.GammaW
            Dim kh As Double = r.Kh, kv As Double = r.Kv
            Dim teta As Double = Math.Atan2(kh, 1 - kv)
            Dim beta As Double = Rad(d.StrInclinazione)

            ' Coefficients of the layers.
            For i As Integer = 0 To d.StrNumero - 1
                Dim c As New Coefficienti With {.Fi = Math.Atan(Math.Tan(Rad(d.StrFi(i))) / r.GammaFi)}
                If d.MurRuotaPiede Then
                    c.Delta = d.StrRappAttrito * c.Fi
                    c.K = KaE(c.Fi, c.Delta, beta, 0)
                    c.KeSecco = KaE(c.Fi, c.Delta, beta, teta)
                    ' EN 1998-5, E.5 and E.6: the soil under the water table, impervious or pervious.
                    Dim gs As Double = If(d.StrKid(i) >= m_opzioni.SogliaPermeabilita, d.StrGd(i), d.StrGt(i))
                    c.KeSommerso = KaE(c.Fi, c.Delta, beta, Math.Atan2(gs / (d.StrGt(i) - gw) * kh, 1 - kv))
                Else
                    ' At rest (Jaky, EN 1997-1 9.5.2), horizontal.
                    c.K = (1 - Math.Sin(c.Fi)) * (1 + Math.Sin(beta))
                    c.KeSecco = c.K
                    c.KeSommerso = c.K
                End If
                r.Strati.Add(c)
            Next

            Dim htot As Double = d.AltezzaTotale()
            Dim bb As Double = d.LarghezzaBase()
            Dim zs As Double = d.QuotaTerrenoRetro()

            ' Pressure diagram at the layer boundaries and at the water table.
            Dim punti As New List(Of Double) From {zs, -htot}
            For i As Integer = 1 To d.StrNumero - 1
                punti.Add(d.StrQuota(i))
            Next
            If d.FaldaAttiva Then punti.Add(d.FaldaZ0)
            For Each z In punti.Where(Function(q) q <= zs AndAlso q >= -htot).Distinct().OrderByDescending(Function(q) q)
                For Each lato In {1, -1}
                    ' Above and under each boundary, with the coefficients of the layer there.
                    Dim zz As Double = z + lato * 0.0000001
                    If zz > zs OrElse zz < -htot Then Continue For
                    Dim c As Coefficienti = r.Strati(d.IndiceStrato(zz))
                    Dim sv As Double = TensioneEfficace(zz)
                    Dim sotto As Boolean = d.FaldaAttiva AndAlso zz < d.FaldaZ0
                    Dim ps As Double = If(d.MurRuotaPiede, (1 - kv) * If(sotto, c.KeSommerso, c.KeSecco) * sv,
                                          c.K * sv + kh * If(sotto, d.StrGt(d.IndiceStrato(zz)) - gw, d.StrGd(d.IndiceStrato(zz))) * (zs + htot))
                    Dim pr As New Pressione With {.Quota = z, .SigmaV = sv, .U = PressioneAcqua(zz), .P = c.K * sv, .PSisma = ps, .PCarico = PressioneCarico(zz)}
                    ' Where nothing changes across the boundary, one row is enough.
                    If r.Pressioni.Count > 0 AndAlso r.Pressioni.Last().Quota = z AndAlso Math.Abs(r.Pressioni.Last().P - pr.P) < 0.001 AndAlso Math.Abs(r.Pressioni.Last().PSisma - pr.PSisma) < 0.001 Then Continue For
                    r.Pressioni.Add(pr)
                Next
            Next

            ' Weights: the wall, the soil over the heel, the soil and water over the toe.
            Dim muro As Double() = d.AreaMuro()
            Dim wm As Double = muro(0) * d.MurGamma
            r.Forze.Add(New Forza With {.Nome = "Peso del muro", .Tipo = TipoForza.Peso, .V = wm, .X = muro(1), .Y = muro(2)})
            Dim tal As Double() = PesoTallone()
            If tal(0) > 0 Then r.Forze.Add(New Forza With {.Nome = "Peso del terreno sul tallone", .Tipo = TipoForza.Peso, .V = tal(0), .X = tal(1), .Y = tal(2)})
            Dim hv As Double = d.TeFAltezzaValle
            Dim hfv As Double = If(d.FaldaAttiva, d.TeFAltezzaFaldaValle, 0)
            Dim wp As Double = d.MurSuolaValle * (If(hv > d.MurAltezzaSuola, PesoFronte(d.MurAltezzaSuola, hv, False), 0) + gw * Math.Max(0, hfv - Math.Max(hv, d.MurAltezzaSuola)))
            If wp > 0 Then r.Forze.Add(New Forza With {.Nome = "Peso del terreno e dell'acqua sulla punta", .Tipo = TipoForza.Peso, .V = wp, .X = d.MurSuolaValle / 2, .Y = (d.MurAltezzaSuola + Math.Max(hv, hfv)) / 2})

            ' Thrusts on the virtual back.
            Dim hs0, vs0, ms0, hw0, mw0 As Double
            SpintaTerreno(r, 0, 0, hs0, vs0, ms0, hw0, mw0)
            r.Forze.Add(New Forza With {.Nome = "Spinta statica del terreno", .Tipo = TipoForza.Spinta, .H = hs0, .V = vs0, .X = bb, .Y = If(hs0 > 0, ms0 / hs0, 0)})
            If kh > 0 Then
                Dim he, ve, mse, hwd, mwd As Double
                SpintaTerreno(r, kh, kv, he, ve, mse, hwd, mwd)
                Dim dh As Double = he - hs0
                r.Forze.Add(New Forza With {.Nome = "Incremento sismico della spinta", .Tipo = TipoForza.Sisma, .H = dh, .V = ve - vs0, .X = bb, .Y = If(dh <> 0, (mse - ms0) / dh, 0)})
                If hwd > 0 Then r.Forze.Add(New Forza With {.Nome = "Sovrappressione idrodinamica", .Tipo = TipoForza.Sisma, .H = hwd, .X = bb, .Y = mwd / hwd})
                r.Forze.Add(New Forza With {.Nome = "Inerzia del muro", .Tipo = TipoForza.Sisma, .H = kh * wm, .V = -kv * wm, .X = muro(1), .Y = muro(2)})
                If tal(0) > 0 Then r.Forze.Add(New Forza With {.Nome = "Inerzia del terreno sul tallone", .Tipo = TipoForza.Sisma, .H = kh * tal(0), .V = -kv * tal(0), .X = tal(1), .Y = tal(2)})
            End If
            Dim hwm As Double = If(d.FaldaAttiva, Math.Max(0, Math.Min(d.FaldaZ0, zs) + htot), 0)
            If hwm > 0 Then r.Forze.Add(New Forza With {.Nome = "Spinta dell'acqua a monte", .Tipo = TipoForza.Spinta, .H = gw * hwm ^ 2 / 2, .X = bb, .Y = hwm / 3})
            If d.CNaAttivo Then
                Dim hq As Double = Integra(AddressOf PressioneCarico, -htot, zs, 200)
                If hq > 0 Then r.Forze.Add(New Forza With {.Nome = "Spinta del carico a monte", .Tipo = TipoForza.Carico, .H = hq, .X = bb, .Y = Integra(Function(z) PressioneCarico(z) * (z + htot), -htot, zs, 200) / hq})
                ' The part of the strip over the heel loads the wall.
                Dim a0 As Double = d.CNaDistanza, a1 As Double = Math.Min(d.CNaDistanza + d.CNaLarghezza, d.LarghezzaTallone())
                If a1 > a0 Then
                    Dim qa As Func(Of Double, Double) = Function(a) d.CNaPresInizio + (d.CNaPresFine - d.CNaPresInizio) * (a - d.CNaDistanza) / d.CNaLarghezza
                    Dim vq As Double = (qa(a0) + qa(a1)) / 2 * (a1 - a0)
                    If vq > 0 Then r.Forze.Add(New Forza With {.Nome = "Carico a monte sul tallone", .Tipo = TipoForza.Carico, .V = vq,
                                                               .X = bb - d.LarghezzaTallone() + Integra(Function(a) qa(a) * a, a0, a1, 2) / vq, .Y = zs + htot})
                End If
            End If
            If hfv > 0 Then r.Forze.Add(New Forza With {.Nome = "Spinta dell'acqua a valle", .Tipo = TipoForza.Peso, .H = -gw * hfv ^ 2 / 2, .X = 0, .Y = hfv / 3})
            Dim um As Double = gw * hwm, uv As Double = gw * hfv
            If um + uv > 0 Then r.Forze.Add(New Forza With {.Nome = "Sottospinta", .Tipo = TipoForza.Spinta, .V = -(um + uv) / 2 * bb, .X = bb * (uv + 2 * um) / (3 * (uv + um)), .Y = 0})

            ' Passive resistance in front, over the height allowed, from its top.
            Dim fif As Double = Math.Atan(Math.Tan(Rad(d.TeFFi)) / r.GammaFi)
            If d.TeFAttivaKp Then
                Dim hp As Double = Math.Min(hv, d.TeFAttivaKpHmax)
                r.Kp = KpE(fif, teta)
                If hp > 0 Then
                    Dim pp As Func(Of Double, Double) = Function(y) r.Kp * (1 - kv) * PesoFronte(y, hp, True)
                    r.Ep = Integra(pp, 0, hp, 20)
                    r.EpY = Integra(Function(y) pp(y) * y, 0, hp, 20) / r.Ep
                End If
            End If
            r.EpEff = If(r.Globale, r.Ep * d.NormaDM88PercMaxKp, r.Ep / r.GammaRe)

            ' Overturning about the toe and sliding on the base.
            For Each f In r.Forze
                Dim k As Double = r.Fattore(f.Tipo)
                r.N += k * f.V
                r.T += k * f.H
                ' The vertical inertia changes the stabilizing weights, (1 - kv)·W.
                If f.V > 0 OrElse f.Tipo = TipoForza.Sisma Then r.Ms += k * f.V * f.X Else r.Mr -= k * f.V * f.X
                If f.H > 0 Then r.Mr += k * f.H * f.Y Else r.Ms -= k * f.H * f.Y
            Next
            r.Ms += r.EpEff * r.EpY
            r.Fsr = If(r.Mr > 0, r.Ms / r.Mr, Double.PositiveInfinity)
            Dim tanb As Double = Math.Tan(d.TeFRappAttrito * fif)
            r.Rs = Math.Max(0, r.N) * tanb / r.GammaRh + r.EpEff
            r.Fss = If(r.T > 0, r.Rs / r.T, Double.PositiveInfinity)

            ' Bearing capacity on the effective width (EN 1997-1, annex D, c' = 0).
            Dim xr As Double = If(r.N > 0, (r.Ms - r.Mr) / r.N, 0)
            r.E = bb / 2 - xr
            r.Bp = Math.Max(0, bb - 2 * Math.Abs(r.E))
            If Math.Abs(r.E) <= bb / 6 Then
                r.SigmaMax = r.N / bb * (1 + 6 * Math.Abs(r.E) / bb)
                r.SigmaMin = r.N / bb * (1 - 6 * Math.Abs(r.E) / bb)
            Else
                r.SigmaMax = If(r.Bp > 0, 2 * r.N / (3 * r.Bp / 2), Double.PositiveInfinity)
                r.SigmaMin = 0
            End If
            Dim dq As Double = If(d.TeFAttivaQlim, hv, Math.Min(hv, d.MurAltezzaSuola))
            r.Q = PesoFronte(0, dq, True)
            r.Gamma1 = If(d.FaldaAttiva AndAlso (hfv > 0 OrElse hwm > 0), d.TeFGt - gw, d.TeFGd)
            r.Nq = Math.Exp(Math.PI * Math.Tan(fif)) * Math.Tan(Math.PI / 4 + fif / 2) ^ 2
            r.Ng = 2 * (r.Nq - 1) * Math.Tan(fif)
            Dim bl As Double = r.Bp / d.MurLunghezza
            r.Sq = 1 + bl * Math.Sin(fif)
            r.Sg = 1 - 0.3 * bl
            Dim m As Double = (2 + bl) / (1 + bl)
            Dim inc As Double = If(r.N > 0, Math.Min(1, Math.Max(0, r.T - r.EpEff) / r.N), 1)
            r.Iq = (1 - inc) ^ m
            r.Ig = (1 - inc) ^ (m + 1)
            r.Qlim = r.Q * r.Nq * r.Sq * r.Iq + 0.5 * r.Gamma1 * r.Bp * r.Ng * r.Sg * r.Ig
            r.Rlim = r.Qlim * r.Bp
            r.Fsq = If(r.N > 0, r.Rlim / r.GammaRv / r.N, Double.PositiveInfinity)
            Return r
        End Function

        ''' <summary>
        ''' Weight of the soil between the back of the stem, the top of the footing and the
        ''' virtual back, with the abscissa and the height of its centre.
        ''' </summary>
        Private Function PesoTallone() As Double()
            Dim d As DatiSpintaMuro = m_dati
            Dim htot As Double = d.AltezzaTotale()
            Dim xc As Double = d.AscissaCoronamento()
            Dim xb As Double = d.LarghezzaBase()
            If xb - xc < 0.000000001 Then Return {0, 0, 0}
            Dim tim As Double = Math.Tan(Rad(d.MurIncliMonte))
            Dim xdorso As Double = d.MurSuolaValle + d.MurBaseInf
            ' The bottom of the column at x: the back of the stem, or the top of the footing.
            Dim fondo As Func(Of Double, Double) = Function(x) If(x < xdorso AndAlso tim > 0, -htot + d.MurAltezzaSuola + (xdorso - x) / tim, -htot + d.MurAltezzaSuola)
            Dim cima As Func(Of Double, Double) = Function(x) (x - xc) * Math.Tan(Rad(d.StrInclinazione))
            Dim w As Func(Of Double, Double) = Function(x) d.PesoColonna(cima(x), fondo(x))
            Dim n As Integer = 100
            Dim p As Double = Integra(w, xc, xb, n)
            If p <= 0 Then Return {0, 0, 0}
            Dim px As Double = Integra(Function(x) w(x) * x, xc, xb, n) / p
            Dim py As Double = Integra(Function(x) w(x) * ((cima(x) + fondo(x)) / 2 + htot), xc, xb, n) / p
            Return {p, px, py}
        End Function

        Private Shared ReadOnly s_metodi As String() = {"DM LL.PP. 11 marzo 1988", "EN 1997-1 (Eurocodice 7)", "Ordinanza PCM 3274 e 3431", "EN 1998-5 (Eurocodice 8)"}

#End Region

#Region "Relazione e disegno"

        Public Overrides Function CreaRelazione(ByVal ind As Model.IndicazioniRelazione) As RelRelazione
            Dim d As DatiSpintaMuro = m_dati
            Dim r As Risultati = Calcola()
            Dim u As New UnitaRelazione(ind.UMConvenzioni)
            Dim rel As New RelRelazione("Calcolo delle spinte su un muro di sostegno", ind)
            rel.Paragrafo("Calcolo delle spinte su un muro di sostegno e verifiche geotecniche secondo " & s_metodi(d.Metodo) & ". " &
                          "Le quote sono misurate dalla sommità del muro; le forze sono per metro di muro.")

            rel.Titolo("Muro", 2)
            rel.Tabella({"Grandezza", "Valore"}, New String()() {
                        New String() {"Altezza del paramento [" & u.L & "]", u.Lun(d.MurAltezza)}, New String() {"Base del paramento [" & u.L & "]", u.Lun(d.MurBaseInf)},
                        New String() {"Lunghezza [" & u.L & "]", u.Lun(d.MurLunghezza)}, New String() {"Inclinazione a monte [°]", N2(d.MurIncliMonte)},
                        New String() {"Inclinazione a valle [°]", N2(d.MurIncliValle)}, New String() {"Altezza della suola [" & u.L & "]", u.Lun(d.MurAltezzaSuola)},
                        New String() {"Suola a monte [" & u.L & "]", u.Lun(d.MurSuolaMonte)}, New String() {"Suola a valle [" & u.L & "]", u.Lun(d.MurSuolaValle)},
                        New String() {"Peso di volume [" & u.G & "]", u.Pes(d.MurGamma)},
                        New String() {"Spinta", If(d.MurRuotaPiede, "attiva (muro libero di ruotare al piede)", "a riposo (muro vincolato)")}})
            rel.Titolo("Terreno a monte", 2)
            rel.Tabella({"Strato", "Quota [" & u.L & "]", "gd [" & u.G & "]", "gt [" & u.G & "]", "fi [°]", "k [m/s]"},
                        Enumerable.Range(0, d.StrNumero).Select(Function(i) New String() {d.StrNome(i), u.Lun(d.StrQuota(i)), u.Pes(d.StrGd(i)), u.Pes(d.StrGt(i)), N2(d.StrFi(i)), d.StrKid(i).ToString("0.00E+0")}))
            rel.Paragrafo("Inclinazione del terrapieno " & N2(d.StrInclinazione) & "°, attrito muro-terreno δ/φ = " & N2(d.StrRappAttrito) & ".")
            rel.Titolo("Terreno in fondazione e a valle", 2)
            rel.Paragrafo("φ = " & N2(d.TeFFi) & "°, peso di volume secco " & u.Pes(d.TeFGd) & " " & u.G & ", saturo " & u.Pes(d.TeFGt) & " " & u.G &
                          ", attrito alla base δ/φ = " & N2(d.TeFRappAttrito) & ", altezza del terreno a valle " & u.Lun(d.TeFAltezzaValle) & " " & u.L & ".")
            rel.Paragrafo(If(d.FaldaAttiva, "Falda a monte alla quota " & u.Lun(d.FaldaZ0) & " " & u.L & ", a valle a " & u.Lun(d.TeFAltezzaFaldaValle) & " " & u.L &
                             " sopra la base; peso di volume dell'acqua " & N2(m_opzioni.GammaW) & " kN/m³.", "Falda assente."))
            rel.Paragrafo(If(d.CNaAttivo, "Carico a monte a distanza " & u.Lun(d.CNaDistanza) & " " & u.L & " dal muro, largo " & u.Lun(d.CNaLarghezza) & " " & u.L &
                             ", da " & N2(d.CNaPresInizio) & " a " & N2(d.CNaPresFine) & " kPa.", "Nessun carico a monte."))
            rel.Immagine(Sub(g, a) DisegnaImmagine(g, a, New Model.IndicazioniDisegno With {.UMConvenzioni = ind.UMConvenzioni}), "Sezione del muro")

            rel.Titolo("Normativa", 2)
            If r.Globale Then
                rel.Paragrafo("Coefficienti di sicurezza minimi: ribaltamento " & N2(r.FsrMin) & ", scorrimento " & N2(r.FssMin) & ", carico limite " & N2(r.FsqMin) &
                              "; resistenza passiva considerata al " & N2(d.NormaDM88PercMaxKp * 100) & "%.")
            Else
                rel.Paragrafo("Coefficienti parziali: γG = " & N2(r.GammaG) & ", γQ = " & N2(r.GammaQ) & ", γφ = " & N2(r.GammaFi) & ", γR,v = " & N2(r.GammaRv) &
                              ", γR,h = " & N2(r.GammaRh) & ", γR,e = " & N2(r.GammaRe) & ".")
            End If
            rel.Paragrafo(If(r.Kh > 0, "Azione sismica: kh = " & r.Kh.ToString("0.0000") & ", kv = " & r.Kv.ToString("0.0000") & " (positivo verso l'alto); spinta secondo Mononobe-Okabe.", "Nessuna azione sismica."))

            rel.Titolo("Coefficienti di spinta", 2)
            rel.Tabella({"Strato", "φd [°]", "δ [°]", If(d.MurRuotaPiede, "Ka", "K0"), "KaE", "KaE sotto falda"},
                        Enumerable.Range(0, d.StrNumero).Select(Function(i) New String() {d.StrNome(i), N2(r.Strati(i).Fi * 180 / Math.PI), N2(r.Strati(i).Delta * 180 / Math.PI),
                                                                                          r.Strati(i).K.ToString("0.0000"), r.Strati(i).KeSecco.ToString("0.0000"), r.Strati(i).KeSommerso.ToString("0.0000")}))
            rel.Titolo("Pressioni sul paramento di calcolo", 2)
            rel.Tabella({"Quota [" & u.L & "]", "σ'v [kPa]", "u [kPa]", "p statica [kPa]", "p sismica [kPa]", "p carico [kPa]"},
                        r.Pressioni.Select(Function(p) New String() {u.Lun(p.Quota), N2(p.SigmaV), N2(p.U), N2(p.P), N2(p.PSisma), N2(p.PCarico)}))
            rel.Titolo("Forze agenti", 2)
            rel.Tabella({"Forza", "H [" & u.F & "/m]", "V [" & u.F & "/m]", "x [" & u.L & "]", "y [" & u.L & "]", "Coeff."},
                        r.Forze.Select(Function(f) New String() {f.Nome, u.For(f.H), u.For(f.V), u.Lun(f.X), u.Lun(f.Y), N2(r.Fattore(f.Tipo))}))
            Dim spinta As Forza = r.Forze.First(Function(f) f.Tipo = TipoForza.Spinta)
            rel.Paragrafo("Spinta statica del terreno: S = " & u.For(Math.Sqrt(spinta.H ^ 2 + spinta.V ^ 2)) & " " & u.F & "/m.")
            If d.TeFAttivaKp Then rel.Paragrafo("Resistenza passiva a valle: Kp = " & r.Kp.ToString("0.0000") & ", Ep = " & u.For(r.Ep) & " " & u.F & "/m a " & u.Lun(r.EpY) & " " & u.L &
                                                " dalla base; considerata " & u.For(r.EpEff) & " " & u.F & "/m.")

            rel.Titolo("Verifiche", 2)
            rel.Tabella({"Verifica", "Stabilizzante", "Instabilizzante", "Coefficiente", "Minimo", "Esito"}, New String()() {
                        New String() {"Ribaltamento", u.For(r.Ms), u.For(r.Mr), Fs(r.Fsr), N2(r.FsrMin), Esito(r.Fsr, r.FsrMin)},
                        New String() {"Scorrimento", u.For(r.Rs), u.For(r.T), Fs(r.Fss), N2(r.FssMin), Esito(r.Fss, r.FssMin)},
                        New String() {"Carico limite", u.For(r.Rlim / r.GammaRv), u.For(r.N), Fs(r.Fsq), N2(r.FsqMin), Esito(r.Fsq, r.FsqMin)}})
            rel.Paragrafo("Coefficiente di sicurezza al ribaltamento: " & Fs(r.Fsr) & ". Coefficiente di sicurezza allo scorrimento: " & Fs(r.Fss) &
                          ". Coefficiente di sicurezza al carico limite: " & Fs(r.Fsq) & ".")
            rel.Paragrafo("Eccentricità " & u.Lun(r.E) & " " & u.L & ", base efficace B' = " & u.Lun(r.Bp) & " " & u.L & ", pressioni sul terreno σmax = " & N2(r.SigmaMax) &
                          " kPa, σmin = " & N2(r.SigmaMin) & " kPa.")
            rel.Paragrafo("Carico limite: q' = " & N2(r.Q) & " kPa, γ' = " & N2(r.Gamma1) & " " & u.G & ", Nq = " & N2(r.Nq) & ", Nγ = " & N2(r.Ng) & ", sq = " & N2(r.Sq) &
                          ", sγ = " & N2(r.Sg) & ", iq = " & N2(r.Iq) & ", iγ = " & N2(r.Ig) & ", qlim = " & N2(r.Qlim) & " kPa, Rlim = " & u.For(r.Rlim) & " " & u.F & "/m.")
            Return rel
        End Function

        Private Shared Function N2(ByVal v As Double) As String
            Return If(Double.IsInfinity(v), "∞", v.ToString("0.00"))
        End Function

        Private Shared Function Fs(ByVal v As Double) As String
            Return If(Double.IsInfinity(v), "∞", v.ToString("0.000"))
        End Function

        Private Shared Function Esito(ByVal v As Double, ByVal min As Double) As String
            Return If(v >= min, "verificata", "NON verificata")
        End Function

        ''' <summary>
        ''' The section: the upslope layers with their names, the foundation soil and the soil in
        ''' front, the wall, the water tables, the surcharge strip and the static thrust.
        ''' </summary>
        Friend Overrides Sub Disegna(ByVal cad As CtrMiniCad, ByVal opz As Model.IndicazioniDisegno)
            Dim d As DatiSpintaMuro = m_dati
            Dim htot As Double = d.AltezzaTotale()
            Dim bb As Double = d.LarghezzaBase()
            Dim xc As Double = d.AscissaCoronamento()
            Dim tb As Double = Math.Tan(Rad(d.StrInclinazione))
            Dim xfin As Double = Math.Max(bb + htot, If(d.CNaAttivo, xc + d.CNaDistanza + d.CNaLarghezza + 1, 0))
            Dim xini As Double = -Math.Max(2, htot / 2)
            Dim colori As Color() = {Color.FromArgb(236, 222, 188), Color.FromArgb(214, 196, 150), Color.FromArgb(200, 212, 170), Color.FromArgb(222, 206, 206)}
            Dim sup As Func(Of Double, Double) = Function(x) (x - xc) * tb
            ' Foundation soil.
            cad.Poligono({New G2dPunto(xini, -htot), New G2dPunto(xfin, -htot), New G2dPunto(xfin, -htot - htot / 3), New G2dPunto(xini, -htot - htot / 3)}, Color.FromArgb(210, 200, 180), Color.Gray)
            ' Upslope layers, under the backfill surface.
            For i As Integer = 0 To d.StrNumero - 1
                Dim zt As Double = If(i = 0, Double.PositiveInfinity, d.StrQuota(i))
                Dim zb As Double = Math.Max(If(i < d.StrNumero - 1, d.StrQuota(i + 1), -htot), -htot)
                If zt <= zb OrElse sup(xfin) <= zb Then Continue For
                Dim xs As New List(Of Double) From {xc, xfin}
                If tb > 0 Then
                    xs.Add(xc + zb / tb)
                    If Not Double.IsInfinity(zt) Then xs.Add(xc + zt / tb)
                End If
                Dim x0 As Double = If(tb > 0, Math.Max(xc, xc + zb / tb), xc)
                Dim pts As New List(Of G2dPunto)
                For Each x In xs.Where(Function(q) q >= x0 AndAlso q <= xfin).Distinct().OrderBy(Function(q) q)
                    pts.Add(New G2dPunto(x, Math.Max(zb, Math.Min(zt, sup(x)))))
                Next
                pts.Add(New G2dPunto(xfin, zb))
                pts.Add(New G2dPunto(x0, zb))
                cad.Poligono(pts, colori(i Mod colori.Length), Color.Gray)
                cad.Testo(New G2dPunto(xfin, zb), d.StrNome(i) & " ", Color.Black, ContentAlignment.BottomRight)
            Next
            ' Soil in front.
            If d.TeFAltezzaValle > 0 Then
                cad.Poligono({New G2dPunto(xini, -htot), New G2dPunto(d.MurSuolaValle, -htot), New G2dPunto(d.MurSuolaValle, -htot + d.TeFAltezzaValle), New G2dPunto(xini, -htot + d.TeFAltezzaValle)}, Color.FromArgb(210, 200, 180), Color.Gray)
            End If
            ' The wall.
            Dim tiv As Double = Math.Tan(Rad(d.MurIncliValle))
            Dim ys As Double = -d.MurAltezza
            cad.Poligono({New G2dPunto(0, -htot), New G2dPunto(bb, -htot), New G2dPunto(bb, ys), New G2dPunto(d.MurSuolaValle + d.MurBaseInf, ys), New G2dPunto(xc, 0),
                          New G2dPunto(d.MurSuolaValle + d.MurAltezza * tiv, 0), New G2dPunto(d.MurSuolaValle, ys), New G2dPunto(0, ys)}, Color.Silver, Color.Black)
            ' Water.
            If d.FaldaAttiva Then
                If d.FaldaZ0 > -htot Then
                    Dim x1 As Double = If(tb > 0 AndAlso d.FaldaZ0 > 0, xc + d.FaldaZ0 / tb, xc)
                    cad.Linea(New G2dPunto(x1, d.FaldaZ0), New G2dPunto(xfin, d.FaldaZ0), Color.Blue)
                    cad.Testo(New G2dPunto(xfin, d.FaldaZ0), "Falda ", Color.Blue, ContentAlignment.TopRight)
                End If
                If d.TeFAltezzaFaldaValle > 0 Then cad.Linea(New G2dPunto(xini, -htot + d.TeFAltezzaFaldaValle), New G2dPunto(d.MurSuolaValle, -htot + d.TeFAltezzaFaldaValle), Color.Blue)
            End If
            ' Surcharge: a trapezoid over the strip, 1 m tall for the larger intensity.
            If d.CNaAttivo Then
                Dim qm As Double = Math.Max(Math.Max(d.CNaPresInizio, d.CNaPresFine), 0.000001)
                Dim x1 As Double = xc + d.CNaDistanza, x2 As Double = x1 + d.CNaLarghezza
                cad.Poligono({New G2dPunto(x1, sup(x1)), New G2dPunto(x2, sup(x2)), New G2dPunto(x2, sup(x2) + d.CNaPresFine / qm), New G2dPunto(x1, sup(x1) + d.CNaPresInizio / qm)},
                             Color.FromArgb(255, 200, 200), Color.Red)
                cad.Testo(New G2dPunto((x1 + x2) / 2, sup((x1 + x2) / 2) + 1), "q = " & N2(d.CNaPresInizio) & " - " & N2(d.CNaPresFine) & " kPa", Color.Red, ContentAlignment.BottomCenter)
            End If
            ' The static thrust, an arrow onto the virtual back.
            Dim r As Risultati = Calcola()
            Dim s As Forza = r.Forze.First(Function(f) f.Tipo = TipoForza.Spinta)
            Dim mod_s As Double = Math.Sqrt(s.H ^ 2 + s.V ^ 2)
            If mod_s > 0 Then
                Dim lun As Double = htot / 3
                Dim ux As Double = s.H / mod_s, uy As Double = -s.V / mod_s
                Dim pa As New G2dPunto(bb, s.Y - htot)
                Dim pc As New G2dPunto(bb + ux * lun, s.Y - htot - uy * lun)
                cad.Linea(pc, pa, Color.Red)
                cad.Poligono({pa, New G2dPunto(bb + ux * lun / 5 - uy * lun / 12, s.Y - htot - uy * lun / 5 - ux * lun / 12),
                              New G2dPunto(bb + ux * lun / 5 + uy * lun / 12, s.Y - htot - uy * lun / 5 + ux * lun / 12)}, Color.Red, Color.Red)
                cad.Testo(pc, " S = " & N2(mod_s) & " kN/m", Color.Red, ContentAlignment.MiddleLeft)
            End If
        End Sub

#End Region

    End Class

    ''' <summary>
    ''' The data of IS SpintaMuro, in base units (m, kN/m³, kPa, m/s) and angles in degrees. A
    ''' setter refuses a value out of its range with an ArgumentException and leaves the data as
    ''' they were.
    ''' </summary>
    <Serializable>
    Public Class DatiSpintaMuro

        <Serializable>
        Private Class Strato
            Friend Nome As String
            Friend Quota, Gd, Gt, Fi, K As Double

            Friend Function Copia() As Strato
                Return CType(MemberwiseClone(), Strato)
            End Function
        End Class

        Private ReadOnly m_strati As New List(Of Strato) From {New Strato With {.Nome = "Strato 1", .Quota = 0, .Gd = 18, .Gt = 20, .Fi = 30, .K = 0.00001}}
        Private m_inclinazione As Double
        Private m_rappattrito As Double = 0.67
        Private m_altezza As Double = 4
        Private m_base As Double = 0.5
        Private m_lunghezza As Double = 10
        Private m_altsuola As Double = 0.5
        Private m_suolamonte As Double = 1.5
        Private m_suolavalle As Double = 0.5
        Private m_incmonte As Double
        Private m_incvalle As Double
        Private m_gamma As Double = 25
        Private m_ruota As Boolean = True
        Private m_falda As Boolean
        Private m_faldaz0 As Double = -2
        Private m_cna As Boolean
        Private m_cnadist As Double = 1
        Private m_cnalar As Double = 2
        Private m_cnaq0 As Double = 10
        Private m_cnaq1 As Double = 10
        Private m_teffi As Double = 30
        Private m_tefgd As Double = 18
        Private m_tefgt As Double = 20
        Private m_tefrapp As Double = 1
        Private m_tefhv As Double = 1
        Private m_tefhfv As Double
        Private m_tefqlim As Boolean
        Private m_tefkp As Boolean
        Private m_tefkph As Double = 1
        Private m_metodo As ModSpintaMuro.ModMetodo = ModSpintaMuro.ModMetodo.Coulomb
        Private m_dm88mrib As Double = 1.5
        Private m_dm88htra As Double = 1.3
        Private m_dm88qlim As Double = 2
        Private m_dm88kp As Double = 0.5
        Private m_dm88sism As Double
        Private m_ec7gs As Double = 1.35
        Private m_ec7qs As Double = 1.5
        Private m_ec7fi As Double = 1
        Private m_ec7rv As Double = 1.4
        Private m_ec7rh As Double = 1.1
        Private m_ec7re As Double = 1.4
        Private m_itzona As NorOpcm3431.ZonaSismica = NorOpcm3431.ZonaSismica.Zona2
        Private m_itsuolo As NorOpcm3431.CategoriaSuolo = NorOpcm3431.CategoriaSuolo.B
        Private m_itkv As Integer = 1
        Private m_itr As Double = 2
        Private m_ec8spettro As NorEC8p5v2001.TipoSpettro = NorEC8p5v2001.TipoSpettro.Tipo1
        Private m_ec8suolo As NorEC8p5v2001.CategoriaSuolo = NorEC8p5v2001.CategoriaSuolo.B
        Private m_ec8kv As Integer = 1
        Private m_ec8agd As Double = 0.25 * 9.80665
        Private m_ec8r As Double = 2
        Private m_ec8fi As Double = 1.25

        Private Shared Sub Verifica(ByVal ok As Boolean, ByVal msg As String)
            If Not ok Then Throw New ArgumentException(msg)
        End Sub

#Region "Geometria"

        ''' <summary>
        ''' Height of the stem and the footing.
        ''' </summary>
        Friend Function AltezzaTotale() As Double
            Return m_altezza + m_altsuola
        End Function

        Friend Function LarghezzaBase() As Double
            Return m_suolavalle + m_base + m_suolamonte
        End Function

        ''' <summary>
        ''' The abscissa of the back edge of the top of the wall, where the backfill starts.
        ''' </summary>
        Friend Function AscissaCoronamento() As Double
            Return m_suolavalle + m_base - m_altezza * Math.Tan(m_incmonte * Math.PI / 180)
        End Function

        ''' <summary>
        ''' Horizontal distance from the top of the wall to the virtual back.
        ''' </summary>
        Friend Function LarghezzaTallone() As Double
            Return LarghezzaBase() - AscissaCoronamento()
        End Function

        ''' <summary>
        ''' Elevation of the backfill surface on the virtual back.
        ''' </summary>
        Friend Function QuotaTerrenoRetro() As Double
            Return LarghezzaTallone() * Math.Tan(m_inclinazione * Math.PI / 180)
        End Function

        ''' <summary>
        ''' Area of the section of the wall, with the abscissa and the height above the base of
        ''' its centre.
        ''' </summary>
        Friend Function AreaMuro() As Double()
            Dim xs As Double = m_suolavalle, h As Double = m_altezza, hs As Double = m_altsuola
            Dim xv As Double = xs + h * Math.Tan(m_incvalle * Math.PI / 180)
            Dim xm As Double = AscissaCoronamento()
            ' The stem, a trapezoid, by the shoelace formula; then the footing.
            Dim p As Double()() = {New Double() {xs, hs}, New Double() {xs + m_base, hs}, New Double() {xm, hs + h}, New Double() {xv, hs + h}}
            Dim a, cx, cy As Double
            For i As Integer = 0 To 3
                Dim q0 As Double() = p(i), q1 As Double() = p((i + 1) Mod 4)
                Dim c As Double = q0(0) * q1(1) - q1(0) * q0(1)
                a += c / 2
                cx += (q0(0) + q1(0)) * c / 6
                cy += (q0(1) + q1(1)) * c / 6
            Next
            Dim af As Double = LarghezzaBase() * hs
            Dim at As Double = a + af
            Return {at, (cx + af * LarghezzaBase() / 2) / at, (cy + af * hs / 2) / at}
        End Function

        ''' <summary>
        ''' The layer at elevation z: the first layer reaches up to the backfill surface, the last
        ''' one down under the base.
        ''' </summary>
        Friend Function IndiceStrato(ByVal z As Double) As Integer
            For i As Integer = 0 To m_strati.Count - 2
                If z > m_strati(i + 1).Quota Then Return i
            Next
            Return m_strati.Count - 1
        End Function

        ''' <summary>
        ''' Weight of a column of upslope soil of unit area between the elevations zinf and zsup:
        ''' dry above the water table, saturated under it.
        ''' </summary>
        Friend Function PesoColonna(ByVal zsup As Double, ByVal zinf As Double) As Double
            Dim zw As Double = If(m_falda, m_faldaz0, Double.NegativeInfinity)
            Dim w As Double = 0
            For i As Integer = 0 To m_strati.Count - 1
                Dim zt As Double = If(i = 0, Double.PositiveInfinity, m_strati(i).Quota)
                Dim zb As Double = If(i < m_strati.Count - 1, m_strati(i + 1).Quota, Double.NegativeInfinity)
                Dim a As Double = Math.Min(zt, zsup), b As Double = Math.Max(zb, zinf)
                If a <= b Then Continue For
                Dim zm As Double = Math.Min(Math.Max(zw, b), a)
                w += m_strati(i).Gd * (a - zm) + m_strati(i).Gt * (zm - b)
            Next
            Return w
        End Function

#End Region

#Region "Strati"

        Public ReadOnly Property StrNumero As Integer
            Get
                Return m_strati.Count
            End Get
        End Property

        ''' <summary>
        ''' Adds a layer 1 m under the last one, with its properties.
        ''' </summary>
        Public Sub StrAggiungi()
            Dim s As Strato = m_strati.Last().Copia()
            s.Quota -= 1
            s.Nome = "Strato " & (m_strati.Count + 1)
            m_strati.Add(s)
        End Sub

        Public Sub StrElimina(ByVal i As Integer)
            Verifica(m_strati.Count > 1, "Il terreno a monte deve avere almeno uno strato.")
            m_strati.RemoveAt(i)
        End Sub

        Public Property StrNome(ByVal i As Integer) As String
            Get
                Return m_strati(i).Nome
            End Get
            Set(ByVal v As String)
                m_strati(i).Nome = v
            End Set
        End Property

        ''' <summary>
        ''' The elevation of the top of the layer.
        ''' </summary>
        Public Property StrQuota(ByVal i As Integer) As Double
            Get
                Return m_strati(i).Quota
            End Get
            Set(ByVal v As Double)
                Verifica((i = 0 OrElse v < m_strati(i - 1).Quota) AndAlso (i = m_strati.Count - 1 OrElse v > m_strati(i + 1).Quota),
                         "La quota di uno strato deve essere compresa tra quelle degli strati sopra e sotto.")
                m_strati(i).Quota = v
            End Set
        End Property

        Public Property StrGd(ByVal i As Integer) As Double
            Get
                Return m_strati(i).Gd
            End Get
            Set(ByVal v As Double)
                Verifica(v > 0, "Il peso di volume secco deve essere positivo.")
                m_strati(i).Gd = v
            End Set
        End Property

        Public Property StrGt(ByVal i As Integer) As Double
            Get
                Return m_strati(i).Gt
            End Get
            Set(ByVal v As Double)
                Verifica(v > 10, "Il peso di volume saturo deve superare quello dell'acqua.")
                m_strati(i).Gt = v
            End Set
        End Property

        Public Property StrFi(ByVal i As Integer) As Double
            Get
                Return m_strati(i).Fi
            End Get
            Set(ByVal v As Double)
                Verifica(v > 0 AndAlso v <= 50, "L'angolo di resistenza al taglio deve essere compreso tra 0 e 50°.")
                m_strati(i).Fi = v
            End Set
        End Property

        ''' <summary>
        ''' The hydraulic conductivity: a layer more pervious than the threshold of the options
        ''' lets its water move in the earthquake.
        ''' </summary>
        Public Property StrKid(ByVal i As Integer) As Double
            Get
                Return m_strati(i).K
            End Get
            Set(ByVal v As Double)
                Verifica(v >= 0, "La conducibilità idraulica non può essere negativa.")
                m_strati(i).K = v
            End Set
        End Property

        ''' <summary>
        ''' The slope of the backfill surface, upwards from the top of the wall.
        ''' </summary>
        Public Property StrInclinazione As Double
            Get
                Return m_inclinazione
            End Get
            Set(ByVal v As Double)
                Verifica(v >= 0 AndAlso v <= 45, "L'inclinazione del terrapieno deve essere compresa tra 0 e 45°.")
                m_inclinazione = v
            End Set
        End Property

        ''' <summary>
        ''' The friction between the wall and the soil, δ/φ.
        ''' </summary>
        Public Property StrRappAttrito As Double
            Get
                Return m_rappattrito
            End Get
            Set(ByVal v As Double)
                Verifica(v >= 0 AndAlso v <= 1, "Il rapporto δ/φ deve essere compreso tra 0 e 1.")
                m_rappattrito = v
            End Set
        End Property

#End Region

#Region "Muro"

        Private Sub VerificaCoronamento(ByVal h As Double, ByVal b As Double, ByVal im As Double, ByVal iv As Double)
            Verifica(b - h * (Math.Tan(im * Math.PI / 180) + Math.Tan(iv * Math.PI / 180)) >= 0, "La sommità del muro avrebbe larghezza negativa.")
        End Sub

        ''' <summary>
        ''' The height of the stem, above the footing.
        ''' </summary>
        Public Property MurAltezza As Double
            Get
                Return m_altezza
            End Get
            Set(ByVal v As Double)
                Verifica(v > 0, "L'altezza del muro deve essere positiva.")
                VerificaCoronamento(v, m_base, m_incmonte, m_incvalle)
                m_altezza = v
            End Set
        End Property

        ''' <summary>
        ''' The width of the stem at its base.
        ''' </summary>
        Public Property MurBaseInf As Double
            Get
                Return m_base
            End Get
            Set(ByVal v As Double)
                Verifica(v > 0, "La base del muro deve essere positiva.")
                VerificaCoronamento(m_altezza, v, m_incmonte, m_incvalle)
                m_base = v
            End Set
        End Property

        Public Property MurLunghezza As Double
            Get
                Return m_lunghezza
            End Get
            Set(ByVal v As Double)
                Verifica(v > 0, "La lunghezza del muro deve essere positiva.")
                m_lunghezza = v
            End Set
        End Property

        Public Property MurAltezzaSuola As Double
            Get
                Return m_altsuola
            End Get
            Set(ByVal v As Double)
                Verifica(v >= 0, "L'altezza della suola non può essere negativa.")
                m_altsuola = v
            End Set
        End Property

        Public Property MurSuolaMonte As Double
            Get
                Return m_suolamonte
            End Get
            Set(ByVal v As Double)
                Verifica(v >= 0, "La suola a monte non può essere negativa.")
                m_suolamonte = v
            End Set
        End Property

        Public Property MurSuolaValle As Double
            Get
                Return m_suolavalle
            End Get
            Set(ByVal v As Double)
                Verifica(v >= 0, "La suola a valle non può essere negativa.")
                m_suolavalle = v
            End Set
        End Property

        ''' <summary>
        ''' The batter of the back of the stem from the vertical, the stem widening downwards.
        ''' </summary>
        Public Property MurIncliMonte As Double
            Get
                Return m_incmonte
            End Get
            Set(ByVal v As Double)
                Verifica(v >= 0 AndAlso v < 90, "L'inclinazione del paramento deve essere compresa tra 0 e 90°.")
                VerificaCoronamento(m_altezza, m_base, v, m_incvalle)
                m_incmonte = v
            End Set
        End Property

        Public Property MurIncliValle As Double
            Get
                Return m_incvalle
            End Get
            Set(ByVal v As Double)
                Verifica(v >= 0 AndAlso v < 90, "L'inclinazione del paramento deve essere compresa tra 0 e 90°.")
                VerificaCoronamento(m_altezza, m_base, m_incmonte, v)
                m_incvalle = v
            End Set
        End Property

        Public Property MurGamma As Double
            Get
                Return m_gamma
            End Get
            Set(ByVal v As Double)
                Verifica(v > 0, "Il peso di volume del muro deve essere positivo.")
                m_gamma = v
            End Set
        End Property

        ''' <summary>
        ''' True: the wall may rotate at its foot and takes the active thrust; False: it takes the
        ''' thrust at rest.
        ''' </summary>
        Public Property MurRuotaPiede As Boolean
            Get
                Return m_ruota
            End Get
            Set(ByVal v As Boolean)
                m_ruota = v
            End Set
        End Property

#End Region

#Region "Falda e carico"

        Public Property FaldaAttiva As Boolean
            Get
                Return m_falda
            End Get
            Set(ByVal v As Boolean)
                m_falda = v
            End Set
        End Property

        ''' <summary>
        ''' The elevation of the water table upslope.
        ''' </summary>
        Public Property FaldaZ0 As Double
            Get
                Return m_faldaz0
            End Get
            Set(ByVal v As Double)
                m_faldaz0 = v
            End Set
        End Property

        Public Property CNaAttivo As Boolean
            Get
                Return m_cna
            End Get
            Set(ByVal v As Boolean)
                m_cna = v
            End Set
        End Property

        ''' <summary>
        ''' The distance of the strip from the back edge of the top of the wall.
        ''' </summary>
        Public Property CNaDistanza As Double
            Get
                Return m_cnadist
            End Get
            Set(ByVal v As Double)
                Verifica(v >= 0, "La distanza del carico non può essere negativa.")
                m_cnadist = v
            End Set
        End Property

        Public Property CNaLarghezza As Double
            Get
                Return m_cnalar
            End Get
            Set(ByVal v As Double)
                Verifica(v > 0, "La larghezza del carico deve essere positiva.")
                m_cnalar = v
            End Set
        End Property

        ''' <summary>
        ''' The intensity at the edge of the strip nearer to the wall; CNaPresFine at the far one.
        ''' </summary>
        Public Property CNaPresInizio As Double
            Get
                Return m_cnaq0
            End Get
            Set(ByVal v As Double)
                Verifica(v >= 0, "L'intensità del carico non può essere negativa.")
                m_cnaq0 = v
            End Set
        End Property

        Public Property CNaPresFine As Double
            Get
                Return m_cnaq1
            End Get
            Set(ByVal v As Double)
                Verifica(v >= 0, "L'intensità del carico non può essere negativa.")
                m_cnaq1 = v
            End Set
        End Property

#End Region

#Region "Terreno in fondazione e a valle"

        Public Property TeFFi As Double
            Get
                Return m_teffi
            End Get
            Set(ByVal v As Double)
                Verifica(v > 0 AndAlso v <= 50, "L'angolo di resistenza al taglio deve essere compreso tra 0 e 50°.")
                m_teffi = v
            End Set
        End Property

        Public Property TeFGd As Double
            Get
                Return m_tefgd
            End Get
            Set(ByVal v As Double)
                Verifica(v > 0, "Il peso di volume secco deve essere positivo.")
                m_tefgd = v
            End Set
        End Property

        Public Property TeFGt As Double
            Get
                Return m_tefgt
            End Get
            Set(ByVal v As Double)
                Verifica(v > 10, "Il peso di volume saturo deve superare quello dell'acqua.")
                m_tefgt = v
            End Set
        End Property

        ''' <summary>
        ''' The friction between the base and the soil, δ/φ.
        ''' </summary>
        Public Property TeFRappAttrito As Double
            Get
                Return m_tefrapp
            End Get
            Set(ByVal v As Double)
                Verifica(v >= 0 AndAlso v <= 1, "Il rapporto δ/φ deve essere compreso tra 0 e 1.")
                m_tefrapp = v
            End Set
        End Property

        ''' <summary>
        ''' The height of the soil in front of the wall, above its base.
        ''' </summary>
        Public Property TeFAltezzaValle As Double
            Get
                Return m_tefhv
            End Get
            Set(ByVal v As Double)
                Verifica(v >= 0, "L'altezza del terreno a valle non può essere negativa.")
                m_tefhv = v
            End Set
        End Property

        ''' <summary>
        ''' The height of the water table in front of the wall, above its base.
        ''' </summary>
        Public Property TeFAltezzaFaldaValle As Double
            Get
                Return m_tefhfv
            End Get
            Set(ByVal v As Double)
                Verifica(v >= 0, "L'altezza della falda a valle non può essere negativa.")
                m_tefhfv = v
            End Set
        End Property

        ''' <summary>
        ''' True: the bearing capacity takes the whole soil in front as embedment; False: only
        ''' the soil beside the footing.
        ''' </summary>
        Public Property TeFAttivaQlim As Boolean
            Get
                Return m_tefqlim
            End Get
            Set(ByVal v As Boolean)
                m_tefqlim = v
            End Set
        End Property

        ''' <summary>
        ''' True: the passive resistance of the soil in front is counted, over a height of at
        ''' most TeFAttivaKpHmax above the base.
        ''' </summary>
        Public Property TeFAttivaKp As Boolean
            Get
                Return m_tefkp
            End Get
            Set(ByVal v As Boolean)
                m_tefkp = v
            End Set
        End Property

        Public Property TeFAttivaKpHmax As Double
            Get
                Return m_tefkph
            End Get
            Set(ByVal v As Double)
                Verifica(v >= 0, "L'altezza per la spinta passiva non può essere negativa.")
                m_tefkph = v
            End Set
        End Property

#End Region

#Region "Normativa"

        Public Property Metodo As ModSpintaMuro.ModMetodo
            Get
                Return m_metodo
            End Get
            Set(ByVal v As ModSpintaMuro.ModMetodo)
                m_metodo = v
            End Set
        End Property

        Private Shared Sub VerificaCoeff(ByVal v As Double)
            Verifica(v >= 1, "Il coefficiente non può essere minore di 1.")
        End Sub

        Public Property NormaDM88CoefMRib As Double
            Get
                Return m_dm88mrib
            End Get
            Set(ByVal v As Double)
                VerificaCoeff(v)
                m_dm88mrib = v
            End Set
        End Property

        Public Property NormaDM88CoefHTra As Double
            Get
                Return m_dm88htra
            End Get
            Set(ByVal v As Double)
                VerificaCoeff(v)
                m_dm88htra = v
            End Set
        End Property

        Public Property NormaDM88CoefQlim As Double
            Get
                Return m_dm88qlim
            End Get
            Set(ByVal v As Double)
                VerificaCoeff(v)
                m_dm88qlim = v
            End Set
        End Property

        ''' <summary>
        ''' The share of the passive resistance counted in the checks, from 0 to 1.
        ''' </summary>
        Public Property NormaDM88PercMaxKp As Double
            Get
                Return m_dm88kp
            End Get
            Set(ByVal v As Double)
                Verifica(v >= 0 AndAlso v <= 1, "La quota di spinta passiva deve essere compresa tra 0 e 1.")
                m_dm88kp = v
            End Set
        End Property

        ''' <summary>
        ''' The seismic coefficient C of DM 16/01/1996, taken as kh.
        ''' </summary>
        Public Property NormaDM88CoeIntSism As Double
            Get
                Return m_dm88sism
            End Get
            Set(ByVal v As Double)
                Verifica(v >= 0 AndAlso v < 1, "Il coefficiente di intensità sismica deve essere compreso tra 0 e 1.")
                m_dm88sism = v
            End Set
        End Property

        Public Property NormaEC7GammaGs As Double
            Get
                Return m_ec7gs
            End Get
            Set(ByVal v As Double)
                VerificaCoeff(v)
                m_ec7gs = v
            End Set
        End Property

        Public Property NormaEC7GammaQs As Double
            Get
                Return m_ec7qs
            End Get
            Set(ByVal v As Double)
                VerificaCoeff(v)
                m_ec7qs = v
            End Set
        End Property

        Public Property NormaEC7GammaFi As Double
            Get
                Return m_ec7fi
            End Get
            Set(ByVal v As Double)
                VerificaCoeff(v)
                m_ec7fi = v
            End Set
        End Property

        Public Property NormaEC7GammaRv As Double
            Get
                Return m_ec7rv
            End Get
            Set(ByVal v As Double)
                VerificaCoeff(v)
                m_ec7rv = v
            End Set
        End Property

        Public Property NormaEC7GammaRh As Double
            Get
                Return m_ec7rh
            End Get
            Set(ByVal v As Double)
                VerificaCoeff(v)
                m_ec7rh = v
            End Set
        End Property

        Public Property NormaEC7GammaRe As Double
            Get
                Return m_ec7re
            End Get
            Set(ByVal v As Double)
                VerificaCoeff(v)
                m_ec7re = v
            End Set
        End Property

        Public Property NormaItZona As NorOpcm3431.ZonaSismica
            Get
                Return m_itzona
            End Get
            Set(ByVal v As NorOpcm3431.ZonaSismica)
                m_itzona = v
            End Set
        End Property

        Public Property NormaItSuolo As NorOpcm3431.CategoriaSuolo
            Get
                Return m_itsuolo
            End Get
            Set(ByVal v As NorOpcm3431.CategoriaSuolo)
                m_itsuolo = v
            End Set
        End Property

        ''' <summary>
        ''' The sign of the vertical seismic coefficient: 1 upwards, -1 downwards.
        ''' </summary>
        Public Property NormaItSegnoKv As Integer
            Get
                Return m_itkv
            End Get
            Set(ByVal v As Integer)
                m_itkv = v
            End Set
        End Property

        Public Property NormaItCoeffR As Double
            Get
                Return m_itr
            End Get
            Set(ByVal v As Double)
                Verifica(v > 0, "Il coefficiente r deve essere positivo.")
                m_itr = v
            End Set
        End Property

        Public Property NormaEC8Spettro As NorEC8p5v2001.TipoSpettro
            Get
                Return m_ec8spettro
            End Get
            Set(ByVal v As NorEC8p5v2001.TipoSpettro)
                m_ec8spettro = v
            End Set
        End Property

        Public Property NormaEC8Suolo As NorEC8p5v2001.CategoriaSuolo
            Get
                Return m_ec8suolo
            End Get
            Set(ByVal v As NorEC8p5v2001.CategoriaSuolo)
                m_ec8suolo = v
            End Set
        End Property

        Public Property NormaEC8SegnoKv As Integer
            Get
                Return m_ec8kv
            End Get
            Set(ByVal v As Integer)
                m_ec8kv = v
            End Set
        End Property

        ''' <summary>
        ''' The design ground acceleration on rock, in m/s².
        ''' </summary>
        Public Property NormaEC8Agd As Double
            Get
                Return m_ec8agd
            End Get
            Set(ByVal v As Double)
                Verifica(v >= 0, "L'accelerazione non può essere negativa.")
                m_ec8agd = v
            End Set
        End Property

        Public Property NormaEC8CoeffR As Double
            Get
                Return m_ec8r
            End Get
            Set(ByVal v As Double)
                Verifica(v > 0, "Il coefficiente r deve essere positivo.")
                m_ec8r = v
            End Set
        End Property

        Public Property NormaEC8GammaFi As Double
            Get
                Return m_ec8fi
            End Get
            Set(ByVal v As Double)
                VerificaCoeff(v)
                m_ec8fi = v
            End Set
        End Property

#End Region

    End Class

    ''' <summary>
    ''' The options of IS SpintaMuro: the unit weight of the water and the hydraulic conductivity
    ''' above which a layer is pervious in the earthquake (EN 1998-5, annex E).
    ''' </summary>
    <Serializable>
    Public Class ModSpintaMuroOpzioni
        Inherits ModOpzioni

        Friend GammaW As Double
        Friend SogliaPermeabilita As Double

        Friend Sub New()
            Leggi(Salvati(CreaParametriDefault()))
        End Sub

        Public Shared Function CreaParametriDefault() As PrmParametri
            Dim p As New PrmParametri("Opzioni IS SpintaMuro")
            Dim c As PrmParCartella = p.AggiungiRamo("Calcolo delle spinte").AggiungiCartella("Acqua")
            c.AggiungiParDoubleConvalidaMinMax(0, "Peso di volume dell'acqua (kN/m³).", UMis.Dimensione.Peso_Volume, 9.81, 9, 11)
            c.AggiungiParDoubleConvalidaMinMax(1, "Conducibilità idraulica oltre la quale il terreno è permeabile in condizioni sismiche (m/s).", UMis.Dimensione.Adimensionale, 0.0005, 0, 1)
            Return p
        End Function

        Protected Overrides Sub Leggi(ByVal p As PrmParametri)
            GammaW = p.ParDouble(0)
            SogliaPermeabilita = p.ParDouble(1)
        End Sub

    End Class

End Namespace
