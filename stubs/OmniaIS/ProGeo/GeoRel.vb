' Stand-in for the missing OmniaIS library, written from the way this project calls it.

Imports System.IO
Imports System.Runtime.Serialization
Imports System.Xml.Linq

Namespace OmniaIS.ProGeo

    ''' <summary>
    ''' The characterisation of the soil from penetration tests (IS GeoRel): the data, the
    ''' calculation, its report and its drawing. At each reading of a test in a layer: the
    ''' stresses σv0, u0, σ'v0 under the layers above it and the active water tables; the readings
    ''' corrected as the options say (GeoIntOpzSpt, GeoIntOpzCpt); the value of each chosen
    ''' correlation, and of all of them together by IntOpzSceltaCorrelazione. The values of a test
    ''' in the layer give its characteristic value (GeoIntOpzStatistica), and those of the tests
    ''' the value of the layer by IntOpzSceltaProva.
    ''' </summary>
    <Serializable>
    Public Class ModCarTer
        Inherits ModModello

        Private ReadOnly m_dati As New ModCarTerDati
        <NonSerialized>
        Private m_opzioni As New ModCarTerOpzioni

        Public ReadOnly Property Dati As ModCarTerDati
            Get
                Return m_dati
            End Get
        End Property

        ''' <summary>
        ''' The options are global parameters, not data of the file.
        ''' </summary>
        Public ReadOnly Property Opzioni As ModCarTerOpzioni
            Get
                Return m_opzioni
            End Get
        End Property

        <OnDeserialized>
        Private Sub DopoLettura(ByVal c As StreamingContext)
            m_opzioni = New ModCarTerOpzioni
        End Sub

