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
    End Class

    ''' <summary>
    ''' The data of a program on layered soil: its water tables. Each program makes its own new
    ''' water table.
    ''' </summary>
    <Serializable>
    Public MustInherit Class ModDatiTerreno
        Inherits ModDati

        Private ReadOnly m_falde As New List(Of GeoFalda)

        Friend ReadOnly Property Falde As List(Of GeoFalda)
            Get
                Return m_falde
            End Get
        End Property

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
        ''' The water table that FalAggiungi adds.
        ''' </summary>
        Friend MustOverride Function NuovaFalda() As GeoFalda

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

End Namespace
