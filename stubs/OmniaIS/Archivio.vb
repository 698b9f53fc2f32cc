' Stand-in for the missing OmniaIS library, written from the way this project calls it.

Imports System.IO
Imports System.Runtime.Serialization

Namespace OmniaIS

    ''' <summary>
    ''' A layer of a stratigraphy kept in the local archive; each program copies the values it has.
    ''' Levels and D50 in m, unit weights in kN/m³, stresses in kN/m², angles in degrees.
    ''' </summary>
    <Serializable>
    Public Class CtlStrato
        Public Nome As String = ""
        Public Descrizione As String = ""
        Public Tipo As Geo.TipoTerreno
        Public ClasseTerreno As New GeoClasseTerreno
        Public ClasseRoccia As New GeoClasseRoccia
        Public Z0, Z1, Gd, Gt, Coe, Fi, Su, Qu, OCR, D50 As Double
    End Class

    ''' <summary>
    ''' A stratigraphy of the local archive.
    ''' </summary>
    <Serializable>
    Public Class CtlStratigrafia
        Public Nome As String = ""
        Public Strati As New List(Of CtlStrato)
    End Class

    ''' <summary>
    ''' An SPT test of the local archive: the blow counts N at the levels Z.
    ''' </summary>
    <Serializable>
    Public Class CtlProvaSpt
        Public Nome As String = ""
        Public Z As New List(Of Double)
        Public N As New List(Of Integer)
    End Class

    ''' <summary>
    ''' A CPT test of the local archive: the cone resistance Qc at the levels Z.
    ''' </summary>
    <Serializable>
    Public Class CtlProvaCpt
        Public Nome As String = ""
        Public Z As New List(Of Double)
        Public Qc As New List(Of Double)
    End Class

    ''' <summary>
    ''' The local archive of stratigraphies and tests, one file beside the global parameters.
    ''' </summary>
    <Serializable>
    Friend Class Archivio
        Public Stratigrafie As New List(Of CtlStratigrafia)
        Public ProveSpt As New List(Of CtlProvaSpt)
        Public ProveCpt As New List(Of CtlProvaCpt)

        Friend Shared Function Leggi(ByVal fn As String) As Archivio
            If Not File.Exists(fn) Then Return New Archivio
            Using s As FileStream = File.OpenRead(fn)
                Return CType(New DataContractSerializer(GetType(Archivio)).ReadObject(s), Archivio)
            End Using
        End Function

        Friend Sub Salva(ByVal fn As String)
            Directory.CreateDirectory(Path.GetDirectoryName(fn))
            Using s As FileStream = File.Create(fn)
                Dim ser As New DataContractSerializer(GetType(Archivio))
                ser.WriteObject(s, Me)
            End Using
        End Sub
    End Class

    Partial Public Class EstDatiProgramma

        Private Function FileArchivio() As String
            Return Path.Combine(m_dirparametri, "Archivio.xml")
        End Function

        Public Function CtlStratigrafiaScegliLocale() As CtlStratigrafia
            Return Scegli(Archivio.Leggi(FileArchivio()).Stratigrafie, Function(c) c.Nome, "Stratigrafie")
        End Function

        Public Sub CtlStratigrafiaAggiungiLocale(ByVal c As CtlStratigrafia)
            Aggiungi(Function(a) a.Stratigrafie, c, Function(x) x.Nome, Sub(x, n) x.Nome = n, "Stratigrafie")
        End Sub

        Public Function CtlProvaSptScegliLocale() As CtlProvaSpt
            Return Scegli(Archivio.Leggi(FileArchivio()).ProveSpt, Function(c) c.Nome, "Prove SPT")
        End Function

        Public Sub CtlProvaSptAggiungiLocale(ByVal c As CtlProvaSpt)
            Aggiungi(Function(a) a.ProveSpt, c, Function(x) x.Nome, Sub(x, n) x.Nome = n, "Prove SPT")
        End Sub

        Public Function CtlProvaCptScegliLocale() As CtlProvaCpt
            Return Scegli(Archivio.Leggi(FileArchivio()).ProveCpt, Function(c) c.Nome, "Prove CPT")
        End Function

        Public Sub CtlProvaCptAggiungiLocale(ByVal c As CtlProvaCpt)
            Aggiungi(Function(a) a.ProveCpt, c, Function(x) x.Nome, Sub(x, n) x.Nome = n, "Prove CPT")
        End Sub

        ''' <summary>
        ''' The item the user picks from the list, or Nothing when the choice is cancelled.
        ''' </summary>
        Private Function Scegli(Of T)(ByVal l As List(Of T), ByVal nome As Func(Of T, String), ByVal titolo As String) As T
            Using dlg As New DlgArchivio(titolo & " - archivio locale", l.Select(nome), Nothing)
                If dlg.ShowDialog() <> DialogResult.OK OrElse dlg.c_lista.SelectedIndex < 0 Then Return Nothing
                Return l(dlg.c_lista.SelectedIndex)
            End Using
        End Function

        ''' <summary>
        ''' Adds the item to the archive under the name the user types, in place of an item of the
        ''' same name.
        ''' </summary>
        Private Sub Aggiungi(Of T)(ByVal lista As Func(Of Archivio, List(Of T)), ByVal c As T, ByVal nome As Func(Of T, String), ByVal rinomina As Action(Of T, String), ByVal titolo As String)
            Dim a As Archivio = Archivio.Leggi(FileArchivio())
            Dim l As List(Of T) = lista(a)
            Using dlg As New DlgArchivio(titolo & " - aggiungi all'archivio locale", l.Select(nome), nome(c))
                If dlg.ShowDialog() <> DialogResult.OK OrElse dlg.c_nome.Text.Trim() = "" Then Return
                rinomina(c, dlg.c_nome.Text.Trim())
            End Using
            l.RemoveAll(Function(x) nome(x) = nome(c))
            l.Add(c)
            a.Salva(FileArchivio())
        End Sub

    End Class

    ''' <summary>
    ''' The list of the archive's items; when adding, a box for the name of the new one.
    ''' </summary>
    Friend Class DlgArchivio
        Inherits Form

        Friend ReadOnly c_lista As New ListBox
        Friend ReadOnly c_nome As New TextBox
        Friend ReadOnly c_ok As New Button
        Friend ReadOnly c_annulla As New Button

        ''' <summary>
        ''' nome is the proposed name of the item to add, Nothing to pick one from the list.
        ''' </summary>
        Friend Sub New(ByVal titolo As String, ByVal nomi As IEnumerable(Of String), ByVal nome As String)
            Text = titolo
            Size = New Size(360, 320)
            StartPosition = FormStartPosition.CenterParent
            MinimizeBox = False
            MaximizeBox = False
            ShowInTaskbar = False
            c_lista.Dock = DockStyle.Fill
            c_lista.Items.AddRange(nomi.ToArray())
            c_nome.Dock = DockStyle.Bottom
            c_nome.Visible = nome IsNot Nothing
            c_nome.Text = nome
            AddHandler c_lista.SelectedIndexChanged, Sub() If c_nome.Visible AndAlso c_lista.SelectedIndex >= 0 Then c_nome.Text = CStr(c_lista.SelectedItem)
            AddHandler c_lista.DoubleClick, Sub() If c_lista.SelectedIndex >= 0 Then c_ok.PerformClick()
            Dim pul As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .FlowDirection = FlowDirection.RightToLeft, .Height = 36}
            c_annulla.Text = "Annulla"
            c_annulla.DialogResult = DialogResult.Cancel
            c_ok.Text = "OK"
            c_ok.DialogResult = DialogResult.OK
            pul.Controls.AddRange(New Control() {c_annulla, c_ok})
            AcceptButton = c_ok
            CancelButton = c_annulla
            Controls.Add(c_lista)
            Controls.Add(c_nome)
            Controls.Add(pul)
        End Sub

    End Class

End Namespace