#Region "Calcolo"

        Private Shared ReadOnly s_nomi As String() = {"Dr", "φ'", "su", "Vs"}
        Private Shared ReadOnly s_unita As String() = {"%", "°", "kPa", "m/s"}

        ''' <summary>
        ''' The values of a test in a layer, at its readings there, and their statistics.
        ''' </summary>
        Friend Class RisProva
            Friend Nome As String
            Friend Cpt As Boolean
            Friend ReadOnly Quote As New List(Of Double)
            Friend ReadOnly Valori As New List(Of Double)
            Friend Media, Scarto, Min, Max, Xk As Double
        End Class

        ''' <summary>
        ''' A parameter of a layer: the tests that give it and its value (NaN when none does).
        ''' </summary>
        Friend Class RisParametro
            Friend ReadOnly Prove As New List(Of RisProva)
            Friend Valore As Double = Double.NaN
        End Class

        ''' <summary>
        ''' The layers and water tables as the stresses take them.
        ''' </summary>
        Private Function Terreno() As GeoDatiPalo
            Dim g As New GeoDatiPalo
            g.Strati.AddRange(m_dati.Strati.Select(Function(s) New GeoStratoPalo With {.Z0 = s.Z0, .Z1 = s.Z1, .Gd = s.Gd, .Gt = s.Gt}))
            g.Falde.AddRange(m_dati.Falde.Select(Function(f) f.Copia()))
            Return g
        End Function

        ''' <summary>
        ''' The readings of a test with their stresses and corrections.
        ''' </summary>
        Friend Function Punti(ByVal prova As GeoProvaCarTer, ByVal cpt As Boolean) As List(Of GeoIntPunto)
            Dim g As GeoDatiPalo = Terreno()
            Dim cima As Double = If(m_dati.Strati.Count > 0, m_dati.Strati.Max(Function(s) s.Z0), 0)
            Dim l As New List(Of GeoIntPunto)
            For j As Integer = 0 To prova.Z.Count - 1
                Dim q As Double = prova.Z(j)
                Dim p As New GeoIntPunto With {.Quota = q, .Profondita = cima - q, .Sv = g.TensioneTotale(q), .U = g.Pressione(q), .Sve = g.TensioneEfficace(q),
                                               .Pa = m_opzioni.Pa, .OCR = 1, .D50 = Double.NaN}
                Dim i As Integer = g.StratoA(q)
                If i >= 0 Then
                    p.OCR = m_dati.Strati(i).OCR
                    p.D50 = m_dati.Strati(i).D50 * 1000
                End If
                If cpt Then
                    p.Qc = prova.V(j)
                    m_dati.IntOpzCopiaDatiCpt().Correggi(p, prova.Cpt)
                Else
                    p.N = prova.V(j)
                    m_dati.IntOpzCopiaDatiSpt().Correggi(p, prova.Spt)
                End If
                l.Add(p)
            Next
            Return l
        End Function

        ''' <summary>
        ''' Parameter p of layer i, from the tests whose correlations are active for it.
        ''' </summary>
        Friend Function Calcola(ByVal i As Integer, ByVal p As Geo.Parametro) As RisParametro
            Dim r As New RisParametro
            Dim g As GeoDatiPalo = Terreno()
            Dim sta As GeoIntOpzStatistica = m_dati.IntOpzCopiaDatiStatistica()
            For Each cpt In {False, True}
                Dim c As GeoIntCorrelazioni = m_dati.Strati(i).Met.Correlazioni(cpt, p)
                If Not c.Attivo OrElse c.Metodi.Count = 0 Then Continue For
                For Each prova In If(cpt, m_dati.Cpt, m_dati.Spt)
                    Dim rp As New RisProva With {.Nome = prova.Nome, .Cpt = cpt}
                    For Each x In Punti(prova, cpt).Where(Function(y) g.StratoA(y.Quota) = i)
                        Dim punto As GeoIntPunto = x
                        Dim v As List(Of Double) = c.Metodi.Select(Function(m) c.Valore(m, punto)).Where(Function(y) Not Double.IsNaN(y) AndAlso Not Double.IsInfinity(y)).ToList()
                        If v.Count = 0 Then Continue For
                        rp.Quote.Add(x.Quota)
                        rp.Valori.Add(GeoInterpretazione.Scegli(v, m_dati.IntOpzSceltaCorrelazione))
                    Next
                    If rp.Valori.Count = 0 Then Continue For
                    rp.Media = rp.Valori.Average()
                    rp.Scarto = GeoIntOpzStatistica.Scarto(rp.Valori)
                    rp.Min = rp.Valori.Min()
                    rp.Max = rp.Valori.Max()
                    rp.Xk = sta.Caratteristico(rp.Valori)
                    r.Prove.Add(rp)
                Next
            Next
            If r.Prove.Count > 0 Then r.Valore = GeoInterpretazione.Scegli(r.Prove.Select(Function(x) x.Xk), m_dati.IntOpzSceltaProva)
            Return r
        End Function

        Private Shared Function Num(ByVal v As Double, Optional ByVal formato As String = "0.00") As String
            Return If(Double.IsNaN(v), "-", v.ToString(formato))
        End Function

#End Region

#Region "Relazione"

        Public Overrides Function CreaRelazione(ByVal ind As Model.IndicazioniRelazione) As RelRelazione
            Dim d As ModCarTerDati = m_dati
            Dim u As New UnitaRelazione(ind.UMConvenzioni)
            Dim rel As New RelRelazione("Elaborazione di prove penetrometriche", ind)
            rel.Paragrafo("Determinazione dei parametri geotecnici caratteristici degli strati da prove penetrometriche dinamiche (SPT) e statiche (CPT).")

            rel.Titolo("Stratigrafia", 2)
            rel.Tabella({"Strato", "Tipo", "Z ini. [" & u.L & "]", "Z fin. [" & u.L & "]", "gd [" & u.G & "]", "gt [" & u.G & "]", "OCR", "D50 [mm]", "Descrizione"},
                        d.Strati.Select(Function(s) New String() {s.Nome, s.Classe(), u.Lun(s.Z0), u.Lun(s.Z1), u.Pes(s.Gd), u.Pes(s.Gt), s.OCR.ToString("0.00"), (s.D50 * 1000).ToString("0.000"), s.Descrizione}))
            GeoFalda.Relazione(rel, u, d.Falde)
            rel.Immagine(Sub(gr, r) DisegnaImmagine(gr, r, New ModCarTerIndicazioniDisegno With {.UMConvenzioni = ind.UMConvenzioni}), "Stratigrafia e prove")

            Dim os As GeoIntOpzSpt = d.IntOpzCopiaDatiSpt()
            Dim oc As GeoIntOpzCpt = d.IntOpzCopiaDatiCpt()
            rel.Titolo("Prove SPT", 2)
            rel.Paragrafo(String.Format("Correzioni del numero di colpi: energia {0}, lunghezza delle aste {1}, campionatore {2}, diametro del foro {3} (N60 = N·CE·CR·CS·CB); " &
                                        "sovraccarico {4} ((N1)60 = CN·N60, CN = √(pa/σ'v0) ≤ {5}); pa = {6} kPa.",
                                        SiNo(os.Energia), SiNo(os.Aste), SiNo(os.Campionatore), SiNo(os.Foro), SiNo(os.Sovraccarico), GeoIntOpzSpt.CnMax, m_opzioni.Pa))
            For Each p In d.Spt
                rel.Titolo("Prova " & p.Nome, 3)
                rel.Paragrafo(String.Format("Rapporto di energia {0}%, diametro del foro {1} mm, campionatore {2}, aste fuori terra {3} m.",
                                            p.Spt.Energia, p.Spt.DiametroForo, If(p.Spt.ConAstuccio, "con astuccio", "senza astuccio"), p.Spt.AsteFuoriTerra))
                rel.Tabella({"Quota [" & u.L & "]", "N", "σ'v0 [" & u.P & "]", "CE", "CR", "CS", "CB", "N60", "CN", "Ncorr"},
                            Punti(p, False).Select(Function(x) New String() {u.Lun(x.Quota), x.N.ToString("0"), u.Pre(x.Sve), Num(x.Ce), Num(x.Cr), Num(x.Cs), Num(x.Cb), Num(x.N60), Num(x.Cn), Num(x.Ncorr)}))
            Next
            rel.Titolo("Prove CPT", 2)
            rel.Paragrafo(String.Format("Correzione per l'area netta delle punte elettriche {0} (qt = qc + u0·(1 - a)); qc1 = (qt/pa)·(pa/σ'v0)^{1}.", SiNo(oc.AreaNetta), oc.Esponente))
            For Each p In d.Cpt
                rel.Titolo("Prova " & p.Nome, 3)
                rel.Paragrafo("Punta " & If(p.Cpt.Elettrica, "elettrica, rapporto delle aree a = " & p.Cpt.RapportoAree, "meccanica") & ".")
                rel.Tabella({"Quota [" & u.L & "]", "qc [" & u.P & "]", "σv0 [" & u.P & "]", "u0 [" & u.P & "]", "σ'v0 [" & u.P & "]", "qt [" & u.P & "]", "qc1"},
                            Punti(p, True).Select(Function(x) New String() {u.Lun(x.Quota), u.Pre(x.Qc), u.Pre(x.Sv), u.Pre(x.U), u.Pre(x.Sve), u.Pre(x.Qt), Num(x.Qc1)}))
            Next

            rel.Titolo("Correlazioni", 2)
            rel.Paragrafo("Tra le correlazioni di una lettura si prende il " & GeoInterpretazione.Descrizione(d.IntOpzSceltaCorrelazione) &
                          "; il valore caratteristico di una prova è il " & GeoIntOpzStatistica.Descrizioni(d.IntOpzCopiaDatiStatistica().Metodo).ToLower() &
                          "; tra le prove si prende il " & GeoInterpretazione.Descrizione(d.IntOpzSceltaProva) & ".")
            For Each cpt In {False, True}
                Dim tipo As String = If(cpt, "CPT", "SPT")
                rel.Tabella({"Strato", tipo & " - Dr", tipo & " - φ'", tipo & " - su", tipo & " - Vs"},
                            d.Strati.Select(Function(s) Enumerable.Range(0, 4).Select(Function(k) Correlazioni(s.Met.Correlazioni(cpt, CType(k, Geo.Parametro)))).Prepend(s.Nome).ToArray()))
            Next

            rel.Titolo("Parametri degli strati", 2)
            Dim valori(d.Strati.Count - 1)() As String
            For i As Integer = 0 To d.Strati.Count - 1
                valori(i) = New String(4) {}
                valori(i)(0) = d.Strati(i).Nome
                rel.Titolo(d.Strati(i).Nome & " (" & d.Strati(i).Classe() & ")", 3)
                For k As Integer = 0 To 3
                    Dim r As RisParametro = Calcola(i, CType(k, Geo.Parametro))
                    valori(i)(k + 1) = Num(r.Valore, "0.0")
                    If r.Prove.Count = 0 Then Continue For
                    rel.Tabella({s_nomi(k) & " [" & s_unita(k) & "]", "n", "Media", "Scarto", "Min", "Max", "Caratteristico"},
                                r.Prove.Select(Function(x) New String() {If(x.Cpt, "CPT ", "SPT ") & x.Nome, x.Valori.Count.ToString(), Num(x.Media), Num(x.Scarto), Num(x.Min), Num(x.Max), Num(x.Xk)}))
                    rel.Paragrafo(s_nomi(k) & " dello strato: " & Num(r.Valore) & " " & s_unita(k) & ".")
                Next
            Next
            rel.Titolo("Riepilogo", 2)
            rel.Tabella({"Strato", "Dr [%]", "φ' [°]", "su [kPa]", "Vs [m/s]"}, valori)
            Return rel
        End Function

        Private Shared Function SiNo(ByVal b As Boolean) As String
            Return If(b, "sì", "no")
        End Function

        Private Shared Function Correlazioni(ByVal c As GeoIntCorrelazioni) As String
            If Not c.Attivo Then Return "-"
            Dim s As String = c.NomiScelti()
            Dim su As GeoIntCptSu = TryCast(c, GeoIntCptSu)
            If su IsNot Nothing AndAlso c.Metodi.Count > 0 Then s &= " = " & su.Nk.ToString("0.0")
            Return s
        End Function

#End Region

#Region "Disegno"

        ''' <summary>
        ''' A vertical section: the layers as bands coloured by class with their names and the
        ''' values of their parameters, the active water tables, and the profiles of the SPT (N)
        ''' and CPT (qc) tests on the right.
        ''' </summary>
        Friend Overrides Sub Disegna(ByVal cad As CtrMiniCad, ByVal opz As Model.IndicazioniDisegno)
            Dim d As ModCarTerDati = m_dati
            Dim cima As Double = If(d.Strati.Count > 0, d.Strati.Max(Function(s) s.Z0), 0)
            Dim fondo As Double = If(d.Strati.Count > 0, d.Strati.Min(Function(s) s.Z1), -10)
            Dim lar As Double = Math.Max(1, (cima - fondo) / 3)
            For i As Integer = 0 To d.Strati.Count - 1
                Dim s As GeoStratoCarTer = d.Strati(i)
                cad.Poligono({New G2dPunto(0, s.Z0), New G2dPunto(lar, s.Z0), New G2dPunto(lar, s.Z1), New G2dPunto(0, s.Z1)}, s.Colore(), Color.Gray)
                cad.Testo(New G2dPunto(0, s.Z0), " " & s.Nome & " - " & s.Classe(), Color.Black, ContentAlignment.TopLeft)
                Dim righe As New List(Of String)
                For k As Integer = 0 To 3
                    Dim v As Double = Calcola(i, CType(k, Geo.Parametro)).Valore
                    If Not Double.IsNaN(v) Then righe.Add(s_nomi(k) & " = " & v.ToString("0.0") & " " & s_unita(k))
                Next
                If righe.Count > 0 Then cad.Testo(New G2dPunto(lar, (s.Z0 + s.Z1) / 2), String.Join(vbLf, righe) & " ", Color.DarkBlue, ContentAlignment.MiddleRight)
            Next
            GeoFalda.Disegna(cad, d.Falde, 0, lar, lar * 0.9)
            ' The test profiles: a width of lar for the largest reading of each kind.
            Dim xs As Double = lar * 1.2
            For Each prove In {d.Spt, d.Cpt}
                Dim colore As Color = If(prove Is d.Spt, Color.DarkGreen, Color.DarkRed)
                Dim vmax As Double = prove.SelectMany(Function(p) p.V).DefaultIfEmpty(0).Max()
                If vmax <= 0 Then vmax = 1
                For Each p In prove
                    p.Disegna(cad, xs, lar, vmax, colore, True)
                Next
                If prove.Count > 0 Then
                    cad.Linea(New G2dPunto(xs, cima), New G2dPunto(xs, fondo), Color.Gray)
                    cad.Testo(New G2dPunto(xs, fondo), If(prove Is d.Spt, "N", "qc [kPa]") & " 0 - " & vmax.ToString("0"), colore, ContentAlignment.TopLeft)
                    xs += lar * 1.2
                End If
            Next
        End Sub

