' Stand-in for the missing OmniaIS library, written from the way this project calls it.

Imports System.Globalization
Imports System.IO
Imports System.Xml.Linq

Namespace OmniaIS

    ''' <summary>
    ''' A category of global parameters: branches, each with folders of parameters. A parameter is
    ''' read by its value type and its index, and the indices count per value type across the
    ''' branches, so ParInteger(3) is the integer numbered 3 whatever folder holds it.
    ''' </summary>
    Public Class PrmParametri

        Private ReadOnly m_nome As String
        Private ReadOnly m_rami As New List(Of PrmParRamo)

        Public Sub New(ByVal nome As String)
            m_nome = nome
        End Sub

        Public ReadOnly Property Nome As String
            Get
                Return m_nome
            End Get
        End Property

        Friend ReadOnly Property Rami As List(Of PrmParRamo)
            Get
                Return m_rami
            End Get
        End Property

        Public Function AggiungiRamo(ByVal nome As String) As PrmParRamo
            Dim r As New PrmParRamo(nome)
            m_rami.Add(r)
            Return r
        End Function

        Public ReadOnly Property ParBoolean(ByVal i As Integer) As Boolean
            Get
                Return CBool(Cerca(PrmTipo.Booleano, i).Valore)
            End Get
        End Property

        Public ReadOnly Property ParInteger(ByVal i As Integer) As Integer
            Get
                Return CInt(Cerca(PrmTipo.Intero, i).Valore)
            End Get
        End Property

        Public ReadOnly Property ParDouble(ByVal i As Integer) As Double
            Get
                Return CDbl(Cerca(PrmTipo.Reale, i).Valore)
            End Get
        End Property

        Public ReadOnly Property ParString(ByVal i As Integer) As String
            Get
                Return CStr(Cerca(PrmTipo.Stringa, i).Valore)
            End Get
        End Property

        ''' <summary>
        ''' The position of the choice in the list of a parameter of AggiungiParIndiceStringa.
        ''' </summary>
        Public ReadOnly Property ParIndiceStringa(ByVal i As Integer) As Integer
            Get
                Return CInt(Cerca(PrmTipo.IndiceStringa, i).Valore)
            End Get
        End Property

        ''' <summary>
        ''' Every parameter, branch by branch and folder by folder.
        ''' </summary>
        Friend Iterator Function Tutti() As IEnumerable(Of PrmPar)
            For Each r In m_rami
                For Each c In r.Cartelle
                    For Each p In c.Parametri
                        Yield p
                    Next
                Next
            Next
        End Function

        Private Function Cerca(ByVal tipo As PrmTipo, ByVal i As Integer) As PrmPar
            For Each p In Tutti()
                If p.Tipo = tipo AndAlso p.Indice = i Then Return p
            Next
            Throw New ArgumentOutOfRangeException(NameOf(i), String.Format("Il parametro {0} {1} non esiste in ""{2}"".", tipo, i, m_nome))
        End Function

        ''' <summary>
        ''' Writes the values, one element a parameter, to an XML file.
        ''' </summary>
        Friend Sub Salva(ByVal fn As String)
            Dim radice As New XElement("parametri", New XAttribute("nome", m_nome))
            For Each p In Tutti()
                radice.Add(New XElement("par", New XAttribute("tipo", p.Tipo.ToString()), New XAttribute("indice", p.Indice), p.Testo))
            Next
            Directory.CreateDirectory(Path.GetDirectoryName(fn))
            radice.Save(fn)
        End Sub

        ''' <summary>
        ''' Reads the values saved by Salva. A value that no longer fits its parameter is skipped and
        ''' the parameter keeps its default.
        ''' </summary>
        Friend Sub Leggi(ByVal fn As String)
            If Not File.Exists(fn) Then Return
            For Each el In XElement.Load(fn).Elements("par")
                Dim tipo As PrmTipo = CType([Enum].Parse(GetType(PrmTipo), el.@tipo), PrmTipo)
                Dim indice As Integer = Integer.Parse(el.@indice, CultureInfo.InvariantCulture)
                For Each p In Tutti()
                    If p.Tipo = tipo AndAlso p.Indice = indice Then
                        Try
                            p.Testo = el.Value
                        Catch ex As ArgumentException
                        Catch ex As FormatException
                        End Try
                    End If
                Next
            Next
        End Sub

    End Class

    ''' <summary>
    ''' A branch of a category of global parameters.
    ''' </summary>
    Public Class PrmParRamo

        Private ReadOnly m_nome As String
        Private ReadOnly m_cartelle As New List(Of PrmParCartella)

        Friend Sub New(ByVal nome As String)
            m_nome = nome
        End Sub

        Public ReadOnly Property Nome As String
            Get
                Return m_nome
            End Get
        End Property

        Friend ReadOnly Property Cartelle As List(Of PrmParCartella)
            Get
                Return m_cartelle
            End Get
        End Property

        Public Function AggiungiCartella(ByVal nome As String) As PrmParCartella
            Dim c As New PrmParCartella(nome)
            m_cartelle.Add(c)
            Return c
        End Function

    End Class

    ''' <summary>
    ''' A folder of parameters inside a branch.
    ''' </summary>
    Public Class PrmParCartella

        Private ReadOnly m_nome As String
        Private ReadOnly m_parametri As New List(Of PrmPar)

        Friend Sub New(ByVal nome As String)
            m_nome = nome
        End Sub

        Public ReadOnly Property Nome As String
            Get
                Return m_nome
            End Get
        End Property

        Friend ReadOnly Property Parametri As List(Of PrmPar)
            Get
                Return m_parametri
            End Get
        End Property

        Public Sub AggiungiParBoolean(ByVal indice As Integer, ByVal descrizione As String, ByVal def As Boolean)
            m_parametri.Add(New PrmPar(PrmTipo.Booleano, indice, descrizione, def, Nothing, Nothing))
        End Sub

        Public Sub AggiungiParString(ByVal indice As Integer, ByVal descrizione As String, ByVal def As String)
            m_parametri.Add(New PrmPar(PrmTipo.Stringa, indice, descrizione, def, Nothing, Nothing))
        End Sub

        Public Sub AggiungiParIntegerConvalidaMinMax(ByVal indice As Integer, ByVal descrizione As String, ByVal dimensione As UMis.Dimensione, ByVal def As Integer, ByVal min As Integer, ByVal max As Integer)
            m_parametri.Add(New PrmPar(PrmTipo.Intero, indice, descrizione, def, min, max))
        End Sub

        Public Sub AggiungiParDoubleConvalidaMinMax(ByVal indice As Integer, ByVal descrizione As String, ByVal dimensione As UMis.Dimensione, ByVal def As Double, ByVal min As Double, ByVal max As Double)
            m_parametri.Add(New PrmPar(PrmTipo.Reale, indice, descrizione, def, min, max))
        End Sub

        Public Sub AggiungiParDouble(ByVal indice As Integer, ByVal descrizione As String, ByVal dimensione As UMis.Dimensione, ByVal def As Double)
            m_parametri.Add(New PrmPar(PrmTipo.Reale, indice, descrizione, def, Nothing, Nothing))
        End Sub

        ''' <summary>
        ''' A choice among voci, kept as its position in the list.
        ''' </summary>
        Public Sub AggiungiParIndiceStringa(ByVal indice As Integer, ByVal descrizione As String, ByVal voci As String(), ByVal def As Integer)
            m_parametri.Add(New PrmPar(PrmTipo.IndiceStringa, indice, descrizione, def, 0, voci.Length - 1) With {.Voci = voci})
        End Sub

    End Class

    Friend Enum PrmTipo
        Booleano
        Intero
        Reale
        Stringa
        IndiceStringa
    End Enum

    ''' <summary>
    ''' One parameter: its value and, for numbers, the range the value must lie in.
    ''' </summary>
    Friend Class PrmPar

        Friend ReadOnly Tipo As PrmTipo
        Friend ReadOnly Indice As Integer
        Friend ReadOnly Descrizione As String
        ''' <summary>
        ''' The texts of the choices of an IndiceStringa parameter.
        ''' </summary>
        Friend Voci As String()
        Private ReadOnly m_min As Object
        Private ReadOnly m_max As Object
        Private m_valore As Object

        Friend Sub New(ByVal tipo As PrmTipo, ByVal indice As Integer, ByVal descrizione As String, ByVal def As Object, ByVal min As Object, ByVal max As Object)
            Me.Tipo = tipo
            Me.Indice = indice
            Me.Descrizione = descrizione
            m_min = min
            m_max = max
            Valore = def
        End Sub

        ''' <summary>
        ''' The value; a number outside its range throws ArgumentOutOfRangeException.
        ''' </summary>
        Friend Property Valore As Object
            Get
                Return m_valore
            End Get
            Set(ByVal v As Object)
                Verifica(v)
                m_valore = v
            End Set
        End Property

        ''' <summary>
        ''' Throws ArgumentOutOfRangeException for a number outside the range.
        ''' </summary>
        Friend Sub Verifica(ByVal v As Object)
            If m_min IsNot Nothing AndAlso (CDbl(v) < CDbl(m_min) OrElse CDbl(v) > CDbl(m_max)) Then
                Throw New ArgumentOutOfRangeException(Descrizione, String.Format("{0}: il valore deve essere compreso tra {1} e {2}.", Descrizione, m_min, m_max))
            End If
        End Sub

        ''' <summary>
        ''' The value as text in the invariant culture, as the parameter files keep it.
        ''' </summary>
        Friend Property Testo As String
            Get
                Return Convert.ToString(m_valore, CultureInfo.InvariantCulture)
            End Get
            Set(ByVal s As String)
                Valore = Converti(s, CultureInfo.InvariantCulture)
            End Set
        End Property

        ''' <summary>
        ''' Turns text into a value of this parameter's type; FormatException when it is not one.
        ''' </summary>
        Friend Function Converti(ByVal s As String, ByVal cultura As IFormatProvider) As Object
            Select Case Tipo
                Case PrmTipo.Booleano : Return Boolean.Parse(s)
                Case PrmTipo.Intero, PrmTipo.IndiceStringa : Return Integer.Parse(s, cultura)
                Case PrmTipo.Reale : Return Double.Parse(s, cultura)
                Case Else : Return s
            End Select
        End Function

    End Class

End Namespace
