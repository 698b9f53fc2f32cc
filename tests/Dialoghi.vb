Imports OmniaIS

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Answers, as a user would, the modal boxes that a program opens on the test's own thread.
''' </summary>
Friend Module Dialoghi

    ''' <summary>
    ''' Gives each of the next modal forms, in the order they open within 10 s, to its action.
    ''' </summary>
    Friend Sub Rispondi(ParamArray azioni As Action(Of Form)())
        Dim coda As New Queue(Of Action(Of Form))(azioni)
        Dim fatte As New List(Of Form)
        Dim vista As Form = Nothing
        Dim t As New Timer With {.Interval = 50}
        Dim scadenza As Date = Date.Now.AddSeconds(10)
        AddHandler t.Tick,
            Sub()
                ' A box that never opened must not be answered in a later test.
                If Date.Now > scadenza Then t.Stop()
                Dim f As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(x) x.Modal AndAlso x.Visible AndAlso Not fatte.Contains(x))
                ' A box is answered on the tick after the one that found it, once it is laid out
                ' and its buttons can be clicked.
                If f Is Nothing OrElse f IsNot vista Then
                    vista = f
                    Return
                End If
                fatte.Add(f)
                Dim a As Action(Of Form) = coda.Dequeue()
                If coda.Count = 0 Then t.Stop()
                a(f)
            End Sub
        t.Start()
    End Sub

    ''' <summary>
    ''' Clicks the button of the form with the given text, such as "Yes" in a message box.
    ''' </summary>
    Friend Function Premi(testo As String) As Action(Of Form)
        Return Sub(f) Pulsanti(f).First(Function(b) b.Text.Replace("&", "") = testo).PerformClick()
    End Function

    ''' <summary>
    ''' Notes the title of the box in titoli, and clicks OK.
    ''' </summary>
    Friend Function Annota(titoli As List(Of String)) As Action(Of Form)
        Return Sub(m)
                   titoli.Add(m.Text)
                   Premi("OK")(m)
               End Sub
    End Function

    ''' <summary>
    ''' Types the file name in a file dialog and confirms it.
    ''' </summary>
    Friend Function ScegliFile(fn As String) As Action(Of Form)
        Return Sub(f)
                   Tutti(f).OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = fn
                   CType(f.AcceptButton, Button).PerformClick()
               End Sub
    End Function

    ''' <summary>
    ''' Chooses the row k of the archive's list, and confirms.
    ''' </summary>
    Friend Function Scegli(k As Integer) As Action(Of Form)
        Return Sub(w)
                   CType(w, DlgArchivio).c_lista.SelectedIndex = k
                   Premi("OK")(w)
               End Sub
    End Function

    ''' <summary>
    ''' Sets the values of the options' dialog, and confirms.
    ''' </summary>
    Friend Function Opzioni(imposta As Action(Of DlgParametri)) As Action(Of Form)
        Return Sub(d)
                   Dim dlg = CType(d, DlgParametri)
                   imposta(dlg)
                   dlg.c_ok.PerformClick()
               End Sub
    End Function

    Friend Iterator Function Tutti(c As Control) As IEnumerable(Of Control)
        For Each f As Control In c.Controls
            Yield f
            For Each n In Tutti(f)
                Yield n
            Next
        Next
    End Function

    Friend Function Pulsanti(f As Form) As IEnumerable(Of Button)
        Return Tutti(f).OfType(Of Button)()
    End Function

    ''' <summary>
    ''' Runs a program's Main and, once its main window of type T is shown, gives it to azione and
    ''' closes it; the boxes that closing opens are answered by chiusura.
    ''' </summary>
    Friend Sub AvviaProgramma(Of T As Form)(main As Action, azione As Action(Of T), ParamArray chiusura As Action(Of Form)())
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick,
            Sub()
                Dim f As T = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(x) x.Visible)
                If f Is Nothing Then Return
                timer.Stop()
                azione(f)
                If chiusura.Length > 0 Then Rispondi(chiusura)
                f.Close()
            End Sub
        timer.Start()
        main()
    End Sub

End Module
