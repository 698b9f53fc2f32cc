' Stand-in for the missing OmniaIS library, written from the way this project calls it.

Namespace OmniaIS.ProGeo

    ''' <summary>
    ''' A layer of IS GeoRel: its class, levels (m), unit weights (kN/m³), OCR, D50 (m) and the
    ''' correlations that draw its parameters from the tests.
    ''' </summary>
    <Serializable>
    Friend Class GeoStratoCarTer
        Friend Nome As String = ""
        Friend Descrizione As String = ""
        Friend Tipo As Geo.TipoTerreno
        Friend ClasseTerreno As New GeoClasseTerreno
        Friend ClasseRoccia As New GeoClasseRoccia
        Friend Z0, Z1, Gd, Gt, OCR, D50 As Double
        Friend Met As New GeoIntInsMetodi

        Friend Function Copia() As GeoStratoCarTer
            Dim s As GeoStratoCarTer = CType(MemberwiseClone(), GeoStratoCarTer)
            s.ClasseTerreno = New GeoClasseTerreno With {.Categoria = ClasseTerreno.Categoria}
            s.ClasseRoccia = New GeoClasseRoccia With {.ClasseResistenza = ClasseRoccia.ClasseResistenza}
            s.Met = Met.Copia()
            Return s
        End Function

        ''' <summary>
        ''' The soil category, or the rock class.
        ''' </summary>
        Friend Function Classe() As String
            If Tipo = Geo.TipoTerreno.Roccia Then Return "Roccia " & GeoClasseRoccia.DescrizioneClasseResistenza(ClasseRoccia.ClasseResistenza, True)
            Return GeoClasseTerreno.DescrizioneCategoria(ClasseTerreno.Categoria)
        End Function
    End Class

    ''' <summary>
    ''' A test with its instrument.
    ''' </summary>
    <Serializable>
    Friend Class GeoProvaCarTer
        Friend Prova As New GeoProva
        Friend Spt As New GeoStrumentoSpt
        Friend Cpt As New GeoStrumentoCpt
    End Class

    ''' <summary>
    ''' The data of IS GeoRel, in base units (m, kN/m³, kPa): the layers, the water tables, the SPT
    ''' and CPT tests, the correlations of each layer and the options of the interpretation. While
    ''' ControllaOgniDatoInserito is True a setter refuses a value out of its range with an
    ''' ArgumentException and leaves the data as they were.
    ''' </summary>
    <Serializable>
    Public Class ModCarTerDati
        Inherits ModDatiTerreno

        Private ReadOnly m_strati As New List(Of GeoStratoCarTer)
        Private ReadOnly m_spt As New List(Of GeoProvaCarTer)
        Private ReadOnly m_cpt As New List(Of GeoProvaCarTer)
        Private m_scc As GeoInterpretazione.MetodoSceltaValore = GeoInterpretazione.MetodoSceltaValore.MediaAritmetica
        Private m_scp As GeoInterpretazione.MetodoSceltaValore = GeoInterpretazione.MetodoSceltaValore.MediaAritmetica
        Private m_opzsta As New GeoIntOpzStatistica
        Private m_opzspt As New GeoIntOpzSpt
        Private m_opzcpt As New GeoIntOpzCpt

        Public Sub New()
            StrAggiungi()
        End Sub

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
                    Dim ord = m_strati.OrderByDescending(Function(s) s.Z0).ToList()
                    m_strati.Clear()
                    m_strati.AddRange(ord)
                    For Each p In m_spt.Concat(m_cpt)
                        p.Prova.Ordina()
                    Next
                End If
            End Set
        End Property

        Friend ReadOnly Property Strati As List(Of GeoStratoCarTer)
            Get
                Return m_strati
            End Get
        End Property

        Friend ReadOnly Property Spt As List(Of GeoProvaCarTer)
            Get
                Return m_spt
            End Get
        End Property

        Friend ReadOnly Property Cpt As List(Of GeoProvaCarTer)
            Get
                Return m_cpt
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

        ''' <summary>
        ''' Adds a layer 5 m thick under the last one, like it; the first is a sand from level 0
        ''' to -10 m. Its correlations are those that suit its class.
        ''' </summary>
        Public Sub StrAggiungi()
            Dim s As GeoStratoCarTer
            If m_strati.Count = 0 Then
                s = New GeoStratoCarTer With {.Z0 = 0, .Z1 = -10, .Gd = 18, .Gt = 20, .OCR = 1, .D50 = 0.0002}
                s.Met.Proponi(False, s.Tipo, s.ClasseTerreno)
                s.Met.Proponi(True, s.Tipo, s.ClasseTerreno)
            Else
                s = m_strati(m_strati.Count - 1).Copia()
                s.Z0 = s.Z1
                s.Z1 = s.Z0 - 5
            End If
            s.Nome = "Strato " & (m_strati.Count + 1)
            m_strati.Add(s)
        End Sub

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

        Public Property StrDescrizione(ByVal i As Integer) As String
            Get
                Return m_strati(i).Descrizione
            End Get
            Set(ByVal v As String)
                m_strati(i).Descrizione = v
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

        Public Property StrOCR(ByVal i As Integer) As Double
            Get
                Return m_strati(i).OCR
            End Get
            Set(ByVal v As Double)
                Verifica(v >= 1, "Il rapporto di preconsolidazione non può essere minore di 1.")
                m_strati(i).OCR = v
            End Set
        End Property

        ''' <summary>
        ''' The diameter of the grains at 50% passing.
        ''' </summary>
        Public Property StrD50(ByVal i As Integer) As Double
            Get
                Return m_strati(i).D50
            End Get
            Set(ByVal v As Double)
                Verifica(v > 0, "Il diametro al 50% di passante deve essere positivo.")
                m_strati(i).D50 = v
            End Set
        End Property

        ''' <summary>
        ''' Takes the layers of a stratigraphy of the archive in place of these, each with the
        ''' correlations that suit its class.
        ''' </summary>
        Public Sub StrCopiaDatiCtl(ByVal c As CtlStratigrafia)
            m_strati.Clear()
            For Each x In c.Strati
                Dim s As New GeoStratoCarTer With {.Nome = x.Nome, .Descrizione = x.Descrizione, .Tipo = x.Tipo, .Z0 = x.Z0, .Z1 = x.Z1, .Gd = x.Gd, .Gt = x.Gt,
                                                   .OCR = If(x.OCR >= 1, x.OCR, 1), .D50 = If(x.D50 > 0, x.D50, 0.0002)}
                s.ClasseTerreno.Categoria = x.ClasseTerreno.Categoria
                s.ClasseRoccia.ClasseResistenza = x.ClasseRoccia.ClasseResistenza
                s.Met.Proponi(False, s.Tipo, s.ClasseTerreno)
                s.Met.Proponi(True, s.Tipo, s.ClasseTerreno)
                m_strati.Add(s)
            Next
        End Sub

        ''' <summary>
        ''' The layers as a stratigraphy for the archive.
        ''' </summary>
        Public Function StrCopiaDatiCtl() As CtlStratigrafia
            Dim c As New CtlStratigrafia With {.Nome = "Stratigrafia"}
            For Each s In m_strati
                Dim x As New CtlStrato With {.Nome = s.Nome, .Descrizione = s.Descrizione, .Tipo = s.Tipo, .Z0 = s.Z0, .Z1 = s.Z1, .Gd = s.Gd, .Gt = s.Gt, .OCR = s.OCR, .D50 = s.D50}
                x.ClasseTerreno.Categoria = s.ClasseTerreno.Categoria
                x.ClasseRoccia.ClasseResistenza = s.ClasseRoccia.ClasseResistenza
                c.Strati.Add(x)
            Next
            Return c
        End Function

        ''' <summary>
        ''' An active water table from the top of the layers to their bottom.
        ''' </summary>
        Friend Overrides Function NuovaFalda() As GeoFalda
            Dim z0 As Double = If(m_strati.Count > 0, m_strati.Max(Function(s) s.Z0), 0)
            Dim z1 As Double = If(m_strati.Count > 0, m_strati.Min(Function(s) s.Z1), -30)
            Return New GeoFalda With {.Z0 = z0, .Z1 = z1, .Gw = 9.81, .Zp = z0, .Attiva = True}
        End Function

#End Region

#Region "Prove SPT e CPT"

        Private Shared Sub Aggiungi(ByVal l As List(Of GeoProvaCarTer), ByVal sigla As String)
            Dim p As New GeoProvaCarTer
            p.Prova.Nome = sigla & " " & (l.Count + 1)
            l.Add(p)
        End Sub

        Private Sub VerificaNumero(ByVal n As Integer)
            Verifica(n >= 0, "Il numero delle letture non può essere negativo.")
        End Sub

        Public ReadOnly Property SptNumero As Integer
            Get
                Return m_spt.Count
            End Get
        End Property

        Public Sub SptAggiungi()
            Aggiungi(m_spt, "SPT")
        End Sub

        Public Sub SptElimina(ByVal i As Integer)
            m_spt.RemoveAt(i)
        End Sub

        Public Sub SptSvuota()
            m_spt.Clear()
        End Sub

        Public Property SptNome(ByVal i As Integer) As String
            Get
                Return m_spt(i).Prova.Nome
            End Get
            Set(ByVal v As String)
                m_spt(i).Prova.Nome = v
            End Set
        End Property

        Public Function SptCopiaDatiStrumento(ByVal i As Integer) As GeoStrumentoSpt
            Return m_spt(i).Spt.Copia()
        End Function

        Public Sub SptCopiaDatiStrumento(ByVal i As Integer, ByVal s As GeoStrumentoSpt)
            Verifica(s.Energia > 0, "Il rapporto di energia deve essere positivo.")
            Verifica(s.DiametroForo > 0, "Il diametro del foro deve essere positivo.")
            Verifica(s.AsteFuoriTerra >= 0, "La lunghezza delle aste fuori terra non può essere negativa.")
            m_spt(i).Spt = s.Copia()
        End Sub

        Public Property SptNumeroDati(ByVal i As Integer) As Integer
            Get
                Return m_spt(i).Prova.NumeroDati
            End Get
            Set(ByVal n As Integer)
                VerificaNumero(n)
                m_spt(i).Prova.NumeroDati = n
            End Set
        End Property

        Public Sub SptAggiungiDato(ByVal i As Integer)
            m_spt(i).Prova.AggiungiDato()
        End Sub

        Public Sub SptEliminaDato(ByVal i As Integer, ByVal j As Integer)
            m_spt(i).Prova.EliminaDato(j)
        End Sub

        Public Sub SptSvuotaDati(ByVal i As Integer)
            m_spt(i).Prova.NumeroDati = 0
        End Sub

        Public Property SptZ(ByVal i As Integer, ByVal j As Integer) As Double
            Get
                Return m_spt(i).Prova.Z(j)
            End Get
            Set(ByVal v As Double)
                m_spt(i).Prova.Z(j) = v
            End Set
        End Property

        ''' <summary>
        ''' The blow count N2+N3 of a reading.
        ''' </summary>
        Public Property SptN(ByVal i As Integer, ByVal j As Integer) As Integer
            Get
                Return CInt(m_spt(i).Prova.V(j))
            End Get
            Set(ByVal v As Integer)
                Verifica(v >= 0, "Il numero di colpi non può essere negativo.")
                m_spt(i).Prova.V(j) = v
            End Set
        End Property

        ''' <summary>
        ''' Adds tests of the archive after these, with the standard instrument.
        ''' </summary>
        Public Sub SptCopiaDatiCtl(ByVal c As CtlProvaSpt())
            m_spt.AddRange(c.Select(Function(x) New GeoProvaCarTer With {.Prova = GeoProva.DaCtl(x)}))
        End Sub

        Public Function SptCopiaDatiCtl() As CtlProvaSpt()
            Return m_spt.Select(Function(p) p.Prova.CtlSpt()).ToArray()
        End Function

        Public ReadOnly Property CptNumero As Integer
            Get
                Return m_cpt.Count
            End Get
        End Property

        Public Sub CptAggiungi()
            Aggiungi(m_cpt, "CPT")
        End Sub

        Public Sub CptElimina(ByVal i As Integer)
            m_cpt.RemoveAt(i)
        End Sub

        Public Sub CptSvuota()
            m_cpt.Clear()
        End Sub

        Public Property CptNome(ByVal i As Integer) As String
            Get
                Return m_cpt(i).Prova.Nome
            End Get
            Set(ByVal v As String)
                m_cpt(i).Prova.Nome = v
            End Set
        End Property

        Public Function CptCopiaDatiStrumento(ByVal i As Integer) As GeoStrumentoCpt
            Return m_cpt(i).Cpt.Copia()
        End Function

        Public Sub CptCopiaDatiStrumento(ByVal i As Integer, ByVal s As GeoStrumentoCpt)
            Verifica(s.RapportoAree > 0 AndAlso s.RapportoAree <= 1, "Il rapporto delle aree deve essere compreso tra 0 e 1.")
            m_cpt(i).Cpt = s.Copia()
        End Sub

        Public Property CptNumeroDati(ByVal i As Integer) As Integer
            Get
                Return m_cpt(i).Prova.NumeroDati
            End Get
            Set(ByVal n As Integer)
                VerificaNumero(n)
                m_cpt(i).Prova.NumeroDati = n
            End Set
        End Property

        Public Sub CptAggiungiDato(ByVal i As Integer)
            m_cpt(i).Prova.AggiungiDato()
        End Sub

        Public Sub CptEliminaDato(ByVal i As Integer, ByVal j As Integer)
            m_cpt(i).Prova.EliminaDato(j)
        End Sub

        Public Sub CptSvuotaDati(ByVal i As Integer)
            m_cpt(i).Prova.NumeroDati = 0
        End Sub

        Public Property CptZ(ByVal i As Integer, ByVal j As Integer) As Double
            Get
                Return m_cpt(i).Prova.Z(j)
            End Get
            Set(ByVal v As Double)
                m_cpt(i).Prova.Z(j) = v
            End Set
        End Property

        ''' <summary>
        ''' The cone resistance of a reading.
        ''' </summary>
        Public Property CptQc(ByVal i As Integer, ByVal j As Integer) As Double
            Get
                Return m_cpt(i).Prova.V(j)
            End Get
            Set(ByVal v As Double)
                Verifica(v >= 0, "La resistenza alla punta non può essere negativa.")
                m_cpt(i).Prova.V(j) = v
            End Set
        End Property

        Public Sub CptCopiaDatiCtl(ByVal c As CtlProvaCpt())
            m_cpt.AddRange(c.Select(Function(x) New GeoProvaCarTer With {.Prova = GeoProva.DaCtl(x)}))
        End Sub

        Public Function CptCopiaDatiCtl() As CtlProvaCpt()
            Return m_cpt.Select(Function(p) p.Prova.CtlCpt()).ToArray()
        End Function

