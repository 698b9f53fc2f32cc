Imports System.IO
Imports System.Net
Imports System.Reflection
Imports ISGeoRel
Imports OmniaIS
Imports OmniaIS.Est
Imports OmniaIS.ProGeo

''' <summary>
''' Opens the window of IS GeoRel as its start does, with the global parameters and the archive
''' of no earlier test, and gives the tests its model and a user's edits.
''' </summary>
Public MustInherit Class GeoRelBase
    Implements IDisposable

    Protected f As GeoRelForm
    Protected ReadOnly cartella As String = Path.Combine(Path.GetTempPath(), "georel_" & Guid.NewGuid().ToString("N"))

    Protected Sub New()
        Directory.CreateDirectory(cartella)
        Dim parametri As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "OmniaIS", "IS GeoRel")
        If Directory.Exists(parametri) Then Directory.Delete(parametri, True)
    End Sub

    Protected Function Apri(Optional livello As LivelloProtezione = LivelloProtezione.Nessuna) As GeoRelForm
        DatiGeoRel(livello).DirLavoro = cartella
        f = New GeoRelForm
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    Protected Function Db() As DBCarTer
        Return CType(GetType(GeoRelForm).GetField("m_db", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), DBCarTer)
    End Function

    Protected Function Dati() As ModCarTerDati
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
    ''' Pastes a table (rows of cells separated by tabs) on the whole grid.
    ''' </summary>
    Protected Shared Sub Incolla(c As CtrGriStringhe, ParamArray righe As String())
        Clipboard.SetText(String.Join(vbCrLf, righe))
        c.Griglia.SelectAll()
        c.Incolla()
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
    ''' Clicks a button of the panels, after showing its tabs as the user does.
    ''' </summary>
    Protected Shared Sub Clic(b As Button)
        Dim p As Control = b.Parent
        Do Until p Is Nothing
            If TypeOf p Is TabPage Then CType(p.Parent, TabControl).SelectedTab = CType(p, TabPage)
            p = p.Parent
        Loop
        b.PerformClick()
    End Sub

    ''' <summary>
    ''' Ticks the correlations of the dialog that a cell of a correlation grid opens, and confirms.
    ''' </summary>
    Protected Shared Function Correlazioni(ParamArray nomi As String()) As Action(Of Form)
        Return Sub(w)
                   For Each c In Tutti(w).OfType(Of CheckBox)()
                       c.Checked = nomi.Contains(c.Text)
                   Next
                   Premi("OK")(w)
               End Sub
    End Function

    Protected Function NuovoFile(estensione As String) As String
        Return Path.Combine(cartella, "prova" & Guid.NewGuid().ToString("N").Substring(0, 6) & "." & estensione)
    End Function

    ''' <summary>
    ''' The text of the report that "Crea relazione" writes, with "." as decimal separator.
    ''' </summary>
    Protected Function Relazione() As String
        Dim fn As String = NuovoFile("htm")
        Rispondi(ScegliFile(fn))
        f.c_menu_file_crearel.PerformClick()
        Return WebUtility.HtmlDecode(File.ReadAllText(fn)).Replace(",", ".")
    End Function

    ''' <summary>
    ''' Closes the window, answering No when it asks to save.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If f IsNot Nothing AndAlso Not f.IsDisposed Then
            If Not GeoRel.g_dp.DemoAttiva Then Rispondi(Premi("No"))
            f.Close()
            For Each v As ToolStripItem In f.c_cmcad.Items.Cast(Of ToolStripItem)().ToList()
                v.Dispose()
            Next
            f.Dispose()
        End If
        Directory.Delete(cartella, True)
    End Sub

End Class
