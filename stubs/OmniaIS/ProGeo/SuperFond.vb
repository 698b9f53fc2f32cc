' Stand-in for the missing OmniaIS library, written from the way this project calls it.

Imports System.Globalization
Imports System.IO
Imports System.Runtime.Serialization
Imports System.Xml.Linq

Namespace OmniaIS.Geo

    ''' <summary>
    ''' The factor of the soil's inertia (kinematic effect) on the bearing capacity under a seismic
    ''' coefficient kh. Each method has two names, one for each value: Met0/FsSimp none;
    ''' Met1/FsSimpNTC14 Paolucci and Pecker (1997); Met2/FsEurocodice8 Maugeri and Novità (2004).
    ''' </summary>
    Public Enum MCalFondSupFattoriSisma
        Met0 = 0
        FsSimp = 0
        Met1 = 1
        FsSimpNTC14 = 1
        Met2 = 2
        FsEurocodice8 = 2
    End Enum

End Namespace

Namespace OmniaIS.ProGeo

    ''' <summary>
    ''' The file of IS SuperFond: the model, saved as XML under a header that names the program,
    ''' and the import of a beam's loads from DolmenWin.
    ''' </summary>
    Public Class DBSuperFond
        Inherits DBModello(Of ModSuperFond)

        ''' <summary>
        ''' Replaces the load cases with those of a beam of DolmenWin under the load case caso
        ''' ("slu" or "slu_geo") and, when stratigrafia is True, the soil with the beam's
        ''' stratigraphy. The beam is named by id when perNome is 1, else id is its index as text.
        ''' Returns the error, or an empty text; on an error the model is left as it was.
        ''' </summary>
        Public Function ImportaDaDolmenTravata(ByVal id As String, ByVal perNome As Integer, ByVal caso As String, ByVal stratigrafia As Boolean, ByVal dp As EstDatiProgramma) As String
            Try
                Dim t As String()
                If perNome = 1 Then
                    t = DolmenScambio.Leggi(dp, "travata").FirstOrDefault(Function(r) r.Length > 1 AndAlso r(1) = id)
                    If t Is Nothing Then Return "Travata """ & id & """ non trovata in DolmenWin."
                Else
                    Dim n As Integer
                    If Not Integer.TryParse(id, NumberStyles.Integer, CultureInfo.InvariantCulture, n) Then Return "Indice della travata non valido: """ & id & """."
                    t = DolmenScambio.Leggi(dp, "travata").FirstOrDefault(Function(r) r(0) = n.ToString(CultureInfo.InvariantCulture))
                    If t Is Nothing Then Return "Travata di indice " & n & " non trovata in DolmenWin."
                End If
                Dim indice As String = t(0)
                Dim sol As List(Of String()) = DolmenScambio.Leggi(dp, "travata_sol", indice).Where(Function(r) r.Length > 4 AndAlso r(2) = caso).ToList()
                If sol.Count = 0 Then Return "La travata " & indice & " non ha sollecitazioni del caso " & caso & "."
                Dim ctl As CtlStratigrafia = Nothing
                If stratigrafia Then
                    ctl = DolmenScambio.Stratigrafia(dp, If(t.Length > 6, t(6), ""))
                    If ctl.Strati.Count = 0 Then Return "La travata " & indice & " non ha stratigrafia."
                End If
                Dim nuovo As ModSuperFond = CType(ModModello.DaXml(GetType(ModSuperFond), Modello.InXml()), ModSuperFond)
                Dim d As DatiSuperFond = nuovo.Dati
                d.SolNumero = sol.Count
                For i As Integer = 0 To sol.Count - 1
                    d.SolNome(i) = sol(i)(0)
                    d.SolN(i) = DolmenScambio.Num(sol(i)(1))
                    d.SolT(i) = DolmenScambio.Num(sol(i)(3))
                    d.SolM(i) = DolmenScambio.Num(sol(i)(4))
                Next
                If ctl IsNot Nothing Then d.StrCopiaDatiCtl(ctl)
                Modello = nuovo
                Return String.Empty
            Catch ex As Exception
                Return ex.Message
            End Try
        End Function

    End Class

    ''' <summary>
    ''' The bearing capacity of a shallow strip or rectangular foundation by Brinch Hansen's
    ''' formula, drained and undrained, with the sliding check, under the chosen framework: the
    ''' data, the calculation, its report and its drawing.
    ''' </summary>
    <Serializable>
    Public Class ModSuperFond
        Inherits ModModello

        ''' <summary>
        ''' The framework of the checks. Each has two names, one for each value, in the order of
        ''' the buttons: Broms0/SENZA theoretical with no safety factor; BromsD/BRINCH_HANSEN
        ''' D.M. 11/3/1988; Brinch/MEYERHOF EN 1997-1; Del/BOUSSINESQ D.M. 14/1/2008.
        ''' </summary>
        Public Enum ModMetodo
            Broms0 = 0
            SENZA = 0
            BromsD = 1
            BRINCH_HANSEN = 1
            Brinch = 2
            MEYERHOF = 2
            Del = 3
            BOUSSINESQ = 3
        End Enum

        Private ReadOnly m_dati As New DatiSuperFond
        <NonSerialized>
        Private m_opzioni As New ModSuperFondOpzioni

        Public ReadOnly Property Dati As DatiSuperFond
            Get
                Return m_dati
            End Get
        End Property

        ''' <summary>
        ''' The options are global parameters, not data of the file: a model read from a file or
        ''' the clipboard takes the current ones.
        ''' </summary>
        Public ReadOnly Property Opzioni As ModSuperFondOpzioni
            Get
                Return m_opzioni
            End Get
        End Property

        <OnDeserialized>
        Private Sub DopoLettura(ByVal c As StreamingContext)
            m_opzioni = New ModSuperFondOpzioni
        End Sub

#Region "Calcolo"

        ''' <summary>
        ''' The partial factors of a framework: on the unfavourable and favourable actions, on
        ''' tan φ', c', su and the unit weight, on the bearing, sliding and passive resistances;
        ''' and its seismic coefficient.
        ''' </summary>
        Friend Class Coefficienti
            Friend AzSfav, AzFav, Fi, Coe, Su, Gt, Rv, Rh, Re, Kh As Double
        End Class

        ''' <summary>
        ''' Brinch Hansen's factors of one condition (c, q and γ terms) and its result.
        ''' </summary>
        Friend Class Portanza
            Friend Fi, C, Q, Gamma As Double
            Friend N, S, D, I, B, G, Z As Double()
            Friend QLim, RLim, Rd As Double
        End Class

        ''' <summary>
        ''' One load case: the design actions on the bearing plane, the effective area and the
        ''' results of the checks.
        ''' </summary>
        Friend Class Verifica
            Friend Nome As String
            Friend W, U, V, VNd, H, M, E, Bp, Lp As Double
            Friend Drenato, NonDrenato As Portanza
            Friend ScoDrenato, ScoNonDrenato, Ep, EpNonDrenato As Double
        End Class

        Friend Function CoefficientiMetodo() As Coefficienti
            Dim d As DatiSuperFond = m_dati
            Dim c As New Coefficienti With {.AzSfav = 1, .AzFav = 1, .Fi = 1, .Coe = 1, .Su = 1, .Gt = 1, .Rv = 1, .Rh = 1, .Re = 1}
            Select Case d.Metodo
                Case ModMetodo.BRINCH_HANSEN
                    c.Kh = d.NormaDM88SismaKh
                Case ModMetodo.MEYERHOF
                    c.AzSfav = d.NormaEC7GammaAzG
                    c.Fi = d.NormaEC7GammaFi : c.Coe = d.NormaEC7GammaCoe : c.Su = d.NormaEC7GammaSu
                    c.Rv = d.NormaEC7GammaRv : c.Rh = d.NormaEC7GammaRh : c.Re = d.NormaEC7GammaRe
                Case ModMetodo.BOUSSINESQ
                    c.AzSfav = d.NormaNTC08FsAzG1s : c.AzFav = d.NormaNTC08FsAzG1f
                    c.Fi = d.NormaNTC08FsMatFi : c.Coe = d.NormaNTC08FsMatCoe : c.Su = d.NormaNTC08FsMatSu : c.Gt = d.NormaNTC08FsMatGt
                    c.Rv = d.NormaNTC08FsResCPo : c.Rh = d.NormaNTC08FsResSco : c.Re = d.NormaNTC08FsResSco
                    c.Kh = d.NormaNTC08SismaKh
            End Select
            Return c
        End Function

        ''' <summary>
        ''' The checks of load case i. The bearing plane is the base of the blinding (of the
        ''' foundation when the blinding has no height), which is B + 2·Sf wide and L + 2·Sf long.
        ''' The actions are N, T and M at x = SolX0, on the top of the foundation or on the bearing
        ''' plane; the self weight W and its inertia kh·W act at the centre. M is anticlockwise.
        ''' </summary>
        Friend Function Calcola(ByVal i As Integer) As Verifica
            Dim d As DatiSuperFond = m_dati
            Dim c As Coefficienti = CoefficientiMetodo()
            Dim v As New Verifica With {.Nome = d.SolNome(i)}
            Dim hs As Double = d.FonSottofondoAltezza
            Dim bb As Double = d.LarghezzaPiano()
            Dim lb As Double = d.LunghezzaPiano()
            Dim zp As Double = d.QuotaPiano()
            Dim dp As Double = d.Affondamento()
            If d.FonUsaPesoProprio Then v.W = d.FonGamma * (d.FonBase * d.FonLunghezza * d.FonAltezza + bb * lb * hs)
            If d.FalAttiva AndAlso d.FalSottoSpinta AndAlso d.FalZ0 > zp Then v.U = d.FalGw * (d.FalZ0 - zp) * bb * lb
            Dim braccio As Double = If(d.SolApplicaAllaBase, 0, d.FonAltezza + hs)
            Dim n As Double = d.SolN(i) + v.W
            v.VNd = c.AzSfav * n
            v.V = v.VNd - v.U
            ' The inertia of the foundation, at its centre, adds to the horizontal action and to the
            ' moment whatever their sign.
            v.H = c.AzSfav * (Math.Abs(d.SolT(i)) + c.Kh * v.W)
            Dim m0 As Double = d.SolM(i) - d.SolT(i) * braccio - d.SolN(i) * (d.SolX0 - d.FonX0)
            v.M = c.AzSfav * (m0 + If(m0 < 0, -1, 1) * c.Kh * v.W * (hs + d.FonAltezza / 2))
            v.E = If(v.VNd > 0, -v.M / v.VNd, 0)
            v.Bp = bb - 2 * Math.Abs(v.E)
            v.Lp = lb
            If v.VNd <= 0 OrElse v.Bp <= 0 Then Return v
            Dim ap As Double = v.Bp * v.Lp
            Dim k As Double = If(dp <= bb, dp / bb, Math.Atan(dp / bb))
            Dim rap As Double = Math.Min(v.Bp, v.Lp) / Math.Max(v.Bp, v.Lp)
            Dim eta As Double = Math.Abs(d.FonInclinazione)
            Dim beta As Double = Math.Abs(d.TerInclinazione)
            ' The drained checks need a load left after the uplift.
            If (d.TerFi > 0 OrElse d.TerCoe > 0) AndAlso v.V > 0 Then
                Dim fi As Double = Math.Atan(Math.Tan(Rad(d.TerFi)) / c.Fi)
                v.Drenato = Drenata(fi, d.TerCoe / c.Coe, d.TensioneEfficace(zp) / c.Gt, d.PesoEfficaceSottoPiano(v.Bp) / c.Gt, v.V, v.H, ap, Math.Min(v.Bp, v.Lp), rap, k, eta, beta, c.Kh, dp / bb)
                v.Drenato.Rd = v.Drenato.RLim / c.Rv
                Dim vfav As Double = c.AzFav * n - v.U
                v.ScoDrenato = Math.Max(0, vfav) * d.TerRappAttrito * Math.Tan(fi)
                v.Ep = d.SpintaPassiva(fi, d.TerCoe / c.Coe, c.Gt, False)
            End If
            If d.TerSu > 0 Then
                v.NonDrenato = NonDrenata(d.TerSu / c.Su, d.TensioneTotale(zp) / c.Gt, c.AzSfav * n, v.H, ap, rap, k, eta, beta, c.Kh, dp / bb)
                v.NonDrenato.Rd = v.NonDrenato.RLim / c.Rv
                v.ScoNonDrenato = ap * d.TerRappAttrito * d.TerSu / c.Su
                v.EpNonDrenato = d.SpintaPassiva(0, d.TerSu / c.Su, c.Gt, True)
            End If
            Return v
        End Function

        Private Shared Function Rad(ByVal gradi As Double) As Double
            Return gradi * Math.PI / 180
        End Function

        ''' <summary>
        ''' The factors of the soil's inertia (c, q, γ) for kh. Paolucci and Pecker (1997):
        ''' zq = zγ = (1 - kh/tan φ)^0.35, zc = 1 - 0.32·kh. Maugeri and Novità (2004) give theirs
        ''' in charts; the stand-in takes the closed forms of Budhu and Al-Karni (1993) with no
        ''' vertical acceleration: zc = exp(-4.3·kh^(1 + D/B)), zq = exp(-5.3·kh^1.2),
        ''' zγ = exp(-9·kh^1.2).
        ''' </summary>
        Private Function FattoriSisma(ByVal fi As Double, ByVal kh As Double, ByVal db As Double) As Double()
            If kh <= 0 Then Return {1, 1, 1}
            Select Case m_dati.MetodoSisma
                Case Geo.MCalFondSupFattoriSisma.FsSimpNTC14
                    Dim zq As Double = If(fi > 0, Math.Max(0, 1 - kh / Math.Tan(fi)) ^ 0.35, 1)
                    Return {1 - 0.32 * kh, zq, zq}
                Case Geo.MCalFondSupFattoriSisma.FsEurocodice8
                    Return {Math.Exp(-4.3 * kh ^ (1 + db)), Math.Exp(-5.3 * kh ^ 1.2), Math.Exp(-9 * kh ^ 1.2)}
                Case Else
                    Return {1, 1, 1}
            End Select
        End Function

        ''' <summary>
        ''' Drained (Brinch Hansen, 1970): q_lim = c·Nc·sc·dc·ic·bc·gc + q·Nq·sq·dq·iq·bq·gq +
        ''' ½·γ·B'·Nγ·sγ·dγ·iγ·bγ·gγ, each term also times its seismic factor z. Nq =
        ''' e^(π tan φ)·tan²(45° + φ/2), Nc = (Nq - 1)·cot φ, Nγ = 1.5·(Nq - 1)·tan φ; sc = 1 +
        ''' (Nq/Nc)·B'/L', sq = 1 + (B'/L')·sin φ, sγ = 1 - 0.4·B'/L' (not under 0.6); dc = 1 + 0.4·k,
        ''' dq = 1 + 2·tan φ·(1 - sin φ)²·k, dγ = 1, k = D/B or arctan(D/B) past 1; iq = (1 -
        ''' 0.5·H/(V + A'·c·cot φ))^α1, iγ = (1 - (0.7 - η°/450)·H/(V + A'·c·cot φ))^α2, ic = iq -
        ''' (1 - iq)/(Nq - 1); bc = 1 - η°/147, bq = e^(-2·η·tan φ), bγ = e^(-2.7·η·tan φ); gc =
        ''' 1 - β°/147, gq = gγ = (1 - 0.5·tan β)^5. With φ = 0 it is the undrained formula on c.
        ''' </summary>
        Private Function Drenata(ByVal fi As Double, ByVal coe As Double, ByVal q As Double, ByVal gamma As Double, ByVal v As Double, ByVal h As Double,
                                 ByVal ap As Double, ByVal bmin As Double, ByVal rap As Double, ByVal k As Double, ByVal eta As Double, ByVal beta As Double,
                                 ByVal kh As Double, ByVal db As Double) As Portanza
            If fi <= 0 Then Return NonDrenata(coe, q, v, h, ap, rap, k, eta, beta, kh, db)
            Dim p As New Portanza With {.Fi = fi, .C = coe, .Q = q, .Gamma = gamma}
            Dim tf As Double = Math.Tan(fi)
            Dim sf As Double = Math.Sin(fi)
            Dim nq As Double = Math.Exp(Math.PI * tf) * Math.Tan(Math.PI / 4 + fi / 2) ^ 2
            Dim nc As Double = (nq - 1) / tf
            p.N = {nc, nq, 1.5 * (nq - 1) * tf}
            p.S = {1 + nq / nc * rap, 1 + rap * sf, Math.Max(0.6, 1 - 0.4 * rap)}
            Dim dq As Double = 1 + 2 * tf * (1 - sf) ^ 2 * k
            p.D = {1 + 0.4 * k, dq, 1}
            Dim vc As Double = v + ap * coe / tf
            Dim iq As Double = Math.Max(0, 1 - 0.5 * h / vc) ^ m_opzioni.EsponenteIq
            Dim ig As Double = Math.Max(0, 1 - (0.7 - eta / 450) * h / vc) ^ m_opzioni.EsponenteIg
            p.I = {iq - (1 - iq) / (nq - 1), iq, ig}
            Dim bq As Double = Math.Exp(-2 * Rad(eta) * tf)
            p.B = {1 - eta / 147, bq, Math.Exp(-2.7 * Rad(eta) * tf)}
            Dim gq As Double = Math.Max(0, 1 - 0.5 * Math.Tan(Rad(beta))) ^ 5
            p.G = {1 - beta / 147, gq, gq}
            p.Z = FattoriSisma(fi, kh, db)
            Dim termini As Double() = {coe, q, 0.5 * gamma * bmin}
            For j As Integer = 0 To 2
                p.QLim += termini(j) * p.N(j) * p.S(j) * p.D(j) * p.I(j) * p.B(j) * p.G(j) * p.Z(j)
            Next
            p.RLim = p.QLim * ap
            Return p
        End Function

        ''' <summary>
        ''' Undrained: q_lim = (π + 2)·su·sc·dc·ic·bc·gc·zc + q, with sc = 1 + 0.2·B'/L', dc = 1 +
        ''' 0.4·k, ic = 0.5 + 0.5·√(1 - H/(A'·su)), bc = 1 - η°/147, gc = 1 - β°/147; q is the total
        ''' vertical stress at the bearing plane.
        ''' </summary>
        Private Function NonDrenata(ByVal su As Double, ByVal q As Double, ByVal v As Double, ByVal h As Double, ByVal ap As Double, ByVal rap As Double,
                                    ByVal k As Double, ByVal eta As Double, ByVal beta As Double, ByVal kh As Double, ByVal db As Double) As Portanza
            Dim p As New Portanza With {.C = su, .Q = q}
            p.N = {Math.PI + 2, 1, 0}
            p.S = {1 + 0.2 * rap, 1, 1}
            p.D = {1 + 0.4 * k, 1, 1}
            p.I = {0.5 + 0.5 * Math.Sqrt(Math.Max(0, 1 - h / (ap * su))), 1, 1}
            p.B = {1 - eta / 147, 1, 1}
            p.G = {1 - beta / 147, 1, 1}
            p.Z = {FattoriSisma(0, kh, db)(0), 1, 1}
            p.QLim = su * p.N(0) * p.S(0) * p.D(0) * p.I(0) * p.B(0) * p.G(0) * p.Z(0) + q
            p.RLim = p.QLim * ap
            Return p
        End Function

        Private Shared ReadOnly s_metodi As String() = {"Metodo teorico senza alcun coefficiente di sicurezza", "D.M. LL.PP. 11 marzo 1988 (tensioni ammissibili)",
                                                        "EN 1997-1 (coefficienti parziali)", "D.M. 14 gennaio 2008 (NTC 08, coefficienti parziali)"}
        Private Shared ReadOnly s_sisma As String() = {"nessuno", "Paolucci e Pecker (1997)", "Maugeri e Novità (2004)"}

#End Region

#Region "Relazione e disegno"

        Public Overrides Function CreaRelazione(ByVal ind As Model.IndicazioniRelazione) As RelRelazione
            Dim d As DatiSuperFond = m_dati
            Dim u As New UnitaRelazione(ind.UMConvenzioni)
            Dim c As Coefficienti = CoefficientiMetodo()
            Dim rel As New RelRelazione("Capacità portante di una fondazione superficiale", ind)
            rel.Paragrafo("Carico limite di una fondazione superficiale secondo Brinch Hansen, in condizioni drenate e non drenate, e verifica allo scorrimento.")

            rel.Titolo("Terreno", 2)
            rel.Tabella({"Quota p.c. [" & u.L & "]", "β [°]", "φ' [°]", "c' [" & u.P & "]", "su [" & u.P & "]", "γd [" & u.G & "]", "γsat [" & u.G & "]", "G [" & u.P & "]", "tan δ/tan φ'"},
                        {New String() {u.Lun(d.TerZ0), F(d.TerInclinazione), F(d.TerFi), u.Pre(d.TerCoe), u.Pre(d.TerSu), u.Pes(d.TerGd), u.Pes(d.TerGt), u.Pre(d.TerModG), F(d.TerRappAttrito)}})
            rel.Paragrafo(If(d.TerAttivaResLat, "Resistenza passiva del terreno a lato della fondazione per un'altezza massima di " & u.Lun(d.TerAttivaResLatHmax) & " " & u.L & ".",
                             "Resistenza passiva del terreno a lato della fondazione trascurata."))
            rel.Paragrafo(If(d.FalAttiva, "Falda alla quota " & u.Lun(d.FalZ0) & " " & u.L & ", peso di volume dell'acqua " & u.Pes(d.FalGw) & " " & u.G &
                             If(d.FalSottoSpinta, ", sottospinta considerata nelle verifiche drenate.", "."), "Falda assente."))

            rel.Titolo("Fondazione", 2)
            rel.Tabella({"X [" & u.L & "]", "Quota [" & u.L & "]", "α [°]", "B [" & u.L & "]", "L [" & u.L & "]", "H [" & u.L & "]", "Hs [" & u.L & "]", "Sf [" & u.L & "]", "γ [" & u.G & "]"},
                        {New String() {u.Lun(d.FonX0), u.Lun(d.FonZ0), F(d.FonInclinazione), u.Lun(d.FonBase), u.Lun(d.FonLunghezza), u.Lun(d.FonAltezza),
                                       u.Lun(d.FonSottofondoAltezza), u.Lun(d.FonSottofondoFuoriuscita), u.Pes(d.FonGamma)}})
            rel.Paragrafo("Piano di posa alla quota " & u.Lun(d.QuotaPiano()) & " " & u.L & ", largo " & u.Lun(d.LarghezzaPiano()) & " " & u.L & " e lungo " & u.Lun(d.LunghezzaPiano()) & " " & u.L &
                          ", affondamento D = " & u.Lun(d.Affondamento()) & " " & u.L & ". Peso proprio " & If(d.FonUsaPesoProprio, "aggiunto alle azioni.", "non considerato."))
            rel.Immagine(Sub(g, r) DisegnaImmagine(g, r, New Model.IndicazioniDisegno With {.UMConvenzioni = ind.UMConvenzioni}), "Sezione del modello")

            rel.Titolo("Sollecitazioni", 2)
            rel.Tabella({"Condizione", "N [" & u.F & "]", "T [" & u.F & "]", "M [" & u.F & u.L & "]"},
                        Enumerable.Range(0, d.SolNumero).Select(Function(i) New String() {d.SolNome(i), u.[For](d.SolN(i)), u.[For](d.SolT(i)), u.[For](d.SolM(i))}))
            rel.Paragrafo("Sollecitazioni applicate in x = " & u.Lun(d.SolX0) & " " & u.L & If(d.SolApplicaAllaBase, " sul piano di posa", " in testa alla fondazione") & "; momento positivo antiorario.")

            rel.Titolo("Metodo di calcolo", 2)
            rel.Paragrafo("Normativa: " & s_metodi(d.Metodo) & ". Fattore per l'inerzia del terreno: " & s_sisma(d.MetodoSisma) & ". Esponenti dei fattori di inclinazione: iq " &
                          F(m_opzioni.EsponenteIq) & ", iγ " & F(m_opzioni.EsponenteIg) & ".")
            Select Case d.Metodo
                Case ModMetodo.BRINCH_HANSEN
                    rel.Paragrafo("Coefficienti di sicurezza: carico limite " & F(d.NormaDM88FsQlim) & ", scorrimento " & F(d.NormaDM88FsSlit) & "; coefficiente sismico Kh " & F(d.NormaDM88SismaKh) & ".")
                Case ModMetodo.MEYERHOF, ModMetodo.BOUSSINESQ
                    If d.Metodo = ModMetodo.BOUSSINESQ Then rel.Paragrafo("Approccio: " & d.NormaNTC08DescrAppr & ".")
                    rel.Tabella({"γG,sf", "γG,f", "γφ'", "γc'", "γsu", "γγ", "γR,v", "γR,h", "γR,e", "Kh"},
                                {New String() {F(c.AzSfav), F(c.AzFav), F(c.Fi), F(c.Coe), F(c.Su), F(c.Gt), F(c.Rv), F(c.Rh), F(c.Re), F(c.Kh)}})
            End Select

            rel.Titolo("Risultati", 2)
            For i As Integer = 0 To d.SolNumero - 1
                Dim v As Verifica = Calcola(i)
                rel.Titolo(v.Nome, 3)
                rel.Paragrafo("Azioni sul piano di posa: V = " & u.[For](v.V) & " " & u.F & " (peso proprio " & u.[For](v.W) & ", sottospinta " & u.[For](v.U) & "), H = " & u.[For](v.H) & " " & u.F &
                              ", M = " & u.[For](v.M) & " " & u.F & u.L & ", eccentricità e = " & u.Lun(v.E) & " " & u.L & ", B' = " & u.Lun(v.Bp) & " " & u.L & ", L' = " & u.Lun(v.Lp) & " " & u.L & ".")
                If v.VNd <= 0 OrElse v.Bp <= 0 Then
                    rel.Paragrafo("Verifica impossibile: " & If(v.VNd <= 0, "carico verticale nullo o di trazione.", "risultante fuori dalla base (B' <= 0)."))
                    Continue For
                End If
                If v.V <= 0 AndAlso (d.TerFi > 0 OrElse d.TerCoe > 0) Then rel.Paragrafo("Condizioni drenate: la sottospinta supera il carico verticale.")
                RelazionePortanza(rel, u, "Condizioni drenate", v.Drenato, v.V, d)
                RelazionePortanza(rel, u, "Condizioni non drenate", v.NonDrenato, v.VNd, d)
                If v.Drenato IsNot Nothing Then RelazioneScorrimento(rel, u, "drenate", v.ScoDrenato, v.Ep, v.H, c, d)
                If v.NonDrenato IsNot Nothing Then RelazioneScorrimento(rel, u, "non drenate", v.ScoNonDrenato, v.EpNonDrenato, v.H, c, d)
                If v.Drenato IsNot Nothing AndAlso v.Drenato.Fi > 0 Then
                    Dim ir As Double = d.TerModG / (v.Drenato.C + v.Drenato.Q * Math.Tan(v.Drenato.Fi))
                    Dim ircr As Double = 0.5 * Math.Exp((3.3 - 0.45 * v.Bp / v.Lp) / Math.Tan(Math.PI / 4 - v.Drenato.Fi / 2))
                    rel.Paragrafo("Indice di rigidezza (Vesić) Ir = " & F(ir) & ", critico " & F(ircr) & If(ir >= ircr, ": rottura generale.", ": possibile rottura locale o per punzonamento."))
                End If
            Next
            Return rel
        End Function

        Private Shared Function F(ByVal v As Double) As String
            Return v.ToString("0.###")
        End Function

        ''' <summary>
        ''' The table of the factors of one condition and its bearing capacity with the check of
        ''' the framework.
        ''' </summary>
        Private Sub RelazionePortanza(ByVal rel As RelRelazione, ByVal u As UnitaRelazione, ByVal titolo As String, ByVal p As Portanza, ByVal ed As Double, ByVal d As DatiSuperFond)
            If p Is Nothing Then Return
            rel.Paragrafo("Parametri in " & titolo.ToLower() & ": c = " & u.Pre(p.C) & " " & u.P & ", φ = " & F(p.Fi * 180 / Math.PI) & "°, q = " & u.Pre(p.Q) & " " & u.P &
                          If(p.Fi > 0, ", γ = " & u.Pes(p.Gamma) & " " & u.G, "") & ".")
            Dim termini As String() = {"c", "q", "γ"}
            Dim fattori As Double()() = {p.N, p.S, p.D, p.I, p.B, p.G, p.Z}
            rel.Tabella({"Termine", "N", "s", "d", "i", "b", "g", "z"},
                        Enumerable.Range(0, If(p.Fi > 0, 3, 1)).Select(Function(j) {termini(j)}.Concat(fattori.Select(Function(x) x(j).ToString("0.0000"))).ToArray()))
            Dim testo As String = titolo & ": qlim = " & u.Pre(p.QLim) & " " & u.P & ", Qlim = " & u.[For](p.RLim) & " " & u.F
            Select Case d.Metodo
                Case ModMetodo.SENZA
                    testo &= ", FS = " & (p.RLim / ed).ToString("0.00") & "."
                Case ModMetodo.BRINCH_HANSEN
                    Dim fs As Double = p.RLim / ed
                    testo &= ", FS = " & fs.ToString("0.00") & If(fs >= d.NormaDM88FsQlim, ": verificata.", ": NON verificata.")
                Case Else
                    testo &= ", Rd = " & u.[For](p.Rd) & " " & u.F & ", Ed = " & u.[For](ed) & " " & u.F & If(p.Rd >= ed, ": verificata.", ": NON verificata.")
            End Select
            rel.Paragrafo(testo)
        End Sub

        Private Sub RelazioneScorrimento(ByVal rel As RelRelazione, ByVal u As UnitaRelazione, ByVal cond As String, ByVal rs As Double, ByVal ep As Double, ByVal h As Double, ByVal c As Coefficienti, ByVal d As DatiSuperFond)
            Dim testo As String = "Scorrimento in condizioni " & cond & ": resistenza alla base " & u.[For](rs) & " " & u.F & ", resistenza passiva " & u.[For](ep) & " " & u.F & ", H = " & u.[For](h) & " " & u.F
            Select Case d.Metodo
                Case ModMetodo.SENZA, ModMetodo.BRINCH_HANSEN
                    Dim fs As Double = If(h > 0, (rs + ep) / h, Double.PositiveInfinity)
                    testo &= ", FS = " & If(h > 0, fs.ToString("0.00"), "∞")
                    If d.Metodo = ModMetodo.BRINCH_HANSEN Then testo &= If(fs >= d.NormaDM88FsSlit, ": verificata", ": NON verificata")
                Case Else
                    Dim rd As Double = rs / c.Rh + ep / c.Re
                    testo &= ", Rd = " & u.[For](rd) & " " & u.F & If(rd >= h, ": verificata", ": NON verificata")
            End Select
            rel.Paragrafo(testo & ".")
        End Sub

        ''' <summary>
        ''' A vertical section x-z: the soil under the ground line with its slope, the water table,
        ''' the foundation tilted by α on its blinding, the passive zone beside it and the actions
        ''' of the first load case at their point of application.
        ''' </summary>
        Friend Overrides Sub Disegna(ByVal cad As CtrMiniCad, ByVal opz As Model.IndicazioniDisegno)
            Dim d As DatiSuperFond = m_dati
            Dim u As New UnitaRelazione(opz.UMConvenzioni)
            Dim bb As Double = d.LarghezzaPiano()
            Dim zp As Double = d.QuotaPiano()
            Dim lar As Double = Math.Max(2 * bb, 3)
            Dim x0 As Double = d.FonX0
            Dim tb As Double = Math.Tan(Rad(d.TerInclinazione))
            Dim fondo As Double = Math.Min(zp, d.TerZ0) - Math.Max(1.5 * bb, 2)
            cad.Poligono({New G2dPunto(x0 - lar, d.TerZ0 - tb * lar), New G2dPunto(x0 + lar, d.TerZ0 + tb * lar), New G2dPunto(x0 + lar, fondo), New G2dPunto(x0 - lar, fondo)},
                         Color.FromArgb(236, 222, 188), Color.Gray)
            If d.FalAttiva Then
                cad.Linea(New G2dPunto(x0 - lar, d.FalZ0), New G2dPunto(x0 + lar, d.FalZ0), Color.Blue)
                cad.Testo(New G2dPunto(x0 + lar, d.FalZ0), "Falda ", Color.Blue, ContentAlignment.BottomRight)
            End If
            ' The foundation and its blinding turn by α about the centre of the bearing plane.
            Dim a As Double = Rad(d.FonInclinazione)
            Dim ruota As Func(Of Double, Double, G2dPunto) = Function(x, z) New G2dPunto(x0 + x * Math.Cos(a) - z * Math.Sin(a), zp + x * Math.Sin(a) + z * Math.Cos(a))
            Dim hs As Double = d.FonSottofondoAltezza
            If hs > 0 Then cad.Poligono({ruota(-bb / 2, 0), ruota(bb / 2, 0), ruota(bb / 2, hs), ruota(-bb / 2, hs)}, Color.Gainsboro, Color.DimGray)
            Dim b2 As Double = d.FonBase / 2
            Dim top As Double = hs + d.FonAltezza
            cad.Poligono({ruota(-b2, hs), ruota(b2, hs), ruota(b2, top), ruota(-b2, top)}, Color.Silver, Color.Black)
            If d.TerAttivaResLat Then
                Dim h As Double = Math.Min(d.TerAttivaResLatHmax, d.Affondamento())
                If h > 0 Then cad.Poligono({New G2dPunto(x0 + bb / 2, zp), New G2dPunto(x0 + bb / 2 + h, zp), New G2dPunto(x0 + bb / 2, zp + h)}, Color.FromArgb(120, Color.Green), Color.Green)
            End If
            If d.SolNumero > 0 Then
                Dim ps As G2dPunto = ruota(d.SolX0 - x0, If(d.SolApplicaAllaBase, 0, top))
                Dim xs As Double = ps.x
                Dim zs As Double = ps.y
                Dim l As Double = Math.Max(bb / 2, 1)
                cad.Linea(New G2dPunto(xs, zs + l), New G2dPunto(xs, zs), Color.Red)
                cad.Poligono({New G2dPunto(xs - l / 10, zs + l / 5), New G2dPunto(xs + l / 10, zs + l / 5), New G2dPunto(xs, zs)}, Color.Red, Color.Red)
                If d.SolT(0) <> 0 Then
                    Dim s As Double = Math.Sign(d.SolT(0))
                    cad.Linea(New G2dPunto(xs - s * l, zs), New G2dPunto(xs, zs), Color.Red)
                    cad.Poligono({New G2dPunto(xs - s * l / 5, zs - l / 10), New G2dPunto(xs - s * l / 5, zs + l / 10), New G2dPunto(xs, zs)}, Color.Red, Color.Red)
                End If
                cad.Testo(New G2dPunto(xs, zs + l), " " & d.SolNome(0) & ": N = " & u.[For](d.SolN(0)) & ", T = " & u.[For](d.SolT(0)) & " " & u.F & ", M = " & u.[For](d.SolM(0)) & " " & u.F & u.L,
                          Color.Red, ContentAlignment.BottomLeft)
            End If
        End Sub

#End Region

    End Class

    ''' <summary>
    ''' The data of IS SuperFond, in base units (m, kN, kN/m², kN/m³, degrees). The setters refuse
    ''' a value out of its range while ControllaOgniDatoInserito is True.
    ''' </summary>
    <Serializable>
    Public Class DatiSuperFond
        Inherits ModDati

        <Serializable>
        Private Class Sollecitazione
            Friend Nome As String
            Friend N, T, M As Double
        End Class

        Private m_terz0 As Double = 0
        Private m_teri As Double = 0
        Private m_terfi As Double = 30
        Private m_tercoe As Double = 0
        Private m_tersu As Double = 50
        Private m_tergd As Double = 18
        Private m_tergt As Double = 20
        Private m_termodg As Double = 10000
        Private m_terattrito As Double = 1
        Private m_terreslat As Boolean
        Private m_terreslath As Double = 0.5
        Private m_falda As Boolean
        Private m_falz0 As Double = -3
        Private m_falgw As Double = 9.81
        Private m_falsottospinta As Boolean
        Private m_fonx0 As Double = 0
        Private m_fonz0 As Double = -1
        Private m_foni As Double = 0
        Private m_fonb As Double = 2
        Private m_fonl As Double = 2
        Private m_fonh As Double = 0.5
        Private m_fonsa As Double = 0.1
        Private m_fonsf As Double = 0.1
        Private m_fong As Double = 25
        Private m_fonpeso As Boolean
        Private ReadOnly m_sol As New List(Of Sollecitazione) From {New Sollecitazione With {.Nome = "Condizione 1", .N = 500}}
        Private m_solx0 As Double = 0
        Private m_solbase As Boolean
        Private m_metodo As ModSuperFond.ModMetodo = ModSuperFond.ModMetodo.SENZA
        Private m_metodosisma As Geo.MCalFondSupFattoriSisma = Geo.MCalFondSupFattoriSisma.FsSimp
        Private m_dm88qlim As Double = NorDM11mar88.C_4_2_FSQamm
        Private m_dm88slit As Double = NorDM11mar88.D_4_2_RappTrasl
        Private m_dm88kh As Double = 0
        Private m_ec7 As Double() = {1.35, 1, 1, 1, 1.4, 1.1, 1.4}
        Private m_ntc08descr As String = "Approccio 2 (A1+M1+R3)"
        Private m_ntc08 As Double() = {1, 1.3, 1, 1, 1, 1, 2.3, 1.1, 0}

#Region "Terreno e falda"

        ''' <summary>
        ''' The level of the ground at the foundation.
        ''' </summary>
        Public Property TerZ0 As Double
            Get
                Return m_terz0
            End Get
            Set(ByVal v As Double)
                m_terz0 = v
            End Set
        End Property

        ''' <summary>
        ''' The slope β of the ground, in degrees.
        ''' </summary>
        Public Property TerInclinazione As Double
            Get
                Return m_teri
            End Get
            Set(ByVal v As Double)
                Verifica(Math.Abs(v) < 45, "L'inclinazione del piano campagna deve essere compresa tra -45° e 45°.")
                m_teri = v
            End Set
        End Property

        Public Property TerFi As Double
            Get
                Return m_terfi
            End Get
            Set(ByVal v As Double)
                Verifica(v >= 0 AndAlso v < 60, "L'angolo di resistenza al taglio deve essere compreso tra 0° e 60°.")
                m_terfi = v
            End Set
        End Property

        Public Property TerCoe As Double
            Get
                Return m_tercoe
            End Get
            Set(ByVal v As Double)
                Verifica(v >= 0, "La coesione efficace non può essere negativa.")
                m_tercoe = v
            End Set
        End Property

        Public Property TerSu As Double
            Get
                Return m_tersu
            End Get
            Set(ByVal v As Double)
                Verifica(v >= 0, "La resistenza non drenata non può essere negativa.")
                m_tersu = v
            End Set
        End Property

        Public Property TerGd As Double
            Get
                Return m_tergd
            End Get
            Set(ByVal v As Double)
                Verifica(v > 0, "Il peso di volume secco deve essere positivo.")
                m_tergd = v
            End Set
        End Property

        Public Property TerGt As Double
            Get
                Return m_tergt
            End Get
            Set(ByVal v As Double)
                Verifica(v > 0, "Il peso di volume saturo deve essere positivo.")
                m_tergt = v
            End Set
        End Property

        ''' <summary>
        ''' The shear modulus G, for Vesić's rigidity index.
        ''' </summary>
        Public Property TerModG As Double
            Get
                Return m_termodg
            End Get
            Set(ByVal v As Double)
                Verifica(v > 0, "Il modulo di taglio deve essere positivo.")
                m_termodg = v
            End Set
        End Property

        ''' <summary>
        ''' The ratio of the base's friction to the soil's: tan δ = ratio·tan φ', and an adhesion
        ''' of ratio·su in undrained conditions.
        ''' </summary>
        Public Property TerRappAttrito As Double
            Get
                Return m_terattrito
            End Get
            Set(ByVal v As Double)
                Verifica(v >= 0 AndAlso v <= 1, "Il rapporto di attrito alla base deve essere compreso tra 0 e 1.")
                m_terattrito = v
            End Set
        End Property

        ''' <summary>
        ''' True adds to the resistance to sliding the passive resistance of the soil beside the
        ''' foundation, over its embedment up to TerAttivaResLatHmax.
        ''' </summary>
        Public Property TerAttivaResLat As Boolean
            Get
                Return m_terreslat
            End Get
            Set(ByVal v As Boolean)
                m_terreslat = v
            End Set
        End Property

        Public Property TerAttivaResLatHmax As Double
            Get
                Return m_terreslath
            End Get
            Set(ByVal v As Double)
                Verifica(v >= 0, "L'altezza della resistenza passiva non può essere negativa.")
                m_terreslath = v
            End Set
        End Property

        Public Property FalAttiva As Boolean
            Get
                Return m_falda
            End Get
            Set(ByVal v As Boolean)
                m_falda = v
            End Set
        End Property

        Public Property FalZ0 As Double
            Get
                Return m_falz0
            End Get
            Set(ByVal v As Double)
                m_falz0 = v
            End Set
        End Property

        Public Property FalGw As Double
            Get
                Return m_falgw
            End Get
            Set(ByVal v As Double)
                Verifica(v > 0, "Il peso di volume dell'acqua deve essere positivo.")
                m_falgw = v
            End Set
        End Property

        ''' <summary>
        ''' True subtracts the uplift of the water on the bearing plane from the vertical load of
        ''' the drained checks.
        ''' </summary>
        Public Property FalSottoSpinta As Boolean
            Get
                Return m_falsottospinta
            End Get
            Set(ByVal v As Boolean)
                m_falsottospinta = v
            End Set
        End Property

#End Region

#Region "Fondazione"

        Public Property FonX0 As Double
            Get
                Return m_fonx0
            End Get
            Set(ByVal v As Double)
                m_fonx0 = v
            End Set
        End Property

        ''' <summary>
        ''' The level of the base of the foundation, on its blinding.
        ''' </summary>
        Public Property FonZ0 As Double
            Get
                Return m_fonz0
            End Get
            Set(ByVal v As Double)
                m_fonz0 = v
            End Set
        End Property

        ''' <summary>
        ''' The tilt α of the base, in degrees.
        ''' </summary>
        Public Property FonInclinazione As Double
            Get
                Return m_foni
            End Get
            Set(ByVal v As Double)
                Verifica(Math.Abs(v) < 45, "L'inclinazione della base deve essere compresa tra -45° e 45°.")
                m_foni = v
            End Set
        End Property

        Public Property FonBase As Double
            Get
                Return m_fonb
            End Get
            Set(ByVal v As Double)
                Verifica(v > 0, "La base della fondazione deve essere positiva.")
                m_fonb = v
            End Set
        End Property

        Public Property FonLunghezza As Double
            Get
                Return m_fonl
            End Get
            Set(ByVal v As Double)
                Verifica(v > 0, "La lunghezza della fondazione deve essere positiva.")
                m_fonl = v
            End Set
        End Property

        Public Property FonAltezza As Double
            Get
                Return m_fonh
            End Get
            Set(ByVal v As Double)
                Verifica(v > 0, "L'altezza della fondazione deve essere positiva.")
                m_fonh = v
            End Set
        End Property

        Public Property FonSottofondoAltezza As Double
            Get
                Return m_fonsa
            End Get
            Set(ByVal v As Double)
                Verifica(v >= 0, "L'altezza del sottofondo non può essere negativa.")
                m_fonsa = v
            End Set
        End Property

        ''' <summary>
        ''' How far the blinding reaches past the foundation on each side.
        ''' </summary>
        Public Property FonSottofondoFuoriuscita As Double
            Get
                Return m_fonsf
            End Get
            Set(ByVal v As Double)
                Verifica(v >= 0, "La fuoriuscita del sottofondo non può essere negativa.")
                m_fonsf = v
            End Set
        End Property

        Public Property FonGamma As Double
            Get
                Return m_fong
            End Get
            Set(ByVal v As Double)
                Verifica(v >= 0, "Il peso di volume della fondazione non può essere negativo.")
                m_fong = v
            End Set
        End Property

        Public Property FonUsaPesoProprio As Boolean
            Get
                Return m_fonpeso
            End Get
            Set(ByVal v As Boolean)
                m_fonpeso = v
            End Set
        End Property

        ''' <summary>
        ''' The level of the bearing plane, the base of the blinding.
        ''' </summary>
        Friend Function QuotaPiano() As Double
            Return m_fonz0 - m_fonsa
        End Function

        Friend Function LarghezzaPiano() As Double
            Return m_fonb + If(m_fonsa > 0, 2 * m_fonsf, 0)
        End Function

        Friend Function LunghezzaPiano() As Double
            Return m_fonl + If(m_fonsa > 0, 2 * m_fonsf, 0)
        End Function

        ''' <summary>
        ''' The embedment D of the bearing plane under the ground.
        ''' </summary>
        Friend Function Affondamento() As Double
            Return Math.Max(0, m_terz0 - QuotaPiano())
        End Function

#End Region

#Region "Sollecitazioni"

        Public Property SolX0 As Double
            Get
                Return m_solx0
            End Get
            Set(ByVal v As Double)
                m_solx0 = v
            End Set
        End Property

        ''' <summary>
        ''' True: the actions are given on the bearing plane; False: on the top of the foundation.
        ''' </summary>
        Public Property SolApplicaAllaBase As Boolean
            Get
                Return m_solbase
            End Get
            Set(ByVal v As Boolean)
                m_solbase = v
            End Set
        End Property

        Public Property SolNumero As Integer
            Get
                Return m_sol.Count
            End Get
            Set(ByVal n As Integer)
                Verifica(n >= 0, "Il numero delle condizioni di carico non può essere negativo.")
                If n < m_sol.Count Then m_sol.RemoveRange(n, m_sol.Count - n)
                Do While m_sol.Count < n
                    SolAggiungi()
                Loop
            End Set
        End Property

        ''' <summary>
        ''' Adds a load case with the actions of the last one.
        ''' </summary>
        Public Sub SolAggiungi()
            Dim s As New Sollecitazione With {.Nome = "Condizione " & (m_sol.Count + 1)}
            If m_sol.Count > 0 Then
                s.N = m_sol.Last().N
                s.T = m_sol.Last().T
                s.M = m_sol.Last().M
            End If
            m_sol.Add(s)
        End Sub

        Public Sub SolElimina(ByVal i As Integer)
            m_sol.RemoveAt(i)
        End Sub

        Public Property SolNome(ByVal i As Integer) As String
            Get
                Return m_sol(i).Nome
            End Get
            Set(ByVal v As String)
                m_sol(i).Nome = v
            End Set
        End Property

        ''' <summary>
        ''' The vertical action, downwards.
        ''' </summary>
        Public Property SolN(ByVal i As Integer) As Double
            Get
                Return m_sol(i).N
            End Get
            Set(ByVal v As Double)
                Verifica(v >= 0, "Lo sforzo normale non può essere negativo.")
                m_sol(i).N = v
            End Set
        End Property

        ''' <summary>
        ''' The horizontal action, positive towards x.
        ''' </summary>
        Public Property SolT(ByVal i As Integer) As Double
            Get
                Return m_sol(i).T
            End Get
            Set(ByVal v As Double)
                m_sol(i).T = v
            End Set
        End Property

        ''' <summary>
        ''' The moment, anticlockwise.
        ''' </summary>
        Public Property SolM(ByVal i As Integer) As Double
            Get
                Return m_sol(i).M
            End Get
            Set(ByVal v As Double)
                m_sol(i).M = v
            End Set
        End Property

#End Region

#Region "Metodo e normative"

        Public Property Metodo As ModSuperFond.ModMetodo
            Get
                Return m_metodo
            End Get
            Set(ByVal v As ModSuperFond.ModMetodo)
                m_metodo = v
            End Set
        End Property

        Public Property MetodoSisma As Geo.MCalFondSupFattoriSisma
            Get
                Return m_metodosisma
            End Get
            Set(ByVal v As Geo.MCalFondSupFattoriSisma)
                m_metodosisma = v
            End Set
        End Property

        Private Sub Coefficiente(ByRef campo As Double, ByVal v As Double)
            Verifica(v >= 1, "Il coefficiente non può essere minore di 1.")
            campo = v
        End Sub

        Private Sub Sismico(ByRef campo As Double, ByVal v As Double)
            Verifica(v >= 0 AndAlso v < 1, "Il coefficiente sismico deve essere compreso tra 0 e 1.")
            campo = v
        End Sub

        Public Property NormaDM88FsQlim As Double
            Get
                Return m_dm88qlim
            End Get
            Set(ByVal v As Double)
                Coefficiente(m_dm88qlim, v)
            End Set
        End Property

        Public Property NormaDM88FsSlit As Double
            Get
                Return m_dm88slit
            End Get
            Set(ByVal v As Double)
                Coefficiente(m_dm88slit, v)
            End Set
        End Property

        Public Property NormaDM88SismaKh As Double
            Get
                Return m_dm88kh
            End Get
            Set(ByVal v As Double)
                Sismico(m_dm88kh, v)
            End Set
        End Property

        Public Property NormaEC7GammaAzG As Double
            Get
                Return m_ec7(0)
            End Get
            Set(ByVal v As Double)
                Coefficiente(m_ec7(0), v)
            End Set
        End Property

        Public Property NormaEC7GammaFi As Double
            Get
                Return m_ec7(1)
            End Get
            Set(ByVal v As Double)
                Coefficiente(m_ec7(1), v)
            End Set
        End Property

        Public Property NormaEC7GammaCoe As Double
            Get
                Return m_ec7(2)
            End Get
            Set(ByVal v As Double)
                Coefficiente(m_ec7(2), v)
            End Set
        End Property

        Public Property NormaEC7GammaSu As Double
            Get
                Return m_ec7(3)
            End Get
            Set(ByVal v As Double)
                Coefficiente(m_ec7(3), v)
            End Set
        End Property

        Public Property NormaEC7GammaRv As Double
            Get
                Return m_ec7(4)
            End Get
            Set(ByVal v As Double)
                Coefficiente(m_ec7(4), v)
            End Set
        End Property

        Public Property NormaEC7GammaRh As Double
            Get
                Return m_ec7(5)
            End Get
            Set(ByVal v As Double)
                Coefficiente(m_ec7(5), v)
            End Set
        End Property

        Public Property NormaEC7GammaRe As Double
            Get
                Return m_ec7(6)
            End Get
            Set(ByVal v As Double)
                Coefficiente(m_ec7(6), v)
            End Set
        End Property

        Public Property NormaNTC08DescrAppr As String
            Get
                Return m_ntc08descr
            End Get
            Set(ByVal v As String)
                m_ntc08descr = v
            End Set
        End Property

        Public Property NormaNTC08FsAzG1f As Double
            Get
                Return m_ntc08(0)
            End Get
            Set(ByVal v As Double)
                Coefficiente(m_ntc08(0), v)
            End Set
        End Property

        Public Property NormaNTC08FsAzG1s As Double
            Get
                Return m_ntc08(1)
            End Get
            Set(ByVal v As Double)
                Coefficiente(m_ntc08(1), v)
            End Set
        End Property

        Public Property NormaNTC08FsMatFi As Double
            Get
                Return m_ntc08(2)
            End Get
            Set(ByVal v As Double)
                Coefficiente(m_ntc08(2), v)
            End Set
        End Property

        Public Property NormaNTC08FsMatCoe As Double
            Get
                Return m_ntc08(3)
            End Get
            Set(ByVal v As Double)
                Coefficiente(m_ntc08(3), v)
            End Set
        End Property

        Public Property NormaNTC08FsMatSu As Double
            Get
                Return m_ntc08(4)
            End Get
            Set(ByVal v As Double)
                Coefficiente(m_ntc08(4), v)
            End Set
        End Property

        Public Property NormaNTC08FsMatGt As Double
            Get
                Return m_ntc08(5)
            End Get
            Set(ByVal v As Double)
                Coefficiente(m_ntc08(5), v)
            End Set
        End Property

        Public Property NormaNTC08FsResCPo As Double
            Get
                Return m_ntc08(6)
            End Get
            Set(ByVal v As Double)
                Coefficiente(m_ntc08(6), v)
            End Set
        End Property

        Public Property NormaNTC08FsResSco As Double
            Get
                Return m_ntc08(7)
            End Get
            Set(ByVal v As Double)
                Coefficiente(m_ntc08(7), v)
            End Set
        End Property

        Public Property NormaNTC08SismaKh As Double
            Get
                Return m_ntc08(8)
            End Get
            Set(ByVal v As Double)
                Sismico(m_ntc08(8), v)
            End Set
        End Property

        ''' <summary>
        ''' The coefficients of D.M. 11/3/1988 for allowable stresses, with the seismic
        ''' coefficient C of the zone (D.M. 16/1/1996).
        ''' </summary>
        Public Sub DatiDM88ImpostaTA(ByVal zona As NorDM16gen96.ZonaSismica)
            m_dm88qlim = NorDM11mar88.C_4_2_FSQamm
            m_dm88slit = NorDM11mar88.D_4_2_RappTrasl
            m_dm88kh = NorDM16gen96.CoeffIntSismica(NorDM16gen96.GradoDiSismicita(zona))
        End Sub

        ''' <summary>
        ''' The partial factors of NTC 08 for a combination: column of table 6.2.I (none with the
        ''' seismic action, whose G1 factors are 1), of table 6.2.II and of table 6.4.I; kh of
        ''' §7.11.3.5.2 with the seismic action, else 0.
        ''' </summary>
        Private Sub ImpostaNTC08(ByVal descr As String, ByVal a As NorNTC14gen08.TipoSLU?, ByVal m As NorNTC14gen08.ColonnaMateriale, ByVal r As NorNTC14gen08.ColonnaResistenza, ByVal kh As Double)
            m_ntc08descr = descr & If(a.HasValue, "", " - sisma")
            m_ntc08(0) = If(a.HasValue, NorNTC14gen08.TabCap6p2pI.GammaG1(NorNTC14gen08.TipoEffetto.Favorevole, a.Value), 1)
            m_ntc08(1) = If(a.HasValue, NorNTC14gen08.TabCap6p2pI.GammaG1(NorNTC14gen08.TipoEffetto.Sfavorevole, a.Value), 1)
            m_ntc08(2) = NorNTC14gen08.TabCap6p2pII.GammaFi(m)
            m_ntc08(3) = NorNTC14gen08.TabCap6p2pII.GammaCoe(m)
            m_ntc08(4) = NorNTC14gen08.TabCap6p2pII.GammaSu(m)
            m_ntc08(5) = NorNTC14gen08.TabCap6p2pII.GammaGt(m)
            m_ntc08(6) = NorNTC14gen08.TabCap6p4pI.GammaCapPor(r)
            m_ntc08(7) = NorNTC14gen08.TabCap6p4pI.GammaSco(r)
            m_ntc08(8) = kh
        End Sub

        Private Const Appr1Comb1 As String = "Approccio 1 - Combinazione 1 (A1+M1+R1)"
        Private Const Appr1Comb2 As String = "Approccio 1 - Combinazione 2 (A2+M2+R2)"
        Private Const Appr2 As String = "Approccio 2 (A1+M1+R3)"

        Public Sub DatiNTC08ImpostaSluAppr1Comb1()
            ImpostaNTC08(Appr1Comb1, NorNTC14gen08.TipoSLU.R1, NorNTC14gen08.ColonnaMateriale.M1, NorNTC14gen08.ColonnaResistenza.R1, 0)
        End Sub

        Public Sub DatiNTC08ImpostaSluAppr1Comb2()
            ImpostaNTC08(Appr1Comb2, NorNTC14gen08.TipoSLU.R2, NorNTC14gen08.ColonnaMateriale.M2, NorNTC14gen08.ColonnaResistenza.R2, 0)
        End Sub

        Public Sub DatiNTC08ImpostaSluAppr2()
            ImpostaNTC08(Appr2, NorNTC14gen08.TipoSLU.R1, NorNTC14gen08.ColonnaMateriale.M1, NorNTC14gen08.ColonnaResistenza.R3, 0)
        End Sub

        ''' <summary>
        ''' With the seismic action: ag in g.
        ''' </summary>
        Public Sub DatiNTC08ImpostaSluSismaAppr1Comb1(ByVal ct As NorNTC14gen08.CategoriaTopografica, ByVal cs As NorNTC14gen08.CategoriaSottosuolo, ByVal fo As Double, ByVal ag As Double)
            ImpostaNTC08(Appr1Comb1, Nothing, NorNTC14gen08.ColonnaMateriale.M1, NorNTC14gen08.ColonnaResistenza.R1, NorNTC14gen08.CoeffKhPendiiCap7p11p3p5p2(ct, cs, fo, ag))
        End Sub

        Public Sub DatiNTC08ImpostaSluSismaAppr1Comb2(ByVal ct As NorNTC14gen08.CategoriaTopografica, ByVal cs As NorNTC14gen08.CategoriaSottosuolo, ByVal fo As Double, ByVal ag As Double)
            ImpostaNTC08(Appr1Comb2, Nothing, NorNTC14gen08.ColonnaMateriale.M2, NorNTC14gen08.ColonnaResistenza.R2, NorNTC14gen08.CoeffKhPendiiCap7p11p3p5p2(ct, cs, fo, ag))
        End Sub

        Public Sub DatiNTC08ImpostaSluSismaAppr2(ByVal ct As NorNTC14gen08.CategoriaTopografica, ByVal cs As NorNTC14gen08.CategoriaSottosuolo, ByVal fo As Double, ByVal ag As Double)
            ImpostaNTC08(Appr2, Nothing, NorNTC14gen08.ColonnaMateriale.M1, NorNTC14gen08.ColonnaResistenza.R3, NorNTC14gen08.CoeffKhPendiiCap7p11p3p5p2(ct, cs, fo, ag))
        End Sub

#End Region

#Region "Tensioni e stratigrafia"

        ''' <summary>
        ''' The vertical stress at level z under the ground: dry unit weight above the water table,
        ''' saturated under it, less the pore pressure when efficace is True.
        ''' </summary>
        Private Function Tensione(ByVal z As Double, ByVal efficace As Boolean) As Double
            If z >= m_terz0 Then Return 0
            Dim zw As Double = If(m_falda, Math.Min(Math.Max(m_falz0, z), m_terz0), z)
            Dim s As Double = m_tergd * (m_terz0 - zw) + m_tergt * (zw - z)
            If efficace Then s -= m_falgw * (zw - z)
            Return s
        End Function

        Friend Function TensioneEfficace(ByVal z As Double) As Double
            Return Tensione(z, True)
        End Function

        Friend Function TensioneTotale(ByVal z As Double) As Double
            Return Tensione(z, False)
        End Function

        ''' <summary>
        ''' The effective unit weight under the bearing plane for a width b: submerged with the
        ''' water at or above the plane, dry with it deeper than b under it, in proportion between.
        ''' </summary>
        Friend Function PesoEfficaceSottoPiano(ByVal b As Double) As Double
            If Not m_falda Then Return m_tergd
            Dim sommerso As Double = m_tergt - m_falgw
            Dim dw As Double = QuotaPiano() - m_falz0
            If dw <= 0 Then Return sommerso
            If dw >= b Then Return m_tergd
            Return sommerso + dw / b * (m_tergd - sommerso)
        End Function

        ''' <summary>
        ''' The passive resistance of the soil beside the foundation over h = min(Hmax, D) above
        ''' the bearing plane, on the length of the plane (Rankine): Kp·∫σ'v + 2·c·h·√Kp, or, in
        ''' undrained conditions, ∫σv + 2·su·h. The unit weights are divided by gt.
        ''' </summary>
        Friend Function SpintaPassiva(ByVal fi As Double, ByVal c As Double, ByVal gt As Double, ByVal nonDrenata As Boolean) As Double
            If Not m_terreslat Then Return 0
            Dim h As Double = Math.Min(m_terreslath, Affondamento())
            If h <= 0 Then Return 0
            Dim z1 As Double = QuotaPiano()
            Dim z2 As Double = z1 + h
            ' The stress is linear but for a kink at the water table: the integral is exact on
            ' the two pieces.
            Dim punti As New List(Of Double) From {z1, z2}
            If m_falda AndAlso m_falz0 > z1 AndAlso m_falz0 < z2 Then punti.Insert(1, m_falz0)
            Dim integrale As Double = 0
            For j As Integer = 0 To punti.Count - 2
                integrale += (Tensione(punti(j), Not nonDrenata) + Tensione(punti(j + 1), Not nonDrenata)) / 2 * (punti(j + 1) - punti(j))
            Next
            integrale /= gt
            Dim kp As Double = If(nonDrenata, 1, Math.Tan(Math.PI / 4 + fi / 2) ^ 2)
            Return (kp * integrale + 2 * c * h * Math.Sqrt(kp)) * LunghezzaPiano()
        End Function

        ''' <summary>
        ''' Takes the soil from a stratigraphy of the archive (levels in cm): the ground level is
        ''' the top of its first layer, the soil's values are those of the layer that holds the
        ''' bearing plane, or of the lowest layer when none does.
        ''' </summary>
        Public Sub StrCopiaDatiCtl(ByVal c As CtlStratigrafia)
            If c.Strati.Count = 0 Then Throw New ArgumentException("La stratigrafia " & c.Nome & " non ha strati.")
            Dim zp As Double = QuotaPiano()
            Dim s As CtlStrato = c.Strati.FirstOrDefault(Function(x) x.Z0 >= zp AndAlso x.Z1 < zp)
            If s Is Nothing Then s = c.Strati.OrderBy(Function(x) x.Z1).First()
            Dim z0 As Double = c.Strati.Max(Function(x) x.Z0)
            TerGd = s.Gd
            TerGt = s.Gt
            TerCoe = s.Coe
            TerFi = s.Fi
            TerSu = s.Su
            m_terz0 = z0
        End Sub

        ''' <summary>
        ''' The soil as a stratigraphy of one layer, from the ground down to 2·B under the bearing
        ''' plane (levels in m).
        ''' </summary>
        Public Function StrCopiaDatiCtl() As CtlStratigrafia
            Dim c As New CtlStratigrafia With {.Nome = "Terreno di fondazione"}
            c.Strati.Add(New CtlStrato With {.Nome = "Terreno di fondazione", .Z0 = m_terz0, .Z1 = QuotaPiano() - 2 * LarghezzaPiano(),
                                             .Gd = m_tergd, .Gt = m_tergt, .Coe = m_tercoe, .Fi = m_terfi, .Su = m_tersu})
            Return c
        End Function

#End Region

    End Class

    ''' <summary>
    ''' The options of IS SuperFond: the exponents of Brinch Hansen's load-inclination factors iq
    ''' and iγ, which Hansen gives between 2 and 5.
    ''' </summary>
    <Serializable>
    Public Class ModSuperFondOpzioni
        Inherits ModOpzioni

        Friend EsponenteIq As Double
        Friend EsponenteIg As Double

        Friend Sub New()
            Leggi(Salvati(CreaParametriDefault()))
        End Sub

        Public Shared Function CreaParametriDefault() As PrmParametri
            Dim p As New PrmParametri("Opzioni IS SuperFond")
            Dim c As PrmParCartella = p.AggiungiRamo("Capacità portante").AggiungiCartella("Fattori di inclinazione del carico")
            c.AggiungiParDoubleConvalidaMinMax(0, "Esponente del fattore iq di Brinch Hansen.", UMis.Dimensione.Adimensionale, 5, 2, 5)
            c.AggiungiParDoubleConvalidaMinMax(1, "Esponente del fattore iγ di Brinch Hansen.", UMis.Dimensione.Adimensionale, 5, 2, 5)
            Return p
        End Function

        Protected Overrides Sub Leggi(ByVal p As PrmParametri)
            EsponenteIq = p.ParDouble(0)
            EsponenteIg = p.ParDouble(1)
        End Sub

    End Class

End Namespace
