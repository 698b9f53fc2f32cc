' Stand-in for the missing OmniaIS library, written from the way this project calls it.

Namespace OmniaIS

    ''' <summary>
    ''' A water table: water from Z0 down to Z1, with unit weight Gw; the water pressure rises from
    ''' the level Z0, or from the piezometric level Zp when UsaZp.
    ''' </summary>
    <Serializable>
    Friend Class GeoFalda
        Friend Z0, Z1, Gw, Zp As Double
        Friend Attiva, UsaZp As Boolean

        Friend Function Copia() As GeoFalda
            Return CType(MemberwiseClone(), GeoFalda)
        End Function

        Friend ReadOnly Property QuotaPiezometrica As Double
            Get
                Return If(UsaZp, Zp, Z0)
            End Get
        End Property

        ''' <summary>
        ''' Draws the level of the water of each active water table from x0 to x1, with its
        ''' triangle at xs.
        ''' </summary>
        Friend Shared Sub Disegna(ByVal cad As CtrMiniCad, ByVal falde As IEnumerable(Of GeoFalda), ByVal x0 As Double, ByVal x1 As Double, ByVal xs As Double)
            For Each f In falde.Where(Function(x) x.Attiva)
                Dim zw As Double = f.QuotaPiezometrica
                cad.Linea(New G2dPunto(x0, zw), New G2dPunto(x1, zw), Color.Blue)
                cad.Poligono({New G2dPunto(xs - 0.2, zw + 0.3), New G2dPunto(xs + 0.2, zw + 0.3), New G2dPunto(xs, zw)}, Color.Blue, Color.Blue)
            Next
        End Sub

        ''' <summary>
        ''' The table of the water tables in the report, or a line that says there is none.
        ''' </summary>
        Friend Shared Sub Relazione(ByVal rel As RelRelazione, ByVal u As UnitaRelazione, ByVal falde As List(Of GeoFalda))
            If falde.Count = 0 Then
                rel.Paragrafo("Nessuna falda.")
            Else
                rel.Tabella({"Falda", "Z ini. [" & u.L & "]", "Z fin. [" & u.L & "]", "gw [" & u.G & "]", "Attiva", "Z piez. [" & u.L & "]"},
                            falde.Select(Function(f, k) New String() {"Falda " & (k + 1), u.Lun(f.Z0), u.Lun(f.Z1), u.Pes(f.Gw), If(f.Attiva, "Si", "No"), u.Lun(f.QuotaPiezometrica)}))
            End If
        End Sub
    End Class

    ''' <summary>
    ''' The data of a program on layered soil: its layers, from the level Z0 of each down to Z1,
    ''' and its water tables. Each program makes its own new layer, and may make its own new
    ''' water table.
    ''' </summary>
    <Serializable>
    Public MustInherit Class ModDatiTerreno(Of S As GeoStrato)
        Inherits ModDati

        Private ReadOnly m_strati As New List(Of S)
        Private ReadOnly m_falde As New List(Of GeoFalda)

        Friend ReadOnly Property Strati As List(Of S)
            Get
                Return m_strati
            End Get
        End Property

        Friend ReadOnly Property Falde As List(Of GeoFalda)
            Get
                Return m_falde
            End Get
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

        Public MustOverride Sub StrAggiungi()

        Public Sub StrElimina(ByVal i As Integer)
            m_strati.RemoveAt(i)
        End Sub

        Public Sub StrSvuota()
            m_strati.Clear()
        End Sub

        Public Property StrNome(ByVal i As Integer) As String
            Get
                Return m_strati(i).Nome
            End Get
            Set(ByVal v As String)
                m_strati(i).Nome = v
            End Set
        End Property

        Public Property StrTipo(ByVal i As Integer) As Geo.TipoTerreno
            Get
                Return m_strati(i).Tipo
            End Get
            Set(ByVal v As Geo.TipoTerreno)
                m_strati(i).Tipo = v
            End Set
        End Property

        Public Property StrClasseTerreno(ByVal i As Integer) As GeoClasseTerreno
            Get
                Return New GeoClasseTerreno With {.Categoria = m_strati(i).ClasseTerreno.Categoria}
            End Get
            Set(ByVal v As GeoClasseTerreno)
                m_strati(i).ClasseTerreno = New GeoClasseTerreno With {.Categoria = v.Categoria}
            End Set
        End Property

        Public Property StrClasseRoccia(ByVal i As Integer) As GeoClasseRoccia
            Get
                Return New GeoClasseRoccia With {.ClasseResistenza = m_strati(i).ClasseRoccia.ClasseResistenza}
            End Get
            Set(ByVal v As GeoClasseRoccia)
                m_strati(i).ClasseRoccia = New GeoClasseRoccia With {.ClasseResistenza = v.ClasseResistenza}
            End Set
        End Property

        ''' <summary>
        ''' The level of the top of the layer.
        ''' </summary>
        Public Property StrZ0(ByVal i As Integer) As Double
            Get
                Return m_strati(i).Z0
            End Get
            Set(ByVal v As Double)
                Verifica(v > m_strati(i).Z1, "La quota iniziale dello strato deve essere maggiore di quella finale.")
                m_strati(i).Z0 = v
            End Set
        End Property

        ''' <summary>
        ''' The level of the bottom of the layer.
        ''' </summary>
        Public Property StrZ1(ByVal i As Integer) As Double
            Get
                Return m_strati(i).Z1
            End Get
            Set(ByVal v As Double)
                Verifica(v < m_strati(i).Z0, "La quota finale dello strato deve essere minore di quella iniziale.")
                m_strati(i).Z1 = v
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

