' Stand-in for the missing OmniaIS library, written from the way this project calls it.

Namespace OmniaIS.Geo

    ''' <summary>
    ''' The parameters drawn from the tests: relative density Dr, angle of shearing resistance φ',
    ''' undrained shear strength su, shear wave velocity Vs. Calcolato, Qmax, Mean and Operativo
    ''' are the same four, in the order of the columns that show them.
    ''' </summary>
    Public Enum Parametro
        Dr = 0
        Fi = 1
        Su = 2
        Vs = 3
        Calcolato = Dr
        Qmax = Fi
        Mean = Su
        Operativo = Vs
    End Enum

End Namespace

Namespace OmniaIS

    ''' <summary>
    ''' How the values of several correlations, or of several tests, make one: 0 their mean
    ''' (MediaAritmetica, PiuVicinoSottoQuota), 1 the most cautious, the least of them
    ''' (MediaGeometrica, PiuVicino).
    ''' </summary>
    Public Class GeoInterpretazione

        Public Enum MetodoSceltaValore
            MediaAritmetica = 0
            MediaGeometrica = 1
            PiuVicinoSottoQuota = 0
            PiuVicino = 1
        End Enum

        Friend Shared Function Scegli(ByVal valori As IEnumerable(Of Double), ByVal m As MetodoSceltaValore) As Double
            Return If(m = MetodoSceltaValore.MediaAritmetica, valori.Average(), valori.Min())
        End Function

        Friend Shared Function Descrizione(ByVal m As MetodoSceltaValore) As String
            Return If(m = MetodoSceltaValore.MediaAritmetica, "valore medio", "valore più cautelativo (il minore)")
        End Function

    End Class

    ''' <summary>
    ''' What the correlations read at a reading: the level and depth (m), the stresses (kPa), the
    ''' blow count N as read, N60 (corrected for energy, rods, sampler and borehole as the options
    ''' say) and Ncorr (N60 also corrected for the overburden when the options say so); the cone
    ''' resistance qc as read, qt (corrected for the net area when the options say so) and its
    ''' normalised value qc1 = (qt/pa)·(pa/σ'v0)^n; OCR and D50 (mm) of the layer; pa (kPa).
    ''' </summary>
    Friend Class GeoIntPunto
        Friend Quota, Profondita, Sv, U, Sve As Double
        Friend N, Ce, Cr, Cs, Cb, Cn, N60, Ncorr As Double
        Friend Qc, Qt, Qc1 As Double
        Friend OCR, D50, Pa As Double
    End Class

    ''' <summary>
    ''' The correlations chosen for one parameter and one kind of test, with the flag that the
    ''' parameter is drawn from that kind of test. Each correlation is numbered by its place in
    ''' Nomi.
    ''' </summary>
    <Serializable>
    Public MustInherit Class GeoIntCorrelazioni
        Friend Attivo As Boolean
        Friend Metodi As New List(Of Integer)

        ''' <summary>
        ''' The names of the correlations there are, with their authors.
        ''' </summary>
        Friend MustOverride ReadOnly Property Nomi As String()

        ''' <summary>
        ''' The value by correlation m at a reading; NaN where it gives none.
        ''' </summary>
        Friend MustOverride Function Valore(ByVal m As Integer, ByVal p As GeoIntPunto) As Double

        ''' <summary>
        ''' The names of the correlations chosen, or "Nessuna".
        ''' </summary>
        Friend Function NomiScelti() As String
            If Metodi.Count = 0 Then Return "Nessuna"
            Return String.Join(", ", Metodi.Select(Function(m) Nomi(m)))
        End Function

        Friend Function Copia() As GeoIntCorrelazioni
            Dim c As GeoIntCorrelazioni = CType(MemberwiseClone(), GeoIntCorrelazioni)
            c.Metodi = New List(Of Integer)(Metodi)
            Return c
        End Function

        Friend Sub Imposta(ByVal attivo As Boolean, ByVal ParamArray metodi As Integer())
            Me.Attivo = attivo
            Me.Metodi = metodi.ToList()
        End Sub

        Protected Shared Function Log(ByVal x As Double) As Double
            Return If(x > 0, Math.Log10(x), Double.NaN)
        End Function

        Protected Shared Function Gradi(ByVal rad As Double) As Double
            Return rad * 180 / Math.PI
        End Function
    End Class

    ''' <summary>
    ''' Dr (%) from SPT.
    ''' </summary>
    <Serializable>
    Public Class GeoIntSptDr
        Inherits GeoIntCorrelazioni

        Friend Overrides ReadOnly Property Nomi As String()
            Get
                Return {"Gibbs e Holtz (1957)", "Skempton (1986)", "Kulhawy e Mayne (1990)"}
            End Get
        End Property

        ''' <summary>
        ''' Gibbs and Holtz as Meyerhof wrote it: Dr = √(N60 / (17 + 24·σ'v0/pa)); Skempton:
        ''' Dr = √((N1)60 / 60); Kulhawy and Mayne: Dr = √((N1)60 / ((60 + 25·log D50)·OCR^0.18)).
        ''' </summary>
        Friend Overrides Function Valore(ByVal m As Integer, ByVal p As GeoIntPunto) As Double
            Select Case m
                Case 0 : Return 100 * Math.Sqrt(p.N60 / (17 + 24 * p.Sve / p.Pa))
                Case 1 : Return 100 * Math.Sqrt(p.Ncorr / 60)
                Case Else : Return 100 * Math.Sqrt(p.Ncorr / ((60 + 25 * Log(p.D50)) * p.OCR ^ 0.18))
            End Select
        End Function
    End Class

    ''' <summary>
    ''' φ' (degrees) from SPT.
    ''' </summary>
    <Serializable>
    Public Class GeoIntSptFi
        Inherits GeoIntCorrelazioni

        Friend Overrides ReadOnly Property Nomi As String()
            Get
                Return {"Peck, Hanson e Thornburn (1974)", "Hatanaka e Uchida (1996)", "Schmertmann (1975)", "Japan Road Bureau"}
            End Get
        End Property

        ''' <summary>
        ''' Peck, Hanson and Thornburn as Wolff fitted them: φ' = 27.1 + 0.3·(N1)60 - 0.00054·(N1)60²;
        ''' Hatanaka and Uchida: φ' = √(20·(N1)60) + 20; Schmertmann as Kulhawy and Mayne wrote it:
        ''' φ' = atan[(N60 / (12.2 + 20.3·σ'v0/pa))^0.34]; Japan Road Bureau: φ' = √(15·N60) + 15.
        ''' </summary>
        Friend Overrides Function Valore(ByVal m As Integer, ByVal p As GeoIntPunto) As Double
            Select Case m
                Case 0 : Return 27.1 + 0.3 * p.Ncorr - 0.00054 * p.Ncorr ^ 2
                Case 1 : Return Math.Sqrt(20 * p.Ncorr) + 20
                Case 2 : Return Gradi(Math.Atan((p.N60 / (12.2 + 20.3 * p.Sve / p.Pa)) ^ 0.34))
                Case Else : Return Math.Sqrt(15 * p.N60) + 15
            End Select
        End Function
    End Class

    ''' <summary>
    ''' su (kPa) from SPT.
    ''' </summary>
    <Serializable>
    Public Class GeoIntSptSu
        Inherits GeoIntCorrelazioni

        Friend Overrides ReadOnly Property Nomi As String()
            Get
                Return {"Terzaghi e Peck (1967)", "Stroud (1974)", "Hara et al. (1974)"}
            End Get
        End Property

        ''' <summary>
        ''' Terzaghi and Peck: su = 6.25·N60; Stroud: su = 4.5·N60; Hara et al.: su = 29·N60^0.72.
        ''' </summary>
        Friend Overrides Function Valore(ByVal m As Integer, ByVal p As GeoIntPunto) As Double
            Select Case m
                Case 0 : Return 6.25 * p.N60
                Case 1 : Return 4.5 * p.N60
                Case Else : Return 29 * p.N60 ^ 0.72
            End Select
        End Function
    End Class

    ''' <summary>
    ''' Vs (m/s) from SPT.
    ''' </summary>
    <Serializable>
    Public Class GeoIntSptVs
        Inherits GeoIntCorrelazioni

        Friend Overrides ReadOnly Property Nomi As String()
            Get
                Return {"Ohta e Goto (1978)", "Imai e Tonouchi (1982)", "Ohsaki e Iwasaki (1973)"}
            End Get
        End Property

        ''' <summary>
        ''' Ohta and Goto: Vs = 85.35·N60^0.348; Imai and Tonouchi: Vs = 97·N60^0.314; Ohsaki and
        ''' Iwasaki: Vs = 82·N60^0.39.
        ''' </summary>
        Friend Overrides Function Valore(ByVal m As Integer, ByVal p As GeoIntPunto) As Double
            Select Case m
                Case 0 : Return 85.35 * p.N60 ^ 0.348
                Case 1 : Return 97 * p.N60 ^ 0.314
                Case Else : Return 82 * p.N60 ^ 0.39
            End Select
        End Function
    End Class

    ''' <summary>
    ''' Dr (%) from CPT.
    ''' </summary>
    <Serializable>
    Public Class GeoIntCptDr
        Inherits GeoIntCorrelazioni

        Friend Overrides ReadOnly Property Nomi As String()
            Get
                Return {"Lancellotta (1983)", "Baldi et al. (1986)", "Kulhawy e Mayne (1990)"}
            End Get
        End Property

        ''' <summary>
        ''' Lancellotta: Dr = -98 + 66·log(qc / √σ'v0), in t/m²; Baldi et al.:
        ''' Dr = ln[qc / (157·σ'v0^0.55)] / 2.41, in kPa; Kulhawy and Mayne: Dr = √(qc1 / (305·OCR^0.18)).
        ''' </summary>
        Friend Overrides Function Valore(ByVal m As Integer, ByVal p As GeoIntPunto) As Double
            Const T As Double = 9.80665
            Select Case m
                Case 0 : Return -98 + 66 * Log(p.Qt / T / Math.Sqrt(p.Sve / T))
                Case 1 : Return 100 * Math.Log(p.Qt / (157 * p.Sve ^ 0.55)) / 2.41
                Case Else : Return 100 * Math.Sqrt(p.Qc1 / (305 * p.OCR ^ 0.18))
            End Select
        End Function
    End Class

    ''' <summary>
    ''' φ' (degrees) from CPT.
    ''' </summary>
    <Serializable>
    Public Class GeoIntCptFi
        Inherits GeoIntCorrelazioni

        Friend Overrides ReadOnly Property Nomi As String()
            Get
                Return {"Robertson e Campanella (1983)", "Kulhawy e Mayne (1990)"}
            End Get
        End Property

        ''' <summary>
        ''' Robertson and Campanella: φ' = atan[0.1 + 0.38·log(qc/σ'v0)]; Kulhawy and Mayne:
        ''' φ' = 17.6 + 11·log(qc1).
        ''' </summary>
        Friend Overrides Function Valore(ByVal m As Integer, ByVal p As GeoIntPunto) As Double
            If m = 0 Then Return Gradi(Math.Atan(0.1 + 0.38 * Log(p.Qt / p.Sve)))
            Return 17.6 + 11 * Log(p.Qc1)
        End Function
    End Class

    ''' <summary>
    ''' su (kPa) from CPT, with the cone factor Nk.
    ''' </summary>
    <Serializable>
    Public Class GeoIntCptSu
        Inherits GeoIntCorrelazioni

        Friend Nk As Double = 15

        Friend Overrides ReadOnly Property Nomi As String()
            Get
                Return {"Fattore di cono Nk"}
            End Get
        End Property

        ''' <summary>
        ''' su = (qt - σv0) / Nk.
        ''' </summary>
        Friend Overrides Function Valore(ByVal m As Integer, ByVal p As GeoIntPunto) As Double
            Return (p.Qt - p.Sv) / Nk
        End Function
    End Class

    ''' <summary>
    ''' Vs (m/s) from CPT.
    ''' </summary>
    <Serializable>
    Public Class GeoIntCptVs
        Inherits GeoIntCorrelazioni

        Friend Overrides ReadOnly Property Nomi As String()
            Get
                Return {"Baldi et al. (1989)", "Mayne e Rix (1995)"}
            End Get
        End Property

        ''' <summary>
        ''' Baldi et al.: Vs = 277·qc^0.13·σ'v0^0.27, in MPa; Mayne and Rix: Vs = 1.75·qc^0.627, in kPa.
        ''' </summary>
        Friend Overrides Function Valore(ByVal m As Integer, ByVal p As GeoIntPunto) As Double
            If m = 0 Then Return 277 * (p.Qt / 1000) ^ 0.13 * (p.Sve / 1000) ^ 0.27
            Return 1.75 * p.Qt ^ 0.627
        End Function
    End Class

    ''' <summary>
    ''' The correlations of a layer: for each parameter, those from SPT and those from CPT.
    ''' </summary>
    <Serializable>
    Public Class GeoIntInsMetodi

        Public Property IntSptDr As New GeoIntSptDr
        Public Property IntSptFi As New GeoIntSptFi
        Public Property IntSptSu As New GeoIntSptSu
        Public Property IntSptVs As New GeoIntSptVs
        Public Property IntCptDr As New GeoIntCptDr
        Public Property IntCptFi As New GeoIntCptFi
        Public Property IntCptSu As New GeoIntCptSu
        Public Property IntCptVs As New GeoIntCptVs

        ''' <summary>
        ''' The correlations of parameter p from SPT, or from CPT when cpt.
        ''' </summary>
        Friend Function Correlazioni(ByVal cpt As Boolean, ByVal p As Geo.Parametro) As GeoIntCorrelazioni
            If cpt Then Return {CType(IntCptDr, GeoIntCorrelazioni), IntCptFi, IntCptSu, IntCptVs}(p)
            Return {CType(IntSptDr, GeoIntCorrelazioni), IntSptFi, IntSptSu, IntSptVs}(p)
        End Function

        Friend Function Copia() As GeoIntInsMetodi
            Return New GeoIntInsMetodi With {
                .IntSptDr = CType(IntSptDr.Copia(), GeoIntSptDr), .IntSptFi = CType(IntSptFi.Copia(), GeoIntSptFi),
                .IntSptSu = CType(IntSptSu.Copia(), GeoIntSptSu), .IntSptVs = CType(IntSptVs.Copia(), GeoIntSptVs),
                .IntCptDr = CType(IntCptDr.Copia(), GeoIntCptDr), .IntCptFi = CType(IntCptFi.Copia(), GeoIntCptFi),
                .IntCptSu = CType(IntCptSu.Copia(), GeoIntCptSu), .IntCptVs = CType(IntCptVs.Copia(), GeoIntCptVs)}
        End Function

        ''' <summary>
        ''' The correlations that suit a layer: Dr and φ' for gravel and sand, su for silt, clay and
        ''' peat, Vs for every soil; none for rock.
        ''' </summary>
        Friend Sub Proponi(ByVal cpt As Boolean, ByVal tipo As Geo.TipoTerreno, ByVal classe As GeoClasseTerreno)
            Dim terreno As Boolean = tipo = Geo.TipoTerreno.Terreno
            Dim granulare As Boolean = terreno AndAlso classe.Granulare
            If cpt Then
                IntCptDr.Imposta(granulare, 1)
                IntCptFi.Imposta(granulare, 0)
                IntCptSu.Imposta(terreno AndAlso Not granulare, 0)
                IntCptVs.Imposta(terreno, If(granulare, 0, 1))
            Else
                IntSptDr.Imposta(granulare, 1)
                IntSptFi.Imposta(granulare, 0, 1)
                IntSptSu.Imposta(terreno AndAlso Not granulare, 1)
                IntSptVs.Imposta(terreno, 0)
            End If
        End Sub

    End Class

    ''' <summary>
    ''' The instrument of an SPT test: the energy ratio ER (%) of its hammer, the diameter of the
    ''' borehole (mm), the sampler with or without its liner, the length of the rods above ground (m).
    ''' </summary>
    <Serializable>
    Public Class GeoStrumentoSpt
        Friend Energia As Double = 60
        Friend DiametroForo As Double = 100
        Friend ConAstuccio As Boolean = True
        Friend AsteFuoriTerra As Double = 1

        Friend Function Copia() As GeoStrumentoSpt
            Return CType(MemberwiseClone(), GeoStrumentoSpt)
        End Function
    End Class

    ''' <summary>
    ''' The instrument of a CPT test: a mechanical or an electric cone, with the net area ratio a
    ''' of the electric one.
    ''' </summary>
    <Serializable>
    Public Class GeoStrumentoCpt
        Friend Elettrica As Boolean
        Friend RapportoAree As Double = 0.8

        Friend Function Copia() As GeoStrumentoCpt
            Return CType(MemberwiseClone(), GeoStrumentoCpt)
        End Function
    End Class

    ''' <summary>
    ''' The corrections of the blow counts, each on or off: energy CE = ER/60, rod length CR,
    ''' sampler CS and borehole CB (Skempton 1986, as Youd et al. 2001 tabulate them) give N60;
    ''' the overburden CN = √(pa/σ'v0) ≤ 1.7 (Liao and Whitman 1986) gives (N1)60.
    ''' </summary>
    <Serializable>
    Public Class GeoIntOpzSpt
        Friend Energia As Boolean = True
        Friend Aste As Boolean = True
        Friend Campionatore As Boolean = True
        Friend Foro As Boolean = True
        Friend Sovraccarico As Boolean = True

        Friend Function Copia() As GeoIntOpzSpt
            Return CType(MemberwiseClone(), GeoIntOpzSpt)
        End Function

        Friend Const CnMax As Double = 1.7

        ''' <summary>
        ''' Fills N60 and Ncorr of a reading from its N and stresses, with the instrument s.
        ''' </summary>
        Friend Sub Correggi(ByVal p As GeoIntPunto, ByVal s As GeoStrumentoSpt)
            p.Ce = If(Energia, s.Energia / 60, 1)
            Dim l As Double = p.Profondita + s.AsteFuoriTerra
            p.Cr = If(Not Aste, 1, If(l < 3, 0.75, If(l < 4, 0.8, If(l < 6, 0.85, If(l < 10, 0.95, 1)))))
            p.Cs = If(Campionatore AndAlso Not s.ConAstuccio, 1.2, 1)
            p.Cb = If(Not Foro OrElse s.DiametroForo <= 115, 1, If(s.DiametroForo <= 150, 1.05, 1.15))
            p.N60 = p.N * p.Ce * p.Cr * p.Cs * p.Cb
            p.Cn = If(Sovraccarico, If(p.Sve > 0, Math.Min(CnMax, Math.Sqrt(p.Pa / p.Sve)), CnMax), 1)
            p.Ncorr = p.N60 * p.Cn
        End Sub
    End Class

    ''' <summary>
    ''' The corrections of the cone resistance: the net area of an electric cone,
    ''' qt = qc + u0·(1 - a) with the water pressure u0 at rest; the exponent n of the stress in
    ''' qc1 = (qt/pa)·(pa/σ'v0)^n.
    ''' </summary>
    <Serializable>
    Public Class GeoIntOpzCpt
        Friend AreaNetta As Boolean = True
        Friend Esponente As Double = 0.5

        Friend Function Copia() As GeoIntOpzCpt
            Return CType(MemberwiseClone(), GeoIntOpzCpt)
        End Function

        Friend Sub Correggi(ByVal p As GeoIntPunto, ByVal s As GeoStrumentoCpt)
            p.Qt = p.Qc + If(AreaNetta AndAlso s.Elettrica, p.U * (1 - s.RapportoAree), 0)
            p.Qc1 = If(p.Sve > 0, p.Qt / p.Pa * (p.Pa / p.Sve) ^ Esponente, Double.NaN)
        End Sub
    End Class

    ''' <summary>
    ''' The characteristic value of the values of a test in a layer: their mean Xm, or the 5%
    ''' fractile of the mean Xm - t·s/√n, or the 5% fractile of the values Xm - t·s·√(1 + 1/n),
    ''' with t of Student at 95% and n - 1 degrees of freedom (Eurocode 7).
    ''' </summary>
    <Serializable>
    Public Class GeoIntOpzStatistica

        Friend Enum MetodoCaratteristico
            Media
            FrattileMedia
            FrattileValori
        End Enum

        Friend Shared ReadOnly Descrizioni As String() = {"Valore medio", "Frattile 5% della media", "Frattile 5% dei valori"}

        Friend Metodo As MetodoCaratteristico = MetodoCaratteristico.FrattileMedia

        Friend Function Copia() As GeoIntOpzStatistica
            Return CType(MemberwiseClone(), GeoIntOpzStatistica)
        End Function

        ''' <summary>
        ''' t of Student, one-sided at 95%, for 1 to 30 degrees of freedom.
        ''' </summary>
        Private Shared ReadOnly s_t As Double() = {6.314, 2.92, 2.353, 2.132, 2.015, 1.943, 1.895, 1.86, 1.833, 1.812,
                                                   1.796, 1.782, 1.771, 1.761, 1.753, 1.746, 1.74, 1.734, 1.729, 1.725,
                                                   1.721, 1.717, 1.714, 1.711, 1.708, 1.706, 1.703, 1.701, 1.699, 1.697}

        Friend Shared Function Student(ByVal gradi As Integer) As Double
            If gradi <= 30 Then Return s_t(gradi - 1)
            If gradi <= 60 Then Return 1.697 - (1.697 - 1.671) * (gradi - 30) / 30
            If gradi <= 120 Then Return 1.671 - (1.671 - 1.658) * (gradi - 60) / 60
            Return 1.645
        End Function

        ''' <summary>
        ''' Xk of the values; with a single value, the value.
        ''' </summary>
        Friend Function Caratteristico(ByVal v As IList(Of Double)) As Double
            Dim n As Integer = v.Count
            Dim m As Double = v.Average()
            If n < 2 OrElse Metodo = MetodoCaratteristico.Media Then Return m
            Dim s As Double = Scarto(v)
            Dim t As Double = Student(n - 1)
            Return If(Metodo = MetodoCaratteristico.FrattileMedia, m - t * s / Math.Sqrt(n), m - t * s * Math.Sqrt(1 + 1 / n))
        End Function

        ''' <summary>
        ''' The standard deviation of a sample, 0 for a single value.
        ''' </summary>
        Friend Shared Function Scarto(ByVal v As IList(Of Double)) As Double
            If v.Count < 2 Then Return 0
            Dim m As Double = v.Average()
            Return Math.Sqrt(v.Sum(Function(x) (x - m) ^ 2) / (v.Count - 1))
        End Function

    End Class

End Namespace
