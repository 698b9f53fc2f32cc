' Stand-in for the missing OmniaIS library, written from the way this project calls it.

Imports System.Runtime.Serialization

Namespace OmniaIS

    ''' <summary>
    ''' Keys of the global parameters of IS CedoGran, each the parameter's index within its value
    ''' type and category: the report's and DolmenWin's import.
    ''' </summary>
    Public Enum ParBooleanEnum
        PRC_RelImgInserisciImmagini = 0
        PRC_DolImpSollRara = 0
        PRC_DolImpSollFreq = 1
        PRC_DolImpSollQPerm = 2
    End Enum

    Public Enum ParIntegerEnum
        PRC_RelImgMassimaDimImg = 0
        PRC_RelImgAltezzaCaratt = 1
        PRC_RelTxtAltezzaCaratt = 2
        PRC_RelTabAltezzaCaratt = 3
    End Enum

    Public Enum ParDoubleEnum
        PRC_RelImgMassimaLarghImg = 0
        PRC_RelImgMassimaAltezImg = 1
        PRC_DolCedNodoDeltaZ = 0
        PRC_DolCedTravataDeltaZ = 1
        PRC_DolCedMacroguscioDeltaZ = 2
    End Enum

    Public Enum ParStringEnum
        PRC_RelImgFontCaratt = 0
        PRC_RelTxtFontCaratt = 1
        PRC_RelTabFontCaratt = 2
    End Enum

    Public Enum ParIndiceStringaEnum
        PRC_DolCedMetodoAnalisi = 0
        PRC_DolCedNodoQuotaZ = 1
        PRC_DolCedTravataQuotaZ = 2
        PRC_DolCedMacroguscioQuotaZ = 3
    End Enum

End Namespace

