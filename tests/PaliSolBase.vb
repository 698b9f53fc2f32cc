Imports System.IO
Imports System.Reflection
Imports ISPaliSol
Imports OmniaIS
Imports OmniaIS.Est
Imports OmniaIS.ProGeo

''' <summary>
''' Opens the window of IS PaliSol as its start does, with the global parameters of no earlier
''' test, and gives the tests its model and a user's edits, clicks and typing. The default model
''' has four equal piles at (±1.5, ±1.5), heads at z = 0, and one load condition.
''' </summary>
Public MustInherit Class PaliSolBase
    Implements IDisposable

    Protected f As PaliSolForm
    Protected ReadOnly cartella As String = Path.Combine(Path.GetTempPath(), "palisol_" & Guid.NewGuid().ToString("N"))

    Protected Sub New()
        Directory.CreateDirectory(cartella)
        Dim parametri As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "OmniaIS", "IS PaliSol")
        If Directory.Exists(parametri) Then Directory.Delete(parametri, True)
    End Sub

    Protected Function Apri(Optional livello As LivelloProtezione = LivelloProtezione.Nessuna) As PaliSolForm
        DatiPaliSol(livello)
        f = New PaliSolForm
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    Protected Function Modello() As ModPaliSol
        Dim db = CType(GetType(PaliSolForm).GetField("m_db", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), DBPaliSol)
        Return db.Modello
    End Function

    Protected Function Dati() As OmniaIS.ProGeo.DatiPaliSol
        Return Modello().Dati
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
    ''' Raises a control's own input event, as the user's mouse or keyboard does.
    ''' </summary>
    Protected Shared Sub Evento(c As Object, nome As String, e As EventArgs)
        c.GetType().GetMethod(nome, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {e.GetType()}, Nothing).Invoke(c, {e})
    End Sub

    ''' <summary>
    ''' Moves the mouse over the drawing to the pixel of a world point, and clicks there when asked.
    ''' </summary>
    Protected Sub Mouse(x As Double, y As Double, Optional clic As Boolean = True)
        Dim p As PointF = f.c_cad.ASchermo(New G2dPunto(x, y))
        Dim e As New MouseEventArgs(MouseButtons.Left, 1, CInt(p.X), CInt(p.Y), 0)
        Evento(f.c_cad, "OnMouseMove", e)
        If clic Then Evento(f.c_cad, "OnMouseClick", e)
    End Sub

    ''' <summary>
    ''' Types a text in the command prompt and presses Enter.
    ''' </summary>
    Protected Sub Digita(testo As String)
        f.c_tool_inp_txt.Text = testo
        Evento(f.c_tool_inp_txt.TextBox, "OnKeyDown", New KeyEventArgs(Keys.Enter))
    End Sub

    Protected Function NuovoFile(estensione As String) As String
        Return Path.Combine(cartella, "prova" & Guid.NewGuid().ToString("N").Substring(0, 6) & "." & estensione)
    End Function

    ''' <summary>
    ''' The report that "Crea relazione" writes.
    ''' </summary>
    Protected Function Relazione() As String
        Dim fn As String = NuovoFile("htm")
        Rispondi(ScegliFile(fn))
        f.c_menu_file_crearel.PerformClick()
        Return File.ReadAllText(fn)
    End Function

    ''' <summary>
    ''' Closes the window, answering No when it asks to save.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If f IsNot Nothing AndAlso Not f.IsDisposed Then
            If Not PaliSol.g_dp.DemoAttiva Then Rispondi(Premi("No"))
            f.Close()
            ' Mono's context menu leaves its items to the finalizer, which would then reach the
            ' display after the run has closed it.
            For Each v As ToolStripItem In f.c_cmcad.Items.Cast(Of ToolStripItem)().ToList()
                v.Dispose()
            Next
            f.Dispose()
        End If
        Directory.Delete(cartella, True)
    End Sub

End Class
