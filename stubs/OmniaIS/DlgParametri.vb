' Stand-in for the missing OmniaIS library, written from the way this project calls it.

Imports System.Globalization

Namespace OmniaIS

    ''' <summary>
    ''' Edits categories of global parameters: a tree of categories, branches and folders on the
    ''' left, and the parameters of the chosen folder on the right. The edits reach the parameters
    ''' only on OK, and only when every value is valid; they are then kept for the next runs.
    ''' </summary>
    Public Class DlgParametri
        Inherits Form

        Private ReadOnly m_dp As EstDatiProgramma
        Private ReadOnly m_indici As List(Of Integer)
        Private ReadOnly m_testi As New Dictionary(Of PrmPar, String)
        Friend ReadOnly c_albero As New TreeView
        Friend ReadOnly c_valori As New TableLayoutPanel
        Friend ReadOnly c_ok As New Button
        Friend ReadOnly c_annulla As New Button

        ''' <summary>
        ''' Edits the categories of dp at the listed indices.
        ''' </summary>
        Friend Sub New(ByVal dp As EstDatiProgramma, ByVal indici As List(Of Integer), ByVal titolo As String)
            m_dp = dp
            m_indici = indici
            Text = titolo
            Size = New Size(720, 420)
            StartPosition = FormStartPosition.CenterParent
            MinimizeBox = False
            MaximizeBox = False
            ShowInTaskbar = False

            c_albero.Dock = DockStyle.Left
            c_albero.Width = 240
            c_albero.HideSelection = False
            For Each i In indici
                Dim c As PrmParametri = dp.ParGlo(i)
                For Each p In c.Tutti()
                    m_testi(p) = Convert.ToString(p.Valore, CultureInfo.CurrentCulture)
                Next
                Dim nc As TreeNode = c_albero.Nodes.Add(c.Nome)
                For Each r In c.Rami
                    Dim nr As TreeNode = nc.Nodes.Add(r.Nome)
                    For Each k In r.Cartelle
                        nr.Nodes.Add(k.Nome).Tag = k
                    Next
                Next
            Next
            c_albero.ExpandAll()
            AddHandler c_albero.AfterSelect, Sub() MostraCartella()

            c_valori.Dock = DockStyle.Fill
            c_valori.AutoScroll = True
            c_valori.ColumnCount = 2
            c_valori.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 65))
            c_valori.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 35))

            Dim pul As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .FlowDirection = FlowDirection.RightToLeft, .Height = 36}
            c_annulla.Text = "Annulla"
            c_annulla.DialogResult = DialogResult.Cancel
            c_ok.Text = "OK"
            AddHandler c_ok.Click, Sub() Conferma()
            pul.Controls.AddRange(New Control() {c_annulla, c_ok})
            AcceptButton = c_ok
            CancelButton = c_annulla

            Controls.Add(c_valori)
            Controls.Add(c_albero)
            Controls.Add(pul)
        End Sub

        ''' <summary>
        ''' Opens on the first folder; chosen here, since the tree picks its own node when it is
        ''' first shown.
        ''' </summary>
        Protected Overrides Sub OnShown(ByVal e As EventArgs)
            MyBase.OnShown(e)
            c_albero.SelectedNode = Cartelle(c_albero.Nodes).FirstOrDefault()
        End Sub

        ''' <summary>
        ''' The folder nodes under the given nodes, in order.
        ''' </summary>
        Friend Shared Iterator Function Cartelle(ByVal nodi As TreeNodeCollection) As IEnumerable(Of TreeNode)
            For Each n As TreeNode In nodi
                If TypeOf n.Tag Is PrmParCartella Then Yield n
                For Each k In Cartelle(n.Nodes)
                    Yield k
                Next
            Next
        End Function

        ''' <summary>
        ''' Fills the right side with a row for each parameter of the chosen folder: a check box
        ''' for a Boolean, a list for a choice, a text box for the rest.
        ''' </summary>
        Private Sub MostraCartella()
            c_valori.SuspendLayout()
            c_valori.Controls.Clear()
            Dim k As PrmParCartella = TryCast(c_albero.SelectedNode?.Tag, PrmParCartella)
            If k IsNot Nothing Then
                c_valori.RowCount = k.Parametri.Count + 1
                For Each p In k.Parametri
                    Dim par As PrmPar = p
                    c_valori.Controls.Add(New Label With {.Text = p.Descrizione, .AutoSize = True, .Margin = New Padding(3, 6, 3, 3)})
                    If p.Tipo = PrmTipo.Booleano Then
                        Dim cb As New CheckBox With {.Checked = Boolean.Parse(m_testi(p)), .Tag = p}
                        AddHandler cb.CheckedChanged, Sub() m_testi(par) = cb.Checked.ToString()
                        c_valori.Controls.Add(cb)
                    ElseIf p.Voci IsNot Nothing Then
                        Dim cmb As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Tag = p, .Dock = DockStyle.Fill}
                        cmb.Items.AddRange(p.Voci)
                        cmb.SelectedIndex = Integer.Parse(m_testi(p), CultureInfo.CurrentCulture)
                        AddHandler cmb.SelectedIndexChanged, Sub() m_testi(par) = cmb.SelectedIndex.ToString(CultureInfo.CurrentCulture)
                        c_valori.Controls.Add(cmb)
                    Else
                        Dim tb As New TextBox With {.Text = m_testi(p), .Tag = p, .Dock = DockStyle.Fill}
                        AddHandler tb.TextChanged, Sub() m_testi(par) = tb.Text
                        c_valori.Controls.Add(tb)
                    End If
                Next
            End If
            c_valori.ResumeLayout()
        End Sub

        ''' <summary>
        ''' Checks every edited value; the first one that is not valid is shown and the dialog stays
        ''' open, else all the values go to the parameters and to their files.
        ''' </summary>
        Private Sub Conferma()
            Dim valori As New Dictionary(Of PrmPar, Object)
            For Each kv In m_testi
                Try
                    Dim v As Object = kv.Key.Converti(kv.Value, CultureInfo.CurrentCulture)
                    kv.Key.Verifica(v)
                    valori(kv.Key) = v
                Catch ex As Exception When TypeOf ex Is FormatException OrElse TypeOf ex Is OverflowException
                    MessageBox.Show(Me, kv.Key.Descrizione & ": valore non valido.", Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return
                Catch ex As ArgumentException
                    MessageBox.Show(Me, ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return
                End Try
            Next
            For Each kv In valori
                kv.Key.Valore = kv.Value
            Next
            m_dp.SalvaParametri(m_indici)
            DialogResult = DialogResult.OK
        End Sub

    End Class

    ''' <summary>
    ''' The report options of the running program: its second category of global parameters.
    ''' </summary>
    Public Class DlgOpzioniRelazione
        Inherits DlgParametri

        Public Sub New()
            MyBase.New(EstDatiProgramma.Corrente, New List(Of Integer) From {1}, "Opzioni relazione")
        End Sub

    End Class

End Namespace
