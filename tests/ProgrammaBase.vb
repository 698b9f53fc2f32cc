Imports System.IO
Imports System.Reflection
Imports OmniaIS
Imports OmniaIS.Est

''' <summary>
''' What the tests of every program share: opens the program's window (TForm) as its start does,
''' with the global parameters of no earlier test and a temporary folder of its own, and gives the
''' tests its file (TDb), a user's edits, clicks and typing, the report, and the closing.
''' </summary>
Public MustInherit Class ProgrammaBase(Of TForm As {Form, New}, TDb)
    Implements IDisposable

    Private Const Campi As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance

    Protected f As TForm
    Protected ReadOnly cartella As String
    Private ReadOnly programma As Type
    Private ReadOnly avviaDati As Func(Of LivelloProtezione, EstDatiProgramma)
    Private ReadOnly lavoro As Boolean
    Private ReadOnly campoDb As String

    ''' <summary>
    ''' programma is the start module, named as the program ("IS " &amp; its name) and holding
    ''' g_dp; dati its starter in Programmi; lavoro sets the temporary folder as the working
    ''' folder; campoDb names the window's field that holds the file.
    ''' </summary>
    Protected Sub New(programma As Type, dati As Func(Of LivelloProtezione, EstDatiProgramma), Optional lavoro As Boolean = False, Optional campoDb As String = "m_db")
        Me.programma = programma
        Me.avviaDati = dati
        Me.lavoro = lavoro
        Me.campoDb = campoDb
        cartella = Path.Combine(Path.GetTempPath(), programma.Name.ToLowerInvariant() & "_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(cartella)
        Dim parametri As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "OmniaIS", "IS " & programma.Name)
        If Directory.Exists(parametri) Then Directory.Delete(parametri, True)
    End Sub

    Protected Function Avvia(Optional livello As LivelloProtezione = LivelloProtezione.Nessuna) As EstDatiProgramma
        Dim dp As EstDatiProgramma = avviaDati(livello)
        If lavoro Then dp.DirLavoro = cartella
        Return dp
    End Function

    ''' <summary>
    ''' Runs the program's command line (dp.DatiCmd) as its start does.
    ''' </summary>
    Protected Function RigaDiComando(dp As EstDatiProgramma) As Boolean
        Return CBool(Chiama(programma, "ProcessaRigaComando", dp))
    End Function

    ''' <summary>
    ''' Saves a file of the program in its folder with salva, starts the program on it as
    ''' fileinp= at start does, gives the window to finestra and closes it answering No; the
    ''' file's name.
    ''' </summary>
    Protected Function AvviaFile(dp As EstDatiProgramma, estensione As String, salva As Action(Of String), finestra As Action(Of TForm)) As String
        Dim nome As String = "riga_" & Guid.NewGuid().ToString("N").Substring(0, 6) & "." & estensione
        Dim fn As String = Path.Combine(dp.DirProgra, nome)
        salva(fn)
        dp.DatiCmd = "fileinp=" & nome
        Try
            AvviaProgramma(Of TForm)(Sub() Assert.True(RigaDiComando(dp)), finestra, Premi("No"))
        Finally
            File.Delete(fn)
        End Try
        Return nome
    End Function

    Protected Function Apri(Optional livello As LivelloProtezione = LivelloProtezione.Nessuna) As TForm
        Avvia(livello)
        f = New TForm
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>
    ''' A Friend or Private member of the window: a field, or the property that a WithEvents
    ''' field becomes; Nothing when the window has none of that name.
    ''' </summary>
    Private Function Membro(nome As String) As Object
        Dim p As PropertyInfo = GetType(TForm).GetProperty(nome, Campi)
        If p IsNot Nothing Then Return p.GetValue(f)
        Dim c As FieldInfo = GetType(TForm).GetField(nome, Campi)
        Return If(c Is Nothing, Nothing, c.GetValue(f))
    End Function

    ''' <summary>
    ''' The file of the model, which only the window holds.
    ''' </summary>
    Protected Function Db() As TDb
        Return CType(Membro(campoDb), TDb)
    End Function

    ''' <summary>
    ''' The window's drawing.
    ''' </summary>
    Private Function Cad() As CtrMiniCad
        Return CType(Membro("c_cad"), CtrMiniCad)
    End Function

    ''' <summary>
    ''' Types a value in a number box and confirms it.
    ''' </summary>
    Protected Shared Sub Scrivi(c As CtrNumero, testo As String)
        c.Casella.Text = testo
        c.Conferma()
    End Sub

    ''' <summary>
    ''' Types a value in a cell of a grid and confirms it.
    ''' </summary>
    Protected Shared Sub Scrivi(c As CtrGriStringhe, r As Integer, k As Integer, testo As String)
        Dim g As DataGridView = c.Griglia
        g.CurrentCell = g(k, r)
        g.BeginEdit(True)
        g.EditingControl.Text = testo
        g.EndEdit()
    End Sub

    ''' <summary>
    ''' Pastes a table (rows of cells separated by tabs) on the whole grid.
    ''' </summary>
    Protected Shared Sub Incolla(c As CtrGriStringhe, ParamArray righe As String())
        Clipboard.SetText(String.Join(vbCrLf, righe))
        c.Griglia.SelectAll()
        c.Incolla()
    End Sub

    ''' <summary>
    ''' Pastes one row that the program refuses with a single message box, and clicks its OK.
    ''' </summary>
    Protected Shared Sub IncollaRifiutato(c As CtrGriStringhe, riga As String)
        Dim titoli As New List(Of String)
        Rispondi(Annota(titoli))
        Incolla(c, riga)
        Assert.Single(titoli)
    End Sub

    ''' <summary>
    ''' Raises a control's own input event, as the user's mouse or keyboard does.
    ''' </summary>
    Protected Shared Sub Evento(c As Object, nome As String, e As EventArgs)
        c.GetType().GetMethod(nome, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {e.GetType()}, Nothing).Invoke(c, {e})
    End Sub

    ''' <summary>
    ''' Clicks (twice when doppio) a cell of a grid.
    ''' </summary>
    Protected Shared Sub Clic(c As CtrGriStringhe, r As Integer, k As Integer, Optional doppio As Boolean = False)
        Evento(c.Griglia, If(doppio, "OnCellDoubleClick", "OnCellClick"), New DataGridViewCellEventArgs(k, r))
    End Sub

    ''' <summary>
    ''' Clicks a button or a box of the panels, after showing its tabs as the user does.
    ''' </summary>
    Protected Shared Sub Clic(b As Control)
        Dim p As Control = b.Parent
        Do Until p Is Nothing
            If TypeOf p Is TabPage Then CType(p.Parent, TabControl).SelectedTab = CType(p, TabPage)
            p = p.Parent
        Loop
        If TypeOf b Is Button Then CType(b, Button).PerformClick() Else CType(b, CheckBox).Checked = Not CType(b, CheckBox).Checked
    End Sub

    ''' <summary>
    ''' Shows a tab, as a click on it does.
    ''' </summary>
    Protected Shared Sub Scheda(p As TabPage)
        Dim t As TabControl = CType(p.Parent, TabControl)
        t.SelectedTab = p
        Evento(t, "OnClick", EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Moves the mouse over the drawing to the pixel of a world point, and clicks there when asked.
    ''' </summary>
    Protected Sub Mouse(x As Double, y As Double, Optional clic As Boolean = True)
        Dim c As CtrMiniCad = Cad()
        Dim p As PointF = c.ASchermo(New G2dPunto(x, y))
        Dim e As New MouseEventArgs(MouseButtons.Left, 1, CInt(p.X), CInt(p.Y), 0)
        Evento(c, "OnMouseMove", e)
        If clic Then Evento(c, "OnMouseClick", e)
    End Sub

    ''' <summary>
    ''' Types a text in the command prompt and presses Enter.
    ''' </summary>
    Protected Sub Digita(testo As String)
        Dim t As ToolStripTextBox = CType(Membro("c_tool_inp_txt"), ToolStripTextBox)
        t.Text = testo
        Evento(t.TextBox, "OnKeyDown", New KeyEventArgs(Keys.Enter))
    End Sub

    ''' <summary>
    ''' Tells the window that its last state was prima, and resizes it: with no window manager
    ''' under Xvfb, Mono keeps every window in the state it has.
    ''' </summary>
    Protected Sub StatoPrecedente(prima As FormWindowState)
        GetType(TForm).GetField("m_wsold", Campi).SetValue(f, prima)
        Evento(f, "OnResize", EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' The texts that the drawing shows.
    ''' </summary>
    Protected Function Testi() As List(Of String)
        Dim campo As FieldInfo = GetType(CadTesto).GetField("m_testo", Campi)
        Return Cad().CadLivelli.Livello("Disegno").Entita.OfType(Of CadTesto)().Select(Function(t) CStr(campo.GetValue(t))).ToList()
    End Function

    Protected Function NuovoFile(estensione As String) As String
        Return Path.Combine(cartella, "prova" & Guid.NewGuid().ToString("N").Substring(0, 6) & "." & estensione)
    End Function

    ''' <summary>
    ''' The report that "Crea relazione" writes.
    ''' </summary>
    Protected Overridable Function Relazione() As String
        Dim fn As String = NuovoFile("htm")
        Rispondi(ScegliFile(fn))
        CType(Membro("c_menu_file_crearel"), ToolStripMenuItem).PerformClick()
        Return File.ReadAllText(fn)
    End Function

    ''' <summary>
    ''' Writes DolmenWin's exchange file in the working folder, blanks turned into tabs.
    ''' </summary>
    Protected Sub Struttura(ParamArray righe As String())
        File.WriteAllLines(Path.Combine(cartella, "struttur.str"), righe.Select(Function(r) r.Replace(" ", vbTab)))
    End Sub

    ''' <summary>
    ''' Closes the window, answering No when it asks to save.
    ''' </summary>
    Protected Sub Chiudi()
        If f IsNot Nothing AndAlso Not f.IsDisposed Then
            Dim dp As EstDatiProgramma = CType(programma.GetField("g_dp", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing), EstDatiProgramma)
            If Not dp.DemoAttiva Then Rispondi(Premi("No"))
            f.Close()
            ' Mono's context menu leaves its items to the finalizer, which would then reach the
            ' display after the run has closed it.
            For Each v As ToolStripItem In CType(Membro("c_cmcad"), ContextMenuStrip).Items.Cast(Of ToolStripItem)().ToList()
                v.Dispose()
            Next
            f.Dispose()
        End If
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Chiudi()
        Directory.Delete(cartella, True)
    End Sub

End Class
