' Stand-in for the missing OmniaIS library, written from the way this project calls it.

Imports System.IO
Imports OmniaIS.Est
Imports OmniaIS03.Chiave

Namespace OmniaIS

    ''' <summary>
    ''' The data of a running program: its title and file type, its protection, its global
    ''' parameters and the name of the file it works on, with the services that ask the user for
    ''' files and save them.
    ''' </summary>
    Partial Public Class EstDatiProgramma

        Private Shared s_corrente As EstDatiProgramma

        Private ReadOnly m_livello As LivelloProtezione
        Private ReadOnly m_titolo As String
        Private ReadOnly m_prefisso As String
        Private ReadOnly m_estensione As String
        Private ReadOnly m_sottotitolo As String
        Private ReadOnly m_release As String
        Private ReadOnly m_versione As String
        Private ReadOnly m_moduli As IndiceModulo()
        Private ReadOnly m_dirparametri As String
        Private ReadOnly m_categorie As New List(Of String)
        Private ReadOnly m_parglo As New List(Of PrmParametri)
        Private m_demo As Boolean

        ''' <summary>
        ''' dirDati is the folder that keeps the global parameters between runs, the user's
        ''' application data when empty. Each generator builds the defaults of the categories
        ''' listed after it, and ParGlo numbers the categories of both lists in order.
        ''' </summary>
        Public Sub New(ByVal dirDati As String, ByVal livello As LivelloProtezione, ByVal titolo As String, ByVal prefisso As String, ByVal estensione As String,
                       ByVal sottotitolo As String, ByVal release As String, ByVal moduli As IndiceModulo(), ByVal versione As String,
                       ByVal genera As App.GeneraParametriDefault, ByVal categorie As String(),
                       ByVal genera2 As App.GeneraParametriDefault, ByVal categorie2 As String())
            m_livello = livello
            m_titolo = titolo
            m_prefisso = prefisso
            m_estensione = estensione
            m_sottotitolo = sottotitolo
            m_release = release
            m_versione = versione
            m_moduli = moduli
            m_dirparametri = If(dirDati <> "", dirDati, Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "OmniaIS", titolo))
            AggiungiCategorie(genera, categorie)
            AggiungiCategorie(genera2, categorie2)
            VerificaChiave()
            DatiCmd = String.Join(" ", Environment.GetCommandLineArgs().Skip(1).Select(Function(a) If(a.Contains(" "), """" & a & """", a)))
            DirProgra = AppDomain.CurrentDomain.BaseDirectory.TrimEnd(Path.DirectorySeparatorChar)
            s_corrente = Me
        End Sub

        Private Sub AggiungiCategorie(ByVal genera As App.GeneraParametriDefault, ByVal categorie As String())
            If genera Is Nothing OrElse categorie Is Nothing Then Return
            For Each c In categorie
                Dim p As PrmParametri = genera(c)
                p.Leggi(FileParametri(c))
                m_categorie.Add(c)
                m_parglo.Add(p)
            Next
        End Sub

        Private Sub VerificaChiave()
            m_demo = m_livello <> LivelloProtezione.Nessuna AndAlso Not OmniaIS03.Chiave.Trovata(m_moduli)
        End Sub

        ''' <summary>
        ''' The program created last, whose parameters the dialogs with no arguments edit.
        ''' </summary>
        Friend Shared ReadOnly Property Corrente As EstDatiProgramma
            Get
                Return s_corrente
            End Get
        End Property

        ''' <summary>
        ''' The check at start. Without the key that the protection level asks for, the program
        ''' runs in DEMO; it is never refused.
        ''' </summary>
        Public Function AvvioProgramma() As Boolean
            VerificaChiave()
            Return True
        End Function

        Public ReadOnly Property DemoAttiva As Boolean
            Get
                Return m_demo
            End Get
        End Property

        Public ReadOnly Property TitoloProg As String
            Get
                Return m_titolo
            End Get
        End Property

        ''' <summary>
        ''' The text after the program's name on its command line, such as fileinp=dati.cde.
        ''' </summary>
        Public Property DatiCmd As String

        ''' <summary>
        ''' The folder of the program, with no separator at the end.
        ''' </summary>
        Public ReadOnly Property DirProgra As String

        ''' <summary>
        ''' The working folder, where DolmenWin's exchange file stands: the current folder at start.
        ''' </summary>
        Public Property DirLavoro As String = Environment.CurrentDirectory

        Public Property UnitaMisura As New UMisConvenzioni

        ''' <summary>
        ''' True when the data differ from the file; the Prog functions ask to save them.
        ''' </summary>
        Public Property DatiModificati As Boolean

        ''' <summary>
        ''' The file the program works on, empty for a new one.
        ''' </summary>
        Public Property NomeFile As String = String.Empty

        Public ReadOnly Property ParGlo(ByVal i As Integer) As PrmParametri
            Get
                Return m_parglo(i)
            End Get
        End Property

        ''' <summary>
        ''' The category whose parameters are named nome, or Nothing.
        ''' </summary>
        Friend Function ParGloDi(ByVal nome As String) As PrmParametri
            Return m_parglo.FirstOrDefault(Function(p) p.Nome = nome)
        End Function

        Private Function FileParametri(ByVal categoria As String) As String
            Return Path.Combine(m_dirparametri, categoria & ".xml")
        End Function

        ''' <summary>
        ''' A file of the program in the working folder, named after descrizione.
        ''' </summary>
        Public Function NomeNuovoFile(ByVal descrizione As String) As String
            Dim nome As String = String.Concat(descrizione.Select(Function(c) If(Path.GetInvalidFileNameChars().Contains(c), "_"c, c)))
            Return Path.Combine(DirLavoro, nome & "." & m_estensione)
        End Function

        ''' <summary>
        ''' The caption of the main window: title, file and DEMO when it holds.
        ''' </summary>
        Public Function IntestazioneProgramma() As String
            Dim s As String = m_titolo
            If m_sottotitolo <> "" Then s &= " " & m_sottotitolo
            s &= " - " & If(NomeFile = "", "Nuovo file", Path.GetFileName(NomeFile))
            If m_demo Then s &= " - DEMO"
            Return s
        End Function

#Region "File"

        Private Function FiltroFile() As String
            Return String.Format("File {0} (*.{1})|*.{1}", m_titolo, m_estensione)
        End Function

        ''' <summary>
        ''' When the data are modified, asks whether to save them and saves on Yes. False when the
        ''' save asked for did not happen.
        ''' </summary>
        Private Function ChiediSalvataggio(ByVal dlg As SaveFileDialog, ByVal salva As Deleg.SubStr) As Boolean
            If Not DatiModificati Then Return True
            If MessageBox.Show("Salvare le modifiche al file corrente?", m_titolo, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                Return ProgSalvaFile(dlg, salva, True)
            End If
            Return True
        End Function

        ''' <summary>
        ''' Starts a new file, after asking to save the current one when chiedi is True. azzera
        ''' forgets the current file name. The caller then builds the new model. False, with
        ''' nothing changed, when the save asked for did not happen.
        ''' </summary>
        Public Function ProgNuovoFile(ByVal dlg As SaveFileDialog, ByVal salva As Deleg.SubStr, ByVal chiedi As Boolean, ByVal azzera As Boolean) As Boolean
            If chiedi AndAlso Not ChiediSalvataggio(dlg, salva) Then Return False
            If azzera Then NomeFile = String.Empty
            DatiModificati = False
            Return True
        End Function

        ''' <summary>
        ''' Asks to save the current file when chiedi is True, then for the file to open, which apri
        ''' loads. memorizza makes it the current file. False when no file was chosen, or when the
        ''' save asked for did not happen.
        ''' </summary>
        Public Function ProgApriFile(ByVal dlgApri As OpenFileDialog, ByVal dlgSalva As SaveFileDialog, ByVal apri As Deleg.SubStr, ByVal salva As Deleg.SubStr, ByVal chiedi As Boolean, ByVal memorizza As Boolean) As Boolean
            If chiedi AndAlso Not ChiediSalvataggio(dlgSalva, salva) Then Return False
            dlgApri.Filter = FiltroFile()
            dlgApri.DefaultExt = m_estensione
            dlgApri.FileName = String.Empty
            If dlgApri.ShowDialog() <> DialogResult.OK Then Return False
            apri(dlgApri.FileName)
            If memorizza Then NomeFile = dlgApri.FileName
            DatiModificati = False
            Return True
        End Function

        ''' <summary>
        ''' Saves to the current file, or asks for a name when there is none. False when no file was
        ''' written.
        ''' </summary>
        Public Function ProgSalvaFile(ByVal dlg As SaveFileDialog, ByVal salva As Deleg.SubStr, ByVal memorizza As Boolean) As Boolean
            If NomeFile = "" Then Return ProgSalvaFileConNome(dlg, salva, memorizza)
            salva(NomeFile)
            DatiModificati = False
            Return True
        End Function

        ''' <summary>
        ''' Asks for a file name and saves to it; memorizza makes it the current file.
        ''' </summary>
        Public Function ProgSalvaFileConNome(ByVal dlg As SaveFileDialog, ByVal salva As Deleg.SubStr, ByVal memorizza As Boolean) As Boolean
            dlg.Filter = FiltroFile()
            dlg.DefaultExt = m_estensione
            dlg.FileName = Path.GetFileName(NomeFile)
            If dlg.ShowDialog() <> DialogResult.OK Then Return False
            salva(dlg.FileName)
            If memorizza Then NomeFile = dlg.FileName
            DatiModificati = False
            Return True
        End Function

        ''' <summary>
        ''' Before the program closes: when chiedi is True and the data are modified, asks Yes, No
        ''' or Cancel. True means that the program must not close: Cancel, or a save that did not
        ''' happen.
        ''' </summary>
        Public Function ProgEsciFile(ByVal dlg As SaveFileDialog, ByVal salva As Deleg.SubStr, ByVal chiedi As Boolean, ByVal memorizza As Boolean) As Boolean
            If Not chiedi OrElse Not DatiModificati Then Return False
            Select Case MessageBox.Show("Salvare le modifiche al file corrente prima di uscire?", m_titolo, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                Case DialogResult.Yes : Return Not ProgSalvaFile(dlg, salva, memorizza)
                Case DialogResult.No : Return False
                Case Else : Return True
            End Select
        End Function

        ''' <summary>
        ''' Builds the report and writes it as an HTML file: to nome when chiedi is False, else to
        ''' the file the user picks, proposing nome or, when usaFile is True and nome is empty, the
        ''' current file's name.
        ''' </summary>
        Public Function ProgSalvaRelazione(ByVal dlg As SaveFileDialog, ByVal genera As Rel.GeneraRelazione, ByVal chiedi As Boolean, ByVal usaFile As Boolean, ByVal nome As String) As Boolean
            If nome = "" AndAlso usaFile AndAlso NomeFile <> "" Then nome = Path.ChangeExtension(NomeFile, "htm")
            If chiedi Then
                dlg.Filter = "Relazione HTML (*.htm)|*.htm"
                dlg.DefaultExt = "htm"
                dlg.FileName = Path.GetFileName(nome)
                If dlg.ShowDialog() <> DialogResult.OK Then Return False
                nome = dlg.FileName
            End If
            genera().Salva(nome)
            Return True
        End Function

#End Region

#Region "Servizi"

        ''' <summary>
        ''' Opens the dialog of the global parameters of the categories named nome or nome_...
        ''' True when the user confirmed changes, which are then kept for the next runs.
        ''' </summary>
        Public Function ApriGestioneParametriGlobali(ByVal nome As String, ByVal owner As IWin32Window, ByVal msg As AppMsgMessageBox) As Boolean
            Dim indici As New List(Of Integer)
            For i As Integer = 0 To m_categorie.Count - 1
                If m_categorie(i) = nome OrElse m_categorie(i).StartsWith(nome & "_") Then indici.Add(i)
            Next
            If indici.Count = 0 Then
                msg.Errore("Nessuna categoria di parametri per " & nome & ".", Err.LivelloErrore.Errore)
                Return False
            End If
            Using dlg As New DlgParametri(Me, indici, "Opzioni " & m_titolo)
                Return dlg.ShowDialog(owner) = DialogResult.OK
            End Using
        End Function

        ''' <summary>
        ''' Writes the listed categories to their files, read again at the next run.
        ''' </summary>
        Friend Sub SalvaParametri(ByVal indici As List(Of Integer))
            For Each i In indici
                m_parglo(i).Salva(FileParametri(m_categorie(i)))
            Next
        End Sub

        ''' <summary>
        ''' Opens the manual, a PDF in the program's folder, with the system's viewer.
        ''' </summary>
        Public Sub ApriManualePDF(ByVal nome As String)
            Dim fn As String = Path.Combine(DirProgra, nome)
            If Not File.Exists(fn) Then
                MessageBox.Show("Manuale non trovato: " & fn, m_titolo, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            End If
            Process.Start(fn)
        End Sub

        ''' <summary>
        ''' Opens the manual named after the program's prefix and extension, such as
        ''' pg_sfd_manuale.pdf.
        ''' </summary>
        Public Sub ApriManualePDF()
            ApriManualePDF(m_prefisso & "_" & m_estensione & "_manuale.pdf")
        End Sub

        Public Sub ApriInformazioni(ByVal descrizione As String, ByVal owner As IWin32Window)
            Dim s As String = m_titolo & " - release " & m_release & ", versione " & m_versione & vbCrLf & vbCrLf & descrizione & vbCrLf & vbCrLf &
                If(m_demo, "Versione DEMO: chiave di protezione non trovata.", "Versione completa.")
            MessageBox.Show(owner, s, "Informazioni su " & m_titolo, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Sub

        ''' <summary>
        ''' Saves the current data, through the program's own save, to a file for the support team
        ''' and tells the user where it is, to send it by e-mail.
        ''' </summary>
        Public Sub ApriInvioEMailPerAssistenza(ByVal owner As IWin32Window, ByVal dlg As SaveFileDialog, ByVal salva As Deleg.SubStr)
            Dim fn As String = Path.Combine(Path.GetTempPath(), m_prefisso & "_assistenza." & m_estensione)
            salva(fn)
            MessageBox.Show(owner, "Il file per l'assistenza è stato salvato in:" & vbCrLf & fn & vbCrLf & "Allegarlo al messaggio per l'assistenza tecnica.",
                            m_titolo, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Sub

#End Region

    End Class

End Namespace
