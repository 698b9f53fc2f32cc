' Stand-in for the missing OmniaIS library, written from the way this project calls it.

Namespace OmniaIS

    ''' <summary>
    ''' A column of panels: its children stand one under the other in the order of Controls (the
    ''' first on top), 3 pixels from the sides and 6 pixels apart, as wide as the column allows.
    ''' They are laid out again whenever one of them changes height (folded, opened or dragged);
    ''' with AutoSize the column is as tall as its panels.
    ''' </summary>
    Public Class CtrPanColonna
        Inherits Panel

        Friend Const Margine As Integer = 3

        Private m_inlayout As Boolean
        Private m_autosize As Boolean

        Protected Overrides Sub OnControlAdded(ByVal e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            AddHandler e.Control.SizeChanged, AddressOf Figlio_Cambiato
        End Sub

        Protected Overrides Sub OnControlRemoved(ByVal e As ControlEventArgs)
            RemoveHandler e.Control.SizeChanged, AddressOf Figlio_Cambiato
            MyBase.OnControlRemoved(e)
        End Sub

        Private Sub Figlio_Cambiato(ByVal sender As Object, ByVal e As EventArgs)
            If Not m_inlayout Then PerformLayout()
        End Sub

        ''' <summary>
        ''' The height of the stacked panels with their margins.
        ''' </summary>
        Friend Function AltezzaContenuto() As Integer
            Dim h As Integer = Margine
            For Each c As Control In Controls
                h += c.Height + 2 * Margine
            Next
            Return h - Margine
        End Function

        ''' <summary>
        ''' True makes the column as tall as its panels. Only the height follows them: the width is
        ''' the column's own, set or anchored by its parent, so the flag is not handed to the
        ''' layout engine, which would also size the width to the content.
        ''' </summary>
        Public Overrides Property AutoSize As Boolean
            Get
                Return m_autosize
            End Get
            Set(ByVal value As Boolean)
                m_autosize = value
                PerformLayout()
            End Set
        End Property

        Protected Overrides Sub OnLayout(ByVal levent As LayoutEventArgs)
            MyBase.OnLayout(levent)
            If m_inlayout Then Return
            m_inlayout = True
            Dim y As Integer = Margine
            For Each c As Control In Controls
                c.SetBounds(Margine, y, Width - 2 * Margine, c.Height)
                y += c.Height + 2 * Margine
            Next
            If m_autosize Then Height = AltezzaContenuto()
            m_inlayout = False
        End Sub

    End Class

    ''' <summary>
    ''' A panel that folds up to its 20-pixel title bar when the bar is clicked and opens again at
    ''' its height on the next click. Its content lies under the bar. With PanAttivaPassoAltezza
    ''' the user sets its height by dragging its bottom edge.
    ''' </summary>
    Public Class CtrPanTendina
        Inherits Panel

        Public Enum TipoDisegno
            ''' <summary>
            ''' The title, with a line under the bar.
            ''' </summary>
            Linea
            ''' <summary>
            ''' IS PaliSol: the same, the title in the bar.
            ''' </summary>
            NomeEValoreInBarra = Linea
            ''' <summary>
            ''' IS PortaPalo's name of the same drawing.
            ''' </summary>
            S = Linea
            ''' <summary>
            ''' IS SuperFond's name of the same drawing, for a panel that folds.
            ''' </summary>
            Comprimibile = Linea
            ''' <summary>
            ''' IS GeoRel's name of the same drawing.
            ''' </summary>
            Riempimento = Linea
            ''' <summary>
            ''' IS CedoGran's name of the same drawing.
            ''' </summary>
            Folder = Linea
        End Enum

        Friend Const AltezzaTitolo As Integer = 20
        ''' <summary>
        ''' The height of the band at the bottom edge that is dragged to change the height.
        ''' </summary>
        Friend Const AltezzaPresa As Integer = 4

        Private m_titolo As String = ""
        Private m_immagine As Image
        Private m_disegno As TipoDisegno = TipoDisegno.Linea
        Private m_passo As Boolean
        Private m_chiusa As Boolean
        ''' <summary>
        ''' The height to open at again, kept while folded.
        ''' </summary>
        Private m_altezza As Integer
        ''' <summary>
        ''' While the bottom edge is dragged: how far the pointer is from the height.
        ''' </summary>
        Private m_trascina As Boolean
        Private m_scarto As Integer

        Public Sub New()
            DoubleBuffered = True
            ResizeRedraw = True
            Padding = New Padding(0, AltezzaTitolo, 0, 0)
        End Sub

        Public Property PanTitolo As String
            Get
                Return m_titolo
            End Get
            Set(ByVal value As String)
                m_titolo = value
                Invalidate()
            End Set
        End Property

        Public Property PanImmagine As Image
            Get
                Return m_immagine
            End Get
            Set(ByVal value As Image)
                m_immagine = value
                Invalidate()
            End Set
        End Property

        Public Property PanTipoDisegno As TipoDisegno
            Get
                Return m_disegno
            End Get
            Set(ByVal value As TipoDisegno)
                m_disegno = value
                Invalidate()
            End Set
        End Property

        ''' <summary>
        ''' True lets the user drag the bottom edge to change the height; a band of a few pixels
        ''' is kept free of content there.
        ''' </summary>
        Public Property PanAttivaPassoAltezza As Boolean
            Get
                Return m_passo
            End Get
            Set(ByVal value As Boolean)
                m_passo = value
                Padding = New Padding(0, AltezzaTitolo, 0, If(value, AltezzaPresa, 0))
            End Set
        End Property

        ''' <summary>
        ''' Folds the panel to its bar, or opens it at the height it had. The content is hidden
        ''' while folded, so that it keeps its size and layout.
        ''' </summary>
        Friend Sub Commuta()
            m_chiusa = Not m_chiusa
            If m_chiusa Then m_altezza = Height
            For Each c As Control In Controls
                c.Visible = Not m_chiusa
            Next
            Height = If(m_chiusa, AltezzaTitolo, m_altezza)
            Invalidate()
        End Sub

        ''' <summary>
        ''' Opens the panel when it is folded.
        ''' </summary>
        Public Sub PanApri()
            If m_chiusa Then Commuta()
        End Sub

        ''' <summary>
        ''' Folds the panel when it is open.
        ''' </summary>
        Public Sub PanChiudi()
            If Not m_chiusa Then Commuta()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            Dim x As Integer = 4
            ' A triangle that points down when open and right when folded.
            Dim m As Integer = AltezzaTitolo \ 2
            Dim punte As Point() = If(m_chiusa,
                {New Point(x, m - 5), New Point(x + 5, m), New Point(x, m + 5)},
                {New Point(x - 1, m - 3), New Point(x + 9, m - 3), New Point(x + 4, m + 2)})
            g.FillPolygon(SystemBrushes.ControlText, punte)
            x += 14
            If m_immagine IsNot Nothing Then
                g.DrawImage(m_immagine, New Rectangle(x, 2, AltezzaTitolo - 4, AltezzaTitolo - 4))
                x += AltezzaTitolo
            End If
            Using f As New Font(Font, FontStyle.Bold)
                TextRenderer.DrawText(g, m_titolo, f, New Rectangle(x, 0, Width - x, AltezzaTitolo - 1), ForeColor,
                                      TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis Or TextFormatFlags.NoPrefix)
            End Using
            g.DrawLine(SystemPens.ControlDark, 0, AltezzaTitolo - 1, Width, AltezzaTitolo - 1)
            If m_passo AndAlso Not m_chiusa Then
                g.DrawLine(SystemPens.ControlLight, 0, Height - 1, Width, Height - 1)
            End If
        End Sub

        Private Function SuPresa(ByVal y As Integer) As Boolean
            Return m_passo AndAlso Not m_chiusa AndAlso y >= Height - AltezzaPresa
        End Function

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            If e.Button <> MouseButtons.Left Then Return
            If SuPresa(e.Y) Then
                m_trascina = True
                m_scarto = Height - e.Y
            ElseIf e.Y < AltezzaTitolo Then
                Commuta()
            End If
        End Sub

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            If m_trascina Then
                Height = Math.Max(2 * AltezzaTitolo, e.Y + m_scarto)
            Else
                Cursor = If(SuPresa(e.Y), Cursors.SizeNS, If(e.Y < AltezzaTitolo, Cursors.Hand, Cursors.Default))
            End If
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            m_trascina = False
        End Sub

    End Class

End Namespace
