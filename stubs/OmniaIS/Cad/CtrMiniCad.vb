' Stand-in for the missing OmniaIS library, written from the way this project calls it.

Imports System.ComponentModel
Imports System.Drawing.Drawing2D

Namespace OmniaIS

    ''' <summary>
    ''' The kinds of snap of the CAD control.
    ''' </summary>
    Public Enum CadTipoTrappola
        Griglia
    End Enum

    ''' <summary>
    ''' A small CAD view. The model puts lines, filled polygons and texts on named layers; the
    ''' control draws the readable layers with the Y axis up and the same scale on both axes, fits,
    ''' zooms and pans the view, draws the snap grid and reports the mouse position in world units,
    ''' snapped to the grid.
    ''' </summary>
    Public Class CtrMiniCad
        Inherits UserControl
        Implements ISupportInitialize

        ''' <summary>
        ''' The world point under the mouse, after the snap.
        ''' </summary>
        Public Class ISCadMouseEventArgs
            Inherits EventArgs

            Private ReadOnly m_p As G2dPunto

            Friend Sub New(ByVal p As G2dPunto)
                m_p = p
            End Sub

            Public ReadOnly Property TrappolaPuntoReale As G2dPunto
                Get
                    Return m_p
                End Get
            End Property

        End Class

        ''' <summary>
        ''' Raised on a click of the left button.
        ''' </summary>
        Public Event ISCadMouseClick(ByVal sender As Object, ByVal e As ISCadMouseEventArgs)
        Public Event ISCadMouseMove(ByVal sender As Object, ByVal e As ISCadMouseEventArgs)

        ''' <summary>
        ''' Grid lines are not drawn when they would be closer than this, in pixels.
        ''' </summary>
        Private Const PassoMinimoGrigliaPx As Double = 5

        Private ReadOnly m_livelli As CadCollezioneLivelli
        Private m_sospeso As Boolean
        Private m_init As Boolean
        Private m_solotz As Boolean

        ' The view: world point at the centre of the control and pixels per world unit; a scale
        ' of 0 means that no view has been set yet, and the first use fits one.
        Private m_cx As Double
        Private m_cy As Double
        Private m_scala As Double
        ' The world box of the last fit, kept while the user has not zoomed or panned since, so
        ' that a resize fits it again.
        Private m_ottimizzata As Boolean
        Private m_limiti As Double()

        Private m_passox As Double = 1
        Private m_passoy As Double = 1
        Private m_origine As New G2dPunto(0, 0)
        Private m_trappola As Boolean
        Private ReadOnly m_tipi As New HashSet(Of CadTipoTrappola) From {CadTipoTrappola.Griglia}
        Private m_nodidistanza As Integer = CInt(PassoMinimoGrigliaPx)
        Private m_trappoladistanza As Integer

        Private m_elastico As G2dPunto
        Private m_elasticofin As G2dPunto
        Private m_elasticofinestra As Boolean

        Public Sub New()
            m_livelli = New CadCollezioneLivelli(Me)
            DoubleBuffered = True
            SetStyle(ControlStyles.ResizeRedraw, True)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            m_init = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            m_init = False
            Ridisegna()
        End Sub

        ''' <summary>
        ''' True: CadVistaOttimizza fits the view to the entities of the active layer only;
        ''' False: to those of every readable layer.
        ''' </summary>
        Public Property CadSoloLimitiTZ As Boolean
            Get
                Return m_solotz
            End Get
            Set(ByVal value As Boolean)
                m_solotz = value
            End Set
        End Property

        ''' <summary>
        ''' True pauses the painting; False paints again.
        ''' </summary>
        Public Property CadSospendiDisegno As Boolean
            Get
                Return m_sospeso
            End Get
            Set(ByVal value As Boolean)
                m_sospeso = value
                Ridisegna()
            End Set
        End Property

        Public ReadOnly Property CadLivelli As CadCollezioneLivelli
            Get
                Return m_livelli
            End Get
        End Property

#Region "Snap"

        Public Property CadTrappolaGrigliaPassoX As Double
            Get
                Return m_passox
            End Get
            Set(ByVal value As Double)
                m_passox = value
                Ridisegna()
            End Set
        End Property

        Public Property CadTrappolaGrigliaPassoY As Double
            Get
                Return m_passoy
            End Get
            Set(ByVal value As Double)
                m_passoy = value
                Ridisegna()
            End Set
        End Property

        ''' <summary>
        ''' A node of the grid; the others are whole steps away from it.
        ''' </summary>
        Public Property CadTrappolaGrigliaOrigine As G2dPunto
            Get
                Return m_origine
            End Get
            Set(ByVal value As G2dPunto)
                m_origine = value
                Ridisegna()
            End Set
        End Property

        ''' <summary>
        ''' The main switch of the snap; each kind also has its own switch.
        ''' </summary>
        Public Property CadTrappolaAttiva As Boolean
            Get
                Return m_trappola
            End Get
            Set(ByVal value As Boolean)
                m_trappola = value
                Ridisegna()
            End Set
        End Property

        Public Sub CadTrappolaAttivaTutti(ByVal att As Boolean)
            For Each t As CadTipoTrappola In [Enum].GetValues(GetType(CadTipoTrappola))
                CadTrappolaAttivaTipo(t, att)
            Next
        End Sub

        Public Sub CadTrappolaAttivaTipo(ByVal tipo As CadTipoTrappola, ByVal att As Boolean)
            If att Then
                m_tipi.Add(tipo)
            Else
                m_tipi.Remove(tipo)
            End If
            Ridisegna()
        End Sub

        Public Function CadTrappolaTipoAttivo(ByVal tipo As CadTipoTrappola) As Boolean
            Return m_tipi.Contains(tipo)
        End Function

        ''' <summary>
        ''' The grid's nodes are drawn only while they are at least this many pixels apart.
        ''' </summary>
        Public Property CadNodiDistanza As Integer
            Get
                Return m_nodidistanza
            End Get
            Set(ByVal value As Integer)
                m_nodidistanza = value
                Ridisegna()
            End Set
        End Property

        ''' <summary>
        ''' The snap takes a grid node only when the mouse is within this many pixels of it on
        ''' both axes; 0 takes the nearest node wherever the mouse is.
        ''' </summary>
        Public Property CadTrappolaDistanza As Integer
            Get
                Return m_trappoladistanza
            End Get
            Set(ByVal value As Integer)
                m_trappoladistanza = value
            End Set
        End Property

        Private ReadOnly Property GrigliaAttiva As Boolean
            Get
                Return m_trappola AndAlso m_tipi.Contains(CadTipoTrappola.Griglia)
            End Get
        End Property

        ''' <summary>
        ''' The grid node nearest to p.
        ''' </summary>
        Private Function Aggancia(ByVal p As G2dPunto) As G2dPunto
            Return New G2dPunto(m_origine.x + Math.Round((p.x - m_origine.x) / m_passox) * m_passox,
                                m_origine.y + Math.Round((p.y - m_origine.y) / m_passoy) * m_passoy)
        End Function

#End Region

#Region "Entities"

        Friend ReadOnly Property LivelloAttivo As String
            Get
                Return m_livelli.Attivo
            End Get
        End Property

        ''' <summary>
        ''' Removes every entity of a layer.
        ''' </summary>
        Friend Sub SvuotaLivello(ByVal nome As String)
            m_livelli.Livello(nome).Entita.Clear()
            Ridisegna()
        End Sub

        ''' <summary>
        ''' Adds a segment to the active layer.
        ''' </summary>
        Friend Sub Linea(ByVal p1 As G2dPunto, ByVal p2 As G2dPunto, ByVal colore As Color)
            Aggiungi(New CadLinea(p1, p2, colore))
        End Sub

        ''' <summary>
        ''' Adds a closed polygon to the active layer. Color.Empty leaves out the fill or the
        ''' border.
        ''' </summary>
        Friend Sub Poligono(ByVal punti As IList(Of G2dPunto), ByVal riempimento As Color, ByVal bordo As Color)
            Aggiungi(New CadPoligono(punti.ToArray(), riempimento, bordo))
        End Sub

        ''' <summary>
        ''' Adds a text to the active layer, written in the control's Font whatever the zoom.
        ''' allineamento tells which point of the text's box lies on p: TopLeft puts p at the top
        ''' left corner of the box (the text runs right and down from p), MiddleCenter puts p at
        ''' the centre of the box, BottomRight at its bottom right corner, and so on.
        ''' </summary>
        Friend Sub Testo(ByVal p As G2dPunto, ByVal testo As String, ByVal colore As Color, ByVal allineamento As ContentAlignment)
            Aggiungi(New CadTesto(p, testo, colore, allineamento))
        End Sub

        Private Sub Aggiungi(ByVal e As CadEntita)
            m_livelli.Livello(m_livelli.Attivo).Entita.Add(e)
            Ridisegna()
        End Sub

        ''' <summary>
        ''' The entities that the fit takes into account.
        ''' </summary>
        Private Function EntitaLimiti() As List(Of CadEntita)
            Dim l As New List(Of CadEntita)
            If m_solotz Then
                l.AddRange(m_livelli.Livello(m_livelli.Attivo).Entita)
            Else
                For Each lv As CadLivello In m_livelli.Ordinati
                    If lv.Leggibile Then l.AddRange(lv.Entita)
                Next
            End If
            Return l
        End Function

