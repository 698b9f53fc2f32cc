' Stand-in for the missing OmniaIS library, written from the way this project calls it.

Imports System.Globalization

Namespace OmniaIS

    ''' <summary>
    ''' Units of measure. The programs keep every value in the base units (m, kN, kN/m³, m²/kN)
    ''' and the controls show it in the unit that an index picks from the table of its quantity.
    ''' </summary>
    Public Class UMis

        ''' <summary>
        ''' The physical dimension of a value. Adimensionale, Niente, Numero and p are one
        ''' dimension, a pure number; Densita is the unit weight (kN/m³).
        ''' </summary>
        Public Enum Dimensione
            Adimensionale = 0
            Niente = 0
            Numero = 0
            p = 0
            Lunghezza = 1
            Densita = 2
            ' IS SuperFond: PesoSpecifico is Densita; value 13 is the acceleration (m/s²).
            PesoSpecifico = 2
            Pressione = 3
            Angolo = 4
            Accelerazione = 13
        End Enum

        Public Enum TipoDimensione
            Generico
            Lineare = 0
        End Enum

        ''' <summary>
        ''' How a number is written as text.
        ''' </summary>
        Public Class OpzTestoNumero

            ''' <summary>
            ''' NumFisso writes Decimali decimals, trailing zeros kept; Decimali writes at most
            ''' Decimali decimals, trailing zeros dropped; Automatico writes CifreSignificative
            ''' significant digits but no digit below 10^OrdineBase.
            ''' </summary>
            Public Enum MetodoArrotondamento
                NumFisso
                Automatico
                Decimali
                ' IS SuperFond's names: Intorno rounds to Decimali decimals, the others keep
                ' CifreSignificative significant digits.
                Intorno = Decimali
                CifreSignificative = Automatico
                Significative = Automatico
            End Enum

            Public Property Arrotondamento As MetodoArrotondamento = MetodoArrotondamento.Automatico
            Public Property Decimali As Integer = 2
            Public Property CifreSignificative As Integer = 6
            Public Property OrdineBase As Integer = -6
            ''' <summary>
            ''' Least number of characters of the text, padded with blanks on the left.
            ''' </summary>
            Public Property Larghezza As Integer

            Public Sub New()
            End Sub

            Public Sub New(ByVal arrotondamento As MetodoArrotondamento, ByVal decimali As Integer, ByVal cifreSignificative As Integer, ByVal ordineBase As Integer, ByVal larghezza As Integer)
                Me.Arrotondamento = arrotondamento
                Me.Decimali = decimali
                Me.CifreSignificative = cifreSignificative
                Me.OrdineBase = ordineBase
                Me.Larghezza = larghezza
            End Sub

            Friend Function Formatta(ByVal v As Double) As String
                Dim s As String
                Select Case Arrotondamento
                    Case MetodoArrotondamento.NumFisso
                        s = v.ToString("F" & Math.Max(0, Decimali), CultureInfo.CurrentCulture)
                    Case MetodoArrotondamento.Decimali
                        s = Math.Round(v, Math.Max(0, Decimali)).ToString("0." & New String("#"c, Math.Max(1, Decimali)), CultureInfo.CurrentCulture)
                    Case Else
                        ' Decimals that keep the significant digits asked for, but none below
                        ' 10^OrdineBase.
                        Dim ordine As Integer = If(v = 0, 0, CInt(Math.Floor(Math.Log10(Math.Abs(v)))))
                        Dim dec As Integer = Math.Max(0, Math.Min(CifreSignificative - 1 - ordine, -OrdineBase))
                        s = Math.Round(v, Math.Min(dec, 15)).ToString("0." & New String("#"c, Math.Max(1, dec)), CultureInfo.CurrentCulture)
                End Select
                Return s.PadLeft(Larghezza)
            End Function

        End Class

        ''' <summary>
        ''' A unit: its name and how many base units it is worth.
        ''' </summary>
        Friend Structure Unita
            Friend Nome As String
            Friend Fattore As Double
            Friend Sub New(ByVal nome As String, ByVal fattore As Double)
                Me.Nome = nome
                Me.Fattore = fattore
            End Sub
        End Structure

        Friend Shared ReadOnly TabNessuna As Unita() = {New Unita("", 1)}
        Friend Shared ReadOnly TabLunghezza As Unita() = {New Unita("m", 1), New Unita("cm", 0.01)}
        Friend Shared ReadOnly TabForza As Unita() = {New Unita("kN", 1), New Unita("daN", 0.01)}
        Friend Shared ReadOnly TabPesoDiVolume As Unita() = {New Unita("kN/m³", 1), New Unita("daN/m³", 0.01)}
        Friend Shared ReadOnly TabInversoPressione As Unita() = {New Unita("m²/kN", 1), New Unita("cm²/daN", 0.01)}
        Friend Shared ReadOnly TabPressione As Unita() = {New Unita("kN/m²", 1), New Unita("daN/cm²", 100)}
        Friend Shared ReadOnly TabAngolo As Unita() = {New Unita("°", 1)}
        Friend Shared ReadOnly TabAccelerazione As Unita() = {New Unita("m/s²", 1), New Unita("g", 9.80665), New Unita("cm/s²", 0.01)}
        Friend Shared ReadOnly TabCoppia As Unita() = {New Unita("kNm", 1), New Unita("daNm", 0.01)}

    End Class

    ''' <summary>
    ''' A physical quantity with its table of units.
    ''' </summary>
    Public Class UMisGrandezza

        Private ReadOnly m_nome As String
        Private ReadOnly m_fattore As Double
        Private ReadOnly m_unita As UMis.Unita()

        ''' <summary>
        ''' fattore is the quantity in base units that one unit of the stored value stands for,
        ''' 1 when the program stores base units.
        ''' </summary>
        Public Sub New(ByVal nome As String, ByVal dimensione As UMis.Dimensione, ByVal tipo As UMis.TipoDimensione, ByVal fattore As Double)
            Me.New(nome, TabellaDi(dimensione), fattore)
        End Sub

        Private Sub New(ByVal nome As String, ByVal unita As UMis.Unita(), ByVal fattore As Double)
            m_nome = nome
            m_unita = unita
            m_fattore = fattore
        End Sub

        Private Shared Function TabellaDi(ByVal d As UMis.Dimensione) As UMis.Unita()
            Select Case d
                Case UMis.Dimensione.Lunghezza : Return UMis.TabLunghezza
                Case UMis.Dimensione.Densita : Return UMis.TabPesoDiVolume
                Case UMis.Dimensione.Pressione : Return UMis.TabPressione
                Case UMis.Dimensione.Angolo : Return UMis.TabAngolo
                Case UMis.Dimensione.Accelerazione : Return UMis.TabAccelerazione
                Case Else : Return UMis.TabNessuna
            End Select
        End Function

        Public Shared ReadOnly Property Nessuna As New UMisGrandezza("", UMis.TabNessuna, 1)
        Public Shared ReadOnly Property Lunghezza As New UMisGrandezza("Lunghezza", UMis.TabLunghezza, 1)
        Public Shared ReadOnly Property Forza As New UMisGrandezza("Forza", UMis.TabForza, 1)
        Public Shared ReadOnly Property PesoDiVolume As New UMisGrandezza("Peso di volume", UMis.TabPesoDiVolume, 1)
        Public Shared ReadOnly Property InversoPressione As New UMisGrandezza("Inverso di pressione", UMis.TabInversoPressione, 1)
        Public Shared ReadOnly Property Pressione As New UMisGrandezza("Pressione", UMis.TabPressione, 1)
        Public Shared ReadOnly Property Coppia As New UMisGrandezza("Coppia", UMis.TabCoppia, 1)

        Public ReadOnly Property Nome As String
            Get
                Return m_nome
            End Get
        End Property

        ''' <summary>
        ''' The name of the unit that the index picks; an index out of the table picks the first.
        ''' </summary>
        Friend Function NomeUnita(ByVal indice As Integer) As String
            Return Unita(indice).Nome
        End Function

        Friend Function DaBase(ByVal v As Double, ByVal indice As Integer) As Double
            Return v * m_fattore / Unita(indice).Fattore
        End Function

        Friend Function ABase(ByVal v As Double, ByVal indice As Integer) As Double
            Return v * Unita(indice).Fattore / m_fattore
        End Function

        Private Function Unita(ByVal indice As Integer) As UMis.Unita
            If indice < 0 OrElse indice >= m_unita.Length Then indice = 0
            Return m_unita(indice)
        End Function

    End Class

    ''' <summary>
    ''' The units a program shows: for each kind of quantity, the index of its unit.
    ''' </summary>
    Public Class UMisConvenzioni

        Public Enum Tipologia
            Lunghezza
            PesoDiVolume
            Forza
            ' IS SuperFond: Peso is PesoDiVolume; Tensione for stresses, Coppia for moments.
            Peso = PesoDiVolume
            Tensione = 3
            Coppia = 4
        End Enum

        Private ReadOnly m_indici([Enum].GetValues(GetType(Tipologia)).Length - 1) As Integer

        Public Function IndiceTipologia(ByVal t As Tipologia) As Integer
            Return m_indici(t)
        End Function

    End Class

End Namespace