#End Region

    End Class

    ''' <summary>
    ''' How the model is drawn: in the units of UMConvenzioni.
    ''' </summary>
    Public Class ModCarTerIndicazioniDisegno
        Inherits Model.IndicazioniDisegno
    End Class

    ''' <summary>
    ''' The options of IS GeoRel: the reference atmospheric pressure pa of the normalisations.
    ''' </summary>
    <Serializable>
    Public Class ModCarTerOpzioni
        Inherits ModOpzioni

        Friend Pa As Double

        Friend Sub New()
            Leggi(Salvati(CreaParametriDefault()))
        End Sub

        Public Shared Function CreaParametriDefault() As PrmParametri
            Dim p As New PrmParametri("Opzioni IS GeoRel")
            Dim c As PrmParCartella = p.AggiungiRamo("Interpretazione delle prove").AggiungiCartella("Correlazioni")
            c.AggiungiParDoubleConvalidaMinMax(0, "Pressione atmosferica di riferimento pa (kPa).", UMis.Dimensione.Carico_Areale, 100, 90, 110)
            Return p
        End Function

        Protected Overrides Sub Leggi(ByVal p As PrmParametri)
            Pa = p.ParDouble(0)
        End Sub

    End Class

    ''' <summary>
    ''' The file of IS GeoRel: the model as XML under a header that names the program.
    ''' </summary>
    Public Class DBCarTer
        Inherits DBModello(Of ModCarTer)
    End Class

End Namespace