#End Region

#Region "View"

        ''' <summary>
        ''' Fits the view to the drawing, with a small margin.
        ''' </summary>
        Public Sub CadVistaOttimizza()
            Ottimizza()
            Ridisegna()
        End Sub

        Private Sub Ottimizza()
            Using bmp As New Bitmap(1, 1), g As Graphics = Graphics.FromImage(bmp)
                m_limiti = Limiti(g, ClientRectangle)
            End Using
            ImpostaVista(CadVista.Adatta(m_limiti, ClientRectangle))
            m_ottimizzata = True
        End Sub

        ''' <summary>
        ''' The world box that a fit into area must show: the entities' extents, widened by the
        ''' texts' boxes at the scale of the fit and by a margin. The texts keep their size in
        ''' pixels, so their world size depends on the scale; a few rounds settle it. With no
        ''' entity, the box from -1 to 1 about the origin.
        ''' </summary>
        Private Function Limiti(ByVal g As Graphics, ByVal area As Rectangle) As Double()
            Dim ent As List(Of CadEntita) = EntitaLimiti()
            If ent.Count = 0 Then Return New Double() {-1, 1, -1, 1}
            Dim x0 As Double = Double.MaxValue, x1 As Double = Double.MinValue
            Dim y0 As Double = Double.MaxValue, y1 As Double = Double.MinValue
            For Each e As CadEntita In ent
                For Each p As G2dPunto In e.Punti
                    x0 = Math.Min(x0, p.x) : x1 = Math.Max(x1, p.x)
                    y0 = Math.Min(y0, p.y) : y1 = Math.Max(y1, p.y)
                Next
            Next
            Dim margine As Double = Math.Max(10, 0.04 * Math.Min(area.Width, area.Height))
            Dim lim As Double() = {x0, x1, y0, y1}
            For giro As Integer = 1 To 3
                Dim s As Double = CadVista.Adatta(lim, area).Scala
                lim = New Double() {x0, x1, y0, y1}
                For Each e As CadEntita In ent
                    Dim b As RectangleF = e.RiquadroPx(g, Font)
                    If b.IsEmpty Then Continue For
                    Dim p As G2dPunto = e.Punti(0)
                    lim(0) = Math.Min(lim(0), p.x + b.Left / s)
                    lim(1) = Math.Max(lim(1), p.x + b.Right / s)
                    lim(2) = Math.Min(lim(2), p.y - b.Bottom / s)
                    lim(3) = Math.Max(lim(3), p.y - b.Top / s)
                Next
                lim(0) -= margine / s : lim(1) += margine / s
                lim(2) -= margine / s : lim(3) += margine / s
            Next
            Return lim
        End Function

        ''' <summary>
        ''' Shows the window with corners p1 and p2, as large as it fits.
        ''' </summary>
        Friend Sub VistaFinestra(ByVal p1 As G2dPunto, ByVal p2 As G2dPunto)
            ImpostaVista(CadVista.Adatta(New Double() {Math.Min(p1.x, p2.x), Math.Max(p1.x, p2.x), Math.Min(p1.y, p2.y), Math.Max(p1.y, p2.y)}, ClientRectangle))
            Ridisegna()
        End Sub

        ''' <summary>
        ''' Multiplies the scale by fattore (above 1 enlarges the drawing) and puts centro at the
        ''' middle of the control.
        ''' </summary>
        Friend Sub VistaScala(ByVal fattore As Double, ByVal centro As G2dPunto)
            AssicuraVista()
            ImpostaVista(New CadVista(centro.x, centro.y, m_scala * fattore, ClientRectangle))
            Ridisegna()
        End Sub

        ''' <summary>
        ''' Moves the drawing on the screen by (dx, dy) world units: what was under a point comes
        ''' under the point (dx, dy) away from it.
        ''' </summary>
        Friend Sub VistaTrasla(ByVal dx As Double, ByVal dy As Double)
            AssicuraVista()
            ImpostaVista(New CadVista(m_cx - dx, m_cy - dy, m_scala, ClientRectangle))
            Ridisegna()
        End Sub

        Private Sub ImpostaVista(ByVal v As CadVista)
            m_cx = v.Cx
            m_cy = v.Cy
            m_scala = v.Scala
            m_ottimizzata = False
        End Sub

        Private Sub AssicuraVista()
            If m_scala = 0 Then Ottimizza()
        End Sub

        Private Function VistaCorrente() As CadVista
            AssicuraVista()
            Return New CadVista(m_cx, m_cy, m_scala, ClientRectangle)
        End Function

        ''' <summary>
        ''' Where a world point lies on the control, in client pixels.
        ''' </summary>
        Friend Function ASchermo(ByVal p As G2dPunto) As PointF
            Return VistaCorrente().ASchermo(p)
        End Function

        ''' <summary>
        ''' The world point at a client pixel, without snap.
        ''' </summary>
        Friend Function DaSchermo(ByVal x As Single, ByVal y As Single) As G2dPunto
            Return VistaCorrente().DaSchermo(x, y)
        End Function

        Protected Overrides Sub OnSizeChanged(ByVal e As EventArgs)
            If m_ottimizzata Then
                Dim lim As Double() = m_limiti
                ImpostaVista(CadVista.Adatta(lim, ClientRectangle))
                m_ottimizzata = True
            End If
            MyBase.OnSizeChanged(e)
        End Sub

