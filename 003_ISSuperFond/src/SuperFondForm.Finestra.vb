' Builds the main window of the SuperFond program and, depending on the selected tab, shows the
' current model either as a drawing or as a report. The constructor lays out the three column
' containers, creates an empty database, loads options and refreshes everything. ImpostaDB follows
' the same refresh path when the database is replaced. The drawing and report helpers read their
' settings from the global parameters in g_dp. File and clipboard calls are passed on to the
' database and AppMod.
Imports OmniaIS
Imports OmniaIS.ProGeo
Imports OmniaIS.Model
Imports OmniaIS.RelStileImg

Partial Public Class SuperFondForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The constructor and ImpostaDB keep this True while they refresh controls from code, and
    ''' clear it only once they have finished.
    ''' </summary>
    Friend m_evoff As Boolean = True            'Ignora evento
    ''' <summary>
    ''' Field initializers run before the constructor body, so this holds the window state from
    ''' before InitializeComponent and the maximize.
    ''' </summary>
    Private m_wsold As FormWindowState = Me.WindowState 'Ultimo stato della finestra

#Region " Variabili WinForm "

#End Region

#Region " Inizializzazione finestra "

    'Inizializzazione finestra
    Public Sub New()

        'Progetto iniziale
        InitializeComponent()

        'Massimizza form
        Me.WindowState = FormWindowState.Maximized

        'Scala il font in base al dpi
        WGui.ScalaFontDpi(Me, 96)

        'Allinea contenitori colonna ai margini
        'Cartella termica
        c_colter.Location = New Point(3, 3)
        ' With X at 3, subtracting 6 leaves a 3-pixel margin on each side: a 400-pixel parent
        ' gives width 394, spanning 3 to 397. Anchoring left and right then keeps those margins
        ' when the window resizes.
        c_colter.Width = c_colter.Parent.ClientSize.Width - 6
        c_colter.Anchor = System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right Or System.Windows.Forms.AnchorStyles.Top

        'Cartella fonazione
        c_colfon.Location = New Point(3, 3)
        c_colfon.Width = c_colfon.Parent.ClientSize.Width - 6
        c_colfon.Anchor = System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right Or System.Windows.Forms.AnchorStyles.Top

        'Cartella calcolo
        c_colcal.Location = New Point(3, 3)
        c_colcal.Width = c_colcal.Parent.ClientSize.Width - 6
        c_colcal.Anchor = System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right Or System.Windows.Forms.AnchorStyles.Top

        'Database non bloccato
        _database = New DBSuperFond

        'Legge parametri globali
        Try
            ' Options come from the first global parameter set. If reading fails, the error is
            ' shown and construction goes on, so the form still opens.
            _database.Modello.Opzioni.LeggiValori(g_dp.ParGlo(0), Nothing)
        Catch ex As Exception
            MessageBox.Show(ex.Message, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        'Imposta controlli figli
        Me.CtrlImposta()

        'Aggiorna controlli figli
        Me.CtrlAggiorna()

        'Aggiorna controllo maschera
        Me.DisAggiorna(True)

        'Fine inizializzazione
        m_evoff = False

    End Sub

    'Imposta db
    Friend Sub ImpostaDB(ByVal d As DBSuperFond)

        _database = d
        ' Same refresh order as the constructor, with events muted for the whole update.
        Me.m_evoff = True
        Me.CtrlAggiorna()
        Me.DisAggiorna(True)
        Me.m_evoff = False

    End Sub

#End Region

#Region " Generazione disegno "

    'Crea disegno
    Private Sub Disegna(ByVal rv As Boolean)

        'Crea indicazioni per disegno
        Dim id As New IndicazioniDisegno
        ' Drawing units follow the program-wide unit conventions, and the drawing layer is
        ' activated before the model draws into c_cad.
        id.UMConvenzioni = g_dp.UnitaMisura

        'Crea disegno
        c_cad.CadLivelli.Attiva("Disegno")
        AppMod.ModelDisegna(_database.Modello, c_cad, id, rv)

    End Sub

    'Crea relazione
    Private Function CreaRelazione() As RelRelazione

        'Crea indicazioni per relazione
        Dim id As New IndicazioniRelazione
        id.UMConvenzioni = g_dp.UnitaMisura
        ' Report settings come from the second global parameter set: Boolean 0 turns images on,
        ' Integer 0 is image pixels, Doubles 0 and 1 cap image width and height, and Integers 1 to
        ' 3 and Strings 0 to 2 set text height and font for images, paragraphs and tables.
        ' Alignment is fixed at top-left.
        id.InserisciImmagini = g_dp.ParGlo(1).ParBoolean(0)
        id.PixelImmagini = g_dp.ParGlo(1).ParInteger(0)
        id.MaxLarghezzaImmagini = g_dp.ParGlo(1).ParDouble(0)
        id.MaxAltezzaImmagini = g_dp.ParGlo(1).ParDouble(1)
        id.StiImgAllineamento = RelAllImmagine.Top_Left
        id.StiImgAltezzaTesto = g_dp.ParGlo(1).ParInteger(1)
        id.StiImgNomeFont = g_dp.ParGlo(1).ParString(0)
        id.StiParAltezzaTesto = g_dp.ParGlo(1).ParInteger(2)
        id.StiParNomeFont = g_dp.ParGlo(1).ParString(1)
        id.StiTabAltezzaTesto = g_dp.ParGlo(1).ParInteger(3)
        id.StiTabNomeFont = g_dp.ParGlo(1).ParString(2)

        'Crea relazione
        Return _database.Modello.CreaRelazione(id)

    End Function

    'Crea controllo relazione
    Private Sub CreaRelazioneWebCtr()

        'Crea indicazioni per relazione
        Dim id As New IndicazioniRelazione
        ' These settings match CreaRelazione one for one, so any change must be made in both
        ' places.
        id.UMConvenzioni = g_dp.UnitaMisura
        id.InserisciImmagini = g_dp.ParGlo(1).ParBoolean(0)
        id.PixelImmagini = g_dp.ParGlo(1).ParInteger(0)
        id.MaxLarghezzaImmagini = g_dp.ParGlo(1).ParDouble(0)
        id.MaxAltezzaImmagini = g_dp.ParGlo(1).ParDouble(1)
        id.StiImgAllineamento = RelAllImmagine.Top_Left
        id.StiImgAltezzaTesto = g_dp.ParGlo(1).ParInteger(1)
        id.StiImgNomeFont = g_dp.ParGlo(1).ParString(0)
        id.StiParAltezzaTesto = g_dp.ParGlo(1).ParInteger(2)
        id.StiParNomeFont = g_dp.ParGlo(1).ParString(1)
        id.StiTabAltezzaTesto = g_dp.ParGlo(1).ParInteger(3)
        id.StiTabNomeFont = g_dp.ParGlo(1).ParString(2)

        'Crea relazione
        c_web.AllowNavigation = True
        c_web.AllowWebBrowserDrop = True
        AppMod.ModelCreaRelazioneWebCtr(_database.Modello, id, c_web)

    End Sub

#End Region

#Region " Salvataggio, apertura e chiusura file "

    'Salvataggio in un file
    Private Sub SalvaFile(ByVal fn As String)
        ' Global parameters go along with the file path on both save and open.
        _database.SalvaFile(fn, g_dp)
    End Sub

    'Apertura da un file
    Private Sub ApriFile(ByVal fn As String)
        _database.ApriFile(fn, g_dp)
    End Sub

#End Region

#Region " Copia e recupero dagli appunti "

    'Copia negli appunti
    Private Sub AppuntiCopia()
        ' Copy, the availability check and paste all use the ModSuperFond type, so they stay
        ' matched to one another.
        AppMod.ModelAppuntiCopia(GetType(ModSuperFond), _database.Modello)
    End Sub

    'Controlla recuperabilità dagli appunti
    Private Function AppuntiRecuperabili() As Boolean
        Return AppMod.ModelAppuntiRecuperabili(GetType(ModSuperFond))
    End Function

    'Recupero dagli appunti
    Private Function AppuntiRecupera() As ModSuperFond
        Return AppMod.ModelAppuntiRecupera(GetType(ModSuperFond))
    End Function

#End Region

#Region " Riempimento ed errori "

    'Aggiornamento
    Friend Sub DisAggiorna(Optional ByVal rv As Boolean = False)

        'Crea disegno o relazione
        If c_tabcad.SelectedTab Is c_tabcad_cad Then
            ' The rv flag only reaches the drawing path. The report path ignores it.
            Me.Disegna(rv)
        Else
            Me.CreaRelazioneWebCtr()
        End If

    End Sub

#End Region

End Class
