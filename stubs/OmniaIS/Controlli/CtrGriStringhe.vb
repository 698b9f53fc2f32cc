' Stand-in for the missing OmniaIS library, written from the way this project calls it.

Imports System.Globalization

Namespace OmniaIS

    ''' <summary>
    ''' A grid of texts and numbers with a title on each column and row. Number cells keep their
    ''' value in base units and show it in the unit of their column, written as the column's
    ''' options say. The user's edits and pastes reach a cell only when the handlers of
    ''' ISGriTextChanging let them; code that sets values or rows raises no event.
    ''' </summary>
    Public Class CtrGriStringhe
        Inherits UserControl

        Public Enum TabTipoDato
            Stringa
            Numero
        End Enum

        ''' <summary>
        ''' The title and the kind of data of a column. The number options are an object of the
        ''' column that callers change in place; the cells are written from them when shown.
        ''' </summary>
        Public Class GriColonna

            Private ReadOnly m_griglia As CtrGriStringhe
            Friend ReadOnly Colonna As DataGridViewColumn
            Private m_titolo As String = ""
            Private m_tipo As TabTipoDato = TabTipoDato.Stringa
            Private m_grandezza As UMisGrandezza = UMisGrandezza.Nessuna
            Private m_indice As Integer
            Private ReadOnly m_opzioni As New UMis.OpzTestoNumero

            Friend Sub New(ByVal griglia As CtrGriStringhe, ByVal colonna As DataGridViewColumn)
                m_griglia = griglia
                Me.Colonna = colonna
            End Sub

            Public Property Titolo As String
                Get
                    Return m_titolo
                End Get
                Set(ByVal value As String)
                    m_titolo = value
                    m_griglia.AggiornaColonna(Me)
                End Set
            End Property

            ''' <summary>
            ''' The tooltip of the column's title.
            ''' </summary>
            Public Property Descrizione As String
                Get
                    Return Colonna.ToolTipText
                End Get
                Set(ByVal value As String)
                    Colonna.ToolTipText = value
                End Set
            End Property

            ''' <summary>
            ''' The width of the column in pixels.
            ''' </summary>
            Public Property Larghezza As Integer
                Get
                    Return Colonna.Width
                End Get
                Set(ByVal value As Integer)
                    Colonna.Width = value
                    m_griglia.AdattaTitoli()
                End Set
            End Property

            Public Property TipoDato As TabTipoDato
                Get
                    Return m_tipo
                End Get
                Set(ByVal value As TabTipoDato)
                    m_tipo = value
                    m_griglia.AggiornaColonna(Me)
                End Set
            End Property

            Public Property TipoDatoGrandezza As UMisGrandezza
                Get
                    Return m_grandezza
                End Get
                Set(ByVal value As UMisGrandezza)
                    m_grandezza = value
                    m_griglia.AggiornaColonna(Me)
                End Set
            End Property

            Public Property TipoDatoIndiceUnita As Integer
                Get
                    Return m_indice
                End Get
                Set(ByVal value As Integer)
                    m_indice = value
                    m_griglia.AggiornaColonna(Me)
                End Set
            End Property

            Public ReadOnly Property TipoDatoOpzioniNumero As UMis.OpzTestoNumero
                Get
                    Return m_opzioni
                End Get
            End Property

            ''' <summary>
            ''' The name of the unit of a number column, "" for a text column.
            ''' </summary>
            Friend ReadOnly Property NomeUnita As String
                Get
                    Return If(m_tipo = TabTipoDato.Numero, m_grandezza.NomeUnita(m_indice), "")
                End Get
            End Property

        End Class

        ''' <summary>
        ''' The title of a row, kept in the row's header cell.
        ''' </summary>
        Public Class GriRiga

            Private ReadOnly m_griglia As CtrGriStringhe
            Private ReadOnly m_riga As DataGridViewRow

            Friend Sub New(ByVal griglia As CtrGriStringhe, ByVal riga As DataGridViewRow)
                m_griglia = griglia
                m_riga = riga
            End Sub

            Public Property Titolo As String
                Get
                    Return Convert.ToString(m_riga.HeaderCell.Value, CultureInfo.CurrentCulture)
                End Get
                Set(ByVal value As String)
                    m_riga.HeaderCell.Value = value
                    m_griglia.AdattaTitoli()
                End Set
            End Property

            ''' <summary>
            ''' The tooltip of the row's title.
            ''' </summary>
            Public Property Descrizione As String
                Get
                    Return m_riga.HeaderCell.ToolTipText
                End Get
                Set(ByVal value As String)
                    m_riga.HeaderCell.ToolTipText = value
                End Set
            End Property

        End Class

        ''' <summary>
        ''' A cell edited by the user or reached by a paste, with its new value. ConsentiModifica
        ''' starts True; a handler sets it False to refuse the value.
        ''' </summary>
        Public Class ISGriTextChangingEventArgs
            Inherits EventArgs

            Private ReadOnly m_icol As Integer
            Private ReadOnly m_irig As Integer
            Private ReadOnly m_stringa As String
            Private ReadOnly m_numero As Double

            Friend Sub New(ByVal icol As Integer, ByVal irig As Integer, ByVal stringa As String, ByVal numero As Double)
                m_icol = icol
                m_irig = irig
                m_stringa = stringa
                m_numero = numero
            End Sub

            Public ReadOnly Property ICol As Integer
                Get
                    Return m_icol
                End Get
            End Property

            Public ReadOnly Property IRig As Integer
                Get
                    Return m_irig
                End Get
            End Property

            ''' <summary>
            ''' The text as the user wrote it.
            ''' </summary>
            Public ReadOnly Property ValoreStringaNuovo As String
                Get
                    Return m_stringa
                End Get
            End Property

            ''' <summary>
            ''' The text read as a number in the column's unit and turned into base units; 0 when
            ''' the text is not a number.
            ''' </summary>
            Public ReadOnly Property ValoreNumeroNuovo As Double
                Get
                    Return m_numero
                End Get
            End Property

            Public Property ConsentiModifica As Boolean = True

        End Class

        ''' <summary>
        ''' The cell whose new value has been kept.
        ''' </summary>
        Public Class ISGriIndexEventArgs
            Inherits EventArgs

            Private ReadOnly m_icol As Integer
            Private ReadOnly m_irig As Integer

            Friend Sub New(ByVal icol As Integer, ByVal irig As Integer)
                m_icol = icol
                m_irig = irig
            End Sub

            Public ReadOnly Property ICol As Integer
                Get
                    Return m_icol
                End Get
            End Property

            Public ReadOnly Property IRig As Integer
                Get
                    Return m_irig
                End Get
            End Property

        End Class

        Public Class ISGriSelectionEventArgs
            Inherits EventArgs
        End Class

        Public Class ISGriSelectedIndexChangedEventArgs
            Inherits EventArgs
        End Class

        ''' <summary>
        ''' The clipboard as a table: NumRig rows, one column for each column of the grid, "" where
        ''' the clipboard has no cell.
        ''' </summary>
        Public Class ISGriClipboardEventArgs
            Inherits EventArgs

            Private ReadOnly m_matrice As String(,)

            Friend Sub New(ByVal matrice As String(,))
                m_matrice = matrice
            End Sub

            Public ReadOnly Property NumRig As Integer
                Get
                    Return m_matrice.GetLength(0)
                End Get
            End Property

            Public ReadOnly Property Matrice As String(,)
                Get
                    Return m_matrice
                End Get
            End Property

        End Class

        ''' <summary>
        ''' Raised when the user commits a cell, or a paste reaches it, before the value is kept.
        ''' </summary>
        Public Event ISGriTextChanging(ByVal sender As Object, ByVal e As ISGriTextChangingEventArgs)
        ''' <summary>
        ''' Raised after the value that the user wrote in a cell has been kept.
        ''' </summary>
        Public Event ISGriTextChanged(ByVal sender As Object, ByVal e As ISGriIndexEventArgs)
        ''' <summary>
        ''' Raised once after a paste into the cells from the current one on.
        ''' </summary>
        Public Event ISGriRegionPasted(ByVal sender As Object, ByVal e As ISGriSelectionEventArgs)
        ''' <summary>
        ''' Raised instead of filling cells when the paste is meant for the whole grid: every cell
        ''' selected, no rows, or no current cell.
        ''' </summary>
        Public Event ISGriPaste(ByVal sender As Object, ByVal e As ISGriClipboardEventArgs)
        ''' <summary>
        ''' Raised when the user moves the current cell to another row.
        ''' </summary>
        Public Event ISGriSelectedIndexChanged(ByVal sender As Object, ByVal e As ISGriSelectedIndexChangedEventArgs)

        Friend ReadOnly Griglia As New DataGridView
        Private ReadOnly m_colonne As New List(Of GriColonna)
        Private m_blocca As Boolean = True
        Private m_stessaunita As Boolean = True
        Private m_rigalt As Integer
        Private m_collar As Integer
        ''' <summary>
        ''' True while code changes rows or columns, so that the grid's own events raise nothing.
        ''' </summary>
        Private m_dacodice As Boolean
        ''' <summary>
        ''' The row of the current cell as last seen.
        ''' </summary>
        Private m_riga As Integer = -1
        ''' <summary>
        ''' The value of the cell being edited, from before the edit.
        ''' </summary>
        Private m_vecchio As Object
        ''' <summary>
        ''' True from a Ctrl shortcut taken by ProcessCmdKey to the release of its letter:
        ''' Mono still hands the shortcut's character to the grid, which would start an edit with it.
        ''' </summary>
        Private m_scorciatoia As Boolean

        Public Sub New()
            With Griglia
                .Dock = DockStyle.Fill
                .AllowUserToAddRows = False
                .AllowUserToDeleteRows = False
                .AllowUserToResizeRows = False
                .SelectionMode = DataGridViewSelectionMode.CellSelect
                .MultiSelect = True
                .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
                .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
                .ColumnHeadersDefaultCellStyle.WrapMode = DataGridViewTriState.True
                .BackgroundColor = SystemColors.Window
            End With
            AddHandler Griglia.CellFormatting, AddressOf Griglia_CellFormatting
            AddHandler Griglia.CellPainting, AddressOf Griglia_CellPainting
            AddHandler Griglia.CellBeginEdit, AddressOf Griglia_CellBeginEdit
            AddHandler Griglia.CellEndEdit, AddressOf Griglia_CellEndEdit
            AddHandler Griglia.CurrentCellChanged, AddressOf Griglia_CurrentCellChanged
            AddHandler Griglia.ColumnWidthChanged, Sub() Dimensiona()
            AddHandler Griglia.KeyUp, Sub(sender As Object, e As KeyEventArgs) If e.KeyCode <> Keys.ControlKey Then m_scorciatoia = False
            ' The top left corner selects every cell.
            AddHandler Griglia.MouseDown, Sub(sender As Object, e As MouseEventArgs) If Griglia.HitTest(e.X, e.Y).Type = DataGridViewHitTestType.TopLeftHeader Then Griglia.SelectAll()
            Controls.Add(Griglia)
            AdattaTitoli()
        End Sub

        ''' <summary>
        ''' True lets Ctrl+C copy the selected cells as text and Ctrl+V paste the clipboard text as
        ''' a table (lines split into cells at tabs or ';').
        ''' </summary>
        Public Property GriAttivaCSV As Boolean

        ''' <summary>
        ''' True keeps the titles of columns and rows in view while the cells scroll. False lays
        ''' the whole grid out at its full size inside this control, which scrolls it titles and
        ''' all.
        ''' </summary>
        Public Property GriBloccaIntestazione As Boolean
            Get
                Return m_blocca
            End Get
            Set(ByVal value As Boolean)
                m_blocca = value
                Griglia.Dock = If(value, DockStyle.Fill, DockStyle.None)
                Dimensiona()
            End Set
        End Property

        ''' <summary>
        ''' True shows the unit of a column once, in its title; False after each number.
        ''' </summary>
        Public Property GriStessaUnita As Boolean
            Get
                Return m_stessaunita
            End Get
            Set(ByVal value As Boolean)
                m_stessaunita = value
                For Each c In m_colonne
                    AggiornaColonna(c)
                Next
                Griglia.Invalidate()
            End Set
        End Property

        ''' <summary>
        ''' The height of the column titles in pixels, raised to what their text needs.
        ''' </summary>
        Public Property GriTitoloRigAlt As Integer
            Get
                Return Griglia.ColumnHeadersHeight
            End Get
            Set(ByVal value As Integer)
                m_rigalt = value
                AdattaTitoli()
            End Set
        End Property

        ''' <summary>
        ''' The width of the row titles in pixels, raised to what their text needs.
        ''' </summary>
        Public Property GriTitoloColLar As Integer
            Get
                Return Griglia.RowHeadersWidth
            End Get
            Set(ByVal value As Integer)
                m_collar = value
                AdattaTitoli()
            End Set
        End Property

        ''' <summary>
        ''' Makes a grid of empty cells with text columns. aggiungiRighe lets the user add a row by
        ''' writing in a blank last row.
        ''' </summary>
        Public Sub GriImposta(ByVal nRighe As Integer, ByVal nColonne As Integer, ByVal aggiungiRighe As Boolean)
            m_dacodice = True
            Griglia.Rows.Clear()
            Griglia.Columns.Clear()
            m_colonne.Clear()
            For j = 0 To nColonne - 1
                ' The grid hands back the text that the user writes as it is; CellEndEdit reads it.
                Dim col As New DataGridViewTextBoxColumn With {.SortMode = DataGridViewColumnSortMode.NotSortable, .ValueType = GetType(String)}
                Griglia.Columns.Add(col)
                m_colonne.Add(New GriColonna(Me, col))
            Next
            Griglia.AllowUserToAddRows = aggiungiRighe
            If nRighe > 0 Then Griglia.Rows.Add(nRighe)
            m_riga = GriSelRig
            m_dacodice = False
            AdattaTitoli()
        End Sub

        Public ReadOnly Property GriTitoloColonne(ByVal i As Integer) As GriColonna
            Get
                Return m_colonne(i)
            End Get
        End Property

        Public ReadOnly Property GriTitoloRighe(ByVal i As Integer) As GriRiga
            Get
                Return New GriRiga(Me, Griglia.Rows(i))
            End Get
        End Property

        ''' <summary>
        ''' The number of rows, without the blank row for new ones. Rows are added empty and
        ''' removed from the end, so the current cell stays where it is when it can.
        ''' </summary>
        Public Property GriNumRig As Integer
            Get
                Return Griglia.RowCount - If(Griglia.AllowUserToAddRows, 1, 0)
            End Get
            Set(ByVal value As Integer)
                Dim n As Integer = GriNumRig
                If value = n Then Return
                m_dacodice = True
                If value > n Then
                    Griglia.Rows.Add(value - n)
                Else
                    For r = n - 1 To value Step -1
                        Griglia.Rows.RemoveAt(r)
                    Next
                End If
                m_riga = GriSelRig
                m_dacodice = False
                AdattaTitoli()
            End Set
        End Property

        Public Property GriValoreStringa(ByVal r As Integer, ByVal c As Integer) As String
            Get
                Return TestoCella(r, c)
            End Get
            Set(ByVal value As String)
                Griglia.Rows(r).Cells(c).Value = value
            End Set
        End Property

        ''' <summary>
        ''' The number of a cell in base units; 0 for a cell that holds no number.
        ''' </summary>
        Public Property GriValoreNumero(ByVal r As Integer, ByVal c As Integer) As Double
            Get
                Dim v As Object = Griglia.Rows(r).Cells(c).Value
                Return If(TypeOf v Is Double, CDbl(v), 0.0)
            End Get
            Set(ByVal value As Double)
                Griglia.Rows(r).Cells(c).Value = value
            End Set
        End Property

        ''' <summary>
        ''' The row of the current cell, -1 when there is none.
        ''' </summary>
        Public ReadOnly Property GriSelRig As Integer
            Get
                Return If(Griglia.CurrentCell Is Nothing, -1, Griglia.CurrentCell.RowIndex)
            End Get
        End Property

        ''' <summary>
        ''' The number of rows with a selected cell, the first of them in i1 and the last in i2;
        ''' 0, with i1 and i2 at -1, when no row is selected.
        ''' </summary>
        Public Function GriSelRighe(ByRef i1 As Integer, ByRef i2 As Integer) As Integer
            Dim righe = Griglia.SelectedCells.Cast(Of DataGridViewCell)().Select(Function(c) c.RowIndex).Where(Function(r) r < GriNumRig).Distinct().ToList()
            i1 = If(righe.Count = 0, -1, righe.Min())
            i2 = If(righe.Count = 0, -1, righe.Max())
            Return righe.Count
        End Function

        ''' <summary>
        ''' Writes a column's title, with its unit when the column has one unit for all its cells.
        ''' </summary>
        Friend Sub AggiornaColonna(ByVal c As GriColonna)
            Dim u As String = c.NomeUnita
            c.Colonna.HeaderText = If(m_stessaunita AndAlso u <> "", c.Titolo & " [" & u & "]", c.Titolo)
            c.Colonna.DefaultCellStyle.Alignment = If(c.TipoDato = TabTipoDato.Numero, DataGridViewContentAlignment.MiddleRight, DataGridViewContentAlignment.MiddleLeft)
            Griglia.InvalidateColumn(c.Colonna.Index)
            AdattaTitoli()
        End Sub

        ''' <summary>
        ''' Sizes the titles to the asked sizes, or to what their text needs when it needs more:
        ''' column titles wrap within their column's width.
        ''' </summary>
        Friend Sub AdattaTitoli()
            Dim alt As Integer = m_rigalt
            For Each c In m_colonne
                Dim s As Size = TextRenderer.MeasureText(c.Colonna.HeaderText, Griglia.Font, New Size(Math.Max(1, c.Colonna.Width - 2), Integer.MaxValue), TextFormatFlags.WordBreak)
                alt = Math.Max(alt, s.Height + 6)
            Next
            Griglia.ColumnHeadersHeight = Math.Max(alt, Griglia.Font.Height + 8)
            Dim lar As Integer = m_collar
            For Each r As DataGridViewRow In Griglia.Rows
                Dim t As String = Convert.ToString(r.HeaderCell.Value, CultureInfo.CurrentCulture)
                lar = Math.Max(lar, TextRenderer.MeasureText(t, Griglia.Font).Width + 20)
            Next
            Griglia.RowHeadersWidth = Math.Max(lar, 20)
            Dimensiona()
        End Sub

        ''' <summary>
        ''' With unfrozen titles, sizes the grid to its whole content so that this control scrolls it.
        ''' </summary>
        Private Sub Dimensiona()
            If m_blocca Then Return
            Dim w As Integer = Griglia.RowHeadersWidth + 3
            For Each c As DataGridViewColumn In Griglia.Columns
                w += c.Width
            Next
            Dim h As Integer = Griglia.ColumnHeadersHeight + 3
            For Each r As DataGridViewRow In Griglia.Rows
                h += r.Height
            Next
            Griglia.SetBounds(0, 0, w, h)
        End Sub

        Protected Overrides Sub OnFontChanged(ByVal e As EventArgs)
            MyBase.OnFontChanged(e)
            AdattaTitoli()
        End Sub

        Protected Overrides Sub OnBackColorChanged(ByVal e As EventArgs)
            MyBase.OnBackColorChanged(e)
            Griglia.BackgroundColor = BackColor
        End Sub

        ''' <summary>
        ''' The text of a value as the cell shows it.
        ''' </summary>
        Private Function Testo(ByVal c As Integer, ByVal valore As Object) As String
            If Not TypeOf valore Is Double Then Return Convert.ToString(valore, CultureInfo.CurrentCulture)
            Dim col As GriColonna = m_colonne(c)
            Dim s As String = col.TipoDatoOpzioniNumero.Formatta(col.TipoDatoGrandezza.DaBase(CDbl(valore), col.TipoDatoIndiceUnita))
            If Not m_stessaunita AndAlso col.NomeUnita <> "" Then s &= " " & col.NomeUnita
            Return s
        End Function

        Friend Function TestoCella(ByVal r As Integer, ByVal c As Integer) As String
            Return Testo(c, Griglia.Rows(r).Cells(c).Value)
        End Function

        ''' <summary>
        ''' Row titles are written on the right of their cell, clear of the mark of the current row.
        ''' </summary>
        Private Sub Griglia_CellPainting(ByVal sender As Object, ByVal e As DataGridViewCellPaintingEventArgs)
            If e.ColumnIndex <> -1 OrElse e.RowIndex < 0 Then Return
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All And Not DataGridViewPaintParts.ContentForeground)
            Dim r As Rectangle = e.CellBounds
            r.Inflate(-3, 0)
            TextRenderer.DrawText(e.Graphics, Convert.ToString(e.Value, CultureInfo.CurrentCulture), e.CellStyle.Font, r, e.CellStyle.ForeColor,
                                  TextFormatFlags.Right Or TextFormatFlags.VerticalCenter Or TextFormatFlags.NoPrefix)
            e.Handled = True
        End Sub

        Private Sub Griglia_CellFormatting(ByVal sender As Object, ByVal e As DataGridViewCellFormattingEventArgs)
            If e.ColumnIndex < 0 OrElse e.RowIndex < 0 Then Return
            e.Value = Testo(e.ColumnIndex, e.Value)
            e.FormattingApplied = True
        End Sub

        ''' <summary>
        ''' While a cell is edited it holds its text, so that the grid hands back the text as
        ''' written (Mono parses the edit into the type of the value that the cell holds).
        ''' </summary>
        Private Sub Griglia_CellBeginEdit(ByVal sender As Object, ByVal e As DataGridViewCellCancelEventArgs)
            If m_scorciatoia Then
                m_scorciatoia = False
                e.Cancel = True
                Return
            End If
            Dim cella As DataGridViewCell = Griglia.Rows(e.RowIndex).Cells(e.ColumnIndex)
            m_vecchio = cella.Value
            cella.Value = Testo(e.ColumnIndex, m_vecchio)
        End Sub

        Private Sub Griglia_CellEndEdit(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
            Dim cella As DataGridViewCell = Griglia.Rows(e.RowIndex).Cells(e.ColumnIndex)
            Dim nuovo As Object = cella.Value
            cella.Value = m_vecchio
            If Applica(e.RowIndex, e.ColumnIndex, Testo(e.ColumnIndex, nuovo)) Then
                RaiseEvent ISGriTextChanged(Me, New ISGriIndexEventArgs(e.ColumnIndex, e.RowIndex))
            End If
        End Sub

        ''' <summary>
        ''' Offers a text written by the user to a cell. The cell keeps its value when the text is
        ''' the same, when a number column gets no number, or when a handler refuses it. True when
        ''' the new value has been kept.
        ''' </summary>
        Private Function Applica(ByVal r As Integer, ByVal c As Integer, ByVal t As String) As Boolean
            If t = TestoCella(r, c) Then Return False
            Dim col As GriColonna = m_colonne(c)
            Dim s As String = t.Trim()
            If col.NomeUnita <> "" AndAlso s.EndsWith(col.NomeUnita) Then s = s.Substring(0, s.Length - col.NomeUnita.Length)
            Dim v As Double
            Dim numero As Boolean = Double.TryParse(s, NumberStyles.Float Or NumberStyles.AllowThousands, CultureInfo.CurrentCulture, v)
            If col.TipoDato = TabTipoDato.Numero AndAlso Not numero Then Return False
            v = If(numero, col.TipoDatoGrandezza.ABase(v, col.TipoDatoIndiceUnita), 0.0)
            Dim e As New ISGriTextChangingEventArgs(c, r, t, v)
            RaiseEvent ISGriTextChanging(Me, e)
            If Not e.ConsentiModifica Then Return False
            Griglia.Rows(r).Cells(c).Value = If(col.TipoDato = TabTipoDato.Numero, CObj(v), t)
            Return True
        End Function

        Private Sub Griglia_CurrentCellChanged(ByVal sender As Object, ByVal e As EventArgs)
            Dim r As Integer = GriSelRig
            If r = m_riga Then Return
            Dim prima As Integer = m_riga
            m_riga = r
            ' The grid also drops and sets its current cell by itself while it is created and
            ' bound; only a move from a row to another one is the user's.
            If Not m_dacodice AndAlso prima >= 0 AndAlso r >= 0 Then RaiseEvent ISGriSelectedIndexChanged(Me, New ISGriSelectedIndexChangedEventArgs)
        End Sub

        ''' <summary>
        ''' Pastes the clipboard text. Meant for the whole grid (every cell selected, no rows or no
        ''' current cell) it is handed to ISGriPaste as a table; otherwise it fills the cells from
        ''' the current one on, each as if the user had written it, and ISGriRegionPasted follows.
        ''' </summary>
        Friend Sub Incolla()
            Dim righe As New List(Of String)(Clipboard.GetText().Split({vbCrLf, vbLf, vbCr}, StringSplitOptions.None))
            While righe.Count > 0 AndAlso righe(righe.Count - 1) = ""
                righe.RemoveAt(righe.Count - 1)
            End While
            If righe.Count = 0 Then Return
            Dim nc As Integer = Griglia.ColumnCount
            Dim tutto As Boolean = GriNumRig = 0 OrElse Griglia.CurrentCell Is Nothing OrElse Griglia.SelectedCells.Count >= GriNumRig * nc
            Dim r0 As Integer = If(tutto, 0, Griglia.CurrentCell.RowIndex)
            Dim c0 As Integer = If(tutto, 0, Griglia.CurrentCell.ColumnIndex)
            Dim m(righe.Count - 1, nc - 1) As String
            For i = 0 To righe.Count - 1
                Dim celle As String() = righe(i).Split({ControlChars.Tab, ";"c})
                For j = 0 To nc - 1
                    m(i, j) = If(j < celle.Length, celle(j), "")
                    If Not tutto AndAlso j < celle.Length AndAlso r0 + i < GriNumRig AndAlso c0 + j < nc Then Applica(r0 + i, c0 + j, celle(j))
                Next
            Next
            If tutto Then
                RaiseEvent ISGriPaste(Me, New ISGriClipboardEventArgs(m))
            Else
                RaiseEvent ISGriRegionPasted(Me, New ISGriSelectionEventArgs)
            End If
        End Sub

        ''' <summary>
        ''' Copies the selected cells as text, a line for each row and a tab between cells.
        ''' </summary>
        Friend Sub Copia()
            If Griglia.SelectedCells.Count = 0 Then Return
            Dim celle = Griglia.SelectedCells.Cast(Of DataGridViewCell)()
            Dim righe As New List(Of String)
            For r = celle.Min(Function(x) x.RowIndex) To celle.Max(Function(x) x.RowIndex)
                Dim testi As New List(Of String)
                For c = celle.Min(Function(x) x.ColumnIndex) To celle.Max(Function(x) x.ColumnIndex)
                    testi.Add(If(Griglia.Rows(r).Cells(c).Selected, TestoCella(r, c), ""))
                Next
                righe.Add(String.Join(vbTab, testi))
            Next
            Clipboard.SetText(String.Join(vbCrLf, righe))
        End Sub

        ''' <summary>
        ''' Copy, cut, paste and select-all are taken here, before the form's menu shortcuts: in a
        ''' cell being edited they work on its text, otherwise on the grid (copy and paste as a table
        ''' when GriAttivaCSV is True).
        ''' </summary>
        Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
            Dim tb As TextBox = TryCast(Griglia.EditingControl, TextBox)
            If tb IsNot Nothing Then
                Select Case keyData
                    Case Keys.Control Or Keys.C : tb.Copy() : Return True
                    Case Keys.Control Or Keys.X : tb.Cut() : Return True
                    Case Keys.Control Or Keys.V : tb.Paste() : Return True
                    Case Keys.Escape
                        ' Mono leaves no control with the focus when an edit is dropped.
                        Griglia.CancelEdit()
                        Griglia.EndEdit()
                        Griglia.Focus()
                        Return True
                End Select
            Else
                Select Case keyData
                    Case Keys.Control Or Keys.A
                        m_scorciatoia = True
                        Griglia.SelectAll()
                        Return True
                    Case Keys.Control Or Keys.C, Keys.Control Or Keys.V
                        If GriAttivaCSV Then
                            m_scorciatoia = True
                            If keyData = (Keys.Control Or Keys.C) Then Copia() Else Incolla()
                            Return True
                        End If
                End Select
            End If
            Return MyBase.ProcessCmdKey(msg, keyData)
        End Function

    End Class

End Namespace