#End Region

#Region "Falde"

        Public Property FalNumero As Integer
            Get
                Return m_falde.Count
            End Get
            Set(ByVal n As Integer)
                Verifica(n >= 0, "Il numero delle falde non può essere negativo.")
                Do While m_falde.Count > n
                    m_falde.RemoveAt(m_falde.Count - 1)
                Loop
                Do While m_falde.Count < n
                    FalAggiungi()
                Loop
            End Set
        End Property

        Public Sub FalAggiungi()
            m_falde.Add(NuovaFalda())
        End Sub

        ''' <summary>
        ''' The water table that FalAggiungi adds: an active one from the top of the layers to their
        ''' bottom.
        ''' </summary>
        Friend Overridable Function NuovaFalda() As GeoFalda
            Dim z0 As Double = If(m_strati.Count > 0, m_strati.Max(Function(x) x.Z0), 0)
            Dim z1 As Double = If(m_strati.Count > 0, m_strati.Min(Function(x) x.Z1), -30)
            Return New GeoFalda With {.Z0 = z0, .Z1 = z1, .Gw = 9.81, .Zp = z0, .Attiva = True}
        End Function

        Public Sub FalElimina(ByVal i As Integer)
            m_falde.RemoveAt(i)
        End Sub

        Public Sub FalSvuota()
            m_falde.Clear()
        End Sub

        Public Property FalZ0(ByVal i As Integer) As Double
            Get
                Return m_falde(i).Z0
            End Get
            Set(ByVal v As Double)
                Verifica(v > m_falde(i).Z1, "La quota iniziale della falda deve essere maggiore di quella finale.")
                m_falde(i).Z0 = v
            End Set
        End Property

        Public Property FalZ1(ByVal i As Integer) As Double
            Get
                Return m_falde(i).Z1
            End Get
            Set(ByVal v As Double)
                Verifica(v < m_falde(i).Z0, "La quota finale della falda deve essere minore di quella iniziale.")
                m_falde(i).Z1 = v
            End Set
        End Property

        Public Property FalGw(ByVal i As Integer) As Double
            Get
                Return m_falde(i).Gw
            End Get
            Set(ByVal v As Double)
                Verifica(v > 0, "Il peso di volume dell'acqua deve essere positivo.")
                m_falde(i).Gw = v
            End Set
        End Property

        Public Property FalAttiva(ByVal i As Integer) As Boolean
            Get
                Return m_falde(i).Attiva
            End Get
            Set(ByVal v As Boolean)
                m_falde(i).Attiva = v
            End Set
        End Property

        Public Property FalUsaZp(ByVal i As Integer) As Boolean
            Get
                Return m_falde(i).UsaZp
            End Get
            Set(ByVal v As Boolean)
                m_falde(i).UsaZp = v
            End Set
        End Property

        ''' <summary>
        ''' The piezometric level, which the water pressure rises from when FalUsaZp.
        ''' </summary>
        Public Property FalZp(ByVal i As Integer) As Double
            Get
                Return m_falde(i).Zp
            End Get
            Set(ByVal v As Double)
                m_falde(i).Zp = v
            End Set
        End Property

#End Region

    End Class

    ''' <summary>
    ''' The data of a program on layered soil with SPT and CPT tests, each a list of readings of
    ''' type P.
    ''' </summary>
    <Serializable>
    Public MustInherit Class ModDatiProve(Of S As GeoStrato, P As {GeoProva, New})
        Inherits ModDatiTerreno(Of S)

        Private ReadOnly m_spt As New List(Of P)
        Private ReadOnly m_cpt As New List(Of P)

        Friend ReadOnly Property Spt As List(Of P)
            Get
                Return m_spt
            End Get
        End Property

        Friend ReadOnly Property Cpt As List(Of P)
            Get
                Return m_cpt
            End Get
        End Property

        ''' <summary>
        ''' False lets whole tables be written row by row with no check; True again puts the layers
        ''' in order of level, from the highest down, and the readings of each test too.
        ''' </summary>
        Public Overrides Property ControllaOgniDatoInserito As Boolean
            Get
                Return MyBase.ControllaOgniDatoInserito
            End Get
            Set(ByVal v As Boolean)
                MyBase.ControllaOgniDatoInserito = v
                If v Then
                    Dim ord = Strati.OrderByDescending(Function(x) x.Z0).ToList()
                    Strati.Clear()
                    Strati.AddRange(ord)
                    For Each t In m_spt.Concat(m_cpt)
                        t.Ordina()
                    Next
                End If
            End Set
        End Property

#Region "Prove SPT e CPT"

        Private Shared Function Prova(ByVal l As List(Of P), ByVal sigla As String) As P
            Return New P With {.Nome = sigla & " " & (l.Count + 1)}
        End Function

        Public ReadOnly Property SptNumero As Integer
            Get
                Return m_spt.Count
            End Get
        End Property

        Public Sub SptAggiungi()
            m_spt.Add(Prova(m_spt, "SPT"))
        End Sub

        Public Sub SptElimina(ByVal i As Integer)
            m_spt.RemoveAt(i)
        End Sub

        Public Sub SptSvuota()
            m_spt.Clear()
        End Sub

        Public Property SptNome(ByVal i As Integer) As String
            Get
                Return m_spt(i).Nome
            End Get
            Set(ByVal v As String)
                m_spt(i).Nome = v
            End Set
        End Property

        Public Property SptNumeroDati(ByVal i As Integer) As Integer
            Get
                Return m_spt(i).NumeroDati
            End Get
            Set(ByVal n As Integer)
                Verifica(n >= 0, "Il numero delle letture non può essere negativo.")
                m_spt(i).NumeroDati = n
            End Set
        End Property

        Public Sub SptAggiungiDato(ByVal i As Integer)
            m_spt(i).AggiungiDato()
        End Sub

        Public Sub SptEliminaDato(ByVal i As Integer, ByVal j As Integer)
            m_spt(i).EliminaDato(j)
        End Sub

        Public Sub SptSvuotaDati(ByVal i As Integer)
            m_spt(i).NumeroDati = 0
        End Sub

        Public Property SptZ(ByVal i As Integer, ByVal j As Integer) As Double
            Get
                Return m_spt(i).Z(j)
            End Get
            Set(ByVal v As Double)
                m_spt(i).Z(j) = v
            End Set
        End Property

        ''' <summary>
        ''' The blow count N2+N3 of a reading.
        ''' </summary>
        Public Property SptN(ByVal i As Integer, ByVal j As Integer) As Integer
            Get
                Return CInt(m_spt(i).V(j))
            End Get
            Set(ByVal v As Integer)
                Verifica(v >= 0, "Il numero di colpi non può essere negativo.")
                m_spt(i).V(j) = v
            End Set
        End Property

        ''' <summary>
        ''' Adds tests of the archive after these.
        ''' </summary>
        Public Sub SptCopiaDatiCtl(ByVal c As CtlProvaSpt())
            m_spt.AddRange(c.Select(Function(x) GeoProva.DaCtl(Of P)(x)))
        End Sub

        Public Function SptCopiaDatiCtl() As CtlProvaSpt()
            Return m_spt.Select(Function(t) t.CtlSpt()).ToArray()
        End Function

        Public ReadOnly Property CptNumero As Integer
            Get
                Return m_cpt.Count
            End Get
        End Property

        Public Sub CptAggiungi()
            m_cpt.Add(Prova(m_cpt, "CPT"))
        End Sub

        Public Sub CptElimina(ByVal i As Integer)
            m_cpt.RemoveAt(i)
        End Sub

        Public Sub CptSvuota()
            m_cpt.Clear()
        End Sub

        Public Property CptNome(ByVal i As Integer) As String
            Get
                Return m_cpt(i).Nome
            End Get
            Set(ByVal v As String)
                m_cpt(i).Nome = v
            End Set
        End Property

        Public Property CptNumeroDati(ByVal i As Integer) As Integer
            Get
                Return m_cpt(i).NumeroDati
            End Get
            Set(ByVal n As Integer)
                Verifica(n >= 0, "Il numero delle letture non può essere negativo.")
                m_cpt(i).NumeroDati = n
            End Set
        End Property

        Public Sub CptAggiungiDato(ByVal i As Integer)
            m_cpt(i).AggiungiDato()
        End Sub

        Public Sub CptEliminaDato(ByVal i As Integer, ByVal j As Integer)
            m_cpt(i).EliminaDato(j)
        End Sub

        Public Sub CptSvuotaDati(ByVal i As Integer)
            m_cpt(i).NumeroDati = 0
        End Sub

        Public Property CptZ(ByVal i As Integer, ByVal j As Integer) As Double
            Get
                Return m_cpt(i).Z(j)
            End Get
            Set(ByVal v As Double)
                m_cpt(i).Z(j) = v
            End Set
        End Property

        ''' <summary>
        ''' The cone resistance of a reading.
        ''' </summary>
        Public Property CptQc(ByVal i As Integer, ByVal j As Integer) As Double
            Get
                Return m_cpt(i).V(j)
            End Get
            Set(ByVal v As Double)
                Verifica(v >= 0, "La resistenza alla punta non può essere negativa.")
                m_cpt(i).V(j) = v
            End Set
        End Property

        Public Sub CptCopiaDatiCtl(ByVal c As CtlProvaCpt())
            m_cpt.AddRange(c.Select(Function(x) GeoProva.DaCtl(Of P)(x)))
        End Sub

        Public Function CptCopiaDatiCtl() As CtlProvaCpt()
            Return m_cpt.Select(Function(t) t.CtlCpt()).ToArray()
        End Function

#End Region

    End Class

End Namespace
