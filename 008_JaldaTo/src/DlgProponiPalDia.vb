''' <summary>
''' Dialog that lets the user choose either all cases or a single case of a model, plus minimum,
''' maximum and step values entered in numeric controls. Assigning PalModello rebuilds the case list
''' from the model's case count and refreshes the label below it. The combo holds "Tutti i casi" at
''' item 0 and one entry per case after it, so PalIndiceCaso is shifted by one. While the dialog
''' changes the list itself, m_evoff keeps the selection handler from starting a second refresh.
''' </summary>
Public Class DlgProponiPalDia

    ''' <summary>
    ''' Vero durante le routine di inizializzazione dei controlli.
    ''' </summary>
    Friend m_evoff As Boolean
    ''' <summary>
    ''' Modello del palo in uso.
    ''' </summary>
    Private m_mod As OmniaIS.ProGeo.ModPortaPal
    Friend Property PalModello() As OmniaIS.ProGeo.ModPortaPal
        Get
            Return m_mod
        End Get
        Set( _
                    ByVal value As OmniaIS.ProGeo.ModPortaPal)
            m_mod = value
            ' The flag is raised because the selection changes made inside CtrAggiorna would
            ' otherwise fire the handler and refresh again.
            m_evoff = True
            CtrAggiorna()
            m_evoff = False
        End Set
    End Property

    ''' <summary>
    ''' -1 per tutti i casi, 0..Nc-1 per ciascun caso.
    ''' </summary>
    Friend Property PalIndiceCaso() As Integer
        Get
            ' Item 0 gives -1 for all cases and item 3 gives case index 2; with no selection the
            ' combo reports -1, so this returns -2.
            Return c_cas.SelectedIndex - 1
        End Get
        Set( _
                    ByVal value As Integer)
            ' Any negative value selects "Tutti i casi"; for example, 2 selects item 3.
            If value < 0 Then
                c_cas.SelectedIndex = 0
            Else
                c_cas.SelectedIndex = value + 1
            End If
        End Set
    End Property

    Friend Property PalDiametroMin() As Double
        Get
            Return c_dmin.NumValore
        End Get
        Set( _
                    ByVal value As Double)
            c_dmin.NumValore = value
        End Set
    End Property

    Friend Property PalDiametroMax() As Double
        Get
            Return c_dmax.NumValore
        End Get
        Set( _
                    ByVal value As Double)
            c_dmax.NumValore = value
        End Set
    End Property

    Friend Property PalDiametroPasso() As Double
        Get
            Return c_dpas.NumValore
        End Get
        Set( _
                    ByVal value As Double)
            c_dpas.NumValore = value
        End Set
    End Property

    Private Sub CtrAggiorna()
        ' With no model, the list and label are emptied and no selection is made.
        If m_mod Is Nothing Then
            c_cas.BeginUpdate()
            c_cas.Items.Clear()
            c_cas.EndUpdate()
            c_cas_nome.Text = String.Empty
            Exit Sub
        End If
        ' The current selection is saved so it can be restored after a rebuild.
        Dim cidx As Integer = c_cas.SelectedIndex
        c_cas.BeginUpdate()
        ' The list is rebuilt only when its size differs from the case count plus one; for
        ' example, 4 cases give 5 items, and a model with the same count keeps its entries.
        If c_cas.Items.Count <> m_mod.Dati.CasNumero + 1 Then
            c_cas.Items.Clear()
            c_cas.Items.Add("Tutti i casi")
            Dim j As Integer
            For j = 0 To m_mod.Dati.CasNumero - 1
                c_cas.Items.Add(String.Format("Caso {0}", j + 1))
            Next
        End If
        ' The saved index is reused if it is still in range; otherwise the selection falls back to
        ' item 0.
        If cidx >= 0 AndAlso cidx < c_cas.Items.Count Then
            c_cas.SelectedIndex = cidx
        ElseIf c_cas.Items.Count > 0 Then
            c_cas.SelectedIndex = 0
            cidx = 0
        Else
            c_cas.SelectedIndex = -1
            cidx = -1
        End If
        c_cas.EndUpdate()
        Select Case cidx
            Case Is < 0
                c_cas_nome.Text = String.Empty
            Case 0
                c_cas_nome.Text = "Tutti i casi per cui sono previste verifiche"
            Case Else
                ' The item index is one ahead of the case index, so item 2 shows CasNome(1).
                c_cas_nome.Text = m_mod.Dati.CasNome(cidx - 1)
        End Select
    End Sub

    Private Sub c_cas_SelectedIndexChanged( _
        ByVal sender As Object, _
        ByVal e As EventArgs) _
        Handles c_cas.SelectedIndexChanged
        ' The handler ignores changes made by the dialog's own code and refreshes the label only
        ' for the user's choice.
        If m_evoff Then Exit Sub
        'Gestione evento
        m_evoff = True
        CtrAggiorna()
        m_evoff = False
    End Sub

    Private Sub c_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_ok.Click
        DialogResult = Windows.Forms.DialogResult.OK
        Close()
    End Sub

    Private Sub c_annulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_annulla.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Close()
    End Sub

End Class
