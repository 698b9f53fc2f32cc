' Stand-in for the missing OmniaIS library, written from the way this project calls it.

Imports System.Collections.ObjectModel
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

        ''' <summary>
        ''' Reale and Numerico are Numero, Testo is Stringa. A Personalizzato cell is drawn by the
        ''' handlers of ISGriUserPaint and not typed; an Elenco cell holds the index of one of the
        ''' texts of its column's TipoDatoElenco, shows that text and takes it written by the user.
        ''' SceltaSigla is Personalizzato, SceltaBooleana is Elenco; a SceltaListaStrAmp cell holds a
        ''' Boolean, shows "Si" or "No" and takes either written by the user.
        ''' </summary>
        Public Enum TabTipoDato
            Stringa
            Numero
            Elenco
            Personalizzato
            SceltaListaStrAmp
            SceltaSigla = Personalizzato
            SceltaBooleana = Elenco
            Reale = Numero
            Testo = Stringa
            Numerico = Numero
            ' IS CedoGran: a cell that is clicked and drawn by its handlers.
            Pulsante = Personalizzato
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
            Private m_elenco As String() = {}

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
            ''' True keeps the user from typing in the column.
            ''' </summary>
            Public Property SolaLettura As Boolean
                Get
                    Return m_sola
                End Get
                Set(ByVal value As Boolean)
                    m_sola = value
                    m_griglia.AggiornaColonna(Me)
                End Set
            End Property

            Private m_sola As Boolean

            ''' <summary>
            ''' True raises ISGriMouseClick when a cell of the column is clicked.
            ''' </summary>
            Public Property SingoloClickAttivo As Boolean

            ''' <summary>
            ''' True raises ISGriMouseDoubleClick when a cell of the column is double-clicked.
            ''' </summary>
            Public Property DoppioClickAttivo As Boolean

            ''' <summary>
            ''' The width the column takes again when the user double-clicks its right edge.
            ''' </summary>
            Public Property LarghezzaPredefinita As Integer

            ''' <summary>
            ''' The background of the column's cells.
            ''' </summary>
            Public Property ColSfondo As Color
                Get
                    Return Colonna.DefaultCellStyle.BackColor
                End Get
                Set(ByVal value As Color)
                    Colonna.DefaultCellStyle.BackColor = value
                End Set
            End Property

            ''' <summary>
            ''' The texts an Elenco cell chooses among.
            ''' </summary>
            Public Property TipoDatoElenco As String()
                Get
                    Return m_elenco
                End Get
                Set(ByVal value As String())
                    m_elenco = value
                    m_griglia.Griglia.InvalidateColumn(Colonna.Index)
                End Set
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
            Inherits ISGriIndexEventArgs

            Private ReadOnly m_stringa As String
            Private ReadOnly m_numero As Double
            Private ReadOnly m_elenco As Integer
            Private ReadOnly m_booleano As Boolean

            Friend Sub New(ByVal icol As Integer, ByVal irig As Integer, ByVal stringa As String, ByVal numero As Double, Optional ByVal elenco As Integer = -1, Optional ByVal booleano As Boolean = False)
                MyBase.New(icol, irig)
                m_stringa = stringa
                m_numero = numero
                m_elenco = elenco
                m_booleano = booleano
            End Sub

            ''' <summary>
            ''' In a SceltaListaStrAmp column, True for "Si"; False elsewhere.
            ''' </summary>
            Public ReadOnly Property ValoreBooleanoNuovo As Boolean
                Get
                    Return m_booleano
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

            ''' <summary>
            ''' In an Elenco column, the index of the text written; -1 elsewhere.
            ''' </summary>
            Public ReadOnly Property ValoreElencoStringheNuovo As Integer
                Get
                    Return m_elenco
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

        ''' <summary>
        ''' The cell clicked in a column with SingoloClickAttivo.
        ''' </summary>
        Public Class ISGriMouseClickEventArgs
            Inherits ISGriIndexEventArgs

            Friend Sub New(ByVal icol As Integer, ByVal irig As Integer)
                MyBase.New(icol, irig)
            End Sub
        End Class

        ''' <summary>
        ''' The cell double-clicked in a column with DoppioClickAttivo.
        ''' </summary>
        Public Class ISGriMouseDoubleClickEventArgs
            Inherits ISGriIndexEventArgs

            Friend Sub New(ByVal icol As Integer, ByVal irig As Integer)
                MyBase.New(icol, irig)
            End Sub
        End Class

        ''' <summary>
        ''' A Personalizzato cell to draw: its background is painted, the handler writes the text
        ''' and then the mark of the current cell.
        ''' </summary>
        Public Class ISGriUserPaintEventArgs
            Inherits ISGriIndexEventArgs

            Private ReadOnly m_g As Graphics
            Private ReadOnly m_r As Rectangle
            Private ReadOnly m_font As Font
            Private ReadOnly m_corrente As Boolean

            Friend Sub New(ByVal icol As Integer, ByVal irig As Integer, ByVal g As Graphics, ByVal r As Rectangle, ByVal font As Font, ByVal corrente As Boolean)
                MyBase.New(icol, irig)
                m_g = g
                m_r = r
                m_font = font
                m_corrente = corrente
            End Sub

            Public Sub DisegnaTesto(ByVal testo As String, ByVal pennello As Brush)
                Dim r As New RectangleF(m_r.X + 2, m_r.Y, m_r.Width - 4, m_r.Height)
                Using sf As New StringFormat(StringFormatFlags.NoWrap) With {.LineAlignment = StringAlignment.Center, .Trimming = StringTrimming.EllipsisCharacter}
                    m_g.DrawString(testo, m_font, pennello, r, sf)
                End Using
            End Sub

            ''' <summary>
            ''' Marks the current cell with a dotted frame.
            ''' </summary>
            Public Sub DisegnaStato()
                If Not m_corrente Then Return
                Dim r As Rectangle = m_r
                r.Inflate(-2, -2)
                ControlPaint.DrawFocusRectangle(m_g, r)
            End Sub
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
        Public Event ISGriMouseClick(ByVal sender As Object, ByVal e As ISGriMouseClickEventArgs)
        Public Event ISGriMouseDoubleClick(ByVal sender As Object, ByVal e As ISGriMouseDoubleClickEventArgs)
        ''' <summary>
        ''' Raised to draw each cell of a Personalizzato column.
        ''' </summary>
        Public Event ISGriUserPaint(ByVal sender As Object, ByVal e As ISGriUserPaintEventArgs)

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
        ''' <summary>
        ''' True from the user's press of the mouse on a cell to the release: the current cell
        ''' that it sets is the user's choice, also when no cell was current before.
        ''' </summary>
        Private m_clic As Boolean
        ''' <summary>
        ''' True after GriAttivaNulla until a row is chosen: the current cell that the grid sets by
        ''' itself when it is created is not a choice.
        ''' </summary>
        Private m_nulla As Boolean
        Private m_tutto As Boolean = True
        Private m_mostra As Boolean
        Private Shared ReadOnly s_sino As String() = {"No", "Si"}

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
            AddHandler Griglia.MouseDown, Sub(sender As Object, e As MouseEventArgs) If m_tutto AndAlso Griglia.HitTest(e.X, e.Y).Type = DataGridViewHitTestType.TopLeftHeader Then Griglia.SelectAll()
            AddHandler Griglia.CellMouseDown, Sub() m_clic = True
            AddHandler Griglia.CellMouseUp, AddressOf Griglia_CellMouseUp
            AddHandler Griglia.CellClick, AddressOf Griglia_CellClick
            AddHandler Griglia.CellDoubleClick, AddressOf Griglia_CellDoubleClick
            AddHandler Griglia.ColumnDividerDoubleClick, AddressOf Griglia_ColumnDividerDoubleClick
            AddHandler Griglia.Enter, Sub() Griglia.Invalidate()
            AddHandler Griglia.Leave, Sub() Griglia.Invalidate()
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

        Public ReadOnly Property GriTitoloColonne As ReadOnlyCollection(Of GriColonna)
            Get
                Return m_colonne.AsReadOnly()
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
                Return If(m_nulla OrElse Griglia.CurrentCell Is Nothing, -1, Griglia.CurrentCell.RowIndex)
            End Get
        End Property

        ''' <summary>
        ''' The index that an Elenco cell holds, -1 when it holds none.
        ''' </summary>
        Public Property GriValoreIndice(ByVal r As Integer, ByVal c As Integer) As Integer
            Get
                Dim v As Object = Griglia.Rows(r).Cells(c).Value
                Return If(TypeOf v Is Integer, CInt(v), -1)
            End Get
            Set(ByVal value As Integer)
                Griglia.Rows(r).Cells(c).Value = value
            End Set
        End Property

        ''' <summary>
        ''' The value of a SceltaListaStrAmp cell; False for a cell that holds none.
        ''' </summary>
        Public Property GriValoreBooleano(ByVal r As Integer, ByVal c As Integer) As Boolean
            Get
                Dim v As Object = Griglia.Rows(r).Cells(c).Value
                Return TypeOf v Is Boolean AndAlso CBool(v)
            End Get
            Set(ByVal value As Boolean)
                Griglia.Rows(r).Cells(c).Value = value
            End Set
        End Property

        ''' <summary>
        ''' Any value the program keeps with a cell, such as what a Personalizzato cell shows.
        ''' </summary>
        Public Property GriValoreDatoUtente(ByVal r As Integer, ByVal c As Integer) As Object
            Get
                Return Griglia.Rows(r).Cells(c).Tag
            End Get
            Set(ByVal value As Object)
                Griglia.Rows(r).Cells(c).Tag = value
                Griglia.InvalidateCell(c, r)
            End Set
        End Property

        ''' <summary>
        ''' The number of rows that hold selected cells, with the first and the last of them
        ''' (-1 when none).
        ''' </summary>
        Public Function GriSelRighe(ByRef prima As Integer, ByRef ultima As Integer) As Integer
            Dim righe As List(Of Integer) = Griglia.SelectedCells.Cast(Of DataGridViewCell)().Select(Function(x) x.RowIndex).Distinct().ToList()
            prima = If(righe.Count > 0, righe.Min(), -1)
            ultima = If(righe.Count > 0, righe.Max(), -1)
            Return righe.Count
        End Function

        ''' <summary>
        ''' Makes the first cell of row r the current one.
        ''' </summary>
        Public Sub GriAttivaRiga(ByVal r As Integer)
            m_dacodice = True
            m_nulla = False
            Griglia.ClearSelection()
            Griglia.CurrentCell = Griglia(0, r)
            m_riga = GriSelRig
            m_dacodice = False
        End Sub

        ''' <summary>
        ''' Leaves no current cell and no selection.
        ''' </summary>
        Public Sub GriAttivaNulla()
            m_dacodice = True
            m_nulla = True
            Griglia.CurrentCell = Nothing
            Griglia.ClearSelection()
            m_riga = GriSelRig
            m_dacodice = False
        End Sub

        ''' <summary>
        ''' True shows the selection also while the grid does not have the focus.
        ''' </summary>
        Public Property GriMostraSempreSelezione As Boolean
            Get
                Return m_mostra
            End Get
            Set(ByVal value As Boolean)
                m_mostra = value
                Griglia.Invalidate()
            End Set
        End Property

        ''' <summary>
        ''' True lets a click on the top left corner select every cell.
        ''' </summary>
        Public Property GriSelezioneTuttoAttiva As Boolean
            Get
                Return m_tutto
            End Get
            Set(ByVal value As Boolean)
                m_tutto = value
            End Set
        End Property

        ''' <summary>
        ''' A click on the current cell when no row was chosen chooses its row.
        ''' </summary>
        Private Sub Griglia_CellMouseUp(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs)
            m_clic = False
            If m_nulla AndAlso e.RowIndex >= 0 AndAlso Griglia.CurrentCell IsNot Nothing AndAlso Griglia.CurrentCell.RowIndex = e.RowIndex Then
                m_nulla = False
                m_riga = e.RowIndex
                RaiseEvent ISGriSelectedIndexChanged(Me, New ISGriSelectedIndexChangedEventArgs)
            End If
        End Sub

        Private Sub Griglia_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
            If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 AndAlso m_colonne(e.ColumnIndex).SingoloClickAttivo Then
                RaiseEvent ISGriMouseClick(Me, New ISGriMouseClickEventArgs(e.ColumnIndex, e.RowIndex))
            End If
        End Sub

        Private Sub Griglia_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
            If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 AndAlso m_colonne(e.ColumnIndex).DoppioClickAttivo Then
                RaiseEvent ISGriMouseDoubleClick(Me, New ISGriMouseDoubleClickEventArgs(e.ColumnIndex, e.RowIndex))
            End If
        End Sub

        Private Sub Griglia_ColumnDividerDoubleClick(ByVal sender As Object, ByVal e As DataGridViewColumnDividerDoubleClickEventArgs)
            Dim c As GriColonna = m_colonne(e.ColumnIndex)
            If c.LarghezzaPredefinita > 0 Then
                c.Larghezza = c.LarghezzaPredefinita
                e.Handled = True
            End If
        End Sub

        ''' <summary>
        ''' Writes a column's title, with its unit when the column has one unit for all its cells.
        ''' </summary>
        Friend Sub AggiornaColonna(ByVal c As GriColonna)
            Dim u As String = c.NomeUnita
            c.Colonna.HeaderText = If(m_stessaunita AndAlso u <> "", c.Titolo & " [" & u & "]", c.Titolo)
            c.Colonna.DefaultCellStyle.Alignment = If(c.TipoDato = TabTipoDato.Numero, DataGridViewContentAlignment.MiddleRight, DataGridViewContentAlignment.MiddleLeft)
            c.Colonna.ReadOnly = c.SolaLettura OrElse c.TipoDato = TabTipoDato.Personalizzato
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
            Dim col As GriColonna = m_colonne(c)
            If col.TipoDato = TabTipoDato.Elenco AndAlso TypeOf valore Is Integer Then
                Dim i As Integer = CInt(valore)
                Return If(i >= 0 AndAlso i < col.TipoDatoElenco.Length, col.TipoDatoElenco(i), "")
            End If
            If TypeOf valore Is Boolean Then Return s_sino(If(CBool(valore), 1, 0))
            If Not TypeOf valore Is Double Then Return Convert.ToString(valore, CultureInfo.CurrentCulture)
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
            If e.ColumnIndex >= 0 AndAlso e.RowIndex >= 0 AndAlso m_colonne(e.ColumnIndex).TipoDato = TabTipoDato.Personalizzato Then
                e.PaintBackground(e.ClipBounds, m_mostra OrElse Griglia.ContainsFocus)
                Dim corrente As Boolean = Griglia.CurrentCell IsNot Nothing AndAlso Griglia.CurrentCell.RowIndex = e.RowIndex AndAlso Griglia.CurrentCell.ColumnIndex = e.ColumnIndex
                RaiseEvent ISGriUserPaint(Me, New ISGriUserPaintEventArgs(e.ColumnIndex, e.RowIndex, e.Graphics, e.CellBounds, e.CellStyle.Font, corrente))
                e.Handled = True
                Return
            End If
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
            ' Without GriMostraSempreSelezione the selection shows only while the grid has the focus.
            If Not m_mostra AndAlso Not Griglia.ContainsFocus Then
                e.CellStyle.SelectionBackColor = e.CellStyle.BackColor
                e.CellStyle.SelectionForeColor = e.CellStyle.ForeColor
            End If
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
            Dim sino As Boolean = col.TipoDato = TabTipoDato.SceltaListaStrAmp
            Dim k As Integer = Array.FindIndex(If(sino, s_sino, col.TipoDatoElenco), Function(x) String.Equals(x, t.Trim(), StringComparison.CurrentCultureIgnoreCase))
            If (col.TipoDato = TabTipoDato.Elenco OrElse sino) AndAlso k < 0 Then Return False
            Dim e As New ISGriTextChangingEventArgs(c, r, t, v, If(col.TipoDato = TabTipoDato.Elenco, k, -1), sino AndAlso k = 1)
            RaiseEvent ISGriTextChanging(Me, e)
            If Not e.ConsentiModifica Then Return False
            Griglia.Rows(r).Cells(c).Value = If(col.TipoDato = TabTipoDato.Numero, CObj(v), If(col.TipoDato = TabTipoDato.Elenco, CObj(k), If(sino, CObj(k = 1), t)))
            Return True
        End Function

        Private Sub Griglia_CurrentCellChanged(ByVal sender As Object, ByVal e As EventArgs)
            If m_clic Then m_nulla = False
            Dim r As Integer = GriSelRig
            If r = m_riga Then Return
            Dim prima As Integer = m_riga
            m_riga = r
            ' The grid also drops and sets its current cell by itself while it is created and
            ' bound; only a move from a row to another one is the user's.
            If Not m_dacodice AndAlso (prima >= 0 OrElse m_clic) AndAlso r >= 0 Then RaiseEvent ISGriSelectedIndexChanged(Me, New ISGriSelectedIndexChangedEventArgs)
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
