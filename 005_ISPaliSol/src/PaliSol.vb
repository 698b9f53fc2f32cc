''' <summary>
''' Starts the IS PaliSol Windows Forms application. Main builds the shared program data in g_dp,
''' registers GeneraParametriGlobaliDefault as the factory for two named categories of global
''' parameters, and stops if program startup fails. ProcessaRigaComando then looks for a fileinp
''' entry in the command-line data. If the entry is there, it opens that file, relative to the
''' program directory, as a DBPaliSol, runs the main form on it and reports any error in a message
''' box. Main opens the form without a database only when there is no fileinp entry.
''' </summary>
Module PaliSol

    ''' <summary>
    ''' Assigned once in Main before any form is created; ProcessaRigaComando receives it as an
    ''' argument rather than reading the field.
    ''' </summary>
    Friend g_dp As OmniaIS.EstDatiProgramma

#Region " Constanti pubbliche "

    Public Const NCS_DA_DXF As Integer = 2
    Public Const NCS_DA_MOUSE As Integer = 2

#End Region

#Region " Main "

    ''' <summary>
    ''' Windows Forms needs the UI thread in a single-threaded apartment for clipboard,
    ''' drag-and-drop and common dialogs.
    ''' </summary>
    <System.STAThreadAttribute()> _
    Public Sub Main()
        Dim setI() As OmniaIS03.Chiave.IndiceModulo = {OmniaIS03.Chiave.IndiceModulo.ProGeo, OmniaIS03.Chiave.IndiceModulo.ProGeoDirigente}
        g_dp = New OmniaIS.EstDatiProgramma( _
            "", OmniaIS.Est.LivelloProtezione.Tutti, _
            "IS PaliSol", "pg", "pso", _
            "", "19", _
            setI, _
            "0001", AddressOf GeneraParametriGlobaliDefault, _
            New String() {"IS_PaliSol", "IS_PaliSol_Relazione"}, _
            Nothing, Nothing)
        ' If startup is refused, the program exits here before any command-line handling or UI.
        If Not g_dp.AvvioProgramma Then Return

        ' Elaborazione della riga di comando (non deve dare esito negativo)
        If ProcessaRigaComando(g_dp) Then Return

        ' Reached only when ProcessaRigaComando returned False, meaning no fileinp entry was
        ' found, so the form opens with no database set.
        Application.EnableVisualStyles()
        Application.DoEvents()
        Dim appForm As New PaliSolForm
        Application.Run(appForm)
    End Sub

#End Region

