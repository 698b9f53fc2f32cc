' Stand-in for the missing OmniaIS library, written from the way this project calls it.

Namespace OmniaIS.ProGeo

    ''' <summary>
    ''' A layer of IS CedoGran: its class, levels (m), unit weights (kN/m³) and OCR.
    ''' </summary>
    <Serializable>
    Public Class GeoStratoCedoGran
        Inherits GeoStrato

        Friend OCR As Double
    End Class

    ''' <summary>
    ''' The data of IS CedoGran, in base units (m, kN, kPa, kN/m³; times in years). While
    ''' ControllaOgniDatoInserito is True a setter refuses a value out of its range with an
    ''' ArgumentException and leaves the data as they were.
    ''' </summary>
    <Serializable>
    Public Class ModCedoGranDati
        Inherits ModDatiTerreno(Of GeoStratoCedoGran)

        ''' <summary>
        ''' The checks asked for, as bits: the immediate settlement and the long-term one.
        ''' </summary>
        <Flags>
        Public Enum ModTipoVerifica
            Nessuna = 0
            CedimentoImmediato = 1
            CedimentoLungTerm = 2
        End Enum

        <Serializable>
        Friend Class Carico
            Friend Nome As String
            Friend N As Double
            Friend Durata As ModCedoGran.DurataCarico
        End Class

        Private m_spt As New GeoProva With {.Nome = "SPT"}
        Private m_cpt As New GeoProva With {.Nome = "CPT"}
        Private ReadOnly m_carichi As New List(Of Carico) From {New Carico With {.Nome = "Carico 1", .N = 400, .Durata = ModCedoGran.DurataCarico.Lunga}}
        Private m_forma As G2d.Forma = G2d.Forma.Forma0
        Private m_x0 As Double
        Private m_z0 As Double = -1
        Private m_h As Double = 0.5
        Private m_b As Double = 2
        Private m_l As Double = 2
        Private m_d As Double = 2
        Private m_interpola As Boolean = True
        Private m_verifica As ModTipoVerifica = ModTipoVerifica.CedimentoImmediato Or ModTipoVerifica.CedimentoLungTerm
        Private m_maximm As Double = 0.025
        Private m_maxlun As Double = 0.05
        Private ReadOnly m_usa As Boolean() = {True, True, True}
        Private m_burfs As Boolean = True
        Private m_burfh As Boolean
        Private m_burhs As Double = 5
        Private m_burft As Boolean = True
        Private m_burt As Double = 30
        Private m_burcic As Boolean
        Private m_burtp As Boolean
        Private m_burzi As ModCedoGran.ProfonditaInfluenza = ModCedoGran.ProfonditaInfluenza.DaProfondita
        Private m_burziu As Double = 3
        Private m_schc2 As Boolean = True
        Private m_scht As Double = 30
        Private m_schdz As Double = 0.2
        Private m_schoc As Double = 0.5
        Private m_berdr As ModCedoGran.CorrelazioneDR = ModCedoGran.CorrelazioneDR.Skempton
        Private m_bersab As ModCedoGran.TipoSabbia = ModCedoGran.TipoSabbia.Normale

        Public Sub New()
            Strati.Add(New GeoStratoCedoGran With {.Nome = "Strato 1", .Z0 = 0, .Z1 = -20, .Gd = 18, .Gt = 20, .OCR = 1})
        End Sub

#Region "Strati"

        ''' <summary>
        ''' Adds a layer as thick as the last one under it, with its properties; the first layer
        ''' goes from 0 to -10.
        ''' </summary>
        Public Overrides Sub StrAggiungi()
            Dim s As GeoStratoCedoGran
            If Strati.Count = 0 Then
                s = New GeoStratoCedoGran With {.Z0 = 0, .Z1 = -10, .Gd = 18, .Gt = 20, .OCR = 1}
            Else
                s = CType(Strati.Last().Copia(), GeoStratoCedoGran)
                s.Z0 = Strati.Last().Z1
                s.Z1 = s.Z0 - Math.Max(Strati.Last().Z0 - Strati.Last().Z1, 1)
            End If
            s.Nome = "Strato " & (Strati.Count + 1)
            Strati.Add(s)
        End Sub

        Public Property StrOCR(ByVal i As Integer) As Double
            Get
                Return Strati(i).OCR
            End Get
            Set(ByVal v As Double)
                Verifica(v >= 1, "Il grado di sovraconsolidazione non può essere minore di 1.")
                Strati(i).OCR = v
            End Set
        End Property

        ''' <summary>
        ''' The layers replaced by a stratigraphy of the archive.
        ''' </summary>
        Public Sub StrCopiaDatiCtl(ByVal c As CtlStratigrafia)
            Strati.Clear()
            For Each x In c.Strati
                Dim s As New GeoStratoCedoGran With {.Nome = x.Nome, .Tipo = x.Tipo, .Z0 = x.Z0, .Z1 = x.Z1, .Gd = x.Gd, .Gt = x.Gt, .OCR = Math.Max(1, x.OCR)}
                s.ClasseTerreno.Categoria = x.ClasseTerreno.Categoria
                s.ClasseRoccia.ClasseResistenza = x.ClasseRoccia.ClasseResistenza
                Strati.Add(s)
            Next
        End Sub

        ''' <summary>
        ''' The layers as a stratigraphy for the archive.
        ''' </summary>
        Public Function StrCopiaDatiCtl() As CtlStratigrafia
            Dim c As New CtlStratigrafia With {.Nome = "Stratigrafia"}
            For Each s In Strati
                Dim x As New CtlStrato With {.Nome = s.Nome, .Tipo = s.Tipo, .Z0 = s.Z0, .Z1 = s.Z1, .Gd = s.Gd, .Gt = s.Gt, .OCR = s.OCR}
                x.ClasseTerreno.Categoria = s.ClasseTerreno.Categoria
                x.ClasseRoccia.ClasseResistenza = s.ClasseRoccia.ClasseResistenza
                c.Strati.Add(x)
            Next
            Return c
        End Function

        ''' <summary>
        ''' An active water table at -2 down to the bottom of the layers, or a copy of the last.
        ''' </summary>
        Friend Overrides Function NuovaFalda() As GeoFalda
            If Falde.Count > 0 Then Return Falde.Last().Copia()
            Dim fondo As Double = If(Strati.Count > 0, Strati.Min(Function(s) s.Z1), -20)
            Return New GeoFalda With {.Z0 = -2, .Z1 = Math.Min(fondo, -3), .Gw = 9.81, .Zp = -2, .Attiva = True}
        End Function

