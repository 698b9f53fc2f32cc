' Stand-in for the missing OmniaIS library, written from the way this project calls it.

Namespace OmniaIS.Geo

    ''' <summary>
    ''' How a pile is made, in the order of the programs' lists: 0 driven, 1 bored, 2 continuous
    ''' flight auger (CFA), 3 micropile. Each value has every name the programs give it.
    ''' </summary>
    Public Enum ModEsecPalo
        InfissoBattuto = 0
        InFoSt = 0
        PaloPreforato = 0
        CFA = 1
        SpPuTr = 1
        PaloVibroinfisso = 1
        Trivellato = 2
        SpPuTe = 2
        PaloBattuto = 2
        TrivellatoRotativo = 3
        InScSo = 3
        Pozzo = 3
    End Enum

    ''' <summary>
    ''' The methods for the unit base resistance qb.
    ''' </summary>
    Public Enum MCalPaloQb
        Prandtl
        Skempton
        MeyerhofSpt
        Robertson1999
        ZhangEinstein
    End Enum

    ''' <summary>
    ''' The methods for the unit shaft resistance fs.
    ''' </summary>
    Public Enum MCalPaloQs
        Beta
        Alfa
        MeyerhofSpt
        Robertson
        RoweArmitage
    End Enum

End Namespace