#Region " Generazione parametri globali "

    ' Indici delle categorie di parametri globali, nell'ordine passato a EstDatiProgramma in Main
    Friend Enum ParGloIdx
        Opzioni = 0
        Relazione = 1
    End Enum

    ' Indici dei parametri della relazione, contati per tipo come in GeneraParametriGlobaliDefaultRelazione
    Friend Enum PargloRel
        PrintScr = 0
        ''' <summary>
        ''' Duplicate values are intended: PrintScr is Boolean index 0 and DPI is Integer index 0,
        ''' so each value selects a parameter only together with its type.
        ''' </summary>
        DPI = 0
        MaxImgLarg = 0
        MaxImgAlt = 1
        StiImgHFont = 1
        StiImgFont = 0
        StiParHFont = 2
        StiParFont = 1
        StiTabHFont = 3
        StiTabFont = 2
    End Enum

    ''' <summary>
    ''' Category names must match the array passed in Main. Any other name yields Nothing.
    ''' </summary>
    Private Function GeneraParametriGlobaliDefault(ByVal nomcat As String) As OmniaIS.PrmParametri
        Select Case nomcat
            Case "IS_PaliSol"
                Return OmniaIS.ProGeo.ModPaliSolOpzioni.CreaParametriDefault()
            Case "IS_PaliSol_Relazione"
                Return GeneraParametriGlobaliDefaultRelazione()
            Case Else
                Return Nothing
        End Select
    End Function

#Region " Parametri globali relazione "

    ' Generatori dei parametri globali e dell'utente "standard"
    Private Function GeneraParametriGlobaliDefaultRelazione() As OmniaIS.PrmParametri
        ' Builds one branch with three folders. The first argument of each AggiungiPar call is its
        ' index within that type, and PargloRel mirrors these, so reordering or inserting a
        ' parameter means updating the enum too.
        Dim ipc As New OmniaIS.PrmParametri("Opzioni IS PaliSol - Relazione")
        With ipc
            With .AggiungiRamo("Compilazione della Relazione")
                With .AggiungiCartella("Immagini")
                    .AggiungiParBoolean(0, _
                                        "Inserisci immagini in relazione.", _
                                        True)
                    ' Default 800, accepted range 100 to 1600; this is Integer index 0.
                    .AggiungiParIntegerConvalidaMinMax(0, _
                                                       "Massima dimensione in pixel di un'immagine.", _
                                                       OmniaIS.UMis.Dimensione.Niente, 800, 100, 1600)
                    .AggiungiParDoubleConvalidaMinMax(0, _
                                                      "Massima larghezza in cm di un'immagine.", _
                                                      OmniaIS.UMis.Dimensione.Niente, 16.5, 5, 16.5)
                    ' Second Double, index 1, so it pairs with MaxImgAlt rather than MaxImgLarg.
                    .AggiungiParDoubleConvalidaMinMax(1, _
                                                      "Massima altezza in cm di un'immagine.", _
                                                      OmniaIS.UMis.Dimensione.Niente, 10, 5, 24)

                    .AggiungiParIntegerConvalidaMinMax(1, _
                                                       "Altezza carattere per le didascalie.", _
                                                       OmniaIS.UMis.Dimensione.Niente, 8, 6, 24)
                    .AggiungiParString(0, _
                                       "Nome del font da utilizzare per le didascalie.", _
                                       "Times New Roman")
                End With

                With .AggiungiCartella("Paragrafi di Testo")
                    .AggiungiParIntegerConvalidaMinMax(2, _
                                                       "Altezza carattere per i paragrafi.", _
                                                       OmniaIS.UMis.Dimensione.Niente, 12, 6, 24)
                    .AggiungiParString(1, _
                                       "Nome del font da utilizzare per i paragrafi.", _
                                       "Times New Roman")
                End With

                With .AggiungiCartella("Tabelle")
                    .AggiungiParIntegerConvalidaMinMax(3, _
                                                       "Altezza carattere per le tabelle numeriche.", _
                                                       OmniaIS.UMis.Dimensione.Niente, 8, 6, 24)
                    .AggiungiParString(2, _
                                       "Nome del font da utilizzare per le tabelle numeriche.", _
                                       "Times New Roman")
                End With
            End With
        End With
        Return ipc
    End Function

#End Region

#End Region

#Region " Elaborazione della riga di comando "

    Private Function ProcessaRigaComando(ByVal dp As OmniaIS.EstDatiProgramma) As Boolean
        Dim itf As OmniaIS.IErrAscoltatore = New OmniaIS.AppMsgMessageBox
        Dim cmd_def As String = String.Empty
        ' A missing fileinp key returns False, letting Main open an empty form. For example,
        ' fileinp=x yields the path DirProgra, then the separator, then x.
        If Not OmniaIS03.FunzioniBanali.EstraiStringaDaTesto(dp.DatiCmd, "fileinp", cmd_def, "=") Then Return False
        Dim cmd_fnm As String = dp.DirProgra & System.IO.Path.DirectorySeparatorChar & cmd_def
        ' A named but absent file is reported and True is returned, so Main exits without showing
        ' any form.
        If Not System.IO.File.Exists(cmd_fnm) Then
            itf.Errore("Parametro filinp inesistente: " & cmd_fnm & ".", OmniaIS.Err.LivelloErrore.Errore)
            Return True
        End If
        Try
            Dim db As New OmniaIS.ProGeo.DBPaliSol()
            ' The file is opened before the form exists; if this throws, the Catch below reports
            ' it and no form appears.
            db.ApriFile(cmd_fnm, dp)
            'Codice inserito per partire lo stesso dalla shell
            Application.EnableVisualStyles()
            Application.DoEvents()
            Dim appForm As New PaliSolForm
            ' The database must be set before Application.Run starts the message loop.
            appForm.ImpostaDB(db)
            Application.Run(appForm)
            ' True because the form's message loop has already run to completion here, so Main
            ' must not start a second one.
            Return True
        Catch ex As System.Exception
            ' Catches failures from opening the file and any exception escaping the form's run;
            ' True still makes Main exit.
            itf.Errore(ex.Message, OmniaIS.Err.LivelloErrore.Errore)
            Return True
        End Try
    End Function

#End Region

End Module
