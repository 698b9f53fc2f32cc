Imports System.IO
Imports System.Reflection
Imports NormeRen
Imports OmniaIS
Imports OmniaIS.Est
Imports OmniaIS.ProGeo

''' <summary>
''' Opens the window of IS CedoEdo as its start does, with the global parameters of no earlier
''' test, and gives the tests its model and a user's edits.
''' </summary>
Public MustInherit Class CedoEdoBase
    Implements IDisposable

    Protected f As CedoEdoForm
    Protected ReadOnly cartella As String = Path.Combine(Path.GetTempPath(), "cedoedo_" & Guid.NewGuid().ToString("N"))

    Protected Sub New()
        Directory.CreateDirectory(cartella)
        Dim parametri As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "OmniaIS", "IS CedoEdo")
        If Directory.Exists(parametri) Then Directory.Delete(parametri, True)
    End Sub

    Protected Function Apri(Optional livello As LivelloProtezione = LivelloProtezione.Nessuna) As CedoEdoForm
        DatiCedoEdo(livello)
        f = New CedoEdoForm
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>
    ''' The model of the window, which only the window holds.
    ''' </summary>
    Protected Function Modello() As ModCedoEdo
        Dim db = CType(GetType(CedoEdoForm).GetField("m_db", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), DBCedoEdo)
        Return db.Modello
    End Function

    Protected Function Dati() As DatiCedoEdo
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
            If Not CedoEdo.g_dp.DemoAttiva Then Rispondi(Premi("No"))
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