Namespace OmniaIS.ProGeo

    ''' <summary>
    ''' Settlement of a rectangular or circular footing on granular soil from SPT and CPT tests,
    ''' by Burland and Burbidge, Schmertmann, Berardi and Lancellotta: the data, the calculation,
    ''' its report and its drawing.
    ''' </summary>
    <Serializable>
    Public Class ModCedoGran
        Inherits ModModello

        ''' <summary>
        ''' How long a load lasts. A short load (Breve) settles at once; Temporanea (shown as
        ''' "Media") and Lunga also creep over the years of the time factors.
        ''' </summary>
        Public Enum DurataCarico
            Temporanea = 0
            Breve = 1
            Lunga = 2
        End Enum

        <Flags>
        Public Enum TipoVerifica
            CedImmediato = 1
            CedLungoTermine = 2
        End Enum

        ''' <summary>
        ''' The methods; the program reads each under the first name and writes it under the second.
        ''' </summary>
        Public Enum ModMetodo
            Burland = 0
            Metodo_Bur = 0
            Schmertmann = 1
            Metodo_Sch = 1
            Bericchi = 2
            Metodo_Ber = 2
        End Enum

        ''' <summary>
        ''' The depth of influence of Burland and Burbidge: from B and the trend of N with depth, or
        ''' the user's.
        ''' </summary>
        Public Enum ProfonditaInfluenza
            DaProfondita = 0
            Utente = 1
        End Enum

        ''' <summary>
        ''' The relative density of Berardi and Lancellotta: Skempton's from SPT; the one from CPT,
        ''' Jamiolkowski's, which the program reads as Schmertmann; the mean of the two, which it
        ''' writes as Lancellotta and reads as RobertsonCampanella.
        ''' </summary>
        Public Enum CorrelazioneDR
            Skempton = 0
            Schmertmann = 1
            Jamiolkowski = 1
            RobertsonCampanella = 2
            Lancellotta = 2
        End Enum

        ''' <summary>
        ''' The sand of Skempton's correlation, as the program's list names them: fine sand
        ''' (Normale, NormalConsolidata) or coarse sand (Pulita, SovraConsolidata).
        ''' </summary>
        Public Enum TipoSabbia
            Normale = 0
            NormalConsolidata = 0
            Pulita = 1
            SovraConsolidata = 1
        End Enum

        Private ReadOnly m_dati As New ModCedoGranDati
        <NonSerialized>
        Private m_opzioni As New ModCedoGranOpzioni

        Public ReadOnly Property Dati As ModCedoGranDati
            Get
                Return m_dati
            End Get
        End Property

        ''' <summary>
        ''' The options are global parameters, not data of the file: a model read from a file or
        ''' the clipboard takes the current ones.
        ''' </summary>
        Public ReadOnly Property Opzioni As ModCedoGranOpzioni
            Get
                Return m_opzioni
            End Get
        End Property

        <OnDeserialized>
        Private Sub DopoLettura(ByVal c As StreamingContext)
            m_opzioni = New ModCedoGranOpzioni
        End Sub

#Region "Calcolo"

        Private Const Pa As Double = 100
        Private Shared ReadOnly s_metodi As String() = {"Burland e Burbidge (SPT)", "Schmertmann (CPT)", "Berardi e Lancellotta"}

        ''' <summary>
        ''' The settlements of one method under one load, in m; Motivo tells why the method could
        ''' not be applied, Nothing when it was.
        ''' </summary>
        Friend Class Risultato
            Friend Motivo As String
            Friend Immediato, LungoTermine As Double
            Friend Parametri As String = ""
            Friend VerImm As Boolean = True
            Friend VerLun As Boolean = True
        End Class

        ''' <summary>
        ''' The gross pressure of load i on the base.
        ''' </summary>
        Private Function Pressione(ByVal i As Integer) As Double
            Return m_dati.SolN(i) / m_dati.Area
        End Function

        ''' <summary>
        ''' The reading of a test at level z: interpolated, or the nearest reading.
        ''' </summary>
        Private Function Lettura(ByVal p As GeoProva, ByVal z As Double) As Double
            If m_dati.InterpolaDatiProve OrElse p.NumeroDati = 0 Then Return p.Valore(z)
            Dim j As Integer = Enumerable.Range(0, p.NumeroDati).OrderBy(Function(k) Math.Abs(p.Z(k) - z)).First()
            Return p.V(j)
        End Function

        ''' <summary>
        ''' The blow count at level z, with Terzaghi and Peck's reduction under the water table.
        ''' </summary>
        Private Function NCorretto(ByVal n As Double, ByVal z As Double) As Double
            If m_dati.MetBurApplicaTerzaghiPeck AndAlso n > 15 AndAlso m_dati.FaldaIn(z) IsNot Nothing Then Return 15 + (n - 15) / 2
            Return n
        End Function

        ''' <summary>
        ''' The mean blow count between the levels zs (top) and zi: of the interpolated values, or of
        ''' the readings between them (the nearest reading when none is).
        ''' </summary>
        Private Function NMedio(ByVal zs As Double, ByVal zi As Double) As Double
            Dim p As GeoProva = m_dati.Spt
            If m_dati.InterpolaDatiProve Then
                Dim s As Double = 0
                For k As Integer = 0 To 19
                    Dim z As Double = zs - (zs - zi) * (k + 0.5) / 20
                    s += NCorretto(p.Valore(z), z)
                Next
                Return s / 20
            End If
            Dim dentro = Enumerable.Range(0, p.NumeroDati).Where(Function(k) p.Z(k) <= zs AndAlso p.Z(k) >= zi).ToList()
            If dentro.Count = 0 Then Return NCorretto(Lettura(p, (zs + zi) / 2), (zs + zi) / 2)
            Return dentro.Average(Function(k) NCorretto(p.V(k), p.Z(k)))
        End Function

        ''' <summary>
        ''' Burland and Burbidge (1985): s = fs·fl·q'·B^0.7·Ic in mm (q' in kPa, B in m), with
        ''' Ic = 1.71/N^1.4 of the mean N over the depth of influence zI = B^0.763 (2B where N
        ''' falls with depth); q' is taken as q'·1/3 up to σ'p and q' - 2/3·σ'p past it for an
        ''' overconsolidated layer. Long term: times ft = 1 + R3 + R·log(t/3).
        ''' </summary>
        Private Function Burland(ByVal i As Integer) As Risultato
            Dim d As ModCedoGranDati = m_dati
            Dim r As New Risultato
            If d.SptNum = 0 Then Return New Risultato With {.Motivo = "prova SPT assente"}
            Dim b As Double = d.Larghezza
            Dim z0 As Double = d.FonZ0
            Dim zi As Double = b ^ 0.763
            If d.MetBurMetodoProfonditaInfluenza = ProfonditaInfluenza.Utente Then
                zi = d.MetBurProfonditaInfluenzaUtente
            ElseIf 2 * b > zi AndAlso NMedio(z0 - zi, z0 - 2 * b) < NMedio(z0, z0 - zi) Then
                zi = 2 * b
            End If
            Dim n As Double = NMedio(z0, z0 - zi)
            If n <= 0 Then Return New Risultato With {.Motivo = "numero di colpi medio nullo"}
            Dim ic As Double = 1.71 / n ^ 1.4
            Dim q As Double = Pressione(i) - d.Pressione(z0)
            Dim sv0 As Double = d.TensioneEfficace(z0)
            Dim s As GeoStratoCedoGran = d.StratoIn(z0 - 0.001)
            Dim ocr As Double = If(s Is Nothing, 1, s.OCR)
            Dim sp As Double = ocr * sv0
            Dim qe As Double
            If ocr <= 1 Then
                qe = q
            ElseIf q <= sp Then
                qe = q / 3
            Else
                qe = q - 2 / 3 * sp
            End If
            Dim lb As Double = d.Lunghezza / b
            Dim fs As Double = If(d.MetBurApplicaFs, (1.25 * lb / (lb + 0.25)) ^ 2, 1)
            Dim hs As Double = d.MetBurApplicaFhHcomp
            Dim fl As Double = If(d.MetBurApplicaFh AndAlso hs < zi, hs / zi * (2 - hs / zi), 1)
            Dim r3 As Double = If(d.MetBurCarichiCiclici, 0.7, 0.3)
            Dim rt As Double = If(d.MetBurCarichiCiclici, 0.8, 0.2)
            Dim ft As Double = If(d.MetBurApplicaFt, 1 + r3 + rt * Math.Log10(Math.Max(d.MetBurApplicaFtAnni, 3) / 3), 1)
            r.Immediato = fs * fl * qe * b ^ 0.7 * ic / 1000
            r.LungoTermine = r.Immediato * If(d.SolDurata(i) = DurataCarico.Breve, 1, ft)
            r.Parametri = String.Format("zI = {0:0.00} m; N = {1:0.0}; Ic = {2:0.0000}; q' = {3:0.0} kPa; OCR = {4:0.00}; fs = {5:0.000}; fl = {6:0.000}; ft = {7:0.000}",
                                        zi, n, ic, qe, ocr, fs, fl, ft)
            Return r
        End Function

        ''' <summary>
        ''' Schmertmann (1978): s = C1·C2·Δq·Σ(Iz/E·Δz), with Iz from Iz0 at the base to
        ''' Izp = 0.5 + 0.1·√(Δq/σ'vp) at zp and 0 at zmax (B/2 and 2B for a square or a circle, B
        ''' and 4B for a strip, Iz0 from 0.1 to 0.2), E from 2.5·qc to 3.5·qc, C1 = 1 - 0.5·σ'v0/Δq
        ''' at least 0.5 and C2 = 1 + 0.2·log(t/0.1) in the long term; overconsolidated layers times
        ''' the reduction of the data.
        ''' </summary>
        Private Function Schmertmann(ByVal i As Integer) As Risultato
            Dim d As ModCedoGranDati = m_dati
            If d.CptNum = 0 Then Return New Risultato With {.Motivo = "prova CPT assente"}
            Dim r As New Risultato
            Dim b As Double = d.Larghezza
            Dim f As Double = (Math.Min(Math.Max(d.Lunghezza / b, 1), 10) - 1) / 9
            Dim zp As Double = b * (0.5 + 0.5 * f)
            Dim zmax As Double = b * (2 + 2 * f)
            Dim iz0 As Double = 0.1 + 0.1 * f
            Dim ke As Double = 2.5 + f
            Dim z0 As Double = d.FonZ0
            Dim sv0 As Double = d.TensioneEfficace(z0)
            Dim dq As Double = Pressione(i) - sv0
            If dq <= 0 Then
                r.Parametri = String.Format("Δq = {0:0.0} kPa: nessun cedimento", dq)
                Return r
            End If
            Dim c1 As Double = Math.Max(0.5, 1 - 0.5 * sv0 / dq)
            Dim izp As Double = 0.5 + 0.1 * Math.Sqrt(dq / d.TensioneEfficace(z0 - zp))
            Dim n As Integer = CInt(Math.Ceiling(zmax / d.MetSchPasso - 0.000000001))
            Dim dz As Double = zmax / n
            Dim somma As Double = 0
            For k As Integer = 0 To n - 1
                Dim z As Double = (k + 0.5) * dz
                Dim iz As Double = If(z < zp, iz0 + (izp - iz0) * z / zp, izp * (zmax - z) / (zmax - zp))
                Dim qc As Double = Lettura(d.Cpt, z0 - z)
                If qc <= 0 Then Return New Risultato With {.Motivo = "resistenza alla punta nulla a " & (z0 - z).ToString("0.00") & " m"}
                Dim s As GeoStratoCedoGran = d.StratoIn(z0 - z)
                somma += iz / (ke * qc) * dz * If(s IsNot Nothing AndAlso s.OCR > 1, d.MetSchRiduzioneOC, 1)
            Next
            Dim c2 As Double = If(d.MetSchApplicaC2, 1 + 0.2 * Math.Log10(d.MetSchApplicaC2Anni / 0.1), 1)
            r.Immediato = c1 * dq * somma
            r.LungoTermine = r.Immediato * If(d.SolDurata(i) = DurataCarico.Breve, 1, c2)
            r.Parametri = String.Format("Δq = {0:0.0} kPa; C1 = {1:0.000}; C2 = {2:0.000}; Izp = {3:0.000} a {4:0.00} m; zmax = {5:0.00} m; E = {6:0.00}·qc",
                                        dq, c1, c2, izp, zp, zmax, ke)
            Return r
        End Function

        ''' <summary>
        ''' The relative density (0 to 1) at level z by the chosen correlation, with sv the
        ''' effective stress there: Skempton from SPT, (N1)60/Dr² = 55 for fine and 65 for coarse
        ''' sand, CN = 2/(1 + σ'v/pa) or 3/(2 + σ'v/pa); Jamiolkowski from CPT,
        ''' Dr = -0.98 + 0.66·log(qc/√σ'v) in t/m²; or their mean.
        ''' </summary>
        Private Function DensitaRelativa(ByVal z As Double, ByVal sv As Double) As Double
            Dim d As ModCedoGranDati = m_dati
            Dim fine As Boolean = d.MetBerTipoSabbiaSkempton = TipoSabbia.Normale
            Dim skempton As Double = 0
            If d.MetBerCorrelazioneDR <> CorrelazioneDR.Jamiolkowski Then
                Dim n60 As Double = Lettura(d.Spt, z) * m_opzioni.RapportoEnergia / 60
                Dim cn As Double = If(fine, 2 / (1 + sv / Pa), 3 / (2 + sv / Pa))
                skempton = Math.Sqrt(Math.Max(0, cn * n60) / If(fine, 55, 65))
            End If
            Dim jamiolkowski As Double = 0
            If d.MetBerCorrelazioneDR <> CorrelazioneDR.Skempton Then
                Dim t As Double = 9.80665
                Dim qc As Double = Lettura(d.Cpt, z)
                jamiolkowski = If(qc > 0, -0.98 + 0.66 * Math.Log10(qc / t / Math.Sqrt(sv / t)), 0)
            End If
            Dim dr As Double
            Select Case d.MetBerCorrelazioneDR
                Case CorrelazioneDR.Skempton : dr = skempton
                Case CorrelazioneDR.Jamiolkowski : dr = jamiolkowski
                Case Else : dr = (skempton + jamiolkowski) / 2
            End Select
            Return Math.Min(Math.Max(dr, 0), 1)
        End Function

        ''' <summary>
        ''' Berardi and Lancellotta (1991): s = Iw·Δq·B/E', E' the mean over the depth of influence
        ''' (B for a square, 2B for a strip) of KE·pa·√((σ'v0 + Δσ/2)/pa), KE = 9.1·Dr + 92.5 (Dr
        ''' in %) as at s/B = 0.1 %, Δσ by the 2:1 spread, Iw of a rigid footing on a layer that
        ''' deep (Steinbrenner's centre settlement times π/4). No settlement with time.
        ''' </summary>
        Private Function Berardi(ByVal i As Integer) As Risultato
            Dim d As ModCedoGranDati = m_dati
            Dim serveSpt As Boolean = d.MetBerCorrelazioneDR <> CorrelazioneDR.Jamiolkowski
            Dim serveCpt As Boolean = d.MetBerCorrelazioneDR <> CorrelazioneDR.Skempton
            If serveSpt AndAlso d.SptNum = 0 Then Return New Risultato With {.Motivo = "prova SPT assente"}
            If serveCpt AndAlso d.CptNum = 0 Then Return New Risultato With {.Motivo = "prova CPT assente"}
            Dim r As New Risultato
            Dim b As Double = d.Larghezza
            Dim l As Double = d.Lunghezza
            Dim f As Double = (Math.Min(Math.Max(l / b, 1), 10) - 1) / 9
            Dim h As Double = b * (1 + f)
            Dim z0 As Double = d.FonZ0
            Dim dq As Double = Pressione(i) - d.TensioneEfficace(z0)
            If dq <= 0 Then
                r.Parametri = String.Format("Δq = {0:0.0} kPa: nessun cedimento", dq)
                Return r
            End If
            Dim e As Double = 0
            Dim drm As Double = 0
            For k As Integer = 0 To 19
                Dim z As Double = (k + 0.5) * h / 20
                Dim sv As Double = d.TensioneEfficace(z0 - z)
                Dim ds As Double = If(d.Circolare, dq * b * b / (b + z) ^ 2, dq * b * l / ((b + z) * (l + z)))
                Dim dr As Double = DensitaRelativa(z0 - z, sv)
                drm += dr / 20
                e += (9.1 * dr * 100 + 92.5) * Pa * Math.Sqrt(Math.Max(sv + ds / 2, 0) / Pa) / 20
            Next
            Dim nu As Double = m_opzioni.Poisson
            Dim m As Double = l / b
            Dim n As Double = 2 * h / b
            Dim a1 As Double = Math.Sqrt(m * m + 1)
            Dim a2 As Double = Math.Sqrt(m * m + n * n)
            Dim a3 As Double = Math.Sqrt(m * m + n * n + 1)
            Dim f1 As Double = (m * Math.Log((1 + a1) * a2 / (m * (1 + a3))) + Math.Log((m + a1) * Math.Sqrt(1 + n * n) / (m + a3))) / Math.PI
            Dim f2 As Double = n / (2 * Math.PI) * Math.Atan(m / (n * a3))
            Dim iw As Double = Math.PI / 4 * 2 * (1 - nu * nu) * (f1 + (1 - 2 * nu) / (1 - nu) * f2)
            r.Immediato = iw * dq * b / e
            r.LungoTermine = r.Immediato
            r.Parametri = String.Format("Δq = {0:0.0} kPa; H = {1:0.00} m; Dr = {2:0.0} %; E' = {3:0.0} MPa; Iw = {4:0.000}", dq, h, drm * 100, e / 1000, iw)
            Return r
        End Function

        ''' <summary>
        ''' The result of method m under load i, with the checks that the data ask for.
        ''' </summary>
        Friend Function Calcola(ByVal i As Integer, ByVal m As ModMetodo) As Risultato
            Dim r As Risultato
            Select Case m
                Case ModMetodo.Burland : r = Burland(i)
                Case ModMetodo.Schmertmann : r = Schmertmann(i)
                Case Else : r = Berardi(i)
            End Select
            ' A check that the method cannot make is not passed.
            If (m_dati.TipoVerifica And ModCedoGranDati.ModTipoVerifica.CedimentoImmediato) <> 0 Then r.VerImm = r.Motivo Is Nothing AndAlso r.Immediato <= m_dati.CedimentoImmMax
            If (m_dati.TipoVerifica And ModCedoGranDati.ModTipoVerifica.CedimentoLungTerm) <> 0 Then r.VerLun = r.Motivo Is Nothing AndAlso r.LungoTermine <= m_dati.CedimentoLunTerMax
            Return r
        End Function

        ''' <summary>
        ''' True when every check of every method in use passes under every load.
        ''' </summary>
        Friend Function Verificato() As Boolean
            For i As Integer = 0 To m_dati.SolNumero - 1
                For Each m In Metodi()
                    Dim r As Risultato = Calcola(i, m)
                    If Not r.VerImm OrElse Not r.VerLun Then Return False
                Next
            Next
            Return True
        End Function

        Private Function Metodi() As IEnumerable(Of ModMetodo)
            Return {ModMetodo.Burland, ModMetodo.Schmertmann, ModMetodo.Bericchi}.Where(Function(m) m_dati.UsaMetodo(m))
        End Function

#End Region

#Region "Relazione"

        Private Shared Function Mm(ByVal v As Double) As String
            Return (v * 1000).ToString("0.00")
        End Function

        Public Overrides Function CreaRelazione(ByVal ind As Model.IndicazioniRelazione) As RelRelazione
            Dim d As ModCedoGranDati = m_dati
            Dim u As New UnitaRelazione(If(ind.UMConvenzioni, New UMisConvenzioni))
            Dim rel As New RelRelazione("Calcolo dei cedimenti di una fondazione superficiale su terreni granulari", ind)
            rel.Paragrafo("Cedimenti di una fondazione " & If(d.Circolare, "circolare", "rettangolare") & " su terreni granulari, dalle prove penetrometriche SPT e CPT.")

            rel.Titolo("Stratigrafia", 2)
            rel.Tabella({"Strato", "Tipo", "Z ini. [" & u.L & "]", "Z fin. [" & u.L & "]", "gd [" & u.G & "]", "gt [" & u.G & "]", "OCR"},
                        d.Strati.Select(Function(s) New String() {s.Nome,
                            If(s.Tipo = Geo.TipoTerreno.Roccia, GeoClasseRoccia.DescrizioneClasseResistenza(s.ClasseRoccia.ClasseResistenza, True), GeoClasseTerreno.DescrizioneCategoria(s.ClasseTerreno.Categoria)),
                            u.Lun(s.Z0), u.Lun(s.Z1), u.Pes(s.Gd), u.Pes(s.Gt), s.OCR.ToString("0.00")}))
            If d.Falde.Any(Function(f) f.Attiva) Then
                rel.Tabella({"Falda", "Z ini. [" & u.L & "]", "Z fin. [" & u.L & "]", "gw [kN/m³]", "Z acqua [" & u.L & "]"},
                            d.Falde.Where(Function(f) f.Attiva).Select(Function(f, k) New String() {(k + 1).ToString(), u.Lun(f.Z0), u.Lun(f.Z1), f.Gw.ToString("0.00"), u.Lun(f.QuotaPiezometrica)}))
            Else
                rel.Paragrafo("Falda assente.")
            End If
            If d.SptNum > 0 Then rel.Tabella({"Quota SPT [" & u.L & "]", "Nspt"}, Enumerable.Range(0, d.SptNum).Select(Function(k) New String() {u.Lun(d.SptZ(k)), d.SptN(k).ToString()}))
            If d.CptNum > 0 Then rel.Tabella({"Quota CPT [" & u.L & "]", "qc [" & u.P & "]"},
                                             Enumerable.Range(0, d.CptNum).Select(Function(k) New String() {u.Lun(d.CptZ(k)), u.Pre(d.CptQc(k))}))

            rel.Titolo("Fondazione e carichi", 2)
            If d.Circolare Then
                rel.Paragrafo("Fondazione circolare di diametro " & u.Lun(d.FonCerDiametro) & " " & u.L & ", piano di posa alla quota " & u.Lun(d.FonZ0) & " " & u.L & ", altezza " & u.Lun(d.FonAltezza) & " " & u.L & ".")
            Else
                rel.Paragrafo("Fondazione rettangolare di base " & u.Lun(d.FonRetBase) & " " & u.L & " e lunghezza " & u.Lun(d.FonRetLunghezza) & " " & u.L & ", piano di posa alla quota " & u.Lun(d.FonZ0) & " " & u.L & ", altezza " & u.Lun(d.FonAltezza) & " " & u.L & ".")
            End If
            Dim durate As String() = {"Media", "Breve", "Lunga"}
            rel.Tabella({"Condizione", "N [" & u.F & "]", "Durata", "q [kPa]"},
                        Enumerable.Range(0, d.SolNumero).Select(Function(k) New String() {d.SolNome(k), u.For(d.SolN(k)), durate(d.SolDurata(k)), Pressione(k).ToString("0.00")}))
            rel.Immagine(Sub(g, r) DisegnaImmagine(g, r, New ModCedoGranIndicazioniDisegno With {.UMConvenzioni = ind.UMConvenzioni, .IndiceSollecitazione = If(m_dati.SolNumero > 0, 0, -1)}), "Sezione del modello")

            rel.Titolo("Metodi di calcolo", 2)
            If d.UsaMetodo(ModMetodo.Burland) Then
                rel.Paragrafo("Burland e Burbidge (1985): s = fs·fl·q'·B^0.7·Ic, Ic = 1.71/N^1.4 con N medio sulla profondità di influenza " &
                              If(d.MetBurMetodoProfonditaInfluenza = ProfonditaInfluenza.Utente, u.Lun(d.MetBurProfonditaInfluenzaUtente) & " " & u.L, "zI = B^0.763 (2B se N decresce con la profondità)") &
                              If(d.MetBurApplicaTerzaghiPeck, ", correzione di Terzaghi e Peck sotto falda", "") & "; a lungo termine ft = 1 + R3 + R·log(t/3) per t = " &
                              d.MetBurApplicaFtAnni.ToString("0.##") & " anni" & If(d.MetBurCarichiCiclici, ", carichi ciclici", ", carichi statici") & ".")
            End If
            If d.UsaMetodo(ModMetodo.Schmertmann) Then
                rel.Paragrafo("Schmertmann (1978): s = C1·C2·Δq·Σ(Iz/E·Δz), passo " & u.Lun(d.MetSchPasso) & " " & u.L & ", C2 per t = " & d.MetSchApplicaC2Anni.ToString("0.##") &
                              " anni, coefficiente riduttore per sabbie sovraconsolidate " & d.MetSchRiduzioneOC.ToString("0.00") & ".")
            End If
            If d.UsaMetodo(ModMetodo.Bericchi) Then
                Dim corr As String() = {"Skempton (SPT)", "Jamiolkowski (CPT)", "media dei due metodi"}
                rel.Paragrafo("Berardi e Lancellotta (1991): s = Iw·Δq·B/E', E' = KE·pa·√((σ'v0 + Δσ/2)/pa), densità relativa secondo " & corr(d.MetBerCorrelazioneDR) &
                              If(d.MetBerCorrelazioneDR <> CorrelazioneDR.Jamiolkowski, If(d.MetBerTipoSabbiaSkempton = TipoSabbia.Normale, ", sabbie fini", ", sabbie grosse"), "") &
                              ", rapporto di energia SPT " & m_opzioni.RapportoEnergia.ToString("0") & " %, ν = " & m_opzioni.Poisson.ToString("0.00") & ".")
            End If
            rel.Paragrafo("Cedimento ammissibile: immediato " & Mm(d.CedimentoImmMax) & " mm" & If((d.TipoVerifica And ModCedoGranDati.ModTipoVerifica.CedimentoImmediato) <> 0, "", " (non verificato)") &
                          ", a lungo termine " & Mm(d.CedimentoLunTerMax) & " mm" & If((d.TipoVerifica And ModCedoGranDati.ModTipoVerifica.CedimentoLungTerm) <> 0, "", " (non verificato)") & ".")

            rel.Titolo("Risultati", 2)
            For i As Integer = 0 To d.SolNumero - 1
                rel.Titolo(d.SolNome(i) & ": q = " & Pressione(i).ToString("0.00") & " kPa", 3)
                Dim righe As New List(Of String())
                For Each m In Metodi()
                    Dim r As Risultato = Calcola(i, m)
                    If r.Motivo IsNot Nothing Then
                        righe.Add({s_metodi(m), "Non applicabile: " & r.Motivo, "-", "-", "-"})
                    Else
                        righe.Add({s_metodi(m), r.Parametri, Mm(r.Immediato), Mm(r.LungoTermine), If(r.VerImm AndAlso r.VerLun, "Verificato", "NON verificato")})
                    End If
                Next
                rel.Tabella({"Metodo", "Parametri", "s imm. [mm]", "s lungo t. [mm]", "Verifica"}, righe)
            Next
            rel.Paragrafo(If(Verificato(), "Tutte le verifiche sono soddisfatte.", "Alcune verifiche NON sono soddisfatte."))
            Return rel
        End Function

#End Region

#Region "Disegno"

        ''' <summary>
        ''' A vertical section: the layers as bands coloured by class, the active water tables, the
        ''' footing, the chosen load and its settlements, the depth of influence and the profiles
        ''' of the SPT (N) and CPT (qc) tests on the right.
        ''' </summary>
        Friend Overrides Sub Disegna(ByVal cad As CtrMiniCad, ByVal opz As Model.IndicazioniDisegno)
            Dim d As ModCedoGranDati = m_dati
            Dim ind As ModCedoGranIndicazioniDisegno = TryCast(opz, ModCedoGranIndicazioniDisegno)
            Dim ic As Integer = If(ind Is Nothing, -1, ind.IndiceSollecitazione)
            Dim b As Double = If(d.Circolare, d.FonCerDiametro, d.FonRetBase)
            Dim x0 As Double = d.FonX0
            Dim lar As Double = Math.Max(3 * b, 5)
            Dim zsup As Double = Math.Max(If(d.StrNumero > 0, d.Strati.Max(Function(s) s.Z0), 0), d.FonZ0 + d.FonAltezza)
            For Each s In d.Strati
                cad.Poligono({New G2dPunto(x0 - lar, s.Z0), New G2dPunto(x0 + lar, s.Z0), New G2dPunto(x0 + lar, s.Z1), New G2dPunto(x0 - lar, s.Z1)}, s.Colore(), Color.Gray)
                cad.Testo(New G2dPunto(x0 - lar, s.Z0), " " & s.Nome, Color.Black, ContentAlignment.TopLeft)
            Next
            GeoFalda.Disegna(cad, d.Falde, x0 - lar, x0 + lar, x0 + lar * 0.7)
            Dim z0 As Double = d.FonZ0
            Dim h As Double = Math.Max(d.FonAltezza, 0.05)
            cad.Poligono({New G2dPunto(x0 - b / 2, z0), New G2dPunto(x0 + b / 2, z0), New G2dPunto(x0 + b / 2, z0 + h), New G2dPunto(x0 - b / 2, z0 + h)}, Color.Silver, Color.Black)
            ' The depth of influence of Burland and Burbidge: the user's, or B^0.763.
            Dim zi As Double = If(d.MetBurMetodoProfonditaInfluenza = ProfonditaInfluenza.Utente, d.MetBurProfonditaInfluenzaUtente, d.Larghezza ^ 0.763)
            cad.Linea(New G2dPunto(x0 - b, z0 - zi), New G2dPunto(x0 + b, z0 - zi), Color.DarkOrange)
            cad.Testo(New G2dPunto(x0 + b, z0 - zi), " zI", Color.DarkOrange, ContentAlignment.MiddleLeft)
            If ic >= 0 AndAlso ic < d.SolNumero Then
                Dim testa As Double = z0 + h
                cad.Linea(New G2dPunto(x0, testa + 2), New G2dPunto(x0, testa), Color.Red)
                cad.Poligono({New G2dPunto(x0 - 0.15, testa + 0.4), New G2dPunto(x0 + 0.15, testa + 0.4), New G2dPunto(x0, testa)}, Color.Red, Color.Red)
                Dim righe As New List(Of String) From {d.SolNome(ic) & ": N = " & d.SolN(ic).ToString("0.##") & " kN"}
                For Each m In Metodi()
                    Dim r As Risultato = Calcola(ic, m)
                    If r.Motivo Is Nothing Then righe.Add(String.Format("{0}: {1} / {2} mm{3}", s_metodi(m), Mm(r.Immediato), Mm(r.LungoTermine), If(r.VerImm AndAlso r.VerLun, "", " - NON VERIFICATO")))
                Next
                cad.Testo(New G2dPunto(x0 + 0.1, testa + 2), String.Join(vbLf, righe), Color.Red, ContentAlignment.BottomLeft)
            End If
            ' The test profiles: a width of lar for the largest reading of each kind.
            Dim xs As Double = x0 + lar * 1.2
            For Each p In {d.Spt, d.Cpt}
                If p.NumeroDati = 0 Then Continue For
                Dim vmax As Double = Math.Max(p.V.Max(), 1)
                Dim colore As Color = If(p Is d.Spt, Color.DarkGreen, Color.DarkRed)
                cad.Linea(New G2dPunto(xs, zsup), New G2dPunto(xs, p.Z.Min()), Color.Gray)
                p.Disegna(cad, xs, lar, vmax, colore, False)
                cad.Testo(New G2dPunto(xs, zsup), If(p Is d.Spt, "Nspt", "qc"), colore, ContentAlignment.BottomLeft)
                xs += lar * 1.2
            Next
        End Sub

#End Region

    End Class

    ''' <summary>
    ''' How the model is drawn: IndiceSollecitazione is the load drawn with its settlements, -1
    ''' for none.
    ''' </summary>
    Public Class ModCedoGranIndicazioniDisegno
        Inherits Model.IndicazioniDisegno

        Public Property IndiceSollecitazione As Integer = -1
    End Class

    ''' <summary>
    ''' The options of IS CedoGran: the energy ratio of the SPT test and Poisson's ratio of the
    ''' soil, both for Berardi and Lancellotta.
    ''' </summary>
    <Serializable>
    Public Class ModCedoGranOpzioni
        Inherits ModOpzioni

        Friend RapportoEnergia, Poisson As Double

        Friend Sub New()
            Leggi(Salvati(CreaParametriDefault()))
        End Sub

        Public Shared Function CreaParametriDefault() As PrmParametri
            Dim p As New PrmParametri("Opzioni IS CedoGran")
            Dim c As PrmParCartella = p.AggiungiRamo("Calcolo dei cedimenti").AggiungiCartella("Berardi e Lancellotta")
            c.AggiungiParDoubleConvalidaMinMax(0, "Rapporto di energia della prova SPT (%).", UMis.Dimensione.Numero, 60, 30, 100)
            c.AggiungiParDoubleConvalidaMinMax(1, "Coefficiente di Poisson del terreno.", UMis.Dimensione.Numero, 0.15, 0, 0.49)
            Return p
        End Function

        Protected Overrides Sub Leggi(ByVal p As PrmParametri)
            RapportoEnergia = p.ParDouble(0)
            Poisson = p.ParDouble(1)
        End Sub

    End Class

End Namespace
