' Stand-in for the missing OmniaIS library, written from the way this project calls it.

Imports System.IO
Imports System.Runtime.Serialization
Imports System.Xml.Linq

Namespace OmniaIS.ProGeo

    ''' <summary>
    ''' The file of IS CedoEdo: the model, saved as XML under a header that names the program.
    ''' </summary>
    Public Class DBCedoEdo
        Inherits DBModello(Of ModCedoEdo)
    End Class

    ''' <summary>
    ''' Oedometric settlement of a rectangular or circular footing on layered soil: the data, the
    ''' calculation, its report and its drawing.
    ''' </summary>
    <Serializable>
    Public Class ModCedoEdo
        Inherits ModModello

        ''' <summary>
        ''' How the strain of the soil is found. Each method has two names, one for each value:
        ''' Default/Calcolo: mv; Met0/MetodoEdoTerzaglTab: a mean mv from RR and CR;
        ''' Met1/MetodoEdoSchmert: a mean mv from cr and cc; Met2/MetodoEdoBurBur: RR and CR;
        ''' Met3/MetodoEdoTerzaglTer: cr and cc.
        ''' </summary>
        Public Enum ModMetodo
            [Default] = 0
            Calcolo = 0
            Met0 = 1
            MetodoEdoTerzaglTab = 1
            Met1 = 2
            MetodoEdoSchmert = 2
            Met2 = 3
            MetodoEdoBurBur = 3
            Met3 = 4
            MetodoEdoTerzaglTer = 4
        End Enum

        Private ReadOnly m_dati As New DatiCedoEdo
        <NonSerialized>
        Private m_opzioni As New ModCedoEdoOpzioni

        Public ReadOnly Property Dati As DatiCedoEdo
            Get
                Return m_dati
            End Get
        End Property

        ''' <summary>
        ''' The options are global parameters, not data of the file: a model read from a file or
        ''' the clipboard takes the current ones.
        ''' </summary>
        Public ReadOnly Property Opzioni As ModCedoEdoOpzioni
            Get
                Return m_opzioni
            End Get
        End Property

        <OnDeserialized>
        Private Sub DopoLettura(ByVal c As StreamingContext)
            m_opzioni = New ModCedoEdoOpzioni
        End Sub

#Region "Calcolo"

        ''' <summary>
        ''' One sublayer of the calculation, at the elevation of its centre.
        ''' </summary>
        Friend Class Sottostrato
            Friend Strato As String
            Friend Quota, Spessore, Sv0, U, DSigma, Sp, Eps, Cedimento As Double
        End Class

        ''' <summary>
        ''' The sublayers under the footing for the load N, down to the depth of the options. Each
        ''' layer runs from its elevation down to the next layer's, the last one down to that depth.
        ''' </summary>
        Friend Function Calcola(ByVal n As Double) As List(Of Sottostrato)
            Dim d As DatiCedoEdo = m_dati
            Dim ris As New List(Of Sottostrato)
            Dim q As Double = n / d.AreaFondazione()
            Dim fondo As Double = d.CarQuota - m_opzioni.ProfonditaMassima
            For i As Integer = 0 To d.StrNumero - 1
                Dim zt As Double = Math.Min(d.StrQuota(i), d.CarQuota)
                Dim zb As Double = If(i < d.StrNumero - 1, Math.Max(d.StrQuota(i + 1), fondo), fondo)
                If zt <= zb Then Continue For
                Dim ns As Integer = CInt(Math.Ceiling((zt - zb) / m_opzioni.SpessoreSottostrato - 0.000000001))
                Dim dh As Double = (zt - zb) / ns
                ' The mean-mv methods take the strain of the layer's middle for the whole layer.
                Dim mvmed As Double = 0
                If d.MetCalc = ModMetodo.Met0 OrElse d.MetCalc = ModMetodo.Met1 Then
                    Dim zm As Double = (zt + zb) / 2
                    Dim dsm As Double = q * d.Influenza(d.CarQuota - zm)
                    If dsm > 0 Then mvmed = Deformazione(i, d.TensioneEfficace(zm), dsm) / dsm
                End If
                For k As Integer = 0 To ns - 1
                    Dim s As New Sottostrato With {.Strato = d.StrNome(i), .Quota = zt - (k + 0.5) * dh, .Spessore = dh}
                    s.U = d.Pressione(s.Quota)
                    s.Sv0 = d.TensioneEfficace(s.Quota)
                    s.Sp = d.StrOCR(i) * s.Sv0
                    s.DSigma = q * d.Influenza(d.CarQuota - s.Quota)
                    Select Case d.MetCalc
                        Case ModMetodo.Met0, ModMetodo.Met1 : s.Eps = mvmed * s.DSigma
                        Case ModMetodo.Default : s.Eps = d.StrMv0Mv(i) * s.DSigma
                        Case Else : s.Eps = Deformazione(i, s.Sv0, s.DSigma)
                    End Select
                    s.Cedimento = s.Eps * dh
                    ris.Add(s)
                Next
            Next
            Return ris
        End Function

        ''' <summary>
        ''' Strain of layer i from the effective stress sv0 under the increase ds, on the oedometric
        ''' curve of RR and CR, or of cr/(1+e0) and cc/(1+e0) for the methods on cr and cc; the
        ''' preconsolidation stress is OCR·sv0.
        ''' </summary>
        Private Function Deformazione(ByVal i As Integer, ByVal sv0 As Double, ByVal ds As Double) As Double
            Dim d As DatiCedoEdo = m_dati
            Dim rr, cr As Double
            If d.MetCalc = ModMetodo.Met1 OrElse d.MetCalc = ModMetodo.Met3 Then
                rr = d.StrMv2cr(i) / (1 + d.StrE(i))
                cr = d.StrMv2cc(i) / (1 + d.StrE(i))
            Else
                rr = d.StrMv1RR(i)
                cr = d.StrMv1CR(i)
            End If
            Dim sp As Double = d.StrOCR(i) * sv0
            Dim sf As Double = sv0 + ds
            If sf <= sp Then Return rr * Math.Log10(sf / sv0)
            Return rr * Math.Log10(sp / sv0) + cr * Math.Log10(sf / sp)
        End Function

        Private Shared ReadOnly s_metodi As String() = {"Direttamente da mv", "Da mv medio calcolato con RR e CR", "Da mv medio calcolato con cr e cc", "Direttamente da RR e CR", "Direttamente da cr e cc"}

#End Region

#Region "Relazione e disegno"

        Public Overrides Function CreaRelazione(ByVal ind As Model.IndicazioniRelazione) As RelRelazione
            Dim d As DatiCedoEdo = m_dati
            Dim u As New UnitaRelazione(ind.UMConvenzioni)
            Dim rel As New RelRelazione("Calcolo dei cedimenti edometrici", ind)
            rel.Paragrafo("Cedimenti edometrici di una fondazione " & If(d.CarTipo = G2d.Forma.Circolo, "circolare", "rettangolare") & " su stratigrafia eterogenea.")

            rel.Titolo("Stratigrafia", 2)
            rel.Tabella({"Strato", "Quota [" & u.L & "]", "gd [" & u.G & "]", "gt [" & u.G & "]", "OCR", "e0", "mv [m²/kN]", "RR", "CR", "cr", "cc"},
                        Enumerable.Range(0, d.StrNumero).Select(Function(i) New String() {
                            d.StrNome(i), u.Lun(d.StrQuota(i)), u.Pes(d.StrGd(i)), u.Pes(d.StrGt(i)), d.StrOCR(i).ToString("0.00"), d.StrE(i).ToString("0.00"),
                            d.StrMv0Mv(i).ToString("0.00E+0"), d.StrMv1RR(i).ToString("0.0000"), d.StrMv1CR(i).ToString("0.0000"), d.StrMv2cr(i).ToString("0.0000"), d.StrMv2cc(i).ToString("0.0000")}))
            rel.Paragrafo(If(d.FaldaAttiva, "Falda alla quota " & u.Lun(d.FaldaZ0) & " " & u.L & ", peso di volume dell'acqua " & u.Pes(d.FaldaGw) & " " & u.G & ".", "Falda assente."))

            rel.Titolo("Fondazione", 2)
            If d.CarTipo = G2d.Forma.Circolo Then
                rel.Paragrafo("Fondazione circolare di raggio " & u.Lun(d.CarCircRaggio) & " " & u.L & ", piano di posa alla quota " & u.Lun(d.CarQuota) & " " & u.L & ".")
            Else
                rel.Paragrafo("Fondazione rettangolare di base " & u.Lun(d.CarRettLatoX) & " " & u.L & " e lunghezza " & u.Lun(d.CarRettLatoY) & " " & u.L & ", piano di posa alla quota " & u.Lun(d.CarQuota) & " " & u.L & ".")
            End If
            rel.Tabella({"Condizione", "N [" & u.F & "]"}, Enumerable.Range(0, d.CarNumero).Select(Function(i) New String() {d.CarNome(i), u.For(d.CarValore(i))}))
            rel.Immagine(Sub(g, r) DisegnaImmagine(g, r, New Model.IndicazioniDisegno With {.UMConvenzioni = ind.UMConvenzioni}), "Sezione del modello")

            rel.Titolo("Metodo di calcolo", 2)
            rel.Paragrafo("Deformabilità: " & s_metodi(d.MetCalc) & ". Incremento di tensione al centro della fondazione secondo Boussinesq; " &
                          "sottostrati di spessore massimo " & u.Lun(m_opzioni.SpessoreSottostrato) & " " & u.L & " fino a " & u.Lun(m_opzioni.ProfonditaMassima) & " " & u.L & " sotto il piano di posa.")

            rel.Titolo("Risultati", 2)
            For c As Integer = 0 To d.CarNumero - 1
                Dim ris As List(Of Sottostrato) = Calcola(d.CarValore(c))
                rel.Titolo(d.CarNome(c) & ": N = " & u.For(d.CarValore(c)) & " " & u.F & ", q = " & (d.CarValore(c) / d.AreaFondazione()).ToString("0.00") & " kPa", 3)
                rel.Tabella({"Strato", "Quota [" & u.L & "]", "h [" & u.L & "]", "u [kPa]", "σ'v0 [kPa]", "σ'p [kPa]", "Δσ [kPa]", "ε", "Δs [cm]"},
                            ris.Select(Function(s) New String() {s.Strato, u.Lun(s.Quota), u.Lun(s.Spessore), s.U.ToString("0.00"), s.Sv0.ToString("0.00"), s.Sp.ToString("0.00"),
                                                                s.DSigma.ToString("0.00"), s.Eps.ToString("0.00000"), (s.Cedimento * 100).ToString("0.000")}))
                rel.Paragrafo("Cedimento totale: " & (ris.Sum(Function(s) s.Cedimento) * 100).ToString("0.00") & " cm.")
            Next
            Return rel
        End Function

        ''' <summary>
        ''' A vertical section: the layers as bands with their names down to the depth of the
        ''' calculation, the water table, the footing and the first load.
        ''' </summary>
        Friend Overrides Sub Disegna(ByVal cad As CtrMiniCad, ByVal opz As Model.IndicazioniDisegno)
            Dim d As DatiCedoEdo = m_dati
            Dim mezza As Double = If(d.CarTipo = G2d.Forma.Circolo, d.CarCircRaggio, d.CarRettLatoX / 2)
            Dim lar As Double = Math.Max(4 * mezza, 5)
            Dim fondo As Double = d.CarQuota - m_opzioni.ProfonditaMassima
            Dim colori As Color() = {Color.FromArgb(236, 222, 188), Color.FromArgb(214, 196, 150), Color.FromArgb(200, 212, 170), Color.FromArgb(222, 206, 206)}
            For i As Integer = 0 To d.StrNumero - 1
                Dim zt As Double = d.StrQuota(i)
                Dim zb As Double = If(i < d.StrNumero - 1, d.StrQuota(i + 1), Math.Min(fondo, zt - 1))
                cad.Poligono({New G2dPunto(-lar, zt), New G2dPunto(lar, zt), New G2dPunto(lar, zb), New G2dPunto(-lar, zb)}, colori(i Mod colori.Length), Color.Gray)
                cad.Testo(New G2dPunto(-lar, zt), " " & d.StrNome(i), Color.Black, ContentAlignment.TopLeft)
            Next
            If d.FaldaAttiva Then
                cad.Linea(New G2dPunto(-lar, d.FaldaZ0), New G2dPunto(lar, d.FaldaZ0), Color.Blue)
                Dim xf As Double = lar * 0.75
                cad.Poligono({New G2dPunto(xf - 0.2, d.FaldaZ0 + 0.3), New G2dPunto(xf + 0.2, d.FaldaZ0 + 0.3), New G2dPunto(xf, d.FaldaZ0)}, Color.Blue, Color.Blue)
                cad.Testo(New G2dPunto(xf + 0.3, d.FaldaZ0), "Falda", Color.Blue, ContentAlignment.BottomLeft)
            End If
            Dim sp As Double = Math.Max(0.3, mezza / 4)
            Dim zf As Double = d.CarQuota
            cad.Poligono({New G2dPunto(-mezza, zf), New G2dPunto(mezza, zf), New G2dPunto(mezza, zf + sp), New G2dPunto(-mezza, zf + sp)}, Color.Silver, Color.Black)
            If d.CarNumero > 0 Then
                Dim testa As Double = zf + sp
                cad.Linea(New G2dPunto(0, testa + 2), New G2dPunto(0, testa), Color.Red)
                cad.Poligono({New G2dPunto(-0.15, testa + 0.4), New G2dPunto(0.15, testa + 0.4), New G2dPunto(0, testa)}, Color.Red, Color.Red)
                cad.Testo(New G2dPunto(0.1, testa + 2), d.CarNome(0) & ": N = " & d.CarValore(0).ToString("0.##") & " kN", Color.Red, ContentAlignment.BottomLeft)
            End If
        End Sub

#End Region

    End Class

    ''' <summary>
    ''' The data of IS CedoEdo, in base units (m, kN). While ControllaOgniDatoInserito is True a
    ''' setter refuses a value out of its range with an ArgumentException and leaves the data as
    ''' they were; layer elevations must go down from the first layer to the last.
    ''' </summary>
    <Serializable>
    Public Class DatiCedoEdo
        Inherits ModDati

        <Serializable>
        Private Class Strato
            Friend Nome As String
            Friend Quota, Gd, Gt, OCR, E, Mv, RR, CR, Cr2, Cc As Double

            Friend Function Copia() As Strato
                Return CType(MemberwiseClone(), Strato)
            End Function
        End Class

        <Serializable>
        Private Class Carico
            Friend Nome As String
            Friend N As Double
        End Class

        Private ReadOnly m_strati As New List(Of Strato) From {New Strato With {.Nome = "Strato 1", .Quota = 0, .Gd = 18, .Gt = 20, .OCR = 1, .E = 0.8,
                                                                               .Mv = 0.0001, .RR = 0.01, .CR = 0.15, .Cr2 = 0.018, .Cc = 0.27}}
        Private ReadOnly m_carichi As New List(Of Carico) From {New Carico With {.Nome = "Carico 1", .N = 400}}
        Private m_cartipo As G2d.Forma = G2d.Forma.RettangoloXY
        Private m_carquota As Double = -1
        Private m_carx As Double = 2
        Private m_cary As Double = 2
        Private m_carr As Double = 1
        Private m_falda As Boolean
        Private m_faldaz0 As Double = -2
        Private m_faldagw As Double = 9.81
        Private m_metodo As ModCedoEdo.ModMetodo = ModCedoEdo.ModMetodo.Default

        ''' <summary>
        ''' False lets a whole table be written row by row with no check; True again puts the
        ''' layers in order of elevation, from the highest down.
        ''' </summary>
        Public Overrides Property ControllaOgniDatoInserito As Boolean
            Get
                Return MyBase.ControllaOgniDatoInserito
            End Get
            Set(ByVal v As Boolean)
                MyBase.ControllaOgniDatoInserito = v
                If v Then
                    Dim ordinati = m_strati.OrderByDescending(Function(s) s.Quota).ToList()
                    m_strati.Clear()
                    m_strati.AddRange(ordinati)
                End If
            End Set
        End Property

