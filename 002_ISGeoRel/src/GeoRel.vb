' Starts the application and supplies its default settings. Main builds the shared program data in
' g_dp, registering GeneraParametriGlobaliDefault as the source of defaults for the two category
' names it lists. It opens the main form only if AvvioProgramma succeeds. The callback maps each
' category name to a parameter tree; the report tree is built here.
Imports System.Windows.Forms
Imports OmniaIS
Imports OmniaIS.Deleg
Imports OmniaIS03.Chiave
Imports OmniaIS.GeoInterpretazione
Imports OmniaIS.UMis
Imports OmniaIS.ProGeo
Imports OmniaIS.ProGeo.Allegato.Testo


Module GeoRel

    Public Const _
        NCS_DA_DXF As Integer = 2, _
        NCS_DA_MOUSE As Integer = 2

    ' The categories of GeneraParametriGlobaliDefault (0 the model options, 1 the report), then
    ' the index of each report parameter within its type, as GeneraParametriGlobaliDefaultRelazione
    ' numbers them.
    Public Const _
        GEOREL_PARGLO_ENTE_RICHIEDENTE As Integer = 0, _
        GEOREL_PARGLO_PARAMETRI_RELAZIONI As Integer = 1, _
        GEOREL_PARLOC_INSERISCI_IMMAGINI As Integer = 0, _
        GEOREL_PARLOC_PIXEL_IMMAGINI_REL As Integer = 0, _
        GEOREL_PARLOC_PIXEL_IMMAGINI_WEB As Integer = 0, _
        GEOREL_PARLOC_SI_ALTEZZA As Integer = 1, _
        GEOREL_PARLOC_SP_ALTEZZA As Integer = 2, _
        GEOREL_PARLOC_ST_ALTEZZA As Integer = 3, _
        GEOREL_PARLOC_MAX_LARGHEZZA As Integer = 0, _
        GEOREL_PARLOC_MAX_ALTEZZA As Integer = 1, _
        GEOREL_PARLOC_SI_FONT As Integer = 0, _
        GEOREL_PARLOC_SP_FONT As Integer = 1, _
        GEOREL_PARLOC_ST_FONT As Integer = 2

    ''' <summary>
    ''' Shared program data, set once in Main before the form exists. The form's handlers read it
    ''' afterwards for the title, the manual, the info box and support mail.
    ''' </summary>
    Friend g_dp As EstDatiProgramma

    ''' <summary>
    ''' Returns without showing any window when AvvioProgramma is False. The two category names
    ''' passed here are the only ones GeneraParametriGlobaliDefault recognises.
    ''' </summary>
    <STAThread()> Public Sub Main()
        Dim form_ppl As GeoRelForm

        g_dp = _
            New EstDatiProgramma( _
                "", Est.LivelloProtezione.None, _
                "IS GeoRel", "pg", "grl", "", "19", _
                New IndiceModulo() {IndiceModulo.IS_ProGeo}, _
                "0001", _
                AddressOf GeneraParametriGlobaliDefault, _
                New String() {"IS_GeoRel", "IS_GeoRel_Relazione"}, _
                Nothing, Nothing)
        If g_dp.AvvioProgramma = False Then Exit Sub

        ' Visual styles must be enabled before the first control is created, so this precedes
        ' constructing the form. Application.Run then blocks until the form closes.
        Application.EnableVisualStyles()
        Application.DoEvents()
        form_ppl = New GeoRelForm()
        Application.Run(form_ppl)

    End Sub

    ''' <summary>
    ''' Any category name other than the two registered in Main yields Nothing.
    ''' </summary>
    Private Function GeneraParametriGlobaliDefault(ByVal nomcat As String) As PrmParametri
        Select Case nomcat
            Case "IS_GeoRel"
                Return ModCarTerOpzioni.CreaParametriDefault()
            Case "IS_GeoRel_Relazione"
                Return GeneraParametriGlobaliDefaultRelazione()
            Case Else
                Return Nothing
        End Select
    End Function

    ''' <summary>
    ''' Indices restart at 0 for each parameter type, so the four integer entries across three
    ''' folders are numbered 0 to 3. In every numeric entry the default lies between the two numbers
    ''' after it, e.g. 800 between 100 and 1600.
    ''' </summary>
    Private Function GeneraParametriGlobaliDefaultRelazione() As PrmParametri
        Dim prm As New PrmParametri("Opzioni IS PortaPalo - Relazione")
        Dim rmo As PrmParRamo
        Dim cartella As PrmParCartella

        rmo = prm.AggiungiRamo("Compilazione della Relazione")

        cartella = rmo.AggiungiCartella("Immagini")
        cartella.AggiungiParBoolean(0, "Inserisci immagini in relazione.", True)
        cartella.AggiungiParIntegerConvalidaMinMax(0, "Massima dimensione in pixel di un'immagine.", Dimensione.p, 800, 100, 1600)
        cartella.AggiungiParDoubleConvalidaMinMax(0, "Massima larghezza in cm di un'immagine.", Dimensione.p, 16.5, 5.0, 16.5)
        cartella.AggiungiParDoubleConvalidaMinMax(1, "Massima altezza in cm di un'immagine.", Dimensione.p, 10.0, 5.0, 24.0)
        cartella.AggiungiParIntegerConvalidaMinMax(1, "Altezza carattere per le didascalie.", Dimensione.p, 8, 6, 24)
        cartella.AggiungiParString(0, "Nome del font da utilizzare per le didascalie.", "Times New Roman")


        cartella = rmo.AggiungiCartella("Paragrafi di Testo")
        cartella.AggiungiParIntegerConvalidaMinMax(2, "Altezza carattere per i paragrafi.", Dimensione.p, 12, 6, 24)
        cartella.AggiungiParString(1, "Nome del font da utilizzare per i paragrafi.", "Times New Roman")

        cartella = rmo.AggiungiCartella("Tabelle")
        cartella.AggiungiParIntegerConvalidaMinMax(3, "Altezza carattere per le tabelle numeriche.", Dimensione.p, 8, 6, 24)
        cartella.AggiungiParString(2, "Nome del font da utilizzare per le tabelle numeriche.", "Times New Roman")

        Return prm
    End Function

End Module
