' Stand-in for the missing OmniaIS library, written from the way this project calls it.

Imports System.IO
Imports System.Xml.Linq

Namespace OmniaIS.ProGeo

    ''' <summary>
    ''' Where the data of a file of IS PortaPalo come from: typed by the user, a node of DolmenWin
    ''' (its loads alone, or also its tests, layers and methods), or the file the project keeps.
    ''' NodoVicoli and DolmenNod are one origin.
    ''' </summary>
    Public Class DatiPortaPal

        Public Enum OrigineDati
            InserimentoManuale = 0
            NodoVicoli = 1
            DolmenNod = 1
            DolmenSca = 2
            Progetto = 3
        End Enum

        Public Property Origine As OrigineDati = OrigineDati.InserimentoManuale

        ''' <summary>
        ''' The number of the node of DolmenWin the data come from, -1 for none.
        ''' </summary>
        Public Property OriDWNodoNome As Integer = -1

        Friend Descrizione As String = ""

        ''' <summary>
        ''' The name of the file of the node, from its description in DolmenWin.
        ''' </summary>
        Public Function OriDwDescFile() As String
            If Descrizione <> "" Then Return Descrizione
            Return If(OriDWNodoNome >= 0, "Nodo " & OriDWNodoNome, "")
        End Function

    End Class

    ''' <summary>
    ''' The file of IS PortaPalo: the model and the origin of its data, as XML under a header
    ''' that names the program; with the import of a node from DolmenWin.
    ''' </summary>
    Public Class DBPortaPal
        Inherits DBModello(Of ModPortaPal)

        Public Property Dati As New DatiPortaPal

        ''' <summary>
        ''' Saves the model with the origin of its data.
        ''' </summary>
        Public Overrides Sub SalvaFile(ByVal fn As String, ByVal dp As EstDatiProgramma)
            Dim x As XElement = FileXml(dp)
            x.Add(New XElement("origine", New XAttribute("tipo", CInt(Dati.Origine)), New XAttribute("nodo", Dati.OriDWNodoNome), New XAttribute("descrizione", Dati.Descrizione)))
            x.Save(fn)
        End Sub

        Public Overrides Sub ApriFile(ByVal fn As String, ByVal dp As EstDatiProgramma)
            Dim o As XElement = LeggiXml(fn, dp).Element("origine")
            Dati = New DatiPortaPal With {.Origine = CType(CInt(o.@tipo), DatiPortaPal.OrigineDati), .OriDWNodoNome = CInt(o.@nodo), .Descrizione = o.@descrizione}
            dp.NomeFile = fn
        End Sub

        ''' <summary>
        ''' True when every check of every case passes.
        ''' </summary>
        Public Function TuttoVerificato() As Boolean
            Return Modello.Verificato(-1)
        End Function

        ''' <summary>
        ''' Saves the file of the node in the folder cartella of the working folder, as the
        ''' project's file, under nome or the node's file name. An error goes to err, or is thrown
        ''' when err is Nothing.
        ''' </summary>
        Public Sub SalvaTutto(ByVal dp As EstDatiProgramma, ByVal cartella As String, ByVal nome As String, ByVal err As IErrAscoltatore)
            Dim origine As DatiPortaPal.OrigineDati = Dati.Origine
            Try
                Dim dir As String = Path.Combine(dp.DirLavoro, cartella)
                Directory.CreateDirectory(dir)
                Dim fn As String = Path.Combine(dir, Path.GetFileName(dp.NomeNuovoFile(If(nome, Dati.OriDwDescFile()))))
                Dati.Origine = DatiPortaPal.OrigineDati.Progetto
                SalvaFile(fn, dp)
            Catch ex As Exception When err IsNot Nothing
                err.Errore(ex.Message, OmniaIS.Err.LivelloErrore.Errore)
            Finally
                Dati.Origine = origine
            End Try
        End Sub

        ''' <summary>
        ''' Imports the node of DolmenWin: its level becomes the head of the pile and its loads
        ''' those of every case; on request also its SPT tests and its layers (in place of these),
        ''' the methods that suit them, and the least length that passes the checks. False, with
        ''' the error told to err, when the node cannot be read.
        ''' </summary>
        Public Function ImportaDaDolmenNodo(ByVal nodo As Integer, ByVal importaSpt As Boolean, ByVal importaStratigrafia As Boolean, ByVal impostaMetodi As Boolean,
                                            ByVal proponiLunghezza As Boolean, ByVal dp As EstDatiProgramma, ByVal err As IErrAscoltatore) As Boolean
            Dim d As ModPortaPalDati = Modello.Dati
            Try
                Dim chiave As String = nodo.ToString()
                Dim n As List(Of String()) = DolmenScambio.Leggi(dp, "nodo", chiave)
                If n.Count = 0 Then
                    err.Errore("Il nodo " & nodo & " non è nel file di DolmenWin.", OmniaIS.Err.LivelloErrore.Errore)
                    Return False
                End If
                Dati = New DatiPortaPal With {.OriDWNodoNome = nodo, .Descrizione = n(0)(0),
                                              .Origine = If(importaSpt AndAlso importaStratigrafia AndAlso impostaMetodi, DatiPortaPal.OrigineDati.DolmenSca, DatiPortaPal.OrigineDati.DolmenNod)}
                d.PalP0 = New G2dPunto(d.PalP0.x, DolmenScambio.Num(n(0)(1)))
                ImportaCarichi(dp, chiave)
                d.ControllaOgniDatoInserito = False
                If importaSpt Then
                    d.SptSvuota()
                    For Each prova In DolmenScambio.Leggi(dp, "nodo_spt", chiave).GroupBy(Function(r) r(0))
                        d.SptAggiungi()
                        Dim i As Integer = d.SptNumero - 1
                        d.SptNome(i) = prova.Key
                        For Each r In prova
                            d.SptAggiungiDato(i)
                            d.SptZ(i, d.SptNumeroDati(i) - 1) = DolmenScambio.Num(r(1))
                            d.SptN(i, d.SptNumeroDati(i) - 1) = CInt(DolmenScambio.Num(r(2)))
                        Next
                    Next
                End If
                If importaStratigrafia Then
                    d.StrCopiaDatiCtl(DolmenScambio.Stratigrafia(dp, chiave))
                End If
                d.ControllaOgniDatoInserito = True
                If impostaMetodi Then Modello.ProponiMetodiCalcolo(Util.Scala5Valori.Media, True, err)
                If proponiLunghezza Then Modello.ProponiLunghezza(1, Math.Max(2 * d.PalLunghezza, 30), 0.05)
                Return True
            Catch ex As Exception
                d.ControllaOgniDatoInserito = True
                err.Errore(ex.Message, OmniaIS.Err.LivelloErrore.Errore)
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Reads again the loads of the node the data come from, for every case.
        ''' </summary>
        Public Function ImportaDaDolmenSollecitazioni(ByVal dp As EstDatiProgramma, ByVal err As IErrAscoltatore) As Boolean
            If Dati.OriDWNodoNome < 0 OrElse Dati.Origine = DatiPortaPal.OrigineDati.InserimentoManuale Then
                err.Errore("I dati non provengono da un nodo di DolmenWin.", OmniaIS.Err.LivelloErrore.Errore)
                Return False
            End If
            Try
                ImportaCarichi(dp, Dati.OriDWNodoNome.ToString())
                Return True
            Catch ex As Exception
                err.Errore(ex.Message, OmniaIS.Err.LivelloErrore.Errore)
                Return False
            End Try
        End Function

        ''' <summary>
        ''' The axial forces of the node, one for each combination of DolmenWin, become the loads
        ''' of every case (a case NTC 2018 is made when there is none).
        ''' </summary>
        Private Sub ImportaCarichi(ByVal dp As EstDatiProgramma, ByVal chiave As String)
            Dim d As ModPortaPalDati = Modello.Dati
            Dim sol As List(Of String()) = DolmenScambio.Leggi(dp, "nodo_sol", chiave)
            If d.CasNumero = 0 Then d.CasAggiungiNTC18Approccio2(True, False)
            For i As Integer = 0 To d.CasNumero - 1
                d.CasSolNumero(i) = sol.Count
                For j As Integer = 0 To sol.Count - 1
                    d.CasSolNome(i, j) = sol(j)(0)
                    d.CasSolNor(i, j) = DolmenScambio.Num(sol(j)(1))
                Next
            Next
        End Sub

    End Class

End Namespace
