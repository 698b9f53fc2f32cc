' Starts the program: Main builds the shared program-data object g_dp and passes it a callback for
' default parameter trees, then shows the main form only if startup succeeds. The two category
' names given to g_dp are the same two names GeneraParametriGlobaliDefault answers for. The report
' category's tree is built here as folders of typed settings, most of them range-checked.
Imports OmniaIS
Imports OmniaIS.Est
Imports OmniaIS03.Chiave

Module PaliElas
    Public Const NCS_DA_MOUSE As Integer = 2
    Public Const NCS_DA_DXF As Integer = 2

    ''' <summary>
    ''' Module-wide, and set in Main before the form exists, so code that runs later in the assembly
    ''' can read it.
    ''' </summary>
    Friend g_dp As OmniaIS.EstDatiProgramma

    ''' <summary>
    ''' Procedura principale da richiamare al momento dell'avvio del programma
    ''' </summary>
    ''' <remarks></remarks>
    <STAThread()> Public Sub Main()
        'dati principali del programma
        g_dp = New OmniaIS.EstDatiProgramma("", LivelloProtezione.TipoIS, _
                                            "IS PaliElas", "pg", "pel", "", "19", New IndiceModulo() {IndiceModulo.ModuloPaliElas}, "0001", _
                                            AddressOf GeneraParametriGlobaliDefault, _
                                            New String() {"IS_PaliElas", "IS_PaliElas_Relazione"}, Nothing, Nothing)

        ' A False result makes Main return before any window is created, so the program ends
        ' without UI.
        If g_dp.AvvioProgramma() = False Then
            Exit Sub
        End If

        'abilita visual style
        Application.EnableVisualStyles()

        Application.DoEvents()
        Dim fp As New PaliElasForm
        ' Run blocks until the form closes, after which Main returns.
        Application.Run(fp)
    End Sub

    ''' <summary>
    ''' Any other category name gets Nothing; with the default binary comparison, a name differing
    ''' only in letter case also falls to Case Else.
    ''' </summary>
    Private Function GeneraParametriGlobaliDefault(ByVal nomcat As String) As OmniaIS.PrmParametri
        Select Case nomcat
            Case "IS_PaliElas"
                Return ProGeo.ModPaliElasOpzioni.CreaParametriDefault()
            Case "IS_PaliElas_Relazione"
                Return GeneraParametriGlobaliDefaultRelazione()
            Case Else
                Return Nothing
        End Select
    End Function
    Private Function GeneraParametriGlobaliDefaultRelazione() As OmniaIS.PrmParametri
        Dim root As OmniaIS.PrmParametri
        Dim cart As OmniaIS.PrmParCartella

        root = New OmniaIS.PrmParametri("Opzioni IS PaliElas - Relazione")

        With root.AggiungiRamo("Compilazione della Relazione")

            'cartella immagini
            cart = .AggiungiCartella("Immagini")
            ' The leading number counts separately for each value type across the whole branch:
            ' integers run 0 to 3, doubles 0 to 1, strings 0 to 2.
            cart.AggiungiParBoolean(0, "Inserisci immagini in relazione.", True)
            ' The last three arguments are default, minimum and maximum, here 800 within 100 to
            ' 1600.
            cart.AggiungiParIntegerConvalidaMinMax(0, "Massima dimensione in pixel di un'immagine.", OmniaIS.UMis.Dimensione.Adimensionale, 800, 100, 1600)
            ' The default 16.5 equals the maximum, so it sits at the upper bound.
            cart.AggiungiParDoubleConvalidaMinMax(0, "Massima larghezza in cm di un'immagine.", OmniaIS.UMis.Dimensione.Adimensionale, 16.5, 5, 16.5)
            cart.AggiungiParDoubleConvalidaMinMax(1, "Massima altezza in cm di un'immagine.", OmniaIS.UMis.Dimensione.Adimensionale, 10, 5, 24)
            cart.AggiungiParIntegerConvalidaMinMax(1, "Altezza carattere per le didascalie.", OmniaIS.UMis.Dimensione.Adimensionale, 8, 6, 24)
            cart.AggiungiParString(0, "Nome del font da utilizzare per le didascalie.", "Times New Roman")

            'cartella paragrafi di testo
            cart = .AggiungiCartella("Paragrafi di Testo")
            cart.AggiungiParIntegerConvalidaMinMax(2, "Altezza carattere per i paragrafi.", OmniaIS.UMis.Dimensione.Adimensionale, 12, 6, 24)
            cart.AggiungiParString(1, "Nome del font da utilizzare per i paragrafi.", "Times New Roman")

            'cartella tabelle
            cart = .AggiungiCartella("Tabelle")
            cart.AggiungiParIntegerConvalidaMinMax(3, "Altezza carattere per le tabelle numeriche.", OmniaIS.UMis.Dimensione.Adimensionale, 8, 6, 24)
            cart.AggiungiParString(2, "Nome del font da utilizzare per le tabelle numeriche.", "Times New Roman")
        End With

        Return root
    End Function

End Module
