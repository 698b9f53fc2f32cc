' Stand-in for the missing OmniaIS library, written from the way this project calls it.

Imports System.Globalization

Namespace OmniaIS

    ''' <summary>
    ''' Units of measure. The programs keep every value in the base units (m, kN, kN/m³, m²/kN)
    ''' and the controls show it in the unit that an index picks from the table of its quantity.
    ''' </summary>
    Public Class UMis

        ''' <summary>
        ''' The physical dimension of a value. Adimensionale, Niente, Numero, Numero_Puro and p
        ''' are one dimension, a pure number; Densita and Peso_Volume are the unit weight (kN/m³);
        ''' Carico_Areale is a pressure (kPa).
        ''' </summary>
        Public Enum Dimensione
            Adimensionale = 0
            Niente = 0
            Numero = 0
            p = 0
            Lunghezza = 1
            Densita = 2
            Angolo = 3
            Carico_Areale = 4
            Accelerazione = 13
            Numero_Puro = 0
            Peso_Volume = 2
            ' IS PaliSol: a length in plan, a pressure and a change of a pressure with depth.
            LunghezzaXY = 1
            Forza_Area = Carico_Areale
            VarArea_Z = 2
            ' IS SuperFond: PesoSpecifico is Densita; value 13 is the acceleration (m/s²).
            PesoSpecifico = 2
            Pressione = Carico_Areale
            ' IS CedoGran: a thickness, a generic number and a time (AngFase), kept in seconds.
            Spessore = 1
            Generico = 0
            AngFase = 6
        End Enum

        Public Enum TipoDimensione
            Generico
            NonSpecificata = 0
            ' IS PortaPalo: the value itself, a generic one or a pure number.
            Adimensionale
            Valore
            Generica
            Standard = 0
            Lineare = 0
            ' IS CedoGran
            dimNessuna = 0
        End Enum

        ''' <summary>
        ''' How a number is written as text.
        ''' </summary>
        Public Class OpzTestoNumero

            ''' <summary>
            ''' NumFisso writes Decimali decimals, trailing zeros kept; Decimali writes at most
            ''' Decimali decimals, trailing zeros dropped; Automatico writes CifreSignificative
            ''' significant digits but no digit below 10^OrdineBase; CifreSignificative writes
            ''' CifreSignificative significant digits. DecimaleFisso is NumFisso and
            ''' ArrotondaCifreDopoVirgola is Automatico.
            ''' </summary>
            Public Enum MetodoArrotondamento
                NumFisso
                Automatico
                Decimali
                Intero
                CifreSignificative
                ' IS PaliSol: Normale writes as Automatico, Cifre as Decimali.
                Normale = Automatico
                Cifre = Decimali
                ' IS PortaPalo: Virgola is Automatico, MinEsatto is NumFisso; Intero writes the
                ' whole number nearest to the value.
                Virgola = Automatico
                MinEsatto = NumFisso
                ' IS SpintaMuro
                DecimaleFisso = NumFisso
                ArrotondaCifreDopoVirgola = Automatico
                ' IS SuperFond: Intorno rounds to Decimali decimals, Significative keeps
                ' CifreSignificative significant digits.
                Intorno = Decimali
                Significative = Automatico
                ' IS GeoRel: Significativo is Automatico, NoArrotondamento CifreSignificative.
                Significativo = Automatico
                NoArrotondamento = CifreSignificative
                ' IS CedoGran
                MantieniCifreSignificative = Automatico
                MantieniDecimali = Decimali
                MantieniNumeroDiCifre = NumFisso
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
                    Case MetodoArrotondamento.Intero
                        s = Math.Round(v).ToString("0", CultureInfo.CurrentCulture)
                    Case MetodoArrotondamento.CifreSignificative
                        Dim ordine As Integer = If(v = 0, 0, CInt(Math.Floor(Math.Log10(Math.Abs(v)))))
                        Dim dec As Integer = Math.Max(0, CifreSignificative - 1 - ordine)
                        s = Math.Round(v, Math.Min(dec, 15)).ToString("0." & New String("#"c, Math.Max(1, dec)), CultureInfo.CurrentCulture)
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
        Friend Shared ReadOnly TabLunghezza As Unita() = {New Unita("m", 1), New Unita("cm", 0.01), New Unita("mm", 0.001)}
        Friend Shared ReadOnly TabForza As Unita() = {New Unita("kN", 1), New Unita("daN", 0.01)}
        Friend Shared ReadOnly TabPesoDiVolume As Unita() = {New Unita("kN/m³", 1), New Unita("daN/m³", 0.01)}
        Friend Shared ReadOnly TabInversoPressione As Unita() = {New Unita("m²/kN", 1), New Unita("cm²/daN", 0.01)}
        ' IS PortaPalo: stresses in kN/m² (kPa), angles in degrees.
        Friend Shared ReadOnly TabPressione As Unita() = {New Unita("kPa", 1), New Unita("daN/cm²", 100), New Unita("MPa", 1000)}
        Friend Shared ReadOnly TabMomento As Unita() = {New Unita("kN·m", 1), New Unita("daN·m", 0.01)}
        Friend Shared ReadOnly TabAngolo As Unita() = {New Unita("°", 1)}
        Friend Shared ReadOnly TabAccelerazione As Unita() = {New Unita("m/s²", 1), New Unita("g", 9.80665), New Unita("cm/s²", 0.01)}
        Friend Shared ReadOnly TabVelocita As Unita() = {New Unita("m/s", 1), New Unita("cm/s", 0.01)}
        ' IS CedoGran: times in seconds, in the order of UnitaTempo.
        Friend Shared ReadOnly TabTempo As Unita() = {New Unita("s", 1), New Unita("min", 60), New Unita("h", 3600), New Unita("giorni", 86400),
                                                      New Unita("mesi", 86400 * 365 / 12), New Unita("anni", 86400 * 365)}

        Public Enum UnitaTempo
            Secondi
            Minuti
            Ore
            Giorni
            Mesi
            Anni
        End Enum

        ''' <summary>
        ''' The time v, given in the unit da, in the unit a.
        ''' </summary>
        Public Shared Function ConvertiTempo(ByVal v As Double, ByVal da As UnitaTempo, ByVal a As UnitaTempo) As Double
            Return v * TabTempo(da).Fattore / TabTempo(a).Fattore
        End Function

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
                Case UMis.Dimensione.Angolo : Return UMis.TabAngolo
                Case UMis.Dimensione.Carico_Areale : Return UMis.TabPressione
                Case UMis.Dimensione.Accelerazione : Return UMis.TabAccelerazione
                Case UMis.Dimensione.AngFase : Return UMis.TabTempo
                Case Else : Return UMis.TabNessuna
            End Select
        End Function

        Public Shared ReadOnly Property Nessuna As New UMisGrandezza("", UMis.TabNessuna, 1)
        Public Shared ReadOnly Property Lunghezza As New UMisGrandezza("Lunghezza", UMis.TabLunghezza, 1)
        Public Shared ReadOnly Property Forza As New UMisGrandezza("Forza", UMis.TabForza, 1)
        Public Shared ReadOnly Property PesoDiVolume As New UMisGrandezza("Peso di volume", UMis.TabPesoDiVolume, 1)
        Public Shared ReadOnly Property InversoPressione As New UMisGrandezza("Inverso di pressione", UMis.TabInversoPressione, 1)
        Public Shared ReadOnly Property Pressione As New UMisGrandezza("Pressione", UMis.TabPressione, 1)
        Public Shared ReadOnly Property Coppia As New UMisGrandezza("Coppia", UMis.TabMomento, 1)
        ''' <summary>
        ''' A plane angle, kept in degrees.
        ''' </summary>
        Public Shared ReadOnly Property AngoloPiano As New UMisGrandezza("Angolo piano", UMis.TabAngolo, 1)
        Public Shared ReadOnly Property Velocita As New UMisGrandezza("Velocità", UMis.TabVelocita, 1)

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
            ' IS PaliSol
            LunghezzaTerrain
            LunghezzaPaliDiametro
            ModuloElasticoPressione
            GiacituraMomentoVolumico
            Momento
            Pressione
            ' IS GeoRel: the diameters of grains, in mm
            MetriMillimetri
            PrdrVlm = PesoDiVolume
            PressioneKPa = Pressione
            ' IS SpintaMuro
            misLunghezza = Lunghezza
            misPesoDiVolume = PesoDiVolume
            misCaricoDiSuperficie = Pressione
            ' IS SuperFond: Peso is PesoDiVolume; Tensione for stresses, Coppia for moments.
            Peso = PesoDiVolume
            Tensione = Pressione
            Coppia = Momento
        End Enum

        Private ReadOnly m_indici([Enum].GetValues(GetType(Tipologia)).Length - 1) As Integer

        ''' <summary>
        ''' Every kind in its first unit but the diameters of piles, in cm, and of grains, in mm.
        ''' </summary>
        Public Sub New()
            m_indici(Tipologia.LunghezzaPaliDiametro) = 1
            m_indici(Tipologia.MetriMillimetri) = 2
        End Sub

        Public Function IndiceTipologia(ByVal t As Tipologia) As Integer
            Return m_indici(t)
        End Function

    End Class

End Namespace