#Region "Strati"

        Public Property StrNumero As Integer
            Get
                Return m_strati.Count
            End Get
            Set(ByVal n As Integer)
                Verifica(n >= 0, "Il numero degli strati non può essere negativo.")
                Do While m_strati.Count > n
                    m_strati.RemoveAt(m_strati.Count - 1)
                Loop
                Do While m_strati.Count < n
                    StrAggiungi()
                Loop
            End Set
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
                Verifica(v > 0, "Il peso di volume saturo deve essere positivo.")
                m_strati(i).Gt = v
            End Set
        End Property

        Public Property StrOCR(ByVal i As Integer) As Double
            Get
                Return m_strati(i).OCR
            End Get
            Set(ByVal v As Double)
                Verifica(v >= 1, "Il rapporto di preconsolidazione non può essere minore di 1.")
                m_strati(i).OCR = v
            End Set
        End Property

        Public Property StrE(ByVal i As Integer) As Double
            Get
                Return m_strati(i).E
            End Get
            Set(ByVal v As Double)
                Verifica(v > 0, "L'indice dei vuoti deve essere positivo.")
                m_strati(i).E = v
            End Set
        End Property

        Public Property StrMv0Mv(ByVal i As Integer) As Double
            Get
                Return m_strati(i).Mv
            End Get
            Set(ByVal v As Double)
                Verifica(v >= 0, "Il coefficiente di compressibilità non può essere negativo.")
                m_strati(i).Mv = v
            End Set
        End Property

        Public Property StrMv1RR(ByVal i As Integer) As Double
            Get
                Return m_strati(i).RR
            End Get
            Set(ByVal v As Double)
                Verifica(v >= 0, "Il rapporto di ricompressione non può essere negativo.")
                m_strati(i).RR = v
            End Set
        End Property

        Public Property StrMv1CR(ByVal i As Integer) As Double
            Get
                Return m_strati(i).CR
            End Get
            Set(ByVal v As Double)
                Verifica(v >= 0, "Il rapporto di compressione non può essere negativo.")
                m_strati(i).CR = v
            End Set
        End Property

        Public Property StrMv2cr(ByVal i As Integer) As Double
            Get
                Return m_strati(i).Cr2
            End Get
            Set(ByVal v As Double)
                Verifica(v >= 0, "L'indice di ricompressione non può essere negativo.")
                m_strati(i).Cr2 = v
            End Set
        End Property

        Public Property StrMv2cc(ByVal i As Integer) As Double
            Get
                Return m_strati(i).Cc
            End Get
            Set(ByVal v As Double)
                Verifica(v >= 0, "L'indice di compressione non può essere negativo.")
                m_strati(i).Cc = v
            End Set
        End Property

