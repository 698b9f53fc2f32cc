Imports System.IO
Imports System.Reflection
Imports ISCedoGran
Imports OmniaIS
Imports OmniaIS.Est
Imports OmniaIS.ProGeo

''' <summary>
''' Opens the window of IS CedoGran as its start does, with the global parameters of no earlier
''' test and a working folder of its own, and gives the tests its model and a user's edits.
''' </summary>
Public MustInherit Class CedoGranBase
    Implements IDisposable

    Protected f As CedoGranForm
    Protected ReadOnly cartella As String = Path.Combine(Path.GetTempPath(), "cedogran_" & Guid.NewGuid().ToString("N"))

    Protected Sub New()
        Directory.CreateDirectory(cartella)
        Dim parametri As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "OmniaIS", "IS CedoGran")
        If Directory.Exists(parametri) Then Directory.Delete(parametri, True)
    End Sub

    Protected Function Avvia(Optional livello As LivelloProtezione = LivelloProtezione.Nessuna) As EstDatiProgramma
        Dim dp As EstDatiProgramma = DatiCedoGran(livello)
        dp.DirLavoro = cartella
        Return dp
    End Function

    Protected Function Apri(Optional livello As LivelloProtezione = LivelloProtezione.Nessuna) As CedoGranForm
        Avvia(livello)
        f = New CedoGranForm
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    Protected Function Db() As DBCedoGran
        Return CType(GetType(CedoGranForm).GetField("m_db", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), DBCedoGran)
    End Function

    Protected Function Dati() As ModCedoGranDati
        Return Db().Modello.Dati
    End Function

    Protected Shared Sub Scrivi(c As CtrNumero, testo As String)
        c.Casella.Text = testo
        c.Conferma()
    End Sub

    Protected Shared Sub Scrivi(c As CtrGriStringhe, r As Integer, k As Integer, testo As String)
        Dim g As DataGridView = c.Griglia
        g.CurrentCell = g(k, r)
        g.BeginEdit(True)
        g.EditingControl.Text = testo
        g.EndEdit()
    End Sub

    ''' <summary>
    ''' Pastes a table (rows of cells separated by blanks, turned into tabs) on the whole grid.
    ''' </summary>
    Protected Shared Sub Incolla(c As CtrGriStringhe, ParamArray righe As String())
        Clipboard.SetText(String.Join(vbCrLf, righe.Select(Function(r) r.Replace(" ", vbTab))))
        c.Griglia.SelectAll()
        c.Incolla()
    End Sub

    ''' <summary>
    ''' Raises a control's own input event, as the user's mouse or keyboard does.
    ''' </summary>
    Protected Shared Sub Evento(c As Object, nome As String, e As EventArgs)
        c.GetType().GetMethod(nome, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {e.GetType()}, Nothing).Invoke(c, {e})
    End Sub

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

    Protected Function NuovoFile(estensione As String) As String
        Return Path.Combine(cartella, "prova" & Guid.NewGuid().ToString("N").Substring(0, 6) & "." & estensione)
    End Function

    ''' <summary>
    ''' The report that "Crea relazione" writes, decimal commas as points.
    ''' </summary>
    Protected Function Relazione() As String
        Dim fn As String = NuovoFile("htm")
        Rispondi(ScegliFile(fn))
        f.c_menu_file_crearel.PerformClick()
        Return File.ReadAllText(fn)
    End Function

    ''' <summary>
    ''' The immediate and long-term settlements in mm of a method under the first load, from the
    ''' report's table.
    ''' </summary>
    Protected Function Cedimenti(metodo As String) As Double()
        Dim m = Text.RegularExpressions.Regex.Match(Relazione(), "<td>" & Text.RegularExpressions.Regex.Escape(metodo) & "</td><td>[^<]*</td><td>([0-9.,]+)</td><td>([0-9.,]+)</td>")
        Return {Double.Parse(m.Groups(1).Value), Double.Parse(m.Groups(2).Value)}
    End Function

    ''' <summary>
    ''' Writes DolmenWin's exchange file in the working folder.
    ''' </summary>
    Protected Sub Struttura(ParamArray righe As String())
        File.WriteAllLines(Path.Combine(cartella, "struttur.str"), righe.Select(Function(r) r.Replace(" ", vbTab)))
    End Sub

    ''' <summary>
    ''' Closes the window, answering No when it asks to save.
    ''' </summary>
    Protected Sub Chiudi()
        If f IsNot Nothing AndAlso Not f.IsDisposed Then
            If Not CedoGran.g_dp.DemoAttiva Then Rispondi(Premi("No"))
            f.Close()
            For Each v As ToolStripItem In f.c_cmcad.Items.Cast(Of ToolStripItem)().ToList()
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
