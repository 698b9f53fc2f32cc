' Stand-in for the missing OmniaIS library, written from the way this project calls it.

Imports System.Runtime.Serialization

Namespace OmniaIS.ProGeo

    ''' <summary>
    ''' The axial bearing capacity of a single pile in layered soil, checked for each load case:
    ''' the data, the calculation, its report and its drawing.
    ''' For each case: the parameters of the layers divided by the soil factors (when used); the
    ''' base and shaft resistances Rb, Rs of each test vertical (GeoPalo); Rk = min(Rmean/ξ3,
    ''' Rmin/ξ4) with ξ from the row of the largest number of verticals not above those there are
    ''' (when used, else 1), split between base and shaft as the governing vertical; the design
    ''' resistances Rc,d = Rb,k/γb + Rs,k/γs in compression and Rt,d = Rs,k/γst in tension, with
    ''' the factors of the pile type (when used). Each load N is an axial force of the structure,
    ''' positive in compression; the weight W of the pile, when added, enters with γG1 unfavourable
    ''' in compression and favourable in tension: Ed = N + γG1·W or |N| - γG1·W. The safety factor
    ''' is Rd/Ed, and the check passes when it is at least 1. The settlement under N + W
    ''' (GeoPalo.Cedimento, on the mean vertical) passes when it is not above the case's limit.
    ''' γt and the factors of G2 and Q are kept and reported: the loads are given as they act.
    ''' </summary>
    <Serializable>
    Public Class ModPortaPal
        Inherits ModModello

        <Flags>
        Public Enum ModTipoVerifica
            Nessuna = 0
            CapPortMAX = 1
            CedAmmMax = 2
        End Enum

        Private ReadOnly m_dati As New ModPortaPalDati
        <NonSerialized>
        Private m_opzioni As New ModPortaPalOpzioni

        Public ReadOnly Property Dati As ModPortaPalDati
            Get
                Return m_dati
            End Get
        End Property

        ''' <summary>
        ''' The options are global parameters, not data of the file.
        ''' </summary>
        Public ReadOnly Property Opzioni As ModPortaPalOpzioni
            Get
                Return m_opzioni
            End Get
        End Property

        <OnDeserialized>
        Private Sub DopoLettura(ByVal c As StreamingContext)
            m_opzioni = New ModPortaPalOpzioni
        End Sub

        ''' <summary>
        ''' The results of the data as they are now.
        ''' </summary>
        Public ReadOnly Property Risultati As ModPortaPalRisultati
            Get
                Return New ModPortaPalRisultati(Me)
            End Get
        End Property

        Friend Function OpzioniCalcolo() As GeoPalo.OpzCalcolo
            Dim o As New GeoPalo.OpzCalcolo
            m_opzioni.DatiImpostaOpzioni(o)
            Return o
        End Function

#Region "Calcolo"

        ''' <summary>
        ''' A load and its check.
        ''' </summary>
        Friend Class RisCarico
            Friend Nome As String
            Friend N, Ed, Fs, Cedimento As Double
        End Class

        ''' <summary>
        ''' The calculation of a case.
        ''' </summary>
        Friend Class RisCaso
            Friend Rb, Rs As Double()
            Friend RbMed, RsMed, Xi3, Xi4, Rbk, Rsk, Gb, Gs, Gst, Rcd, Rtd, W, G1Fav, G1Sfa As Double
            Friend ReadOnly Carichi As New List(Of RisCarico)
            Friend CapOk, CedOk As Boolean

            Friend ReadOnly Property FsMin As Double
                Get
                    Return If(Carichi.Count = 0, Double.PositiveInfinity, Carichi.Min(Function(c) c.Fs))
                End Get
            End Property

            Friend ReadOnly Property CedimentoMax As Double
                Get
                    Return If(Carichi.Count = 0, 0, Carichi.Max(Function(c) c.Cedimento))
                End Get
            End Property
        End Class

        Friend Function Calcola(ByVal ic As Integer) As RisCaso
            Dim c As ModPortaPalDati.Caso = m_dati.Casi(ic)
            Dim opz As GeoPalo.OpzCalcolo = OpzioniCalcolo()
            Dim d As GeoDatiPalo = m_dati.DatiPaloCopia()
            If c.UsaTer Then d = d.ConFattori(c.GFi, c.GCoe, c.GSu, c.GQu, c.GGam)
            Dim r As New RisCaso
            Dim nv As Integer = d.NumeroVerticali
            Dim vert As Integer() = If(d.Spt.Count + d.Cpt.Count = 0, {-1}, Enumerable.Range(0, nv).ToArray())
            r.Rb = vert.Select(Function(v) GeoPalo.QbTotale(d, v)).ToArray()
            r.Rs = vert.Select(Function(v) GeoPalo.QsTotale(d, opz, v)).ToArray()
            r.RbMed = r.Rb.Average()
            r.RsMed = r.Rs.Average()
            Dim imin As Integer = 0
            For k As Integer = 1 To vert.Length - 1
                If r.Rb(k) + r.Rs(k) < r.Rb(imin) + r.Rs(imin) Then imin = k
            Next
            r.Xi3 = 1
            r.Xi4 = 1
            If c.UsaPro AndAlso c.Xi.Count > 0 Then
                Dim ord = c.Xi.OrderBy(Function(x) x.N).ToList()
                Dim riga As ModPortaPalDati.CoppiaXi = ord.LastOrDefault(Function(x) x.N <= nv)
                If riga Is Nothing Then riga = ord(0)
                r.Xi3 = riga.Med
                r.Xi4 = riga.Min
            End If
            If (r.RbMed + r.RsMed) / r.Xi3 <= (r.Rb(imin) + r.Rs(imin)) / r.Xi4 Then
                r.Rbk = r.RbMed / r.Xi3
                r.Rsk = r.RsMed / r.Xi3
            Else
                r.Rbk = r.Rb(imin) / r.Xi4
                r.Rsk = r.Rs(imin) / r.Xi4
            End If
            Dim t As Integer = CInt(d.Tipo)
            r.Gb = If(c.UsaPal, c.GB(t), 1)
            r.Gs = If(c.UsaPal, c.GS(t), 1)
            r.Gst = If(c.UsaPal, c.GSt(t), 1)
            r.Rcd = r.Rbk / r.Gb + r.Rsk / r.Gs
            r.Rtd = r.Rsk / r.Gst
            r.W = If(c.PesoProprio, opz.PesoPalo * d.Area * d.Lunghezza, 0)
            r.G1Fav = If(c.UsaAzi, c.G1Fav, 1)
            r.G1Sfa = If(c.UsaAzi, c.G1Sfa, 1)
            Dim dn As GeoDatiPalo = m_dati.DatiPaloCopia()
            Dim rbn As Double = Enumerable.Range(0, vert.Length).Average(Function(k) GeoPalo.QbTotale(dn, vert(k)))
            Dim rsn As Double = Enumerable.Range(0, vert.Length).Average(Function(k) GeoPalo.QsTotale(dn, opz, vert(k)))
            For Each x In c.Carichi
                Dim rc As New RisCarico With {.Nome = x.Nome, .N = x.N}
                If x.N >= 0 Then
                    rc.Ed = x.N + r.G1Sfa * r.W
                    rc.Fs = If(rc.Ed > 0, r.Rcd / rc.Ed, Double.PositiveInfinity)
                    rc.Cedimento = GeoPalo.Cedimento(dn, opz, x.N + r.W, rbn, rsn)
                Else
                    rc.Ed = -x.N - r.G1Fav * r.W
                    rc.Fs = If(rc.Ed > 0, r.Rtd / rc.Ed, Double.PositiveInfinity)
                End If
                r.Carichi.Add(rc)
            Next
            r.CapOk = (c.Verifiche And ModTipoVerifica.CapPortMAX) = 0 OrElse r.FsMin >= 1
            r.CedOk = (c.Verifiche And ModTipoVerifica.CedAmmMax) = 0 OrElse r.CedimentoMax <= c.CedimentoMax
            Return r
        End Function

        ''' <summary>
        ''' True when every check of the case (-1: of every case) passes.
        ''' </summary>
        Friend Function Verificato(ByVal ic As Integer) As Boolean
            For k As Integer = 0 To m_dati.CasNumero - 1
                If ic >= 0 AndAlso k <> ic Then Continue For
                Dim r As RisCaso = Calcola(k)
                If Not r.CapOk OrElse Not r.CedOk Then Return False
            Next
            Return True
        End Function

