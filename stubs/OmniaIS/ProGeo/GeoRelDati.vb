' Stand-in for the missing OmniaIS library, written from the way this project calls it.

Namespace OmniaIS.ProGeo

    ''' <summary>
    ''' A layer of IS GeoRel: its class, levels (m), unit weights (kN/m³), OCR, D50 (m) and the
    ''' correlations that draw its parameters from the tests.
    ''' </summary>
    <Serializable>
    Public Class GeoStratoCarTer
        Inherits GeoStrato

        Friend Descrizione As String = ""
        Friend OCR, D50 As Double
        Friend Met As New GeoIntInsMetodi

        Friend Shadows Function Copia() As GeoStratoCarTer
            Dim s As GeoStratoCarTer = CType(MyBase.Copia(), GeoStratoCarTer)
            s.Met = Met.Copia()
            Return s
        End Function
    End Class

    ''' <summary>
    ''' A test with its instrument.
    ''' </summary>
    <Serializable>
    Public Class GeoProvaCarTer
        Inherits GeoProva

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
        Inherits ModDatiProve(Of GeoStratoCarTer, GeoProvaCarTer)

        Private m_scc As GeoInterpretazione.MetodoSceltaValore = GeoInterpretazione.MetodoSceltaValore.MediaAritmetica
        Private m_scp As GeoInterpretazione.MetodoSceltaValore = GeoInterpretazione.MetodoSceltaValore.MediaAritmetica
        Private m_opzsta As New GeoIntOpzStatistica
        Private m_opzspt As New GeoIntOpzSpt
        Private m_opzcpt As New GeoIntOpzCpt

        Public Sub New()
            StrAggiungi()
        End Sub

#Region "Strati"

        ''' <summary>
        ''' Adds a layer 5 m thick under the last one, like it; the first is a sand from level 0
        ''' to -10 m. Its correlations are those that suit its class.
        ''' </summary>
        Public Overrides Sub StrAggiungi()
            Dim s As GeoStratoCarTer
            If Strati.Count = 0 Then
                s = New GeoStratoCarTer With {.Z0 = 0, .Z1 = -10, .Gd = 18, .Gt = 20, .OCR = 1, .D50 = 0.0002}
                s.Met.Proponi(False, s.Tipo, s.ClasseTerreno)
                s.Met.Proponi(True, s.Tipo, s.ClasseTerreno)
            Else
                s = Strati(Strati.Count - 1).Copia()
                s.Z0 = s.Z1
                s.Z1 = s.Z0 - 5
            End If
            s.Nome = "Strato " & (Strati.Count + 1)
            Strati.Add(s)
        End Sub

        Public Property StrDescrizione(ByVal i As Integer) As String
            Get
                Return Strati(i).Descrizione
            End Get
            Set(ByVal v As String)
                Strati(i).Descrizione = v
            End Set
        End Property

        Public Property StrOCR(ByVal i As Integer) As Double
            Get
                Return Strati(i).OCR
            End Get
            Set(ByVal v As Double)
                Verifica(v >= 1, "Il rapporto di preconsolidazione non può essere minore di 1.")
                Strati(i).OCR = v
            End Set
        End Property

        ''' <summary>
        ''' The diameter of the grains at 50% passing.
        ''' </summary>
        Public Property StrD50(ByVal i As Integer) As Double
            Get
                Return Strati(i).D50
            End Get
            Set(ByVal v As Double)
                Verifica(v > 0, "Il diametro al 50% di passante deve essere positivo.")
                Strati(i).D50 = v
            End Set
        End Property

        ''' <summary>
        ''' Takes the layers of a stratigraphy of the archive in place of these, each with the
        ''' correlations that suit its class.
        ''' </summary>
        Public Sub StrCopiaDatiCtl(ByVal c As CtlStratigrafia)
            Strati.Clear()
            For Each x In c.Strati
                Dim s As New GeoStratoCarTer With {.Nome = x.Nome, .Descrizione = x.Descrizione, .Tipo = x.Tipo, .Z0 = x.Z0, .Z1 = x.Z1, .Gd = x.Gd, .Gt = x.Gt,
                                                   .OCR = If(x.OCR >= 1, x.OCR, 1), .D50 = If(x.D50 > 0, x.D50, 0.0002)}
                s.ClasseTerreno.Categoria = x.ClasseTerreno.Categoria
                s.ClasseRoccia.ClasseResistenza = x.ClasseRoccia.ClasseResistenza
                s.Met.Proponi(False, s.Tipo, s.ClasseTerreno)
                s.Met.Proponi(True, s.Tipo, s.ClasseTerreno)
                Strati.Add(s)
            Next
        End Sub

        ''' <summary>
        ''' The layers as a stratigraphy for the archive.
        ''' </summary>
        Public Function StrCopiaDatiCtl() As CtlStratigrafia
            Dim c As New CtlStratigrafia With {.Nome = "Stratigrafia"}
            For Each s In Strati
                Dim x As New CtlStrato With {.Nome = s.Nome, .Descrizione = s.Descrizione, .Tipo = s.Tipo, .Z0 = s.Z0, .Z1 = s.Z1, .Gd = s.Gd, .Gt = s.Gt, .OCR = s.OCR, .D50 = s.D50}
                x.ClasseTerreno.Categoria = s.ClasseTerreno.Categoria
                x.ClasseRoccia.ClasseResistenza = s.ClasseRoccia.ClasseResistenza
                c.Strati.Add(x)
            Next
            Return c
        End Function

#End Region

#Region "Prove SPT e CPT"

        Public Function SptCopiaDatiStrumento(ByVal i As Integer) As GeoStrumentoSpt
            Return Spt(i).Spt.Copia()
        End Function

        Public Sub SptCopiaDatiStrumento(ByVal i As Integer, ByVal s As GeoStrumentoSpt)
            Verifica(s.Energia > 0, "Il rapporto di energia deve essere positivo.")
            Verifica(s.DiametroForo > 0, "Il diametro del foro deve essere positivo.")
            Verifica(s.AsteFuoriTerra >= 0, "La lunghezza delle aste fuori terra non può essere negativa.")
            Spt(i).Spt = s.Copia()
        End Sub

        Public Function CptCopiaDatiStrumento(ByVal i As Integer) As GeoStrumentoCpt
            Return Cpt(i).Cpt.Copia()
        End Function

        Public Sub CptCopiaDatiStrumento(ByVal i As Integer, ByVal s As GeoStrumentoCpt)
            Verifica(s.RapportoAree > 0 AndAlso s.RapportoAree <= 1, "Il rapporto delle aree deve essere compreso tra 0 e 1.")
            Cpt(i).Cpt = s.Copia()
        End Sub

#End Region

#Region "Interpretazione"

        Public Property IntSptAttivo(ByVal i As Integer, ByVal p As Geo.Parametro) As Boolean
            Get
                Return Strati(i).Met.Correlazioni(False, p).Attivo
            End Get
            Set(ByVal v As Boolean)
                Strati(i).Met.Correlazioni(False, p).Attivo = v
            End Set
        End Property

        Public Property IntCptAttivo(ByVal i As Integer, ByVal p As Geo.Parametro) As Boolean
            Get
                Return Strati(i).Met.Correlazioni(True, p).Attivo
            End Get
            Set(ByVal v As Boolean)
                Strati(i).Met.Correlazioni(True, p).Attivo = v
            End Set
        End Property

        Public ReadOnly Property IntNomiSpt(ByVal i As Integer, ByVal p As Geo.Parametro) As String
            Get
                Return Strati(i).Met.Correlazioni(False, p).NomiScelti()
            End Get
        End Property

        Public ReadOnly Property IntNomiCpt(ByVal i As Integer, ByVal p As Geo.Parametro) As String
            Get
                Return Strati(i).Met.Correlazioni(True, p).NomiScelti()
            End Get
        End Property

        Public Function IntCopiaDati(ByVal i As Integer) As GeoIntInsMetodi
            Return Strati(i).Met.Copia()
        End Function

        Public Sub IntCopiaDati(ByVal i As Integer, ByVal mi As GeoIntInsMetodi)
            Verifica(mi.IntCptSu.Nk > 0, "Il fattore di cono Nk deve essere positivo.")
            Strati(i).Met = mi.Copia()
        End Sub

        ''' <summary>
        ''' Sets the SPT correlations of every layer to those that suit its class.
        ''' </summary>
        Public Sub ProponiCorrelazioniSpt()
            For Each s In Strati
                s.Met.Proponi(False, s.Tipo, s.ClasseTerreno)
            Next
        End Sub

        Public Sub ProponiCorrelazioniCpt()
            For Each s In Strati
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
