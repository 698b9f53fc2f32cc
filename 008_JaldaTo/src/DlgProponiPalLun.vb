' Dialog that collects a case choice plus a minimum, maximum and step length for the caller to
' read after it closes. Assigning the model fills the case list through CtrAggiorna. While
' CtrAggiorna runs, the shared m_evoff flag is set, so the selection changes it makes do not
' re-enter the refresh through c_cas_SelectedIndexChanged.
Imports OmniaIS.ProGeo

Public Class DlgProponiPalLun

    ''' <summary>
    ''' True while CtrAggiorna runs, so the SelectedIndex changes it makes are ignored by the
    ''' selection handler instead of recursing.
    ''' </summary>
    Friend m_evoff As Boolean
    Private m_mod As ModPortaPal

#Region "Proprietà"

    Friend Property PalModello() As ModPortaPal
        Get
            Return m_mod
        End Get
        Set(Value As ModPortaPal)
            m_mod = Value
            m_evoff = True
            CtrAggiorna()
            m_evoff = False
        End Set
    End Property

    ''' <summary>
    ''' Translates between case numbers and list positions: position 0 is the all-cases entry and
    ''' reads as -1, and position k reads as case k-1. Any negative value selects position 0, while
    ''' setting 2 selects position 3, labelled "Caso 3".
    ''' </summary>
    Friend Property PalIndiceCaso() As Integer
        Get
            Return c_cas.SelectedIndex - 1
        End Get
        Set(Value As Integer)
            If Value < 0 Then
                c_cas.SelectedIndex = 0
            Else
                c_cas.SelectedIndex = Value + 1
            End If
        End Set
    End Property

    Friend Property PalLunghezzaMin() As Double
        Get
            Return c_lmin.NumValore
        End Get
        Set(Value As Double)
            c_lmin.NumValore = Value
        End Set
    End Property
    Friend Property PalLunghezzaMax() As Double
        Get
            Return c_lmax.NumValore
        End Get
        Set(Value As Double)
            c_lmax.NumValore = Value
        End Set
    End Property
    Friend Property PalLunghezzaPasso() As Double
        Get
            Return c_lpas.NumValore
        End Get
        Set(Value As Double)
            c_lpas.NumValore = Value
        End Set
    End Property

#End Region

#Region "Controlli"

    Private Sub CtrAggiorna()
        If m_mod Is Nothing Then
            c_cas.BeginUpdate()
            c_cas.Items.Clear()
            c_cas.EndUpdate()
            c_cas_nome.Text = String.Empty
            Return
        End If
        'Imposta casi presenti nel modello
        Dim index As Integer = c_cas.SelectedIndex
        c_cas.BeginUpdate()
        ' The list is rebuilt only when its length differs from the model's case count plus the
        ' all-cases entry, so an unchanged count keeps the existing entries.
        If c_cas.Items.Count <> m_mod.Dati.CasNumero + 1 Then
            c_cas.Items.Clear()
            c_cas.Items.Add("Tutti i casi")
            For i As Integer = 0 To m_mod.Dati.CasNumero - 1
                c_cas.Items.Add(String.Format("Caso {0}", i + 1))
            Next
        End If
        ' The selection read before any rebuild is kept while still in range; otherwise the
        ' all-cases entry is selected.
        If index >= 0 AndAlso index < c_cas.Items.Count Then
            c_cas.SelectedIndex = index
        ElseIf c_cas.Items.Count > 0 Then
            c_cas.SelectedIndex = 0
            index = 0
        Else
            c_cas.SelectedIndex = -1
            index = -1
        End If
        c_cas.EndUpdate()
        Select Case index
            Case Is < 0 : c_cas_nome.Text = String.Empty
            Case 0 : c_cas_nome.Text = "Tutti i casi per cui sono previste verifiche"
            ' List position 1 is model case 0, hence the offset of one.
            Case Else : c_cas_nome.Text = m_mod.Dati.CasNome(index - 1)
        End Select
    End Sub

    Private Sub c_cas_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles c_cas.SelectedIndexChanged
        If m_evoff Then Return
        m_evoff = True
        CtrAggiorna()
        m_evoff = False
    End Sub

#End Region

#Region "Comandi"

    Private Sub c_ok_Click(sender As System.Object, e As System.EventArgs) Handles c_ok.Click
        DialogResult = DialogResult.OK
        Close()
    End Sub

    Private Sub c_annulla_Click(sender As System.Object, e As System.EventArgs) Handles c_annulla.Click
        DialogResult = DialogResult.Cancel
        Close()
    End Sub

#End Region

End Class