Namespace OmniaIS

    ''' <summary>
    ''' A layer around a pile: its class and parameters (levels in m, unit weights in kN/m³,
    ''' c', su and qu in kPa, φ' in degrees) and the methods for its base and shaft resistance.
    ''' </summary>
    <Serializable>
    Public Class GeoStratoPalo
        Inherits GeoStrato

        Friend Coe, Fi, Su, Qu As Double
        Friend MetQb As New GeoPaloInsMetQb
        Friend MetQs As New GeoPaloInsMetQs

        Friend Shadows Function Copia() As GeoStratoPalo
            Dim s As GeoStratoPalo = CType(MyBase.Copia(), GeoStratoPalo)
            s.MetQb = MetQb.Copia()
            s.MetQs = MetQs.Copia()
            Return s
        End Function

        ''' <summary>
        ''' Gravel and sand: drained strength from φ'.
        ''' </summary>
        Friend ReadOnly Property Granulare As Boolean
            Get
                Return Tipo = Geo.TipoTerreno.Terreno AndAlso ClasseTerreno.Granulare
            End Get
        End Property

        Friend ReadOnly Property Coesivo As Boolean
            Get
                Return Tipo = Geo.TipoTerreno.Terreno AndAlso Not ClasseTerreno.Granulare
            End Get
        End Property
    End Class

    ''' <summary>
    ''' The methods of a layer for one resistance, and the step of caution that combines them.
    ''' </summary>
    <Serializable>
    Public MustInherit Class GeoPaloInsMet(Of T As Structure)
        Friend ReadOnly Attivi As New List(Of T)
        Friend Scala As Util.Scala5Valori = Util.Scala5Valori.Media

        Friend Sub Imposta(ByVal metodi As IEnumerable(Of T), ByVal s As Util.Scala5Valori)
            Attivi.Clear()
            Attivi.AddRange(metodi)
            Scala = s
        End Sub

        ''' <summary>
        ''' The names of the active methods, or "Nessuno".
        ''' </summary>
        Friend Function Nomi() As String
            If Attivi.Count = 0 Then Return "Nessuno"
            Return String.Join(", ", Attivi.Select(Function(m) GeoPalo.NomeMetodo(m)))
        End Function
    End Class

    <Serializable>
    Public Class GeoPaloInsMetQb
        Inherits GeoPaloInsMet(Of Geo.MCalPaloQb)

        Friend Function Copia() As GeoPaloInsMetQb
            Dim c As New GeoPaloInsMetQb
            c.Imposta(Attivi, Scala)
            Return c
        End Function
    End Class

    <Serializable>
    Public Class GeoPaloInsMetQs
        Inherits GeoPaloInsMet(Of Geo.MCalPaloQs)

        Friend Function Copia() As GeoPaloInsMetQs
            Dim c As New GeoPaloInsMetQs
            c.Imposta(Attivi, Scala)
            Return c
        End Function
    End Class

    ''' <summary>
    ''' A pile in its soil, as the calculation takes it: head level Z0, length, diameter (m),
    ''' inclination from the vertical (degrees), type; the layers with their methods, the water
    ''' tables and the SPT and CPT tests.
    ''' </summary>
    Public Class GeoDatiPalo
        Friend Z0, Lunghezza, Diametro, Inclinazione As Double
        Friend Tipo As Geo.ModEsecPalo
        Friend ReadOnly Strati As New List(Of GeoStratoPalo)
        Friend ReadOnly Falde As New List(Of GeoFalda)
        Friend ReadOnly Spt As New List(Of GeoProva)
        Friend ReadOnly Cpt As New List(Of GeoProva)

        Friend ReadOnly Property Area As Double
            Get
                Return Math.PI * Diametro ^ 2 / 4
            End Get
        End Property

        Friend ReadOnly Property QuotaPunta As Double
            Get
                Return Z0 - Lunghezza * Math.Cos(Inclinazione * Math.PI / 180)
            End Get
        End Property

        ''' <summary>
        ''' True for a driven pile, which displaces the soil.
        ''' </summary>
        Friend ReadOnly Property Infisso As Boolean
            Get
                Return Tipo = Geo.ModEsecPalo.InfissoBattuto
            End Get
        End Property

        ''' <summary>
        ''' The first layer that holds the level q, from its top (included) to its bottom
        ''' (excluded); -1 when none does.
        ''' </summary>
        Friend Function StratoA(ByVal q As Double) As Integer
            For i As Integer = 0 To Strati.Count - 1
                If Strati(i).Z0 >= q AndAlso Strati(i).Z1 < q Then Return i
            Next
            Return -1
        End Function

        ''' <summary>
        ''' True when the level q lies under water, inside an active water table.
        ''' </summary>
        Friend Function Satura(ByVal q As Double) As Boolean
            Return Falde.Any(Function(f) f.Attiva AndAlso q <= f.Z0 AndAlso q >= f.Z1)
        End Function

        ''' <summary>
        ''' Water pressure at level q (kPa).
        ''' </summary>
        Friend Function Pressione(ByVal q As Double) As Double
            Dim u As Double = 0
            For Each f In Falde
                If f.Attiva AndAlso q <= f.Z0 AndAlso q >= f.Z1 Then u = Math.Max(u, f.Gw * (f.QuotaPiezometrica - q))
            Next
            Return u
        End Function

        ''' <summary>
        ''' Total vertical stress at level q: the weight of the layers above it, saturated under
        ''' water and dry above it.
        ''' </summary>
        Friend Function TensioneTotale(ByVal q As Double) As Double
            Dim quote As New List(Of Double) From {q}
            For Each s In Strati
                quote.Add(s.Z0)
                quote.Add(s.Z1)
            Next
            For Each f In Falde
                quote.Add(f.Z0)
                quote.Add(f.Z1)
            Next
            Dim ord As List(Of Double) = quote.Where(Function(x) x >= q).Distinct().OrderBy(Function(x) x).ToList()
            Dim sv As Double = 0
            For k As Integer = 1 To ord.Count - 1
                Dim m As Double = (ord(k - 1) + ord(k)) / 2
                Dim i As Integer = StratoA(m)
                If i >= 0 Then sv += If(Satura(m), Strati(i).Gt, Strati(i).Gd) * (ord(k) - ord(k - 1))
            Next
            Return sv
        End Function

        Friend Function TensioneEfficace(ByVal q As Double) As Double
            Return Math.Max(0, TensioneTotale(q) - Pressione(q))
        End Function

        ''' <summary>
        ''' The reading of a test at level q in vertical v: the test v of the list when v points
        ''' into it (SPT tests first, then CPT tests), otherwise the mean of the tests of the kind.
        ''' </summary>
        Friend Function Lettura(ByVal prove As List(Of GeoProva), ByVal indice As Integer, ByVal q As Double) As Double
            If prove.Count = 0 Then Return 0
            If indice >= 0 AndAlso indice < prove.Count Then Return prove(indice).Valore(q)
            Return prove.Average(Function(p) p.Valore(q))
        End Function

        Friend Function Nspt(ByVal q As Double, ByVal v As Integer) As Double
            Return Lettura(Spt, v, q)
        End Function

        Friend Function Qc(ByVal q As Double, ByVal v As Integer) As Double
            Return Lettura(Cpt, v - Spt.Count, q)
        End Function

        Friend Function MediaNspt(ByVal q1 As Double, ByVal q2 As Double, ByVal v As Integer) As Double
            If Spt.Count = 0 Then Return 0
            If v >= 0 AndAlso v < Spt.Count Then Return Spt(v).Media(q1, q2)
            Return Spt.Average(Function(p) p.Media(q1, q2))
        End Function

        Friend Function MediaQc(ByVal q1 As Double, ByVal q2 As Double, ByVal v As Integer) As Double
            If Cpt.Count = 0 Then Return 0
            Dim k As Integer = v - Spt.Count
            If k >= 0 AndAlso k < Cpt.Count Then Return Cpt(k).Media(q1, q2)
            Return Cpt.Average(Function(p) p.Media(q1, q2))
        End Function

        ''' <summary>
        ''' A copy with the design parameters of the layers: tan φ', c', su, qu and the unit weights
        ''' divided by their partial factors.
        ''' </summary>
        Friend Function ConFattori(ByVal gfi As Double, ByVal gcoe As Double, ByVal gsu As Double, ByVal gqu As Double, ByVal ggam As Double) As GeoDatiPalo
            Dim d As GeoDatiPalo = Copia()
            For Each s In d.Strati
                s.Fi = Math.Atan(Math.Tan(s.Fi * Math.PI / 180) / gfi) * 180 / Math.PI
                s.Coe /= gcoe
                s.Su /= gsu
                s.Qu /= gqu
                s.Gd /= ggam
                s.Gt /= ggam
            Next
            Return d
        End Function

        Friend Function Copia() As GeoDatiPalo
            Dim d As New GeoDatiPalo With {.Z0 = Z0, .Lunghezza = Lunghezza, .Diametro = Diametro, .Inclinazione = Inclinazione, .Tipo = Tipo}
            d.Strati.AddRange(Strati.Select(Function(s) s.Copia()))
            d.Falde.AddRange(Falde.Select(Function(f) f.Copia()))
            d.Spt.AddRange(Spt.Select(Function(p) p.Copia()))
            d.Cpt.AddRange(Cpt.Select(Function(p) p.Copia()))
            Return d
        End Function

        ''' <summary>
        ''' The number of test verticals: one for each SPT and CPT test, at least one.
        ''' </summary>
        Friend ReadOnly Property NumeroVerticali As Integer
            Get
                Return Math.Max(1, Spt.Count + Cpt.Count)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' The axial resistance of a single pile, from the methods of each layer.
    ''' Base: Qb = qb·π·D²/4 with qb of the layer that holds the tip. Shaft: Qs = Σ fs·π·D·Δl over
    ''' slices no longer than the options' step, each in the layer that holds its middle.
    ''' The unit resistances (kPa, levels in m):
    ''' - Prandtl (drained): qb = c'·Nc + σ'v·Nq, Nq = e^(π·tanφ')·tan²(45° + φ'/2), Nc = (Nq - 1)·cotφ';
    ''' - Skempton (undrained): qb = 9·su;
    ''' - Meyerhof (1976) from SPT: qb = 40·N·Lb/D ≤ 400·N, N the mean from 10 D above the tip to
    '''   4 D below, Lb the embedment in the tip layer, a third of it for piles not driven;
    ''' - Robertson (1999), LCPC from CPT: qb = kc·qc, qc the mean within 1.5 D of the tip, kc 0.6
    '''   (driven) or 0.375 in cohesive soil, 0.4 or 0.15 in granular soil;
    ''' - Zhang and Einstein (1998), rock: qb = 4.83·qu^0.51 (MPa);
    ''' - β (drained): fs = K·σ'v·tanδ, K = (1 - sinφ')·m with m 1.5 driven, 0.9 bored, 1 CFA and
    '''   micropile, δ = 0.75 φ' for driven piles and φ' for piles cast in place;
    ''' - α (undrained): fs = α·su, α by su ≤ 25, 50, 75 kPa and above: 0.7, 0.55, 0.5, 0.4 (driven
    '''   1, 0.85, 0.65, 0.5);
    ''' - Meyerhof (1976) from SPT: fs = 2·N for driven piles, N for the others;
    ''' - Robertson (1999), LCPC from CPT: fs = qc/α ≤ fmax, α 40 (cohesive) or 150 (granular,
    '''   120 driven), fmax 35 (cohesive, 80 driven) or 80 (granular, 120 driven);
    ''' - Rowe and Armitage (1987), rock: fs = 0.45·√qu (MPa).
    ''' Several active methods of a layer are combined by its step of caution: the least, the
    ''' mean or the greatest of their values, or midway between.
    ''' </summary>
    Public Class GeoPalo

        ''' <summary>
        ''' The options of the calculation: unit weight (kN/m³) and elastic modulus (kPa) of the
        ''' pile, largest slice of the shaft (m).
        ''' </summary>
        Public Class OpzCalcolo
            Friend PesoPalo As Double = 25
            Friend ModuloElastico As Double = 30000000.0
            Friend Passo As Double = 0.25
        End Class

        Private Shared ReadOnly s_nomiqb As String() = {"Prandtl (Nq, Nc)", "Skempton (9 su)", "Meyerhof (SPT)", "Robertson 1999 (CPT)", "Zhang-Einstein (roccia)"}
        Private Shared ReadOnly s_nomiqs As String() = {"Beta (K, δ)", "Alfa (α su)", "Meyerhof (SPT)", "Robertson (CPT)", "Rowe-Armitage (roccia)"}

        Friend Shared Function NomeMetodo(ByVal m As Object) As String
            If TypeOf m Is Geo.MCalPaloQb Then Return s_nomiqb(CInt(m))
            Return s_nomiqs(CInt(m))
        End Function

        ''' <summary>
        ''' The methods of base resistance that fit a layer with the tests available, the most
        ''' suited first.
        ''' </summary>
        Friend Shared Function MetodiQbAdatti(ByVal s As GeoStratoPalo, ByVal d As GeoDatiPalo) As List(Of Geo.MCalPaloQb)
            Dim l As New List(Of Geo.MCalPaloQb)
            If s.Tipo = Geo.TipoTerreno.Roccia Then
                l.Add(Geo.MCalPaloQb.ZhangEinstein)
            ElseIf s.Granulare Then
                If d.Cpt.Count > 0 Then l.Add(Geo.MCalPaloQb.Robertson1999)
                If d.Spt.Count > 0 Then l.Add(Geo.MCalPaloQb.MeyerhofSpt)
                l.Add(Geo.MCalPaloQb.Prandtl)
            Else
                l.Add(Geo.MCalPaloQb.Skempton)
                If d.Cpt.Count > 0 Then l.Add(Geo.MCalPaloQb.Robertson1999)
            End If
            Return l
        End Function

        Friend Shared Function MetodiQsAdatti(ByVal s As GeoStratoPalo, ByVal d As GeoDatiPalo) As List(Of Geo.MCalPaloQs)
            Dim l As New List(Of Geo.MCalPaloQs)
            If s.Tipo = Geo.TipoTerreno.Roccia Then
                l.Add(Geo.MCalPaloQs.RoweArmitage)
            ElseIf s.Granulare Then
                If d.Cpt.Count > 0 Then l.Add(Geo.MCalPaloQs.Robertson)
                If d.Spt.Count > 0 Then l.Add(Geo.MCalPaloQs.MeyerhofSpt)
                l.Add(Geo.MCalPaloQs.Beta)
            Else
                l.Add(Geo.MCalPaloQs.Alfa)
                If d.Cpt.Count > 0 Then l.Add(Geo.MCalPaloQs.Robertson)
            End If
            Return l
        End Function

        ''' <summary>
        ''' Combines the values of several methods by the step of caution.
        ''' </summary>
        Friend Shared Function Combina(ByVal valori As List(Of Double), ByVal scala As Util.Scala5Valori) As Double
            If valori.Count = 0 Then Return 0
            Dim mn As Double = valori.Min()
            Dim md As Double = valori.Average()
            Dim mx As Double = valori.Max()
            Select Case scala
                Case Util.Scala5Valori.MoltoBassa : Return mn
                Case Util.Scala5Valori.Bassa : Return (mn + md) / 2
                Case Util.Scala5Valori.Alta : Return (md + mx) / 2
                Case Util.Scala5Valori.MoltoAlta : Return mx
                Case Else : Return md
            End Select
        End Function

        Private Shared Function Rad(ByVal gradi As Double) As Double
            Return gradi * Math.PI / 180
        End Function

        ''' <summary>
        ''' The unit base resistance qb (kPa) of a method with the tip in layer i, in vertical v.
        ''' </summary>
        Friend Shared Function Qb(ByVal d As GeoDatiPalo, ByVal i As Integer, ByVal m As Geo.MCalPaloQb, ByVal v As Integer) As Double
            Dim s As GeoStratoPalo = d.Strati(i)
            Dim zp As Double = d.QuotaPunta
            Dim dia As Double = d.Diametro
            Select Case m
                Case Geo.MCalPaloQb.Prandtl
                    Dim t As Double = Math.Tan(Rad(s.Fi))
                    Dim nq As Double = Math.Exp(Math.PI * t) * Math.Tan(Rad(45 + s.Fi / 2)) ^ 2
                    Dim nc As Double = If(t > 0, (nq - 1) / t, Math.PI + 2)
                    Return s.Coe * nc + d.TensioneEfficace(zp) * nq
                Case Geo.MCalPaloQb.Skempton
                    Return 9 * s.Su
                Case Geo.MCalPaloQb.MeyerhofSpt
                    Dim n As Double = d.MediaNspt(zp + 10 * dia, zp - 4 * dia, v)
                    Dim lb As Double = Math.Max(0, Math.Min(s.Z0, d.Z0) - zp)
                    Return Math.Min(40 * n * lb / dia, 400 * n) * If(d.Infisso, 1, 1 / 3.0)
                Case Geo.MCalPaloQb.Robertson1999
                    Dim kc As Double
                    If s.Granulare Then kc = If(d.Infisso, 0.4, 0.15) Else kc = If(d.Infisso, 0.6, 0.375)
                    Return kc * d.MediaQc(zp + 1.5 * dia, zp - 1.5 * dia, v)
                Case Else
                    Return 4830 * (s.Qu / 1000) ^ 0.51
            End Select
        End Function

        ''' <summary>
        ''' The unit shaft resistance fs (kPa) of a method at level q in layer i, in vertical v.
        ''' </summary>
        Friend Shared Function Fs(ByVal d As GeoDatiPalo, ByVal i As Integer, ByVal q As Double, ByVal m As Geo.MCalPaloQs, ByVal v As Integer) As Double
            Dim s As GeoStratoPalo = d.Strati(i)
            Select Case m
                Case Geo.MCalPaloQs.Beta
                    Dim mk As Double
                    Select Case CInt(d.Tipo)
                        Case 0 : mk = 1.5
                        Case 1 : mk = 0.9
                        Case Else : mk = 1
                    End Select
                    Dim k As Double = (1 - Math.Sin(Rad(s.Fi))) * mk
                    Dim delta As Double = If(d.Infisso, 0.75, 1) * s.Fi
                    Return k * d.TensioneEfficace(q) * Math.Tan(Rad(delta))
                Case Geo.MCalPaloQs.Alfa
                    Return Alfa(s.Su, d.Infisso) * s.Su
                Case Geo.MCalPaloQs.MeyerhofSpt
                    Return If(d.Infisso, 2, 1) * d.Nspt(q, v)
                Case Geo.MCalPaloQs.Robertson
                    Dim a, fmax As Double
                    If s.Granulare Then
                        a = If(d.Infisso, 120, 150)
                        fmax = If(d.Infisso, 120, 80)
                    Else
                        a = 40
                        fmax = If(d.Infisso, 80, 35)
                    End If
                    Return Math.Min(d.Qc(q, v) / a, fmax)
                Case Else
                    Return 450 * Math.Sqrt(s.Qu / 1000)
            End Select
        End Function

        ''' <summary>
        ''' The adhesion factor α for the undrained shear strength su (kPa).
        ''' </summary>
        Friend Shared Function Alfa(ByVal su As Double, ByVal infisso As Boolean) As Double
            Dim a As Double() = If(infisso, {1, 0.85, 0.65, 0.5}, {0.7, 0.55, 0.5, 0.4})
            If su <= 25 Then Return a(0)
            If su <= 50 Then Return a(1)
            If su <= 75 Then Return a(2)
            Return a(3)
        End Function

        ''' <summary>
        ''' The combined qb of the layer that holds the tip, 0 when no layer does.
        ''' </summary>
        Friend Shared Function QbStrato(ByVal d As GeoDatiPalo, ByVal v As Integer) As Double
            Dim i As Integer = d.StratoA(d.QuotaPunta)
            If i < 0 Then Return 0
            Dim ins As GeoPaloInsMetQb = d.Strati(i).MetQb
            Return Combina(ins.Attivi.Select(Function(m) Qb(d, i, m, v)).ToList(), ins.Scala)
        End Function

        ''' <summary>
        ''' The combined fs of layer i at level q.
        ''' </summary>
        Friend Shared Function FsStrato(ByVal d As GeoDatiPalo, ByVal i As Integer, ByVal q As Double, ByVal v As Integer) As Double
            Dim ins As GeoPaloInsMetQs = d.Strati(i).MetQs
            Return Combina(ins.Attivi.Select(Function(m) Fs(d, i, q, m, v)).ToList(), ins.Scala)
        End Function

        ''' <summary>
        ''' The slices of the shaft: level of the middle, layer and length along the pile. Only
        ''' the slices inside a layer (solo: of layer solo alone, -1 every layer) are given.
        ''' </summary>
        Friend Shared Iterator Function Conci(ByVal d As GeoDatiPalo, ByVal opz As OpzCalcolo, Optional ByVal solo As Integer = -1) As IEnumerable(Of Tuple(Of Double, Integer, Double))
            Dim zp As Double = d.QuotaPunta
            Dim c As Double = Math.Cos(Rad(d.Inclinazione))
            For i As Integer = 0 To d.Strati.Count - 1
                If solo >= 0 AndAlso i <> solo Then Continue For
                Dim zt As Double = Math.Min(d.Strati(i).Z0, d.Z0)
                Dim zb As Double = Math.Max(d.Strati(i).Z1, zp)
                If zt <= zb Then Continue For
                Dim n As Integer = CInt(Math.Ceiling((zt - zb) / opz.Passo - 0.000000001))
                Dim dz As Double = (zt - zb) / n
                For k As Integer = 0 To n - 1
                    Dim q As Double = zt - (k + 0.5) * dz
                    ' A level held by an earlier layer belongs to that one.
                    If d.StratoA(q) = i Then Yield Tuple.Create(q, i, dz / c)
                Next
            Next
        End Function

        ''' <summary>
        ''' The shaft resistance Qs (kN) in vertical v, of one layer or of all.
        ''' </summary>
        Friend Shared Function QsTotale(ByVal d As GeoDatiPalo, ByVal opz As OpzCalcolo, ByVal v As Integer, Optional ByVal solo As Integer = -1) As Double
            Dim qs As Double = 0
            For Each c In Conci(d, opz, solo)
                qs += FsStrato(d, c.Item2, c.Item1, v) * Math.PI * d.Diametro * c.Item3
            Next
            Return qs
        End Function

        ''' <summary>
        ''' The base resistance Qb (kN) in vertical v.
        ''' </summary>
        Friend Shared Function QbTotale(ByVal d As GeoDatiPalo, ByVal v As Integer) As Double
            Return QbStrato(d, v) * d.Area
        End Function

        ''' <summary>
        ''' Vesic's (1977) coefficient Cp of the soil at the tip: gravel and sand 0.03 (driven) or
        ''' 0.135, silt 0.04 or 0.105, clay and peat 0.025 or 0.045, rock 0.01 or 0.02.
        ''' </summary>
        Friend Shared Function Cp(ByVal d As GeoDatiPalo) As Double
            Dim i As Integer = d.StratoA(d.QuotaPunta)
            If i < 0 Then Return If(d.Infisso, 0.03, 0.135)
            Dim s As GeoStratoPalo = d.Strati(i)
            If s.Tipo = Geo.TipoTerreno.Roccia Then Return If(d.Infisso, 0.01, 0.02)
            Select Case s.ClasseTerreno.Categoria
                Case GeoClasseTerreno.CategoriaTerreno.Ghiaia, GeoClasseTerreno.CategoriaTerreno.Sabbia : Return If(d.Infisso, 0.03, 0.135)
                Case GeoClasseTerreno.CategoriaTerreno.Limo : Return If(d.Infisso, 0.04, 0.105)
                Case Else : Return If(d.Infisso, 0.025, 0.045)
            End Select
        End Function

        ''' <summary>
        ''' Settlement (m) of the pile under the load q (kN), Vesic (1977): the elastic shortening
        ''' (qb + 0.5·qs)·L/(A·Ep), the base Cp·qb/(D·qp) and the shaft Cs·qs/(L·qp), with
        ''' Cs = (0.93 + 0.16·√(L/D))·Cp; the load splits between base and shaft as rb and rs, the
        ''' ultimate resistances, and qp = rb/A. Infinite when the base takes nothing.
        ''' </summary>
        Friend Shared Function Cedimento(ByVal d As GeoDatiPalo, ByVal opz As OpzCalcolo, ByVal q As Double, ByVal rb As Double, ByVal rs As Double) As Double
            If rb <= 0 Then Return Double.PositiveInfinity
            Dim qb As Double = q * rb / (rb + rs)
            Dim qs As Double = q - qb
            Dim qp As Double = rb / d.Area
            Dim l As Double = d.Lunghezza
            Dim c As Double = Cp(d)
            Dim cs As Double = (0.93 + 0.16 * Math.Sqrt(l / d.Diametro)) * c
            Return (qb + 0.5 * qs) * l / (d.Area * opz.ModuloElastico) + c * qb / (d.Diametro * qp) + cs * qs / (l * qp)
        End Function

    End Class

End Namespace
