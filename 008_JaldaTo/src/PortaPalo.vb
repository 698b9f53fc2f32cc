' Starts a Windows Forms application: Main builds the shared program descriptor with a factory for
' default options, runs its startup check, and then either handles an input file named on the
' command line or opens the main form empty. A normal input file is opened as a database and shown
' in the form. A special temporary file holds a header, a procedure selector and node records.
' These either import one node into the form or batch-process many nodes inside a message window.
' The StreamReader opened for that file is handed to the import code and closed by the dispatcher
' once it is done.
Option Strict On
Option Explicit On
Option Infer Off

Imports System.IO
Imports OmniaIS

Module PortaPalo
  Public Const NCS_DA_DXF As Integer = 2
  Public Const NCS_DA_MOUSE As Integer = 2

  ''' <summary>
  ''' Shared program descriptor, set in Main before any other code runs; the multi-node import reads
  ''' it from here instead of taking a parameter.
  ''' </summary>
  Friend g_dp As EstDatiProgramma

  ''' <summary>
  ''' Windows Forms needs a single-threaded apartment for the UI thread and its common dialogs.
  ''' </summary>
  <STAThread()>
  Public Sub Main()
    Dim fp As PortaPaloForm
    Dim moduli() As OmniaIS03.Chiave.IndiceModulo
    Dim gpd As App.GeneraParametriDefault
    Dim categorie() As String
    Dim gpd2 As App.GeneraParametriDefault
    Dim categorie2() As String

    moduli = New OmniaIS03.Chiave.IndiceModulo() {OmniaIS03.Chiave.IndiceModulo.PortaPalo}
    ' The descriptor calls this factory once per category name, so each entry in categorie must
    ' have a matching Case in GeneraParametriGlobaliDefault.
    gpd = AddressOf GeneraParametriGlobaliDefault
    categorie = New String() {"JaldaTo", "JaldaTo_Relazione"}
    gpd2 = Nothing
    categorie2 = Nothing
    g_dp = New EstDatiProgramma("", Est.LivelloProtezione.Nessuna, "IS PortaPalo", "pg", "pop", "", "19", moduli, "0001", gpd, categorie, gpd2, categorie2)
    ' If the startup check fails, the program ends without showing any UI.
    If Not g_dp.AvvioProgramma() Then Exit Sub

    ' True means the command line was fully handled, including cases where an error was already
    ' reported, so no second empty form is opened.
    If ProcessaRigaComando(g_dp) Then Exit Sub

    Application.EnableVisualStyles()
    Application.DoEvents()
    fp = New PortaPaloForm()
    Application.Run(fp)
  End Sub

  ''' <summary>
  ''' Returns the default option tree for a category name; an unknown name yields Nothing.
  ''' </summary>
  Private Function GeneraParametriGlobaliDefault(ByVal nomcat As String) As PrmParametri
    Select Case nomcat
      Case "JaldaTo"
        Return ProGeo.ModPortaPalOpzioni.CreaParametriDefault()
      Case "JaldaTo_Relazione"
        Return GeneraParametriGlobaliDefaultRelazione()
    End Select
    Return Nothing
  End Function

  ''' <summary>
  ''' The first argument of each AggiungiPar* call is a running index kept separately per value type
  ''' across all folders: integers use 0 to 3, doubles 0 to 1, strings 0 to 2.
  ''' </summary>
  Private Function GeneraParametriGlobaliDefaultRelazione() As PrmParametri
    Dim car As PrmParCartella
    Dim prm As New PrmParametri("Opzioni IS PortaPalo - Relazione")
    Dim ramo As PrmParRamo = prm.AggiungiRamo("Compilazione della Relazione")

    car = ramo.AggiungiCartella("Immagini")
    car.AggiungiParBoolean(0, "Inserisci immagini in relazione.", True)
    ' The trailing numbers are the default, minimum and maximum, so 800 pixels is the default
    ' within 100 to 1600.
    car.AggiungiParIntegerConvalidaMinMax(0, "Massima dimensione in pixel di un'immagine.", UMis.Dimensione.Adimensionale, 800, 100, 1600)
    car.AggiungiParDoubleConvalidaMinMax(0, "Massima larghezza in cm di un'immagine.", UMis.Dimensione.Adimensionale, 16.5, 5.0, 16.5)
    car.AggiungiParDoubleConvalidaMinMax(1, "Massima altezza in cm di un'immagine.", UMis.Dimensione.Adimensionale, 10.0, 5.0, 24.0)
    car.AggiungiParIntegerConvalidaMinMax(1, "Altezza carattere per le didascalie.", UMis.Dimensione.Adimensionale, 8, 6, 24)
    car.AggiungiParString(0, "Nome del font da utilizzare per le didascalie.", "Times New Roman")

    car = ramo.AggiungiCartella("Paragrafi di Testo")
    car.AggiungiParIntegerConvalidaMinMax(2, "Altezza carattere per i paragrafi.", UMis.Dimensione.Adimensionale, 12, 6, 24)
    car.AggiungiParString(1, "Nome del font da utilizzare per i paragrafi.", "Times New Roman")

    car = ramo.AggiungiCartella("Tabelle")
    car.AggiungiParIntegerConvalidaMinMax(3, "Altezza carattere per le tabelle numeriche.", UMis.Dimensione.Adimensionale, 8, 6, 24)
    car.AggiungiParString(2, "Nome del font da utilizzare per le tabelle numeriche.", "Times New Roman")

    Return prm
  End Function

  ''' <summary>
  ''' Returns False only when there is no "fileinp" key, or when the temporary file names an unknown
  ''' procedure; in every other case it returns True so Main stops.
  ''' </summary>
  Private Function ProcessaRigaComando(ByVal dp As EstDatiProgramma) As Boolean
    Dim eer As IErrAscoltatore
    Dim nf As String
    Dim nomefile As String = String.Empty

    eer = New AppMsgMessageBox()
    If Not OmniaIS03.FunzioniBanali.EstraiStringaDaTesto(dp.DatiCmd, "fileinp", nomefile, "=") Then Return False

    ' The file name is resolved against the program directory, so fileinp is expected to be
    ' relative to it.
    nf = dp.DirProgra & Path.DirectorySeparatorChar & nomefile
    If Not File.Exists(nf) Then
      eer.Errore("Parametro filinp inesistente: " & nf & ".", Err.LivelloErrore.Errore)
      Return True
    End If

    ' Lower-casing the name makes this match case-insensitive.
    If nomefile.ToLower() = "jaldato_3d.tmp" Then
      Return ProcessaRigaComandoDol3d(dp, nf, eer)
    End If

    ' Any exception from opening the file or running the form is shown through the message-box
    ' listener, and the call still counts as handled.
    Try
      Dim db As New ProGeo.DBPortaPal()
      db.ApriFile(nf, dp)
      Application.EnableVisualStyles()
      Application.DoEvents()
      Dim fp As New PortaPaloForm()
      fp.ImpostaDB(db)
      Application.Run(fp)
      Return True
    Catch ex As Exception
      eer.Errore(ex.Message, Err.LivelloErrore.Errore)
      Return True
    End Try
  End Function

  Private Function ProcessaRigaComandoDol3d(ByVal dp As EstDatiProgramma, ByVal nf As String, ByVal eer As IErrAscoltatore) As Boolean
    Dim riga As String = String.Empty
    Dim valore As String = String.Empty
    Dim sottover As String = String.Empty
    ' An 11-element work buffer that RecordFileDati fills while it parses a record.
    Dim aiu(10) As Integer
    Dim sr As StreamReader

    Try
      sr = File.OpenText(nf)
    Catch ex As Exception
      eer.Errore(ex.Message, Err.LivelloErrore.Errore)
      Return True
    End Try

    riga = sr.ReadLine()
    If Not OmniaIS03.FunzioniBanali.VersioneFileDati(riga, valore, sottover) Then
      eer.Errore("Riga di intestazione non corretta.", Err.LivelloErrore.Errore)
      sr.Close()
      sr.Dispose()
      Return True
    End If

    riga = sr.ReadLine()
    If Not OmniaIS03.FunzioniBanali.RecordFileDati(riga, "CosaFare", valore, aiu) Then
      eer.Errore("Riga di selezione procedura mancante.", Err.LivelloErrore.Errore)
      sr.Close()
      sr.Dispose()
      Return True
    End If

    If String.Compare(valore, "PaloSingolo", True) = 0 Then
      Try
        Dim db As New ProGeo.DBPortaPal()
        ' The reader is closed before the form runs because the single-node import consumes
        ' everything it needs up front.
        Dim ok As Boolean = ImportaDaRigaComandoPaloSingolo(db, dp, sr, eer)
        sr.Close()
        sr.Dispose()
        ' If the import fails, no form is shown, but True is still returned so Main does not open
        ' an empty form.
        If ok Then
          Application.EnableVisualStyles()
          Application.DoEvents()
          Dim fp As New PortaPaloForm()
          fp.ImpostaDB(db)
          Application.Run(fp)
        End If
        Return True
      Catch ex As Exception
        eer.Errore(ex.Message, Err.LivelloErrore.Errore)
        sr.Close()
        sr.Dispose()
        Return True
      End Try
    ElseIf String.Compare(valore, "PaloMultiplo", True) = 0 Then
      Try
        Application.EnableVisualStyles()
        Application.DoEvents()
        Dim frm As FrmMsgEsecuzioneBgt
        ' The reader stays open until the message window closes, because the import reads the node
        ' lines from it only when the window starts it.
        Dim imp As New ImportaDaRigaComandoPaloMultiplo(g_dp, sr)
        frm = New FrmMsgEsecuzioneBgt()
        ' Manual closing keeps the window open so the user can read the results.
        frm.MsgOpzioniChiusura = FrmMsgEsecuzioneBgt.OpzioniChiusura.Manuale
        frm.MsgFunzioneAvvio = AddressOf imp.FunzioneAvvio
        frm.MsgMostraMessaggi = True
        frm.TopMost = True
        frm.BringToFront()
        Application.Run(frm)
        sr.Close()
        sr.Dispose()
        Return True
      Catch ex As Exception
        eer.Errore(ex.Message, Err.LivelloErrore.Errore)
        sr.Close()
        sr.Dispose()
        Return True
      End Try
    Else
      ' An unknown selector returns False, so Main goes on and opens the empty form.
      sr.Close()
      sr.Dispose()
      Return False
    End If
  End Function

  Private Function ImportaDaRigaComandoPaloSingolo(ByVal db As ProGeo.DBPortaPal, ByVal dp As EstDatiProgramma, ByVal sr As StreamReader, ByVal eer As IErrAscoltatore) As Boolean
    ' In demo mode the import is refused before the file is read any further.
    If dp.DemoAttiva Then
      eer.Errore("Operazione non eseguibile in modalità DEMO.", Err.LivelloErrore.Errore)
      Return False
    End If

    Dim riga As String = String.Empty
    Dim valore As String = String.Empty
    Dim aiu(10) As Integer
    Dim nodo As Integer
    Dim ok As Boolean

    riga = sr.ReadLine()
    ' The node stays -1 when the third line is not a "nomenodo_nod" record or its value is not an
    ' integer; that value is still passed to the import.
    nodo = -1
    If OmniaIS03.FunzioniBanali.RecordFileDati(riga, "nomenodo_nod", valore, aiu) Then
      If Not Integer.TryParse(valore, nodo) Then nodo = -1
    End If

    ok = db.ImportaDaDolmenNodo(nodo, True, True, True, False, dp, eer)
    ' On success, and only if the import yielded a description file name, the program's current
    ' file name is set to a new name derived from it.
    If ok AndAlso Not String.IsNullOrEmpty(db.Dati.OriDwDescFile()) Then
      dp.NomeFile = dp.NomeNuovoFile(db.Dati.OriDwDescFile())
    End If
    Return ok
  End Function

  ''' <summary>
  ''' Holds the descriptor and the open reader so that FunzioneAvvio can be passed as a
  ''' parameterless delegate to the message window.
  ''' </summary>
  Friend Class ImportaDaRigaComandoPaloMultiplo
    Private m_dp As EstDatiProgramma
    Private m_sr As StreamReader

    Friend Sub New(ByVal dp As EstDatiProgramma, ByVal sr As StreamReader)
      m_dp = dp
      m_sr = sr
    End Sub

    Friend Sub FunzioneAvvio(ByVal ies As IMsgEsecuzione)
      Dim riga As String = String.Empty
      Dim valore As String = String.Empty
      Dim aiu(10) As Integer
      Dim nodi As List(Of Integer)
      Dim numnodi As Integer

      ' The third line is consumed as the node-count record; the node list below is built from
      ' every remaining line.
      riga = m_sr.ReadLine()
      numnodi = 0
      If OmniaIS03.FunzioniBanali.RecordFileDati(riga, "numero_nodi", valore, aiu) Then
        If Not Integer.TryParse(valore, numnodi) Then numnodi = -1
      End If

      nodi = New List(Of Integer)()
      ' The loop reads to the end of the stream; it skips lines that are not node records or have
      ' non-integer values.
      Do While m_sr.Peek() <> -1
        riga = m_sr.ReadLine()
        If OmniaIS03.FunzioniBanali.RecordFileDati(riga, "nomenodo_nod", valore, aiu) Then
          Dim nodo As Integer = 0
          If Integer.TryParse(valore, nodo) Then nodi.Add(nodo)
        End If
      Loop

      If nodi.Count <= 0 Then
        ies.ErrAscoltatore.Errore("Non sono stati selezionati nodi.", Err.LivelloErrore.Errore)
        Exit Sub
      End If

      ies.MsgAscoltatore.Messaggio("*** AVVIO PROCEDURA ***", Msg.TipoMessaggio.Informazione)
      If m_dp.DemoAttiva Then
        ies.MsgAscoltatore.Messaggio("Operazione non eseguibile in modalità DEMO.", Msg.TipoMessaggio.Errore)
      Else
        Dim db As ProGeo.DBPortaPal
        Dim nonver As Integer
        Dim ver As Integer = 0
        nonver = 0
        ies.MsgAscoltatore.Messaggio("Generazione file per ""Esplora Progetto""", Msg.TipoMessaggio.Informazione)
        ' A single DBPortaPal instance is reused for every node in turn.
        db = New ProGeo.DBPortaPal()
        For i As Integer = 0 To nodi.Count - 1
          ies.MsgAscoltatore.Messaggio("  Importazione dati", Msg.TipoMessaggio.Informazione)
          db.ImportaDaDolmenNodo(nodi(i), True, True, True, False, m_dp, ies.ErrAscoltatore)
          ies.MsgAscoltatore.Messaggio("  Generazione file " & db.Dati.OriDwDescFile(), Msg.TipoMessaggio.Informazione)
          ' For example, with three nodes of which one fails verification, the summary reads "File
          ' verificati: 2 - File NON verificati: 1".
          If Not db.TuttoVerificato() Then
            ies.MsgAscoltatore.Messaggio("Verifica NON SUPERATA", Msg.TipoMessaggio.Avviso)
            nonver += 1
          Else
            ver += 1
          End If
          ' The files are saved whether or not verification passed.
          db.SalvaTutto(m_dp, "fondaz", Nothing, Nothing)
        Next
        ' The summary is shown as a warning if any node failed verification, and as information
        ' otherwise.
        If nonver > 0 Then
          ies.MsgAscoltatore.Messaggio(String.Format("File verificati: {0} - File NON verificati: {1}", ver, nonver), Msg.TipoMessaggio.Avviso)
        Else
          ies.MsgAscoltatore.Messaggio(String.Format("File verificati: {0} - File NON verificati: {1}", ver, nonver), Msg.TipoMessaggio.Informazione)
        End If
      End If
      ies.MsgAscoltatore.Messaggio("*** PROCEDURA CONCLUSA ***", Msg.TipoMessaggio.Informazione)
    End Sub
  End Class

  ''' <summary>
  ''' Wraps a zero-based case index, where a negative value means all cases.
  ''' </summary>
  Friend Class IndiciCaso
    Private m_icas As Integer

    Friend Sub New()
      ' Defaults to -1, which displays as "Tutti".
      Me.New(-1)
    End Sub

    Friend Sub New(ByVal icas As Integer)
      m_icas = icas
    End Sub

    Friend Property Caso() As Integer
      Get
        Return m_icas
      End Get
      Set(ByVal value As Integer)
        m_icas = value
      End Set
    End Property

    Public Overrides Function ToString() As String
      If m_icas < 0 Then Return "Tutti"
      ' The displayed number is one-based, so index 0 shows as "Caso 1".
      Return String.Format("Caso {0}", m_icas + 1)
    End Function

    ''' <summary>
    ''' Two instances are equal when their indices match.
    ''' </summary>
    Public Overrides Function Equals(ByVal obj As Object) As Boolean
      If obj Is Nothing Then Return False
      If Not TypeOf obj Is IndiciCaso Then Return False
      Dim ic As IndiciCaso = CType(obj, IndiciCaso)
      If m_icas <> ic.m_icas Then Return False
      Return True
    End Function
  End Class

End Module