#End Region

#Region "Prove"

        Friend ReadOnly Property Spt As GeoProva
            Get
                Return m_spt
            End Get
        End Property

        Friend ReadOnly Property Cpt As GeoProva
            Get
                Return m_cpt
            End Get
        End Property

        Public Property SptNum As Integer
            Get
                Return m_spt.NumeroDati
            End Get
            Set(ByVal n As Integer)
                Verifica(n >= 0, "Il numero delle letture non può essere negativo.")
                m_spt.NumeroDati = n
            End Set
        End Property

        Public Sub SptAggiungi()
            m_spt.AggiungiDato()
        End Sub

        Public Sub SptElimina(ByVal i As Integer)
            m_spt.EliminaDato(i)
        End Sub

        Public Property SptZ(ByVal i As Integer) As Double
            Get
                Return m_spt.Z(i)
            End Get
            Set(ByVal v As Double)
                m_spt.Z(i) = v
            End Set
        End Property

        Public Property SptN(ByVal i As Integer) As Integer
            Get
                Return CInt(m_spt.V(i))
            End Get
            Set(ByVal v As Integer)
                Verifica(v >= 0, "Il numero di colpi non può essere negativo.")
                m_spt.V(i) = v
            End Set
        End Property

        Public Sub SptCopiaDatiCtl(ByVal c As CtlProvaSpt)
            m_spt = GeoProva.DaCtl(Of GeoProva)(c)
        End Sub

        Public Function SptCopiaDatiCtl() As CtlProvaSpt
            Return m_spt.CtlSpt()
        End Function

        Public Property CptNum As Integer
            Get
                Return m_cpt.NumeroDati
            End Get
            Set(ByVal n As Integer)
                Verifica(n >= 0, "Il numero delle letture non può essere negativo.")
                m_cpt.NumeroDati = n
            End Set
        End Property

        Public Sub CptAggiungi()
            m_cpt.AggiungiDato()
        End Sub

        Public Sub CptElimina(ByVal i As Integer)
            m_cpt.EliminaDato(i)
        End Sub

        Public Property CptZ(ByVal i As Integer) As Double
            Get
                Return m_cpt.Z(i)
            End Get
            Set(ByVal v As Double)
                m_cpt.Z(i) = v
            End Set
        End Property

        Public Property CptQc(ByVal i As Integer) As Double
            Get
                Return m_cpt.V(i)
            End Get
            Set(ByVal v As Double)
                Verifica(v >= 0, "La resistenza alla punta non può essere negativa.")
                m_cpt.V(i) = v
            End Set
        End Property

        Public Sub CptCopiaDatiCtl(ByVal c As CtlProvaCpt)
            m_cpt = GeoProva.DaCtl(Of GeoProva)(c)
        End Sub

        Public Function CptCopiaDatiCtl() As CtlProvaCpt
            Return m_cpt.CtlCpt()
        End Function

