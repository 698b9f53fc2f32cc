' Stand-in for the missing OmniaIS library, written from the way this project calls it.

Namespace OmniaIS.ProGeo

    ''' <summary>
    ''' The data of IS PortaPalo, in base units (m, kN, kPa, kN/m³, degrees). While
    ''' ControllaOgniDatoInserito is True a setter refuses a value out of its range with an
    ''' ArgumentException and leaves the data as they were.
    ''' </summary>
    <Serializable>
    Public Class ModPortaPalDati
        Inherits ModDatiProve(Of GeoStratoPalo, GeoProva)

        ''' <summary>
        ''' A load of a case: the axial force N on the pile head, positive in compression.
        ''' </summary>
        <Serializable>
        Friend Class Carico
            Friend Nome As String
            Friend N As Double
        End Class

        ''' <summary>
        ''' A row of the correlation factors: for N verticals investigated, ξ on the least and on
        ''' the mean resistance of the verticals.
        ''' </summary>
        <Serializable>
        Friend Class CoppiaXi
            Friend N As Integer
            Friend Min, Med As Double
        End Class

        ''' <summary>
        ''' A load case: its loads, its checks, and the sets of partial factors it uses, each
        ''' with its flag: actions (G1, G2, Q favourable and unfavourable), soil parameters,
        ''' correlation by the number of verticals, resistances for each pile type (base, shaft in
        ''' compression, shaft in tension, total).
        ''' </summary>
        <Serializable>
        Friend Class Caso
            Friend Nome As String = ""
            Friend Verifiche As ModPortaPal.ModTipoVerifica = ModPortaPal.ModTipoVerifica.CapPortMAX
            Friend PesoProprio As Boolean
            Friend CedimentoMax As Double = 0.025
            Friend Carichi As New List(Of Carico)
            Friend UsaAzi, UsaTer, UsaPro, UsaPal As Boolean
            Friend G1Fav, G1Sfa, G2Fav, G2Sfa, QFav, QSfa As Double
            Friend GFi, GCoe, GSu, GQu, GGam As Double
            Friend Xi As New List(Of CoppiaXi)
            Friend GB As Double() = {1, 1, 1, 1}
            Friend GS As Double() = {1, 1, 1, 1}
            Friend GSt As Double() = {1, 1, 1, 1}
            Friend GT As Double() = {1, 1, 1, 1}

            Friend Sub New()
                Azioni(False, 1, 1, 1, 1, 1, 1)
                Terreno(False, 1, 1, 1, 1, 1)
            End Sub

            Friend Sub Azioni(ByVal usa As Boolean, ByVal g1f As Double, ByVal g1s As Double, ByVal g2f As Double, ByVal g2s As Double, ByVal qf As Double, ByVal qs As Double)
                UsaAzi = usa
                G1Fav = g1f : G1Sfa = g1s : G2Fav = g2f : G2Sfa = g2s : QFav = qf : QSfa = qs
            End Sub

            Friend Sub Terreno(ByVal usa As Boolean, ByVal fi As Double, ByVal coe As Double, ByVal su As Double, ByVal qu As Double, ByVal gam As Double)
                UsaTer = usa
                GFi = fi : GCoe = coe : GSu = su : GQu = qu : GGam = gam
            End Sub

            ''' <summary>
            ''' The correlation factors of the NTC (table 6.4.IV) for 1, 2, 3, 4, 5, 7 and 10
            ''' verticals.
            ''' </summary>
            Friend Sub XiNtc()
                UsaPro = True
                Xi.Clear()
                Dim n As Integer() = {1, 2, 3, 4, 5, 7, 10}
                Dim x3 As Double() = {1.7, 1.65, 1.6, 1.55, 1.5, 1.45, 1.4}
                Dim x4 As Double() = {1.7, 1.55, 1.48, 1.42, 1.34, 1.28, 1.21}
                For k As Integer = 0 To n.Length - 1
                    Xi.Add(New CoppiaXi With {.N = n(k), .Min = x4(k), .Med = x3(k)})
                Next
            End Sub

            ''' <summary>
            ''' The resistance factors of each pile type: driven, bored, CFA; micropiles take those
            ''' of bored piles.
            ''' </summary>
            Friend Sub Portate(ByVal usa As Boolean, ByVal gb As Double(), ByVal gs As Double(), ByVal gst As Double(), ByVal gt As Double())
                UsaPal = usa
                Me.GB = {gb(0), gb(1), gb(2), gb(1)}
                Me.GS = {gs(0), gs(1), gs(2), gs(1)}
                Me.GSt = {gst(0), gst(1), gst(2), gst(1)}
                Me.GT = {gt(0), gt(1), gt(2), gt(1)}
            End Sub

            Friend Function Copia() As Caso
                Dim c As Caso = CType(MemberwiseClone(), Caso)
                c.Carichi = Carichi.Select(Function(x) New Carico With {.Nome = x.Nome, .N = x.N}).ToList()
                c.Xi = Xi.Select(Function(x) New CoppiaXi With {.N = x.N, .Min = x.Min, .Med = x.Med}).ToList()
                c.GB = CType(GB.Clone(), Double())
                c.GS = CType(GS.Clone(), Double())
                c.GSt = CType(GSt.Clone(), Double())
                c.GT = CType(GT.Clone(), Double())
                Return c
            End Function
        End Class

        Private m_x, m_z0 As Double
        Private m_lun As Double = 15
        Private m_dia As Double = 0.6
        Private m_inc As Double
        Private m_tipo As Geo.ModEsecPalo = Geo.ModEsecPalo.CFA
        Private ReadOnly m_casi As New List(Of Caso)

        Public Sub New()
            Dim s As New GeoStratoPalo With {.Nome = "Strato 1", .Z0 = 0, .Z1 = -30, .Gd = 18, .Gt = 20, .Fi = 25, .Su = 50}
            s.ClasseTerreno.Categoria = GeoClasseTerreno.CategoriaTerreno.Argilla
            MetodiPredefiniti(s)
            Strati.Add(s)
        End Sub

#Region "Palo"

        ''' <summary>
        ''' The centre of the pile head; y is its level.
        ''' </summary>
        Public Property PalP0 As G2dPunto
            Get
                Return New G2dPunto(m_x, m_z0)
            End Get
            Set(ByVal v As G2dPunto)
                m_x = v.x
                m_z0 = v.y
            End Set
        End Property

        Public Property PalLunghezza As Double
            Get
                Return m_lun
            End Get
            Set(ByVal v As Double)
                Verifica(v > 0, "La lunghezza del palo deve essere positiva.")
                m_lun = v
            End Set
        End Property

        Public Property PalDiametro As Double
            Get
                Return m_dia
            End Get
            Set(ByVal v As Double)
                Verifica(v > 0, "Il diametro del palo deve essere positivo.")
                m_dia = v
            End Set
        End Property

        ''' <summary>
        ''' The angle of the pile from the vertical, in degrees.
        ''' </summary>
        Public Property PalInclinazione As Double
            Get
                Return m_inc
            End Get
            Set(ByVal v As Double)
                Verifica(v >= 0 AndAlso v < 90, "L'inclinazione del palo deve essere compresa tra 0° e 90°.")
                m_inc = v
            End Set
        End Property

        Public Property PalTipologia As Geo.ModEsecPalo
            Get
                Return m_tipo
            End Get
            Set(ByVal v As Geo.ModEsecPalo)
                m_tipo = v
            End Set
        End Property

        ''' <summary>
        ''' The pile and its soil as the calculation takes them, a copy.
        ''' </summary>
        Public Function DatiPaloCopia() As GeoDatiPalo
            Dim d As New GeoDatiPalo With {.Z0 = m_z0, .Lunghezza = m_lun, .Diametro = m_dia, .Inclinazione = m_inc, .Tipo = m_tipo}
            d.Strati.AddRange(Strati.Select(Function(s) s.Copia()))
            d.Falde.AddRange(Falde.Select(Function(f) f.Copia()))
            d.Spt.AddRange(Spt.Select(Function(p) p.Copia()))
            d.Cpt.AddRange(Cpt.Select(Function(p) p.Copia()))
            Return d
        End Function

#End Region

#Region "Metodi"

        ''' <summary>
        ''' Activates the methods that suit the layer's class with no tests.
        ''' </summary>
        Private Shared Sub MetodiPredefiniti(ByVal s As GeoStratoPalo)
            Dim d As New GeoDatiPalo
            s.MetQb.Imposta(GeoPalo.MetodiQbAdatti(s, d), Util.Scala5Valori.Media)
            s.MetQs.Imposta(GeoPalo.MetodiQsAdatti(s, d), Util.Scala5Valori.Media)
        End Sub

        Public ReadOnly Property QbNomi(ByVal i As Integer) As String
            Get
                Return Strati(i).MetQb.Nomi()
            End Get
        End Property

        Public ReadOnly Property QsNomi(ByVal i As Integer) As String
            Get
                Return Strati(i).MetQs.Nomi()
            End Get
        End Property

        Public Function QbCopiaDati(ByVal i As Integer) As GeoPaloInsMetQb
            Return Strati(i).MetQb.Copia()
        End Function

        Public Sub QbCopiaDati(ByVal i As Integer, ByVal ins As GeoPaloInsMetQb)
            Strati(i).MetQb = ins.Copia()
        End Sub

        Public Function QsCopiaDati(ByVal i As Integer) As GeoPaloInsMetQs
            Return Strati(i).MetQs.Copia()
        End Function

        Public Sub QsCopiaDati(ByVal i As Integer, ByVal ins As GeoPaloInsMetQs)
            Strati(i).MetQs = ins.Copia()
        End Sub

#End Region

#Region "Strati"

        ''' <summary>
        ''' Adds a layer 5 m thick under the last one, with its class, parameters and methods.
        ''' </summary>
        Public Overrides Sub StrAggiungi()
            If Strati.Count = 0 Then
                Strati.Add(New ModPortaPalDati().Strati(0))
                Return
            End If
            Dim s As GeoStratoPalo = Strati(Strati.Count - 1).Copia()
            s.Nome = "Strato " & (Strati.Count + 1)
            s.Z0 = s.Z1
            s.Z1 = s.Z0 - 5
            Strati.Add(s)
        End Sub

        Public Property StrCoe(ByVal i As Integer) As Double
            Get
                Return Strati(i).Coe
            End Get
            Set(ByVal v As Double)
                Verifica(v >= 0, "La coesione efficace non può essere negativa.")
                Strati(i).Coe = v
            End Set
        End Property

        Public Property StrFi(ByVal i As Integer) As Double
            Get
                Return Strati(i).Fi
            End Get
            Set(ByVal v As Double)
                Verifica(v >= 0 AndAlso v < 60, "L'angolo di resistenza al taglio deve essere compreso tra 0° e 60°.")
                Strati(i).Fi = v
            End Set
        End Property

        Public Property StrSu(ByVal i As Integer) As Double
            Get
                Return Strati(i).Su
            End Get
            Set(ByVal v As Double)
                Verifica(v >= 0, "La resistenza al taglio non drenata non può essere negativa.")
                Strati(i).Su = v
            End Set
        End Property

        Public Property StrQu(ByVal i As Integer) As Double
            Get
                Return Strati(i).Qu
            End Get
            Set(ByVal v As Double)
                Verifica(v >= 0, "La resistenza a compressione non può essere negativa.")
                Strati(i).Qu = v
            End Set
        End Property

        ''' <summary>
        ''' Takes the layers of a stratigraphy of the archive in place of these, each with the
        ''' methods that suit its class.
        ''' </summary>
        Public Sub StrCopiaDatiCtl(ByVal c As CtlStratigrafia)
            Strati.Clear()
            For Each x In c.Strati
                Dim s As New GeoStratoPalo With {.Nome = x.Nome, .Tipo = x.Tipo, .Z0 = x.Z0, .Z1 = x.Z1, .Gd = x.Gd, .Gt = x.Gt, .Coe = x.Coe, .Fi = x.Fi, .Su = x.Su, .Qu = x.Qu}
                s.ClasseTerreno.Categoria = x.ClasseTerreno.Categoria
                s.ClasseRoccia.ClasseResistenza = x.ClasseRoccia.ClasseResistenza
                MetodiPredefiniti(s)
                Strati.Add(s)
            Next
        End Sub

        ''' <summary>
        ''' The layers as a stratigraphy for the archive.
        ''' </summary>
        Public Function StrCopiaDatiCtl() As CtlStratigrafia
            Dim c As New CtlStratigrafia With {.Nome = "Stratigrafia"}
            For Each s In Strati
                Dim x As New CtlStrato With {.Nome = s.Nome, .Descrizione = s.Classe(), .Tipo = s.Tipo, .Z0 = s.Z0, .Z1 = s.Z1, .Gd = s.Gd, .Gt = s.Gt, .Coe = s.Coe, .Fi = s.Fi, .Su = s.Su, .Qu = s.Qu}
                x.ClasseTerreno.Categoria = s.ClasseTerreno.Categoria
                x.ClasseRoccia.ClasseResistenza = s.ClasseRoccia.ClasseResistenza
                c.Strati.Add(x)
            Next
            Return c
        End Function

#End Region

#Region "Casi"

        Friend ReadOnly Property Casi As List(Of Caso)
            Get
                Return m_casi
            End Get
        End Property

        Public ReadOnly Property CasNumero As Integer
            Get
                Return m_casi.Count
            End Get
        End Property

        ''' <summary>
        ''' Adds a copy of the last case, or a case with one load and no factors.
        ''' </summary>
        Public Sub CasAggiungi()
            Dim c As Caso
            If m_casi.Count > 0 Then
                c = m_casi(m_casi.Count - 1).Copia()
            Else
                c = New Caso
                c.Carichi.Add(New Carico With {.Nome = "Carico 1", .N = 400})
            End If
            c.Nome = "Caso " & (m_casi.Count + 1)
            m_casi.Add(c)
        End Sub

        Public Sub CasElimina(ByVal i As Integer)
            m_casi.RemoveAt(i)
        End Sub

        Public Sub CasSvuota()
            m_casi.Clear()
        End Sub

        Public Property CasNome(ByVal i As Integer) As String
            Get
                Return m_casi(i).Nome
            End Get
            Set(ByVal v As String)
                m_casi(i).Nome = v
            End Set
        End Property

        ''' <summary>
        ''' Adds a generated case, with the loads of the first case there was (or one load of
        ''' 400 kN), after removing the cases when elimina.
        ''' </summary>
        Private Function NuovoCaso(ByVal nome As String, ByRef elimina As Boolean) As Caso
            Dim carichi As List(Of Carico) = If(m_casi.Count > 0, m_casi(0).Copia().Carichi, New List(Of Carico) From {New Carico With {.Nome = "Carico 1", .N = 400}})
            If elimina Then m_casi.Clear()
            elimina = False
            Dim c As New Caso With {.Nome = nome, .Carichi = carichi}
            m_casi.Add(c)
            Return c
        End Function

        ''' <summary>
        ''' With cedimenti, also a service case that checks the settlement (2.5 cm).
        ''' </summary>
        Private Sub CasoCedimenti(ByVal cedimenti As Boolean, ByVal nome As String)
            If Not cedimenti Then Return
            Dim elimina As Boolean = False
            Dim c As Caso = NuovoCaso(nome, elimina)
            c.Verifiche = ModPortaPal.ModTipoVerifica.CedAmmMax
        End Sub

        ''' <summary>
        ''' DM 11/03/1988: the global safety factor 2.5 on every resistance.
        ''' </summary>
        Public Sub CasAggiungiDM88(ByVal eliminaEsistenti As Boolean)
            Dim c As Caso = NuovoCaso("DM 11/03/1988", eliminaEsistenti)
            c.Azioni(True, 1, 1, 1, 1, 1, 1)
            c.Portate(True, {2.5, 2.5, 2.5}, {2.5, 2.5, 2.5}, {2.5, 2.5, 2.5}, {2.5, 2.5, 2.5})
        End Sub

        ''' <summary>
        ''' NTC 2008, approach 1: A1+M1+R1 and A2+M1+R2, with the correlation factors.
        ''' </summary>
        Public Sub CasAggiungiNTC08Approccio1(ByVal eliminaEsistenti As Boolean, ByVal cedimenti As Boolean)
            Dim c As Caso = NuovoCaso("NTC 2008 - A1+M1+R1", eliminaEsistenti)
            c.Azioni(True, 1, 1.3, 0, 1.5, 0, 1.5)
            c.Terreno(True, 1, 1, 1, 1, 1)
            c.XiNtc()
            c.Portate(True, {1, 1, 1}, {1, 1, 1}, {1, 1, 1}, {1, 1, 1})
            c = NuovoCaso("NTC 2008 - A2+M1+R2", eliminaEsistenti)
            c.Azioni(True, 1, 1, 0, 1.3, 0, 1.3)
            c.Terreno(True, 1, 1, 1, 1, 1)
            c.XiNtc()
            c.Portate(True, {1.45, 1.7, 1.6}, {1.45, 1.45, 1.45}, {1.6, 1.6, 1.6}, {1.45, 1.6, 1.55})
            CasoCedimenti(cedimenti, "NTC 2008 - SLE")
        End Sub

        ''' <summary>
        ''' NTC 2008, approach 2: A1+M1+R3, with the correlation factors.
        ''' </summary>
        Public Sub CasAggiungiNTC08Approccio2(ByVal eliminaEsistenti As Boolean, ByVal cedimenti As Boolean)
            Dim c As Caso = NuovoCaso("NTC 2008 - A1+M1+R3", eliminaEsistenti)
            c.Azioni(True, 1, 1.3, 0, 1.5, 0, 1.5)
            c.Terreno(True, 1, 1, 1, 1, 1)
            c.XiNtc()
            c.Portate(True, {1.15, 1.35, 1.3}, {1.15, 1.15, 1.15}, {1.25, 1.25, 1.25}, {1.15, 1.3, 1.25})
            CasoCedimenti(cedimenti, "NTC 2008 - SLE")
        End Sub

        ''' <summary>
        ''' NTC 2018, approach 2: A1+M1+R3, with the correlation factors.
        ''' </summary>
        Public Sub CasAggiungiNTC18Approccio2(ByVal eliminaEsistenti As Boolean, ByVal cedimenti As Boolean)
            Dim c As Caso = NuovoCaso("NTC 2018 - A1+M1+R3", eliminaEsistenti)
            c.Azioni(True, 1, 1.3, 0.8, 1.5, 0, 1.5)
            c.Terreno(True, 1, 1, 1, 1, 1)
            c.XiNtc()
            c.Portate(True, {1.15, 1.35, 1.3}, {1.15, 1.15, 1.15}, {1.25, 1.25, 1.25}, {1.15, 1.3, 1.25})
            CasoCedimenti(cedimenti, "NTC 2018 - SLE")
        End Sub

        Public Property CasTipoVerifica(ByVal i As Integer) As ModPortaPal.ModTipoVerifica
            Get
                Return m_casi(i).Verifiche
            End Get
            Set(ByVal v As ModPortaPal.ModTipoVerifica)
                m_casi(i).Verifiche = v
            End Set
        End Property

        ''' <summary>
        ''' True adds the weight of the pile to each load.
        ''' </summary>
        Public Property CasAggiungiPesoProprio(ByVal i As Integer) As Boolean
            Get
                Return m_casi(i).PesoProprio
            End Get
            Set(ByVal v As Boolean)
                m_casi(i).PesoProprio = v
            End Set
        End Property

        ''' <summary>
        ''' The greatest settlement the settlement check allows.
        ''' </summary>
        Public Property CasSolCedimentoMax(ByVal i As Integer) As Double
            Get
                Return m_casi(i).CedimentoMax
            End Get
            Set(ByVal v As Double)
                Verifica(v >= 0, "Il cedimento ammissibile non può essere negativo.")
                m_casi(i).CedimentoMax = v
            End Set
        End Property

        Public Property CasSolNumero(ByVal i As Integer) As Integer
            Get
                Return m_casi(i).Carichi.Count
            End Get
            Set(ByVal n As Integer)
                Verifica(n >= 0, "Il numero delle sollecitazioni non può essere negativo.")
                Dim l As List(Of Carico) = m_casi(i).Carichi
                Do While l.Count > n
                    l.RemoveAt(l.Count - 1)
                Loop
                Do While l.Count < n
                    CasSolAggiungi(i)
                Loop
            End Set
        End Property

        ''' <summary>
        ''' Adds a load equal to the last one, or of 0 kN.
        ''' </summary>
        Public Sub CasSolAggiungi(ByVal i As Integer)
            Dim l As List(Of Carico) = m_casi(i).Carichi
            l.Add(New Carico With {.Nome = "Carico " & (l.Count + 1), .N = If(l.Count > 0, l(l.Count - 1).N, 0)})
        End Sub

        Public Sub CasSolElimina(ByVal i As Integer, ByVal j As Integer)
            m_casi(i).Carichi.RemoveAt(j)
        End Sub

        Public Sub CasSolSvuota(ByVal i As Integer)
            m_casi(i).Carichi.Clear()
        End Sub

        Public Property CasSolNome(ByVal i As Integer, ByVal j As Integer) As String
            Get
                Return m_casi(i).Carichi(j).Nome
            End Get
            Set(ByVal v As String)
                m_casi(i).Carichi(j).Nome = v
            End Set
        End Property

        ''' <summary>
        ''' The axial force of a load, positive in compression.
        ''' </summary>
        Public Property CasSolNor(ByVal i As Integer, ByVal j As Integer) As Double
            Get
                Return m_casi(i).Carichi(j).N
            End Get
            Set(ByVal v As Double)
                m_casi(i).Carichi(j).N = v
            End Set
        End Property

        Private Sub VerificaFattore(ByVal v As Double)
            Verifica(v > 0, "Il coefficiente di sicurezza deve essere positivo.")
        End Sub

        Public Property CasUsaFsAzi(ByVal i As Integer) As Boolean
            Get
                Return m_casi(i).UsaAzi
            End Get
            Set(ByVal v As Boolean)
                m_casi(i).UsaAzi = v
            End Set
        End Property

        Public Property CasFsAziGammaG1Fav(ByVal i As Integer) As Double
            Get
                Return m_casi(i).G1Fav
            End Get
            Set(ByVal v As Double)
                Verifica(v >= 0, "Il coefficiente non può essere negativo.")
                m_casi(i).G1Fav = v
            End Set
        End Property

        Public Property CasFsAziGammaG1Sfa(ByVal i As Integer) As Double
            Get
                Return m_casi(i).G1Sfa
            End Get
            Set(ByVal v As Double)
                Verifica(v >= 0, "Il coefficiente non può essere negativo.")
                m_casi(i).G1Sfa = v
            End Set
        End Property

        Public Property CasFsAziGammaG2Fav(ByVal i As Integer) As Double
            Get
                Return m_casi(i).G2Fav
            End Get
            Set(ByVal v As Double)
                Verifica(v >= 0, "Il coefficiente non può essere negativo.")
                m_casi(i).G2Fav = v
            End Set
        End Property

        Public Property CasFsAziGammaG2Sfa(ByVal i As Integer) As Double
            Get
                Return m_casi(i).G2Sfa
            End Get
            Set(ByVal v As Double)
                Verifica(v >= 0, "Il coefficiente non può essere negativo.")
                m_casi(i).G2Sfa = v
            End Set
        End Property

        Public Property CasFsAziGammaQiFav(ByVal i As Integer) As Double
            Get
                Return m_casi(i).QFav
            End Get
            Set(ByVal v As Double)
                Verifica(v >= 0, "Il coefficiente non può essere negativo.")
                m_casi(i).QFav = v
            End Set
        End Property

        Public Property CasFsAziGammaQiSfa(ByVal i As Integer) As Double
            Get
                Return m_casi(i).QSfa
            End Get
            Set(ByVal v As Double)
                Verifica(v >= 0, "Il coefficiente non può essere negativo.")
                m_casi(i).QSfa = v
            End Set
        End Property

        Public Property CasUsaFsTer(ByVal i As Integer) As Boolean
            Get
                Return m_casi(i).UsaTer
            End Get
            Set(ByVal v As Boolean)
                m_casi(i).UsaTer = v
            End Set
        End Property

        Public Property CasFsTerGammaFi(ByVal i As Integer) As Double
            Get
                Return m_casi(i).GFi
            End Get
            Set(ByVal v As Double)
                VerificaFattore(v)
                m_casi(i).GFi = v
            End Set
        End Property

        Public Property CasFsTerGammaCoe(ByVal i As Integer) As Double
            Get
                Return m_casi(i).GCoe
            End Get
            Set(ByVal v As Double)
                VerificaFattore(v)
                m_casi(i).GCoe = v
            End Set
        End Property

        Public Property CasFsTerGammaSu(ByVal i As Integer) As Double
            Get
                Return m_casi(i).GSu
            End Get
            Set(ByVal v As Double)
                VerificaFattore(v)
                m_casi(i).GSu = v
            End Set
        End Property

        Public Property CasFsTerGammaQu(ByVal i As Integer) As Double
            Get
                Return m_casi(i).GQu
            End Get
            Set(ByVal v As Double)
                VerificaFattore(v)
                m_casi(i).GQu = v
            End Set
        End Property

        Public Property CasFsTerGammaGt(ByVal i As Integer) As Double
            Get
                Return m_casi(i).GGam
            End Get
            Set(ByVal v As Double)
                VerificaFattore(v)
                m_casi(i).GGam = v
            End Set
        End Property

        Public Property CasUsaFsPro(ByVal i As Integer) As Boolean
            Get
                Return m_casi(i).UsaPro
            End Get
            Set(ByVal v As Boolean)
                m_casi(i).UsaPro = v
            End Set
        End Property

        Public Property CasFsProNumeroCoppie(ByVal i As Integer) As Integer
            Get
                Return m_casi(i).Xi.Count
            End Get
            Set(ByVal n As Integer)
                Verifica(n >= 0, "Il numero delle coppie non può essere negativo.")
                Dim l As List(Of CoppiaXi) = m_casi(i).Xi
                Do While l.Count > n
                    l.RemoveAt(l.Count - 1)
                Loop
                Do While l.Count < n
                    CasFsProAggiungi(i)
                Loop
            End Set
        End Property

        ''' <summary>
        ''' Adds a row for one vertical more than the last, with its factors.
        ''' </summary>
        Public Sub CasFsProAggiungi(ByVal i As Integer)
            Dim l As List(Of CoppiaXi) = m_casi(i).Xi
            If l.Count = 0 Then
                l.Add(New CoppiaXi With {.N = 1, .Min = 1, .Med = 1})
            Else
                Dim u As CoppiaXi = l(l.Count - 1)
                l.Add(New CoppiaXi With {.N = u.N + 1, .Min = u.Min, .Med = u.Med})
            End If
        End Sub

        Public Sub CasFsProElimina(ByVal i As Integer, ByVal j As Integer)
            m_casi(i).Xi.RemoveAt(j)
        End Sub

        Public Sub CasFsProSvuota(ByVal i As Integer)
            m_casi(i).Xi.Clear()
        End Sub

        ''' <summary>
        ''' The number of verticals of a row.
        ''' </summary>
        Public Property CasFsProN(ByVal i As Integer, ByVal j As Integer) As Integer
            Get
                Return m_casi(i).Xi(j).N
            End Get
            Set(ByVal v As Integer)
                Verifica(v >= 1, "Il numero di verticali deve essere almeno 1.")
                m_casi(i).Xi(j).N = v
            End Set
        End Property

        ''' <summary>
        ''' ξ4, on the least resistance of the verticals.
        ''' </summary>
        Public Property CasFsProCsiMin(ByVal i As Integer, ByVal j As Integer) As Double
            Get
                Return m_casi(i).Xi(j).Min
            End Get
            Set(ByVal v As Double)
                VerificaFattore(v)
                m_casi(i).Xi(j).Min = v
            End Set
        End Property

        ''' <summary>
        ''' ξ3, on the mean resistance of the verticals.
        ''' </summary>
        Public Property CasFsProCsiMed(ByVal i As Integer, ByVal j As Integer) As Double
            Get
                Return m_casi(i).Xi(j).Med
            End Get
            Set(ByVal v As Double)
                VerificaFattore(v)
                m_casi(i).Xi(j).Med = v
            End Set
        End Property

        Public Property CasUsaFsPal(ByVal i As Integer) As Boolean
            Get
                Return m_casi(i).UsaPal
            End Get
            Set(ByVal v As Boolean)
                m_casi(i).UsaPal = v
            End Set
        End Property

        Public Property CasFsPalGammaB(ByVal i As Integer, ByVal tipo As Geo.ModEsecPalo) As Double
            Get
                Return m_casi(i).GB(tipo)
            End Get
            Set(ByVal v As Double)
                VerificaFattore(v)
                m_casi(i).GB(tipo) = v
            End Set
        End Property

        Public Property CasFsPalGammaS(ByVal i As Integer, ByVal tipo As Geo.ModEsecPalo) As Double
            Get
                Return m_casi(i).GS(tipo)
            End Get
            Set(ByVal v As Double)
                VerificaFattore(v)
                m_casi(i).GS(tipo) = v
            End Set
        End Property

        Public Property CasFsPalGammaSt(ByVal i As Integer, ByVal tipo As Geo.ModEsecPalo) As Double
            Get
                Return m_casi(i).GSt(tipo)
            End Get
            Set(ByVal v As Double)
                VerificaFattore(v)
                m_casi(i).GSt(tipo) = v
            End Set
        End Property

        Public Property CasFsPalGammaT(ByVal i As Integer, ByVal tipo As Geo.ModEsecPalo) As Double
            Get
                Return m_casi(i).GT(tipo)
            End Get
            Set(ByVal v As Double)
                VerificaFattore(v)
                m_casi(i).GT(tipo) = v
            End Set
        End Property

#End Region

    End Class

End Namespace
