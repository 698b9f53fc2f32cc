Imports System.Globalization
Imports System.IO
Imports System.Reflection
Imports System.Text.RegularExpressions
Imports ISSuperFond
Imports OmniaIS
Imports OmniaIS.Est
Imports OmniaIS.ProGeo

''' <summary>
''' Opens the window of IS SuperFond as its start does, with the global parameters of no earlier
''' test, and gives the tests its model, a user's edits and the report.
''' </summary>
Public MustInherit Class SuperFondBase
    Implements IDisposable

    Protected f As SuperFondForm
    Protected ReadOnly cartella As String = Path.Combine(Path.GetTempPath(), "superfond_" & Guid.NewGuid().ToString("N"))

    Protected Sub New()
        Directory.CreateDirectory(cartella)
        Dim parametri As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "OmniaIS", "IS SuperFond")
        If Directory.Exists(parametri) Then Directory.Delete(parametri, True)
    End Sub

    Protected Function Apri(Optional livello As LivelloProtezione = LivelloProtezione.Nessuna) As SuperFondForm
        DatiSuperFond(livello).DirLavoro = cartella
        f = New SuperFondForm
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>
    ''' The model of the window, which only the window holds.
    ''' </summary>
    Protected Function Modello() As ModSuperFond
        Dim db = CType(GetType(SuperFondForm).GetField("_database", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), DBSuperFond)
        Return db.Modello
    End Function

    Protected Function Dati() As ProGeo.DatiSuperFond
        Return Modello().Dati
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
    ''' Raises a control's own input event, as the user's mouse or keyboard does.
    ''' </summary>
    Protected Shared Sub Evento(c As Object, nome As String, e As EventArgs)
        c.GetType().GetMethod(nome, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {e.GetType()}, Nothing).Invoke(c, {e})
    End Sub

    ''' <summary>
    ''' The text of a message box, which Mono's box keeps in a field of its own.
    ''' </summary>
    Protected Shared Function TestoMessaggio(m As Form) As String
        Return CStr(m.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(m))
    End Function

    ''' <summary>
    ''' A number written with the current culture's decimal separator.
    ''' </summary>
    Protected Shared Function T(v As Double) As String
        Return v.ToString(CultureInfo.CurrentCulture)
    End Function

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
    ''' The numbers that follow each label in the report's line that starts with riga, such as
    ''' Valori("Condizioni drenate:", "qlim", "Qlim").
    ''' </summary>
    Protected Function Valori(riga As String, ParamArray etichette As String()) As Double()
        Dim testo As String = Net.WebUtility.HtmlDecode(Regex.Match(Relazione(), "<p>" & Regex.Escape(riga) & "[^<]*</p>").Value)
        Return etichette.Select(Function(e) Double.Parse(Regex.Match(testo, "\b" & e & " = (-?[0-9.,]+)").Groups(1).Value.TrimEnd("."c, ","c), CultureInfo.CurrentCulture)).ToArray()
    End Function

    ''' <summary>
    ''' Closes the window, answering No when it asks to save.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If f IsNot Nothing AndAlso Not f.IsDisposed Then
            If Not SuperFond.g_dp.DemoAttiva Then Rispondi(Premi("No"))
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
