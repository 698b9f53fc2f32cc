''' <summary>
''' Starts the program and supplies its default settings. Main builds the shared program data in
''' g_dp and stops if startup fails. It then hands g_dp to ProcessaRigaComando: if a "fileinp" file
''' is named, that function loads it into a form and runs the form itself. Otherwise Main opens an
''' empty SuperFondForm. GeneraParametriGlobaliDefault is passed as a callback that builds the
''' default parameters for each category named in the string array.
''' </summary>
Module SuperFond

    Friend g_dp As OmniaIS.EstDatiProgramma

#Region " Main "

    <System.STAThreadAttribute()> _
    Public Sub Main()
        Dim setI() As OmniaIS03.Chiave.IndiceModulo = {OmniaIS03.Chiave.IndiceModulo.ProGeo}
        ' The two category names in the string array must match the Case labels in
        ' GeneraParametriGlobaliDefault, or that category gets Nothing as its defaults.
        g_dp = New OmniaIS.EstDatiProgramma( _
            "", OmniaIS.Est.LivelloProtezione.Tutti, _
            "IS SuperFond", "pg", "sfd", _
            "", varGlo.RELEASE_CORRENTE, _
            setI, _
            "0001", AddressOf GeneraParametriGlobaliDefault, _
            New String() {"IS_SuperFond", "IS_SuperFond_Relazione"}, _
            Nothing, Nothing)
        If Not g_dp.AvvioProgramma Then Return

        ' True means the command line has been fully handled: either a form already ran with the
        ' loaded file, or an error was shown. Main must not open a second window in either case.
        If ProcessaRigaComando(g_dp) Then Return

        Application.EnableVisualStyles()
        Application.DoEvents()
        Dim appForm As New SuperFondForm
        Application.Run(appForm)
    End Sub

#End Region

#Region " Generazione parametri globali "

    Private Function GeneraParametriGlobaliDefault(ByVal nomcat As String) As OmniaIS.PrmParametri
        Select Case nomcat
            Case "IS_SuperFond"
                Return OmniaIS.ProGeo.ModSuperFondOpzioni.CreaParametriDefault()
            Case "IS_SuperFond_Relazione"
                Return GeneraParametriGlobaliDefaultRelazione()
            Case Else
                ' Any category name not listed above gets no defaults.
                Return Nothing
        End Select
    End Function

    Private Function GeneraParametriGlobaliDefaultRelazione() As OmniaIS.PrmParametri
        Dim ipc As New OmniaIS.PrmParametri("Opzioni IS SuperFond - Relazione")
        ' The first argument of each AggiungiPar call counts separately for each parameter type
        ' across all folders. For example, the integers are 0 and 1 under images, 2 for paragraphs
        ' and 3 for tables. The last three numbers of the ConvalidaMinMax calls read as value,
        ' lower bound and upper bound, e.g. 800 within 100 to 1600.
        With ipc.AggiungiRamo("Compilazione della Relazione")
            With .AggiungiCartella("Immagini")
                .AggiungiParBoolean(0, "Inserisci immagini in relazione.", True)
                .AggiungiParIntegerConvalidaMinMax(0, "Massima dimensione in pixel di un'immagine.", OmniaIS.UMis.Dimensione.Niente, 800, 100, 1600)
                .AggiungiParDoubleConvalidaMinMax(0, "Massima larghezza in cm di un'immagine.", OmniaIS.UMis.Dimensione.Niente, 16.5, 5, 16.5)
                .AggiungiParDoubleConvalidaMinMax(1, "Massima altezza in cm di un'immagine.", OmniaIS.UMis.Dimensione.Niente, 10, 5, 24)
                .AggiungiParIntegerConvalidaMinMax(1, "Altezza carattere per le didascalie.", OmniaIS.UMis.Dimensione.Niente, 8, 6, 24)
                .AggiungiParString(0, "Nome del font da utilizzare per le didascalie.", "Times New Roman")
            End With
            With .AggiungiCartella("Paragrafi di Testo")
                .AggiungiParIntegerConvalidaMinMax(2, "Altezza carattere per i paragrafi.", OmniaIS.UMis.Dimensione.Niente, 12, 6, 24)
                .AggiungiParString(1, "Nome del font da utilizzare per i paragrafi.", "Times New Roman")
            End With
            With .AggiungiCartella("Tabelle")
                .AggiungiParIntegerConvalidaMinMax(3, "Altezza carattere per le tabelle numeriche.", OmniaIS.UMis.Dimensione.Niente, 8, 6, 24)
                .AggiungiParString(2, "Nome del font da utilizzare per le tabelle numeriche.", "Times New Roman")
            End With
        End With
        Return ipc
    End Function

#End Region

#Region " Elaborazione della riga di comando "

    Private Function ProcessaRigaComando(ByVal dp As OmniaIS.EstDatiProgramma) As Boolean
        Dim itf As OmniaIS.IErrAscoltatore = New OmniaIS.AppMsgMessageBox
        Dim cmd_def As String = String.Empty
        ' Returns False only when no "fileinp" key is present: Main then opens an empty window.
        If Not OmniaIS03.FunzioniBanali.EstraiStringaDaTesto(dp.DatiCmd, "fileinp", cmd_def, "=") Then Return False
        ' The name is resolved against the program folder, not the current one.
        Dim cmd_fnm As String = dp.DirProgra & System.IO.Path.DirectorySeparatorChar & cmd_def
        ' A missing file still returns True, so Main opens no empty window after the error.
        If Not System.IO.File.Exists(cmd_fnm) Then
            itf.Errore("Parametro filinp inesistente: " & cmd_fnm & ".", OmniaIS.Err.LivelloErrore.Errore)
            Return True
        End If
        Try
            Dim db As New OmniaIS.ProGeo.DBSuperFond()
            db.ApriFile(cmd_fnm, dp)
            Application.EnableVisualStyles()
            Application.DoEvents()
            Dim appForm As New SuperFondForm
            ' The loaded model is handed to the form before Application.Run, so the first display
            ' already shows the file's data.
            appForm.ImpostaDB(db)
            Application.Run(appForm)
            Return True
        Catch ex As System.Exception
            itf.Errore(ex.Message, OmniaIS.Err.LivelloErrore.Errore)
            Return True
        End Try
    End Function

#End Region

End Module
