' Starts the CedoGran desktop program: Main builds the shared program data with three default
' parameter categories, then either opens an empty main form or lets ProcessaRigaComando handle a
' file named by the command line. A file named in "fileinp" is opened as a saved DBCedoGran and
' shown, except the special temporary exchange file, which is read as a header, a "CosaFare"
' record and then element ID records, and sent to a single or batch import from Dolmen 3D data.
' Single imports fill one DBCedoGran and open the form on it only if the import succeeds. Batch
' imports run inside a progress window that imports, checks and saves one element at a time. Every
' import takes its options from CreaOpzioniImportazioniDolmen, which reads g_dp, so Main must have
' set g_dp before any of this runs.
Imports OmniaIS03.Chiave.IndiceModulo

Imports OmniaIS
Imports OmniaIS.Est
Imports OmniaIS.EstPLeggi3D
Imports OmniaIS.Err
Imports OmniaIS.Msg
Imports OmniaIS.ProGeo.DBCedoGran
Imports OmniaIS.ProGeo.ModCedoGranOpzioni
Imports OmniaIS.UMis
Imports OmniaIS03
Imports OmniaIS03.Funzioni.Sistema

Module CedoGran

    'Necessario per capire il formato dei file che scambiano dati
    Public Const NCS_DA_DXF As Integer = 2
    Public Const NCS_DA_MOUSE As Integer = 2

    ''' <summary>
    ''' Shared program data, assigned once in Main. CreaOpzioniImportazioniDolmen and the batch
    ''' import classes read it directly, so they depend on Main having run first.
    ''' </summary>
    Friend g_dp As EstDatiProgramma

    ''' <summary>
    ''' The positions in ParGlo of the categories that Main lists.
    ''' </summary>
    Friend Enum NumParGlo
        PI_OPZIONI_VARIE = 0
        PI_DATIRELAZIONE = 1
    End Enum

    ''' <summary>
    ''' Windows Forms needs a single-threaded apartment on the UI thread for COM-based features such
    ''' as common dialogs and the clipboard.
    ''' </summary>
    <System.STAThread()> _
    Public Sub Main()
        ' The list of active modules passed to EstDatiProgramma holds one entry,
        ' IndiceModulo.Chiave.
        Dim ComandiAttivi(0) As IndiceModulo
        ComandiAttivi(0) = IndiceModulo.Chiave

        ' The three category names listed here are the same names GeneraParametriGlobaliDefault
        ' answers. It is passed as the callback that supplies a category's default parameters.
        g_dp = New EstDatiProgramma("", LivelloProtezione.NoEXE, "IS CedoGran", "pg", "cgr", _
                                    "", "19", ComandiAttivi, "0001", _
                                    New OmniaIS.App.GeneraParametriDefault(AddressOf GeneraParametriGlobaliDefault), _
                                    New String() {"IS_CedoGran", "IS_CedoGran_Relazione", "IS_CedoGran_Dolmen"}, Nothing, Nothing)

        ' When start-up fails, Main returns before any window is created.
        If Not g_dp.AvvioProgramma Then Return

        ' True means the command line was fully handled, whether a form was shown or an error was
        ' reported, so Main must not open a second form. False means there was no fileinp value or
        ' the exchange file asked for an unknown procedure, and the normal empty main form opens.
        If ProcessaRigaComando(g_dp) Then Return

        Application.EnableVisualStyles()
        Application.DoEvents()
        Dim frmMain As New CedoGranForm
        Application.Run(frmMain)

    End Sub

    ''' <summary>
    ''' Returns the default parameter sheet for one category name. Any name outside the three cases
    ''' gets Nothing.
    ''' </summary>
    Private Function GeneraParametriGlobaliDefault(ByVal nomcat As String) As PrmParametri

        Select Case nomcat
            Case "IS_CedoGran"
                Return OmniaIS.ProGeo.ModCedoGranOpzioni.CreaParametriDefault
            Case "IS_CedoGran_Relazione"
                Return GeneraParametriGlobaliDefaultRelazione()
            Case "IS_CedoGran_Dolmen"
                Return GeneraParametriGlobaliDefaultDolmen()
            Case Else
                Return Nothing
        End Select

    End Function

    ''' <summary>
    ''' Builds the report defaults: one branch with three folders for images, text paragraphs and
    ''' tables. Each ConvalidaMinMax entry takes a default value followed by a lower and an upper
    ''' limit. For example, the image size in pixels defaults to 800 within 100 to 1600.
    ''' </summary>
    Private Function GeneraParametriGlobaliDefaultRelazione() As PrmParametri
        Dim Scheda As PrmParametri
        Dim Ramo As PrmParRamo
        Dim Cartella As PrmParCartella

        Scheda = New PrmParametri("Opzioni IS CedoGran - Relazione")

        Ramo = Scheda.AggiungiRamo("Compilazione della Relazione")

        Cartella = Ramo.AggiungiCartella("Immagini")
        Cartella.AggiungiParBoolean(ParBooleanEnum.PRC_RelImgInserisciImmagini, "Inserisci immagini in relazione.", True)
        Cartella.AggiungiParIntegerConvalidaMinMax(ParIntegerEnum.PRC_RelImgMassimaDimImg, "Massima dimensione in pixel di un'immagine.", Dimensione.Numero, 800, 100, 1600)
        ' The default width of 16.5 cm is also the upper limit, so the user can only lower it,
        ' down to 5 cm.
        Cartella.AggiungiParDoubleConvalidaMinMax(ParDoubleEnum.PRC_RelImgMassimaLarghImg, "Massima larghezza in cm di un'immagine.", Dimensione.Numero, 16.5, 5, 16.5)
        Cartella.AggiungiParDoubleConvalidaMinMax(ParDoubleEnum.PRC_RelImgMassimaAltezImg, "Massima altezza in cm di un'immagine.", Dimensione.Numero, 10, 5, 24)
        Cartella.AggiungiParIntegerConvalidaMinMax(ParIntegerEnum.PRC_RelImgAltezzaCaratt, "Altezza carattere per le didascalie.", Dimensione.Numero, 8, 6, 24)
        Cartella.AggiungiParString(ParStringEnum.PRC_RelImgFontCaratt, "Nome del font da utilizzare per le didascalie.", "Times New Roman")

        Cartella = Ramo.AggiungiCartella("Paragrafi di Testo")
        Cartella.AggiungiParIntegerConvalidaMinMax(ParIntegerEnum.PRC_RelTxtAltezzaCaratt, "Altezza carattere per i paragrafi.", Dimensione.Numero, 12, 6, 24)
        Cartella.AggiungiParString(ParStringEnum.PRC_RelTxtFontCaratt, "Nome del font da utilizzare per i paragrafi.", "Times New Roman")

        Cartella = Ramo.AggiungiCartella("Tabelle")
        Cartella.AggiungiParIntegerConvalidaMinMax(ParIntegerEnum.PRC_RelTabAltezzaCaratt, "Altezza carattere per le tabelle numeriche.", Dimensione.Numero, 8, 6, 24)
        Cartella.AggiungiParString(ParStringEnum.PRC_RelTabFontCaratt, "Nome del font da utilizzare per le tabelle numeriche.", "Times New Roman")

        Return Scheda
    End Function

    ''' <summary>
    ''' Builds the Dolmen import defaults read back by CreaOpzioniImportazioniDolmen: which load
    ''' combinations to import, which test data drive the settlement analysis, and how the Z
    ''' coordinate of nodes, beams and shells relates to the foundation.
    ''' </summary>
    Private Function GeneraParametriGlobaliDefaultDolmen() As PrmParametri
        Dim Scheda As PrmParametri
        Dim Ramo As PrmParRamo
        Dim Cartella As PrmParCartella

        Scheda = New PrmParametri("Opzioni IS IperFond - Dolmen")

        Ramo = Scheda.AggiungiRamo("Importazione")

        Cartella = Ramo.AggiungiCartella("Combinazioni delle Azioni")
        Cartella.AggiungiParBoolean(ParBooleanEnum.PRC_DolImpSollRara, "Importa azioni da combinazione Rara.", True)
        Cartella.AggiungiParBoolean(ParBooleanEnum.PRC_DolImpSollFreq, "Importa azioni da combinazione Frequente.", False)
        Cartella.AggiungiParBoolean(ParBooleanEnum.PRC_DolImpSollQPerm, "Importa azioni da combinazione Quasi permanente.", True)

        Cartella = Ramo.AggiungiCartella("Analisi")
        ' The stored value is the 0-based position in this list. CreaOpzioniImportazioniDolmen
        ' maps 1 to SoloSPT, 2 to SoloCPT and anything else to both tests, so the list order must
        ' not change.
        Cartella.AggiungiParIndiceStringa(ParIndiceStringaEnum.PRC_DolCedMetodoAnalisi, "Metodo di calcolo,", { _
                                          "Usa prove SPT e CPT", "Usa solo prova SPT", "Usa solo prova CPT"}, 0)

        Cartella = Ramo.AggiungiCartella("Quota della fondazione")
        ' The fourth choice, "Manuale, da estradosso", goes with the DeltaZ value defined next.
        ' Defaults are index 0 (Intradosso) for nodes and shells and index 1 (Mezzeria) for beams.
        Cartella.AggiungiParIndiceStringa(ParIndiceStringaEnum.PRC_DolCedNodoQuotaZ, "Vincoli, significato della quota Z del nodo in Dolmen 3D.", _
                                          {"Intradosso", "Mezzeria", "Estradosso", "Manuale, da estradosso"}, 0)
        Cartella.AggiungiParDouble(ParDoubleEnum.PRC_DolCedNodoDeltaZ, "Vincoli, scostamento della quota Z dell'estradosso della fondazione dal nodo del 3D, se ""Manuale"".", Dimensione.Spessore, 0)
        Cartella.AggiungiParIndiceStringa(ParIndiceStringaEnum.PRC_DolCedTravataQuotaZ, "Travate, significato della quota Z delle aste in Dolmen 3D.", _
                                          {"Intradosso", "Mezzeria", "Estradosso", "Manuale, da estradosso"}, 1)
        Cartella.AggiungiParDouble(ParDoubleEnum.PRC_DolCedTravataDeltaZ, "Travate, scostamento della quota Z dell'estradosso della fondazione dal nodo del 3D, se ""Manuale"".", Dimensione.Spessore, 0)
        Cartella.AggiungiParIndiceStringa(ParIndiceStringaEnum.PRC_DolCedMacroguscioQuotaZ, "Macrogusci, significato della quota Z dei gusci in Dolmen 3D.", _
                                          {"Intradosso", "Mezzeria", "Estradosso", "Manuale, da estradosso"}, 0)
        Cartella.AggiungiParDouble(ParDoubleEnum.PRC_DolCedMacroguscioDeltaZ, "Macrogusci, scostamento della quota Z dell'estradosso della fondazione dal nodo del 3D, se ""Manuale"".", Dimensione.Spessore, 0)

        Return Scheda
    End Function

    ''' <summary>
    ''' Copies the current values of the Dolmen category into a new OpzioniDolmen each time it is
    ''' called. It reads category 2 of g_dp.ParGlo, which holds the keys defined in
    ''' GeneraParametriGlobaliDefaultDolmen.
    ''' </summary>
    Friend Function CreaOpzioniImportazioniDolmen() As OpzioniDolmen
        Dim Opzioni As New OpzioniDolmen

        With Opzioni
            .ImportaSollRara = g_dp.ParGlo(2).ParBoolean(ParBooleanEnum.PRC_DolImpSollRara)
            .ImportaSollFreq = g_dp.ParGlo(2).ParBoolean(ParBooleanEnum.PRC_DolImpSollFreq)
            .ImportaSollQPerm = g_dp.ParGlo(2).ParBoolean(ParBooleanEnum.PRC_DolImpSollQPerm)
            ' An index outside 1 and 2 falls back to SPTeCPT, which matches the list's default of
            ' 0.
            Select Case g_dp.ParGlo(2).ParIndiceStringa(ParIndiceStringaEnum.PRC_DolCedMetodoAnalisi)
                Case 1 : .MetodoCalcolo = OpzioniDolmen.MetodoCalcoloCedimenti.SoloSPT
                Case 2 : .MetodoCalcolo = OpzioniDolmen.MetodoCalcoloCedimenti.SoloCPT
                Case Else : .MetodoCalcolo = OpzioniDolmen.MetodoCalcoloCedimenti.SPTeCPT
            End Select
            ' The Z-meaning indices are copied as raw positions, not mapped, so their meaning
            ' rests on the order of the four strings in GeneraParametriGlobaliDefaultDolmen.
            ' Reordering that list changes what is imported.
            .NodoQuotaZ = g_dp.ParGlo(2).ParIndiceStringa(ParIndiceStringaEnum.PRC_DolCedNodoQuotaZ)
            .TravataQuotaZ = g_dp.ParGlo(2).ParIndiceStringa(ParIndiceStringaEnum.PRC_DolCedTravataQuotaZ)
            .MacroguscioQuotaZ = g_dp.ParGlo(2).ParIndiceStringa(ParIndiceStringaEnum.PRC_DolCedMacroguscioQuotaZ)
            .NodoDeltaZ = g_dp.ParGlo(2).ParDouble(ParDoubleEnum.PRC_DolCedNodoDeltaZ)
            .TravataDeltaZ = g_dp.ParGlo(2).ParDouble(ParDoubleEnum.PRC_DolCedTravataDeltaZ)
            .MacroguscioDeltaZ = g_dp.ParGlo(2).ParDouble(ParDoubleEnum.PRC_DolCedMacroguscioDeltaZ)
        End With

        Return Opzioni
    End Function

    ''' <summary>
    ''' Handles the command line. It returns False when there is no fileinp entry, or when
    ''' ProcessaRigaComandoDol3d meets an unknown procedure. In every other case it returns True,
    ''' including after errors, which are shown in a message box.
    ''' </summary>
    Private Function ProcessaRigaComando(ByVal dp As EstDatiProgramma) As Boolean
        Dim eer As IErrAscoltatore = New AppMsgMessageBox

        Dim NFInput As String = String.Empty
        If Not EstraiStringaDaTesto(dp.DatiCmd, "fileinp", NFInput, "=") Then Return False
        ' The value of fileinp is always appended to the program directory, so it is treated as a
        ' name relative to dp.DirProgra.
        Dim NFFullPath As String = dp.DirProgra & IO.Path.DirectorySeparatorChar & NFInput
        If Not IO.File.Exists(NFFullPath) Then
            eer.Errore("Parametro filinp inesistente: " & NFFullPath & ".", LivelloErrore.BloccoComando)
            Return True
        End If

        ' The name is lowered before comparison, so the exchange file is recognized in any letter
        ' case. Every other existing file is treated as saved CedoGran data and opened with
        ' ApriFile.
        If NFInput.ToLower = "is_cedogran_3d.tmp" Then
            Return ProcessaRigaComandoDol3d(dp, NFFullPath, eer)
        End If

        ' If ApriFile throws, the message is shown and no form opens. The True result is set only
        ' after Application.Run returns, that is, after the user closes the form.
        Try
            Dim db As New ProGeo.DBCedoGran

            db.ApriFile(NFFullPath, dp)

            Application.EnableVisualStyles()
            Application.DoEvents()
            Dim frm As New CedoGranForm
            frm.ImpostaDB(db)
            Application.Run(frm)
            ProcessaRigaComando = True
        Catch ex As Exception
            eer.Errore(ex.Message, LivelloErrore.BloccoComando)
            Return True
        End Try

    End Function

    ''' <summary>
    ''' Reads the exchange file. The first line is the header and the second is the "CosaFare"
    ''' record, whose value in Tipo selects the procedure; the six names are compared ignoring case.
    ''' All remaining lines stay in sr for the chosen importer to read. Every exit path closes and
    ''' disposes sr.
    ''' </summary>
    Private Function ProcessaRigaComandoDol3d(ByVal dp As EstDatiProgramma, ByVal nf As String, ByVal eer As IErrAscoltatore) As Boolean
        Dim sr As IO.StreamReader

        Dim Linea As String
        Dim Tipo As String = String.Empty
        Dim Versione As String = String.Empty
        Dim NumParametri(10) As Integer

        ' A file that cannot be opened is reported, and True is returned so Main does not go on to
        ' the empty form.
        Try
            sr = IO.File.OpenText(nf)
        Catch ec As Exception
            eer.Errore(ec.Message, LivelloErrore.BloccoComando)
            Return True
        End Try
        Linea = sr.ReadLine
        ' VersioneFileDati fills Tipo and Versione from the header line. Tipo is overwritten right
        ' after by the CosaFare record.
        If Not VersioneFileDati(Linea, Tipo, Versione) Then
            eer.Errore("Riga di intestazione non corretta.", LivelloErrore.BloccoComando)
            sr.Close()
            sr.Dispose()
            Return True
        End If

        Linea = sr.ReadLine
        If Not RecordFileDati(Linea, "CosaFare", Tipo, NumParametri) Then
            eer.Errore("Riga di selezione procedura mancante.", LivelloErrore.BloccoComando)
            sr.Close()
            sr.Dispose()
            Return True
        End If
        ' Single-element procedures import first and close the stream before opening the form. The
        ' form opens only when the import succeeded, and True is returned in both cases.
        If String.Compare(Tipo, "PlintoSingolo", True) = 0 Then
            Try
                Dim db As New ProGeo.DBCedoGran
                Dim Esito As Boolean = ImportaDaRigaComandoPlintoSingolo(db, dp, sr, eer)
                sr.Close()
                sr.Dispose()
                If Esito Then
                    Application.EnableVisualStyles()
                    Application.DoEvents()
                    Dim frm As New CedoGranForm
                    frm.ImpostaDB(db)
                    Application.Run(frm)
                End If
                Return True
            Catch ex As Exception
                eer.Errore(ex.Message, LivelloErrore.BloccoComando)
                sr.Close()
                sr.Dispose()
                Return True
            End Try


        ElseIf String.Compare(Tipo, "PlintoMultiplo", True) = 0 Then
            ' Batch procedures keep sr open while the progress window runs, because
            ' pp.FunzioneAvvio reads the rest of the file from it. Closing sr before
            ' Application.Run returns would leave the batch nothing to read.
            Try
                Application.EnableVisualStyles()
                Application.DoEvents()
                Dim pp As ImportaDaRigaComandoPlintoMultiplo
                pp = New ImportaDaRigaComandoPlintoMultiplo(g_dp, sr)

                Dim frm2 As New FrmMsgEsecuzioneBgt
                frm2.MsgOpzioniChiusura = FrmMsgEsecuzioneBgt.OpzioniChiusura.EscludiChiusuraDaInterfaccia
                frm2.MsgFunzioneAvvio = AddressOf pp.FunzioneAvvio
                frm2.MsgMostraMessaggi = True
                frm2.TopMost = True
                frm2.BringToFront()

                ' Application.Run blocks until the progress window closes. Only then is the reader
                ' released.
                Application.Run(frm2)
                sr.Close()
                sr.Dispose()
                Return True
            Catch ex As Exception
                eer.Errore(ex.Message, LivelloErrore.BloccoComando)
                sr.Close()
                sr.Dispose()
                Return True
            End Try

        ElseIf String.Compare(Tipo, "TraveSingola", True) = 0 Then
            Try
                Dim db As New ProGeo.DBCedoGran
                Dim Esito As Boolean = ImportaDaRigaComandoTraveSingola(db, dp, sr, eer)
                sr.Close()
                sr.Dispose()
                If Esito Then
                    Application.EnableVisualStyles()
                    Application.DoEvents()
                    Dim frm As New CedoGranForm
                    frm.ImpostaDB(db)
                    Application.Run(frm)
                End If
                Return True
            Catch ex As Exception
                eer.Errore(ex.Message, LivelloErrore.BloccoComando)
                sr.Close()
                sr.Dispose()
                Return True
            End Try

        ElseIf String.Compare(Tipo, "TraveMultipla", True) = 0 Then
            Try
                Application.EnableVisualStyles()
                Application.DoEvents()
                Dim pp As ImportaDaRigaComandoTraveMultipla
                pp = New ImportaDaRigaComandoTraveMultipla(g_dp, sr)

                Dim frm2 As New FrmMsgEsecuzioneBgt
                frm2.MsgOpzioniChiusura = FrmMsgEsecuzioneBgt.OpzioniChiusura.EscludiChiusuraDaInterfaccia
                frm2.MsgFunzioneAvvio = AddressOf pp.FunzioneAvvio
                frm2.MsgMostraMessaggi = True
                frm2.TopMost = True
                frm2.BringToFront()

                Application.Run(frm2)
                sr.Close()
                sr.Dispose()
                Return True
            Catch ex As Exception
                eer.Errore(ex.Message, LivelloErrore.BloccoComando)
                sr.Close()
                sr.Dispose()
                Return True
            End Try

        ElseIf String.Compare(Tipo, "Platea", True) = 0 Then
            Try
                Dim db As New ProGeo.DBCedoGran
                Dim Esito As Boolean = ImportaDaRigaComandoPlatea(db, dp, sr, eer)
                sr.Close()
                sr.Dispose()
                If Esito Then
                    Application.EnableVisualStyles()
                    Application.DoEvents()
                    Dim frm As New CedoGranForm
                    frm.ImpostaDB(db)
                    Application.Run(frm)
                End If
                Return True
            Catch ex As Exception
                eer.Errore(ex.Message, LivelloErrore.BloccoComando)
                sr.Close()
                sr.Dispose()
                Return True
            End Try

        ElseIf String.Compare(Tipo, "Gusci", True) = 0 Then
            Try
                Dim db As New ProGeo.DBCedoGran
                Dim Esito As Boolean = ImportaDaRigaComandoGusci(db, dp, sr, eer)
                sr.Close()
                sr.Dispose()
                If Esito Then
                    Application.EnableVisualStyles()
                    Application.DoEvents()
                    Dim frm As New CedoGranForm
                    frm.ImpostaDB(db)
                    Application.Run(frm)
                End If
                Return True
            Catch ex As Exception
                eer.Errore(ex.Message, LivelloErrore.BloccoComando)
                sr.Close()
                sr.Dispose()
                Return True
            End Try

        End If

        ' An unknown procedure name closes the file and returns False, so Main opens the normal
        ' empty form.
        sr.Close()
        sr.Dispose()
        Return False

    End Function

    ''' <summary>
    ''' Imports one footing. Demo mode refuses the operation before reading anything more from the
    ''' file. The next line is read as a "nomenodo_nod" record; if that record is missing or its
    ''' value is not an integer, the node ID stays -1 and is still passed on.
    ''' </summary>
    Private Function ImportaDaRigaComandoPlintoSingolo(ByVal db As ProGeo.DBCedoGran, ByVal dp As EstDatiProgramma, ByVal sr As IO.StreamReader, ByVal eer As IErrAscoltatore) As Boolean

        If dp.DemoAttiva Then
            eer.Errore("Operazione non eseguibile in modalità DEMO.", LivelloErrore.BloccoComando)
            Return False
        End If

        Dim NumParametri(10) As Integer
        Dim Linea As String
        Dim Tipo As String = String.Empty
        Dim IdNodo As Integer
        Dim Emp3d As ProGeo.DBCedoGran.OpzioniDolmen
        Dim Esito As Boolean


        Linea = sr.ReadLine
        IdNodo = -1
        If RecordFileDati(Linea, "nomenodo_nod", Tipo, NumParametri) Then
            If Not Integer.TryParse(Tipo, IdNodo) Then IdNodo = -1
        End If
        Emp3d = CreaOpzioniImportazioniDolmen()

        Esito = db.ImportaDaDolmenNodo(IdNodo, True, True, True, dp, Emp3d, eer)
        ' After a successful import that produced a source description, the program's current file
        ' name is taken from it. The form opened afterwards therefore starts with that name.
        If Esito AndAlso Not String.IsNullOrEmpty(db.Dati.OriDwDescFile) Then
            dp.NomeFile = dp.NomeNuovoFile(db.Dati.OriDwDescFile)
        End If
        Return Esito
    End Function

    ''' <summary>
    ''' Same flow as the single footing, but the ID comes from an "id_elemento" record and the
    ''' import is a beam (travata).
    ''' </summary>
    Private Function ImportaDaRigaComandoTraveSingola(ByVal db As ProGeo.DBCedoGran, ByVal dp As EstDatiProgramma, ByVal sr As IO.StreamReader, ByVal eer As IErrAscoltatore) As Boolean

        If dp.DemoAttiva Then
            eer.Errore("Operazione non eseguibile in modalità DEMO.", LivelloErrore.BloccoComando)
            Return False
        End If

        Dim NumParametri(10) As Integer
        Dim Linea As String
        Dim Tipo As String = String.Empty
        Dim IdElemento As Integer
        Dim Emp3d As ProGeo.DBCedoGran.OpzioniDolmen
        Dim Esito As Boolean


        Linea = sr.ReadLine
        IdElemento = -1
        If RecordFileDati(Linea, "id_elemento", Tipo, NumParametri) Then
            If Not Integer.TryParse(Tipo, IdElemento) Then IdElemento = -1
        End If
        Emp3d = CreaOpzioniImportazioniDolmen()

        Esito = db.ImportaDaDolmenTravata(IdElemento, True, True, True, dp, Emp3d, eer)
        If Esito AndAlso Not String.IsNullOrEmpty(db.Dati.OriDwDescFile) Then
            dp.NomeFile = dp.NomeNuovoFile(db.Dati.OriDwDescFile)
        End If
        Return Esito
    End Function

    ''' <summary>
    ''' Imports a raft through ImportaDaDolmenMacroguscio, with the ID read as in the single beam
    ''' case. Unlike the node and beam imports, it leaves dp.NomeFile unchanged.
    ''' </summary>
    Private Function ImportaDaRigaComandoPlatea(ByVal db As ProGeo.DBCedoGran, ByVal dp As EstDatiProgramma, ByVal sr As IO.StreamReader, ByVal eer As IErrAscoltatore) As Boolean

        If dp.DemoAttiva Then
            eer.Errore("Operazione non eseguibile in modalità DEMO.", LivelloErrore.BloccoComando)
            Return False
        End If

        Dim NumParametri(10) As Integer
        Dim Linea As String
        Dim Tipo As String = String.Empty
        Dim IdElemento As Integer
        Dim Emp3d As ProGeo.DBCedoGran.OpzioniDolmen

        Linea = sr.ReadLine
        IdElemento = -1
        If RecordFileDati(Linea, "id_elemento", Tipo, NumParametri) Then
            If Not Integer.TryParse(Tipo, IdElemento) Then IdElemento = -1
        End If
        Emp3d = CreaOpzioniImportazioniDolmen()

        Return db.ImportaDaDolmenMacroguscio(IdElemento, True, True, True, dp, Emp3d, eer)

    End Function

    ''' <summary>
    ''' Imports a set of shells. The count record sets NumElementi to 0 when absent and to -1 when
    ''' not numeric. The loop that follows reads to the end of the stream regardless of that count.
    ''' </summary>
    Private Function ImportaDaRigaComandoGusci(ByVal db As ProGeo.DBCedoGran, ByVal dp As EstDatiProgramma, ByVal sr As IO.StreamReader, ByVal eer As IErrAscoltatore) As Boolean

        If dp.DemoAttiva Then
            eer.Errore("Operazione non eseguibile in modalità DEMO.", LivelloErrore.BloccoComando)
            Return False
        End If

        Dim NumParametri(10) As Integer
        Dim Linea As String
        Dim Tipo As String = String.Empty
        Dim NumElementi As Integer
        Dim IdElementi As List(Of Integer)
        Dim Emp3d As ProGeo.DBCedoGran.OpzioniDolmen

        Linea = sr.ReadLine
        NumElementi = 0
        If RecordFileDati(Linea, "numero_elementi", Tipo, NumParametri) Then
            If Not Integer.TryParse(Tipo, NumElementi) Then NumElementi = -1
        End If
        IdElementi = New List(Of Integer)
        ' Lines that are not "id_elemento" records, or whose value does not parse, are skipped.
        ' For example, the lines "id_elemento 12", a blank line and "id_elemento 15" give the IDs
        ' {12, 15}. If no line matches, an empty array is passed.
        Do While sr.Peek <> -1
            Linea = sr.ReadLine
            If RecordFileDati(Linea, "id_elemento", Tipo, NumParametri) Then
                Dim n As Integer = 0
                If Integer.TryParse(Tipo, n) Then IdElementi.Add(n)
            End If
        Loop
        Emp3d = CreaOpzioniImportazioniDolmen()

        Return db.ImportaDaDolmenGusci(IdElementi.ToArray, True, True, True, dp, Emp3d, eer)

    End Function

    ''' <summary>
    ''' Holds the program data and the still-open reader so that FunzioneAvvio, started by
    ''' FrmMsgEsecuzioneBgt with its message and error listeners, can finish reading the exchange
    ''' file. ProcessaRigaComandoDol3d owns the reader and closes it after the window closes.
    ''' </summary>
    Friend Class ImportaDaRigaComandoPlintoMultiplo

        Private m_dp As EstDatiProgramma
        Private m_sr As IO.StreamReader

        Sub New(ByVal dp As EstDatiProgramma, ByVal sr As IO.StreamReader)
            m_dp = dp
            m_sr = sr
        End Sub

        Friend Sub FunzioneAvvio(ByVal ies As IMsgEsecuzione)
            Dim NumParametri(10) As Integer
            Dim Linea As String
            Dim Tipo As String = String.Empty
            Dim NumElementi As Integer
            Dim IdElementi As List(Of Integer)

            ' The first remaining line should be the "numero_nodi" record. Node IDs then come from
            ' every later "nomenodo_nod" line whose value is an integer.
            Linea = m_sr.ReadLine
            NumElementi = 0
            If RecordFileDati(Linea, "numero_nodi", Tipo, NumParametri) Then
                If Not Integer.TryParse(Tipo, NumElementi) Then NumElementi = -1
            End If
            IdElementi = New List(Of Integer)
            Do While m_sr.Peek <> -1
                Linea = m_sr.ReadLine
                If RecordFileDati(Linea, "nomenodo_nod", Tipo, NumParametri) Then
                    Dim n As Integer = 0
                    If Integer.TryParse(Tipo, n) Then IdElementi.Add(n)
                End If
            Loop
            ' With no valid IDs, the error is raised before the start message, so nothing is
            ' imported and the closing message is not shown either.
            If IdElementi.Count <= 0 Then
                ies.ErrAscoltatore.Errore("Non sono stati selezionati nodi.", OmniaIS.Err.LivelloErrore.BloccoComando)
                Exit Sub
            End If

            ies.MsgAscoltatore.Messaggio("*** AVVIO PROCEDURA ***", TipoMessaggio.Testo)
            ' Demo mode is checked only after the IDs are read. The user then sees the start
            ' message, the demo error and the closing message, with nothing imported.
            If m_dp.DemoAttiva Then
                ies.MsgAscoltatore.Messaggio("Operazione non eseguibile in modalità DEMO.", TipoMessaggio.Errore)
            Else

                Dim IndNodo As Integer
                Dim NodEmp3D As OpzioniDolmen
                Dim db As ProGeo.DBCedoGran
                Dim NumFileVerificati As Integer = 0
                Dim NumFileNonVerificati As Integer = 0

                NodEmp3D = CreaOpzioniImportazioniDolmen()

                ies.MsgAscoltatore.Messaggio("Generazione file per ""Esplora Progetto""", TipoMessaggio.Testo)
                ' One DBCedoGran is reused for every node. Each pass imports a node into it,
                ' checks TuttoVerificato and saves it with SalvaTutto before moving to the next
                ' ID.
                db = New ProGeo.DBCedoGran
                For IndNodo = 0 To IdElementi.Count - 1
                    ies.MsgAscoltatore.Messaggio("  Importazione dati", TipoMessaggio.Testo)
                    db.ImportaDaDolmenNodo(IdElementi(IndNodo), True, True, True, m_dp, NodEmp3D, ies.ErrAscoltatore)
                    ies.MsgAscoltatore.Messaggio("  Generazione file " & db.Dati.OriDwDescFile, TipoMessaggio.Testo)
                    If db.TuttoVerificato = False Then
                        ies.MsgAscoltatore.Messaggio("Verifica NON SUPERATA", TipoMessaggio.Avvertimento)
                        NumFileNonVerificati += 1
                    Else
                        NumFileVerificati += 1
                    End If
                    db.SalvaTutto(m_dp, "fondaz", Nothing, Nothing)
                Next

                ' The summary is shown as a warning when any file failed verification. For
                ' example, 5 nodes of which 2 fail give "File verificati: 3 - File NON verificati:
                ' 2" as a warning; with no failures, the same text appears as plain text.
                If NumFileNonVerificati > 0 Then
                    ies.MsgAscoltatore.Messaggio(String.Format("File verificati: {0} - File NON verificati: {1}", NumFileVerificati, NumFileNonVerificati), TipoMessaggio.Avvertimento)
                Else
                    ies.MsgAscoltatore.Messaggio(String.Format("File verificati: {0} - File NON verificati: {1}", NumFileVerificati, NumFileNonVerificati), TipoMessaggio.Testo)
                End If

            End If
            ies.MsgAscoltatore.Messaggio("*** PROCEDURA CONCLUSA ***", TipoMessaggio.Testo)
        End Sub


    End Class

    ''' <summary>
    ''' Batch version for beams. It follows the node batch, but first reads the DolmenWin structure
    ''' file from the working directory so that each beam ID can be looked up before import.
    ''' </summary>
    Friend Class ImportaDaRigaComandoTraveMultipla

        Private m_dp As EstDatiProgramma
        Private m_sr As IO.StreamReader

        Sub New(ByVal dp As EstDatiProgramma, ByVal sr As IO.StreamReader)
            m_dp = dp
            m_sr = sr
        End Sub

        Friend Sub FunzioneAvvio(ByVal ies As IMsgEsecuzione)
            Dim NumParametri(10) As Integer
            Dim Linea As String
            Dim Tipo As String = String.Empty
            Dim NumElementi As Integer
            Dim IdElementi As List(Of Integer)

            Linea = m_sr.ReadLine
            NumElementi = 0
            ' The first remaining line should be the "numero_elementi" record. Beam IDs then come
            ' from every later "id_elemento" line whose value is an integer.
            If RecordFileDati(Linea, "numero_elementi", Tipo, NumParametri) Then
                If Not Integer.TryParse(Tipo, NumElementi) Then NumElementi = -1
            End If
            IdElementi = New List(Of Integer)
            Do While m_sr.Peek <> -1
                Linea = m_sr.ReadLine
                If RecordFileDati(Linea, "id_elemento", Tipo, NumParametri) Then
                    Dim n As Integer = 0
                    If Integer.TryParse(Tipo, n) Then IdElementi.Add(n)
                End If
            Loop
            If IdElementi.Count <= 0 Then
                ies.ErrAscoltatore.Errore("Non sono state selezionate travi.", OmniaIS.Err.LivelloErrore.BloccoComando)
                Exit Sub
            End If

            ies.MsgAscoltatore.Messaggio("*** AVVIO PROCEDURA ***", TipoMessaggio.Testo)
            If m_dp.DemoAttiva Then
                ies.MsgAscoltatore.Messaggio("Operazione non eseguibile in modalità DEMO.", TipoMessaggio.Errore)
            Else

                Dim IndTrave As Integer
                Dim TraEmp3D As OpzioniDolmen
                Dim db As ProGeo.DBCedoGran
                Dim NumFileVerificati As Integer = 0
                Dim NumFileNonVerificati As Integer = 0
                Dim dol3dStr As p_leggi3D.LegStr
                Dim ind As Integer
                Dim NomeTrave As String

                TraEmp3D = CreaOpzioniImportazioniDolmen()

                ies.MsgAscoltatore.Messaggio("Lettura file struttura", TipoMessaggio.Testo)
                Dim errore As Integer = 0
                dol3dStr = New p_leggi3D.LegStr()
                ' The structure file is read once, before the loop. Every beam lookup then
                ' searches this single LegStr.
                dol3dStr.legstr(m_dp.DirLavoro, "struttur.str", errore, 1, 0)
                ' A zero errore after legstr is treated as a failed read, and the batch stops
                ' before any beam is imported.
                If errore = 0 Then
                    ies.MsgAscoltatore.Messaggio("Impossibile leggere il file struttura di DolmenWin.", TipoMessaggio.Errore)
                    Exit Sub
                End If


                ies.MsgAscoltatore.Messaggio("Generazione file per ""Esplora Progetto""", TipoMessaggio.Testo)
                db = New ProGeo.DBCedoGran
                For IndTrave = 0 To IdElementi.Count - 1
                    ' An ID not found in the structure stops the whole batch at that point. Beams
                    ' already saved stay on disk, and neither the summary nor the closing message
                    ' is shown.
                    ind = Dol3dCercaTravataDaId(IdElementi(IndTrave), dol3dStr)
                    If ind < 0 Then
                        ies.MsgAscoltatore.Messaggio("Nessuna travata ha l'ID specificato.", TipoMessaggio.Errore)
                        Exit Sub
                    End If
                    ' The beam description has spaces turned into underscores before trimming. For
                    ' example, "Trave A 1" becomes "Trave_A_1".
                    NomeTrave = dol3dStr.m3d_trvdes(ind).Replace(" "c, "_"c).Trim()

                    ies.MsgAscoltatore.Messaggio("  Importazione dati", TipoMessaggio.Testo)
                    db.ImportaDaDolmenTravata(IdElementi(IndTrave), True, True, True, m_dp, TraEmp3D, ies.ErrAscoltatore)
                    ies.MsgAscoltatore.Messaggio("  Generazione file " & db.Dati.OriDwDescFile, TipoMessaggio.Testo)
                    If db.TuttoVerificato = False Then
                        ies.MsgAscoltatore.Messaggio("Verifica NON SUPERATA", TipoMessaggio.Avvertimento)
                        NumFileNonVerificati += 1
                    Else
                        NumFileVerificati += 1
                    End If
                    ' Each beam is saved right after its check, with the same "fondaz" argument
                    ' used for nodes, so the counts in the summary match the files written in this
                    ' loop.
                    db.SalvaTutto(m_dp, "fondaz", Nothing, Nothing)
                Next

                If NumFileNonVerificati > 0 Then
                    ies.MsgAscoltatore.Messaggio(String.Format("File verificati: {0} - File NON verificati: {1}", NumFileVerificati, NumFileNonVerificati), TipoMessaggio.Avvertimento)
                Else
                    ies.MsgAscoltatore.Messaggio(String.Format("File verificati: {0} - File NON verificati: {1}", NumFileVerificati, NumFileNonVerificati), TipoMessaggio.Testo)
                End If

            End If
            ies.MsgAscoltatore.Messaggio("*** PROCEDURA CONCLUSA ***", TipoMessaggio.Testo)
        End Sub

    End Class

End Module
