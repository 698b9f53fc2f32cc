' Stand-in for the missing OmniaIS library, written from the way this project calls it.

Imports System.IO
Imports System.Runtime.Serialization
Imports System.Xml
Imports System.Xml.Linq

Namespace OmniaIS

    ''' <summary>
    ''' The model of a program: it draws itself, writes its report and is kept as XML in files and
    ''' on the clipboard. Every field of a model is kept, but for those marked NonSerialized.
    ''' </summary>
    <Serializable>
    Public MustInherit Class ModModello

        Public MustOverride Function CreaRelazione(ByVal ind As Model.IndicazioniRelazione) As RelRelazione

        Friend MustOverride Sub Disegna(ByVal cad As CtrMiniCad, ByVal opz As Model.IndicazioniDisegno)

        ''' <summary>
        ''' Draws the model as opz says in the rectangle r of g, on white: the report's image.
        ''' </summary>
        Friend Sub DisegnaImmagine(ByVal g As Graphics, ByVal r As Rectangle, ByVal opz As Model.IndicazioniDisegno)
            Using cad As New CtrMiniCad With {.BackColor = Color.White}
                cad.CadLivelli.Attiva("Disegno")
                Disegna(cad, opz)
                cad.Disegna(g, r)
            End Using
        End Sub

        Friend Function InXml() As String
            Dim sw As New StringWriter
            Using xw As XmlWriter = XmlWriter.Create(sw, New XmlWriterSettings With {.Indent = True})
                Dim ser As New DataContractSerializer(Me.GetType())
                ser.WriteObject(xw, Me)
            End Using
            Return sw.ToString()
        End Function

        Friend Shared Function DaXml(ByVal t As Type, ByVal xml As String) As ModModello
            Using xr As XmlReader = XmlReader.Create(New StringReader(xml))
                Return CType(New DataContractSerializer(t).ReadObject(xr), ModModello)
            End Using
        End Function

    End Class

    ''' <summary>
    ''' The options of a model, read from its category of global parameters. A new options object
    ''' starts from the program's parameters of that category, so a new model, or one read from a
    ''' file before the window exists, keeps the options the user set.
    ''' </summary>
    <Serializable>
    Public MustInherit Class ModOpzioni

        ''' <summary>
        ''' Reads the options; an error goes to err, or is thrown when err is Nothing.
        ''' </summary>
        Public Sub LeggiValori(ByVal p As PrmParametri, ByVal err As IErrAscoltatore)
            Try
                Leggi(p)
            Catch ex As Exception When err IsNot Nothing
                err.Errore(ex.Message, OmniaIS.Err.LivelloErrore.Errore)
            End Try
        End Sub

        Protected MustOverride Sub Leggi(ByVal p As PrmParametri)

        ''' <summary>
        ''' The running program's category named as def, with the values the user saved; def when
        ''' no program holds it.
        ''' </summary>
        Protected Shared Function Salvati(ByVal def As PrmParametri) As PrmParametri
            Return If(EstDatiProgramma.Corrente?.ParGloDi(def.Nome), def)
        End Function

    End Class

    ''' <summary>
    ''' The file of a program: its model, saved as XML under a header that names the program.
    ''' </summary>
    Public MustInherit Class DBModello(Of T As {ModModello, New})

        Public Property Modello As New T

        Public Overridable Sub SalvaFile(ByVal fn As String, ByVal dp As EstDatiProgramma)
            FileXml(dp).Save(fn)
        End Sub

        ''' <summary>
        ''' Reads a file written by SalvaFile, which becomes the program's current file.
        ''' </summary>
        Public Overridable Sub ApriFile(ByVal fn As String, ByVal dp As EstDatiProgramma)
            LeggiXml(fn, dp)
            dp.NomeFile = fn
        End Sub

        Protected Function FileXml(ByVal dp As EstDatiProgramma) As XElement
            Return New XElement("file", New XAttribute("programma", dp.TitoloProg), XElement.Parse(Modello.InXml()))
        End Function

        ''' <summary>
        ''' Reads the model of the file fn into Modello and gives the file's element.
        ''' </summary>
        Protected Function LeggiXml(ByVal fn As String, ByVal dp As EstDatiProgramma) As XElement
            Dim x As XElement = XElement.Load(fn)
            If x.Name <> "file" OrElse x.@programma <> dp.TitoloProg Then Throw New InvalidDataException("Il file " & fn & " non è un file di " & dp.TitoloProg & ".")
            Modello = CType(ModModello.DaXml(GetType(T), x.Elements().First().ToString()), T)
            Return x
        End Function

    End Class

    ''' <summary>
    ''' What the programs do with their model: draw it, report it, copy and paste it.
    ''' </summary>
    Public Class AppMod

        ''' <summary>
        ''' Draws the model on the active layer of cad, in place of what the layer held; rv also
        ''' fits the view to the drawing.
        ''' </summary>
        Public Shared Sub ModelDisegna(ByVal model As ModModello, ByVal cad As CtrMiniCad, ByVal opz As Model.IndicazioniDisegno, ByVal rv As Boolean)
            cad.SvuotaLivello(cad.LivelloAttivo)
            model.Disegna(cad, opz)
            If rv Then
                cad.CadVistaOttimizza()
            Else
                cad.Invalidate()
            End If
        End Sub

        ''' <summary>
        ''' The model's report.
        ''' </summary>
        Public Shared Function ModelCreaRelazione(ByVal model As ModModello, ByVal ind As Model.IndicazioniRelazione) As RelRelazione
            Return model.CreaRelazione(ind)
        End Function

        ''' <summary>
        ''' Hands the model's report to a browser control as an HTML page.
        ''' </summary>
        Public Shared Sub ModelCreaRelazioneWebCtr(ByVal model As ModModello, ByVal ind As Model.IndicazioniRelazione, ByVal web As WebBrowser)
            web.DocumentText = model.CreaRelazione(ind).Html()
        End Sub

        ''' <summary>
        ''' Puts the model on the clipboard as XML, under the full name of its type.
        ''' </summary>
        Public Shared Sub ModelAppuntiCopia(ByVal t As Type, ByVal model As ModModello)
            Dim d As New DataObject
            d.SetData(t.FullName, model.InXml())
            Clipboard.SetDataObject(d, True)
        End Sub

        Public Shared Function ModelAppuntiRecuperabili(ByVal t As Type) As Boolean
            Return Clipboard.ContainsData(t.FullName)
        End Function

        ''' <summary>
        ''' A new model read from the clipboard, or Nothing when the clipboard holds none of type t.
        ''' </summary>
        Public Shared Function ModelAppuntiRecupera(ByVal t As Type) As ModModello
            Dim xml As String = TryCast(Clipboard.GetData(t.FullName), String)
            If xml Is Nothing Then Return Nothing
            Return ModModello.DaXml(t, xml)
        End Function

    End Class

    ''' <summary>
    ''' Values of a report written in the units of a convention, with the names of the units. A
    ''' program whose lengths or pressures follow another typology of the convention names it.
    ''' </summary>
    Friend Class UnitaRelazione
        Private ReadOnly m_il, m_id, m_ig, m_if, m_ip, m_im As Integer
        Friend ReadOnly L, D, G, F, P, M As String

        Friend Sub New(ByVal c As UMisConvenzioni, Optional ByVal lunghezza As UMisConvenzioni.Tipologia = UMisConvenzioni.Tipologia.Lunghezza,
                       Optional ByVal pressione As UMisConvenzioni.Tipologia = UMisConvenzioni.Tipologia.Pressione)
            m_il = c.IndiceTipologia(lunghezza)
            m_id = c.IndiceTipologia(UMisConvenzioni.Tipologia.LunghezzaPaliDiametro)
            m_ig = c.IndiceTipologia(UMisConvenzioni.Tipologia.PesoDiVolume)
            m_if = c.IndiceTipologia(UMisConvenzioni.Tipologia.Forza)
            m_ip = c.IndiceTipologia(pressione)
            m_im = c.IndiceTipologia(UMisConvenzioni.Tipologia.Momento)
            L = UMisGrandezza.Lunghezza.NomeUnita(m_il)
            D = UMisGrandezza.Lunghezza.NomeUnita(m_id)
            G = UMisGrandezza.PesoDiVolume.NomeUnita(m_ig)
            F = UMisGrandezza.Forza.NomeUnita(m_if)
            P = UMisGrandezza.Pressione.NomeUnita(m_ip)
            M = UMisGrandezza.Coppia.NomeUnita(m_im)
        End Sub

        ''' <summary>
        ''' The value with two decimals, or as formato says; "-" for a value that is not a number.
        ''' </summary>
        Private Shared Function Testo(ByVal v As Double, ByVal formato As String) As String
            Return If(Double.IsNaN(v), "-", v.ToString(formato))
        End Function

        Friend Function Lun(ByVal v As Double) As String
            Return Testo(UMisGrandezza.Lunghezza.DaBase(v, m_il), "0.00")
        End Function

        Friend Function Dia(ByVal v As Double) As String
            Return Testo(UMisGrandezza.Lunghezza.DaBase(v, m_id), "0.00")
        End Function

        Friend Function Pes(ByVal v As Double) As String
            Return Testo(UMisGrandezza.PesoDiVolume.DaBase(v, m_ig), "0.00")
        End Function

        Friend Function [For](ByVal v As Double) As String
            Return Testo(UMisGrandezza.Forza.DaBase(v, m_if), "0.00")
        End Function

        Friend Function Pre(ByVal v As Double, Optional ByVal formato As String = "0.00") As String
            Return Testo(UMisGrandezza.Pressione.DaBase(v, m_ip), formato)
        End Function

        Friend Function Mom(ByVal v As Double) As String
            Return Testo(UMisGrandezza.Coppia.DaBase(v, m_im), "0.00")
        End Function

    End Class

End Namespace
