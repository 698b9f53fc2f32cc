Imports System.Globalization
Imports System.IO
Imports System.Net
Imports System.Reflection
Imports System.Text.RegularExpressions
Imports ISSpintaMuro
Imports OmniaIS
Imports OmniaIS.Est
Imports OmniaIS.ProGeo

''' <summary>
''' Opens the window of IS SpintaMuro as its start does, with the global parameters of no earlier
''' test, and gives the tests its model, a user's edits and the report.
''' </summary>
Public MustInherit Class SpintaMuroBase
    Implements IDisposable

    Protected f As SpintaMuroForm
    Protected ReadOnly cartella As String = Path.Combine(Path.GetTempPath(), "spintamuro_" & Guid.NewGuid().ToString("N"))

    Protected Sub New()
        Directory.CreateDirectory(cartella)
        Dim parametri As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "OmniaIS", "IS SpintaMuro")
        If Directory.Exists(parametri) Then Directory.Delete(parametri, True)
    End Sub

    Protected Function Apri(Optional livello As LivelloProtezione = LivelloProtezione.Nessuna) As SpintaMuroForm
        DatiSpintaMuro(livello)
        f = New SpintaMuroForm
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    Protected Function Dati() As DatiSpintaMuro
        Return CType(GetType(SpintaMuroForm).GetField("m_db", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), DBSpintaMuro).Modello.Dati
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

    Protected Function NuovoFile(estensione As String) As String
        Return Path.Combine(cartella, "prova" & Guid.NewGuid().ToString("N").Substring(0, 6) & "." & estensione)
    End Function

    ''' <summary>
    ''' The text of the report that "Crea relazione" writes, with its tags.
    ''' </summary>
    Protected Function Relazione() As String
        Dim fn As String = NuovoFile("htm")
        Rispondi(ScegliFile(fn))
        f.c_menu_file_crearel.PerformClick()
        Return WebUtility.HtmlDecode(File.ReadAllText(fn))
    End Function

    ''' <summary>
    ''' The number that follows testo in the report.
    ''' </summary>
    Protected Shared Function Numero(html As String, testo As String) As Double
        Dim m As Match = Regex.Match(html, Regex.Escape(testo) & "([-0-9.,]+)")
        Assert.True(m.Success, testo)
        Return Double.Parse(m.Groups(1).Value.TrimEnd("."c), CultureInfo.CurrentCulture)
    End Function

    ''' <summary>
    ''' The first cell after the cell that holds testo in a table of the report.
    ''' </summary>
    Protected Shared Function Cella(html As String, testo As String, Optional dopo As Integer = 1) As Double
        Dim m As Match = Regex.Match(html, "<td>" & Regex.Escape(testo) & "</td>(?:<td>[^<]*</td>){" & (dopo - 1) & "}<td>([^<]*)</td>")
        Assert.True(m.Success, testo)
        Return Double.Parse(m.Groups(1).Value, CultureInfo.CurrentCulture)
    End Function

    ''' <summary>
    ''' The case worked out by hand: a vertical wall 4 m high and 2 m wide with no footing, of
    ''' 24 kN/m³, on one dry layer of 18 kN/m³ and φ = 30°, level backfill, no friction on the
    ''' wall, nothing in front, base friction δ = φ.
    ''' </summary>
    Protected Sub MuroDiProva()
        Scrivi(f.c_mur_binf, "2")
        Scrivi(f.c_mur_hs, "0")
        Scrivi(f.c_mur_sm, "0")
        Scrivi(f.c_mur_sv, "0")
        Scrivi(f.c_mur_g, "24")
        Scrivi(f.c_d, "0")
        Scrivi(f.c_tef_hv, "0")
    End Sub

    ''' <summary>
    ''' Closes the window, answering No when it asks to save.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If f IsNot Nothing AndAlso Not f.IsDisposed Then
            If Not SpintaMuro.g_dp.DemoAttiva Then Rispondi(Premi("No"))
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