#End Region

#Region "Proposte"

        ''' <summary>
        ''' Tries the values from min to max by passo, in order, and keeps the first that passes the
        ''' checks of the case (-1: of every case); with none, puts back the value there was and
        ''' throws.
        ''' </summary>
        Private Sub Proponi(ByVal ic As Integer, ByVal min As Double, ByVal max As Double, ByVal passo As Double, ByVal leggi As Func(Of Double), ByVal scrivi As Action(Of Double), ByVal nome As String)
            If passo <= 0 OrElse min <= 0 OrElse max < min Then Throw New ArgumentException("L'intervallo di ricerca della " & nome & " non è valido.")
            Dim vecchio As Double = leggi()
            Dim n As Integer = CInt(Math.Floor((max - min) / passo + 0.000000001))
            For k As Integer = 0 To n
                scrivi(min + k * passo)
                If Verificato(ic) Then Return
            Next
            scrivi(vecchio)
            Throw New InvalidOperationException("Nessuna " & nome & " dell'intervallo soddisfa le verifiche.")
        End Sub

        Public Sub ProponiLunghezza(ByVal min As Double, ByVal max As Double, ByVal passo As Double)
            ProponiLunghezza(-1, min, max, passo)
        End Sub

        Public Sub ProponiLunghezza(ByVal caso As Integer, ByVal min As Double, ByVal max As Double, ByVal passo As Double)
            Proponi(caso, min, max, passo, Function() m_dati.PalLunghezza, Sub(v) m_dati.PalLunghezza = v, "lunghezza")
        End Sub

        Public Sub ProponiDiametro(ByVal min As Double, ByVal max As Double, ByVal passo As Double)
            ProponiDiametro(-1, min, max, passo)
        End Sub

        Public Sub ProponiDiametro(ByVal caso As Integer, ByVal min As Double, ByVal max As Double, ByVal passo As Double)
            Proponi(caso, min, max, passo, Function() m_dati.PalDiametro, Sub(v) m_dati.PalDiametro = v, "diametro")
        End Sub

        ''' <summary>
        ''' Sets the methods of every layer to those that suit its class and the tests there are,
        ''' combined by the step of caution; soloMigliore keeps only the most suited. A layer that
        ''' lacks the parameter its methods need is told to err.
        ''' </summary>
        Public Sub ProponiMetodiCalcolo(ByVal scala As Util.Scala5Valori, ByVal soloMigliore As Boolean, ByVal err As IErrAscoltatore)
            Dim d As GeoDatiPalo = m_dati.DatiPaloCopia()
            For i As Integer = 0 To d.Strati.Count - 1
                Dim s As GeoStratoPalo = d.Strati(i)
                Dim qb As List(Of Geo.MCalPaloQb) = GeoPalo.MetodiQbAdatti(s, d)
                Dim qs As List(Of Geo.MCalPaloQs) = GeoPalo.MetodiQsAdatti(s, d)
                Dim mb As New GeoPaloInsMetQb
                mb.Imposta(If(soloMigliore, qb.Take(1), qb), scala)
                Dim ms As New GeoPaloInsMetQs
                ms.Imposta(If(soloMigliore, qs.Take(1), qs), scala)
                m_dati.QbCopiaDati(i, mb)
                m_dati.QsCopiaDati(i, ms)
                If s.Tipo = Geo.TipoTerreno.Roccia AndAlso s.Qu <= 0 Then err.Errore(s.Nome & ": resistenza a compressione nulla.", OmniaIS.Err.LivelloErrore.Errore)
                If s.Granulare AndAlso s.Fi <= 0 Then err.Errore(s.Nome & ": angolo di resistenza al taglio nullo.", OmniaIS.Err.LivelloErrore.Errore)
                If s.Coesivo AndAlso s.Su <= 0 Then err.Errore(s.Nome & ": resistenza al taglio non drenata nulla.", OmniaIS.Err.LivelloErrore.Errore)
            Next
        End Sub