#End Region

#Region "Rubber band"

        ''' <summary>
        ''' The first pick of a command; from it a line, or a rectangle when ElasticoFinestra is
        ''' True, follows the mouse. Nothing: no rubber band.
        ''' </summary>
        Friend Property Elastico As G2dPunto
            Get
                Return m_elastico
            End Get
            Set(ByVal value As G2dPunto)
                m_elastico = value
                Ridisegna()
            End Set
        End Property

        Friend Property ElasticoFinestra As Boolean
            Get
                Return m_elasticofinestra
            End Get
            Set(ByVal value As Boolean)
                m_elasticofinestra = value
                Ridisegna()
            End Set
        End Property

        ''' <summary>
        ''' The mouse point that the rubber band reaches.
        ''' </summary>
        Friend Sub MuoviElastico(ByVal p As G2dPunto)
            m_elasticofin = p
            If m_elastico IsNot Nothing Then Ridisegna()
        End Sub

#End Region

#Region "Mouse"

        Private Function PuntoMouse(ByVal pt As Point) As G2dPunto
            Dim p As G2dPunto = DaSchermo(pt.X, pt.Y)
            If GrigliaAttiva Then
                Dim n As G2dPunto = Aggancia(p)
                Dim q As PointF = ASchermo(n)
                If m_trappoladistanza = 0 OrElse (Math.Abs(q.X - pt.X) <= m_trappoladistanza AndAlso Math.Abs(q.Y - pt.Y) <= m_trappoladistanza) Then p = n
            End If
            Return p
        End Function

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            RaiseEvent ISCadMouseMove(Me, New ISCadMouseEventArgs(PuntoMouse(e.Location)))
        End Sub

        Protected Overrides Sub OnMouseClick(ByVal e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            If e.Button = MouseButtons.Left Then RaiseEvent ISCadMouseClick(Me, New ISCadMouseEventArgs(PuntoMouse(e.Location)))
        End Sub

#End Region

#Region "Painting"

        ''' <summary>
        ''' Repaints, unless the painting is paused or the control is being initialised.
        ''' </summary>
        Friend Sub Ridisegna()
            If Not m_sospeso AndAlso Not m_init Then Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            If m_sospeso OrElse m_init Then Return
            Dim v As CadVista = VistaCorrente()
            DisegnaLivelli(e.Graphics, v)
            DisegnaGriglia(e.Graphics, v)
            DisegnaElastico(e.Graphics, v)
        End Sub

        ''' <summary>
        ''' Draws the readable layers on g, fitted into area (extents, margin, Y up) over the
        ''' control's BackColor, whatever the control's own view. For report images and the
        ''' clipboard.
        ''' </summary>
        Friend Sub Disegna(ByVal g As Graphics, ByVal area As Rectangle)
            Dim stato As GraphicsState = g.Save()
            g.SetClip(area)
            Using br As New SolidBrush(BackColor)
                g.FillRectangle(br, area)
            End Using
            DisegnaLivelli(g, CadVista.Adatta(Limiti(g, area), area))
            g.Restore(stato)
        End Sub

        Private Sub DisegnaLivelli(ByVal g As Graphics, ByVal v As CadVista)
            g.SmoothingMode = SmoothingMode.AntiAlias
            For Each lv As CadLivello In m_livelli.Ordinati
                If Not lv.Leggibile Then Continue For
                For Each ent As CadEntita In lv.Entita
                    ent.Disegna(g, v, Font)
                Next
            Next
        End Sub

        ''' <summary>
        ''' Faint lines through the grid nodes, when the grid snap is on and the lines are not too
        ''' close together. They go over the entities, so that the grid shows on filled areas too.
        ''' </summary>
        Private Sub DisegnaGriglia(ByVal g As Graphics, ByVal v As CadVista)
            If Not GrigliaAttiva Then Return
            If m_passox * v.Scala < m_nodidistanza OrElse m_passoy * v.Scala < m_nodidistanza Then Return
            Dim a As G2dPunto = v.DaSchermo(0, ClientSize.Height)
            Dim b As G2dPunto = v.DaSchermo(ClientSize.Width, 0)
            Using pen As New Pen(Color.FromArgb(40, ForeColor))
                For i As Double = Math.Ceiling((a.x - m_origine.x) / m_passox) To Math.Floor((b.x - m_origine.x) / m_passox)
                    Dim x As Single = v.ASchermo(New G2dPunto(m_origine.x + i * m_passox, 0)).X
                    g.DrawLine(pen, x, 0, x, ClientSize.Height)
                Next
                For j As Double = Math.Ceiling((a.y - m_origine.y) / m_passoy) To Math.Floor((b.y - m_origine.y) / m_passoy)
                    Dim y As Single = v.ASchermo(New G2dPunto(0, m_origine.y + j * m_passoy)).Y
                    g.DrawLine(pen, 0, y, ClientSize.Width, y)
                Next
            End Using
        End Sub

        Private Sub DisegnaElastico(ByVal g As Graphics, ByVal v As CadVista)
            If m_elastico Is Nothing OrElse m_elasticofin Is Nothing Then Return
            Dim a As PointF = v.ASchermo(m_elastico)
            Dim b As PointF = v.ASchermo(m_elasticofin)
            Using pen As New Pen(ForeColor)
                pen.DashStyle = DashStyle.Dash
                If m_elasticofinestra Then
                    g.DrawRectangle(pen, Math.Min(a.X, b.X), Math.Min(a.Y, b.Y), Math.Abs(b.X - a.X), Math.Abs(b.Y - a.Y))
                Else
                    g.DrawLine(pen, a, b)
                End If
            End Using
        End Sub

#End Region

        ''' <summary>
        ''' Puts a picture of the whole drawing on the clipboard, beside what is there already
        ''' (the program copies its model first in its own format).
        ''' </summary>
        Public Sub CadAppuntiCopiaTutto()
            Dim bmp As New Bitmap(ClientSize.Width, ClientSize.Height)
            Using g As Graphics = Graphics.FromImage(bmp)
                Disegna(g, New Rectangle(Point.Empty, bmp.Size))
            End Using
            Dim dati As New DataObject()
            Dim prec As IDataObject = Clipboard.GetDataObject()
            If prec IsNot Nothing Then
                For Each f As String In prec.GetFormats(False)
                    dati.SetData(f, False, prec.GetData(f, False))
                Next
            End If
            ' Under Mono the "Bitmap" format does not survive the clipboard, while the format named
            ' after the type does (GetData(GetType(Bitmap)) reads it); Windows readers use "Bitmap".
            dati.SetData(DataFormats.Bitmap, True, bmp)
            dati.SetData(GetType(Bitmap), bmp)
            Clipboard.SetDataObject(dati, True)
        End Sub

    End Class

    ''' <summary>
    ''' The layers of a CtrMiniCad, in the order they were made, which is the drawing order.
    ''' </summary>
    Public Class CadCollezioneLivelli

        Private ReadOnly m_cad As CtrMiniCad
        Private ReadOnly m_livelli As New Dictionary(Of String, CadLivello)
        Private ReadOnly m_ordinati As New List(Of CadLivello)
        Private m_attivo As String = String.Empty

        Friend Sub New(ByVal cad As CtrMiniCad)
            m_cad = cad
        End Sub

        ''' <summary>
        ''' Makes a new layer; attiva True also makes it the one that receives the entities.
        ''' </summary>
        Public Sub Crea(ByVal nome As String, ByVal attiva As Boolean)
            Dim lv As New CadLivello(nome)
            m_livelli.Add(nome, lv)
            m_ordinati.Add(lv)
            If attiva Then m_attivo = nome
        End Sub

        ''' <summary>
        ''' Makes the layer the one that receives the entities, making it first if there is none
        ''' of that name.
        ''' </summary>
        Public Sub Attiva(ByVal nome As String)
            If Not m_livelli.ContainsKey(nome) Then Crea(nome, False)
            m_attivo = nome
        End Sub

        ''' <summary>
        ''' Whether the layer's entities may be snapped to. Kept as the layer's state.
        ''' </summary>
        Public Property StatoIntrappolabile(ByVal nome As String) As Boolean
            Get
                Return m_livelli(nome).Intrappolabile
            End Get
            Set(ByVal value As Boolean)
                m_livelli(nome).Intrappolabile = value
            End Set
        End Property

        ''' <summary>
        ''' Whether the layer's entities may be selected. Kept as the layer's state.
        ''' </summary>
        Public Property StatoSelezionabile(ByVal nome As String) As Boolean
            Get
                Return m_livelli(nome).Selezionabile
            End Get
            Set(ByVal value As Boolean)
                m_livelli(nome).Selezionabile = value
            End Set
        End Property

        ''' <summary>
        ''' False hides the layer: it is neither drawn nor counted in the extents.
        ''' </summary>
        Public Property StatoLeggibile(ByVal nome As String) As Boolean
            Get
                Return m_livelli(nome).Leggibile
            End Get
            Set(ByVal value As Boolean)
                m_livelli(nome).Leggibile = value
                m_cad.Ridisegna()
            End Set
        End Property

        Friend ReadOnly Property Attivo As String
            Get
                Return m_attivo
            End Get
        End Property

        Friend Function Livello(ByVal nome As String) As CadLivello
            Return m_livelli(nome)
        End Function

        Friend ReadOnly Property Ordinati As List(Of CadLivello)
            Get
                Return m_ordinati
            End Get
        End Property

    End Class

    Friend Class CadLivello

        Friend ReadOnly Nome As String
        Friend Intrappolabile As Boolean = True
        Friend Selezionabile As Boolean = True
        Friend Leggibile As Boolean = True
        Friend ReadOnly Entita As New List(Of CadEntita)

        Friend Sub New(ByVal nome As String)
            Me.Nome = nome
        End Sub

    End Class

    ''' <summary>
    ''' A view: the world point (Cx, Cy) at the centre of Area, Scala pixels per world unit, the
    ''' Y axis up.
    ''' </summary>
    Friend Class CadVista

        Friend ReadOnly Cx As Double
        Friend ReadOnly Cy As Double
        Friend ReadOnly Scala As Double
        Friend ReadOnly Area As Rectangle

        Friend Sub New(ByVal cx As Double, ByVal cy As Double, ByVal scala As Double, ByVal area As Rectangle)
            Me.Cx = cx
            Me.Cy = cy
            Me.Scala = scala
            Me.Area = area
        End Sub

        ''' <summary>
        ''' The view that shows the world box lim = {x0, x1, y0, y1} as large as it fits in area.
        ''' A box flat on one side is fitted by the other; a box that is a single point gets one
        ''' pixel per unit.
        ''' </summary>
        Friend Shared Function Adatta(ByVal lim As Double(), ByVal area As Rectangle) As CadVista
            Dim dx As Double = lim(1) - lim(0)
            Dim dy As Double = lim(3) - lim(2)
            Dim w As Double = Math.Max(1, area.Width)
            Dim h As Double = Math.Max(1, area.Height)
            Dim s As Double
            If dx <= 0 AndAlso dy <= 0 Then
                s = 1
            ElseIf dx <= 0 Then
                s = h / dy
            ElseIf dy <= 0 Then
                s = w / dx
            Else
                s = Math.Min(w / dx, h / dy)
            End If
            Return New CadVista((lim(0) + lim(1)) / 2, (lim(2) + lim(3)) / 2, s, area)
        End Function

        Friend Function ASchermo(ByVal p As G2dPunto) As PointF
            Return New PointF(CSng(Area.X + Area.Width / 2 + (p.x - Cx) * Scala),
                              CSng(Area.Y + Area.Height / 2 - (p.y - Cy) * Scala))
        End Function

        Friend Function DaSchermo(ByVal x As Single, ByVal y As Single) As G2dPunto
            Return New G2dPunto(Cx + (x - Area.X - Area.Width / 2) / Scala,
                                Cy - (y - Area.Y - Area.Height / 2) / Scala)
        End Function

    End Class

    Friend MustInherit Class CadEntita

        ''' <summary>
        ''' The world points that the extents take in; for a text, its anchor alone.
        ''' </summary>
        Friend MustOverride ReadOnly Property Punti As G2dPunto()

        ''' <summary>
        ''' For a text, its box in pixels about the anchor; empty for the other entities.
        ''' </summary>
        Friend Overridable Function RiquadroPx(ByVal g As Graphics, ByVal font As Font) As RectangleF
            Return RectangleF.Empty
        End Function

        Friend MustOverride Sub Disegna(ByVal g As Graphics, ByVal v As CadVista, ByVal font As Font)

    End Class

    Friend Class CadLinea
        Inherits CadEntita

        Private ReadOnly m_punti As G2dPunto()
        Private ReadOnly m_colore As Color

        Friend Sub New(ByVal p1 As G2dPunto, ByVal p2 As G2dPunto, ByVal colore As Color)
            m_punti = New G2dPunto() {p1, p2}
            m_colore = colore
        End Sub

        Friend Overrides ReadOnly Property Punti As G2dPunto()
            Get
                Return m_punti
            End Get
        End Property

        Friend Overrides Sub Disegna(ByVal g As Graphics, ByVal v As CadVista, ByVal font As Font)
            Using pen As New Pen(m_colore)
                g.DrawLine(pen, v.ASchermo(m_punti(0)), v.ASchermo(m_punti(1)))
            End Using
        End Sub

    End Class

    Friend Class CadPoligono
        Inherits CadEntita

        Private ReadOnly m_punti As G2dPunto()
        Private ReadOnly m_riempimento As Color
        Private ReadOnly m_bordo As Color

        Friend Sub New(ByVal punti As G2dPunto(), ByVal riempimento As Color, ByVal bordo As Color)
            m_punti = punti
            m_riempimento = riempimento
            m_bordo = bordo
        End Sub

        Friend Overrides ReadOnly Property Punti As G2dPunto()
            Get
                Return m_punti
            End Get
        End Property

        Friend Overrides Sub Disegna(ByVal g As Graphics, ByVal v As CadVista, ByVal font As Font)
            Dim pts As PointF() = m_punti.Select(Function(p) v.ASchermo(p)).ToArray()
            If Not m_riempimento.IsEmpty Then
                Using br As New SolidBrush(m_riempimento)
                    g.FillPolygon(br, pts)
                End Using
            End If
            If Not m_bordo.IsEmpty Then
                Using pen As New Pen(m_bordo)
                    g.DrawPolygon(pen, pts)
                End Using
            End If
        End Sub

    End Class

    Friend Class CadTesto
        Inherits CadEntita

        Private ReadOnly m_punti As G2dPunto()
        Private ReadOnly m_testo As String
        Private ReadOnly m_colore As Color
        Private ReadOnly m_allineamento As ContentAlignment

        Friend Sub New(ByVal p As G2dPunto, ByVal testo As String, ByVal colore As Color, ByVal allineamento As ContentAlignment)
            m_punti = New G2dPunto() {p}
            m_testo = testo
            m_colore = colore
            m_allineamento = allineamento
        End Sub

        Friend Overrides ReadOnly Property Punti As G2dPunto()
            Get
                Return m_punti
            End Get
        End Property

        Friend Overrides Function RiquadroPx(ByVal g As Graphics, ByVal font As Font) As RectangleF
            Dim sz As SizeF = g.MeasureString(m_testo, font)
            Dim x As Single
            Dim y As Single
            Select Case m_allineamento
                Case ContentAlignment.TopCenter, ContentAlignment.MiddleCenter, ContentAlignment.BottomCenter
                    x = -sz.Width / 2
                Case ContentAlignment.TopRight, ContentAlignment.MiddleRight, ContentAlignment.BottomRight
                    x = -sz.Width
            End Select
            Select Case m_allineamento
                Case ContentAlignment.MiddleLeft, ContentAlignment.MiddleCenter, ContentAlignment.MiddleRight
                    y = -sz.Height / 2
                Case ContentAlignment.BottomLeft, ContentAlignment.BottomCenter, ContentAlignment.BottomRight
                    y = -sz.Height
            End Select
            Return New RectangleF(x, y, sz.Width, sz.Height)
        End Function

        Friend Overrides Sub Disegna(ByVal g As Graphics, ByVal v As CadVista, ByVal font As Font)
            Dim b As RectangleF = RiquadroPx(g, font)
            Dim p As PointF = v.ASchermo(m_punti(0))
            Using br As New SolidBrush(m_colore)
                g.DrawString(m_testo, font, br, p.X + b.X, p.Y + b.Y)
            End Using
        End Sub

    End Class

End Namespace