#End Region

#Region "Fondazione"

        Public Property FonForma As G2d.Forma
            Get
                Return m_forma
            End Get
            Set(ByVal v As G2d.Forma)
                m_forma = v
            End Set
        End Property

        ''' <summary>
        ''' The abscissa of the centre of the footing in the drawing.
        ''' </summary>
        Public Property FonX0 As Double
            Get
                Return m_x0
            End Get
            Set(ByVal v As Double)
                m_x0 = v
            End Set
        End Property

        ''' <summary>
        ''' The level of the base of the footing.
        ''' </summary>
        Public Property FonZ0 As Double
            Get
                Return m_z0
            End Get
            Set(ByVal v As Double)
                m_z0 = v
            End Set
        End Property

        Public Property FonAltezza As Double
            Get
                Return m_h
            End Get
            Set(ByVal v As Double)
                Verifica(v >= 0, "L'altezza della fondazione non può essere negativa.")
                m_h = v
            End Set
        End Property

        Public Property FonRetBase As Double
            Get
                Return m_b
            End Get
            Set(ByVal v As Double)
                Verifica(v > 0, "La base della fondazione deve essere positiva.")
                m_b = v
            End Set
        End Property

        Public Property FonRetLunghezza As Double
            Get
                Return m_l
            End Get
            Set(ByVal v As Double)
                Verifica(v > 0, "La lunghezza della fondazione deve essere positiva.")
                m_l = v
            End Set
        End Property

        Public Property FonCerDiametro As Double
            Get
                Return m_d
            End Get
            Set(ByVal v As Double)
                Verifica(v > 0, "Il diametro della fondazione deve essere positivo.")
                m_d = v
            End Set
        End Property

        Friend ReadOnly Property Circolare As Boolean
            Get
                Return m_forma = G2d.Forma.Forma1
            End Get
        End Property

        ''' <summary>
        ''' The width B of the footing: the shorter side, or the diameter.
        ''' </summary>
        Friend ReadOnly Property Larghezza As Double
            Get
                Return If(Circolare, m_d, Math.Min(m_b, m_l))
            End Get
        End Property

        Friend ReadOnly Property Lunghezza As Double
            Get
                Return If(Circolare, m_d, Math.Max(m_b, m_l))
            End Get
        End Property

        Friend ReadOnly Property Area As Double
            Get
                Return If(Circolare, Math.PI * m_d ^ 2 / 4, m_b * m_l)
            End Get
        End Property

#End Region

#Region "Condizioni di carico"

        Public Property SolNumero As Integer
            Get
                Return m_carichi.Count
            End Get
            Set(ByVal n As Integer)
                Verifica(n >= 0, "Il numero delle condizioni di carico non può essere negativo.")
                Do While m_carichi.Count > n
                    m_carichi.RemoveAt(m_carichi.Count - 1)
                Loop
                Do While m_carichi.Count < n
                    SolAggiungi(0)
                Loop
            End Set
        End Property

        ''' <summary>
        ''' Adds a load of medium duration with the axial force valore.
        ''' </summary>
        Public Sub SolAggiungi(ByVal valore As Double)
            m_carichi.Add(New Carico With {.Nome = "Carico " & (m_carichi.Count + 1), .N = valore, .Durata = ModCedoGran.DurataCarico.Temporanea})
        End Sub

        Public Sub SolElimina(ByVal i As Integer)
            m_carichi.RemoveAt(i)
        End Sub

        Public Property SolNome(ByVal i As Integer) As String
            Get
                Return m_carichi(i).Nome
            End Get
            Set(ByVal v As String)
                m_carichi(i).Nome = v
            End Set
        End Property

        ''' <summary>
        ''' The vertical force on the footing, downwards.
        ''' </summary>
        Public Property SolN(ByVal i As Integer) As Double
            Get
                Return m_carichi(i).N
            End Get
            Set(ByVal v As Double)
                Verifica(v >= 0, "Lo sforzo normale non può essere negativo.")
                m_carichi(i).N = v
            End Set
        End Property

        Public Property SolDurata(ByVal i As Integer) As ModCedoGran.DurataCarico
            Get
                Return m_carichi(i).Durata
            End Get
            Set(ByVal v As ModCedoGran.DurataCarico)
                Verifica([Enum].IsDefined(GetType(ModCedoGran.DurataCarico), v), "Durata del carico non valida.")
                m_carichi(i).Durata = v
            End Set
        End Property

#End Region

#Region "Calcolo"

        ''' <summary>
        ''' True takes a test's value at any depth by linear interpolation between its readings;
        ''' False takes only the readings, the nearest one at a depth between them.
        ''' </summary>
        Public Property InterpolaDatiProve As Boolean
            Get
                Return m_interpola
            End Get
            Set(ByVal v As Boolean)
                m_interpola = v
            End Set
        End Property

        Public Property TipoVerifica As ModTipoVerifica
            Get
                Return m_verifica
            End Get
            Set(ByVal v As ModTipoVerifica)
                m_verifica = v
            End Set
        End Property

        ''' <summary>
        ''' The greatest immediate settlement allowed.
        ''' </summary>
        Public Property CedimentoImmMax As Double
            Get
                Return m_maximm
            End Get
            Set(ByVal v As Double)
                Verifica(v >= 0, "Il cedimento ammissibile non può essere negativo.")
                m_maximm = v
            End Set
        End Property

        Public Property CedimentoLunTerMax As Double
            Get
                Return m_maxlun
            End Get
            Set(ByVal v As Double)
                Verifica(v >= 0, "Il cedimento ammissibile non può essere negativo.")
                m_maxlun = v
            End Set
        End Property

        Public Property UsaMetodo(ByVal m As ModCedoGran.ModMetodo) As Boolean
            Get
                Return m_usa(m)
            End Get
            Set(ByVal v As Boolean)
                m_usa(m) = v
            End Set
        End Property

        ''' <summary>
        ''' Burland and Burbidge: the shape factor fs.
        ''' </summary>
        Public Property MetBurApplicaFs As Boolean
            Get
                Return m_burfs
            End Get
            Set(ByVal v As Boolean)
                m_burfs = v
            End Set
        End Property

        ''' <summary>
        ''' Burland and Burbidge: the thickness factor fl of a compressible layer MetBurApplicaFhHcomp
        ''' thick under the base.
        ''' </summary>
        Public Property MetBurApplicaFh As Boolean
            Get
                Return m_burfh
            End Get
            Set(ByVal v As Boolean)
                m_burfh = v
            End Set
        End Property

        Public Property MetBurApplicaFhHcomp As Double
            Get
                Return m_burhs
            End Get
            Set(ByVal v As Double)
                Verifica(v > 0, "Lo spessore dello strato compressibile deve essere positivo.")
                m_burhs = v
            End Set
        End Property

        ''' <summary>
        ''' Burland and Burbidge: the time factor ft after MetBurApplicaFtAnni years.
        ''' </summary>
        Public Property MetBurApplicaFt As Boolean
            Get
                Return m_burft
            End Get
            Set(ByVal v As Boolean)
                m_burft = v
            End Set
        End Property

        Public Property MetBurApplicaFtAnni As Double
            Get
                Return m_burt
            End Get
            Set(ByVal v As Double)
                Verifica(v > 0, "Il numero di anni deve essere positivo.")
                m_burt = v
            End Set
        End Property

        Public Property MetBurCarichiCiclici As Boolean
            Get
                Return m_burcic
            End Get
            Set(ByVal v As Boolean)
                m_burcic = v
            End Set
        End Property

        ''' <summary>
        ''' Burland and Burbidge: N = 15 + (N - 15)/2 for N over 15 under the water table (Terzaghi
        ''' and Peck).
        ''' </summary>
        Public Property MetBurApplicaTerzaghiPeck As Boolean
            Get
                Return m_burtp
            End Get
            Set(ByVal v As Boolean)
                m_burtp = v
            End Set
        End Property

        Public Property MetBurMetodoProfonditaInfluenza As ModCedoGran.ProfonditaInfluenza
            Get
                Return m_burzi
            End Get
            Set(ByVal v As ModCedoGran.ProfonditaInfluenza)
                m_burzi = v
            End Set
        End Property

        Public Property MetBurProfonditaInfluenzaUtente As Double
            Get
                Return m_burziu
            End Get
            Set(ByVal v As Double)
                Verifica(v > 0, "La profondità di influenza deve essere positiva.")
                m_burziu = v
            End Set
        End Property

        ''' <summary>
        ''' Schmertmann: the creep factor C2 after MetSchApplicaC2Anni years.
        ''' </summary>
        Public Property MetSchApplicaC2 As Boolean
            Get
                Return m_schc2
            End Get
            Set(ByVal v As Boolean)
                m_schc2 = v
            End Set
        End Property

        Public Property MetSchApplicaC2Anni As Double
            Get
                Return m_scht
            End Get
            Set(ByVal v As Double)
                Verifica(v > 0, "Il numero di anni deve essere positivo.")
                m_scht = v
            End Set
        End Property

        ''' <summary>
        ''' Schmertmann: the thickness of the sublayers of the sum.
        ''' </summary>
        Public Property MetSchPasso As Double
            Get
                Return m_schdz
            End Get
            Set(ByVal v As Double)
                Verifica(v > 0, "Il passo di calcolo deve essere positivo.")
                m_schdz = v
            End Set
        End Property

        ''' <summary>
        ''' Schmertmann: the factor on the settlement of overconsolidated layers (OCR > 1).
        ''' </summary>
        Public Property MetSchRiduzioneOC As Double
            Get
                Return m_schoc
            End Get
            Set(ByVal v As Double)
                Verifica(v > 0 AndAlso v <= 1, "Il coefficiente riduttore deve essere compreso tra 0 e 1.")
                m_schoc = v
            End Set
        End Property

        Public Property MetBerCorrelazioneDR As ModCedoGran.CorrelazioneDR
            Get
                Return m_berdr
            End Get
            Set(ByVal v As ModCedoGran.CorrelazioneDR)
                m_berdr = v
            End Set
        End Property

        Public Property MetBerTipoSabbiaSkempton As ModCedoGran.TipoSabbia
            Get
                Return m_bersab
            End Get
            Set(ByVal v As ModCedoGran.TipoSabbia)
                m_bersab = v
            End Set
        End Property

#End Region

#Region "Tensioni"

        ''' <summary>
        ''' The active water table that holds the level z, or Nothing.
        ''' </summary>
        Friend Function FaldaIn(ByVal z As Double) As GeoFalda
            Return Falde.FirstOrDefault(Function(f) f.Attiva AndAlso z <= f.Z0 AndAlso z >= f.Z1)
        End Function

        ''' <summary>
        ''' Pore pressure at level z: γw times the depth under the water's level.
        ''' </summary>
        Friend Function Pressione(ByVal z As Double) As Double
            Dim f As GeoFalda = FaldaIn(z)
            If f Is Nothing Then Return 0
            Return f.Gw * Math.Max(0, f.QuotaPiezometrica - z)
        End Function

        ''' <summary>
        ''' Vertical effective stress at level z: the weight of the layers above, saturated inside
        ''' an active water table and dry out of it, less the pore pressure.
        ''' </summary>
        Friend Function TensioneEfficace(ByVal z As Double) As Double
            Dim sv As Double = 0
            For Each s In Strati
                If s.Z0 <= z Then Continue For
                Dim tagli As New List(Of Double) From {s.Z0, Math.Max(s.Z1, z)}
                For Each f In Falde.Where(Function(x) x.Attiva)
                    For Each q In {f.Z0, f.Z1}
                        If q < tagli(0) AndAlso q > tagli(1) Then tagli.Add(q)
                    Next
                Next
                tagli.Sort()
                For k As Integer = 1 To tagli.Count - 1
                    Dim h As Double = tagli(k) - tagli(k - 1)
                    sv += h * If(FaldaIn((tagli(k) + tagli(k - 1)) / 2) Is Nothing, s.Gd, s.Gt)
                Next
            Next
            Return sv - Pressione(z)
        End Function

        ''' <summary>
        ''' The layer that holds the level z, Nothing where there is none.
        ''' </summary>
        Friend Function StratoIn(ByVal z As Double) As GeoStratoCedoGran
            Return Strati.FirstOrDefault(Function(s) z <= s.Z0 AndAlso z >= s.Z1)
        End Function

#End Region

    End Class

End Namespace