#End Region

#Region "Relazione"

        Private Shared ReadOnly s_tipi As String() = {"infisso", "trivellato", "ad elica continua", "micropalo"}

        Private Shared Function Num(ByVal v As Double) As String
            Return If(Double.IsInfinity(v), "∞", v.ToString("0.00"))
        End Function

        Public Overrides Function CreaRelazione(ByVal ind As Model.IndicazioniRelazione) As RelRelazione
            Dim d As ModPortaPalDati = m_dati
            Dim u As New UnitaRelazione(ind.UMConvenzioni)
            Dim g As GeoDatiPalo = d.DatiPaloCopia()
            Dim opz As GeoPalo.OpzCalcolo = OpzioniCalcolo()
            Dim rel As New RelRelazione("Capacità portante di un palo singolo", ind)
            rel.Paragrafo("Calcolo della capacità portante assiale di un palo singolo in stratigrafia eterogenea, con le verifiche di ogni caso di carico.")

            rel.Titolo("Palo", 2)
            rel.Paragrafo(String.Format("Palo {0}: quota della testa {1} {5}, lunghezza {2} {5}, diametro {3} {5}, inclinazione {4}°, quota della punta {6} {5}.",
                                        s_tipi(CInt(d.PalTipologia)), u.Lun(d.PalP0.y), u.Lun(d.PalLunghezza), u.Lun(d.PalDiametro), d.PalInclinazione.ToString("0.0"), u.L, u.Lun(g.QuotaPunta)))

            rel.Titolo("Stratigrafia", 2)
            rel.Tabella({"Strato", "Tipo", "Z ini. [" & u.L & "]", "Z fin. [" & u.L & "]", "gd [" & u.G & "]", "gt [" & u.G & "]", "c' [" & u.P & "]", "fi [°]", "su [" & u.P & "]", "qu [" & u.P & "]"},
                        g.Strati.Select(Function(s) New String() {s.Nome, s.Classe(), u.Lun(s.Z0), u.Lun(s.Z1), u.Pes(s.Gd), u.Pes(s.Gt), u.Pre(s.Coe), s.Fi.ToString("0.0"), u.Pre(s.Su), u.Pre(s.Qu)}))
            GeoFalda.Relazione(rel, u, g.Falde)
            For Each p In g.Spt
                rel.Paragrafo("Prova SPT " & p.Nome & ":")
                rel.Tabella({"Quota [" & u.L & "]", "Nspt"}, p.Z.Select(Function(z, k) New String() {u.Lun(z), p.V(k).ToString("0")}))
            Next
            For Each p In g.Cpt
                rel.Paragrafo("Prova CPT " & p.Nome & ":")
                rel.Tabella({"Quota [" & u.L & "]", "qc [" & u.P & "]"}, p.Z.Select(Function(z, k) New String() {u.Lun(z), u.Pre(p.V(k))}))
            Next
            rel.Immagine(Sub(gr, r) DisegnaImmagine(gr, r, New ModPortaPalIndicazioniDisegno With {.UMConvenzioni = ind.UMConvenzioni, .IndiceCaso = -1}), "Sezione del palo e del terreno")

            rel.Titolo("Metodi di calcolo", 2)
            rel.Tabella({"Strato", "Portata di base (qb)", "Portata laterale (fs)", "Combinazione"},
                        g.Strati.Select(Function(s) New String() {s.Nome, s.MetQb.Nomi(), s.MetQs.Nomi(), s.MetQb.Scala.ToString() & " / " & s.MetQs.Scala.ToString()}))
            rel.Paragrafo(String.Format("Concio massimo lungo il fusto {0} {1}; peso di volume del palo {2} {3}; modulo elastico del palo {4} MPa.",
                                        u.Lun(opz.Passo), u.L, u.Pes(opz.PesoPalo), u.G, (opz.ModuloElastico / 1000).ToString("0")))

            rel.Titolo("Casi di carico", 2)
            For ic As Integer = 0 To d.CasNumero - 1
                Dim c As ModPortaPalDati.Caso = d.Casi(ic)
                Dim r As RisCaso = Calcola(ic)
                rel.Titolo("Caso " & (ic + 1) & ": " & c.Nome, 3)
                rel.Paragrafo(String.Format("Coefficienti sulle azioni{0}: gG1 {1} / {2}, gG2 {3} / {4}, gQ {5} / {6} (favorevoli / sfavorevoli).", If(c.UsaAzi, "", " (non usati)"),
                                            Num(c.G1Fav), Num(c.G1Sfa), Num(c.G2Fav), Num(c.G2Sfa), Num(c.QFav), Num(c.QSfa)))
                rel.Paragrafo(String.Format("Coefficienti sui parametri{0}: gfi {1}, gc' {2}, gsu {3}, gqu {4}, gg {5}.", If(c.UsaTer, "", " (non usati)"),
                                            Num(c.GFi), Num(c.GCoe), Num(c.GSu), Num(c.GQu), Num(c.GGam)))
                rel.Paragrafo(String.Format("Fattori di correlazione{0}: {1} verticali indagate, ξ3 = {2}, ξ4 = {3}.", If(c.UsaPro, "", " (non usati)"), g.NumeroVerticali, Num(r.Xi3), Num(r.Xi4)))
                Dim t As Integer = CInt(d.PalTipologia)
                rel.Paragrafo(String.Format("Coefficienti sulle resistenze{0}: gb {1}, gs {2}, gst {3}, gt {4}.", If(c.UsaPal, "", " (non usati)"), Num(c.GB(t)), Num(c.GS(t)), Num(c.GSt(t)), Num(c.GT(t))))
                rel.Tabella({"Verticale", "Rb [" & u.F & "]", "Rs [" & u.F & "]", "Rc [" & u.F & "]"},
                            r.Rb.Select(Function(x, k) New String() {(k + 1).ToString(), u.For(x), u.For(r.Rs(k)), u.For(x + r.Rs(k))}))
                rel.Paragrafo(String.Format("Rb,k = {0} {4}, Rs,k = {1} {4}; Rc,d = {2} {4}, Rt,d = {3} {4}; peso del palo {5} {4}.",
                                            u.For(r.Rbk), u.For(r.Rsk), u.For(r.Rcd), u.For(r.Rtd), u.F, u.For(r.W)))
                rel.Tabella({"Sollecitazione", "N [" & u.F & "]", "Ed [" & u.F & "]", "FS", "Cedimento [mm]"},
                            r.Carichi.Select(Function(x) New String() {x.Nome, u.For(x.N), u.For(x.Ed), Num(x.Fs), If(x.N >= 0, Num(x.Cedimento * 1000), "-")}))
                If (c.Verifiche And ModTipoVerifica.CapPortMAX) <> 0 Then
                    rel.Paragrafo("Verifica di capacità portante " & If(r.CapOk, "superata", "NON superata") & ": FS minimo " & Num(r.FsMin) & ".")
                End If
                If (c.Verifiche And ModTipoVerifica.CedAmmMax) <> 0 Then
                    rel.Paragrafo("Verifica del cedimento " & If(r.CedOk, "superata", "NON superata") & ": cedimento massimo " & Num(r.CedimentoMax * 1000) & " mm, ammissibile " & Num(c.CedimentoMax * 1000) & " mm.")
                End If
            Next
            Return rel
        End Function

