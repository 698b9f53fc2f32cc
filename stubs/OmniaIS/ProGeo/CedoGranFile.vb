' Stand-in for the missing OmniaIS library, written from the way this project calls it.

Imports System.IO
Imports System.Xml.Linq

Namespace OmniaIS.ProGeo

    ''' <summary>
    ''' Where the data of a file of IS CedoGran come from: typed by the user, or an element of
    ''' DolmenWin: a constrained node, a foundation beam, a macro-shell (raft) or a list of shells.
    ''' The dialog and the form name each origin differently: each pair is one origin.
    ''' </summary>
    Public Class DatiCedoGran

        Public Enum OrigineDati
            Nessuna = 0
            Nessuno = 0
            DWNodo = 1
            DWNodoVincolato = 1
            DWTravata = 2
            DWTravataFondaz = 2
            DWMacroguscio = 3
            DWGusci = 4
        End Enum

        Public Property Origine As OrigineDati = OrigineDati.Nessuna
        Public Property OriDWNodoNome As Integer = -1
        Public Property OriDWTravataId As Integer = -1
        Public Property OriDWMacroguscioId As Integer = -1
        Public Property OriDWGusciId As Integer() = {}

        ''' <summary>
        ''' The description of the element in DolmenWin, which names its file.
        ''' </summary>
        Public Property OriDwDescFile As String = ""

    End Class

    ''' <summary>
    ''' The file of IS CedoGran: the model and the origin of its data, as XML under a header that
    ''' names the program; with the imports of the elements of DolmenWin and of their loads.
    ''' </summary>
    Public Class DBCedoGran
        Inherits DBModello(Of ModCedoGran)

        ''' <summary>
        ''' What an import from DolmenWin takes: the combinations of loads (rare and quasi-permanent
        ''' by default), the methods that suit the tests, what the level of each kind of element
        ''' means (0 bottom of the footing, 1 its middle, 2 its top, 3 its top at DeltaZ from the
        ''' level) and those DeltaZ.
        ''' </summary>
        Public Class OpzioniDolmen

            Public Enum MetodoCalcoloCedimenti
                SPTeCPT
                SoloSPT
                SoloCPT
            End Enum

            Public Property ImportaSollRara As Boolean = True
            Public Property ImportaSollFreq As Boolean
            Public Property ImportaSollQPerm As Boolean = True
            Public Property MetodoCalcolo As MetodoCalcoloCedimenti
            Public Property NodoQuotaZ As Integer
            Public Property TravataQuotaZ As Integer = 1
            Public Property MacroguscioQuotaZ As Integer
            Public Property NodoDeltaZ As Double
            Public Property TravataDeltaZ As Double
            Public Property MacroguscioDeltaZ As Double

        End Class

        Public Property Dati As New DatiCedoGran

        ''' <summary>
        ''' Saves the model with the origin of its data.
        ''' </summary>
        Public Overrides Sub SalvaFile(ByVal fn As String, ByVal dp As EstDatiProgramma)
            Dim x As XElement = FileXml(dp)
            x.Add(New XElement("origine", New XAttribute("tipo", CInt(Dati.Origine)), New XAttribute("nodo", Dati.OriDWNodoNome), New XAttribute("travata", Dati.OriDWTravataId),
                               New XAttribute("macroguscio", Dati.OriDWMacroguscioId), New XAttribute("gusci", String.Join(",", Dati.OriDWGusciId)), New XAttribute("descrizione", Dati.OriDwDescFile)))
            x.Save(fn)
        End Sub

        Public Overrides Sub ApriFile(ByVal fn As String, ByVal dp As EstDatiProgramma)
            Dim o As XElement = LeggiXml(fn, dp).Element("origine")
            Dati = New DatiCedoGran With {.Origine = CType(CInt(o.@tipo), DatiCedoGran.OrigineDati), .OriDWNodoNome = CInt(o.@nodo), .OriDWTravataId = CInt(o.@travata),
                                          .OriDWMacroguscioId = CInt(o.@macroguscio), .OriDwDescFile = o.@descrizione,
                                          .OriDWGusciId = o.@gusci.Split({","c}, StringSplitOptions.RemoveEmptyEntries).Select(Function(s) CInt(s)).ToArray()}
            dp.NomeFile = fn
        End Sub

        ''' <summary>
        ''' True when every check of every method in use passes under every load.
        ''' </summary>
        Public ReadOnly Property TuttoVerificato As Boolean
            Get
                Return Modello.Verificato()
            End Get
        End Property

        ''' <summary>
        ''' Saves the file of the element in the folder cartella of the working folder, under nome
        ''' or the element's description. An error goes to err, or is thrown when err is Nothing.
        ''' </summary>
        Public Sub SalvaTutto(ByVal dp As EstDatiProgramma, ByVal cartella As String, ByVal nome As String, ByVal err As IErrAscoltatore)
            Try
                Dim dir As String = Path.Combine(dp.DirLavoro, cartella)
                Directory.CreateDirectory(dir)
                SalvaFile(Path.Combine(dir, Path.GetFileName(dp.NomeNuovoFile(If(nome, Dati.OriDwDescFile)))), dp)
            Catch ex As Exception When err IsNot Nothing
                err.Errore(ex.Message, OmniaIS.Err.LivelloErrore.Errore)
            End Try
        End Sub

#Region "DolmenWin"

        ''' <summary>
        ''' The level of the base of a footing of height h whose element stands at level z, by what
        ''' the options say the level is.
        ''' </summary>
        Private Shared Function QuotaBase(ByVal z As Double, ByVal h As Double, ByVal significato As Integer, ByVal dz As Double) As Double
            Select Case significato
                Case 1 : Return z - h / 2
                Case 2 : Return z - h
                Case 3 : Return z + dz - h
                Case Else : Return z
            End Select
        End Function

        ''' <summary>
        ''' Imports the footing under the constrained node of DolmenWin: its level, its footing
        ''' (nodo_plinto) and its loads; on request also its tests and its layers, and the methods
        ''' that suit the tests of the options. False, with the error told to err, when the node
        ''' cannot be read.
        ''' </summary>
        Public Function ImportaDaDolmenNodo(ByVal nodo As Integer, ByVal importaProve As Boolean, ByVal importaStratigrafia As Boolean, ByVal impostaMetodi As Boolean,
                                            ByVal dp As EstDatiProgramma, ByVal opz As OpzioniDolmen, ByVal err As IErrAscoltatore) As Boolean
            Try
                Dim chiave As String = nodo.ToString()
                Dim n As List(Of String()) = DolmenScambio.Leggi(dp, "nodo", chiave)
                If n.Count = 0 Then
                    err.Errore("Il nodo " & nodo & " non è nel file di DolmenWin.", OmniaIS.Err.LivelloErrore.Errore)
                    Return False
                End If
                Dim d As ModCedoGranDati = Modello.Dati
                For Each p In DolmenScambio.Leggi(dp, "nodo_plinto", chiave)
                    d.FonForma = G2d.Forma.Forma0
                    d.FonRetBase = DolmenScambio.Num(p(0))
                    d.FonRetLunghezza = DolmenScambio.Num(p(1))
                    d.FonAltezza = DolmenScambio.Num(p(2))
                Next
                d.FonZ0 = QuotaBase(DolmenScambio.Num(n(0)(1)), d.FonAltezza, opz.NodoQuotaZ, opz.NodoDeltaZ)
                Carichi(DolmenScambio.Leggi(dp, "nodo_sol", chiave), opz)
                Terreno(dp, chiave, importaProve, importaStratigrafia, impostaMetodi, opz)
                Dati = New DatiCedoGran With {.Origine = DatiCedoGran.OrigineDati.DWNodo, .OriDWNodoNome = nodo, .OriDwDescFile = n(0)(0)}
                Return True
            Catch ex As Exception
                Modello.Dati.ControllaOgniDatoInserito = True
                err.Errore(ex.Message, OmniaIS.Err.LivelloErrore.Errore)
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Imports a foundation beam of DolmenWin as a rectangular footing of its width, length
        ''' and height, with its loads; the tests and layers, on request, are those of the node the
        ''' beam names.
        ''' </summary>
        Public Function ImportaDaDolmenTravata(ByVal id As Integer, ByVal importaProve As Boolean, ByVal importaStratigrafia As Boolean, ByVal impostaMetodi As Boolean,
                                               ByVal dp As EstDatiProgramma, ByVal opz As OpzioniDolmen, ByVal err As IErrAscoltatore) As Boolean
            Try
                Dim chiave As String = id.ToString()
                Dim t As List(Of String()) = DolmenScambio.Leggi(dp, "travata", chiave)
                If t.Count = 0 Then
                    err.Errore("La travata " & id & " non è nel file di DolmenWin.", OmniaIS.Err.LivelloErrore.Errore)
                    Return False
                End If
                Dim r As String() = t(0)
                Rettangolo(DolmenScambio.Num(r(2)), DolmenScambio.Num(r(3)), DolmenScambio.Num(r(4)))
                Modello.Dati.FonZ0 = QuotaBase(DolmenScambio.Num(r(1)), Modello.Dati.FonAltezza, opz.TravataQuotaZ, opz.TravataDeltaZ)
                Carichi(DolmenScambio.Leggi(dp, "travata_sol", chiave), opz)
                Terreno(dp, If(r.Length > 5, r(5), ""), importaProve, importaStratigrafia, impostaMetodi, opz)
                Dati = New DatiCedoGran With {.Origine = DatiCedoGran.OrigineDati.DWTravata, .OriDWTravataId = id, .OriDwDescFile = r(0)}
                Return True
            Catch ex As Exception
                Modello.Dati.ControllaOgniDatoInserito = True
                err.Errore(ex.Message, OmniaIS.Err.LivelloErrore.Errore)
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Imports the raft made by the shells of a macro-shell of DolmenWin.
        ''' </summary>
        Public Function ImportaDaDolmenMacroguscio(ByVal id As Integer, ByVal importaProve As Boolean, ByVal importaStratigrafia As Boolean, ByVal impostaMetodi As Boolean,
                                                   ByVal dp As EstDatiProgramma, ByVal opz As OpzioniDolmen, ByVal err As IErrAscoltatore) As Boolean
            Try
                Dim m As List(Of String()) = DolmenScambio.Leggi(dp, "macroguscio", id.ToString())
                If m.Count = 0 Then
                    err.Errore("Il macroguscio " & id & " non è nel file di DolmenWin.", OmniaIS.Err.LivelloErrore.Errore)
                    Return False
                End If
                Dim gusci As Integer() = DolmenScambio.Leggi(dp, "guscio").Where(Function(g) g(1) = id.ToString()).Select(Function(g) CInt(g(0))).ToArray()
                Platea(gusci, dp, opz)
                Terreno(dp, If(m(0).Length > 1, m(0)(1), ""), importaProve, importaStratigrafia, impostaMetodi, opz)
                Dati = New DatiCedoGran With {.Origine = DatiCedoGran.OrigineDati.DWMacroguscio, .OriDWMacroguscioId = id, .OriDwDescFile = m(0)(0)}
                Return True
            Catch ex As Exception
                Modello.Dati.ControllaOgniDatoInserito = True
                err.Errore(ex.Message, OmniaIS.Err.LivelloErrore.Errore)
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Imports the raft made by the listed shells of DolmenWin; the tests and layers are those
        ''' of the node of the macro-shell of the first.
        ''' </summary>
        Public Function ImportaDaDolmenGusci(ByVal id As Integer(), ByVal importaProve As Boolean, ByVal importaStratigrafia As Boolean, ByVal impostaMetodi As Boolean,
                                            ByVal dp As EstDatiProgramma, ByVal opz As OpzioniDolmen, ByVal err As IErrAscoltatore) As Boolean
            Try
                Dim righe As List(Of String()) = Platea(id, dp, opz)
                Dim m As List(Of String()) = DolmenScambio.Leggi(dp, "macroguscio", righe(0)(1))
                Terreno(dp, If(m.Count > 0 AndAlso m(0).Length > 1, m(0)(1), ""), importaProve, importaStratigrafia, impostaMetodi, opz)
                Dati = New DatiCedoGran With {.Origine = DatiCedoGran.OrigineDati.DWGusci, .OriDWGusciId = id,
                                              .OriDwDescFile = "Gusci " & Util.StringaDaElencoInteriOrdinato(id, ",", "-", False)}
                Return True
            Catch ex As Exception
                Modello.Dati.ControllaOgniDatoInserito = True
                err.Errore(ex.Message, OmniaIS.Err.LivelloErrore.Errore)
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Reads again the loads of the element the data come from.
        ''' </summary>
        Public Function ImportaDaDolmenSollecitazioni(ByVal dp As EstDatiProgramma, ByVal opz As OpzioniDolmen, ByVal err As IErrAscoltatore) As Boolean
            Try
                Select Case Dati.Origine
                    Case DatiCedoGran.OrigineDati.DWNodo : Carichi(DolmenScambio.Leggi(dp, "nodo_sol", Dati.OriDWNodoNome.ToString()), opz)
                    Case DatiCedoGran.OrigineDati.DWTravata : Carichi(DolmenScambio.Leggi(dp, "travata_sol", Dati.OriDWTravataId.ToString()), opz)
                    Case DatiCedoGran.OrigineDati.DWMacroguscio
                        Dim gusci As Integer() = DolmenScambio.Leggi(dp, "guscio").Where(Function(g) g(1) = Dati.OriDWMacroguscioId.ToString()).Select(Function(g) CInt(g(0))).ToArray()
                        Carichi(gusci.SelectMany(Function(g) DolmenScambio.Leggi(dp, "guscio_sol", g.ToString())).ToList(), opz)
                    Case DatiCedoGran.OrigineDati.DWGusci
                        Carichi(Dati.OriDWGusciId.SelectMany(Function(g) DolmenScambio.Leggi(dp, "guscio_sol", g.ToString())).ToList(), opz)
                    Case Else
                        err.Errore("I dati non provengono da DolmenWin.", OmniaIS.Err.LivelloErrore.Errore)
                        Return False
                End Select
                Return True
            Catch ex As Exception
                err.Errore(ex.Message, OmniaIS.Err.LivelloErrore.Errore)
                Return False
            End Try
        End Function

        Private Sub Rettangolo(ByVal b As Double, ByVal l As Double, ByVal h As Double)
            Dim d As ModCedoGranDati = Modello.Dati
            d.FonForma = G2d.Forma.Forma0
            d.FonRetBase = b
            d.FonRetLunghezza = l
            d.FonAltezza = h
        End Sub

        ''' <summary>
        ''' The shells as one rectangular raft that covers them, as thick as the thickest, at the
        ''' level of the first, loaded by the sum of their loads. The records of the shells.
        ''' </summary>
        Private Function Platea(ByVal id As Integer(), ByVal dp As EstDatiProgramma, ByVal opz As OpzioniDolmen) As List(Of String())
            Dim righe As New List(Of String())
            For Each g In id
                Dim r As List(Of String()) = DolmenScambio.Leggi(dp, "guscio", g.ToString())
                If r.Count = 0 Then Throw New ArgumentException("Il guscio " & g & " non è nel file di DolmenWin.")
                righe.Add({g.ToString()}.Concat(r(0)).ToArray())
            Next
            If righe.Count = 0 Then Throw New ArgumentException("Nessun guscio da importare.")
            Dim x = righe.SelectMany(Function(r) {DolmenScambio.Num(r(2)), DolmenScambio.Num(r(4))}).ToList()
            Dim y = righe.SelectMany(Function(r) {DolmenScambio.Num(r(3)), DolmenScambio.Num(r(5))}).ToList()
            Rettangolo(x.Max() - x.Min(), y.Max() - y.Min(), righe.Max(Function(r) DolmenScambio.Num(r(7))))
            Modello.Dati.FonZ0 = QuotaBase(DolmenScambio.Num(righe(0)(6)), Modello.Dati.FonAltezza, opz.MacroguscioQuotaZ, opz.MacroguscioDeltaZ)
            Carichi(id.SelectMany(Function(g) DolmenScambio.Leggi(dp, "guscio_sol", g.ToString())).ToList(), opz)
            Return righe
        End Function

        ''' <summary>
        ''' The combinations of the kinds the options take become the loads, summed by name: the
        ''' quasi-permanent ones long, the rare and frequent ones short.
        ''' </summary>
        Private Sub Carichi(ByVal sol As List(Of String()), ByVal opz As OpzioniDolmen)
            Dim tipi As New Dictionary(Of String, Boolean) From {{"Rara", opz.ImportaSollRara}, {"Frequente", opz.ImportaSollFreq}, {"QuasiPermanente", opz.ImportaSollQPerm}}
            Dim d As ModCedoGranDati = Modello.Dati
            d.SolNumero = 0
            For Each c In sol.Where(Function(r) r.Length > 2 AndAlso tipi.ContainsKey(r(2)) AndAlso tipi(r(2))).GroupBy(Function(r) r(0))
                d.SolAggiungi(c.Sum(Function(r) DolmenScambio.Num(r(1))))
                d.SolNome(d.SolNumero - 1) = c.Key
                d.SolDurata(d.SolNumero - 1) = If(c.First()(2) = "QuasiPermanente", ModCedoGran.DurataCarico.Lunga, ModCedoGran.DurataCarico.Breve)
            Next
        End Sub

        ''' <summary>
        ''' The SPT and CPT tests (the first of each kind) and the layers under the node, on request,
        ''' and the methods that suit the tests of the options.
        ''' </summary>
        Private Sub Terreno(ByVal dp As EstDatiProgramma, ByVal nodo As String, ByVal prove As Boolean, ByVal stratigrafia As Boolean, ByVal metodi As Boolean, ByVal opz As OpzioniDolmen)
            Dim d As ModCedoGranDati = Modello.Dati
            d.ControllaOgniDatoInserito = False
            If prove AndAlso nodo <> "" Then
                Dim spt As New CtlProvaSpt
                For Each r In PrimaProva(DolmenScambio.Leggi(dp, "nodo_spt", nodo))
                    spt.Nome = r(0)
                    spt.Z.Add(DolmenScambio.Num(r(1)))
                    spt.N.Add(CInt(DolmenScambio.Num(r(2))))
                Next
                d.SptCopiaDatiCtl(spt)
                Dim cpt As New CtlProvaCpt
                For Each r In PrimaProva(DolmenScambio.Leggi(dp, "nodo_cpt", nodo))
                    cpt.Nome = r(0)
                    cpt.Z.Add(DolmenScambio.Num(r(1)))
                    cpt.Qc.Add(DolmenScambio.Num(r(2)))
                Next
                d.CptCopiaDatiCtl(cpt)
            End If
            If stratigrafia AndAlso nodo <> "" Then
                d.StrCopiaDatiCtl(DolmenScambio.Stratigrafia(dp, nodo))
            End If
            d.ControllaOgniDatoInserito = True
            If metodi Then
                d.UsaMetodo(ModCedoGran.ModMetodo.Burland) = opz.MetodoCalcolo <> OpzioniDolmen.MetodoCalcoloCedimenti.SoloCPT
                d.UsaMetodo(ModCedoGran.ModMetodo.Schmertmann) = opz.MetodoCalcolo <> OpzioniDolmen.MetodoCalcoloCedimenti.SoloSPT
                d.UsaMetodo(ModCedoGran.ModMetodo.Bericchi) = True
                Select Case opz.MetodoCalcolo
                    Case OpzioniDolmen.MetodoCalcoloCedimenti.SoloSPT : d.MetBerCorrelazioneDR = ModCedoGran.CorrelazioneDR.Skempton
                    Case OpzioniDolmen.MetodoCalcoloCedimenti.SoloCPT : d.MetBerCorrelazioneDR = ModCedoGran.CorrelazioneDR.Jamiolkowski
                    Case Else : d.MetBerCorrelazioneDR = ModCedoGran.CorrelazioneDR.Lancellotta
                End Select
            End If
        End Sub

        ''' <summary>
        ''' The readings of the first test named in the records.
        ''' </summary>
        Private Shared Function PrimaProva(ByVal righe As List(Of String())) As IEnumerable(Of String())
            Return righe.Where(Function(r) r(0) = righe(0)(0))
        End Function

#End Region

    End Class

End Namespace