#End Region

#Region "Carichi"

        Public Property CarNumero As Integer
            Get
                Return m_carichi.Count
            End Get
            Set(ByVal n As Integer)
                Verifica(n >= 0, "Il numero delle condizioni di carico non può essere negativo.")
                Do While m_carichi.Count > n
                    m_carichi.RemoveAt(m_carichi.Count - 1)
                Loop
                Do While m_carichi.Count < n
                    CarAggiungi(0)
                Loop
            End Set
        End Property

        Public Sub CarAggiungi(ByVal valore As Double)
            m_carichi.Add(New Carico With {.Nome = "Carico " & (m_carichi.Count + 1), .N = valore})
        End Sub

        Public Sub CarElimina(ByVal i As Integer)
            m_carichi.RemoveAt(i)
        End Sub

        Public Property CarNome(ByVal i As Integer) As String
            Get
                Return m_carichi(i).Nome
            End Get
            Set(ByVal v As String)
                m_carichi(i).Nome = v
            End Set
        End Property

        ''' <summary>
        ''' The vertical load N on the footing, downwards.
        ''' </summary>
        Public Property CarValore(ByVal i As Integer) As Double
            Get
                Return m_carichi(i).N
            End Get
            Set(ByVal v As Double)
                Verifica(v >= 0, "Lo sforzo normale non può essere negativo.")
                m_carichi(i).N = v
            End Set
        End Property

#End Region

#Region "Fondazione, falda e metodo"

        Public Property CarTipo As G2d.Forma
            Get
                Return m_cartipo
            End Get
            Set(ByVal v As G2d.Forma)
                m_cartipo = v
            End Set
        End Property

        ''' <summary>
        ''' The elevation of the footing's base.
        ''' </summary>
        Public Property CarQuota As Double
            Get
                Return m_carquota
            End Get
            Set(ByVal v As Double)
                m_carquota = v
            End Set
        End Property

        Public Property CarRettLatoX As Double
            Get
                Return m_carx
            End Get
            Set(ByVal v As Double)
                Verifica(v > 0, "La base della fondazione deve essere positiva.")
                m_carx = v
            End Set
        End Property

        Public Property CarRettLatoY As Double
            Get
                Return m_cary
            End Get
            Set(ByVal v As Double)
                Verifica(v > 0, "La lunghezza della fondazione deve essere positiva.")
                m_cary = v
            End Set
        End Property

        Public Property CarCircRaggio As Double
            Get
                Return m_carr
            End Get
            Set(ByVal v As Double)
                Verifica(v > 0, "Il raggio della fondazione deve essere positivo.")
                m_carr = v
            End Set
        End Property

        Public Property FaldaAttiva As Boolean
            Get
                Return m_falda
            End Get
            Set(ByVal v As Boolean)
                m_falda = v
            End Set
        End Property

        Public Property FaldaZ0 As Double
            Get
                Return m_faldaz0
            End Get
            Set(ByVal v As Double)
                m_faldaz0 = v
            End Set
        End Property

        ''' <summary>
        ''' The unit weight of the water.
        ''' </summary>
        Public Property FaldaGw As Double
            Get
                Return m_faldagw
            End Get
            Set(ByVal v As Double)
                Verifica(v > 0, "Il peso di volume dell'acqua deve essere positivo.")
                m_faldagw = v
            End Set
        End Property

        Public Property MetCalc As ModCedoEdo.ModMetodo
            Get
                Return m_metodo
            End Get
            Set(ByVal v As ModCedoEdo.ModMetodo)
                m_metodo = v
            End Set
        End Property

#End Region

#Region "Tensioni"

        Friend Function AreaFondazione() As Double
            Return If(m_cartipo = G2d.Forma.Circolo, Math.PI * m_carr ^ 2, m_carx * m_cary)
        End Function

        ''' <summary>
        ''' Pore pressure at elevation z: γw times the depth under the water table.
        ''' </summary>
        Friend Function Pressione(ByVal z As Double) As Double
            Return If(m_falda AndAlso z < m_faldaz0, m_faldagw * (m_faldaz0 - z), 0)
        End Function

        ''' <summary>
        ''' Vertical effective stress at elevation z: the weight of the soil from the top of the
        ''' first layer, dry above the water table and saturated under it, less the pore pressure.
        ''' </summary>
        Friend Function TensioneEfficace(ByVal z As Double) As Double
            Dim sv As Double = 0
            For i As Integer = 0 To m_strati.Count - 1
                Dim zt As Double = m_strati(i).Quota
                Dim zb As Double = If(i < m_strati.Count - 1, m_strati(i + 1).Quota, Double.NegativeInfinity)
                zb = Math.Max(zb, z)
                If zt <= zb Then Continue For
                ' The water table splits the layer into a dry part and a saturated part.
                Dim zw As Double = If(m_falda, Math.Min(Math.Max(m_faldaz0, zb), zt), zb)
                sv += m_strati(i).Gd * (zt - zw) + m_strati(i).Gt * (zw - zb)
            Next
            Return sv - Pressione(z)
        End Function

        ''' <summary>
        ''' Ratio of the vertical stress increase at the depth z under the centre of the footing to
        ''' the pressure on it (Boussinesq): four corners of a quarter rectangle, or the axis of a
        ''' uniformly loaded circle.
        ''' </summary>
        Friend Function Influenza(ByVal z As Double) As Double
            If m_cartipo = G2d.Forma.Circolo Then Return 1 - (1 / (1 + (m_carr / z) ^ 2)) ^ 1.5
            Dim m As Double = m_carx / 2 / z
            Dim n As Double = m_cary / 2 / z
            Dim m2n2 As Double = m * m + n * n
            Dim r As Double = Math.Sqrt(m2n2 + 1)
            Dim i As Double = (2 * m * n * r / (m2n2 + m * m * n * n + 1) * (m2n2 + 2) / (m2n2 + 1) + Math.Atan2(2 * m * n * r, m2n2 + 1 - m * m * n * n)) / (4 * Math.PI)
            Return 4 * i
        End Function

#End Region

    End Class

    ''' <summary>
    ''' The options of IS CedoEdo: how fine the soil is cut and how deep under the footing.
    ''' </summary>
    <Serializable>
    Public Class ModCedoEdoOpzioni
        Inherits ModOpzioni

        Friend SpessoreSottostrato As Double
        Friend ProfonditaMassima As Double

        Friend Sub New()
            Leggi(Salvati(CreaParametriDefault()))
        End Sub

        Public Shared Function CreaParametriDefault() As PrmParametri
            Dim p As New PrmParametri("Opzioni IS CedoEdo")
            Dim c As PrmParCartella = p.AggiungiRamo("Calcolo dei cedimenti").AggiungiCartella("Discretizzazione")
            c.AggiungiParDoubleConvalidaMinMax(0, "Spessore massimo dei sottostrati di calcolo (m).", UMis.Dimensione.Lunghezza, 0.25, 0.01, 5)
            c.AggiungiParDoubleConvalidaMinMax(1, "Profondità massima di calcolo sotto il piano di posa (m).", UMis.Dimensione.Lunghezza, 10, 0.5, 100)
            Return p
        End Function

        Protected Overrides Sub Leggi(ByVal p As PrmParametri)
            SpessoreSottostrato = p.ParDouble(0)
            ProfonditaMassima = p.ParDouble(1)
        End Sub

    End Class

End Namespace