#End Region

#Region "Disegno"

        ''' <summary>
        ''' A vertical section: the layers as bands coloured by class, the active water tables, the
        ''' pile, the profiles of the SPT (N) and CPT (qc) tests on the right, and the results of
        ''' the case chosen (of every case with checks, for -1) at the pile head.
        ''' </summary>
        Friend Overrides Sub Disegna(ByVal cad As CtrMiniCad, ByVal opz As Model.IndicazioniDisegno)
            Dim d As GeoDatiPalo = m_dati.DatiPaloCopia()
            Dim ic As Integer = -1
            Dim ind As ModPortaPalIndicazioniDisegno = TryCast(opz, ModPortaPalIndicazioniDisegno)
            If ind IsNot Nothing Then ic = ind.IndiceCaso
            Dim lar As Double = Math.Max(d.Lunghezza / 3, 5 * d.Diametro)
            For Each s In d.Strati
                cad.Poligono({New G2dPunto(-lar, s.Z0), New G2dPunto(lar, s.Z0), New G2dPunto(lar, s.Z1), New G2dPunto(-lar, s.Z1)}, s.Colore(), Color.Gray)
            Next
            GeoFalda.Disegna(cad, d.Falde, -lar, lar, lar * 0.7)
            Dim a As Double = d.Inclinazione * Math.PI / 180
            Dim dx As Double = Math.Sin(a) * d.Lunghezza
            Dim r As Double = d.Diametro / 2 / Math.Cos(a)
            Dim x0 As Double = m_dati.PalP0.x
            Dim zp As Double = d.QuotaPunta
            cad.Poligono({New G2dPunto(x0 - r, d.Z0), New G2dPunto(x0 + r, d.Z0), New G2dPunto(x0 + dx + r, zp), New G2dPunto(x0 + dx - r, zp)}, Color.Silver, Color.Black)
            For Each s In d.Strati
                cad.Testo(New G2dPunto(-lar, s.Z0), " " & s.Nome & " - " & s.Classe(), Color.Black, ContentAlignment.TopLeft)
            Next
            ' The test profiles: a width of lar for the largest reading of each kind.
            Dim xs As Double = lar * 1.2
            For Each prove In {d.Spt, d.Cpt}
                Dim vmax As Double = prove.SelectMany(Function(p) p.V).DefaultIfEmpty(0).Max()
                If vmax <= 0 Then vmax = 1
                For Each p In prove
                    p.Disegna(cad, xs, lar, vmax, If(prove Is d.Spt, Color.DarkGreen, Color.DarkRed), True)
                Next
                If prove.Count > 0 Then xs += lar * 1.2
            Next
            ' The results at the head.
            Dim righe As New List(Of String)
            For k As Integer = 0 To m_dati.CasNumero - 1
                If (ic >= 0 AndAlso k <> ic) OrElse (ic < 0 AndAlso m_dati.CasTipoVerifica(k) = ModTipoVerifica.Nessuna) Then Continue For
                Dim rc As RisCaso = Calcola(k)
                righe.Add(String.Format("Caso {0}: Rc,d = {1:0} kN, FS = {2}{3}", k + 1, rc.Rcd, Num(rc.FsMin), If(rc.CapOk AndAlso rc.CedOk, "", " - NON VERIFICATO")))
            Next
            If righe.Count > 0 Then
                cad.Linea(New G2dPunto(x0, d.Z0 + 3), New G2dPunto(x0, d.Z0), Color.Red)
                cad.Poligono({New G2dPunto(x0 - 0.2, d.Z0 + 0.6), New G2dPunto(x0 + 0.2, d.Z0 + 0.6), New G2dPunto(x0, d.Z0)}, Color.Red, Color.Red)
                cad.Testo(New G2dPunto(x0 + 0.3, d.Z0 + 3), String.Join(vbLf, righe), Color.Red, ContentAlignment.BottomLeft)
            End If
        End Sub

#End Region

    End Class

    ''' <summary>
    ''' The checks of the cases, from the data as they were when made.
    ''' </summary>
    Public Class ModPortaPalRisultati

        Private ReadOnly m_mod As ModPortaPal
        Private ReadOnly m_ris As New Dictionary(Of Integer, ModPortaPal.RisCaso)

        Friend Sub New(ByVal m As ModPortaPal)
            m_mod = m
        End Sub

        Private Function Caso(ByVal ic As Integer) As ModPortaPal.RisCaso
            If Not m_ris.ContainsKey(ic) Then m_ris(ic) = m_mod.Calcola(ic)
            Return m_ris(ic)
        End Function

        Public Function VerCapPorTutteSuperate() As Boolean
            Return Enumerable.Range(0, m_mod.Dati.CasNumero).All(Function(k) VerCapPorTutteSuperate(k))
        End Function

        ''' <summary>
        ''' True when the case does not check its capacity or every load passes.
        ''' </summary>
        Public Function VerCapPorTutteSuperate(ByVal ic As Integer) As Boolean
            Return Caso(ic).CapOk
        End Function

        Public Function VerCedAmmTutteSuperate() As Boolean
            Return Enumerable.Range(0, m_mod.Dati.CasNumero).All(Function(k) VerCedAmmTutteSuperate(k))
        End Function

        Public Function VerCedAmmTutteSuperate(ByVal ic As Integer) As Boolean
            Return Caso(ic).CedOk
        End Function

        ''' <summary>
        ''' The least safety factor of the case's loads; infinite with none.
        ''' </summary>
        Public Function VerCapPorFsMin(ByVal ic As Integer) As Double
            Return Caso(ic).FsMin
        End Function

        ''' <summary>
        ''' The greatest settlement (m) of the case's loads in compression.
        ''' </summary>
        Public Function VerCedimentoMax(ByVal ic As Integer) As Double
            Return Caso(ic).CedimentoMax
        End Function

    End Class

    ''' <summary>
    ''' How the pile is drawn: IndiceCaso is the case whose results are shown, -1 for every case
    ''' with checks.
    ''' </summary>
    Public Class ModPortaPalIndicazioniDisegno
        Inherits Model.IndicazioniDisegno

        Public Property IndiceCaso As Integer = -1
    End Class

    ''' <summary>
    ''' The options of IS PortaPalo: the pile's unit weight and elastic modulus, the longest slice
    ''' of the shaft.
    ''' </summary>
    <Serializable>
    Public Class ModPortaPalOpzioni
        Inherits ModOpzioni

        Friend PesoPalo, ModuloElastico, Passo As Double

        Friend Sub New()
            Leggi(Salvati(CreaParametriDefault()))
        End Sub

        Public Shared Function CreaParametriDefault() As PrmParametri
            Dim p As New PrmParametri("Opzioni IS PortaPalo")
            Dim r As PrmParRamo = p.AggiungiRamo("Calcolo della capacità portante")
            Dim c As PrmParCartella = r.AggiungiCartella("Palo")
            c.AggiungiParDoubleConvalidaMinMax(0, "Peso di volume del materiale del palo (kN/m³).", UMis.Dimensione.Densita, 25, 1, 100)
            c.AggiungiParDoubleConvalidaMinMax(1, "Modulo elastico del materiale del palo (MPa).", UMis.Dimensione.Adimensionale, 30000, 1000, 250000)
            c = r.AggiungiCartella("Calcolo")
            c.AggiungiParDoubleConvalidaMinMax(2, "Lunghezza massima dei conci del fusto (m).", UMis.Dimensione.Lunghezza, 0.25, 0.01, 5)
            Return p
        End Function

        Protected Overrides Sub Leggi(ByVal p As PrmParametri)
            PesoPalo = p.ParDouble(0)
            ModuloElastico = p.ParDouble(1) * 1000
            Passo = p.ParDouble(2)
        End Sub

        ''' <summary>
        ''' Copies the options into those of a calculation.
        ''' </summary>
        Public Sub DatiImpostaOpzioni(ByVal opz As GeoPalo.OpzCalcolo)
            opz.PesoPalo = PesoPalo
            opz.ModuloElastico = ModuloElastico
            opz.Passo = Passo
        End Sub

    End Class

End Namespace