#End Region

#Region "Interpretazione"

        Public Property IntSptAttivo(ByVal i As Integer, ByVal p As Geo.Parametro) As Boolean
            Get
                Return m_strati(i).Met.Correlazioni(False, p).Attivo
            End Get
            Set(ByVal v As Boolean)
                m_strati(i).Met.Correlazioni(False, p).Attivo = v
            End Set
        End Property

        Public Property IntCptAttivo(ByVal i As Integer, ByVal p As Geo.Parametro) As Boolean
            Get
                Return m_strati(i).Met.Correlazioni(True, p).Attivo
            End Get
            Set(ByVal v As Boolean)
                m_strati(i).Met.Correlazioni(True, p).Attivo = v
            End Set
        End Property

        Public ReadOnly Property IntNomiSpt(ByVal i As Integer, ByVal p As Geo.Parametro) As String
            Get
                Return m_strati(i).Met.Correlazioni(False, p).NomiScelti()
            End Get
        End Property

        Public ReadOnly Property IntNomiCpt(ByVal i As Integer, ByVal p As Geo.Parametro) As String
            Get
                Return m_strati(i).Met.Correlazioni(True, p).NomiScelti()
            End Get
        End Property

        Public Function IntCopiaDati(ByVal i As Integer) As GeoIntInsMetodi
            Return m_strati(i).Met.Copia()
        End Function

        Public Sub IntCopiaDati(ByVal i As Integer, ByVal mi As GeoIntInsMetodi)
            Verifica(mi.IntCptSu.Nk > 0, "Il fattore di cono Nk deve essere positivo.")
            m_strati(i).Met = mi.Copia()
        End Sub

        ''' <summary>
        ''' Sets the SPT correlations of every layer to those that suit its class.
        ''' </summary>
        Public Sub ProponiCorrelazioniSpt()
            For Each s In m_strati
                s.Met.Proponi(False, s.Tipo, s.ClasseTerreno)
            Next
        End Sub

        Public Sub ProponiCorrelazioniCpt()
            For Each s In m_strati
                s.Met.Proponi(True, s.Tipo, s.ClasseTerreno)
            Next
        End Sub

        ''' <summary>
        ''' How the values of the correlations chosen at a reading make one.
        ''' </summary>
        Public Property IntOpzSceltaCorrelazione As GeoInterpretazione.MetodoSceltaValore
            Get
                Return m_scc
            End Get
            Set(ByVal v As GeoInterpretazione.MetodoSceltaValore)
                m_scc = v
            End Set
        End Property

        ''' <summary>
        ''' How the characteristic values of the tests in a layer make one.
        ''' </summary>
        Public Property IntOpzSceltaProva As GeoInterpretazione.MetodoSceltaValore
            Get
                Return m_scp
            End Get
            Set(ByVal v As GeoInterpretazione.MetodoSceltaValore)
                m_scp = v
            End Set
        End Property

        Public Function IntOpzCopiaDatiStatistica() As GeoIntOpzStatistica
            Return m_opzsta.Copia()
        End Function

        Public Sub IntOpzCopiaDatiStatistica(ByVal o As GeoIntOpzStatistica)
            m_opzsta = o.Copia()
        End Sub

        Public Function IntOpzCopiaDatiSpt() As GeoIntOpzSpt
            Return m_opzspt.Copia()
        End Function

        Public Sub IntOpzCopiaDatiSpt(ByVal o As GeoIntOpzSpt)
            m_opzspt = o.Copia()
        End Sub

        Public Function IntOpzCopiaDatiCpt() As GeoIntOpzCpt
            Return m_opzcpt.Copia()
        End Function

        Public Sub IntOpzCopiaDatiCpt(ByVal o As GeoIntOpzCpt)
            Verifica(o.Esponente >= 0 AndAlso o.Esponente <= 1, "L'esponente della tensione deve essere compreso tra 0 e 1.")
            m_opzcpt = o.Copia()
        End Sub

#End Region

    End Class

End Namespace
