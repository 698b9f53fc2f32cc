' Stand-in for the missing OmniaIS library, written from the way this project calls it.

Imports System.IO
Imports System.Runtime.Serialization
Imports System.Xml

Namespace OmniaIS

    ''' <summary>
    ''' The model of a program: it draws itself, writes its report and is kept as XML in files and
    ''' on the clipboard. Every field of a model is kept, but for those marked NonSerialized.
    ''' </summary>
    <Serializable>
    Public MustInherit Class ModModello

        Public MustOverride Function CreaRelazione(ByVal ind As Model.IndicazioniRelazione) As RelRelazione

        Friend MustOverride Sub Disegna(ByVal cad As CtrMiniCad, ByVal opz As Model.IndicazioniDisegno)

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
    ''' starts from the values read last, so a new model keeps the options the user set.
    ''' </summary>
    <Serializable>
    Public MustInherit Class ModOpzioni

        Private Shared ReadOnly s_ultimi As New Dictionary(Of Type, PrmParametri)

        ''' <summary>
        ''' Reads the options; an error goes to err, or is thrown when err is Nothing.
        ''' </summary>
        Public Sub LeggiValori(ByVal p As PrmParametri, ByVal err As IErrAscoltatore)
            Try
                Leggi(p)
                s_ultimi(Me.GetType()) = p
            Catch ex As Exception When err IsNot Nothing
                err.Errore(ex.Message, OmniaIS.Err.LivelloErrore.Errore)
            End Try
        End Sub

        Protected MustOverride Sub Leggi(ByVal p As PrmParametri)

        ''' <summary>
        ''' The parameters read last by options of type t, or def when none were.
        ''' </summary>
        Protected Shared Function Ultimi(ByVal t As Type, ByVal def As PrmParametri) As PrmParametri
            Dim p As PrmParametri = Nothing
            Return If(s_ultimi.TryGetValue(t, p), p, def)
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

End Namespace
